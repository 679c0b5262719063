' Manages the timetable for a chosen registration term (đợt), and shows the term's timetable rows
' in a grid filtered by administrative-class criteria. On load, the form fills the combos and
' lookup tables. Changing the year or semester runs FillDot, which refills luDot. Picking an entry
' in luDot sets mKy_dang_ky, and FillTuanThu loads that term's weeks. Reload then builds a new
' ThoiKhoaBieu_OISP into bllTKB, and ReloadSource renders it. Saving, auto-scheduling and the
' reports then read that shared bllTKB. mLoader guards the year and semester handlers, so they do
' no work while FillDot or the load is filling controls.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraSplashScreen
Imports ESS.Bussines
Imports ESS.Objects
Imports ESSConnect
Imports DevExpress.Utils.Drawing

Partial Public Class frmXepThoiKhoaBieuTinChiVALLALIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared timetable object that LoadData replaces and that ReloadSource, save, auto-scheduling
    ''' and the reports all read.
    ''' </summary>
    Dim bllTKB As New ThoiKhoaBieu_OISP()
    ''' <summary>
    ''' Term ID taken from luDot; stays 0 until a term is picked, and drives FillTuanThu's row
    ''' lookup, CheckLock and every load.
    ''' </summary>
    Dim mKy_dang_ky As Integer = 0
    ''' <summary>
    ''' Comma-separated class ID list used by ReloadSource in an IN (...) filter; "-1", an empty
    ''' string or Nothing means no class restriction.
    ''' </summary>
    Dim mID_lops As String = "-1"
    Dim mListLopTinChi As New List(Of LopTinChiModel)
    Dim mlistSuKien As New List(Of Su_kienModel)
    Public Sub New()
        InitializeComponent()
        ' GridLocalizer.Active is shared, so this sets VietNameseGridView for every DevExpress
        ' grid in the process, not just this form.
        DevExpress.XtraGrid.Localization.GridLocalizer.Active = New VietNameseGridView
    End Sub

    Private Sub btnReload_Click(sender As Object, e As EventArgs) Handles btnReload.Click
        LoadData()
    End Sub

    ''' <summary>
    ''' Reads the semester, year and week from the combos, rebuilds bllTKB from the term and week
    ''' bounds that FillTuanThu stored, then renders through ReloadSource. Any error, such as
    ''' non-numeric semester text failing CType, is shown as a message, and Finally closes the wait
    ''' form in every case.
    ''' </summary>
    Private Sub LoadData()
        Try
            CheckLock(mKy_dang_ky)
            If cmbHocKy.Text <> "" Then
                mHoc_ky = CType(cmbHocKy.Text, Integer)
            Else
                mHoc_ky = 0
            End If
            mNam_hoc = cmbNamHoc.Text
            ' Turns the selected week-plan ID into a week number; with no match this is 0.
            mTuan_thu = GetTuanThu(cmbTuanThu.SelectedValue)
            ' Any wait form still open is closed first, so ShowForm starts from no open wait form.
            SplashScreenManager.CloseForm(False)
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            bllTKB = New ESS.Bussines.ThoiKhoaBieu_OISP(mKy_dang_ky, mTu_nam, mDen_nam, mTu_tuan, mDen_tuan, mTuan_thu, True)

            SplashScreenManager.Default.SetWaitFormDescription("Đang kiểm tra dữ liệu...")

            Dim toprowindex As Integer = bgrvDanhSach.TopRowIndex
            Dim _focusedRowHandle As Integer = bgrvDanhSach.FocusedRowHandle
            SplashScreenManager.Default.SetWaitFormDescription("Đang hiển thị dữ liệu...")
            ReloadSource()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    ''' <summary>
    ''' Finds the row in mdtKeHoachTuan whose ID_kh_tuan matches and returns its Tuan_thu, e.g. ID 7
    ''' on a row with Tuan_thu 12 returns 12; no match returns 0. FillTuanThu must have filled
    ''' mdtKeHoachTuan first.
    ''' </summary>
    Private Function GetTuanThu(ID_kh_tuan As Integer) As Integer
        Dim rows As DataRow() = mdtKeHoachTuan.Select("ID_kh_tuan='" & CStr(ID_kh_tuan) & "'")
        If rows.Length > 0 Then
            Return rows(0)("Tuan_thu")
        End If
        Return 0
    End Function
    Private Sub frmXepThoiKhoaBieuTinChi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Enables the lock menu only for one specific account or for any user name containing
        ' "admin", compared in lower case.
        If gobjUser.UserName.ToLower = "quaverex" Or gobjUser.UserName.ToLower.Contains("admin") Then
            mnKhoa.Enabled = True
        Else
            mnKhoa.Enabled = False
        End If
        Add_Hocky(cmbHocKy)
        Add_Namhoc(cmbNamHoc)
        FormatGridControl(grcDanhSach, Nothing)
        FillDot()
        ' dtBoMon and dtKhoa give the report titles their names, and dtLopHanhChinh, limited to
        ' classes with Ra_truong=0, is what ReloadSource filters.
        dtBoMon = Connect.SelectTable("Select ID_bm,Bo_mon from dmBoMon", True, CacheConnect.CacheExpiryTime._0_Second)
        dtKhoa = Connect.SelectTable("Select ID_khoa,Ten_khoa from dmKhoa", True, CacheConnect.CacheExpiryTime._0_Second)
        dtLopHanhChinh = Connect.SelectTable("Select ID_lop,ID_he,ID_khoa,Khoa_hoc,ID_chuyen_nganh FROM STU_lop WHERE Ra_truong=0", _
                                             True, CacheConnect.CacheExpiryTime._0_Second)
        mdlCommon.NapDanhSachMonPhamViGiaoVien()
        ' mLoader is False while the faculty-related combos fill, so handlers that check it skip
        ' their work during the fill.
        mLoader = False
        FillComboKhoa()
        mLoader = True
    End Sub

    Private Sub FillComboKhoa()
        mdlCommon.FillHe(cmbHe)
        mdlCommon.FillKhoa(cmbKhoa, 0, 0)
        mdlCommon.FillKhoahoc(cmbKhoaHoc, 0, 0)
        mdlCommon.FillTokenEditLopTKB(cmbLop, 0, 0, 0, 0, 0, 0, "")
    End Sub

    ''' <summary>
    ''' Runs bllTKB.Auto, then counts classes that start in weeks after mTuan_thu and are not in the
    ''' scheduled list. For example, scheduled {1,2} against later-week {2,5,9} leaves 5 and 9, so
    ''' the message reports 2 remaining classes.
    ''' </summary>
    Private Sub mnXepTuDongMonChung_Click(sender As Object, e As EventArgs)
        Try
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang xếp thời khóa biểu")
            bllTKB.Auto()

            Dim lstXep = bllTKB.bllLopTinChi.GetListLopTinChi.Select(Function(z) z.ID_lop_tc).ToList
            Dim lstKhongXep = bllTKB.GetListLopTinChiTuanSau(mTuan_thu + 1).Select(Function(z) z.ID_lop_tc).ToList.Where(Function(x) Not lstXep.Contains(x)).ToList

            If lstKhongXep.Count > 0 Then
                MessageBox.Show("Còn " + CStr(lstKhongXep.Count) + " lớp tín chỉ bắt đầu học ở các tuần sau, vui lòng tìm tới các tuần đó để hoàn thiện thời khóa biểu kỳ này.")
            Else
                MessageBox.Show("Bạn vừa xếp tạm thời biểu của tuần này.")
            End If

            ReloadSource()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the scroll and focus first, then builds a row filter where a zero field means "no
    ''' filter". For example, mID_he=2 and mID_khoa=5 give "1=1 AND ID_he=2 AND ID_khoa=5". Only
    ''' after that does it rebind the grid.
    ''' </summary>
    Private Sub ReloadSource()
        Dim toprowindex As Integer = bgrvDanhSach.TopRowIndex
        Dim _focusedRowHandle As Integer = bgrvDanhSach.FocusedRowHandle
        ' With no events loaded, it returns before touching the grid, so the grid keeps its
        ' previous data.
        If IsNothing(bllTKB.listSuKien) Then
            Return
        End If
        Dim strFilterHanhChinh = "1=1"
        If mID_he <> 0 Then
            strFilterHanhChinh = strFilterHanhChinh + " AND " + "ID_he" + "=" + CStr(mID_he)
        End If
        If mID_khoa <> 0 Then
            strFilterHanhChinh = strFilterHanhChinh + " AND " + "ID_khoa" + "=" + CStr(mID_khoa)
        End If
        If mKhoa_hoc <> 0 Then
            strFilterHanhChinh = strFilterHanhChinh + " AND " + "Khoa_hoc" + "=" + CStr(mKhoa_hoc)
        End If
        If mID_chuyen_nganh <> 0 Then
            strFilterHanhChinh = strFilterHanhChinh + " AND " + "ID_chuyen_nganh" + "=" + CStr(mID_chuyen_nganh)
        End If

        If mID_lops IsNot Nothing And mID_lops <> "-1" And mID_lops <> "" Then
            strFilterHanhChinh = strFilterHanhChinh + " AND " + "ID_lop" + " IN (" + mID_lops + ")"
        End If

        ' The filter is applied to a copy, so the RowFilter never changes dtLopHanhChinh's own
        ' DefaultView.
        Dim dataViewFilterLopHanhChinh = dtLopHanhChinh.Copy().DefaultView
        dataViewFilterLopHanhChinh.RowFilter = strFilterHanhChinh

        ' The list starts with "0" so it is never empty, e.g. classes 12 and 15 passing gives
        ' "0,12,15". When no class passes, the argument is just "0", the same value the show-all
        ' branch sends, so then its rows are cleared below.
        Dim lstLopFilter As String = "0"
        For i = 0 To dataViewFilterLopHanhChinh.Count - 1
            lstLopFilter = lstLopFilter & "," & dataViewFilterLopHanhChinh(i)("ID_lop").ToString
        Next


        If ckHienThiTatCa.Checked = True Then
            dtSouce = bllTKB.LoadThoiKhoaBieu_SortByMon("0")
        Else
            dtSouce = bllTKB.LoadThoiKhoaBieu_SortByMon(lstLopFilter)
            If dataViewFilterLopHanhChinh.Count = 0 Then dtSouce.Clear()
        End If

        ' Red while some events are unscheduled, blue when all are, e.g. 40 of 42 shows "Đã xếp
        ' 40/42" in red. With 0 events, 0 < 0 is false, so it shows "0/0" in blue.
        Dim sum As Integer = bllTKB.listSuKien.Count
        Dim sumIsXep = bllTKB.listSuKien.Where(Function(x) x.isXep = True).Count
        If sumIsXep < sum Then
            lbSoSukien.Text = "Đã xếp " + CStr(sumIsXep) + "/" + CStr(sum)
            lbSoSukien.ForeColor = Color.Red
        Else
            lbSoSukien.Text = "Đã xếp " + CStr(sumIsXep) + "/" + CStr(sum)
            lbSoSukien.ForeColor = Color.Blue
        End If
        grcDanhSach.DataSource = dtSouce

        bgrvDanhSach.BestFitColumns()

        ' Restores the scroll position and focus by the saved row handles; if the rows changed,
        ' these point to whatever row now sits at those positions.
        bgrvDanhSach.TopRowIndex = toprowindex
        bgrvDanhSach.FocusedRowHandle = _focusedRowHandle
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang lưu...")
            ' The year text is trimmed before it is passed to SaveChanges, and the grid is
            ' re-rendered from bllTKB afterwards.
            bllTKB.SaveChanges(cmbNamHoc.Text.Trim)
            ReloadSource()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try

    End Sub

    ''' <summary>
    ''' The check stops FillDot from running again while FillDot itself or the form load is changing
    ''' these combos.
    ''' </summary>
    Private Sub cmbHocKy_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHocKy.SelectedIndexChanged
        If mLoader Then FillDot()
    End Sub

    Private Sub cmbNamHoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNamHoc.SelectedIndexChanged
        If mLoader Then FillDot()
    End Sub
    ''' <summary>
    ''' Lists the registration terms for the selected year and semester. The join with
    ''' PLAN_KeHoachNam keeps only years that have a year plan. Hien_thi builds the display text
    ''' with dates in style 103 (dd/mm/yyyy). The method also sets the global semester and year, and
    ''' rebuilds mkhMonCT for them.
    ''' </summary>
    Private Sub FillDot()
        mLoader = False
        Dim strSQL As String
        strSQL = " SELECT CASE a.Ky_phu WHEN 1 THEN N'X' ELSE N'' END AS Ky_phu_hien_thi," & _
                "CASE a.Hoc_tu_nguyen WHEN 1 THEN N'X' ELSE N'' END AS Hoc_tu_nguyen_hien_thi," & _
                " a.*, " & _
                " CONCAT(N'Đợt:', a.Dot, N' Kỳ:', a.Hoc_ky, '/', " & _
                "a.Nam_hoc, N' Ngày:', " & _
                "CONVERT(NVARCHAR(10), a.Tu_ngay, 103), ' - ', CONVERT(NVARCHAR(10), a.Den_ngay, 103)) AS Hien_thi " & _
                " FROM PLAN_HocKyDangKy_TC a JOIN " & _
                " PLAN_KeHoachNam b ON b.Nam_hoc = a.Nam_hoc " & _
                " WHERE a.Nam_hoc = '" & cmbNamHoc.Text.Replace("'", "''") & "'"

        If cmbHocKy.Text <> "" Then
            mHoc_ky = CType(cmbHocKy.Text, Integer)
            strSQL = strSQL + " AND a.Hoc_ky = " + cmbHocKy.Text
        Else
            mHoc_ky = 0
            ' An empty semester does not drop the semester filter; it filters on Hoc_ky = 0.
            strSQL += " AND a.Hoc_ky = 0"
        End If
        mdlCommon.getGlobalHocKy = CType(cmbHocKy.SelectedValue, Integer)
        mdlCommon.getGlobalNamHoc = CType(cmbNamHoc.SelectedValue, String)

        ' LEFT(Nam_hoc,4) sorts by the year's first four characters, then by semester, then by
        ' Dot.
        strSQL += " ORDER BY LEFT(a.Nam_hoc,4), a.Hoc_ky, a.Dot"
        mdtDot = Connect.SelectTable(strSQL, False, 300)
        luDot.Properties.DataSource = mdtDot

        mkhMonCT = New ESS.Bussines.KehoachMonChiTiet_BLL(IIf(cmbHocKy.Text = "", 0, cmbHocKy.Text), cmbNamHoc.Text, gobjUser.dsID_lop)
        mLoader = True
    End Sub

    ''' <summary>
    ''' Copies the week and year bounds from the selected term's row; if no row matches, the
    ''' previous bounds stay. It then loads the week plans in that range into mdtKeHoachTuan, which
    ''' GetTuanThu reads.
    ''' </summary>
    Private Sub FillTuanThu()
        Dim rows As DataRow() = mdtDot.Select("Ky_dang_ky='" & CStr(mKy_dang_ky) & "'")
        If rows.Length > 0 Then
            mTu_tuan = rows(0)("Tu_tuan")
            mDen_tuan = rows(0)("Den_tuan")
            mTu_nam = rows(0)("Tu_nam")
            mDen_nam = rows(0)("Den_nam")
        End If

        Dim objBll As New KeHoachTuan_BLL()
        Dim dtKeHoach As DataTable = objBll.Load_KeHoachTuan_List(mTu_nam, mDen_nam, mTu_tuan, mDen_tuan)
        mdtKeHoachTuan = dtKeHoach

        FillCombo(cmbTuanThu, dtKeHoach, "ID_kh_tuan", "Hien_thi")
        Dim ID_kh_tuan As Integer = 0
        ' Selects the week whose dates contain today. If several rows match, the last one wins; if
        ' none match, 0 is selected.
        For Each row As DataRow In dtKeHoach.Rows
            If IsDate(row("Tu_ngay")) And IsDate(row("Den_ngay")) Then
                If row("Tu_ngay") <= Date.Now.Date And Date.Now.Date <= row("Den_ngay") Then
                    ID_kh_tuan = row("ID_kh_tuan")
                End If
            End If
        Next
        cmbTuanThu.SelectedValue = ID_kh_tuan
    End Sub

    ''' <summary>
    ''' Errors are swallowed here. For example, if EditValue cannot convert to Integer, the weeks
    ''' and lock state stay as they were.
    ''' </summary>
    Private Sub luDot_EditValueChanged(sender As Object, e As EventArgs) Handles luDot.EditValueChanged
        Try
            mKy_dang_ky = CType(luDot.EditValue, Integer)
            FillTuanThu()
            CheckLock(mKy_dang_ky)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsdKeHoachThiBoMon_Click(sender As Object, e As EventArgs) Handles tsdKeHoachThiBoMon.Click

    End Sub

    ''' <summary>
    ''' Normalizes the event dates for the term first. It then builds its own local
    ''' ThoiKhoaBieu_OISP with False as the last argument; this local variable hides the field, so
    ''' the form's bllTKB is left untouched. Which of two dialogs opens depends on gMa_truong, and
    ''' both receive the same settings.
    ''' </summary>
    Private Sub btnXepList_Click(sender As Object, e As EventArgs) Handles btnXepList.Click
        Try
            Dim dot As Integer = 0
            UpdateChuanHoaTuNgayDenNgaySuKien(mKy_dang_ky)

            Dim bllTKB As ESS.Bussines.ThoiKhoaBieu_OISP = New ThoiKhoaBieu_OISP(mKy_dang_ky, mTu_nam, mDen_nam, mTu_tuan, mDen_tuan, GetTuanThu(cmbTuanThu.SelectedValue), False)

            ' The two branches differ only in the dialog class they open.
            If gMa_truong = "ELRETEC" Then
                Dim frm As New frmXepLichThuCong_New_ListVALLALIN(bllTKB, mkhMonCT, dot, cmbTuanThu.SelectedValue, 0, 0, 0, 0, "")
                frm.Locked = GetLock()
                frm.Ky_dang_ky = mKy_dang_ky
                If cmbHocKy.Text <> "" Then
                    frm.Hoc_ky = CType(cmbHocKy.Text, Integer)
                Else
                    frm.Hoc_ky = 0
                End If
                frm.Nam_hoc = cmbNamHoc.Text
                frm.Tu_nam = mTu_nam
                frm.Den_nam = mDen_nam
                frm.Tuan_thu = GetTuanThu(cmbTuanThu.SelectedValue)
                frm.Tuan_bat_dau_ky = mTu_tuan
                frm.Tuan_ket_thuc_ky = mDen_tuan
                frm.ID_bms = gobjUser.ID_Bomon.ToString
                frm.ID_khoas = gobjUser.ID_khoa.ToString
                frm.Quyen = CheckQuyen(70102)
                mdlCommon.ShowDialogAutoWidth(frm)
            Else
                Dim frm As New lorlaVia_XepThoiKhoaBieuThuCong(bllTKB, mkhMonCT, dot, cmbTuanThu.SelectedValue, 0, 0, 0, 0, "")
                frm.Locked = GetLock()
                frm.Ky_dang_ky = mKy_dang_ky
                If cmbHocKy.Text <> "" Then
                    frm.Hoc_ky = CType(cmbHocKy.Text, Integer)
                Else
                    frm.Hoc_ky = 0
                End If
                frm.Nam_hoc = cmbNamHoc.Text
                frm.Tu_nam = mTu_nam
                frm.Den_nam = mDen_nam
                frm.Tuan_thu = GetTuanThu(cmbTuanThu.SelectedValue)
                frm.Tuan_bat_dau_ky = mTu_tuan
                frm.Tuan_ket_thuc_ky = mDen_tuan
                frm.ID_bms = gobjUser.ID_Bomon.ToString
                frm.ID_khoas = gobjUser.ID_khoa.ToString
                frm.Quyen = CheckQuyen(70102)
                mdlCommon.ShowDialogAutoWidth(frm)
            End If


        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub pritTKBAll_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Builds the simulated-schedule report from bllTKB and exports it to Excel.
    ''' </summary>
    Private Sub mnLichMoPhong_Click(sender As Object, e As EventArgs) Handles mnLichMoPhong.Click

        Try
            Dim listLichMoPhong = bllTKB.LoadLichMoPhong()

            Dim rpt As New rptLichMoPhong(listLichMoPhong, 0, 5, 0, 15)
            Dim idx As Int32
            ' Tries temp0.xls through temp20.xls in the startup folder and stops at the first file
            ' that exports and opens. A failure, such as a file still held open, moves on to the
            ' next name. If all 21 fail, the last error is shown.
            For idx = 0 To 20
                Dim file As String = Application.StartupPath & "\temp" & idx.ToString & ".xls"
                Try
                    rpt.ExportToXls(file)
                    Process.Start(file)
                    Exit For
                Catch ex As Exception
                    If idx = 20 Then Throw
                End Try
            Next


        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The selected value is split on commas and must give exactly two parts, the second being the
    ''' department ID; for example, "0,8" gives department 8. Any other count shows a prompt
    ''' instead.
    ''' </summary>
    Private Sub printTheoBoMon_Click(sender As Object, e As EventArgs) Handles printTheoBoMon.Click
        Try
            Dim boMons As String() = mdlCommon.GetSelectedValue(cmbBoMon).Split(",")
            If boMons.Length = 2 Then

                Dim ID_bm As Integer = boMons(1)
                Dim data As DataTable
                data = bllTKB.LoadThoiKhoaBieu_BoMon(ID_bm, mKy_dang_ky)
                Dim tieuDe3 As String = ""
                ' Tieu_de3 stays empty if the department ID is not found in dtBoMon.
                Dim rowsCheck = dtBoMon.Select("ID_bm='" & CStr(ID_bm) & "'")
                If rowsCheck.Length > 0 Then
                    tieuDe3 = "BỘ MÔN " & rowsCheck(0)("Bo_mon").ToString.ToUpper
                End If


                AddTieuDe(data, "")
                ' The title rows are the semester and year line, the luDot text, and the
                ' upper-cased department name.
                AddTieuDe(data, "Tieu_de1", "THỜI KHÓA BIỂU HỌC KỲ " & cmbHocKy.Text & " " & "NĂM HỌC " & cmbNamHoc.Text)
                AddTieuDe(data, "Tieu_de2", luDot.Text)
                AddTieuDe(data, "Tieu_de3", tieuDe3)

                Dim rpt As New rptThoiKhoaBieuKT(data)
                PrintXtraReport(rpt)
            Else
                MessageBox.Show("Vui lòng chọn 1 bộ môn.")
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Prints for the faculty held in mID_khoa. A value of 0 or below means no faculty is chosen
    ''' and shows a prompt.
    ''' </summary>
    Private Sub printTheoKhoa_Click(sender As Object, e As EventArgs) Handles printTheoKhoa.Click
        Try
            If mID_khoa > 0 Then
                Dim data As DataTable

                data = bllTKB.LoadThoiKhoaBieu_Khoa(mID_khoa, mKy_dang_ky)
                Dim tieuDe3 As String = ""
                ' Tieu_de3 stays empty if the faculty ID is not found in dtKhoa.
                Dim rowsCheck = dtKhoa.Select("ID_khoa='" & CStr(mID_khoa) & "'")
                If rowsCheck.Length > 0 Then
                    tieuDe3 = "KHOA " & rowsCheck(0)("Ten_khoa").ToString.ToUpper
                End If

                AddTieuDe(data, "")
                AddTieuDe(data, "Tieu_de1", "THỜI KHÓA BIỂU HỌC KỲ " & cmbHocKy.Text & " " & "NĂM HỌC " & cmbNamHoc.Text)
                AddTieuDe(data, "Tieu_de2", luDot.Text)
                AddTieuDe(data, "Tieu_de3", tieuDe3)

                Dim rpt As New rptThoiKhoaBieuKT(data)
                PrintXtraReport(rpt)

            Else
                MessageBox.Show("Vui lòng chọn 1 khoa")
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
