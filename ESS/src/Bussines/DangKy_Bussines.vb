' Reads and changes student registrations in credit classes, built around STU_DanhSachLopTinChi,
' whose rows link a student to a class of PLAN_LopTinChi_TC and, through its subject row in
' PLAN_MonTinChi_TC, to a registration period. Each method builds one SQL text together with its
' parameter list. Comma lists such as period or class IDs go through InList, and scope filters are
' written "@x = 0 OR column = @x" so that 0 drops that filter. Three classes share the same
' Registered condition, which excludes cancelled and withdrawn rows. Only
' PortalDangKyLopTinChi_Bussines and DanhSachLopTinChi_Bussines keep state, set in their
' constructors.
Imports System.Data.SqlClient
Imports ESS.Objects

Namespace ESS.Bussines
    ' A student's registration: the classes and subjects open to the student in a period, those registered, their timetables,
    ' and the credit-count rules (tables STU_DanhSachLopTinChi, PLAN_LopTinChi_TC, PLAN_PhamViDangKy_TC / PLAN_PhamViDangKyLop_TC).
    Public Class PortalDangKyLopTinChi_Bussines
        Private ReadOnly mID_sv As String = "", mID_dt As Integer, mID_he As Integer, mID_khoa As Integer, mID_nganh As Integer, mID_chuyen_nganh As Integer, mKhoa_hoc As Integer

        Public Sub New()
        End Sub

        Public Sub New(ID_sv As Object, ID_dt As Integer, ID_he As Integer, ID_khoa As Integer, ID_nganh As Integer, ID_chuyen_nganh As Integer, Khoa_hoc As Integer)
            mID_sv = Str(ID_sv) : mID_dt = ID_dt : mID_he = ID_he : mID_khoa = ID_khoa : mID_nganh = ID_nganh : mID_chuyen_nganh = ID_chuyen_nganh : mKhoa_hoc = Khoa_hoc
        End Sub

        ''' <summary>
        ''' A row counts as registered only when neither flag is set, with NULL counting as 0. It
        ''' names the alias d, so every query it is pasted into must call STU_DanhSachLopTinChi d.
        ''' </summary>
        Private Const Registered As String = "ISNULL(d.Huy_dang_ky,0) = 0 AND ISNULL(d.Rut_bot_hoc_phan,0) = 0"

        ' Classes the student has registered in the period(s) (Ky_dang_kys: one or a comma list).
        Public Function DanhSachLopDaDangKy(ID_sv As Object, Ky_dang_kys As String, Optional extra As String = "") As DataTable
            ' @sv is added first. The InList call inside the SQL text adds the period parameters
            ' before ps.ToArray is taken.
            Dim ps As New List(Of SqlParameter) From {P("@sv", Str(ID_sv))}
            ' Con_trong is So_sv_max (NULL as 0) less the registered count, and it can go below
            ' zero: 42 registered in a class of 40 gives -2. So_tin_chi is returned under both
            ' names.
            Return Q("SELECT d.ID_sv, d.ID_lop_tc, l.Ten_lop_hp, l.Ten_lop_hp AS Ten_lop_tc, l.ID_mon_tc, ISNULL(l.ID_lop_lt, 0) AS ID_lop_lt, m.ID_mon, dm.Ky_hieu, dm.Ten_mon, m.So_tin_chi AS So_hoc_trinh, m.So_tin_chi, m.Ky_dang_ky, d.Duyet, d.Ngay_dang_ky, " &
                     "d.Huy_dang_ky, ISNULL(d.Rut_bot_hoc_phan, 0) AS Rut_bot_hoc_phan, d.Hoc_lai, ISNULL(d.So_tien_nop, 0) AS So_tien_nop, ISNULL(l.So_sv_max, 0) - (SELECT COUNT(*) FROM STU_DanhSachLopTinChi x WHERE x.ID_lop_tc = l.ID_lop_tc AND ISNULL(x.Huy_dang_ky,0) = 0 AND ISNULL(x.Rut_bot_hoc_phan,0) = 0) AS Con_trong " &
                     "FROM STU_DanhSachLopTinChi d JOIN PLAN_LopTinChi_TC l ON l.ID_lop_tc = d.ID_lop_tc JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc JOIN dmMonHoc dm ON dm.ID_mon = m.ID_mon " &
                     "WHERE d.ID_sv = @sv AND " & Registered & " AND m.Ky_dang_ky IN (" & InList("k", Ky_dang_kys, ps) & ") ORDER BY dm.Ten_mon", ps.ToArray)
        End Function

        ''' <summary>
        ''' The only " FROM " in this text is the one TKBLopDaDangKy replaces. Room and teacher are
        ''' left-joined, so sessions without them still appear with NULL Ten_phong and Ho_ten. The
        ''' trailing space lets callers append JOIN or WHERE.
        ''' </summary>
        Private Const TkbCols As String = "SELECT s.ID_lop_tc, l.Ten_lop_hp, l.ID_mon_tc, dm.Ten_mon, s.Thu AS thu, s.Tiet AS tiet, s.So_tiet, s.Tu_ngay, s.Den_ngay, s.Tu_tuan, s.Den_tuan, p.So_phong AS Ten_phong, gv.Ho_ten " &
            ", s.Ca_hoc, s.ID_phong, s.ID_cb FROM PLAN_SukiensTinChi_TC s JOIN PLAN_LopTinChi_TC l ON l.ID_lop_tc = s.ID_lop_tc JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc JOIN dmMonHoc dm ON dm.ID_mon = m.ID_mon " &
            "LEFT JOIN dmPhongHoc p ON p.ID_phong = s.ID_phong LEFT JOIN PLAN_GiaoVien gv ON gv.ID_cb = s.ID_cb "

        ' Sessions of the classes the student has registered.
        Public Function TKBLopDaDangKy(ID_sv As Object, Ky_dang_kys As String, Optional extra As String = "") As DataTable
            Dim ps As New List(Of SqlParameter) From {P("@sv", Str(ID_sv))}
            ' The Replace adds the registration flags to the select list. They refer to d, which
            ' the appended JOIN supplies. Sessions with a negative Thu are left out.
            Return Q(TkbCols.Replace(" FROM ", ", d.Huy_dang_ky, d.Rut_bot_hoc_phan FROM ") & "JOIN STU_DanhSachLopTinChi d ON d.ID_lop_tc = s.ID_lop_tc WHERE d.ID_sv = @sv AND " & Registered & " AND m.Ky_dang_ky IN (" & InList("k", Ky_dang_kys, ps) & ") AND s.Thu >= 0 " &
                     "ORDER BY s.Thu, s.Tiet", ps.ToArray)
        End Function

        ' Sessions of the classes of one or more subjects (ID_mon_tc list).
        Public Function TKBLopDuocDangKy(ID_mon_tcs As Object) As DataTable
            Dim ps As New List(Of SqlParameter)
            ' A collection such as a List(Of Integer) {3, 7} is joined to "3,7". A String is also
            ' IEnumerable (of Char), so it is tested for and passed through Str instead of being
            ' split into characters.
            Dim ids As String = If(TypeOf ID_mon_tcs Is IEnumerable AndAlso Not TypeOf ID_mon_tcs Is String, String.Join(",", CType(ID_mon_tcs, IEnumerable).Cast(Of Object)), Str(ID_mon_tcs))
            ' Cancelled classes are dropped. Rows come grouped by class, then by day and period.
            Return Q(TkbCols & "WHERE l.ID_mon_tc IN (" & InList("m", ids, ps) & ") AND ISNULL(l.Huy_lop,0) = 0 AND s.Thu >= 0 ORDER BY s.ID_lop_tc, s.Thu, s.Tiet", ps.ToArray)
        End Function

        ' Subjects of the period open to this student's programme (PLAN_PhamViDangKy_TC; 0 in a scope column = any).
        Public Function DanhSachHocPhanDuocDangKy(Ky_dang_ky As Object) As DataTable
            ' A subject of the period is returned when @he is 0, or when some scope row matches
            ' the student with each of its five scope columns either 0/NULL or equal. A row with
            ' ID_he = 2 and the rest 0, for example, opens the subject to every level-2 student.
            ' It is also returned when any class of the subject lists the student's administrative
            ' class in PLAN_PhamViDangKyLop_TC. Ky_thu is the earliest term the subject has in the
            ' student's curriculum, or 0 if absent.
            Return Q("SELECT DISTINCT m.ID_mon_tc, m.ID_mon, dm.Ky_hieu, dm.Ten_mon, m.So_tin_chi, m.Tu_chon, '' AS Hoc_lai, '' AS Diem_chu, " &
                "ISNULL((SELECT MIN(ct.Ky_thu) FROM PLAN_ChuongTrinhDaoTaoChiTiet ct WHERE ct.ID_dt = @dt AND ct.ID_mon = m.ID_mon), 0) AS Ky_thu FROM PLAN_MonTinChi_TC m JOIN dmMonHoc dm ON dm.ID_mon = m.ID_mon " &
                "WHERE m.Ky_dang_ky = @k AND (@he = 0 OR EXISTS (SELECT 1 FROM PLAN_PhamViDangKy_TC p WHERE p.ID_mon_tc = m.ID_mon_tc AND (ISNULL(p.ID_he,0) = 0 OR p.ID_he = @he) " &
                "AND (ISNULL(p.ID_khoa,0) = 0 OR p.ID_khoa = @khoa) AND (ISNULL(p.ID_nganh,0) = 0 OR p.ID_nganh = @ng) AND (ISNULL(p.ID_chuyen_nganh,0) = 0 OR p.ID_chuyen_nganh = @cn) " &
                "AND (ISNULL(p.Khoa_hoc,0) = 0 OR p.Khoa_hoc = @kh)) OR EXISTS (SELECT 1 FROM PLAN_LopTinChi_TC l JOIN PLAN_PhamViDangKyLop_TC pl ON pl.ID_lop_tc = l.ID_lop_tc " &
                "JOIN STU_DanhSach ds ON ds.ID_lop = pl.ID_lop WHERE l.ID_mon_tc = m.ID_mon_tc AND ds.ID_sv = @sv)) ORDER BY dm.Ten_mon",
                P("@k", N(Ky_dang_ky)), P("@he", mID_he), P("@khoa", mID_khoa), P("@ng", mID_nganh), P("@cn", mID_chuyen_nganh), P("@kh", mKhoa_hoc), P("@sv", mID_sv), P("@dt", mID_dt))
        End Function

        ' Open classes of a subject (or a comma list of subjects) with their registered count and free places (Con_trong), those the student's class may join listed first.
        Public Function DanhSachLopDuocDangKy(ID_sv As Object, ID_mon_tcs As Object) As DataTable
            ' @sv serves only the Dung_lop test.
            Dim ps As New List(Of SqlParameter) From {P("@sv", Str(ID_sv))}
            ' ID_mon_tcs goes through Str, so unlike TKBLopDuocDangKy this takes a comma-list
            ' string, not a collection.
            Dim m As String = InList("m", Str(ID_mon_tcs), ps)
            ' Dung_lop is 1 when the student's administrative class is in the class's scope list.
            ' Sorting on it descending puts those classes first, then orders by subject and class
            ' number. Con_trong is computed as in DanhSachLopDaDangKy and can be negative.
            Return Q("SELECT l.ID_lop_tc, l.Ten_lop_hp, l.Ten_lop_hp AS Ten_lop_tc, l.STT_lop, l.ID_lops, l.So_sv_max, l.So_sv_min, l.isThuc_hanh, ISNULL(l.ID_lop_lt, 0) AS ID_lop_lt, l.Tu_ngay, l.Den_ngay, " &
                "mt.ID_mon_tc, mt.ID_mon, dm.Ky_hieu, dm.Ten_mon, mt.So_tin_chi, '' AS Hoc_lai, " &
                "(SELECT COUNT(*) FROM STU_DanhSachLopTinChi d WHERE d.ID_lop_tc = l.ID_lop_tc AND " & Registered & ") AS So_sv_dang_ky, " &
                "ISNULL(l.So_sv_max, 0) - (SELECT COUNT(*) FROM STU_DanhSachLopTinChi d WHERE d.ID_lop_tc = l.ID_lop_tc AND " & Registered & ") AS Con_trong, " &
                "CASE WHEN EXISTS (SELECT 1 FROM PLAN_PhamViDangKyLop_TC pl JOIN STU_DanhSach ds ON ds.ID_lop = pl.ID_lop WHERE pl.ID_lop_tc = l.ID_lop_tc AND ds.ID_sv = @sv) THEN 1 ELSE 0 END AS Dung_lop " &
                "FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC mt ON mt.ID_mon_tc = l.ID_mon_tc JOIN dmMonHoc dm ON dm.ID_mon = mt.ID_mon " &
                "WHERE l.ID_mon_tc IN (" & m & ") AND ISNULL(l.Huy_lop,0) = 0 ORDER BY Dung_lop DESC, dm.Ten_mon, l.STT_lop", ps.ToArray)
        End Function

        ' The periods (Ky_dang_ky list "1,2") of a term and year; "" when none.
        Public Function Get_dsKyDangKy(Hoc_ky As Integer, Nam_hoc As String) As String
            ' Takes the first column of each row as text. Periods 5 and 6 give "5,6", the form the
            ' Ky_dang_kys parameters of the other methods take, and no rows give "".
            Return String.Join(",", Q("SELECT Ky_dang_ky FROM PLAN_HocKyDangKy_TC WHERE Hoc_ky = @h AND Nam_hoc = @n ORDER BY Ky_dang_ky", P("@h", Hoc_ky), P("@n", If(Nam_hoc, ""))).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
        End Function

        ' The credit-count rule row (Check_* for the KiemTra_* switches) of a period, level, faculty and intake; the program's financial columns come with it.
        Public Function ThongTinQuyDinhSoTinChiDangKy(Ky_dang_ky As Integer, ID_he As Integer, ID_khoa As Integer, Khoa_hoc As Integer) As DataTable
            ' ID_he must match exactly, while faculty and intake fall back to rows with 0. For
            ' faculty 4 and intake 15 the order is (4,15), (4,0), (0,15), (0,0), so row 0 is the
            ' closest rule and a faculty match outranks an intake match. q.* plus the aliases
            ' return the KiemTra_ columns under both names.
            Return Q("SELECT q.*, q.KiemTra_So_hoc_trinh_max_bt AS Check_So_hoc_trinh_max_bt, q.KiemTra_So_hoc_trinh_max_yeu AS Check_So_hoc_trinh_max_yeu, " &
                     "q.KiemTra_So_hoc_trinh_min_bt AS Check_So_hoc_trinh_min_bt, q.KiemTra_So_hoc_trinh_min_yeu AS Check_So_hoc_trinh_min_yeu FROM PLAN_QuyDinhSoTinChi_TC q " &
                     "WHERE q.Ky_dang_ky = @k AND q.ID_he = @h AND (q.ID_khoa = @kh0 OR q.ID_khoa = 0) AND (q.Khoa_hoc = @khoa OR q.Khoa_hoc = 0) ORDER BY q.ID_khoa DESC, q.Khoa_hoc DESC",
                     P("@k", Ky_dang_ky), P("@h", ID_he), P("@kh0", ID_khoa), P("@khoa", Khoa_hoc))
        End Function

        ' The prerequisites / co-requisites of the curriculum (this student's when no ID_dt is given).
        Public Function ESSChuongTrinhDaotao(Optional ID_dt As Integer = 0) As DataTable
            ' An ID_dt of 0 or less uses the student's curriculum, which is also 0 after the empty
            ' constructor.
            Return Q("SELECT r.ID_dt, r.ID_mon, m1.Ten_mon, r.ID_mon_rb, m2.Ten_mon AS Ten_mon_rb, r.Loai_rang_buoc FROM PLAN_ChuongTrinhDaoTaoRangBuoc r JOIN dmMonHoc m1 ON m1.ID_mon = r.ID_mon " &
                     "JOIN dmMonHoc m2 ON m2.ID_mon = r.ID_mon_rb WHERE r.ID_dt = @d", P("@d", If(ID_dt > 0, ID_dt, mID_dt)))
        End Function

        ' Students of the classes (comma list) who have not registered a class of subject ID_mon in period ID_dk.
        Public Function HienThi_ESSDanhSachSinhVienChuaDangKyHocPhan(ID_dk As Integer, ID_mon As Integer, ID_lops As String) As DataTable
            Dim ps As New List(Of SqlParameter) From {P("@k", ID_dk), P("@m", ID_mon)}
            ' Only students with Trang_thai 0 are listed. A cancelled or withdrawn registration
            ' does not count, so such a student still appears. Chon and Da_dang_ky are constant
            ' false bit columns.
            Return Q("SELECT ds.ID_sv, hs.Ma_sv, hs.Ho_ten, hs.Ngay_sinh, ds.ID_lop, l.Ten_lop, CAST(0 AS BIT) AS Chon, CAST(0 AS BIT) AS Da_dang_ky FROM STU_DanhSach ds JOIN STU_HoSoSinhVien hs ON hs.ID_sv = ds.ID_sv JOIN STU_Lop l ON l.ID_lop = ds.ID_lop " &
                "WHERE ds.Trang_thai = 0 AND ds.ID_lop IN (" & InList("lop", ID_lops, ps) & ") AND NOT EXISTS (SELECT 1 FROM STU_DanhSachLopTinChi d JOIN PLAN_LopTinChi_TC lt ON lt.ID_lop_tc = d.ID_lop_tc " &
                "JOIN PLAN_MonTinChi_TC mt ON mt.ID_mon_tc = lt.ID_mon_tc WHERE d.ID_sv = ds.ID_sv AND mt.Ky_dang_ky = @k AND mt.ID_mon = @m AND " & Registered & ") ORDER BY l.Ten_lop, hs.Ma_sv", ps.ToArray)
        End Function

        ' Classes of subject ID_mon in period ID_dk with their registered count.
        Public Function HienThi_ESSDanhSachLopHocPhanTheoMon(ID_dk As Integer, ID_mon As Integer) As DataTable
            ' So_sv_dang_ky and So_luong_dang_ky are the same count under two names. Cancelled
            ' classes are left out.
            Return Q("SELECT l.ID_lop_tc, l.Ten_lop_hp, l.Ten_lop_hp AS Ten_lop_tc, l.STT_lop, m.ID_mon_tc, m.ID_mon, dm.Ten_mon, l.So_sv_max, l.isThuc_hanh, ISNULL(l.ID_lop_lt, 0) AS ID_lop_lt, l.Ghi_chu AS Ghi_chu_lop, " &
                     "(SELECT COUNT(*) FROM STU_DanhSachLopTinChi d WHERE d.ID_lop_tc = l.ID_lop_tc AND " & Registered & ") AS So_sv_dang_ky, " &
                     "(SELECT COUNT(*) FROM STU_DanhSachLopTinChi d WHERE d.ID_lop_tc = l.ID_lop_tc AND " & Registered & ") AS So_luong_dang_ky, " &
                     "ISNULL(l.So_sv_max, 0) - (SELECT COUNT(*) FROM STU_DanhSachLopTinChi d WHERE d.ID_lop_tc = l.ID_lop_tc AND " & Registered & ") AS Con_trong " &
                     "FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc JOIN dmMonHoc dm ON dm.ID_mon = m.ID_mon WHERE m.Ky_dang_ky = @k AND m.ID_mon = @m AND ISNULL(l.Huy_lop,0) = 0 ORDER BY l.STT_lop",
                     P("@k", ID_dk), P("@m", ID_mon))
        End Function
    End Class

    ' Registrations of credit classes (STU_DanhSachLopTinChi): adding, removing, approving.
    Public Class DanhSachLopTinChi_Bussines
        ''' <summary>
        ''' Set only by the four-argument constructor. Danh_sach_sinh_vien reads mID_lop_tc, which
        ''' is 0 after the empty constructor.
        ''' </summary>
        Private ReadOnly mID_mon_tc As Integer, mID_lop_tc As Integer

        Public Sub New()
        End Sub

        Public Sub New(ID_mon_tc As Integer, ID_lop_tc As Integer, UserName As String, ID_phong As Object)
            mID_mon_tc = ID_mon_tc : mID_lop_tc = ID_lop_tc
        End Sub

        ' Registers the student (once per class).
        Public Sub ThemMoi_ESSDanhSachLopTinChi(o As ESSDanhSachLopTinChi)
            ' The existence test ignores the cancel and withdraw flags, so a student who already
            ' has a cancelled row in this class is not added again and the call changes nothing.
            ' New rows start approved (Duyet = 1) and are dated by the server clock.
            X("IF NOT EXISTS (SELECT 1 FROM STU_DanhSachLopTinChi WHERE ID_sv = @sv AND ID_lop_tc = @l) INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Hoc_lai, Cai_thien, Ly_do, Huy_dang_ky, Rut_bot_hoc_phan, Duyet, Ngay_dang_ky) " &
              "VALUES (@sv, @l, @hl, @ct, @ld, @huy, @rut, 1, GETDATE())", P("@sv", Str(o.ID_sv)), P("@l", o.ID_lop_tc), P("@hl", o.Hoc_lai), P("@ct", o.Cai_thien), P("@ld", o.Ly_do),
              P("@huy", o.Huy_dang_ky), P("@rut", o.Rut_bot_hoc_phan))
        End Sub

        Public Sub ThemMoi_ESSDanhSachLopTinChi_Import(o As ESSDanhSachLopTinChi)
            ThemMoi_ESSDanhSachLopTinChi(o)
        End Sub

        Public Sub Xoa_ESSDanhSachLopTinChi_Mon(ID_sv As Object, ID_lop_tc As Integer)
            ' Removes the row itself, whereas LopTinChi_Bussines.CapNhat_ESSHuyDangKySV only marks
            ' it cancelled.
            X("DELETE FROM STU_DanhSachLopTinChi WHERE ID_sv = @sv AND ID_lop_tc = @l", P("@sv", Str(ID_sv)), P("@l", ID_lop_tc))
        End Sub

        ' Students registered in this object's class.
        Public Function Danh_sach_sinh_vien() As DataTable
            ' Only cancelled rows are hidden, so withdrawn students are still listed. ID_tt is the
            ' administrative Trang_thai, or 0 when the student has no STU_DanhSach row.
            Return Q("SELECT CAST(0 AS BIT) AS Chon, d.ID_lop_tc, d.ID_sv, hs.Ma_sv, hs.Ho_ten, hs.Ngay_sinh, l.Ten_lop, d.Duyet, d.Hoc_lai, d.Cai_thien, d.Ngay_dang_ky, ISNULL(ds.Trang_thai, 0) AS ID_tt FROM STU_DanhSachLopTinChi d JOIN STU_HoSoSinhVien hs ON hs.ID_sv = d.ID_sv " &
                     "LEFT JOIN STU_DanhSach ds ON ds.ID_sv = d.ID_sv LEFT JOIN STU_Lop l ON l.ID_lop = ds.ID_lop WHERE d.ID_lop_tc = @l AND ISNULL(d.Huy_dang_ky,0) = 0 ORDER BY hs.Ma_sv", P("@l", mID_lop_tc))
        End Function

        Private Shared Sub Duyet(ID_he As Integer, Khoa_hoc As Integer, ID_khoa As Integer, Ky_dang_ky As Integer, v As Integer)
            ' Touches every registration in any class of the period whose student's administrative
            ' class passes the three filters, with 0 meaning any. With all three at 0, the whole
            ' period is set. Cancelled and withdrawn rows are updated too.
            X("UPDATE STU_DanhSachLopTinChi SET Duyet = @v WHERE ID_lop_tc IN (SELECT l.ID_lop_tc FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc WHERE m.Ky_dang_ky = @k) " &
              "AND ID_sv IN (SELECT ds.ID_sv FROM STU_DanhSach ds JOIN STU_Lop c ON c.ID_lop = ds.ID_lop WHERE (@h = 0 OR c.ID_he = @h) AND (@kh = 0 OR c.Khoa_hoc = @kh) AND (@khoa = 0 OR c.ID_khoa = @khoa))",
              P("@v", v), P("@k", Ky_dang_ky), P("@h", ID_he), P("@kh", Khoa_hoc), P("@khoa", ID_khoa))
        End Sub

        ' Approves (or withdraws approval of) every registration of the period by the students of a level / intake / faculty.
        Public Sub CapNhat_ESSDuyetDK_ChoNhieu(ID_he As Integer, Khoa_hoc As Integer, ID_khoa As Integer, Ky_dang_ky As Integer)
            ' v = 1 marks the rows approved.
            Duyet(ID_he, Khoa_hoc, ID_khoa, Ky_dang_ky, 1)
        End Sub

        Public Sub CapNhat_ESSHuyDuyetDK_ChoNhieu(ID_he As Integer, Khoa_hoc As Integer, ID_khoa As Integer, Ky_dang_ky As Integer)
            ' v = 0 sets Duyet to 0 without touching Ly_do, so rows with an empty Ly_do then count
            ' as waiting in DuyetDangKySinhVien_Bussines.
            Duyet(ID_he, Khoa_hoc, ID_khoa, Ky_dang_ky, 0)
        End Sub
    End Class

    ' Credit classes of a term: cancelling classes or registrations, moving students between classes, registration counts.
    Public Class LopTinChi_Bussines
        Public Sub New(Optional Ky_dang_ky As Integer = 0)
        End Sub

        Private Const Registered As String = "ISNULL(d.Huy_dang_ky,0) = 0 AND ISNULL(d.Rut_bot_hoc_phan,0) = 0"

        ' Cancels (Huy_lop = 1) or restores (0) a class with a reason.
        Public Sub CapNhat_ESSHuyLop(ID_lop_tc As Integer, Huy_lop As Integer, Ly_do As String)
            ' Any nonzero Huy_lop, 2 as much as 1, cancels the class. A Ly_do of Nothing is stored
            ' as "".
            X("UPDATE PLAN_LopTinChi_TC SET Huy_lop = @h, Ly_do = @ld WHERE ID_lop_tc = @l", P("@h", Huy_lop <> 0), P("@ld", If(Ly_do, "")), P("@l", ID_lop_tc))
        End Sub

        Public Sub CapNhat_ESSHuyDangKySV(ID_lop_tc As Integer, ID_sv As Object, Ly_do As String)
            ' The row stays, so DanhSachLopTinChi_Bussines.ThemMoi_ESSDanhSachLopTinChi will not
            ' re-add the student to this class.
            X("UPDATE STU_DanhSachLopTinChi SET Huy_dang_ky = 1, Ly_do = @ld WHERE ID_lop_tc = @l AND ID_sv = @sv", P("@ld", If(Ly_do, "")), P("@l", ID_lop_tc), P("@sv", Str(ID_sv)))
        End Sub

        Private Shared Function ScopeWhere(ps As List(Of SqlParameter), Hoc_ky As Integer, Nam_hoc As String, ID_he As Integer, ID_khoa As Integer, Khoa_hoc As Integer, ID_chuyen_nganh As Integer, ID_lops As String) As String
            ' Adds six parameters to ps, so callers must not add them again. The text uses the
            ' aliases k and c, so it only fits queries built on Src.
            ps.AddRange({P("@hk", Hoc_ky), P("@nh", If(Nam_hoc, "")), P("@he", ID_he), P("@khoa", ID_khoa), P("@kh", Khoa_hoc), P("@cn", ID_chuyen_nganh)})
            Dim w As String = "k.Hoc_ky = @hk AND k.Nam_hoc = @nh AND (@he = 0 OR c.ID_he = @he) AND (@khoa = 0 OR c.ID_khoa = @khoa) AND (@kh = 0 OR c.Khoa_hoc = @kh) AND (@cn = 0 OR c.ID_chuyen_nganh = @cn)"
            ' "" or "0" leaves the administrative class unfiltered.
            If If(ID_lops, "").Trim <> "" AndAlso ID_lops.Trim <> "0" Then w &= " AND c.ID_lop IN (" & InList("lop", ID_lops, ps) & ")"
            Return w
        End Function

        ''' <summary>
        ''' Inner joins throughout: a registration is not seen if its student has no STU_DanhSach or
        ''' STU_Lop row, or if its period has no PLAN_HocKyDangKy_TC row. Ends in a space for the
        ''' WHERE that callers append.
        ''' </summary>
        Private Const Src As String = "FROM STU_DanhSachLopTinChi d JOIN PLAN_LopTinChi_TC l ON l.ID_lop_tc = d.ID_lop_tc JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc " &
            "JOIN PLAN_HocKyDangKy_TC k ON k.Ky_dang_ky = m.Ky_dang_ky JOIN dmMonHoc dm ON dm.ID_mon = m.ID_mon JOIN STU_HoSoSinhVien hs ON hs.ID_sv = d.ID_sv " &
            "JOIN STU_DanhSach ds ON ds.ID_sv = d.ID_sv JOIN STU_Lop c ON c.ID_lop = ds.ID_lop "

        ' Registered students per subject of the term (counts), for the forecast report.
        Public Function HienThi_ESSThongKeSVDangKyTinChi(Hoc_ky As Integer, Nam_hoc As String, ID_he As Integer, ID_khoa As Integer, Khoa_hoc As Integer, ID_chuyen_nganh As Integer, ID_lops As String) As DataTable
            Dim ps As New List(Of SqlParameter)
            ' Grouping is by subject, so a subject offered in several classes gives one row, with
            ' So_lop classes and So_sv distinct students.
            Return Q("SELECT m.ID_mon, dm.Ky_hieu, dm.Ten_mon, m.So_tin_chi AS So_hoc_trinh, COUNT(DISTINCT d.ID_sv) AS So_sv, COUNT(DISTINCT l.ID_lop_tc) AS So_lop " & Src &
                     "WHERE " & Registered & " AND " & ScopeWhere(ps, Hoc_ky, Nam_hoc, ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, ID_lops) &
                     " GROUP BY m.ID_mon, dm.Ky_hieu, dm.Ten_mon, m.So_tin_chi ORDER BY dm.Ten_mon", ps.ToArray)
        End Function

        ' Cancelled or withdrawn registrations of the term, one row per student and class.
        Public Function HienThi_ESSThongKeSVLopTinChi1(Hoc_ky As Integer, Nam_hoc As String, ID_he As Integer, ID_khoa As Integer, Khoa_hoc As Integer, ID_chuyen_nganh As Integer, ID_lops As String) As DataTable
            Dim ps As New List(Of SqlParameter)
            Return Q("SELECT hs.Ma_sv, hs.Ho_ten, c.Ten_lop, l.Ten_lop_hp, m.Ky_hieu_lop_tc, dm.Ten_mon, m.So_tin_chi AS So_hoc_trinh, d.Ly_do, d.Huy_dang_ky, d.Rut_bot_hoc_phan, " &
                     "CASE WHEN d.Rut_bot_hoc_phan = 1 THEN N'Rút' ELSE N'Hủy' END AS Huy_rut_HP " & Src &
                     "WHERE (d.Huy_dang_ky = 1 OR d.Rut_bot_hoc_phan = 1) AND " & ScopeWhere(ps, Hoc_ky, Nam_hoc, ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, ID_lops) &
                     " ORDER BY c.Ten_lop, hs.Ma_sv", ps.ToArray)
        End Function

        ' Classes of the term with registered counts (So_sv_dang_ky, and as Si_so, which the print of cancelled classes reads);
        ' locLopHuy = only cancelled classes.
        Public Function HienThi_ESSLopSVDangKyTinChi(locLopHuy As Boolean, Hoc_ky As Object, Nam_hoc As String, ID_he As Integer, ID_khoa As Integer, Khoa_hoc As Integer, ID_chuyen_nganh As Integer, ID_lops As String) As DataTable
            ' When @huy is False, (@huy = 0 OR ...) is true, so all classes pass; True keeps only
            ' cancelled ones.
            Dim ps As New List(Of SqlParameter) From {P("@hk", N(Hoc_ky)), P("@nh", If(Nam_hoc, "")), P("@huy", locLopHuy)}
            Dim sql As String = "SELECT CAST(0 AS BIT) AS Chon, l.ID_lop_tc, l.Ten_lop_hp, l.Ten_lop_hp AS Ten_lop, m.Ky_dang_ky, l.STT_lop, l.ID_mon_tc, dm.Ky_hieu, dm.Ten_mon, m.So_tin_chi, l.So_sv_min, l.So_sv_max, l.Huy_lop, l.Ly_do, " &
                "(SELECT COUNT(*) FROM STU_DanhSachLopTinChi d WHERE d.ID_lop_tc = l.ID_lop_tc AND " & Registered & ") AS So_sv_dang_ky, " &
                "(SELECT COUNT(*) FROM STU_DanhSachLopTinChi d WHERE d.ID_lop_tc = l.ID_lop_tc AND " & Registered & ") AS Si_so FROM PLAN_LopTinChi_TC l " &
                "JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc JOIN PLAN_HocKyDangKy_TC k ON k.Ky_dang_ky = m.Ky_dang_ky JOIN dmMonHoc dm ON dm.ID_mon = m.ID_mon " &
                "WHERE k.Hoc_ky = @hk AND k.Nam_hoc = @nh AND (@huy = 0 OR l.Huy_lop = 1)"
            ' With every filter at 0 and no class list, classes with no PLAN_PhamViDangKyLop_TC
            ' row are listed too. Once any filter is set, only classes with a matching scope row
            ' remain.
            If ID_he > 0 OrElse ID_khoa > 0 OrElse Khoa_hoc > 0 OrElse ID_chuyen_nganh > 0 OrElse (If(ID_lops, "").Trim <> "" AndAlso ID_lops.Trim <> "0") Then
                sql &= " AND EXISTS (SELECT 1 FROM PLAN_PhamViDangKyLop_TC pl JOIN STU_Lop c ON c.ID_lop = pl.ID_lop WHERE pl.ID_lop_tc = l.ID_lop_tc AND (@he = 0 OR c.ID_he = @he) " &
                    "AND (@khoa = 0 OR c.ID_khoa = @khoa) AND (@kh = 0 OR c.Khoa_hoc = @kh) AND (@cn = 0 OR c.ID_chuyen_nganh = @cn)" &
                    If(If(ID_lops, "").Trim <> "" AndAlso ID_lops.Trim <> "0", " AND c.ID_lop IN (" & InList("lop", ID_lops, ps) & ")", "") & ")"
                ' These are named parameters, so adding them after InList's entries makes no
                ' difference.
                ps.AddRange({P("@he", ID_he), P("@khoa", ID_khoa), P("@kh", Khoa_hoc), P("@cn", ID_chuyen_nganh)})
            End If
            Return Q(sql & " ORDER BY dm.Ten_mon, l.STT_lop", ps.ToArray)
        End Function

        ' First and last week of the sessions of a class.
        Public Sub TKB_Lop_tin_chi(ID_lop_tc As Integer, ByRef Tu_tuan As Integer, ByRef Den_tuan As Integer)
            ' MIN and MAX without GROUP BY always return exactly one row, so Rows(0) exists even
            ' for a class with no sessions; its columns are then NULL.
            Dim dt As DataTable = Q("SELECT MIN(Tu_tuan) AS a, MAX(Den_tuan) AS b FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = @l", P("@l", ID_lop_tc))
            Tu_tuan = N(dt.Rows(0)("a")) : Den_tuan = N(dt.Rows(0)("b"))
        End Sub

        ' True when no student of class ID_lop_tc_tu has another class (not of subject ID_mon_tc) with a session at that day and periods between the dates.
        Public Function KiemTra_TKB_Lop(Tu_ngay As Date, Den_ngay As Date, ID_mon_tc As Integer, ID_lop_tc_tu As Integer, Thu As Integer, Tiet As Integer, So_tiet As Integer) As Boolean
            ' Two period ranges overlap when each starts at or before the other ends. For Tiet 3
            ' and So_tiet 2, @den is 4, and a session starting at period 4 and lasting 3 (periods
            ' 4-6) clashes, since 4 <= 4 and 6 >= 3. Dates are compared the same way. A So_tiet of
            ' 0 or less counts as 1, which makes @den = Tiet.
            Return N(S("SELECT COUNT(*) FROM STU_DanhSachLopTinChi d JOIN STU_DanhSachLopTinChi o ON o.ID_sv = d.ID_sv AND o.ID_lop_tc <> d.ID_lop_tc JOIN PLAN_LopTinChi_TC lo ON lo.ID_lop_tc = o.ID_lop_tc " &
                       "JOIN PLAN_SukiensTinChi_TC s ON s.ID_lop_tc = o.ID_lop_tc WHERE d.ID_lop_tc = @tu AND lo.ID_mon_tc <> @m AND ISNULL(o.Huy_dang_ky,0) = 0 AND s.Thu = @thu " &
                       "AND s.Tiet <= @den AND s.Tiet + s.So_tiet - 1 >= @tiet AND s.Tu_ngay <= @dn AND s.Den_ngay >= @tn",
                       P("@tu", ID_lop_tc_tu), P("@m", ID_mon_tc), P("@thu", Thu), P("@tiet", Tiet), P("@den", Tiet + Math.Max(So_tiet, 1) - 1), P("@tn", Tu_ngay), P("@dn", Den_ngay))) = 0
        End Function

        ' Moves the registrations of class tu to class den (students already in den keep one).
        Public Sub Chuyen_Lop(ID_dot As Integer, ID_mon_tc As Integer, ID_lop_tc_tu As Integer, ID_lop_tc_den As Integer, TKB_tu As Integer, TKB_den As Integer)
            ' The update runs first and skips students already in den, so each student ends with
            ' one row there.
            X("UPDATE STU_DanhSachLopTinChi SET ID_lop_tc = @den WHERE ID_lop_tc = @tu AND ID_sv NOT IN (SELECT ID_sv FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = @den)",
              P("@den", ID_lop_tc_den), P("@tu", ID_lop_tc_tu))
            ' What remains in tu is only the students already in den. Example: tu holds A and B,
            ' and den holds B; A's row moves and B's tu row is deleted. Run in the other order,
            ' the delete would drop A too.
            X("DELETE FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = @tu", P("@tu", ID_lop_tc_tu))
        End Sub
    End Class

    ' Approval of students' registrations by their advisers (STU_DanhSachLopTinChi.Duyet: 1 approved, 0 not; a refusal is 0 with its reason in Ly_do).
    Public Class DuyetDangKySinhVien_Bussines
        ''' <summary>
        ''' ID_lops must not be Nothing, as TrimStart is called on it directly. Text starting with
        ''' SELECT is placed in IN as a subquery; other text is treated as a comma list for InList.
        ''' Cancelled rows are left out. Ky_sinh_vien and Ky_co_van are empty columns.
        ''' </summary>
        Private Shared Function Ds(Hoc_ky As Integer, Nam_hoc As String, ID_lops As String, cond As String) As DataTable
            Dim ps As New List(Of SqlParameter) From {P("@hk", Hoc_ky), P("@nh", If(Nam_hoc, ""))}
            Return Q("SELECT hs.Ma_sv, hs.Ho_ten, c.Ten_lop, dm.Ky_hieu, dm.Ten_mon, l.Ten_lop_hp, l.Ten_lop_hp AS Lop_tin_chi, m.So_tin_chi, d.Duyet, d.Ly_do, d.Ngay_dang_ky, N'' AS Ky_sinh_vien, N'' AS Ky_co_van FROM STU_DanhSachLopTinChi d " &
                     "JOIN PLAN_LopTinChi_TC l ON l.ID_lop_tc = d.ID_lop_tc JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc JOIN PLAN_HocKyDangKy_TC k ON k.Ky_dang_ky = m.Ky_dang_ky " &
                     "JOIN dmMonHoc dm ON dm.ID_mon = m.ID_mon JOIN STU_HoSoSinhVien hs ON hs.ID_sv = d.ID_sv JOIN STU_DanhSach ds ON ds.ID_sv = d.ID_sv JOIN STU_Lop c ON c.ID_lop = ds.ID_lop " &
                     "WHERE k.Hoc_ky = @hk AND k.Nam_hoc = @nh AND ISNULL(d.Huy_dang_ky,0) = 0 AND " & cond & " AND c.ID_lop IN (" & If(ID_lops.TrimStart().StartsWith("SELECT", StringComparison.OrdinalIgnoreCase), ID_lops, InList("lop", ID_lops, ps)) & ") ORDER BY c.Ten_lop, hs.Ma_sv", ps.ToArray)
        End Function

        ''' <summary>
        ''' The three statistics split the non-cancelled rows by state. Duyet = 1 is approved. Duyet
        ''' 0 or NULL with a non-empty Ly_do is refused. Duyet 0 or NULL with an empty or NULL Ly_do
        ''' is waiting.
        ''' </summary>
        Public Function ThongKe_SinhVienDaDuocPheDuyet(Hoc_ky As Integer, Nam_hoc As String, ID_lops As String) As DataTable
            Return Ds(Hoc_ky, Nam_hoc, ID_lops, "d.Duyet = 1")
        End Function

        Public Function ThongKe_SinhVienKhongDuocPheDuyet(Hoc_ky As Integer, Nam_hoc As String, ID_lops As String) As DataTable
            Return Ds(Hoc_ky, Nam_hoc, ID_lops, "ISNULL(d.Duyet,0) = 0 AND ISNULL(d.Ly_do,N'') <> N''")
        End Function

        Public Function ThongKe_SinhVienChuaDuocPheDuyet(Hoc_ky As Integer, Nam_hoc As String, ID_lops As String) As DataTable
            Return Ds(Hoc_ky, Nam_hoc, ID_lops, "ISNULL(d.Duyet,0) = 0 AND ISNULL(d.Ly_do,N'') = N''")
        End Function

        ' Per advisor and advised class of a faculty (0 = all): students advised, and those whose registrations of the term are approved / refused / waiting.
        Public Function ThongKe_DuyetDangKySinhVien(Hoc_ky As Integer, Nam_hoc As String, ID_khoa As Integer) As DataTable
            ' COUNT(DISTINCT CASE ...) counts a student once per column, so a student with one
            ' approved row and one waiting row adds to both So_sv_duyet and So_sv_chua_duyet. A
            ' student without registrations in the term gets NULLs from the LEFT JOIN and counts
            ' only in So_sv_covan. @k = 0 takes every faculty.
            Return Q("SELECT u.UserName, u.FullName, c.Ten_lop AS Ten_lop_hc, COUNT(DISTINCT hs.ID_sv) AS So_sv_covan, COUNT(DISTINCT CASE WHEN r.Duyet = 1 THEN r.ID_sv END) AS So_sv_duyet, " &
                     "COUNT(DISTINCT CASE WHEN ISNULL(r.Duyet,0) = 0 AND r.Ly_do <> N'' THEN r.ID_sv END) AS So_sv_khong_duyet, COUNT(DISTINCT CASE WHEN ISNULL(r.Duyet,0) = 0 AND r.Ly_do = N'' THEN r.ID_sv END) AS So_sv_chua_duyet " &
                     "FROM SYS_NguoiDungCoVanHocTap cv JOIN SYS_NguoiDung u ON u.UserName = cv.UserName JOIN STU_HoSoSinhVien hs ON hs.Ma_sv = cv.Ma_sv JOIN STU_DanhSach ds ON ds.ID_sv = hs.ID_sv " &
                     "JOIN STU_Lop c ON c.ID_lop = ds.ID_lop LEFT JOIN (SELECT d.ID_sv, d.Duyet, ISNULL(d.Ly_do,N'') AS Ly_do FROM STU_DanhSachLopTinChi d JOIN PLAN_LopTinChi_TC l ON l.ID_lop_tc = d.ID_lop_tc " &
                     "JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc JOIN PLAN_HocKyDangKy_TC k ON k.Ky_dang_ky = m.Ky_dang_ky WHERE k.Hoc_ky = @hk AND k.Nam_hoc = @nh AND ISNULL(d.Huy_dang_ky,0) = 0) r ON r.ID_sv = hs.ID_sv " &
                     "WHERE (@k = 0 OR c.ID_khoa = @k) GROUP BY u.UserName, u.FullName, c.Ten_lop ORDER BY u.FullName, c.Ten_lop", P("@hk", Hoc_ky), P("@nh", If(Nam_hoc, "")), P("@k", ID_khoa))
        End Function
    End Class

    ' Registration statistics of a term (by student, subject and class).
    Public Class ThongkeDangky_Bussines
        ''' <summary>
        ''' Same rule as in the other classes; it relies on the alias d.
        ''' </summary>
        Private Const Registered As String = "ISNULL(d.Huy_dang_ky,0) = 0 AND ISNULL(d.Rut_bot_hoc_phan,0) = 0"

        Private Shared Function Scope(ps As List(Of SqlParameter), ID_he As Integer, ID_khoa As Integer, Khoa_hoc As Integer, ID_chuyen_nganh As Integer, ID_lops As String) As String
            ' Adds four parameters to ps, and Trang_thai = 0 keeps only current students. The
            ' aliases ds and c must be in the caller's FROM.
            ps.AddRange({P("@he", ID_he), P("@khoa", ID_khoa), P("@kh", Khoa_hoc), P("@cn", ID_chuyen_nganh)})
            Dim w As String = "ds.Trang_thai = 0 AND (@he = 0 OR c.ID_he = @he) AND (@khoa = 0 OR c.ID_khoa = @khoa) AND (@kh = 0 OR c.Khoa_hoc = @kh) AND (@cn = 0 OR c.ID_chuyen_nganh = @cn)"
            If If(ID_lops, "").Trim <> "" AndAlso ID_lops.Trim <> "0" Then w &= " AND c.ID_lop IN (" & InList("lop", ID_lops, ps) & ")"
            Return w
        End Function

        Private Shared Function Kys(ps As List(Of SqlParameter), Ky_dang_kys As String) As String
            ' Passes the prefix "ky", which differs from the "lop" prefix that Scope passes for
            ' the same ps.
            Return InList("ky", Ky_dang_kys, ps)
        End Function

        ' Students with their registered credits in the periods; So_hoc_trinh > 0 keeps those with at least that many.
        Public Function ThongkeSinhvienDaDangky(Hoc_ky As Object, Nam_hoc As String, ID_he As Integer, ID_khoa As Integer, Khoa_hoc As Integer, ID_chuyen_nganh As Integer, ID_lops As String, Ky_dang_kys As String, So_hoc_trinh As Object) As DataTable
            ' @min comes first; Scope and Kys add their parameters as the SQL text is built.
            Dim ps As New List(Of SqlParameter) From {P("@min", N(So_hoc_trinh))}
            Dim w = Scope(ps, ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, ID_lops)
            ' SUM counts every registration row, while So_mon counts distinct subjects. A subject
            ' taken as a theory class and a practice class of 3 credits each adds 1 to So_mon and
            ' 6 to So_tin_chi. With @min at 15, HAVING drops a student at 12 credits. Students
            ' with no registration never appear, because of the inner join.
            Return Q("SELECT ROW_NUMBER() OVER (ORDER BY c.Ten_lop, hs.Ma_sv) AS STT, hs.ID_sv, hs.Ma_sv, hs.Ho_ten, hs.Ngay_sinh, c.Ten_lop, c.Khoa_hoc, he.Ten_he, k.Ten_khoa, COUNT(DISTINCT m.ID_mon) AS So_mon, SUM(m.So_tin_chi) AS So_tin_chi FROM STU_DanhSach ds JOIN STU_HoSoSinhVien hs ON hs.ID_sv = ds.ID_sv " &
                     "JOIN STU_Lop c ON c.ID_lop = ds.ID_lop LEFT JOIN dmHe he ON he.ID_he = c.ID_he LEFT JOIN dmKhoa k ON k.ID_khoa = c.ID_khoa JOIN STU_DanhSachLopTinChi d ON d.ID_sv = ds.ID_sv JOIN PLAN_LopTinChi_TC l ON l.ID_lop_tc = d.ID_lop_tc JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc " &
                     "WHERE " & w & " AND " & Registered & " AND m.Ky_dang_ky IN (" & Kys(ps, Ky_dang_kys) & ") GROUP BY hs.ID_sv, hs.Ma_sv, hs.Ho_ten, hs.Ngay_sinh, c.Ten_lop, c.Khoa_hoc, he.Ten_he, k.Ten_khoa HAVING SUM(m.So_tin_chi) >= @min ORDER BY c.Ten_lop, hs.Ma_sv", ps.ToArray)
        End Function

        ' The same, listing each registered class (for the practice-theory split print).
        Public Function ThongkeSinhvienDaDangky_BLTH(Hoc_ky As Object, Nam_hoc As String, ID_he As Integer, ID_khoa As Integer, Khoa_hoc As Integer, ID_chuyen_nganh As Integer, ID_lops As String, Ky_dang_kys As String, So_hoc_trinh As Object) As DataTable
            Dim ps As New List(Of SqlParameter)
            Dim w = Scope(ps, ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, ID_lops)
            ' One row per registration; STT follows the same order as the ORDER BY.
            Return Q("SELECT ROW_NUMBER() OVER (ORDER BY c.Ten_lop, hs.Ma_sv, dm.Ten_mon) AS STT, hs.ID_sv, hs.Ma_sv, hs.Ho_ten, hs.Ngay_sinh, c.Ten_lop, c.Khoa_hoc, he.Ten_he, k.Ten_khoa, dm.Ky_hieu, dm.Ten_mon, l.Ten_lop_hp, l.isThuc_hanh, m.So_tin_chi FROM STU_DanhSach ds JOIN STU_HoSoSinhVien hs ON hs.ID_sv = ds.ID_sv " &
                     "JOIN STU_Lop c ON c.ID_lop = ds.ID_lop LEFT JOIN dmHe he ON he.ID_he = c.ID_he LEFT JOIN dmKhoa k ON k.ID_khoa = c.ID_khoa JOIN STU_DanhSachLopTinChi d ON d.ID_sv = ds.ID_sv JOIN PLAN_LopTinChi_TC l ON l.ID_lop_tc = d.ID_lop_tc JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc " &
                     "JOIN dmMonHoc dm ON dm.ID_mon = m.ID_mon WHERE " & w & " AND " & Registered & " AND m.Ky_dang_ky IN (" & Kys(ps, Ky_dang_kys) & ") ORDER BY c.Ten_lop, hs.Ma_sv, dm.Ten_mon", ps.ToArray)
        End Function

        ' Studying students with no registration in the periods.
        Public Function ThongkeSinhvienChuaDangky(Hoc_ky As Object, Nam_hoc As String, ID_he As Integer, ID_khoa As Integer, Khoa_hoc As Integer, ID_chuyen_nganh As Integer, ID_lops As String, Ky_dang_kys As String) As DataTable
            Dim ps As New List(Of SqlParameter)
            Dim w = Scope(ps, ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, ID_lops)
            ' Kys runs inside the subquery text after Scope, so both sets of parameters are in ps
            ' when ToArray is taken. Cancelled or withdrawn registrations do not count.
            Return Q("SELECT ROW_NUMBER() OVER (ORDER BY c.Ten_lop, hs.Ma_sv) AS STT, hs.ID_sv, hs.Ma_sv, hs.Ho_ten, hs.Ngay_sinh, c.Ten_lop, k.Ten_khoa FROM STU_DanhSach ds JOIN STU_HoSoSinhVien hs ON hs.ID_sv = ds.ID_sv JOIN STU_Lop c ON c.ID_lop = ds.ID_lop LEFT JOIN dmKhoa k ON k.ID_khoa = c.ID_khoa " &
                     "WHERE " & w & " AND NOT EXISTS (SELECT 1 FROM STU_DanhSachLopTinChi d JOIN PLAN_LopTinChi_TC l ON l.ID_lop_tc = d.ID_lop_tc JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc " &
                     "WHERE d.ID_sv = ds.ID_sv AND " & Registered & " AND m.Ky_dang_ky IN (" & Kys(ps, Ky_dang_kys) & ")) ORDER BY c.Ten_lop, hs.Ma_sv", ps.ToArray)
        End Function

        ' Registered students per subject, with the capacity (So_sv_max) of the subject's classes in the periods.
        Public Function ThongkeSinhvienDangkyTheoHocPhan(Hoc_ky As Object, Nam_hoc As String, ID_he As Integer, ID_khoa As Integer, Khoa_hoc As Integer, ID_chuyen_nganh As Integer, Ky_dang_kys As String) As DataTable
            Dim ps As New List(Of SqlParameter)
            ' Passing "" turns off the administrative class filter.
            Dim w = Scope(ps, ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, "")
            ' Kys is called once and its text reused in both IN clauses, so both clauses refer to
            ' one set of parameters.
            Dim ky = Kys(ps, Ky_dang_kys)
            ' So_sv_duoc_dk_max sums So_sv_max over every class of the subject in the periods,
            ' without the student scope.
            Return Q("SELECT m.ID_mon, dm.Ky_hieu, dm.Ten_mon, m.So_tin_chi, (SELECT SUM(x.So_sv_max) FROM PLAN_LopTinChi_TC x JOIN PLAN_MonTinChi_TC y ON y.ID_mon_tc = x.ID_mon_tc WHERE y.ID_mon = m.ID_mon AND y.Ky_dang_ky IN (" & ky & ")) AS So_sv_duoc_dk_max, " &
                     "COUNT(DISTINCT d.ID_sv) AS So_sv_da_dk FROM STU_DanhSachLopTinChi d " &
                     "JOIN PLAN_LopTinChi_TC l ON l.ID_lop_tc = d.ID_lop_tc JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc JOIN dmMonHoc dm ON dm.ID_mon = m.ID_mon " &
                     "JOIN STU_DanhSach ds ON ds.ID_sv = d.ID_sv JOIN STU_Lop c ON c.ID_lop = ds.ID_lop WHERE " & w & " AND " & Registered & " AND m.Ky_dang_ky IN (" & ky & ") " &
                     "GROUP BY m.ID_mon, dm.Ky_hieu, dm.Ten_mon, m.So_tin_chi ORDER BY dm.Ten_mon", ps.ToArray)
        End Function

        ' Registered students per administrative class.
        Public Function ThongkeSinhvienDangkyTheoLop(Hoc_ky As Object, Nam_hoc As String, ID_he As Integer, ID_khoa As Integer, Khoa_hoc As Integer, ID_chuyen_nganh As Integer, ID_lops As String, Ky_dang_kys As String) As DataTable
            Dim ps As New List(Of SqlParameter)
            Dim w = Scope(ps, ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, ID_lops)
            ' Si_so counts all current students of the administrative class, registered or not.
            ' So_sv_dang_ky counts distinct registered students, and Tong_tin_chi adds credits per
            ' registration row. Classes with nobody registered do not appear.
            Return Q("SELECT c.ID_lop, c.Ten_lop, (SELECT COUNT(*) FROM STU_DanhSach x WHERE x.ID_lop = c.ID_lop AND x.Trang_thai = 0) AS Si_so, COUNT(DISTINCT d.ID_sv) AS So_sv_dang_ky, " &
                     "SUM(m.So_tin_chi) AS Tong_tin_chi FROM STU_DanhSach ds JOIN STU_Lop c ON c.ID_lop = ds.ID_lop JOIN STU_DanhSachLopTinChi d ON d.ID_sv = ds.ID_sv " &
                     "JOIN PLAN_LopTinChi_TC l ON l.ID_lop_tc = d.ID_lop_tc JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc WHERE " & w & " AND " & Registered & " AND m.Ky_dang_ky IN (" & Kys(ps, Ky_dang_kys) & ") " &
                     "GROUP BY c.ID_lop, c.Ten_lop ORDER BY c.Ten_lop", ps.ToArray)
        End Function
    End Class
End Namespace
