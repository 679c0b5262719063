' For each subject and class row in the plan grid, makes sure a credit subject record exists for
' the registration period (Ky_dang_ky). It then creates the lecture and practice credit sections
' the row still lacks, or refreshes the weeks, dates and scope of a section that already exists.
' Two cached snapshots drive the existence checks: credit subjects for the period, and existing
' sections joined to their subjects. Each new record is handed, with its snapshot, to
' ImportMonTinChi or ImportLopTinChi. New section IDs are collected during the loops, and only
' afterwards does a ThoiKhoaBieu_OISP pass normalise their events, subject data and registration
' scope, before dtLop_tin_chi is reloaded.
Imports System.Data.SqlClient
Imports DevExpress.XtraSplashScreen
Imports ESSConnect
Partial Public Class frmKeHoachMonChiTietListVALLALIN
    Inherits System.Windows.Forms.Form

#Region "Biến toàn cục"
#End Region

#Region "Tạo lớp tự động - Phần riêng cho Quốc Tế"
    ''' <summary>
    ''' The whole body sits in Try, so any exception is shown through Thongbao. Finally closes the
    ''' wait form on every path, including the early Exit Sub when validation fails or the user
    ''' answers No.
    ''' </summary>
    Private Sub btnTaoLopTinChiToanBo_Click(sender As Object, e As EventArgs) Handles btnTaoLopTinChiToanBo.Click
        Try
            ' The wait form opens before validation, so the prompts below appear while it is
            ' showing. Opening it first is what lets the Finally block always have a form to
            ' close.
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            ' Receives the ID of every section inserted by either loop below. Only these sections
            ' go through the normalisation pass after all rows are done.
            Dim mListIDLopTinChi As New List(Of Integer)
            Dim _monTinChi_Bussines As New ESS.Bussines.MonTinChi_Bussines
            ' Precondition: a registration period must be chosen. Or is not short-circuiting in
            ' VB, so both tests always run.
            If Ky_dang_ky = 0 Or luDot.Text = "" Then
                MessageBox.Show("Vui lòng chọn đợt học tín chỉ")
                Exit Sub
            End If
            Dim message As String = "Đối với MỌI LỚP HỌC,các môn CHƯA tạo lớp tín chỉ  sẽ được hệ thống tự động TẠO MỚI một lớp tín chỉ và phân phạm vi là LỚP đó." & vbNewLine & "Bạn có muốn tiếp tục ?"
            If DialogResult.No = MessageBox.Show(message, "Vui lòng đọc nội dung bên dưới", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                Exit Sub
            End If

            ' The week plan is rebuilt on each click from the form's year and week bounds. It is
            ' passed to every Get* helper that turns a row into weeks, years, dates, periods and
            ' stages.
            _khTuan = New ESS.Bussines.KeHoachTuan_BLL(mTu_nam, mDen_nam, Tu_tuan, Den_tuan)
            ' Credit subjects already defined for the period. A row reuses the first one matching
            ' its subject and campus, and creates one only when none matches.
            Dim dtMonTinChi_Full1 = Connect.SelectTable("Select ID_mon_tc,Ky_dang_ky,ID_mon,So_tin_chi,ID_co_so_dao_tao FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky=" & Ky_dang_ky, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Every existing section of the period together with its subject. The period filter
            ' sits in the ON clause, which for an inner join keeps the same rows as a WHERE. This
            ' table feeds the existence counts, the next STT_lop and the name numbering.
            Dim ssql As String = "Select mtc.ID_mon_tc,mtc.Ky_dang_ky,mtc.ID_mon,mtc.So_tin_chi,ltc.isThuc_hanh, ltc.STT_lop, ltc.ID_cb, ltc.ID_lop_tc, ltc.ID_lop_lt, ltc.Ten_lop_hp, ltc.ID_dts, ltc.ID_lops, ltc.Tu_tuan, ltc.Den_tuan, ltc.Tu_ngay, ltc.Den_ngay FROM PLAN_MonTinChi_TC mtc JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_mon_tc = mtc.ID_mon_tc AND mtc.Ky_dang_ky = " & Ky_dang_ky
            Dim dtMonTinChi_TC = Connect.SelectTable(ssql, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' The grid's data source must be a DataTable. Sorting and copying it makes each
            ' subject's rows come out of Select in Ten_lop order, and dtMon keeps one row per
            ' distinct ID_mon.
            Dim dtKeHoachMonDeXuat As DataTable = grcDanhSach.DataSource
            Dim view As DataView = dtKeHoachMonDeXuat.DefaultView
            view.Sort = "Ten_lop"
            dtKeHoachMonDeXuat = view.ToTable()
            Dim dtMon = dtKeHoachMonDeXuat.DefaultView.ToTable(True, "ID_mon")

            For i As Integer = 0 To dtMon.Rows.Count - 1
                ' The counter shows i over Count - 1. With 10 subjects it reads 0 / 9 up to 9 / 9.
                SplashScreenManager.Default.SetWaitFormDescription("Tiến trình tạo lớp: " & i & " / " & (dtMon.Rows.Count - 1))
                Dim ID_mon = CInt(dtMon.Rows(i).Item("ID_mon"))
                ' The quoted ID_mon is converted by the DataTable expression engine to the
                ' column's type. Each returned row is one class planned for this subject.
                Dim dtNKHDX() = dtKeHoachMonDeXuat.Select("ID_mon='" & ID_mon & "'")
                For j As Integer = 0 To dtNKHDX.Length - 1
                    Dim ID_lop = CInt(dtNKHDX(j).Item("ID_lop"))
                    Dim ID_lops As String = dtNKHDX(j).Item("ID_lops")
                    Dim Ten_lop_ghep As String = dtNKHDX(j).Item("Ten_lop_ghep")
                    Dim ID_dts As Integer = dtNKHDX(j).Item("ID_dt")
                    Dim Ten_lop As String = dtNKHDX(j).Item("Ten_lop")
                    Dim So_lop_LT As Integer = 0
                    Dim So_top As Integer = 0
                    Dim ID_co_so As Integer = dtNKHDX(j).Item("ID_co_so")
                    Dim ID_kh_mon As Integer = dtNKHDX(j).Item("ID_kh_mon")
                    So_lop_LT = CInt(dtNKHDX(j).Item("So_lop_LT"))
                    So_top = CInt(dtNKHDX(j).Item("So_top"))
                    ' A row planning zero lecture and zero practice sections is treated as needing
                    ' one lecture section. So So_top 0 and So_lop_LT 0 become one lecture section
                    ' to check or create.
                    If So_top = 0 And So_lop_LT = 0 Then So_lop_LT = 1
                    Dim ID_cb As String = dtNKHDX(j).Item("ID_cb")
                    Dim ID_phong As Integer = 0
                    ' The room column is optional. When it is missing, or the cell is blank, the
                    ' room stays 0.
                    If dtKeHoachMonDeXuat.Columns.Contains("ID_phong_hoc") Then
                        If (dtNKHDX(j).Item("ID_phong_hoc").ToString <> "") Then ID_phong = dtNKHDX(j).Item("ID_phong_hoc")
                    End If
                    ' For a merged group (a comma in ID_lops), existing sections whose ID_lops
                    ' equals the exact same list are counted. If they already reach the planned
                    ' total, the whole row is skipped. Example: 2 such sections with 1 lecture and
                    ' 1 practice planned means skip.
                    If ID_lops.Contains(",") Then
                        Dim drsMonTinChi = dtMonTinChi_TC.Select("ID_mon = " & ID_mon & " AND ID_lops = '" & ID_lops & "'")
                        If drsMonTinChi.Length > 0 Then
                            ' The planned total is So_top plus So_lop_lt from PLAN_KeHoachMon for
                            ' this term, year, class and subject. ISNULL turns the no-row case
                            ' into 0, so any matching section then skips the row.
                            Dim nLopTC As Integer = Connect.SelectTable("SELECT ISNULL((SELECT SUM(So_top) + SUM(So_lop_lt) FROM PLAN_KeHoachMon WHERE Hoc_ky = " & mHoc_ky & " AND Nam_hoc = '" & Replace(mNam_hoc, "'", "''") & "' AND ID_lop = " & ID_lop & " AND ID_mon = " & ID_mon & "),0)", False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)
                            If drsMonTinChi.Length >= nLopTC Then Continue For
                        End If
                    End If

                    ' Both values are quoted and converted by the expression engine. With several
                    ' matches, only the first one's ID_mon_tc is used.
                    Dim drsMonTinChi_Full = dtMonTinChi_Full1.Select("ID_mon='" & ID_mon & "' AND ID_co_so_dao_tao = '" & ID_co_so & "'")
                    Dim ID_mon_tc As Integer = 0
                    ' A subject record is created only when the row yields a week range. Tu_tuan *
                    ' Den_tuan > 0 needs both weeks non-zero and of the same sign. Otherwise
                    ' Continue For skips the row and no section is made.
                    If drsMonTinChi_Full.Length = 0 Then
                        'Nếu chưa tồn tại thì thêm mới
                        Dim _monTinChi_TC As New ESS.Objects.ESSLopTinChi
                        _monTinChi_TC.Tu_tuan = GetTu_tuan(ID_mon, ID_lop, dtKeHoachMonDeXuat, _khTuan)
                        _monTinChi_TC.Den_tuan = GetDen_tuan(ID_mon, ID_lop, dtKeHoachMonDeXuat, _khTuan)
                        _monTinChi_TC.Tu_nam = GetTu_nam(ID_mon, ID_lop, dtKeHoachMonDeXuat, _khTuan)
                        _monTinChi_TC.Den_nam = GetDen_nam(ID_mon, ID_lop, dtKeHoachMonDeXuat, _khTuan)

                        If _monTinChi_TC.Tu_tuan * _monTinChi_TC.Den_tuan > 0 Then
                            Dim _monTinChi As New ESS.Objects.ESSMonTinChi
                            _monTinChi.Ky_dang_ky = Ky_dang_ky
                            ' The code is read from the subject. Credits, theory and practice
                            ' hours come from the plan source, with non-numeric values becoming 0.
                            ' IIf evaluates both branches, so each lookup runs twice.
                            _monTinChi.Ky_hieu_lop_tc = GetValueFromMon(ID_mon, "Ky_hieu")
                            _monTinChi.So_tien = 0
                            _monTinChi.ID_mon = ID_mon
                            _monTinChi.So_hoc_trinh = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "So_hoc_trinh")), GetValueFromSource(ID_kh_mon, ID_mon, "So_hoc_trinh"), 0)
                            _monTinChi.He_so = 1
                            _monTinChi.Ly_thuyet = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Ly_thuyet")), GetValueFromSource(ID_kh_mon, ID_mon, "Ly_thuyet"), 0)
                            _monTinChi.Thuc_hanh = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Thuc_hanh")), GetValueFromSource(ID_kh_mon, ID_mon, "Thuc_hanh"), 0)
                            _monTinChi.ID_co_so = ID_co_so
                            ' The insert returns the new ID_mon_tc. It is stored on the object
                            ' before the object and the subject snapshot go to ImportMonTinChi.
                            ID_mon_tc = _monTinChi_Bussines.ThemMoi_ESSMonTinChi(_monTinChi)
                            _monTinChi.ID_mon_tc = ID_mon_tc
                            Call ImportMonTinChi(_monTinChi, dtMonTinChi_Full1)
                        Else
                            Continue For
                        End If
                    Else
                        ID_mon_tc = drsMonTinChi_Full(0).Item("ID_mon_tc")
                    End If
                    'Kiểm tra lớp tin chỉ đã tồn tại trong Plan_LopTinChi_TC
                    Dim drsLopTinChi_TC = dtMonTinChi_TC.Select("ID_mon_tc='" & ID_mon_tc & "' AND ID_lops LIKE '" & ID_lop & "'")
                    ' The same planned total as in the merged-group check, computed here for every
                    ' row.
                    Dim nLopTCPlan As Integer = Connect.SelectTable("SELECT ISNULL((SELECT SUM(So_top) + SUM(So_lop_lt) FROM PLAN_KeHoachMon WHERE Hoc_ky = " & mHoc_ky & " AND Nam_hoc = '" & Replace(mNam_hoc, "'", "''") & "' AND ID_lop = " & ID_lop & " AND ID_mon = " & ID_mon & "),0)", False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)

                    ' When either count falls short, only the lecture and practice sections that
                    ' this row's So_lop_LT and So_top still lack are created.
                    If drsLopTinChi_TC.Length < (So_lop_LT + So_top) Or drsLopTinChi_TC.Length < nLopTCPlan Then
                        Dim ID_lop_tc As Integer = 0
                        Dim ID_lop_lt As Integer = 0
                        Dim ID_lop_top As Integer = 0
                        ' drLTCTH (isThuc_hanh = 0) holds the lecture sections already present,
                        ' and drLTCLT (isThuc_hanh = 1) the practice ones. Each loop starts at its
                        ' own count, so only the shortfall is created.
                        Dim drLTCLT() = dtMonTinChi_TC.Select("ID_mon_tc='" & ID_mon_tc & "' AND ID_lops LIKE '" & ID_lop & "' AND isThuc_hanh = 1")
                        Dim drLTCTH() = dtMonTinChi_TC.Select("ID_mon_tc='" & ID_mon_tc & "' AND ID_lops LIKE '" & ID_lop & "' AND isThuc_hanh = 0")
                        ' Seeds the lecture link with the first existing lecture section. Practice
                        ' sections then attach to it when this row creates no new lecture section.
                        If drLTCTH.Length > 0 Then ID_lop_top = drLTCTH(0)("ID_lop_tc")
                        ' Example: So_lop_LT 2 with one lecture section present runs this loop
                        ' once, with nLop 1.
                        For nLop As Integer = drLTCTH.Length To So_lop_LT - 1
                            Dim _lopTinChi_TC As New ESS.Objects.ESSLopTinChi
                            _lopTinChi_TC.Tu_tuan = GetTu_tuan(ID_mon, ID_lop, dtKeHoachMonDeXuat, _khTuan)
                            _lopTinChi_TC.Den_tuan = GetDen_tuan(ID_mon, ID_lop, dtKeHoachMonDeXuat, _khTuan)
                            _lopTinChi_TC.Tu_nam = GetTu_nam(ID_mon, ID_lop, dtKeHoachMonDeXuat, _khTuan)
                            _lopTinChi_TC.Den_nam = GetDen_nam(ID_mon, ID_lop, dtKeHoachMonDeXuat, _khTuan)
                            _lopTinChi_TC.ID_mon_tc = ID_mon_tc
                            _lopTinChi_TC.ID_mon = ID_mon
                            _lopTinChi_TC.ID_lop_lt = 0
                            'Update thứ tự lớp
                            Dim _dvvv As DataView = dtMonTinChi_TC.DefaultView
                            _dvvv.RowFilter = "ID_mon_tc=" & ID_mon_tc
                            _dvvv.Sort = "STT_lop"
                            Dim i_STT_lop = 1
                            If _dvvv.Count > 0 Then i_STT_lop = _dvvv(_dvvv.Count - 1).Item("STT_lop") + 1
                            _lopTinChi_TC.STT_lop = i_STT_lop
                            ' The forecast in dtDuBao sets the size bounds. Students are retakes
                            ' plus curriculum students, split by the expected section count. If
                            ' the forecast has no row, or either figure is 0, the class size is
                            ' used instead, with 5 added for the maximum.
                            Dim dtKeHoachMonDuKien = dtDuBao.Select("ID_mon='" & ID_mon & "'")
                            If dtKeHoachMonDuKien.Length > 0 Then
                                Dim So_sv_dk As Integer = 0
                                Dim So_sv_hoc_lai As Integer = IIf(IsNumeric(dtKeHoachMonDuKien(0).Item("Tong_so_hoc_lai")), dtKeHoachMonDuKien(0).Item("Tong_so_hoc_lai"), 0)
                                Dim So_sv_hoc_moi As Integer = IIf(IsNumeric(dtKeHoachMonDuKien(0).Item("Tong_so_hoc_ct")), dtKeHoachMonDuKien(0).Item("Tong_so_hoc_ct"), 0)
                                So_sv_dk = So_sv_hoc_lai + So_sv_hoc_moi
                                Dim So_mo_du_kien As Integer = IIf(IsNumeric(dtKeHoachMonDuKien(0).Item("So_lop_dukien_mo")), dtKeHoachMonDuKien(0).Item("So_lop_dukien_mo"), 0)
                                If (So_sv_dk > 0) And (So_mo_du_kien > 0) Then
                                    ' CInt rounds halves to even. Example: 95 students over 2
                                    ' sections gives 47.5, so the minimum is 48. 52.5 gives a
                                    ' maximum of 52.
                                    _lopTinChi_TC.So_sv_min = CInt(So_sv_dk / So_mo_du_kien)
                                    _lopTinChi_TC.So_sv_max = CInt(So_sv_dk / So_mo_du_kien + 5)
                                Else
                                    _lopTinChi_TC.So_sv_min = GetSoLuongBYID_lop(ID_lop)
                                    _lopTinChi_TC.So_sv_max = GetSoLuongBYID_lop(ID_lop) + 5
                                End If
                            Else
                                _lopTinChi_TC.So_sv_min = GetSoLuongBYID_lop(ID_lop)
                                _lopTinChi_TC.So_sv_max = GetSoLuongBYID_lop(ID_lop) + 5
                            End If
                            _lopTinChi_TC.Ca_hoc = -1
                            _lopTinChi_TC.So_tiet_tuan = GetFirstSoTietTuan(ID_mon, ID_lop, dtKeHoachMonDeXuat, _khTuan)
                            ' Names are Ky_hieu, an underscore and the class name. SOLVIVAN leaves
                            ' out the class name.
                            If gMa_truong = "PELLEFEN" Then
                                _lopTinChi_TC.Ten_lop_hp = GetValueFromMon(ID_mon, "Ky_hieu") & "_" & Ten_lop
                            ElseIf gMa_truong = "SOLVIVAN" Then
                                _lopTinChi_TC.Ten_lop_hp = GetValueFromMon(ID_mon, "Ky_hieu") & "_"
                            Else
                                _lopTinChi_TC.Ten_lop_hp = GetValueFromMon(ID_mon, "Ky_hieu") & "_" & Ten_lop
                            End If
                            ' Counts sections anywhere in the period snapshot whose names, split
                            ' on spaces, contain the base name as one token. The count plus one is
                            ' then appended. Example: with "X_A 1" and "X_A 2" present, the base
                            ' "X_A" becomes "X_A 3".
                            Dim [iS] As Integer = 0
                            For row As Integer = 0 To dtMonTinChi_TC.Rows.Count - 1
                                If dtMonTinChi_TC.Rows(row)("Ten_lop_hp").ToString.Split(" ").Contains(_lopTinChi_TC.Ten_lop_hp) Then [iS] += 1
                            Next
                            _lopTinChi_TC.Ten_lop_hp = _lopTinChi_TC.Ten_lop_hp & " " & ([iS] + 1)
                            _lopTinChi_TC.Nhom_nganh = ""
                            _lopTinChi_TC.Nhom_chuyen_nganh = ""
                            ' The week range is read again here, and it is what the gate below
                            ' tests.
                            _lopTinChi_TC.Tu_tuan = GetTu_tuan(ID_mon, ID_lop, dtKeHoachMonDeXuat, _khTuan)
                            _lopTinChi_TC.Den_tuan = GetDen_tuan(ID_mon, ID_lop, dtKeHoachMonDeXuat, _khTuan)
                            _lopTinChi_TC.Tu_nam = GetTu_nam(ID_mon, ID_lop, dtKeHoachMonDeXuat, _khTuan)
                            _lopTinChi_TC.Den_nam = GetDen_nam(ID_mon, ID_lop, dtKeHoachMonDeXuat, _khTuan)
                            ' A section is inserted only when the week range is valid and the plan
                            ' row has at least one stage. Otherwise this pass creates nothing and
                            ' the loop moves on without reporting it.
                            Dim lstGD As List(Of ESS.Objects.Giai_doan) = GetDanhSachGiaiDoan(ID_kh_mon, dtKeHoachMonDeXuat, _khTuan)
                            If (_lopTinChi_TC.Tu_tuan * _lopTinChi_TC.Den_tuan > 0) And (lstGD.Count > 0) Then
                                ' Start and end dates come from the start year and week and the
                                ' end year and week, looked up in the week plan.
                                _lopTinChi_TC.Tu_ngay = GetTuNgay(_lopTinChi_TC.Tu_nam, _lopTinChi_TC.Tu_tuan, _khTuan)
                                _lopTinChi_TC.Den_ngay = GetDenNgay(_lopTinChi_TC.Den_nam, _lopTinChi_TC.Den_tuan, _khTuan)
                                _lopTinChi_TC.ID_dts = ID_dts.ToString
                                ' Scope is the merged group when one is given, otherwise the
                                ' single class. For PELLEFEN, a merged-group name replaces the
                                ' numbered name built above.
                                If ID_lops.Trim <> "" Then
                                    _lopTinChi_TC.ID_lops = ID_lops.ToString
                                    If gMa_truong = "PELLEFEN" Then
                                        If Ten_lop_ghep.Trim <> "" Then
                                            _lopTinChi_TC.Ten_lop_hp = Ten_lop_ghep
                                        End If
                                    End If
                                Else
                                    _lopTinChi_TC.ID_lops = ID_lop.ToString
                                End If
                                _lopTinChi_TC.ID_cb = ID_cb.ToString
                                _lopTinChi_TC.ID_phong = ID_phong
                                ' Inserts the section together with its stages. The returned ID
                                ' becomes the lecture link, so practice sections made later for
                                ' this row attach to the last lecture section created here.
                                ID_lop_tc = _monTinChi_Bussines.ThemMoi_ESSLopTinChi_SinhSuKienTuDongVALLALIN(_lopTinChi_TC, lstGD)
                                _lopTinChi_TC.ID_lop_tc = ID_lop_tc
                                ID_lop_top = ID_lop_tc
                                mListIDLopTinChi.Add(ID_lop_tc)
                                Call ImportLopTinChi(_lopTinChi_TC, dtMonTinChi_TC)
                            End If
                        Next
                        ' The practice loop mirrors the lecture loop. Example: So_top 1 with no
                        ' practice section present gives one pass.
                        For nLop As Integer = drLTCLT.Length To So_top - 1
                            Dim _lopTinChi_TC As New ESS.Objects.ESSLopTinChi
                            _lopTinChi_TC.Tu_tuan = GetTu_tuan(ID_mon, ID_lop, dtKeHoachMonDeXuat, _khTuan)
                            _lopTinChi_TC.Den_tuan = GetDen_tuan(ID_mon, ID_lop, dtKeHoachMonDeXuat, _khTuan)
                            _lopTinChi_TC.Tu_nam = GetTu_nam(ID_mon, ID_lop, dtKeHoachMonDeXuat, _khTuan)
                            _lopTinChi_TC.Den_nam = GetDen_nam(ID_mon, ID_lop, dtKeHoachMonDeXuat, _khTuan)
                            _lopTinChi_TC.ID_mon_tc = ID_mon_tc
                            _lopTinChi_TC.ID_mon = ID_mon
                            _lopTinChi_TC.ID_lop_lt = 0
                            'Update thứ tự lớp
                            Dim _dvvv As DataView = dtMonTinChi_TC.DefaultView
                            _dvvv.RowFilter = "ID_mon_tc=" & ID_mon_tc
                            _dvvv.Sort = "STT_lop"
                            Dim i_STT_lop = 1
                            If _dvvv.Count > 0 Then i_STT_lop = _dvvv(_dvvv.Count - 1).Item("STT_lop") + 1
                            _lopTinChi_TC.STT_lop = i_STT_lop
                            Dim dtKeHoachMonDuKien = dtDuBao.Select("ID_mon='" & ID_mon & "'")
                            If dtKeHoachMonDuKien.Length > 0 Then
                                Dim So_sv_dk As Integer = 0
                                Dim So_sv_hoc_lai As Integer = IIf(IsNumeric(dtKeHoachMonDuKien(0).Item("Tong_so_hoc_lai")), dtKeHoachMonDuKien(0).Item("Tong_so_hoc_lai"), 0)
                                Dim So_sv_hoc_moi As Integer = IIf(IsNumeric(dtKeHoachMonDuKien(0).Item("Tong_so_hoc_ct")), dtKeHoachMonDuKien(0).Item("Tong_so_hoc_ct"), 0)
                                So_sv_dk = So_sv_hoc_lai + So_sv_hoc_moi
                                Dim So_mo_du_kien As Integer = IIf(IsNumeric(dtKeHoachMonDuKien(0).Item("So_lop_dukien_mo")), dtKeHoachMonDuKien(0).Item("So_lop_dukien_mo"), 0)
                                If (So_sv_dk > 0) And (So_mo_du_kien > 0) Then
                                    _lopTinChi_TC.So_sv_min = CInt(So_sv_dk / So_mo_du_kien)
                                    _lopTinChi_TC.So_sv_max = CInt(So_sv_dk / So_mo_du_kien + 5)
                                Else
                                    _lopTinChi_TC.So_sv_min = GetSoLuongBYID_lop(ID_lop)
                                    _lopTinChi_TC.So_sv_max = GetSoLuongBYID_lop(ID_lop) + 5
                                End If
                            Else
                                _lopTinChi_TC.So_sv_min = GetSoLuongBYID_lop(ID_lop)
                                _lopTinChi_TC.So_sv_max = GetSoLuongBYID_lop(ID_lop) + 5
                            End If
                            _lopTinChi_TC.Ca_hoc = -1
                            _lopTinChi_TC.So_tiet_tuan = GetFirstSoTietTuan(ID_mon, ID_lop, dtKeHoachMonDeXuat, _khTuan)
                            If gMa_truong = "PELLEFEN" Then
                                _lopTinChi_TC.Ten_lop_hp = GetValueFromMon(ID_mon, "Ky_hieu") & "_" & Ten_lop
                            ElseIf gMa_truong = "SOLVIVAN" Then
                                _lopTinChi_TC.Ten_lop_hp = GetValueFromMon(ID_mon, "Ky_hieu") & "_"
                            Else
                                _lopTinChi_TC.Ten_lop_hp = GetValueFromMon(ID_mon, "Ky_hieu") & "_" & Ten_lop
                            End If
                            Dim [iS] As Integer = 0
                            For row As Integer = 0 To dtMonTinChi_TC.Rows.Count - 1
                                If dtMonTinChi_TC.Rows(row)("Ten_lop_hp").ToString.Split(" ").Contains(_lopTinChi_TC.Ten_lop_hp) Then [iS] += 1
                            Next
                            _lopTinChi_TC.Ten_lop_hp = _lopTinChi_TC.Ten_lop_hp & " " & ([iS] + 1)
                            _lopTinChi_TC.Nhom_nganh = ""
                            _lopTinChi_TC.Nhom_chuyen_nganh = ""
                            _lopTinChi_TC.Tu_tuan = GetTu_tuan(ID_mon, ID_lop, dtKeHoachMonDeXuat, _khTuan)
                            _lopTinChi_TC.Den_tuan = GetDen_tuan(ID_mon, ID_lop, dtKeHoachMonDeXuat, _khTuan)
                            _lopTinChi_TC.Tu_nam = GetTu_nam(ID_mon, ID_lop, dtKeHoachMonDeXuat, _khTuan)
                            _lopTinChi_TC.Den_nam = GetDen_nam(ID_mon, ID_lop, dtKeHoachMonDeXuat, _khTuan)
                            Dim lstGD As List(Of ESS.Objects.Giai_doan) = GetDanhSachGiaiDoan(ID_kh_mon, dtKeHoachMonDeXuat, _khTuan)
                            If (_lopTinChi_TC.Tu_tuan * _lopTinChi_TC.Den_tuan > 0) And (lstGD.Count > 0) Then
                                _lopTinChi_TC.Tu_ngay = GetTuNgay(_lopTinChi_TC.Tu_nam, _lopTinChi_TC.Tu_tuan, _khTuan)
                                _lopTinChi_TC.Den_ngay = GetDenNgay(_lopTinChi_TC.Den_nam, _lopTinChi_TC.Den_tuan, _khTuan)
                                _lopTinChi_TC.ID_dts = ID_dts.ToString
                                If ID_lops.Trim <> "" Then
                                    _lopTinChi_TC.ID_lops = ID_lops.ToString
                                    If gMa_truong = "PELLEFEN" Then
                                        If Ten_lop_ghep.Trim <> "" Then
                                            _lopTinChi_TC.Ten_lop_hp = Ten_lop_ghep
                                        End If
                                    End If
                                Else
                                    _lopTinChi_TC.ID_lops = ID_lop.ToString
                                End If
                                _lopTinChi_TC.ID_cb = ID_cb.ToString
                                _lopTinChi_TC.ID_phong = ID_phong
                                ' After the insert, the row in the database is marked as practice
                                ' and linked to the current lecture link, which is still 0 when no
                                ' lecture section exists or was made. The link is also put on the
                                ' object before it is imported into the snapshot.
                                ID_lop_tc = _monTinChi_Bussines.ThemMoi_ESSLopTinChi_SinhSuKienTuDongVALLALIN(_lopTinChi_TC, lstGD)
                                _lopTinChi_TC.ID_lop_tc = ID_lop_tc
                                _lopTinChi_TC.ID_lop_lt = ID_lop_top
                                mListIDLopTinChi.Add(ID_lop_tc)
                                Connect.Execute("UPDATE PLAN_LopTinChi_TC SET isThuc_hanh = 1, ID_lop_lt = " & ID_lop_top & " WHERE ID_lop_tc = " & ID_lop_tc)
                                Call ImportLopTinChi(_lopTinChi_TC, dtMonTinChi_TC)
                            End If
                        Next
                    Else
                        ' Enough sections already exist, so none is created. Instead, the first
                        ' matching section has its weeks and dates refreshed and its scope
                        ' rewritten from its own stored ID_dts and ID_lops. This runs only when
                        ' the week range is valid.
                        Dim lopTC_TC As New ESS.Objects.ESSLopTinChi
                        lopTC_TC.ID_lop_tc = drsLopTinChi_TC(0)("ID_lop_tc")
                        lopTC_TC.Tu_tuan = GetTu_tuan(ID_mon, ID_lop, dtKeHoachMonDeXuat, _khTuan)
                        lopTC_TC.Den_tuan = GetDen_tuan(ID_mon, ID_lop, dtKeHoachMonDeXuat, _khTuan)
                        lopTC_TC.Tu_nam = GetTu_nam(ID_mon, ID_lop, dtKeHoachMonDeXuat, _khTuan)
                        lopTC_TC.Den_nam = GetDen_nam(ID_mon, ID_lop, dtKeHoachMonDeXuat, _khTuan)
                        If (lopTC_TC.Tu_tuan * lopTC_TC.Den_tuan > 0) Then
                            lopTC_TC.Tu_ngay = GetTuNgay(lopTC_TC.Tu_nam, lopTC_TC.Tu_tuan, _khTuan)
                            lopTC_TC.Den_ngay = GetDenNgay(lopTC_TC.Den_nam, lopTC_TC.Den_tuan, _khTuan)
                            lopTC_TC.ID_dts = drsLopTinChi_TC(0)("ID_dts").ToString
                            lopTC_TC.ID_lops = drsLopTinChi_TC(0)("ID_lops").ToString
                            Dim lopTinChi As Integer = _monTinChi_Bussines.CapNhat_ESSLopTinChi_PhamVi_VALLALIN(lopTC_TC, lopTC_TC.ID_lop_tc)
                        End If
                    End If
                Next
            Next
            ' Post-processing covers only the sections created in this run. Sections refreshed in
            ' the else branch are not in the list.
            Dim xTT As New ESS.Bussines.ThoiKhoaBieu_OISP(Ky_dang_ky, Tu_tuan, Den_tuan, 0, True)
            For Each _idLop As Integer In mListIDLopTinChi
                SplashScreenManager.Default.SetWaitFormDescription("Chuẩn hóa lại sự kiện: " & _idLop)
                ' For each new section, in this order: normalise its events for the school year,
                ' normalise its subject, then update its registration scope.
                xTT.ChuanHoaSuKienLopTinChi(_idLop, mNam_hoc)
                xTT.ChuanHoaMonTinChi(_idLop)
                xTT.CapNhatPhamViDangKy(_idLop, Nothing)

            Next
            ' The completion message is shown before dtLop_tin_chi is reloaded from the stored
            ' procedure for the period.
            MessageBox.Show("Tạo tự động hoàn thành.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Dim parameters(0) As SqlParameter
            parameters(0) = New SqlParameter("@Ky_dang_ky", Ky_dang_ky)
            dtLop_tin_chi = Connect.SelectTableSP("PLAN_LopTinChi_Load_TongHop_ByKy", parameters, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            mAuto = True
        Catch ex As Exception
            ' A failure mid-run leaves the sections already inserted in place. The normalisation
            ' pass is skipped for all of them, because control jumps straight here.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

#End Region
End Class
