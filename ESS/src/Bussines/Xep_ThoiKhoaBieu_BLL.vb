' Loads one week's teaching sessions from PLAN_Sukiens into an in-memory collection kept as
' parallel lists, lets the screens place, unplace, add and remove them, and writes the result back
' with SaveDB. Screens address a session by its index in ds_sukiens, which is the STT column of
' every session table built here. They address a class, lecturer or room by its row index in the
' cached lists from Danhsach_lop, Danhsach_giaovien and Danhsach_phong, so those lists keep the
' order they were first built in. Placement edits change only memory and set TKB_change, so grids,
' reports and clash checks already see unsaved changes. Other-event rows, by contrast, are written
' to and read from the database at once.
Imports System.Data.SqlClient
Imports System.Drawing
Imports ESS.Objects

Namespace ESS.Bussines
    ' The sessions of one week, indexed as the screens index them (Sukien(i)); ids and display names kept alongside.
    Public Class SukienTuanCollection
        ''' <summary>
        ''' Index i in each of the five lists describes the same session. Add and RemoveAt are the
        ''' only members here that change their length, and both touch all five, so any new mutator
        ''' must do the same to keep them aligned.
        ''' </summary>
        Friend ReadOnly Items As New List(Of Su_kien)
        ''' <summary>
        ''' This is the PLAN_Sukiens.ID of the session. It is 0 for a session added by
        ''' ThemMoi_SuKien and not yet saved, and SaveDB replaces that 0 with the identity returned
        ''' by the insert.
        ''' </summary>
        Friend ReadOnly IDs As New List(Of Integer)
        Friend ReadOnly Ten_giaovien As New List(Of String)
        Friend ReadOnly Ten_phong As New List(Of String)
        Friend ReadOnly Ky_hieu As New List(Of String)

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        ''' <summary>
        ''' Sukien and get_Sukien return the same stored object. Su_kien is a reference type, since
        ''' the code compares it with IsNot, so changes made through the returned value change the
        ''' collection itself.
        ''' </summary>
        Public Function Sukien(i As Integer) As Su_kien
            Return Items(i)
        End Function

        Public Function get_Sukien(i As Integer) As Su_kien
            Return Items(i)
        End Function

        Friend Sub Add(sk As Su_kien, id As Integer, gv As String, ph As String, kh As String)
            Items.Add(sk) : IDs.Add(id) : Ten_giaovien.Add(gv) : Ten_phong.Add(ph) : Ky_hieu.Add(kh)
        End Sub

        ''' <summary>
        ''' Every later session moves down one index, so an STT a screen still holds for a later
        ''' session then points at a different session.
        ''' </summary>
        Friend Sub RemoveAt(i As Integer)
            Items.RemoveAt(i) : IDs.RemoveAt(i) : Ten_giaovien.RemoveAt(i) : Ten_phong.RemoveAt(i) : Ky_hieu.RemoveAt(i)
        End Sub
    End Class

    ' The weekly timetable of the year plan (PLAN_Sukiens of one week, ID_kh_tuan): sessions of the planned subjects
    ' (PLAN_KehoachMonChiTiet.So_tiet), placed by day (Thu) and first period (Tiet) with room and lecturer.
    ' A placement clashes when another placed session of the week on that day overlaps its periods and shares its class,
    ' lecturer or room, or when the class / lecturer / room has an other event (PLAN_SuKienKhac*) there.
    Partial Public Class Xep_ThoiKhoaBieu_BLL
        ''' <summary>
        ''' mHoc_ky and mNam_hoc are read only by InsertDB_TKB, to narrow the plan row looked up for
        ''' a new session. The values 0 and "" switch that filter off.
        ''' </summary>
        Private ReadOnly mHoc_ky As Integer
        Private ReadOnly mNam_hoc As String = ""
        ''' <summary>
        ''' Tuan_no holds the ID_kh_tuan the object was loaded for. KhacAt uses it to find the
        ''' week's dates, and InsertDB_TKB falls back to it when a session carries no week of its
        ''' own.
        ''' </summary>
        Public ReadOnly Property Tuan_no As Integer
        Public ReadOnly Property ds_sukiens As New SukienTuanCollection
        ''' <summary>
        ''' TKB_change is set by each in-memory edit of a session and cleared only at the end of
        ''' SaveDB.
        ''' </summary>
        Public Property TKB_change As Boolean
        ''' <summary>
        ''' These tables are built on first use and then returned as they are. LopAt, GvAt and
        ''' PhongAt turn screen row indexes back into IDs through them, so they are never rebuilt
        ''' during the object's life.
        ''' </summary>
        Private mLop As DataTable, mGv As DataTable, mPhong As DataTable
        ''' <summary>
        ''' mDeleted holds the IDs of removed sessions that already had a database row. SaveDB
        ''' deletes those rows before writing the rest, then empties the list.
        ''' </summary>
        Private ReadOnly mDeleted As New List(Of Integer)

        ''' <summary>
        ''' This constructor leaves ds_sukiens empty and Tuan_no at 0. That suits the methods that
        ''' take the week or plan as an argument, such as DanhSach_LopMon_KeHoach, DeleteDB and the
        ''' other-event methods.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ID_kh_tuan As Integer, Hoc_ky As Integer, Nam_hoc As String)
            ' A Nothing year becomes "", which InsertDB_TKB reads as "any year".
            _Tuan_no = ID_kh_tuan : mHoc_ky = Hoc_ky : mNam_hoc = If(Nam_hoc, "")
            ' The inner joins keep only sessions whose plan row, subject and class exist, while
            ' the left joins keep sessions that have no lecturer or room yet. The ORDER BY fixes
            ' the index order that serves as STT for as long as this object lives.
            Dim dt As DataTable = Q("SELECT km.ID_lop, km.ID_mon, sk.*, km.ID_lop_ghep, m.Ten_mon, m.Ky_hieu, l.Ten_lop, gv.Ho_ten, p.So_phong FROM PLAN_Sukiens sk " &
                "JOIN PLAN_KeHoachMon km ON km.ID_kh_mon = sk.ID_kh_mon JOIN dmMonHoc m ON m.ID_mon = km.ID_mon JOIN STU_Lop l ON l.ID_lop = km.ID_lop " &
                "LEFT JOIN PLAN_GiaoVien gv ON gv.ID_cb = sk.ID_cb LEFT JOIN dmPhongHoc p ON p.ID_phong = sk.ID_phong WHERE sk.ID_kh_tuan = @t ORDER BY l.Ten_lop, m.Ten_mon, sk.Top_thu",
                P("@t", ID_kh_tuan))
            For Each r As DataRow In dt.Rows
                ' Locked and Loai_tiet are read only when the row from sk.* has those columns.
                ' Otherwise they become False and 0.
                ds_sukiens.Add(New Su_kien With {.ID_kh_tuan = ID_kh_tuan, .ID_lop = N(r("ID_lop")), .ID_mon = N(r("ID_mon")), .ID_lop_ghep = N(r("ID_lop_ghep")),
                    .Thu = N(r("Thu"), -1), .Tiet = N(r("Tiet"), -1), .So_tiet = N(r("So_tiet")), .Ca_hoc = N(r("Ca_hoc")), .Top_thu = N(r("Top_thu")), .ID_cb = Str(r("ID_cb")),
                    .ID_phong = N(r("ID_phong")), .Da_xep_lich = N(r("Da_xep_lich")) <> 0, .Ten_mon = Str(r("Ten_mon")), .Ten_lop = Str(r("Ten_lop")),
                    .Locked = dt.Columns.Contains("Locked") AndAlso N(r("Locked")) <> 0, .Loai_tiet = If(dt.Columns.Contains("Loai_tiet"), N(r("Loai_tiet")), 0)},
                    N(r("ID")), Str(r("Ho_ten")), Str(r("So_phong")), Str(r("Ky_hieu")))
            Next
        End Sub

        Public Function So_su_kien() As Integer
            Return ds_sukiens.Count
        End Function

        Public Function So_su_kien_chua_xep_lich() As Integer
            ' A session counts as unplaced when either Thu or Tiet is negative. The
            ' List_sukien_chua_xeplich_* methods test Thu alone.
            Return ds_sukiens.Items.Where(Function(s) s.Thu < 0 OrElse s.Tiet < 0).Count
        End Function

        ' ---- lists ----
        Public Function Danhsach_lop() As DataTable
            ' The table has one row per distinct class of the week, ordered by the name taken from
            ' the class's first session. LopAt maps a row index back to its ID_lop.
            If mLop Is Nothing Then
                mLop = New DataTable : mLop.Columns.Add("ID_lop", GetType(Integer)) : mLop.Columns.Add("Ten_lop", GetType(String))
                For Each g In ds_sukiens.Items.GroupBy(Function(s) s.ID_lop).OrderBy(Function(g2) g2.First.Ten_lop)
                    mLop.Rows.Add(g.Key, g.First.Ten_lop)
                Next
            End If
            Return mLop
        End Function

        Public Function Danhsach_giaovien() As DataTable
            If mGv Is Nothing Then
                mGv = New DataTable : mGv.Columns.Add("ID_cb", GetType(String)) : mGv.Columns.Add("Ten_giaovien", GetType(String))
                For i As Integer = 0 To ds_sukiens.Count - 1
                    Dim id As String = ds_sukiens.Items(i).ID_cb
                    ' Sessions without a lecturer are skipped. Apostrophes are doubled so an ID
                    ' containing one does not break the Select filter. When a lecturer appears
                    ' more than once, the name from the first session seen is kept.
                    If id <> "" AndAlso mGv.Select("ID_cb = '" & id.Replace("'", "''") & "'").Length = 0 Then mGv.Rows.Add(id, ds_sukiens.Ten_giaovien(i))
                Next
                ' Sorting the view and copying it with ToTable makes the row order itself follow
                ' the names, and GvAt depends on that row order.
                mGv.DefaultView.Sort = "Ten_giaovien"
                mGv = mGv.DefaultView.ToTable
                mGv.Columns.Add("ID_canbo", GetType(String), "ID_cb") ' the session dialog's lecturer list takes its value by this name
            End If
            Return mGv
        End Function

        ' Lecturers of a department (0 = all) with ID_cb, Ten_giaovien (and STT, Ma_cb, Ho_ten as the lecturer assignment grid shows them).
        Public Function Danhsach_giaovien(ID_bm As Object) As DataTable
            ' A department that is Nothing or not numeric becomes 0, which means every department.
            ' A NULL Active counts as active, and STT is numbered from 1 in name order.
            Return Q("SELECT ROW_NUMBER() OVER (ORDER BY Ho_ten) AS STT, ID_cb, Ma_cb, Ho_ten, Ho_ten AS Ten_giaovien FROM PLAN_GiaoVien WHERE ISNULL(Active,1) = 1 AND (@b = 0 OR ID_bm = @b) ORDER BY Ho_ten", P("@b", If(IsNumeric(ID_bm), CInt(ID_bm), 0)))
        End Function

        Public Function Danhsach_phong() As DataTable
            ' Rooms flagged Khong_XepLichHoc are left out, and So_phong is exposed as Ten_phong.
            ' The result is queried once and then cached, so PhongAt indexes stay stable.
            If mPhong Is Nothing Then mPhong = Q("SELECT ID_phong, So_phong AS Ten_phong, Suc_chua FROM dmPhongHoc WHERE ISNULL(Khong_XepLichHoc,0) = 0 ORDER BY So_phong")
            Return mPhong
        End Function

        ' The sessions of the week of a department's subjects (0 = all), for assigning lecturers.
        Public Function Danhsach_sukien(ID_bm As Object) As DataTable
            ' STT in each row is the session's index in ds_sukiens. It is used below to copy the
            ' day, lecturer name and lecturer ID, and to test the subject's department.
            Dim dt As DataTable = List_su_kien()
            ' the lecturer assignment grid also shows each session's lecturer, and sorts by the day
            dt.Columns.Add("Thu_Int", GetType(Integer)) : dt.Columns.Add("Ho_ten", GetType(String)) : dt.Columns.Add("ID_cb", GetType(String))
            For Each r As DataRow In dt.Rows
                Dim i As Integer = N(r("STT"))
                r("Thu_Int") = ds_sukiens.Items(i).Thu : r("Ho_ten") = ds_sukiens.Ten_giaovien(i) : r("ID_cb") = ds_sukiens.Items(i).ID_cb
            Next
            Dim bm As Integer = If(IsNumeric(ID_bm), CInt(ID_bm), 0)
            If bm = 0 Then Return dt
            Dim mons As New HashSet(Of Integer)(Q("SELECT ID_mon FROM dmMonHoc WHERE ID_bm = @b", P("@b", bm)).Rows.Cast(Of DataRow).Select(Function(r) N(r(0))))
            ' The loop runs over the array returned by dt.Select() instead of the live Rows
            ' collection, so deleting rows does not disturb it. AcceptChanges then removes the
            ' deleted rows for good, so callers never see rows in the Deleted state.
            For Each r As DataRow In dt.Select()
                If Not mons.Contains(ds_sukiens.Items(N(r("STT"))).ID_mon) Then r.Delete()
            Next
            dt.AcceptChanges()
            Return dt
        End Function

        ' All sessions: STT (index), class, subject, lecturer, room, day, period, length.
        Public Function List_su_kien() As DataTable
            ' List_su_kien starts from the full session table, renames Top to Top_thu and adds
            ' each session's Loai_tiet, which is looked up through STT.
            Dim dt As DataTable = SessionTable(Function(s) True)
            ' the event grid names the group Top_thu and shows the kind of periods
            dt.Columns("Top").ColumnName = "Top_thu" : dt.Columns.Add("Loai_tiet", GetType(Integer))
            For Each r As DataRow In dt.Rows : r("Loai_tiet") = ds_sukiens.Items(N(r("STT"))).Loai_tiet : Next
            Return dt
        End Function

        ''' <summary>
        ''' STT is the index i in ds_sukiens, not a running number. A filtered table therefore has
        ''' gaps: if pick keeps only sessions 0 and 3, the rows carry STT 0 and 3, which is exactly
        ''' what Sched and the other index-taking methods expect.
        ''' </summary>
        Private Function SessionTable(pick As Func(Of Su_kien, Boolean)) As DataTable
            Dim dt As New DataTable
            For Each c In {"STT", "Thu", "Tiet", "So_tiet", "Ca_hoc", "Top"} : dt.Columns.Add(c, GetType(Integer)) : Next
            For Each c In {"Ten_lop", "Ky_hieu", "Ten_mon", "Ten_giaovien", "Ten_phong"} : dt.Columns.Add(c, GetType(String)) : Next
            For i As Integer = 0 To ds_sukiens.Count - 1
                Dim s = ds_sukiens.Items(i)
                If Not pick(s) Then Continue For
                dt.Rows.Add(i, s.Thu, s.Tiet, s.So_tiet, s.Ca_hoc, s.Top_thu, s.Ten_lop, ds_sukiens.Ky_hieu(i), s.Ten_mon, ds_sukiens.Ten_giaovien(i), ds_sukiens.Ten_phong(i))
            Next
            Return dt
        End Function

        ''' <summary>
        ''' idx is the row the screen selected in Danhsach_lop, not an ID_lop.
        ''' </summary>
        Private Function LopAt(idx As Integer) As Integer
            Return N(Danhsach_lop().Rows(idx)("ID_lop"))
        End Function

        Private Function GvAt(idx As Integer) As String
            Return Str(Danhsach_giaovien().Rows(idx)("ID_cb"))
        End Function

        Private Function PhongAt(idx As Integer) As Integer
            Return N(Danhsach_phong().Rows(idx)("ID_phong"))
        End Function

        Public Function List_sukien_chua_xeplich_lop(idx_lop As Integer) As DataTable
            Dim id As Integer = LopAt(idx_lop)
            ' Only sessions with a negative Thu are listed, whatever their Tiet holds.
            Return SessionTable(Function(s) s.ID_lop = id AndAlso s.Thu < 0)
        End Function

        Public Function List_sukien_chua_xeplich_giaovien(idx_gv As Integer) As DataTable
            Dim id As String = GvAt(idx_gv)
            Return SessionTable(Function(s) s.ID_cb = id AndAlso s.Thu < 0)
        End Function

        Public Function List_sukien_chua_xeplich_phong(idx_phong As Integer) As DataTable
            Dim id As Integer = PhongAt(idx_phong)
            Return SessionTable(Function(s) s.ID_phong = id AndAlso s.Thu < 0)
        End Function

        ' ---- week grids: one column per teaching day (named by its Thu, as the screens read it; the screens' grids give the period in
        ' their fixed columns, the prints' Ca and Tiet columns before the days); a cell holds the session placed there ----
        Private Function Grid(pick As Func(Of Su_kien, Boolean), who As Func(Of Integer, String), Optional periods As Boolean = False) As DataTable
            Dim dt As New DataTable
            dt.Columns.Add("Ca", GetType(String)) : dt.Columns.Add("Tiet", GetType(String))
            ' One column is added per teaching day, named by the Thu value and captioned with Thu
            ' + 2. For example, Thu 0 gives column "0" captioned "Thu2".
            For t As Integer = EnumNConst.Thu_bat_dau To EnumNConst.Thu_ket_thuc
                dt.Columns.Add(CStr(t), GetType(String)).Caption = "Thu" & (t + 2)
            Next
            ' Taking the maximum with 1 keeps the division from dividing by zero. With 5 periods
            ' per shift, period index 7 becomes "Ca 2" and "Tiết 8".
            Dim perShift As Integer = Math.Max(EnumNConst.So_tiet_ca_NC, 1)
            For p As Integer = 0 To EnumNConst.So_tiet_ngay - 1
                dt.Rows.Add("Ca " & (p \ perShift + 1), "Tiết " & (p + 1))
            Next
            For i As Integer = 0 To ds_sukiens.Count - 1
                Dim s = ds_sukiens.Items(i)
                ' Unplaced sessions, days outside the teaching range and sessions rejected by pick
                ' are not drawn.
                If s.Thu < EnumNConst.Thu_bat_dau OrElse s.Thu > EnumNConst.Thu_ket_thuc OrElse s.Tiet < 0 OrElse Not pick(s) Then Continue For
                ' A session fills the periods from Tiet to Tiet + So_tiet - 1, counting a length
                ' below 1 as one period, and is clipped at the last period of the day. For
                ' example, Tiet 3 with So_tiet 3 fills rows 3, 4 and 5.
                For p As Integer = s.Tiet To Math.Min(s.Tiet + Math.Max(s.So_tiet, 1) - 1, EnumNConst.So_tiet_ngay - 1)
                    ' The offset of 2 skips the Ca and Tiet columns, which are still present at
                    ' this point even when they are removed afterwards.
                    Dim col As Integer = s.Thu - EnumNConst.Thu_bat_dau + 2
                    ' When several sessions share a cell, as merged-class sessions do, each is
                    ' appended after a CrLf. Within one entry, the subject and the who text are
                    ' separated by a lone vbCr.
                    dt.Rows(p)(col) = (If(Str(dt.Rows(p)(col)) = "", "", Str(dt.Rows(p)(col)) & vbCrLf) & s.Ten_mon & vbCr & who(i)).ToString
                Next
            Next
            ' Only the print variants keep the Ca and Tiet columns.
            If Not periods Then dt.Columns.Remove("Ca") : dt.Columns.Remove("Tiet")
            Return dt
        End Function

        Public Function Lich_lop(idx_lop As Integer, Optional periods As Boolean = False) As DataTable
            Dim id As Integer = LopAt(idx_lop)
            Return Grid(Function(s) s.ID_lop = id, Function(i) ds_sukiens.Ten_giaovien(i) & vbCr & ds_sukiens.Ten_phong(i), periods)
        End Function

        Public Function Lich_giaovien(idx_gv As Integer, Optional periods As Boolean = False) As DataTable
            Dim id As String = GvAt(idx_gv)
            Return Grid(Function(s) s.ID_cb = id, Function(i) ds_sukiens.Items(i).Ten_lop & vbCr & ds_sukiens.Ten_phong(i), periods)
        End Function

        Public Function Lich_phong(idx_phong As Integer, Optional periods As Boolean = False) As DataTable
            Dim id As Integer = PhongAt(idx_phong)
            Return Grid(Function(s) s.ID_phong = id, Function(i) ds_sukiens.Items(i).Ten_lop & vbCr & ds_sukiens.Ten_giaovien(i), periods)
        End Function

        Public Function Lich_lop_print(idx_lop As Integer) As DataTable
            Return Lich_lop(idx_lop, True)
        End Function

        Public Function Lich_giaovien_print(idx_gv As Integer) As DataTable
            Return Lich_giaovien(idx_gv, True)
        End Function

        Public Function Lich_phong_print(idx_phong As Integer) As DataTable
            Return Lich_phong(idx_phong, True)
        End Function

        ' ---- placing ----
        Private Shared Function Overlap(a As Su_kien, thu As Integer, tiet As Integer, so_tiet As Integer) As Boolean
            ' Two sessions overlap when they are on the same day, the other one is placed, and
            ' their period ranges intersect, with lengths below 1 counted as 1. For example, a
            ' session at Tiet 2 with length 3 covers 2 to 4. A request at Tiet 4 for 2 periods
            ' overlaps it (2 < 6 and 4 < 5), but one at Tiet 5 does not (5 < 5 is false).
            Return a.Thu = thu AndAlso a.Tiet >= 0 AndAlso a.Tiet < tiet + Math.Max(so_tiet, 1) AndAlso tiet < a.Tiet + Math.Max(a.So_tiet, 1)
        End Function

        ' A merged class's sessions of the same subject are one teaching event: they may share time, lecturer and room.
        Private Shared Function SameEvent(a As Su_kien, b As Su_kien) As Boolean
            ' Sessions with ID_lop_ghep 0 or less never count as one event, even when their
            ' subject is the same.
            Return a.ID_lop_ghep > 0 AndAlso a.ID_lop_ghep = b.ID_lop_ghep AndAlso a.ID_mon = b.ID_mon
        End Function

        ' -1 when session stt fits at thu/tiet, else the index of the first session it would clash with (ds_sukiens.Count for an other event).
        Public Function Able_to_Sched(stt As Integer, thu As Integer, tiet As Integer) As Integer
            Dim s = ds_sukiens.Items(stt)
            ' A start that is negative or that runs past the end of the day returns Count, the
            ' same value as an other-event clash. For example, with 10 periods in a day, Tiet 8
            ' with length 3 ends at 11, which is more than 10, so it is rejected.
            If tiet < 0 OrElse tiet + Math.Max(s.So_tiet, 1) > EnumNConst.So_tiet_ngay Then Return ds_sukiens.Count
            For i As Integer = 0 To ds_sukiens.Count - 1
                ' The session's own current place is skipped, so it never blocks a move of the
                ' same session.
                If i = stt Then Continue For
                Dim o = ds_sukiens.Items(i)
                If Not Overlap(o, thu, tiet, s.So_tiet) OrElse SameEvent(o, s) Then Continue For
                ' The class is always compared, the lecturer only when one is set, and the room
                ' only when its ID is positive. The result is the first clashing index in
                ' collection order.
                If o.ID_lop = s.ID_lop OrElse (s.ID_cb <> "" AndAlso o.ID_cb = s.ID_cb) OrElse (s.ID_phong > 0 AndAlso o.ID_phong = s.ID_phong) Then Return i
            Next
            ' Other events are checked only after no session clash was found. Each check is a
            ' database query, so each cell that List_free_cell tests can cost up to three queries.
            If KhacAt("PLAN_SuKienKhacLopTinChi_TC", "ID_lop", s.ID_lop, thu, tiet, s.So_tiet) OrElse
               (s.ID_cb <> "" AndAlso KhacAt("PLAN_SuKienKhacGiaoVienTinChi_TC", "ID_cb", s.ID_cb, thu, tiet, s.So_tiet)) OrElse
               (s.ID_phong > 0 AndAlso KhacAt("PLAN_SuKienKhacPhongTinChi_TC", "ID_phong", s.ID_phong, thu, tiet, s.So_tiet)) Then Return ds_sukiens.Count
            Return -1
        End Function

        ' Other events (PLAN_SuKienKhac*) of the week's dates for one class / lecturer / room overlapping the periods.
        Private Function KhacAt(table As String, col As String, id As Object, thu As Integer, tiet As Integer, so_tiet As Integer) As Boolean
            ' The event date is the week's Tu_ngay plus thu days, so thu is a day offset from the
            ' week start. Period ranges are inclusive on both ends, so an event clashes when its
            ' Tu_tiet is at or before the last requested period and its Den_tiet is at or after
            ' the first.
            Return N(S("SELECT COUNT(*) FROM " & table & " k JOIN PLAN_KeHoachTuan t ON t.ID_kh_tuan = @w WHERE k." & col & " = @id AND k.Ngay = DATEADD(day, @thu, t.Tu_ngay) " &
                       "AND k.Tu_tiet <= @den AND k.Den_tiet >= @tu", P("@w", Tuan_no), P("@id", id), P("@thu", thu), P("@tu", tiet), P("@den", tiet + Math.Max(so_tiet, 1) - 1))) > 0
        End Function

        ' Warns when placing stt would give its class or lecturer more than two shifts of periods in that day.
        Public Function Kiem_tra_suc_cang(stt As Integer, thu As Integer, tiet As Integer) As String
            Dim s = ds_sukiens.Items(stt)
            ' The limit is two shifts' worth of periods. For example, with 5 periods per shift the
            ' limit is 10.
            Dim limit As Integer = 2 * Math.Max(EnumNConst.So_tiet_ca_NC, 1)
            ' This sums the class's sessions already on that day, at any period, plus the session
            ' being placed, whose own earlier place is excluded by IsNot. For example, 4 + 4
            ' already there plus 3 more gives 11, which is over 10 and draws a warning. The
            ' lecturer sum below also leaves out sessions of the same merged event.
            Dim lop As Integer = ds_sukiens.Items.Where(Function(o) o IsNot s AndAlso o.Thu = thu AndAlso o.ID_lop = s.ID_lop).Sum(Function(o) o.So_tiet) + s.So_tiet
            Dim gv As Integer = If(s.ID_cb = "", 0, ds_sukiens.Items.Where(Function(o) o IsNot s AndAlso o.Thu = thu AndAlso o.ID_cb = s.ID_cb AndAlso Not SameEvent(o, s)).Sum(Function(o) o.So_tiet) + s.So_tiet)
            Dim msg As New List(Of String)
            If lop > limit Then msg.Add(String.Format("Lớp {0} học {1} tiết trong ngày.", s.Ten_lop, lop))
            If gv > limit Then msg.Add(String.Format("Giáo viên {0} dạy {1} tiết trong ngày.", ds_sukiens.Ten_giaovien(stt), gv))
            ' An empty string means there is nothing to warn about. Otherwise the warnings are
            ' joined by line breaks and followed by a confirmation question.
            Return If(msg.Count = 0, "", String.Join(vbCrLf, msg) & vbCrLf & "Bạn có muốn xếp không?")
        End Function

        ' The lecturer of stt teaching in the same periods of the day elsewhere (another merged group).
        Public Function Kiem_tra_suc_cang_GV_Day_Trung2Cap(stt As Integer, thu As Integer, tiet As Integer) As String
            Dim s = ds_sukiens.Items(stt)
            If s.ID_cb = "" Then Return ""
            ' Every overlapping session of the same lecturer is listed, except those of the same
            ' merged event. The result is an empty string when there are none.
            Dim hit = ds_sukiens.Items.Where(Function(o) o IsNot s AndAlso o.ID_cb = s.ID_cb AndAlso Overlap(o, thu, tiet, s.So_tiet) AndAlso Not SameEvent(o, s)).ToList
            Return String.Join(vbCrLf, hit.Select(Function(o) "Giáo viên trùng lịch với lớp " & o.Ten_lop & " - " & o.Ten_mon))
        End Function

        Public Function Kiem_tra_suc_cang_PhongHoc_Trung2Cap(stt As Integer, thu As Integer, tiet As Integer) As String
            Dim s = ds_sukiens.Items(stt)
            If s.ID_phong <= 0 Then Return ""
            ' This works like the lecturer check, but only for sessions with a positive room ID.
            Dim hit = ds_sukiens.Items.Where(Function(o) o IsNot s AndAlso o.ID_phong = s.ID_phong AndAlso Overlap(o, thu, tiet, s.So_tiet) AndAlso Not SameEvent(o, s)).ToList
            Return String.Join(vbCrLf, hit.Select(Function(o) "Phòng học trùng lịch với lớp " & o.Ten_lop & " - " & o.Ten_mon))
        End Function

        ' Cells (X = day from the first teaching day, Y = period) where stt can be placed.
        Public Function List_free_cell(stt As Integer) As ArrayList
            ' Each day and period is tested with Able_to_Sched. Point.X holds the day offset from
            ' Thu_bat_dau, not the Thu value, and Point.Y holds the starting period.
            Dim res As New ArrayList
            For t As Integer = EnumNConst.Thu_bat_dau To EnumNConst.Thu_ket_thuc
                For p As Integer = 0 To EnumNConst.So_tiet_ngay - 1
                    If Able_to_Sched(stt, t, p) = -1 Then res.Add(New Point(t - EnumNConst.Thu_bat_dau, p))
                Next
            Next
            Return res
        End Function

        Public Sub Sched(stt As Integer, thu As Integer, tiet As Integer)
            Dim s = ds_sukiens.Items(stt)
            ' Sched checks nothing itself; the clash checks are separate calls. The shift is
            ' derived from the period, so with 5 periods per shift, Tiet 6 gives Ca_hoc 1.
            s.Thu = thu : s.Tiet = tiet : s.Ca_hoc = tiet \ Math.Max(EnumNConst.So_tiet_ca_NC, 1) : s.Da_xep_lich = True
            TKB_change = True
        End Sub

        Private Function UnSched(pick As Func(Of Su_kien, Boolean), thu As Integer, tiet As Integer) As Boolean
            Dim done As Boolean = False
            For Each s As Su_kien In ds_sukiens.Items
                ' With a length of 1, Overlap matches every session of the chosen class, lecturer
                ' or room that covers this single period, wherever it starts. Locked sessions stay
                ' in place.
                If pick(s) AndAlso Overlap(s, thu, tiet, 1) AndAlso Not s.Locked Then
                    s.Thu = -1 : s.Tiet = -1 : s.Da_xep_lich = False : done = True
                End If
            Next
            ' TKB_change is set only when something was actually unplaced. The return value tells
            ' the screen whether to redraw.
            If done Then TKB_change = True
            Return done
        End Function

        Public Function UnSched_lop(idx_lop As Integer, thu As Integer, tiet As Integer) As Boolean
            Dim id As Integer = LopAt(idx_lop)
            Return UnSched(Function(s) s.ID_lop = id, thu, tiet)
        End Function

        Public Function UnSched_gv(idx_gv As Integer, thu As Integer, tiet As Integer) As Boolean
            Dim id As String = GvAt(idx_gv)
            Return UnSched(Function(s) s.ID_cb = id, thu, tiet)
        End Function

        Public Function UnSched_phong(idx_phong As Integer, thu As Integer, tiet As Integer) As Boolean
            Dim id As Integer = PhongAt(idx_phong)
            Return UnSched(Function(s) s.ID_phong = id, thu, tiet)
        End Function

        ' Unplaces every unlocked session of the week.
        Public Sub Huy_lich()
            ' Locked sessions keep their place. TKB_change is set even when nothing was unplaced.
            For Each s As Su_kien In ds_sukiens.Items.Where(Function(x) Not x.Locked)
                s.Thu = -1 : s.Tiet = -1 : s.Da_xep_lich = False
            Next
            TKB_change = True
        End Sub

        ' Automatic placement: the longest sessions first, each in the first free day and period (morning shift first).
        Public Sub Algo()
            ' Only sessions with a negative Thu are taken, longest first. OrderByDescending is
            ' stable, so sessions of equal length keep their collection order.
            Dim order = Enumerable.Range(0, ds_sukiens.Count).Where(Function(i) ds_sukiens.Items(i).Thu < 0).OrderByDescending(Function(i) ds_sukiens.Items(i).So_tiet).ToList
            Dim perShift As Integer = Math.Max(EnumNConst.So_tiet_ca_NC, 1)
            For Each i As Integer In order
                Dim placed As Boolean = False
                ' Shift-start periods are tried first, then the rest in order. With 10 periods and
                ' 5 per shift the order is 0, 5, 1, 2, 3, 4, 6, 7, 8, 9. Each period is tried
                ' across all days before the next period is tried.
                For Each pp As Integer In Enumerable.Range(0, EnumNConst.So_tiet_ngay).Where(Function(x) x Mod perShift = 0).Concat(Enumerable.Range(0, EnumNConst.So_tiet_ngay).Where(Function(x) x Mod perShift <> 0))
                    For t As Integer = EnumNConst.Thu_bat_dau To EnumNConst.Thu_ket_thuc
                        Dim s = ds_sukiens.Items(i)
                        ' A session that fits within one shift is not started where it would cross
                        ' into the next shift. For example, with 5 per shift, start 3 and length 3
                        ' give 6, which is more than 5, so that start is skipped. Sessions longer
                        ' than a shift are exempt from this test.
                        If (pp Mod perShift) + s.So_tiet > perShift AndAlso s.So_tiet <= perShift Then Continue For
                        ' A session that finds no free cell stays unplaced with Thu -1.
                        If Able_to_Sched(i, t, pp) = -1 Then Sched(i, t, pp) : placed = True : Exit For
                    Next
                    If placed Then Exit For
                Next
            Next
        End Sub

        Public Sub XepTKB()
            Algo()
        End Sub

        ''' <summary>
        ''' Set_sukien stores the lecturer and room names only for display and does not re-check
        ''' clashes at the session's current place.
        ''' </summary>
        Public Sub Set_sukien(idx As Integer, ID_cb As Object, Ten_giaovien As String, ID_phong As Object, Ten_phong As String, Ca_hoc As Integer)
            Dim s = ds_sukiens.Items(idx)
            s.ID_cb = Str(ID_cb) : s.ID_phong = N(ID_phong) : s.Ca_hoc = Ca_hoc
            ds_sukiens.Ten_giaovien(idx) = Ten_giaovien : ds_sukiens.Ten_phong(idx) = Ten_phong
            TKB_change = True
        End Sub

        ' ---- database ----
        ' Writes the week's sessions (placed and unplaced) back to PLAN_Sukiens.
        Public Sub SaveDB()
            ' Removed rows are deleted first, then SaveNotes runs, then every remaining session is
            ' updated or inserted in index order.
            For Each id In mDeleted
                X("DELETE FROM PLAN_Sukiens WHERE ID = @id", P("@id", id))
            Next
            mDeleted.Clear()
            SaveNotes()
            For i As Integer = 0 To ds_sukiens.Count - 1
                Dim s = ds_sukiens.Items(i)
                ' An empty lecturer and a room ID of 0 or less are written as NULL. Da_xep_lich is
                ' recomputed from Thu and Tiet rather than taken from the in-memory flag.
                Dim ps = {P("@Thu", s.Thu), P("@Tiet", s.Tiet), P("@So_tiet", s.So_tiet), P("@Ca_hoc", s.Ca_hoc), P("@ID_cb", If(s.ID_cb = "", DBNull.Value, CType(s.ID_cb, Object))),
                          P("@ID_phong", If(s.ID_phong > 0, CType(s.ID_phong, Object), DBNull.Value)), P("@Da_xep_lich", s.Thu >= 0 AndAlso s.Tiet >= 0), P("@Top_thu", s.Top_thu), P("@ID", ds_sukiens.IDs(i))}
                ' A positive ID marks a row that already exists. A new session gets its inserted
                ' ID stored here, so a second SaveDB updates that row instead of inserting it
                ' again.
                If ds_sukiens.IDs(i) > 0 Then
                    X("UPDATE PLAN_Sukiens SET Thu = @Thu, Tiet = @Tiet, So_tiet = @So_tiet, Ca_hoc = @Ca_hoc, ID_cb = @ID_cb, ID_phong = @ID_phong, Da_xep_lich = @Da_xep_lich, Top_thu = @Top_thu WHERE ID = @ID", ps)
                Else
                    ds_sukiens.IDs(i) = InsertDB_TKB(s)
                End If
            Next
            TKB_change = False
        End Sub

        ' Adds one session (its plan row is found by week, class and subject) and gives back its ID.
        Public Function InsertDB_TKB(s As Su_kien) As Integer
            ' The row is built from the first PLAN_KeHoachMon of the session's class and subject,
            ' limited to the term and year given when they are non-zero and non-empty. If no plan
            ' row matches, nothing is inserted. The week comes from the session when it has one,
            ' otherwise from Tuan_no.
            Return N(mdlDb.S("INSERT INTO PLAN_Sukiens (ID_kh_mon, ID_lop, ID_mon, ID_kh_tuan, Thu, Tiet, So_tiet, Ca_hoc, ID_cb, ID_phong, Top_thu, Da_xep_lich, Loai_tiet) " &
                "SELECT TOP 1 km.ID_kh_mon, km.ID_lop, km.ID_mon, @t, @Thu, @Tiet, @So_tiet, @Ca_hoc, @ID_cb, @ID_phong, @Top_thu, @Da, @Loai FROM PLAN_KeHoachMon km " &
                "WHERE km.ID_lop = @lop AND km.ID_mon = @mon AND (@hk = 0 OR km.Hoc_ky = @hk) AND (@nh = '' OR km.Nam_hoc = @nh); SELECT SCOPE_IDENTITY()",
                P("@t", If(s.ID_kh_tuan > 0, s.ID_kh_tuan, Tuan_no)), P("@Thu", s.Thu), P("@Tiet", s.Tiet), P("@So_tiet", s.So_tiet), P("@Ca_hoc", s.Ca_hoc),
                P("@ID_cb", If(s.ID_cb = "", DBNull.Value, CType(s.ID_cb, Object))), P("@ID_phong", If(s.ID_phong > 0, CType(s.ID_phong, Object), DBNull.Value)),
                P("@Top_thu", s.Top_thu), P("@Da", s.Thu >= 0 AndAlso s.Tiet >= 0), P("@Loai", s.Loai_tiet), P("@lop", s.ID_lop), P("@mon", s.ID_mon), P("@hk", mHoc_ky), P("@nh", mNam_hoc)))
        End Function

        ' Clears a week's timetable: its sessions stay (class, subject, lecturer, room, length), unplaced.
        Public Sub DeleteDB(ID_kh_tuan As Integer)
            ' DeleteDB writes straight to the database for any week and leaves ds_sukiens and
            ' TKB_change alone. A later SaveDB from a loaded object therefore writes its in-memory
            ' placement back over the cleared week.
            X("UPDATE PLAN_Sukiens SET Thu = -1, Tiet = -1, Da_xep_lich = 0 WHERE ID_kh_tuan = @t", P("@t", ID_kh_tuan))
        End Sub

        ' Adds one more unplaced session like stt (same class, subject, lecturer, room and length).
        Public Sub ThemMoi_SuKien(stt As Integer)
            Dim s = ds_sukiens.Items(stt)
            ' The copy starts unplaced, and Locked and Loai_tiet are not taken from stt. Top_thu
            ' continues the class and subject numbering: if the existing values are 1 and 2, the
            ' copy gets 3.
            Dim c As New Su_kien With {.ID_kh_tuan = s.ID_kh_tuan, .ID_lop = s.ID_lop, .ID_mon = s.ID_mon, .ID_lop_ghep = s.ID_lop_ghep, .Thu = -1, .Tiet = -1, .So_tiet = s.So_tiet,
                .Ca_hoc = s.Ca_hoc, .ID_cb = s.ID_cb, .ID_phong = s.ID_phong, .Ten_mon = s.Ten_mon, .Ten_lop = s.Ten_lop,
                .Top_thu = ds_sukiens.Items.Where(Function(o) o.ID_lop = s.ID_lop AndAlso o.ID_mon = s.ID_mon).Max(Function(o) o.Top_thu) + 1}
            ' ID 0 marks the copy as unsaved. Appending it at the end leaves every existing STT
            ' unchanged.
            ds_sukiens.Add(c, 0, ds_sukiens.Ten_giaovien(stt), ds_sukiens.Ten_phong(stt), ds_sukiens.Ky_hieu(stt))
            TKB_change = True
        End Sub

        Public Sub Xoa_SuKien_LopMon(stt As Integer)
            ' Only sessions that already have a database row need a DELETE at save time. Unsaved
            ' copies simply disappear.
            If ds_sukiens.IDs(stt) > 0 Then mDeleted.Add(ds_sukiens.IDs(stt))
            ds_sukiens.RemoveAt(stt)
            TKB_change = True
        End Sub

        ' ---- other events (PLAN_SuKienKhac*TinChi_TC: a date and a period range with a note) ----
        Private Shared Function KhacTable(loai As Integer) As Tuple(Of String, String)
            ' Any loai other than the class and room kinds maps to the lecturer table.
            Select Case loai
                Case EnumNConst_TC.eLOAI_SK.NGOAI_KHOA_LOP : Return Tuple.Create("PLAN_SuKienKhacLopTinChi_TC", "ID_lop")
                Case EnumNConst_TC.eLOAI_SK.PHONG : Return Tuple.Create("PLAN_SuKienKhacPhongTinChi_TC", "ID_phong")
                Case Else : Return Tuple.Create("PLAN_SuKienKhacGiaoVienTinChi_TC", "ID_cb")
            End Select
        End Function

        ' Other events of a class / room / lecturer (per loai; the school's own when loai 0 comes with the number 0) laid out as the
        ' screens show them: one row per day (Thu from 2) and period (Ca from 0, Tiet from 1), one column "T.<ID_kh_tuan>" per week
        ' of the plan from Tu_tuan to Den_tuan (0 = open) holding the note of the event there.
        Public Function LoadLichNgoaiKhoa(Loai As Integer, ID_kh As Integer, Hoc_ky As Integer, Nam_hoc As String, ID As Object, Tu_tuan As Integer, Den_tuan As Integer) As DataTable
            ' The school-wide table is used when Loai is LOPSH and ID is a boxed Integer. An empty
            ' column name then means no per-ID filter.
            Dim tb = If(Loai = EnumNConst_TC.eLOAI_SK.LOPSH AndAlso TypeOf ID Is Integer, Tuple.Create("PLAN_SuKienKhacTinChi_TC", ""), KhacTable(Loai))
            Dim weeks As New KeHoachTuan_BLL(ID_kh, Tu_tuan, Den_tuan)
            Dim dt As New DataTable
            dt.Columns.Add("Thu", GetType(Integer)) : dt.Columns.Add("Ca", GetType(Integer)) : dt.Columns.Add("Tiet", GetType(Integer))
            For i As Integer = 0 To weeks.Count - 1
                dt.Columns.Add("T." & weeks.KeHoachTuan(i).ID_kh_tuan, GetType(String))
            Next
            For d As Integer = EnumNConst.Thu_bat_dau To EnumNConst.Thu_ket_thuc
                For t As Integer = 0 To EnumNConst.So_tiet_ngay - 1
                    ' Rows are added day by day and period by period, so the row for day d and
                    ' period t sits at (d - Thu_bat_dau) * So_tiet_ngay + t, which the fill loop
                    ' below relies on.
                    dt.Rows.Add(d + 2, t, t + 1)
                Next
            Next
            ' Each event is matched to the plan week whose date range contains its date, and Thu
            ' is its day offset from that week's start. The ID is compared as text, so class, room
            ' and lecturer IDs all match through the same parameter.
            Dim ev = Q("SELECT k.Noi_dung, k.Tu_tiet, k.Den_tiet, t.ID_kh_tuan, DATEDIFF(day, t.Tu_ngay, k.Ngay) AS Thu FROM " & tb.Item1 & " k JOIN PLAN_KeHoachTuan t ON t.ID_kh = k.ID_kh AND k.Ngay BETWEEN t.Tu_ngay AND t.Den_ngay " &
                       "WHERE k.ID_kh = @kh" & If(tb.Item2 = "", "", " AND CAST(k." & tb.Item2 & " AS NVARCHAR(50)) = @id"), P("@kh", ID_kh), P("@id", Str(ID)))
            For Each r As DataRow In ev.Rows
                Dim col As String = "T." & N(r("ID_kh_tuan")), d As Integer = N(r("Thu"))
                ' Events in weeks outside Tu_tuan to Den_tuan, or on days outside the teaching
                ' range, have no cell and are skipped.
                If Not dt.Columns.Contains(col) OrElse d < EnumNConst.Thu_bat_dau OrElse d > EnumNConst.Thu_ket_thuc Then Continue For
                ' Den_tiet is inclusive, and the range is clipped to the day. When events overlap,
                ' the one read later overwrites the earlier one in a cell.
                For t As Integer = Math.Max(0, N(r("Tu_tiet"))) To Math.Min(EnumNConst.So_tiet_ngay - 1, N(r("Den_tiet")))
                    dt.Rows((d - EnumNConst.Thu_bat_dau) * EnumNConst.So_tiet_ngay + t)(col) = Str(r("Noi_dung"))
                Next
            Next
            Return dt
        End Function

        Private Sub ThemKhac(table As String, col As String, id As Object, ID_kh_tuan As Integer, Thu As Integer, Tiet As Integer, So_tiet As Integer, Noi_dung As String)
            ' The date is stored as the week's Tu_ngay plus Thu days, and the period range as Tiet
            ' through Tiet + So_tiet - 1, with a minimum of one period. For example, Tiet 2 with
            ' So_tiet 3 is stored as 2 to 4. No row is inserted when ID_kh_tuan matches no week,
            ' and a Nothing note is stored as "".
            X("INSERT INTO " & table & If(col = "", " (ID_kh, Tuan_thu, Ngay, Tu_tiet, Den_tiet, Noi_dung) ", " (" & col & ", ID_kh, Tuan_thu, Ngay, Tu_tiet, Den_tiet, Noi_dung) ") &
              "SELECT " & If(col = "", "", "@id, ") & "t.ID_kh, t.Tuan_thu, DATEADD(day, @thu, t.Tu_ngay), @tu, @den, @nd FROM PLAN_KeHoachTuan t WHERE t.ID_kh_tuan = @w",
              P("@id", id), P("@thu", Thu), P("@tu", Tiet), P("@den", Tiet + Math.Max(So_tiet, 1) - 1), P("@nd", If(Noi_dung, "")), P("@w", ID_kh_tuan))
        End Sub

        Private Sub XoaKhac(table As String, col As String, id As Object, ID_kh_tuan As Integer, Thu As Integer, Tiet As Integer)
            ' Every event on that date whose range covers period Tiet is deleted as a whole, not
            ' just the one period. With an empty column name, the date and period alone decide
            ' which rows go.
            X("DELETE FROM " & table & " WHERE " & If(col = "", "", col & " = @id AND ") & "Ngay = (SELECT DATEADD(day, @thu, Tu_ngay) FROM PLAN_KeHoachTuan WHERE ID_kh_tuan = @w) AND Tu_tiet <= @t AND Den_tiet >= @t",
              P("@id", id), P("@thu", Thu), P("@w", ID_kh_tuan), P("@t", Tiet))
        End Sub

        Public Sub ThemLichNgoaiKhoaLop(ID_kh_tuan As Integer, sk As Sukien_lop)
            ThemKhac("PLAN_SuKienKhacLopTinChi_TC", "ID_lop", sk.ID_lop, ID_kh_tuan, sk.Thu, sk.Tiet, sk.So_tiet, sk.Mo_ta)
        End Sub

        Public Sub XoaLichNgoaiKhoaLop(ID_kh_tuan As Integer, sk As Sukien_lop)
            XoaKhac("PLAN_SuKienKhacLopTinChi_TC", "ID_lop", sk.ID_lop, ID_kh_tuan, sk.Thu, sk.Tiet)
        End Sub

        Public Sub ThemLichNgoaiKhoaGiaoVien(ID_kh_tuan As Integer, sk As Sukien_gv)
            ThemKhac("PLAN_SuKienKhacGiaoVienTinChi_TC", "ID_cb", sk.ID_cb, ID_kh_tuan, sk.Thu, sk.Tiet, sk.So_tiet, sk.Mo_ta)
        End Sub

        Public Sub XoaLichNgoaiKhoaGiaoVien(ID_kh_tuan As Integer, sk As Sukien_gv)
            XoaKhac("PLAN_SuKienKhacGiaoVienTinChi_TC", "ID_cb", sk.ID_cb, ID_kh_tuan, sk.Thu, sk.Tiet)
        End Sub

        Public Sub ThemLichNgoaiKhoaPhong(ID_kh_tuan As Integer, sk As Sukien_phong)
            ThemKhac("PLAN_SuKienKhacPhongTinChi_TC", "ID_phong", sk.ID_phong, ID_kh_tuan, sk.Thu, sk.Tiet, sk.So_tiet, sk.Mo_ta)
        End Sub

        Public Sub XoaLichNgoaiKhoaPhong(ID_kh_tuan As Integer, sk As Sukien_phong)
            XoaKhac("PLAN_SuKienKhacPhongTinChi_TC", "ID_phong", sk.ID_phong, ID_kh_tuan, sk.Thu, sk.Tiet)
        End Sub

        ' The whole school's other events.
        Public Sub ThemLichNgoaiKhoaTruong(ID_kh_tuan As Integer, sk As Sukien_lop)
            ' The school-wide table has no class, lecturer or room column, so only the date,
            ' periods and note are stored.
            ThemKhac("PLAN_SuKienKhacTinChi_TC", "", Nothing, ID_kh_tuan, sk.Thu, sk.Tiet, sk.So_tiet, sk.Mo_ta)
        End Sub

        Public Sub XoaLichNgoaiKhoaTruong(ID_kh_tuan As Integer, sk As Sukien_lop)
            XoaKhac("PLAN_SuKienKhacTinChi_TC", "", Nothing, ID_kh_tuan, sk.Thu, sk.Tiet)
        End Sub

        ' ---- reports: one row per class / lecturer / room, one column "thu.tiet" per day and period ----
        Private Function Report(keyName As String, rows As IEnumerable(Of Tuple(Of Object, String, Integer)), pick As Func(Of Su_kien, Object, Boolean), text As Func(Of Integer, String)) As DataTable
            ' Columns are named "thu.tiet", with a Thu value and a 0-based period. STT comes from
            ' Item3, the source list's row index, so numbering can skip where rows are filtered
            ' out.
            Dim dt As New DataTable
            dt.Columns.Add("STT", GetType(Integer)) : dt.Columns.Add(keyName, GetType(String))
            For t As Integer = EnumNConst.Thu_bat_dau To EnumNConst.Thu_ket_thuc
                For p As Integer = 0 To EnumNConst.So_tiet_ngay - 1
                    dt.Columns.Add(t & "." & p, GetType(String))
                Next
            Next
            For Each r In rows
                Dim row As DataRow = dt.Rows.Add(r.Item3, r.Item2)
                For i As Integer = 0 To ds_sukiens.Count - 1
                    Dim s = ds_sukiens.Items(i)
                    If s.Thu < EnumNConst.Thu_bat_dau OrElse s.Thu > EnumNConst.Thu_ket_thuc OrElse s.Tiet < 0 OrElse Not pick(s, r.Item1) Then Continue For
                    For p As Integer = s.Tiet To Math.Min(s.Tiet + Math.Max(s.So_tiet, 1) - 1, EnumNConst.So_tiet_ngay - 1)
                        ' When sessions share a cell, the later one overwrites the earlier one
                        ' here, unlike Grid, which appends them. A trailing vbCr marks a locked
                        ' session.
                        row(s.Thu & "." & p) = text(i) & If(s.Locked, vbCr, "")
                    Next
                Next
            Next
            Return dt
        End Function

        ' Classes of a level / intake / faculty (0 = any).
        Public Function Baocao_PLAN__Lop(ID_he As Object, Khoa_hoc As Object, ID_khoa As Object) As DataTable
            ' N is applied to each filter argument, and a resulting 0 matches every value of that
            ' column.
            Dim ok As HashSet(Of Integer) = New HashSet(Of Integer)(Q("SELECT ID_lop FROM STU_Lop WHERE (@h = 0 OR ID_he = @h) AND (@kh = 0 OR Khoa_hoc = @kh) AND (@k = 0 OR ID_khoa = @k)",
                P("@h", N(ID_he)), P("@kh", N(Khoa_hoc)), P("@k", N(ID_khoa))).Rows.Cast(Of DataRow).Select(Function(r) N(r(0))))
            Dim lops As DataTable = Danhsach_lop()
            ' Only classes of this week that pass the filter become rows, and each keeps its
            ' Danhsach_lop index as STT.
            Dim rows = Enumerable.Range(0, lops.Rows.Count).Where(Function(i) ok.Contains(N(lops.Rows(i)("ID_lop")))).Select(Function(i) Tuple.Create(CObj(N(lops.Rows(i)("ID_lop"))), Str(lops.Rows(i)("Ten_lop")), i))
            Return Report("Ten_lop", rows, Function(s, id) s.ID_lop = CInt(id), Function(i) ds_sukiens.Ky_hieu(i) & vbCrLf & ds_sukiens.Ten_phong(i))
        End Function

        ' Lecturers (Nothing = all with sessions this week).
        Public Function Baocao_PLAN__giaovien(ID_bm As Object) As DataTable
            ' Nothing gives the lecturers who have sessions this week. Any other value lists the
            ' department's active lecturers from the database, including those without sessions,
            ' whose rows stay empty.
            Dim src As DataTable = If(ID_bm Is Nothing, Danhsach_giaovien(), Danhsach_giaovien(ID_bm))
            Dim rows = Enumerable.Range(0, src.Rows.Count).Select(Function(i) Tuple.Create(CObj(Str(src.Rows(i)("ID_cb"))), Str(src.Rows(i)("Ten_giaovien")), i))
            Return Report("Ten_giaovien", rows, Function(s, id) s.ID_cb = CStr(id), Function(i) ds_sukiens.Items(i).Ten_lop & vbCrLf & ds_sukiens.Ky_hieu(i) & vbCrLf & ds_sukiens.Ten_phong(i))
        End Function

        Public Function Baocao_PLAN__giaovien_Print(ID_bm As Object) As DataTable
            Return PrintLayout(Baocao_PLAN__giaovien(ID_bm))
        End Function

        ' The week reports' layout: column "d.p" (day d, period p of the first four) is named "N" & d & (p + 1), as they bind.
        Private Shared Function PrintLayout(dt As DataTable) As DataTable
            For Each c As DataColumn In dt.Columns
                Dim p = c.ColumnName.Split("."c)
                ' Only the first four periods of each day are renamed. For example, "3.0" becomes
                ' "N31", while "3.4" and columns without a dot keep their names.
                If p.Length = 2 AndAlso CInt(p(1)) < 4 Then c.ColumnName = "N" & p(0) & (CInt(p(1)) + 1)
            Next
            Return dt
        End Function

        ' The classes' timetable limited to the sessions of the department's subjects (dmMonHoc.ID_bm).
        Public Function Baocao_PLAN__bomon(ID_bm As Object) As DataTable
            ' Rows are given only to classes that have at least one session of a department
            ' subject, and each cell shows only those sessions.
            Dim mons As New HashSet(Of Integer)(Q("SELECT ID_mon FROM dmMonHoc WHERE ID_bm = @bm", P("@bm", N(ID_bm))).Rows.Cast(Of DataRow).Select(Function(r) N(r(0))))
            Dim lops As DataTable = Danhsach_lop()
            Dim rows = Enumerable.Range(0, lops.Rows.Count).Where(Function(i) ds_sukiens.Items.Any(Function(s) s.ID_lop = N(lops.Rows(i)("ID_lop")) AndAlso mons.Contains(s.ID_mon))).Select(Function(i) Tuple.Create(CObj(N(lops.Rows(i)("ID_lop"))), Str(lops.Rows(i)("Ten_lop")), i))
            Return Report("Ten_lop", rows, Function(s, id) s.ID_lop = CInt(id) AndAlso mons.Contains(s.ID_mon), Function(i) ds_sukiens.Ky_hieu(i) & vbCrLf & ds_sukiens.Ten_phong(i))
        End Function

        Public Function Baocao_PLAN__phong() As DataTable
            Dim ph As DataTable = Danhsach_phong()
            Dim rows = Enumerable.Range(0, ph.Rows.Count).Select(Function(i) Tuple.Create(CObj(N(ph.Rows(i)("ID_phong"))), Str(ph.Rows(i)("Ten_phong")), i))
            Return Report("Ten_phong", rows, Function(s, id) s.ID_phong = CInt(id), Function(i) ds_sukiens.Items(i).Ten_lop & vbCrLf & ds_sukiens.Ky_hieu(i))
        End Function

        Public Function Baocao_PLAN__phong_Print() As DataTable
            Return PrintLayout(Baocao_PLAN__phong())
        End Function

        ' Placed periods of the week by class / by lecturer, in the morning, afternoon and evening shift (Ca_hoc 0-2) and in all.
        Private Shared Function ByShift(key As String, groups As IEnumerable(Of IGrouping(Of String, Su_kien))) As DataTable
            Dim dt As New DataTable : dt.Columns.Add(key)
            For Each c In {"Sang", "Chieu", "Toi", "Tong"} : dt.Columns.Add(c, GetType(Integer)) : Next
            For Each g In groups.OrderBy(Function(g2) g2.Key)
                ' The three shift columns count Ca_hoc values S, C and T. Tong sums every placed
                ' session of the group, including any Ca_hoc outside those three.
                dt.Rows.Add(g.Key, g.Where(Function(s) s.Ca_hoc = eCA_HOC.S).Sum(Function(s) s.So_tiet), g.Where(Function(s) s.Ca_hoc = eCA_HOC.C).Sum(Function(s) s.So_tiet),
                            g.Where(Function(s) s.Ca_hoc = eCA_HOC.T).Sum(Function(s) s.So_tiet), g.Sum(Function(s) s.So_tiet))
            Next
            Return dt
        End Function

        Public Function Thongke_Sotiet_lop() As DataTable
            ' Placed means a non-negative Thu. Sessions are grouped by class name, so classes
            ' sharing a name fall into one row.
            Return ByShift("Ten_lop", ds_sukiens.Items.Where(Function(s) s.Thu >= 0).GroupBy(Function(s) s.Ten_lop))
        End Function

        Public Function Thongke_Sotiet_giaovien() As DataTable
            ' Sessions without a lecturer are left out, and the rest are grouped by the lecturer's
            ' display name kept in Ten_giaovien.
            Return ByShift("Ten_giaovien", Enumerable.Range(0, ds_sukiens.Count).Where(Function(i) ds_sukiens.Items(i).Thu >= 0 AndAlso ds_sukiens.Items(i).ID_cb <> "").GroupBy(Function(i) ds_sukiens.Ten_giaovien(i), Function(i) ds_sukiens.Items(i)))
        End Function

        ' Class and subject plans with periods in a week (PLAN_KehoachMonChiTiet).
        Public Function DanhSach_LopMon_KeHoach(ID_kh_tuan As Integer) As DataTable
            ' DanhSach_LopMon_KeHoach reads the plan details straight from the database rather
            ' than ds_sukiens, keeping only details with more than zero periods for the week.
            Return Q("SELECT km.ID_kh_mon, km.ID_lop, l.Ten_lop, km.ID_mon, m.Ten_mon, km.ID_lop_ghep, km.ID_cb, km.ID_phong_hoc, c.So_tiet, c.So_tiet_ly_thuyet, c.So_tiet_thuc_hanh " &
                     "FROM PLAN_KehoachMonChiTiet c JOIN PLAN_KeHoachMon km ON km.ID_kh_mon = c.ID_kh_mon JOIN STU_Lop l ON l.ID_lop = km.ID_lop JOIN dmMonHoc m ON m.ID_mon = km.ID_mon " &
                     "WHERE c.ID_kh_tuan = @t AND ISNULL(c.So_tiet,0) > 0 ORDER BY l.Ten_lop, m.Ten_mon", P("@t", ID_kh_tuan))
        End Function
    End Class
End Namespace
