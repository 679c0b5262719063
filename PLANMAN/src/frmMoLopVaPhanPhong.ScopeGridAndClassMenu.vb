' Keeps a credit-class list and two class grids in step: the focused row of bgrvDanhSach decides
' which training classes show as assigned (grcDaoTao) and which as not assigned
' (grcDaoTaoChuaChon), or, on the teacher tab, which teachers are listed. The assign and unassign
' buttons rewrite the comma-separated ID_lops and the derived ID_dts of credit classes in
' PLAN_LopTinChi_TC and in the bound rows. They then call bgrvDanhSach_FocusedRowChanged directly
' so both grids are rebuilt from the new lists. Changing semester or year reloads shared tables
' (dtMonChuongTrinhDaoTao, dtMon_LopHanhChinh_DaoTao, mID_kh, mdtDot) through FillTuanThu, but
' only while mLoader is true. Choosing a period from luDot copies that period's fields into form
' fields before CheckLock runs. Menu items open dialogs and reload the list with btnReload_Click
' when the dialog reports success.
Imports System.Linq
Imports C1.Win.C1FlexGrid
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraLayout
Imports DevExpress.XtraTab
Imports DevExpress.XtraGrid.Views.Tile
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraTab.ViewInfo
Imports System.Data.SqlClient
Partial Public Class frmMoLopVaPhanPhong
    Inherits System.Windows.Forms.Form

    Private Sub bgrvDanhSach_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles bgrvDanhSach.FocusedRowChanged
        Try
            If IsNothing(bgrvDanhSach.FocusedColumn) Then Exit Sub
            If IsNothing(bgrvDanhSach.GetFocusedDataRow) Then Exit Sub
            ' While focus sits on the Chon checkbox column the rebuild is skipped, so focusing
            ' that column does not replace the grids or reset their Chon values.
            If bgrvDanhSach.FocusedColumn.FieldName = "Chon" Then Exit Sub
            ' Scroll position and focused row of both grids are kept here so they can be restored
            ' after the data sources are replaced below.
            Dim MasterTop As Integer = grvDaoTao.TopRowIndex
            Dim MasterFocus As Integer = grvDaoTao.FocusedRowHandle
            Dim DetailTop As Integer = grvDaoTaoChuaChon.TopRowIndex
            Dim DetailFocus As Integer = grvDaoTaoChuaChon.FocusedRowHandle
            ' ID_mon is read as text and converted to Integer, so a non-numeric value throws and
            ' ends in the message box of the Catch.
            Dim ID_Mon As Integer = bgrvDanhSach.GetFocusedDataRow.Item("ID_mon").ToString()
            If tabGiaoVien.SelectedPage.Name.ToString.ToLower = "tab_phamvi" Then
                ' ID_lops holds the assigned class IDs as text, e.g. "3,7,12" gives
                ' {"3","7","12"}. A row with ID_lop 7 then stays in the assigned grid, and a row
                ' with ID_lop 5 goes to the other grid.
                Dim arr() As String = bgrvDanhSach.GetFocusedDataRow.Item("ID_lops").ToString.Split(",")
                ' ToTable makes a new table from the current view of dtDaoTao, so the removals and
                ' the Chon resets below leave dtDaoTao itself unchanged.
                Dim dtNewDaoTao As DataTable = dtDaoTao.DefaultView.ToTable
                'Xóa lớp không thuộc mon
                For i As Integer = dtNewDaoTao.Rows.Count - 1 To 0 Step -1
                    ' The loop runs from the last row to the first so that RemoveAt does not shift
                    ' the rows still to be visited.
                    Dim dr As DataRow = dtNewDaoTao.Rows(i)
                    ' With ckLopPhamViMon checked, any class that has no row for this subject in
                    ' dtMon_LopHanhChinh_DaoTao is dropped before the ID_lops test.
                    If ckLopPhamViMon.Checked Then
                        Dim tmpRows() As DataRow = dtMon_LopHanhChinh_DaoTao.Select(String.Format("ID_mon = {0} AND ID_lop = {1}", ID_Mon, dr("ID_lop")))
                        If tmpRows.Length = 0 Then
                            dtNewDaoTao.Rows.RemoveAt(i)
                            Continue For
                        End If
                    End If
                    If Not arr.Contains(CType(dr("ID_lop"), String)) Then
                        dtNewDaoTao.Rows.RemoveAt(i)
                    Else
                        dr("Chon") = False
                    End If
                Next
                grcDaoTao.DataSource = dtNewDaoTao
                grvDaoTao.TopRowIndex = MasterTop
                grvDaoTao.FocusedRowHandle = MasterFocus

                ' Builds the complement from a second fresh copy: the same subject filter is
                ' applied, but rows whose ID is in arr are removed and the rest are kept.
                Dim dtOldDaoTao As DataTable = dtDaoTao.DefaultView.ToTable
                For i As Integer = dtOldDaoTao.Rows.Count - 1 To 0 Step -1
                    Dim dr As DataRow = dtOldDaoTao.Rows(i)
                    If ckLopPhamViMon.Checked Then
                        Dim tmpRows() As DataRow = dtMon_LopHanhChinh_DaoTao.Select(String.Format("ID_mon = {0} AND ID_lop = {1}", ID_Mon, dr("ID_lop")))
                        If tmpRows.Length = 0 Then
                            dtOldDaoTao.Rows.RemoveAt(i)
                            Continue For
                        End If
                    End If
                    If arr.Contains(CType(dr("ID_lop"), String)) Then
                        dtOldDaoTao.Rows.RemoveAt(i)
                    Else
                        dr("Chon") = False
                    End If
                Next
                grcDaoTaoChuaChon.DataSource = dtOldDaoTao
                grvDaoTaoChuaChon.TopRowIndex = DetailTop
                grvDaoTaoChuaChon.FocusedRowHandle = DetailFocus
            End If

            ' On the teacher tab the teacher list is narrowed by up to two independent filters
            ' applied in turn to a copy of dtGiaoVienMain.
            If tabGiaoVien.SelectedPage.Name.ToString.ToLower = "tab_giaovien" Then
                Dim dtGiaoVien As DataTable = dtGiaoVienMain.DefaultView.ToTable
                If ckGiaoVien.Checked Then
                    Dim arrMon() As DataRow = dtMon.Select("ID_mon='" & ID_Mon & "'")
                    If arrMon.Length > 0 Then
                        ' A non-numeric ID_bm on the subject becomes 0. Only teachers whose ID_bm
                        ' text equals it are kept, and the filter is skipped entirely when the
                        ' subject is not found in dtMon.
                        Dim _ID_bm As Integer = IIf(IsNumeric(arrMon(0)("ID_bm")), arrMon(0)("ID_bm"), 0)
                        For I As Integer = dtGiaoVien.Rows.Count - 1 To 0 Step -1
                            If dtGiaoVien.Rows(I)("ID_bm").ToString() = _ID_bm.ToString() Then Continue For
                            dtGiaoVien.Rows.RemoveAt(I)
                        Next
                    End If
                End If

                If chkHienThiGiaoVienMon.Checked Then
                    ' Keeps only teachers whose ID_cb appears at least once among the
                    ' dtGiaoVienMonHoc rows that SelectToTable returns for this ID_mon filter.
                    Dim dtMonHoc As DataTable = SelectToTable(dtGiaoVienMonHoc, "ID_mon='" & ID_Mon & "'")
                    For I As Integer = dtGiaoVien.Rows.Count - 1 To 0 Step -1
                        If dtMonHoc.Select(String.Format("ID_cb = '{0}'", dtGiaoVien.Rows(I)("ID_cb").ToString())).Length = 0 Then
                            dtGiaoVien.Rows.RemoveAt(I)
                        End If
                    Next
                End If
                grcGiaoVien.DataSource = dtGiaoVien
                grvGiaoVien.ExpandAllGroups()
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grvDaoTao_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles grvDaoTao.CellValueChanged

    End Sub

    ''' <summary>
    ''' Each time the assigned grid gets a new data source its groups are expanded and its columns
    ''' refitted. Any failure here is ignored.
    ''' </summary>
    Private Sub grvDaoTao_DataSourceChanged(sender As Object, e As EventArgs) Handles grvDaoTao.DataSourceChanged
        Try
            grvDaoTao.ExpandAllGroups()
            grvDaoTao.BestFitColumns()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnPhanPhamViTuDong_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub cmbHocKy_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHocKy.SelectedIndexChanged
        ' FillTuanThu runs only while mLoader is true, so changing the combo while that flag is
        ' false reloads nothing.
        If mLoader Then FillTuanThu()
    End Sub
    ''' <summary>
    ''' Reloads the data that depends on the semester (cmbHocKy) and year (cmbNamHoc): the subject
    ''' programme, the subject-to-class mapping used by both grids and both buttons, the plan ID and
    ''' the period list behind luDot.
    ''' </summary>
    Private Sub FillTuanThu()
        Dim _sqlPara(1) As SqlParameter
        _sqlPara(0) = New SqlParameter("@Hoc_ky", cmbHocKy.Text)
        _sqlPara(1) = New SqlParameter("@Nam_hoc", cmbNamHoc.Text)
        dtMonChuongTrinhDaoTao = ESSConnect.Connect.SelectTableSP("Plan_chuongtrinhdaotao_loadmonbyhocky", _sqlPara, False, ESSConnect.CacheConnect.CacheExpiryTime.In1Minutes5)
        Dim _sqlPara1(1) As SqlParameter
        _sqlPara1(0) = New SqlParameter("@Hoc_ky", cmbHocKy.Text)
        _sqlPara1(1) = New SqlParameter("@Nam_hoc", cmbNamHoc.Text)
        dtMon_LopHanhChinh_DaoTao = ESSConnect.Connect.SelectTableSP("Plan_chuongtrinhdaotao_loadmon_lop_byhocky", _sqlPara1, False, ESSConnect.CacheConnect.CacheExpiryTime.In1Minutes5)

        Dim _sql As String = "Select ID_kh,Nam_hoc FROM PLAN_keHoachnam where Nam_hoc='" & cmbNamHoc.Text.Replace("'", "''") & "'"
        Dim dtTMP As DataTable = ESSConnect.Connect.SelectTable(_sql, False, ESSConnect.CacheConnect.CacheExpiryTime.In1Minutes5)
        ' mID_kh is set only when a PLAN_keHoachnam row exists for the year. If none exists, the
        ' earlier value is kept.
        If dtTMP.Rows.Count > 0 Then
            mID_kh = dtTMP.Rows(0)("ID_kh")
        End If
        ' The flag columns Ky_phu and Hoc_tu_nguyen are shown as "X" or blank, and Hien_thi joins
        ' period, semester, year and a date range formatted with SQL Server style 103
        ' (dd/mm/yyyy). The inner join keeps only periods whose year exists in PLAN_KeHoachNam.
        _sql = " SELECT CASE a.Ky_phu WHEN 1 THEN N'X' ELSE N'' END AS Ky_phu_hien_thi" _
             & ",CASE a.Hoc_tu_nguyen WHEN 1 THEN N'X' ELSE N'' END AS Hoc_tu_nguyen_hien_thi," _
             & " a.*, " _
             & " CONCAT(N'Đợt:', a.Dot, N' Kỳ:', a.Hoc_ky, '/', a.Nam_hoc, N' Ngày:', CONVERT(NVARCHAR(10), a.Tu_ngay, 103), ' - ', CONVERT(NVARCHAR(10), a.Den_ngay, 103)) AS Hien_thi " _
             & " FROM PLAN_HocKyDangKy_TC a JOIN " _
             & " PLAN_KeHoachNam b ON b.Nam_hoc = a.Nam_hoc " _
             & " WHERE 1=1 "
        ' A blank semester filters on Hoc_ky = 0 rather than dropping the filter. A blank year, by
        ' contrast, adds no year condition, so periods of every year are listed.
        If cmbHocKy.Text <> "" Then
            _sql &= " AND a.Hoc_ky = '" & cmbHocKy.Text.Replace("'", "''") & "'"
        Else
            _sql &= " AND a.Hoc_ky = 0 "
        End If
        If cmbNamHoc.Text <> "" Then
            _sql &= " AND a.Nam_hoc = '" & cmbNamHoc.Text.Replace("'", "''") & "'"
        End If
        ' Sorting on the first four characters of Nam_hoc orders years such as "2023-2024" by
        ' their starting year, then by semester and period.
        _sql &= " ORDER BY LEFT(a.Nam_hoc,4), a.Hoc_ky, a.Dot"
        mdtDot = ESSConnect.Connect.SelectTable(_sql, False, ESSConnect.CacheConnect.CacheExpiryTime.In1Minutes5)
        luDot.Properties.DataSource = mdtDot
    End Sub
    Private Sub cmbNamHoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNamHoc.SelectedIndexChanged
        If mLoader Then FillTuanThu()
    End Sub
    ''' <summary>
    ''' Copies the chosen period's values into form fields that other code reads. They must all be
    ''' set before CheckLock runs, because CheckLock is the last step.
    ''' </summary>
    Private Sub luDot_EditValueChanged(sender As Object, e As EventArgs) Handles luDot.EditValueChanged

        Try
            mKy_dang_ky = luDot.EditValue
            isKyPhu = False
            ' isKyPhu stays False when mdtDot has no row for this Ky_dang_ky. Otherwise it takes
            ' the Ky_phu text of the first match, converted to Boolean.
            Dim dr() As DataRow = mdtDot.Select("Ky_dang_ky = '" & mKy_dang_ky & "'")
            If dr.Length > 0 Then
                isKyPhu = dr(0)("Ky_phu").ToString()
            End If
            mTu_tuan = luDot.GetSelectedDataRow("Tu_tuan")
            mDen_tuan = luDot.GetSelectedDataRow("Den_tuan")
            mTu_nam = luDot.GetSelectedDataRow("Tu_nam")
            mDen_nam = luDot.GetSelectedDataRow("Den_nam")
            CheckLock(mKy_dang_ky)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Saves the list grid's layout under the form name on closing. Errors are swallowed so that a
    ''' failed save never stops the form from closing.
    ''' </summary>
    Private Sub frmMoLopVaPhanPhong_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            SaveLayOut(grcDanhSach, Me.Name)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub grvDaoTaoChuaChon_DataSourceChanged(sender As Object, e As EventArgs) Handles grvDaoTaoChuaChon.DataSourceChanged
        Try
            grvDaoTaoChuaChon.ExpandAllGroups()
            grvDaoTaoChuaChon.BestFitColumns()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Two vertically adjacent cells merge only when their shown values match and the values in the
    ''' field named by the column's Tag also match. For example, two rows both showing the same name
    ''' but holding 4 and 9 in the Tag field stay separate.
    ''' </summary>
    Private Sub grvDaoTao_CellMerge(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CellMergeEventArgs) Handles grvDaoTao.CellMerge
        Try
            Dim view As GridView = CType(sender, GridView)
            If view Is Nothing Then Return
            ' Columns that do not allow merging, or are hidden, return with e.Handled left false,
            ' so the grid applies its default merging rule.
            If e.Column.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.False Or e.Column.Visible = False Then
                Return
            End If
            Dim text1 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle1, e.Column))
            ' The column's Tag must hold a field name. If it is Nothing, ToString throws, the
            ' Catch swallows it and the default merge applies.
            Dim val1 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle1, e.Column.Tag.ToString))
            Dim text2 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle2, e.Column))
            Dim val2 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle2, e.Column.Tag.ToString))
            If val1 = val2 And text1 = text2 Then
                e.Merge = True
                e.Handled = True
            Else
                e.Merge = False
                e.Handled = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same merge rule as grvDaoTao_CellMerge to the grid of classes not yet assigned.
    ''' </summary>
    Private Sub grvDaoTaoChuaChon_CellMerge(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CellMergeEventArgs) Handles grvDaoTaoChuaChon.CellMerge
        Try
            Dim view As GridView = CType(sender, GridView)
            If view Is Nothing Then Return
            If e.Column.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.False Or e.Column.Visible = False Then
                Return
            End If
            Dim text1 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle1, e.Column))
            Dim val1 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle1, e.Column.Tag.ToString))
            Dim text2 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle2, e.Column))
            Dim val2 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle2, e.Column.Tag.ToString))
            If val1 = val2 And text1 = text2 Then
                e.Merge = True
                e.Handled = True
            Else
                e.Merge = False
                e.Handled = True
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Removes the focused assigned class from the focused credit class's ID_lops. For example,
    ''' "3,7,12" with ID_lop 7 gives "3,12", and the ID_dts list is then rebuilt from the classes
    ''' that remain.
    ''' </summary>
    Private Sub RepositoryItemButtonEdit_BoChon_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RepositoryItemButtonEdit_BoChon.ButtonClick
        Try
            Dim ID_Lop As Integer
            Dim ID_dts As String = "_"
            Dim ID_Lops As String
            Dim ID_Lop_tc As String
            ID_Lop = grvDaoTao.GetFocusedDataRow.Item("ID_lop")
            ID_Lops = bgrvDanhSach.GetFocusedDataRow.Item("ID_lops").ToString()
            ID_Lop_tc = bgrvDanhSach.GetFocusedDataRow.Item("ID_lop_tc").ToString()
            Dim listLop() As String = ID_Lops.Split(",")
            ID_Lops = String.Empty
            For i As Integer = 0 To listLop.Length - 1
                If listLop(i) <> ID_Lop.ToString Then
                    If ID_Lops = String.Empty Then
                        ID_Lops = listLop(i).ToString
                    Else
                        ID_Lops = ID_Lops & "," & listLop(i).ToString
                    End If
                End If
            Next
            'Lap ID_dt
            Dim dtDot As DataView = dtMon_LopHanhChinh_DaoTao.Copy().DefaultView
            ' When the last class is removed, the list becomes "0" so that the IN filter below and
            ' the saved ID_lops stay well-formed.
            If ID_Lops = "" Then
                ID_Lops = "0"
            End If
            dtDot.RowFilter = "ID_lop IN(" & ID_Lops & ")"
            ' The distinct ID_dt values of the remaining classes are taken from a copy of the
            ' mapping table, without regard to subject.
            Dim dtNewDot As DataTable = dtDot.ToTable(True, "ID_dt")
            For Each _dr As DataRow In dtNewDot.Rows
                ID_dts = ID_dts & "," & _dr("ID_dt")
            Next
            ' ID_dts starts as "_" and each value appends ",x", so "_,5,8" becomes "5,8". With no
            ' values, "_" becomes "".
            ID_dts = ID_dts.Replace("_,", "").Replace("_", "")
            ' Every row of dtSouce with Chon true is added to the IN list, so all checked credit
            ' classes get the same ID_dts and ID_lops as the focused one, both in the database and
            ' in memory.
            For k As Integer = 0 To dtSouce.Rows.Count - 1
                If dtSouce.Rows(k)("Chon").ToString.ToLower = "true" Then
                    ID_Lop_tc = ID_Lop_tc & "," & dtSouce.Rows(k)("ID_lop_tc").ToString()
                End If
            Next
            Dim mstrInSert As String = "Update PLAN_LopTinChi_TC set ID_dts='" & ID_dts & "', ID_lops='" & ID_Lops & "' where ID_lop_tc IN(" & ID_Lop_tc & ")"
            ESSConnect.Connect.Execute(mstrInSert)

            For k As Integer = 0 To dtSouce.Rows.Count - 1
                If dtSouce.Rows(k)("Chon").ToString.ToLower = "true" Then
                    dtSouce.Rows(k)("ID_dts") = ID_dts
                    dtSouce.Rows(k)("ID_lops") = ID_Lops
                End If
            Next

            bgrvDanhSach.SetFocusedRowCellValue("ID_dts", ID_dts)
            bgrvDanhSach.SetFocusedRowCellValue("ID_lops", ID_Lops)
            ' The focus handler is called with Nothing arguments, which it does not use, so both
            ' grids are rebuilt from the new ID_lops.
            bgrvDanhSach_FocusedRowChanged(Nothing, Nothing)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Adds the focused class from the not-assigned grid, plus every row GetChonGirdView returns
    ''' for that grid, to the focused credit class and to each credit class GetChonGirdView returns
    ''' for the list.
    ''' </summary>
    Private Sub RepositoryItemButtonEdit_Chon_Click(sender As Object, e As EventArgs) Handles RepositoryItemButtonEdit_Chon.ButtonClick
        Try
            If IsNothing(grvDaoTaoChuaChon.GetFocusedDataRow) Then Exit Sub
            Dim dtChuaChon As DataTable = GetChonGirdView(grvDaoTaoChuaChon)
            Dim dtDanhSach As DataTable = GetChonGirdView(bgrvDanhSach)
            Dim ID_lopList As New List(Of Integer)
            Dim ID_lop_tc As Integer = bgrvDanhSach.GetFocusedDataRow.Item("ID_lop_tc").ToString()
            ID_lopList.Add(grvDaoTaoChuaChon.GetFocusedDataRow.Item("ID_lop"))
            ' ID_lopList holds the class IDs to add, with no duplicates, and the focused one
            ' always comes first.
            For Each dr As DataRow In dtChuaChon.Rows
                If Not ID_lopList.Contains(dr("ID_lop")) Then
                    ID_lopList.Add(dr("ID_lop"))
                End If
            Next

            ' This cast requires the list grid to be bound to a DataView; any other source throws
            ' and ends in the message box.
            Dim dv As DataView = bgrvDanhSach.DataSource
            For i As Integer = 0 To dv.Count - 1
                If dv(i)("ID_lop_tc").ToString() = ID_lop_tc Or dtDanhSach.Select("ID_lop_tc = " & dv(i)("ID_lop_tc").ToString()).Length > 0 Then

                    Dim strID_Dts As String = "0"
                    Dim strID_lops As String = dv(i)("ID_lops").ToString()
                    Dim newlst As New List(Of Integer)
                    newlst.AddRange(ID_lopList)
                    Dim listLop() As Object = strID_lops.Split(",")

                    ' The row's existing IDs are appended after the new ones, skipping blanks and
                    ' duplicates. For example, existing "3,12" plus new 7 becomes "7,3,12".
                    For iik As Integer = 0 To listLop.Count - 1
                        If Not String.IsNullOrEmpty(listLop(iik)) Then
                            If Not newlst.Contains(listLop(iik)) Then
                                newlst.Add(listLop(iik))
                            End If
                        End If
                    Next

                    strID_lops = String.Join(",", newlst)

                    If Not String.IsNullOrEmpty(strID_lops) Then
                        ' ID_dts is rebuilt by GetRowList from the ID_dt of every mapping row
                        ' whose ID_lop is in the merged list. Each credit class is written to the
                        ' database and to its bound row one at a time.
                        Dim mdr As DataRow() = dtMon_LopHanhChinh_DaoTao.Select("ID_lop IN(" & strID_lops & ")")
                        strID_Dts = GetRowList(mdr, "ID_dt")
                    Else
                        strID_lops = "0"
                    End If

                    Dim mstrInSert As String = "Update PLAN_LopTinChi_TC set ID_dts='" & strID_Dts & "',ID_lops='" & strID_lops & "' where ID_lop_tc IN(" & dv(i)("ID_lop_tc").ToString() & ")"
                    ESSConnect.Connect.Execute(mstrInSert)
                    dv(i)("ID_dts") = strID_Dts
                    dv(i)("ID_lops") = strID_lops
                End If
            Next
            bgrvDanhSach_FocusedRowChanged(Nothing, Nothing)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the group-splitting dialog for the focused credit class. Rows with a positive
    ''' ID_lop_lt are refused with a message, and the change is saved through plan.Edit_Nhom,
    ''' followed by a reload, only when the dialog's Tag is true.
    ''' </summary>
    Private Sub mnChiaNhomTH_Click(sender As Object, e As EventArgs) Handles mnChiaNhomTH.Click
        Try
            Dim ID_Lop_tc As Integer = bgrvDanhSach.GetFocusedDataRow.Item("ID_lop_tc")
            Dim ID_Lop_lt As Integer = bgrvDanhSach.GetFocusedDataRow.Item("ID_lop_lt")
            Dim Ten_lop_tc As String = bgrvDanhSach.GetFocusedDataRow.Item("Ten_lop_tc")
            Dim Ten_mon As String = bgrvDanhSach.GetFocusedDataRow.Item("Ten_mon")
            Dim CurrentSoNhom As Integer = bgrvDanhSach.GetFocusedDataRow.Item("So_nhom")
            If ID_Lop_lt > 0 Then
                System.Windows.Forms.MessageBox.Show("Vui lòng chọn lớp lý thuyết để chia nhóm thực hành", "Bạn đang chọn nhóm thực hành", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim frm As New frmChiNhomTH(Ten_mon, Ten_lop_tc, CurrentSoNhom)
            frm.ShowDialog()
            If frm.Tag Then
                plan.Edit_Nhom(ID_Lop_tc, frm.mSo_nhom, frm.ChoPhepSaoChepSuKien, frm.ChoPhepSaoChepDangKy, frm.RuleOrderBy)
                btnReload_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub mnThemLop_Click(sender As Object, e As EventArgs) Handles mnThemLop.Click
        Try
            ' A period must be chosen first because its EditValue is passed to lorlaVia_ThemLopTinChi.
            If luDot.Text = "" Then
                mdlMsg.Thongbao("Bạn vui lòng chọn đợt.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            Dim m As ESS.Bussines.KeHoachTuan_BLL = New ESS.Bussines.KeHoachTuan_BLL(cmbNamHoc.Text)
            ' A blank semester is passed as 0. Any exception in this handler, including one from
            ' the dialog, is silently ignored.
            Dim frm As New lorlaVia_ThemLopTinChi(m, luDot.EditValue, IIf(cmbHocKy.Text.Trim = "", 0, cmbHocKy.Text), cmbNamHoc.Text)
            frm.ShowDialog()
            ' The list is reloaded only when the dialog leaves its Tag as something other than
            ' False.
            If frm.Tag = False Then Exit Sub
            btnReload_Click(Nothing, Nothing)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns the named column of the first dmMonHoc row for ID_mon as text, or "" when no row
    ''' matches. The name must be one of the five selected columns, or the indexer throws.
    ''' </summary>
    Private Function GetValueFromMon(ID_mon As Integer, fileName As String) As String
        ' dtMon is loaded on first use, and it is loaded again when the table already held lacks
        ' the So_hoc_trinh column.
        If IsNothing(dtMon) Then
            dtMon = ESSConnect.Connect.SelectTable("Select ID_mon,Ky_hieu,So_hoc_trinh,Ly_thuyet,Thuc_hanh FROM dmMonHoc", False, ESSConnect.CacheConnect.CacheExpiryTime.In1Minutes5)
        End If
        If Not dtMon.Columns.Contains("So_hoc_trinh") Then
            dtMon = ESSConnect.Connect.SelectTable("Select ID_mon,Ky_hieu,So_hoc_trinh,Ly_thuyet,Thuc_hanh FROM dmMonHoc", False, ESSConnect.CacheConnect.CacheExpiryTime.In1Minutes5)
        End If
        Dim arr() As DataRow = dtMon.Select("ID_mon='" & ID_mon & "'")
        If arr.Length > 0 Then
            Return arr(0)(fileName).ToString()
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Opens the registration-period dialog with the property values of a freshly created
    ''' MonTinChi_Bussines. Nothing is reloaded when the dialog closes.
    ''' </summary>
    Private Sub mnThemDotDangKy_Click(sender As Object, e As EventArgs) Handles mnThemDotDangKy.Click
        Try
            Dim pMon As New ESS.Bussines.MonTinChi_Bussines
            Dim frm As New lorlaVia_TaoHocKyDangKy
            frm.ShowDialog(pMon.Dot, pMon.Hoc_ky, pMon.Nam_hoc, pMon.Tu_ngay, pMon.Den_ngay, pMon.Ky_phu)

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


End Class
