' Places and unplaces the in-memory sessions of credit classes on the week grid and draws week
' grids of them. It also reads lecturer timetables and teaching units from the database, and
' stores and checks the exams of year-plan classes. The placement methods work on the shared
' ds_sukiens list by index and set TKB_change whenever a placement changes. Sched does no checking
' of its own, so Able_to_Sched is the test for a slot, and UnSched_lop reverses Sched. The three
' CheckExist queries cover the two exam inserts, and room rows are tied to an exam by the ID that
' ToChucThi_NienChe_Insert returns.
Imports System.Data.SqlClient
Imports ESS.Objects

Namespace ESS.Bussines
    ' Manual placement by class and subject, teaching schedules, and the exams of the year-plan classes
    ' (MARK_ToChucThi_NienChe: one exam; Mark_ToChucThiChiTiet_NienChe: its rooms and invigilators).
    Partial Public Class Scheduling_TC_Bussines
        ' -1 when session idx can start at thu/tiet, else the index of a session it would clash with.
        Public Function Able_to_Sched(idx As Integer, thu As Integer, tiet As Integer) As Integer
            ' The candidate slot runs from tiet to tiet + So_tiet - 1, and a length of zero counts
            ' as one period; e.g. tiet 3 with So_tiet 2 asks Clashes about periods 3..4 on day
            ' thu, within the session's own date range.
            Dim s = ds_sukiens.Items(idx)
            Dim mine = LopsOf(idx)
            For Each i In Clashes(idx, s.Tu_ngay, s.Den_ngay, thu, tiet, tiet + Math.Max(s.So_tiet, 1) - 1)
                Dim o = ds_sukiens.Items(i)
                ' A candidate clashes when it shares the room (only if this session has one), the
                ' lecturer (only if set) or any administrative class, or when it is the same
                ' credit class. The first such index is returned, so the caller learns of one
                ' clash, not all of them.
                If (s.ID_phong > 0 AndAlso o.ID_phong = s.ID_phong) OrElse (s.ID_cb <> "" AndAlso o.ID_cb = s.ID_cb) OrElse
                   (o.ID_lop_tc <> s.ID_lop_tc AndAlso LopsOf(i).Any(Function(x) mine.Contains(x))) OrElse o.ID_lop_tc = s.ID_lop_tc Then Return i
            Next
            Return -1
        End Function

        Public Sub Sched(idx As Integer, thu As Integer, tiet As Integer)
            Dim s = ds_sukiens.Items(idx)
            ' Ca_hoc is the shift index by integer division: with 3 periods per shift, period 4
            ' falls in shift 1. The Max keeps a zero constant from dividing by zero. No clash
            ' check is made here.
            s.Thu = thu : s.Tiet = tiet : s.Ca_hoc = tiet \ Math.Max(EnumNConst.So_tiet_ca_TC, 1) : s.Da_xep_lich = True
            TKB_change = True
        End Sub

        ' Unplaces the sessions of class ID_lop_tc covering thu/tiet.
        Public Function UnSched_lop(ID_lop_tc As Integer, thu As Integer, tiet As Integer) As Boolean
            Dim done As Boolean = False
            For Each s As ESSSu_kien In ds_sukiens.Items
                ' A session matches when it starts at or before tiet and runs past it, so any
                ' period it covers unplaces it: Tiet 2 with So_tiet 3 covers 2, 3 and 4. Unplaced
                ' sessions (Tiet -1) never match, and several sessions of the class may be
                ' unplaced at once.
                If s.ID_lop_tc = ID_lop_tc AndAlso s.Thu = thu AndAlso s.Tiet >= 0 AndAlso s.Tiet <= tiet AndAlso tiet < s.Tiet + Math.Max(s.So_tiet, 1) Then
                    ' -1 for both Thu and Tiet is the unplaced state that Grid skips.
                    s.Thu = -1 : s.Tiet = -1 : s.Da_xep_lich = False : done = True
                End If
            Next
            ' TKB_change is set only when something was actually unplaced, and the return value
            ' tells the caller the same.
            If done Then TKB_change = True
            Return done
        End Function

        ' Week grid (rows = periods, columns Thu2 .. CN) of the placed sessions picked.
        Private Function Grid(pick As Func(Of Integer, Boolean)) As DataTable
            Dim dt As New DataTable
            dt.Columns.Add("Tiet", GetType(String))
            ' Day columns are named by display day, e.g. day 0 becomes column Thu2. Column 0 holds
            ' the period label, hence the +1 offset used below.
            For t As Integer = EnumNConst.Thu_bat_dau To EnumNConst.Thu_ket_thuc : dt.Columns.Add("Thu" & (t + 2), GetType(String)) : Next
            For p As Integer = 0 To EnumNConst.So_tiet_ngay - 1 : dt.Rows.Add("Tiết " & (p + 1)) : Next
            For i As Integer = 0 To ds_sukiens.Count - 1
                Dim s = ds_sukiens.Items(i)
                ' Sessions outside the configured days, unplaced ones and those that pick rejects
                ' are left out. pick gets the index so it can read both Items and Rows.
                If s.Thu < EnumNConst.Thu_bat_dau OrElse s.Thu > EnumNConst.Thu_ket_thuc OrElse s.Tiet < 0 OrElse Not pick(i) Then Continue For
                Dim r = ds_sukiens.Rows(i)
                ' A session fills every period it spans, clipped at the last period of the day so
                ' that a long session near the end cannot index past the rows.
                For p As Integer = s.Tiet To Math.Min(s.Tiet + Math.Max(s.So_tiet, 1) - 1, EnumNConst.So_tiet_ngay - 1)
                    Dim col As Integer = s.Thu - EnumNConst.Thu_bat_dau + 1
                    ' Two sessions in one cell are stacked on separate lines as class name - room
                    ' number instead of overwriting each other.
                    dt.Rows(p)(col) = If(Str(dt.Rows(p)(col)) = "", "", Str(dt.Rows(p)(col)) & vbCrLf) & Str(r("Ten_lop_hp")) & " - " & Str(r("So_phong"))
                Next
            Next
            Return dt
        End Function

        ' The sessions of every class sharing an administrative class with ID_lop_tc (what a placement of it must avoid).
        Public Function Lich_lop(ID_lop_tc As Integer) As DataTable
            ' The administrative classes are taken from the first session of the class. When the
            ' class has no session, mine is empty and the grid shows nothing.
            Dim idx As Integer = ds_sukiens.Items.FindIndex(Function(s) s.ID_lop_tc = ID_lop_tc)
            Dim mine As List(Of Integer) = If(idx >= 0, LopsOf(idx), New List(Of Integer))
            ' The class's own sessions are always included. Others come in when they share any
            ' administrative class with it, which is the set a new placement of this class would
            ' clash with.
            Return Grid(Function(i) ds_sukiens.Items(i).ID_lop_tc = ID_lop_tc OrElse LopsOf(i).Any(Function(x) mine.Contains(x)))
        End Function

        Public Function Lich_mon(ID_mon_tc As Integer) As DataTable
            ' Same grid, picking the sessions whose row carries that subject's ID_mon_tc.
            Return Grid(Function(i) N(ds_sukiens.Rows(i)("ID_mon_tc")) = ID_mon_tc)
        End Function

        ' Unplaced sessions of the subject's classes (idx_sk; idx_lop = their class).
        Public Function List_sukien_chua_xeplich_lop(ID_mon_tc As Integer) As DataTable
            ' The Thu < 0 filter keeps only unplaced sessions. idx_lop copies ID_lop_tc so the
            ' caller can group sessions by their class.
            Dim dt As DataTable = Sessions(Function(r) N(r("ID_mon_tc")) = ID_mon_tc AndAlso N(r("Thu")) < 0)
            dt.Columns.Add("idx_lop", GetType(Integer))
            For Each r As DataRow In dt.Rows
                r("idx_lop") = N(r("ID_lop_tc"))
                If N(r("Thu")) >= 0 Then r.Delete()
            Next
            ' AcceptChanges commits any rows deleted in the loop, so they leave the table before
            ' it is returned.
            dt.AcceptChanges()
            Return dt
        End Function

        Private Shared Function LichGiang(where As String, ParamArray ps() As SqlParameter) As DataTable
            ' Stored day and period are 0-based: the SELECT shows Thu + 2 as the display day and
            ' Tiet + 1 .. Tiet + So_tiet as the periods, so Thu 0, Tiet 0, So_tiet 3 reads as day
            ' 2, periods 1-3. Only placed sessions of classes that are not cancelled are listed.
            ' where is appended to the WHERE text as given, while its values travel in ps.
            Return Q("SELECT s.ID, l.Ten_lop_hp, dm.Ten_mon, s.Thu + 2 AS Thu, s.Tiet + 1 AS Tu_tiet, s.Tiet + s.So_tiet AS Den_tiet, s.Tu_tuan, s.Den_tuan, s.Tu_ngay, s.Den_ngay, p.So_phong, gv.Ma_cb, gv.Ho_ten, bm.ID_khoa " &
                "FROM PLAN_SukiensTinChi_TC s JOIN PLAN_LopTinChi_TC l ON l.ID_lop_tc = s.ID_lop_tc JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc JOIN PLAN_HocKyDangKy_TC k ON k.Ky_dang_ky = m.Ky_dang_ky " &
                "JOIN dmMonHoc dm ON dm.ID_mon = m.ID_mon LEFT JOIN dmBoMon bm ON bm.ID_bm = dm.ID_bm LEFT JOIN dmPhongHoc p ON p.ID_phong = s.ID_phong LEFT JOIN PLAN_GiaoVien gv ON gv.ID_cb = s.ID_cb " &
                "WHERE s.Thu >= 0 AND ISNULL(l.Huy_lop,0) = 0 AND " & where & " ORDER BY s.Thu, s.Tiet, gv.Ho_ten", ps)
        End Function

        ' The teaching units (PLAN_SuKienTinChi_TC_KhauBai: one per session and week) of a school year on a day (Thu as 2..8; 0 = all)
        ' in weeks Tu_tuan..Den_tuan, for a faculty (0 = all): their week, lecturers, lesson, periods and room, with the session's day and periods.
        Public Function HienThi_LichGiang_TuTuanDenTuan(Nam_hoc As String, Thu As Object, Tu_tuan As Object, Den_tuan As Object, ID_khoa As Object) As DataTable
            ' Thu arrives as a display day and is compared as @thu - 2. A value of 0 turns off the
            ' day and faculty filters, and a Den_tuan of 0 becomes 99 so the week range has no
            ' end. Periods are the unit's own theory plus practice counts, with a missing count
            ' taken as 0, and the room is the unit's room, not the session's.
            Return Q("SELECT kb.ID, kh.Ten_khoa, dm.Ten_mon, l.Ten_lop_hp, g1.Ho_ten AS Ho_ten1, g2.Ho_ten AS Ho_ten2, g3.Ho_ten AS Ho_ten3, kb.Tuan_thu, s.Thu + 2 AS Thu, s.Tiet + 1 AS Tu_tiet, " &
                "ISNULL(kb.So_tiet_lt,0) + ISNULL(kb.So_tiet_th,0) AS So_tiet, p.So_phong, b.Ten_bai, ht.Ten_hinh_thuc AS Hinh_thuc, bm.ID_khoa " &
                "FROM PLAN_SuKienTinChi_TC_KhauBai kb JOIN PLAN_SukiensTinChi_TC s ON s.ID = kb.ID_su_kien JOIN PLAN_LopTinChi_TC l ON l.ID_lop_tc = s.ID_lop_tc " &
                "JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc JOIN PLAN_HocKyDangKy_TC k ON k.Ky_dang_ky = m.Ky_dang_ky JOIN dmMonHoc dm ON dm.ID_mon = m.ID_mon " &
                "LEFT JOIN dmBoMon bm ON bm.ID_bm = dm.ID_bm LEFT JOIN STU_Khoa kh ON kh.ID_khoa = bm.ID_khoa LEFT JOIN dmPhongHoc p ON p.ID_phong = kb.ID_phong_lich_giang " &
                "LEFT JOIN PLAN_GiaoVien g1 ON g1.ID_cb = kb.ID_cb LEFT JOIN PLAN_GiaoVien g2 ON g2.ID_cb = kb.ID_cb_2 LEFT JOIN PLAN_GiaoVien g3 ON g3.ID_cb = kb.ID_cb_3 " &
                "LEFT JOIN PLAN_ChuongTrinhDaoTaoChiTiet_KhauBai b ON b.ID = kb.ID_khau_bai LEFT JOIN dmHinhThucHoc ht ON ht.ID_hinh_thuc = s.ID_hinh_thuc_giang " &
                "WHERE s.Thu >= 0 AND ISNULL(l.Huy_lop,0) = 0 AND k.Nam_hoc = @nh AND (@thu = 0 OR s.Thu = @thu - 2) AND kb.Tuan_thu BETWEEN @tu AND @den AND (@k = 0 OR bm.ID_khoa = @k) " &
                "ORDER BY kb.Tuan_thu, s.Thu, s.Tiet, g1.Ho_ten",
                P("@nh", If(Nam_hoc, "")), P("@thu", N(Thu)), P("@tu", N(Tu_tuan)), P("@den", If(N(Den_tuan) = 0, 99, N(Den_tuan))), P("@k", N(ID_khoa)))
        End Function

        ' The same for one week ("" year = this object's period), as a view (its caller exports the grid's DataSource.Table).
        Public Function HienThi_LichGiang_TheoTuan(Nam_hoc As String, Thu As Object, Tuan As Object, ID_khoa As Object) As DataView
            ' With no school year the query keys on the registration period Ky_dang_ky and reads
            ' sessions, not teaching units, whose week span contains Tuan. With a year it calls
            ' the range query with Tuan as both ends.
            If String.IsNullOrEmpty(Nam_hoc) Then
                Return LichGiang("m.Ky_dang_ky = @ky AND (@thu = 0 OR s.Thu = @thu - 2) AND (@t = 0 OR (s.Tu_tuan <= @t AND s.Den_tuan >= @t)) AND (@k = 0 OR bm.ID_khoa = @k)",
                                 P("@ky", Ky_dang_ky), P("@thu", N(Thu)), P("@t", N(Tuan)), P("@k", N(ID_khoa))).DefaultView
            End If
            Return HienThi_LichGiang_TuTuanDenTuan(Nam_hoc, Thu, Tuan, Tuan, ID_khoa).DefaultView
        End Function

        ' ---- exams of the year-plan classes ----
        Public Function ToChucThi_NienChe_Insert(Hoc_ky As Object, Nam_hoc As String, ID_mon As Object, Cap_tiet As String, Dot_thi As String, Lan_thi As String, Hinh_thuc_thi As String,
                                                 Ngay_thi As String, Gio_thi As String, ID_lop As Integer) As Integer
            ' SCOPE_IDENTITY returns the new exam's ID, which ToChucThiChiTiet_NienChe_Insert
            ' needs as ID_thi for its rooms. CDate throws when Ngay_thi is not a parseable date,
            ' so no row is written then.
            Return N(mdlDb.S("INSERT INTO MARK_ToChucThi_NienChe (Hoc_ky, Nam_hoc, ID_mon, Cap_tiet, Dot_thi, Lan_thi, Hinh_thuc_thi, Ngay_thi, Gio_thi, ID_lop) " &
                "VALUES (@hk, @nh, @m, @ct, @dt, @lt, @ht, @ng, @g, @l); SELECT SCOPE_IDENTITY()", P("@hk", N(Hoc_ky)), P("@nh", If(Nam_hoc, "")), P("@m", N(ID_mon)), P("@ct", If(Cap_tiet, "")),
                P("@dt", N(Dot_thi)), P("@lt", N(Lan_thi)), P("@ht", If(Hinh_thuc_thi, "")), P("@ng", CDate(Ngay_thi)), P("@g", If(Gio_thi, "")), P("@l", ID_lop)))
        End Function

        Public Function ToChucThiChiTiet_NienChe_Insert(ID_thi As Integer, ID_phong As Object, ID_giao_vien As Object, Ghi_chu As String) As Integer
            ' An invigilator given as 0 is stored as an empty string rather than as the number.
            Return N(mdlDb.S("INSERT INTO Mark_ToChucThiChiTiet_NienChe (ID_thi, ID_phong, ID_giao_vien, Ghi_chu) VALUES (@t, @p, @g, @gc); SELECT SCOPE_IDENTITY()",
                P("@t", ID_thi), P("@p", N(ID_phong)), P("@g", If(Str(ID_giao_vien) = "0", "", Str(ID_giao_vien))), P("@gc", If(Ghi_chu, ""))))
        End Function

        ' True when the room already hosts an exam on that date in that period pair.
        Public Function ToChucThiNienChe_CheckExist(Cap_tiet As String, Ngay_thi As Date, ID_phong As Integer) As Boolean
            ' CAST AS DATE makes the match ignore the time of day, so any exam in that room on the
            ' same date with the same Cap_tiet counts, whatever its Gio_thi.
            Return N(mdlDb.S("SELECT COUNT(*) FROM MARK_ToChucThi_NienChe t JOIN Mark_ToChucThiChiTiet_NienChe c ON c.ID_thi = t.ID_thi WHERE t.Cap_tiet = @ct AND CAST(t.Ngay_thi AS DATE) = @d AND c.ID_phong = @p",
                             P("@ct", If(Cap_tiet, "")), P("@d", Ngay_thi.Date), P("@p", ID_phong))) > 0
        End Function

        Public Function ToChucThiNienChe_CheckExist_GiaoVien(Cap_tiet As String, Ngay_thi As Date, ID_giao_vien As Object) As Boolean
            ' Same day-and-period test as above, matched on the invigilator instead of the room.
            ' The ID is compared as text.
            Return N(mdlDb.S("SELECT COUNT(*) FROM MARK_ToChucThi_NienChe t JOIN Mark_ToChucThiChiTiet_NienChe c ON c.ID_thi = t.ID_thi WHERE t.Cap_tiet = @ct AND CAST(t.Ngay_thi AS DATE) = @d AND c.ID_giao_vien = @g",
                             P("@ct", If(Cap_tiet, "")), P("@d", Ngay_thi.Date), P("@g", Str(ID_giao_vien)))) > 0
        End Function

        ' True when the class already has that subject's exam of that round and sitting.
        Public Function ToChucThiNienChe_CheckExist_MonThi(Hoc_ky As Object, Nam_hoc As String, ID_mon As Object, ID_lop As Integer, Dot_thi As String, Lan_thi As String) As Boolean
            ' All six keys must match, so a different Dot_thi or Lan_thi of the same subject for
            ' the class is not a duplicate.
            Return N(mdlDb.S("SELECT COUNT(*) FROM MARK_ToChucThi_NienChe WHERE Hoc_ky = @hk AND Nam_hoc = @nh AND ID_mon = @m AND ID_lop = @l AND Dot_thi = @dt AND Lan_thi = @lt",
                             P("@hk", N(Hoc_ky)), P("@nh", If(Nam_hoc, "")), P("@m", N(ID_mon)), P("@l", ID_lop), P("@dt", N(Dot_thi)), P("@lt", N(Lan_thi)))) > 0
        End Function

        ''' <summary>
        ''' Shared SELECT for the exam lists. Buoi_thi is morning for Cap_tiet '1' or '2' and
        ''' afternoon for every other value. Callers append a WHERE right after the trailing space.
        ''' </summary>
        Private Const ThiNC As String = "SELECT t.ID_thi, t.Hoc_ky, t.Nam_hoc, t.ID_mon, m.Ten_mon, t.ID_lop, l.Ten_lop, t.Cap_tiet, t.Dot_thi, t.Lan_thi, t.Hinh_thuc_thi, t.Ngay_thi, t.Gio_thi, " &
            "CASE WHEN t.Cap_tiet IN ('1','2') THEN N'Sáng' ELSE N'Chiều' END AS Buoi_thi FROM MARK_ToChucThi_NienChe t JOIN dmMonHoc m ON m.ID_mon = t.ID_mon JOIN STU_Lop l ON l.ID_lop = t.ID_lop "

        Public Function ToChucThi_NienChe_DanhSach(Hoc_ky As Object, Nam_hoc As String, Tu_ngay As String, Den_ngay As String) As DataTable
            ' Ngay_thi may carry a time, so the upper bound is the last second of Den_ngay, which
            ' keeps exams later that day inside the range.
            Return Q(ThiNC & "WHERE t.Hoc_ky = @hk AND t.Nam_hoc = @nh AND t.Ngay_thi BETWEEN @a AND @b ORDER BY t.Ngay_thi, t.Cap_tiet", P("@hk", N(Hoc_ky)), P("@nh", If(Nam_hoc, "")),
                     P("@a", CDate(Tu_ngay).Date), P("@b", CDate(Den_ngay).Date.AddDays(1).AddSeconds(-1)))
        End Function

        ' Every exam room of the term with its exam (Phong_thi = room number).
        Public Function ToChucThiChiTiet_NienChe_Load_List(Hoc_ky As Object, Nam_hoc As String) As DataTable
            ' ThiNC becomes a subquery filtered by term. The inner join to the detail table leaves
            ' out exams that have no room rows yet, while the left joins keep rows whose room or
            ' invigilator is missing.
            Return Q("SELECT c.ID_thi_ct, x.*, c.ID_phong, p.So_phong AS Phong_thi, p.So_phong AS Ten_phong, c.ID_giao_vien, gv.Ho_ten FROM (" & ThiNC & "WHERE t.Hoc_ky = @hk AND t.Nam_hoc = @nh) x " &
                     "JOIN Mark_ToChucThiChiTiet_NienChe c ON c.ID_thi = x.ID_thi LEFT JOIN dmPhongHoc p ON p.ID_phong = c.ID_phong LEFT JOIN PLAN_GiaoVien gv ON gv.ID_cb = c.ID_giao_vien ORDER BY x.Ngay_thi, p.So_phong",
                     P("@hk", N(Hoc_ky)), P("@nh", If(Nam_hoc, "")))
        End Function

        Public Function ToChucThiChiTiet_NienChe_DanhSach(ID_thi As Integer) As DataTable
            ' Phong_thi and Ten_phong both carry the room number, giving callers either column
            ' name.
            Return Q("SELECT c.ID_thi_ct, c.ID_thi, c.ID_phong, p.So_phong AS Phong_thi, p.So_phong AS Ten_phong, c.ID_giao_vien, gv.Ho_ten FROM Mark_ToChucThiChiTiet_NienChe c " &
                     "LEFT JOIN dmPhongHoc p ON p.ID_phong = c.ID_phong LEFT JOIN PLAN_GiaoVien gv ON gv.ID_cb = c.ID_giao_vien WHERE c.ID_thi = @t ORDER BY p.So_phong", P("@t", ID_thi))
        End Function

        ' Exam rooms (rooms not closed to exams) with their exam capacity.
        Public Function TCTPhong_HienThi_DanhSach() As DataTable
            ' No filter is applied. Rooms without a building still appear through the left join,
            ' ordered by building name and then by room.
            Return Q("SELECT p.ID_phong, p.So_phong AS Ten_phong, p.Suc_chua, p.ID_nha, n.Ten_nha FROM dmPhongHoc p LEFT JOIN dmToaNha n ON n.ID_nha = p.ID_nha ORDER BY n.Ten_nha, p.So_phong")
        End Function
    End Class
End Namespace
