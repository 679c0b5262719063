' Builds credit-class sections in bulk from the subject-plan rows shown in the grid, for the
' chosen registration period. One click handler does all the work. It reads split settings from an
' options dialog and loads the period's credit subjects and sections once into dtMonTC and
' dtLopTC. It then walks the plan rows subject by subject: it reuses or inserts a credit-subject
' record, then either creates the theory and practice sections still missing or refreshes the
' weeks of an existing one. New records are handed to ImportMonTinChi and ImportLopTinChi together
' with those tables, which later rows search again, and every section created is afterwards
' normalised through the timetable business object before the form's section list is reloaded.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraSplashScreen
Imports ESS.Bussines
Imports ESS.Objects

Partial Public Class frmKeHoachMonChiTietList_New
    Inherits System.Windows.Forms.Form

#Region "Tạo lớp tín chỉ tự động"
    ''' <summary>
    ''' Tạo tự động toàn bộ các lớp tín chỉ theo kế hoạch lớp và môn
    ''' Nhớ chú ý đến ko gian là vấn đề lớn lắm  
    ''' Ở đây nhờ phòng đào tạo cung cấp dự báo là ok
    ''' Dự báo ở đây là : số tiết lần lượt: học lại+ trả tiền, học cải thiện, Mở lớp/ nhóm bao nhiêu
    ''' </summary>
    Private Sub barTaoLopTcToanBo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barTaoLopTcToanBo.ItemClick
        ' Everything after the dialog runs inside this Try, so any exception is reported in a
        ' message box and the Finally block closes the wait form, including on the early Exit Sub
        ' paths taken after the wait form is shown.
        Try
            ' The options dialog reports acceptance through its Tag rather than DialogResult; a
            ' False tag ends the handler before any setting is read or any data is loaded.
            Dim frm As New lorlaVia_TuyChonTietKhiGenSuKien
            frm.ShowDialog()
            If frm.Tag = False Then
                frm.Dispose()
                Exit Sub
            End If
            ' Copies the dialog's radio choices and its three numeric multiples into one settings
            ' object, which every section insert below receives unchanged; the dialog is disposed
            ' only after all its controls have been read.
            Dim caiDat As New CaiDatChiaSuKien
            With caiDat
                .TaoLopTheoTinhChat = frm.rdTaoLopTheoTinhChat.Checked
                .ChiaTheoBoiTiet = frm.rdChiaTheoBoiTiet.Checked
                .ChiaTheoBoiTietChung = frm.rdChiaTheoBoiTietChung.Checked
                .ChiaTheoTongTiet = frm.rdChiaTheoTongTiet.Checked
                .ChiaTheoTongTietTungLoai = frm.rdChiaTheoTongTietTungLoai.Checked
                .BoiSoTietLyThuyet = Convert.ToInt32(frm.nrBoiLyThuyet.Value)
                .BoiSoTietThucHanh = Convert.ToInt32(frm.nrBoiThucHanh.Value)
                .BoiSoTietChung = Convert.ToInt32(frm.nrBoiChung.Value)
            End With
            frm.Dispose()
            ' The wait form is shown before the period check and the confirmation, so those two
            ' early exits rely on the Finally block to close it.
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            ' Collects the ID of every section created in this run; only these go through the
            ' normalisation pass after the loops, while sections merely updated in place do not.
            Dim dsLopTinChi As New List(Of Integer)
            Dim bllMonTinChi As New MonTinChi_Bussines
            'Kiểm tra các thông số để tạo lớp tự động
            If mKy_dang_ky = 0 Or luDot.Text = "" Then
                MessageBox.Show("Vui lòng chọn đợt học tín chỉ")
                Exit Sub
            End If

            ' The user must answer Yes to go on; answering No leaves the database as it was,
            ' because nothing has been written up to this point.
            Dim noidung = "Đối với MỌI LỚP HỌC,các môn CHƯA tạo lớp tín chỉ  sẽ được hệ thống tự động TẠO MỚI một lớp tín chỉ và phân phạm vi là LỚP đó." _
                                + vbCrLf + "Bạn có muốn tiếp tục ?"
            If System.Windows.Forms.DialogResult.No = MessageBox.Show(noidung, "Vui lòng đọc nội dung bên dưới", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                Exit Sub
            End If
            'Get Ke Hoach Tuan
            _khTuan = New ESS.Bussines.KeHoachTuan_BLL(mID_kh, mTu_tuan, mDen_tuan)
            'Get danh sách đã tạo lớp tín chỉ
            Dim dtMonTC As DataTable = ESSConnect.Connect.SelectTable("Select ID_mon_tc,Ky_dang_ky,ID_mon,So_tin_chi,ID_co_so_dao_tao,Ky_hieu_lop_tc FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky=" & mKy_dang_ky, False, ESSConnect.CacheConnect.CacheExpiryTime.ExpiryDefault)
            'Get Lop tin chỉ
            Dim sql As String = "Select mtc.ID_mon_tc,mtc.Ky_hieu_lop_tc,mtc.Ky_dang_ky,mtc.ID_mon,mtc.So_tin_chi," _
                                + "ltc.isThuc_hanh, ltc.STT_lop, ltc.ID_cb, ltc.ID_lop_tc, ltc.ID_lop_lt, ltc.Ten_lop_hp, " _
                                + "ltc.ID_dts, ltc.ID_lops, ltc.Tu_tuan, ltc.Den_tuan, ltc.Tu_ngay, ltc.Den_ngay " _
                                + "FROM PLAN_MonTinChi_TC mtc " _
                                + "JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_mon_tc = mtc.ID_mon_tc AND mtc.Ky_dang_ky = " & mKy_dang_ky
            ' Both tables are read once for the whole run, filtered to the current registration
            ' period, and from then on are only queried in memory with Select; the handler adds
            ' nothing to them itself except by passing them to ImportMonTinChi and
            ' ImportLopTinChi.
            Dim dtLopTC As DataTable = ESSConnect.Connect.SelectTable(sql, False, ESSConnect.CacheConnect.CacheExpiryTime.ExpiryDefault)
            'Get Kế hoạch theo môn : sắp xếp theo tên môn
            Dim dtKeHoachMon As DataTable = grcDanhSach.DataSource
            ' Works on a copy of the grid's bound table, so whatever XoaDongKeHoachLop does and
            ' the re-sort by class name leave the grid's own data as it is.
            dtKeHoachMon = XoaDongKeHoachLop(dtKeHoachMon.Copy)
            Dim dvKeHoachMon = dtKeHoachMon.DefaultView
            dvKeHoachMon.Sort = "Ten_lop"
            dtKeHoachMon = dvKeHoachMon.ToTable
            ' Distinct subject IDs in order of first appearance in the class-name-sorted table;
            ' the outer loop takes one subject at a time, and the inner loop takes that subject's
            ' plan rows.
            Dim dtGroup As DataTable = dtKeHoachMon.DefaultView.ToTable(True, "ID_mon")
            For i As Integer = 0 To dtGroup.Rows.Count - 1
                ' Shows a zero-based counter against the last index, e.g. 10 subjects read 0 / 9
                ' through 9 / 9.
                SplashScreenManager.Default.SetWaitFormDescription("Tiến trình tạo lớp: " & i & " / " & dtGroup.Rows.Count - 1)
                Dim ID_mon As Integer = dtGroup.Rows(i).Item("ID_mon")
                'Lấy danh sách lớp đã khai báo theo môn
                Dim arrLop() As DataRow = dtKeHoachMon.Select("ID_mon='" & ID_mon & "'")
                For j As Integer = 0 To arrLop.Length - 1
                    'Kiểm tra xem có chưa
                    Dim ID_lop As Integer = arrLop(j).Item("ID_lop")
                    Dim ID_cac_lop As String = arrLop(j).Item("ID_lops")
                    Dim Ten_lop_ghep As String = arrLop(j).Item("Ten_lop_ghep")
                    Dim ID_dt As Integer = arrLop(j).Item("ID_dt")
                    Dim Ten_lop_goc As String = arrLop(j).Item("Ten_lop")
                    Dim So_hoc_trinh As Integer = arrLop(j).Item("So_hoc_trinh")
                    Dim Khoa_hoc As Integer = arrLop(j).Item("Khoa_hoc")
                    ' Declared theory and practice counts come from So_lop_LT and So_top. A row
                    ' declaring neither is treated as one theory section, so the declared sum used
                    ' below is always at least 1.
                    Dim So_lop_LT As Integer = 0
                    Dim So_lop_TH As Integer = 0
                    Dim ID_co_so_dao_tao As Integer = arrLop(j).Item("ID_co_so")
                    Dim ID_kh_mon As Integer = arrLop(j).Item("ID_kh_mon")
                    So_lop_LT = arrLop(j).Item("So_lop_LT")
                    So_lop_TH = arrLop(j).Item("So_top")
                    If So_lop_TH = 0 AndAlso So_lop_LT = 0 Then So_lop_LT = 1
                    Dim ID_cb As String = arrLop(j).Item("ID_cb")
                    Dim ID_cb2 As String = ""
                    Dim ID_cb3 As String = ""
                    Dim ID_cb4 As String = ""
                    Dim ID_cb5 As String = ""
                    ' The second to fifth instructors are optional columns; when a column is
                    ' absent the value stays an empty string, and a DBNull cell also yields an
                    ' empty string through ToString.
                    If dtKeHoachMon.Columns.Contains("ID_cb2") Then
                        ID_cb2 = arrLop(j).Item("ID_cb2").ToString
                    End If
                    If dtKeHoachMon.Columns.Contains("ID_cb3") Then
                        ID_cb3 = arrLop(j).Item("ID_cb3").ToString
                    End If
                    If dtKeHoachMon.Columns.Contains("ID_cb4") Then
                        ID_cb4 = arrLop(j).Item("ID_cb4").ToString
                    End If
                    If dtKeHoachMon.Columns.Contains("ID_cb5") Then
                        ID_cb5 = arrLop(j).Item("ID_cb5").ToString
                    End If
                    ' The default room stays 0 when the column is missing or the cell is empty.
                    Dim ID_phong_hoc As Integer = 0
                    'phòng học mặc định nếu có
                    If dtKeHoachMon.Columns.Contains("ID_phong_hoc") Then
                        If arrLop(j).Item("ID_phong_hoc").ToString <> "" Then
                            ID_phong_hoc = arrLop(j).Item("ID_phong_hoc")
                        End If
                    End If
                    ' A comma in ID_lops marks a row shared by several classes. Its existing
                    ' sections are found by comparing the whole ID list text, and the row is
                    ' skipped once their number reaches the plan's total of practice plus theory
                    ' sections for this class and subject in the semester. ISNULL turns a missing
                    ' total into 0, so with no plan rows any single matching section is enough to
                    ' skip.
                    If ID_cac_lop.Contains(",") Then
                        Dim arrKHMon_ghep() = dtLopTC.Select("ID_mon = " & ID_mon & " AND ID_lops = '" & ID_cac_lop & "'")
                        If arrKHMon_ghep.Length > 0 Then
                            Dim tongSoLop = ESSConnect.Connect.SelectTable("SELECT ISNULL((SELECT SUM(So_top) + SUM(So_lop_lt) FROM PLAN_KeHoachMon WHERE Hoc_ky = " & mHoc_ky & " AND Nam_hoc = '" & Replace(mNam_hoc, "'", "''") & "' AND ID_lop = " & ID_lop & " AND ID_mon = " & ID_mon & "),0)", False, ESSConnect.CacheConnect.CacheExpiryTime.ExpiryDefault)
                            If arrKHMon_ghep.Length >= tongSoLop.Rows(0)(0) Then
                                Continue For
                            End If
                        End If
                    End If
                    'Loc để kiểm tra lớp đã được tạo
                    Dim arrMonTC() As DataRow = dtMonTC.Select("ID_mon='" & ID_mon & "' AND ID_co_so_dao_tao = '" & ID_co_so_dao_tao & "'")
                    Dim ID_mon_tc As Integer = 0
                    Dim isTuDongTao As Boolean = True
                    Dim mMonTinChi_TC As New ESSLopTinChi
                    mMonTinChi_TC.Tu_tuan = GetTu_tuan(ID_mon, ID_lop, dtKeHoachMon, _khTuan)
                    mMonTinChi_TC.Den_tuan = GetDenTuan(ID_mon, ID_lop, dtKeHoachMon, _khTuan)
                    ' A start or end week of 0, or weeks of opposite sign, give a product of 0 or
                    ' less, and the row is skipped before any record is written; e.g. weeks 0 to
                    ' 15 give 0 and skip.
                    If (mMonTinChi_TC.Tu_tuan * mMonTinChi_TC.Den_tuan) <= 0 Then Continue For
                    'Khai báo môn đã tạo tin chỉ
                    Dim mMonTC As New ESS.Objects.ESSMonTinChi
                    ' ToTable makes a fresh copy of the symbol template for each row, so the
                    ' placeholder values applied here go into that copy and not into the shared
                    ' mdtQuyDinhKyHieuLopTC.
                    Dim dm_KyHieuLopTC = mdtQuyDinhKyHieuLopTC.DefaultView.ToTable
                    AddValueQuyDinhKyHieuLopTinChi(dm_KyHieuLopTC, GetValueFromMon(ID_mon, "Ky_hieu"), "Ky_hieu")
                    AddValueQuyDinhKyHieuLopTinChi(dm_KyHieuLopTC, Khoa_hoc.ToString, "Khoa_hoc")
                    AddValueQuyDinhKyHieuLopTinChi(dm_KyHieuLopTC, SubRightStringByLength(Khoa_hoc.ToString, 2), "Khoa_hoc2")
                    AddValueQuyDinhKyHieuLopTinChi(dm_KyHieuLopTC, mHoc_ky, "Hoc_ky")
                    ' The two-digit forms pad the semester, e.g. semester 1 becomes 01; the So_tt
                    ' placeholder receives the literal token count, which is stripped or replaced
                    ' afterwards.
                    AddValueQuyDinhKyHieuLopTinChi(dm_KyHieuLopTC, mHoc_ky.ToString("d2"), "Hoc_ky2")
                    AddValueQuyDinhKyHieuLopTinChi(dm_KyHieuLopTC, ConvertNienKhoa2NamHoc(mNam_hoc), "Nam_hoc")
                    AddValueQuyDinhKyHieuLopTinChi(dm_KyHieuLopTC, SubRightStringByLength(ConvertNienKhoa2NamHoc(mNam_hoc), 2), "Nam_hoc2")
                    AddValueQuyDinhKyHieuLopTinChi(dm_KyHieuLopTC, "count", "So_tt")
                    mMonTC.Ky_hieu_lop_tc = GetKyHieuLopTinChi(dm_KyHieuLopTC)
                    Dim So_tt As Integer = 0
                    Dim str_ktlop As String = mMonTC.Ky_hieu_lop_tc

                    ' The matching stem drops the whole "_count" when present, so its separator
                    ' goes too: CS101_count gives CS101, and CS101count also gives CS101. The
                    ' count over dtMonTC then matches by substring, so any symbol containing the
                    ' stem is counted.
                    If mMonTC.Ky_hieu_lop_tc.ToString.Contains("_count") Then
                        str_ktlop = mMonTC.Ky_hieu_lop_tc.ToString.Replace("_count", "")
                    Else
                        str_ktlop = mMonTC.Ky_hieu_lop_tc.ToString.Replace("count", "")
                    End If

                    For iMonTC As Integer = 0 To dtMonTC.Rows.Count - 1
                        'neu ky hieu lop tan chi ko chứa ky_hieu_lop thi ko lay so thu tu
                        If dtMonTC.Rows(iMonTC).Item("Ky_hieu_lop_tc").ToString.Contains(str_ktlop) Then
                            So_tt += 1
                        End If

                    Next

                    ' The stored symbol never keeps the token; it is removed the same way as for
                    ' the stem, so the subject symbol carries no sequence number.
                    If mMonTC.Ky_hieu_lop_tc.ToString.Contains("_count") Then
                        mMonTC.Ky_hieu_lop_tc = mMonTC.Ky_hieu_lop_tc.ToString.Replace("_count", "")
                    Else
                        mMonTC.Ky_hieu_lop_tc = mMonTC.Ky_hieu_lop_tc.ToString.Replace("count", "")
                    End If

                    mMonTC.Ky_dang_ky = mKy_dang_ky
                    mMonTC.So_tien = 0
                    mMonTC.ID_mon = ID_mon
                    ' Each hour field is looked up by plan row and subject. IIf evaluates both
                    ' branches, so the lookup runs twice, and any non-numeric result, including an
                    ' empty one, becomes 0.
                    mMonTC.So_hoc_trinh = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "So_hoc_trinh")), GetValueFromSource(ID_kh_mon, ID_mon, "So_hoc_trinh"), 0) 'Tin chi này mới là TINH HAN LẤY TỪ KH MÔN
                    mMonTC.He_so = 1
                    mMonTC.ID_co_so = ID_co_so_dao_tao
                    mMonTC.Ly_thuyet = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Ly_thuyet")), GetValueFromSource(ID_kh_mon, ID_mon, "Ly_thuyet"), 0)
                    mMonTC.Thuc_hanh = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Thuc_hanh")), GetValueFromSource(ID_kh_mon, ID_mon, "Thuc_hanh"), 0)
                    mMonTC.Bai_tap = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Bai_tap")), GetValueFromSource(ID_kh_mon, ID_mon, "Bai_tap"), 0)
                    mMonTC.Bai_tap_lon = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Bai_tap_lon")), GetValueFromSource(ID_kh_mon, ID_mon, "Bai_tap_lon"), 0)
                    mMonTC.Thuc_tap = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Thuc_tap")), GetValueFromSource(ID_kh_mon, ID_mon, "Thuc_tap"), 0)
                    mMonTC.Tu_chon = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Tu_chon")), GetValueFromSource(ID_kh_mon, ID_mon, "Tu_chon"), 0)
                    mMonTC.Tu_hoc = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Tu_hoc")), GetValueFromSource(ID_kh_mon, ID_mon, "Tu_hoc"), 0)
                    mMonTC.Thao_luan = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Thao_luan")), GetValueFromSource(ID_kh_mon, ID_mon, "Thao_luan"), 0)
                    mMonTC.Thi_nghiem = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Thi_nghiem")), GetValueFromSource(ID_kh_mon, ID_mon, "Thi_nghiem"), 0)
                    mMonTC.Tich_hop = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Tich_hop")), GetValueFromSource(ID_kh_mon, ID_mon, "Tich_hop"), 0)
                    mMonTC.Kiem_tra = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Kiem_tra")), GetValueFromSource(ID_kh_mon, ID_mon, "Kiem_tra"), 0)

                    ' The period's existing subject record keys every section query below for
                    ' this class; else the returned ID of a new one.
                    If arrMonTC.Length > 0 Then
                        ID_mon_tc = arrMonTC(0)("ID_mon_tc")
                    Else
                    ' A new subject record is inserted only when none exists for this subject and
                    ' campus. It is then handed with dtMonTC to ImportMonTinChi, the only step
                    ' here that can bring it into the table that later rows of the same subject
                    ' search above.
                    ID_mon_tc = bllMonTinChi.ThemMoi_ESSMonTinChi_CoSo(mMonTC)
                    'Cập nhật các thông tin cho các lớp cũ
                    ImportMonTinChi(mMonTC, dtMonTC)
                    End If
                    'Loc để kiểm tra lớp đã chi tin chỉ chưa
                    Dim arrLopTC() As DataRow = dtLopTC.Select("ID_mon_tc='" & ID_mon_tc & "' AND ID_lops LIKE '" & ID_lop & "'")
                    ' Sections already made for this single class are those of the subject record
                    ' whose ID_lops, compared with LIKE and no wildcard, equals this class ID, so
                    ' merged sections listing several classes are not counted. The second query
                    ' repeats the plan total used for merged rows.
                    Dim tongSoLop1 = ESSConnect.Connect.SelectTable("SELECT ISNULL((SELECT SUM(So_top) + SUM(So_lop_lt) FROM PLAN_KeHoachMon WHERE Hoc_ky = " & mHoc_ky & " AND Nam_hoc = '" & Replace(mNam_hoc, "'", "''") & "' AND ID_lop = " & ID_lop & " AND ID_mon = " & ID_mon & "),0)", False, ESSConnect.CacheConnect.CacheExpiryTime.ExpiryDefault)
                    ' Or evaluates both tests. Falling short of either the declared count or the
                    ' plan total runs the loops below, which make only the theory and practice
                    ' sections still missing. Example: 1 theory + 2 practice declared and 1
                    ' existing theory gives 1 < 3, so two practice sections are attempted.
                    If arrLopTC.Length < (So_lop_LT + So_lop_TH) Or arrLopTC.Length < tongSoLop1.Rows(0)(0) Then
                        'So sánh độ dài 
                        Dim ID_lop_lt As Integer = 0
                        ' ID_lop_th starts as the first existing section with isThuc_hanh = 0, the
                        ' kind the theory insert below produces, and each theory section created
                        ' overwrites it. Practice sections made afterwards therefore link to the
                        ' latest theory section, or to 0 when there is none.
                        Dim ID_lop_th As Integer = 0
                        Dim countLopLT As Integer = 0 'Đếm lớp LT
                        ' arrLT holds rows with isThuc_hanh = 1 and arrTH rows with 0. The theory
                        ' loop starts from arrTH's count and the practice loop from arrLT's, so
                        ' each loop creates only the missing sections of its own kind; e.g. 2
                        ' theory declared with 1 existing makes one more.
                        Dim arrLT() As DataRow = dtLopTC.Select("ID_mon_tc='" & ID_mon_tc & "' AND ID_lops LIKE '" & ID_lop & "' AND isThuc_hanh = 1")
                        Dim arrTH() As DataRow = dtLopTC.Select("ID_mon_tc='" & ID_mon_tc & "' AND ID_lops LIKE '" & ID_lop & "' AND isThuc_hanh = 0")
                        If arrTH.Length > 0 Then ID_lop_th = arrTH(0).Item("ID_lop_tc")
                        For k As Integer = arrTH.Length To So_lop_LT - 1
                            'Add Lớp lý thuyết nữa
                            Dim mLopTC_LyThuyet As New ESS.Objects.ESSLopTinChi
                            mLopTC_LyThuyet.isThuc_hanh = False
                            mLopTC_LyThuyet.Tu_tuan = GetTu_tuan(ID_mon, ID_lop, dtKeHoachMon, _khTuan)
                            mLopTC_LyThuyet.Den_tuan = GetDenTuan(ID_mon, ID_lop, dtKeHoachMon, _khTuan)
                            mLopTC_LyThuyet.ID_mon_tc = ID_mon_tc
                            mLopTC_LyThuyet.ID_mon = ID_mon
                            mLopTC_LyThuyet.ID_lop_lt = 0
                            'Tinh ra số thứ tự lớp ở đây số theo số thứ tự môn tc
                            Dim dv = dtLopTC.DefaultView
                            ' The next section number is the highest STT_lop among all sections of
                            ' this subject record, theory and practice alike, plus one: numbers 1
                            ' and 3 give 4, and none gives 1. The filter is set on the table's
                            ' shared DefaultView and stays in place afterwards.
                            dv.RowFilter = "ID_mon_tc=" & ID_mon_tc
                            dv.Sort = "STT_lop"
                            Dim STT_lop = 1
                            If dv.Count > 0 Then
                                STT_lop = dv(dv.Count - 1).Item("STT_lop") + 1
                            End If
                            mLopTC_LyThuyet.STT_lop = STT_lop
                            'Get sĩ số dự báo
                            Dim arrDubao() As DataRow = mdtDuBao.Select("ID_mon='" & ID_mon & "'")
                            ' Size comes from the subject's forecast when it has both a positive
                            ' retake-plus-improvement total and a positive planned section count;
                            ' otherwise it comes from the class headcount. In every branch the
                            ' maximum is the minimum plus 5.
                            If arrDubao.Length > 0 Then
                                'Lần đầu tiên thì chưa có lần sau tính tổng
                                Dim tongLop As Integer = 0

                                Dim countHocLai As Integer = IIf(IsNumeric(arrDubao(0).Item("Tong_so_hoc_lai")), arrDubao(0).Item("Tong_so_hoc_lai"), 0)
                                Dim countHocCaiThien As Integer = IIf(IsNumeric(arrDubao(0).Item("Tong_so_hoc_ct")), arrDubao(0).Item("Tong_so_hoc_ct"), 0)
                                tongLop = (countHocLai + countHocCaiThien)
                                Dim soLopDuKien As Integer = IIf(IsNumeric(arrDubao(0).Item("So_lop_dukien_mo")), arrDubao(0).Item("So_lop_dukien_mo"), 0)
                                If tongLop > 0 And soLopDuKien > 0 Then
                                    ' The / operator divides as Double, e.g. 45 students over 4
                                    ' planned sections gives 11.25 and 16.25 before conversion to
                                    ' the property's type.
                                    mLopTC_LyThuyet.So_sv_min = tongLop / soLopDuKien
                                    mLopTC_LyThuyet.So_sv_max = (tongLop / soLopDuKien) + 5
                                Else
                                    mLopTC_LyThuyet.So_sv_min = GetSoLuongBYID_lop(ID_lop)
                                    mLopTC_LyThuyet.So_sv_max = GetSoLuongBYID_lop(ID_lop) + 5
                                End If
                            Else
                                mLopTC_LyThuyet.So_sv_min = GetSoLuongBYID_lop(ID_lop)
                                mLopTC_LyThuyet.So_sv_max = GetSoLuongBYID_lop(ID_lop) + 5
                            End If

                            mLopTC_LyThuyet.Ca_hoc = -1
                            mLopTC_LyThuyet.So_tiet_tuan = GetFirstSoTietTuan(ID_mon, ID_lop, dtKeHoachMon, _khTuan)
                            ' The name template is copied per section like the symbol template, so
                            ' values filled in for this section never reach the next one.
                            Dim dm_TenLopHP = mdtQuyDinhTenLopTC.DefaultView.ToTable
                            AddValueQuyDinhTenLopTinChi(dm_TenLopHP, GetValueFromMon(ID_mon, "Ky_hieu"), "Ky_hieu")
                            AddValueQuyDinhTenLopTinChi(dm_TenLopHP, GetValueFromMon(ID_mon, "Ten_mon"), "Ten_mon")
                            AddValueQuyDinhTenLopTinChi(dm_TenLopHP, Ten_lop_goc, "Ten_lop")
                            AddValueQuyDinhTenLopTinChi(dm_TenLopHP, So_hoc_trinh, "So_hoc_trinh")
                            AddValueQuyDinhTenLopTinChi(dm_TenLopHP, Khoa_hoc, "Khoa_hoc")
                            AddValueQuyDinhTenLopTinChi(dm_TenLopHP, SubRightStringByLength(Khoa_hoc.ToString, 2), "Khoa_hoc2")
                            AddValueQuyDinhTenLopTinChi(dm_TenLopHP, mHoc_ky, "Hoc_ky")
                            AddValueQuyDinhTenLopTinChi(dm_TenLopHP, mHoc_ky.ToString("d2"), "Hoc_ky2")
                            AddValueQuyDinhTenLopTinChi(dm_TenLopHP, ConvertNienKhoa2NamHoc(mNam_hoc), "Nam_hoc")
                            AddValueQuyDinhTenLopTinChi(dm_TenLopHP, SubRightStringByLength(ConvertNienKhoa2NamHoc(mNam_hoc), 2), "Nam_hoc2")
                            AddValueQuyDinhTenLopTinChi(dm_TenLopHP, "count", "So_tt") 'Mot so truong vi du: BRILERIX can xac dinh cap so cho lop tin chi

                            mLopTC_LyThuyet.Ten_lop_hp = GetTenLopTinChi(dm_TenLopHP)
                            So_tt = 0
                            ' Theory names are numbered by counting only theory rows (isThuc_hanh
                            ' read as False through CBool of its text) whose name contains the
                            ' stem.
                            str_ktlop = mLopTC_LyThuyet.Ten_lop_hp
                            ''doan nay bo cac ky hieu _count neu trong co so koi co quy dinh  
                            If mLopTC_LyThuyet.Ten_lop_hp.ToString.Contains("_count") Then
                                str_ktlop = mLopTC_LyThuyet.Ten_lop_hp.ToString.Replace("_count", "")
                            Else
                                str_ktlop = mLopTC_LyThuyet.Ten_lop_hp.ToString.Replace("count", "")
                            End If

                            For iLop As Integer = 0 To dtLopTC.Rows.Count - 1
                                If CBool(dtLopTC.Rows(iLop).Item("isThuc_hanh").ToString) = False Then 'chi tinh so len cho lop ly thuyet
                                    If dtLopTC.Rows(iLop).Item("Ten_lop_hp").ToString.Contains(str_ktlop) Then
                                        So_tt += 1
                                    End If
                                End If

                            Next

                            'bo cac ky tu _count doi voi truong brilerix
                            If "BRILERIX".Split(",").Contains(gMa_truong) Then
                                ' For BRILERIX the first section of a stem gets no number: the
                                ' token is removed, together with its underscore when present.
                                ' Later sections get the count + 1 with any underscore kept, so
                                ' MATH_count becomes MATH and then MATH_2 once one section
                                ' matches. Every other school always numbers, e.g. MATH_count with
                                ' no match becomes MATH_1.
                                If So_tt < 1 Then
                                    If mLopTC_LyThuyet.Ten_lop_hp.ToString.Contains("_count") Then
                                        mLopTC_LyThuyet.Ten_lop_hp = mLopTC_LyThuyet.Ten_lop_hp.ToString.Replace("_count", "")
                                    Else
                                        mLopTC_LyThuyet.Ten_lop_hp = mLopTC_LyThuyet.Ten_lop_hp.ToString.Replace("count", "")
                                    End If
                                Else
                                    mLopTC_LyThuyet.Ten_lop_hp = mLopTC_LyThuyet.Ten_lop_hp.ToString.Replace("count", So_tt + 1)
                                End If
                            Else
                                mLopTC_LyThuyet.Ten_lop_hp = mLopTC_LyThuyet.Ten_lop_hp.ToString.Replace("count", So_tt + 1)
                            End If

                            mLopTC_LyThuyet.Nhom_nganh = ""
                            mLopTC_LyThuyet.Nhom_chuyen_nganh = ""
                            mLopTC_LyThuyet.Tu_tuan = GetTu_tuan(ID_mon, ID_lop, dtKeHoachMon, _khTuan)
                            mLopTC_LyThuyet.Den_tuan = GetDenTuan(ID_mon, ID_lop, dtKeHoachMon, _khTuan)
                            Dim list_gd As List(Of Giai_doan) = GetDanhSachGiaiDoan(ID_kh_mon, dtKeHoachMon, _khTuan)
                            ' A section is created only when both weeks give a positive product
                            ' and the plan yields at least one phase; otherwise this iteration
                            ' writes nothing and the section stays missing.
                            If mLopTC_LyThuyet.Tu_tuan * mLopTC_LyThuyet.Den_tuan > 0 And list_gd.Count > 0 Then
                                mLopTC_LyThuyet.Tu_ngay = GetTuNgay(mLopTC_LyThuyet.Tu_tuan, _khTuan)
                                mLopTC_LyThuyet.Den_ngay = GetDenNgay(mLopTC_LyThuyet.Den_tuan, _khTuan)
                                mLopTC_LyThuyet.ID_dts = ID_dt.ToString
                                ' Merged rows keep the full class list as the section's scope, and
                                ' for the listed schools a non-blank merged-class name replaces
                                ' the generated name; PELRINO prefixes it with the subject name
                                ' and an underscore. Single-class rows are scoped to the class
                                ' itself.
                                If ID_cac_lop.Trim <> "" Then
                                    mLopTC_LyThuyet.ID_lops = ID_cac_lop.ToString
                                    'sữa tên lớp tin chỉ để lấp lên ten_lop_hp
                                    If "PELLEFEN,BRILERIX".Split(",").Contains(gMa_truong) Then
                                        If Ten_lop_ghep.Trim <> "" Then mLopTC_LyThuyet.Ten_lop_hp = Ten_lop_ghep
                                    ElseIf "PELRINO".Split(",").Contains(gMa_truong) Then
                                        If Ten_lop_ghep.Trim <> "" Then mLopTC_LyThuyet.Ten_lop_hp = GetValueFromMon(ID_mon, "Ten_mon") & "_" & Ten_lop_ghep
                                    End If

                                Else
                                    mLopTC_LyThuyet.ID_lops = ID_lop.ToString
                                End If
                                mLopTC_LyThuyet.ID_cb = ID_cb.ToString
                                mLopTC_LyThuyet.ID_cb2 = ID_cb2.ToString
                                mLopTC_LyThuyet.ID_cb3 = ID_cb3.ToString
                                mLopTC_LyThuyet.ID_cb4 = ID_cb4.ToString
                                mLopTC_LyThuyet.ID_cb5 = ID_cb5.ToString
                                mLopTC_LyThuyet.ID_kh_mon = ID_kh_mon.ToString
                                mLopTC_LyThuyet.ID_phong = ID_phong_hoc 'Phòng học mặc định
                                ' The insert receives the phase list and the dialog's settings and
                                ' returns the new section ID. That ID is recorded for the
                                ' normalisation pass and becomes the theory section that later
                                ' practice sections link to.
                                Dim ID_lop_tc As Integer = bllMonTinChi.ThemMoi_ESSLopTinChi_SinhSuKienTuDong_ThamSoCapTiet(mLopTC_LyThuyet, list_gd, caiDat)
                                mLopTC_LyThuyet.ID_lop_tc = ID_lop_tc
                                ID_lop_th = ID_lop_tc
                                dsLopTinChi.Add(ID_lop_tc)

                                ' ImportLopTinChi receives the finished section together with
                                ' dtLopTC, which the numbering and naming steps of later
                                ' iterations read.
                                ImportLopTinChi(mLopTC_LyThuyet, dtLopTC)
                            End If

                        Next
                        ' Practice sections follow the same steps as theory. Their names are
                        ' counted against every section with their stem, theory or practice, so
                        ' each practice section takes the next free number.
                        For p As Integer = arrLT.Length To So_lop_TH - 1
                            'Add lớp thực hành
                            Dim mLopTC_ThucHanh As New ESS.Objects.ESSLopTinChi
                            mLopTC_ThucHanh.isThuc_hanh = True
                            mLopTC_ThucHanh.Tu_tuan = GetTu_tuan(ID_mon, ID_lop, dtKeHoachMon, _khTuan)
                            mLopTC_ThucHanh.Den_tuan = GetDenTuan(ID_mon, ID_lop, dtKeHoachMon, _khTuan)
                            mLopTC_ThucHanh.ID_mon_tc = ID_mon_tc
                            mLopTC_ThucHanh.ID_mon = ID_mon
                            mLopTC_ThucHanh.ID_lop_lt = 0
                            'Tinh ra số thứ tự lớp ở đây số theo số thứ tự môn tc
                            Dim dv = dtLopTC.DefaultView
                            dv.RowFilter = "ID_mon_tc=" & ID_mon_tc
                            dv.Sort = "STT_lop"
                            Dim STT_lop = 1
                            If dv.Count > 0 Then
                                STT_lop = dv(dv.Count - 1).Item("STT_lop") + 1
                            End If
                            mLopTC_ThucHanh.STT_lop = STT_lop
                            'Get sĩ số dự báo
                            Dim arrDubao() As DataRow = mdtDuBao.Select("ID_mon='" & ID_mon & "'")
                            If arrDubao.Length > 0 Then
                                'Lần đầu tiên thì chưa có lần sau tính tổng
                                Dim tongLop As Integer = 0
                                Dim countHocLai As Integer = IIf(IsNumeric(arrDubao(0).Item("Tong_so_hoc_lai")), arrDubao(0).Item("Tong_so_hoc_lai"), 0)
                                Dim countHocCaiThien As Integer = IIf(IsNumeric(arrDubao(0).Item("Tong_so_hoc_ct")), arrDubao(0).Item("Tong_so_hoc_ct"), 0)
                                tongLop = (countHocLai + countHocCaiThien)
                                Dim soLopDuKien As Integer = IIf(IsNumeric(arrDubao(0).Item("So_lop_dukien_mo")), arrDubao(0).Item("So_lop_dukien_mo"), 0)
                                If tongLop > 0 And soLopDuKien > 0 Then

                                    mLopTC_ThucHanh.So_sv_min = tongLop / soLopDuKien
                                    mLopTC_ThucHanh.So_sv_max = (tongLop / soLopDuKien) + 5
                                Else
                                    mLopTC_ThucHanh.So_sv_min = GetSoLuongBYID_lop(ID_lop)
                                    mLopTC_ThucHanh.So_sv_max = GetSoLuongBYID_lop(ID_lop) + 5
                                End If
                            Else
                                mLopTC_ThucHanh.So_sv_min = GetSoLuongBYID_lop(ID_lop)
                                mLopTC_ThucHanh.So_sv_max = GetSoLuongBYID_lop(ID_lop) + 5
                            End If

                            mLopTC_ThucHanh.Ca_hoc = -1
                            mLopTC_ThucHanh.So_tiet_tuan = GetFirstSoTietTuan(ID_mon, ID_lop, dtKeHoachMon, _khTuan)
                            Dim dm_TenLopHP = mdtQuyDinhTenLopTC.DefaultView.ToTable
                            AddValueQuyDinhTenLopTinChi(dm_TenLopHP, GetValueFromMon(ID_mon, "Ky_hieu"), "Ky_hieu")
                            AddValueQuyDinhTenLopTinChi(dm_TenLopHP, GetValueFromMon(ID_mon, "Ten_mon"), "Ten_mon")
                            AddValueQuyDinhTenLopTinChi(dm_TenLopHP, Ten_lop_goc, "Ten_lop")

                            AddValueQuyDinhTenLopTinChi(dm_TenLopHP, So_hoc_trinh, "So_hoc_trinh")
                            AddValueQuyDinhTenLopTinChi(dm_TenLopHP, Khoa_hoc, "Khoa_hoc")
                            AddValueQuyDinhTenLopTinChi(dm_TenLopHP, SubRightStringByLength(Khoa_hoc.ToString, 2), "Khoa_hoc2")
                            AddValueQuyDinhTenLopTinChi(dm_TenLopHP, mHoc_ky, "Hoc_ky")
                            AddValueQuyDinhTenLopTinChi(dm_TenLopHP, mHoc_ky.ToString("d2"), "Hoc_ky2")
                            AddValueQuyDinhTenLopTinChi(dm_TenLopHP, ConvertNienKhoa2NamHoc(mNam_hoc), "Nam_hoc")
                            AddValueQuyDinhTenLopTinChi(dm_TenLopHP, SubRightStringByLength(ConvertNienKhoa2NamHoc(mNam_hoc), 2), "Nam_hoc2")

                            AddValueQuyDinhTenLopTinChi(dm_TenLopHP, "count", "So_tt") 'Mot so truong vi du: BRILERIX can xac dinh cap so cho lop tin chi
                            mLopTC_ThucHanh.Ten_lop_hp = GetTenLopTinChi(dm_TenLopHP) 'Tên lớp tín chỉ mặc định được tạo = này
                            So_tt = 0
                            str_ktlop = mLopTC_ThucHanh.Ten_lop_hp
                            ''doan nay bo cac ky hieu _count neu trong co so koi co quy dinh  
                            If mLopTC_ThucHanh.Ten_lop_hp.ToString.Contains("_count") Then
                                str_ktlop = mLopTC_ThucHanh.Ten_lop_hp.ToString.Replace("_count", "")
                            Else
                                str_ktlop = mLopTC_ThucHanh.Ten_lop_hp.ToString.Replace("count", "")
                            End If

                            For iLop As Integer = 0 To dtLopTC.Rows.Count - 1
                                If dtLopTC.Rows(iLop).Item("Ten_lop_hp").ToString.Contains(str_ktlop) Then
                                    So_tt += 1
                                End If
                            Next


                            If "BRILERIX".Split(",").Contains(gMa_truong) Then
                                If So_tt < 1 Then
                                    If mLopTC_ThucHanh.Ten_lop_hp.ToString.Contains("_count") Then
                                        mLopTC_ThucHanh.Ten_lop_hp = mLopTC_ThucHanh.Ten_lop_hp.ToString.Replace("_count", "")
                                    Else
                                        mLopTC_ThucHanh.Ten_lop_hp = mLopTC_ThucHanh.Ten_lop_hp.ToString.Replace("count", "")
                                    End If
                                Else
                                    mLopTC_ThucHanh.Ten_lop_hp = mLopTC_ThucHanh.Ten_lop_hp.ToString.Replace("count", So_tt + 1)
                                End If
                            Else
                                mLopTC_ThucHanh.Ten_lop_hp = mLopTC_ThucHanh.Ten_lop_hp.ToString.Replace("count", So_tt + 1)
                            End If
                            mLopTC_ThucHanh.Nhom_nganh = ""
                            mLopTC_ThucHanh.Nhom_chuyen_nganh = ""
                            mLopTC_ThucHanh.Tu_tuan = GetTu_tuan(ID_mon, ID_lop, dtKeHoachMon, _khTuan)
                            mLopTC_ThucHanh.Den_tuan = GetDenTuan(ID_mon, ID_lop, dtKeHoachMon, _khTuan)
                            Dim list_gd As List(Of Giai_doan) = GetDanhSachGiaiDoan(ID_kh_mon, dtKeHoachMon, _khTuan)
                            If mLopTC_ThucHanh.Tu_tuan * mLopTC_ThucHanh.Den_tuan > 0 And list_gd.Count > 0 Then
                                mLopTC_ThucHanh.Tu_ngay = GetTuNgay(mLopTC_ThucHanh.Tu_tuan, _khTuan)
                                mLopTC_ThucHanh.Den_ngay = GetDenNgay(mLopTC_ThucHanh.Den_tuan, _khTuan)
                                mLopTC_ThucHanh.ID_dts = ID_dt.ToString
                                If ID_cac_lop.Trim <> "" Then
                                    mLopTC_ThucHanh.ID_lops = ID_cac_lop.ToString
                                    If "PELLEFEN,BRILERIX".Split(",").Contains(gMa_truong) Then
                                        If Ten_lop_ghep.Trim <> "" Then mLopTC_ThucHanh.Ten_lop_hp = Ten_lop_ghep
                                    ElseIf gMa_truong = "PELRINO" Then
                                        If Ten_lop_ghep.Trim <> "" Then
                                            mLopTC_ThucHanh.Ten_lop_hp = GetValueFromMon(ID_mon, "Ten_mon") & "_" & Ten_lop_ghep
                                        End If
                                    End If
                                Else
                                    mLopTC_ThucHanh.ID_lops = ID_lop.ToString
                                End If
                                mLopTC_ThucHanh.ID_cb = ID_cb.ToString
                                mLopTC_ThucHanh.ID_cb2 = ID_cb2.ToString
                                mLopTC_ThucHanh.ID_cb3 = ID_cb3.ToString
                                mLopTC_ThucHanh.ID_cb4 = ID_cb4.ToString
                                mLopTC_ThucHanh.ID_cb5 = ID_cb5.ToString
                                mLopTC_ThucHanh.ID_kh_mon = ID_kh_mon.ToString
                                mLopTC_ThucHanh.ID_phong = ID_phong_hoc 'Phòng học mặc định
                                Dim ID_lop_tc As Integer = bllMonTinChi.ThemMoi_ESSLopTinChi_SinhSuKienTuDong_ThamSoCapTiet(mLopTC_ThucHanh, list_gd, caiDat)
                                mLopTC_ThucHanh.ID_lop_tc = ID_lop_tc
                                ' The link to ID_lop_th is set on the object before
                                ' ImportLopTinChi. The UPDATE below writes that link to the
                                ' database and also forces isThuc_hanh to 1 whatever the insert
                                ' stored; ID_lop_th is 0 when no theory section exists or was
                                ' made.
                                mLopTC_ThucHanh.ID_lop_lt = ID_lop_th
                                dsLopTinChi.Add(ID_lop_tc)
                                ESSConnect.Connect.Execute("UPDATE PLAN_LopTinChi_TC SET isThuc_hanh = 1, ID_lop_lt = " & ID_lop_th & " WHERE ID_lop_tc = " & ID_lop_tc)
                                ImportLopTinChi(mLopTC_ThucHanh, dtLopTC)
                            End If

                        Next
                    Else
                        'Đã có đủ số lớp rồi thì thay đổi thời gian
                        Dim mLopTC_ThayDoiThoiGian As New ESS.Objects.ESSLopTinChi
                        ' Reached only when the section count meets both totals. Since the
                        ' declared sum is at least 1, a first matching row always exists, and only
                        ' that first section gets its weeks, dates and scope refreshed, keeping
                        ' its own target groups and class list.
                        mLopTC_ThayDoiThoiGian.ID_lop_tc = arrLopTC(0).Item("ID_lop_tc")
                        mLopTC_ThayDoiThoiGian.Tu_tuan = GetTu_tuan(ID_mon, ID_lop, dtKeHoachMon, _khTuan)
                        mLopTC_ThayDoiThoiGian.Den_tuan = GetDenTuan(ID_mon, ID_lop, dtKeHoachMon, _khTuan)
                        If mLopTC_ThayDoiThoiGian.Tu_tuan * mLopTC_ThayDoiThoiGian.Den_tuan > 0 Then
                            mLopTC_ThayDoiThoiGian.Tu_ngay = GetTuNgay(mLopTC_ThayDoiThoiGian.Tu_tuan, _khTuan)
                            mLopTC_ThayDoiThoiGian.Den_ngay = GetDenNgay(mLopTC_ThayDoiThoiGian.Den_tuan, _khTuan)
                            mLopTC_ThayDoiThoiGian.ID_dts = arrLopTC(0).Item("ID_dts").ToString
                            mLopTC_ThayDoiThoiGian.ID_lops = arrLopTC(0).Item("ID_lops").ToString
                            Dim ID_lop_tc_cn As Integer = bllMonTinChi.CapNhat_ESSLopTinChi_PhamVi(mLopTC_ThayDoiThoiGian, mLopTC_ThayDoiThoiGian.ID_lop_tc)
                        End If
                    End If
                Next
            Next

            ' Each section created in this run is normalised in three steps in this order: its
            ' events for the school year, then its credit subject, then its registration scope.
            Dim tkb_bll As New ESS.Bussines.ThoiKhoaBieu_OISP(mKy_dang_ky, mTu_tuan, mDen_tuan, 0, True)
            For Each idLopTinChi In dsLopTinChi
                ' IndexOf returns the first position of the ID, which is the current one as long
                ' as the IDs in the list are distinct.
                SplashScreenManager.Default.SetWaitFormDescription(String.Format("Chuẩn hóa lại sự kiện: {0}/ {1}", dsLopTinChi.IndexOf(idLopTinChi) + 1, dsLopTinChi.Count))
                tkb_bll.ChuanHoaSuKienLopTinChi(idLopTinChi, mNam_hoc)
                tkb_bll.ChuanHoaMonTinChi(idLopTinChi)
                tkb_bll.CapNhatPhamViDangKy(idLopTinChi, Nothing)


            Next

            ' The wait form is closed before the completion message so it does not hide the
            ' message; the Finally block calls CloseForm again.
            SplashScreenManager.CloseForm(False)
            MessageBox.Show("Tạo tự động hoàn thành.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Dim sqlpas(0) As SqlClient.SqlParameter
            sqlpas(0) = New SqlClient.SqlParameter("@Ky_dang_ky", mKy_dang_ky)
            ' The period's section summary is reloaded through a parameterised stored procedure,
            ' replacing mdtLop_tin_chi once all creation and normalisation have finished.
            mdtLop_tin_chi = ESSConnect.Connect.SelectTableSP("PLAN_LopTinChi_Load_TongHop_ByKy", sqlpas, False, ESSConnect.CacheConnect.CacheExpiryTime.ExpiryDefault)
            mAuto = True
        Catch ex As Exception
            ' A failure is only shown as a message. Nothing in this handler undoes records already
            ' inserted before it, and if the failure comes during the loops, the normalisation
            ' pass is skipped.
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try

    End Sub


#End Region

End Class
