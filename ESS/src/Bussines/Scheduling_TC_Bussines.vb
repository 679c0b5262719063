' Keeps the credit-class sessions of one registration period in memory and builds the older
' timetable screens from them. The period constructor reads the period's dates and week range.
' Load then fills ds_sukiens with one ESSSu_kien and one source DataRow per session, both at the
' same index idx_sk that the other methods take. Clash checks and automatic placement work on the
' in-memory objects. UpdateTKB and the other setters write one session at once, while placement
' and Huy_lich change only memory until SaveDB. Adding or removing sessions calls Load again,
' which renumbers the indexes, so no idx_sk stays valid across those calls.
Imports System.Data.SqlClient
Imports System.Drawing
Imports ESS.Objects

Namespace ESS.Bussines
    ' The sessions of a period as the older credit-timetable screens index them (idx_sk); ids kept alongside.
    Public Class SukienTCCollection
        ''' <summary>
        ''' Items and Rows are parallel lists: position i in both is the same session, and that
        ''' position is the idx_sk callers pass; Load fills both in one loop so the pairing holds.
        ''' </summary>
        Friend ReadOnly Items As New List(Of ESSSu_kien)
        ''' <summary>
        ''' The rows keep the class, subject and name columns of the load query that ESSSu_kien does
        ''' not carry, which is why filters and reports read them.
        ''' </summary>
        Friend ReadOnly Rows As New List(Of DataRow)
        ''' <summary>
        ''' The loaded table itself; Mapping clones its schema so the rows it builds have the same
        ''' columns.
        ''' </summary>
        Friend Table As DataTable

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        ''' <summary>
        ''' Sukien and get_Sukien give the same object; an index outside 0..Count-1 throws from the
        ''' list.
        ''' </summary>
        Public Function Sukien(i As Integer) As ESSSu_kien
            Return Items(i)
        End Function

        Public Function get_Sukien(i As Integer) As ESSSu_kien
            Return Items(i)
        End Function

        ' Indexes of the sessions of one class (ID_lop_tc) of a subject (ID_mon_tc; 0 = any).
        Public Function LoadBy_Mon_Lop(ID_mon_tc As Integer, ID_lop_tc As Integer) As List(Of ESSSu_kien)
            ' Works on positions because the subject id lives only on the row; the result holds
            ' the session objects, not their indexes. With ID_mon_tc = 0 the subject test is
            ' skipped, so every session of the class is returned.
            Return Enumerable.Range(0, Items.Count).Where(Function(i) Items(i).ID_lop_tc = ID_lop_tc AndAlso (ID_mon_tc = 0 OrElse N(Rows(i)("ID_mon_tc")) = ID_mon_tc)).Select(Function(i) Items(i)).ToList
        End Function

        ' Indexes of the sessions of a class on a day in a shift.
        Public Function LoadBy_Mon_Thu_CaHoc(ID_lop_tc As Integer, Thu As Integer, Ca_hoc As Integer) As List(Of ESSSu_kien)
            ' The subject is not tested, and the day and shift must match exactly, so unplaced
            ' sessions (Thu = -1) match only when -1 is passed for Thu.
            Return Items.Where(Function(s) s.ID_lop_tc = ID_lop_tc AndAlso s.Thu = Thu AndAlso s.Ca_hoc = Ca_hoc).ToList
        End Function

        ' The sessions given as rows (idx_sk = their index), for the placement-by-hand list: Identity = the index, captions
        ' "header;width" as its FormatFlexGrid reads them (only the class, periods, lecturer and room shown).
        Public Function Mapping(sessions As IEnumerable(Of ESSSu_kien)) As DataTable
            ' Each session is found by Items.IndexOf; one not found (-1) is dropped rather than
            ' mapped.
            Dim dt As DataTable = Mapping(sessions.Select(Function(s) Items.IndexOf(s)).Where(Function(i) i >= 0))
            ' Identity is an expression column over idx_sk, so it always equals the index and
            ' cannot be set directly.
            dt.Columns.Add("Identity", GetType(Integer), "idx_sk")
            Dim shown As New Dictionary(Of String, String) From {{"Ten_lop_hp", "Lớp tín chỉ;90"}, {"So_tiet", "Số tiết;45"}, {"Ho_ten", "Giảng viên;120"}, {"So_phong", "Phòng;60"}}
            ' Every column not named in shown, Identity and idx_sk included, gets the caption
            ' ";0", an empty header with zero width.
            For Each c As DataColumn In dt.Columns
                c.Caption = If(shown.ContainsKey(c.ColumnName), shown(c.ColumnName), ";0")
            Next
            Return dt
        End Function

        Public Function Mapping(idx As IEnumerable(Of Integer)) As DataTable
            ' Before Load has run there are no rows at all, so only an empty index list can be
            ' mapped into the fresh table.
            Dim dt As DataTable = If(Table IsNot Nothing, Table.Clone, New DataTable)
            ' A clone of the loaded table already has idx_sk; the column is added only in the
            ' empty case.
            If Not dt.Columns.Contains("idx_sk") Then dt.Columns.Add("idx_sk", GetType(Integer))
            For Each i In idx
                Dim r As DataRow = dt.NewRow
                ' Copies every stored field by name, including the stored idx_sk, before the live
                ' values below are laid over them.
                For Each c As DataColumn In Rows(i).Table.Columns
                    r(c.ColumnName) = Rows(i)(c)
                Next
                ' The in-memory placement replaces the values copied from the load, so edits not
                ' yet written, such as automatic placement before SaveDB, already show.
                r("Thu") = Items(i).Thu : r("Tiet") = Items(i).Tiet : r("So_tiet") = Items(i).So_tiet : r("Ca_hoc") = Items(i).Ca_hoc
                ' A room id of 0 or below and an empty lecturer become DBNull, the same way Write
                ' stores them.
                r("ID_phong") = If(Items(i).ID_phong > 0, CType(Items(i).ID_phong, Object), DBNull.Value) : r("ID_cb") = If(Items(i).ID_cb = "", DBNull.Value, CType(Items(i).ID_cb, Object))
                ' Set last so it is the current position even if the copied row carried an older
                ' one.
                r("idx_sk") = i
                dt.Rows.Add(r)
            Next
            Return dt
        End Function
    End Class

    ' The credit-class timetable of a registration period for the older screens: sessions by index, their checks and writes,
    ' automatic placement and the timetable tables by class, room and lecturer.
    Partial Public Class Scheduling_TC_Bussines
        Public ReadOnly Property Ky_dang_ky As Integer
        Public ReadOnly Property Hoc_ky As Integer
        Public ReadOnly Property Nam_hoc As String = ""
        ''' <summary>
        ''' Tu_ngay and Den_ngay stay today when the period row is missing or its dates are not
        ''' dates; Baocao_TKB_Lop builds its week columns from them.
        ''' </summary>
        Public ReadOnly Property Tu_ngay As Date = Date.Today
        Public ReadOnly Property Den_ngay As Date = Date.Today
        ''' <summary>
        ''' Filled only by Load; the parameterless constructor leaves it empty.
        ''' </summary>
        Public ReadOnly Property ds_sukiens As New SukienTCCollection
        ''' <summary>
        ''' Set by inserts, removes, automatic placement and Huy_lich, and cleared only by SaveDB.
        ''' </summary>
        Public Property TKB_change As Boolean
        ' Days (eTHU) and classes (ID_lop_tc) the automatic placement may use; empty = all.
        Public Property Thu_xep_TKB As New ArrayList
        Public Property Lop_xep_TKB As New ArrayList
        ''' <summary>
        ''' Built in both constructors; the period constructor hands it the week plan kh.
        ''' </summary>
        Public ReadOnly Property lps As SuKien_TinChi_OISP

        ''' <summary>
        ''' Loads no period and no sessions, so Ky_dang_ky stays 0 and ds_sukiens is empty.
        ''' </summary>
        Public Sub New()
            _lps = New SuKien_TinChi_OISP()
        End Sub

        Public Sub New(Ky_dang_ky As Integer)
            _Ky_dang_ky = Ky_dang_ky
            ' At most the first matching period row is used; with none, the term fields keep their
            ' initial values and only the sessions are loaded.
            Dim dot As DataTable = Q("SELECT * FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = @k", P("@k", Ky_dang_ky))
            Dim kh As New KeHoachTuan_BLL()
            If dot.Rows.Count > 0 Then
                Dim r As DataRow = dot.Rows(0)
                _Hoc_ky = N(r("Hoc_ky")) : _Nam_hoc = Str(r("Nam_hoc"))
                If IsDate(r("Tu_ngay")) Then _Tu_ngay = CDate(r("Tu_ngay"))
                If IsDate(r("Den_ngay")) Then _Den_ngay = CDate(r("Den_ngay"))
                ' The first four characters of Nam_hoc give the starting year of the school year,
                ' used below when the period names no years.
                Dim nam As Integer = N(Left(_Nam_hoc, 4))
                ' Tu_nam and Den_nam fall back to that year and Den_tuan to 99 when not above 0,
                ' while Tu_tuan is passed as read.
                kh = New KeHoachTuan_BLL(If(N(r("Tu_nam")) > 0, N(r("Tu_nam")), nam), If(N(r("Den_nam")) > 0, N(r("Den_nam")), nam), N(r("Tu_tuan")), If(N(r("Den_tuan")) > 0, N(r("Den_tuan")), 99))
            End If
            ' With no period row kh stays the plan made by the parameterless constructor.
            _lps = New SuKien_TinChi_OISP(0, kh)
            ' Load runs last because its query filters on Ky_dang_ky, set above.
            Load()
        End Sub

        Private Sub Load()
            ' Both lists are emptied together, so every idx_sk handed out before this call no
            ' longer refers to the same session.
            ds_sukiens.Items.Clear() : ds_sukiens.Rows.Clear()
            ' With each session, the columns of its class that the planning list shows (scope from the first administrative class the class is open to);
            ' first as the class grids lay them out by position: 15 hidden keys, then Ky_hieu .. So_tiet_tuan, the three lecturers (grid columns 29-31), room and time.
            Dim dt As DataTable = Q("SELECT s.Tu_ngay, s.Den_ngay, sl.ID_he, he.Ten_he, sl.ID_khoa, kh.Ten_khoa, cn.ID_nganh, ng.Ten_nganh, sl.ID_chuyen_nganh, cn.Chuyen_nganh, dm.ID_bm AS ID_BM, bm.Bo_mon, sl.Khoa_hoc, l.ID_mon_tc, l.STT_lop AS idx_lop, " &
                "dm.Ky_hieu, dm.Ten_mon, m.So_tin_chi AS So_hoc_trinh, m.Ly_thuyet, m.Thuc_hanh, m.Bai_tap, m.Bai_tap_lon, ISNULL(m.Ly_thuyet,0) + ISNULL(m.Thuc_hanh,0) + ISNULL(m.Bai_tap,0) + ISNULL(m.Bai_tap_lon,0) AS Tong_tiet, " &
                "m.Ky_hieu_lop_tc, l.Ten_lop_hp AS Ten_lop_tc, l.So_sv_min, l.So_sv_max, l.So_tiet_tuan, gv.Ho_ten AS Giao_vien, gv2.Ho_ten AS Giao_vien2, gv3.Ho_ten AS Giao_vien3, p.So_phong AS Phong_hoc, " &
                "CONCAT(s.Tu_tuan, ' - ', s.Den_tuan) AS Giai_doan, CONCAT(CONVERT(NVARCHAR(10), s.Tu_ngay, 103), ' - ', CONVERT(NVARCHAR(10), s.Den_ngay, 103)) AS Thoi_gian, bm.ID_khoa AS ID_khoa_quan_ly, s.ID_cb, l.ID_cb2 AS ID_CB2, l.ID_cb3 AS ID_CB3, s.Ca_hoc, s.ID_lop_tc, " &
                "s.ID, l.Ten_lop_hp, l.STT_lop, l.Nhom_nganh, l.ID_lops, l.ID_lop_lt, l.isThuc_hanh, CASE WHEN l.isThuc_hanh = 1 THEN N'T.hành' ELSE N'L.Thuyết' END AS Tinh_chat, l.Lock_lop_tc, m.ID_co_so_dao_tao AS ID_co_so, CAST(0 AS BIT) AS Changed, CAST(0 AS BIT) AS isChangedHeSo, m.He_so, l.He_so_ngoai_gio, m.So_tin_chi_lt, m.So_tin_chi_th, l.Loai_lop, ISNULL(l.is_MienHoc, 0) AS Is_MienHoc, ISNULL(k.Hoc_tu_nguyen, 0) AS Tu_nguyen, ISNULL(sl.isLop_chat_luong_cao, 0) AS isLop_chat_luong_cao, l.So_tiet_tuan / 5 AS So_buoi_tuan, m.ID_mon, m.So_tin_chi, " &
                "s.Thu, s.Tiet, s.So_tiet, s.ID_phong, p.So_phong, gv.Ho_ten, s.Tu_tuan, s.Den_tuan, s.Loai_tiet, s.Da_xep_lich, " &
                "(SELECT COUNT(*) FROM STU_DanhSachLopTinChi d WHERE d.ID_lop_tc = l.ID_lop_tc AND ISNULL(d.Huy_dang_ky,0) = 0) AS Si_so, " &
                "(SELECT COUNT(*) FROM PLAN_LopTinChi_TC g WHERE g.ID_lop_lt = l.ID_lop_tc AND g.ID_lop_tc <> l.ID_lop_tc) AS So_nhom, " &
                "p.So_phong AS Ten_phong, CAST(0 AS BIT) AS Chon, l.ID_dts, l.ID_CB_dieuphoimon AS ID_CB_DieuPhoiMon, dp.Ho_ten AS Ho_ten_DieuPhoiMon, CAST(0 AS BIT) AS Changed " &
                "FROM PLAN_SukiensTinChi_TC s JOIN PLAN_LopTinChi_TC l ON l.ID_lop_tc = s.ID_lop_tc JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc JOIN dmMonHoc dm ON dm.ID_mon = m.ID_mon LEFT JOIN PLAN_HocKyDangKy_TC k ON k.Ky_dang_ky = m.Ky_dang_ky " &
                "LEFT JOIN dmPhongHoc p ON p.ID_phong = s.ID_phong LEFT JOIN PLAN_GiaoVien gv ON gv.ID_cb = s.ID_cb LEFT JOIN PLAN_GiaoVien gv2 ON gv2.ID_cb = l.ID_cb2 LEFT JOIN PLAN_GiaoVien gv3 ON gv3.ID_cb = l.ID_cb3 LEFT JOIN PLAN_GiaoVien dp ON dp.ID_cb = l.ID_CB_dieuphoimon " &
                "LEFT JOIN dmBoMon bm ON bm.ID_bm = dm.ID_bm LEFT JOIN STU_Lop sl ON sl.ID_lop = (SELECT MIN(pv.ID_lop) FROM PLAN_PhamViDangKyLop_TC pv WHERE pv.ID_lop_tc = l.ID_lop_tc) " &
                "LEFT JOIN dmHe he ON he.ID_he = sl.ID_he LEFT JOIN dmKhoa kh ON kh.ID_khoa = sl.ID_khoa LEFT JOIN dmChuyenNganh cn ON cn.ID_chuyen_nganh = sl.ID_chuyen_nganh LEFT JOIN dmNganh ng ON ng.ID_nganh = cn.ID_nganh " &
                "WHERE m.Ky_dang_ky = @k AND ISNULL(l.Huy_lop,0) = 0 ORDER BY dm.Ten_mon, l.STT_lop, s.ID",
                P("@k", Ky_dang_ky))
            ' idx_sk is not a database column; it is added here and set row by row below.
            dt.Columns.Add("idx_sk", GetType(Integer))
            ' Keeping the table lets Mapping clone the same schema later.
            ds_sukiens.Table = dt
            For Each r As DataRow In dt.Rows
                ' Count before the Add equals the position the session is about to get, so the
                ' third row gets idx_sk 2.
                r("idx_sk") = ds_sukiens.Count
                ' -1 is passed for Thu and Tiet, the same value every test here reads as unplaced
                ' (Thu < 0 or Tiet < 0); Da_xep_lich becomes True for any non-zero stored value.
                ds_sukiens.Items.Add(New ESSSu_kien With {.ID_lop_tc = N(r("ID_lop_tc")), .Thu = N(r("Thu"), -1), .Tiet = N(r("Tiet"), -1), .So_tiet = N(r("So_tiet")), .Ca_hoc = N(r("Ca_hoc")),
                    .ID_phong = N(r("ID_phong")), .ID_cb = Str(r("ID_cb")), .Tu_ngay = D(r("Tu_ngay")), .Den_ngay = D(r("Den_ngay")), .Loai_tiet = N(r("Loai_tiet")), .Da_xep_lich = N(r("Da_xep_lich")) <> 0})
                ' Added in the same pass as Items so position i in both lists stays the same
                ' session.
                ds_sukiens.Rows.Add(r)
            Next
        End Sub

        ''' <summary>
        ''' Turns a position into the database key of the session, which is what every UPDATE and
        ''' DELETE here uses.
        ''' </summary>
        Private Function ID(idx As Integer) As Integer
            Return N(ds_sukiens.Rows(idx)("ID"))
        End Function

        Public Function So_su_kien_chua_xep_lich() As Integer
            ' Only the day and period decide this count; the Da_xep_lich flag is not consulted.
            Return ds_sukiens.Items.Where(Function(s) s.Thu < 0 OrElse s.Tiet < 0).Count
        End Function

        ' ---- checks: another placed session of the period on that day with overlapping periods and dates ----
        Private Function Clashes(idx As Integer, Tu_ngay As Date, Den_ngay As Date, Thu As Integer, Tu_tiet As Integer, Den_tiet As Integer) As IEnumerable(Of Integer)
            ' Yields the index of every clashing session regardless of room, lecturer or class;
            ' KiemTraTKB decides which of these counts as a conflict.
            Return Enumerable.Range(0, ds_sukiens.Count).Where(Function(i)
                                                                   Dim o = ds_sukiens.Items(i)
                                                                   ' Periods overlap when the other block starts no
                                                                   ' later than Den_tiet and ends no earlier than
                                                                   ' Tu_tiet: a block at Tiet 2 with So_tiet 3 covers
                                                                   ' 2..4, so 4..5 clashes and 5..6 does not. So_tiet 0
                                                                   ' counts as one period, and an unset date (MinValue)
                                                                   ' on either side counts as overlapping any dates.
                                                                   Return i <> idx AndAlso o.Thu = Thu AndAlso o.Tiet >= 0 AndAlso o.Tiet <= Den_tiet AndAlso Tu_tiet <= o.Tiet + Math.Max(o.So_tiet, 1) - 1 AndAlso
                                                                       (o.Tu_ngay = Date.MinValue OrElse Tu_ngay = Date.MinValue OrElse (o.Tu_ngay.Date <= Den_ngay.Date AndAlso Tu_ngay.Date <= o.Den_ngay.Date))
                                                               End Function)
        End Function

        Private Function LopsOf(idx As Integer) As List(Of Integer)
            ' ID_lops is a comma list of administrative class ids; pieces that are not numeric are
            ' dropped, so "12,15," gives 12 and 15.
            Return Str(ds_sukiens.Rows(idx)("ID_lops")).Split(","c).Where(Function(x) IsNumeric(x)).Select(Function(x) CInt(x)).ToList
        End Function

        ' 0 = fits; 1 = the room is taken, 2 = the lecturer is busy, 3 = a class of it is busy (Msg says with what).
        Public Function KiemTraTKB(idx_sk As Integer, Tu_ngay As Date, Den_ngay As Date, Ca As Integer, Thu As Integer, Tu_tiet As Integer, Den_tiet As Integer, ID_phong As Object, ID_cb As Object, ByRef Msg As String) As Integer
            ' Cleared first so a result of 0 leaves Msg empty.
            Msg = ""
            Dim mine = LopsOf(idx_sk)
            ' Clashes arrive in load order and each is tested for room, then lecturer, then class,
            ' so the first clashing session decides the code; one sharing both room and lecturer
            ' reports 1.
            For Each i In Clashes(idx_sk, Tu_ngay, Den_ngay, Thu, Tu_tiet, Den_tiet)
                Dim o = ds_sukiens.Items(i), r = ds_sukiens.Rows(i)
                Dim what As String = Str(r("Ten_mon")) & " (" & Str(r("Ten_lop_hp")) & ")"
                ' Rooms are compared only when a room above 0 is given.
                If N(ID_phong) > 0 AndAlso o.ID_phong = N(ID_phong) Then Msg = "Trùng phòng " & Str(r("So_phong")) & " với " & what : Return 1
                ' A lecturer of "" or "0" means none and is never compared.
                If Str(ID_cb) <> "" AndAlso Str(ID_cb) <> "0" AndAlso o.ID_cb = Str(ID_cb) Then Msg = "Trùng giảng viên " & Str(r("Ho_ten")) & " với " & what : Return 2
                ' A class conflict needs no shared room or lecturer: the same credit class, or any
                ' administrative class common to both ID_lops lists.
                If o.ID_lop_tc = ds_sukiens.Items(idx_sk).ID_lop_tc OrElse LopsOf(i).Any(Function(x) mine.Contains(x)) Then Msg = "Trùng lịch lớp với " & what : Return 3
            Next
            Return 0
        End Function

        ' Places / changes session idx_sk and writes it. An ID_ca_hoc above 0 is stored as its shift; 0 (none) keeps Ca.
        Public Sub UpdateTKB(idx_sk As Integer, Ca As Integer, Thu As Integer, Tu_tiet As Integer, Den_tiet As Integer, ID_phong As Object, ID_cb As Object, Tu_ngay As Date, Den_ngay As Date, Optional ID_ca_hoc As Integer = -1)
            ' s is the object held in Items, so the changes below are seen at once by the checks
            ' and reports before Write stores them.
            Dim s = ds_sukiens.Items(idx_sk)
            ' The length comes from an inclusive range: periods 3 to 5 give So_tiet 3, and a
            ' reversed range still gives 1. With ID_ca_hoc left at -1, Ca is stored.
            s.Thu = Thu : s.Tiet = Tu_tiet : s.So_tiet = Math.Max(Den_tiet - Tu_tiet + 1, 1) : s.Ca_hoc = If(ID_ca_hoc > 0, ID_ca_hoc, Ca)
            ' A lecturer of "0" is kept as empty, which Write stores as NULL.
            s.ID_phong = N(ID_phong) : s.ID_cb = If(Str(ID_cb) = "0", "", Str(ID_cb))
            ' Passing MinValue for either date keeps the session's current date.
            If Tu_ngay <> Date.MinValue Then s.Tu_ngay = Tu_ngay
            If Den_ngay <> Date.MinValue Then s.Den_ngay = Den_ngay
            ' Passing Thu or Tu_tiet below 0 unplaces the session.
            s.Da_xep_lich = s.Thu >= 0 AndAlso s.Tiet >= 0
            ' Written straight away, so TKB_change is not touched.
            Write(idx_sk)
        End Sub

        Private Sub Write(idx As Integer)
            Dim s = ds_sukiens.Items(idx)
            ' Every placement field is written from the in-memory session, and Da_xep_lich is
            ' recomputed from Thu and Tiet rather than taken from the object; room 0, empty
            ' lecturer and MinValue dates become NULL. The class and Loai_tiet are not written.
            X("UPDATE PLAN_SukiensTinChi_TC SET Thu = @Thu, Tiet = @Tiet, So_tiet = @So_tiet, Ca_hoc = @Ca, ID_phong = @p, ID_cb = @c, Tu_ngay = @tu, Den_ngay = @den, Da_xep_lich = @da WHERE ID = @id",
              P("@Thu", s.Thu), P("@Tiet", s.Tiet), P("@So_tiet", s.So_tiet), P("@Ca", s.Ca_hoc), P("@p", If(s.ID_phong > 0, CType(s.ID_phong, Object), DBNull.Value)),
              P("@c", If(s.ID_cb = "", DBNull.Value, CType(s.ID_cb, Object))), P("@tu", If(s.Tu_ngay = Date.MinValue, DBNull.Value, CType(s.Tu_ngay, Object))),
              P("@den", If(s.Den_ngay = Date.MinValue, DBNull.Value, CType(s.Den_ngay, Object))), P("@da", s.Thu >= 0 AndAlso s.Tiet >= 0), P("@id", ID(idx)))
        End Sub

        Public Sub UpdateTKB_Phong(idx_sk As Integer, ID_phong As Integer)
            ' The room is stored as given; 0 or below is written as NULL.
            ds_sukiens.Items(idx_sk).ID_phong = ID_phong : Write(idx_sk)
        End Sub

        Public Sub UpdateTKB_CanBo(idx_sk As Integer, ID_cb As Object)
            ' "0" is treated as no lecturer, as in UpdateTKB.
            ds_sukiens.Items(idx_sk).ID_cb = If(Str(ID_cb) = "0", "", Str(ID_cb)) : Write(idx_sk)
        End Sub

        ' Sets the length of session idx_sk; Them = True adds one more session like it instead.
        Public Sub SuKiensTinChi_UpdateDB(idx_sk As Integer, So_tiet As Integer, Them As Boolean)
            ' The added session copies class, shift, room, lecturer, dates and Loai_tiet but
            ' starts unplaced; the original keeps its length.
            If Them Then
                Dim s = ds_sukiens.Items(idx_sk)
                SuKiensTinChi_InsertDB(New ESSSu_kien With {.ID_lop_tc = s.ID_lop_tc, .Thu = -1, .Tiet = -1, .So_tiet = So_tiet, .Ca_hoc = s.Ca_hoc, .ID_phong = s.ID_phong,
                    .ID_cb = s.ID_cb, .Tu_ngay = s.Tu_ngay, .Den_ngay = s.Den_ngay, .Loai_tiet = s.Loai_tiet})
                ' Reloading gives the new session an index; the query orders by subject, class
                ' number and ID, so it lands after its class's other sessions and every later
                ' index shifts by one.
                Load()
            Else
                ' Only the length changes here and no reload is needed, so indexes stay valid.
                ds_sukiens.Items(idx_sk).So_tiet = So_tiet : Write(idx_sk)
            End If
        End Sub

        ' Adds a session and gives back its ID.
        Public Function SuKiensTinChi_InsertDB(s As ESSSu_kien) As Integer
            ' Set although the row is written at once; the new session is not in ds_sukiens until
            ' Load runs.
            TKB_change = True
            ' SCOPE_IDENTITY in the same batch returns the ID of this insert; here a lecturer of
            ' "0" is also stored as NULL.
            Return N(mdlDb.S("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Ca_hoc, ID_phong, ID_cb, Tu_ngay, Den_ngay, Loai_tiet, Da_xep_lich) VALUES " &
                "(@l, @Thu, @Tiet, @So_tiet, @Ca, @p, @c, @tu, @den, @lt, @da); SELECT SCOPE_IDENTITY()", P("@l", s.ID_lop_tc), P("@Thu", s.Thu), P("@Tiet", s.Tiet), P("@So_tiet", s.So_tiet),
                P("@Ca", s.Ca_hoc), P("@p", If(s.ID_phong > 0, CType(s.ID_phong, Object), DBNull.Value)), P("@c", If(s.ID_cb = "" OrElse s.ID_cb = "0", DBNull.Value, CType(s.ID_cb, Object))),
                P("@tu", If(s.Tu_ngay = Date.MinValue, DBNull.Value, CType(s.Tu_ngay, Object))), P("@den", If(s.Den_ngay = Date.MinValue, DBNull.Value, CType(s.Den_ngay, Object))),
                P("@lt", s.Loai_tiet), P("@da", s.Thu >= 0 AndAlso s.Tiet >= 0)))
        End Function

        Public Function SuKiensTinChi_SuKienTaoLop_InsertDB(s As ESSSu_kien) As Integer
            ' Same insert under another name, kept for the screens that call it.
            Return SuKiensTinChi_InsertDB(s)
        End Function

        Public Function SuKiensTinChi_InsertDB_NienChe(s As ESSSu_kien) As Integer
            ' Same insert as SuKiensTinChi_InsertDB.
            Return SuKiensTinChi_InsertDB(s)
        End Function

        ' Removes session ID (idx_sk its index).
        Public Sub SuKiensTinChi_Remove(idx_sk As Integer, ID_su_kien As Integer)
            ' The row is found by ID_su_kien alone; the reload after it renumbers every later
            ' session.
            X("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID = @id", P("@id", ID_su_kien))
            Load()
            TKB_change = True
        End Sub

        Public Sub SaveDB()
            ' Writes every session, placed or not, one UPDATE each; this is what stores automatic
            ' placement and Huy_lich.
            For i As Integer = 0 To ds_sukiens.Count - 1
                Write(i)
            Next
            TKB_change = False
        End Sub

        ' Unplaces every session of the period in the database.
        Public Sub DeleteDB()
            ' Covers every class of the period's subjects, including cancelled ones, and keeps
            ' room, lecturer and dates.
            X("UPDATE PLAN_SukiensTinChi_TC SET Thu = -1, Tiet = -1, Da_xep_lich = 0 WHERE ID_lop_tc IN (SELECT l.ID_lop_tc FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc WHERE m.Ky_dang_ky = @k)",
              P("@k", Ky_dang_ky))
            ' Brings the in-memory sessions in line with the database update just made.
            Huy_lich()
        End Sub

        ''' <summary>
        ''' Changes memory only and sets TKB_change, so the unplacing reaches the database only
        ''' through SaveDB or DeleteDB.
        ''' </summary>
        Public Sub Huy_lich()
            For Each s As ESSSu_kien In ds_sukiens.Items
                s.Thu = -1 : s.Tiet = -1 : s.Da_xep_lich = False
            Next
            TKB_change = True
        End Sub

        ' Cells (X = day from the first teaching day, Y = period) where session idx can go without a clash over its dates.
        Public Function List_free_cell(idx As Integer) As ArrayList
            Dim res As New ArrayList
            Dim s = ds_sukiens.Items(idx)
            ' Days run over the whole week range set in EnumNConst, not over Thu_xep_TKB.
            For t As Integer = EnumNConst.Thu_bat_dau To EnumNConst.Thu_ket_thuc
                ' The last start period leaves room for the whole block: with 10 periods a day and
                ' So_tiet 3, p runs 0..7.
                For p As Integer = 0 To EnumNConst.So_tiet_ngay - Math.Max(s.So_tiet, 1)
                    Dim msg As String = ""
                    ' Each cell is checked with the session's own room, lecturer and dates, and
                    ' the session itself is never counted as its own clash.
                    If KiemTraTKB(idx, s.Tu_ngay, s.Den_ngay, s.Ca_hoc, t, p, p + Math.Max(s.So_tiet, 1) - 1, s.ID_phong, s.ID_cb, msg) = 0 Then res.Add(New Point(t - EnumNConst.Thu_bat_dau, p))
                Next
            Next
            Return res
        End Function

        ' Places the unplaced sessions (lecture or practice) of the chosen classes on the chosen days, first fitting shift start.
        Private Sub XepTuDong(thucHanh As Boolean)
            ' At least 1 so the Step below and the shift division never use zero.
            Dim perShift As Integer = Math.Max(EnumNConst.So_tiet_ca_TC, 1)
            ' The chosen days are tried in the order they were added to Thu_xep_TKB.
            Dim days As List(Of Integer) = If(Thu_xep_TKB IsNot Nothing AndAlso Thu_xep_TKB.Count > 0, Thu_xep_TKB.Cast(Of Object).Select(Function(o) N(o)).ToList,
                                              Enumerable.Range(EnumNConst.Thu_bat_dau, EnumNConst.Thu_ket_thuc - EnumNConst.Thu_bat_dau + 1).ToList)
            ' An empty list means every class, since the filter below applies only when it has
            ' items.
            Dim lops As List(Of Integer) = If(Lop_xep_TKB Is Nothing, New List(Of Integer), Lop_xep_TKB.Cast(Of Object).Select(Function(o) N(o)).ToList)
            For i As Integer = 0 To ds_sukiens.Count - 1
                Dim s = ds_sukiens.Items(i)
                ' Skips sessions already given a day and those of the other kind; the comparison
                ' is between the row's practice flag and thucHanh.
                If s.Thu >= 0 OrElse (N(ds_sukiens.Rows(i)("isThuc_hanh")) <> 0) <> thucHanh Then Continue For
                ' Lop_xep_TKB values are compared with the session's ID_lop_tc.
                If lops.Count > 0 AndAlso Not lops.Contains(s.ID_lop_tc) Then Continue For
                Dim done As Boolean = False
                For Each t In days
                    ' Only shift starts are tried: with 5 periods a shift, p is 0, 5 and so on,
                    ' and p = 5 becomes shift 1.
                    For p As Integer = 0 To EnumNConst.So_tiet_ngay - Math.Max(s.So_tiet, 1) Step perShift
                        Dim msg As String = ""
                        ' The first free start wins, day by day in order and then by period, using
                        ' the session's own room and lecturer.
                        If KiemTraTKB(i, s.Tu_ngay, s.Den_ngay, p \ perShift, t, p, p + Math.Max(s.So_tiet, 1) - 1, s.ID_phong, s.ID_cb, msg) = 0 Then
                            ' Placing in Items at once means later sessions in this same run clash
                            ' with it; nothing is written until SaveDB.
                            s.Thu = t : s.Tiet = p : s.Ca_hoc = p \ perShift : s.Da_xep_lich = True : done = True : TKB_change = True
                            Exit For
                        End If
                    Next
                    ' Stops the day loop once the session has a place; a session with no free
                    ' start stays unplaced.
                    If done Then Exit For
                Next
            Next
        End Sub

        Public Sub Xep_tu_dong_ly_thuyet()
            XepTuDong(False)
        End Sub

        Public Sub Xep_tu_dong_thuc_hanh()
            XepTuDong(True)
        End Sub

        ' Places lectures and practice groups and writes the places (the screen reloads the period from the database after it).
        Public Sub Tu_dong()
            ' Lectures go first so the practice groups are fitted around them; SaveDB then writes
            ' every session and clears TKB_change.
            XepTuDong(False) : XepTuDong(True) : SaveDB()
        End Sub

        ' ---- lists ----
        Private Function Sessions(pick As Func(Of DataRow, Boolean)) As DataTable
            ' pick sees the loaded rows, while Mapping overlays the current in-memory placement on
            ' what it returns.
            Dim idx = Enumerable.Range(0, ds_sukiens.Count).Where(Function(i) pick(ds_sukiens.Rows(i)))
            Return ds_sukiens.Mapping(idx)
        End Function

        ' Sessions of the lecture classes of a subject (ID_mon_tc).
        Public Function DanhSachLopTinChi(ID_mon_tc As Integer) As DataTable
            ' Only lecture classes (practice flag 0) of the subject.
            Return Luoi(Sessions(Function(r) N(r("ID_mon_tc")) = ID_mon_tc AndAlso N(r("isThuc_hanh")) = 0))
        End Function

        ' Sessions of the practice groups of a lecture class.
        Public Function DanhSachNhomTinChi(ID_lop_tc As Integer) As DataTable
            ' Practice groups are found through their ID_lop_lt link to the lecture class.
            Return Luoi(Sessions(Function(r) N(r("ID_lop_lt")) = ID_lop_tc AndAlso N(r("isThuc_hanh")) <> 0))
        End Function

        ' The sessions as the class grids show them: day from 2 (Thu), periods from 1 (Tu_tiet..Den_tiet), shift as CaID, none = empty; no room / lecturer = 0.
        Private Shared Function Luoi(dt As DataTable) As DataTable
            ' Their handlers test the tick as Chon = 1.
            If dt.Columns.Contains("Chon") Then dt.Columns.Remove("Chon")
            ' Chon comes back as an Integer column after the removal above; CaID, Tu_tiet and
            ' Den_tiet are added only if missing.
            For Each c In {"Chon", "CaID", "Tu_tiet", "Den_tiet"}
                If Not dt.Columns.Contains(c) Then dt.Columns.Add(c, GetType(Integer))
            Next
            For Each r As DataRow In dt.Rows
                ' A session counts as placed only when both day and period are set.
                Dim placed As Boolean = N(r("Thu"), -1) >= 0 AndAlso N(r("Tiet"), -1) >= 0
                r("Chon") = 0 : r("CaID") = r("Ca_hoc")
                ' A session at Thu 0, Tiet 0, So_tiet 3 shows as day 2, periods 1 to 3; an
                ' unplaced one gets an empty day and no periods.
                If placed Then r("Tu_tiet") = N(r("Tiet")) + 1 : r("Den_tiet") = N(r("Tiet")) + N(r("So_tiet")) : r("Thu") = N(r("Thu")) + 2 Else r("Thu") = DBNull.Value
                If IsDBNull(r("ID_phong")) Then r("ID_phong") = 0
                ' The lecturer key is text, so none is shown as the string "0".
                If IsDBNull(r("ID_cb")) Then r("ID_cb") = "0"
            Next
            Return dt
        End Function

        ' Sessions of every class of the period (Nothing) or of the subjects in the view / Ky_hieu given.
        Public Function DanhSachLopTinChi_TC(Optional filter As Object = Nothing) As DataTable
            ' Goes through Mapping without Luoi, so days and periods stay 0-based here.
            Return Sessions(MonFilter(filter))
        End Function

        Private Function MonFilter(filter As Object) As Func(Of DataRow, Boolean)
            ' Nothing or DBNull selects every session.
            If filter Is Nothing OrElse IsDBNull(filter) Then Return Function(r) True
            If TypeOf filter Is DataView Then
                ' A DataView selects the subjects whose ID_mon_tc appears in any of its rows.
                Dim ids As New HashSet(Of Integer)(CType(filter, DataView).Cast(Of DataRowView).Select(Function(v) N(v("ID_mon_tc"))))
                Return Function(r) ids.Contains(N(r("ID_mon_tc")))
            End If
            ' A numeric value selects one subject by ID_mon_tc, so the string "5" is read as an
            ' id, not as a code.
            If IsNumeric(filter) Then Return Function(r) N(r("ID_mon_tc")) = CInt(filter)
            Dim k As String = filter.ToString
            ' Any other text matches Ky_hieu exactly or the start of Ten_lop_hp, and an empty
            ' string matches everything.
            Return Function(r) k = "" OrElse Str(r("Ky_hieu")) = k OrElse Str(r("Ten_lop_hp")).StartsWith(k)
        End Function

        Public Function GetLopTinChi(ID_lop_tc As Integer) As ESSLopTinChi
            Dim dt As DataTable = Q("SELECT * FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = @l", P("@l", ID_lop_tc))
            ' An unknown class gives an empty object, not Nothing.
            If dt.Rows.Count = 0 Then Return New ESSLopTinChi
            Dim r As DataRow = dt.Rows(0)
            Return New ESSLopTinChi With {.ID_lop_tc = ID_lop_tc, .ID_mon_tc = N(r("ID_mon_tc")), .Ten_lop_hp = Str(r("Ten_lop_hp")), .STT_lop = N(r("STT_lop")), .ID_lops = Str(r("ID_lops")),
                .Tu_tuan = N(r("Tu_tuan")), .Den_tuan = N(r("Den_tuan")), .Tu_ngay = D(r("Tu_ngay")), .Den_ngay = D(r("Den_ngay")), .So_sv_max = N(r("So_sv_max")), .So_sv_min = N(r("So_sv_min")),
                .ID_lop_lt = N(r("ID_lop_lt")), .isThuc_hanh = N(r("isThuc_hanh")) <> 0, .ID_phong = N(r("ID_phong")), .ID_cb = Str(r("ID_cb")), .Ca_hoc = N(r("Ca_hoc")),
                .ID_dts = Str(r("ID_dts")), .ID_cb2 = Str(r("ID_cb2")), .ID_cb3 = Str(r("ID_cb3")), .ID_cb4 = Str(r("ID_cb4")), .ID_cb5 = Str(r("ID_cb5")), .ID_kh_mon = N(r("ID_kh_mon")), .Nhom_nganh = Str(r("Nhom_nganh")),
                .Nhom_chuyen_nganh = Str(r("Nhom_chuyen_nganh")), .Nhom_dang_ky = Str(r("Nhom_dang_ky")), .Loai_lop = N(r("Loai_lop")), .ID_lop_con = N(r("ID_lop_con")), .So_tiet_tuan = N(r("So_tiet_tuan"))}
        End Function

        ' Period blocks of a class's sessions: Thu, Tu_tiet, Den_tiet, So_tiet.
        Public Function Load_CapTiet_LopTinChi(ID_lop_tc As Integer) As DataTable
            ' Only placed blocks (Thu >= 0), with 0-based periods: Tiet 2 with So_tiet 3 gives
            ' Tu_tiet 2 and Den_tiet 4.
            Return Q("SELECT ID, Thu, Tiet AS Tu_tiet, Tiet + So_tiet - 1 AS Den_tiet, So_tiet, Ca_hoc FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = @l AND Thu >= 0 ORDER BY Thu, Tiet", P("@l", ID_lop_tc))
        End Function

        ' The subject plans of a term with their class scope (ID_lops of the plan's class).
        Public Function PLAN_KeHoachMon_LoadPhamVi(Hoc_ky As Integer, Nam_hoc As String) As DataTable
            ' Hoc_ky 0 means every term of the year, and a missing Nam_hoc is sent as "".
            Return Q("SELECT km.ID_kh_mon, km.ID_mon, km.ID_lop, l.Ten_lop, l.ID_he, l.ID_khoa, l.Khoa_hoc, l.ID_chuyen_nganh, l.ID_dt, km.So_hoc_trinh, km.Ly_thuyet, km.Thuc_hanh " &
                     "FROM PLAN_KeHoachMon km JOIN STU_Lop l ON l.ID_lop = km.ID_lop WHERE (@hk = 0 OR km.Hoc_ky = @hk) AND km.Nam_hoc = @nh", P("@hk", Hoc_ky), P("@nh", If(Nam_hoc, "")))
        End Function

        ' Splits the practice part of a lecture class into So_nhom groups (new practice classes linked by ID_lop_lt), copying its sessions and / or registrations when asked.
        Public Sub Edit_Nhom(ID_lop_tc As Integer, So_nhom As Integer, SaoChepSuKien As Boolean, SaoChepDangKy As Boolean, RuleOrderBy As Boolean)
            ' The lecture class supplies the name, weeks, dates, scope and size for each new
            ' group.
            Dim lt As ESSLopTinChi = GetLopTinChi(ID_lop_tc)
            ' Existing groups are counted so numbering continues after them; So_nhom at or below
            ' that count creates nothing.
            Dim have As Integer = N(mdlDb.S("SELECT COUNT(*) FROM PLAN_LopTinChi_TC WHERE ID_lop_lt = @l", P("@l", ID_lop_tc)))
            Dim mon As New MonTinChi_Bussines()
            ' Registered students in name or code order; the order decides which group each one
            ' joins below.
            Dim sv As List(Of String) = Q("SELECT d.ID_sv FROM STU_DanhSachLopTinChi d JOIN STU_HoSoSinhVien h ON h.ID_sv = d.ID_sv WHERE d.ID_lop_tc = @l AND ISNULL(d.Huy_dang_ky,0) = 0 ORDER BY " &
                                           If(RuleOrderBy, "h.Ma_sv", "h.Ho_ten"), P("@l", ID_lop_tc)).Rows.Cast(Of DataRow).Select(Function(r) Str(r(0))).ToList
            ' With 1 group already and So_nhom 3, groups 2 and 3 are added, named with " - N2" and
            ' " - N3".
            For g As Integer = have + 1 To So_nhom
                ' The size is split evenly plus one, so a class of 50 split into 3 gets 17 per
                ' group.
                Dim th As New ESSLopTinChi With {.ID_mon_tc = lt.ID_mon_tc, .ID_lop_lt = ID_lop_tc, .isThuc_hanh = True, .Ten_lop_hp = lt.Ten_lop_hp & " - N" & g, .STT_lop = g,
                    .ID_lops = lt.ID_lops, .Tu_tuan = lt.Tu_tuan, .Den_tuan = lt.Den_tuan, .Tu_ngay = lt.Tu_ngay, .Den_ngay = lt.Den_ngay, .So_sv_max = If(So_nhom > 0, lt.So_sv_max \ So_nhom + 1, 0)}
                Dim id As Integer = mon.ThemMoi_ESSLopTinChi(th)
                If SaoChepSuKien Then
                    ' Each group gets copies of every session of the lecture class, unplaced and
                    ' with Loai_tiet 1.
                    X("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Ca_hoc, Tu_ngay, Den_ngay, Tu_tuan, Den_tuan, Tu_nam, Den_nam, Loai_tiet, Da_xep_lich) " &
                      "SELECT @n, -1, -1, So_tiet, Ca_hoc, Tu_ngay, Den_ngay, Tu_tuan, Den_tuan, Tu_nam, Den_nam, 1, 0 FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = @l", P("@n", id), P("@l", ID_lop_tc))
                End If
                If SaoChepDangKy AndAlso So_nhom > 0 Then
                    ' Students are dealt out in turn: with 7 students and 3 groups, group 1 gets
                    ' positions 0, 3 and 6.
                    For k As Integer = g - 1 To sv.Count - 1 Step So_nhom
                        X("INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Huy_dang_ky, Duyet) VALUES (@sv, @l, 0, 1)", P("@sv", sv(k)), P("@l", id))
                    Next
                End If
            Next
            ' Reloads so the new groups' sessions get indexes; earlier indexes no longer apply.
            Load()
        End Sub

        ' ---- timetable tables, as the timetable views lay them out: STT and the head columns, one row per room / lecturer / class
        ' (key), then a column "<day>.<period>" (both from 0) for each period of the week up to the last one taken; a cell names
        ' the session held then (class, room, lecturer), ending in vbLf for a practice group and in vbCr for a locked class ----
        Private Function Tkb(pick As Func(Of DataRow, Boolean), key As String, ParamArray head As String()) As DataTable
            ' Only placed sessions, taken through Mapping so in-memory placement counts.
            Dim dt As DataTable = Sessions(Function(r) pick(r) AndAlso N(r("Thu"), -1) >= 0 AndAlso N(r("Tiet"), -1) >= 0)
            Dim t As New DataTable
            t.Columns.Add("STT", GetType(Integer))
            For Each h In head : t.Columns.Add(h) : Next
            ' The period columns reach the latest end of any session: a block at Tiet 3 with
            ' So_tiet 2 gives 5 columns per day, 0 to 4; with no session there are none.
            Dim last As Integer = dt.Rows.Cast(Of DataRow).Select(Function(r) N(r("Tiet")) + N(r("So_tiet"))).DefaultIfEmpty(0).Max()
            ' All seven days, 0 to 6, get the same number of period columns.
            For d As Integer = 0 To 6
                For p As Integer = 0 To last - 1 : t.Columns.Add(d & "." & p) : Next
            Next
            ' One row per key value, ordered by the first head field of its first session;
            ' Ten_giaovien is read from Ho_ten.
            For Each g In dt.Rows.Cast(Of DataRow).GroupBy(Function(r) Str(r(key))).OrderBy(Function(x) Str(x.First()(If(head(0) = "Ten_giaovien", "Ho_ten", head(0)))))
                Dim row As DataRow = t.NewRow
                ' STT counts from 1 in row order.
                row("STT") = t.Rows.Count + 1
                For Each h In head : row(h) = Str(g.First()(If(h = "Ten_giaovien", "Ho_ten", h))) : Next
                For Each r In g
                    ' Empty names are left out of the joined text, so a session without room shows
                    ' only class and lecturer.
                    Dim txt As String = String.Join(" - ", {Str(r("Ten_lop_tc")), Str(r("Ten_phong")), Str(r("Ho_ten"))}.Where(Function(x) x <> "")) &
                        If(N(r("isThuc_hanh")) <> 0, vbLf, "") & If(N(r("Lock_lop_tc")) <> 0, vbCr, "")
                    For p As Integer = N(r("Tiet")) To N(r("Tiet")) + N(r("So_tiet")) - 1
                        Dim c As String = N(r("Thu")) & "." & p
                        ' Sessions sharing a cell are joined with ", "; a day outside 0 to 6 has
                        ' no column and is skipped.
                        If t.Columns.Contains(c) Then row(c) = If(IsDBNull(row(c)), "", row(c) & ", ") & txt
                    Next
                Next
                t.Rows.Add(row)
            Next
            Return t
        End Function

        ' The period's credit classes as the class timetable screens lay them out, one row each: 15 key columns (hidden there),
        ' the subject and class fields, lecturers, rooms and times of its sessions, ID_phong, ID_cb, Giai_doan, then one column
        ' "T<week of year>" per week the screens head (a Monday-Sunday span of the period, "H" where the class has sessions)
        ' and the administrative classes, then the class's first and last day.
        Public Function Baocao_TKB_Lop(Optional filter As Object = Nothing) As DataTable
            Dim dt As New DataTable
            For Each c In {"ID_lop_tc", "ID_mon_tc", "idx_lop", "ID_mon", "ID_lop_lt", "isThuc_hanh", "STT_lop", "ID_lops", "ID_he", "ID_khoa", "ID_nganh", "ID_chuyen_nganh", "Khoa_hoc", "ID_khoa_quan_ly", "Ky_dang_ky",
                             "Ky_hieu", "Ten_mon", "So_hoc_trinh", "Ly_thuyet", "Thuc_hanh", "Bai_tap", "Bai_tap_lon", "Tong_tiet", "Ky_hieu_lop_tc", "Ten_lop_tc", "So_sv_min", "So_sv_max", "So_tiet_tuan", "Ca_hoc",
                             "Giao_vien", "Phong_hoc", "Thoi_gian", "ID_phong", "ID_cb", "Giai_doan"}
                ' Columns starting with ID_ are Integer except ID_lops and ID_cb, and so are
                ' idx_lop, Khoa_hoc and Ky_dang_ky; all others are text.
                dt.Columns.Add(c, If(c.StartsWith("ID_") AndAlso c <> "ID_lops" AndAlso c <> "ID_cb" OrElse c = "idx_lop" OrElse c = "Khoa_hoc" OrElse c = "Ky_dang_ky", GetType(Integer), GetType(String)))
            Next
            Dim weeks As New List(Of Tuple(Of Integer, Date, Date))
            ' Spans are built from Tu_ngay forward; pre marks where the current span starts.
            Dim tuan As Integer = DatePart(DateInterval.WeekOfYear, Tu_ngay), pre As Date = Tu_ngay, cur As Date = Tu_ngay.AddDays(1)
            While cur <= Den_ngay
                ' WeekOfYear changes on Sunday here, so a span closes on the Sunday whose week
                ' differs: from a Monday start, Monday to the next Sunday becomes one span.
                If tuan <> DatePart(DateInterval.WeekOfYear, cur) AndAlso cur.DayOfWeek = DayOfWeek.Sunday Then
                    weeks.Add(Tuple.Create(tuan, pre, cur))
                    ' The next span starts on the Monday after; days after the last closing Sunday
                    ' up to Den_ngay belong to no span.
                    cur = cur.AddDays(1) : pre = cur : tuan = DatePart(DateInterval.WeekOfYear, cur)
                End If
                cur = cur.AddDays(1)
            End While
            For Each w In weeks : dt.Columns.Add("T" & w.Item1, GetType(String)) : Next
            dt.Columns.Add("Ten_lop_sinh_hoat", GetType(String)) : dt.Columns.Add("Tu_ngay", GetType(Date)) : dt.Columns.Add("Den_ngay", GetType(Date))
            ' Administrative classes with their faculty and major, looked up by the ids in each
            ' class's ID_lops.
            Dim lops As Dictionary(Of Integer, DataRow) = Q("SELECT l.ID_lop, l.Ten_lop, l.ID_he, l.ID_khoa, l.Khoa_hoc, l.ID_chuyen_nganh, cn.ID_nganh FROM STU_Lop l LEFT JOIN dmChuyenNganh cn ON cn.ID_chuyen_nganh = l.ID_chuyen_nganh").Rows.Cast(Of DataRow).ToDictionary(Function(r) N(r("ID_lop")))
            Dim rooms As Dictionary(Of Integer, String) = Q("SELECT ID_phong, So_phong FROM dmPhongHoc").Rows.Cast(Of DataRow).ToDictionary(Function(r) N(r("ID_phong")), Function(r) Str(r("So_phong")))
            ' Lecturers are grouped by id first, so a repeated id keeps the first name.
            Dim gvs As Dictionary(Of String, String) = Q("SELECT ID_cb, Ho_ten FROM PLAN_GiaoVien").Rows.Cast(Of DataRow).GroupBy(Function(r) Str(r("ID_cb"))).ToDictionary(Function(g) g.Key, Function(g) Str(g.First()("Ho_ten")))
            Dim pick = MonFilter(filter)
            ' Read from the classes, not from ds_sukiens, so a class with no session also gets a
            ' row when no filter is given.
            For Each c As DataRow In Q("SELECT l.ID_lop_tc, l.ID_mon_tc, m.ID_mon, l.ID_lop_lt, l.isThuc_hanh, l.STT_lop, l.ID_lops, bm.ID_khoa AS ID_khoa_quan_ly, dm.Ky_hieu, dm.Ten_mon, m.So_tin_chi, m.Ly_thuyet, m.Thuc_hanh, " &
                                       "m.Bai_tap, m.Bai_tap_lon, m.Ky_hieu_lop_tc, l.Ten_lop_hp, l.So_sv_min, l.So_sv_max, l.So_tiet_tuan, l.Ca_hoc, l.Tu_ngay, l.Den_ngay FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc " &
                                       "JOIN dmMonHoc dm ON dm.ID_mon = m.ID_mon LEFT JOIN dmBoMon bm ON bm.ID_bm = dm.ID_bm WHERE m.Ky_dang_ky = @k AND ISNULL(l.Huy_lop,0) = 0 ORDER BY dm.Ten_mon, l.STT_lop", P("@k", Ky_dang_ky)).Rows
                Dim id As Integer = N(c("ID_lop_tc"))
                Dim idx = Enumerable.Range(0, ds_sukiens.Count).Where(Function(i) ds_sukiens.Items(i).ID_lop_tc = id).ToList
                ' A class with sessions is skipped when none passes the filter; one without
                ' sessions is kept only when filter is Nothing.
                If idx.Count > 0 AndAlso Not idx.Any(Function(i) pick(ds_sukiens.Rows(i))) OrElse idx.Count = 0 AndAlso filter IsNot Nothing Then Continue For
                Dim sks = idx.Select(Function(i) ds_sukiens.Items(i)).ToList
                ' Placed sessions sorted by day then period, the order the time and room columns
                ' list them.
                Dim placed = sks.Where(Function(s) s.Thu >= 0 AndAlso s.Tiet >= 0).OrderBy(Function(s) s.Thu).ThenBy(Function(s) s.Tiet).ToList
                Dim lopIds = Str(c("ID_lops")).Split(","c).Where(Function(x) IsNumeric(x) AndAlso lops.ContainsKey(CInt(x))).Select(Function(x) lops(CInt(x))).ToList
                ' The first known administrative class supplies the scope fields; with none they
                ' stay empty.
                Dim first As DataRow = lopIds.FirstOrDefault
                Dim r As DataRow = dt.NewRow
                For Each f In {"ID_lop_tc", "ID_mon_tc", "ID_mon", "ID_lop_lt", "STT_lop", "ID_lops", "ID_khoa_quan_ly", "Ky_hieu", "Ten_mon", "Ly_thuyet", "Thuc_hanh", "Bai_tap", "Bai_tap_lon", "Ky_hieu_lop_tc", "So_sv_min", "So_sv_max", "So_tiet_tuan", "Ca_hoc", "Tu_ngay", "Den_ngay"}
                    r(f) = c(f)
                Next
                ' idx_lop gets the credit-class id here, and the practice flag is stored as text.
                r("idx_lop") = id : r("isThuc_hanh") = Str(c("isThuc_hanh")) : r("Ky_dang_ky") = Ky_dang_ky
                r("So_hoc_trinh") = Str(c("So_tin_chi")) : r("Ten_lop_tc") = c("Ten_lop_hp")
                r("Tong_tiet") = N(c("Ly_thuyet")) + N(c("Thuc_hanh")) + N(c("Bai_tap")) + N(c("Bai_tap_lon"))
                If first IsNot Nothing Then
                    For Each f In {"ID_he", "ID_khoa", "ID_nganh", "ID_chuyen_nganh", "Khoa_hoc"} : r(f) = first(f) : Next
                End If
                ' Lecturers come from every session of the class, placed or not; rooms and times
                ' below use placed sessions only.
                r("Giao_vien") = String.Join(vbCrLf, sks.Where(Function(s) gvs.ContainsKey(s.ID_cb)).Select(Function(s) gvs(s.ID_cb)).Distinct)
                r("Phong_hoc") = String.Join(vbCrLf, placed.Where(Function(s) rooms.ContainsKey(s.ID_phong)).Select(Function(s) rooms(s.ID_phong)).Distinct)
                ' Thu 0 with Tiet 0 and So_tiet 3 reads "Thứ 2(T1-3)"; the CHU_NHAT day reads "Chủ
                ' nhật".
                r("Thoi_gian") = String.Join(vbCrLf, placed.Select(Function(s) If(s.Thu = eTHU.CHU_NHAT, "Chủ nhật", "Thứ " & (s.Thu + 2)) & "(T" & (s.Tiet + 1) & "-" & (s.Tiet + s.So_tiet) & ")"))
                ' The first session in load order with a room (and, below, with a lecturer)
                ' supplies the key.
                If sks.Any(Function(s) s.ID_phong > 0) Then r("ID_phong") = sks.First(Function(s) s.ID_phong > 0).ID_phong
                If sks.Any(Function(s) s.ID_cb <> "") Then r("ID_cb") = sks.First(Function(s) s.ID_cb <> "").ID_cb
                For Each w In weeks
                    ' A week gets "H" when any placed session's dates overlap its span; a session
                    ' with an unset end date never overlaps.
                    If placed.Any(Function(s) s.Tu_ngay <= w.Item3 AndAlso s.Den_ngay >= w.Item2) Then r("T" & w.Item1) = "H"
                Next
                r("Ten_lop_sinh_hoat") = String.Join(", ", lopIds.Select(Function(l) Str(l("Ten_lop"))))
                dt.Rows.Add(r)
            Next
            Return dt
        End Function

        Public Function Baocao_TKB_Lop_TinChi(Optional filter As Object = Nothing) As DataTable
            Return Tkb(MonFilter(filter), "ID_lop_tc", "Ten_lop_tc", "Ten_mon", "Ky_hieu")
        End Function

        ' The period's classes as the placement-by-hand grid lays them out (its FormatFlexGrid reads each caption as "header;width",
        ' an empty header hides the column): 22 columns of the class, then a slot "<day from 2>_<shift from 1>_<period from 1>" for
        ' the periods 1-10 of Thứ 2 .. CN (shift 1 = periods 1-5), naming the room (or "x") where a session of the class sits.
        Public Function Baocao_Xep_TKB_Lop(Optional filter As Object = Nothing) As DataTable
            Dim dt As New DataTable
            ' An entry "name;" splits into two parts and gets the hidden caption ";0"; three parts
            ' give "header;width". The first 13 are hidden, the other 9 shown.
            For Each c In {"ID_lop_tc;", "ID_mon_tc;", "ID_khoa_quan_ly;", "Nhom_nganh;", "ID_lop_lt;", "ID_lops;", "STT_lop;", "So_sv_min;", "So_sv_max;", "ID_phong;", "ID_cb;", "Ky_dang_ky;", "idx_lop;",
                           "Ky_hieu;Mã học phần;70", "Ten_mon;Tên học phần;150", "Ten_lop_tc;Lớp tín chỉ;90", "So_hoc_trinh;Số tín chỉ;40", "So_tiet_tuan;Số tiết/tuần;45", "Si_so;Sĩ số;40",
                           "Giao_vien;Giảng viên;110", "Phong_hoc;Phòng học;60", "Thoi_gian;Thời gian;90"}
                Dim f = c.Split(";"c)
                dt.Columns.Add(New DataColumn(f(0), If(f(0).StartsWith("ID_") AndAlso f(0) <> "ID_lops" AndAlso f(0) <> "ID_cb" OrElse f(0) = "Ky_dang_ky" OrElse f(0) = "idx_lop", GetType(Integer), GetType(String))) With {.Caption = If(f.Length > 2, f(1) & ";" & f(2), ";0")})
            Next
            For d As Integer = 0 To 6
                For p As Integer = 0 To 9
                    ' Day index d = 0 and period index p = 6 give the column "2_2_7" headed "Thứ
                    ' 2_Chiều_7"; seven days of ten periods make 70 slots.
                    dt.Columns.Add(New DataColumn((d + 2) & "_" & (p \ 5 + 1) & "_" & (p + 1), GetType(String)) With {.Caption = If(d = eTHU.CHU_NHAT, "CN", "Thứ " & (d + 2)) & "_" & If(p < 5, "Sáng", "Chiều") & "_" & (p + 1) & ";22"})
                Next
            Next
            ' One row per class that has a session passing the filter; a class with no session
            ' does not appear.
            For Each g In Sessions(MonFilter(filter)).Rows.Cast(Of DataRow).GroupBy(Function(e) N(e("ID_lop_tc")))
                Dim r As DataRow = dt.NewRow, c As DataRow = g.First()
                For Each f In {"ID_lop_tc", "ID_mon_tc", "Nhom_nganh", "ID_lop_lt", "ID_lops", "STT_lop", "So_sv_min", "So_sv_max", "Ky_hieu", "Ten_mon", "Ten_lop_tc", "So_hoc_trinh", "So_tiet_tuan", "Si_so"}
                    r(f) = c(f)
                Next
                ' Here idx_lop holds the class id, the group key.
                r("ID_khoa_quan_ly") = N(c("ID_khoa_quan_ly")) : r("Ky_dang_ky") = Ky_dang_ky : r("idx_lop") = g.Key
                Dim placed = g.Where(Function(e) N(e("Thu"), -1) >= 0 AndAlso N(e("Tiet"), -1) >= 0).ToList
                r("Giao_vien") = String.Join(", ", g.Select(Function(e) Str(e("Ho_ten"))).Where(Function(e) e <> "").Distinct)
                r("Phong_hoc") = String.Join(", ", placed.Select(Function(e) Str(e("So_phong"))).Where(Function(e) e <> "").Distinct)
                r("Thoi_gian") = String.Join(", ", placed.Select(Function(e) If(N(e("Thu")) = eTHU.CHU_NHAT, "CN", "Thứ " & (N(e("Thu")) + 2)) & "(T" & (N(e("Tiet")) + 1) & "-" & (N(e("Tiet")) + N(e("So_tiet"))) & ")"))
                For Each e In placed
                    ' Slots stop at the tenth period: Tiet 8 with So_tiet 3 fills periods 8 and 9
                    ' only, and So_tiet 0 fills one.
                    For p As Integer = N(e("Tiet")) To Math.Min(N(e("Tiet")) + Math.Max(N(e("So_tiet")), 1) - 1, 9)
                        Dim col As String = (N(e("Thu")) + 2) & "_" & (p \ 5 + 1) & "_" & (p + 1)
                        ' A later session of the class on the same slot overwrites the earlier
                        ' one.
                        If dt.Columns.Contains(col) Then r(col) = If(Str(e("So_phong")) <> "", Str(e("So_phong")), "x")
                    Next
                Next
                dt.Rows.Add(r)
            Next
            Return dt
        End Function

        Public Function Baocao_TKB_phong() As DataTable
            ' One row per room across every session that has a room.
            Return Tkb(Function(r) N(r("ID_phong")) > 0, "ID_phong", "Ten_phong")
        End Function

        Public Function Baocao_TKB_TheoPhong(ID_phong As Object) As DataTable
            ' Keeps only the sessions in the given room, compared as numbers.
            Return Tkb(Function(r) N(r("ID_phong")) = N(ID_phong), "ID_phong", "Ten_phong")
        End Function

        ' Sessions in the rooms of a building.
        Public Function Baocao_TKB_Nha(ID_nha As Object) As DataTable
            ' The building's rooms are read once into a set and the sessions filtered by it.
            Dim rooms As New HashSet(Of Integer)(Q("SELECT ID_phong FROM dmPhongHoc WHERE ID_nha = @n", P("@n", N(ID_nha))).Rows.Cast(Of DataRow).Select(Function(r) N(r(0))))
            Return Tkb(Function(r) rooms.Contains(N(r("ID_phong"))), "ID_phong", "Ten_phong")
        End Function

        ' Sessions of one lecturer (Nothing = every session with a lecturer).
        Public Function Baocao_TKB_giaovien(ID_cb As Object) As DataTable
            ' Lecturer ids are compared as text; the Ten_giaovien column is filled from Ho_ten
            ' inside Tkb.
            Return Tkb(Function(r) Str(r("ID_cb")) <> "" AndAlso (ID_cb Is Nothing OrElse Str(r("ID_cb")) = Str(ID_cb)), "ID_cb", "Ten_giaovien")
        End Function
    End Class
End Namespace
