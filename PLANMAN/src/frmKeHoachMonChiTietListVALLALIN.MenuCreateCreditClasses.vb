' Creates credit-class sections for the class and subject on the focused grid row when the menu
' item is clicked. The handler reads the row, asks for confirmation twice and makes sure a
' PLAN_MonTinChi_TC record exists for the subject and site, creating one through
' MonTinChi_Bussines if needed. It then compares the class's existing sections with the counts
' asked for. If sections are missing, it creates the isThuc_hanh = 0 ones and then the isThuc_hanh
' = 1 ones linked to them; otherwise it only refreshes the dates and scope of the first existing
' section. New section ids are collected, normalized through ThoiKhoaBieu_OISP, and the form's
' dtLop_tin_chi is reloaded. It depends on form-level state (Ky_dang_ky, Tu_tuan, Den_tuan,
' mTu_nam, mDen_nam, mHoc_ky, mNam_hoc, dtDuBao, gMa_truong) and rebuilds the shared _khTuan.
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports ESS.Bussines
Imports ESS.Objects
Imports ESSConnect
Imports ESSUtility
Imports System.Data.SqlClient
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraEditors.Controls
Partial Public Class frmKeHoachMonChiTietListVALLALIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs every database write for one focused row; all failures end in the outer Catch and the
    ''' wait form is closed in Finally.
    ''' </summary>
    Private Sub btnMnTaoLopTinChiChoLop_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnMnTaoLopTinChiChoLop.ItemClick
        Try
            Dim mlop As Integer = 0
            Dim mMon As Integer = 0
            Dim mLop_ghep As String = ""
            Dim mTen_lop_ghep As String = ""
            Dim mSo_lop_giai_phau As Integer = 0
            Dim mSo_top As Integer = 0
            Dim mID_co_so As Integer = 0
            ' Held as a String and passed unchanged to GetValueFromSource and GetDanhSachGiaiDoan.
            Dim mID_kh_mon As String = 0
            ' Any failed read (no focused row, a missing column, or a DBNull that cannot convert
            ' to the local's type) shows the wrong-row message and leaves before anything is
            ' written, so all eight columns must be filled.
            Try
                mlop = grvDanhSach.GetFocusedDataRow.Item("ID_lop")
                mLop_ghep = grvDanhSach.GetFocusedDataRow.Item("ID_lops")
                mMon = grvDanhSach.GetFocusedDataRow.Item("ID_mon")
                mTen_lop_ghep = grvDanhSach.GetFocusedDataRow.Item("Ten_lop_ghep")
                mSo_lop_giai_phau = grvDanhSach.GetFocusedDataRow.Item("So_lop_LT")
                mSo_top = grvDanhSach.GetFocusedDataRow.Item("So_top")
                mID_co_so = grvDanhSach.GetFocusedDataRow.Item("ID_co_so")
                mID_kh_mon = grvDanhSach.GetFocusedDataRow.Item("ID_kh_mon")
            Catch ex As Exception
                Thongbao("Bạn click chưa đúng dòng", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                Exit Sub
            End Try
            ' Ten_lop and Ten_mon are read outside the guarded block above, so a problem with them
            ' lands in the outer Catch instead.
            If System.Windows.Forms.MessageBox.Show("Xác nhận thao tác này sẽ tạo lớp tín chỉ cho lớp: " & grvDanhSach.GetFocusedDataRow.Item("Ten_lop") & " - môn: " & grvDanhSach.GetFocusedDataRow.Item("Ten_mon"), "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            ' With a zero class or subject id the handler does nothing further and shows no
            ' message.
            If mlop > 0 And mMon > 0 Then
                ' Guarantees at least one section is wanted: with So_top = 0 and So_lop_LT = 0,
                ' mSo_lop_giai_phau becomes 1, so the first loop below creates one section.
                If mSo_top = 0 AndAlso mSo_lop_giai_phau = 0 Then mSo_lop_giai_phau = 1
                ' The reply is converted to Integer on assignment; an empty reply (Cancel) or
                ' non-numeric text throws here and reaches the outer Catch before any write. The
                ' value is only passed to the section-creating business call as bel.
                Dim bel As Integer = InputBox("Nhập số bội tiết dùng để chia, VD: nếu 5 tiết, bạn muốn chia cặp tiết 2-3 thì hãy nhập 3", "Số bội tiết", "3", -1, -1)
                ' From here on every exit, including the Exit Sub lines below, passes through
                ' Finally, which closes this wait form.
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                Dim mDSLopTC As New List(Of Integer)
                Dim busKH As New MonTinChi_Bussines
                If Ky_dang_ky = 0 Or luDot.Text = "" Then
                    MessageBox.Show("Vui lòng chọn đợt học tín chỉ")
                    Exit Sub
                End If
                Dim sMsg As String = "Đối với MỌI LỚP HỌC,các môn CHƯA tạo lớp tín chỉ  sẽ được hệ thống tự động TẠO MỚI một lớp tín chỉ và phân phạm vi là LỚP đó." + vbCrLf + "Bạn có muốn tiếp tục ?"
                If Windows.Forms.DialogResult.No = MessageBox.Show(sMsg, "Vui lòng đọc nội dung bên dưới", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                    Exit Sub
                End If
                ' Rebuilt on every click from the form's year and week range; every Get* helper
                ' below that receives _khTuan reads from this instance.
                _khTuan = New KeHoachTuan_BLL(mTu_nam, mDen_nam, Tu_tuan, Den_tuan)
                ' All subject records of the registration period, used only to find an existing
                ' record for this subject and site.
                Dim dtMonTinChi As DataTable = Connect.SelectTable("Select ID_mon_tc,Ky_dang_ky,ID_mon,So_tin_chi,ID_co_so_dao_tao FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky=" & Ky_dang_ky, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                ' One row per existing section joined to its subject record; the period filter
                ' sits in the ON clause of an inner join, so it restricts rows the same way a
                ' WHERE would. This table drives the merged-class check, the section counts,
                ' STT_lop numbering and name numbering.
                Dim sSql2 As String = "Select mtc.ID_mon_tc,mtc.Ky_dang_ky,mtc.ID_mon,mtc.So_tin_chi,ltc.isThuc_hanh, " &
                    "ltc.STT_lop, ltc.ID_cb, ltc.ID_lop_tc, ltc.ID_lop_lt, ltc.Ten_lop_hp, ltc.ID_dts, ltc.ID_lops, " &
                    "ltc.Tu_tuan, ltc.Den_tuan, ltc.Tu_ngay, ltc.Den_ngay " &
                    "FROM PLAN_MonTinChi_TC mtc " &
                    "JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_mon_tc = mtc.ID_mon_tc " &
                    "AND mtc.Ky_dang_ky = " & Ky_dang_ky
                Dim dtLopMonTinChi As DataTable = Connect.SelectTable(sSql2, False, CacheConnect.CacheExpiryTime.FiveMinutes)

                Dim dtDanhSach As DataTable = grcDanhSach.DataSource
                ' ID_dt, Ten_lop and ID_cb are read without the guard used above; a DBNull here is
                ' caught by the outer handler.
                Dim dot As Integer = grvDanhSach.GetFocusedDataRow.Item("ID_dt")
                Dim ten_lop As String = grvDanhSach.GetFocusedDataRow.Item("Ten_lop")
                Dim ID_CB As String = grvDanhSach.GetFocusedDataRow.Item("ID_cb")
                Dim ID_PH As Integer = 0
                ' ID_phong_hoc is optional in the grid source; a missing column or a blank value
                ' leaves the room id at 0.
                If dtDanhSach.Columns.Contains("ID_phong_hoc") Then
                    If grvDanhSach.GetFocusedDataRow.Item("ID_phong_hoc").ToString <> "" Then ID_PH = CInt(grvDanhSach.GetFocusedDataRow.Item("ID_phong_hoc"))
                End If
                ' A comma marks a merged class list such as "12,15". The match below is on the
                ' exact string, so sections stored as "15,12" do not stop the run.
                If mLop_ghep.Contains(",") Then
                    Dim rMonLopTC_ghep() As DataRow = dtLopMonTinChi.Select("ID_mon = " & mMon & " AND ID_lops = '" & mLop_ghep & "'")
                    If rMonLopTC_ghep.Length > 0 Then
                        System.Windows.Forms.MessageBox.Show("Lớp này là lớp ghép đã được gen lớp tín chỉ, không cần phải gen lại", "Thông báo", MessageBoxButtons.OK)
                        Exit Sub
                    End If
                End If

                ' Looks up the subject record by subject and site; when several match, the first
                ' one is used.
                Dim rMonTC() As DataRow = dtMonTinChi.Select("ID_mon='" & mMon & "' AND ID_co_so_dao_tao = '" & mID_co_so & "'")
                Dim idMonTinChi_tu_dong As Integer = 0
                ' A new subject record is written only when the product of the start and end weeks
                ' is positive; otherwise idMonTinChi_tu_dong stays 0 and the section lookups below
                ' search under ID_mon_tc 0. The es object is only used for this week check.
                If rMonTC.Length = 0 Then
                    Dim es As New ESSLopTinChi
                    es.Tu_tuan = GetTu_tuan(mMon, mlop, dtDanhSach, _khTuan)
                    es.Den_tuan = GetDen_tuan(mMon, mlop, dtDanhSach, _khTuan)
                    es.Tu_nam = GetTu_nam(mMon, mlop, dtDanhSach, _khTuan)
                    es.Den_nam = GetDen_nam(mMon, mlop, dtDanhSach, _khTuan)
                    If es.Tu_tuan * es.Den_tuan > 0 Then


                        Dim enMon_Tin_Chi As New ESSMonTinChi
                        enMon_Tin_Chi.Ky_dang_ky = Ky_dang_ky
                        enMon_Tin_Chi.Ky_hieu_lop_tc = GetValueFromMon(mMon, "Ky_hieu")
                        enMon_Tin_Chi.So_tien = 0
                        enMon_Tin_Chi.ID_mon = mMon
                        ' IIf evaluates both branches, so GetValueFromSource is always called
                        ' twice per field; a non-numeric result gives 0.
                        enMon_Tin_Chi.So_hoc_trinh = IIf(IsNumeric(GetValueFromSource(mID_kh_mon, mMon, "So_hoc_trinh")), GetValueFromSource(mID_kh_mon, mMon, "So_hoc_trinh"), 0)
                        enMon_Tin_Chi.He_so = 1
                        enMon_Tin_Chi.Ly_thuyet = IIf(IsNumeric(GetValueFromSource(mID_kh_mon, mMon, "Ly_thuyet")), GetValueFromSource(mID_kh_mon, mMon, "Ly_thuyet"), 0)
                        enMon_Tin_Chi.Thuc_hanh = IIf(IsNumeric(GetValueFromSource(mID_kh_mon, mMon, "Thuc_hanh")), GetValueFromSource(mID_kh_mon, mMon, "Thuc_hanh"), 0)
                        enMon_Tin_Chi.ID_co_so = mID_co_so

                        ' The business call returns the new record's id, which is written back to
                        ' the entity before it is passed to ImportMonTinChi with dtMonTinChi.
                        idMonTinChi_tu_dong = busKH.ThemMoi_ESSMonTinChi(enMon_Tin_Chi)
                        enMon_Tin_Chi.ID_mon_tc = idMonTinChi_tu_dong
                        ImportMonTinChi(enMon_Tin_Chi, dtMonTinChi)
                    End If
                Else
                    idMonTinChi_tu_dong = rMonTC(0)("ID_mon_tc")
                End If

                ' LIKE with no wildcard acts as a string equality, so only sections whose ID_lops
                ' is exactly this class id (for example "12") are counted; merged sections such as
                ' "12,15" are not.
                Dim rLopTinChi() As DataRow = dtLopMonTinChi.Select("ID_mon_tc='" & idMonTinChi_tu_dong & "' AND ID_lops LIKE '" & mlop & "'")
                ' Plan total for the term, year, class and subject. Example: two plan rows with
                ' So_top 1 and 0 and So_lop_lt 1 and 1 give 1 + 2 = 3. If either column is NULL on
                ' every row, SUM returns NULL, the addition is NULL and ISNULL gives 0.
                Dim mTong_lop As Integer = Connect.SelectTable("SELECT ISNULL((SELECT SUM(So_top) + SUM(So_lop_lt) FROM PLAN_KeHoachMon WHERE Hoc_ky = " & mHoc_ky & " AND Nam_hoc = '" & Replace(mNam_hoc, "'", "''") & "' AND ID_lop = " & mlop & " AND ID_mon = " & mMon & "),0)", False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0).Item(0)
                ' Creation runs when this class has fewer sections than the row asks for or than
                ' the plan total. Each loop then creates only the sections of its kind still
                ' missing.
                If rLopTinChi.Length < (mSo_lop_giai_phau + mSo_top) Or rLopTinChi.Length < mTong_lop Then 'Add lớp giải phẫu hoặc thực hành cho môn nếu số lớp giải phẫu sang nhau
                    'Xử lý xem lớp giải phẫu chưa được tạo lớp tín chỉ với cặp giải phẫu-thực hành thì tạo thêm
                    Dim mlophocThem As Integer = 0
                    ' mlop_thuchanh_Gheplich holds the ID_lop_tc that new isThuc_hanh = 1 sections
                    ' store in ID_lop_lt. It starts at the first existing isThuc_hanh = 0 section
                    ' (or 0) and is replaced by each section the first loop creates.
                    Dim mlophocThuchanhThem As Integer = 0
                    Dim mlop_thuchanh_Gheplich As Integer = 0
                    ' Existing sections split by isThuc_hanh, so each loop starts counting from
                    ' what already exists.
                    Dim rLopTinChi_thuchanh() As DataRow = dtLopMonTinChi.Select("ID_mon_tc='" & idMonTinChi_tu_dong & "' AND ID_lops LIKE '" & mlop & "' AND isThuc_hanh = 1")
                    Dim rLopTinChi_giaiphau() As DataRow = dtLopMonTinChi.Select("ID_mon_tc='" & idMonTinChi_tu_dong & "' AND ID_lops LIKE '" & mlop & "' AND isThuc_hanh = 0")
                    If rLopTinChi_giaiphau.Length > 0 Then
                        mlop_thuchanh_Gheplich = rLopTinChi_giaiphau(0)("ID_lop_tc")
                    End If
                    ' Creates only the shortfall. Example: one existing section and
                    ' mSo_lop_giai_phau = 3 give i = 1 and 2, so two sections are created. If
                    ' existing sections already meet the target, the loop does not run.
                    For i = rLopTinChi_giaiphau.Length To mSo_lop_giai_phau - 1 'Phần chưa tạo thì add thêm lớp
                        Dim lopTC As New ESSLopTinChi
                        lopTC.Tu_tuan = GetTu_tuan(mMon, mlop, dtDanhSach, _khTuan)
                        lopTC.Den_tuan = GetDen_tuan(mMon, mlop, dtDanhSach, _khTuan)
                        lopTC.Tu_nam = GetTu_nam(mMon, mlop, dtDanhSach, _khTuan)
                        lopTC.Den_nam = GetDen_nam(mMon, mlop, dtDanhSach, _khTuan)
                        lopTC.ID_mon_tc = idMonTinChi_tu_dong
                        lopTC.ID_mon = mMon
                        lopTC.ID_lop_lt = 0
                        ' Uses the table's shared DefaultView. Sorting by STT_lop puts the highest
                        ' value last, and the new number is that plus one; for example, 1, 2 and 4
                        ' give 5. An empty view starts at 1. The filter stays set after the loop.
                        Dim dv As DataView = dtLopMonTinChi.DefaultView
                        dv.RowFilter = "ID_mon_tc=" & idMonTinChi_tu_dong
                        dv.Sort = "STT_lop"
                        Dim stt_lop As Integer = 1
                        If dv.Count > 0 Then
                            stt_lop = dv.Item(dv.Count - 1)("STT_lop") + 1
                        End If
                        lopTC.STT_lop = stt_lop
                        ' dtDuBao is form-level; only its first row for the subject is used.
                        Dim rDuBao() As DataRow = dtDuBao.Select("ID_mon='" & mMon & "'")
                        If rDuBao.Length > 0 Then
                            Dim tong_so_hoc_lai = 0
                            Dim so_hoc_lai As Integer = IIf(IsNumeric(rDuBao(0)("Tong_so_hoc_lai")), rDuBao(0)("Tong_so_hoc_lai"), 0)
                            Dim so_hoc_ct As Integer = IIf(IsNumeric(rDuBao(0)("Tong_so_hoc_ct")), rDuBao(0)("Tong_so_hoc_ct"), 0)
                            tong_so_hoc_lai = so_hoc_lai + so_hoc_ct
                            Dim so_lop_duoc_mo As Integer = IIf(IsNumeric(rDuBao(0)("So_lop_dukien_mo")), rDuBao(0)("So_lop_dukien_mo"), 0)
                            If tong_so_hoc_lai > 0 And so_lop_duoc_mo > 0 Then
                                ' Minimum = (Tong_so_hoc_lai + Tong_so_hoc_ct) / So_lop_dukien_mo,
                                ' and the maximum is 5 more. Example: 40 + 20 over 3 classes gives
                                ' 20 and 25.
                                lopTC.So_sv_min = tong_so_hoc_lai / so_lop_duoc_mo
                                lopTC.So_sv_max = tong_so_hoc_lai / so_lop_duoc_mo + 5
                            Else
                                ' Fallback when the forecast has no usable counts: the class's own
                                ' size from GetSoLuongBYID_lop, again with 5 added for the
                                ' maximum.
                                lopTC.So_sv_min = GetSoLuongBYID_lop(mlop)
                                lopTC.So_sv_max = GetSoLuongBYID_lop(mlop) + 5
                            End If
                        Else
                            lopTC.So_sv_min = GetSoLuongBYID_lop(mlop)
                            lopTC.So_sv_max = GetSoLuongBYID_lop(mlop) + 5
                        End If
                        lopTC.Ca_hoc = -1
                        lopTC.So_tiet_tuan = GetFirstSoTietTuan(mMon, mlop, dtDanhSach, _khTuan)
                        ' Only SOLVIVAN leaves the class name out of the base name. The other
                        ' branches build the same name.
                        If gMa_truong = "PELLEFEN" Then
                            lopTC.Ten_lop_hp = GetValueFromMon(mMon, "Ky_hieu") & "_" + ten_lop
                        ElseIf gMa_truong = "SOLVIVAN" Then
                            lopTC.Ten_lop_hp = GetValueFromMon(mMon, "Ky_hieu") & "_"
                        Else
                            lopTC.Ten_lop_hp = GetValueFromMon(mMon, "Ky_hieu") & "_" + ten_lop
                        End If

                        ' Counts existing section names that contain the base name as a
                        ' space-separated token, then appends count + 1. Example: base "XYZ_A1"
                        ' with "XYZ_A1 1" and "XYZ_A1 2" present gives "XYZ_A1 3". Because this is
                        ' a count and not a maximum, a gap in the numbers can yield a name already
                        ' in use.
                        Dim stt_name As Integer = 0
                        For i2 As Integer = 0 To dtLopMonTinChi.Rows.Count - 1
                            Dim arr = dtLopMonTinChi.Rows(i2)("Ten_lop_hp").ToString().Split(" "c)
                            If arr.Contains(lopTC.Ten_lop_hp) Then
                                stt_name += 1
                            End If
                        Next
                        lopTC.Ten_lop_hp += " " & stt_name + 1

                        lopTC.Nhom_nganh = ""
                        lopTC.Nhom_chuyen_nganh = ""
                        ' Weeks and years are read again just before the date and stage checks
                        ' that depend on them.
                        lopTC.Tu_tuan = GetTu_tuan(mMon, mlop, dtDanhSach, _khTuan)
                        lopTC.Den_tuan = GetDen_tuan(mMon, mlop, dtDanhSach, _khTuan)
                        lopTC.Tu_nam = GetTu_nam(mMon, mlop, dtDanhSach, _khTuan)
                        lopTC.Den_nam = GetDen_nam(mMon, mlop, dtDanhSach, _khTuan)
                        ' A section is written only when the week product is positive and at least
                        ' one stage exists; otherwise this iteration is skipped silently and the
                        ' loop continues.
                        Dim mListGD As List(Of Giai_doan) = GetDanhSachGiaiDoan(mID_kh_mon, dtDanhSach, _khTuan)
                        If lopTC.Tu_tuan * lopTC.Den_tuan > 0 And mListGD.Count > 0 Then

                            ' Start and end dates come from the year and week through the same
                            ' _khTuan instance.
                            lopTC.Tu_ngay = GetTuNgay(lopTC.Tu_nam, lopTC.Tu_tuan, _khTuan)
                            lopTC.Den_ngay = GetDenNgay(lopTC.Den_nam, lopTC.Den_tuan, _khTuan)

                            lopTC.ID_dts = dot.ToString
                            ' For a merged class, the section's scope is the whole class list. For
                            ' PELLEFEN, a non-blank merged name replaces the numbered name.
                            If mLop_ghep.Trim <> "" Then
                                lopTC.ID_lops = mLop_ghep.ToString()
                                If gMa_truong = "PELLEFEN" Then
                                    If mTen_lop_ghep.Trim <> "" Then
                                        lopTC.Ten_lop_hp = mTen_lop_ghep
                                    End If
                                End If
                            Else
                                lopTC.ID_lops = mlop.ToString()
                            End If

                            lopTC.ID_cb = ID_CB.ToString()
                            lopTC.ID_phong = ID_PH
                            ' Writes the section together with its generated events, using the
                            ' stage list and the bel value entered earlier, and returns the new
                            ' id. That id becomes the link target for the second loop and is
                            ' queued for normalization.
                            Dim iID_lop2 = busKH.ThemMoi_ESSLopTinChi_SinhSuKienTuDong_ThamSoCapTietVALLALIN(lopTC, mListGD, bel)
                            lopTC.ID_lop_tc = iID_lop2
                            mlop_thuchanh_Gheplich = iID_lop2
                            mDSLopTC.Add(iID_lop2)
                            ImportLopTinChi(lopTC, dtLopMonTinChi)
                        End If
                    Next

                    ' Same shortfall rule for isThuc_hanh = 1 sections. Each one links to
                    ' mlop_thuchanh_Gheplich: the last section created by the first loop,
                    ' otherwise the first existing isThuc_hanh = 0 section, otherwise 0.
                    For j = rLopTinChi_thuchanh.Length To mSo_top - 1 'Phần đặt lớp thực hành để ghép với lớp giải phẫubên dưới this
                        Dim lopTC As New ESSLopTinChi
                        lopTC.Tu_tuan = GetTu_tuan(mMon, mlop, dtDanhSach, _khTuan)
                        lopTC.Den_tuan = GetDen_tuan(mMon, mlop, dtDanhSach, _khTuan)
                        lopTC.Tu_nam = GetTu_nam(mMon, mlop, dtDanhSach, _khTuan)
                        lopTC.Den_nam = GetDen_nam(mMon, mlop, dtDanhSach, _khTuan)

                        lopTC.ID_mon_tc = idMonTinChi_tu_dong
                        lopTC.ID_mon = mMon
                        lopTC.ID_lop_lt = 0

                        Dim dv As DataView = dtLopMonTinChi.DefaultView
                        dv.RowFilter = "ID_mon_tc=" & idMonTinChi_tu_dong
                        dv.Sort = "STT_lop"
                        Dim stt_lop As Integer = 1
                        If dv.Count > 0 Then
                            stt_lop = dv.Item(dv.Count - 1)("STT_lop") + 1
                        End If

                        lopTC.STT_lop = stt_lop
                        Dim rDuBao() As DataRow = dtDuBao.Select("ID_mon='" & mMon & "'")
                        If rDuBao.Length > 0 Then
                            Dim tong_so_hoc_lai = 0
                            Dim so_hoc_lai As Integer = IIf(IsNumeric(rDuBao(0)("Tong_so_hoc_lai")), rDuBao(0)("Tong_so_hoc_lai"), 0)
                            Dim so_hoc_ct As Integer = IIf(IsNumeric(rDuBao(0)("Tong_so_hoc_ct")), rDuBao(0)("Tong_so_hoc_ct"), 0)
                            tong_so_hoc_lai = so_hoc_lai + so_hoc_ct
                            Dim so_lop_duoc_mo As Integer = IIf(IsNumeric(rDuBao(0)("So_lop_dukien_mo")), rDuBao(0)("So_lop_dukien_mo"), 0)
                            If tong_so_hoc_lai > 0 And so_lop_duoc_mo > 0 Then
                                lopTC.So_sv_min = tong_so_hoc_lai / so_lop_duoc_mo
                                lopTC.So_sv_max = tong_so_hoc_lai / so_lop_duoc_mo + 5
                            Else
                                lopTC.So_sv_min = GetSoLuongBYID_lop(mlop)
                                lopTC.So_sv_max = GetSoLuongBYID_lop(mlop) + 5
                            End If
                        Else
                            lopTC.So_sv_min = GetSoLuongBYID_lop(mlop)
                            lopTC.So_sv_max = GetSoLuongBYID_lop(mlop) + 5
                        End If
                        lopTC.Ca_hoc = -1
                        lopTC.So_tiet_tuan = GetFirstSoTietTuan(mMon, mlop, dtDanhSach, _khTuan)

                        If gMa_truong = "PELLEFEN" Then
                            lopTC.Ten_lop_hp = GetValueFromMon(mMon, "Ky_hieu") & "_" + ten_lop
                        ElseIf gMa_truong = "SOLVIVAN" Then
                            lopTC.Ten_lop_hp = GetValueFromMon(mMon, "Ky_hieu") & "_"
                        Else
                            lopTC.Ten_lop_hp = GetValueFromMon(mMon, "Ky_hieu") & "_" + ten_lop
                        End If

                        Dim stt_name As Integer = 0
                        For l As Integer = 0 To dtLopMonTinChi.Rows.Count - 1
                            Dim arr = dtLopMonTinChi.Rows(l)("Ten_lop_hp").ToString().Split(" "c)
                            If arr.Contains(lopTC.Ten_lop_hp) Then
                                stt_name += 1
                            End If
                        Next
                        lopTC.Ten_lop_hp += " " & stt_name + 1

                        lopTC.Nhom_nganh = ""
                        lopTC.Nhom_chuyen_nganh = ""
                        lopTC.Tu_tuan = GetTu_tuan(mMon, mlop, dtDanhSach, _khTuan)
                        lopTC.Den_tuan = GetDen_tuan(mMon, mlop, dtDanhSach, _khTuan)
                        lopTC.Tu_nam = GetTu_nam(mMon, mlop, dtDanhSach, _khTuan)
                        lopTC.Den_nam = GetDen_nam(mMon, mlop, dtDanhSach, _khTuan)
                        Dim mListGD As List(Of Giai_doan) = GetDanhSachGiaiDoan(mID_kh_mon, dtDanhSach, _khTuan)
                        If lopTC.Tu_tuan * lopTC.Den_tuan > 0 And mListGD.Count > 0 Then

                            lopTC.Tu_ngay = GetTuNgay(lopTC.Tu_nam, lopTC.Tu_tuan, _khTuan)
                            lopTC.Den_ngay = GetDenNgay(lopTC.Den_nam, lopTC.Den_tuan, _khTuan)

                            lopTC.ID_dts = dot.ToString
                            If mLop_ghep.Trim <> "" Then
                                lopTC.ID_lops = mLop_ghep.ToString()
                                If gMa_truong = "PELLEFEN" Then
                                    If mTen_lop_ghep.Trim <> "" Then
                                        lopTC.Ten_lop_hp = mTen_lop_ghep
                                    End If
                                End If
                            Else
                                lopTC.ID_lops = mlop.ToString()
                            End If

                            lopTC.ID_cb = ID_CB.ToString()
                            lopTC.ID_phong = ID_PH
                            ' The insert must come first so that the returned id exists for the
                            ' UPDATE below to mark.
                            Dim iID_lop2 = busKH.ThemMoi_ESSLopTinChi_SinhSuKienTuDong_ThamSoCapTietVALLALIN(lopTC, mListGD, bel)
                            lopTC.ID_lop_tc = iID_lop2
                            ' The entity is given the link before ImportLopTinChi, so the copy
                            ' passed on matches what the UPDATE writes.
                            lopTC.ID_lop_lt = mlop_thuchanh_Gheplich
                            mDSLopTC.Add(iID_lop2)
                            'Update lại bằng thực hành
                            Connect.Execute("UPDATE PLAN_LopTinChi_TC SET isThuc_hanh = 1, ID_lop_lt = " & mlop_thuchanh_Gheplich & " WHERE ID_lop_tc = " & iID_lop2)
                            ImportLopTinChi(lopTC, dtLopMonTinChi)
                        End If
                    Next

                Else 'Đã gen xong rồi, chỉ cần chỉnh lại dữ liệu của data000
                    Dim lopTC As New ESSLopTinChi
                    lopTC.ID_lop_tc = rLopTinChi(0)("ID_lop_tc")
                    lopTC.Tu_tuan = GetTu_tuan(mMon, mlop, dtDanhSach, _khTuan)
                    lopTC.Den_tuan = GetDen_tuan(mMon, mlop, dtDanhSach, _khTuan)
                    lopTC.Tu_nam = GetTu_nam(mMon, mlop, dtDanhSach, _khTuan)
                    lopTC.Den_nam = GetDen_nam(mMon, mlop, dtDanhSach, _khTuan)
                    ' As with creation, a non-positive week product skips the update entirely.
                    If lopTC.Tu_tuan * lopTC.Den_tuan > 0 Then
                        lopTC.Tu_ngay = GetTuNgay(lopTC.Tu_nam, lopTC.Tu_tuan, _khTuan)
                        lopTC.Den_ngay = GetDenNgay(lopTC.Den_nam, lopTC.Den_tuan, _khTuan)
                        ' Keeps the section's stored ID_dts and ID_lops, so a refresh never
                        ' changes its scope.
                        lopTC.ID_dts = rLopTinChi(0)("ID_dts").ToString()
                        lopTC.ID_lops = rLopTinChi(0)("ID_lops").ToString()
                        Dim iID_lop2 = busKH.CapNhat_ESSLopTinChi_PhamVi_VALLALIN(lopTC, lopTC.ID_lop_tc)
                    End If

                End If

                ' The normalizer is built once for the period and the form's week range. Each new
                ' section gets its events, its subject record and its registration scope
                ' normalized, in that order.
                Dim kh As New ThoiKhoaBieu_OISP(Ky_dang_ky, Tu_tuan, Den_tuan, 0, True)
                For Each idLopTC In mDSLopTC
                    SplashScreenManager.Default.SetWaitFormDescription("Chuẩn hóa lại sự kiện: " & idLopTC)
                    kh.ChuanHoaSuKienLopTinChi(idLopTC, mNam_hoc)
                    kh.ChuanHoaMonTinChi(idLopTC)
                    kh.CapNhatPhamViDangKy(idLopTC, Nothing)
                Next
                ' Shown even when neither loop created a section.
                System.Windows.Forms.MessageBox.Show("Tạo tự động hoàn thành.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Dim m_arrParam(0) As SqlParameter
                m_arrParam(0) = New SqlParameter("@Ky_dang_ky", Ky_dang_ky)
                ' Reloads the form-level dtLop_tin_chi for the period through the stored
                ' procedure, so other views see the new sections.
                dtLop_tin_chi = Connect.SelectTableSP("PLAN_LopTinChi_Load_TongHop_ByKy", m_arrParam, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            End If
        Catch ex As Exception
            ' Sections and subject records written before a failure stay in place; this handler
            ' only reports the message.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        Finally
            ' Runs on every exit path, including the early Exit Sub lines after the wait form was
            ' shown.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

End Class
