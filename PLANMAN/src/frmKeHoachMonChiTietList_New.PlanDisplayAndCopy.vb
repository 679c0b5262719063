' Part of a form that shows per-class subject plans week by week in a banded grid and lets the
' user spread periods into week cells, copy plans between classes, save, print and open helper
' dialogs. The business object mkhMonCT holds the working plan. Edits change it or the grid's
' table, and HienThiKeHoach rebuilds _dtSouce from it and reformats the grid. LuuKeHoach persists
' the plan and then replaces mkhMonCT with an object built for class list "0", so callers that go
' on working with the current classes rebuild it with mdsID_lops. misDataChanged marks unsaved
' edits: manual spreading sets it and a successful save clears it.
Imports ESS
Imports ESSConnect
Imports DevExpress.Utils
Imports DevExpress.XtraSplashScreen

Partial Public Class frmKeHoachMonChiTietList_New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the credit registration rounds for the school years of the plans in mID_kh into the
    ''' round lookup. mID_kh is concatenated straight into the IN list, so it must be one id or a
    ''' comma-separated list of ids. The result is cached for five minutes by Connect.SelectTable.
    ''' mloader is set only after the data source has been assigned.
    ''' </summary>
    Private Sub FillDot()
        Dim sql As String
        ' The Ky_phu and Hoc_tu_nguyen flags become "X" or empty text for display. Hien_thi joins
        ' round, term/year and the date range, with CONVERT style 103 giving dd/mm/yyyy dates.
        sql = "SELECT CASE a.Ky_phu WHEN 1 THEN N'X' ELSE N'' END AS Ky_phu_hien_thi,CASE a.Hoc_tu_nguyen WHEN 1 THEN N'X' ELSE N'' END AS Hoc_tu_nguyen_hien_thi, a.*, 
CONCAT(N'Đợt:', a.Dot, N' Kỳ:', a.Hoc_ky, '/', a.Nam_hoc, N' Ngày:', CONVERT(NVARCHAR(10), a.Tu_ngay, 103), ' - ', CONVERT(NVARCHAR(10), a.Den_ngay, 103)) AS Hien_thi 
FROM PLAN_HocKyDangKy_TC a JOIN 
PLAN_KeHoachNam b ON b.Nam_hoc = a.Nam_hoc 
WHERE b.ID_kh IN (" & mID_kh & ") "
        ' With all rounds not allowed and mHoc_ky = 2, the query adds "AND a.Hoc_ky = 2". mHoc_ky
        ' = 0 keeps every semester of the year.
        If misChoPhepHienThiTatCaCacDotTrongNamHoc = False And mHoc_ky > 0 Then
            sql = sql & " AND a.Hoc_ky = " & mHoc_ky
        End If
        sql = sql & vbCrLf & "ORDER BY a.Dot"
        mdtDot = Connect.SelectTable(sql, False, CacheConnect.CacheExpiryTime.FiveMinutes)
        luDot.Properties.DataSource = mdtDot
        luDot.Properties.NullText = "Đợt tín chỉ"
        mloader = True
    End Sub


    ''' <summary>
    ''' Opens the subject-selection dialog for the focused class. If the user confirms, it rebuilds
    ''' the plan object for the current classes and redraws the grid.
    ''' </summary>
    Private Sub barChonMon_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barChonMon.ItemClick
        Dim objFrm As New frmKeHoachMonChiTietChonMonLop
        Dim ID_lop As Integer
        Dim objMonBLL As New Bussines.KeHoachMon_BLL(mHoc_ky, mNam_hoc, "0")
        ID_lop = 0
        Try
                ' When no row is focused, GetFocusedRow returns Nothing and indexing it throws.
                ' The Catch turns that into class id 0.
                ID_lop = grvDanhSach.GetFocusedRow()("ID_lop")
            Catch ex As Exception
                ID_lop = 0
            End Try

            objFrm.ShowDialog(objMonBLL, ID_lop, mHoc_ky, mNam_hoc, mdsID_lops)
            If objFrm.OK = True Then
                ' Rebuilding before HienThiKeHoach makes the redraw read from a new business
                ' object instead of the one used before the dialog opened.
                mkhMonCT = New Bussines.KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)
                HienThiKeHoach()
            End If
            ' The dialog is disposed whether or not the user confirmed.
            objFrm.Dispose()


    End Sub


    Private Sub cmdKeHoach_Click(sender As Object, e As EventArgs)
        If optLichThi.Checked = True Then
            Exit Sub
        End If

        XepKeHoachThuCong()
    End Sub

    ''' <summary>
    ''' Copies plans between classes. After confirmation it saves the current plan, then seeds the
    ''' copy dialog with the focused row's system, cohort, major and class. Each chosen target class
    ''' receives a copy of source class ID_lop1, and the method then saves again and reloads.
    ''' </summary>
    Private Sub barSaoChepKeHoach_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barSaoChepKeHoach.ItemClick
        If System.Windows.Forms.DialogResult.No = MessageBox.Show("Lưu kế hoạch hiện tại trước khi coppy, Bạn có muốn tiếp tục", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
            Exit Sub
        End If
        LuuKeHoach("Lưu kế hoạch thành công./.")
        Dim ID_lop1 As Integer
        Dim ID_he, Khoa_hoc, Chuyen_nganh, ID_lop As Integer
        ID_he = grvDanhSach.GetFocusedDataRow()("ID_he")
        Khoa_hoc = grvDanhSach.GetFocusedDataRow()("Khoa_hoc")
        Chuyen_nganh = grvDanhSach.GetFocusedDataRow()("ID_chuyen_nganh")
        ID_lop = grvDanhSach.GetFocusedDataRow()("ID_lop")
        Dim objFrm As New frmKeHoachMonChiTietCopy
        objFrm.ShowDialog(ID_he, Khoa_hoc, Chuyen_nganh, ID_lop)
        If objFrm.Copy = True Then
            ID_lop1 = objFrm.ID_lop1
            ' If the target list is empty, nothing is copied, no success message appears and there
            ' is no second save.
            If objFrm.ListID_lop_copy.Count > 0 Then
                For Each lop In objFrm.ListID_lop_copy
                    SaoChepKeHoach(ID_lop1, lop)
                Next
                MessageBox.Show("Đã sao chép kế hoạch xong", "Thành công", MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' The second save persists the copied rows. mkhMonCT is rebuilt with mdsID_lops
                ' because LuuKeHoach left it built for "0".
                LuuKeHoach("Lưu kế hoạch thành công./.")
                mkhMonCT = New Bussines.KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)
                HienThiKeHoach()
            End If

        End If
    End Sub
    ''' <summary>
    ''' Copies the whole plan of one class to another, over the week range from the first to the
    ''' last entry of _khTuan. _khTuan needs at least one entry. With a single week, both ids are
    ''' the same.
    ''' </summary>
    Private Sub SaoChepKeHoach(ID_lop1 As Integer, ID_lop2 As Integer)
        Me.Cursor = Cursors.WaitCursor
        Dim ID_kh_tuan1 As Integer
        Dim ID_kh_tuan2 As Integer
        ID_kh_tuan1 = _khTuan(0).ID_kh_tuan
        ID_kh_tuan2 = _khTuan(_khTuan.Count - 1).ID_kh_tuan

        mkhMonCT.SaoChepKeHoachMon(ID_kh_tuan1, ID_kh_tuan2, ID_lop1, ID_lop2)
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Same week-range copy as SaoChepKeHoach, limited to the subject ID_mon.
    ''' </summary>
    Private Sub SaoChepKeHoachLopMon(ID_lop1 As Integer, ID_lop2 As Integer, ID_mon As Integer)
        Me.Cursor = Cursors.WaitCursor
        Dim ID_kh_tuan1 As Integer
        Dim ID_kh_tuan2 As Integer
        ID_kh_tuan1 = _khTuan(0).ID_kh_tuan
        ID_kh_tuan2 = _khTuan(_khTuan.Count - 1).ID_kh_tuan

        mkhMonCT.SaoChepKeHoachLopMon(ID_kh_tuan1, ID_kh_tuan2, ID_lop1, ID_lop2, ID_mon)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows the wait cursor while the semester report is built and shown.
    ''' </summary>
    Private Sub cmdPrint_Click(sender As Object, e As EventArgs)
        Me.Cursor = Cursors.WaitCursor
        InKeHoachHocKy()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub barThoat_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barThoat.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Spreads periods by hand into the selected week cells. Optionally the per-week theory periods
    ''' are forced to So_tiet_xep_tuan. The dialog result is applied row by row into the grid's own
    ''' table, which is then rebound.
    ''' </summary>
    Private Sub XepKeHoachThuCong(Optional So_tiet_xep_tuan As Integer = 0)
        Try
            Dim ID_khoa As Integer
            ' The faculty check runs only for users tied to a faculty (ID_khoa > 0).
            If gobjUser.ID_khoa > 0 Then
                'Kiểm tra thao tác xếp kế hoạch của môn ngoài khoa
                ID_khoa = grvDanhSach.GetFocusedDataRow()("ID_khoa_mon")
                If Not (misChoPhepThaoTacMonKhacKhoa) Then
                    If gobjUser.ID_khoa <> ID_khoa Then
                        ' The box offers only OK, so whenever it is shown the method exits. A
                        ' subject from another faculty is therefore blocked unless
                        ' misChoPhepThaoTacMonKhacKhoa is set.
                        If System.Windows.Forms.DialogResult.OK = MessageBox.Show("Môn bạn đang kéo không thuộc khoa bạn trực thuộc", "Xác nhận", MessageBoxButtons.OK, MessageBoxIcon.Question) Then
                            Exit Sub
                        End If
                    End If

                End If
            End If
            Dim objFrm As New frmKeHoachMonChiTietXepTiet
            Dim ID_lop As Integer
            Dim ID_kh_mon As Integer
            Dim dtKH, dtLop As DataTable
            Dim lst As ArrayList
            Dim dtSource As DataTable
            ID_lop = 0
            lst = New ArrayList
            dtSource = grcDanhSach.DataSource
            ' DataTable.Copy means XoaDongKeHoachLop receives a separate table, not dtSource
            ' itself.
            XoaDongKeHoachLop(dtSource.Copy)


            Dim rows = grvDanhSach.GetSelectedRows()
            For i As Integer = 0 To rows.Length - 1
                ' The class id comes from the first selected row only. ThongTinKeHoachMon then
                ' receives that class with the plan ids of every selected row.
                If ID_lop = 0 Then
                    ID_lop = grvDanhSach.GetRowCellValue(rows(i), "ID_lop").ToString()
                End If


                ID_kh_mon = grvDanhSach.GetRowCellValue(rows(i), "ID_kh_mon").ToString()
                lst.Add(ID_kh_mon)
            Next
            dtLop = mkhMonCT.ThongTinKeHoachMon(ID_lop, lst)

            ' For example, So_tiet_xep_tuan = 3 sets So_tiet_ly_thuyet to 3 on every returned row
            ' before the dialog shows them. With 0 the stored values are kept.
            If So_tiet_xep_tuan > 0 Then
                For k = 0 To dtLop.Rows.Count - 1
                    dtLop.Rows(k).Item("So_tiet_ly_thuyet") = So_tiet_xep_tuan
                Next
            End If
            objFrm.ShowDialog(dtLop, mkhMonCT.isXepTongTiet)

            If objFrm.OK = True Then
                Dim dtKetQua As DataTable = objFrm.dtKH
                For i As Integer = 0 To rows.Length - 1
                    Dim cells = grvDanhSach.GetSelectedCells(rows(i))
                    Dim dtr As DataRow = Me.grvDanhSach.GetDataRow(rows(i))
                    Dim objID_kh_mon As Integer = dtr("ID_kh_mon")
                    Dim objID_lops As String = dtr("ID_lops")
                    Dim objID_mon As Integer = dtr("ID_mon")

                    ' The dialog result is matched by plan id, and only the first matching row is
                    ' applied.
                    Dim rows_result = dtKetQua.Select(String.Format("ID_kh_mon = {0}", objID_kh_mon))
                    If rows_result.Length > 0 Then
                        For j As Integer = 0 To cells.Length - 1
                            ' A field name such as "Tue.1" splits into {"Tue", "1"}, and "1" is
                            ' passed as the week key. Selected cells whose field has no dot, such
                            ' as info columns, are skipped.
                            Dim Indx As String = cells(j).FieldName '"Tue.1"
                            Dim list As String() = Indx.Split(".")
                            If list.Length > 1 Then
                                mkhMonCT.XepKeHoachThuCong_New(dtSource, rows_result(0), list(1))
                            End If
                        Next
                    End If
                    ' The change flag and the log entry are written for each selected row, whether
                    ' or not a result row matched.
                    misDataChanged = True
                    SaveLog(733, mdlEnumNConst.LoaiSuKien.Them, gobjUser.UserName & " rải tiến độ cho lớp " & Me.grvDanhSach.GetRowCellValue(rows(i), "Ten_lop").ToString & " môn " & Me.grvDanhSach.GetRowCellValue(rows(i), "Ten_mon").ToString)
                Next

                ' Rebinding the edited table makes the grid show the newly written week values.
                grcDanhSach.DataSource = dtSource

            End If
        Catch ex As Exception
            ' Errors are shown to the user and not rethrown, so a partly applied result can remain
            ' in dtSource.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds the grid data from the detail report for the current term, classes and week range.
    ''' An empty result gets one placeholder row. Rows outside the user's faculty are dropped when
    ''' the matching options are on, registration marks are set, and the grid is reformatted.
    ''' </summary>
    Private Sub HienThiKeHoach()
        Dim sFilter As String = ""
        Try
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            _dtSouce = mkhMonCT.Baocao_KehoachMon_Chitiet_new2(mID_kh, mHoc_ky, mNam_hoc, mdsID_lops, mTu_tuan, mDen_tuan, optLichThi.Checked, mID_he, mKhoa_hoc, tsHienThiKeHoachLop.Checked)
            ' The placeholder row carries zero ids and label text so the grid still has one row to
            ' show.
            If (_dtSouce.Rows.Count = 0) Then
                Dim dr As DataRow
                dr = _dtSouce.NewRow
                dr("Chon") = False
                dr("ID_dt") = 0
                dr("ID_he") = 0
                dr("ID_nganh") = 0
                dr("ID_chuyen_nganh") = 0
                dr("ID_lop") = 0
                dr("Ten_lop") = "Chưa có kế hoạch nào"
                dr("ID_kh_mon") = 0
                dr("ID_mon") = 0
                dr("Ten_mon") = "Chưa có kế hoạch nào"
                dr("ID_co_so") = 0
                dr("ID_lops") = 0
                dr("ID_kh_mons") = 0
                _dtSouce.Rows.Add(dr)
            Else
                ' The loop runs backwards so RemoveAt does not shift rows not yet visited.
                ' Removing index 5 of 10 leaves indices 0–4 unchanged.
                For i As Integer = _dtSouce.Rows.Count - 1 To 0 Step -1
                    Dim drRow As DataRow = _dtSouce.Rows(i)
                    Dim isRemove As Boolean = False
                    If misChiHienThiCacLopThuocKhoa = True And CInt(gobjUser.ID_khoa) > 0 Then
                        ' An empty or "-1" faculty keeps the row. The class filter and the subject
                        ' filter are independent, and either one alone can remove a row.
                        If Not String.IsNullOrEmpty(drRow("ID_khoa").ToString()) And drRow("ID_khoa").ToString() <> "-1" Then
                            If Not CDbl(drRow("ID_khoa").ToString) = gobjUser.ID_khoa Then
                                'Xóa các dòng không thỏa mãn khi chỉ hiển thị các lớp thuộc khoa
                                isRemove = True
                            End If
                        End If
                    End If
                    If misChiHienThiCacMonThuocKhoa = True And CInt(gobjUser.ID_khoa) > 0 Then
                        If Not String.IsNullOrEmpty(drRow("ID_khoa_mon").ToString()) And drRow("ID_khoa_mon").ToString() <> "-1" Then

                            If Not CDbl(drRow("ID_khoa_mon").ToString) = gobjUser.ID_khoa Then
                                'Xóa các dòng không thỏa mãn khi chỉ hiển thị các môn thuộc khoa
                                isRemove = True
                            End If
                        End If
                    End If

                    If isRemove = True Then
                        _dtSouce.Rows.RemoveAt(i)
                    Else
                    End If
                Next
            End If

            If Not (grvDanhSach.ActiveFilter Is Nothing AndAlso Not grvDanhSach.ActiveFilterEnabled) OrElse grvDanhSach.ActiveFilter.Expression <> "" Then
                sFilter = DevExpress.Data.Filtering.CriteriaToWhereClauseHelper.GetDataSetWhere(grvDanhSach.ActiveFilterCriteria)
            End If

            ' isCheckGen becomes True only when the plan id appears in mdtLop_tin_chi. This
            ' happens only when a registration term is set and the column exists.
            If mKy_dang_ky > 0 And Not IsNothing(_dtSouce) Then
                'Set cac du lieu da dang ky lop theo ky dang ky
                If _dtSouce.Columns.Contains("isCheckGen") Then
                    Dim dr As DataRow
                    For Each dr In _dtSouce.Rows
                        dr("isCheckGen") = False
                        If Not mdtLop_tin_chi Is Nothing Then
                            Dim rows() As DataRow
                            rows = mdtLop_tin_chi.Select("ID_kh_mon = " & dr("ID_kh_mon"))
                            If rows.Length > 0 Then
                                dr("isCheckGen") = True
                            End If
                        End If

                    Next
                End If
            End If
            FormatGridView(_dtSouce)
            If Not IsNothing(grvDanhSach) Then
                ' The total-period toggle handler is called directly, with Nothing for sender and
                ' args, after formatting.
                tsTuyChinhTongTiet_Toggled(Nothing, Nothing)
            End If
            SetColInGridView()

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    ''' <summary>
    ''' Creates a band with a centered header. It is attached to parentBand when one is given;
    ''' otherwise the caller must place it.
    ''' </summary>
    Private Function CreatGridBand(ByVal Caption As String, Optional ByVal rowCount As Integer = 1, Optional ByVal parentBand As DevExpress.XtraGrid.Views.BandedGrid.GridBand = Nothing) As DevExpress.XtraGrid.Views.BandedGrid.GridBand
        Dim gridBand2 As New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        gridBand2.Caption = Caption
        gridBand2.RowCount = rowCount
        gridBand2.AppearanceHeader.Options.UseTextOptions = True
        gridBand2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        If Not IsNothing(parentBand) Then
            parentBand.Children.Add(gridBand2)
        End If
        Return gridBand2
    End Function
    ''' <summary>
    ''' Adds a banded column to gridView under ownerBand and, by default, a group-footer summary
    ''' keyed and tagged by the field name. BestFit runs only when a summary is created.
    ''' </summary>
    Private Function CreateGridColumn(ByVal Caption As String, ByVal FieldName As String, ByVal gridView As DevExpress.XtraGrid.Views.Grid.GridView, ByVal ownerBand As DevExpress.XtraGrid.Views.BandedGrid.GridBand, Optional ByVal hAligment As HorzAlignment = HorzAlignment.Center, Optional ByVal creatSum As Boolean = True) As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Dim Gc As New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Gc.Caption = Caption
        Gc.FieldName = FieldName
        gridView.Columns.Add(Gc)
        Gc.OwnerBand = ownerBand
        Gc.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
        Gc.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Gc.AppearanceCell.TextOptions.HAlignment = hAligment
        Gc.Visible = True
        If creatSum = True Then
            Dim SummaryItem1 As New DevExpress.XtraGrid.GridGroupSummaryItem()
            SummaryItem1.FieldName = FieldName
            SummaryItem1.Tag = FieldName
            ' A field such as "T.1" gets a Custom summary, which the view computes through its
            ' custom summary event. A field such as "So_tiet" gets a plain Sum. Contains matches
            ' "T." anywhere in the name.
            If FieldName.Contains("T.") Then
                SummaryItem1.SummaryType = DevExpress.Data.SummaryItemType.Custom
            Else
                SummaryItem1.SummaryType = DevExpress.Data.SummaryItemType.Sum
            End If

            SummaryItem1.ShowInGroupColumnFooter = Gc
            gridView.GroupSummary.Add(SummaryItem1)
            Gc.BestFit()

        End If

        Return Gc

    End Function
    ''' <summary>
    ''' Persists the working plan, replaces mkhMonCT with an object for class list "0", confirms
    ''' with Noi_dung, logs the save and clears misDataChanged. On failure the flag is set back to
    ''' True.
    ''' </summary>
    Private Sub LuuKeHoach(Optional Noi_dung As String = "Lưu kế hoạch thành công./.")
        Try
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            mkhMonCT.LuuKeHoach()
            mkhMonCT = New Bussines.KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, "0")
            ' The wait form is closed before the message box so it does not cover the box. Finally
            ' closes it again, which also covers the error path.
            SplashScreenManager.CloseForm(False)
            MessageBox.Show(Noi_dung, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            SaveLog(733, mdlEnumNConst.LoaiSuKien.Sua, gobjUser.UserName & " lưu kế hoạch học kì " & mHoc_ky & " năm" & mNam_hoc)
            misDataChanged = False
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            misDataChanged = True
        Finally
            SplashScreenManager.CloseForm(False)
        End Try

    End Sub
    ''' <summary>
    ''' Builds the semester plan report, filters it by the selected system, cohort and department,
    ''' and picks the template. The week table is passed so the report can lay out the week columns.
    ''' </summary>
    Private Sub InKeHoachHocKy()
        Try

            Dim fReport As frmReportView
            Dim dtReport, dtTuan As DataTable
            fReport = New frmReportView

            dtReport = mkhMonCT.Baocao_KehoachMon_Chitiet_Report(mID_kh, mHoc_ky, mNam_hoc, mdsID_lops, mTu_tuan, mDen_tuan, mID_he, mKhoa_hoc)
            ' The "1=1" base lets every clause start with And. ID_he 2 and Khoa_hoc 15 give "1=1
            ' And ID_he=2 And Khoa_hoc=15".
            Dim sFilterTime As String = "1=1"
            If IsNumeric(luID_he.EditValue) Then
                sFilterTime = sFilterTime + (" And ID_he=" & luID_he.EditValue)

            End If

            If IsNumeric(luKhoaHoc.EditValue) Then
                sFilterTime = sFilterTime + (" And Khoa_hoc=" & luKhoaHoc.EditValue)

            End If

            If IsNumeric(luID_bm.EditValue) Then
                sFilterTime = sFilterTime + (" And ID_bo_mon=" & luID_bm.EditValue)

            End If

            dtReport.DefaultView.RowFilter = sFilterTime
            Dim objBLL As New Bussines.KeHoachLop_BLL
            dtTuan = objBLL.Load_KeHoachTuan_List(mID_kh, mTu_tuan, mDen_tuan)
            Dim Title1 As String = "KẾ HOẠCH HỌC TẬP"
            Dim Title2 As String = "Học kỳ " & mHoc_ky.ToString & " - Năm học " & mNam_hoc
            Dim Title3 As String = ""
            If IsNumeric(luID_bm.EditValue) Then
                Title3 = "Đơn vị: " & luID_bm.Text
            End If
            dtReport.DefaultView.Sort = "Ma_he,Khoa_hoc,Ten_lop"

            Dim sTemp As String = "KEHOACH_DAOTAO_HOCKY_TOANTRUONG"
            ' When a department is chosen, the per-unit template is used and a Tieu_de3 column
            ' carries the unit title.
            If IsNumeric(luID_bm.EditValue) Then
                sTemp = "KEHOACH_DAOTAO_HOCKY"
                dtReport.Columns.Add("Tieu_de3", GetType(String))
                ' The loop runs over DefaultView, so only rows passing the filter receive the
                ' title.
                For i = 0 To dtReport.DefaultView.Count - 1
                    dtReport.DefaultView.Item(i)("Tieu_de3") = Title3

                Next

            End If

            fReport.ShowDialog(sTemp, dtReport.DefaultView, Title1, Title2, "", Nothing, "", Nothing, "", Nothing, dtTuan)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Enables or disables the save and print commands together.
    ''' </summary>
    Private Sub SetControlForm(flag As Boolean)
        barLuu.Enabled = flag
        barSubIn.Enabled = flag
    End Sub
    ''' <summary>
    ''' The exam-schedule option is passed to the report query, so switching it reloads the grid.
    ''' </summary>
    Private Sub optLichThi_CheckedChanged(sender As Object, e As EventArgs) Handles optLichThi.CheckedChanged
        HienThiKeHoach()
    End Sub

    ''' <summary>
    ''' Opens the dialog that takes course modules from the training program for the current term
    ''' and year. Errors are shown, not rethrown.
    ''' </summary>
    Private Sub cmdLayHp_Theo_CTrDT_Click(sender As Object, e As EventArgs)
        Try
            Dim objFrmCLD1_New As frmLayHocPhan_TheoCTrDT_Ky_KeHoachMon = New frmLayHocPhan_TheoCTrDT_Ky_KeHoachMon()
            objFrmCLD1_New.ShowDialog(mHoc_ky, mNam_hoc)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the automatic plan-scheduling dialog for the current term and year. Errors are shown,
    ''' not rethrown.
    ''' </summary>
    Private Sub cmdXepTuDongKeHoach_Click(sender As Object, e As EventArgs)
        Try
            Dim objFrm_XepTuDong As frmXepKeHoachTuDong = New frmXepKeHoachTuDong()
            objFrm_XepTuDong.ShowDialog(mHoc_ky, mNam_hoc)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
