' Handles the scheduling form's filters, printing and lock toggle. Choosing a term or year refills
' the period lookup; choosing a period loads its week range and week list and sets the lock menu
' caption. Cascading filter combos rebuild their dependent lists and reload the grid. The shared
' mLoader flag is cleared while lists are refilled, so nested change events exit early, and it is
' set back afterwards. Print commands load a DataTable, append title columns with AddTieuDe and
' pass it to a report, while the lock state is read from and written to plan_hockydangky_tc by
' Ky_dang_ky.
Imports DevExpress.Utils.Drawing
Imports ESS.Bussines
Imports ESSConnect

Partial Public Class frmXepThoiKhoaBieuTinChi
    Inherits System.Windows.Forms.Form


#Region "Khai bao cho doi tuong bao gom tim kiem"

#End Region


    ''' <summary>
    ''' Failures are reported and the screen only reloads after a successful save. The wait form is
    ''' closed on both paths.
    ''' </summary>
    Private Sub btnLuu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLuu.Click
        Try
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang lưu...")
            bllTKB.SaveChanges(cmbNamHoc.Text.Trim)
            ReloadSource()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try

    End Sub


    ''' <summary>
    ''' Exits while mLoader is False, which is the case during FillDot and the cascading refills, so
    ''' refilling a list does not start a second FillDot.
    ''' </summary>
    Private Sub cmbHocKy_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbHocKy.SelectedIndexChanged
        If Not mLoader Then Exit Sub
        FillDot()
    End Sub

    Private Sub cmbNamHoc_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbNamHoc.SelectedIndexChanged
        If Not mLoader Then Exit Sub
        FillDot()
    End Sub

    ''' <summary>
    ''' Loads all period rows for the chosen term and year into mdtDot and the luDot lookup, then
    ''' builds mkhMonCT for the same term, year and the user's class list. mLoader is held False so
    ''' that rebinding luDot does not re-enter the combo handlers.
    ''' </summary>
    Private Sub FillDot()
        Dim sSQl As String
        mLoader = False
        ' The Ky_phu and Hoc_tu_nguyen flags become 'X' or an empty string for display. Hien_thi
        ' joins the period, term and year with both dates in style 103 (dd/mm/yyyy). For example,
        ' Dot 2 and Hoc_ky 1 gives "Đợt:2 Kỳ:1/" followed by Nam_hoc and the dates. The join keeps
        ' only periods whose year has a row in PLAN_KeHoachNam, and CInt throws if the term text
        ' is not numeric.
        sSQl = " SELECT CASE a.Ky_phu WHEN 1 THEN N'X' ELSE N'' END AS Ky_phu,CASE a.Hoc_tu_nguyen WHEN 1 THEN N'X' ELSE N'' END AS Hoc_tu_nguyen, a.*, " _
            & " CONCAT(N'Đợt:', a.Dot, N' Kỳ:', a.Hoc_ky, '/', a.Nam_hoc, N' Ngày:', CONVERT(NVARCHAR(10), a.Tu_ngay, 103), ' - ', CONVERT(NVARCHAR(10), a.Den_ngay, 103)) AS Hien_thi " _
            & " FROM PLAN_HocKyDangKy_TC a JOIN " _
            & " PLAN_KeHoachNam b ON b.Nam_hoc = a.Nam_hoc " _
            & " WHERE a.Hoc_ky = " & CInt(cmbHocKy.Text) & " AND a.Nam_hoc = '" & cmbNamHoc.Text.Replace("'", "''") & "' ORDER BY a.Dot"
        mdtDot = Connect.SelectTable(sSQl, False, CacheConnect.CacheExpiryTime.FiveMinutes)
        luDot.Properties.DataSource = mdtDot
        mkhMonCT = New ESS.Bussines.KehoachMonChiTiet_BLL(cmbHocKy.Text, cmbNamHoc.Text, gobjUser.dsID_lop)
        mLoader = True
    End Sub

    ''' <summary>
    ''' Must run after FillDot and after Ky_dang_ky is set, because it reads mdtDot filtered by
    ''' Ky_dang_ky. mID_kh comes from the first plan row of the year and is left unchanged when
    ''' there is none.
    ''' </summary>
    Private Sub FillTuanThu()
        Dim sSQL As String
        sSQL = "Select ID_kh,Nam_hoc FROM PLAN_keHoachnam where Nam_hoc='" & cmbNamHoc.Text.Replace("'", "''") & "'"
        Dim dt As DataTable = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
        If dt.Rows.Count > 0 Then
            mID_kh = CInt(dt.Rows(0)("ID_kh"))
        End If
        Dim tu_tuan As Integer = 0
        Dim den_Tuan As Integer = 0
        ' Only the first matching period row is used. If no row matches, both week bounds stay 0
        ' and the week queries below cover only week 0.
        For Each drDot As DataRow In mdtDot.Select("Ky_dang_ky='" & Ky_dang_ky & "'")
            tu_tuan = CInt(drDot("Tu_tuan"))
            den_Tuan = CInt(drDot("Den_tuan"))
            Exit For
        Next
        mTu_tuan = tu_tuan
        mDen_tuan = den_Tuan
        Dim bllKHT As New KeHoachTuan_BLL
        Dim dt1 As DataTable = bllKHT.Load_KeHoachTuanChiTiet_List(mID_kh, cmbHocKy.Text, tu_tuan, den_Tuan)
        ' The range is inclusive, so Tu_tuan 5 and Den_tuan 20 keep weeks 5 through 20.
        ' mdtKeHoachTuan is used only to find today's week, while dt1 feeds the combo.
        mdtKeHoachTuan = Connect.SelectTable("Select * FROM PLAN_KeHoachTuan WHERE ID_kh=" & mID_kh & " AND Tuan_thu >=" & tu_tuan & " AND Tuan_thu <=" & den_Tuan, False, CacheConnect.CacheExpiryTime.FiveMinutes)
        FillCombo(cmbTuanThu, CType(dt1, DataTable), "ID_kh_tuan", "Ten_tuan")
        Dim ID_tuan_hien_tai As Integer = 0
        ' Picks the week whose date range contains today. If several rows contain it, the last one
        ' in row order wins. If none does, or the dates are not valid, the selected value is set
        ' to 0.
        For Each dr As DataRow In mdtKeHoachTuan.Rows
            If IsDate(dr("Tu_ngay")) And IsDate(dr("Den_ngay")) Then
                If dr("Tu_ngay") <= Date.Now.Date And Date.Now.Date <= dr("Den_ngay") Then
                    ID_tuan_hien_tai = dr("ID_kh_tuan")
                End If
            End If
        Next
        cmbTuanThu.SelectedValue = ID_tuan_hien_tai
    End Sub

    ''' <summary>
    ''' Ky_dang_ky must be assigned before FillTuanThu and CheckLock, which both read it. Exceptions
    ''' are caught without a message, so a failed load leaves the earlier week list and caption in
    ''' place.
    ''' </summary>
    Private Sub luDot_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles luDot.EditValueChanged
        Try
            Ky_dang_ky = luDot.EditValue
            FillTuanThu()
            CheckLock(Ky_dang_ky)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsdKeHoachThiBoMon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsdKeHoachThiBoMon.Click
    End Sub


    ''' <summary>
    ''' Opens the manual scheduling list as a modal dialog for the current period, its week range
    ''' and the selected week. It passes the lock state, term, year, the user's department and
    ''' faculty IDs and the result of CheckQuyen(70102). LoadData refreshes the form after the
    ''' dialog closes.
    ''' </summary>
    Private Sub btnXepList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXepList.Click


        Try
            SplashScreenManager.ShowWaitForm()
            Dim bm As Integer = 0
            ' This local object is separate from the form-level bllTKB used by the save and print
            ' handlers.
            Dim bllTKB As New ThoiKhoaBieu_OISP(Ky_dang_ky, mTu_tuan, mDen_tuan, GetTuanThu(cmbTuanThu.SelectedValue), False)
            Dim frmListTKB As New frmXepLichThuCong_New_List(bllTKB, mkhMonCT, bm, cmbTuanThu.SelectedValue, 0, 0, 0, 0, "")
            frmListTKB.Locked = GetLock()
            frmListTKB.Ky_dang_ky = Ky_dang_ky
            frmListTKB.Hoc_ky = cmbHocKy.Text
            frmListTKB.Nam_hoc = cmbNamHoc.Text
            frmListTKB.Tuan_thu = GetTuanThu(cmbTuanThu.SelectedValue)
            frmListTKB.Tuan_bat_dau_ky = mTu_tuan
            frmListTKB.Tuan_ket_thuc_ky = mDen_tuan
            frmListTKB.ID_bms = gobjUser.ID_Bomon.ToString
            frmListTKB.ID_khoas = gobjUser.ID_khoa.ToString
            frmListTKB.Quyen = mdlCommon.CheckQuyen(70102)
            ' The wait form is closed before ShowDialog so it does not stay over the dialog. The
            ' Finally check covers an exception thrown before this line.
            SplashScreenManager.CloseWaitForm()
            frmListTKB.ShowDialog()
            LoadData()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            If SplashScreenManager.IsSplashFormVisible Then
                SplashScreenManager.CloseWaitForm()
            End If
        End Try
    End Sub

    Private Sub pritTKBAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub mnLichMoPhong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnLichMoPhong.Click
        Try
            Dim dt As DataTable = bllTKB.LoadLichMoPhong
            Dim rpt As New rptLichMoPhong(dt, 0, 5, 0, 15)
            Dim FileName = ""
            ' Tries temp0.xls to temp20.xls in turn. A file still open elsewhere makes the export
            ' throw, and the next name is tried. If all 21 fail, the last error is shown.
            For i As Integer = 0 To 20
                FileName = Application.StartupPath & "\temp" & i.ToString & ".xls"
                Try
                    rpt.ExportToXls(FileName, Nothing)
                    ' Process.Start opens the file with the program associated with .xls. If that
                    ' call throws, the loop also moves on to the next file name.
                    System.Diagnostics.Process.Start(FileName)
                    Exit For
                Catch ex As Exception
                    If i = 20 Then Throw
                End Try
            Next
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub printTheoBoMon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles printTheoBoMon.Click
        Try
            ' Exactly two comma-separated parts are required, and the second is taken as the
            ' department ID. A value such as "x,12" yields 12. Any other count shows the prompt
            ' instead.
            Dim str_bm() As String = GetSelectedValue(cmbBoMon).Split(","c)
            If str_bm.Length = 2 Then
                ' The implicit string-to-Integer conversion throws on non-numeric text, and the
                ' outer Catch then shows the message.
                Dim ID_bm As Integer = str_bm(1)
                Dim dt As DataTable = bllTKB.LoadThoiKhoaBieu_BoMon(ID_bm, Ky_dang_ky)
                Dim tieu_de3 As String = ""
                ' The department title is taken from the first matching dtBoMon row and stays
                ' empty if none matches.
                For Each dr As DataRow In dtBoMon.Select("ID_bm='" & ID_bm & "'")
                    tieu_de3 = "BỘ MÔN " & dr("Bo_mon").ToString.ToUpper
                    Exit For
                Next
                AddTieuDe(dt, "")
                ' Tieu_de1 combines term and year, Tieu_de2 is the period text shown in luDot, and
                ' Tieu_de3 names the department.
                AddTieuDe(dt, "Tieu_de1", "THỜI KHÓA BIỂU HỌC KỲ " & cmbHocKy.Text & " NĂM HỌC " & cmbNamHoc.Text)
                AddTieuDe(dt, "Tieu_de2", luDot.Text)
                AddTieuDe(dt, "Tieu_de3", tieu_de3)

                Dim rpt As New rptThoiKhoaBieuKT(dt)
                PrintXtraReport(rpt)
            Else
                MessageBox.Show("Vui lòng chọn 1 bộ môn.")
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub printTheoKhoa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles printTheoKhoa.Click
        Try
            ' mID_khoa is set by cmbKhoa_SelectedIndexChanged and is 0 when the faculty combo has
            ' no numeric value, which leads to the prompt.
            If mID_khoa > 0 Then
                Dim dt As DataTable = bllTKB.LoadThoiKhoaBieu_Khoa(mID_khoa, Ky_dang_ky)
                Dim tieu_de3 As String = ""
                For Each dr As DataRow In dtKhoa.Select("ID_khoa='" & mID_khoa & "'")
                    tieu_de3 = "KHOA " & dr("Ten_khoa").ToString.ToUpper
                    Exit For
                Next
                AddTieuDe(dt, "")
                AddTieuDe(dt, "Tieu_de1", "THỜI KHÓA BIỂU HỌC KỲ " & cmbHocKy.Text & " NĂM HỌC " & cmbNamHoc.Text)
                AddTieuDe(dt, "Tieu_de2", luDot.Text)
                AddTieuDe(dt, "Tieu_de3", tieu_de3)
                Dim rpt As New rptThoiKhoaBieuKT(dt)
                PrintXtraReport(rpt)
            Else
                MessageBox.Show("Vui lòng chọn 1 khoa")
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub printToanTruong_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles printToanTruong.Click
        Try
            ' Uses a new business object and loads by Ky_dang_ky only, so the third title stays
            ' empty.
            Dim bllTKB As New ThoiKhoaBieu_OISP
            Dim dt As DataTable = bllTKB.LoadThoiKhoaBieu_ToanTruong(Ky_dang_ky)
            Dim tieu_de3 As String = String.Empty
            AddTieuDe(dt, "")
            AddTieuDe(dt, "Tieu_de1", "THỜI KHÓA BIỂU HỌC KỲ " & cmbHocKy.Text & " NĂM HỌC " & cmbNamHoc.Text)
            AddTieuDe(dt, "Tieu_de2", luDot.Text)
            AddTieuDe(dt, "Tieu_de3", tieu_de3)
            Dim rpt As New rptThoiKhoaBieuKT(dt)
            PrintXtraReport(rpt)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Loads by term and year text instead of by Ky_dang_ky, and uses rptThoiKhoaBieuHP for an
    ''' Excel export. Unlike the export in mnLichMoPhong_Click, failures on all 21 temp names end
    ''' the loop with no message.
    ''' </summary>
    Private Sub btnPrintAllKy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintAllKy.Click
        Try
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            Dim bllTKB As New ThoiKhoaBieu_OISP
            Dim dt As DataTable = bllTKB.LoadThoiKhoaBieu_ToanTruong(cmbHocKy.Text, cmbNamHoc.Text)

            AddTieuDe(dt, "")
            AddTieuDe(dt, "Tieu_de1", "THỜI KHÓA BIỂU HỌC KỲ " & cmbHocKy.Text & " NĂM HỌC " & cmbNamHoc.Text)
            AddTieuDe(dt, "Tieu_de2", luDot.Text)
            AddTieuDe(dt, "Tieu_de3", "")
            Dim rpt As New rptThoiKhoaBieuHP(dt)
            Dim FileName = ""
            For i As Integer = 0 To 20
                FileName = Application.StartupPath & "\temp" & i.ToString & ".xls"
                Try
                    rpt.ExportToXls(FileName, Nothing)
                    System.Diagnostics.Process.Start(FileName)
                    Exit For
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Changing this top-level filter resets the faculty, course and major lists and the class
    ''' token list to their 0 values and clears the matching fields. mLoader is False during the
    ''' refills, so the child combos' handlers return at once, and it is set True again before
    ''' ReloadSource.
    ''' </summary>
    Private Sub cmbHe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHe.SelectedIndexChanged
        Try
            If Not mLoader Then Exit Sub
            mLoader = False
            ' IIf evaluates both branches. A null or non-numeric SelectedValue becomes 0, the same
            ' value the child lists are refilled with.
            mID_he = IIf(IsNumeric(cmbHe.SelectedValue), cmbHe.SelectedValue, 0)
            FillKhoa(cmbKhoa, mID_he, 0)
            mID_khoa = 0
            FillKhoahoc(cmbKhoaHoc, mID_he, 0)
            mKhoa_hoc = 0
            FillChuyenNganh(cmbChuyenNganh, mID_he, 0, 0)
            mID_chuyen_nganh = 0

            FillTokenEditLopTKB(cmbLop, mID_he, 0, 0, 0, 0, cmbHocKy.SelectedValue, cmbNamHoc.Text)
            ' Every cascading handler resets mID_lops to "-1" after rebuilding the class list.
            mID_lops = "-1"
            mLoader = True
            ReloadSource()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbKhoa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbKhoa.SelectedIndexChanged
        Try
            If Not mLoader Then Exit Sub
            mLoader = False
            mID_khoa = IIf(IsNumeric(cmbKhoa.SelectedValue), cmbKhoa.SelectedValue, 0)
            ' Also rebinds the department lookup to the chosen faculty. With mID_khoa 0, it
            ' queries departments whose ID_khoa is 0.
            Dim dt As DataTable = Connect.SelectTable("Select ID_bm,Bo_mon FROM dmBoMon WHERE ID_khoa=" & mID_khoa, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            cmbBoMon.Properties.DataSource = dt
            cmbBoMon.Properties.DisplayMember = "Bo_mon"
            cmbBoMon.Properties.ValueMember = "ID_bm"
            FillKhoahoc(cmbKhoaHoc, mID_he, mID_khoa)
            mKhoa_hoc = 0
            FillChuyenNganh(cmbChuyenNganh, mID_he, mID_khoa, 0)
            mID_chuyen_nganh = 0


            FillTokenEditLopTKB(cmbLop, mID_he, mID_khoa, 0, 0, 0, cmbHocKy.SelectedValue, cmbNamHoc.Text)
            mID_lops = "-1"
            mLoader = True
            ReloadSource()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the faculty, refills the course list and filters the class list by system, faculty and
    ''' major, with the course reset to 0.
    ''' </summary>
    Private Sub cmbChuyenNganh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbChuyenNganh.SelectedIndexChanged
        Try
            If Not mLoader Then Exit Sub
            mLoader = False
            mID_chuyen_nganh = IIf(IsNumeric(cmbChuyenNganh.SelectedValue), cmbChuyenNganh.SelectedValue, 0)
            FillKhoahoc(cmbKhoaHoc, mID_he, mID_khoa)
            mKhoa_hoc = 0
            FillTokenEditLopTKB(cmbLop, mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh, 0, cmbHocKy.SelectedValue, cmbNamHoc.Text)
            mID_lops = "-1"
            mLoader = True
            ReloadSource()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Only the class list depends on the course, so it is the only list rebuilt here.
    ''' </summary>
    Private Sub cmbKhoaHoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbKhoaHoc.SelectedIndexChanged
        Try
            If Not mLoader Then Exit Sub
            mLoader = False
            mKhoa_hoc = IIf(IsNumeric(cmbKhoaHoc.SelectedValue), cmbKhoaHoc.SelectedValue, 0)
            FillTokenEditLopTKB(cmbLop, mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh, 0, cmbHocKy.SelectedValue, cmbNamHoc.Text)
            mID_lops = "-1"
            mLoader = True
            ReloadSource()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the combo handlers, this handler does not check mLoader. It takes the token editor's
    ''' EditValue as it stands for mID_lops and reloads on every change.
    ''' </summary>
    Private Sub TokenEdit1_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLop.EditValueChanged
        Try

            mID_lops = CType(sender, DevExpress.XtraEditors.BaseEdit).EditValue

            ReloadSource()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' WinForms raises the form's KeyDown for keys typed into child controls only when KeyPreview
    ''' is set.
    ''' </summary>
    Private Sub frmXepThoiKhoaBieuTinChi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                HandleCombo_Delkey(Me)
            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Toggling the checkbox reloads the data. Any failure is caught with no message shown.
    ''' </summary>
    Private Sub ckHienThiTatCa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckHienThiTatCa.CheckedChanged
        Try
            LoadData()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then builds a business object for the period and selected week with
    ''' True as the last argument, unlike the False used by btnXepList_Click. The merge itself
    ''' happens in ChuanHoaMonTinChi, and the success message appears only if it returns without
    ''' throwing.
    ''' </summary>
    Private Sub mnChuanHoaBuoiHoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnChuanHoaBuoiHoc.Click
        Try
            If Windows.Forms.DialogResult.Yes = MessageBox.Show("Hệ thống sẽ xử lý những buổi học từ tuần x-> y với buổi học từ tuần y->z thành 1 buổi học từ x->z", "Bạn có muốn tiếp tục?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                Dim bllTKB As New ThoiKhoaBieu_OISP(Ky_dang_ky, mTu_tuan, mDen_tuan, GetTuanThu(cmbTuanThu.SelectedValue), True)
                bllTKB.ChuanHoaMonTinChi()
                mdlMsg.Thongbao("Chuẩn hóa thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the menu caption to the action the click would take: "Mở khóa" when the period is
    ''' locked, otherwise "Khóa lịch". The value is compared as lower-case text, so a bit column's
    ''' True matches. With no row or a NULL value, the caption stays "Khóa lịch".
    ''' </summary>
    Private Sub CheckLock(ByVal tKy_dang_ky As Integer)
        Dim sSQL As String
        sSQL = "Select lock from plan_hockydangky_tc WHERE Ky_dang_ky =" & tKy_dang_ky

        Dim dt As DataTable = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
        mnKhoa.Text = "Khóa lịch"
        If dt.Rows.Count > 0 Then
            If dt.Rows(0)("lock").ToString.ToLower = "true" Then
                mnKhoa.Text = "Mở khóa"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs the same lookup as CheckLock but reads the Ky_dang_ky field directly. It returns False
    ''' when no row exists or the value is not true.
    ''' </summary>
    Private Function GetLock() As Boolean
        Dim isLock As Boolean = False
        Dim sSQL As String
        sSQL = "Select lock from plan_hockydangky_tc WHERE Ky_dang_ky =" & Ky_dang_ky

        Dim dt As DataTable = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
        If dt.Rows.Count > 0 Then
            If dt.Rows(0)("lock").ToString.ToLower = "true" Then
                isLock = True
            End If
        End If
        Return isLock
    End Function
    ''' <summary>
    ''' Reads the current state, then writes its opposite as the text "True" or "False" from
    ''' Boolean.ToString. The form is then reloaded through btnReload_Click.
    ''' </summary>
    Private Sub mnKhoa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnKhoa.Click
        Try
            Dim isLock As Boolean = GetLock()
            isLock = Not isLock

            Dim sSQL As String
            sSQL = "Update plan_hockydangky_tc SET lock='" & isLock.ToString & "' WHERE Ky_dang_ky =" & Ky_dang_ky

            Connect.Execute(sSQL)
            btnReload_Click(Nothing, Nothing)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
