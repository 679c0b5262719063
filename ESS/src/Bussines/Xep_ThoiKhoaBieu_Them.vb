' Reads the week's teaching plan and edits the in-memory list of sessions (ds_sukiens) for the
' current week Tuan_no, which FillData fills from the plan and Move, the lecturer methods and the
' notes change. Plan rows come from PlanWeek with filters appended, and all SQL goes through the
' parameterised Q, X and S helpers. Grid screens ask Loai_sk_* for each cell and put notes with
' dat_sk_nk_*. Notes stay in mNotes and lecturer choices stay in mGvChon until SaveNotes or
' Update_Phan_Giaovien applies them. Every change sets TKB_change. The exam methods read and write
' PLAN_KeHoachMonChiTiet_Thi directly.
Imports System.Data.SqlClient
Imports ESS.Objects

Namespace ESS.Bussines
    ' Copying a week's timetable to later weeks, notes in the week grids, moves, lecturer assignment and exam notices.
    Partial Public Class Xep_ThoiKhoaBieu_BLL
        ' (kind, owner index, day, period) -> note, written to PLAN_SuKienKhac* by SaveNotes.
        Private ReadOnly mNotes As New Dictionary(Of Tuple(Of Char, Integer, Integer, Integer), String)

        Private Const PlanWeek As String = "SELECT km.ID_kh_mon, km.ID_lop, l.Ten_lop, km.ID_mon, m.Ten_mon, ISNULL(km.ID_lop_ghep, 0) AS ID_lop_ghep, km.So_top, c.So_tiet_ly_thuyet, c.So_tiet_thuc_hanh, c.So_tiet, " &
            "ISNULL(km.ID_phong_hoc, 0) AS ID_phong, ISNULL(km.ID_cb, '') AS ID_cb, 0 AS Ca_hoc " &
            "FROM PLAN_KehoachMonChiTiet c JOIN PLAN_KeHoachMon km ON km.ID_kh_mon = c.ID_kh_mon JOIN STU_Lop l ON l.ID_lop = km.ID_lop JOIN dmMonHoc m ON m.ID_mon = km.ID_mon WHERE c.ID_kh_tuan = @t "

        ' Classes with planned periods in the week.
        Public Function DanhSach_Lop_KeHoach(ID_kh_tuan As Integer) As DataTable
            ' Merged plans (ID_lop_ghep other than 0) are left out, and DISTINCT gives one row per
            ' class however many subjects it has.
            Return Q("SELECT DISTINCT km.ID_lop, l.Ten_lop FROM PLAN_KehoachMonChiTiet c JOIN PLAN_KeHoachMon km ON km.ID_kh_mon = c.ID_kh_mon JOIN STU_Lop l ON l.ID_lop = km.ID_lop " &
                     "WHERE c.ID_kh_tuan = @t AND ISNULL(km.ID_lop_ghep,0) = 0 ORDER BY l.Ten_lop", P("@t", ID_kh_tuan))
        End Function

        ' A class's unmerged subjects of week ID_kh_tuan with their periods, and the room / lecturer / shift they had in week Tuan_cu.
        Public Function DanhSach_Sotiet_KeHoach(Tuan_cu As Integer, ID_kh_tuan As Integer, ID_lop As Integer) As DataTable
            ' A subject that had sessions in week Tuan_cu takes its room, lecturer and shift from
            ' them, each as the MIN over those sessions and chosen column by column. Otherwise it
            ' falls back to the plan's room and lecturer with shift 0, because the LEFT JOIN
            ' yields NULLs.
            Return Q("SELECT x.ID_kh_mon, x.ID_lop, x.ID_mon, x.So_tiet_ly_thuyet, x.So_tiet_thuc_hanh, ISNULL(o.ID_phong, ISNULL(x.ID_phong_hoc, 0)) AS ID_phong, ISNULL(o.ID_cb, ISNULL(x.ID_cb, '')) AS ID_cb, ISNULL(o.Ca_hoc, 0) AS Ca_hoc FROM (SELECT km.ID_kh_mon, km.ID_lop, km.ID_mon, km.ID_phong_hoc, km.ID_cb, " &
                     "c.So_tiet_ly_thuyet, c.So_tiet_thuc_hanh FROM PLAN_KehoachMonChiTiet c JOIN PLAN_KeHoachMon km ON km.ID_kh_mon = c.ID_kh_mon WHERE c.ID_kh_tuan = @t AND km.ID_lop = @l " &
                     "AND ISNULL(km.ID_lop_ghep,0) = 0) x LEFT JOIN (SELECT ID_kh_mon, MIN(ID_phong) AS ID_phong, MIN(ID_cb) AS ID_cb, MIN(Ca_hoc) AS Ca_hoc FROM PLAN_Sukiens WHERE ID_kh_tuan = @cu GROUP BY ID_kh_mon) o " &
                     "ON o.ID_kh_mon = x.ID_kh_mon", P("@t", ID_kh_tuan), P("@l", ID_lop), P("@cu", Tuan_cu))
        End Function

        ' Merged class-subjects with sessions in the week.
        Public Function DanhSach_LopGhep_Mon(ID_kh_tuan As Integer) As DataTable
            ' Rows come from placed or unplaced sessions, not from the plan, so a merged subject
            ' with no sessions in the week is not listed.
            Return Q("SELECT DISTINCT km.ID_lop, km.ID_mon, km.ID_lop_ghep FROM PLAN_Sukiens sk JOIN PLAN_KeHoachMon km ON km.ID_kh_mon = sk.ID_kh_mon WHERE sk.ID_kh_tuan = @t AND ISNULL(km.ID_lop_ghep,0) > 0",
                     P("@t", ID_kh_tuan))
        End Function

        ''' <summary>
        ''' Same result as GetSotiet_KeHoach_CuaTuanChon, with the same argument order.
        ''' </summary>
        Public Function DanhSach_LopGhep_Get_SoTiet_KeHoach(ID_kh_tuan As Integer, ID_mon As Integer, ID_lop As Integer) As DataTable
            Return GetSotiet_KeHoach_CuaTuanChon(ID_kh_tuan, ID_mon, ID_lop)
        End Function

        ' The week's periods (lecture, practice, practice groups) of a class's subject.
        Public Function GetSotiet_KeHoach_CuaTuanChon(ID_kh_tuan As Integer, ID_mon As Integer, ID_lop As Integer) As DataTable
            ' The appended text relies on PlanWeek ending in a space before "AND".
            Return Q(PlanWeek & "AND km.ID_mon = @m AND km.ID_lop = @l", P("@t", ID_kh_tuan), P("@m", ID_mon), P("@l", ID_lop))
        End Function

        ' The week's practice periods of a class's subject, one row per practice group (Top_thu 1 .. So_top) with the group's room and
        ' lecturer (PLAN_PhanPhongThucHanh), else the plan's.
        Public Function DanhSach_SotietThucHanh_KeHoach_CuaTuanChon(ID_kh_tuan As Integer, ID_mon As Integer, ID_lop As Integer) As DataTable
            ' Only plan rows that have practice periods in the week are kept.
            Dim plans As DataTable = Q(PlanWeek & "AND km.ID_mon = @m AND km.ID_lop = @l AND ISNULL(c.So_tiet_thuc_hanh,0) > 0", P("@t", ID_kh_tuan), P("@m", ID_mon), P("@l", ID_lop))
            ' Group rooms and lecturers are fetched for every plan of this class and subject, not
            ' only this week's. Rows are matched per plan below.
            Dim pp As DataTable = Q("SELECT ID_kh_mon, Top_thu, ID_phong, ID_cb FROM PLAN_PhanPhongThucHanh WHERE ID_kh_mon IN (SELECT ID_kh_mon FROM PLAN_KeHoachMon WHERE ID_mon = @m AND ID_lop = @l)", P("@m", ID_mon), P("@l", ID_lop))
            ' Clone copies the schema without rows, so dt gets the same columns plus Top_thu.
            Dim dt As DataTable = plans.Clone
            dt.Columns.Add("Top_thu", GetType(Integer))
            ' Columns are made writable so the copied rows can be overwritten below.
            For Each c As DataColumn In dt.Columns : c.ReadOnly = False : Next
            For Each r As DataRow In plans.Rows
                ' A plan with So_top 0 or NULL still gives one group. For example, So_top 3 gives
                ' rows with Top_thu 1, 2 and 3, while So_top 0 gives one row with Top_thu 1 and
                ' So_top rewritten to 1.
                Dim tops As Integer = Math.Max(N(r("So_top")), 1)
                For t As Integer = 1 To tops
                    ' ItemArray has one value fewer than dt, so the new Top_thu column starts
                    ' empty and is set on the next line.
                    Dim nr As DataRow = dt.Rows.Add(r.ItemArray)
                    nr("Top_thu") = t : nr("So_top") = tops
                    ' The filter is built from integers only. If several assignment rows match,
                    ' the last one processed sets the value.
                    For Each g In pp.Select("ID_kh_mon = " & N(r("ID_kh_mon")) & " AND Top_thu = " & t)
                        ' A group's room or lecturer replaces the plan's only when it is set (room
                        ' above 0, lecturer not empty).
                        If N(g("ID_phong")) > 0 Then nr("ID_phong") = g("ID_phong")
                        If Str(g("ID_cb")) <> "" Then nr("ID_cb") = g("ID_cb")
                    Next
                Next
            Next
            Return dt
        End Function

        ' The sessions of a class's subject in a week (lecture ones / practice ones).
        Public Function DanhSach_LopGhep_Get_ThongTinTuanCu(ID_kh_tuan As Integer, ID_mon As Integer, ID_lop As Integer) As DataTable
            ' Loai_tiet 0 selects the lecture sessions.
            Return TuanCu(ID_kh_tuan, ID_mon, ID_lop, 0)
        End Function

        Public Function DanhSach_LopGhep_Get_ThongTinTuanCu_ThucHanh(ID_kh_tuan As Integer, ID_mon As Integer, ID_lop As Integer) As DataTable
            ' Loai_tiet 1 selects the practice sessions.
            Return TuanCu(ID_kh_tuan, ID_mon, ID_lop, 1)
        End Function

        Private Shared Function TuanCu(ID_kh_tuan As Integer, ID_mon As Integer, ID_lop As Integer, Loai_tiet As Integer) As DataTable
            ' A NULL Loai_tiet counts as 0 (lecture). Rows are ordered by day and then period.
            Return Q("SELECT km.ID_lop, km.ID_mon, sk.*, ISNULL(km.ID_lop_ghep, 0) AS ID_lop_ghep FROM PLAN_Sukiens sk JOIN PLAN_KeHoachMon km ON km.ID_kh_mon = sk.ID_kh_mon WHERE sk.ID_kh_tuan = @t AND km.ID_mon = @m AND km.ID_lop = @l " &
                     "AND ISNULL(sk.Loai_tiet,0) = @lt ORDER BY sk.Thu, sk.Tiet", P("@t", ID_kh_tuan), P("@m", ID_mon), P("@l", ID_lop), P("@lt", Loai_tiet))
        End Function

        ' Makes the week's sessions from the plan: each subject's periods of the week in shift-long sessions, for subjects with none yet.
        Public Sub FillData()
            ' This is the number of periods per shift. It is kept at least 1 because with 0 the
            ' loop below would never reduce left.
            Dim per As Integer = Math.Max(EnumNConst.So_tiet_ca_NC, 1)
            For Each r As DataRow In Q(PlanWeek, P("@t", Tuan_no)).Rows
                ' A class-subject that already has any session in the list is skipped, so running
                ' FillData again adds nothing for it.
                If ds_sukiens.Items.Any(Function(s) s.ID_lop = N(r("ID_lop")) AndAlso s.ID_mon = N(r("ID_mon"))) Then Continue For
                ' The week's periods are cut into shift-sized sessions numbered from 1 by Top_thu.
                ' For example, So_tiet 7 with 3 per shift gives sessions of 3, 3 and 1 period with
                ' Top_thu 1, 2 and 3. So_tiet 0 or NULL gives none.
                Dim left As Integer = N(r("So_tiet")), top As Integer = 0
                While left > 0
                    top += 1
                    ' Thu and Tiet of -1 mean the session is not yet placed on the grid.
                    ds_sukiens.Add(New Su_kien With {.ID_kh_tuan = Tuan_no, .ID_lop = N(r("ID_lop")), .ID_mon = N(r("ID_mon")), .ID_lop_ghep = N(r("ID_lop_ghep")), .Thu = -1, .Tiet = -1,
                        .So_tiet = Math.Min(per, left), .Top_thu = top, .Ten_mon = Str(r("Ten_mon")), .Ten_lop = Str(r("Ten_lop"))}, 0, "", "", "")
                    left -= per
                End While
            Next
            TKB_change = True
        End Sub

        ' ---- grid cells ----
        Private Function Cell(pick As Func(Of Su_kien, Boolean), kind As Char, idx As Integer, thu As Integer, tiet As Integer) As Integer
            ' A lesson covers periods Tiet to Tiet+So_tiet-1, counting at least one. For example,
            ' Tiet 2 with So_tiet 3 covers 2, 3 and 4. Unplaced sessions (Tiet < 0) never cover a
            ' cell, and a lesson outranks a note in the same cell.
            If ds_sukiens.Items.Any(Function(s) pick(s) AndAlso s.Thu = thu AndAlso s.Tiet >= 0 AndAlso s.Tiet <= tiet AndAlso tiet < s.Tiet + Math.Max(s.So_tiet, 1)) Then Return 0
            ' Notes are keyed by grid index, not by id, so the index-to-id mapping must stay the
            ' same until SaveNotes.
            Return If(mNotes.ContainsKey(Tuple.Create(kind, idx, thu, tiet)), 1, 2)
        End Function

        ' 0 = a lesson is there, 1 = a note (other event), 2 = free.
        Public Function Loai_sk_lop(idx_lop As Integer, thu As Integer, tiet As Integer) As Integer
            ' The session predicate compares ID_lop with the id that LopAt gives for this grid
            ' row.
            Dim id As Integer = LopAt(idx_lop)
            Return Cell(Function(s) s.ID_lop = id, "L"c, idx_lop, thu, tiet)
        End Function

        Public Function Loai_sk_gv(idx_gv As Integer, thu As Integer, tiet As Integer) As Integer
            ' Sessions with no lecturer have ID_cb "", so they match only when GvAt gives "".
            Dim id As String = GvAt(idx_gv)
            Return Cell(Function(s) s.ID_cb = id, "G"c, idx_gv, thu, tiet)
        End Function

        Public Function Loai_sk_phong(idx_phong As Integer, thu As Integer, tiet As Integer) As Integer
            Dim id As Integer = PhongAt(idx_phong)
            Return Cell(Function(s) s.ID_phong = id, "P"c, idx_phong, thu, tiet)
        End Function

        ' Puts (or with an empty note removes) an other event of the class / lecturer / room; stored by SaveNotes.
        Private Sub Note(kind As Char, idx As Integer, thu As Integer, tiet As Integer, text As String)
            Dim k = Tuple.Create(kind, idx, thu, tiet)
            ' A null or empty text removes the note at that cell, and any other text replaces it.
            If String.IsNullOrEmpty(text) Then mNotes.Remove(k) Else mNotes(k) = text
            TKB_change = True
        End Sub

        Public Sub dat_sk_nk_lop(idx_lop As Integer, thu As Integer, tiet As Integer, Noi_dung As String)
            Note("L"c, idx_lop, thu, tiet, Noi_dung)
        End Sub

        Public Sub dat_sk_nk_gv(idx_gv As Integer, thu As Integer, tiet As Integer, Noi_dung As String)
            Note("G"c, idx_gv, thu, tiet, Noi_dung)
        End Sub

        Public Sub dat_sk_nk_phong(idx_phong As Integer, thu As Integer, tiet As Integer, Noi_dung As String)
            Note("P"c, idx_phong, thu, tiet, Noi_dung)
        End Sub

        ' Writes the notes of the week as other events of one period each.
        Public Sub SaveNotes()
            ' Each note becomes one event of one period. Longer notes are not merged.
            For Each kv In mNotes
                Select Case kv.Key.Item1
                    ' The ids are looked up from the grid index only at save time.
                    Case "L"c : ThemLichNgoaiKhoaLop(Tuan_no, New Sukien_lop With {.ID_lop = LopAt(kv.Key.Item2), .Thu = kv.Key.Item3, .Tiet = kv.Key.Item4, .So_tiet = 1, .Mo_ta = kv.Value})
                    Case "G"c : ThemLichNgoaiKhoaGiaoVien(Tuan_no, New Sukien_gv With {.ID_cb = GvAt(kv.Key.Item2), .Thu = kv.Key.Item3, .Tiet = kv.Key.Item4, .So_tiet = 1, .Mo_ta = kv.Value})
                    ' Case Else handles "P", the only other kind that Note is given.
                    Case Else : ThemLichNgoaiKhoaPhong(Tuan_no, New Sukien_phong With {.ID_phong = PhongAt(kv.Key.Item2), .Thu = kv.Key.Item3, .Tiet = kv.Key.Item4, .So_tiet = 1, .Mo_ta = kv.Value})
                End Select
            Next
            ' Notes are dropped once written, so a second call writes nothing again.
            mNotes.Clear()
        End Sub

        ' Moves the owner's lesson at (Thu_src, Ca_src) to (Thu_des, Ca_des) when it fits there; True when moved. The screens give the
        ' cut cell first, then the cell it is pasted on.
        Private Function Move(pick As Func(Of Su_kien, Boolean), Thu_des As Integer, Ca_des As Integer, Thu_src As Integer, Ca_src As Integer) As Boolean
            ' The first session of the owner that covers the source cell on the source day is
            ' found.
            Dim i As Integer = ds_sukiens.Items.FindIndex(Function(s) pick(s) AndAlso s.Thu = Thu_src AndAlso s.Tiet <= Ca_src AndAlso Ca_src < s.Tiet + Math.Max(s.So_tiet, 1))
            ' Locked sessions are refused. Able_to_Sched must return -1 for the move to go ahead,
            ' and any other value leaves the session where it is.
            If i < 0 OrElse ds_sukiens.Items(i).Locked OrElse Able_to_Sched(i, Thu_des, Ca_des) <> -1 Then Return False
            ' Sched places session i at the target.
            Sched(i, Thu_des, Ca_des)
            Return True
        End Function

        Public Function Move_lp(idx_lop As Integer, Thu_src As Integer, Ca_src As Integer, Thu_des As Integer, Ca_des As Integer) As Boolean
            Dim id As Integer = LopAt(idx_lop)
            ' The public methods take the source first, but Move takes the target first. The
            ' arguments are swapped here on purpose.
            Return Move(Function(s) s.ID_lop = id, Thu_des, Ca_des, Thu_src, Ca_src)
        End Function

        Public Function Move_gv(idx_gv As Integer, Thu_src As Integer, Ca_src As Integer, Thu_des As Integer, Ca_des As Integer) As Boolean
            Dim id As String = GvAt(idx_gv)
            Return Move(Function(s) s.ID_cb = id, Thu_des, Ca_des, Thu_src, Ca_src)
        End Function

        Public Function Move_ph(idx_phong As Integer, Thu_src As Integer, Ca_src As Integer, Thu_des As Integer, Ca_des As Integer) As Boolean
            Dim id As Integer = PhongAt(idx_phong)
            Return Move(Function(s) s.ID_phong = id, Thu_des, Ca_des, Thu_src, Ca_src)
        End Function

        ' ---- lecturer assignment of the week's sessions (STT = session index): the lecturer dropped on a session is given to it by
        ' Update_Phan_Giaovien (the dialog's save) ----
        Private ReadOnly mGvChon As New Dictionary(Of Integer, Tuple(Of String, String))

        ' True when the lecturer already teaches another session at the time session STT takes.
        Public Function KiemtraTrung_Giaovien(ID_cb As String, STT As Integer) As Boolean
            Dim s = ds_sukiens.Items(STT)
            ' An unplaced session (Thu < 0) never clashes. Otherwise any other session of the same
            ' lecturer that is not the same event (SameEvent) and overlaps this session's day and
            ' periods counts as a clash.
            Return s.Thu >= 0 AndAlso ds_sukiens.Items.Any(Function(o) o IsNot s AndAlso o.ID_cb = ID_cb AndAlso Not SameEvent(o, s) AndAlso Overlap(o, s.Thu, s.Tiet, s.So_tiet))
        End Function

        Public Sub Phan_Giaovien(ID_cb As String, Ho_ten As String, STT As Integer)
            ' The choice only waits here, keyed by the session's position in ds_sukiens.Items,
            ' until Update_Phan_Giaovien. Nulls are stored as "".
            mGvChon(STT) = Tuple.Create(If(ID_cb, ""), If(Ho_ten, ""))
        End Sub

        Public Sub Update_Phan_Giaovien(STT As Integer)
            ' A session with no waiting choice is left unchanged.
            If Not mGvChon.ContainsKey(STT) Then Return
            ' The id and the displayed name are set together so that they stay consistent.
            ds_sukiens.Items(STT).ID_cb = mGvChon(STT).Item1 : ds_sukiens.Ten_giaovien(STT) = mGvChon(STT).Item2
            TKB_change = True
        End Sub

        Public Sub Huy_Phan_Giaovien(STT As Integer)
            ' This clears the waiting choice and also, straight away, the session's current
            ' lecturer and name.
            mGvChon.Remove(STT)
            ds_sukiens.Items(STT).ID_cb = "" : ds_sukiens.Ten_giaovien(STT) = ""
            TKB_change = True
        End Sub

        ' Lecturers' periods already placed in the term's weeks (for the busy display).
        Public Function Load_GiaoVien_day(Hoc_ky As Integer, Nam_hoc As String) As DataTable
            ' Only placed sessions (Thu ≥ 0) are counted. The inner join leaves out sessions whose
            ' ID_cb has no PLAN_GiaoVien row, including unassigned ones. Periods are summed per
            ' lecturer and week.
            Return Q("SELECT sk.ID_cb, gv.Ho_ten, sk.ID_kh_tuan, SUM(sk.So_tiet) AS So_tiet FROM PLAN_Sukiens sk JOIN PLAN_KeHoachMon km ON km.ID_kh_mon = sk.ID_kh_mon JOIN PLAN_GiaoVien gv ON gv.ID_cb = sk.ID_cb " &
                     "WHERE km.Hoc_ky = @hk AND km.Nam_hoc = @nh AND sk.Thu >= 0 GROUP BY sk.ID_cb, gv.Ho_ten, sk.ID_kh_tuan", P("@hk", Hoc_ky), P("@nh", If(Nam_hoc, "")))
        End Function

        ' ---- exams of the year-plan classes (PLAN_KeHoachMonChiTiet_Thi) ----
        Public Function Check_SkKhacLop_Thi(ID_kh_mon As Integer, ID_lop As Integer) As Integer
            ' N turns a NULL or non-numeric result into 0.
            Return N(S("SELECT COUNT(*) FROM PLAN_KeHoachMonChiTiet_Thi WHERE ID_kh_mon = @m AND ID_lop = @l", P("@m", ID_kh_mon), P("@l", ID_lop)))
        End Function

        ' sk.ID_kh_tuan carries the plan (ID_kh_mon) as the screen fills it.
        Public Sub Insert_SukienKhac_Thi(sk As Sukien_lop, ID_lop As Integer)
            ' Hinh_thuc and Mo_ta come from sk as given, and P stores Nothing as DBNull.
            X("INSERT INTO PLAN_KeHoachMonChiTiet_Thi (ID_kh_mon, ID_lop, Thu, Tiet, So_tiet, Mo_ta, Hinh_thuc) VALUES (@m, @l, @thu, @tiet, @st, @mt, @ht)",
              P("@m", sk.ID_kh_tuan), P("@l", ID_lop), P("@thu", sk.Thu), P("@tiet", sk.Tiet), P("@st", sk.So_tiet), P("@mt", sk.Mo_ta), P("@ht", sk.Hinh_thuc))
        End Sub

        Public Sub Update_SukienKhac_Thi(sk As Sukien_lop, ID_lop As Integer)
            ' Every exam row of this plan and class is updated, so having several rows for the
            ' pair means they all get the same values.
            X("UPDATE PLAN_KeHoachMonChiTiet_Thi SET Thu = @thu, Tiet = @tiet, So_tiet = @st, Mo_ta = @mt, Hinh_thuc = @ht WHERE ID_kh_mon = @m AND ID_lop = @l",
              P("@m", sk.ID_kh_tuan), P("@l", ID_lop), P("@thu", sk.Thu), P("@tiet", sk.Tiet), P("@st", sk.So_tiet), P("@mt", sk.Mo_ta), P("@ht", sk.Hinh_thuc))
        End Sub

        ''' <summary>
        ''' The query ends in an open WHERE followed by a space for the appended filters or ORDER
        ''' BY. The LEFT JOIN keeps subjects with no department, and for those Bo_mon is NULL.
        ''' </summary>
        Private Const ThiSql As String = "SELECT l.Ten_lop, m.Ky_hieu, m.Ten_mon, bm.Bo_mon, t.Ngay_thi, t.Cap_tiet_thi, t.Thoi_gian_thi, t.So_tiet_thi, t.Lan_thi, t.Mo_ta " &
            "FROM PLAN_KeHoachMonChiTiet_Thi t JOIN PLAN_KeHoachMon km ON km.ID_kh_mon = t.ID_kh_mon JOIN STU_Lop l ON l.ID_lop = t.ID_lop JOIN dmMonHoc m ON m.ID_mon = km.ID_mon " &
            "LEFT JOIN dmBoMon bm ON bm.ID_bm = m.ID_bm WHERE km.Hoc_ky = @hk AND km.Nam_hoc = @nh "

        Public Function getLichThi_HKNam(Hoc_ky As Integer, Nam_hoc As String) As DataTable
            Return Q(ThiSql & "ORDER BY t.Ngay_thi, l.Ten_lop", P("@hk", Hoc_ky), P("@nh", If(Nam_hoc, "")))
        End Function

        Public Function getLichThi_BM_HKNam(Hoc_ky As Integer, Nam_hoc As String) As DataTable
            ' Ordering by department name first groups the exams by department. Subjects without a
            ' department sort together.
            Return Q(ThiSql & "ORDER BY bm.Bo_mon, t.Ngay_thi, l.Ten_lop", P("@hk", Hoc_ky), P("@nh", If(Nam_hoc, "")))
        End Function

        Public Function getLichThi_TungBM_HKNam(ID_bm As Integer, Hoc_ky As Integer, Nam_hoc As String) As DataTable
            ' Filtering on m.ID_bm leaves out subjects that have no department.
            Return Q(ThiSql & "AND m.ID_bm = @bm ORDER BY t.Ngay_thi, l.Ten_lop", P("@hk", Hoc_ky), P("@nh", If(Nam_hoc, "")), P("@bm", ID_bm))
        End Function

        ' "Class - subject: date" lines of a department's exams falling in the week.
        Public Function ThongTin_LichThi_TungBM_HKNam(ID_bm As Integer, Hoc_ky As Integer, Nam_hoc As String, ID_kh_tuan As Integer) As String
            ' An exam is kept when its date lies within the week's Tu_ngay to Den_ngay, both ends
            ' included.
            Dim dt As DataTable = Q(ThiSql & "AND m.ID_bm = @bm AND EXISTS (SELECT 1 FROM PLAN_KeHoachTuan w WHERE w.ID_kh_tuan = @t AND t.Ngay_thi BETWEEN w.Tu_ngay AND w.Den_ngay) ORDER BY t.Ngay_thi",
                                    P("@hk", Hoc_ky), P("@nh", If(Nam_hoc, "")), P("@bm", ID_bm), P("@t", ID_kh_tuan))
            ' The result is one line per exam joined by CRLF, or an empty string when there are
            ' none. A NULL exam date becomes Date.MinValue through D and prints as 01/01/0001.
            Return String.Join(vbCrLf, dt.Rows.Cast(Of DataRow).Select(Function(r) Str(r("Ten_lop")) & " - " & Str(r("Ten_mon")) & ": " & D(r("Ngay_thi")).ToString("dd/MM/yyyy")))
        End Function

        ' Other events of the whole school in a plan year (ID_kh).
        Public Function getLichNgoaiKhoa_Nam(ID_kh As Integer, Nam_hoc As String) As DataTable
            ' Each event is joined to every week of the plan whose date range holds its date. An
            ' event in no week is dropped, and one in overlapping weeks appears once per week.
            Return Q("SELECT k.*, t.ID_kh_tuan FROM PLAN_SuKienKhacTinChi_TC k JOIN PLAN_KeHoachTuan t ON t.ID_kh = k.ID_kh AND k.Ngay BETWEEN t.Tu_ngay AND t.Den_ngay WHERE k.ID_kh = @kh ORDER BY k.Ngay, k.Tu_tiet",
                     P("@kh", ID_kh))
        End Function
    End Class
End Namespace
