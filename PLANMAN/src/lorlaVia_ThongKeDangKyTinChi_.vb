' A Windows form that reports how many students have registered for each credit class in a chosen
' term and school year, and lets staff cancel, restore or move those classes. The class tree
' supplies the programme, faculty, cohort, major and class list, and the term and year combos
' drive Fill_Dot, which loads the registration rounds. cmdThongKe_Click fetches the class rows,
' filters them by round and by the selected option, then binds a sorted copy to the grid. Later
' actions read the grid's rows back and act on those whose Chon column is ticked. Loader stays
' False until Load finishes, so early combo and tree events do nothing.
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraPrinting
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors

Public Class lorlaVia_ThongKeDangKyTinChi_
    ''' <summary>
    ''' Gate for Fill_Dot and the tree handler; set to True only as the last step of Load.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' Last class-tree selection, passed unchanged to the statistics query; mID_lops is a
    ''' class-list string, not a single ID.
    ''' </summary>
    Dim mID_he As Integer = 0, mID_khoa As Integer = 0, mKhoa_hoc As Integer = 0, mID_chuyen_nganh As Integer = 0, mID_lops As String = "0"
    Private Sub lorlaVia_ThongKeDangKyTinChi__KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            mdlCommon.HandleCombo_Delkey(Me)
        End If
    End Sub

    Private Sub lorlaVia_ThongKeDangKyTinChi__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The combos are filled before Loader becomes True, so their SelectedIndexChanged events
        ' skip Fill_Dot while the form is still loading.
        mdlCommon.FillComboNamhoc(cmbNam_hoc)
        mdlCommon.FillComboHocky(cmbHoc_ky)
        mdlCommon.SetQuyenTruyCap(Nothing, Me.cmdHuy, Nothing, Nothing)
        trvLop.HienThi_ESSTreeView()
        Loader = True

    End Sub
    Private Sub lorlaVia_ThongKeDangKyTinChi__Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' A 90-degree angle makes the gradient run from gBgColor1 at the top to gBgColor2 at the
        ' bottom.
        Dim brush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Width, Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(brush, 0, 0, Width, Height)
        brush.Dispose()
    End Sub

    Private Sub trvLop_Select() Handles trvLop.TreeNodeSelected_
        Try
            If Loader Then
                ' A selection without a class list leaves the stored filters and the round list
                ' unchanged.
                If trvLop.ID_lop_list IsNot Nothing Then
                    mID_he = trvLop.ID_he
                    mID_khoa = trvLop.ID_khoa
                    mKhoa_hoc = trvLop.Khoa_hoc
                    mID_chuyen_nganh = trvLop.ID_chuyen_nganh
                    mID_lops = trvLop.ID_lop_list
                    ' A new tree selection reloads the round list for the current term and year.
                    Fill_Dot()
                End If
            End If

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdThongKe_Click(sender As Object, e As EventArgs) Handles cmdThongKe.Click
        Try
            ' Or evaluates both sides, but both are plain Text reads, so nothing is skipped by
            ' accident.
            If cmbHoc_ky.Text.Trim = "" Or cmbNam_hoc.Text.Trim = "" Then
                mdlMsg.Thongbao("Hãy chọn học kỳ và năm học cần thống kê sinh viên đăng ký theo lớp tín chỉ !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu ...")

            ' The filters are read from the tree again here, so a query reflects the current tree
            ' state even if TreeNodeSelected_ did not fire.
            mID_he = trvLop.ID_he
            mID_khoa = trvLop.ID_khoa
            mKhoa_hoc = trvLop.Khoa_hoc
            mID_chuyen_nganh = trvLop.ID_chuyen_nganh
            mID_lops = trvLop.ID_lop_list

            Dim dv As DataView
            Dim Bus As New ESS.Bussines.LopTinChi_Bussines
            Dim locLopHuy As Integer = 0
            ' The cancelled-classes option is the only one that changes the server query; the full
            ' and short options filter on the client.
            If optLopHuy.Checked = True Then locLopHuy = 1
            dv = Bus.HienThi_ESSLopSVDangKyTinChi(locLopHuy, cmbHoc_ky.Text, cmbNam_hoc.Text, mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh, mID_lops).DefaultView
            Dim locDot As String = ""
            ' With no round chosen, EditValue is not numeric and locDot stays empty, so no round
            ' filter is applied.
            If IsNumeric(luDot.EditValue) Then
                locDot = " 1=1 AND Ky_dang_ky=" & luDot.EditValue
            End If

            If optLopDu.Checked = True Then
                ' For round 2 this gives the filter "IsNull(So_sv_dang_ky,0)>=So_sv_min AND  1=1
                ' AND Ky_dang_ky=2".
                If locDot <> "" Then locDot = " AND " & locDot
                ' IsNull turns a null registration count into 0, so a class with So_sv_min 15 and
                ' no registrations fails this test and shows up under the short option instead.
                dv.RowFilter = "IsNull(So_sv_dang_ky,0)>=So_sv_min" + locDot
            ElseIf optLopThieu.Checked = True Then
                If locDot <> "" Then locDot = " AND " & locDot
                dv.RowFilter = "IsNull(So_sv_dang_ky,0)<So_sv_min" + locDot
            ElseIf optLopHuy.Checked = True Then
                dv.RowFilter = locDot
            Else
                dv.RowFilter = locDot
            End If
            dv.Sort = "Ten_mon, Ten_lop"
            ' ToTable copies only the filtered rows in sorted order, so the grid is bound to a
            ' separate table rather than to dv.
            grcDanhSach.DataSource = dv.ToTable

            ' Called directly so the caption total matches the freshly loaded rows.
            grvDanhSach_ColumnFilterChanged(Nothing, Nothing)


        Catch ex As Exception
            SplashScreenManager.CloseForm(False)
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' The wait form is closed in Finally so it is also closed after a failure.
            SplashScreenManager.CloseForm(False)

        End Try
    End Sub

    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        Try
            ' Reads the grid view's data source back as a DataView; if no rows are visible,
            ' nothing is printed.
            Dim DTSource As DataView = CType(grvDanhSach.DataSource, DataView)
            If DTSource.Count <= 0 Then Exit Sub
            Dim ReportData As DataTable = DTSource.ToTable()

            Dim HeaderRight As String = ""
            Dim HeaderLeft As String = ""
            Dim Title As String = ""

            Title = "THÔNG KÊ SỐ LƯỢNG SINH VIÊN ĐĂNG KÝ THEO LỚP TÍN CHỈ"
            ' Day and month are not zero-padded, so the fifth of March appears as 5/3 followed by
            ' the year.
            HeaderLeft = "ĐĂNG KÝ ĐẾN NGÀY " & Date.Now.Day.ToString() & "/" & Date.Now.Month.ToString() & "/" & Date.Now.Year.ToString()

            ' The header is built first and Init is called before any columns are added; the
            ' columns below are then added in the order they are printed.
            TorvoLor.ReportModel.GetReportHeader(gobjUser.ID_dv, gobjUser.UserID)
            TorvoLor.ReportModel.Init()
            TorvoLor.ReportModel.HeaderTable.Add("STT", New TorvoLor.CellReport("STT", 50, "", "", TextAlignment.MiddleCenter, ""))
            TorvoLor.ReportModel.HeaderTable.Add("Ten_lop", New TorvoLor.CellReport("Lớp tín chỉ/Nhóm", 200, "Ten_lop", "", TextAlignment.MiddleLeft, ""))
            TorvoLor.ReportModel.HeaderTable.Add("Ten_mon", New TorvoLor.CellReport("Học phần", 280, "Ten_mon", "", TextAlignment.MiddleLeft, ""))
            TorvoLor.ReportModel.HeaderTable.Add("So_tin_chi", New TorvoLor.CellReport("Số TC", 70, "So_tin_chi", "", TextAlignment.MiddleCenter, ""))
            TorvoLor.ReportModel.HeaderTable.Add("So_sv_min", New TorvoLor.CellReport("Số SV Min", 70, "So_sv_min", "", TextAlignment.MiddleCenter, ""))
            TorvoLor.ReportModel.HeaderTable.Add("So_sv_max", New TorvoLor.CellReport("Số SV Max", 70, "So_sv_max", "", TextAlignment.MiddleCenter, ""))
            If optLopHuy.Checked = True Then
                ' Cancelled classes take the printed registration count from Si_so, while every
                ' other option uses So_sv_dang_ky.
                TorvoLor.ReportModel.HeaderTable.Add("So_sv_dang_ky", New TorvoLor.CellReport("Số SV đăng ký", 90, "Si_so", "", TextAlignment.MiddleCenter, ""))
            Else
                TorvoLor.ReportModel.HeaderTable.Add("So_sv_dang_ky", New TorvoLor.CellReport("Số SV đăng ký", 90, "So_sv_dang_ky", "", TextAlignment.MiddleCenter, ""))
            End If
            TorvoLor.ReportModel.HeaderTable.Add("Ly_do", New TorvoLor.CellReport("Ghi chú", 90, "Ly_do", "", TextAlignment.MiddleCenter, ""))

            Dim Report As TorvoLor.GarviLin_Report_Complex = New TorvoLor.GarviLin_Report_Complex(PaperKind.A4, False, New Margins(45, 30, 30, 30), 40, Title, HeaderLeft, HeaderRight, True, 10, 10)
            Report.DataSource = DTSource
            TorvoLor.ReportModel.PrintXtraReport(Report)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdHuy_Click(sender As Object, e As EventArgs) Handles cmdHuy.Click
        Try
            Dim Bus As New ESS.Bussines.LopTinChi_Bussines
            ' Checks that at least one row is ticked before asking for a reason.
            Dim dt_local As DataTable = mdlCommon.GetChonGirdView(grvDanhSach)
            If dt_local.Rows.Count = 0 Then
                mdlMsg.Thongbao("Bạn chưa chọn lớp nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim dtSource As DataView = CType(grvDanhSach.DataSource, DataView)
            ' The prompt is pre-filled with the current user's name; Cancel returns an empty
            ' string, which the next check rejects.
            Dim Ly_do As String = InputBox("Nhập lý do hủy lớp", "Nhập", "Mã cb " + gobjUser.UserName + " hủy lớp vì ...")
            If Ly_do.Trim() = "" Then
                mdlMsg.Thongbao("Không được bỏ trống lý do", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            For i As Integer = 0 To dtSource.Count - 1
                ' Each ticked row gets the reason in the grid immediately and is then cancelled on
                ' the server with flag 1, followed by a log entry with event code 760003.
                If dtSource.Item(i).Item("Chon") Then
                    dtSource.Item(i).Item("Ly_do") = Ly_do
                    Bus.CapNhat_ESSHuyLop(dtSource.Item(i).Item("ID_lop_tc"), 1, Ly_do)

                    'Log TK4
                    mdlCommon.SaveLog(760003, mdlEnumNConst.LoaiSuKien.Xoa, "Hủy lớp tín chỉ ID_lop_tc " & dtSource.Item(i).Item("ID_lop_tc"))
                End If
            Next

            mdlMsg.Thongbao("Hoàn thành", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdKhoiPhuc_Huy_Click(sender As Object, e As EventArgs) Handles cmdKhoiPhuc_Huy.Click
        Try
            Dim Bus As New ESS.Bussines.LopTinChi_Bussines(0)
            Dim dtSource As DataView = CType(grvDanhSach.DataSource, DataView)

            ' No ticked-row check is made here; with nothing ticked, the loop does nothing and the
            ' list is simply reloaded.
            For i As Integer = 0 To dtSource.Count - 1
                If dtSource.Item(i).Item("Chon") Then
                    ' Flag 0 with an empty reason restores the class.
                    Bus.CapNhat_ESSHuyLop(dtSource.Item(i).Item("ID_lop_tc"), 0, "")

                    'Log TK4
                    mdlCommon.SaveLog(760003, mdlEnumNConst.LoaiSuKien.Sua, "Khôi phục hủy lớp tín chỉ ID_lop_tc " & dtSource.Item(i).Item("ID_lop_tc"))
                End If
            Next
            ' Re-runs the statistics so restored classes move out of the cancelled view.
            cmdThongKe_Click(sender, e)

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdChuyenLop_Click(sender As Object, e As EventArgs) Handles cmdChuyenLop.Click
        Try
            Dim dtSource As DataView

            Dim Bus As New ESS.Bussines.LopTinChi_Bussines
            dtSource = CType(grvDanhSach.DataSource, DataView)

            For i As Integer = 0 To dtSource.Count - 1
                ' Only the first ticked row is handled; later ticked rows are ignored.
                If dtSource.Item(i).Item("Chon") Then
                    Dim ID_mon_tc As Integer = dtSource.Item(i).Item("ID_mon_tc") ' Lấy môn tín chỉ
                    Dim ID_lop_tc_tu As Integer = dtSource.Item(i).Item("ID_lop_tc") ' Lấy lớp muốn chuyển ID
                    Dim So_sv_dang_ky As Integer = dtSource.Item(i).Item("So_sv_dang_ky") ' Lấy sĩ số

                    Dim ID_lop_tc_den As Integer ' Biến lưu ID lớp được chọn khi form đóng
                    Dim TKB_Lop_tc_tu As Integer
                    Dim TKB_Lop_tc_den As Integer
                    ' Looks up the timetable values for the source class; the same two variables
                    ' are then passed to the dialog and to Chuyen_Lop.
                    Bus.TKB_Lop_tin_chi(ID_lop_tc_tu, TKB_Lop_tc_tu, TKB_Lop_tc_den)
                    Dim ID_dot As Integer = luDot.EditValue

                    ' The dialog receives the whole grid view along with the subject, source class
                    ' and registration count, and reports the chosen target through Save and
                    ' ID_lop_tc_den.
                    Dim Frm_Dialogue = New lorlaVia_ThongKeDangKyTinChiChonLop(ID_dot, dtSource, ID_mon_tc, ID_lop_tc_tu, So_sv_dang_ky, TKB_Lop_tc_tu, TKB_Lop_tc_den)
                    Frm_Dialogue.ShowDialog()
                    If Frm_Dialogue.Save Then
                        ID_lop_tc_den = Frm_Dialogue.ID_lop_tc_den
                        Bus.Chuyen_Lop(ID_dot, ID_mon_tc, ID_lop_tc_tu,
                                       ID_lop_tc_den, TKB_Lop_tc_tu, TKB_Lop_tc_den)

                        'Log TK4
                        mdlCommon.SaveLog(760003, mdlEnumNConst.LoaiSuKien.Sua, "Chuyển lớp cho sinh viên ID_lop_tc_tu- ID_lop_tc_den : " & ID_lop_tc_tu & "-" & ID_lop_tc_den)

                        mdlMsg.Thongbao("Đã chuyển lớp sinh viên thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If

                    ' The loop ends here even when the dialog is closed without saving.
                    Exit For ' chuyển 1 học phần tín chỉ
                End If
            Next
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExportExcel_Click(sender As Object, e As EventArgs) Handles cmdExportExcel.Click
        ' The cursor reset comes after Try/Catch, so it also runs after an export error.
        Me.Cursor = Cursors.WaitCursor
        Try
            If grvDanhSach.DataSource IsNot Nothing Then
                mdlCommon.ExportToExcel(grcDanhSach)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' One handler serves both combos, so changing either the term or the year reloads the rounds.
    ''' </summary>
    Private Sub cmbHoc_ky_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        Fill_Dot()
    End Sub
    Private Sub Fill_Dot()
        Try
            ' All three conditions are checked before the query; an empty term or year skips the
            ' reload.
            If Loader And cmbHoc_ky.Text <> "" And cmbNam_hoc.Text <> "" Then
                ' Style 103 formats dates as dd/mm/yyyy, so each round is shown as its round
                ' number, term/year and date range.
                Dim Sql As String = " SELECT CASE a.Ky_phu WHEN 1 THEN N'X' ELSE N'' END AS Ky_phu_hien_thi" +
                                                        ",CASE a.Hoc_tu_nguyen WHEN 1 THEN N'X' ELSE N'' END AS Hoc_tu_nguyen_hien_thi" +
                                                        ", a.*, " +
            " CONCAT(N'Đợt:', a.Dot, N' Kỳ:', a.Hoc_ky, '/', a.Nam_hoc, N' Ngày:', CONVERT(NVARCHAR(10), a.Tu_ngay, 103), ' - ', CONVERT(NVARCHAR(10), a.Den_ngay, 103)) AS Hien_thi " +
            " FROM PLAN_HocKyDangKy_TC a JOIN " +
            " PLAN_KeHoachNam b ON b.Nam_hoc = a.Nam_hoc " +
            " WHERE a.Hoc_ky = " & CInt(cmbHoc_ky.Text) & " AND a.Nam_hoc = '" & cmbNam_hoc.Text.Replace("'", "''") & "'" +
            " ORDER BY a.Dot"
                ' The result is cached for five minutes, so rounds edited elsewhere may take that
                ' long to appear here.
                Dim Data = ESSConnect.Connect.SelectTable(Sql, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                luDot.Properties.DataSource = Data

                ' Stores the chosen term and year in shared fields of mdlCommon.
                mdlCommon.getGlobalHocKy = cmbHoc_ky.SelectedValue
                mdlCommon.getGlobalNamHoc = cmbNam_hoc.SelectedValue

            End If

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub cmbKy_dang_ky_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub


    Private Sub chkChonTatCa_CheckedChanged(sender As Object, e As EventArgs) Handles chkChonTatCa.CheckedChanged
        Try
            ' Takes the rows that pass the grid's current column filter and ticks or unticks only
            ' the source rows whose ID_lop_tc is among them; rows hidden by the filter keep their
            ' state.
            Dim dt = mdlCommon.GetFilteredGirdView(grvDanhSach).ToTable
            Dim dtSource As DataView = CType(grvDanhSach.DataSource, DataView)
            Dim row() As DataRow
            For i As Integer = 0 To dtSource.Count - 1
                row = dt.Select("ID_lop_tc = " & dtSource.Item(i).Item("ID_lop_tc"))
                If row.Length > 0 Then
                    dtSource.Item(i).Item("Chon") = chkChonTatCa.Checked

                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub grvDanhSach_ColumnFilterChanged(sender As Object, e As EventArgs) Handles grvDanhSach.ColumnFilterChanged
        Try
            ' The caption total is the sum of So_sv_dang_ky over the rows that pass the filter,
            ' not over the whole table.
            Dim dt = mdlCommon.GetFilteredGirdView(grvDanhSach).ToTable
            grvDanhSach.ViewCaption = "DANH SÁCH HỌC PHẦN TÍN CHỈ - TỔNG ĐĂNG KÝ " & mdlCommon.SumColumn(dt, "So_sv_dang_ky")
        Catch ex As Exception

        End Try
    End Sub

End Class
