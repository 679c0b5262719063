' For every subject that has sessions in non-cancelled classes (Huy_lop = 0), ThongKeMonHoc builds
' five distributions of those sessions: by weekday, by period, by teacher, by room and by
' weekday-period pair. Each distribution holds counts and percentages, is serialized to JSON and
' is saved per subject through the ML_ThamSoMonThongKes_Insert procedure, while the default
' DevExpress wait form shows progress. The five per-subject blocks share one pattern. A query
' fetches one row per matching session, DefaultView.ToTable(True, ...) reduces the rows to
' distinct keys, and DataTable.Select counts the rows for each key. SuKienLopsInsert and
' SuKienLopInsert copy sessions into ML_XepTKB_SuKien for a scheduling run and derive three
' placement flags from each session's current values.
Imports DevExpress.XtraSplashScreen
Partial Public Class ThongKes
    Public Shared Sub ThongKeMonHoc()
        Try
            SplashScreenManager.ShowForm(lorlaVia_Main, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu ...")
            ' Only subjects with at least one session reached through the join path session to
            ' class to subject are loaded. Each query below repeats that join path.
            Dim dmMonHocs As DataTable = ESSConnect.Connect.SelectTable("SELECT ID_mon, Ky_hieu, Ten_mon FROM dbo.dmMonHoc WHERE EXISTS 
( 
    SELECT c.ID_mon FROM dbo.PLAN_SukiensTinChi_TC a JOIN 
    dbo.PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc JOIN 
    dbo.PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc 
    WHERE c.ID_mon = dmMonHoc.ID_mon And b.Huy_lop = 0 
)", False, 300)
            ' The upper bound is Count - 1, so an empty subject table skips the loop and no
            ' statistics are stored.
            Dim SoTongSo = dmMonHocs.Rows.Count - 1
            For i = 0 To SoTongSo
                SplashScreenManager.Default.SetWaitFormDescription("Tiến độ " & i & " / " & dmMonHocs.Rows.Count)
                Dim row = dmMonHocs.Rows(i)
                If row("ID_mon") = 10 Then
                    row("ID_mon") = 10
                End If
                ' Sessions with a negative Thu are left out, so the weekday percentages are taken
                ' only over sessions that have a weekday.
                Dim sukiens As DataTable = ESSConnect.Connect.SelectTable("SELECT c.ID_mon, a.Thu FROM dbo.PLAN_SukiensTinChi_TC a JOIN 
dbo.PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc JOIN 
dbo.PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc 
WHERE c.ID_mon = " & row("ID_mon") & " AND b.Huy_lop = 0 AND a.Thu >= 0", False, 300)
                ' Takes the distinct weekdays, then re-materializes the sorted view so the rows
                ' come out in ascending Thu order.
                Dim dtThu As DataTable = sukiens.DefaultView.ToTable(True, "Thu")
                dtThu.DefaultView.Sort = "Thu"
                dtThu = dtThu.DefaultView.ToTable
                ' When no weekday rows exist, LiMonThu keeps its default Ngay_thong_ke and Data is
                ' never assigned, yet the object is still serialized and saved below.
                Dim LiMonThu As New ThamSoHocThuatThoiKhoaBieus.LiMonThu
                If dtThu.Rows.Count > 0 Then
                    LiMonThu.Ngay_thong_ke = DateTime.Now
                    Dim MonThus As New List(Of ThamSoHocThuatThoiKhoaBieus.MonThu)
                    For Each rThu As DataRow In dtThu.Rows
                        Dim MonThu As New ThamSoHocThuatThoiKhoaBieus.MonThu
                        MonThu.Thu_ID = rThu("Thu")
                        ' Thu is zero-based from Monday: 0 becomes "Thứ 2", 3 becomes "Thứ 5", and
                        ' 6 becomes "CN".
                        MonThu.Thu = IIf(rThu("Thu") = 6, "CN", "Thứ " & rThu("Thu") + 2)
                        Dim rows = sukiens.Select("Thu = " & rThu("Thu"))
                        MonThu.So_lan = rows.Length
                        ' Each distinct Thu was taken from sukiens itself, so the count found here
                        ' is at least 1.
                        If MonThu.So_lan = 0 Then
                            MonThu.Ty_le = 0
                        Else
                            ' The denominator is every session of the subject that has a weekday.
                            ' For example, 3 of 8 sessions on one day gives 37.5.
                            MonThu.Ty_le = Math.Round(MonThu.So_lan / sukiens.Rows.Count * 100, 2, MidpointRounding.AwayFromZero)
                        End If
                        MonThus.Add(MonThu)
                    Next
                    LiMonThu.Data = MonThus
                End If
                ' Same join and filter as the weekday query, but only a negative Tiet excludes a
                ' session, so this denominator can differ from the weekday one.
                Dim dtTietSK As DataTable = ESSConnect.Connect.SelectTable("SELECT c.ID_mon, a.Tiet FROM dbo.PLAN_SukiensTinChi_TC a JOIN 
dbo.PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc JOIN 
dbo.PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc 
WHERE c.ID_mon = " & row("ID_mon") & " AND b.Huy_lop = 0 AND a.Tiet >= 0", False, 300)
                Dim dtTiet As DataTable = dtTietSK.DefaultView.ToTable(True, "Tiet")
                dtTiet.DefaultView.Sort = "Tiet"
                dtTiet = dtTiet.DefaultView.ToTable
                Dim LiMonTiet As New ThamSoHocThuatThoiKhoaBieus.LiMonTiet
                If dtTiet.Rows.Count > 0 Then
                    LiMonTiet.Ngay_thong_ke = DateTime.Now
                    Dim MonTiets As New List(Of ThamSoHocThuatThoiKhoaBieus.MonTiet)
                    For Each rTiet As DataRow In dtTiet.Rows
                        Dim MonTiet As New ThamSoHocThuatThoiKhoaBieus.MonTiet
                        MonTiet.Tiet_ID = rTiet("Tiet")
                        ' Tiet is zero-based, so Tiet 0 is shown as "Tiết 1" and Tiet 4 as "Tiết
                        ' 5".
                        MonTiet.Tiet = "Tiết " & rTiet("Tiet") + 1
                        Dim rows = dtTietSK.Select("Tiet = " & rTiet("Tiet"))
                        MonTiet.So_lan = rows.Length
                        If MonTiet.So_lan = 0 Then
                            MonTiet.Ty_le = 0
                        Else
                            MonTiet.Ty_le = Math.Round(MonTiet.So_lan / dtTietSK.Rows.Count * 100, 2, MidpointRounding.AwayFromZero)
                        End If
                        MonTiets.Add(MonTiet)
                    Next
                    LiMonTiet.Data = MonTiets
                End If
                ' A session is counted only when ID_cb has length 36, the same test that sets
                ' isDa_xep_gv below. The inner join to PLAN_GIAOVIEN also drops sessions whose
                ' teacher has no row there.
                Dim dtGiaoVien As DataTable = ESSConnect.Connect.SelectTable("SELECT c.ID_mon, a.ID_cb, d.Ma_cb, d.Ho_ten FROM dbo.PLAN_SukiensTinChi_TC a JOIN 
dbo.PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc JOIN 
dbo.PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN 
dbo.PLAN_GIAOVIEN d ON d.ID_cb = a.ID_cb 
WHERE c.ID_mon = " & row("ID_mon") & " AND b.Huy_lop = 0 AND LEN(a.ID_cb) = 36", False, 300)
                ' Distinct on all three columns, so one ID_cb that appears with two different
                ' names or codes produces two entries.
                Dim dtGiaoViens As DataTable = dtGiaoVien.DefaultView.ToTable(True, "ID_cb", "Ma_cb", "Ho_ten")
                Dim LiMonGiaoVien As New ThamSoHocThuatThoiKhoaBieus.LiMonGiaoVien
                If dtGiaoViens.Rows.Count > 0 Then
                    LiMonGiaoVien.Ngay_thong_ke = DateTime.Now
                    Dim MonGiaoViens As New List(Of ThamSoHocThuatThoiKhoaBieus.MonGiaoVien)
                    For Each rGiaoVien As DataRow In dtGiaoViens.Rows
                        Dim MonGiaoVien As New ThamSoHocThuatThoiKhoaBieus.MonGiaoVien
                        MonGiaoVien.ID_cb = rGiaoVien("ID_cb")
                        MonGiaoVien.Ma_cb = rGiaoVien("Ma_cb")
                        MonGiaoVien.Ho_ten = rGiaoVien("Ho_ten")
                        ' ID_cb is quoted in the filter expression because it is compared as a
                        ' string.
                        Dim rows = dtGiaoVien.Select("ID_cb = '" & rGiaoVien("ID_cb") & "'")
                        MonGiaoVien.So_lan = rows.Length
                        If MonGiaoVien.So_lan = 0 Then
                            MonGiaoVien.Ty_le = 0
                        Else
                            ' Percentages use every teacher-matched session of the subject as the
                            ' denominator, so across teachers they add up to about 100.
                            MonGiaoVien.Ty_le = Math.Round(MonGiaoVien.So_lan / dtGiaoVien.Rows.Count * 100, 2, MidpointRounding.AwayFromZero)
                        End If
                        MonGiaoViens.Add(MonGiaoVien)
                    Next
                    LiMonGiaoVien.Data = MonGiaoViens
                End If
                ' This query has no Thu or Tiet filter. The inner join to dmPhongHoc leaves out
                ' sessions whose ID_phong has no room row.
                Dim dtPhongHocSK As DataTable = ESSConnect.Connect.SelectTable("SELECT c.ID_mon, d.ID_phong, d.So_phong FROM dbo.PLAN_SukiensTinChi_TC a JOIN 
dbo.PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc JOIN 
dbo.PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN 
dbo.dmPhongHoc d ON a.ID_phong = d.ID_phong 
WHERE c.ID_mon = " & row("ID_mon") & " AND b.Huy_lop = 0", False, 300)
                Dim dtPhongHoc As DataTable = dtPhongHocSK.DefaultView.ToTable(True, "ID_phong", "So_phong")
                Dim LiPhong As New ThamSoHocThuatThoiKhoaBieus.LiMonPhong
                If dtPhongHoc.Rows.Count > 0 Then
                    LiPhong.Ngay_thong_ke = DateTime.Now
                    Dim MonPhongs As New List(Of ThamSoHocThuatThoiKhoaBieus.MonPhong)
                    For Each rPhong As DataRow In dtPhongHoc.Rows
                        Dim MonPhong As New ThamSoHocThuatThoiKhoaBieus.MonPhong
                        MonPhong.ID_phong = rPhong("ID_phong")
                        MonPhong.So_phong = rPhong("So_phong")
                        ' ID_phong is placed unquoted in the filter, so it is compared as a
                        ' number.
                        Dim rows = dtPhongHocSK.Select("ID_phong = " & rPhong("ID_phong"))
                        MonPhong.So_lan = rows.Length
                        If MonPhong.So_lan = 0 Then
                            MonPhong.Ty_le = 0
                        Else
                            MonPhong.Ty_le = Math.Round(MonPhong.So_lan / dtPhongHocSK.Rows.Count * 100, 2, MidpointRounding.AwayFromZero)
                        End If
                        MonPhongs.Add(MonPhong)
                    Next
                    LiPhong.Data = MonPhongs
                End If
                Dim dtThuTietSK As DataTable = ESSConnect.Connect.SelectTable("SELECT a.Thu, a.Tiet FROM dbo.PLAN_SukiensTinChi_TC a JOIN 
dbo.PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc JOIN 
dbo.PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc 
WHERE c.ID_mon = " & row("ID_mon") & " AND b.Huy_lop = 0 AND a.Thu >= 0 AND a.Tiet >= 0", False, 300)
                ' Distinct Thu and Tiet pairs. Only a percentage is stored for each pair, with no
                ' So_lan count.
                Dim dtThuTiets As DataTable = dtThuTietSK.DefaultView.ToTable(True, "Thu", "Tiet")
                Dim LiMonThuTiet As New ThamSoHocThuatThoiKhoaBieus.LiMonThuTiet
                If dtThuTiets.Rows.Count > 0 Then
                    LiMonThuTiet.Ngay_thong_ke = DateTime.Now
                    Dim ThuTiets As New List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet)
                    For Each dr As DataRow In dtThuTiets.Rows
                        Dim ThuTiet As New ThamSoHocThuatThoiKhoaBieus.CapThuTiet
                        ThuTiet.Thu = dr("Thu")
                        ThuTiet.Tiet = dr("Tiet")
                        Dim rows = dtThuTietSK.Select("Thu = " & dr("Thu") & " AND Tiet = " & dr("Tiet"))
                        If rows.Length = 0 Then
                            ThuTiet.Ty_le = 0
                        Else
                            ' The share is taken over sessions that have both a weekday and a
                            ' period set. For example, 2 of 20 such sessions gives 10.
                            ThuTiet.Ty_le = Math.Round(rows.Length / dtThuTietSK.Rows.Count * 100, 2, MidpointRounding.AwayFromZero)
                        End If
                        ThuTiets.Add(ThuTiet)
                    Next
                    LiMonThuTiet.Data = ThuTiets
                End If
                ' In VB the bound 5 creates six slots, indices 0 to 5, and all six are filled
                ' below.
                Dim sqlParams(5) As SqlClient.SqlParameter
                sqlParams(0) = New SqlClient.SqlParameter("@ID_mon", row("ID_mon"))
                sqlParams(1) = New SqlClient.SqlParameter("@Json_thus", Newtonsoft.Json.JsonConvert.SerializeObject(LiMonThu))
                sqlParams(2) = New SqlClient.SqlParameter("@Json_tiets", Newtonsoft.Json.JsonConvert.SerializeObject(LiMonTiet))
                sqlParams(3) = New SqlClient.SqlParameter("@Json_giao_viens", Newtonsoft.Json.JsonConvert.SerializeObject(LiMonGiaoVien))
                sqlParams(4) = New SqlClient.SqlParameter("@Json_phongs", Newtonsoft.Json.JsonConvert.SerializeObject(LiPhong))
                sqlParams(5) = New SqlClient.SqlParameter("@Json_thu_tiets", Newtonsoft.Json.JsonConvert.SerializeObject(LiMonThuTiet))
                ' One procedure call is made per subject. All five JSON payloads are sent,
                ' including ones whose Data was never filled.
                ESSConnect.Connect.ExecuteSP("ML_ThamSoMonThongKes_Insert", sqlParams)
            Next
        Catch ex As Exception
            ' The first error ends the whole loop. Subjects already processed keep what their own
            ' procedure calls wrote, and the message is shown to the user.
            SplashScreenManager.CloseForm(False)
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Runs after both normal completion and the catch branch, so the wait form is closed
            ' in either case.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Copies every session of each class listed for this run in ML_XepTKB_LopTinChi into
    ''' ML_XepTKB_SuKien, setting the three flags from the session's current values; any error is
    ''' passed on to the caller.
    ''' </summary>
    Public Shared Sub SuKienLopsInsert(ID_xep_tkb As Integer)
        Try
            ' isDa_xep_lich needs both Thu and Tiet to be non-negative. isDa_xep_phong checks
            ' ID_phong and Tiet, so a session that has a room but no period is marked unplaced.
            ' Nothing here removes rows already stored for the run.
            ESSConnect.Connect.Execute("INSERT INTO ML_XepTKB_SuKien(ID_xep_tkb, ID_lop_tc, ID_su_kien, ID_cb, ID_phong,Thu,Tiet,So_tiet,Tu_ngay,Den_ngay,Tu_tuan,Den_tuan,Tu_nam,Den_nam, isDa_xep_lich, isDa_xep_gv, isDa_xep_phong) 
SELECT " & ID_xep_tkb & " As ID_xep_tkb, sk.ID_lop_tc, sk.ID As ID_su_kien, sk.ID_cb, sk.ID_phong, sk.Thu, sk.Tiet, sk.So_tiet, sk.Tu_ngay, sk.Den_ngay, sk.Tu_tuan, sk.Den_tuan, sk.Tu_nam, sk.Den_nam, 
CASE WHEN sk.Thu > =0 AND sk.Tiet >= 0 THEN CONVERT(BIT,1) ELSE CONVERT(BIT,0) END AS isDa_xep_lich, 
CASE WHEN LEN(sk.ID_cb) = 36 THEN CONVERT(BIT, 1) Else CONVERT(BIT,0) End As isDa_xep_gv, 
CASE WHEN sk.ID_phong > =0 AND sk.Tiet >= 0 THEN CONVERT(BIT,1) ELSE CONVERT(BIT,0) END AS isDa_xep_phong  
FROM dbo.PLAN_SukiensTinChi_TC sk WHERE EXISTS 
( 
    SELECT ID_lop_tc FROM dbo.ML_XepTKB_LopTinChi WHERE ID_xep_tkb = " & ID_xep_tkb & " And ID_lop_tc = sk.ID_lop_tc 
)")
        Catch ex As Exception
            ' Throw without an argument keeps the original stack trace for the caller.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Performs the same copy and flag derivation as SuKienLopsInsert, but for one class given
    ''' directly by ID_lop_tc, without checking that the class is listed in ML_XepTKB_LopTinChi for
    ''' the run. Errors are rethrown to the caller.
    ''' </summary>
    Public Shared Sub SuKienLopInsert(ID_xep_tkb As Integer, ID_lop_tc As Integer)
        Try
            ' The flag expressions must stay in step with SuKienLopsInsert so that rows from both
            ' paths are flagged the same way.
            ESSConnect.Connect.Execute("INSERT INTO ML_XepTKB_SuKien(ID_xep_tkb, ID_lop_tc, ID_su_kien, ID_cb, ID_phong,Thu,Tiet,So_tiet,Tu_ngay,Den_ngay,Tu_tuan,Den_tuan,Tu_nam,Den_nam, isDa_xep_lich, isDa_xep_gv, isDa_xep_phong) 
SELECT " & ID_xep_tkb & " As ID_xep_tkb, sk.ID_lop_tc, sk.ID As ID_su_kien, sk.ID_cb, sk.ID_phong, sk.Thu, sk.Tiet, sk.So_tiet, sk.Tu_ngay, sk.Den_ngay, sk.Tu_tuan, sk.Den_tuan, sk.Tu_nam, sk.Den_nam, 
CASE WHEN sk.Thu > =0 AND sk.Tiet >= 0 THEN CONVERT(BIT,1) ELSE CONVERT(BIT,0) END AS isDa_xep_lich, 
CASE WHEN LEN(sk.ID_cb) = 36 THEN CONVERT(BIT, 1) Else CONVERT(BIT,0) End As isDa_xep_gv, 
CASE WHEN sk.ID_phong > =0 AND sk.Tiet >= 0 THEN CONVERT(BIT,1) ELSE CONVERT(BIT,0) END AS isDa_xep_phong  
FROM dbo.PLAN_SukiensTinChi_TC sk WHERE sk.ID_lop_tc = " & ID_lop_tc)
        Catch ex As Exception
            Throw
        End Try
    End Sub
End Class
