''' <summary>
''' The main window: an MDI container whose menu opens each screen of the program, grouped by area.
''' An entry sets gFunctionID and gFunctionCaption, which the screen's rights check reads, then opens
''' the screen as an MDI child, or as a dialog where the screen is one.
''' </summary>
Public Class lorlaVia_Main
    Inherits Form

    ' Area, function ID, caption, class name, D for a dialog.
    Private Shared ReadOnly Entries As String(,) = {
        {"Kế hoạch đào tạo", "101", "Kế hoạch đào tạo cả năm học", "frmLapKeHoachNamList_New", ""},
        {"Kế hoạch đào tạo", "102", "Kế hoạch chi tiết môn", "frmKeHoachMonChiTietList_New", ""},
        {"Kế hoạch đào tạo", "103", "Tiến độ đào tạo từng chuyên ngành", "frmKeHoachMonChuyenNganh", ""},
        {"Kế hoạch đào tạo", "104", "Kế hoạch môn chi tiết liên thông", "lorlaVia_KeHoachMonChiTietLienThong", ""},
        {"Kế hoạch đào tạo", "106", "Sao chép năm cũ sang năm mới", "frmSaoChepAllNamCuSangNamMoi", ""},
        {"Kế hoạch đào tạo", "107", "Kế hoạch thực tập lâm sàng", "frmLapKeHoachThucTapLamSangList", ""},
        {"Kế hoạch đào tạo", "109", "Hệ số giảng dạy", "frmHeSo_GiangDay", ""},
        {"Kế hoạch đào tạo", "110", "Gộp, tách môn chọn", "lorlaVia_GopTachMonChon", ""},
        {"Thời khoá biểu", "201", "Xếp thời khoá biểu", "frmThoiKhoaBieuMain", ""},
        {"Thời khoá biểu", "202", "Xếp thời khoá biểu theo đợt", "lorlaVia_ThoiKhoaBieuMain", "D"},
        {"Thời khoá biểu", "203", "Xếp lịch học tín chỉ", "frmXepThoiKhoaBieuTinChiVALLALIN", ""},
        {"Thời khoá biểu", "204", "Xếp thời khoá biểu đơn giản", "frmXepThoiKhoaBieu_DonGian", ""},
        {"Thời khoá biểu", "206", "Thời khoá biểu mới", "frmTKB_New", ""},
        {"Thời khoá biểu", "207", "Xuất thời khoá biểu theo kỳ", "frmKeHoachMonChiTiet_Xuat_TKB", ""},
        {"Thời khoá biểu", "208", "Phân giáo viên", "frmPhanGiaoVien", ""},
        {"Thời khoá biểu", "209", "Phân phòng học lý thuyết", "frmPhanPhongHocLyThuyet", ""},
        {"Thời khoá biểu", "210", "Phân phòng học thực hành", "frmPhanPhongHocThucHanh", ""},
        {"Thời khoá biểu", "211", "Phân bổ ca học", "frmPhanBoCaHoc", ""},
        {"Thời khoá biểu", "212", "Phân quản lý điều phối môn", "frmPhanQuanLyDieuPhoiMon_LopTinChi", ""},
        {"Thời khoá biểu", "213", "Lịch ngoại khoá của lớp", "frmLichNgoaiKhoaLop", ""},
        {"Thời khoá biểu", "214", "Lịch ngoại khoá của giáo viên", "frmLichNgoaiKhoaGiaoVien", ""},
        {"Thời khoá biểu", "215", "Lịch ngoại khoá của phòng", "frmLichNgoaiKhoaPhong", ""},
        {"Thời khoá biểu", "216", "Lịch ngoại khoá toàn trường", "frmLichNgoaiKhoaTruong", ""},
        {"Thời khoá biểu", "217", "Xem thời khoá biểu theo sinh viên", "frmXemThoiKhoaBieuTheoSinhVien", ""},
        {"Thời khoá biểu", "218", "Xem lịch giảng theo tuần, thứ", "lorlaVia_Xem_LichGiang_TuanThu", ""},
        {"Thời khoá biểu", "220", "Giấy báo giảng dạy", "frmGiayBaoGiangDay", ""},
        {"Thời khoá biểu", "221", "Duyệt dạy bù", "lorlaVia_DuyetDayBu", ""},
        {"Thời khoá biểu", "222", "Lựa chọn phòng", "lorlaVia_LuaChonPhong", ""},
        {"Thời khoá biểu", "223", "Quản lý giáo viên bận", "lorlaVia_QuanLyGiaoVienBan", ""},
        {"Thời khoá biểu", "224", "Quản lý lớp bận", "lorlaVia_QuanLyLopBan", ""},
        {"Thời khoá biểu", "225", "Quản lý phòng bận", "lorlaVia_QuanLyPhongBan", ""},
        {"Thời khoá biểu", "226", "Quản lý ngày bận", "lorlaVia_QuanLyNgayBan", ""},
        {"Thời khoá biểu", "227", "Lớp và lịch môn bổ sung kiến thức", "lorlaVia_QuanLyLopVaLichMonBoSungKienThuc", ""},
        {"Thời khoá biểu", "228", "Danh mục giờ học", "lorlaVia_DanhMucGioHoc", ""},
        {"Thời khoá biểu", "229", "Ràng buộc giờ học", "lorlaVia_DanhMucGioHocRangBuoc", ""},
        {"Thời khoá biểu", "230", "Bảng theo dõi tham số thời khoá biểu", "lorlaVia_BangTheoDoiThamSoThoiKhoaBieu", ""},
        {"Thời khoá biểu", "231", "Tham số xếp thời khoá biểu tự động", "lorlaVia_ThietLapThamSoTkb", ""},
        {"Thời khoá biểu", "232", "Tham số di truyền", "lorlaVia_ThietLapThamSoDiTruyen", ""},
        {"Thời khoá biểu", "233", "Tham số đánh giá thích nghi", "lorlaVia_ThietLapThamSoDanhGiaThichNghi", ""},
        {"Lớp tín chỉ và đăng ký", "301", "Mở lớp, phân giáo viên", "frmMoLopVaPhanPhong", ""},
        {"Lớp tín chỉ và đăng ký", "302", "Lập kế hoạch lớp tín chỉ", "lorlaVia_LopHocPhanTinChi_DanhSach", ""},
        {"Lớp tín chỉ và đăng ký", "305", "Lập kế hoạch thời khoá biểu lớp tín chỉ", "lorlaVia_KeHoachGiangDay_LopTinCHi", "D"},
        {"Lớp tín chỉ và đăng ký", "307", "Chia số lượng phòng", "lorlaVia_ChiaSoLuongPhong", ""},
        {"Lớp tín chỉ và đăng ký", "309", "Tạo sự kiện lớp ghép", "frmLopGhep_TaoSuKien", ""},
        {"Lớp tín chỉ và đăng ký", "311", "Tạo kỳ đăng ký", "lorlaVia_TaoHocKyDangKy_SuaMoTa", "D"},
        {"Lớp tín chỉ và đăng ký", "312", "Danh sách đợt đăng ký", "lorlaVia_DanhSachDotDangKy", ""},
        {"Lớp tín chỉ và đăng ký", "313", "Danh sách đợt đăng ký dự kiến", "lorlaVia_DanhSachDotDangKyDuKien", ""},
        {"Lớp tín chỉ và đăng ký", "315", "Phạm vi đăng ký học phần", "lorlaVia_PhamViDangKyHocPhan", "D"},
        {"Lớp tín chỉ và đăng ký", "318", "Quy định sinh viên đăng ký", "lorlaVia_ThietLapThamSo_DangKyTinChi_DanhSach", ""},
        {"Lớp tín chỉ và đăng ký", "319", "Điều kiện đăng ký học", "lorlaVia_ThietLapDieuKienDangKy", ""},
        {"Lớp tín chỉ và đăng ký", "320", "Đăng ký lớp tín chỉ cho lớp", "lorlaVia_DangKyLopHocPhanTinChiChoNhieu", ""},
        {"Lớp tín chỉ và đăng ký", "321", "Đăng ký lớp tín chỉ theo lớp hành chính", "lorlaVia_DangKyLopHocPhanTinChi_LopHanhChinh", ""},
        {"Lớp tín chỉ và đăng ký", "322", "Đăng ký lớp tín chỉ cho sinh viên theo kế hoạch", "lorlaVia_DangKyLopHocPhan_TinChiChoSinhVien_TheoKeHoach", ""},
        {"Lớp tín chỉ và đăng ký", "324", "Duyệt đăng ký tín chỉ", "lorlaVia_DuyetDangKyTinChi", "D"},
        {"Lớp tín chỉ và đăng ký", "325", "Duyệt đăng ký ngành hai", "lorlaVia_DuyetDangKyNganhHai", ""},
        {"Lớp tín chỉ và đăng ký", "326", "Đăng ký mở khoá thời khoá biểu", "lorlaVia_DangKyMoKhoaTKB", ""},
        {"Lớp tín chỉ và đăng ký", "330", "Thiết lập biên lai", "lorlaVia_ThietLapBienLaiDanhSach", ""},
        {"Thi", "401", "Tổ chức thi", "lorlaVia_ToChucThiDanhSach", ""},
        {"Thi", "402", "Xếp lịch thi theo đợt", "lorlaVia_XepLichThiTheoDot", ""},
        {"Thi", "403", "Đợt thi theo kỳ", "lorlaVia_DotThiTheoKy", ""},
        {"Thi", "404", "Kế hoạch thi: đợt thi và thời gian", "lorlaVia_KeHoachThi_DotThi_ThoiGian", ""},
        {"Thi", "405", "Kế hoạch thi: phân lớp tín chỉ theo đợt", "lorlaVia_KeHoachThi_PhanLopTinChi_TheoDotThi", ""},
        {"Thi", "406", "Kế hoạch thi: thiết lập nhóm thi", "lorlaVia_KeHoachThi_ThietLapNhomThi", ""},
        {"Thi", "407", "Kế hoạch thi: tổng hợp", "lorlaVia_KeHoachThi_TongHop", ""},
        {"Thi", "409", "Chọn phòng thi", "lorlaVia_ToChucThiChonPhong", ""},
        {"Thi", "410", "Đóng túi bài thi", "lorlaVia_ToChucThiDongTui", ""},
        {"Thi", "411", "Gán cán bộ coi thi dự kiến", "lorlaVia_GanCanBoCoiThiDuKien", ""},
        {"Thi", "412", "Cán bộ coi thi dự kiến", "lorlaVia_CanBoCoiThi2_DuKien", ""},
        {"Thi", "413", "Danh mục giờ thi", "lorlaVia_DanhMucGioThi", ""},
        {"Thi", "414", "Hình thức thi theo môn", "lorlaVia_HinhThucThi_Mon", ""},
        {"Thi", "415", "Hình thức thi theo phòng", "lorlaVia_HinhThucThi_Phong", ""},
        {"Thống kê", "501", "Thống kê đăng ký", "lorlaVia_ThongKeDangKy", "D"},
        {"Thống kê", "502", "Thống kê đăng ký tín chỉ", "lorlaVia_ThongKeDangKyTinChi_", ""},
        {"Thống kê", "503", "Thống kê cố vấn học tập", "lorlaVia_ThongKeDangKy_CoVanHocTap", ""},
        {"Thống kê", "504", "Thống kê cố vấn duyệt đăng ký", "lorlaVia_ThongKeCoVanDuyetDangKy", ""},
        {"Thống kê", "505", "Thống kê sinh viên huỷ đăng ký", "lorlaVia_ThongKeDangKy_HuyDangKy", ""},
        {"Thống kê", "506", "Thống kê số liệu dự báo", "lorlaVia_ThongKeDangKy_SoLieuDuBao", ""},
        {"Thống kê", "507", "Thống kê đăng ký theo lớp hành chính", "lorlaVia_ThongKeDangKy_TheoLopHanhChinh", ""},
        {"Thống kê", "508", "Thống kê dự báo tín chỉ", "lorlaVia_ThongKeDangKy_TinChiDuBao", ""},
        {"Thống kê", "509", "Thống kê dự báo đăng ký", "lorlaVia_ThongKeDuBaoDangKy", ""},
        {"Thống kê", "510", "Số liệu dự báo để tạo lớp học phần", "lorlaVia_ThongKe_SoLieu_DuBao_DanhSach", ""},
        {"Thống kê", "512", "Thống kê số lượng môn đã mở lớp", "lorlaVia_ThongKeSoLuongMonDaMoLop", ""},
        {"Thống kê", "514", "Thống kê học lại, cải thiện để mở lớp", "lorlaVia_ThongKeHocLai_caiThien_MoLop", ""},
        {"Thống kê", "515", "Tổng hợp học lại, cải thiện", "lorlaVia_TongHopHocLaiCaiThien", ""},
        {"Thống kê", "516", "Tổng hợp danh sách đăng ký dự kiến", "lorlaVia_TongHopDanhSachDangKyDuKien", ""},
        {"Thống kê", "517", "Thống kê giờ giảng", "frmThongKeGioGiang", ""},
        {"Thống kê", "518", "Tìm kiếm", "frmTimKiem", ""},
        {"Danh mục và tham số", "602", "Ràng buộc môn học", "frmMonHocRangBuoc", ""},
        {"Danh mục và tham số", "603", "Đồng bộ môn học", "frmImportMonHoc", ""},
        {"Danh mục và tham số", "604", "Môn cha, con", "lorlaVia_MonChaCon_DanhSach", ""},
        {"Danh mục và tham số", "605", "Môn tương đương", "lorlaVia_MonTuongDuong_DanhSach", ""},
        {"Danh mục và tham số", "606", "Kiểm tra môn học theo bộ môn", "lorlaVia_CheckMonHoc_TheoBoMon", ""},
        {"Danh mục và tham số", "607", "Kiểm tra ràng buộc môn", "lorlaVia_KiemTraRangBuocMon", ""},
        {"Danh mục và tham số", "608", "Kiểm tra ràng buộc học phần", "lorlaVia_KiemTraRangBuocHocPhan", ""},
        {"Danh mục và tham số", "609", "Danh mục giảng viên", "frmGiaoVienList", ""},
        {"Danh mục và tham số", "612", "Danh sách lớp", "frmLopList", ""},
        {"Danh mục và tham số", "613", "Chọn lớp", "lorlaVia_ChonLop", ""},
        {"Danh mục và tham số", "614", "Danh sách phòng học", "frmPhongHocDanhSach", "D"},
        {"Danh mục và tham số", "615", "Danh mục cơ sở", "lorlaVia_DanhMucCoSo", ""},
        {"Danh mục và tham số", "616", "Gán phòng cho môn thực hành", "frmGanPhongCTDT", ""},
        {"Danh mục và tham số", "618", "Thiết kế chương trình đào tạo", "frmThietKe_ChuongTrinhDaoTaoDanhSach", ""},
        {"Hệ thống", "701", "Đổi mật khẩu", "DoiMatKhauSSO", "D"},
        {"Hệ thống", "702", "Cài đặt tuỳ chọn cho mẫu báo cáo", "frmOptionSettingReport", "D"},
        {"Hệ thống", "703", "Thiết lập trường dữ liệu", "lorlaVia_ChuongTrinhDaoTaoFieldName", ""},
        {"Hệ thống", "704", "Sinh bảng và cấu trúc bảng", "lorlaVia_GenBangVaCauTrucBang", ""},
        {"Hệ thống", "705", "Quản lý thông báo", "lorlaVia_QuanLyNotification", ""}}

    ''' <summary>
    ''' Builds the window entirely in code: each row of Entries becomes one menu item under a
    ''' top-level menu named by its area text, and the areas appear in the order their first row
    ''' appears in the table. The status strip is filled from globals, so the user globals must be
    ''' set before this window is constructed.
    ''' </summary>
    Public Sub New()
        Me.Text = "PLANMAN - Quản lý kế hoạch đào tạo"
        Me.IsMdiContainer = True
        Me.WindowState = FormWindowState.Maximized
        Me.StartPosition = FormStartPosition.Manual
        ' With StartPosition Manual these bounds are honoured, so restoring the window from
        ' maximized fills the primary screen's working area, leaving the taskbar uncovered.
        Me.Bounds = Screen.PrimaryScreen.WorkingArea
        Dim menu As New MenuStrip With {.Name = "mnuMain"}
        For i As Integer = 0 To Entries.GetLength(0) - 1
            ' Areas are matched by exact caption text. Rows with the same area string share one
            ' dropdown even if they are not adjacent, while any difference in spelling or accents
            ' opens a second top-level menu.
            Dim area As ToolStripMenuItem = menu.Items.OfType(Of ToolStripMenuItem).FirstOrDefault(Function(m) m.Text = Entries(i, 0))
            If area Is Nothing Then
                area = New ToolStripMenuItem(Entries(i, 0))
                menu.Items.Add(area)
            End If
            ' A fresh local is declared on each pass so that each click lambda captures its own
            ' row number. Capturing the For variable i instead would share one variable across
            ' every item.
            Dim row As Integer = i
            ' Name carries the class name from column 3, so each item can be found under its
            ' screen's class name.
            Dim item As New ToolStripMenuItem(Entries(i, 2)) With {.Name = Entries(i, 3), .Tag = row}
            ' The handler passes the row index rather than the class name, so OpenScreen reads the
            ' ID, caption, class and dialog flag from the same Entries row.
            AddHandler item.Click, Sub() OpenScreen(row)
            area.DropDownItems.Add(item)
        Next
        ' The window list is added after the loop, so it always sits last, to the right of every
        ' area menu.
        Dim windows As New ToolStripMenuItem("Cửa sổ")
        menu.Items.Add(windows)
        ' WinForms fills this menu item with one entry for each open MDI child, which lets the
        ' user switch between open screens.
        menu.MdiWindowListItem = windows
        ' Makes this strip the form's main menu, which WinForms uses when merging child menus into
        ' an MDI container.
        Me.MainMenuStrip = menu
        Me.Controls.Add(menu)
        Dim status As New StatusStrip
        ' Reads gobjUser directly, so a login must have set it first. If it is Nothing,
        ' construction fails here.
        status.Items.Add(New ToolStripStatusLabel("Người dùng: " & gobjUser.FullName & " (" & gobjUser.UserName & ")"))
        ' The school label is added only when a school code is set.
        If gMa_truong <> "" Then status.Items.Add(New ToolStripStatusLabel("Trường: " & gMa_truong))
        Me.Controls.Add(status)
    End Sub

    ''' <summary>
    ''' Opens the screen of a menu entry. A screen already open as an MDI child is brought to the front.
    ''' </summary>
    Public Sub OpenScreen(ByVal row As Integer)
        ' Both globals are set before the class is resolved or created, so a screen that reads
        ' them in its constructor or Load sees this row's values. They also stay set when the
        ' screen turns out to be missing. For example, the "Môn tương đương" row sets gFunctionID
        ' to 605; CInt relies on every ID in column 1 being numeric.
        gFunctionID = CInt(Entries(row, 1))
        gFunctionCaption = Entries(row, 2)
        ' Resolves the class by name inside this assembly, under the PLANMAN namespace; for
        ' example, "frmTimKiem" is looked up as "PLANMAN.frmTimKiem". Assembly.GetType returns
        ' Nothing rather than throwing when the name is not found, so a class in another namespace
        ' or assembly leads to the branch below.
        Dim screenType As Type = GetType(lorlaVia_Main).Assembly.GetType("PLANMAN." & Entries(row, 3))
        If screenType Is Nothing Then
            ' A missing class produces an information message and no exception, and the menu keeps
            ' working for other rows.
            Thongbao("Màn hình """ & Entries(row, 2) & """ (" & Entries(row, 3) & ") chưa có trong bản dựng này.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return
        End If
        Try
            ' Column 4 holding "D" selects modal display; for example, row 202 opens as a dialog,
            ' while any other value goes the MDI route.
            If Entries(row, 4) = "D" Then
                ' ShowDialog does not dispose the form on close, so Using disposes it once the
                ' dialog returns. Dialogs are never reused: each click creates a new instance.
                Using frm As Form = CType(Activator.CreateInstance(screenType), Form)
                    frm.StartPosition = FormStartPosition.CenterScreen
                    ' Passing Me as owner blocks the main window, and all its MDI children, until
                    ' the dialog closes.
                    frm.ShowDialog(Me)
                End Using
                Return
            End If
            ' Duplicates are detected by exact runtime type. A second click on the same menu entry
            ' activates the existing child instead of creating another.
            Dim open As Form = Me.MdiChildren.FirstOrDefault(Function(f) f.GetType() Is screenType)
            If open IsNot Nothing Then
                open.Activate()
                Return
            End If
            ' Activator.CreateInstance needs a public parameterless constructor, or it throws
            ' MissingMethodException. CType throws InvalidCastException if the class is not a
            ' Form. The Catch below reports both.
            Dim child As Form = CType(Activator.CreateInstance(screenType), Form)
            ' MdiParent is set before Show so that the form opens inside this container rather
            ' than as a separate top-level window.
            child.MdiParent = Me
            child.StartPosition = FormStartPosition.CenterScreen
            child.WindowState = FormWindowState.Maximized
            child.Show()
        Catch ex As Exception
            ' An exception thrown inside a screen's constructor reaches this point wrapped in a
            ' TargetInvocationException by Activator.CreateInstance. One level is unwrapped so the
            ' user sees the screen's own message; exceptions raised directly here have no inner
            ' exception and are shown as they are.
            Dim inner As Exception = If(ex.InnerException, ex)
            Thongbao(inner.Message, MsgBoxStyle.Critical, "Lỗi", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
