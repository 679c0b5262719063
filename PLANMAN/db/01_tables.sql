-- PLANMAN schema: tables (columns as the program reads and writes them)
CREATE TABLE dbo.[ACC_BienLaiThietLap] (
    [ID_he] INT,
    [isCheckCongNoDangKyTrenPM] BIT DEFAULT 0,
    [CongNoToiDaKhiDangKy] FLOAT
)
GO

CREATE TABLE dbo.[ACC_BienLaiThu] (
    [ID_bien_lai] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Hoc_ky] INT,
    [Huy_phieu] BIT DEFAULT 0,
    [ID_sv] NVARCHAR(50),
    [Nam_hoc] NVARCHAR(200),
    [Ngay_thu] DATETIME,
    [Thu_chi] BIT DEFAULT 0
)
GO

CREATE TABLE dbo.[ACC_BienLaiThuChiTiet] (
    [ID_bien_lai_sub] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_bien_lai] INT,
    [ID_mon] INT,
    [ID_mon_tc] INT,
    [ID_thu_chi] INT,
    [So_tien] FLOAT
)
GO

CREATE TABLE dbo.[ACC_DanhSachNoHocPhiDuocThi] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Hoc_ky] INT,
    [Nam_hoc] NVARCHAR(200),
    [ID_sv] NVARCHAR(50),
    [Ly_do] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[ACC_TongHopCongNoHocPhi] (
    [ID_sv] NVARCHAR(50),
    [Thieu_thua] FLOAT
)
GO

CREATE TABLE dbo.[ACC_TongHopCongNoHocPhiTheoKy] (
    [Hoc_ky] INT,
    [ID_sv] NVARCHAR(50),
    [Nam_hoc] NVARCHAR(200),
    [Thieu_thua] FLOAT
)
GO

CREATE TABLE dbo.[ACC_TongHopCongNoHocPhiTheoNgay] (
    [ID_sv] NVARCHAR(50),
    [Ngay_tong_hop] DATETIME
)
GO

CREATE TABLE dbo.[dmBaoCaoTieuDe] (
    [ID_co_so] INT,
    [Ten_co_so] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[dmBienLaiThietLap] (
    [Cho_phep_nop_online] BIT DEFAULT 0,
    [Den_ngay_nop] DATETIME,
    [ID_he] INT,
    [Thu_hoc_phi] BIT DEFAULT 0,
    [Thu_khoan_khac] BIT DEFAULT 0,
    [Tu_ngay_nop] DATETIME,
    [Log] NVARCHAR(MAX)
)
GO

CREATE TABLE dbo.[dmBoMon] (
    [ID_bm] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Bo_mon] NVARCHAR(200),
    [ID_khoa] INT,
    [Ma_bo_mon] NVARCHAR(200)
)
GO

CREATE TABLE dbo.[dmBoMonGiangVien] (
    [ID_bm] INT,
    [ID_cb] NVARCHAR(50)
)
GO

CREATE TABLE dbo.[dmCaHoc] (
    [Ca] INT NOT NULL PRIMARY KEY,
    [Ten_ca] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[dmChucDanh] (
    [ID_chuc_danh] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Chuc_danh] NVARCHAR(200),
    [Ma_chuc_danh] NVARCHAR(200)
)
GO

CREATE TABLE dbo.[dmChucDanhSinhVien] (
    [ID_chuc_danh] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Chuc_danh] NVARCHAR(200)
)
GO

CREATE TABLE dbo.[dmChucVu] (
    [ID_chuc_vu] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Chuc_vu] NVARCHAR(200),
    [Ma_chuc_vu] NVARCHAR(200)
)
GO

CREATE TABLE dbo.[dmChuyenNganh] (
    [ID_chuyen_nganh] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Chuyen_nganh] NVARCHAR(200),
    [ID_khoi_nganh] INT,
    [ID_nganh] INT,
    [Khoi_su_pham] BIT DEFAULT 0,
    [Ma_chuyen_nganh] NVARCHAR(200)
)
GO

CREATE TABLE dbo.[dmChuyenNganhHep] (
    [ID_chuyen_nganh_hep] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Chuyen_nganh_hep] NVARCHAR(200),
    [ID_chuyen_nganh] INT
)
GO

CREATE TABLE dbo.[dmCoSoDaoTao] (
    [ID_co_so] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Dia_chi] NVARCHAR(500),
    [Ma_co_so] NVARCHAR(200),
    [Ten_co_so] NVARCHAR(500),
    [Mo_ta_co_so] NVARCHAR(MAX),
    [isNgoai_tinh] BIT DEFAULT 0,
    [isCo_so_thuc_tap] BIT DEFAULT 0
)
GO

CREATE TABLE dbo.[dmDanToc] (
    [ID_dan_toc] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Dan_toc] NVARCHAR(200)
)
GO

CREATE TABLE dbo.[dmDiemQuyDoi] (
    [ThongTu_QuyChe] NVARCHAR(200),
    [Tu_diem] FLOAT
)
GO

CREATE TABLE dbo.[dmGioHoc] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ca] INT,
    [Gio_bat_dau] NVARCHAR(200),
    [Gio_bat_dau_code] NVARCHAR(200),
    [Gio_ket_thuc] NVARCHAR(200),
    [Gio_ket_thuc_code] NVARCHAR(200),
    [Tiet] INT,
    [TimeEnd] TIME,
    [TimeEndPractice] TIME,
    [TimeStart] TIME,
    [TimeStartPractice] TIME
)
GO

CREATE TABLE dbo.[dmGioHocRangBuoc] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ca] INT,
    [Gio_bat_dau] NVARCHAR(200),
    [Gio_bat_dau_code] NVARCHAR(200),
    [Gio_ket_thuc] NVARCHAR(200),
    [Gio_ket_thuc_code] NVARCHAR(200),
    [Hoc_ky] INT,
    [ID_he] INT,
    [Nam_hoc] NVARCHAR(200),
    [Tiet] INT,
    [TimeEnd] TIME,
    [TimeEndPractice] TIME,
    [TimeStart] TIME,
    [TimeStartPractice] TIME
)
GO

CREATE TABLE dbo.[dmGioiTinh] (
    [id_gioi_tinh] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [gioi_tinh] NVARCHAR(200)
)
GO

CREATE TABLE dbo.[dmGioThi] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ca] INT,
    [Gio_bat_dau] NVARCHAR(200),
    [Gio_bat_dau_code] NVARCHAR(200),
    [Gio_ket_thuc] NVARCHAR(200),
    [Gio_ket_thuc_code] NVARCHAR(200),
    [Thu_tu_ca] INT,
    [Tiet] INT,
    [TimeEnd] TIME,
    [TimeStart] TIME
)
GO

CREATE TABLE dbo.[dmHe] (
    [ID_he] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ma_he] NVARCHAR(200),
    [Quy_che] NVARCHAR(200),
    [Ten_bac_hoc] NVARCHAR(500),
    [Ten_he] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[dmHeKhac] (
    [ID_he_khac] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ten_he] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[dmHinhThucHoc] (
    [ID_hinh_thuc] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ten_hinh_thuc] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[dmHinhThucThi] (
    [ID_hinh_thuc] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ky_hieu] NVARCHAR(200),
    [So_phut_thi] INT,
    [Ten_hinh_thuc] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[dmHocHam] (
    [ID_hoc_ham] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ma_hoc_ham] NVARCHAR(200),
    [Ten_hoc_ham] NVARCHAR(200)
)
GO

CREATE TABLE dbo.[dmHocVi] (
    [ID_hoc_vi] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Hoc_vi] NVARCHAR(200),
    [Ma_hoc_vi] NVARCHAR(200)
)
GO

CREATE TABLE dbo.[dmKeHoachKyHieu] (
    [ID_ky_hieu] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [bgColor] INT,
    [ID_loai_ke_hoach] INT,
    [Ky_hieu] NVARCHAR(200),
    [Ten_ky_hieu] NVARCHAR(500),
    [txtColor] INT
)
GO

CREATE TABLE dbo.[dmKhoa] (
    [ID_khoa] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ma_khoa] NVARCHAR(200),
    [Ten_khoa] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[dmLoaiDoiTuongGiangDay] (
    [ID_loai_doi_tuong] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [isActive] BIT DEFAULT 0,
    [Ten_loai] NVARCHAR(500),
    [Ky_hieu] NVARCHAR(50)
)
GO

CREATE TABLE dbo.[dmLoaiKeHoach] (
    [ID_loai_ke_hoach] INT IDENTITY(1,1) NOT NULL PRIMARY KEY
)
GO

CREATE TABLE dbo.[dmLoaiLopTC] (
    [ID_loai_lop] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [isActive] BIT DEFAULT 0,
    [Ky_hieu] NVARCHAR(50),
    [Ten_loai] NVARCHAR(200)
)
GO

CREATE TABLE dbo.[dmLoaiPhong] (
    [ID_loai_phong] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ten_loai_phong] NVARCHAR(500),
    [Thuc_hanh] BIT DEFAULT 0
)
GO

CREATE TABLE dbo.[dmLoaiQuyetDinh] (
    [ID_qd] INT NOT NULL PRIMARY KEY,
    [ID_trang_thai] INT,
    [Ten_qd] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[dmLoaiRangBuoc] (
    [Loai_rang_buoc] INT NOT NULL PRIMARY KEY,
    [Ten_rang_buoc] NVARCHAR(200)
)
GO

CREATE TABLE dbo.[dmLoaiThuChi] (
    [ID_thu_chi] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Hoc_lai] INT,
    [Thi_cai_thien] BIT DEFAULT 0,
    [Thi_lai] BIT DEFAULT 0
)
GO

CREATE TABLE dbo.[dmLoaiTiet] (
    [ID_loai_tiet] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [isActive] BIT DEFAULT 0,
    [Ten_loai] NVARCHAR(500),
    [Ky_hieu] NVARCHAR(50)
)
GO

CREATE TABLE dbo.[dmMonHoc] (
    [ID_mon] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Bai_tap] FLOAT,
    [Huong_dan_hoc_tap] NVARCHAR(MAX),
    [ID_bm] INT,
    [ID_hinh_thuc_thi] INT,
    [ID_hinh_thuc_thi_khac] INT,
    [Ky_hieu] NVARCHAR(200),
    [Ly_thuyet] FLOAT,
    [So_hoc_trinh] FLOAT,
    [So_phut_thi] INT,
    [Ten_mon] NVARCHAR(500),
    [Ten_viet_tat] NVARCHAR(500),
    [Thao_luan] FLOAT,
    [Thuc_hanh] FLOAT,
    [Thuc_tap] FLOAT,
    [Tinh_chat_mon] INT,
    [Tu_hoc] FLOAT
)
GO

CREATE TABLE dbo.[dmMonHocTuongDuong] (
    [ID_tuong_duong] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_mon1] INT,
    [ID_mon2] INT,
    [ID_mon_tuong_duong1] INT,
    [ID_mon_tuong_duong2] INT,
    [So_tin_chi1] FLOAT,
    [Ty_le1] FLOAT,
    [So_tin_chi2] FLOAT,
    [Ty_le2] FLOAT,
    [So_tin_chi_tuong_duong1] FLOAT,
    [Ty_le_tuong_duong1] FLOAT,
    [So_tin_chi_tuong_duong2] FLOAT,
    [Ty_le_tuong_duong2] FLOAT
)
GO

CREATE TABLE dbo.[dmMucHocPhiTinChi] (
    [Ky_dang_ky] INT
)
GO

CREATE TABLE dbo.[dmNganh] (
    [ID_nganh] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ma_kh] NVARCHAR(200),
    [Ma_nganh] NVARCHAR(200),
    [Ten_nganh] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[dmNganhKhac] (
    [Id_nganh_khac] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ten_nganh] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[dmPhanLoaiKyDangKy] (
    [ID_phan_loai] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [isActive] BIT DEFAULT 0,
    [Ten_phan_loai] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[dmPhongHoc] (
    [ID_phong] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_co_so] INT,
    [ID_hinh_thuc] INT,
    [ID_loai_phong] INT,
    [ID_nha] INT,
    [ID_tang] INT,
    [isNgoai_tinh] BIT DEFAULT 0,
    [Khong_XepLichHoc] BIT DEFAULT 0,
    [So_phong] NVARCHAR(200),
    [Suc_chua] INT,
    [So_sv] INT,
    [Thiet_bi] NVARCHAR(MAX),
    [Khong_ToChucThi] BIT DEFAULT 0,
    [Suc_chua_thi] INT,
    [Ghi_chu] NVARCHAR(500),
    [isCo_so_thuc_hanh_thuc_tap] BIT DEFAULT 0,
    [Mo_ta_co_so_thuc_tap] NVARCHAR(MAX)
)
GO

CREATE TABLE dbo.[dmPhongHocFieldName] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Caption] NVARCHAR(500),
    [FieldName] NVARCHAR(200),
    [isActive] BIT DEFAULT 0,
    [isEdit] BIT DEFAULT 0,
    [TT] INT,
    [UserID] NVARCHAR(50)
)
GO

CREATE TABLE dbo.[dmTang] (
    [ID_TANG] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ma_tang] NVARCHAR(200),
    [Ten_tang] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[dmThamSoHeThong] (
    [ID_tham_so] NVARCHAR(100) NOT NULL PRIMARY KEY,
    [Gia_tri] NVARCHAR(500),
    [ID_ph] INT,
    [Ten_tham_so] NVARCHAR(500),
    [Ghi_chu] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[dmThanhPhanMon] (
    [ID_thanh_phan] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Chuyen_can] BIT DEFAULT 0,
    [Ky_hieu] NVARCHAR(200),
    [Ten_thanh_phan] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[dmThanhPhanThi] (
    [ID_thanh_phan_thi] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ten_thanh_phan] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[dmTinh] (
    [ID_tinh] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ten_tinh] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[dmToaNha] (
    [ID_nha] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_co_so] INT,
    [Ma_nha] NVARCHAR(200),
    [Ten_nha] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[dmTrangThaiHoc] (
    [ID_tt] INT NOT NULL PRIMARY KEY,
    [Trang_thai] NVARCHAR(200)
)
GO

CREATE TABLE dbo.[E_Baigiang] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_khau_bai] INT,
    [Ten_bai_giang] NVARCHAR(500),
    [Thoi_gian_bat_dau] DATETIME,
    [Thoi_gian_ket_thuc] DATETIME,
    [ID_sk_tkb] INT,
    [So_tiet] INT,
    [Thu] INT,
    [Da_hoc] BIT DEFAULT 0,
    [ID_Email] NVARCHAR(200)
)
GO

CREATE TABLE dbo.[HR_DM_DONVIQUANLY] (
    [ID_dv] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_dv_cha] INT,
    [Ma_dv] NVARCHAR(200),
    [STU_Khoa_ID] INT,
    [Ten_dv] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[Log_DangKy_TC] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Date] DATETIME,
    [ID_sv] NVARCHAR(50),
    [Noidung] NVARCHAR(MAX)
)
GO

CREATE TABLE dbo.[MARK_Diem_TC] (
    [ID_diem] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_dt] INT,
    [ID_mon] INT,
    [ID_sv] NVARCHAR(50)
)
GO

CREATE TABLE dbo.[MARK_DiemThanhPhan_TC] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Diem] FLOAT,
    [Hoc_ky_TP] INT,
    [ID_diem] INT,
    [ID_thanh_phan] INT,
    [Ky_phu] INT DEFAULT 0,
    [Nam_hoc_TP] NVARCHAR(200),
    [Nhom] INT,
    [Ty_le_nhom] FLOAT
)
GO

CREATE TABLE dbo.[MARK_DiemThi_TC] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Diem_chu] NVARCHAR(200),
    [Diem_thi] FLOAT,
    [Ghi_chu] NVARCHAR(500),
    [Hoc_ky_thi] INT,
    [ID_diem] INT,
    [Ky_phu] INT DEFAULT 0,
    [Lan_thi] INT,
    [Nam_hoc_thi] NVARCHAR(200),
    [TBCMH] FLOAT
)
GO

CREATE TABLE dbo.[MARK_MonChaCon] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_mon_cha] INT,
    [ID_mon_con] INT,
    [So_tin_chi_mon_con] FLOAT,
    [Ty_le] FLOAT,
    [So_tin_chi_mon_cha] FLOAT
)
GO

CREATE TABLE dbo.[MARK_MonHoc] (
    [ID_mon] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ky_hieu] NVARCHAR(200),
    [Ten_mon] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[MARK_QuyetDinhThoiHoc] (
    [ID_qd] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Loai_qd] INT,
    [Ngay_qd] DATETIME
)
GO

CREATE TABLE dbo.[MARK_QuyetDinhThoiHocChiTiet] (
    [ID_qd] INT,
    [ID_sv] NVARCHAR(50)
)
GO

CREATE TABLE dbo.[Mark_TinhChatMon] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ky_hieu] NVARCHAR(200),
    [Ten_tinh_chat] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[Mark_ToChucThi_NC] (
    [ID_thi] INT IDENTITY(1,1) NOT NULL PRIMARY KEY
)
GO

CREATE TABLE dbo.[MARK_ToChucThi_NienChe] (
    [ID_thi] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Hoc_ky] INT,
    [Nam_hoc] NVARCHAR(20),
    [ID_mon] INT,
    [ID_lop] INT,
    [Cap_tiet] NVARCHAR(10),
    [Dot_thi] INT,
    [Lan_thi] INT,
    [Hinh_thuc_thi] NVARCHAR(50),
    [Ngay_thi] DATETIME,
    [Gio_thi] NVARCHAR(20)
)
GO

CREATE TABLE dbo.[MARK_TochucThi_TC] (
    [ID_thi] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Dot_thi] INT,
    [Hinh_thuc_thi] INT,
    [Hoc_ky] INT,
    [ID_dot_thi] INT,
    [ID_khoa] INT,
    [ID_lop_tcs] NVARCHAR(MAX),
    [ID_mon] INT,
    [ID_thanh_phan_thi] INT,
    [Khoa_hoc] INT,
    [Ky_dang_ky] INT,
    [Lan_thi] INT,
    [Locked] BIT DEFAULT 0,
    [Nam_hoc] NVARCHAR(200),
    [Ngay_thi] DATETIME,
    [So_tiet] INT,
    [Tu_tiet] INT,
    [ID_he] INT,
    [Ca_thi] INT,
    [Nhom_tiet] INT,
    [Gio_thi] NVARCHAR(50),
    [ID_mon_tc] INT,
    [Buoi_so] INT,
    [So_phong_thi] INT,
    [So_sinh_vien] INT,
    [Tien_to_tui] NVARCHAR(50),
    [Can_bo_lap_phach] NVARCHAR(200),
    [Ngay_dong_tui] DATETIME,
    [Ngay_gia_han_nhap_diem] DATETIME,
    [Ghi_chu] NVARCHAR(500),
    [Ten_lops] NVARCHAR(MAX),
    [Ten_lop_hps] NVARCHAR(MAX),
    [Khoa_hocs] NVARCHAR(MAX)
)
GO

CREATE TABLE dbo.[Mark_ToChucThiChiTiet_NienChe] (
    [ID_thi_ct] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_giao_vien] NVARCHAR(50),
    [ID_phong] INT,
    [ID_thi] INT,
    [Ghi_chu] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[MARK_TochucThiChiTiet_TC] (
    [ID_ds_thi] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Dot_hoc_diem] INT,
    [Ghi_chu_thi] NVARCHAR(500),
    [Hoc_ky_diem] INT,
    [ID_loai_doi_tuong_thi] INT,
    [ID_phong_thi] INT,
    [ID_sv] NVARCHAR(50),
    [ID_thi] INT,
    [Locked_tui] BIT DEFAULT 0,
    [Nam_hoc_diem] NVARCHAR(200),
    [So_bao_danh] NVARCHAR(50),
    [So_phach] NVARCHAR(50),
    [Tui_so] NVARCHAR(50),
    [OrderBy] INT
)
GO

CREATE TABLE dbo.[MARK_ToChucThiDangKyCaiThienDiem] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_sv] NVARCHAR(50),
    [Hoc_ky] INT,
    [Nam_hoc] NVARCHAR(20),
    [ID_mon] INT,
    [Lan_thi] INT,
    [Duyet] BIT DEFAULT 0,
    [Ngay_dang_ky] DATETIME
)
GO

CREATE TABLE dbo.[MARK_ToChucThiPhong_TC] (
    [ID_phong_thi] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Gio_thi] NVARCHAR(200),
    [ID_cb_coi_thi1] NVARCHAR(50),
    [ID_cb_coi_thi2] NVARCHAR(50),
    [ID_cb_giam_sat_thi] NVARCHAR(50),
    [ID_cb_ho_tro] NVARCHAR(50),
    [ID_cb_thu_ky_thi] NVARCHAR(50),
    [ID_dot_thi_phong] INT,
    [ID_phong] INT,
    [ID_thi_main] INT,
    [Ngay_thi] DATETIME,
    [So_tiet] INT,
    [Ten_phong] NVARCHAR(500),
    [Tu_tiet] INT,
    [So_sv] INT,
    [Dot_thi] INT,
    [Ca_thi] INT,
    [Nhom_tiet] INT,
    [Ghi_chu] NVARCHAR(500),
    [ID_thi_ke_hoach] INT
)
GO

CREATE TABLE dbo.[ML_ThamSoGiaoVienBans] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_cb] NVARCHAR(50),
    [TT] INT,
    [isGiai_doan] BIT DEFAULT 0,
    [Tu_ngay] DATETIME,
    [Den_ngay] DATETIME,
    [Json] NVARCHAR(MAX),
    [Ghi_chu] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[ML_ThamSoGiaoVienPhong] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ghi_chu] NVARCHAR(500),
    [ID_cb] NVARCHAR(50),
    [ID_phong] INT
)
GO

CREATE TABLE dbo.[ML_ThamSoGiaoVienThongKes] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_cb] NVARCHAR(50),
    [Json_thus] NVARCHAR(MAX),
    [Json_tiets] NVARCHAR(MAX),
    [Json_phongs] NVARCHAR(MAX),
    [Json_mons] NVARCHAR(MAX)
)
GO

CREATE TABLE dbo.[ML_ThamSoGiaoVienUuTiens] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Den_ngay] DATETIME,
    [ID_cb] NVARCHAR(50),
    [isGiai_doan] BIT DEFAULT 0,
    [TT] INT,
    [Tu_ngay] DATETIME,
    [Json] NVARCHAR(MAX),
    [Ghi_chu] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[ML_ThamSoKhacs] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Gia_tri] FLOAT,
    [isActive] BIT DEFAULT 0,
    [Toan_tu] NVARCHAR(200),
    [Ten_tham_so] NVARCHAR(200),
    [Mo_ta] NVARCHAR(MAX),
    [Kieu_du_lieu] NVARCHAR(50)
)
GO

CREATE TABLE dbo.[ML_ThamSoMonThongKes] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_mon] INT,
    [Json_thus] NVARCHAR(MAX),
    [Json_tiets] NVARCHAR(MAX),
    [Json_giao_viens] NVARCHAR(MAX),
    [Json_phongs] NVARCHAR(MAX),
    [Json_thu_tiets] NVARCHAR(MAX)
)
GO

CREATE TABLE dbo.[ML_ThamSoMonUuTiens] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Den_ngay] DATETIME,
    [ID_mon] INT,
    [isGiai_doan] BIT DEFAULT 0,
    [TT] INT,
    [Tu_ngay] DATETIME,
    [Json] NVARCHAR(MAX),
    [Ghi_chu] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[ML_ThamSoPhongBans] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Den_ngay] DATETIME,
    [ID_phong] INT,
    [isGiai_doan] BIT DEFAULT 0,
    [TT] INT,
    [Tu_ngay] DATETIME,
    [Json] NVARCHAR(MAX),
    [Ghi_chu] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[ML_ThamSoPhongHocMonHoc] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ghi_chu] NVARCHAR(500),
    [ID_mon] INT,
    [ID_phong] INT
)
GO

CREATE TABLE dbo.[ML_ThamSoPhongThongKes] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_phong] INT,
    [Json_thus] NVARCHAR(MAX),
    [Json_tiets] NVARCHAR(MAX),
    [Json_giao_viens] NVARCHAR(MAX),
    [Json_mons] NVARCHAR(MAX)
)
GO

CREATE TABLE dbo.[ML_XepTKB_Lan] (
    [ID_xep_tkb] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_cb_pham_vi] NVARCHAR(MAX),
    [ID_cb_tao] NVARCHAR(50),
    [Ky_dang_ky] INT,
    [Mo_ta] NVARCHAR(MAX),
    [TT] INT
)
GO

CREATE TABLE dbo.[ML_XepTKB_LopTinChi] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_lop_tc] INT,
    [ID_lops] NVARCHAR(MAX),
    [ID_xep_tkb] INT
)
GO

CREATE TABLE dbo.[ML_XepTKB_SuKien] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Den_nam] INT,
    [Den_ngay] DATETIME,
    [Den_tuan] INT,
    [ID_cb] NVARCHAR(50),
    [ID_lop_tc] INT,
    [ID_phong] INT,
    [ID_su_kien] INT,
    [ID_xep_tkb] INT,
    [isDa_xep_gv] BIT DEFAULT 0,
    [isDa_xep_lich] BIT DEFAULT 0,
    [isDa_xep_phong] BIT DEFAULT 0,
    [So_tiet] INT,
    [Thu] INT,
    [Tiet] INT,
    [Tu_nam] INT,
    [Tu_ngay] DATETIME,
    [Tu_tuan] INT,
    [Dien_giai] NVARCHAR(MAX)
)
GO

CREATE TABLE dbo.[PLAN_BoMon] (
    [ID_bm] INT NOT NULL PRIMARY KEY,
    [Bo_mon] NVARCHAR(200),
    [ID_khoa] INT
)
GO

-- Lecturers planned for the second invigilator of exams (lorlaVia_CanBoCoiThi2_DuKien).
CREATE TABLE dbo.[PLAN_CanBo_CoiThi2_DuKien] (
    [ID_cb] NVARCHAR(50) NOT NULL PRIMARY KEY
)
GO

-- Lecturers' titles as the lecturer list's print reads them: the catalogue that PLAN_GiaoVien.ID_chuc_danh refers to.
CREATE VIEW dbo.[PLAN_ChucDanh] AS SELECT ID_chuc_danh, Chuc_danh AS chuc_danh, Ma_chuc_danh FROM dbo.[dmChucDanh]
GO

-- Lecturers' positions as the lecturer list's print reads them: the catalogue that PLAN_GiaoVien.ID_chuc_vu refers to.
CREATE VIEW dbo.[PLAN_ChucVu] AS SELECT ID_chuc_vu, Chuc_vu, Ma_chuc_vu FROM dbo.[dmChucVu]
GO

CREATE TABLE dbo.[PLAN_ChuongTrinhDaoTao] (
    [ID_dt] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ghi_chu] NVARCHAR(500),
    [ID_chuyen_nganh] INT,
    [ID_he] INT,
    [ID_khoa] INT,
    [isThietKe] BIT DEFAULT 0,
    [Khoa_hoc] INT,
    [Muc_dich] NVARCHAR(MAX),
    [Nien_khoa_ctdt] NVARCHAR(200),
    [So_hoc_trinh] FLOAT,
    [So_ky_hoc] INT
)
GO

CREATE TABLE dbo.[PLAN_ChuongTrinhDaoTao_PhongHocUT] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_dt] INT,
    [ID_phong] INT
)
GO

CREATE TABLE dbo.[PLAN_ChuongTrinhDaoTaoChiTiet] (
    [ID_dt_mon] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Bai_tap] FLOAT,
    [Bai_tap_lon] FLOAT,
    [Huong_dan_hoc_tap] NVARCHAR(MAX),
    [ID_dt] INT,
    [ID_hinh_thuc_hoc] INT,
    [ID_hinh_thuc_thi] INT,
    [ID_mon] INT,
    [ID_phongs] NVARCHAR(MAX),
    [Khong_tinh_TBCHT] BIT DEFAULT 0,
    [Kiem_tra] FLOAT,
    [Kien_thuc] INT,
    [Ky_thu] INT,
    [Ly_thuyet] FLOAT,
    [Mon_tot_nghiep] BIT DEFAULT 0,
    [Nhom_tu_chon] INT,
    [Nhom_tu_chon_chung] INT,
    [So_hoc_trinh] FLOAT,
    [So_hoc_trinh_ly_thuyet] FLOAT,
    [So_hoc_trinh_thuc_hanh] FLOAT,
    [So_phut_thi] INT,
    [STT_mon] INT,
    [Thao_luan] FLOAT,
    [Thi_nghiem] FLOAT,
    [Thuc_hanh] FLOAT,
    [Thuc_tap] FLOAT,
    [Tich_hop] FLOAT,
    [Tu_chon] BIT DEFAULT 0,
    [Tu_hoc] FLOAT,
    [Mon_nganh] BIT DEFAULT 0,
    [He_so] FLOAT,
    [Mon_toan_truong] BIT DEFAULT 0,
    [So_hoc_trinh_tien_quyet] FLOAT
)
GO

CREATE TABLE dbo.[PLAN_ChuongTrinhDaoTaoChiTiet_KhauBai] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ten_bai] NVARCHAR(500),
    [ID_lop_tc] INT
)
GO

CREATE TABLE dbo.[PLAN_ChuongTrinhDaoTaoFieldName] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Caption] NVARCHAR(500),
    [isActive] BIT DEFAULT 0,
    [isEdit] BIT DEFAULT 0,
    [UserID] NVARCHAR(50),
    [FieldName] NVARCHAR(200),
    [TT] INT
)
GO

CREATE TABLE dbo.[PLAN_ChuongTrinhDaoTaoKienThuc] (
    [ID_kien_thuc] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [La_hoc_phan_chuyen_mon] BIT DEFAULT 0,
    [Ten_kien_thuc] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[PLAN_ChuongTrinhDaoTaoNhomTuChon] (
    [ID_dt] INT,
    [Nhom_tu_chon] INT,
    [So_mon_dang_ky] INT,
    [So_mon_tu_chon] INT,
    [So_tin_chi_tu_chon] FLOAT
)
GO

CREATE TABLE dbo.[PLAN_ChuongTrinhDaoTaoNhomTuChonChung] (
    [ID_dt] INT,
    [Nhom_tu_chon_chung] INT,
    [So_nhom_tu_chon] INT,
    [So_nhom_tu_chon_dang_ky] INT
)
GO

CREATE TABLE dbo.[PLAN_ChuongTrinhDaoTaoRangBuoc] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_dt] INT,
    [ID_mon] INT,
    [ID_mon_rb] INT,
    [Loai_rang_buoc] INT
)
GO

CREATE TABLE dbo.[PLAN_ChuyenNganhHep_Mon] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_chuyen_nganh_hep] INT,
    [ID_mon_dt] INT
)
GO

CREATE TABLE dbo.[PLAN_CoSoDaoTao] (
    [ID_co_so] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ma_co_so] NVARCHAR(200),
    [Ten_co_so] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[PLAN_DangKyDayBu_TC] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_lop_tc] INT,
    [ID_cb] NVARCHAR(50),
    [Ngay] DATETIME,
    [Tiet] INT,
    [So_tiet] INT,
    [ID_phong] INT,
    [Ly_do] NVARCHAR(500),
    [Trang_thai] INT DEFAULT 0,
    [Nguoi_duyet] NVARCHAR(50),
    [Ly_do_khong_duyet] NVARCHAR(500),
    [Ngay_duyet] DATETIME
)
GO

CREATE TABLE dbo.[Plan_DangKyMoKhoaTKB] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Duyet] BIT DEFAULT 0,
    [ID_cb_xu_ly] NVARCHAR(50),
    [ID_cb_yeu_cau] NVARCHAR(50),
    [ID_lop_tcs] NVARCHAR(MAX),
    [Ky_dang_ky] INT,
    [Ky_hieus] NVARCHAR(MAX),
    [Noi_dung] NVARCHAR(MAX),
    [Ten_lop_hps] NVARCHAR(MAX),
    [Ten_mons] NVARCHAR(MAX),
    [Thoi_gian_duyet] DATETIME,
    [Thoi_gian_ket_thuc_yeu_cau] DATETIME,
    [Thoi_gian_yeu_cau] DATETIME
)
GO

CREATE TABLE dbo.[PLAN_DanhSachKyDangKyBackup] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_cb] NVARCHAR(50),
    [Ky_dang_ky] INT,
    [Ten_bang] NVARCHAR(500),
    [Ten_bang_backup] NVARCHAR(500),
    [Thoi_gian_backup] DATETIME
)
GO

CREATE TABLE dbo.[PLAN_DM_MonHoc_PhongThucHanh] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_mon] INT,
    [ID_phong] INT
)
GO

CREATE TABLE dbo.[PLAN_GanCanBoCoiThiDuKienFieldName] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Caption] NVARCHAR(500),
    [FieldName] NVARCHAR(200),
    [isActive] BIT DEFAULT 0,
    [isEdit] BIT DEFAULT 0,
    [TT] INT,
    [UserID] NVARCHAR(50)
)
GO

CREATE TABLE dbo.[PLAN_GiaoVien] (
    [ID_cb] NVARCHAR(50) NOT NULL PRIMARY KEY,
    [Active] BIT DEFAULT 0,
    [Dien_thoai] NVARCHAR(200),
    [Ho_ten] NVARCHAR(500),
    [ID_bm] INT,
    [ID_chuc_danh] INT,
    [ID_chuc_vu] INT,
    [ID_dv] INT,
    [id_gioi_tinh] INT,
    [ID_hoc_ham] INT,
    [ID_hoc_vi] INT,
    [id_khoa] INT,
    [Ma_cb] NVARCHAR(200),
    [Ngay_sinh] DATETIME,
    [SDT] NVARCHAR(200),
    [Thinh_giang] INT DEFAULT 0,
    [UserGroup] INT DEFAULT 2,
    [Email] NVARCHAR(200)
)
GO

CREATE TABLE dbo.[PLAN_GiaoVienMonDay] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_bm] INT,
    [ID_cb] NVARCHAR(50),
    [ID_mon] INT,
    [isDelete] BIT DEFAULT 0
)
GO

CREATE TABLE dbo.[PLAN_GioHoc] (
    [Tiet] INT NOT NULL PRIMARY KEY
)
GO

CREATE TABLE dbo.[PLAN_HinhThucThi] (
    [ID_hinh_thuc] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ky_hieu] NVARCHAR(200),
    [Ten_hinh_thuc] NVARCHAR(500)
)
GO

-- Lecturers' academic ranks as the lecturer list's print reads them: the catalogue that PLAN_GiaoVien.ID_hoc_ham refers to.
CREATE VIEW dbo.[PLAN_HocHam] AS SELECT ID_hoc_ham, Ma_hoc_ham, Ten_hoc_ham FROM dbo.[dmHocHam]
GO

CREATE TABLE dbo.[PLAN_HocKyDangKy_TC] (
    [Ky_dang_ky] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Den_nam] INT,
    [Den_ngay] DATETIME,
    [Den_tuan] INT,
    [Dot] INT,
    [Hoc_ky] INT,
    [Hoc_tu_nguyen] BIT DEFAULT 0,
    [Khoa_xep_TKB] BIT DEFAULT 0,
    [Ky_phu] BIT DEFAULT 0,
    [lock] BIT DEFAULT 0,
    [lock_ds_lop] BIT DEFAULT 0,
    [Mo_ta_chi_tiet] NVARCHAR(MAX),
    [Nam_hoc] NVARCHAR(200),
    [Ngay_het_han_duyet] DATETIME,
    [Tu_nam] INT,
    [Tu_ngay] DATETIME,
    [Tu_tuan] INT,
    [Chon_dang_ky] BIT DEFAULT 0,
    [ID_phan_loai] INT
)
GO

CREATE TABLE dbo.[PLAN_HocKyDangKyDuKien_TC] (
    [Ky_dang_ky_du_kien] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Dot] INT,
    [Ky_dang_ky] INT,
    [Mo_ta_chi_tiet] NVARCHAR(MAX),
    [Chon_dang_ky] BIT DEFAULT 0,
    [Tu_ngay] DATETIME,
    [Den_ngay] DATETIME
)
GO

-- Lecturers' degrees as the lecturer list's print reads them: the catalogue that PLAN_GiaoVien.ID_hoc_vi refers to.
CREATE VIEW dbo.[PLAN_HocVi] AS SELECT ID_hoc_vi, Hoc_vi AS hoc_vi, Ma_hoc_vi FROM dbo.[dmHocVi]
GO

CREATE TABLE dbo.[PLAN_KeHoach_Nganh_ThucTap] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_he] INT,
    [ID_nganh] INT,
    [Nam_thu] INT
)
GO

CREATE TABLE dbo.[PLAN_KeHoachKy] (
    [Den_tuan] INT,
    [Hoc_ky] INT,
    [Nam_hoc] NVARCHAR(200),
    [Tu_tuan] INT
)
GO

CREATE TABLE dbo.[PLAN_KeHoachLamSang] (
    [ID_kh_ls] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_kh_mon] INT,
    [ID_bm] INT,
    [Nhom] INT,
    [Tu_tuan] INT,
    [Den_tuan] INT,
    [Ca_hoc] INT
)
GO

CREATE TABLE dbo.[PLAN_KeHoachLop] (
    [ID_kh_lop] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_kh_tuan] INT,
    [ID_ky_hieu] INT,
    [ID_lop] INT
)
GO

CREATE TABLE dbo.[PLAN_KeHoachMon] (
    [ID_kh_mon] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Bai_tap] FLOAT,
    [Bai_tap_lon] FLOAT,
    [Fix] BIT DEFAULT 0,
    [Hoc_ky] INT,
    [ID_cb] NVARCHAR(50),
    [ID_cb2] NVARCHAR(50),
    [ID_cb3] NVARCHAR(50),
    [ID_cb4] NVARCHAR(50),
    [ID_cb5] NVARCHAR(50),
    [ID_hinh_thuc] INT,
    [ID_lop] INT,
    [ID_lop_ghep] INT,
    [ID_mon] INT,
    [ID_phong_hoc] INT,
    [Lock] BIT DEFAULT 0,
    [Ly_thuyet] FLOAT,
    [Nam_hoc] NVARCHAR(200),
    [So_hoc_trinh] FLOAT,
    [So_lop_lt] INT,
    [So_top] INT,
    [STT_mon] INT,
    [Thuc_hanh] FLOAT,
    [Thuc_tap] FLOAT,
    [Tong_so_tiet] FLOAT,
    [STT_Nhom] INT
)
GO

CREATE TABLE dbo.[PLAN_KehoachMonChiTiet] (
    [ID_kh_mon_ct] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ca_thi] INT,
    [Den_ngay] DATETIME,
    [Ghi_chu] NVARCHAR(500),
    [ID_kh_mon] INT,
    [ID_kh_tuan] INT,
    [isTuanThiKetThuc1] BIT DEFAULT 0,
    [Ngay_thi] DATETIME,
    [Phan_doan] INT,
    [So_tiet] INT,
    [So_tiet_ly_thuyet] INT,
    [So_tiet_thi] INT,
    [So_tiet_thuc_hanh] INT,
    [Thoi_gian_thi] INT,
    [Tiet] INT,
    [Tu_ngay] DATETIME
)
GO

CREATE TABLE dbo.[PLAN_KeHoachMonChiTiet_Thi] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_kh_mon] INT,
    [ID_lop] INT,
    [ID_nhom_thi] INT,
    [Ngay_thi] DATETIME,
    [Cap_tiet_thi] INT,
    [Thoi_gian_thi] NVARCHAR(50),
    [So_tiet_thi] INT,
    [Nhom_thi_so] INT,
    [ID_hinh_thuc_thi] INT,
    [Tong_so_phong_thi] INT,
    [So_sinh_vien] INT,
    [Lan_thi] INT,
    [Thu] INT,
    [Tiet] INT,
    [So_tiet] INT,
    [Mo_ta] NVARCHAR(500),
    [Hinh_thuc] NVARCHAR(50)
)
GO

CREATE TABLE dbo.[Plan_KeHoachMonLuaChonThanhPhanMon] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [He_so] FLOAT,
    [Loai_tiet] NVARCHAR(100),
    [Ten_loai_tiet] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[Plan_KeHoachMonLuaChonTongTiet] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [He_so] FLOAT,
    [Loai_tiet] NVARCHAR(100),
    [Ten_loai_tiet] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[PLAN_KeHoachNam] (
    [ID_kh] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Nam_hoc] NVARCHAR(200)
)
GO

CREATE TABLE dbo.[PLAN_KeHoachThi_DotThi_Main] (
    [ID_dot_thi] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Dot_thi] INT,
    [Hoc_ky] INT,
    [Nam_hoc] NVARCHAR(20),
    [Mo_ta] NVARCHAR(500),
    [Tu_ngay] DATETIME,
    [Den_ngay] DATETIME
)
GO

CREATE TABLE dbo.[PLAN_KeHoachThi_DotThi_NhomThi] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_dot_thi] INT,
    [ID_mon] INT,
    [ID_lop_tc] INT,
    [Nhom_thi_so] INT
)
GO

CREATE TABLE dbo.[PLAN_KeHoachThi_NhomThi_LopTinChi] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_nhom_thi] INT,
    [ID_lop] INT,
    [ID_kh_mon] INT
)
GO

CREATE TABLE dbo.[PLAN_KeHoachTuan] (
    [ID_kh_tuan] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Den_ngay] DATETIME,
    [ID_kh] INT,
    [Tu_ngay] DATETIME,
    [Tuan_thu] INT
)
GO

CREATE TABLE dbo.[PLAN_KeHoachTuan_Lock] (
    [ID_kh_tuan] INT,
    [UserID] INT,
    [Lock] BIT DEFAULT 0
)
GO

CREATE TABLE dbo.[PLAN_KhoaHoc_CaHoc] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ca_hoc] INT,
    [Khoa_hoc] INT,
    [Ky_dang_ky] INT
)
GO

CREATE TABLE dbo.[Plan_LopGhep] (
    [ID_lop_ghep] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_kh_mons] NVARCHAR(MAX),
    [ID_lops] NVARCHAR(MAX),
    [Ten_lop_ghep] NVARCHAR(500),
    [ID_phong] INT,
    [ID_cb] NVARCHAR(50),
    [So_sv] INT,
    [So_tiet_tuan] INT,
    [Tu_tuan] INT,
    [Den_tuan] INT,
    [Ca_hoc] INT
)
GO

CREATE TABLE dbo.[PLAN_LopGhepChiTiet] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_kh_mon] INT,
    [ID_lop_ghep] INT
)
GO

CREATE TABLE dbo.[PLAN_LopTinChi_TC] (
    [ID_lop_tc] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [BT] INT,
    [Ca_hoc] INT,
    [Cho_trong] INT,
    [Den_ngay] DATETIME,
    [Den_tuan] INT,
    [Ghi_chu] NVARCHAR(500),
    [GiangVienPTHPId] NVARCHAR(50),
    [He_so_ngoai_gio] FLOAT,
    [Hoc_ky_vao_diem] INT,
    [Huy_lop] BIT DEFAULT 0,
    [ID_cb] NVARCHAR(50),
    [ID_cb2] NVARCHAR(50),
    [ID_cb3] NVARCHAR(50),
    [ID_cb4] NVARCHAR(50),
    [ID_cb5] NVARCHAR(50),
    [ID_CB_dieuphoimon] NVARCHAR(50),
    [ID_dts] NVARCHAR(MAX),
    [ID_kh_mon] INT,
    [ID_lop_con] INT,
    [ID_lop_lt] INT,
    [ID_lops] NVARCHAR(MAX),
    [ID_mon_tc] INT,
    [ID_phong] INT,
    [is_MienHoc] BIT DEFAULT 0,
    [isHien_thi_tren_cong] BIT DEFAULT 0,
    [isHien_thi_tren_cong_sv] BIT DEFAULT 0,
    [isThuc_hanh] BIT DEFAULT 0,
    [Loai_lop] INT,
    [Lock_lop_tc] BIT DEFAULT 0,
    [Ly_do] NVARCHAR(500),
    [Nam_hoc_vao_diem] NVARCHAR(200),
    [Ngay_thi] DATETIME,
    [Nhom_chuyen_nganh] NVARCHAR(500),
    [Nhom_dang_ky] NVARCHAR(500),
    [Nhom_nganh] NVARCHAR(500),
    [Si_so] INT,
    [So_sv_max] INT,
    [So_sv_min] INT,
    [So_tiet_tuan] INT,
    [STT_lop] INT,
    [Ten_lop_hp] NVARCHAR(500),
    [Tu_ngay] DATETIME,
    [Tu_tuan] INT
)
GO

CREATE TABLE dbo.[PLAN_MonGiaoVien] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_mon] INT,
    [Hoc_ky] INT,
    [Nam_hoc] NVARCHAR(20),
    [So_giao_vien] INT
)
GO

CREATE TABLE dbo.[PLAN_MonNgoaiKeHoach] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_mon] INT,
    [Ky_dang_ky] INT
)
GO

CREATE TABLE dbo.[PLAN_MonTinChi_TC] (
    [ID_mon_tc] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Bai_tap] FLOAT,
    [Bai_tap_lon] FLOAT,
    [Elearning] FLOAT,
    [Ghi_chu] NVARCHAR(500),
    [He_so] FLOAT,
    [ID_co_so_dao_tao] INT,
    [ID_mon] INT,
    [Kiem_tra] FLOAT,
    [Ky_dang_ky] INT,
    [Ky_hieu_lop_tc] NVARCHAR(200),
    [Locked] BIT DEFAULT 0,
    [Ly_thuyet] FLOAT,
    [Ngay_dang_ky] DATETIME,
    [So_tien] FLOAT,
    [So_tin_chi] FLOAT,
    [So_tin_chi_lt] FLOAT,
    [So_tin_chi_th] FLOAT,
    [Thao_luan] FLOAT,
    [Thi_nghiem] FLOAT,
    [Thuc_hanh] FLOAT,
    [Thuc_tap] FLOAT,
    [Tich_hop] FLOAT,
    [Tu_chon] BIT DEFAULT 0,
    [Tu_hoc] FLOAT
)
GO

CREATE TABLE dbo.[PLAN_MuonPhongHoc] (
    [ID_muonphong] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_phong] INT,
    [Ngay_muon] DATETIME,
    [Ngay_tra] DATETIME,
    [Tiet_bat_dau] INT,
    [Tiet_ket_thuc] INT,
    [Trang_thai] INT,
    [Tu_ngay_dk] DATETIME
)
GO

CREATE TABLE dbo.[PLAN_NgayNghiLe] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Den_ngay] DATETIME,
    [Ten_ngay_nghi_le] NVARCHAR(255),
    [Tu_ngay] DATETIME
)
GO

CREATE TABLE dbo.[PLAN_PhamViDangKy_TC] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_chuyen_nganh] INT,
    [ID_he] INT,
    [ID_khoa] INT,
    [ID_mon_tc] INT,
    [ID_nganh] INT,
    [Khoa_hoc] INT
)
GO

CREATE TABLE dbo.[PLAN_PhamViDangKyHocPhan_TC] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_mon] INT,
    [ID_lop] INT
)
GO

CREATE TABLE dbo.[PLAN_PhamViDangKyLop_TC] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_lop] INT,
    [ID_lop_tc] INT
)
GO

CREATE TABLE dbo.[PLAN_PhanPhongThucHanh] (
    [ID_phan_bo] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_kh_mon] INT,
    [Top_thu] INT,
    [ID_phong] INT,
    [ID_cb] NVARCHAR(50)
)
GO

CREATE TABLE dbo.[PLAN_PhongHoc] (
    [ID_phong] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [So_phong] NVARCHAR(200)
)
GO

CREATE TABLE dbo.[Plan_QuetLichSinhVien] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_lop_tc] INT,
    [ID_sv] NVARCHAR(50),
    [Ket_qua] NVARCHAR(200),
    [Ngay_quet] DATETIME
)
GO

CREATE TABLE dbo.[PLAN_QuyDinhKyHieuLopTinChi_TC] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [STT] INT,
    [Ten_thanh_phan] NVARCHAR(500),
    [Thanh_phan] NVARCHAR(200)
)
GO

CREATE TABLE dbo.[PLAN_QuyDinhSoTinChi_TC] (
    [ID_quy_dinh_dang_ky] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ky_dang_ky] INT,
    [ID_he] INT,
    [ID_khoa] INT,
    [Khoa_hoc] INT,
    [ID_chuyen_nganh] INT,
    [So_hoc_trinh_max_bt] FLOAT,
    [So_hoc_trinh_max_yeu] FLOAT,
    [So_hoc_trinh_min_bt] FLOAT,
    [So_hoc_trinh_min_yeu] FLOAT,
    [So_hoc_trinh_option_bt] FLOAT,
    [So_hoc_trinh_option_yeu] FLOAT,
    [So_tien_no_toi_da] FLOAT,
    [KiemTra_So_hoc_trinh_max_bt] BIT DEFAULT 0,
    [KiemTra_So_hoc_trinh_max_yeu] BIT DEFAULT 0,
    [KiemTra_So_hoc_trinh_min_bt] BIT DEFAULT 0,
    [KiemTra_So_hoc_trinh_min_yeu] BIT DEFAULT 0,
    [Check_tai_chinh] BIT DEFAULT 0,
    [Cho_phep_can_bo_dang_ky] BIT DEFAULT 0,
    [Tu_ngay1] DATETIME,
    [Den_ngay1] DATETIME,
    [Tu_ngay2] DATETIME,
    [Den_ngay2] DATETIME,
    [Can_bo_dang_ky_tu_ngay] DATETIME,
    [Can_bo_dang_ky_den_ngay] DATETIME,
    [Mo_ta] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[PLAN_QuyDinhSoTinChiChiTiet_TC] (
    [ID_quy_dinh_dang_ky_sub] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_he] INT,
    [ID_khoa] INT,
    [ID_quy_dinh_dang_ky] INT
)
GO

CREATE TABLE dbo.[PLAN_QuyDinhTenLopTinChi_TC] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [STT] INT,
    [Ten_thanh_phan] NVARCHAR(500),
    [Thanh_phan] NVARCHAR(200)
)
GO

CREATE TABLE dbo.[Plan_SettingForm] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ControlName] NVARCHAR(200),
    [FormName] NVARCHAR(200),
    [UserID] NVARCHAR(50),
    [Value] NVARCHAR(MAX),
    [ValueType] NVARCHAR(200)
)
GO

CREATE TABLE dbo.[PLAN_SuKienKhacGiaoVienTinChi_TC] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Den_tiet] INT,
    [ID_cb] NVARCHAR(50),
    [ID_kh] INT,
    [Ngay] DATETIME,
    [Noi_dung] NVARCHAR(MAX),
    [Tu_tiet] INT,
    [Tuan_thu] INT
)
GO

CREATE TABLE dbo.[PLAN_SuKienKhacLopTinChi_TC] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Den_tiet] INT,
    [ID_kh] INT,
    [ID_lop] INT,
    [Ngay] DATETIME,
    [Noi_dung] NVARCHAR(MAX),
    [Tu_tiet] INT,
    [Tuan_thu] INT
)
GO

CREATE TABLE dbo.[PLAN_SuKienKhacPhongTinChi_TC] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Den_tiet] INT,
    [ID_kh] INT,
    [ID_phong] INT,
    [Ngay] DATETIME,
    [Noi_dung] NVARCHAR(MAX),
    [Tu_tiet] INT,
    [Tuan_thu] INT
)
GO

CREATE TABLE dbo.[PLAN_SuKienKhacTinChi_TC] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Den_tiet] INT,
    [ID_kh] INT,
    [Ngay] DATETIME,
    [Noi_dung] NVARCHAR(MAX),
    [Tu_tiet] INT,
    [Tuan_thu] INT
)
GO

CREATE TABLE dbo.[PLAN_Sukiens] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_kh_mon] INT,
    [ID_kh_tuan] INT,
    [Thu] INT,
    [Tiet] INT,
    [So_tiet] INT,
    [ID_phong] INT,
    [ID_cb] NVARCHAR(50),
    [Ca_hoc] INT,
    [Top_thu] INT,
    [Da_xep_lich] BIT DEFAULT 0,
    [Loai_tiet] INT DEFAULT 0,
    [Locked] BIT DEFAULT 0,
    [ID_lop] INT,
    [ID_mon] INT,
    [Tu_tiet] INT DEFAULT 0
)
GO

CREATE TABLE dbo.[PLAN_SukiensTinChi_TC] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ca_hoc] INT,
    [Da_xep_lich] BIT DEFAULT 0,
    [Den_nam] INT,
    [Den_ngay] DATETIME,
    [Den_ngay_dk] DATETIME,
    [Den_tuan] INT,
    [Ghi_chu] NVARCHAR(500),
    [ID_cb] NVARCHAR(50),
    [ID_cb_2] NVARCHAR(50),
    [ID_hinh_thuc_giang] INT,
    [ID_loai_doi_tuong] INT,
    [ID_lop_tc] INT,
    [ID_ngon_ngu_giang] INT,
    [ID_phong] INT,
    [ID_phuong_phap_day1] INT,
    [ID_phuong_phap_day2] INT,
    [ID_su_kien] INT,
    [ID_xep_tkb] INT,
    [isDa_xep_gv] BIT DEFAULT 0,
    [isDa_xep_lich] BIT DEFAULT 0,
    [isDa_xep_phong] BIT DEFAULT 0,
    [Loai_tiet] INT,
    [Locked] BIT DEFAULT 0,
    [PLAN_ChuongTrinhDaoTaoChiTiet_KhauBai_ID] INT,
    [So_tiet] INT,
    [So_tiet_da_giang] FLOAT,
    [So_tiet_pp1] INT,
    [So_tiet_pp2] INT,
    [Thu] INT,
    [Tiet] INT,
    [Tu_nam] INT,
    [Tu_ngay] DATETIME,
    [Tu_ngay_dk] DATETIME,
    [Tu_tuan] INT
)
GO

CREATE TABLE dbo.[PLAN_SukiensTinChi_TC_Log] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ActionFlag] INT,
    [ID_cb] NVARCHAR(50),
    [ID_loai_doi_tuong] INT,
    [ID_lop_tc] INT,
    [ID_phong] INT,
    [Loai_tiet] INT,
    [RecID] INT,
    [Thu] INT,
    [Tiet] INT,
    [So_tiet] INT,
    [Tu_tuan] INT,
    [Den_tuan] INT,
    [Tu_ngay] DATETIME,
    [Den_ngay] DATETIME,
    [Tu_nam] INT,
    [Den_nam] INT,
    [Ghi_chu] NVARCHAR(500),
    [CreateDate] DATETIME,
    [CreateUserName] NVARCHAR(50),
    [ModifyDate] DATETIME,
    [ModifyUserName] NVARCHAR(50),
    [isXepTuDong] BIT DEFAULT 0
)
GO

CREATE TABLE dbo.[plan_sukientinchi_TC_khaubai] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_cb] NVARCHAR(50),
    [ID_cb_2] NVARCHAR(50),
    [ID_cb_3] NVARCHAR(50),
    [ID_khau_bai] INT,
    [ID_phong_lich_giang] INT,
    [ID_su_kien] INT,
    [So_tiet_lt] INT,
    [So_tiet_th] INT,
    [Tuan_thu] INT
)
GO

CREATE TABLE dbo.[Plan_TableAutoGenerator] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [TableName] NVARCHAR(200),
    [HocKyTSql] NVARCHAR(MAX),
    [NamHocTSql] NVARCHAR(MAX),
    [NamHocBienDoDaoDong] INT
)
GO

CREATE TABLE dbo.[Plan_ThamSoDanhGiaThichNghi] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Gia_tri] FLOAT,
    [isActive] BIT DEFAULT 0,
    [Toan_tu] NVARCHAR(200),
    [Ten_tham_so] NVARCHAR(200),
    [Mo_ta] NVARCHAR(MAX),
    [Kieu_du_lieu] NVARCHAR(50)
)
GO

CREATE TABLE dbo.[Plan_ThamSoDiTruyen] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Gia_tri] FLOAT,
    [Toan_tu] NVARCHAR(200),
    [Ten_tham_so] NVARCHAR(200),
    [Mo_ta] NVARCHAR(MAX),
    [Kieu_du_lieu] NVARCHAR(50),
    [isActive] BIT DEFAULT 0
)
GO

CREATE TABLE dbo.[Plan_ThamSoHocHoiChiTiet] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Buoi_hoc] INT,
    [ID_cb] NVARCHAR(50),
    [id_lops] NVARCHAR(MAX),
    [ID_phong] INT,
    [ID_tham_so_hoc_hoi] INT,
    [ten_lop_tc] NVARCHAR(500),
    [Thu] INT,
    [Tiet] INT,
    [ID_mon] INT,
    [ID_lop_tc] INT,
    [Tu_tuan] INT,
    [Den_tuan] INT,
    [So_tiet] INT,
    [Ten_mon] NVARCHAR(500),
    [isLocked] BIT DEFAULT 0
)
GO

CREATE TABLE dbo.[PLAN_ThamSoTuDong] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Gia_tri] FLOAT,
    [isActive] BIT DEFAULT 0,
    [Toan_tu] NVARCHAR(200),
    [Ten_tham_so] NVARCHAR(200),
    [Mo_ta] NVARCHAR(MAX),
    [Kieu_du_lieu] NVARCHAR(50)
)
GO

CREATE TABLE dbo.[PLAN_ThemLopTinChiVALLALINFieldName] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FieldName] NVARCHAR(200),
    [Caption] NVARCHAR(500),
    [TT] INT,
    [isActive] BIT DEFAULT 0,
    [isEdit] BIT DEFAULT 0,
    [UserID] NVARCHAR(50)
)
GO

CREATE TABLE dbo.[PLAN_ThietLapThongTinChonMonKeHoachMonFieldName] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Caption] NVARCHAR(500),
    [FieldName] NVARCHAR(200),
    [isActive] BIT DEFAULT 0,
    [isEdit] BIT DEFAULT 0,
    [TT] INT,
    [UserID] NVARCHAR(50)
)
GO

CREATE TABLE dbo.[Plan_ThietLapThongTinDangKy_TC_Sub] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_chuyen_nganhs] NVARCHAR(MAX),
    [ID_dk] INT,
    [ID_hes] NVARCHAR(MAX),
    [ID_khoas] NVARCHAR(MAX),
    [ID_lops] NVARCHAR(MAX),
    [ID_nganhs] NVARCHAR(MAX),
    [ID_svs] NVARCHAR(MAX),
    [isDelete] BIT DEFAULT 0,
    [Khoa_hocs] NVARCHAR(MAX)
)
GO

CREATE TABLE dbo.[PLAN_ThietLapThongTinKeHoachMonFieldName] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Caption] NVARCHAR(500),
    [FieldName] NVARCHAR(200),
    [isActive] BIT DEFAULT 0,
    [isEdit] BIT DEFAULT 0,
    [TT] INT,
    [UserID] NVARCHAR(50)
)
GO

CREATE TABLE dbo.[PLAN_ThietLapThongTinLopTinChiFieldName] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Caption] NVARCHAR(500),
    [FieldName] NVARCHAR(200),
    [isActive] BIT DEFAULT 0,
    [isEdit] BIT DEFAULT 0,
    [TT] INT,
    [UserID] NVARCHAR(50)
)
GO

CREATE TABLE dbo.[PLAN_ThietLapThongTinXepLichHocFieldName] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Caption] NVARCHAR(500),
    [FieldName] NVARCHAR(200),
    [isActive] BIT DEFAULT 0,
    [isEdit] BIT DEFAULT 0,
    [TT] INT,
    [UserID] NVARCHAR(50)
)
GO

CREATE TABLE dbo.[Plan_ThongBao] (
    [ID_thong_bao] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Cap_thong_bao] INT,
    [ID_cb_tao] NVARCHAR(50),
    [Loai_thong_bao] INT,
    [Ngay_gui] DATETIME,
    [Noi_dung] NVARCHAR(MAX),
    [Param] NVARCHAR(MAX),
    [Tieu_de] NVARCHAR(200),
    [Url] NVARCHAR(MAX)
)
GO

CREATE TABLE dbo.[Plan_ThongBao_NguoiNhan] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Da_doc] BIT DEFAULT 0,
    [ID_cb_nhan] NVARCHAR(50),
    [ID_thong_bao] INT,
    [Ngay_nhan] DATETIME
)
GO

CREATE TABLE dbo.[PLAN_ThongKe_HocLaiCaiThien_TheoCoSo] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Da_mo] BIT DEFAULT 0,
    [Duyet] BIT DEFAULT 0,
    [ID_co_so] INT,
    [ID_ky_dang_ky] INT,
    [ID_mon] INT,
    [So_lop_mo] INT,
    [so_sv_n1_caithiendiem] INT,
    [so_sv_n1_HocLai] INT,
    [so_sv_n2_caithiendiem] INT,
    [so_sv_n2_HocLai] INT,
    [So_tin_chi] FLOAT,
    [Tong_so_sinhvien] INT
)
GO

CREATE TABLE dbo.[PLAN_ThongKe_HocLaiCaiThien_TheoCoSo_Sub] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_ky_dang_ky] INT,
    [ID_lop] INT,
    [ID_mon] INT,
    [So_sinh_vien_CaiThien1] INT,
    [So_sinh_vien_CaiThien2] INT,
    [So_sinh_vien_HL_N1] INT,
    [So_sinh_vien_HL_N2] INT
)
GO

CREATE TABLE dbo.[PLAN_ThongKeSoLieuDuBao_Duỵet] (
    [ID_mon] INT,
    [Ky_dang_ky] INT,
    [So_lop_dukien_mo] INT,
    [Tong_so_hoc_ct] INT,
    [Tong_so_hoc_lai] INT,
    [So_tin_chi] FLOAT,
    [Khoa_hoc] INT,
    [so_sv_ctdt] INT,
    [so_sv_chua_dk] INT,
    [so_sv_hoc_lai] INT,
    [so_sv_cai_thien] INT,
    [so_sv_ctdt2] INT,
    [so_sv_chua_dk2] INT,
    [so_sv_hoc_lai2] INT,
    [so_sv_cai_thien2] INT,
    [Tong_so_du_dk] INT,
    [So_lop_sinh_hoat] INT,
    [Ten_lop_sinh_hoat] NVARCHAR(MAX),
    [So_giang_vien] INT,
    [So_giang_vien_dang_ky] INT,
    [Ly_thuyet] FLOAT,
    [Thuc_hanh] FLOAT,
    [Lock] BIT DEFAULT 0
)
GO

CREATE TABLE dbo.[PLAN_QUYDINH_HOCSOM] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_he] INT,
    [Hoc_ky] INT,
    [Nam_hoc] NVARCHAR(200),
    [Dot_dang_ky] INT
)
GO

CREATE TABLE dbo.[PLAN_THONGKE_SOLIEU_DUBAO_KEHOACH_MONTINCHI] (
    [ID_kh_lop_tc] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_kh_tu_tuan] INT,
    [ID_kh_den_tuan] INT,
    [So_tiet_tuan] FLOAT,
    [So_lop_tc] INT,
    [Hoc_ky] INT,
    [Nam_hoc] NVARCHAR(200),
    [ID_mon] INT,
    [So_hoc_trinh] FLOAT,
    [Ly_thuyet] FLOAT
)
GO

CREATE TABLE dbo.[PLAN_THONGKE_SOLIEU_DUBAO_LOPHANHCHINH] (
    [ID_lop] INT,
    [ID_mon] INT,
    [Hoc_ky] INT,
    [Nam_hoc] NVARCHAR(200),
    [Khoa_hoc] INT,
    [So_sv_nganh1] INT,
    [So_sv_hoc_lai_nganh1] INT,
    [So_sv_du_dieu_kien_hoc_nganh1] INT,
    [So_sv_nganh2] INT,
    [So_sv_hoc_lai_nganh2] INT,
    [So_sv_du_dieu_kien_hoc_nganh2] INT,
    [Tong_so] INT,
    [Dung_ky] BIT DEFAULT 0
)
GO

CREATE TABLE dbo.[PLAN_THONGKE_SOLIEU_DUBAO_LOPHANHCHINH_DACHON] (
    [ID_lop] INT,
    [ID_kh_lop_tc] INT,
    [So_sv_nganh1] INT,
    [So_sv_hoc_lai_nganh1] INT,
    [So_sv_du_dieu_kien_hoc_nganh1] INT,
    [So_sv_nganh2] INT,
    [So_sv_hoc_lai_nganh2] INT,
    [So_sv_du_dieu_kien_hoc_nganh2] INT,
    [Tong_so] INT,
    [Dung_ky] BIT DEFAULT 0
)
GO

CREATE TABLE dbo.[PLAN_TinhChatDangKy] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Active] BIT DEFAULT 0,
    [Diem_chus] NVARCHAR(MAX),
    [Ten_loai] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[PLAN_TinhChatMon] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ten_loai] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[PLAN_XemNhanhThoiKhoaBieuFieldName] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Caption] NVARCHAR(500),
    [FieldName] NVARCHAR(200),
    [isActive] BIT DEFAULT 0,
    [isEdit] BIT DEFAULT 0,
    [TT] INT,
    [UserID] NVARCHAR(50)
)
GO

CREATE TABLE dbo.[STU_ChuyenNganh] (
    [ID_chuyen_nganh] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Chuyen_nganh] NVARCHAR(200),
    [ID_nganh] INT
)
GO

CREATE TABLE dbo.[STU_DanhSach] (
    [ID_dt_sv] INT,
    [ID_lop] INT,
    [ID_sv] NVARCHAR(50),
    [ToChuyenNganh] INT DEFAULT 0,
    [ToKhongChuyenNganh] INT DEFAULT 0,
    [Trang_thai] INT,
    [Cu_tuyen] BIT DEFAULT 0,
    [Dia_chi] BIT DEFAULT 0,
    [Ngoai_ngan_sach] BIT DEFAULT 0
)
GO

CREATE TABLE dbo.[STU_DanhSachKhongThi] (
    [Hoc_ky] INT,
    [ID_mon] INT,
    [ID_sv] NVARCHAR(50),
    [Ky_phu] BIT DEFAULT 0,
    [Ly_do] NVARCHAR(500),
    [Ly_do_hoc_phi] NVARCHAR(500),
    [Nam_hoc] NVARCHAR(200)
)
GO

CREATE TABLE dbo.[STU_DanhSachLopTinChi] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Cai_thien] BIT DEFAULT 0,
    [Chot_hp] BIT DEFAULT 0,
    [Chuyen_nganh2] BIT DEFAULT 0,
    [CLC] BIT DEFAULT 0,
    [Cu_tuyen] BIT DEFAULT 0,
    [Dia_chi] NVARCHAR(500),
    [Don_gia] FLOAT,
    [Duyet] BIT DEFAULT 0,
    [Ghi_chu_insert] NVARCHAR(MAX),
    [Hoc_lai] INT,
    [Hoc_phi_theo_hoc_phan] FLOAT,
    [Hoc_phi_theo_hoc_phan_Thu_Them] FLOAT,
    [Huy_dang_ky] BIT DEFAULT 0,
    [ID_chuc_danh] INT,
    [Id_lop] INT,
    [ID_lop_tc] INT,
    [ID_sv] NVARCHAR(50),
    [is_MienHoc] BIT DEFAULT 0,
    [Ky_phu] BIT DEFAULT 0,
    [Locked_DuocThu] BIT DEFAULT 0,
    [Lop_chat_luong_cao] BIT DEFAULT 0,
    [Ly_do] NVARCHAR(500),
    [Mien_giam_hp] BIT DEFAULT 0,
    [Ngay_dang_ky] DATETIME,
    [Ngoai_ngan_sach] BIT DEFAULT 0,
    [Rut_bot_hoc_phan] BIT DEFAULT 0,
    [So_tin_chi_LT] FLOAT,
    [So_tin_chi_TH] FLOAT,
    [Thong_tin_lich_hoc] NVARCHAR(MAX),
    [Tinh_chat] NVARCHAR(200),
    [Tinh_chat_mon] INT,
    [So_tien_nop] FLOAT
)
GO

CREATE TABLE dbo.[STU_DanhSachLopTinChi_DuKien] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_lop_tc] INT,
    [ID_sv] NVARCHAR(50),
    [Ky_dang_ky_du_kien] INT
)
GO

CREATE TABLE dbo.[STU_DanhSachNganh2] (
    [ID_dt] INT,
    [ID_sv] NVARCHAR(50)
)
GO

CREATE TABLE dbo.[STU_DM_Excel] (
    [FileCaption] NVARCHAR(200),
    [FileName] NVARCHAR(200)
)
GO

-- Genders as the lecturer list's print and the student lists' procedures read them: the catalogue that PLAN_GiaoVien's
-- and STU_HoSoSinhVien's id_gioi_tinh refer to (the program's own joins read dmGioiTinh).
CREATE VIEW dbo.[STU_GioiTinh] AS SELECT id_gioi_tinh, gioi_tinh FROM dbo.[dmGioiTinh]
GO

CREATE TABLE dbo.[STU_He] (
    [ID_he] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ten_he] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[STU_HocLaiCaiThien] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Hoc_ky] INT,
    [ID_mon] INT,
    [ID_sv] NVARCHAR(50),
    [IsHocLai] BIT DEFAULT 0,
    [Ky_dang_ky] INT,
    [Nam_hoc] NVARCHAR(200)
)
GO

CREATE TABLE dbo.[STU_HoSoSinhVien] (
    [ID_sv] NVARCHAR(50) NOT NULL PRIMARY KEY,
    [Dienthoai_canhan] NVARCHAR(200),
    [Email] NVARCHAR(200),
    [Ho_ten] NVARCHAR(500),
    [ID_dan_toc] INT,
    [ID_gioi_tinh] INT,
    [ID_he_khac] INT,
    [ID_nganh_khac] INT,
    [ID_tinh_ns] INT,
    [Ma_sv] NVARCHAR(200),
    [Ngay_sinh] DATETIME
)
GO

CREATE TABLE dbo.[STU_Khoa] (
    [ID_khoa] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Khoa] NVARCHAR(200),
    [Ten_khoa] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[STU_Lop] (
    [ID_lop] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ca_hoc] INT,
    [Ho_ten_gv] NVARCHAR(500),
    [ID_chuyen_nganh] INT,
    [ID_co_so_dt] INT,
    [ID_dt] INT,
    [ID_he] INT,
    [ID_khoa] INT,
    [ID_phong] INT,
    [isLop_chat_luong_cao] BIT DEFAULT 0,
    [Khoa_hoc] INT,
    [Khoi_lop] INT,
    [Nien_khoa] NVARCHAR(200),
    [Ra_truong] BIT DEFAULT 0,
    [So_sv] INT,
    [Ten_lop] NVARCHAR(500),
    [Lop_chuyen_nganh] BIT DEFAULT 0,
    [Tinh_chat] INT,
    [Lop_hanh_chinh] BIT DEFAULT 0
)
GO

CREATE TABLE dbo.[STU_MienGiamHocPhi] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_sv] NVARCHAR(50),
    [Hoc_ky] INT,
    [Nam_hoc] NVARCHAR(20),
    [Phan_tram] FLOAT,
    [Ly_do] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[STU_Nganh] (
    [ID_nganh] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ten_nganh] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[STU_NgoaiNgu] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ma_ngoai_ngu] NVARCHAR(50),
    [Ten_ngoai_ngu] NVARCHAR(200)
)
GO

CREATE TABLE dbo.[STU_NhatKyTheoDoiLop] (
    [DiHocCTSVNhap] BIT DEFAULT 0,
    [ID_SuKien_TC] INT
)
GO

CREATE TABLE dbo.[SYS_BaoCaoTieuDe] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_dv] NVARCHAR(50),
    [UserID] NVARCHAR(50),
    [Tieu_de_ten_bo] NVARCHAR(200),
    [Tieu_de_Ten_truong] NVARCHAR(200),
    [Tieu_de_chuc_danh1] NVARCHAR(200),
    [Tieu_de_chuc_danh2] NVARCHAR(200),
    [Tieu_de_chuc_danh3] NVARCHAR(200),
    [Tieu_de_chuc_danh4] NVARCHAR(200),
    [Tieu_de_nguoi_ky1] NVARCHAR(200),
    [Tieu_de_nguoi_ky2] NVARCHAR(200),
    [Tieu_de_nguoi_ky3] NVARCHAR(200),
    [Tieu_de_nguoi_ky4] NVARCHAR(200),
    [Tieu_de_noi_ky] NVARCHAR(200),
    [Tieu_de_chuc_danh5] NVARCHAR(200),
    [Tieu_de_chuc_danh6] NVARCHAR(200),
    [Tieu_de_nguoi_ky5] NVARCHAR(200),
    [Tieu_de_nguoi_ky6] NVARCHAR(200)
)
GO

CREATE TABLE dbo.[SYS_NguoiDung] (
    [UserID] NVARCHAR(50) NOT NULL PRIMARY KEY,
    [UserName] NVARCHAR(50) NOT NULL,
    [Password] NVARCHAR(256),
    [FullName] NVARCHAR(200),
    [ID_khoa] INT,
    [ID_Bomon] INT,
    [ID_dv] INT,
    [ID_phong] INT,
    [dsID_lop] NVARCHAR(MAX),
    [dsID_dt] NVARCHAR(MAX),
    [Active] BIT NOT NULL DEFAULT 1
)
GO

CREATE TABLE dbo.[SYS_NguoiDungCoVanHocTap] (
    [Ma_sv] NVARCHAR(200),
    [UserName] NVARCHAR(200)
)
GO

CREATE TABLE dbo.[SYS_NguoiDungVaiTro] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_vai_tro] INT,
    [UserID] NVARCHAR(50)
)
GO

CREATE TABLE dbo.[SYS_Quyen] (
    [ID_quyen] INT NOT NULL PRIMARY KEY,
    [ID_phan_he] INT,
    [Ten_quyen] NVARCHAR(200)
)
GO

CREATE TABLE dbo.[SYS_SuKienNguoiDung] (
    [ID_su_kien] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Chuc_nang] NVARCHAR(200),
    [ID_phan_he] INT,
    [Thoi_diem] DATETIME,
    [Su_kien] INT,
    [UserName] NVARCHAR(50),
    [May_tram] NVARCHAR(50),
    [Noi_dung] NVARCHAR(MAX)
)
GO

CREATE TABLE dbo.[SYS_ThamSoHeThong] (
    [ID_tham_so] NVARCHAR(100) NOT NULL PRIMARY KEY,
    [Active] BIT DEFAULT 0,
    [Ghi_chu] NVARCHAR(500),
    [Gia_tri] NVARCHAR(500),
    [ID_ph] INT,
    [Ten_tham_so] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[SYS_VaiTro] (
    [ID_vai_tro] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ten_vai_tro] NVARCHAR(200)
)
GO

CREATE TABLE dbo.[SYS_VaiTroQuyen] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_quyen] INT,
    [ID_vai_tro] INT,
    [Them] BIT DEFAULT 0,
    [Xem] BIT DEFAULT 0,
    [Sua] BIT DEFAULT 0,
    [Xoa] BIT DEFAULT 0,
    [In_an] BIT DEFAULT 0
)
GO

CREATE TABLE dbo.[TCT_ChonDoiTuongThi_MonChuaChon_FieldName] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Caption] NVARCHAR(500),
    [FieldName] NVARCHAR(200),
    [isActive] BIT DEFAULT 0,
    [isEdit] BIT DEFAULT 0,
    [TT] INT,
    [UserID] NVARCHAR(50)
)
GO

CREATE TABLE dbo.[TCT_ChonDoiTuongThi_MonDaChon_FieldName] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Caption] NVARCHAR(500),
    [FieldName] NVARCHAR(200),
    [isActive] BIT DEFAULT 0,
    [isEdit] BIT DEFAULT 0,
    [TT] INT,
    [UserID] NVARCHAR(50)
)
GO

CREATE TABLE dbo.[TCT_DotThi] (
    [ID_dot_thi] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Den_ngay] DATETIME,
    [Hoc_ky] INT,
    [ID_cb_pham_vi] NVARCHAR(MAX),
    [ID_cb_tao] NVARCHAR(50),
    [Lan_thi] INT,
    [Mo_ta] NVARCHAR(MAX),
    [Nam_hoc] NVARCHAR(200),
    [Ten_dot] NVARCHAR(500),
    [Tu_ngay] DATETIME,
    [Gan_cb_tu_ngay] DATETIME,
    [Gan_cb_den_ngay] DATETIME,
    [Cho_phep_gan_cb] BIT DEFAULT 0,
    [Dang_ky_thi_tu_ngay] DATETIME,
    [Dang_ky_thi_den_ngay] DATETIME,
    [Cho_phep_dang_ky_thi] BIT DEFAULT 0,
    [Dang_ky_phuc_khao_tu_ngay] DATETIME,
    [Dang_ky_phuc_khao_den_ngay] DATETIME,
    [Cho_phep_dang_ky_phuc_khao] BIT DEFAULT 0,
    [Nhap_ket_qua_thi_tu_ngay] DATETIME,
    [Nhap_ket_qua_thi_den_ngay] DATETIME,
    [Cho_phep_nhap_ket_qua_thi] BIT DEFAULT 0,
    [ID_nguon_du_lieu] INT
)
GO

CREATE TABLE dbo.[TCT_DotThi_CanBoCoiThiDuKien] (
    [ID_gan_cb] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_bm] INT,
    [ID_dot_thi] INT,
    [ID_he] INT,
    [ID_khoa] INT,
    [Ngay_thi] DATETIME,
    [So_luong] INT,
    [Tiet] INT
)
GO

CREATE TABLE dbo.[TCT_DotThi_CanBoCoiThiDuKienChiTiet] (
    [ID_gan_cb_ct] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_cb] NVARCHAR(50),
    [ID_gan_du_kien] INT
)
GO

CREATE TABLE dbo.[TCT_DotThi_CanBoCoiThiDuKienDonVi] (
    [ID_gan_du_kien] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_dv] INT,
    [ID_gan_cb] INT,
    [So_luong] INT
)
GO

CREATE TABLE dbo.[TCT_DotThi_CanBoCoiThiDuKienDonVi_DinhMuc] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_dot_thi] INT,
    [ID_dv] INT,
    [So_luong] INT
)
GO

CREATE TABLE dbo.[TCT_DotThi_DuKienMoPhong] (
    [ID_dot_thi_du_kien] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Group] INT,
    [ID_dot_thi] INT,
    [ID_mons] NVARCHAR(MAX),
    [ID_nguon_du_lieu] INT DEFAULT 0,
    [ID_thanh_phan_thi] INT,
    [isGen] BIT DEFAULT 0,
    [isLock] BIT DEFAULT 0,
    [Si_so_max] INT,
    [So_luong_phong] INT
)
GO

CREATE TABLE dbo.[TCT_DotThi_Mon] (
    [ID_dot_thi_mon] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Group] INT,
    [ID_dot_thi] INT,
    [ID_hinh_thuc] INT,
    [ID_lop_tc] INT,
    [ID_mon] INT,
    [ID_nguon_du_lieu] INT DEFAULT 0,
    [ID_thanh_phan_thi] INT,
    [Khoa_hocs] NVARCHAR(MAX),
    [Pham_vi_mon] NVARCHAR(200),
    [So_phut_thi] INT,
    [So_tin_chi] FLOAT,
    [Ngay_ket_thuc] DATETIME
)
GO

CREATE TABLE dbo.[TCT_DotThi_Phong] (
    [ID_dot_thi_phong] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ghi_chu] NVARCHAR(500),
    [Group] INT,
    [ID_cb_coi_thi1] NVARCHAR(50),
    [ID_cb_coi_thi2] NVARCHAR(50),
    [ID_cb_giam_sat_thi] NVARCHAR(50),
    [ID_cb_ho_tro] NVARCHAR(50),
    [ID_cb_thu_ky_thi] NVARCHAR(50),
    [ID_co_so] INT,
    [ID_dot_thi] INT,
    [ID_lop_tcs] NVARCHAR(MAX),
    [ID_lops] NVARCHAR(MAX),
    [ID_mons] NVARCHAR(MAX),
    [ID_phong] INT,
    [ID_thanh_phan_thi] INT,
    [isEdit] BIT DEFAULT 0,
    [Khoa_hocs] NVARCHAR(MAX),
    [Ngay_thi] DATETIME,
    [Si_so] INT,
    [So_tiet] INT,
    [Ten_co_so] NVARCHAR(500),
    [Ten_lop_hps] NVARCHAR(MAX),
    [Ten_lops] NVARCHAR(MAX),
    [Ten_phong] NVARCHAR(500),
    [Tu_ngay_dk] DATETIME,
    [Tu_tiet] INT
)
GO

CREATE TABLE dbo.[TCT_DotThi_ThiSinh] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Dot_hoc_diem] INT,
    [Ghi_chu] NVARCHAR(500),
    [Hoc_ky_diem] INT,
    [ID_dot_thi_phong] INT,
    [ID_loai_doi_tuong_thi] INT,
    [ID_sv] NVARCHAR(50),
    [Nam_hoc_diem] NVARCHAR(200),
    [SBD] NVARCHAR(50)
)
GO

CREATE TABLE dbo.[TCT_DsDoiTuongDuThi] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Dot_hoc] INT,
    [Duyet] BIT DEFAULT 0,
    [Hoc_ky] INT,
    [ID_dot_thi] INT,
    [ID_loai_doi_tuong_thi] INT,
    [ID_lop_tc] INT,
    [ID_mon] INT,
    [ID_sv] NVARCHAR(50),
    [Ly_do] NVARCHAR(500),
    [Nam_hoc] NVARCHAR(200),
    [Noi_dung] NVARCHAR(MAX),
    [Ghi_chu] NVARCHAR(500),
    [So_tin_chi] FLOAT
)
GO

CREATE TABLE dbo.[TCT_KyHieuGioThi] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Den_tiet] INT,
    [Ky_hieu] NVARCHAR(200),
    [Mo_ta] NVARCHAR(MAX),
    [So_tiet] INT,
    [Tu_tiet] INT
)
GO

CREATE TABLE dbo.[TCT_PhanLoaiDoiTuongThi] (
    [ID_loai_doi_tuong_thi] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ky_hieu] NVARCHAR(200),
    [Ten_loai_doi_tuong] NVARCHAR(500)
)
GO

CREATE TABLE dbo.[TCT_XepLichThiFieldName] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Caption] NVARCHAR(500),
    [FieldName] NVARCHAR(200),
    [isActive] BIT DEFAULT 0,
    [isEdit] BIT DEFAULT 0,
    [TT] INT,
    [UserID] NVARCHAR(50)
)
GO

CREATE TABLE dbo.[TGQuyDoiHeSo] (
    [ID_he_so] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Nam_hoc] NVARCHAR(20),
    [Tu_sinh_vien] INT,
    [Den_sinh_vien] INT,
    [He_so] FLOAT
)
GO
