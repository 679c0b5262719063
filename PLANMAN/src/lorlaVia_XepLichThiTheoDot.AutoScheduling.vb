Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports ESSConnect
Imports DevExpress.XtraCharts

Partial Public Class lorlaVia_XepLichThiTheoDot
    Inherits System.Windows.Forms.Form

    Private Sub btnXepTuDong_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXepTuDong.ItemClick
        Try
            'Hiển thị đang tải dữ liệu
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

            'Lấy tham số giãn cách giữa các ngày
            Dim mTableThamSoGianCachThi As DataTable = New DataTable
            ' Row order is the lookup key. Row 0 serves 1-credit courses and row 3 serves 4-credit
            ' courses, so adding or reordering rows shifts every course.
            mTableThamSoGianCachThi.Columns.Add("Gia_tri")
            mTableThamSoGianCachThi.Rows.Add(ThamSoGianCach1Tc.Text)
            mTableThamSoGianCachThi.Rows.Add(ThamSoGianCach2Tc.Text)
            mTableThamSoGianCachThi.Rows.Add(ThamSoGianCach3Tc.Text)
            mTableThamSoGianCachThi.Rows.Add(ThamSoGianCach4Tc.Text)

            'Lấy tham số giãn cách giữa các tiết
            Dim mTableThamSoTietDuocXep As DataTable = New DataTable
            ' Indexed by credit count minus one, like the spacing table. Each value is a
            ' "-"-separated list of allowed start periods. Example: "1-4-7" lets a course start at
            ' period 1, 4 or 7.
            mTableThamSoTietDuocXep.Columns.Add("Gia_tri")
            mTableThamSoTietDuocXep.Rows.Add(ThamSoTietDuocXep1Tc.Text)
            mTableThamSoTietDuocXep.Rows.Add(ThamSoTietDuocXep2Tc.Text)
            mTableThamSoTietDuocXep.Rows.Add(ThamSoTietDuocXep3Tc.Text)
            mTableThamSoTietDuocXep.Rows.Add(ThamSoTietDuocXep4Tc.Text)

            ' Ticked rows are scheduled. Unticked rows are never changed, but their dates, rooms
            ' and invigilators are checked below as existing assignments to avoid.
            Dim mChonData As DataTable = GetChonGirdView(grvDanhSachPhong)
            Dim mUnChonData As DataTable = GetUnCheckGirdView(grvDanhSachPhong)

            'Kiểm tra xem có bản ghi nào chưa?
            If mChonData.Rows.Count = 0 Then
                Thongbao("Chưa chọn đối tượng nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If

            'Tạo bảng lưu và phân tích mở rộng cho mon thi và hình thức thi 
            Dim mMonThi As DataTable = mChonData.DefaultView.ToTable(True, "ID_mons", "ID_thanh_phan_thi", "Group", "ID_bm", "So_tin_chi", "ID_hinh_thuc", "So_tiet", "Pham_vi_mon")
            Dim mTableLichThiOrder As DataTable = mLichThi.Copy()
            mMonThi.Columns.Add("Pham_vi_tiet")
            mMonThi.Columns.Add("Pham_vi_ngay")
            mMonThi.Columns.Add("Tong_sv", GetType(Integer))
            mMonThi.Columns.Add("Tu_tiet", GetType(Integer))
            mMonThi.Columns.Add("Ngay_thi", GetType(DateTime))
            mMonThi.Columns.Add("Da_xep", GetType(Boolean))
            mMonThi.Columns.Add("Ly_do", GetType(String))

            '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            'xử lý sắp xếp lưu dữ liệu duy nhất từ bảng môn
            ' +++ Lần lượt đi qua từng môn thi, bắt đầu lưu cho từng môn thi một
            ' +++ Với mỗi môn thi, xếp ngày thi phù hợp theo pham vi ngày của nó
            ' +++ Tính tổng số sinh viên. Căn cứ vào thứ tự này
            ' +++ Tiếp theo xú lý trùng: 
            ' ++++++++++ Với mỗi ngày thi, đã xếp xong, Ví dụ có số sinh viên: 50, thì tất trước tiên kiểm tra: cùng bộ lọc có trùng ngày thi + tiết thi + tỏng sinh viên (nếu trùng và tổng sinh viên 2 môn vượt quá 50 thì ko xếp lịch thi, đẩy đi tiếp)
            ' ++++++++++ Với mỗi ngày thi, đã xếp xong, Ví dụ có số sinh viên: 50, Đếm số sinh viên của các môn đã đươc xếp trước đó tại ngày thi, tiết thi và tìm ra tiết thi phù hợp cho môn hiện tại chưa xếp
            ' ++++++++++ Với mỗi ngày thi, chưa được xếp, Ví dụ có số sinh viên: 50, thì tất trước tiên kiểm tra: cùng bộ lọc có trùng ngày thi + tiết thi + tỏng sinh viên (nếu trùng và tổng sinh viên 2 môn vượt quá 50 thì ko xếp lịch thi, đẩy đi tiếp)
            ' ++++++++++ Với mỗi ngày chưa thi, chưa được xếp, nhưng chưa kểm tra đến. Ví dụ có số sinh viên: 50, Đếm số sinh viên của các môn đã đươc xếp trước đó tại ngày thi, tiết thi và tìm ra tiết thi phù hợp cho môn hiện tại chưa xếp)

            Dim i As Integer
            For i = 0 To mMonThi.Rows.Count - 1
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Nạp dữ liệu đã phân tích vào thuật toán: " & i + 1 & " / " & mMonThi.Rows.Count)

                Dim rMon As DataRow = mMonThi.Rows(i)
                rMon("Da_xep") = False

                'Gán phạm vi tiết
                If IsNumeric(rMon("So_tin_chi").ToString) Then
                    ' Only 1 to 4 credits get a period range. Any other value leaves Pham_vi_tiet
                    ' empty, so the start period falls back to 1.
                    If CInt(rMon("So_tin_chi")) > 0 And CInt(rMon("So_tin_chi")) <= 4 Then
                        rMon("Pham_vi_tiet") = mTableThamSoTietDuocXep.Rows(CInt(rMon("So_tin_chi")) - 1)("Gia_tri")
                        rMon("Pham_vi_ngay") = mTableThamSoGianCachThi.Rows(CInt(rMon("So_tin_chi")) - 1)("Gia_tri")
                    End If
                End If

                'Gán tổng số lượng
                Dim mPhanTichGai As DataRow() = mChonData.Select("ID_mons = '" & rMon("ID_mons") & "'")
                If mPhanTichGai.Length > 0 Then
                    rMon("Tong_sv") = Convert.ToInt32(mChonData.Compute("SUM(Si_so)", "ID_mons = '" & rMon("ID_mons") & "'"))
                Else
                    rMon("Tong_sv") = 0
                End If
            Next

            'Sắp xếp lại theo thứ tự giảm dần cho viêc xếp lịch thi
            mMonThi.DefaultView.Sort = "Tong_sv DESC"
            ' ToTable fixes the sorted order into the row indexes used by the placement loop.
            mMonThi = mMonThi.DefaultView.ToTable

            '+++++++++++++++++++++++++++++++++++++++++
            'phần xếp ngày, tiết

            ' +++ Biến lưu bảng môn thi, tên bảng, ngày
            Dim mMgThi As DataTable = grcDanhSach.DataSource
            ' Requires an exam period selected in luDot. Otherwise the error is shown by the catch
            ' below.
            Dim rTuNgay As DateTime = luDot.GetSelectedDataRow()("Tu_ngay")
            Dim rDenNgay As DateTime = luDot.GetSelectedDataRow()("Den_ngay")
            mListDate = GetDates(rTuNgay, rDenNgay)


            ' When unticked, mMonThi gets no dates, and rows keep the dates and periods they
            ' already had.
            If chkChoPhepXepLich.Checked = True Then
                Dim q As Integer
                For q = 0 To mMonThi.Rows.Count - 1
                    DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Tiến hành chọn ngày thi, tiết bắt đầu phù hợp: " & q + 1 & " / " & mMonThi.Rows.Count)

                    Dim rMonThi As DataRow = mMonThi.Rows(q) 'Môn thi 
                    Dim randDate As DateTime
                    ' kd counts redraws rejected by the clash checks below. At 10 the group is
                    ' given up with a reason. Redraws caused by excluded Saturdays or Sundays do
                    ' not add to kd.
                    Dim kd As Integer = 0
                    ' With no allowed weekday in the period the group is given up at once.
                    If Not CoNgayDuocXep(mListDate) Then kd = 10
' Each redraw picks both a new date and a new start period.
NHUtdCTusBkCa108:


                    '----------------Gắn ngày thi
                    randDate = mListDate.Item(Random(0, mListDate.Count))


                    If chkChoPhepXepT7.Checked = False Then
                        ' DayOfWeek.ToString gives the English enum name whatever the UI culture,
                        ' so the comparison does not depend on locale.
                        If randDate.DayOfWeek.ToString.ToLower.Equals("saturday") = True And kd < 10 Then
                            GoTo NHUtdCTusBkCa108
                        End If
                    End If

                    If chkChoPhepXepCN.Checked = False Then
                        If randDate.DayOfWeek.ToString.ToLower.Equals("sunday") = True And kd < 10 Then
                            GoTo NHUtdCTusBkCa108
                        End If
                    End If

                    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++ kiểm tra thời gian giãn cách

                    Dim mRandTiet As Integer = 1
                    ' With no range the start period stays 1.
                    If rMonThi("Pham_vi_tiet").ToString <> "" Then 'set tiết nào được gán
                        Dim randTiet As Object = rMonThi("Pham_vi_tiet").ToString.Split("-").ToList
                        ' The drawn item is a string, converted to Integer on assignment.
                        mRandTiet = randTiet(Random(0, randTiet.Count))
                    End If

                    '--Gan tiết kể từ 1 đến phạm vi thỏa điều kiện
                    'Kiểm tra trùng tiết thỏa mãn bộ lọc
                    'Kiểm tra đã xếp để không bị gán trùng tiết
                    If kd < 10 Then

                        '++++ Kiểm tra trùng ở danh sách đã xếp

                        '------------------Gắn ngày đã thi nhưng chưa xếp
                        Dim rNgaythiChuadexep As DataRow() = mUnChonData.Select("Ngay_thi = #" & randDate.ToString("yyyy/MM/dd") & "#")
                        If rNgaythiChuadexep.Count > 0 Then 'Nếu ngày thi này đã được xếp rồi thì tìm tiếp ngày thi mới phù hợp

                            For Each item In rNgaythiChuadexep
                                'Tìm kiếm số sinh viên đã thi tại ngày thi và tiếp có thể xếp vào được bao nhiêu sinh viên
                                'Lấy được số sinh viên có thể xếp vào tại ngày thi này
                                If Not String.IsNullOrEmpty(item("Pham_vi_mon").ToString) Then
                                    If item("Pham_vi_mon").ToString.Split(",").Contains(rMonThi("ID_mons")) And
                                       item("ID_thanh_phan_thi") = rMonThi("ID_thanh_phan_thi") And
                                       item("Group") = rMonThi("Group") Then

                                        ' A clash is counted when the new span (start to start +
                                        ' So_tiet) and the existing span share a period.
                                        ' Example: existing Tu_tiet 3, So_tiet 3 spans 3..6. A new
                                        ' start of 1 with So_tiet 3 ends at 4, so it clashes. A
                                        ' new start of 5 begins inside 3..6, so it clashes too; one of 6,
                                        ' where the existing span ends, does not.
                                        If item("Tu_tiet") <= mRandTiet + rMonThi("So_tiet") And
                                           mRandTiet < item("Tu_tiet") + item("So_tiet") Then
                                            kd += 1
                                            GoTo NHUtdCTusBkCa108
                                        End If
                                    End If
                                End If
                            Next
                        End If

                        '----Gắn ngày đã thi và tiết đã xếp
                        Dim daGanlichThi As DataRow() = mMonThi.Select("Ngay_thi = #" & randDate.ToString("yyyy/MM/dd") & "#")
                        If daGanlichThi.Count > 0 Then 'Nếu ngày thi này đã được xếp rồi thì tìm tiếp ngày thi mới phù hợp

                            For Each item In daGanlichThi
                                'Tìm kiếm số sinh viên đã thi tại ngày thi và tiếp có thể xếp vào được bao nhiêu sinh viên
                                'Lấy được số sinh viên có thể xếp vào tại ngày thi này
                                If Not String.IsNullOrEmpty(item("Pham_vi_mon").ToString) Then
                                    If item("Pham_vi_mon").ToString.Split(",").Contains(rMonThi("ID_mons")) And
                                       item("ID_thanh_phan_thi") = rMonThi("ID_thanh_phan_thi") And
                                       item("Group") = rMonThi("Group") Then


                                        If item("Tu_tiet") <= mRandTiet + rMonThi("So_tiet") And
                                           mRandTiet < item("Tu_tiet") + item("So_tiet") Then
                                            kd += 1
                                            GoTo NHUtdCTusBkCa108
                                        End If
                                    End If
                                End If
                            Next
                        End If

                        ' Reached only after both clash checks pass. Da_xep stays False for groups
                        ' given up.
                        rMonThi("Da_xep") = True
                        rMonThi("Tu_tiet") = mRandTiet
                        rMonThi("Ngay_thi") = randDate.Date
                    Else
                        rMonThi("Ly_do") = rMonThi("Ly_do") & "-Không tìm được ngày thi, và tiết thi phù hợp thời gian thi"
                    End If

                    '--------------------------
                Next
            End If

            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            'Lấy hình thức thi, phòng thi

            'Lấy toàn bộ dữ liệu đang chọn 
            Dim mDanhSachMonThi As DataTable = mChonData.DefaultView.ToTable

            'Lấy cơ sở đào tạo, phòng học, loại phòng học
            Dim mTableDmPhong As DataTable = Connect.SelectTable(" SELECT b.ID_co_so, a.ID_phong, a.So_phong, a.ID_hinh_thuc, c.Ten_hinh_thuc, a.Suc_chua 
 FROM dmPhongHoc a JOIN 
 dmCOSODAOTAO b ON b.ID_co_so = a.ID_co_so LEFT JOIN 
 dmHinhThucThi c ON c.ID_hinh_thuc = a.ID_hinh_thuc 
 ORDER BY a.ID_co_so, a.ID_nha, a.ID_tang, a.So_phong", False, CacheConnect.CacheExpiryTime.FiveMinutes)


            'Lấy toàn bộ lịch trình mở rộng giáo viên 1, 2
            Dim m_tbGiaoVien As DataTable = Connect.SelectTable("SELECT ID_cb, Ma_cb, Ho_ten, ISNULL(ID_bm, 0) AS ID_bm, ISNULL(Ngay_sinh, GETDATE()) AS Ngay_sinh FROM PLAN_GiaoVien", False, CacheConnect.CacheExpiryTime.FiveMinutes)


            ' Planned invigilators for the selected exam period. Their Tiet is compared with
            ' Tu_tiet - 1. Example: a group starting at period 4 matches planned rows with Tiet 3.
            Dim m_tbGiaoVienDuKien As DataTable = Connect.SelectTable($"SELECT a.Ngay_thi, a.Tiet, d.ID_cb, d.Ho_ten, e.ID_bm, e.ID_khoa, ISNULL(d.Ngay_sinh, GETDATE()) AS Ngay_sinh 
FROM TCT_DotThi_CanBoCoiThiDuKien a JOIN  
TCT_DotThi_CanBoCoiThiDuKienDonVi b ON a.ID_gan_cb = b.ID_gan_cb JOIN  
TCT_DotThi_CanBoCoiThiDuKienChiTiet c ON b.ID_gan_du_kien = c.ID_gan_du_kien JOIN  
PLAN_GiaoVien d ON c.ID_cb = d.ID_cb LEFT JOIN 
dmBoMon e ON d.ID_bm = e.ID_bm 
WHERE a.ID_dot_thi = {CInt(luDot.EditValue)}", False, CacheConnect.CacheExpiryTime.FiveMinutes)

            ' The column must exist, because later steps append to Ly_do.
            If Not mDanhSachMonThi.Columns.Contains("Ly_do") Then mDanhSachMonThi.Columns.Add("Ly_do")

            For i = 0 To mDanhSachMonThi.Rows.Count - 1
                Dim rDanhsachMonThi As DataRow = mDanhSachMonThi.Rows(i)

                ' The result table goes to the preview with every row unticked.
                rDanhsachMonThi("Chon") = False
                'Gắn ngày, tiết đã chia lúc trước vào theo id mon và id thành phần thi và group
                Dim m_Lst_DanhSachDaXep As DataRow() = mMonThi.Select("ID_mons = '" & rDanhsachMonThi("ID_mons") & "' AND ID_thanh_phan_thi = '" & rDanhsachMonThi("ID_thanh_phan_thi") & "' AND Group = '" & rDanhsachMonThi("Group") & "'")
                If m_Lst_DanhSachDaXep.Length > 0 Then
                    ' Values are copied only when the placement pass produced them. Otherwise the
                    ' row keeps the Ngay_thi and Tu_tiet it already had.
                    If IsDate(m_Lst_DanhSachDaXep(0)("Ngay_thi").ToString) Then
                        rDanhsachMonThi("Ngay_thi") = m_Lst_DanhSachDaXep(0)("Ngay_thi")
                    End If
                    If IsNumeric(m_Lst_DanhSachDaXep(0)("Tu_tiet").ToString) Then
                        rDanhsachMonThi("Tu_tiet") = m_Lst_DanhSachDaXep(0)("Tu_tiet")
                    End If
                    ' This overwrites Ly_do instead of appending to it.
                    rDanhsachMonThi("Ly_do") = m_Lst_DanhSachDaXep(0)("Ly_do")
                End If
            Next

            'Tìm kiếm hình thức thi theo id mons và id thanh phần thi, group
            For i = 0 To mDanhSachMonThi.Rows.Count - 1
                Dim rDanhsachMonThi As DataRow = mDanhSachMonThi.Rows(i)

                ' -1 means the row has no date. In that case the event checks leave out the Thu
                ' (weekday) condition.
                Dim daynumberFinal As Integer = -1
                If IsDate(rDanhsachMonThi("Ngay_thi")) Then daynumberFinal = ConvertDateToInteger(rDanhsachMonThi("Ngay_thi"))

                'Chọn phòng phù hợp hoặc không gán lý do
                '========================================================================================================================
                '========================================================================================================================
                If chkChoPhepXepPhong.Checked = True Then

                    DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Chọn phòng phù hợp: " & i + 1 & " / " & mDanhSachMonThi.Rows.Count)

                    ' Rows that already have a room keep it.
                    If String.IsNullOrEmpty(rDanhsachMonThi("ID_phong").ToString) Then
                        'gán phòng thi, phòng thi nhỏ hơn sổ sinh viên thi, phòng đang thi không đúng đang gán, phòng đang xếp so với phòng đã xếp không đúng

                        Dim mIDHinhThucThi As Integer = 0
                        If Not String.IsNullOrEmpty(rDanhsachMonThi("ID_hinh_thuc").ToString) Then mIDHinhThucThi = rDanhsachMonThi("ID_hinh_thuc")

                        Dim mDanhSachPhongPhuHop As New List(Of DataRow)

                        ' Unless other room types are allowed, the room must match the exam form.
                        ' A row with no form gets a reason and skips the room search.
                        If chkChoPhepTimPhongKhacTinhChat.Checked = False Then
                            If mIDHinhThucThi > 0 Then 'Kiểm tra nếu có hình thức thi thì lọc thêm cơ sở

                                'Uu tien cung hoc phan thi cung co so ?
                                If chkUuTienCungHocPhanThiCungCoSo.Checked = True Then

                                    Dim idMonHocPhanThi As Integer = rDanhsachMonThi("ID_mons")
                                    Dim idPhongDangXep As Integer = 0
                                    Dim idCoSoDangXep As Integer = 0
                                    Try
                                        Dim dataUuTienCungMonCoSo As DataRow() = mDanhSachMonThi.Select($"ID_mons = {idMonHocPhanThi} AND ID_phong IS NOT NULL")

                                        If dataUuTienCungMonCoSo.Length > 0 Then
                                            idPhongDangXep = dataUuTienCungMonCoSo(0)("ID_phong")

                                            idCoSoDangXep = mTableDmPhong.Select($"ID_phong = {idPhongDangXep}")(0)("ID_co_so")
                                        End If
                                    Catch ex As Exception
                                    End Try

                                    If idCoSoDangXep > 0 Then
                                        mDanhSachPhongPhuHop = mTableDmPhong.Select($"ID_hinh_thuc = {mIDHinhThucThi} AND ID_co_so = {idCoSoDangXep}").ToList
                                    Else
                                        'Neu khong, thi tra ket qua tiep theo
                                        mDanhSachPhongPhuHop = mTableDmPhong.Select("ID_hinh_thuc = " & mIDHinhThucThi).ToList
                                    End If
                                Else
                                    mDanhSachPhongPhuHop = mTableDmPhong.Select("ID_hinh_thuc = " & mIDHinhThucThi).ToList
                                End If
                            Else
                                'Không có hình thức thi, Lọc lấy phòng không có hình thức thi thì bắt chọn hình thức thi
                                rDanhsachMonThi("Ly_do") = rDanhsachMonThi("Ly_do") & "-Môn này chưa gán hình thức thi, không đủ điều kiện tìm phòng"
                                GoTo tuCuspChonPhong706ews
                            End If
                        Else
                            mDanhSachPhongPhuHop = mTableDmPhong.Select("1=1").ToList
                        End If


                        'Danh sách phòng thỏa mãn
                        'Tìm kiếm phòng phù hợp thỏa mãn
                        Dim rDangXepIDPhong As Integer = 0 'ID phòng để tìm phương an phù hợp
                        Dim mSoLanDemChonPhong As Integer = 0
                        ' c caps the number of rejections. It is the candidate count when the form
                        ' is known, otherwise 20. Because each rejection removes a candidate, a
                        ' known form empties the list before the cap is reached.
                        Dim c As Integer = 20
                        If mIDHinhThucThi > 0 Then c = mDanhSachPhongPhuHop.Count

                        Dim rSelectPhong As DataRow
                        Dim f As Integer = -1

NhuTDanhYeuTh116: 'nhảy đến đây và chọn phòng lại
                        ' f is always 0, so the head of the list is tried each time. A rejected
                        ' room is removed, so the next try takes the next room in the ORDER BY
                        ' order of mTableDmPhong. The choice is therefore deterministic, not
                        ' random.
                        f = 0

                        If mDanhSachPhongPhuHop.Count = 0 Then
                            rDanhsachMonThi("Ly_do") = rDanhsachMonThi("Ly_do") & "-Không có phòng cùng tính chất"
                            GoTo tuCuspChonPhong706ews
                        End If


                        rSelectPhong = mDanhSachPhongPhuHop(f) 'Lấy ra phòng thi phù hợp

                        If mSoLanDemChonPhong < c Then
                            rDangXepIDPhong = rSelectPhong("ID_phong") 'Lấy phòng đang xếp mới vào biến

                            ' Kiểm tra phòng chưa xếp(Trùng ngày thi và tiết thi với phòng đang xếp)
                            If IsNumeric(rDanhsachMonThi("Tu_tiet").ToString) And IsDate(rDanhsachMonThi("Ngay_thi")) Then

                                'Kiểm tra phòng có sức chứa với số lượng sinh viên
                                If IsNumeric(rDanhsachMonThi("Si_so")) And IsNumeric(rSelectPhong("Suc_chua")) Then
                                    ' Example: 45 students with Suc_chua 40 rejects the room.
                                    If rDanhsachMonThi("Si_so") > rSelectPhong("Suc_chua") Then
                                        'Xóa phòng có sức chứa không, ko lưu lại bởi vì đó ko phải là phòng phù hợp
                                        mDanhSachPhongPhuHop.RemoveAt(f)
                                        mSoLanDemChonPhong += 1
                                        GoTo NhuTDanhYeuTh116
                                    End If
                                End If

                                'Kiểm tra thỏa mãn phòng với lịch sử kiện thi
                                Dim mKiemTraPhuHopPhong As DataRow()
                                ' An event occupies Tiet..Tiet+So_tiet-1 on weekday Thu between
                                ' Tu_ngay and Den_ngay. Only the start period is tested, as Tu_tiet
                                ' - 1 (the grid shows Tu_tiet one higher than the stored, zero-based
                                ' Tiet). Example: Tiet 1, So_tiet 3 covers Tiet 1 to 3, so Tu_tiet
                                ' 4 clashes and 5 does not.
                                If daynumberFinal >= 0 Then
                                    mKiemTraPhuHopPhong = mSuKien.Select(" #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# >= Tu_ngay AND #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# <= Den_ngay AND ID_phong = " & rDangXepIDPhong & " AND " & (CInt(rDanhsachMonThi("Tu_tiet")) - 1) & " >= Tiet AND " & (CInt(rDanhsachMonThi("Tu_tiet")) - 1) & " <= (Tiet + So_tiet -1) AND Thu = " & daynumberFinal)

                                Else
                                    mKiemTraPhuHopPhong = mSuKien.Select(" #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# >= Tu_ngay AND #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# <= Den_ngay AND ID_phong = " & rDangXepIDPhong & " AND " & (CInt(rDanhsachMonThi("Tu_tiet")) - 1) & " >= Tiet AND " & (CInt(rDanhsachMonThi("Tu_tiet")) - 1) & " <= (Tiet + So_tiet -1)")
                                End If

                                If mKiemTraPhuHopPhong.Length > 0 Then
                                    'Xóa phòng xếp vào rồi không xếp nữa, ko lưu lại bởi vì đo ko phải là phòng phù hợp
                                    mDanhSachPhongPhuHop.RemoveAt(f)
                                    mSoLanDemChonPhong += 1
                                    GoTo NhuTDanhYeuTh116
                                End If

                                'Kiểm tra phòng so với đang xếp
                                Dim m_daxep As DataRow() = mDanhSachMonThi.Select(" #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# = Ngay_thi AND ID_phong = " & rDangXepIDPhong & " AND " & (CInt(rDanhsachMonThi("Tu_tiet")) + CInt(Val(rDanhsachMonThi("So_tiet").ToString))) & " > Tu_tiet AND " & rDanhsachMonThi("Tu_tiet") & " <= (Tu_tiet + So_tiet)")
                                If m_daxep.Length > 0 Then
                                    'Xóa phòng xếp vào rồi không xếp nữa, ko lưu lại bởi vì đó ko phải là phòng phù hợp
                                    mDanhSachPhongPhuHop.RemoveAt(f)
                                    mSoLanDemChonPhong += 1
                                    GoTo NhuTDanhYeuTh116
                                End If

                                'Kiểm tra phòng so với phòng đã xếp trước đó
                                Dim m_daxep_truoc As DataRow() = mUnChonData.Select(" #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# = Ngay_thi AND ID_phong = " & rDangXepIDPhong & " AND " & (CInt(rDanhsachMonThi("Tu_tiet")) + CInt(Val(rDanhsachMonThi("So_tiet").ToString))) & " > Tu_tiet AND " & rDanhsachMonThi("Tu_tiet") & " <= (Tu_tiet + So_tiet)")
                                If m_daxep_truoc.Length > 0 Then
                                    'Xóa phòng xếp vào rồi không xếp nữa, ko lưu lại bởi vì đó ko phải là phòng phù hợp
                                    mDanhSachPhongPhuHop.RemoveAt(f)
                                    mSoLanDemChonPhong += 1
                                    GoTo NhuTDanhYeuTh116
                                End If
                            End If

                            '----------------------------------------------------
                            'Nếu tìm thấy kết quả thoải mãn tất cả thì sẽ lưu lại
                            rDanhsachMonThi("ID_phong") = rDangXepIDPhong
                            rDanhsachMonThi("So_phong") = rSelectPhong("So_phong")
                        Else
                            rDanhsachMonThi("Ly_do") = rDanhsachMonThi("Ly_do") & "-Không tìm được phòng phù hợp: Lịch trống phòng lịch học, Lịch trống phòng thi so với đang sếp, Lịch trống phòng thi so với dữ liệu đã có"
                        End If

                        '-----------------------
                    End If


                    'Hết gán phòng thi
tuCuspChonPhong706ews:
                End If
                '========================================================================================================================
                '========================================================================================================================

                'Chọn giáo viên 1 trong danh sách dự kiến hoặc ngoại lệ
                If chkChoPhepXepGiaoVien1.Checked = True Then
                    DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Chọn giáo viên 1 phù hợp: " & i + 1 & " / " & mDanhSachMonThi.Rows.Count)

                    ' Rows that already have invigilator 1 keep them.
                    If String.IsNullOrEmpty(rDanhsachMonThi("ID_cb_coi_thi1").ToString) Then

                        ' Without a date and period the planned list is skipped, and control
                        ' reaches the fallback at 493.
                        If IsNumeric(rDanhsachMonThi("Tu_tiet").ToString) And IsDate(rDanhsachMonThi("Ngay_thi")) Then
                            'lấy danh sách giáo viên dự kiến ngày+tiết bắt đầu
                            Dim mDanhSachGVDuKien As New List(Of DataRow)
                            ' Matches on the day only, or on day and start period. Candidates are
                            ' sorted oldest birth date first before the random pick.
                            If chkXepGiaoVienDuKienPhamViNgay.Checked = True Then
                                '   phạm vi ngày
                                mDanhSachGVDuKien = m_tbGiaoVienDuKien.Select($"Ngay_thi = # {CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd")}#").OrderBy(Function(x) x.Item("Ngay_sinh")).ToList

                            Else
                                '    phạm vi ngày, tiết
                                mDanhSachGVDuKien = m_tbGiaoVienDuKien.Select($"Ngay_thi = # {CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd")}# AND Tiet = {CInt(rDanhsachMonThi("Tu_tiet")) - 1}").OrderBy(Function(x) x.Item("Ngay_sinh")).ToList

                            End If
                            '   Random danh sách giáo viên dự kiến theo ngày+tiết bắt đầu
                            Dim idGiaoVien1 As String = ""

nhayTimGiaoVien1602CheckRandom:

                            ' The draw happens before the empty check. The loop has no cap: each
                            ' rejection removes the candidate, so it ends when one passes or the
                            ' list is empty.
                            Dim rGiaoVienRandom1 As Integer = Random(0, mDanhSachGVDuKien.Count)

                            If mDanhSachGVDuKien.Count = 0 Then
                                rDanhsachMonThi("Ly_do") = rDanhsachMonThi("Ly_do") & "-Không tìm được giáo viên 1 trong danh sách dự kiến"
                                GoTo nhayChanKhonggvKhongTim1
                            End If

                            '   Kiểm tra thỏa mãn giáo viên 1 với lao sự kiện
                            Dim mDataGiaoVienRandom1 As DataRow = mDanhSachGVDuKien(rGiaoVienRandom1)

                            idGiaoVien1 = mDataGiaoVienRandom1("ID_cb")

                            If idGiaoVien1 = "0e3e2458-9ea9-40e2-8ad9-7e00989cc59c" Then
                                idGiaoVien1 = "0e3e2458-9ea9-40e2-8ad9-7e00989cc59c"
                            End If

                            Dim mThoaManGiaoVien1VoiLS As DataRow()
                            If daynumberFinal >= 0 Then
                                ' Tests Tu_tiet - 1 against the event's periods, as the
                                ' planned-list filter does. Example: a group starting at period 4
                                ' is checked at 3. The room check above does the same.
                                mThoaManGiaoVien1VoiLS = mSuKien.Select(" #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# >= Tu_ngay AND #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# <= Den_ngay AND ID_cb = '" & idGiaoVien1 & "' AND " & (CInt(rDanhsachMonThi("Tu_tiet")) - 1) & " >= Tiet AND " & (CInt(rDanhsachMonThi("Tu_tiet")) - 1) & " <= (Tiet + So_tiet -1) AND Thu = " & daynumberFinal)
                            Else
                                mThoaManGiaoVien1VoiLS = mSuKien.Select(" #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# >= Tu_ngay AND #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# <= Den_ngay AND ID_cb = '" & idGiaoVien1 & "' AND " & (CInt(rDanhsachMonThi("Tu_tiet")) - 1) & " >= Tiet AND " & (CInt(rDanhsachMonThi("Tu_tiet")) - 1) & " <= (Tiet + So_tiet -1)")
                            End If

                            If mThoaManGiaoVien1VoiLS.Length > 0 Then
                                'Xóa giáo viên được chọn và chọn lại
                                mDanhSachGVDuKien.RemoveAt(rGiaoVienRandom1)
                                GoTo nhayTimGiaoVien1602CheckRandom
                            End If

                            '   Kiểm tra thỏa mãn giáo viên 1 với so với giáo viên đang xếp
                            Dim mGiaoVienThoaManGVDangXep As DataRow() = mDanhSachMonThi.Select(" #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# = Ngay_thi AND ID_cb_coi_thi1 = '" & idGiaoVien1 & "' AND " & rDanhsachMonThi("Tu_tiet") & " >= Tu_tiet AND " & rDanhsachMonThi("Tu_tiet") & " <= (Tu_tiet + So_tiet)")

                            If mGiaoVienThoaManGVDangXep.Length > 0 Then
                                'Xóa giáo viên được chọn và chọn lại
                                mDanhSachGVDuKien.RemoveAt(rGiaoVienRandom1)
                                GoTo nhayTimGiaoVien1602CheckRandom
                            End If

                            ' Kiểm tra thỏa mãn giáo viên 1 với so với giáo viên đã xếp
                            Dim mGiaoVienThoaManGVDaXep As DataRow() = mUnChonData.Select(" #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# = Ngay_thi AND ID_cb_coi_thi1 = '" & idGiaoVien1 & "' AND " & rDanhsachMonThi("Tu_tiet") & " >= Tu_tiet AND " & rDanhsachMonThi("Tu_tiet") & " <= (Tu_tiet + So_tiet)")

                            If mGiaoVienThoaManGVDaXep.Length > 0 Then
                                'Xóa giáo viên được chọn và chọn lại
                                mDanhSachGVDuKien.RemoveAt(rGiaoVienRandom1)
                                GoTo nhayTimGiaoVien1602CheckRandom
                            End If

                            ' Kiểm tra thỏa mãn giáo viên 1 với so với giáo viên 2 đang xếp
                            Dim mGiaoVienThoaManGV2DangXep As DataRow() = mDanhSachMonThi.Select(" #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# = Ngay_thi AND ID_cb_coi_thi2 = '" & idGiaoVien1 & "' AND " & rDanhsachMonThi("Tu_tiet") & " >= Tu_tiet AND " & rDanhsachMonThi("Tu_tiet") & " <= (Tu_tiet + So_tiet)")

                            If mGiaoVienThoaManGV2DangXep.Length > 0 Then
                                'Xóa giáo viên được chọn và chọn lại
                                mDanhSachGVDuKien.RemoveAt(rGiaoVienRandom1)
                                GoTo nhayTimGiaoVien1602CheckRandom
                            End If

                            ' Kiểm tra thỏa mãn giáo viên 1 với so với giáo viên 2 đã xếp 
                            Dim mGiaoVienThoaMangVien2DaXep As DataRow() = mUnChonData.Select(" #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# = Ngay_thi AND ID_cb_coi_thi2 = '" & idGiaoVien1 & "' AND " & rDanhsachMonThi("Tu_tiet") & " >= Tu_tiet AND " & rDanhsachMonThi("Tu_tiet") & " <= (Tu_tiet + So_tiet)")

                            If mGiaoVienThoaMangVien2DaXep.Length > 0 Then
                                'Xóa giáo viên được chọn và chọn lại
                                mDanhSachGVDuKien.RemoveAt(rGiaoVienRandom1)
                                GoTo nhayTimGiaoVien1602CheckRandom
                            End If

                            ' The "- Tự động" suffix marks the name as chosen automatically.
                            rDanhsachMonThi("ID_cb_coi_thi1") = idGiaoVien1
                            rDanhsachMonThi("Giao_vien1") = mDataGiaoVienRandom1("Ho_ten") & "- Tự động"
                        End If

' This is also reached after a planned teacher was assigned above. When
' chkChoPhepTimGiaoVienKhacNgoaiDuKien is ticked, the block below runs only while
' ID_cb_coi_thi1 is still empty.
nhayChanKhonggvKhongTim1:


                        'Chọn giáo viên 1 trong danh sách dự kiến hoặc ngoại lệ
                        If chkChoPhepTimGiaoVienKhacNgoaiDuKien.Checked = True AndAlso String.IsNullOrEmpty(rDanhsachMonThi("ID_cb_coi_thi1").ToString) Then
                            ' Removes the planned-list reason for invigilator 1, keeping other
                            ' reasons, before the fallback search adds its own.
                            rDanhsachMonThi("Ly_do") = rDanhsachMonThi("Ly_do").ToString.Replace("-Không tìm được giáo viên 1 trong danh sách dự kiến", "")

                            'Lấy mã bộ môn phù hợp
                            Dim idBoMon As Integer = 0
                            If IsNumeric(rDanhsachMonThi("ID_bm").ToString) Then idBoMon = rDanhsachMonThi("ID_bm")

                            'Lấy danh sách phù hợp giáo viên 
                            Dim mDanhSachGiaoVienPhuhop As New List(Of DataRow)

                            'tìm giáo viên ngoại bộ môn
                            If chkChoPhepTimGv1KhacTinhChat.Checked = False Then
                                'Tìm giáo viên cùng bộ môn 
                                '-Lọc tìm giáo viên thuộc bộ môn
                                If idBoMon > 0 Then
                                    mDanhSachGiaoVienPhuhop = m_tbGiaoVien.Select("ID_bm = " & idBoMon).ToList
                                Else
                                    'Tìm giáo viên ngoại lệ nếu chưa gán bộ môn thì bắt phải gán bộ môn
                                    rDanhsachMonThi("Ly_do") = rDanhsachMonThi("Ly_do") & "-Môn học này chưa gán bộ môn, không đủ điều kiện tìm gv 1 thuộc bộ môn"
                                    GoTo chanchocakGiaovien1
                                End If
                            Else
                                mDanhSachGiaoVienPhuhop = m_tbGiaoVien.Select("1=1").ToList
                            End If

                            'Bắt đầu chọn giáo viên 1 ngoại lệ
                            Dim idGiaoVien1gvgv As String = ""
                            ' The cap is 10 when no department is known. Otherwise it equals the
                            ' candidate count, even when the list holds every teacher.
                            Dim selectSoLan As Integer = 0
                            Dim tongSoLan As Integer = 10
                            If idBoMon > 0 Then tongSoLan = mDanhSachGiaoVienPhuhop.Count


NhuTDbanxTh116: 'nhảy đến đây và chọn giáo viên mới

                            Dim rGiaoVienRandom1 As Integer = Random(0, mDanhSachGiaoVienPhuhop.Count)
                            If mDanhSachGiaoVienPhuhop.Count = 0 Then
                                rDanhsachMonThi("Ly_do") = rDanhsachMonThi("Ly_do") & "-Không tìm được giáo viên 1 trong bộ môn của môn này"
                                GoTo chanchocakGiaovien1
                            End If

                            Dim mDataGiaoVien1ngoaibomon As DataRow = mDanhSachGiaoVienPhuhop(rGiaoVienRandom1)

                            ' The cap is reached once this many candidates have been rejected.
                            If selectSoLan < tongSoLan Then
                                idGiaoVien1gvgv = mDataGiaoVien1ngoaibomon("ID_cb")

                                ' Kiểm tra giáo viên đang xếp có chưa, nếu có chưa thì chuyển sang xếp cho ngày tiết đang sếp
                                If IsNumeric(rDanhsachMonThi("Tu_tiet").ToString) And IsDate(rDanhsachMonThi("Ngay_thi")) Then

                                    ''Tiếp tục kiểm tra giáo viên phù hợp với ngày tiết đang sếp
                                    Dim mThoaManGiaoVienVoiLS As DataRow()
                                    If daynumberFinal >= 0 Then
                                        mThoaManGiaoVienVoiLS = mSuKien.Select(" #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# >= Tu_ngay AND #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# <= Den_ngay AND ID_cb = '" & idGiaoVien1gvgv & "' AND " & (CInt(rDanhsachMonThi("Tu_tiet")) - 1) & " >= Tiet AND " & (CInt(rDanhsachMonThi("Tu_tiet")) - 1) & " <= (Tiet + So_tiet -1) AND Thu = " & daynumberFinal)
                                    Else
                                        mThoaManGiaoVienVoiLS = mSuKien.Select(" #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# >= Tu_ngay AND #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# <= Den_ngay AND ID_cb = '" & idGiaoVien1gvgv & "' AND " & (CInt(rDanhsachMonThi("Tu_tiet")) - 1) & " >= Tiet AND " & (CInt(rDanhsachMonThi("Tu_tiet")) - 1) & " <= (Tiet + So_tiet -1)")
                                    End If


                                    If mThoaManGiaoVienVoiLS.Length > 0 Then
                                        'Xóa giáo viên được chọn và chọn lại
                                        mDanhSachGiaoVienPhuhop.RemoveAt(rGiaoVienRandom1)
                                        selectSoLan += 1
                                        GoTo NhuTDbanxTh116
                                    End If

                                    '   Kiểm tra thỏa mãn giáo viên 1 với so với giáo viên đang xếp
                                    Dim mGiaoVienThoaManGVDangXep As DataRow() = mDanhSachMonThi.Select(" #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# = Ngay_thi AND ID_cb_coi_thi1 = '" & idGiaoVien1gvgv & "' AND " & rDanhsachMonThi("Tu_tiet") & " >= Tu_tiet AND " & rDanhsachMonThi("Tu_tiet") & " <= (Tu_tiet + So_tiet)")

                                    If mGiaoVienThoaManGVDangXep.Length > 0 Then
                                        'Xóa giáo viên được chọn và chọn lại
                                        mDanhSachGiaoVienPhuhop.RemoveAt(rGiaoVienRandom1)
                                        selectSoLan += 1
                                        GoTo NhuTDbanxTh116
                                    End If

                                    ' Kiểm tra thỏa mãn giáo viên 1 với so với giáo viên đã xếp
                                    Dim mGiaoVienThoaManGVDaXep As DataRow() = mUnChonData.Select(" #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# = Ngay_thi AND ID_cb_coi_thi1 = '" & idGiaoVien1gvgv & "' AND " & rDanhsachMonThi("Tu_tiet") & " >= Tu_tiet AND " & rDanhsachMonThi("Tu_tiet") & " <= (Tu_tiet + So_tiet)")

                                    If mGiaoVienThoaManGVDaXep.Length > 0 Then
                                        'Xóa giáo viên được chọn và chọn lại
                                        mDanhSachGiaoVienPhuhop.RemoveAt(rGiaoVienRandom1)
                                        selectSoLan += 1
                                        GoTo NhuTDbanxTh116
                                    End If

                                    ' Kiểm tra thỏa mãn giáo viên 1 với so với giáo viên 2 đang xếp
                                    Dim mGiaoVienThoaManGV2DangXep As DataRow() = mDanhSachMonThi.Select(" #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# = Ngay_thi AND ID_cb_coi_thi2 = '" & idGiaoVien1gvgv & "' AND " & rDanhsachMonThi("Tu_tiet") & " >= Tu_tiet AND " & rDanhsachMonThi("Tu_tiet") & " <= (Tu_tiet + So_tiet)")

                                    If mGiaoVienThoaManGV2DangXep.Length > 0 Then
                                        'Xóa giáo viên được chọn và chọn lại
                                        mDanhSachGiaoVienPhuhop.RemoveAt(rGiaoVienRandom1)
                                        selectSoLan += 1
                                        GoTo NhuTDbanxTh116
                                    End If

                                    ' Kiểm tra thỏa mãn giáo viên 1 với so với giáo viên 2 đã xếp
                                    Dim mGiaoVienThoaMangVien2DaXep As DataRow() = mUnChonData.Select(" #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# = Ngay_thi AND ID_cb_coi_thi2 = '" & idGiaoVien1gvgv & "' AND " & rDanhsachMonThi("Tu_tiet") & " >= Tu_tiet AND " & rDanhsachMonThi("Tu_tiet") & " <= (Tu_tiet + So_tiet)")

                                    If mGiaoVienThoaMangVien2DaXep.Length > 0 Then
                                        'Xóa giáo viên được chọn và chọn lại
                                        mDanhSachGiaoVienPhuhop.RemoveAt(rGiaoVienRandom1)
                                        selectSoLan += 1
                                        GoTo NhuTDbanxTh116
                                    End If
                                End If

                                ' Nếu giáo viên ngoại lệ đã confirm thỏa mãn
                                rDanhsachMonThi("ID_cb_coi_thi1") = idGiaoVien1gvgv
                                rDanhsachMonThi("Giao_vien1") = mDataGiaoVien1ngoaibomon("Ho_ten") & "- Tự động"
                            Else
                                rDanhsachMonThi("Ly_do") = rDanhsachMonThi("Ly_do") & "-Không tìm giáo viên 1 phù hợp: Lịch trống giáo viên lịch học, Lịch trống giáo viên so với đang sếp, Lịch trống giáo viên so với dữ liệu đã có"
                            End If


chanchocakGiaovien1:

                        End If

                    End If
                End If

                'Chọn giáo viên 2 trong danh sách dự kiến hoặc ngoại lệ
                If chkChoPhepXepGiaoVien2.Checked = True Then
                    DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Chọn giáo viên 2 phù hợp: " & i + 1 & " / " & mDanhSachMonThi.Rows.Count)


                    ' Continue For skips only the rest of this row, which is the invigilator 2
                    ' step, since room and invigilator 1 are already done.
                    If Not String.IsNullOrEmpty(rDanhsachMonThi("ID_cb_coi_thi2").ToString) Then Continue For


                    If IsNumeric(rDanhsachMonThi("Tu_tiet").ToString) And IsDate(rDanhsachMonThi("Ngay_thi")) Then
                        'lấy danh sách giáo viên dự kiến ngày+tiết bắt đầu

                        Dim mDanhSachGVDuKien As New List(Of DataRow)
                        If chkXepGiaoVienDuKienPhamViNgay.Checked = True Then
                            mDanhSachGVDuKien = m_tbGiaoVienDuKien.Select($"Ngay_thi = # {CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd")}#").OrderBy(Function(x) x.Item("Ngay_sinh")).ToList
                        Else
                            mDanhSachGVDuKien = m_tbGiaoVienDuKien.Select($"Ngay_thi = # {CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd")}# AND Tiet = {CInt(rDanhsachMonThi("Tu_tiet")) - 1}").OrderBy(Function(x) x.Item("Ngay_sinh")).ToList
                        End If

                        '   Random danh sách giáo viên dự kiến theo ngày+tiết bắt đầu
                        Dim idGiaoVien2 As String = ""
NhayTimGiaoVien2602CheckRandom:
                        Dim rGiaoVienRandom2 As Integer = Random(0, mDanhSachGVDuKien.Count)

                        If mDanhSachGVDuKien.Count = 0 Then
                            rDanhsachMonThi("Ly_do") = rDanhsachMonThi("Ly_do") & "-Không tìm được giáo viên 2 trong danh sách dự kiến"
                            GoTo canCruchokchongvTC
                        End If

                        '   Kiểm tra thỏa mãn giáo viên 2 với lao sự kiện
                        Dim mDataGiaoVienRandom2 As DataRow = mDanhSachGVDuKien(rGiaoVienRandom2)
                        idGiaoVien2 = mDataGiaoVienRandom2("ID_cb")

                        Dim mThoaManGiaoVien2VoiLS As DataRow()
                        If daynumberFinal >= 0 Then
                            mThoaManGiaoVien2VoiLS = mSuKien.Select(" #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# >= Tu_ngay AND #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# <= Den_ngay AND ID_cb = '" & idGiaoVien2 & "' AND " & (CInt(rDanhsachMonThi("Tu_tiet")) - 1) & " >= Tiet AND " & (CInt(rDanhsachMonThi("Tu_tiet")) - 1) & " <= (Tiet + So_tiet -1) AND Thu = " & daynumberFinal)
                        Else
                            mThoaManGiaoVien2VoiLS = mSuKien.Select(" #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# >= Tu_ngay AND #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# <= Den_ngay AND ID_cb = '" & idGiaoVien2 & "' AND " & (CInt(rDanhsachMonThi("Tu_tiet")) - 1) & " >= Tiet AND " & (CInt(rDanhsachMonThi("Tu_tiet")) - 1) & " <= (Tiet + So_tiet -1)")
                        End If

                        If mThoaManGiaoVien2VoiLS.Length > 0 Then
                            'Xóa giáo viên được chọn và chọn lại
                            mDanhSachGVDuKien.RemoveAt(rGiaoVienRandom2)
                            GoTo NhayTimGiaoVien2602CheckRandom
                        End If

                        '   Kiểm tra thỏa mãn giáo viên 2 với so với giáo viên đang xếp
                        Dim mGiaoVienThoaManGVDangXep As DataRow() = mDanhSachMonThi.Select(" #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# = Ngay_thi AND ID_cb_coi_thi1 = '" & idGiaoVien2 & "' AND " & rDanhsachMonThi("Tu_tiet") & " >= Tu_tiet AND " & rDanhsachMonThi("Tu_tiet") & " <= (Tu_tiet + So_tiet)")

                        If mGiaoVienThoaManGVDangXep.Length > 0 Then
                            'Xóa giáo viên được chọn và chọn lại
                            mDanhSachGVDuKien.RemoveAt(rGiaoVienRandom2)
                            GoTo NhayTimGiaoVien2602CheckRandom
                        End If

                        ' Kiểm tra thỏa mãn giáo viên 2 với so với giáo viên đã xếp
                        Dim mGiaoVienThoaManGVDaXep As DataRow() = mUnChonData.Select(" #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# = Ngay_thi AND ID_cb_coi_thi1 = '" & idGiaoVien2 & "' AND " & rDanhsachMonThi("Tu_tiet") & " >= Tu_tiet AND " & rDanhsachMonThi("Tu_tiet") & " <= (Tu_tiet + So_tiet)")

                        If mGiaoVienThoaManGVDaXep.Length > 0 Then
                            'Xóa giáo viên được chọn và chọn lại
                            mDanhSachGVDuKien.RemoveAt(rGiaoVienRandom2)
                            GoTo NhayTimGiaoVien2602CheckRandom
                        End If

                        ' Kiểm tra thỏa mãn giáo viên 2 với so với giáo viên 2 đang xếp
                        Dim mGiaoVienThoaManGV2DangXep As DataRow() = mDanhSachMonThi.Select(" #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# = Ngay_thi AND ID_cb_coi_thi2 = '" & idGiaoVien2 & "' AND " & rDanhsachMonThi("Tu_tiet") & " >= Tu_tiet AND " & rDanhsachMonThi("Tu_tiet") & " <= (Tu_tiet + So_tiet)")

                        If mGiaoVienThoaManGV2DangXep.Length > 0 Then
                            'Xóa giáo viên được chọn và chọn lại
                            mDanhSachGVDuKien.RemoveAt(rGiaoVienRandom2)
                            GoTo NhayTimGiaoVien2602CheckRandom
                        End If

                        ' Kiểm tra thỏa mãn giáo viên 2 với so với giáo viên 2 đã xếp 
                        Dim mGiaoVienThoaMangVien2DaXep As DataRow() = mUnChonData.Select(" #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# = Ngay_thi AND ID_cb_coi_thi2 = '" & idGiaoVien2 & "' AND " & rDanhsachMonThi("Tu_tiet") & " >= Tu_tiet AND " & rDanhsachMonThi("Tu_tiet") & " <= (Tu_tiet + So_tiet)")

                        If mGiaoVienThoaMangVien2DaXep.Length > 0 Then
                            'Xóa giáo viên được chọn và chọn lại
                            mDanhSachGVDuKien.RemoveAt(rGiaoVienRandom2)
                            GoTo NhayTimGiaoVien2602CheckRandom
                        End If

                        rDanhsachMonThi("ID_cb_coi_thi2") = idGiaoVien2
                        rDanhsachMonThi("Giao_vien2") = mDataGiaoVienRandom2("Ho_ten") & "- Tự động"

                    End If

' This is reached after a successful planned pick too. When the fallback is ticked, it runs
' only while ID_cb_coi_thi2 is still empty. Unlike invigilator 1, Ly_do is not changed here.
canCruchokchongvTC:



                    '===================================== 
                    If chkChoPhepTimGiaoVienKhacNgoaiDuKien.Checked = True AndAlso String.IsNullOrEmpty(rDanhsachMonThi("ID_cb_coi_thi2").ToString) Then


                        Dim idBoMon As Integer = 0
                        If IsNumeric(rDanhsachMonThi("ID_bm").ToString) Then idBoMon = rDanhsachMonThi("ID_bm")

                        'Lấy danh sách phù hợp giáo viên 
                        Dim mDanhSachGiaoVienPhuhop As New List(Of DataRow)
                        If chkChoPhepTimGv2KhacTinhChat.Checked = False Then
                            'Tìm giáo viên cùng bộ môn 
                            '-Lọc tìm giáo viên thuộc bộ môn
                            If idBoMon > 0 Then
                                mDanhSachGiaoVienPhuhop = m_tbGiaoVien.Select("ID_bm = " & idBoMon).ToList
                            Else
                                'Tìm giáo viên ngoại lệ nếu chưa gán bộ môn thì bắt phải gán bộ môn
                                rDanhsachMonThi("Ly_do") = rDanhsachMonThi("Ly_do") & "-Môn học này chưa gán bộ môn, không đủ điều kiện tìm gv 2 thuộc bộ môn"
                                ' Skips the rest of this row.
                                Continue For
                            End If
                        Else
                            mDanhSachGiaoVienPhuhop = m_tbGiaoVien.Select("1=1").ToList
                        End If

                        'Bắt đầu chọn giáo viên 2 ngoại lệ
                        Dim idGiaoVien2gvgv As String = ""
                        Dim selectSoLan As Integer = 0
                        ' Same cap rule as invigilator 1: 10 without a department, otherwise the
                        ' candidate count.
                        Dim tongSoLan As Integer = 10
                        If idBoMon > 0 Then tongSoLan = mDanhSachGiaoVienPhuhop.Count
NhuTDbanxTh216:
                        Dim rGiaoVienRandom2 As Integer = Random(0, mDanhSachGiaoVienPhuhop.Count)
                        If mDanhSachGiaoVienPhuhop.Count = 0 Then
                            rDanhsachMonThi("Ly_do") = rDanhsachMonThi("Ly_do") & "-Không tìm được giáo viên 2 trong bộ môn của môn này"
                            GoTo NhayTimGV2KhongCanQuanTam
                        End If

                        Dim mDataGiaoVienngoaiBM2 As DataRow = mDanhSachGiaoVienPhuhop(rGiaoVienRandom2)

                        If selectSoLan < tongSoLan Then
                            idGiaoVien2gvgv = mDataGiaoVienngoaiBM2("ID_cb")
                            ' Kiểm tra giáo viên đang xếp có chưa, nếu có chưa thì chuyển sang xếp cho ngày tiết đang sếp
                            If IsNumeric(rDanhsachMonThi("Tu_tiet").ToString) And IsDate(rDanhsachMonThi("Ngay_thi")) Then

                                ''Tiếp tục kiểm tra giáo viên phù hợp với ngày tiết đang sếp
                                Dim mThoaManGiaoVienVoiLS As DataRow()
                                If daynumberFinal >= 0 Then
                                    ' This fallback for invigilator 2 tests Tu_tiet - 1 against
                                    ' the event periods, as the other invigilator checks do.
                                    mThoaManGiaoVienVoiLS = mSuKien.Select(" #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# >= Tu_ngay AND #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# <= Den_ngay AND ID_cb = '" & idGiaoVien2gvgv & "' AND " & (CInt(rDanhsachMonThi("Tu_tiet")) - 1) & " >= Tiet AND " & (CInt(rDanhsachMonThi("Tu_tiet")) - 1) & " <= (Tiet + So_tiet -1) AND Thu = " & daynumberFinal)
                                Else
                                    mThoaManGiaoVienVoiLS = mSuKien.Select(" #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# >= Tu_ngay AND #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# <= Den_ngay AND ID_cb = '" & idGiaoVien2gvgv & "' AND " & (CInt(rDanhsachMonThi("Tu_tiet")) - 1) & " >= Tiet AND " & (CInt(rDanhsachMonThi("Tu_tiet")) - 1) & " <= (Tiet + So_tiet -1)")
                                End If


                                If mThoaManGiaoVienVoiLS.Length > 0 Then
                                    'Xóa giáo viên được chọn và chọn lại
                                    mDanhSachGiaoVienPhuhop.RemoveAt(rGiaoVienRandom2)
                                    selectSoLan += 1
                                    GoTo NhuTDbanxTh216
                                End If

                                '   Kiểm tra thỏa mãn giáo viên 2 với so với giáo viên đang xếp
                                Dim mGiaoVienThoaManGVDangXep As DataRow() = mDanhSachMonThi.Select(" #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# = Ngay_thi AND ID_cb_coi_thi1 = '" & idGiaoVien2gvgv & "' AND " & rDanhsachMonThi("Tu_tiet") & " >= Tu_tiet AND " & rDanhsachMonThi("Tu_tiet") & " <= (Tu_tiet + So_tiet)")

                                If mGiaoVienThoaManGVDangXep.Length > 0 Then
                                    'Xóa giáo viên được chọn và chọn lại
                                    mDanhSachGiaoVienPhuhop.RemoveAt(rGiaoVienRandom2)
                                    selectSoLan += 1
                                    GoTo NhuTDbanxTh216
                                End If

                                ' Kiểm tra thỏa mãn giáo viên 2 với so với giáo viên đã xếp
                                Dim mGiaoVienThoaManGVDaXep As DataRow() = mUnChonData.Select(" #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# = Ngay_thi AND ID_cb_coi_thi1 = '" & idGiaoVien2gvgv & "' AND " & rDanhsachMonThi("Tu_tiet") & " >= Tu_tiet AND " & rDanhsachMonThi("Tu_tiet") & " <= (Tu_tiet + So_tiet)")

                                If mGiaoVienThoaManGVDaXep.Length > 0 Then
                                    'Xóa giáo viên được chọn và chọn lại
                                    mDanhSachGiaoVienPhuhop.RemoveAt(rGiaoVienRandom2)
                                    selectSoLan += 1
                                    GoTo NhuTDbanxTh216
                                End If

                                ' Kiểm tra thỏa mãn giáo viên 2 với so với giáo viên 2 đang xếp
                                Dim mGiaoVienThoaManGV2DangXep As DataRow() = mDanhSachMonThi.Select(" #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# = Ngay_thi AND ID_cb_coi_thi2 = '" & idGiaoVien2gvgv & "' AND " & rDanhsachMonThi("Tu_tiet") & " >= Tu_tiet AND " & rDanhsachMonThi("Tu_tiet") & " <= (Tu_tiet + So_tiet)")

                                If mGiaoVienThoaManGV2DangXep.Length > 0 Then
                                    'Xóa giáo viên được chọn và chọn lại
                                    mDanhSachGiaoVienPhuhop.RemoveAt(rGiaoVienRandom2)
                                    selectSoLan += 1
                                    GoTo NhuTDbanxTh216
                                End If

                                ' Kiểm tra thỏa mãn giáo viên 2 với so với giáo viên 2 đã xếp
                                Dim mGiaoVienThoaMangVien2DaXep As DataRow() = mUnChonData.Select(" #" & CDate(rDanhsachMonThi("Ngay_thi")).ToString("yyyy/MM/dd") & "# = Ngay_thi AND ID_cb_coi_thi2 = '" & idGiaoVien2gvgv & "' AND " & rDanhsachMonThi("Tu_tiet") & " >= Tu_tiet AND " & rDanhsachMonThi("Tu_tiet") & " <= (Tu_tiet + So_tiet)")

                                If mGiaoVienThoaMangVien2DaXep.Length > 0 Then
                                    'Xóa giáo viên được chọn và chọn lại
                                    mDanhSachGiaoVienPhuhop.RemoveAt(rGiaoVienRandom2)
                                    selectSoLan += 1
                                    GoTo NhuTDbanxTh216
                                End If
                            End If

                            rDanhsachMonThi("ID_cb_coi_thi2") = idGiaoVien2gvgv
                            rDanhsachMonThi("Giao_vien2") = mDataGiaoVienngoaiBM2("Ho_ten") & "- Tự động"
                        Else
                            rDanhsachMonThi("Ly_do") = rDanhsachMonThi("Ly_do") & "-Không tìm giáo viên 2 phù hợp: Lịch trống giáo viên lịch học, Lịch trống giáo viên so với đang sếp, Lịch trống giáo viên so với dữ liệu đã có"
                        End If
                    End If
NhayTimGV2KhongCanQuanTam:

                End If
            Next

            'Tắt thanh chờ
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)

            ' Only shows the proposal. Nothing is written here.
            Dim frmXem As lorlaVia_ViewLichXep = New lorlaVia_ViewLichXep(mDanhSachMonThi)
            frmXem.StartPosition = FormStartPosition.CenterScreen
            frmXem.ShowDialog()
        Catch ex As Exception
            ' Any failure, including one from a malformed filter expression, ends the whole run
            ' with this message.
            MessageBox.Show(ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Function CoNgayDuocXep(lst As System.Collections.IEnumerable) As Boolean
        For Each o As Object In lst
            Dim d As DateTime = CDate(o)
            If (chkChoPhepXepT7.Checked OrElse d.DayOfWeek <> DayOfWeek.Saturday) AndAlso (chkChoPhepXepCN.Checked OrElse d.DayOfWeek <> DayOfWeek.Sunday) Then Return True
        Next
        Return False
    End Function
End Class
