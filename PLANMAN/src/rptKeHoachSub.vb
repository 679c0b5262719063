' Fills a DevExpress report's detail table from a source DataTable. DrawContent filters the source
' rows to the classes matching ID_he and Nam_thu and sorts them by one column per week-plan entry.
' GetSource, helped by AddNewRow, KiemTraGiongNhau and SetValue, then folds rows that share the
' same week values into one output row holding up to six Ma_kh codes, tracking its position in
' cRow and cCol. DrawContent binds the code columns to Nganh and cells to its left, and binds the
' week columns to Ghi_chu and cells to its left, inserting new cells when Insert is set.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting

Public Class rptKeHoachSub
    Dim _idHe As Integer = 0, _namThu As Integer = 0
    Dim mNam_hoc As String = ""
    Dim _dtLop As DataTable
    Dim _dtSource As DataTable
    ''' <summary>
    ''' Index of the output row being filled and of its last filled column; cRow -1 means no row is
    ''' open, so the next new ID_nganh starts one.
    ''' </summary>
    Dim cRow As Integer = -1, cCol As Integer = -1
    ''' <summary>
    ''' Highest cCol reached, cleared when a row fills up.
    ''' </summary>
    Dim maxCol As Integer = 0
    Dim khTuan As ESS.Bussines.KeHoachTuan_BLL = New ESS.Bussines.KeHoachTuan_BLL
    ''' <summary>
    ''' Width given to each inserted week cell and to Ghi_chu when Insert is set.
    ''' </summary>
    Dim _width As Decimal

    Dim _dtNganh As DataTable
    Dim mXrtableChiTiet As DevExpress.XtraReports.UI.XRTable = New DevExpress.XtraReports.UI.XRTable
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Loaded once per report instance; GetMaKHNganhByID reads only from this table.
        _dtNganh = ESSConnect.Connect.SelectTable("Select ID_nganh,Ma_kh FROM dmNganh")

        ' Add any initialization after the InitializeComponent() call.
        mXrtableChiTiet = XrTableChiTiet
    End Sub

    Private Function GetMaKHNganhByID(ID_nganh As Integer) As String
        ' Returns Ma_kh of the first matching row; if none matches, indexing (0) throws and the
        ' Catch returns an empty string.
        Try
            Return _dtNganh.Select("ID_nganh='" + ID_nganh.ToString() + "'")(0).Item("Ma_kh").ToString()
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Sub SetTieuDe(ByVal TenHe As String)
        Me.TenHe.Text = TenHe
    End Sub

    Public Sub DrawContent(ByVal ID_he As Integer, ByVal Nam_thu As Integer, ByVal mkhTuan As ESS.Bussines.KeHoachTuan_BLL, ByVal mdtLop As DataTable, ByVal mdtSource As DataTable, ByVal w As Decimal, ByVal Insert As Boolean)
        _idHe = ID_he
        _namThu = Nam_thu
        khTuan = mkhTuan
        _dtLop = mdtLop
        _dtSource = mdtSource
        _width = w
        If Insert Then
            XrTableCell3.WidthF -= 20
        End If
        Dim dtlop As DataTable = Me.GetLopByHe()
        ' Starts with 0 so the IN list below is never empty, even when no class matches.
        Dim strLop As String = "0"
        For Each dr As DataRow In dtlop.Rows
            strLop += "," & dr("ID_lop").ToString()
        Next
        Dim strOrderBy As String = ""

        Dim dtTemp As DataTable = New DataTable
        ' Adds one column per week entry named T.<ID_kh_tuan>, in khTuan order, and builds the
        ' sort key from the same names; for example, IDs 5 and 9 give columns T.5 and T.9 and the
        ' sort key "T.5,T.9".
        For i As Integer = 0 To khTuan.Count - 1
            dtTemp.Columns.Add("T." & khTuan.KeHoachTuan(i).ID_kh_tuan)
            If strOrderBy = "" Then
                strOrderBy += "T." & khTuan.KeHoachTuan(i).ID_kh_tuan
            Else
                strOrderBy += ",T." & khTuan.KeHoachTuan(i).ID_kh_tuan
            End If
        Next
        ' The filter and sort are set on the source table's DefaultView, so they persist after
        ' this method returns. Sorting places rows with equal week values next to each other,
        ' which GetSource relies on because it compares each row only with the row it last opened.
        Dim dv As DataView = _dtSource.DefaultView
        dv.RowFilter = "ID_lop IN (" & strLop & ")"
        dv.Sort = strOrderBy
        dtTemp = GetSource(dv, dtTemp)
        Me.DataSource = dtTemp
        ' Splits Nganh's width evenly over the code columns; a width of 120 with three code
        ' columns gives 40 each.
        Dim wNganh As Decimal = If(dtTemp.Columns.Count > Me.khTuan.Count, Nganh.WidthF / (dtTemp.Columns.Count - Me.khTuan.Count), Nganh.WidthF)
        ' Code columns follow the week columns; Nganh shows the last one, and earlier ones go into
        ' cells to its left.
        Select Case dtTemp.Columns.Count - Me.khTuan.Count
            Case 1
                Nganh.DataBindings.Add("Text", Me.DataSource, dtTemp.Columns(dtTemp.Columns.Count - 1).ColumnName)
            Case Else
                Nganh.DataBindings.Add("Text", Me.DataSource, dtTemp.Columns(dtTemp.Columns.Count - 1).ColumnName)
                Nganh.Borders = BorderSide.Left + BorderSide.Bottom
                For i As Integer = Me.khTuan.Count To dtTemp.Columns.Count - 2
                    Dim cell As DevExpress.XtraReports.UI.XRTableCell = New DevExpress.XtraReports.UI.XRTableCell
                    ' Inserting directly left of Nganh each time leaves earlier codes further
                    ' left. Without Insert, an existing cell count-1-i steps left of Nganh is
                    ' reused: with 2 week columns and 3 code columns, Ma_nganh_0 (index 2) goes
                    ' two cells left.
                    If Insert Then
                        cell = XrTableChiTiet.InsertColumnToLeft(Nganh)(0)
                    Else
                        cell = Nganh
                        For j As Integer = 0 To dtTemp.Columns.Count - 2 - i
                            cell = cell.PreviousCell
                        Next
                    End If
                    cell.DataBindings.Add("Text", Me.DataSource, dtTemp.Columns(i).ColumnName)
                    If Insert Then
                        cell.WidthF = wNganh
                    End If
                    cell.Borders = BorderSide.Left + BorderSide.Bottom
                Next
                If Insert Then
                    Nganh.WidthF = wNganh
                End If
        End Select

        ' Week columns follow the same pattern: Ghi_chu shows the last week column, and earlier
        ' ones go into cells to its left.
        Select Case Me.khTuan.Count
            Case 1
                Ghi_chu.DataBindings.Add("Text", Me.DataSource, dtTemp.Columns(Me.khTuan.Count - 1).ColumnName)
            Case Else
                Ghi_chu.DataBindings.Add("Text", Me.DataSource, dtTemp.Columns(Me.khTuan.Count - 1).ColumnName)
                Ghi_chu.Borders = BorderSide.Left + BorderSide.Right + BorderSide.Bottom
                For i As Integer = 0 To Me.khTuan.Count - 2
                    Dim cell As DevExpress.XtraReports.UI.XRTableCell = New DevExpress.XtraReports.UI.XRTableCell
                    If Insert Then
                        cell = XrTableChiTiet.InsertColumnToLeft(Ghi_chu)(0)
                    Else
                        cell = Ghi_chu
                        For j As Integer = 0 To Me.khTuan.Count - 2 - i
                            cell = cell.PreviousCell
                        Next
                    End If

                    cell.DataBindings.Add("Text", Me.DataSource, dtTemp.Columns(i).ColumnName)
                    If Insert Then
                        cell.WidthF = _width
                    End If

                    cell.Borders = BorderSide.Left + BorderSide.Bottom
                Next
                If Insert Then
                    Ghi_chu.WidthF = _width
                End If
        End Select

    End Sub

    Public Function GetSource(ByVal dv As DataView, ByVal sourceTemp As DataTable) As DataTable
        ' Each ID_nganh is placed only at its first appearance in the sorted view. The seen list
        ' is wrapped in commas during the check, so that 1 does not match inside 12.
        Dim listIdNganh As String = "0"
        cRow = -1
        cCol = -1
        For r As Integer = 0 To dv.Count - 1
            If Not ("," & listIdNganh & ",").Contains("," & CStr(dv(r)("ID_nganh")) & ",") Then
                listIdNganh += "," & dv(r)("ID_nganh")
                If cRow = -1 Then
                    AddNewRow(sourceTemp, dv, r)
                    SetValue(sourceTemp.Rows(cRow), dv, r)
                Else
                    Dim i As Integer = CInt(dv(r)("ID_nganh"))
                    ' A new code joins the open row only when its week values equal that row's;
                    ' otherwise a new row opens.
                    If KiemTraGiongNhau(sourceTemp.Rows(cRow), dv, r) Then
                        ' cCol is the index of the last filled column, so the next code goes to
                        ' cCol+1, named by its offset past the week columns; with 2 weeks, cCol 2
                        ' gives Ma_nganh_1 at index 3.
                        If Not sourceTemp.Columns.Contains("Ma_nganh_" & (Me.cCol + 1 - Me.khTuan.Count).ToString()) Then
                            sourceTemp.Columns.Add("Ma_nganh_" & (Me.cCol + 1 - Me.khTuan.Count).ToString())
                        End If
                        sourceTemp.Rows(Me.cRow)(Me.cCol + 1) = GetMaKHNganhByID(i)
                        Me.cCol += 1
                        ' Closes the row after six codes: with 2 weeks, cCol reaches 7 once
                        ' Ma_nganh_5 is filled, and cRow -1 makes the next new ID_nganh open a
                        ' fresh row.
                        If Me.cCol > Me.khTuan.Count + 4 Then
                            Me.cCol = -1
                            Me.maxCol = 0
                            Me.cRow = -1
                        End If
                        If Me.cCol > Me.maxCol Then Me.maxCol = Me.cCol
                    Else
                        AddNewRow(sourceTemp, dv, r)
                        SetValue(sourceTemp.Rows(cRow), dv, r)
                    End If
                End If

            End If
        Next
        Return sourceTemp
    End Function

    ''' <summary>
    ''' The first call adds Ma_nganh_0 right after the week columns, which is why cCol =
    ''' khTuan.Count points at it. Callers fill the week values afterwards with SetValue.
    ''' </summary>
    Public Sub AddNewRow(ByVal sourceTemp As DataTable, ByVal dv As DataView, ByVal Index As Integer)
        If Not sourceTemp.Columns.Contains("Ma_nganh_0") Then
            sourceTemp.Columns.Add("Ma_nganh_0")
        End If
        Dim newRow As DataRow = sourceTemp.NewRow()
        newRow("Ma_nganh_0") = GetMaKHNganhByID(dv(Index)("ID_nganh"))
        sourceTemp.Rows.Add(newRow)
        cRow = sourceTemp.Rows.Count - 1
        cCol = Me.khTuan.Count
        If Me.cCol > Me.maxCol Then Me.maxCol = Me.cCol
    End Sub

    ''' <summary>
    ''' Compares week values as strings and stops at the first difference; with no week entries it
    ''' returns True.
    ''' </summary>
    Public Function KiemTraGiongNhau(ByVal row As System.Data.DataRow, ByVal dv As System.Data.DataView, ByVal index As Integer) As Boolean
        Dim result As Boolean = True
        For i As Integer = 0 To khTuan.Count - 1
            If row("T." & khTuan.KeHoachTuan(i).ID_kh_tuan).ToString <> dv(index)("T." & khTuan.KeHoachTuan(i).ID_kh_tuan).ToString Then
                Return False
            End If
        Next
        Return result
    End Function

    Public Sub SetValue(ByVal row As System.Data.DataRow, ByVal dv As System.Data.DataView, ByVal index As Integer)
        For i As Integer = 0 To khTuan.Count - 1
            row("T." & khTuan.KeHoachTuan(i).ID_kh_tuan) = dv(index)("T." & khTuan.KeHoachTuan(i).ID_kh_tuan)
        Next
    End Sub

    Private Function GetLopByHe() As DataTable
        ' The filter stays on _dtLop's DefaultView afterwards; ToTable returns only the matching
        ' rows as a new table.
        Dim dv As DataView = New DataView
        dv = _dtLop.DefaultView
        dv.RowFilter = "ID_he=" & _idHe & " AND Nam_thu=" & _namThu

        Return dv.ToTable
    End Function

End Class
