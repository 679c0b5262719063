-- PLANMAN schema: the rows the program needs to start: the administrator account with every right,
-- the function list it is granted, and system parameters the code reads.

-- Functions of PLANMAN (ID_phan_he 13): the main menu's entries and the IDs the code checks by number.
INSERT INTO dbo.SYS_Quyen (ID_quyen, ID_phan_he) VALUES
    (101, 13), (102, 13), (103, 13), (104, 13), (105, 13), (106, 13), (107, 13), (108, 13), (109, 13), (110, 13),
    (201, 13), (202, 13), (203, 13), (204, 13), (205, 13), (206, 13), (207, 13), (208, 13), (209, 13), (210, 13),
    (211, 13), (212, 13), (213, 13), (214, 13), (215, 13), (216, 13), (217, 13), (218, 13), (219, 13), (220, 13),
    (221, 13), (222, 13), (223, 13), (224, 13), (225, 13), (226, 13), (227, 13), (228, 13), (229, 13), (230, 13),
    (231, 13), (232, 13), (233, 13), (234, 13), (301, 13), (302, 13), (303, 13), (304, 13), (305, 13), (306, 13),
    (307, 13), (308, 13), (309, 13), (310, 13), (311, 13), (312, 13), (313, 13), (314, 13), (315, 13), (316, 13),
    (317, 13), (318, 13), (319, 13), (320, 13), (321, 13), (322, 13), (323, 13), (324, 13), (325, 13), (326, 13),
    (327, 13), (328, 13), (329, 13), (330, 13), (401, 13), (402, 13), (403, 13), (404, 13), (405, 13), (406, 13),
    (407, 13), (408, 13), (409, 13), (410, 13), (411, 13), (412, 13), (413, 13), (414, 13), (415, 13), (416, 13),
    (501, 13), (502, 13), (503, 13), (504, 13), (505, 13), (506, 13), (507, 13), (508, 13), (509, 13), (510, 13),
    (511, 13), (512, 13), (513, 13), (514, 13), (515, 13), (516, 13), (517, 13), (518, 13), (601, 13), (602, 13),
    (603, 13), (604, 13), (605, 13), (606, 13), (607, 13), (608, 13), (609, 13), (610, 13), (611, 13), (612, 13),
    (613, 13), (614, 13), (615, 13), (616, 13), (617, 13), (618, 13), (619, 13), (620, 13), (621, 13), (701, 13),
    (702, 13), (703, 13), (704, 13), (705, 13), (706, 13), (733, 13), (70102, 13), (70103, 13), (70109, 13),
    (701046, 13)
GO

INSERT INTO dbo.SYS_VaiTro (Ten_vai_tro) VALUES (N'Quản trị hệ thống')
GO

INSERT INTO dbo.SYS_VaiTroQuyen (ID_vai_tro, ID_quyen, Xem, Them, Sua, Xoa, In_an)
SELECT v.ID_vai_tro, q.ID_quyen, 1, 1, 1, 1, 1 FROM dbo.SYS_Quyen q CROSS JOIN dbo.SYS_VaiTro v WHERE v.Ten_vai_tro = N'Quản trị hệ thống'
GO

-- User admin, password 'admin' (SHA-256, hex).
INSERT INTO dbo.SYS_NguoiDung (UserID, UserName, Password, FullName, ID_khoa, ID_Bomon, ID_dv, ID_phong, dsID_lop, dsID_dt, Active)
VALUES (N'00000000-0000-0000-0000-000000000001', N'admin', N'8c6976e5b5410415bde908bd4dee15dfb167a9c873fc4bb8a81f6f2ab448a918',
        N'Quản trị hệ thống', 0, 0, 0, 0, N'', N'', 1)
GO

-- The administrator is also a staff member: the code joins users to PLAN_GiaoVien on ID_cb = UserID.
INSERT INTO dbo.PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active, UserGroup) VALUES (N'00000000-0000-0000-0000-000000000001', N'admin', N'Quản trị hệ thống', 1, 0)
GO

INSERT INTO dbo.SYS_NguoiDungVaiTro (UserID, ID_vai_tro)
SELECT N'00000000-0000-0000-0000-000000000001', ID_vai_tro FROM dbo.SYS_VaiTro WHERE Ten_vai_tro = N'Quản trị hệ thống'
GO

-- System parameters of PLANMAN (read by ID_tham_so; Gia_tri is text).
INSERT INTO dbo.dmThamSoHeThong (ID_tham_so, ID_ph, Gia_tri, Ten_tham_so) VALUES
    (N'So_tiet_ca_NC', 13, N'5', N'Số tiết một ca'),
    (N'So_tiet_ca_TC', 13, N'5', N'Số tiết một ca (tín chỉ)'),
    (N'So_tiet_ngay', 13, N'15', N'Số tiết một ngày'),
    (N'Thu_bat_dau', 13, N'0', N'Thứ bắt đầu (0 = thứ Hai)'),
    (N'Thu_ket_thuc', 13, N'5', N'Thứ kết thúc'),
    (N'ChoPhepHienThiGiaoVienChuaActive', 13, N'0', N'Hiển thị giảng viên chưa kích hoạt'),
    (N'isChoPhepHienThiLopRaTruong', 13, N'0', N'Hiển thị lớp đã ra trường'),
    (N'isChoPhepHienThiKeHoachLop', 13, N'1', N'Hiển thị kế hoạch lớp'),
    (N'isChoPhepHienThiPhamViTuanTheoDot', 13, N'0', N'Phạm vi tuần theo đợt'),
    (N'isChoPhepHienThiTatCaCacDotTrongNamHoc', 13, N'1', N'Hiển thị mọi đợt trong năm học'),
    (N'isXepKeHoachMonTheoTongTiet', 13, N'0', N'Xếp kế hoạch môn theo tổng tiết'),
    (N'misChoPhepHuyDangKyKhiNopHocPhi', 13, N'0', N'Cho hủy đăng ký khi đã nộp học phí'),
    (N'So_sv_max', 13, N'60', N'Sĩ số tối đa lớp tín chỉ'),
    (N'So_sv_min', 13, N'20', N'Sĩ số tối thiểu lớp tín chỉ'),
    (N'So_tien_tin_chi', 13, N'0', N'Số tiền một tín chỉ'),
    (N'TBCMH_Min_dang_ky', 13, N'0', N'Điểm TBCMH tối thiểu để đăng ký')
GO

-- Forecast parameters (ID_ph 7) that the forecast screens (lorlaVia_ThongKe_SoLieu_DuBao*) read by ID_tham_so: the
-- minimum class size divides the students due, so the forecast can't run without it.
INSERT INTO dbo.SYS_ThamSoHeThong (ID_tham_so, ID_ph, Gia_tri, Ten_tham_so, Active) VALUES
    (N'So_Sv_Min_Lop_TC_Mo', 7, N'20', N'Số sinh viên tối thiểu để mở lớp tín chỉ', 1)
GO

-- Tables copied per year by the yearly-copy screen (lorlaVia_GenBangVaCauTrucBang / mdlCommon.GenBangTuDong):
-- the term numbers and the years (column Nam) come from the registration terms; one spare year on each side.
INSERT INTO dbo.Plan_TableAutoGenerator (TableName, HocKyTSql, NamHocTSql, NamHocBienDoDaoDong) VALUES
    (N'PLAN_MonTinChi_TC', N'SELECT DISTINCT Hoc_ky FROM dbo.PLAN_HocKyDangKy_TC ORDER BY Hoc_ky', N'SELECT DISTINCT CONVERT(INT, LEFT(Nam_hoc, 4)) AS Nam FROM dbo.PLAN_HocKyDangKy_TC', 1),
    (N'PLAN_LopTinChi_TC', N'SELECT DISTINCT Hoc_ky FROM dbo.PLAN_HocKyDangKy_TC ORDER BY Hoc_ky', N'SELECT DISTINCT CONVERT(INT, LEFT(Nam_hoc, 4)) AS Nam FROM dbo.PLAN_HocKyDangKy_TC', 1),
    (N'PLAN_SukiensTinChi_TC', N'SELECT DISTINCT Hoc_ky FROM dbo.PLAN_HocKyDangKy_TC ORDER BY Hoc_ky', N'SELECT DISTINCT CONVERT(INT, LEFT(Nam_hoc, 4)) AS Nam FROM dbo.PLAN_HocKyDangKy_TC', 1),
    (N'STU_DanhSachLopTinChi', N'SELECT DISTINCT Hoc_ky FROM dbo.PLAN_HocKyDangKy_TC ORDER BY Hoc_ky', N'SELECT DISTINCT CONVERT(INT, LEFT(Nam_hoc, 4)) AS Nam FROM dbo.PLAN_HocKyDangKy_TC', 1)
GO

-- Parameters of the automatic timetabling (ThongKes.MapThamSo reads them by Ten_tham_so; lorlaVia_ThamSoKhacs edits them).
INSERT INTO dbo.ML_ThamSoKhacs (Ten_tham_so, Mo_ta, Kieu_du_lieu, Toan_tu, Gia_tri, isActive) VALUES
    (N'isXepGiaoVien', N'Xếp giảng viên', N'bool', N'=', 1, 1),
    (N'isXepPhongHoc', N'Xếp phòng học', N'bool', N'=', 1, 1),
    (N'BuoiToiThieuTuan', N'Số buổi tối thiểu một tuần', N'int', N'>=', 1, 1),
    (N'BuoiToiDaTuan', N'Số buổi tối đa một tuần', N'int', N'<=', 3, 1),
    (N'SoTietNghiToiThieuGiuaCacBuoiGiaoVien', N'Số tiết nghỉ tối thiểu giữa các buổi của giảng viên', N'int', N'>=', 0, 0),
    (N'SoTietNghiToiDaGiuaCacBuoiGiaoVien', N'Số tiết nghỉ tối đa giữa các buổi của giảng viên', N'int', N'<=', 5, 0),
    (N'SoTietDayToiDaMotBuoiGiaoVien', N'Số tiết dạy tối đa một buổi của giảng viên', N'int', N'<=', 5, 1),
    (N'SoNgayCachToiThieuCungMon', N'Số ngày cách tối thiểu giữa hai buổi cùng môn', N'int', N'>=', 1, 1),
    (N'SoNgayCachToiDaGiuaCungMon', N'Số ngày cách tối đa giữa hai buổi cùng môn', N'int', N'<=', 4, 0),
    (N'SoMonToiThieuHocTrongNgay', N'Số môn tối thiểu học trong ngày', N'int', N'>=', 1, 0),
    (N'SoLanDoiPhongToiDaMotBuoiCuaGiaoVien', N'Số lần đổi phòng tối đa một buổi của giảng viên', N'int', N'<=', 1, 0),
    (N'isXepThu7', N'Xếp lịch thứ Bảy', N'bool', N'=', 1, 1),
    (N'isXepChuNhat', N'Xếp lịch Chủ nhật', N'bool', N'=', 0, 0),
    (N'isXepBuoiToi', N'Xếp lịch buổi tối', N'bool', N'=', 0, 0),
    (N'SoTietHocToiDaTrongNgay', N'Số tiết học tối đa trong ngày', N'int', N'<=', 10, 1),
    (N'SoTietHocToiDaMonTrongNgay', N'Số tiết tối đa của một môn trong ngày', N'int', N'<=', 5, 1),
    (N'KiemTraSucChuaTheoSiSo', N'Kiểm tra sức chứa phòng theo sĩ số', N'bool', N'=', 1, 1),
    (N'KiemTraSucChuaTheoSoSvMax', N'Kiểm tra sức chứa phòng theo số sinh viên tối đa', N'bool', N'=', 0, 0)
GO

-- Checks that rate a generated timetable (mdlGenTuDong.TinhDoThichNghi; lorlaVia_ThietLapThamSoDanhGiaThichNghi edits them).
INSERT INTO dbo.Plan_ThamSoDanhGiaThichNghi (Ten_tham_so, Mo_ta, Kieu_du_lieu, Toan_tu, Gia_tri, isActive) VALUES
    (N'isTrungGiaoVien', N'Trùng lịch giảng viên', N'bool', N'=', 1, 1),
    (N'isTrungPhong', N'Trùng phòng học', N'bool', N'=', 1, 1),
    (N'isTrungPhamVi', N'Trùng lịch lớp (phạm vi)', N'bool', N'=', 1, 1),
    (N'isSucChuaPhong', N'Vượt sức chứa phòng', N'bool', N'=', 1, 1)
GO
