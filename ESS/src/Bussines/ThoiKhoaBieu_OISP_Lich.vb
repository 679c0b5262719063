' Builds the timetable views of one registration period from the in-memory session list listSuKien
' and from database queries. It also keeps class and session records consistent after edits, saves
' the sessions and places unplaced ones automatically. Busy tables for a room or lecturer read
' indexes (mBusyPhong, mBusyGv) that are built on first lookup and dropped by Auto, so they show
' placements as of their last build. The list methods either project listSuKien into DataTables or
' run SQL scoped by a period, and ToanTruong shares one query text among the whole-school, week,
' faculty and department lists. The normalisation methods rewrite class weeks, dates and periods a
' week, and session dates and shifts, from the stored sessions rather than from listSuKien.
Imports System.Data.SqlClient
Imports ESS.Objects

Namespace ESS.Bussines
    ' The timetable's views (busy tables of a room / lecturer, whole-school and per-unit lists), normalisation of classes
    ' after edits, saving and automatic placement.
    Partial Public Class ThoiKhoaBieu_OISP
        ''' <summary>
        ''' Room id to its placed sessions; Nothing until first needed, and reset by Auto so the
        ''' next lookup rebuilds it from listSuKien.
        ''' </summary>
        Private mBusyPhong As Dictionary(Of Integer, List(Of Su_kienModel))
        ''' <summary>
        ''' Upper-cased lecturer id to placed sessions; sessions with an empty ID_cb never enter it.
        ''' </summary>
        Private mBusyGv As Dictionary(Of String, List(Of Su_kienModel))

        ' Index of the placed sessions by room, for the busy tables.
        Public Sub KhoiTaoLichPhongHoc()
            ' Only placed sessions with a positive room id are kept, so unplaced sessions and room
            ' 0 never show as busy; a room missing from the keys has no placed sessions.
            mBusyPhong = listSuKien.Where(Function(s) s.isXep AndAlso s.ID_phong > 0).GroupBy(Function(s) s.ID_phong).ToDictionary(Function(g) g.Key, Function(g) g.ToList)
        End Sub

        ''' <summary>
        ''' Indexes placed sessions by lecturer, keyed in upper case so that lookups through OfGv
        ''' match ID_cb whatever its letter case.
        ''' </summary>
        Public Sub KhoiTaoLichGiaoVien()
            mBusyGv = listSuKien.Where(Function(s) s.isXep AndAlso s.ID_cb <> "").GroupBy(Function(s) s.ID_cb.ToUpperInvariant).ToDictionary(Function(g) g.Key, Function(g) g.ToList)
        End Sub

        ''' <summary>
        ''' Builds the index on first use; a room with no sessions gets a fresh empty list rather
        ''' than Nothing, so callers can filter the result directly.
        ''' </summary>
        Private Function OfPhong(ID_phong As Integer) As List(Of Su_kienModel)
            If mBusyPhong Is Nothing Then KhoiTaoLichPhongHoc()
            Dim l As List(Of Su_kienModel) = Nothing
            Return If(mBusyPhong.TryGetValue(ID_phong, l), l, New List(Of Su_kienModel))
        End Function

        ''' <summary>
        ''' Works like OfPhong for a lecturer: a Nothing id is treated as empty, and since empty ids
        ''' are not indexed it yields an empty list.
        ''' </summary>
        Private Function OfGv(ID_cb As String) As List(Of Su_kienModel)
            If mBusyGv Is Nothing Then KhoiTaoLichGiaoVien()
            Dim l As List(Of Su_kienModel) = Nothing
            Return If(mBusyGv.TryGetValue(If(ID_cb, "").ToUpperInvariant, l), l, New List(Of Su_kienModel))
        End Function

        ' Rows = periods (Tiet, 1-based), columns T.0 .. T.6 = Monday .. Sunday holding the sessions there; So_phong / Ho_ten name the owner.
        Private Function BusyTable(items As IEnumerable(Of Su_kienModel), tiets As DataTable, owner As String, ownerCol As String) As DataTable
            Dim dt As New DataTable
            dt.Columns.Add("Tiet", GetType(Integer))
            For d As Integer = 0 To 6 : dt.Columns.Add("T." & d, GetType(String)) : Next
            dt.Columns.Add(ownerCol, GetType(String))
            ' One row per row of tiets when it has any, otherwise the default number of periods a
            ' day.
            Dim n As Integer = If(tiets IsNot Nothing AndAlso tiets.Rows.Count > 0, tiets.Rows.Count, EnumNConst.So_tiet_ngay)
            For p As Integer = 0 To n - 1
                ' Row p holds period p (0-based in the sessions) and shows p + 1 in Tiet; every
                ' row carries the owner's name in ownerCol.
                dt.Rows.Add(p + 1) : dt.Rows(p)(ownerCol) = owner
            Next
            For Each s As Su_kienModel In items
                ' Sessions with a day outside Monday..Sunday have no column and are skipped.
                If s.Thu < eTHU.THU_HAI OrElse s.Thu > eTHU.CHU_NHAT Then Continue For
                ' Fills each period the session covers, at least one even when So_tiet is 0, and
                ' stops at the last row: Tiet 3 with So_tiet 2 fills rows 3 and 4 (shown as
                ' periods 4 and 5); with n = 4 only row 3.
                For p As Integer = s.Tiet To Math.Min(s.Tiet + Math.Max(s.So_tiet, 1) - 1, n - 1)
                    Dim cell As String = Str(dt.Rows(p)("T." & s.Thu))
                    ' Several sessions in one cell are stacked one per line, each as subject -
                    ' class (Tfrom-to weeks).
                    dt.Rows(p)("T." & s.Thu) = If(cell = "", "", cell & vbCrLf) & s.Ten_mon & " - " & s.Ten_lop_tc & " (T" & s.Tu_tuan & "-" & s.Den_tuan & ")"
                Next
            Next
            Return dt
        End Function

        Private Function PhongTen(ID_phong As Integer) As String
            Return bllPhongHoc.Tim_Ten_phong(ID_phong)
        End Function

        ' A room's sessions in one week of the period.
        Public Function LichBanPhongHoc(Tuan_thu As Integer, ID_phong As Integer) As DataTable
            ' Keeps sessions whose week span includes Tuan_thu: a session of weeks 2-8 is shown
            ' for week 5 but not for week 9.
            Return BusyTable(OfPhong(ID_phong).Where(Function(s) s.Tu_tuan <= Tuan_thu AndAlso Tuan_thu <= s.Den_tuan), dtGioHoc, PhongTen(ID_phong), "So_phong")
        End Function

        Public Function LichBanPhongHoc(Tu_tuan As Integer, Den_tuan As Integer, ID_phong As Integer) As DataTable
            ' Closed-interval overlap: a session of weeks 5-10 counts for the range 1-5 because it
            ' shares week 5.
            Return BusyTable(OfPhong(ID_phong).Where(Function(s) s.Tu_tuan <= Den_tuan AndAlso Tu_tuan <= s.Den_tuan), dtGioHoc, PhongTen(ID_phong), "So_phong")
        End Function

        ' Between two dates, on the given period rows; LienTuc = also sessions that only touch the range.
        Public Function LichBanPhongHoc(Tu_ngay As Date, Den_ngay As Date, ID_phong As Integer, dtTiets As DataTable, LocPhongTrong As Boolean, LienTuc As Boolean) As DataTable
            ' Only the date parts are compared, so a session ending on Den_ngay at any hour still
            ' overlaps; the rows follow dtTiets instead of dtGioHoc.
            Return BusyTable(OfPhong(ID_phong).Where(Function(s) s.Tu_ngay.Date <= Den_ngay.Date AndAlso Tu_ngay.Date <= s.Den_ngay.Date), dtTiets, PhongTen(ID_phong), "So_phong")
        End Function

        Public Function LichBanPhongHocFullGiaiDoan(ID_phong As Integer, Tu_tuan As Integer, Den_tuan As Integer, Tiet_bat_dau As Integer, Tiet_ket_thuc As Integer) As DataTable
            ' Besides the week overlap, the session's periods Tiet..Tiet + So_tiet - 1 must meet
            ' Tiet_bat_dau..Tiet_ket_thuc: Tiet 2 with So_tiet 3 covers 2-4 and is kept for the
            ' range 4-6.
            Return BusyTable(OfPhong(ID_phong).Where(Function(s) s.Tu_tuan <= Den_tuan AndAlso Tu_tuan <= s.Den_tuan AndAlso s.Tiet <= Tiet_ket_thuc AndAlso s.Tiet + s.So_tiet - 1 >= Tiet_bat_dau),
                             dtGioHoc, PhongTen(ID_phong), "So_phong")
        End Function

        Public Function LichBanTheoPhongHocFullGiaiDoan(ID_phong As Integer, khTuan As KeHoachTuan_BLL) As DataTable
            ' Covers the dates of the week plan from its first to its last day.
            Return LichBanPhongHoc(khTuan.MinDate, khTuan.MaxDate, ID_phong, dtGioHoc, False, True)
        End Function

        ' A lecturer's sessions in a week (ID_bm kept by the screens for their titles).
        Public Function LichBanGiaoVien(Tuan_thu As Integer, ID_cb As String, ID_bm As Integer) As DataTable
            ' The lecturer id matches regardless of letter case through OfGv; a lecturer who is
            ' not found gives a table with an empty Ho_ten.
            Return BusyTable(OfGv(ID_cb).Where(Function(s) s.Tu_tuan <= Tuan_thu AndAlso Tuan_thu <= s.Den_tuan), dtGioHoc, GvTen(ID_cb), "Ho_ten")
        End Function

        Public Function LichBanGiaoVienFullGiaiDoan(Tu_ngay As Date, Den_ngay As Date, ID_cb As String, ID_bm As Object, dtTiets As DataTable, Optional LienTuc As Boolean = False) As DataTable
            ' Date-part overlap as in the room version, on the period rows of dtTiets.
            Return BusyTable(OfGv(ID_cb).Where(Function(s) s.Tu_ngay.Date <= Den_ngay.Date AndAlso Tu_ngay.Date <= s.Den_ngay.Date), dtTiets, GvTen(ID_cb), "Ho_ten")
        End Function

        Public Function LichBanTheoGiaoVienFullGiaiDoan(ID_cb As String, khTuan As KeHoachTuan_BLL) As DataTable
            ' ID_bm is passed as 0 and the periods come from dtGioHoc.
            Return LichBanGiaoVienFullGiaiDoan(khTuan.MinDate, khTuan.MaxDate, ID_cb, 0, dtGioHoc)
        End Function

        Private Function GvTen(ID_cb As String) As String
            Dim gv = bllGiaoVien.TimGiaoVien(ID_cb)
            ' An id with no lecturer found gives an empty name instead of failing.
            Return If(gv Is Nothing, "", gv.Ho_ten)
        End Function

        Public Function DanhSachPhongHoc() As DataTable
            Return bllPhongHoc.DanhSachPhongHoc()
        End Function

        Public Function DanhSachGiaoVien() As DataTable
            Return New GiangVien_BLL(True).DanhSachGiangVien(0)
        End Function

        ' ---- timetable lists: one row per session of the period ----
        Private Function Lich(pick As Func(Of Su_kienModel, Boolean)) As DataTable
            ' Projects the sessions chosen by pick into a flat table; the values given to Rows.Add
            ' must keep the order of the columns added here: fifteen integers, nine strings, two
            ' dates and two flags.
            Dim dt As New DataTable
            For Each c In {"ID", "ID_lop_tc", "ID_mon", "Thu", "Tiet", "So_tiet", "Tu_tuan", "Den_tuan", "Tu_nam", "Den_nam", "ID_phong", "Ca_hoc", "Loai_tiet", "STT_lop", "ID_co_so"}
                dt.Columns.Add(c, GetType(Integer))
            Next
            For Each c In {"Ten_lop_tc", "Ten_mon", "Ma_hoc_phan", "So_phong", "ID_cb", "Ma_cb", "Ho_ten", "ID_lops", "Ghi_chu"} : dt.Columns.Add(c, GetType(String)) : Next
            dt.Columns.Add("Tu_ngay", GetType(Date)) : dt.Columns.Add("Den_ngay", GetType(Date)) : dt.Columns.Add("isXep", GetType(Boolean)) : dt.Columns.Add("Locked", GetType(Boolean))
            For Each s As Su_kienModel In listSuKien.Where(pick)
                ' ID_lops is flattened to a comma list, and a date left at Date.MinValue is stored
                ' as DBNull.
                dt.Rows.Add(s.ID, s.ID_lop_tc, s.ID_mon, s.Thu, s.Tiet, s.So_tiet, s.Tu_tuan, s.Den_tuan, s.Tu_nam, s.Den_nam, s.ID_phong, s.Ca_hoc, s.Loai_tiet, s.STT_lop, s.ID_co_so,
                            s.Ten_lop_tc, s.Ten_mon, s.Ma_hoc_phan, s.So_phong, s.ID_cb, s.Ma_cb, s.Ho_ten, String.Join(",", s.ID_lops), s.Ghi_chu,
                            If(s.Tu_ngay = Date.MinValue, CType(DBNull.Value, Object), s.Tu_ngay), If(s.Den_ngay = Date.MinValue, CType(DBNull.Value, Object), s.Den_ngay), s.isXep, s.Locked)
            Next
            Return dt
        End Function

        ' The credit classes of the scope, one row each as the simple timetable edits them: the class's fields, the dates of its
        ' sessions and one column Thu_0..Thu_6 per day holding its sessions then as "from-to,room", joined by ";".
        Public Function LoadThoiKhoaBieu_TheoPhamVi() As DataTable
            ' Reads the non-cancelled classes of the current period with their subject, and as
            ' Si_so the count of registrations not cancelled.
            Dim dt As DataTable = Q("SELECT CAST(0 AS BIT) AS Chon, l.ID_lop_tc, l.ID_mon_tc, l.STT_lop, l.Ten_lop_hp AS Ten_lop_tc, l.So_sv_max, l.Ghi_chu, l.ID_cb, l.Hoc_ky_vao_diem, l.Nam_hoc_vao_diem, " &
                "l.isHien_thi_tren_cong, l.ID_dts, l.ID_lops, dm.Ky_hieu, dm.Ten_mon, dm.Ten_viet_tat, m.So_tin_chi, dm.ID_bm, " &
                "(SELECT COUNT(*) FROM STU_DanhSachLopTinChi d WHERE d.ID_lop_tc = l.ID_lop_tc AND ISNULL(d.Huy_dang_ky,0) = 0) AS Si_so " &
                "FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc JOIN dmMonHoc dm ON dm.ID_mon = m.ID_mon WHERE m.Ky_dang_ky = @k AND ISNULL(l.Huy_lop,0) = 0 ORDER BY dm.Ten_mon, l.STT_lop",
                P("@k", mKy_dang_ky))
            dt.Columns.Add("Tu_ngay", GetType(Date)) : dt.Columns.Add("Den_ngay", GetType(Date))
            For d As Integer = 0 To 6 : dt.Columns.Add("Thu_" & d, GetType(String)) : Next
            ' The scope is the set of classes bllLopTinChi lists now; rows outside it are dropped.
            Dim scope As New HashSet(Of Integer)(bllLopTinChi.GetListLopTinChi.Select(Function(x) x.ID_lop_tc))
            ' dt.Select() gives a snapshot array, so rows can be deleted inside the loop; they
            ' only leave the table at AcceptChanges.
            For Each r As DataRow In dt.Select()
                Dim id As Integer = N(r("ID_lop_tc"))
                If Not scope.Contains(id) Then r.Delete() : Continue For
                ' The dates span every session of the class that has a date, placed or not; with
                ' none, Tu_ngay and Den_ngay stay null.
                Dim sks = listSuKien.Where(Function(x) x.ID_lop_tc = id AndAlso x.Tu_ngay > Date.MinValue).ToList
                If sks.Count > 0 Then r("Tu_ngay") = sks.Min(Function(x) x.Tu_ngay) : r("Den_ngay") = sks.Max(Function(x) x.Den_ngay)
                For Each g In listSuKien.Where(Function(x) x.ID_lop_tc = id AndAlso x.isXep AndAlso x.Thu <= eTHU.CHU_NHAT).OrderBy(Function(x) x.Tiet).GroupBy(Function(x) x.Thu)
                    ' Periods are shown 1-based: Tiet 0 with So_tiet 3 in room A1 gives 1-3,A1,
                    ' and a second session that day, ordered by period, makes it 1-3,A1;7-9.
                    r("Thu_" & g.Key) = String.Join(";", g.Select(Function(x) (x.Tiet + 1) & "-" & (x.Tiet + x.So_tiet) & If(x.So_phong = "", "", "," & x.So_phong)))
                Next
            Next
            ' Commits the deletions so the caller gets only the rows in scope and no pending
            ' changes.
            dt.AcceptChanges()
            Return dt
        End Function

        ' The credit classes open to the administrative classes (comma list; "0" = all), by subject, one row each: its lecturers,
        ' placed sessions a week, administrative classes and one column Thu_0..Thu_6 per day holding the sessions placed then.
        Public Function LoadThoiKhoaBieu_SortByMon(ID_lops As String) As DataTable
            ' Only positive numeric ids are kept, so "0", an empty string or Nothing gives an
            ' empty set, which below means every class.
            Dim keep As New HashSet(Of Integer)(If(ID_lops, "").Split(","c).Where(Function(x) IsNumeric(x) AndAlso CInt(x) > 0).Select(Function(x) CInt(x)))
            Dim dt As New DataTable
            For Each c In {"ID_lop_tc", "ID_mon", "ID_bm", "ID_khoa", "STT_lop", "So_buoi_tuan"} : dt.Columns.Add(c, GetType(Integer)) : Next
            For Each c In {"Ky_hieu", "Ten_mon", "Ten_lop_tc", "Ho_ten", "Ten_lop", "Thu_0", "Thu_1", "Thu_2", "Thu_3", "Thu_4", "Thu_5", "Thu_6"} : dt.Columns.Add(c, GetType(String)) : Next
            dt.Columns.Add("isMonChung", GetType(Boolean))
            ' Department-to-faculty map used to fill ID_khoa; a key not in it gives 0.
            Dim khoa As Dictionary(Of Integer, Integer) = Q("SELECT ID_bm, ID_khoa FROM dmBoMon").Rows.Cast(Of DataRow).ToDictionary(Function(r) N(r("ID_bm")), Function(r) N(r("ID_khoa")))
            Dim lop As Dictionary(Of Integer, String) = Q("SELECT ID_lop, Ten_lop FROM STU_Lop").Rows.Cast(Of DataRow).ToDictionary(Function(r) N(r("ID_lop")), Function(r) Str(r("Ten_lop")))
            ' A class is kept when any of its administrative classes is in keep.
            For Each l In bllLopTinChi.GetListLopTinChi.Where(Function(x) keep.Count = 0 OrElse x.ID_lops.Any(Function(i) keep.Contains(i)))
                Dim id As Integer = l.ID_lop_tc
                Dim sks = listSuKien.Where(Function(s) s.ID_lop_tc = id).ToList
                ' So_buoi_tuan counts the placed sessions; Ho_ten joins the distinct non-empty
                ' lecturer names; Ten_lop names only the administrative classes found in STU_Lop.
                ' ID_bm and ID_khoa both come from l.ID_khoa_mon, the latter through the map.
                Dim r As DataRow = dt.Rows.Add(id, l.ID_mon, l.ID_khoa_mon, If(khoa.ContainsKey(l.ID_khoa_mon), khoa(l.ID_khoa_mon), 0), l.STT_lop, sks.Where(Function(s) s.isXep).Count,
                    l.Ky_hieu, l.Ten_mon, l.Ten_lop_tc, String.Join(", ", sks.Select(Function(s) s.Ho_ten).Where(Function(h) h <> "").Distinct),
                    String.Join(", ", l.ID_lops.Where(Function(i) lop.ContainsKey(i)).Select(Function(i) lop(i))))
                ' True when any session of the class has isMonChung set.
                r("isMonChung") = sks.Any(Function(s) s.isMonChung)
                For Each sk In sks.Where(Function(s) s.isXep AndAlso s.Thu <= eTHU.CHU_NHAT).OrderBy(Function(s) s.Tiet)
                    ' Periods are 1-based and weeks are counted within the period: Tiet 6 with
                    ' So_tiet 3 gives "Tiết: 7-9".
                    Dim text As String = sk.Ten_lop_tc & vbCrLf & "Tiết: " & (sk.Tiet + 1) & "-" & (sk.So_tiet + sk.Tiet) & "(Tuần:" & sk.Tu_tuan_trong_dot & "-" & sk.Den_tuan_trong_dot & ")" & vbCrLf & "P: " & sk.So_phong
                    ' A further session on the same day is appended below a dashed separator.
                    r("Thu_" & sk.Thu) = If(IsDBNull(r("Thu_" & sk.Thu)), text, r("Thu_" & sk.Thu).ToString & vbCrLf & "-----------" & vbCrLf & text)
                Next
            Next
            dt.DefaultView.Sort = "Ten_mon, STT_lop"
            ' Returns a new table sorted by subject, then class number, rather than dt itself.
            Return dt.DefaultView.ToTable
        End Function

        ' Every session of a period (or of all periods of a term and year) from the database, with class and subject names.
        Public Function LoadThoiKhoaBieu_ToanTruong(Ky_dang_ky As Integer) As DataTable
            Return ToanTruong("m.Ky_dang_ky = @k", P("@k", Ky_dang_ky))
        End Function

        Public Function LoadThoiKhoaBieu_ToanTruong(Hoc_ky As Integer, Nam_hoc As String) As DataTable
            Return ToanTruong("m.Ky_dang_ky IN (SELECT Ky_dang_ky FROM PLAN_HocKyDangKy_TC WHERE Hoc_ky = @h AND Nam_hoc = @n)", P("@h", Hoc_ky), P("@n", If(Nam_hoc, "")))
        End Function

        Public Function LoadThoiKhoaBieu_ToanTruong_ChiTiet(Ky_dang_ky As Integer) As DataTable
            ' Runs the same query as LoadThoiKhoaBieu_ToanTruong for one period.
            Return ToanTruong("m.Ky_dang_ky = @k", P("@k", Ky_dang_ky))
        End Function

        Public Function LoadThoiKhoaBieu_Tuan(Tuan_thu As Integer, Ky_dang_ky As Integer) As DataTable
            ' Tuan_thu is a week of the period; it is converted to the stored week numbering
            ' before being compared with s.Tu_tuan and s.Den_tuan.
            Return ToanTruong("m.Ky_dang_ky = @k AND s.Tu_tuan <= @t AND s.Den_tuan >= @t", P("@k", Ky_dang_ky), P("@t", ConvertTuan(Tuan_thu)))
        End Function

        Public Function LoadThoiKhoaBieu_Khoa(ID_khoa As Integer, Ky_dang_ky As Integer) As DataTable
            ' ID_khoa 0 turns off the faculty filter.
            Return ToanTruong("m.Ky_dang_ky = @k AND (@kh = 0 OR bm.ID_khoa = @kh)", P("@k", Ky_dang_ky), P("@kh", ID_khoa))
        End Function

        Public Function LoadThoiKhoaBieu_BoMon(ID_bm As Integer, Ky_dang_ky As Integer) As DataTable
            ' ID_bm 0 turns off the department filter.
            Return ToanTruong("m.Ky_dang_ky = @k AND (@bm = 0 OR dm.ID_bm = @bm)", P("@k", Ky_dang_ky), P("@bm", ID_bm))
        End Function

        Private Function ConvertTuan(Tuan_trong_dot As Integer) As Integer
            Return bllSuKienTinChi.ConvertToTuanInDB(Tuan_trong_dot)
        End Function

        ''' <summary>
        ''' where is appended after the non-cancelled condition, may use the aliases s, l, m, dm,
        ''' bm, p and gv, and takes its values from ps.
        ''' </summary>
        Private Shared Function ToanTruong(where As String, ParamArray ps() As SqlParameter) As DataTable
            ' Room, department and lecturer are left joins, so sessions without them are still
            ' listed. ID_he is the smallest ID_he among the class's administrative classes.
            ' Thoi_gian shows day Thu + 2 and 1-based periods: Thu 0, Tiet 0 and So_tiet 3 give
            ' "Thứ 2, tiết 1-3", and a negative Thu gives an empty string.
            Return Q("SELECT s.ID, s.ID_lop_tc, l.Ten_lop_hp, l.STT_lop, l.ID_lops, m.ID_mon, dm.Ky_hieu, dm.Ten_mon, m.So_tin_chi, s.Thu, s.Tiet, s.So_tiet, s.Tu_tuan, s.Den_tuan, s.Tu_ngay, s.Den_ngay, " &
                "s.ID_phong, p.So_phong, s.ID_cb, gv.Ma_cb, gv.Ho_ten, dm.ID_bm, bm.Bo_mon, bm.ID_khoa, (SELECT MIN(lp.ID_he) FROM STU_Lop lp WHERE lp.ID_lop IN (SELECT * FROM dbo.SplitString(l.ID_lops, ','))) AS ID_he, l.So_sv_max, m.Ky_hieu_lop_tc, m.So_tin_chi AS So_tc, l.Ten_lop_hp AS Ten_lop_tc, " &
                "CASE WHEN s.Thu >= 0 THEN CONCAT(N'Thứ ', s.Thu + 2, N', tiết ', s.Tiet + 1, '-', s.Tiet + s.So_tiet) ELSE '' END AS Thoi_gian, " &
                "(SELECT COUNT(*) FROM STU_DanhSachLopTinChi d WHERE d.ID_lop_tc = l.ID_lop_tc AND ISNULL(d.Huy_dang_ky,0) = 0) AS Si_so " &
                "FROM PLAN_SukiensTinChi_TC s JOIN PLAN_LopTinChi_TC l ON l.ID_lop_tc = s.ID_lop_tc JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc JOIN dmMonHoc dm ON dm.ID_mon = m.ID_mon " &
                "LEFT JOIN dmBoMon bm ON bm.ID_bm = dm.ID_bm LEFT JOIN dmPhongHoc p ON p.ID_phong = s.ID_phong LEFT JOIN PLAN_GiaoVien gv ON gv.ID_cb = s.ID_cb " &
                "WHERE ISNULL(l.Huy_lop,0) = 0 AND " & where & " ORDER BY dm.Ten_mon, l.STT_lop, s.Thu, s.Tiet", ps)
        End Function

        ' Classes whose sessions start in week Tuan_thu of the period or later.
        Public Function GetListLopTinChiTuanSau(Tuan_thu As Integer) As List(Of LopTinChiModel)
            ' A class's first week is the smallest start among its sessions, taken within the
            ' period when Tu_tuan_trong_dot is positive and from Tu_tuan otherwise. Sessions
            ' starting in weeks 3 and 5 qualify for Tuan_thu 3 but not 4, and classes with no
            ' sessions in listSuKien are never returned.
            Dim later As New HashSet(Of Integer)(listSuKien.GroupBy(Function(s) s.ID_lop_tc).Where(Function(g) g.Min(Function(s) If(s.Tu_tuan_trong_dot > 0, s.Tu_tuan_trong_dot, s.Tu_tuan)) >= Tuan_thu).Select(Function(g) g.Key))
            Return bllLopTinChi.GetSetListLopTinChi.Where(Function(l) later.Contains(l.ID_lop_tc)).ToList
        End Function

        ' ---- keeping classes in step with their sessions ----
        ' Registration scope of a class: the administrative classes of its ID_lops (those found in dtLop, the class table, when given).
        Public Sub CapNhatPhamViDangKy(ID_lop_tc As Integer, Optional dtLop As DataTable = Nothing)
            ' Parses the stored comma list and keeps each numeric entry once; an empty list leaves
            ' nothing to insert.
            Dim lops As IEnumerable(Of Integer) = Str(mdlDb.S("SELECT ID_lops FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = @l", P("@l", ID_lop_tc))).Split(","c).Where(Function(x) IsNumeric(x)).Select(Function(x) CInt(x)).Distinct
            ' Without dtLop, or without an ID_lop column in it, every parsed id is kept.
            If dtLop IsNot Nothing AndAlso dtLop.Columns.Contains("ID_lop") Then
                Dim known As New HashSet(Of Integer)(dtLop.Rows.Cast(Of DataRow).Select(Function(r) N(r("ID_lop"))))
                lops = lops.Where(Function(x) known.Contains(x))
            End If
            ' The old scope rows are removed before the new ones are written, so calling this
            ' again yields the same rows.
            X("DELETE FROM PLAN_PhamViDangKyLop_TC WHERE ID_lop_tc = @l", P("@l", ID_lop_tc))
            For Each lop In lops.ToList
                X("INSERT INTO PLAN_PhamViDangKyLop_TC (ID_lop_tc, ID_lop) VALUES (@l, @lop)", P("@l", ID_lop_tc), P("@lop", lop))
            Next
        End Sub

        ' Sets the weeks, dates and periods a week of a class (0 = every class of the period) from its sessions.
        Public Sub ChuanHoaMonTinChi(Optional ID_lop_tc As Integer = 0)
            ' Aggregates all stored sessions of each class into its first week and date, last week
            ' and date, and as So_tiet_tuan the sum of their periods (sessions of 3 and 2 periods
            ' give 5). With @l = 0 every class of the current period is updated; a class with no
            ' stored sessions finds no match in the join and keeps its values.
            X("UPDATE PLAN_LopTinChi_TC SET Tu_tuan = x.a, Den_tuan = x.b, Tu_ngay = x.c, Den_ngay = x.d, So_tiet_tuan = x.e FROM PLAN_LopTinChi_TC l JOIN " &
              "(SELECT ID_lop_tc, MIN(Tu_tuan) AS a, MAX(Den_tuan) AS b, MIN(Tu_ngay) AS c, MAX(Den_ngay) AS d, SUM(So_tiet) AS e FROM PLAN_SukiensTinChi_TC GROUP BY ID_lop_tc) x ON x.ID_lop_tc = l.ID_lop_tc " &
              "WHERE (@l = 0 AND l.ID_mon_tc IN (SELECT ID_mon_tc FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky = @k)) OR l.ID_lop_tc = @l", P("@l", ID_lop_tc), P("@k", mKy_dang_ky))
        End Sub

        Public Sub ChuanHoaMonTinChi_New(ID_lop_tc As Integer)
            ChuanHoaMonTinChi(ID_lop_tc)
        End Sub

        ' Fills the sessions' dates from their weeks (the weeks of the plan year of Nam_hoc) and their shift from the first period.
        Public Sub ChuanHoaSuKienLopTinChi(ID_lop_tc As Integer, Nam_hoc As String)
            ' Kept at least 1 so the division in the SQL never divides by zero.
            Dim per As Integer = Math.Max(EnumNConst.So_tiet_ca_TC, 1)
            ' Tu_ngay becomes the start date of week Tu_tuan and Den_ngay the end date of week
            ' Den_tuan in the plan of Nam_hoc. Ca_hoc is Tiet integer-divided by the periods a
            ' shift, so with 3 a shift Tiet 7 gives 2, while sessions with a negative Tiet keep
            ' theirs. Sessions whose weeks are not in that plan are left unchanged.
            X("UPDATE PLAN_SukiensTinChi_TC SET Tu_ngay = a.Tu_ngay, Den_ngay = b.Den_ngay, Ca_hoc = CASE WHEN s.Tiet >= 0 THEN s.Tiet / @per ELSE s.Ca_hoc END " &
              "FROM PLAN_SukiensTinChi_TC s JOIN PLAN_KeHoachNam n ON n.Nam_hoc = @nh JOIN PLAN_KeHoachTuan a ON a.ID_kh = n.ID_kh AND a.Tuan_thu = s.Tu_tuan " &
              "JOIN PLAN_KeHoachTuan b ON b.ID_kh = n.ID_kh AND b.Tuan_thu = s.Den_tuan WHERE s.ID_lop_tc = @l", P("@per", per), P("@nh", If(Nam_hoc, "")), P("@l", ID_lop_tc))
        End Sub

        ' Writes every loaded session back.
        Public Sub SaveChanges(Nam_hoc As String)
            ' Every loaded session is passed to Update, whether or not it is placed or was
            ' changed.
            For Each s As Su_kienModel In listSuKien
                bllSuKienTinChi.Update(s, Nam_hoc)
            Next
        End Sub

        ' Places each unplaced session at the first day and shift start where room, lecturer and classes are free, and stores it.
        Public Sub Auto()
            Dim per As Integer = Math.Max(EnumNConst.So_tiet_ca_TC, 1)
            ' Longest sessions go first so they get the free stretches before shorter ones fill
            ' them; locked ones are never moved, and ToList fixes the set before Book changes the
            ' sessions.
            For Each sk In listSuKien.Where(Function(s) Not s.isXep AndAlso Not s.Locked).OrderByDescending(Function(s) s.So_tiet).ToList
                Dim placed As Boolean = False
                For t As Integer = EnumNConst.Thu_bat_dau To EnumNConst.Thu_ket_thuc
                    ' A session starts only on shift boundaries and only where it fits in the day:
                    ' with 12 periods a day, 3 a shift and a 4-period session, p takes 0, 3 and 6.
                    For p As Integer = 0 To EnumNConst.So_tiet_ngay - Math.Max(sk.So_tiet, 1) Step per
                        ' Room, lecturer and registration scope must all be free; the scope check
                        ' passes when it returns an empty message.
                        If isPhongHocOK(sk, sk.ID_phong, t, p, False) AndAlso isGiaoVienOK(sk, sk.ID_cb, t, p) AndAlso isPhamViOK_Message(sk, t, p, sk.Tu_ngay, sk.Den_ngay) = "" Then
                            ' Takes the first fit; a session with no fit on any day stays
                            ' unplaced.
                            Book(sk, New Buoi_hoc(t, p, 0, "0")) : placed = True : Exit For
                        End If
                    Next
                    If placed Then Exit For
                Next
            Next
            ' The busy indexes may still hold the old placements, so they are dropped and rebuilt
            ' on next use.
            mBusyPhong = Nothing : mBusyGv = Nothing
        End Sub
    End Class
End Namespace

Namespace ESS.Bussines
    Partial Public Class ThoiKhoaBieu_OISP
        ' Room occupation of the period: one row per room (So_phong), columns T.<day>.<period> with the class placed there.
        Public Function LoadLichMoPhong() As DataTable
            Dim dt As New DataTable
            dt.Columns.Add("ID_phong", GetType(Integer)) : dt.Columns.Add("So_phong", GetType(String))
            For d As Integer = 0 To 6
                ' Periods run from 0 to So_tiet_ngay inclusive, giving one more column per day
                ' than there are periods a day.
                For p As Integer = 0 To EnumNConst.So_tiet_ngay
                    dt.Columns.Add("T." & d & "." & p, GetType(String))
                Next
            Next
            ' One row per room that has a placed session on Monday..Sunday, ordered by room name.
            For Each g In listSuKien.Where(Function(s) s.isXep AndAlso s.ID_phong > 0 AndAlso s.Thu >= eTHU.THU_HAI AndAlso s.Thu <= eTHU.CHU_NHAT).GroupBy(Function(s) s.ID_phong).OrderBy(Function(x) bllPhongHoc.Tim_Ten_phong(x.Key))
                Dim r As DataRow = dt.Rows.Add(g.Key, bllPhongHoc.Tim_Ten_phong(g.Key))
                For Each s As Su_kienModel In g
                    ' Covers at least one period and never goes past the last column.
                    For p As Integer = s.Tiet To Math.Min(s.Tiet + Math.Max(s.So_tiet, 1) - 1, EnumNConst.So_tiet_ngay)
                        Dim col As String = "T." & s.Thu & "." & p
                        ' Class names are joined with ", ", and a name already present in the
                        ' cell's text is not added again.
                        If Str(r(col)) = "" Then r(col) = s.Ten_lop_tc Else If Not Str(r(col)).Contains(s.Ten_lop_tc) Then r(col) = Str(r(col)) & ", " & s.Ten_lop_tc
                    Next
                Next
            Next
            Return dt
        End Function

        ' Make-up teaching requests (PLAN_DangKyDayBu_TC): Trang_thai 0 = waiting; any other value lists the processed ones (1 approved, 2 refused).
        Public Function HienThi_DanhSach_DangKy_DayBu(Trang_thai As Integer, Hoc_ky As Object, Nam_hoc As String) As DataTable
            ' Trang_thai 0 selects requests whose state is 0 or null; any other value selects
            ' every non-zero state. Hoc_ky 0 and an empty or Nothing Nam_hoc mean no filter on
            ' term or year, and rows are ordered by date, then period.
            Return Q("SELECT d.ID, d.ID_lop_tc, l.Ten_lop_hp, dm.Ten_mon, gv.Ho_ten, d.Ngay, d.Tiet, d.So_tiet, d.ID_phong, d.Ly_do, d.Trang_thai, d.Ly_do_khong_duyet, d.Nguoi_duyet FROM PLAN_DangKyDayBu_TC d " &
                     "JOIN PLAN_LopTinChi_TC l ON l.ID_lop_tc = d.ID_lop_tc JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc JOIN PLAN_HocKyDangKy_TC k ON k.Ky_dang_ky = m.Ky_dang_ky " &
                     "JOIN dmMonHoc dm ON dm.ID_mon = m.ID_mon LEFT JOIN PLAN_GiaoVien gv ON gv.ID_cb = d.ID_cb WHERE ((@tt = 0 AND ISNULL(d.Trang_thai,0) = 0) OR (@tt <> 0 AND ISNULL(d.Trang_thai,0) <> 0)) " &
                     "AND (@hk = 0 OR k.Hoc_ky = @hk) AND (@nh = '' OR k.Nam_hoc = @nh) ORDER BY d.Ngay, d.Tiet", P("@tt", Trang_thai), P("@hk", N(Hoc_ky)), P("@nh", If(Nam_hoc, "")))
        End Function

        ' Approves (1), refuses (2) or reopens (0) a request.
        Public Sub CapNhat_DangKy_DayBu(Trang_thai As Integer, Nguoi_duyet As String, Ly_do_khong_duyet As String, ID As Integer)
            ' Stamps Ngay_duyet with the database server's current time; a Nothing approver or
            ' reason is stored as an empty string.
            X("UPDATE PLAN_DangKyDayBu_TC SET Trang_thai = @tt, Nguoi_duyet = @n, Ly_do_khong_duyet = @ld, Ngay_duyet = GETDATE() WHERE ID = @id",
              P("@tt", Trang_thai), P("@n", If(Nguoi_duyet, "")), P("@ld", If(Ly_do_khong_duyet, "")), P("@id", ID))
        End Sub
    End Class
End Namespace
