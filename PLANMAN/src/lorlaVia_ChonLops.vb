' Lets the user pick a set of active classes (STU_LOP rows with Ra_truong = 0) using two grids,
' one of available classes and one of chosen classes. The chosen set lives only in mID_lops as a
' comma-separated ID list: Add appends checked IDs, Remove deletes them, and LoadDSLop rebuilds
' both grids from that string each time. The He, Khoa and Khoa_hoc combos cascade and narrow the
' available grid. Saving sets Tag to True and cancelling sets it to False, and the list is read
' back through ID_lops.
Imports ESSConnect
Imports ESS
Imports ESS.Objects
Imports TorvoLor
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress
Public Class lorlaVia_ChonLops
    ''' <summary>
    ''' Used as a Boolean. While it is False, the cmbHe and cmbKhoa handlers do nothing, so
    ''' refilling a combo does not start cascaded refills or reloads.
    ''' </summary>
    Dim mLoader As Object = False
    ''' <summary>
    ''' Comma-separated IDs of the chosen classes, placed directly into SQL IN lists and a RowFilter
    ''' NOT IN list.
    ''' </summary>
    Private mID_lops As String = "0"
    Public Property ID_lops() As String
        Get
            Return mID_lops
        End Get
        Set(ByVal value As String)
            mID_lops = value
        End Set
    End Property
    ''' <summary>
    ''' When non-empty, limits the available grid to these IDs. When empty, every active class is
    ''' offered.
    ''' </summary>
    Private mdsID_lops As String = "0"
    Dim mdtLop As DataTable

    ''' <summary>
    ''' Fill runs before mLoader becomes True, so filling cmbHe does not trigger its handler. The
    ''' grids are then loaded once.
    ''' </summary>
    Private Sub lorlaVia_ChonLops_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Fill()
        mLoader = True
        LoadDSLop()
    End Sub
    Private Sub Fill()
        Dim cmdText As String
        'He
        cmdText = "SELECT DISTINCT h.ID_he,h.Ten_he FROM dmHe h JOIN STU_LOP l ON l.ID_he = h.ID_he AND l.Ra_truong = 0"
        mdlCommon.FillCombo(cmbHe, ESSConnect.Connect.SelectTable(cmdText))
    End Sub
    Sub LoadDSLop()
        Dim cmdText As String
        Dim rowfitler As String
        ' For example, mdsID_lops "3,4" appends " AND ID_lop IN (3,4)".
        cmdText = "Select * FROM STU_LOP WHERE Ra_truong = 0" & IIf(mdsID_lops <> "", " AND ID_lop IN (" & mdsID_lops & ")", "")
        Dim tab = ESSConnect.Connect.SelectTable(cmdText)
        Dim dtbDanhSach = tab.DefaultView
        ' The filter starts with "1=1" so each optional clause can simply add " AND ...". Combos
        ' with empty text add no clause.
        rowfitler = "1=1 "
        If cmbHe.Text <> "" Then
            rowfitler += " AND ID_he = " & cmbHe.SelectedValue
        End If
        If cmbKhoa.Text <> "" Then
            rowfitler += " AND ID_khoa = " & cmbKhoa.SelectedValue
        End If
        If cmbKhoa_hoc.Text <> "" Then
            rowfitler += " AND Khoa_hoc = " & cmbKhoa_hoc.SelectedValue

        End If
        ' Chosen IDs are excluded so a class shows in only one grid. For example, mID_lops "0,5"
        ' gives "1=1  AND ID_lop NOT IN (0,5)".
        rowfitler = rowfitler & " AND ID_lop NOT IN (" & mID_lops & ")"
        dtbDanhSach.RowFilter = rowfitler
        ' ToTable copies only the filtered rows into a new table, which then gets the Chon column.
        tab = dtbDanhSach.ToTable
        tab.Columns.Add("Chon", GetType(System.Boolean))
        For Each dr As DataRow In tab.Rows
            dr("Chon") = False
        Next
        grcDanhSachLop.DataSource = tab

        Dim tbl As DataTable = ESSConnect.Connect.SelectTable("Select * FROM STU_Lop WHERE Ra_truong=0 AND ID_lop IN (" + mID_lops + ")", False)

        ' Rows in the chosen grid start checked, while rows in the available grid start unchecked.
        tbl.Columns.Add("Chon", GetType(System.Boolean))
        For i As Integer = 0 To tbl.Rows.Count - 1
            tbl.Rows(i)("Chon") = True
        Next
        grcDanhSachLopChon.DataSource = tbl
    End Sub

    ''' <summary>
    ''' Refills Khoa and Khoa_hoc with values for the selected He only, then reloads the grids.
    ''' </summary>
    Private Sub cmbHe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHe.SelectedIndexChanged
        If mLoader Then

            mLoader = False
            Dim cmdText As String
            'Khoa
            cmdText = "SELECT DISTINCT k.ID_khoa,k.Ten_khoa FROM dmKhoa k JOIN STU_LOP l ON l.ID_he = " & cmbHe.SelectedValue & " AND l.ID_khoa = k.ID_khoa AND l.Ra_truong = 0"
            mdlCommon.FillCombo(cmbKhoa, ESSConnect.Connect.SelectTable(cmdText))

            'Khoa Hoc
            cmdText = "SELECT DISTINCT l.Khoa_hoc, l.Khoa_hoc AS Khoa_hoc_text FROM  STU_LOP l WHERE l.ID_he = " & cmbHe.SelectedValue & " AND l.Ra_truong = 0"
            mdlCommon.FillCombo(cmbKhoa_hoc, ESSConnect.Connect.SelectTable(cmdText))
            mLoader = True
            LoadDSLop()
        End If
    End Sub

    Private Sub cmbKhoa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbKhoa.SelectedIndexChanged
        Dim cmdText As String
        If mLoader Then
            'Khoa Hoc
            cmdText = "SELECT DISTINCT l.Khoa_hoc, l.Khoa_hoc AS Khoa_hoc_text FROM  STU_LOP l WHERE l.ID_he = " & cmbHe.SelectedValue & " AND l.ID_khoa = " & cmbKhoa.SelectedValue & " AND l.Ra_truong = 0"
            mLoader = False
            mdlCommon.FillCombo(cmbKhoa_hoc, ESSConnect.Connect.SelectTable(cmdText))
            mLoader = True
            LoadDSLop()
        End If
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Try
            Dim dtb As DataTable = grcDanhSachLop.DataSource
            ' Appends every checked ID. If checked rows are 5 then 7 and mID_lops is "0", the
            ' result is "0,7,5". The reload then moves them to the chosen grid.
            For i As Integer = dtb.Rows.Count - 1 To 0 Step -1
                If dtb.Rows(i)("Chon") Then
                    mID_lops += "," & dtb.Rows(i)("ID_lop")
                End If
            Next
            LoadDSLop()
            Me.Refresh()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        Try
            Dim dtb As DataTable = grcDanhSachLopChon.DataSource
            For i As Integer = dtb.Rows.Count - 1 To 0 Step -1
                If dtb.Rows(i)("Chon") Then
                    Dim IDDS As String = dtb.Rows(i)("ID_lop").ToString
                    Dim parts As New List(Of String)(mID_lops.Split(","c))
                    ' The loop stops at index 1, so the first entry is never removed, and every
                    ' duplicate match is removed. For example, removing 5 from "0,5,7" gives
                    ' "0,7".
                    For j As Integer = parts.Count - 1 To 1 Step -1
                        If parts(j).Trim() = IDDS Then parts.RemoveAt(j)
                    Next
                    mID_lops = String.Join(",", parts)
                End If
            Next
            LoadDSLop()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        mID_lops = mID_lops
        ' A Tag of True marks the selection as confirmed, while btnThoat sets it to False.
        Me.Tag = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Unlike the other combo handlers, this one reloads without checking mLoader.
    ''' </summary>
    Private Sub cmbKhoa_hoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbKhoa_hoc.SelectedIndexChanged
        LoadDSLop()
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Tag = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets Chon on every row of the available grid to match the checkbox, then rebinds the grid.
    ''' </summary>
    Private Sub ckAll_CheckedChanged(sender As Object, e As EventArgs) Handles ckAll.CheckedChanged
        Try
            Dim dtb As DataTable = grcDanhSachLop.DataSource
            For Each dr As DataRow In dtb.Rows
                dr("Chon") = ckAll.Checked
            Next

            grcDanhSachLop.DataSource = dtb
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Does the same for the chosen grid, so every checked row there is removed on the next Remove.
    ''' </summary>
    Private Sub ckAll1_CheckedChanged(sender As Object, e As EventArgs) Handles ckAll1.CheckedChanged
        Try
            Dim dtb As DataTable = grcDanhSachLopChon.DataSource
            For Each dr As DataRow In dtb.Rows
                dr("Chon") = ckAll1.Checked
            Next

            grcDanhSachLopChon.DataSource = dtb
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' ID_lops must be a non-empty comma-separated list of numeric IDs because it is inserted
    ''' directly into SQL. mdsID_lops is optional and restricts which classes are offered.
    ''' </summary>
    Public Sub New(ByVal ID_lops As String, Optional ByVal mdsID_lops As String = "")
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mID_lops = ID_lops
        Me.mdsID_lops = mdsID_lops
    End Sub
End Class
