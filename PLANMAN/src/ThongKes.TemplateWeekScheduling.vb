' Runs a greedy week-by-week auto-scheduler over template-week events and returns the loaded event
' table with day, period, teacher and room filled in wherever a fit was found. First it builds
' lookup dictionaries once for the whole run: candidate day/period slots per subject, ranked
' teachers per subject, teacher blocked and preferred slots, and room lists per subject and per
' class. It then walks Monday to Monday. For each week it merges the period-bound settings valid
' that week and takes the events whose date range covers that Monday, grouped by class and then by
' subject. Each unscheduled event gets the first slot, then the first teacher, then the first room
' that passes every check. Every choice is written into four tables in step: the per-subject and
' per-class working copies, the shared mdtSuKienDaXep and the returned table, so later events see
' earlier placements.
Imports DevExpress.XtraSplashScreen
Imports ESSConnect
Imports Newtonsoft.Json

Partial Public Class ThongKes
    ''' <summary>
    ''' The week range Tu_tuan..Den_tuan and the schedule id only reach the stored procedure; the
    ''' rest of the run is driven by the Tu_ngay/Den_ngay dates of the rows it returns. The wait
    ''' form is closed in the Finally block even when a step throws.
    ''' </summary>
    Public Function XepTuDongTuanMauTkb(ID_xep_tkb As Integer, Tu_tuan As Integer, Den_tuan As Integer) As DataTable
        Try
            ' The wait form is shown once here; each later stage and each class/subject/event step
            ' only changes its caption or description text.
            SplashScreenManager.ShowForm(lorlaVia_Main, GetType(waitForm), False, False, False)

            SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu sự kiện ...")
            Dim Params(2) As SqlClient.SqlParameter
            Params(0) = New SqlClient.SqlParameter("@ID_xep_tkb", ID_xep_tkb)
            Params(1) = New SqlClient.SqlParameter("@Tu_tuan", Tu_tuan)
            Params(2) = New SqlClient.SqlParameter("@Den_tuan", Den_tuan)
            ' Every later step works on copies or filtered views of this table, and the selected
            ' day, period, teacher and room are written back into it before it is returned.
            Dim dtSuKien As DataTable = Connect.SelectTableSP("ML_SuKienTuanMauCanXepLoad", Params, False, 300)

            ' iCaChieu starts at 4 and is raised to 5 when Saturday scheduling is on, and to 6
            ' when Sunday scheduling is on. The Sunday check runs second, so it wins when both are
            ' active. Both values only feed FillCapThuTiet and ChuanHoaCapThuTiet.
            Dim iCaSang As Integer = 0
            Dim iCaChieu As Integer = 4
            If (mobjThamSoKhacs.isXepThu7.isActive) Then iCaChieu = 5
            If (mobjThamSoKhacs.isXepChuNhat.isActive) Then iCaChieu = 6
            Dim iTietMin As Integer = getMinFilter(mdtTiet, "Tiet")
            Dim iTietMax As Integer = getMaxFilter(mdtTiet, "Tiet")

            SplashScreenManager.Default.SetWaitFormDescription("Đang nạp tham số môn ...")
            Dim dicMonThuTiet As New Dictionary(Of Integer, List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet))
            ' Distinct subject ids across all loaded events; every per-subject dictionary below is
            ' keyed from this list, so a subject appears at most once and Add cannot hit a
            ' duplicate key.
            Dim dtMon As DataTable = dtSuKien.DefaultView.ToTable(True, "ID_mon")
            For Each dr As DataRow In dtMon.Rows
                Dim lsThuTiet As New List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet)
                ' The subject's JSON slot settings are used only when exactly one statistics row
                ' exists for it; zero or several rows leave lsThuTiet empty before FillCapThuTiet
                ' runs.
                Dim tmp As DataRow() = mdtMonThongKe.Select("ID_mon = " & dr("ID_mon"))
                If tmp.Length = 1 Then
                    If Not String.IsNullOrEmpty(tmp(0).Item("Json_thu_tiets")) Then
                        Dim Liste As New ThamSoHocThuatThoiKhoaBieus.LiMonThuTiet
                        Liste = JsonConvert.DeserializeObject(Of ThamSoHocThuatThoiKhoaBieus.LiMonThuTiet)(CStr(tmp(0).Item("Json_thu_tiets")))
                        If Not IsNothing(Liste.Data) Then GetCapThuTietThongKe(lsThuTiet, Liste.Data)
                    End If
                End If

                ' Order matters: the list is filled for the shift range, then normalised against
                ' the highest period in mdtTiet, then mapped, and only the finished list is stored
                ' for reuse in every week.
                FillCapThuTiet(lsThuTiet, iCaSang, iCaChieu)
                ChuanHoaCapThuTiet(lsThuTiet, iTietMax, iCaChieu)
                MapCapThuTiet(lsThuTiet)

                dicMonThuTiet.Add(dr("ID_mon"), lsThuTiet)
            Next

            SplashScreenManager.Default.SetWaitFormDescription("Đang nạp tham số giáo viên ...")
            Dim dicMonGiaoVien As New Dictionary(Of Integer, List(Of ThamSoHocThuatThoiKhoaBieus.MonGiaoVien))
            ' Teacher candidates are prepared only when teacher scheduling is both active and set
            ' to 1; otherwise dicMonGiaoVien stays empty and the per-event teacher step never
            ' runs.
            If mobjThamSoKhacs.isXepGiaoVien.isActive And mobjThamSoKhacs.isXepGiaoVien.Gia_tri = 1 Then
                For Each dr As DataRow In dtMon.Rows
                    Dim lsGiaoVien As New List(Of ThamSoHocThuatThoiKhoaBieus.MonGiaoVien)
                    Dim drMon As DataRow() = mdtGvMon.Select("ID_mon = " & dr("ID_mon"))
                    If drMon.Length > 0 Then
                        For Each dr1 As DataRow In drMon
                            Dim objGiaoVien As New ThamSoHocThuatThoiKhoaBieus.MonGiaoVien
                            objGiaoVien.ID_cb = dr1("ID_cb")
                            objGiaoVien.Ty_le = 0
                            ' A teacher linked to the subject through several mdtGvMon rows is
                            ' kept once. Each starts with Ty_le 0, which GetMonGiaoVienThongKe may
                            ' raise from the subject's JSON.
                            If lsGiaoVien.Where(Function(x) x.ID_cb = objGiaoVien.ID_cb).Count = 0 Then lsGiaoVien.Add(objGiaoVien)
                        Next
                    End If

                    Dim tmp As DataRow() = mdtMonThongKe.Select("ID_mon = " & dr("ID_mon"))
                    If tmp.Length = 1 Then
                        If Not String.IsNullOrEmpty(tmp(0).Item("Json_giao_viens")) Then
                            Dim Liste As New ThamSoHocThuatThoiKhoaBieus.LiMonGiaoVien
                            Liste = JsonConvert.DeserializeObject(Of ThamSoHocThuatThoiKhoaBieus.LiMonGiaoVien)(CStr(tmp(0).Item("Json_giao_viens")))
                            If Not IsNothing(Liste.Data) Then GetMonGiaoVienThongKe(lsGiaoVien, Liste.Data)
                        End If
                    End If

                    ' Highest Ty_le first, because the event loop assigns the first teacher that
                    ' passes its checks.
                    lsGiaoVien = lsGiaoVien.OrderByDescending(Function(x) x.Ty_le).ToList
                    dicMonGiaoVien.Add(dr("ID_mon"), lsGiaoVien)
                Next
            End If

            Dim dicGvBanThuTiet As New Dictionary(Of String, List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet))
            ' Blocked slots that apply only inside a period are loaded once here. A teacher is
            ' stored only when exactly one such row with non-empty JSON exists; with two or more
            ' period rows the teacher gets no entry at all.
            Dim dtGiaoVien As DataTable = SelectToTable(mdtGvBan, "isGiai_doan = 'True'")
            Dim dtIdGiaoVien As DataTable = dtGiaoVien.DefaultView.ToTable(True, "ID_cb")
            For Each dr As DataRow In dtIdGiaoVien.Rows
                Dim drUT As DataRow() = dtGiaoVien.Select("ID_cb = '" & dr("ID_cb") & "'")
                If drUT.Length = 1 Then
                    If Not String.IsNullOrEmpty(drUT(0).Item("Json")) Then
                        Dim lsThuTiet As New List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet)
                        lsThuTiet = JsonConvert.DeserializeObject(Of List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet))(CStr(drUT(0).Item("Json")))
                        dicGvBanThuTiet.Add(dr("ID_cb"), lsThuTiet)
                    End If
                End If
            Next

            Dim dicGvUuTienThuTiet As New Dictionary(Of String, List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet))
            ' Same loading rule as above, for teacher preferred slots. These lists later act as a
            ' whitelist: a teacher with an entry can only take events whose day and period are
            ' listed.
            Dim dtGiaoVienUuTien As DataTable = SelectToTable(mdtGvUuTien, "isGiai_doan = 'True'")
            Dim dtIdGiaoVienUuTien As DataTable = dtGiaoVienUuTien.DefaultView.ToTable(True, "ID_cb")
            For Each dr As DataRow In dtIdGiaoVienUuTien.Rows
                Dim drUT As DataRow() = dtGiaoVienUuTien.Select("ID_cb = '" & dr("ID_cb") & "'")
                If drUT.Length = 1 Then
                    If Not String.IsNullOrEmpty(drUT(0).Item("Json")) Then
                        Dim lsThuTiet As New List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet)
                        lsThuTiet = JsonConvert.DeserializeObject(Of List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet))(CStr(drUT(0).Item("Json")))
                        dicGvUuTienThuTiet.Add(dr("ID_cb"), lsThuTiet)
                    End If
                End If
            Next

            SplashScreenManager.Default.SetWaitFormDescription("Đang nạp tham số phòng ...")
            Dim dicMonPhong As New Dictionary(Of Integer, List(Of ThamSoHocThuatThoiKhoaBieus.PhongHocCoSoAll))
            Dim dicLopPhong As New Dictionary(Of Integer, List(Of ThamSoHocThuatThoiKhoaBieus.PhongHocCoSoAll))
            ' VB evaluates And before Or, so this reads as (teacher scheduling on and set to 1) or
            ' (room scheduling on and set to 1).
            If mobjThamSoKhacs.isXepGiaoVien.isActive And mobjThamSoKhacs.isXepGiaoVien.Gia_tri = 1 Or mobjThamSoKhacs.isXepPhongHoc.isActive And mobjThamSoKhacs.isXepPhongHoc.Gia_tri = 1 Then
                For Each dr As DataRow In dtMon.Rows
                    Dim lsPhong As New List(Of ThamSoHocThuatThoiKhoaBieus.PhongHocCoSoAll)
                    ' Each subject starts from the full room list; GetMonPhongHocThongKe then
                    ' adjusts that list from the subject's JSON room settings.
                    lsPhong.AddRange(mliPhongHoc)

                    Dim tmp As DataRow() = mdtMonThongKe.Select("ID_mon = " & dr("ID_mon"))
                    If tmp.Length = 1 Then
                        If Not String.IsNullOrEmpty(tmp(0).Item("Json_phongs")) Then
                            Dim Liste As New ThamSoHocThuatThoiKhoaBieus.LiMonPhong
                            Liste = JsonConvert.DeserializeObject(Of ThamSoHocThuatThoiKhoaBieus.LiMonPhong)(CStr(tmp(0).Item("Json_phongs")))
                            If Not IsNothing(Liste.Data) Then GetMonPhongHocThongKe(lsPhong, Liste.Data)
                        End If
                    End If

                    dicMonPhong.Add(dr("ID_mon"), lsPhong)
                Next
                ' For each course class, collect the distinct rooms its events already hold. The
                ' room step tries these first, so later sessions of the class tend to reuse the
                ' same room. Ids not found in mliPhongHoc are dropped.
                For Each dr As DataRow In dtSuKien.DefaultView.ToTable(True, "ID_lop_tc").Rows
                    Dim lsPhong As New List(Of ThamSoHocThuatThoiKhoaBieus.PhongHocCoSoAll)
                    For Each dr1 As DataRow In dtSuKien.Select(String.Format("ID_lop_tc = {0}", dr("ID_lop_tc")))
                        If CBool(dr1("isDa_xep_phong").ToString) Then
                            Dim idPhong As Integer = dr1("ID_phong")
                            If lsPhong.Where(Function(x) x.ID_phong = idPhong).Count = 0 Then
                                Dim phongHoc As ThamSoHocThuatThoiKhoaBieus.PhongHocCoSoAll = mliPhongHoc.Where(Function(x) x.ID_phong = idPhong).FirstOrDefault
                                If Not IsNothing(phongHoc) Then lsPhong.Add(phongHoc)
                            End If
                        End If
                    Next
                    dicLopPhong.Add(dr("ID_lop_tc"), lsPhong)
                Next
            End If

            ' The scan covers event start dates only. Both ends are moved to a Monday by
            ' FindDesiredDayOfWeek, with the flag choosing the direction at each end, so each pass
            ' of the loop below handles one Monday-based week.
            Dim minDay As Date = getMinFilter(dtSuKien, "Tu_ngay")
            Dim maxDay As Date = getMaxFilter(dtSuKien, "Tu_ngay")

            minDay = FindDesiredDayOfWeek(minDay, DayOfWeek.Monday, True)
            maxDay = FindDesiredDayOfWeek(maxDay, DayOfWeek.Monday, False)

            ' minDay is the Monday of the current week and moves by seven days per pass. Events
            ' are picked by whether their Tu_ngay..Den_ngay range contains this Monday.
            Do Until minDay > maxDay
                SplashScreenManager.Default.SetWaitFormCaption("Tuần: " & minDay.ToString("dd/MM/yyyy") & " - " & minDay.AddDays(7).ToString("dd/MM/yyyy"))

                'tham so thu tiet uu tien theo giai doan
                Dim dicMonUuTienThuTiet As New Dictionary(Of Integer, List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet))
                For Each dr As DataRow In dtMon.Rows
                    Dim lsThuTiet As New List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet)
                    lsThuTiet.AddRange(dicMonThuTiet(dr("ID_mon")))
                    ' DataTable filter expressions need date literals inside # in month-day-year
                    ' order, so MM-dd-yyyy keeps the filter independent of the UI culture. Rows
                    ' with isGiai_doan False apply in every week; period rows apply only when
                    ' their range contains this Monday.
                    Dim drMonUuTien As DataRow() = mdtMonUuTien.Select("ID_mon = " & dr("ID_mon") & " AND (isGiai_doan = 'False' OR (Tu_ngay <= #" & minDay.ToString("MM-dd-yyyy") & "# AND #" & minDay.ToString("MM-dd-yyyy") & "# <= Den_ngay))")
                    If drMonUuTien.Length > 0 Then
                        GetCapThuTietUuTien(lsThuTiet, drMonUuTien)
                    End If
                    dicMonUuTienThuTiet.Add(dr("ID_mon"), lsThuTiet)
                Next

                'tham so giao vien theo giai doan
                Dim dicGvUuTienGiaiDoanThuTiet As New Dictionary(Of String, List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet))
                ' Each teacher with blocked rows outside a period gets that week's combined
                ' slots. These are their period-bound blocked slots plus their blocked rows
                ' valid this week, and they are read at 312.
                Dim dtGiaoVienGiaiDoan As DataTable = SelectToTable(mdtGvBan, "isGiai_doan = 'False'")
                ' As with subjects, a row is taken when it is not period-bound or when its date
                ' range contains this Monday; MapGvCapThuTiet merges those rows into the copy of
                ' the teacher's period list.
                Dim dtIdGiaoVienGiaiDoan As DataTable = dtGiaoVienGiaiDoan.DefaultView.ToTable(True, "ID_cb")
                For Each dr As DataRow In dtIdGiaoVienGiaiDoan.Rows
                    Dim lsThuTiet As New List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet)
                    If dicGvBanThuTiet.ContainsKey(dr("ID_cb")) Then lsThuTiet.AddRange(dicGvBanThuTiet(dr("ID_cb")))
                    Dim drGVUT As DataRow() = mdtGvBan.Select("ID_cb = '" & dr("ID_cb") & "' AND (isGiai_doan = 'False' OR (Tu_ngay <= #" & minDay.ToString("MM-dd-yyyy") & "# AND #" & minDay.ToString("MM-dd-yyyy") & "# <= Den_ngay))")
                    If drGVUT.Length > 0 Then
                        MapGvCapThuTiet(lsThuTiet, drGVUT)
                    End If
                    dicGvUuTienGiaiDoanThuTiet.Add(dr("ID_cb"), lsThuTiet)
                Next

                'tham so giao vien uu tien theo giai doan
                Dim dicGvUuTienGiaiDoanThuTiet1 As New Dictionary(Of String, List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet))
                Dim dtGiaoVienUuTienGiaiDoan As DataTable = SelectToTable(mdtGvUuTien, "isGiai_doan = 'False'")
                Dim dtIdGiaoVienUuTienGiaiDoan As DataTable = dtGiaoVienUuTienGiaiDoan.DefaultView.ToTable(True, "ID_cb")
                For Each dr As DataRow In dtIdGiaoVienUuTienGiaiDoan.Rows
                    Dim lsThuTiet As New List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet)
                    If dicGvUuTienThuTiet.ContainsKey(dr("ID_cb")) Then lsThuTiet.AddRange(dicGvUuTienThuTiet(dr("ID_cb")))
                    ' Preferred slots are merged the same way. When the teacher step looks a
                    ' teacher up, it uses this week list if one exists and falls back to the
                    ' period-only list from before the week loop.
                    Dim drGVUT As DataRow() = mdtGvUuTien.Select("ID_cb = '" & dr("ID_cb") & "' AND (isGiai_doan = 'False' OR (Tu_ngay <= #" & minDay.ToString("MM-dd-yyyy") & "# AND #" & minDay.ToString("MM-dd-yyyy") & "# <= Den_ngay))")
                    If drGVUT.Length > 0 Then
                        MapGvCapThuTiet(lsThuTiet, drGVUT)
                    End If
                    dicGvUuTienGiaiDoanThuTiet1.Add(dr("ID_cb"), lsThuTiet)
                Next

                'doc du lieu trong tuan xet
                Dim dtSuKienTmp As DataTable = SelectToTable(dtSuKien, "Tu_ngay <= #" & minDay.ToString("MM-dd-yyyy") & "# AND #" & minDay.ToString("MM-dd-yyyy") & "# <= Den_ngay")
                Dim dtLop As DataTable = dtSuKienTmp.DefaultView.ToTable(True, "ID_lops")
                For i1 = 0 To dtLop.Rows.Count - 1
                    SplashScreenManager.Default.SetWaitFormDescription("Lớp " & i1 + 1 & " / " & dtLop.Rows.Count)

                    Dim drLop As DataRow = dtLop.Rows(i1)
                    ' ID_lops is compared as text, so one group is exactly the events carrying the
                    ' same class-list string.
                    Dim dtSuKienLop As DataTable = SelectToTable(dtSuKienTmp, "ID_lops = '" & drLop("ID_lops").ToString & "'")
                    Dim dtMonLop As DataTable = dtSuKienLop.DefaultView.ToTable(True, "ID_mon")
                    Dim lsNgayDaXepLop As New List(Of Integer)
                    Dim lsThuTietDaXep As New List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet)

                    For i2 = 0 To dtMonLop.Rows.Count - 1
                        SplashScreenManager.Default.SetWaitFormDescription("Lớp " & i1 + 1 & " / " & dtLop.Rows.Count & " | Môn " & i2 + 1 & " / " & dtMonLop.Rows.Count)

                        Dim drMonLop As DataRow = dtMonLop.Rows(i2)
                        Dim lsThuTiet As New List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet)
                        lsThuTiet.AddRange(dicMonUuTienThuTiet(drMonLop("ID_mon")))

                        ' Candidate slots are tried by descending Ty_le, then by day, then by
                        ' period. For example, with equal Ty_le, (Thu 2, Tiet 1) is tried before
                        ' (Thu 2, Tiet 3), and that is tried before (Thu 3, Tiet 1).
                        lsThuTiet = lsThuTiet.OrderByDescending(Function(x) x.Ty_le).ThenBy(Function(x) x.Thu).ThenBy(Function(x) x.Tiet).ToList
                        Dim dtSuKienLopMon As DataTable = SelectToTable(dtSuKienLop, "ID_mon = '" & drMonLop("ID_mon").ToString & "'")

                        Dim lsNgayDaXep As New List(Of Integer)

                        ' Occupied day/period cells of this class and subject in this week. It
                        ' starts empty for each subject, so it only stops this subject's own
                        ' events from overlapping one another.
                        Dim lsThuTietDaXep1 As New List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet)
                        For i3 = 0 To dtSuKienLopMon.Rows.Count - 1
                            SplashScreenManager.Default.SetWaitFormDescription("Lớp " & i1 + 1 & " / " & dtLop.Rows.Count & " | Môn " & i2 + 1 & " / " & dtMonLop.Rows.Count & " | Sự kiện " & i3 + 1 & " / " & dtSuKienLopMon.Rows.Count & " | Tìm thứ tiết")

                            Dim drSuKien As DataRow = dtSuKienLopMon.Rows(i3)

                            'neu su kien da xep truoc do
                            If drSuKien("isDa_xep_lich") Then
                                If Not lsNgayDaXep.Contains(drSuKien("Thu")) Then
                                    lsNgayDaXep.Add(drSuKien("Thu"))
                                End If

                                ' Events placed earlier keep their slot; only their periods are
                                ' recorded, so new events of the same subject avoid them.
                                AddThuTietDaXep(lsThuTietDaXep1, drSuKien("Thu"), drSuKien("Tiet"), drSuKien("So_tiet"))
                            Else
                                ' Before the Ca_hoc filter (-1 means any shift), a slot is
                                ' rejected if any recorded cell on that day lies in [Tiet, Tiet +
                                ' So_tiet). For example, Tiet 3 with So_tiet 2 is rejected when
                                ' period 3 or 4 is taken.
                                For Each obj In lsThuTiet
                                    'ca hoc
                                    If Not CInt(drSuKien("Ca_hoc").ToString) = -1 AndAlso obj.Ca <> CInt(drSuKien("Ca_hoc").ToString) Then Continue For

                                    'thu tiet da xep cho lop mon
                                    If lsThuTietDaXep1.Any(Function(x) x.Thu = obj.Thu AndAlso x.Tiet >= obj.Tiet AndAlso x.Tiet < obj.Tiet + drSuKien("So_tiet")) Then Continue For
                                    ' Not binds tighter than And, so evening slots (Ca 2) are
                                    ' dropped only when evening scheduling is inactive and its
                                    ' value is 0.
                                    If Not mobjThamSoKhacs.isXepBuoiToi.isActive And mobjThamSoKhacs.isXepBuoiToi.Gia_tri = 0 Then
                                        If obj.Ca = 2 Then Continue For
                                    End If

                                    ' Ca 0 uses the morning limit and Ca 1 the afternoon limit;
                                    ' any other Ca uses the evening limit.
                                    Dim SoTietMaxCa As Integer = 0
                                    If obj.Ca = 0 Then
                                        SoTietMaxCa = mobjThamSoKhacs.SoTietMaxCaSang
                                    ElseIf obj.Ca = 1 Then
                                        SoTietMaxCa = mobjThamSoKhacs.SoTietMaxCaChieu
                                    Else
                                        SoTietMaxCa = mobjThamSoKhacs.SoTietMaxCaToi
                                    End If

                                    ' The last period the event would use must not pass the shift
                                    ' limit. For example, Tiet 4 with So_tiet 3 ends at period 6,
                                    ' so the slot is skipped when the limit is 5.
                                    If obj.Tiet + drSuKien("So_tiet") - 1 > SoTietMaxCa Then
                                        Continue For
                                    End If

                                    If (mobjThamSoKhacs.SoTietHocToiDaMonTrongNgay.isActive And mobjThamSoKhacs.SoTietHocToiDaMonTrongNgay.Gia_tri > 0) Then
                                        Dim SoTietDaChunMonNay As Integer
                                        ' Sums So_tiet of rows already flagged as scheduled for
                                        ' this class and subject on that day. SUM over no rows
                                        ' gives DBNull, which counts as 0. For example, with a cap
                                        ' of 4, 3 periods already used and a 2-period event, the
                                        ' total is 5 and the slot is skipped.
                                        Dim objTongMon As Object = dtSuKienLopMon.Compute("SUM(So_tiet)", "isDa_xep_lich = 'True' AND Thu = " & obj.Thu)
                                        SoTietDaChunMonNay = If(IsDBNull(objTongMon), 0, Convert.ToInt32(objTongMon))
                                        If SoTietDaChunMonNay + drSuKien("So_tiet") > mobjThamSoKhacs.SoTietHocToiDaMonTrongNgay.Gia_tri Then
                                            Continue For
                                        End If
                                    End If

                                    If (mobjThamSoKhacs.SoTietHocToiDaTrongNgay.isActive And mobjThamSoKhacs.SoTietHocToiDaTrongNgay.Gia_tri > 0) Then
                                        Dim SoTietDaChunTrongNgay As Integer
                                        ' Same cap rule as above, but counted over every subject
                                        ' of the class on that day, using the class table.
                                        Dim objTongLop As Object = dtSuKienLop.Compute("SUM(So_tiet)", "isDa_xep_lich = 'True' AND Thu = " & obj.Thu)
                                        SoTietDaChunTrongNgay = If(IsDBNull(objTongLop), 0, Convert.ToInt32(objTongLop))
                                        If SoTietDaChunTrongNgay + drSuKien("So_tiet") > mobjThamSoKhacs.SoTietHocToiDaTrongNgay.Gia_tri Then
                                            Continue For
                                        End If
                                    End If

                                    'giao vien da bi trung gio
                                    If drSuKien("ID_cb").ToString.Length = 36 Then
                                        ' The teacher clash check runs only when ID_cb is 36
                                        ' characters long, the text length of a GUID; other values
                                        ' are treated as no teacher assigned yet.
                                        If isTrungGiaoVien(drSuKien("ID_cb"), drSuKien, obj.Thu, obj.Tiet) Then
                                            Continue For
                                        End If
                                    End If

                                    'phong hoc da bi trung gio
                                    If drSuKien("ID_phong") > 0 Then
                                        ' A room already set on the event must be free at this
                                        ' slot; a room id of 0 or less skips the check.
                                        If isTrungPhongHoc(drSuKien("ID_phong"), drSuKien, obj.Thu, obj.Tiet) Then
                                            Continue For
                                        End If
                                    End If

                                    'neu da tm dc thu va tiet thi mapping vao bang
                                    MapLich(dtSuKienLopMon, drSuKien("ID_su_kien"), obj)
                                    ' The slot is written into all four tables so that the daily
                                    ' caps above, later clash checks and the returned table all
                                    ' see this placement.
                                    MapLich(dtSuKienLop, drSuKien("ID_su_kien"), obj)
                                    MapLich(mdtSuKienDaXep, drSuKien("ID_su_kien"), obj)

                                    MapLich(dtSuKien, drSuKien("ID_su_kien"), obj)
                                    AddThuTietDaXep(lsThuTietDaXep1, obj.Thu, obj.Tiet, drSuKien("So_tiet"))

                                    ' First fit wins. If no slot passes, the event is left without
                                    ' a day or period and the loop moves on.
                                    Exit For
                                Next
                            End If

                            SplashScreenManager.Default.SetWaitFormDescription("Lớp " & i1 + 1 & " / " & dtLop.Rows.Count & " | Môn " & i2 + 1 & " / " & dtMonLop.Rows.Count & " | Sự kiện " & i3 + 1 & " / " & dtSuKienLopMon.Rows.Count & " | Tìm giáo viên")

                            'giao vien
                            If Not drSuKien("isDa_xep_gv") And mobjThamSoKhacs.isXepGiaoVien.isActive And mobjThamSoKhacs.isXepGiaoVien.Gia_tri = 1 Then
                                'chuan bi danh sach giao vien
                                Dim lsGiaoVien As New List(Of ThamSoHocThuatThoiKhoaBieus.MonGiaoVien)
                                'giao vien mon
                                If dicMonGiaoVien.ContainsKey(drMonLop("ID_mon")) Then
                                    ' Candidates are the subject's teachers, highest Ty_le first.
                                    ' A teacher whose id is in neither preference dictionary has
                                    ' no whitelist, so only the clash and blocked checks apply to
                                    ' them.
                                    lsGiaoVien.AddRange(dicMonGiaoVien(drMonLop("ID_mon")))
                                    lsGiaoVien = lsGiaoVien.OrderByDescending(Function(x) x.Ty_le).ToList

                                    For Each obj In lsGiaoVien
                                        'chuan bi thu tiet giao vien
                                        'giao vien bi trung
                                        If (drSuKien("isDa_xep_lich") AndAlso isTrungGiaoVien(obj.ID_cb, drSuKien, drSuKien("Thu"), drSuKien("Tiet"))) Then Continue For

                                        'giao vien ban
                                        If dicGvUuTienGiaiDoanThuTiet.ContainsKey(obj.ID_cb) Then
                                            ' Only the event's starting day and period are
                                            ' compared with the blocked list; later periods of a
                                            ' multi-period event are not checked here.
                                            Dim lsThuTietBan As New List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet)
                                            lsThuTietBan = dicGvUuTienGiaiDoanThuTiet.Item(obj.ID_cb)
                                            If lsThuTietBan.Where(Function(x) x.Thu = drSuKien("Thu") AndAlso x.Tiet = drSuKien("Tiet")).Count > 0 Then Continue For
                                        End If

                                        'giao vien uu tien
                                        If dicGvUuTienGiaiDoanThuTiet1.ContainsKey(obj.ID_cb) OrElse dicGvUuTienThuTiet.ContainsKey(obj.ID_cb) Then
                                            Dim lsThuTietUuTien As New List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet)
                                            ' A week-specific preference list takes precedence
                                            ' over the period-only one. If the event's start cell
                                            ' is not in it, the teacher is skipped.
                                            lsThuTietUuTien = If(dicGvUuTienGiaiDoanThuTiet1.ContainsKey(obj.ID_cb), dicGvUuTienGiaiDoanThuTiet1.Item(obj.ID_cb), dicGvUuTienThuTiet.Item(obj.ID_cb))
                                            If lsThuTietUuTien.Where(Function(x) x.Thu = drSuKien("Thu") AndAlso x.Tiet = drSuKien("Tiet")).Count = 0 Then Continue For
                                        End If

                                        'phong hoc cua su kien
                                        If (drSuKien("ID_phong") > 0 And IsNumeric(drSuKien("Thu")) And IsNumeric(drSuKien("Tiet")) AndAlso
                                                (drSuKien("Thu") >= 0 And drSuKien("Tiet") >= 0) AndAlso isTrungPhongHoc(drSuKien("ID_phong"), drSuKien, drSuKien("Thu"), drSuKien("Tiet"))) Then Continue For

                                        ' The room clash check just above depends only on the
                                        ' event, not on the teacher, so when it fires, every
                                        ' candidate is skipped and no teacher is assigned.
                                        ' Otherwise the first teacher passing the checks is
                                        ' written to all four tables.
                                        MapGiaoVien(dtSuKienLopMon, drSuKien("ID_su_kien"), obj.ID_cb)
                                        MapGiaoVien(dtSuKienLop, drSuKien("ID_su_kien"), obj.ID_cb)
                                        MapGiaoVien(mdtSuKienDaXep, drSuKien("ID_su_kien"), obj.ID_cb)

                                        MapGiaoVien(dtSuKien, drSuKien("ID_su_kien"), obj.ID_cb)

                                        Exit For
                                    Next
                                End If
                            End If

                            SplashScreenManager.Default.SetWaitFormDescription("Lớp " & i1 + 1 & " / " & dtLop.Rows.Count & " | Môn " & i2 + 1 & " / " & dtMonLop.Rows.Count & " | Sự kiện " & i3 + 1 & " / " & dtSuKienLopMon.Rows.Count & " | Tìm phòng học")
                            'phong hoc
                            If Not drSuKien("isDa_xep_phong") And mobjThamSoKhacs.isXepPhongHoc.isActive And mobjThamSoKhacs.isXepPhongHoc.Gia_tri = 1 Then
                                ' Rooms the class already holds come first and the subject's rooms
                                ' follow. The same room may appear twice; that only repeats a
                                ' check, because the first pass ends the loop.
                                Dim lsPhong As New List(Of ThamSoHocThuatThoiKhoaBieus.PhongHocCoSoAll)

                                'phòng lớp đính
                                If dicLopPhong.ContainsKey(drSuKien("ID_lop_tc")) Then lsPhong.AddRange(dicLopPhong(drSuKien("ID_lop_tc")))
                                'phong hoc mon
                                If dicMonPhong.ContainsKey(drMonLop("ID_mon")) Then lsPhong.AddRange(dicMonPhong(drMonLop("ID_mon")))

                                ' A positive campus id restricts candidates to rooms of that
                                ' campus; 0 or less keeps every candidate.
                                If drSuKien("ID_co_so_dao_tao") > 0 Then
                                    lsPhong = lsPhong.Where(Function(x) x.ID_co_so_dao_tao = CInt(drSuKien("ID_co_so_dao_tao"))).ToList
                                End If

                                ' Each room must be free when the event already has a slot. Then,
                                ' if the subject lists rooms in mdtPhongMon, the room must be one
                                ' of them; with no such rows, any candidate is allowed.
                                For Each obj In lsPhong
                                    'phong bi trung
                                    If (drSuKien("isDa_xep_lich") AndAlso isTrungPhongHoc(obj.ID_phong, drSuKien, drSuKien("Thu"), drSuKien("Tiet"))) Then Continue For

                                    'phong hoc cua mon
                                    Dim drMonPhong As DataRow() = mdtPhongMon.Select("ID_mon = " & drMonLop("ID_mon"))
                                    If drMonPhong.Length > 0 Then
                                        Dim drMonPhongID As DataRow() = mdtPhongMon.Select("ID_mon = " & drMonLop("ID_mon") & " AND ID_phong = " & obj.ID_phong)
                                        If drMonPhongID.Length = 0 Then Continue For
                                    End If

                                    'suc chua phong hoc theo si so
                                    If mobjThamSoKhacs.KiemTraSucChuaTheoSiSo.isActive And mobjThamSoKhacs.KiemTraSucChuaTheoSiSo.Gia_tri = 1 Then
                                        ' Capacity checks are skipped when the headcount text is
                                        ' not numeric. Otherwise a room with fewer seats than
                                        ' Si_so (or So_sv_max, under its own flag) is rejected.
                                        If IsNumeric(drSuKien("Si_so").ToString) Then
                                            If obj.Suc_chua < CInt(drSuKien("Si_so").ToString) Then Continue For
                                        End If
                                    End If

                                    If mobjThamSoKhacs.KiemTraSucChuaTheoSoSvMax.isActive And mobjThamSoKhacs.KiemTraSucChuaTheoSoSvMax.Gia_tri = 1 Then
                                        If IsNumeric(drSuKien("So_sv_max").ToString) Then
                                            If obj.Suc_chua < CInt(drSuKien("So_sv_max").ToString) Then Continue For
                                        End If
                                    End If

                                    ' This teacher clash test uses the event's own teacher and
                                    ' slot and does not depend on the room, so when it is true no
                                    ' room is assigned to the event.
                                    If drSuKien("ID_cb").ToString.Length = 36 And IsNumeric(drSuKien("Thu")) And IsNumeric(drSuKien("Tiet")) AndAlso
                                            ((drSuKien("Thu") >= 0 And drSuKien("Tiet") >= 0) AndAlso isTrungGiaoVien(drSuKien("ID_cb"), drSuKien, drSuKien("Thu"), drSuKien("Tiet"))) Then Continue For

                                    'add to danh sach phong cua lop
                                    If dicLopPhong.ContainsKey(drSuKien("ID_lop_tc")) Then
                                        ' The chosen room is added to the class's room list, and
                                        ' because that list is searched first, the next events of
                                        ' the same course class try this room before others.
                                        Dim lsPhongLop As List(Of ThamSoHocThuatThoiKhoaBieus.PhongHocCoSoAll) = dicLopPhong.Item(drSuKien("ID_lop_tc"))
                                        If Not lsPhongLop.Contains(obj) Then lsPhongLop.Add(obj)
                                    End If

                                    ' As with slots and teachers, the room is written to all four
                                    ' tables, and the first room passing every check is kept.
                                    MapPhongHoc(dtSuKienLopMon, drSuKien("ID_su_kien"), obj.ID_phong)
                                    MapPhongHoc(dtSuKienLop, drSuKien("ID_su_kien"), obj.ID_phong)
                                    MapPhongHoc(mdtSuKienDaXep, drSuKien("ID_su_kien"), obj.ID_phong)

                                    MapPhongHoc(dtSuKien, drSuKien("ID_su_kien"), obj.ID_phong)

                                    Exit For
                                Next
                            End If

                        Next i3
                    Next i2
                Next

                ' Advance to the next Monday; the per-week dictionaries are rebuilt at the top of
                ' the loop from the unchanged base dictionaries.
                minDay = minDay.AddDays(7)
            Loop

            ' Rows where no fit was found come back as loaded, so callers must check each row's
            ' flags or values rather than assume every event was placed.
            Return dtSuKien
        Catch EX As Exception
            Throw EX
        Finally
            ' Runs on both success and failure, so the wait form never stays open after the method
            ' ends.
            SplashScreenManager.CloseForm(False)
        End Try
    End Function
End Class
