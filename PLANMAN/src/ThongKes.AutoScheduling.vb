Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSplashScreen
Imports DevExpress.Utils
Imports ESSConnect
Imports DevExpress.Spreadsheet.Charts
Imports DevExpress.Office.Utils
Imports DevExpress.XtraPrinting.Native.ExportOptionsPropertiesNames

Partial Public Class ThongKes
    ''' <summary>
    ''' Builds the timetable for one ID_xep_tkb and returns the event table with Thu, Tiet, teacher
    ''' and room filled in where a match was found. The work runs week by week, then per class group
    ''' (ID_lops), per subject, per event. For each event it picks a day and period first, then a
    ''' teacher, then a room. Events with no passing candidate keep their current values.
    ''' </summary>
    Function XepTuDongTkb(ID_xep_tkb As Integer) As DataTable
        Try
            SplashScreenManager.ShowForm(lorlaVia_Main, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu sự kiện ...")
            Dim param = New SqlClient.SqlParameter() {New SqlClient.SqlParameter("@ID_xep_tkb", ID_xep_tkb)}
            Dim dtSuKien = Connect.SelectTableSP("ML_SuKienCanXepLoad", param, False, CacheConnect.CacheExpiryTime._5_minutes)

            Dim iChuNhat = 0
            ' Defaults to 4, or 5 when Saturday scheduling is active, or 6 when Sunday scheduling
            ' is active. The Sunday check runs last, so it wins when both are active.
            Dim iSoTietToiDa = 4
            'Môn Thứ 7
            If mobjThamSoKhacs.isXepThu7.isActive Then
                iSoTietToiDa = 5
            End If
            'Môn Chủ nhật
            If mobjThamSoKhacs.isXepChuNhat.isActive Then
                iSoTietToiDa = 6
            End If

            Dim iTietMin As Integer = getMinFilter(mdtTiet, "Tiet")
            Dim iTietMax As Integer = getMaxFilter(mdtTiet, "Tiet")

            SplashScreenManager.Default.SetWaitFormDescription("Đang nạp tham số môn ...")
            Dim liThamSoMons As New Dictionary(Of Integer, List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet))()
            ' This distinct subject list drives every per-subject dictionary below. A subject
            ' missing from it would make the indexer lookups in the week loop throw.
            Dim dtMon = dtSuKien.DefaultView.ToTable(True, "ID_mon")
            For Each rowMon As DataRow In dtMon.Rows
                Dim liCapThuTiet As New List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet)()

                'Tham số môn sử dụng chung phòng theo khối
                Dim rowsMonThongKe = mdtMonThongKe.Select("ID_mon = " & rowMon("ID_mon"))
                ' Subject-specific slots are read only when exactly one statistics row exists for
                ' the subject. With zero or duplicate rows, only what FillCapThuTiet adds is used.
                If (rowsMonThongKe.Length = 1) Then
                    If Not String.IsNullOrEmpty(rowsMonThongKe(0)("Json_thu_tiets")) Then
                        Dim liMonThuTiet As New ThamSoHocThuatThoiKhoaBieus.LiMonThuTiet
                        liMonThuTiet = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ThamSoHocThuatThoiKhoaBieus.LiMonThuTiet)(rowsMonThongKe(0)("Json_thu_tiets"))
                        If Not IsNothing(liMonThuTiet.Data) Then
                            GetCapThuTietThongKe(liCapThuTiet, liMonThuTiet.Data)
                        End If
                    End If

                End If

                ' Runs after the subject's JSON slots have been added, so FillCapThuTiet,
                ' ChuanHoaCapThuTiet and MapCapThuTiet all work on the combined list in this
                ' order.
                FillCapThuTiet(liCapThuTiet, iChuNhat, iSoTietToiDa)

                ChuanHoaCapThuTiet(liCapThuTiet, iTietMax, iSoTietToiDa)

                MapCapThuTiet(liCapThuTiet)

                ' dtMon holds distinct ID_mon values, so Dictionary.Add cannot meet a duplicate
                ' key here.
                liThamSoMons.Add(rowMon("ID_mon"), liCapThuTiet)
            Next

            SplashScreenManager.Default.SetWaitFormDescription("Đang nạp tham số giáo viên ...")
            Dim liThamSoMonGiaoViens As New Dictionary(Of Integer, List(Of ThamSoHocThuatThoiKhoaBieus.MonGiaoVien))()
            ' Built only when teacher scheduling is on with value 1. Otherwise the dictionary
            ' stays empty, and the teacher step is gated by the same condition.
            If mobjThamSoKhacs.isXepGiaoVien.isActive And mobjThamSoKhacs.isXepGiaoVien.Gia_tri = 1 Then
                For Each rowMon As DataRow In dtMon.Rows
                    Dim liMonGiaoViens As New List(Of ThamSoHocThuatThoiKhoaBieus.MonGiaoVien)()

                    'Tham số giáo viên phụ trách môn 
                    Dim rowMonGiaoViens = mdtGvMon.Select("ID_mon = " & rowMon("ID_mon"))
                    If rowMonGiaoViens.Length > 0 Then
                        For Each rowMonCanBo In rowMonGiaoViens
                            Dim liMonGiaoVien = New ThamSoHocThuatThoiKhoaBieus.MonGiaoVien()

                            liMonGiaoVien.ID_cb = rowMonCanBo("ID_cb")
                            'Mặc định tỷ lệ = 0
                            liMonGiaoVien.Ty_le = 0

                            'Kiểm tra đã tồn tại trong cấu hình môn chưa
                            If liMonGiaoViens.Where(Function(x) x.ID_cb = liMonGiaoVien.ID_cb).Count = 0 Then
                                liMonGiaoViens.Add(liMonGiaoVien)
                            End If
                        Next
                    End If

                    Dim rowMonThongKes = mdtMonThongKe.Select("ID_mon = " & rowMon("ID_mon"))
                    If (rowMonThongKes.Length = 1) Then
                        If Not String.IsNullOrEmpty(rowMonThongKes(0)("Json_giao_viens")) Then
                            Dim liMonGiaoVien As New ThamSoHocThuatThoiKhoaBieus.LiMonGiaoVien
                            liMonGiaoVien = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ThamSoHocThuatThoiKhoaBieus.LiMonGiaoVien)(rowMonThongKes(0)("Json_giao_viens"))
                            If Not IsNothing(liMonGiaoVien.Data) Then
                                GetMonGiaoVienThongKe(liMonGiaoViens, liMonGiaoVien.Data)
                            End If
                        End If
                    End If

                    'Sắp xếp theo tỷ lệ
                    liMonGiaoViens = liMonGiaoViens.OrderByDescending(Function(x) x.Ty_le).ToList

                    liThamSoMonGiaoViens.Add(rowMon("ID_mon"), liMonGiaoViens)
                Next
            End If

            'Giáo viên
            Dim liThamSoGiaoViens As New Dictionary(Of String, List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet))
            'Ưu tiên chung (Giai đoạn)
            Dim dtGvUuTienChung = SelectToTable(mdtGvBan, "isGiai_doan = 'True'")
            Dim dtGvUuTienChung_CanBos = dtGvUuTienChung.DefaultView.ToTable(True, "ID_cb")
            For Each rowGVUuTienChung As DataRow In dtGvUuTienChung_CanBos.Rows
                Dim GvUuTienChung = dtGvUuTienChung.Select("ID_cb = '" & rowGVUuTienChung("ID_cb") & "'")
                ' Period-level slots are taken only when the teacher has exactly one such row with
                ' non-empty Json. Several rows for one teacher mean none are used.
                If (GvUuTienChung.Length = 1) Then
                    If Not String.IsNullOrEmpty(GvUuTienChung(0)("Json")) Then
                        Dim liCapThuTiet As New List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet)()
                        liCapThuTiet = Newtonsoft.Json.JsonConvert.DeserializeObject(Of List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet))(GvUuTienChung(0)("Json"))
                        liThamSoGiaoViens.Add(rowGVUuTienChung("ID_cb"), liCapThuTiet)
                    End If
                End If
            Next

            Dim liThamSoGiaoVienUuTiens As New Dictionary(Of String, List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet))
            'Ưu tiên chung (Giai đoạn)
            Dim dtGvUuTien = SelectToTable(mdtGvUuTien, "isGiai_doan = 'True'")
            Dim dtGvUuTien_CanBos = dtGvUuTien.DefaultView.ToTable(True, "ID_cb")
            For Each rowGVUuTien As DataRow In dtGvUuTien_CanBos.Rows
                Dim GvUuTien = dtGvUuTien.Select("ID_cb = '" & rowGVUuTien("ID_cb") & "'")
                If (GvUuTien.Length = 1) Then
                    If Not String.IsNullOrEmpty(GvUuTien(0)("Json")) Then
                        Dim liCapThuTiet As New List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet)()
                        liCapThuTiet = Newtonsoft.Json.JsonConvert.DeserializeObject(Of List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet))(GvUuTien(0)("Json"))
                        liThamSoGiaoVienUuTiens.Add(rowGVUuTien("ID_cb"), liCapThuTiet)
                    End If
                End If
            Next


            'Phòng học theo lớp học phần + cơ sở đào tạo
            SplashScreenManager.Default.SetWaitFormDescription("Đang nạp tham số phòng ...")
            Dim liThamSoMonPhongs As New Dictionary(Of Integer, List(Of ThamSoHocThuatThoiKhoaBieus.PhongHocCoSoAll))()
            Dim liThamSoLopPhongs As New Dictionary(Of Integer, List(Of ThamSoHocThuatThoiKhoaBieus.PhongHocCoSoAll))()
            ' VB's And binds tighter than Or, so this reads as (teacher scheduling on and value 1)
            ' Or (room scheduling on and value 1). Room candidates are built when either feature
            ' is enabled.
            If mobjThamSoKhacs.isXepGiaoVien.isActive And mobjThamSoKhacs.isXepGiaoVien.Gia_tri = 1 Or mobjThamSoKhacs.isXepPhongHoc.isActive And mobjThamSoKhacs.isXepPhongHoc.Gia_tri = 1 Then
                For Each rowMon As DataRow In dtMon.Rows
                    Dim liMonPhongs As New List(Of ThamSoHocThuatThoiKhoaBieus.PhongHocCoSoAll)()
                    'Thêm tất cả phòng học cơ sở đào tạo
                    liMonPhongs.AddRange(mliPhongHoc)

                    Dim rowMonThongKes = mdtMonThongKe.Select("ID_mon = " & rowMon("ID_mon"))
                    If (rowMonThongKes.Length = 1) Then
                        If Not String.IsNullOrEmpty(rowMonThongKes(0)("Json_phongs")) Then
                            Dim liMonPhong As New ThamSoHocThuatThoiKhoaBieus.LiMonPhong
                            liMonPhong = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ThamSoHocThuatThoiKhoaBieus.LiMonPhong)(rowMonThongKes(0)("Json_phongs"))
                            If Not IsNothing(liMonPhong.Data) Then
                                GetMonPhongHocThongKe(liMonPhongs, liMonPhong.Data)
                            End If
                        End If
                    End If

                    liThamSoMonPhongs.Add(rowMon("ID_mon"), liMonPhongs)
                Next

                'Tham số lớp
                Dim dtLop = dtSuKien.DefaultView.ToTable(True, "ID_lop_tc")
                ' Collects the rooms already used by each ID_lop_tc. These are tried before
                ' subject rooms (see 497), so later sessions of the same class tend to reuse them.
                For Each rowLopTC As DataRow In dtLop.Rows

                    Dim liLopPhongs As New List(Of ThamSoHocThuatThoiKhoaBieus.PhongHocCoSoAll)()

                    Dim rowsLopMons = dtSuKien.Select(String.Format("ID_lop_tc = {0}", rowLopTC("ID_lop_tc")))
                    For Each rowMon In rowsLopMons
                        'Đã xếp phòng ở Lớp học phần trước đó
                        If (rowMon("isDa_xep_phong").ToString()) Then
                            'Thêm phòng học được xếp vào kế hoạch lớp
                            Dim iID_phong As Integer = rowMon("ID_phong")

                            'Kiểm tra phòng học được xếp ở lớp học phần được thêm
                            If liLopPhongs.Where(Function(x) x.ID_phong = iID_phong).Count = 0 Then
                                ' A stored ID_phong that is not in mliPhongHoc is left out of the
                                ' class list.
                                Dim monPhong = mliPhongHoc.Where(Function(x) x.ID_phong = iID_phong).FirstOrDefault()
                                If Not IsNothing(monPhong) Then
                                    liLopPhongs.Add(monPhong)
                                End If
                            End If
                        End If
                    Next

                    liThamSoLopPhongs.Add(rowLopTC("ID_lop_tc"), liLopPhongs)
                Next

            End If

            ' The week range covers the earliest to the latest Tu_ngay of the loaded events,
            ' adjusted to Mondays by FindDesiredDayOfWeek.
            Dim dtTuNgay = CType(getMinFilter(dtSuKien, "Tu_ngay"), Date)
            Dim dtDenNgay = CType(getMaxFilter(dtSuKien, "Tu_ngay"), Date)

            dtTuNgay = FindDesiredDayOfWeek(dtTuNgay, DayOfWeek.Monday, True)
            dtDenNgay = FindDesiredDayOfWeek(dtDenNgay, DayOfWeek.Monday, False)

            ' Each pass steps 7 days from dtTuNgay, so every week start keeps the weekday of the
            ' first one.
            While dtTuNgay <= dtDenNgay
                SplashScreenManager.Default.SetWaitFormCaption("Tuần: " & dtTuNgay.ToString("dd/MM/yyyy") & " - " & dtTuNgay.AddDays(7).ToString("dd/MM/yyyy"))

                'Khởi tạo tham số ưu tiên môn trong tuần (Mặc định + Giai đoạn + Tuần)
                Dim liThamSoMonUuTiens As New Dictionary(Of Integer, List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet))
                For Each rowMon As DataRow In dtMon.Rows
                    Dim liCapThuTiet As New List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet)()

                    'Mặc định
                    liCapThuTiet.AddRange(liThamSoMons(rowMon("ID_mon")))

                    'Tham số ưu tiên *** (Theo tuần)
                    Dim rowMonUuTiens = mdtMonUuTien.Select("ID_mon = " & rowMon("ID_mon") & " AND (isGiai_doan = 'False' OR (Tu_ngay <= #" & dtTuNgay.ToString("MM-dd-yyyy") & "# AND #" & dtTuNgay.ToString("MM-dd-yyyy") & "# <= Den_ngay))")
                    If rowMonUuTiens.Length > 0 Then
                        GetCapThuTietUuTien(liCapThuTiet, rowMonUuTiens)
                    End If

                    liThamSoMonUuTiens.Add(rowMon("ID_mon"), liCapThuTiet)

                Next

                'Khởi tạo tham số ưu tiên giáo viên
                Dim liThamSoGvUuTiens As New Dictionary(Of String, List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet))
                ' 1: Giao
                Dim dtGvBan = SelectToTable(mdtGvBan, "isGiai_doan = 'False'")
                Dim dtGvBan_CanBos = dtGvBan.DefaultView.ToTable(True, "ID_cb")
                ' Only teachers with at least one non-period row in mdtGvBan get an entry. A
                ' teacher with only period rows is absent here and skips the busy check at 449.
                For Each rowGvBan As DataRow In dtGvBan_CanBos.Rows
                    Dim liCapThuTiet As New List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet)()

                    If liThamSoGiaoViens.ContainsKey(rowGvBan("ID_cb")) Then
                        liCapThuTiet.AddRange(liThamSoGiaoViens(rowGvBan("ID_cb")))
                    End If
                    Dim gvUuTiens = mdtGvBan.Select("ID_cb = '" & rowGvBan("ID_cb") & "' AND (isGiai_doan = 'False' OR (Tu_ngay <= #" & dtTuNgay.ToString("MM-dd-yyyy") & "# AND #" & dtTuNgay.ToString("MM-dd-yyyy") & "# <= Den_ngay))")
                    If gvUuTiens.Length > 0 Then
                        MapGvCapThuTiet(liCapThuTiet, gvUuTiens)
                    End If

                    liThamSoGvUuTiens.Add(rowGvBan("ID_cb"), liCapThuTiet)
                Next

                'Khởi tạo tham số ưu tiên giáo viên
                Dim liGvUuTiens As New Dictionary(Of String, List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet))
                ' 2: Ưu tiên
                Dim dtGvUuTienTuan = SelectToTable(mdtGvUuTien, "isGiai_doan = 'False'")
                Dim dtGvUuTienTuan_CanBos = dtGvUuTienTuan.DefaultView.ToTable(True, "ID_cb")
                For Each rowGvUuTien As DataRow In dtGvUuTienTuan_CanBos.Rows
                    Dim liCapThuTiet As New List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet)()

                    If liThamSoGiaoVienUuTiens.ContainsKey(rowGvUuTien("ID_cb")) Then
                        liCapThuTiet.AddRange(liThamSoGiaoVienUuTiens(rowGvUuTien("ID_cb")))
                    End If
                    Dim gvUuTiens = mdtGvUuTien.Select("ID_cb = '" & rowGvUuTien("ID_cb") & "' AND (isGiai_doan = 'False' OR (Tu_ngay <= #" & dtTuNgay.ToString("MM-dd-yyyy") & "# AND #" & dtTuNgay.ToString("MM-dd-yyyy") & "# <= Den_ngay))")
                    If gvUuTiens.Length > 0 Then
                        MapGvCapThuTiet(liCapThuTiet, gvUuTiens)
                    End If

                    liGvUuTiens.Add(rowGvUuTien("ID_cb"), liCapThuTiet)
                Next

                'Khởi tạo tham số ưu tiên lớp (Theo tuần)
                Dim dtLopTuans = SelectToTable(dtSuKien, "Tu_ngay <= #" & dtTuNgay.ToString("MM-dd-yyyy") & "# AND #" & dtTuNgay.ToString("MM-dd-yyyy") & "# <= Den_ngay")
                Dim dtLop_Lops = dtLopTuans.DefaultView.ToTable(True, "ID_lops")
                For iLop = 0 To dtLop_Lops.Rows.Count - 1
                    SplashScreenManager.Default.SetWaitFormDescription("Lớp " & iLop + 1 & " / " & dtLop_Lops.Rows.Count)
                    Dim rowLop = dtLop_Lops.Rows(iLop)
                    Dim dtLop = SelectToTable(dtLopTuans, "ID_lops = '" & rowLop("ID_lops").ToString & "'")
                    Dim dtMons = dtLop.DefaultView.ToTable(True, "ID_mon")

                    'Danh sách thứ đã xếp
                    Dim liThuDaXeps As New List(Of Integer)()
                    'Danh sách thứ tiết đã xếp: 
                    Dim liThuTietDaXeps As New List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet)()
                    For iMon = 0 To dtMons.Rows.Count - 1
                        'Môn học
                        SplashScreenManager.Default.SetWaitFormDescription("Lớp " & iLop + 1 & " / " & dtLop_Lops.Rows.Count & " | Môn " & iMon + 1 & " / " & dtMons.Rows.Count)
                        Dim rowMon = dtMons.Rows(iMon)

                        Dim liCapThuTiet As New List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet)()

                        liCapThuTiet.AddRange(liThamSoMonUuTiens(rowMon("ID_mon")))
                        'Sắp xếp theo thứ tự ưu tiên: Thứ, Tiết, Ca học
                        liCapThuTiet = liCapThuTiet.OrderByDescending(Function(x) x.Ty_le).ThenBy(Function(x) x.Thu).ThenBy(Function(x) x.Tiet).ToList()

                        Dim dtMonLops = SelectToTable(dtLop, "ID_mon = '" & rowMon("ID_mon").ToString & "'")
                        'Danh sách thứ đã xếp
                        Dim liThuMonDaXeps As New List(Of Integer)()
                        'Danh sách thứ tiết đã xếp: 
                        Dim liThuTietMonDaXeps As New List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet)()
                        For iSuKien = 0 To dtMonLops.Rows.Count - 1
                            Dim rowSuKien = dtMonLops.Rows(iSuKien)

                            SplashScreenManager.Default.SetWaitFormDescription("Lớp " & iLop + 1 & " / " & dtLop_Lops.Rows.Count & " | Môn " & iMon + 1 & " / " & dtMons.Rows.Count & " | Sự kiện " & iSuKien + 1 & " / " & dtMonLops.Rows.Count & " | Tìm thứ tiết")

                            If rowSuKien("ID_su_kien") = 40230 Then
                                rowSuKien("ID_su_kien") = 40230
                            End If

                            'Đã xếp lịch => Bỏ qua
                            If rowSuKien("isDa_xep_lich") Then
                                'Thêm thứ được xếp lịch vào danh sách thứ đã xếp
                                If Not liThuMonDaXeps.Contains(rowSuKien("Thu")) Then liThuMonDaXeps.Add(rowSuKien("Thu"))

                                'Thêm tiết được xếp vào danh sách tiết đã xếp
                                AddThuTietDaXep(liThuTietMonDaXeps, rowSuKien("Thu"), rowSuKien("Tiet"), rowSuKien("So_tiet"))
                            Else
                                'Tìm thứ tiết phù hợp cho môn
                                '       - Thứ, tiết được phép xếp
                                For Each capThuTiet In liCapThuTiet
                                    If capThuTiet.Thu = 2 And capThuTiet.Ca = 1 Then
                                        capThuTiet.Thu = 2
                                    End If

                                    ' A Ca_hoc of -1 puts no shift rule on the event. Otherwise,
                                    ' slots whose Ca differs from Ca_hoc are skipped.
                                    If Not CInt(rowSuKien("Ca_hoc").ToString) = -1 AndAlso capThuTiet.Ca <> CInt(rowSuKien("Ca_hoc").ToString) Then
                                        'Không đáp ứng lịch cố định ca => Bỏ qua
                                        Continue For
                                    End If

                                    'Kiểm tra trùng thứ tiết đã xếp (0: Thữ, 1: Tiết)
                                    'Thứ tiết đã xếp cho - Lớp - Môn
                                    If liThuTietMonDaXeps.Any(Function(x) x.Thu = capThuTiet.Thu AndAlso x.Tiet >= capThuTiet.Tiet AndAlso x.Tiet < capThuTiet.Tiet + rowSuKien("So_tiet")) Then
                                        Continue For
                                    End If


                                    'Kiểm tra ca học: Sáng, chiều, tối
                                    If Not mobjThamSoKhacs.isXepBuoiToi.isActive And mobjThamSoKhacs.isXepBuoiToi.Gia_tri = 0 Then
                                        If capThuTiet.Ca = 2 Then
                                            'Kiểm tra buổi tối: Tham số hệ thống (Xếp buổi tối không)
                                            Continue For
                                        End If
                                    End If


                                    ' Ca 0 uses the morning limit and Ca 1 the afternoon limit.
                                    ' Any other value uses the evening limit.
                                    Dim iSoTietMax = 0
                                    If capThuTiet.Ca = 0 Then
                                        iSoTietMax = mobjThamSoKhacs.SoTietMaxCaSang
                                    ElseIf capThuTiet.Ca = 1 Then
                                        iSoTietMax = mobjThamSoKhacs.SoTietMaxCaChieu
                                    Else
                                        iSoTietMax = mobjThamSoKhacs.SoTietMaxCaToi
                                    End If

                                    'Kiểm tra số tiết tối đa / ca
                                    If (capThuTiet.Tiet + rowSuKien("So_tiet") - 1) > (iSoTietMax) Then
                                        Continue For
                                    End If

                                    'Kiểm tra số tiết theo ngày (Tham số hệ thống)
                                    'Kiểm tra Số tiết tối đa trong ngày (Số tiết đã xếp trong ngày + số tiết => Số tiết tối đa => Không đáp ứng => Bỏ qua
                                    If mobjThamSoKhacs.SoTietHocToiDaMonTrongNgay.isActive And mobjThamSoKhacs.SoTietHocToiDaMonTrongNgay.Gia_tri > 0 Then
                                        ' Sums the periods already flagged as scheduled on this
                                        ' day for this subject in this class group. Example: 2
                                        ' already placed plus a 3-period session gives 5, which is
                                        ' rejected when the daily limit is 4.
                                        Dim iSoTietDaXep = SumColumn(SelectToTable(dtMonLops, String.Format("Thu = {0} AND isDa_xep_lich = 'True'", capThuTiet.Thu)), "So_tiet")

                                        If (iSoTietDaXep + rowSuKien("So_tiet")) > mobjThamSoKhacs.SoTietHocToiDaMonTrongNgay.Gia_tri Then
                                            Continue For
                                        End If
                                    End If


                                    'Kiểm tra số tiết theo ngày: Sự kiện trong ngày của Lớp
                                    'Kiểm tra Số tiết tối đa trong ngày (Số tiết đã xếp trong ngày + số tiết => Số tiết tối đa => Không đáp ứng => Bỏ qua
                                    If mobjThamSoKhacs.SoTietHocToiDaTrongNgay.isActive And mobjThamSoKhacs.SoTietHocToiDaTrongNgay.Gia_tri > 0 Then
                                        ' The same daily cap, counted across all subjects of the
                                        ' class group (dtLop) instead of one subject.
                                        Dim iSoTietDaXep = SumColumn(SelectToTable(dtLop, String.Format("Thu = {0} AND isDa_xep_lich = 'True'", capThuTiet.Thu)), "So_tiet")

                                        If (iSoTietDaXep + rowSuKien("So_tiet")) > mobjThamSoKhacs.SoTietHocToiDaTrongNgay.Gia_tri Then
                                            Continue For
                                        End If
                                    End If


                                    'CHECK QUY TẮC XẾP GIÁO VIÊN
                                    'Kiểm tra trùng giáo viên
                                    If IsGuid(rowSuKien("ID_cb").ToString) Then
                                        If isTrungGiaoVien(rowSuKien("ID_cb"), rowSuKien, capThuTiet.Thu, capThuTiet.Tiet) Then
                                            Continue For
                                        End If
                                    End If

                                    'Kiểm tra trùng phòng học
                                    If rowSuKien("ID_phong") > 0 Then
                                        If isTrungPhongHoc(rowSuKien("ID_phong"), rowSuKien, capThuTiet.Thu, capThuTiet.Tiet) Then
                                            Continue For
                                        End If
                                    End If

                                    'Kiểm tra lịch học nhiều phòng học
                                    If isTrungLichHocLopTC(rowSuKien, capThuTiet.Thu, capThuTiet.Tiet) Then
                                        Continue For
                                    End If

                                    'Số ngày cách tối thiểu giữa 2 bài học liền kề cùng học phần
                                    'Kiểm tra giãn cách tối thiểu: Thứ tiết đã xếp - Môn
                                    'Bỏ qua cùng tuần
                                    If mobjThamSoKhacs.SoNgayCachToiThieuCungMon.isActive And mobjThamSoKhacs.SoNgayCachToiThieuCungMon.Gia_tri > 0 Then
                                        ' Minimum spacing. This counts scheduled rows of the same
                                        ' subject whose date range overlaps this event. The
                                        ' difference can be negative, so a scheduled day after the
                                        ' candidate also rejects it. Example: minimum 2 and an
                                        ' existing Thu 3. Candidate 4 gives 1 < 2 and is rejected;
                                        ' candidate 5 gives 2 and passes; candidate 2 gives -1 and
                                        ' is rejected.
                                        Dim rowThuTietCuaMons = dtMonLops.Select(String.Format("(({0} - Thu) < {1}) AND Thu > -1 AND (Tu_ngay <= #{2}# AND Den_ngay >= #{3}#)",
                                                                                                capThuTiet.Thu, mobjThamSoKhacs.SoNgayCachToiThieuCungMon.Gia_tri,
                                                                                                CType(rowSuKien("Den_ngay").ToString, Date).ToString("MM-dd-yyyy"),
                                                                                                CType(rowSuKien("Tu_ngay").ToString, Date).ToString("MM-dd-yyyy")))
                                        If rowThuTietCuaMons.Length > 0 Then
                                            Continue For
                                        End If
                                    End If
                                    'Kiểm tra giãn cách tối đa: Thứ tiết đã xếp - Môn
                                    'Bỏ qua cùng tuần
                                    If mobjThamSoKhacs.SoNgayCachToiDaGiuaCungMon.isActive And mobjThamSoKhacs.SoNgayCachToiDaGiuaCungMon.Gia_tri > 0 Then
                                        ' Maximum spacing. The candidate is rejected if any
                                        ' overlapping scheduled row of the subject is at least
                                        ' Gia_tri days earlier. Example: maximum 3 and an existing
                                        ' Thu 2. Candidate 5 gives 3 >= 3 and is rejected;
                                        ' candidate 4 passes.
                                        Dim rowThuTietCuaMons = dtMonLops.Select(String.Format("(({0} - Thu) >= {1}) AND Thu > -1 AND (Tu_ngay <= #{2}# AND Den_ngay >= #{3}#)",
                                                                                                capThuTiet.Thu, mobjThamSoKhacs.SoNgayCachToiDaGiuaCungMon.Gia_tri,
                                                                                                CType(rowSuKien("Den_ngay").ToString, Date).ToString("MM-dd-yyyy"),
                                                                                                CType(rowSuKien("Tu_ngay").ToString, Date).ToString("MM-dd-yyyy")))
                                        If rowThuTietCuaMons.Length > 0 Then
                                            Continue For
                                        End If
                                    End If

                                    'Lưu lịch vào sự kiện
                                    MapLich(dtMonLops, rowSuKien("ID_su_kien"), capThuTiet)
                                    MapLich(dtLop, rowSuKien("ID_su_kien"), capThuTiet)
                                    MapLich(mdtSuKienDaXep, rowSuKien("ID_su_kien"), capThuTiet)
                                    MapLich(dtSuKien, rowSuKien("ID_su_kien"), capThuTiet)
                                    AddThuTietDaXep(liThuTietMonDaXeps, capThuTiet.Thu, capThuTiet.Tiet, rowSuKien("So_tiet"))

                                    ' The first slot that passes every check is taken. If none
                                    ' passes, the event stays unscheduled and the teacher and room
                                    ' steps below see its original Thu and Tiet.
                                    Exit For
                                Next
                            End If

                            SplashScreenManager.Default.SetWaitFormDescription("Lớp " & iLop + 1 & " / " & dtLop_Lops.Rows.Count & " | Môn " & iMon + 1 & " / " & dtMons.Rows.Count & " | Sự kiện " & iSuKien + 1 & " / " & dtMonLops.Rows.Count & " | Tìm giáo viên")

                            'Chưa xếp giáo viên: Có xếp giáo viên, có yêu cầu xếp giáo viên
                            If Not rowSuKien("isDa_xep_gv") And mobjThamSoKhacs.isXepGiaoVien.isActive And mobjThamSoKhacs.isXepGiaoVien.Gia_tri = 1 Then

                                'Tìm giáo viên phù hợp
                                Dim liGiaoViens As New List(Of ThamSoHocThuatThoiKhoaBieus.MonGiaoVien)()

                                'Giảng viên phụ trách môn
                                If liThamSoMonGiaoViens.ContainsKey(rowMon("ID_mon")) Then
                                    liGiaoViens.AddRange(liThamSoMonGiaoViens(rowMon("ID_mon")))

                                    'Sắp xếp theo tỷ lệ
                                    liGiaoViens = liGiaoViens.OrderByDescending(Function(x) x.Ty_le).ToList
                                    ' Candidates are tried in descending Ty_le and the first one
                                    ' that passes is assigned. The conflict check runs only for
                                    ' events that already have a slot.
                                    For Each capThuTiet In liGiaoViens
                                        If rowSuKien("isDa_xep_lich") Then
                                            If isTrungGiaoVien(capThuTiet.ID_cb, rowSuKien, rowSuKien("Thu"), rowSuKien("Tiet")) Then
                                                'Trùng giảng viên => bỏ qua
                                                Continue For
                                            End If
                                        End If

                                        'Kiểm tra thứ tiết giáo viên
                                        'Chưa đăng ký thứ tiết thì xếp tuỳ ý
                                        If liThamSoGvUuTiens.ContainsKey(capThuTiet.ID_cb) Then
                                            'Lấy tham số thứ tiết giáo viên: GV Bận + Ưu tiên
                                            Dim liGvThamSo = New List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet)
                                            liGvThamSo = liThamSoGvUuTiens(capThuTiet.ID_cb)

                                            'Giáo viên đăng ký bận - kiểm tra thứ tiết
                                            If liGvThamSo.Where(Function(x) (x.Thu = 1000 AndAlso x.Tiet = 1000) OrElse (x.Thu = rowSuKien("Thu") AndAlso x.Tiet = rowSuKien("Tiet"))).Count > 0 Then
                                                'Trùng thứ tiết => bỏ qua
                                                Continue For
                                            End If
                                        End If


                                        'Kiểm tra thứ tiết giáo viên
                                        'Chưa đăng ký thứ tiết thì xếp tuỳ ý
                                        If liGvUuTiens.ContainsKey(capThuTiet.ID_cb) OrElse liThamSoGiaoVienUuTiens.ContainsKey(capThuTiet.ID_cb) Then
                                            'Lấy tham số thứ tiết giáo viên: GV Bận + Ưu tiên
                                            Dim liGvThamSo = New List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet)
                                            liGvThamSo = If(liGvUuTiens.ContainsKey(capThuTiet.ID_cb), liGvUuTiens(capThuTiet.ID_cb), liThamSoGiaoVienUuTiens(capThuTiet.ID_cb))

                                            'Giáo viên đăng ký ưu tiên - kiểm tra thứ tiết
                                            If liGvThamSo.Where(Function(x) (x.Thu = rowSuKien("Thu") AndAlso x.Tiet = rowSuKien("Tiet"))).Count = 0 Then
                                                'Không thuộc thứ tiết ưu tiên => bỏ qua
                                                Continue For
                                            End If
                                        End If

                                        'Kiểm tra trùng phòng + thứ tiết
                                        If rowSuKien("ID_phong") > 0 And IsNumeric(rowSuKien("Thu")) And IsNumeric(rowSuKien("Tiet")) AndAlso
                                                (rowSuKien("Thu") >= 0 And rowSuKien("Tiet") >= 0 AndAlso isTrungPhongHoc(rowSuKien("ID_phong"), rowSuKien, rowSuKien("Thu"), rowSuKien("Tiet"))) Then
                                            'Trùng thứ tiết => bỏ qua
                                            Continue For
                                        End If

                                        'Xếp giáo viên vào sự kiện
                                        MapGiaoVien(dtMonLops, rowSuKien("ID_su_kien"), capThuTiet.ID_cb)
                                        MapGiaoVien(dtLop, rowSuKien("ID_su_kien"), capThuTiet.ID_cb)
                                        MapGiaoVien(mdtSuKienDaXep, rowSuKien("ID_su_kien"), capThuTiet.ID_cb)
                                        MapGiaoVien(dtSuKien, rowSuKien("ID_su_kien"), capThuTiet.ID_cb)
                                        Exit For
                                    Next
                                End If

                            End If

                            SplashScreenManager.Default.SetWaitFormDescription("Lớp " & iLop + 1 & " / " & dtLop_Lops.Rows.Count & " | Môn " & iMon + 1 & " / " & dtMons.Rows.Count & " | Sự kiện " & iSuKien + 1 & " / " & dtMonLops.Rows.Count & " | Tìm phòng học")

                            'Chưa xếp phòng
                            If Not rowSuKien("isDa_xep_phong") And mobjThamSoKhacs.isXepPhongHoc.isActive And mobjThamSoKhacs.isXepPhongHoc.Gia_tri = 1 Then

                                'Tìm phòng học phù hợp
                                Dim liPhongHocs As New List(Of ThamSoHocThuatThoiKhoaBieus.PhongHocCoSoAll)()

                                'Thêm phòng lớp đặc biệt
                                If liThamSoLopPhongs.ContainsKey(rowSuKien("ID_lop_tc")) Then
                                    liPhongHocs.AddRange(liThamSoLopPhongs(rowSuKien("ID_lop_tc")))
                                End If

                                'Thêm phòng học theo môn + cơ sở đào tạo
                                If liThamSoMonPhongs.ContainsKey(rowMon("ID_mon")) Then
                                    liPhongHocs.AddRange(liThamSoMonPhongs(rowMon("ID_mon")))
                                End If

                                'Kiểm tra nếu có yêu cầu cơ sở đào tạo thì lọc
                                If rowSuKien("ID_co_so_dao_tao") > 0 Then
                                    liPhongHocs = liPhongHocs.Where(Function(x) x.ID_co_so_dao_tao = rowSuKien("ID_co_so_dao_tao")).ToList
                                End If


                                For Each capThuTiet In liPhongHocs
                                    If rowSuKien("isDa_xep_lich") Then
                                        If isTrungPhongHoc(capThuTiet.ID_phong, rowSuKien, rowSuKien("Thu"), rowSuKien("Tiet")) Then
                                            'Trùng phòng học => bỏ qua
                                            Continue For
                                        End If
                                    End If


                                    'Kiểm tra môn học yêu cầu phòng học
                                    Dim rowMonPhongs = mdtPhongMon.Select("ID_mon = " & rowMon("ID_mon"))
                                    'Môn học yêu cầu phòng đặc biệt
                                    If rowMonPhongs.Length > 0 Then
                                        'Bỏ qua phòng học nếu môn học không yêu cầu phòng 
                                        If mdtPhongMon.Select("ID_mon = " & rowMon("ID_mon") & " AND ID_phong = " & capThuTiet.ID_phong).Length = 0 Then
                                            'Môn học yêu cầu phòng học khác => Bỏ qua phòng học của sự kiện
                                            Continue For
                                        End If

                                    End If


                                    'Tham số hệ thống: Kiểm tra sức chứa SĨ SỐ
                                    If mobjThamSoKhacs.KiemTraSucChuaTheoSiSo.isActive = True And mobjThamSoKhacs.KiemTraSucChuaTheoSiSo.Gia_tri = 1 Then
                                        ' A non-numeric Si_so skips the capacity check instead of
                                        ' failing it.
                                        If IsNumeric(rowSuKien("Si_so").ToString) AndAlso capThuTiet.Suc_chua < CInt(rowSuKien("Si_so").ToString) Then
                                            'Phòng học ko đủ sỹ số => Bỏ qua
                                            Continue For
                                        End If

                                    End If

                                    'Tham số hệ thống: Kiểm tra sức chứa + Tổng số SV tối đa
                                    If mobjThamSoKhacs.KiemTraSucChuaTheoSoSvMax.isActive = True And mobjThamSoKhacs.KiemTraSucChuaTheoSoSvMax.Gia_tri = 1 Then
                                        ' Same capacity rule, measured against So_sv_max.
                                        If IsNumeric(rowSuKien("So_sv_max").ToString) AndAlso capThuTiet.Suc_chua < CInt(rowSuKien("So_sv_max").ToString) Then
                                            'Phòng học ko đủ sỹ số => Bỏ qua
                                            Continue For
                                        End If

                                    End If

                                    ' A 36-character ID_cb is taken as an assigned teacher. Rooms
                                    ' are refused when that teacher already has a clash at the
                                    ' event's slot.
                                    If rowSuKien("ID_cb").ToString.Length = 36 And IsNumeric(rowSuKien("Thu")) And IsNumeric(rowSuKien("Tiet")) AndAlso (rowSuKien("Thu") >= 0 And rowSuKien("Tiet") >= 0 AndAlso isTrungGiaoVien(rowSuKien("ID_cb"), rowSuKien, rowSuKien("Thu"), rowSuKien("Tiet"))) Then
                                        'Trùng giảng viên => bỏ qua
                                        Continue For
                                    End If

                                    'Thêm phòng được xếp vào kế hoạch lớp
                                    If liThamSoLopPhongs.ContainsKey(rowSuKien("ID_lop_tc")) Then
                                        ' This list is the one held in liThamSoLopPhongs, so
                                        ' adding here changes the candidates for later sessions of
                                        ' the same ID_lop_tc.
                                        Dim liLopPhongs = liThamSoLopPhongs(rowSuKien("ID_lop_tc"))
                                        If Not liLopPhongs.Contains(capThuTiet) Then
                                            liLopPhongs.Add(capThuTiet)
                                        End If
                                    End If

                                    'Xếp phòng học vào sự kiện
                                    MapPhongHoc(dtMonLops, rowSuKien("ID_su_kien"), capThuTiet.ID_phong)
                                    MapPhongHoc(dtLop, rowSuKien("ID_su_kien"), capThuTiet.ID_phong)
                                    MapPhongHoc(mdtSuKienDaXep, rowSuKien("ID_su_kien"), capThuTiet.ID_phong)
                                    MapPhongHoc(dtSuKien, rowSuKien("ID_su_kien"), capThuTiet.ID_phong)
                                    Exit For
                                Next
                            End If

                        Next
                    Next
                Next

                dtTuNgay = dtTuNgay.AddDays(7)
            End While


            Return dtSuKien

        Catch ex As Exception
            Throw ex
        Finally
            ' The wait form is closed on both success and error.
            SplashScreenManager.CloseForm(False)
        End Try
    End Function

End Class
