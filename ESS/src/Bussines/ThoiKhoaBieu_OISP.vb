' Holds the credit-class timetable of one registration period in memory and answers whether a
' session can go into a given day and period. ThoiKhoaBieu_OISP builds a week plan, loads the
' period's sessions through SuKien_TinChi_OISP and then its classes. The classes can be narrowed
' to the administrative classes of a level, faculty, intake or major, and the sessions of classes
' left out are dropped. Each message method filters the placed sessions through Others, which
' joins the period overlap with a week or date test passed in, and returns one line per session
' met; an empty string means no clash. Rooms and lecturers are looked up through the small list
' classes at the top, and Book and TimPhongTrong use the same data to place a session and to find
' a free room.
Imports System.Data.SqlClient
Imports ESS.Objects

Namespace ESS.Bussines
    ' Credit classes of a period as the timetable screens list them.
    Public Class LopTinChi_List
        Public Property GetSetListLopTinChi As New List(Of LopTinChiModel)

        Public Function GetListLopTinChi() As List(Of LopTinChiModel)
            Return GetSetListLopTinChi
        End Function
    End Class

    ' Rooms, looked up by id or number.
    Public Class PhongHoc_List
        ''' <summary>
        ''' mList and mTable come from the same table. Typed lookups use mList, while
        ''' DanhSachPhongHoc and the extra-info text read columns that only the table has.
        ''' </summary>
        Private ReadOnly mList As New List(Of PhongHoc)
        Private ReadOnly mTable As DataTable

        Public Sub New()
            ' Rooms are loaded once per instance, so later room changes are not seen until a new
            ' PhongHoc_List is made.
            mTable = New PhongHoc_BLL().DanhSachPhongHoc()
            For Each r As DataRow In mTable.Rows
                mList.Add(New PhongHoc With {.ID_phong = N(r("ID_phong")), .So_phong = Str(r("So_phong")), .Suc_chua = N(r("Suc_chua")), .ID_nha = N(r("ID_nha")),
                    .ID_co_so = N(r("ID_co_so")), .ID_tang = N(r("ID_tang")), .ID_loai_phong = N(r("ID_loai_phong")), .Khong_XepLichHoc = N(r("Khong_XepLichHoc")) <> 0})
            Next
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Public Function Phong_hoc(i As Integer) As PhongHoc
            ' i is a 0-based position, not an ID.
            Return mList(i)
        End Function

        Public Function DanhSachPhongHoc() As DataTable
            Return mTable
        End Function

        Public Function getByID(ID_phong As Integer) As PhongHoc
            ' Nothing when no room has that ID.
            Return mList.FirstOrDefault(Function(p) p.ID_phong = ID_phong)
        End Function

        Public Function getBySoPhong(So_phong As String) As PhongHoc
            ' The number is trimmed and compared case-insensitively. A Nothing argument is treated
            ' as an empty string.
            Return mList.FirstOrDefault(Function(p) String.Equals(p.So_phong, If(So_phong, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function Tim_Ten_phong(ID_phong As Integer) As String
            Dim p = getByID(ID_phong)
            ' An unknown room gives an empty string, so callers can show the result without a null
            ' check.
            Return If(p Is Nothing, "", p.So_phong)
        End Function

        ' "Phòng X - sức chứa n - nhà ... - cơ sở ...".
        Public Function TimThongTinBoSungPhong(ID_phong As Integer) As String
            ' The filter is built from an Integer, so the expression is always a plain number
            ' comparison. Only the first match is used.
            Dim r = mTable.Select("ID_phong = " & ID_phong)
            If r.Length = 0 Then Return ""
            ' Building and campus parts are added only when they are non-empty, each after " - ".
            Return "Phòng " & Str(r(0)("So_phong")) & " - sức chứa " & Str(r(0)("Suc_chua")) & If(Str(r(0)("Ten_nha")) = "", "", " - " & Str(r(0)("Ten_nha"))) &
                If(Str(r(0)("Ten_co_so")) = "", "", " - " & Str(r(0)("Ten_co_so")))
        End Function
    End Class

    Public Class GiangVien_List
        Public Function TimGiaoVien(ID_cb As String) As ESSGiaoVien
            ' Nothing when no lecturer has that ID. A Nothing ID is searched as an empty string.
            Dim dt As DataTable = Q("SELECT Ma_cb, Ho_ten FROM PLAN_GiaoVien WHERE ID_cb = @c", P("@c", If(ID_cb, "")))
            If dt.Rows.Count = 0 Then Return Nothing
            Return New ESSGiaoVien With {.Ma_cb = Str(dt.Rows(0)("Ma_cb")), .Ho_ten = Str(dt.Rows(0)("Ho_ten"))}
        End Function
    End Class

    ' The credit-class timetable of a registration period: its sessions, weeks, rooms and the clash checks of a placement.
    ' Two sessions clash when they fall on the same day, their periods overlap and their weeks (or dates) overlap,
    ' and they share the room, the lecturer or an administrative class.
    Partial Public Class ThoiKhoaBieu_OISP
        Private mKy_dang_ky As Integer
        Private mTuan_thu As Integer
        Private mKhTuan As KeHoachTuan_BLL
        ''' <summary>
        ''' Filters on administrative classes, where 0 means no filter. They must be set before Init
        ''' because LoadLopTinChi reads them.
        ''' </summary>
        Private mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh As Integer
        Public bllSuKienTinChi As SuKien_TinChi_OISP
        Public bllLopTinChi As New LopTinChi_List
        Public bllPhongHoc As PhongHoc_List
        Public bllGiaoVien As New GiangVien_List
        ''' <summary>
        ''' Period times by period number with their shift name, ordered by Tiet.
        ''' </summary>
        Public Property dtGioHoc As DataTable

        Public Property listSuKien As List(Of Su_kienModel)
            Get
                ' The list lives in bllSuKienTinChi, so replacing that object or setting this
                ' property changes what every clash check sees.
                Return bllSuKienTinChi.ListSuKien
            End Get
            Set(value As List(Of Su_kienModel))
                bllSuKienTinChi.ListSuKien = value
            End Set
        End Property

        Public Sub New()
            ' Without a period nothing is loaded, the lists stay empty and the week plan is the
            ' default one.
            mKhTuan = New KeHoachTuan_BLL()
            bllSuKienTinChi = New SuKien_TinChi_OISP()
            bllPhongHoc = New PhongHoc_List()
            dtGioHoc = Q("SELECT g.Tiet, g.Ca, g.Gio_bat_dau, g.Gio_ket_thuc, c.Ten_ca FROM dmGioHoc g LEFT JOIN dmCaHoc c ON c.Ca = g.Ca ORDER BY g.Tiet")
        End Sub

        Public Sub New(Ky_dang_ky As Integer, Tu_tuan As Integer, Den_tuan As Integer)
            Me.New(Ky_dang_ky, Tu_tuan, Den_tuan, 0, True)
        End Sub

        Public Sub New(Ky_dang_ky As Integer, Tuan_thu As Integer, LoadAll As Boolean)
            Me.New(Ky_dang_ky, 0, 0, Tuan_thu, LoadAll)
        End Sub

        ' Weeks Tu_tuan..Den_tuan of the period's school year (0 = the period's own weeks).
        Public Sub New(Ky_dang_ky As Integer, Tu_tuan As Integer, Den_tuan As Integer, Tuan_thu As Integer, LoadAll As Boolean)
            ' Missing weeks default to the period's own range. Years come from the period row,
            ' falling back to the first four characters of its Nam_hoc when Tu_nam or Den_nam is
            ' 0, and to 0 when the period is not found.
            Dim dot As DataRow = DotRow(Ky_dang_ky)
            Dim nam As Integer = If(dot Is Nothing, 0, N(Left(Str(dot("Nam_hoc")), 4)))
            If Tu_tuan = 0 AndAlso dot IsNot Nothing Then Tu_tuan = N(dot("Tu_tuan"))
            If Den_tuan = 0 AndAlso dot IsNot Nothing Then Den_tuan = N(dot("Den_tuan"))
            Init(Ky_dang_ky, If(dot Is Nothing OrElse N(dot("Tu_nam")) = 0, nam, N(dot("Tu_nam"))), If(dot Is Nothing OrElse N(dot("Den_nam")) = 0, nam, N(dot("Den_nam"))), Tu_tuan, Den_tuan, Tuan_thu)
        End Sub

        Public Sub New(Ky_dang_ky As Integer, Tu_nam As Integer, Den_nam As Integer, Tu_tuan As Integer, Den_tuan As Integer, Tuan_thu As Integer, LoadAll As Boolean)
            Init(Ky_dang_ky, Tu_nam, Den_nam, Tu_tuan, Den_tuan, Tuan_thu)
        End Sub

        ' The period's timetable limited to one level / faculty / intake / major (0 = any).
        Public Sub New(Ky_dang_ky As Integer, Tu_nam As Integer, Den_nam As Integer, Tu_tuan As Integer, Den_tuan As Integer, ID_he As Integer, ID_khoa As Integer, Khoa_hoc As Integer, ID_chuyen_nganh As Integer)
            ' Filters are stored first because Init ends in LoadLopTinChi, which reads them.
            mID_he = ID_he : mID_khoa = ID_khoa : mKhoa_hoc = Khoa_hoc : mID_chuyen_nganh = ID_chuyen_nganh
            Init(Ky_dang_ky, Tu_nam, Den_nam, Tu_tuan, Den_tuan, 0)
        End Sub

        Private Shared Function DotRow(Ky_dang_ky As Integer) As DataRow
            ' Nothing when the period does not exist. The caller then uses 0 for the years and
            ' keeps the weeks it was given.
            Dim dt As DataTable = Q("SELECT * FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = @k", P("@k", Ky_dang_ky))
            Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0))
        End Function

        Private Sub Init(Ky_dang_ky As Integer, Tu_nam As Integer, Den_nam As Integer, Tu_tuan As Integer, Den_tuan As Integer, Tuan_thu As Integer)
            mKy_dang_ky = Ky_dang_ky : mTuan_thu = Tuan_thu
            ' Den_tuan 0 becomes 99 so the plan runs to the end of the year. The order matters:
            ' the plan must exist before SuKien_TinChi_OISP maps weeks with it, and the sessions
            ' must be loaded before LoadLopTinChi sums the placed periods of each class.
            mKhTuan = New KeHoachTuan_BLL(Tu_nam, Den_nam, Tu_tuan, If(Den_tuan = 0, 99, Den_tuan))
            bllSuKienTinChi = New SuKien_TinChi_OISP(Ky_dang_ky, mKhTuan)
            bllPhongHoc = New PhongHoc_List()
            dtGioHoc = Q("SELECT g.Tiet, g.Ca, g.Gio_bat_dau, g.Gio_ket_thuc, c.Ten_ca FROM dmGioHoc g LEFT JOIN dmCaHoc c ON c.Ca = g.Ca ORDER BY g.Tiet")
            LoadLopTinChi()
        End Sub

        Private Sub LoadLopTinChi()
            Dim dt As DataTable = Q("SELECT l.ID_lop_tc, l.ID_lops, l.Ten_lop_hp, l.STT_lop, l.isThuc_hanh, l.Ca_hoc, l.So_sv_max, l.Si_so, m.ID_mon, m.Ky_hieu_lop_tc, m.ID_co_so_dao_tao, " &
                "m.So_tin_chi, m.Ly_thuyet, m.Thuc_hanh, m.Bai_tap, m.Bai_tap_lon, m.Thuc_tap, m.Tu_hoc, m.Thao_luan, m.Thi_nghiem, m.Tich_hop, m.Kiem_tra, m.Tu_chon, dm.Ky_hieu, dm.Ten_mon, dm.ID_bm " &
                "FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc JOIN dmMonHoc dm ON dm.ID_mon = m.ID_mon WHERE m.Ky_dang_ky = @k AND ISNULL(l.Huy_lop,0) = 0 ORDER BY dm.Ten_mon, l.STT_lop",
                P("@k", mKy_dang_ky))
            Dim lops As HashSet(Of Integer) = Nothing
            ' The filter set is built only when some filter is non-zero. Nothing then means every
            ' class is kept.
            If mID_he > 0 OrElse mID_khoa > 0 OrElse mKhoa_hoc > 0 OrElse mID_chuyen_nganh > 0 Then
                lops = New HashSet(Of Integer)(Q("SELECT ID_lop FROM STU_Lop WHERE (@h = 0 OR ID_he = @h) AND (@k = 0 OR ID_khoa = @k) AND (@kh = 0 OR Khoa_hoc = @kh) AND (@cn = 0 OR ID_chuyen_nganh = @cn)",
                    P("@h", mID_he), P("@k", mID_khoa), P("@kh", mKhoa_hoc), P("@cn", mID_chuyen_nganh)).Rows.Cast(Of DataRow).Select(Function(r) N(r(0))))
            End If
            For Each r As DataRow In dt.Rows
                Dim m As New LopTinChiModel With {.ID = N(r("ID_lop_tc")), .ID_lop_tc = N(r("ID_lop_tc")), .ID_mon = N(r("ID_mon")), .ID_khoa_mon = N(r("ID_bm")),
                    .ID_co_so_dao_tao = N(r("ID_co_so_dao_tao")), .Ky_hieu = Str(r("Ky_hieu")), .Ky_hieu_lop_tc = Str(r("Ky_hieu_lop_tc")), .Ma_hoc_phan = Str(r("Ky_hieu_lop_tc")),
                    .Ten_mon = Str(r("Ten_mon")), .Ten_lop_tc = Str(r("Ten_lop_hp")), .STT_lop = N(r("STT_lop")), .isThuc_hanh = N(r("isThuc_hanh")) <> 0, .Tu_chon = N(r("Tu_chon")) <> 0,
                    .Ca_hoc = N(r("Ca_hoc"), -1), .Si_so = N(r("Si_so")), .So_sv_max = N(r("So_sv_max")), .So_tin_chi = If(IsNumeric(r("So_tin_chi")), CDbl(r("So_tin_chi")), 0),
                    .Ly_thuyet = N(r("Ly_thuyet")), .Thuc_hanh = N(r("Thuc_hanh")), .Bai_tap = N(r("Bai_tap")), .Bai_tap_lon = N(r("Bai_tap_lon")), .Thuc_tap = N(r("Thuc_tap")),
                    .Tu_hoc = N(r("Tu_hoc")), .Thao_luan = N(r("Thao_luan")), .Thi_nghiem = N(r("Thi_nghiem")), .Tich_hop = N(r("Tich_hop")), .Kiem_tra = N(r("Kiem_tra"))}
                For Each s As String In Str(r("ID_lops")).Split(","c)
                    If IsNumeric(s) Then m.ID_lops.Add(CInt(s))
                Next
                ' ID_lop is the first administrative class listed.
                If m.ID_lops.Count > 0 Then m.ID_lop = m.ID_lops(0)
                ' A class is kept when any of its administrative classes passes the filter. A
                ' class with none is dropped while a filter is active.
                If lops IsNot Nothing AndAlso Not m.ID_lops.Any(Function(x) lops.Contains(x)) Then Continue For
                ' So_tiet_da_xep adds up the period counts of the class's placed sessions, which
                ' is why sessions are loaded before classes.
                m.So_tiet_da_xep = listSuKien.Where(Function(s) s.ID_lop_tc = m.ID_lop_tc AndAlso s.isXep).Sum(Function(s) s.So_tiet)
                bllLopTinChi.GetSetListLopTinChi.Add(m)
            Next
            If lops IsNot Nothing Then
                ' Sessions of the classes filtered out are removed, so clash checks and grids see
                ' only the narrowed set.
                Dim keep As New HashSet(Of Integer)(bllLopTinChi.GetSetListLopTinChi.Select(Function(x) x.ID_lop_tc))
                listSuKien.RemoveAll(Function(s) Not keep.Contains(s.ID_lop_tc))
            End If
        End Sub

        Public Function GetListSuKien() As List(Of Su_kienModel)
            Return listSuKien
        End Function

        Public Function GetKhTuan() As KeHoachTuan_BLL
            Return mKhTuan
        End Function

        ' ---- clash checks ----
        Private Shared Function Wk(nam As Integer, tuan As Integer) As Integer
            ' Orders weeks across years: week 52 of year Y gives Y*100+52, which is below week 1
            ' of the next year at (Y+1)*100+1. This relies on week numbers staying under 100.
            Return nam * 100 + tuan
        End Function

        Private Shared Function PeriodsOverlap(a As Su_kienModel, thu As Integer, tiet As Integer, so_tiet As Integer) As Boolean
            ' Half-open overlap on one day, with a length of zero counting as one period. E.g. a
            ' session at Tiet 2 for 3 periods (2..4) meets a probe at 4 for 2 periods because 2 <
            ' 6 and 4 < 5, but a probe at 5 would not. Unplaced sessions (Tiet < 0) never overlap.
            Return a.Thu = thu AndAlso a.Tiet >= 0 AndAlso a.Tiet < tiet + Math.Max(so_tiet, 1) AndAlso tiet < a.Tiet + Math.Max(a.So_tiet, 1)
        End Function

        Private Shared Function WeeksOverlap(a As Su_kienModel, b As Su_kienModel) As Boolean
            ' Years are used only when both sessions have a start year. Otherwise the week numbers
            ' alone are compared, inclusive at both ends.
            If a.Tu_nam > 0 AndAlso b.Tu_nam > 0 Then
                Return Wk(a.Tu_nam, a.Tu_tuan) <= Wk(b.Den_nam, b.Den_tuan) AndAlso Wk(b.Tu_nam, b.Tu_tuan) <= Wk(a.Den_nam, a.Den_tuan)
            End If
            Return a.Tu_tuan <= b.Den_tuan AndAlso b.Tu_tuan <= a.Den_tuan
        End Function

        Private Shared Function DatesOverlap(a As Su_kienModel, tu As Date, den As Date) As Boolean
            ' A missing start date on either side counts as overlapping, so a session without
            ' dates is never excluded by date.
            If a.Tu_ngay = Date.MinValue OrElse tu = Date.MinValue Then Return True
            Return a.Tu_ngay.Date <= den.Date AndAlso tu.Date <= a.Den_ngay.Date
        End Function

        ' The placed sessions other than sk that would meet it at thu/tiet within the given weeks (or dates).
        Private Function Others(sk As Su_kienModel, thu As Integer, tiet As Integer, weeks As Func(Of Su_kienModel, Boolean)) As IEnumerable(Of Su_kienModel)
            ' The probe itself is skipped by ID, and only placed sessions are considered. The
            ' length used is sk's own So_tiet, not that of the session already in the slot.
            Return listSuKien.Where(Function(o) o.ID <> sk.ID AndAlso o.isXep AndAlso PeriodsOverlap(o, thu, tiet, sk.So_tiet) AndAlso weeks(o))
        End Function

        Private Function SameWeeks(sk As Su_kienModel) As Func(Of Su_kienModel, Boolean)
            Return Function(o) WeeksOverlap(o, sk)
        End Function

        Private Shared Function Describe(o As Su_kienModel) As String
            ' Shows the stored 0-based day and period in display form, e.g. Thu 0, Tiet 0, So_tiet
            ' 2 appears as thứ 2 tiết 1-2.
            Return String.Format("{0} ({1}) thứ {2} tiết {3}-{4}, tuần {5}-{6}", o.Ten_mon, o.Ten_lop_tc, o.Thu + 2, o.Tiet + 1, o.Tiet + o.So_tiet, o.Tu_tuan, o.Den_tuan)
        End Function

        Public Function isPhongHocOK(sk As Su_kienModel, ID_phong As Integer, thu As Integer, tiet As Integer, KiemTraSucChua As Boolean) As Boolean
            ' True only when PhongMessage finds neither a capacity problem nor a room clash, with
            ' weeks compared the SameWeeks way, years included.
            Return PhongMessage(sk, ID_phong, thu, tiet, SameWeeks(sk), KiemTraSucChua) = ""
        End Function

        Public Function isPhongHocOK_Message(sk As Su_kienModel, ID_phong As Integer, thu As Integer, tiet As Integer, Tu_tuan As Integer, Den_tuan As Integer, KiemTraSucChua As Boolean) As String
            ' Week numbers alone are compared here, without years.
            Return PhongMessage(sk, ID_phong, thu, tiet, Function(o) o.Tu_tuan <= Den_tuan AndAlso Tu_tuan <= o.Den_tuan, KiemTraSucChua)
        End Function

        Public Function isPhongHocOK_Message(sk As Su_kienModel, ID_phong As Integer, thu As Integer, tiet As Integer, Tu_ngay As Date, Den_ngay As Date, KiemTraSucChua As Boolean) As String
            Return PhongMessage(sk, ID_phong, thu, tiet, Function(o) DatesOverlap(o, Tu_ngay, Den_ngay), KiemTraSucChua)
        End Function

        Private Function PhongMessage(sk As Su_kienModel, ID_phong As Integer, thu As Integer, tiet As Integer, weeks As Func(Of Su_kienModel, Boolean), KiemTraSucChua As Boolean) As String
            ' No room chosen means nothing to check.
            If ID_phong <= 0 Then Return ""
            Dim msg As New List(Of String)
            Dim p = bllPhongHoc.getByID(ID_phong)
            If p IsNot Nothing AndAlso KiemTraSucChua Then
                Dim lop = bllLopTinChi.GetSetListLopTinChi.FirstOrDefault(Function(l) l.ID_lop_tc = sk.ID_lop_tc)
                ' The need is the larger of enrolment and the class maximum, e.g. Si_so 35 and
                ' So_sv_max 45 need 45, which a room of capacity 40 fails. A capacity of 0 or an
                ' unknown class skips the test.
                Dim need As Integer = If(lop Is Nothing, 0, Math.Max(lop.Si_so, lop.So_sv_max))
                If p.Suc_chua > 0 AndAlso need > p.Suc_chua Then msg.Add(String.Format("Phòng {0} sức chứa {1} < {2} sinh viên", p.So_phong, p.Suc_chua, need))
            End If
            ' A room not in the list is still checked for clashes and named by its ID.
            For Each o In Others(sk, thu, tiet, weeks).Where(Function(x) x.ID_phong = ID_phong)
                msg.Add("Trùng phòng " & If(p Is Nothing, ID_phong.ToString, p.So_phong) & ": " & Describe(o))
            Next
            ' One line per problem. An empty string means the room is fine.
            Return String.Join(vbCrLf, msg)
        End Function

        Public Function isGiaoVienOK(sk As Su_kienModel, ID_cb As String, thu As Integer, tiet As Integer) As Boolean
            Return GiaoVienMessage(sk, ID_cb, thu, tiet, SameWeeks(sk)) = ""
        End Function

        Public Function isGiaoVienOK_Message(sk As Su_kienModel, ID_cb As String, thu As Integer, tiet As Integer, Tu_tuan As Integer, Den_tuan As Integer) As String
            Return GiaoVienMessage(sk, ID_cb, thu, tiet, Function(o) o.Tu_tuan <= Den_tuan AndAlso Tu_tuan <= o.Den_tuan)
        End Function

        Public Function isGiaoVienOK_Message(sk As Su_kienModel, ID_cb As String, thu As Integer, tiet As Integer, Tu_ngay As Date, Den_ngay As Date) As String
            Return GiaoVienMessage(sk, ID_cb, thu, tiet, Function(o) DatesOverlap(o, Tu_ngay, Den_ngay))
        End Function

        Private Function GiaoVienMessage(sk As Su_kienModel, ID_cb As String, thu As Integer, tiet As Integer, weeks As Func(Of Su_kienModel, Boolean)) As String
            ' No lecturer, or "0", means nothing to check. IDs are compared case-insensitively.
            If String.IsNullOrEmpty(ID_cb) OrElse ID_cb = "0" Then Return ""
            Return String.Join(vbCrLf, Others(sk, thu, tiet, weeks).Where(Function(o) String.Equals(o.ID_cb, ID_cb, StringComparison.OrdinalIgnoreCase)).
                               Select(Function(o) "Trùng giảng viên " & o.Ho_ten & ": " & Describe(o)))
        End Function

        ' The lecturer teaching at another campus on the same day (a move between campuses needs a free shift): the sessions met.
        Public Function isGiaoVienCoSoOK_Message(sk As Su_kienModel, ID_cb As String, thu As Integer, tiet As Integer, Tu_ngay As Date, Den_ngay As Date) As String
            If String.IsNullOrEmpty(ID_cb) OrElse ID_cb = "0" OrElse sk.ID_co_so = 0 Then Return ""
            ' The shift index is the period divided by the periods per shift, e.g. with 5 per
            ' shift, periods 3 and 4 share shift 0 and period 5 starts shift 1. The Max keeps a
            ' zero constant from dividing by zero.
            Dim perShift As Integer = Math.Max(EnumNConst.So_tiet_ca_NC, 1)
            ' Every placed session of the lecturer in the same shift of that day at another known
            ' campus is reported, even with no period overlap. Other sessions with campus 0 are
            ' ignored, and a probe with campus 0 has already returned empty.
            Return String.Join(vbCrLf, listSuKien.Where(Function(o) o.ID <> sk.ID AndAlso o.isXep AndAlso o.Thu = thu AndAlso o.Tiet \ perShift = tiet \ perShift AndAlso
                String.Equals(o.ID_cb, ID_cb, StringComparison.OrdinalIgnoreCase) AndAlso o.ID_co_so > 0 AndAlso o.ID_co_so <> sk.ID_co_so AndAlso DatesOverlap(o, Tu_ngay, Den_ngay)).
                Select(Function(o) "Giảng viên dạy ở cơ sở khác cùng buổi: " & Describe(o)))
        End Function

        Public Function isGiaoVienCoSoOK_Message(sk As Su_kienModel, ID_cb As String, thu As Integer, tiet As Integer, Tu_tuan As Integer, Den_tuan As Integer) As String
            ' Weeks become dates of the loaded plan, so the same date test applies.
            Return isGiaoVienCoSoOK_Message(sk, ID_cb, thu, tiet, WeekStart(Tu_tuan), WeekEnd(Den_tuan))
        End Function

        Public Function isPhamViOK_Message(sk As Su_kienModel, thu As Integer, tiet As Integer, Tu_tuan As Integer, Den_tuan As Integer) As String
            Return isPhamViOK_Message(sk, thu, tiet, WeekStart(Tu_tuan), WeekEnd(Den_tuan))
        End Function

        ' First / last day of a week of the loaded plan (by Tuan_thu; the whole range when not found).
        Private Function WeekStart(Tuan_thu As Integer) As Date
            ' Searches from the front, so a week number found in two years gives its earliest
            ' start. WeekEnd searches from the back for the latest end, which makes the range as
            ' wide as possible.
            For i As Integer = 0 To mKhTuan.Count - 1
                If mKhTuan(i).Tuan_thu = Tuan_thu Then Return mKhTuan(i).Tu_ngay
            Next
            ' An unknown week falls back to the plan's whole range.
            Return mKhTuan.MinDate
        End Function

        Private Function WeekEnd(Tuan_thu As Integer) As Date
            For i As Integer = mKhTuan.Count - 1 To 0 Step -1
                If mKhTuan(i).Tuan_thu = Tuan_thu Then Return mKhTuan(i).Den_ngay
            Next
            Return mKhTuan.MaxDate
        End Function

        ' The administrative classes of sk already busy at thu/tiet in the dates.
        Public Function isPhamViOK_Message(sk As Su_kienModel, thu As Integer, tiet As Integer, Tu_ngay As Date, Den_ngay As Date) As String
            Dim mine As List(Of Integer) = LopsOf(sk)
            ' A session with no administrative classes cannot clash by class.
            If mine.Count = 0 Then Return ""
            ' Practice groups of the same lecture class are let through. Any other session sharing
            ' an administrative class is reported.
            Return String.Join(vbCrLf, Others(sk, thu, tiet, Function(o) DatesOverlap(o, Tu_ngay, Den_ngay)).
                Where(Function(o) Not BothGroupsOf(o, sk) AndAlso LopsOf(o).Any(Function(x) mine.Contains(x))).Select(Function(o) "Trùng lịch lớp: " & Describe(o)))
        End Function

        ' Two different practice groups of the same lecture class split its students: they may meet at the same time.
        Private Shared Function BothGroupsOf(a As Su_kienModel, b As Su_kienModel) As Boolean
            ' The groups must be different credit classes, so this test never lets a session pass
            ' over another session of its own class.
            Return a.ID_lop_tc <> b.ID_lop_tc AndAlso a.ID_lop_lt > 0 AndAlso a.ID_lop_lt = b.ID_lop_lt
        End Function

        Private Function LopsOf(sk As Su_kienModel) As List(Of Integer)
            ' The session's own list comes first. Otherwise the class's list is used, and an empty
            ' list when the class is not loaded.
            If sk.ID_lops IsNot Nothing AndAlso sk.ID_lops.Count > 0 Then Return sk.ID_lops
            Dim l = bllLopTinChi.GetSetListLopTinChi.FirstOrDefault(Function(x) x.ID_lop_tc = sk.ID_lop_tc)
            Return If(l Is Nothing, New List(Of Integer), l.ID_lops)
        End Function

        ' Places sk in the chosen slot (room / lecturer "0" keep the session's) and stores it.
        Public Sub Book(sk As Su_kienModel, bh As Buoi_hoc)
            ' No clash check is made here, and the slot is taken as given.
            sk.Thu = bh.Thu : sk.Tiet = bh.Tiet
            If bh.ID_phong > 0 Then
                ' A room of 0 or less keeps the current room. Otherwise the room number is
                ' refreshed from the room list.
                sk.ID_phong = bh.ID_phong : sk.So_phong = bllPhongHoc.Tim_Ten_phong(bh.ID_phong)
            End If
            If Not String.IsNullOrEmpty(bh.ID_cb) AndAlso bh.ID_cb <> "0" Then sk.ID_cb = bh.ID_cb
            ' Update runs without Nam_hoc, so a session with no start year keeps Tu_nam 0.
            bllSuKienTinChi.Update(sk)
            ' When sk is a different object from the cached one, any copy with the same ID is
            ' swapped for it, so later checks see the new slot.
            If Not listSuKien.Contains(sk) Then
                listSuKien.RemoveAll(Function(x) x.ID = sk.ID)
                listSuKien.Add(sk)
            End If
        End Sub

        ' First free room (no session in it at that time in those weeks) among the suggested ones, then among rooms whose
        ' building name contains Ten_nha; 0 when none.
        Public Function TimPhongTrong(thu As Integer, tiet As Integer, so_tiet As Integer, Tu_tuan As Integer, Den_tuan As Integer, Ten_nha As String, Goi_y As List(Of Integer)) As Integer
            ' ID -1 lets Others exclude nothing, and the probe's So_tiet sets the span checked.
            Dim probe As New Su_kienModel With {.ID = -1, .Thu = thu, .Tiet = tiet, .So_tiet = so_tiet, .Tu_tuan = Tu_tuan, .Den_tuan = Den_tuan}
            ' Weeks are compared without years. Sessions with no room add 0 to the busy set, and
            ' the final test ignores it.
            Dim busy As New HashSet(Of Integer)(Others(probe, thu, tiet, Function(o) o.Tu_tuan <= Den_tuan AndAlso Tu_tuan <= o.Den_tuan).Select(Function(o) o.ID_phong))
            Dim rooms As New List(Of Integer)
            ' Suggested rooms come first and skip the building and Khong_XepLichHoc filters
            ' applied to the rest.
            If Goi_y IsNot Nothing Then rooms.AddRange(Goi_y)
            For Each r As DataRow In bllPhongHoc.DanhSachPhongHoc().Rows
                If N(r("Khong_XepLichHoc")) <> 0 Then Continue For
                If Not String.IsNullOrEmpty(Ten_nha) AndAlso Str(r("Ten_nha")).IndexOf(Ten_nha, StringComparison.OrdinalIgnoreCase) < 0 Then Continue For
                rooms.Add(N(r("ID_phong")))
            Next
            ' FirstOrDefault on Integers gives 0 when no room is free.
            Return rooms.FirstOrDefault(Function(id) id > 0 AndAlso Not busy.Contains(id))
        End Function
    End Class
End Namespace
