' Lets users lock or unlock the exam organisations selected in the subject grid, and print two
' reports: per-room exam attendance lists and a list of students with an exam note within a chosen
' date range of an exam batch. Each action reads the checked grid rows or lookup values and builds
' SQL from them. It then runs that SQL through Connect, adding report title columns with AddTieuDe
' before passing the tables to an XtraReport. The lock and unlock actions write a log entry and
' clear cache keys, then reload the subject list with LoadDanhSachMon. The form's Load handler
' sets mQuyen, which the unlock action reads.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSplashScreen
Imports ESSConnect
Partial Public Class lorlaVia_ToChucThiDanhSach
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets Locked = 1 on every MARK_TochucThi_TC row whose ID_thi is among the checked rows of
    ''' grvDanhSach, after the user confirms with the selected count in the prompt.
    ''' </summary>
    Private Sub btnKhoaToChucThi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKhoaToChucThi.ItemClick
        Try
            ' Only checked rows are returned, so an empty table means nothing was ticked; the
            ' early exit keeps an empty IN () list from reaching the SQL.
            Dim dt As DataTable = mdlCommon.GetChonGirdView(grvDanhSach)
            If dt.Rows.Count = 0 Then
                mdlMsg.Thongbao("Chưa chọn môn nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            If MessageBox.Show("Xác nhận thực hiện khóa " & dt.Rows.Count & " môn thi?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)

            ' GetTableList joins the column values into the comma-separated text used inside IN
            ' (...); for checked IDs 12 and 15 the statement filters on IN (12,15).
            Dim id_thi As String = mdlCommon.GetTableList(dt, "ID_thi")
            Connect.Execute(String.Format("UPDATE MARK_TochucThi_TC SET Locked = 1 WHERE ID_thi IN ({0})", id_thi))

            ' Logs under function code 701037 with event type Xoa, naming the user and the subject
            ' names taken from the same selection.
            mdlCommon.SaveLog(701037, mdlEnumNConst.LoaiSuKien.Xoa, gobjUser.FullName & " khóa tổ chức thi " & mdlCommon.GetTableList(dt, "Ten_mon"))
            ' Entries whose cache keys contain these fragments are dropped so later cached reads
            ' see the new Locked value instead of a copy cached up to five minutes earlier.
            CacheConnect.ClearCacheContainKey("Lock_level_1")
            CacheConnect.ClearCacheContainKey("TCT_DotThi_Phong")
            ' The wait form is closed before the completion dialog so it does not sit over the
            ' message; the Finally block closes it again for the exception and early-exit paths.
            SplashScreenManager.CloseForm(False)
            MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Reloading refreshes the grid so the new lock state shows.
            LoadDanhSachMon()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of the lock handler that sets Locked = 0, with the same log code, cache clearing and
    ''' reload, plus a permission check before the confirmation.
    ''' </summary>
    Private Sub btnMoKhoaToChucThi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnMoKhoaToChucThi.ItemClick
        Try
            Dim dt As DataTable = mdlCommon.GetChonGirdView(grvDanhSach)
            If dt.Rows.Count = 0 Then
                mdlMsg.Thongbao("Chưa chọn môn nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Blocks only when edit rights are missing and ID_quyen is positive; an ID_quyen of 0
            ' or less passes even with Sua False. mQuyen is assigned in the form's Load handler.
            If mQuyen.Sua = False And mQuyen.ID_quyen > 0 Then
                mdlMsg.Thongbao("Bạn không được phân quyền sửa chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If MessageBox.Show("Xác nhận thực hiện mở khóa " & dt.Rows.Count & " môn thi?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)

            Dim id_thi As String = mdlCommon.GetTableList(dt, "ID_thi")
            Connect.Execute(String.Format("UPDATE MARK_TochucThi_TC SET Locked = 0 WHERE ID_thi IN ({0})", id_thi))

            mdlCommon.SaveLog(701037, mdlEnumNConst.LoaiSuKien.Xoa, gobjUser.FullName & " mở khóa tổ chức thi " & mdlCommon.GetTableList(dt, "Ten_mon"))
            CacheConnect.ClearCacheContainKey("Lock_level_1")
            CacheConnect.ClearCacheContainKey("TCT_DotThi_Phong")
            SplashScreenManager.CloseForm(False)
            MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            LoadDanhSachMon()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub btnTai_Click(sender As Object, e As EventArgs) Handles btnTai.Click
        LoadDanhSachMon()
    End Sub

    ''' <summary>
    ''' Builds one attendance list per checked room in grvDanhSachPhong and hands them all to a main
    ''' report, unless design mode is on, in which case only the report designer opens.
    ''' </summary>
    Private Sub btnRENLANOR_InDanhSachDuThiTheoPhong_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnRENLANOR_InDanhSachDuThiTheoPhong.ItemClick
        Try
            If gAllowDesign Then
                DesignXtraReport(New rptRENLANOR_DanhSachDuThiKetThucHocPhan())
                Exit Sub
            End If

            Dim dtIn As DataTable = mdlCommon.GetChonGirdView(grvDanhSachPhong)
            If dtIn.Rows.Count > 0 Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                ' Maps each selected room to its subject. Rooms come back ordered by the exam's
                ' date and then the room's own date, and that order fixes the order of the report
                ' pages.
                Dim dtPhong As DataTable = Connect.SelectTable("SELECT a.ID_mon, b.ID_phong_thi FROM MARK_TochucThi_TC a JOIN " & vbNewLine &
                                                       "MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main " & vbNewLine &
                                                       "WHERE b.ID_phong_thi IN (" & GetTableList(dtIn, "ID_phong_thi") & ")" & vbNewLine &
                                                       "ORDER BY a.Ngay_thi, b.Ngay_thi", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                ' Lấy danh sách phòng thi đã in ra cache
                Dim HashID_phong_thi As Dictionary(Of String, DataTable) = New Dictionary(Of String, DataTable)
                ' dtMain holds one Key row per room, in the same order as the dictionary entries;
                ' the main report receives both.
                Dim dtMain As DataTable = New DataTable()
                dtMain.Columns.Add("Key")

                ' Sort order for students inside a room. The index of btnSapXepTheo's value in
                ' cmbSapXepTheo.Items picks the ORDER BY text; an index of -1 (value not found)
                ' keeps this default numeric sort on So_bao_danh.
                Dim sort As String = " CONVERT(INT,c.So_bao_danh)"
                Select Case Me.cmbSapXepTheo.Items.IndexOf(btnSapXepTheo.EditValue)
                    Case 0 ' "Số báo danh"
                        sort = " CONVERT(INT,c.So_bao_danh)"
                    Case 1 ' "Mã số sinh viên"
                        sort = " d.Ma_sv"
                    Case 2 ' "Lớp, tên A-B"
                        ' The first letter of dbo.getName, then the full getName value, then the
                        ' full name, so students are grouped by that first letter and ties fall
                        ' back to the whole name.
                        sort = " l.Ten_lop, Left(dbo.getName(d.Ho_ten), 1), dbo.getName(d.Ho_ten), d.Ho_ten "
                    Case 3 ' "Tên A-B"
                        sort = " Left(dbo.getName(d.Ho_ten), 1), dbo.getName(d.Ho_ten), d.Ho_ten"
                End Select

                For Each r As DataRow In dtPhong.Rows
                    Dim id_mon_thi As Integer = CInt(r("ID_mon"))
                    ' One query per room joins the exam, room, student, subject, class and
                    ' invigilator tables. It orders by the chosen sort and returns a dotted
                    ' placeholder when an invigilator is missing, so the printed line can be
                    ' filled in by hand.
                    Dim dt As DataTable = Connect.SelectTable(String.Format("SELECT a.Hoc_ky, a.Nam_hoc, e.Ky_hieu, e.Ten_mon, a.Lan_thi, a.Dot_thi, CONCAT(f.So_phong, '/' , b.Ten_phong) So_phong, b.Ngay_thi, b.Gio_thi, " & vbNewLine &
                        "c.So_bao_danh, c.So_phach, c.Ghi_chu_thi, d.ID_sv, d.Ma_sv, dbo.getHODEM(d.Ho_ten) As Ho_dem, dbo.getName(d.Ho_ten) As Ten, d.Ho_ten, d.Ngay_sinh," & vbNewLine &
                        "ISNULL((SELECT TOP 1 So_tin_chi FROM PLAN_MonTinChi_TC WHERE ID_mon = a.ID_mon AND Ky_dang_ky = a.Ky_dang_ky),0) AS So_hoc_trinh, l.Ten_lop, " & vbNewLine &
                        "ISNULL(gv1.Ho_ten,'......................') AS Ho_ten_cb_coi_thi1, " & vbNewLine &
                        "ISNULL(gv2.Ho_ten,'......................') AS Ho_ten_cb_coi_thi2, i.Ten_ca AS Ca_thi " & vbNewLine &
                        "FROM MARK_TochucThi_TC a JOIN " & vbNewLine &
                        "MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main JOIN " & vbNewLine &
                        "MARK_TochucThiChiTiet_TC c ON c.ID_phong_thi = b.ID_phong_thi And a.ID_thi = c.ID_thi JOIN " & vbNewLine &
                        "STU_HoSoSinhVien d ON d.ID_sv = c.ID_sv JOIN " & vbNewLine &
                        "dmMonHoc e ON e.ID_mon = a.ID_mon LEFT JOIN " & vbNewLine &
                        "dmPhongHoc f ON f.ID_phong = b.ID_phong LEFT JOIN " & vbNewLine &
                        "PLAN_GiaoVien gv1 ON b.ID_cb_coi_thi1 = gv1.ID_cb LEFT JOIN " & vbNewLine &
                        "PLAN_GiaoVien gv2 ON b.ID_cb_coi_thi2 = gv2.ID_cb LEFT JOIN " & vbNewLine &
                        "STU_DanhSach ds ON ds.ID_sv = d.ID_sv LEFT JOIN " & vbNewLine &
                        "STU_Lop l ON l.ID_lop = ds.ID_lop LEFT JOIN " & vbNewLine &
                        "dbo.dmGioThi h ON h.Tiet = b.Tu_tiet LEFT JOIN " & vbNewLine &
                        "dbo.dmCaHoc i ON h.Ca = i.Ca " & vbNewLine &
                        "WHERE b.ID_phong_thi = {0} " & IIf(tgInLocBoSinhVienGhiChuThi.Checked, " AND ISNULL(c.Ghi_chu_thi,'') = ''", "") &
                        vbNewLine & "ORDER BY {1}", r("ID_phong_thi"), sort), False, CacheConnect.CacheExpiryTime.FiveMinutes)

                    ' Adds title columns to every row of the room table; the report reads these
                    ' titles from the data rather than from the form.
                    mdlCommon.AddTieuDe(dt, "")
                    mdlCommon.AddTieuDe(dt, "Tieu_de1", "DANH SÁCH SINH VIÊN DỰ THI KẾT THÚC HỌC PHẦN")
                    mdlCommon.AddTieuDe(dt, "Tieu_de2", $"Học kỳ: {luHocKy.EditValue} Năm học: {luNamHoc.Text}")

                    ' The header line takes date, shift, time, room and batch from the first
                    ' student row. A room with no students gets the same labels left blank, so its
                    ' page still prints.
                    If dt.Rows.Count > 0 Then
                        Dim r1 As DataRow = dt.Rows(0)
                        mdlCommon.AddTieuDe(dt, "Tieu_de_thi", $"Ngày thi:{CDate(r1("Ngay_thi").ToString).ToString("dd/MM/yyyy")}         Ca thi:{r1("Ca_thi")}         Thời gian:{r1("Gio_thi")}         Phòng thi:{r1("So_phong")}         Đợt:{r1("Dot_thi")}")
                    Else
                        mdlCommon.AddTieuDe(dt, "Tieu_de_thi", $"Ngày thi:         Ca thi:         Thời gian:         Phòng thi:         Đợt:")
                    End If
                    ' Thêm vào danh sách
                    dtMain.Rows.Add(r("ID_phong_thi"))
                    ' Dictionary.Add throws if the same room ID comes twice; the Catch block then
                    ' shows the message and no report is printed.
                    HashID_phong_thi.Add(r("ID_phong_thi"), dt)
                Next
                SplashScreenManager.CloseForm(False)
                Dim rpt As New rptRENLANOR_DanhSachDuThiKetThucHocPhan_MainReport(dtMain, HashID_phong_thi)
                mdlCommon.PrintXtraReport(rpt)
            Else
                mdlMsg.Thongbao("Bạn chưa chọn phòng thi nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Prints students in the selected exam batch whose exam-detail note is not empty, limited to
    ''' exam dates between two dates the user picks.
    ''' </summary>
    Private Sub btnVELVORIA_DanhSachCamThi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnVELVORIA_DanhSachCamThi.ItemClick
        Try
            ' luDot's value is formatted straight into the SQL twice, so a non-numeric or empty
            ' selection stops here.
            If Not IsNumeric(luDot.EditValue) Then Return
            ' The Using block disposes the date dialog. Its Tag works as the confirm flag, so
            ' closing the dialog any other way prints nothing.
            Using frm As New frmChon_TuNgayDenNgay
                frm.ShowDialog()
                If frm.Tag Then
                    SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                    SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                    ' The ttTinChi CTE lists, for the batch, each student's credit class, subject
                    ' and that class's lecturer. The main query LEFT JOINs it on student and
                    ' subject, so a noted student with no matching credit class still appears with
                    ' blank class and lecturer columns.
                    Dim sql As String = "WITH ttTinChi AS ( " & vbNewLine &
                        "  SELECT DISTINCT c.ID_sv, c.ID_lop_tc, b.ID_mon, d.Ten_lop_hp, f.Ho_ten " & vbNewLine &
                        "  FROM TCT_DotThi a JOIN " & vbNewLine &
                        "  TCT_DotThi_Mon b ON a.ID_dot_thi = b.ID_dot_thi JOIN " & vbNewLine &
                        "  STU_DanhSachLopTinChi c ON b.ID_lop_tc = c.ID_lop_tc JOIN " & vbNewLine &
                        "  PLAN_LopTinChi_TC d ON c.ID_lop_tc = d.ID_lop_tc JOIN " & vbNewLine &
                        "  PLAN_MonTinChi_TC e ON d.ID_mon_tc = e.ID_mon_tc JOIN " & vbNewLine &
                        "  PLAN_GiaoVien f ON f.ID_cb = d.GiangVienPTHPId " & vbNewLine &
                        String.Format("  WHERE a.ID_dot_thi = {0}", luDot.EditValue) & vbNewLine &
                        ") " & vbNewLine &
                        "SELECT d.Ma_sv, dbo.getHODEM(d.Ho_ten) as Ho_dem, dbo.getName(d.Ho_ten) Ten, f.Ten_lop, " & vbNewLine &
                        "mh.Ky_hieu, mh.Ten_mon, Ten_lop_hp, b.Ngay_thi, c.Ghi_chu_thi, ttTinChi.Ho_ten " & vbNewLine &
                        "FROM MARK_TochucThi_TC a JOIN " & vbNewLine &
                        "MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main JOIN " & vbNewLine &
                        "MARK_TochucThiChiTiet_TC c ON b.ID_phong_thi = c.ID_phong_thi JOIN " & vbNewLine &
                        "STU_HoSoSinhVien d ON c.ID_sv = d.ID_sv JOIN " & vbNewLine &
                        "STU_DanhSach e ON e.ID_sv = d.ID_sv JOIN " & vbNewLine &
                        "STU_Lop f ON e.ID_lop = f.ID_lop JOIN " & vbNewLine &
                        "dmMonHoc mh On a.ID_mon = mh.ID_mon LEFT JOIN " & vbNewLine &
                        "ttTinChi ON c.ID_sv = ttTinChi.ID_sv AND a.ID_mon = ttTinChi.ID_mon " & vbNewLine &
                        String.Format("WHERE CONVERT(date,a.Ngay_thi) BETWEEN '{0}' AND '{1}' AND a.ID_dot_thi = {2} AND ISNULL(c.Ghi_chu_thi,'') <> '' ", ConvertDateToStringSql(frm.Tu_ngay), ConvertDateToStringSql(frm.Den_ngay), luDot.EditValue) & vbNewLine &
                        "ORDER BY a.Ngay_thi, mh.Ky_hieu, f.Ten_lop, ttTinChi.Ho_ten"
                    ' CONVERT(date, ...) drops the time part and BETWEEN includes both ends, so
                    ' exams held on the From date and on the To date are both listed.
                    Dim dt As DataTable = Connect.SelectTable(sql, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                    mdlCommon.AddTieuDe(dt, "")
                    ' The batch label comes from the data row behind the current luDot selection,
                    ' not from the numeric value used in the query.
                    mdlCommon.AddTieuDe(dt, "Tieu_de1", $"DANH SÁCH SINH VIÊN KHÔNG ĐỦ ĐIỀU KIỆN DỰ THI- TỪ NGÀY {frm.Tu_ngay.ToString("dd/MM/yyyy")} ĐẾN NGÀY {frm.Den_ngay.ToString("dd/MM/yyyy")} ĐỢT {luDot.GetSelectedDataRow()("Dot_thi")}")
                    mdlCommon.AddTieuDe(dt, "Tieu_de2", $"HỌC KỲ {luHocKy.Text} NĂM HỌC {luNamHoc.Text}")
                    SplashScreenManager.CloseForm(False)
                    Dim rpt As New rptVELVORIA_DanhSachCamThi(dt)
                    mdlCommon.PrintXtraReport(rpt)
                End If
            End Using
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Sets up the form on load: runs the two layout button handlers, fills the lookups and loads
    ''' the rights record for function 701046 into mQuyen. It then awaits the bar-manager permission
    ''' setup. Any exception here is swallowed, so a failure leaves the form open without rights
    ''' applied.
    ''' </summary>
    Private Async Sub lorlaVia_ToChucThiDanhSach_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            btnRight_Click(Nothing, Nothing)
            btnDown_Click(Nothing, Nothing)
            FillCombo()
            mQuyen = CheckQuyen(701046)
            Await SetPermissBarManager(BarManager1)
        Catch ex As Exception
        End Try
    End Sub

End Class
