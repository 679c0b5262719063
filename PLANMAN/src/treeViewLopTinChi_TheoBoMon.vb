' A user control that lists credit classes for a chosen term, school year and registration round
' as a tree of department, subject, class and group nodes. On load the combos are filled, and then
' a chain of calls runs: term or year feeds FillComboDot, the round feeds LoadData, and
' RefreshData filters by department, code and name before ShowItems rebuilds the tree. The shared
' mLoader flag blocks the SelectedIndexChanged handlers while combos are being rebound, so this
' chain runs once and not once per binding. Choosing a class or group node stores its ID, class
' name, subject ID and subject name, then raises TreeNodeSelected_.
Imports System.Data.SqlClient

Public Class treeViewLopTinChi_TheoBoMon

#Region "Variables"
    Private mHoc_ky, mKy_dang_ky, mID_lop_tc, mID_bm, mID_mon_tc As Integer
    Private mNam_hoc, mTen_mon, mTen_lop_tc As String
    Private mDataSource, mDataLopTinChi As DataTable
    ''' <summary>
    ''' While False, every combo SelectedIndexChanged handler does nothing. It is False from the
    ''' constructor until Load has filled the combos, and it is switched off for each rebind or
    ''' refilter.
    ''' </summary>
    Private mLoader As Boolean
    ''' <summary>
    ''' mdtMon holds the distinct subjects of the loaded round with their department. RefreshData
    ''' uses it to find a department from an exact code or name.
    ''' </summary>
    Private mdtDot, mdtBoMon, mdtMon As DataTable
#End Region

#Region "Properties"
    Public Property Hoc_ky() As Integer
        Get
            Return mHoc_ky
        End Get
        Set(ByVal value As Integer)
            mHoc_ky = value
        End Set
    End Property

    Public Property Nam_hoc() As String
        Get
            Return mNam_hoc
        End Get
        Set(ByVal value As String)
            mNam_hoc = value
        End Set
    End Property

    Public Property Ky_dang_ky() As Integer
        Get
            Return mKy_dang_ky
        End Get
        Set(ByVal value As Integer)
            mKy_dang_ky = value
        End Set
    End Property

    Public Property ID_lop_tc() As Integer
        Get
            Return mID_lop_tc
        End Get
        Set(ByVal value As Integer)
            mID_lop_tc = value
        End Set
    End Property

    Public Property DataSource() As DataTable
        Get
            Return mDataSource
        End Get
        Set(ByVal value As DataTable)
            mDataSource = value
        End Set
    End Property

    Public Property DataLopTinChi() As DataTable
        Get
            Return mDataLopTinChi
        End Get
        Set(ByVal value As DataTable)
            mDataLopTinChi = value
        End Set
    End Property

    Public Property ID_bm() As Integer
        Get
            Return mID_bm
        End Get
        Set(ByVal value As Integer)
            mID_bm = value
        End Set
    End Property

    Public Property ID_mon_tc() As Integer
        Get
            Return mID_mon_tc
        End Get
        Set(ByVal value As Integer)
            mID_mon_tc = value
        End Set
    End Property

    Public Property Ten_mon() As String
        Get
            Return mTen_mon
        End Get
        Set(ByVal value As String)
            mTen_mon = value
        End Set
    End Property

    Public Property Ten_lop_tc() As String
        Get
            Return mTen_lop_tc
        End Get
        Set(ByVal value As String)
            mTen_lop_tc = value
        End Set
    End Property
#End Region

#Region "Events"
    ''' <summary>
    ''' Raised on every AfterSelect. For department and subject nodes the class and subject
    ''' properties keep their previous values.
    ''' </summary>
    Public Event TreeNodeSelected_()
#End Region

#Region "Constructor"
    Public Sub New()
        InitializeComponent()
        mLoader = False
    End Sub
#End Region

#Region "UserControl"
    Private Sub treeViewLopTinChi_TheoBoMon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        FillComboboxs()
        mLoader = True
        ' The handler is called directly now that mLoader is True, so the first round list and
        ' tree load for the default term and year.
        Call cmbHocKy_SelectedIndexChanged(Nothing, Nothing)
    End Sub
#End Region

#Region "Private functions"
    Private Sub FillComboboxs()
        Add_Hocky(cmbHocKy)
        Add_Namhoc(cmbNamHoc)
        mdtBoMon = ESSConnect.Connect.SelectTable("Select ID_bm, bo_mon, ID_khoa FROM PLAN_BoMon")
        FillCombo(cmbBoMon, mdtBoMon)
    End Sub

    Private Sub FillComboDot()
        Dim stText As String
        ' This keeps binding cmbDotHoc from firing its handler halfway through. The handler is
        ' called once, explicitly, after binding.
        mLoader = False
        ' Quotes in the year text are doubled so an apostrophe cannot end the SQL literal. The
        ' empty Thoi_gian column is filled below as the display text.
        stText = "Select Ky_dang_ky,'' AS Thoi_gian,Dot,Hoc_ky,Nam_hoc,Tu_ngay,Den_ngay FROM PLAN_HocKyDangKy_TC WHERE Hoc_ky=" & mHoc_ky & " AND Nam_hoc='" & Replace(mNam_hoc, "'", "''") & "'"
        mdtDot = ESSConnect.Connect.SelectTable(stText)
        If Not mdtDot.Columns.Contains("Thoi_gian") Then
            mdtDot.Columns.Add("Thoi_gian")
        End If
        For Each rowItem As DataRow In mdtDot.Rows
            ' Builds the round label. For example, Dot 2 becomes "Đợt 2 từ ngày …" with both dates
            ' formatted dd/MM/yyyy.
            rowItem.Item("Thoi_gian") = "Đợt " & rowItem.Item("Dot") & " từ ngày " & Convert.ToDateTime(rowItem.Item("Tu_ngay")).ToString("dd/MM/yyyy") & " đến ngày " & Convert.ToDateTime(rowItem.Item("Den_ngay")).ToString("dd/MM/yyyy")
        Next
        FillCombo(cmbDotHoc, mdtDot)
        mLoader = True
        ' Loads classes for whichever round the rebound combo now has selected.
        Call cmbDotHoc_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    Private Sub LoadData()
        Dim arrParam(0) As SqlParameter
        arrParam(0) = New SqlParameter("@Ky_dang_ky", mKy_dang_ky)
        ' The stored procedure returns every credit class in the round. All later filtering
        ' happens in memory on this table.
        DataLopTinChi = ESSConnect.Connect.SelectTableSP("PLAN_LopTinChi_TC_LoadBoMon", arrParam)

        mdtMon = Me.DataLopTinChi.DefaultView.ToTable(True, "ID_mon", "Ky_hieu", "Ten_mon", "ID_bm")
    End Sub

    Private Sub RefreshData()
        Try
            mLoader = False

            Dim dv As DataView
            Dim dr() As DataRow
            Dim stText As String

            ' Get ID_bm from Ky_hieu + Ten_mon
            dv = Me.DataLopTinChi.DefaultView
            ' First pass: exact match on code and name against the distinct subjects. Only a
            ' single match moves the department combo and mID_bm to that subject's department;
            ' zero or several matches leave them as they were.
            stText = "1=1"
            If txtMaMon.Text <> String.Empty Then
                stText = stText & " AND Ky_hieu='" & Replace(txtMaMon.Text, "'", "''") & "'"
            End If

            If txtTenMon.Text <> String.Empty Then
                stText = stText & " AND Ten_mon='" & Replace(txtTenMon.Text, "'", "''") & "'"
            End If

            If stText <> "1=1" Then
                dr = mdtMon.Select(stText)
                If dr.Length = 1 Then
                    ' This raises cmbBoMon_SelectedIndexChanged, but mLoader is False here, so it
                    ' does not recurse into RefreshData.
                    cmbBoMon.SelectedValue = dr(0).Item("ID_bm")
                    mID_bm = dr(0).Item("ID_bm")
                End If
            End If


            ' Second pass: the department filter plus "contains" matches on the trimmed code and
            ' name text, applied to the full class table.
            stText = "1=1 "

            ' SelectedValue is converted to Boolean. No selection or an ID of 0 adds no department
            ' filter, and any other ID does.
            If cmbBoMon.SelectedValue Then
                stText = stText & " AND ID_bm=" & mID_bm
            End If

            If txtMaMon.Text <> String.Empty Then
                stText = stText & " AND Ky_hieu LIKE '%" & EscapeLike(txtMaMon.Text.Trim) & "%'"
            End If

            If txtTenMon.Text <> String.Empty Then
                stText = stText & " AND Ten_mon LIKE '%" & EscapeLike(txtTenMon.Text.Trim) & "%'"
            End If

            dv.RowFilter = stText
            ' Takes a snapshot so ShowItems can reset filters on its own view without touching
            ' this one.
            mDataSource = dv.ToTable

            Me.ShowItems()

            AddSuggest()

        Catch ex As Exception

        Finally
            ' Runs even when an error is swallowed by the empty Catch, so the handlers are never
            ' left disabled.
            mLoader = True
        End Try

    End Sub

    ''' <summary>
    ''' Makes text literal inside a DataView LIKE pattern. Brackets and wildcards are wrapped in
    ''' brackets and quotes are doubled, so "a%b'c" becomes "a[%]b''c".
    ''' </summary>
    Private Function EscapeLike(ByVal value As String) As String
        Dim sb As New System.Text.StringBuilder()
        For Each ch As Char In value
            Select Case ch
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(ch).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(ch)
            End Select
        Next
        Return sb.ToString()
    End Function

    Private Sub AddSuggest()
        Dim oColl As New Windows.Forms.AutoCompleteStringCollection
        Dim dt As DataTable
        Dim dr As DataRow
        ' Suggestions come from every class in the round, not from the filtered view, so they do
        ' not shrink as the user filters.
        dt = mDataLopTinChi.Copy.DefaultView.ToTable(True, "Ky_hieu")

        For Each dr In dt.Rows

            oColl.Add(dr("Ky_hieu").ToString.Trim)
        Next

        txtMaMon.AutoCompleteCustomSource = oColl
        txtMaMon.AutoCompleteMode = Windows.Forms.AutoCompleteMode.Suggest
        txtMaMon.AutoCompleteSource = Windows.Forms.AutoCompleteSource.CustomSource
    End Sub

    Private Sub ShowItems()
        Me.trvMain.Nodes.Clear()
        Dim dv As DataView
        Dim dtBoMon, dtMon, dtLopTC As DataTable
        Dim newNode, newNodeMon, newNodeLop, newNodeLop_Chia_nhom As TreeNode
        ' One view is reused with a new RowFilter for each department and subject. The outer
        ' tables are already materialized, so changing the filter does not disturb the loops.
        dv = Me.DataSource.DefaultView
        dtBoMon = dv.ToTable(True, "ID_bm", "Bo_mon")
        For Each row_BoMon As DataRow In dtBoMon.Rows
            newNode = New TreeNode()
            newNode.Text = "Bộ môn: " & row_BoMon.Item("Bo_mon").ToString
            dv.RowFilter = "ID_bm=" & row_BoMon.Item("ID_bm").ToString
            dtMon = dv.ToTable(True, "ID_mon", "Ky_hieu", "Ten_mon")
            For Each row_Mon As DataRow In dtMon.Rows
                newNodeMon = New TreeNode()
                newNodeMon.Text = row_Mon.Item("Ky_hieu").ToString & "| " & row_Mon.Item("Ten_mon").ToString

                newNode.Nodes.Add(newNodeMon)
                ' Filters by subject and department together, so a subject shared by two
                ' departments lists only each department's own classes.
                dv.RowFilter = "ID_mon=" & row_Mon.Item("ID_mon").ToString & " AND ID_bm=" & row_BoMon.Item("ID_bm").ToString
                dtLopTC = dv.ToTable
                For Each row_LopTC As DataRow In dtLopTC.Rows
                    ' Rows whose ID_lop_lt is 0 are main classes. Other rows appear only as "Nhóm
                    ' STT_lop" children of the main class whose ID_lop_tc they reference, and only
                    ' if that class is in the same subject and department set.
                    If row_LopTC.Item("ID_lop_lt").ToString = "0" Then
                        newNodeLop = New TreeNode()
                        newNodeLop.Text = row_LopTC.Item("Ten_lop_tc").ToString
                        ' Only class and group nodes get a tag. It holds ID_lop_tc as text, which
                        ' AfterSelect uses to tell them apart from department and subject nodes.
                        newNodeLop.Tag = row_LopTC.Item("ID_lop_tc").ToString
                        newNodeMon.Nodes.Add(newNodeLop)

                        Dim drChia_nhom() As DataRow = dtLopTC.Select("ID_lop_lt=" & row_LopTC.Item("ID_lop_tc").ToString)
                        For idx_Chia_nhom As Integer = 0 To drChia_nhom.Length - 1
                            newNodeLop_Chia_nhom = New TreeNode()
                            newNodeLop_Chia_nhom.Text = "Nhóm " & drChia_nhom(idx_Chia_nhom).Item("STT_lop").ToString
                            newNodeLop_Chia_nhom.Tag = drChia_nhom(idx_Chia_nhom).Item("ID_lop_tc").ToString
                            newNodeLop.Nodes.Add(newNodeLop_Chia_nhom)
                        Next
                    End If
                Next
            Next
            trvMain.Nodes.Add(newNode)
        Next
    End Sub
#End Region

#Region "Control events"
    ''' <summary>
    ''' Enter in either the code box or the name box reruns the full filter.
    ''' </summary>
    Private Sub txtMaMon_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMaMon.KeyDown, txtTenMon.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            RefreshData()
        End If
    End Sub

    ''' <summary>
    ''' A term change also rereads the year, so both values always come from the combos' current
    ''' text.
    ''' </summary>
    Private Sub cmbHocKy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHocKy.SelectedIndexChanged
        Try
            If Me.mLoader Then
                ' Assigning Text to an Integer converts it. Non-numeric text throws, and the Catch
                ' reports it.
                Me.mHoc_ky = cmbHocKy.Text
                Me.mNam_hoc = cmbNamHoc.Text
                Me.FillComboDot()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub cmbNamHoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNamHoc.SelectedIndexChanged
        Try
            If Me.mLoader Then
                Me.mNam_hoc = Me.cmbNamHoc.Text
                mHoc_ky = cmbHocKy.Text
                Call FillComboDot()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub cmbBoMon_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBoMon.SelectedIndexChanged
        Try
            If Me.mLoader Then
                ' Converts SelectedValue to Integer. Any failure, here or in RefreshData, is
                ' swallowed by the empty Catch.
                Me.ID_bm = cmbBoMon.SelectedValue
                Call RefreshData()
            End If
        Catch ex As Exception
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' There is no Try here. Errors from LoadData reach the caller, which is the term or year
    ''' handler when this runs via FillComboDot.
    ''' </summary>
    Private Sub cmbDotHoc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDotHoc.SelectedIndexChanged
        If mLoader Then
            Me.Ky_dang_ky = cmbDotHoc.SelectedValue
            LoadData()
            RefreshData()
        End If
    End Sub

    Private Sub cmbBoMon_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbBoMon.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                ' Clearing the index raises cmbBoMon_SelectedIndexChanged. With mLoader True, that
                ' sets ID_bm from an empty selection and reruns RefreshData.
                cmbBoMon.SelectedIndex = -1
                mID_bm = 0
                txtMaMon.Text = String.Empty
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub trvMain_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvMain.AfterSelect
        If e.Node Is Nothing Then
            Exit Sub
        End If
        ' Department and subject nodes have no tag, so they skip straight to the event.
        If IsNumeric(e.Node.Tag) Then
            mID_lop_tc = e.Node.Tag

            Dim drLop_tin_chi() As DataRow
            ' The quoted ID is converted to the column's type by DataTable.Select. The first match
            ' supplies the subject ID and name. If nothing matches, those two keep their old
            ' values while the class ID and name are updated.
            drLop_tin_chi = mDataLopTinChi.Select("ID_lop_tc='" & mID_lop_tc & "'")
            mTen_lop_tc = e.Node.Text
            If drLop_tin_chi.Length > 0 Then
                mID_mon_tc = drLop_tin_chi(0).Item("ID_mon_tc")
                mTen_mon = drLop_tin_chi(0).Item("Ten_mon").ToString
            End If
        End If
        RaiseEvent TreeNodeSelected_()
    End Sub
End Class
