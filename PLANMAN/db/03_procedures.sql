-- PLANMAN schema: stored procedures, worked out from their callers (parameters passed, columns read).
-- Insert procedures return the new key as the first value of their result (Connect.ExecuteSP).

-- ===== Year / term plans =====
CREATE PROCEDURE dbo.PLan_KeHoachTuan_loadByHocKyNamHoc @Hoc_ky INT = NULL, @Nam_hoc NVARCHAR(20) = NULL, @Ky_dang_ky INT = NULL
AS
BEGIN
    DECLARE @Tu_tuan INT, @Den_tuan INT
    IF ISNULL(@Ky_dang_ky, 0) > 0
        SELECT @Tu_tuan = Tu_tuan, @Den_tuan = Den_tuan FROM dbo.PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = @Ky_dang_ky
    IF @Tu_tuan IS NULL
        SELECT @Tu_tuan = Tu_tuan, @Den_tuan = Den_tuan FROM dbo.PLAN_KeHoachKy WHERE Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc
    SELECT a.ID_kh_tuan, a.ID_kh, a.Tuan_thu, a.Tu_ngay, a.Den_ngay, b.Nam_hoc, ROW_NUMBER() OVER (ORDER BY a.Tuan_thu) AS Tuan_thu_trong_dot
    FROM dbo.PLAN_KeHoachTuan a JOIN dbo.PLAN_KeHoachNam b ON b.ID_kh = a.ID_kh
    WHERE b.Nam_hoc = @Nam_hoc AND (@Tu_tuan IS NULL OR a.Tuan_thu BETWEEN @Tu_tuan AND @Den_tuan)
    ORDER BY a.Tuan_thu
END
GO

CREATE PROCEDURE dbo.PLAN_KeHoachTuan_LoadByID @ID_kh_tuan INT
AS
BEGIN
    SELECT a.ID_kh_tuan, a.ID_kh, a.Tuan_thu, a.Tu_ngay, a.Den_ngay, b.Nam_hoc
    FROM dbo.PLAN_KeHoachTuan a JOIN dbo.PLAN_KeHoachNam b ON b.ID_kh = a.ID_kh
    WHERE a.ID_kh_tuan = @ID_kh_tuan
END
GO

CREATE PROCEDURE dbo.PLAN_KeHoachTuan_SelectByNamHoc @Nam_hoc NVARCHAR(20)
AS
BEGIN
    SELECT a.ID_kh_tuan, a.ID_kh, a.Tuan_thu, a.Tu_ngay, a.Den_ngay, b.Nam_hoc
    FROM dbo.PLAN_KeHoachTuan a JOIN dbo.PLAN_KeHoachNam b ON b.ID_kh = a.ID_kh
    WHERE b.Nam_hoc = @Nam_hoc
    ORDER BY a.Tuan_thu
END
GO

CREATE PROCEDURE dbo.PLAN_KeHoachMon_LoadByBoMon @Hoc_ky INT, @Nam_hoc NVARCHAR(20), @ID_bm INT = 0
AS
BEGIN
    SELECT a.*, a.Tong_so_tiet AS Tong_tiet, l.Ten_lop, l.Khoa_hoc, l.ID_chuyen_nganh, cn.Chuyen_nganh, l.Ca_hoc, l.So_sv AS Si_so,
           m.Ky_hieu, m.Ten_mon, m.So_hoc_trinh AS Tin_chi, bm.Bo_mon, k.Ten_khoa, gv.Ma_cb, gv.Ho_ten, cs.Ma_co_so, ph.So_phong, lg.Ten_lop_ghep
    FROM dbo.PLAN_KeHoachMon a
    JOIN dbo.STU_Lop l ON l.ID_lop = a.ID_lop
    JOIN dbo.dmMonHoc m ON m.ID_mon = a.ID_mon
    LEFT JOIN dbo.dmBoMon bm ON bm.ID_bm = m.ID_bm
    LEFT JOIN dbo.dmKhoa k ON k.ID_khoa = l.ID_khoa
    LEFT JOIN dbo.dmChuyenNganh cn ON cn.ID_chuyen_nganh = l.ID_chuyen_nganh
    LEFT JOIN dbo.PLAN_GiaoVien gv ON gv.ID_cb = a.ID_cb
    LEFT JOIN dbo.dmCoSoDaoTao cs ON cs.ID_co_so = l.ID_co_so_dt
    LEFT JOIN dbo.dmPhongHoc ph ON ph.ID_phong = a.ID_phong_hoc
    LEFT JOIN dbo.Plan_LopGhep lg ON lg.ID_lop_ghep = a.ID_lop_ghep
    WHERE a.Hoc_ky = @Hoc_ky AND a.Nam_hoc = @Nam_hoc AND (ISNULL(@ID_bm, 0) = 0 OR m.ID_bm = @ID_bm)
    ORDER BY l.Ten_lop, a.STT_mon
END
GO

CREATE PROCEDURE dbo.PLAN_KeHoachMonChiTiet_LoadByBoMon @Hoc_ky INT, @Nam_hoc NVARCHAR(20), @ID_bm INT = 0
AS
BEGIN
    SELECT a.*, ISNULL(a.So_tiet, ISNULL(a.So_tiet_ly_thuyet, 0) + ISNULL(a.So_tiet_thuc_hanh, 0)) AS Tong_tiet, t.Tuan_thu, b.ID_lop, b.ID_mon
    FROM dbo.PLAN_KehoachMonChiTiet a
    JOIN dbo.PLAN_KeHoachMon b ON b.ID_kh_mon = a.ID_kh_mon
    JOIN dbo.dmMonHoc m ON m.ID_mon = b.ID_mon
    LEFT JOIN dbo.PLAN_KeHoachTuan t ON t.ID_kh_tuan = a.ID_kh_tuan
    WHERE b.Hoc_ky = @Hoc_ky AND b.Nam_hoc = @Nam_hoc AND (ISNULL(@ID_bm, 0) = 0 OR m.ID_bm = @ID_bm)
END
GO

CREATE PROCEDURE dbo.PLAN_KehoachMonChiTiet_Thi_LoadByHocKy @Hoc_ky INT, @Nam_hoc NVARCHAR(20), @ID_bo_mon INT = 0
AS
BEGIN
    SELECT a.*, t.Tuan_thu, b.ID_lop, b.ID_mon, b.Ly_thuyet, b.Thuc_hanh, b.Tong_so_tiet AS Tong_tiet, l.Ten_lop, l.Khoa_hoc,
           m.Ky_hieu, m.Ten_mon, m.ID_bm, bm.Bo_mon
    FROM dbo.PLAN_KehoachMonChiTiet a
    JOIN dbo.PLAN_KeHoachMon b ON b.ID_kh_mon = a.ID_kh_mon
    JOIN dbo.STU_Lop l ON l.ID_lop = b.ID_lop
    JOIN dbo.dmMonHoc m ON m.ID_mon = b.ID_mon
    LEFT JOIN dbo.dmBoMon bm ON bm.ID_bm = m.ID_bm
    LEFT JOIN dbo.PLAN_KeHoachTuan t ON t.ID_kh_tuan = a.ID_kh_tuan
    WHERE b.Hoc_ky = @Hoc_ky AND b.Nam_hoc = @Nam_hoc AND (ISNULL(@ID_bo_mon, 0) = 0 OR m.ID_bm = @ID_bo_mon)
END
GO

CREATE PROCEDURE dbo.PLAN_KeHoachMon_Insert @Hoc_ky INT = NULL, @Nam_hoc NVARCHAR(20) = NULL, @ID_lop INT = NULL, @ID_mon INT = NULL,
    @Ly_thuyet FLOAT = NULL, @Thuc_hanh FLOAT = NULL, @Bai_tap FLOAT = NULL, @Bai_tap_lon FLOAT = NULL, @Thuc_tap FLOAT = NULL,
    @So_hoc_trinh FLOAT = NULL, @So_top INT = NULL, @STT_mon INT = NULL, @So_lop_LT INT = NULL
AS
BEGIN
    INSERT INTO dbo.PLAN_KeHoachMon (Hoc_ky, Nam_hoc, ID_lop, ID_mon, Ly_thuyet, Thuc_hanh, Bai_tap, Bai_tap_lon, Thuc_tap, So_hoc_trinh, So_top, STT_mon, So_lop_lt, Tong_so_tiet)
    VALUES (@Hoc_ky, @Nam_hoc, @ID_lop, @ID_mon, @Ly_thuyet, @Thuc_hanh, @Bai_tap, @Bai_tap_lon, @Thuc_tap, @So_hoc_trinh, @So_top, @STT_mon, @So_lop_LT,
            ISNULL(@Ly_thuyet, 0) + ISNULL(@Thuc_hanh, 0) + ISNULL(@Bai_tap, 0) + ISNULL(@Bai_tap_lon, 0) + ISNULL(@Thuc_tap, 0))
    SELECT SCOPE_IDENTITY() AS ID_kh_mon
END
GO

-- Version 3: one plan row per class, subject and group (STT_Nhom); an existing row is reused.
CREATE PROCEDURE dbo.PLAN_KeHoachMon_Insert_v3 @Hoc_ky INT = NULL, @Nam_hoc NVARCHAR(20) = NULL, @ID_lop INT = NULL, @ID_mon INT = NULL,
    @Ly_thuyet FLOAT = NULL, @Thuc_hanh FLOAT = NULL, @Bai_tap FLOAT = NULL, @Bai_tap_lon FLOAT = NULL, @Thuc_tap FLOAT = NULL,
    @So_hoc_trinh FLOAT = NULL, @So_top INT = NULL, @STT_mon INT = NULL, @So_lop_LT INT = NULL, @STT_Nhom INT = NULL
AS
BEGIN
    DECLARE @ID INT
    SET @ID = (SELECT TOP 1 ID_kh_mon FROM dbo.PLAN_KeHoachMon WHERE Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc AND ID_lop = @ID_lop
               AND ID_mon = @ID_mon AND ISNULL(STT_Nhom, 0) = ISNULL(@STT_Nhom, 0))
    IF @ID IS NULL
    BEGIN
        INSERT INTO dbo.PLAN_KeHoachMon (Hoc_ky, Nam_hoc, ID_lop, ID_mon, Ly_thuyet, Thuc_hanh, Bai_tap, Bai_tap_lon, Thuc_tap, So_hoc_trinh, So_top, STT_mon, So_lop_lt, STT_Nhom, Tong_so_tiet)
        VALUES (@Hoc_ky, @Nam_hoc, @ID_lop, @ID_mon, @Ly_thuyet, @Thuc_hanh, @Bai_tap, @Bai_tap_lon, @Thuc_tap, @So_hoc_trinh, @So_top, @STT_mon, @So_lop_LT, @STT_Nhom,
                ISNULL(@Ly_thuyet, 0) + ISNULL(@Thuc_hanh, 0) + ISNULL(@Bai_tap, 0) + ISNULL(@Bai_tap_lon, 0) + ISNULL(@Thuc_tap, 0))
        SET @ID = SCOPE_IDENTITY()
    END
    SELECT @ID AS ID_kh_mon
END
GO

-- Copies a plan row (without its weekly detail) and returns the copy's key.
CREATE PROCEDURE dbo.Plan_KeHoachMon_Insert_byID_kh_mon @ID_kh_mon INT
AS
BEGIN
    INSERT INTO dbo.PLAN_KeHoachMon (Hoc_ky, Nam_hoc, ID_lop, ID_mon, Ly_thuyet, Thuc_hanh, Bai_tap, Bai_tap_lon, Thuc_tap, So_hoc_trinh, So_top, STT_mon,
        So_lop_lt, STT_Nhom, Tong_so_tiet, ID_cb, ID_hinh_thuc, ID_phong_hoc, Fix)
    SELECT Hoc_ky, Nam_hoc, ID_lop, ID_mon, Ly_thuyet, Thuc_hanh, Bai_tap, Bai_tap_lon, Thuc_tap, So_hoc_trinh, So_top, STT_mon,
        So_lop_lt, STT_Nhom, Tong_so_tiet, ID_cb, ID_hinh_thuc, ID_phong_hoc, Fix
    FROM dbo.PLAN_KeHoachMon WHERE ID_kh_mon = @ID_kh_mon
    SELECT SCOPE_IDENTITY() AS ID_kh_mon
END
GO

-- Weekly periods of a plan row; the week's row is replaced when it exists.
CREATE PROCEDURE dbo.PLAN_KehoachMonChiTiet_Insert @ID_kh_tuan INT, @ID_kh_mon INT, @So_tiet_ly_thuyet INT = NULL, @So_tiet_thuc_hanh INT = NULL,
    @Phan_doan INT = NULL, @Ghi_chu NVARCHAR(500) = NULL
AS
BEGIN
    DELETE FROM dbo.PLAN_KehoachMonChiTiet WHERE ID_kh_mon = @ID_kh_mon AND ID_kh_tuan = @ID_kh_tuan AND ISNULL(Phan_doan, 0) = ISNULL(@Phan_doan, 0)
    INSERT INTO dbo.PLAN_KehoachMonChiTiet (ID_kh_tuan, ID_kh_mon, So_tiet_ly_thuyet, So_tiet_thuc_hanh, So_tiet, Phan_doan, Ghi_chu)
    VALUES (@ID_kh_tuan, @ID_kh_mon, @So_tiet_ly_thuyet, @So_tiet_thuc_hanh, ISNULL(@So_tiet_ly_thuyet, 0) + ISNULL(@So_tiet_thuc_hanh, 0), @Phan_doan, @Ghi_chu)
    SELECT SCOPE_IDENTITY() AS ID_kh_mon_ct
END
GO

-- Removes a plan row with its weekly detail and the credit classes made from it in the registration term.
CREATE PROCEDURE dbo.PLAN_KeHoachMon_Delete_Also_LopTinChi @ID_kh_mon INT, @Ky_dang_ky INT = NULL
AS
BEGIN
    DELETE FROM dbo.PLAN_SukiensTinChi_TC WHERE ID_lop_tc IN (SELECT a.ID_lop_tc FROM dbo.PLAN_LopTinChi_TC a
        JOIN dbo.PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc WHERE a.ID_kh_mon = @ID_kh_mon AND (ISNULL(@Ky_dang_ky, 0) = 0 OR b.Ky_dang_ky = @Ky_dang_ky))
    DELETE FROM dbo.PLAN_LopTinChi_TC WHERE ID_kh_mon = @ID_kh_mon AND ID_mon_tc IN (SELECT ID_mon_tc FROM dbo.PLAN_MonTinChi_TC
        WHERE ISNULL(@Ky_dang_ky, 0) = 0 OR Ky_dang_ky = @Ky_dang_ky)
    DELETE FROM dbo.PLAN_KehoachMonChiTiet WHERE ID_kh_mon = @ID_kh_mon
    DELETE FROM dbo.PLAN_LopGhepChiTiet WHERE ID_kh_mon = @ID_kh_mon
    DELETE FROM dbo.PLAN_KeHoachMon WHERE ID_kh_mon = @ID_kh_mon
END
GO

-- ===== Training programmes and classes =====
CREATE PROCEDURE dbo.Plan_chuongtrinhdaotao_loadall_lop
AS
BEGIN
    SELECT l.ID_lop, l.Ten_lop, l.Khoa_hoc, l.Nien_khoa, l.Ra_truong, l.ID_he, l.ID_khoa,
           l.ID_chuyen_nganh, l.ID_co_so_dt, l.So_sv, l.ID_dt, h.Ten_he, k.Ten_khoa, cn.Chuyen_nganh
    FROM dbo.STU_Lop l
    LEFT JOIN dbo.dmHe h ON h.ID_he = l.ID_he
    LEFT JOIN dbo.dmKhoa k ON k.ID_khoa = l.ID_khoa
    LEFT JOIN dbo.dmChuyenNganh cn ON cn.ID_chuyen_nganh = l.ID_chuyen_nganh
    ORDER BY l.Khoa_hoc, l.Ten_lop
END
GO

-- Subjects each class studies in the given term, from its programme.
CREATE PROCEDURE dbo.Plan_chuongtrinhdaotao_loadmon_lop_byhocky @Hoc_ky INT, @Nam_hoc NVARCHAR(20)
AS
BEGIN
    SELECT l.ID_lop, l.Ten_lop, l.Khoa_hoc, ct.ID_dt, ct.ID_mon, m.Ky_hieu, m.Ten_mon, m.ID_bm, ct.Ly_thuyet, ct.Thuc_hanh, ct.Bai_tap, ct.Bai_tap_lon,
           ct.Thuc_tap, ct.So_hoc_trinh, ct.STT_mon, ct.Ky_thu, ct.Tu_chon
    FROM dbo.STU_Lop l
    JOIN dbo.PLAN_ChuongTrinhDaoTaoChiTiet ct ON ct.ID_dt = l.ID_dt
    JOIN dbo.dmMonHoc m ON m.ID_mon = ct.ID_mon
    WHERE l.Ra_truong = 0 AND ct.Ky_thu = dbo.Get_KyThuByHocKyNamHoc(@Hoc_ky, @Nam_hoc, l.Nien_khoa)
    ORDER BY l.Ten_lop, ct.STT_mon
END
GO

CREATE PROCEDURE dbo.Plan_chuongtrinhdaotao_loadmonbyhocky @Hoc_ky INT, @Nam_hoc NVARCHAR(20)
AS
BEGIN
    SELECT DISTINCT ct.ID_mon, m.Ky_hieu, m.Ten_mon, m.ID_bm, ct.Ly_thuyet, ct.Thuc_hanh, ct.Bai_tap, ct.Bai_tap_lon, ct.Thuc_tap, ct.So_hoc_trinh
    FROM dbo.STU_Lop l
    JOIN dbo.PLAN_ChuongTrinhDaoTaoChiTiet ct ON ct.ID_dt = l.ID_dt
    JOIN dbo.dmMonHoc m ON m.ID_mon = ct.ID_mon
    WHERE l.Ra_truong = 0 AND ct.Ky_thu = dbo.Get_KyThuByHocKyNamHoc(@Hoc_ky, @Nam_hoc, l.Nien_khoa)
END
GO

CREATE PROCEDURE dbo.PLAN_ChuongTrinhDaoTao_PhongHocUT_LoadAll
AS
BEGIN
    SELECT a.ID_dt, a.ID_he, a.ID_khoa, a.Khoa_hoc, a.ID_chuyen_nganh, h.Ten_he, k.Ten_khoa, cn.Chuyen_nganh, u.ID_phong, p.So_phong
    FROM dbo.PLAN_ChuongTrinhDaoTao a
    LEFT JOIN dbo.dmHe h ON h.ID_he = a.ID_he
    LEFT JOIN dbo.dmKhoa k ON k.ID_khoa = a.ID_khoa
    LEFT JOIN dbo.dmChuyenNganh cn ON cn.ID_chuyen_nganh = a.ID_chuyen_nganh
    LEFT JOIN dbo.PLAN_ChuongTrinhDaoTao_PhongHocUT u ON u.ID_dt = a.ID_dt
    LEFT JOIN dbo.dmPhongHoc p ON p.ID_phong = u.ID_phong
    ORDER BY a.Khoa_hoc, k.Ten_khoa
END
GO

-- Rows when the credit class's subject is elective in the student's programme.
CREATE PROCEDURE dbo.PLAN_ChuongTrinhDaoTao_KiemTraTuChon @ID_sv NVARCHAR(50), @ID_lop_Tc INT
AS
BEGIN
    SELECT ct.ID_dt, ct.ID_mon, ct.Nhom_tu_chon
    FROM dbo.STU_DanhSach s
    JOIN dbo.STU_Lop l ON l.ID_lop = s.ID_lop
    JOIN dbo.PLAN_ChuongTrinhDaoTaoChiTiet ct ON ct.ID_dt = l.ID_dt
    WHERE s.ID_sv = @ID_sv AND ct.Tu_chon = 1
      AND ct.ID_mon IN (SELECT b.ID_mon FROM dbo.PLAN_LopTinChi_TC a JOIN dbo.PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc WHERE a.ID_lop_tc = @ID_lop_Tc)
END
GO

CREATE PROCEDURE dbo.PLAN_STU_He_LoadAll
AS
BEGIN
    SELECT ID_he, Ma_he, Ten_he, Ten_bac_hoc, Quy_che FROM dbo.dmHe ORDER BY Ten_he
END
GO

CREATE PROCEDURE dbo.dmHe_LoadAll
AS
BEGIN
    SELECT ID_he, Ma_he, Ten_he, Ten_bac_hoc, Quy_che FROM dbo.dmHe ORDER BY Ten_he
END
GO

-- Faculties that have classes of the given level and cohort (0: any).
CREATE PROCEDURE dbo.PLAN_STU_Khoa_LoadAll @ID_he INT = 0, @Khoa_hoc INT = 0
AS
BEGIN
    SELECT k.ID_khoa, k.Ma_khoa, k.Ten_khoa FROM dbo.dmKhoa k
    WHERE (ISNULL(@ID_he, 0) = 0 AND ISNULL(@Khoa_hoc, 0) = 0)
       OR EXISTS (SELECT * FROM dbo.STU_Lop l WHERE l.ID_khoa = k.ID_khoa AND (ISNULL(@ID_he, 0) = 0 OR l.ID_he = @ID_he) AND (ISNULL(@Khoa_hoc, 0) = 0 OR l.Khoa_hoc = @Khoa_hoc))
    ORDER BY k.Ten_khoa
END
GO

CREATE PROCEDURE dbo.dmKhoa_LoadAll @ID_he INT = 0, @Khoa_hoc INT = 0
AS
BEGIN
    SELECT k.ID_khoa, k.Ma_khoa, k.Ten_khoa FROM dbo.dmKhoa k
    WHERE (ISNULL(@ID_he, 0) = 0 AND ISNULL(@Khoa_hoc, 0) = 0)
       OR EXISTS (SELECT * FROM dbo.STU_Lop l WHERE l.ID_khoa = k.ID_khoa AND (ISNULL(@ID_he, 0) = 0 OR l.ID_he = @ID_he) AND (ISNULL(@Khoa_hoc, 0) = 0 OR l.Khoa_hoc = @Khoa_hoc))
    ORDER BY k.Ten_khoa
END
GO

CREATE PROCEDURE dbo.STU_KhoaHoc_LoadAll @ID_he INT = 0, @ID_khoa INT = 0
AS
BEGIN
    SELECT DISTINCT Khoa_hoc FROM dbo.STU_Lop
    WHERE (ISNULL(@ID_he, 0) = 0 OR ID_he = @ID_he) AND (ISNULL(@ID_khoa, 0) = 0 OR ID_khoa = @ID_khoa)
    ORDER BY Khoa_hoc
END
GO

CREATE PROCEDURE dbo.dmKhoaHoc_LoadAll @ID_he INT = 0, @ID_khoa INT = 0
AS
BEGIN
    SELECT DISTINCT Khoa_hoc FROM dbo.STU_Lop
    WHERE (ISNULL(@ID_he, 0) = 0 OR ID_he = @ID_he) AND (ISNULL(@ID_khoa, 0) = 0 OR ID_khoa = @ID_khoa)
    ORDER BY Khoa_hoc
END
GO

CREATE PROCEDURE dbo.PLAN_STU_ChuyeNganh_LoadAll @ID_he INT = 0, @ID_khoa INT = 0, @Khoa_hoc INT = 0
AS
BEGIN
    SELECT cn.ID_chuyen_nganh, cn.Ma_chuyen_nganh, cn.Chuyen_nganh, cn.ID_nganh FROM dbo.dmChuyenNganh cn
    WHERE (ISNULL(@ID_he, 0) = 0 AND ISNULL(@ID_khoa, 0) = 0 AND ISNULL(@Khoa_hoc, 0) = 0)
       OR EXISTS (SELECT * FROM dbo.STU_Lop l WHERE l.ID_chuyen_nganh = cn.ID_chuyen_nganh AND (ISNULL(@ID_he, 0) = 0 OR l.ID_he = @ID_he)
                  AND (ISNULL(@ID_khoa, 0) = 0 OR l.ID_khoa = @ID_khoa) AND (ISNULL(@Khoa_hoc, 0) = 0 OR l.Khoa_hoc = @Khoa_hoc))
    ORDER BY cn.Chuyen_nganh
END
GO

CREATE PROCEDURE dbo.STU_Lop_LoadAll_CoSo @ID_he INT = 0, @ID_khoa INT = 0, @Khoa_hoc INT = 0, @ID_chuyen_nganh INT = 0, @ID_co_so INT = 0
AS
BEGIN
    SELECT l.ID_lop, l.Ten_lop, l.Khoa_hoc, l.Nien_khoa, l.ID_he, l.ID_khoa, l.ID_chuyen_nganh, l.ID_co_so_dt, l.ID_dt, l.So_sv, l.Ca_hoc, l.Ra_truong
    FROM dbo.STU_Lop l
    WHERE (ISNULL(@ID_he, 0) = 0 OR l.ID_he = @ID_he) AND (ISNULL(@ID_khoa, 0) = 0 OR l.ID_khoa = @ID_khoa)
      AND (ISNULL(@Khoa_hoc, 0) = 0 OR l.Khoa_hoc = @Khoa_hoc) AND (ISNULL(@ID_chuyen_nganh, 0) = 0 OR l.ID_chuyen_nganh = @ID_chuyen_nganh)
      AND (ISNULL(@ID_co_so, 0) = 0 OR l.ID_co_so_dt = @ID_co_so)
    ORDER BY l.Ten_lop
END
GO

CREATE PROCEDURE dbo.STU_Lop_LoadAll @ID_he INT = 0, @ID_khoa INT = 0, @Khoa_hoc INT = 0, @ID_chuyen_nganh INT = 0
AS
BEGIN
    SELECT l.ID_lop, l.Ten_lop, l.Khoa_hoc, l.Nien_khoa, l.ID_he, l.ID_khoa, l.ID_chuyen_nganh, l.ID_co_so_dt, l.ID_dt, l.So_sv, l.Ca_hoc, l.Ra_truong
    FROM dbo.STU_Lop l
    WHERE (ISNULL(@ID_he, 0) = 0 OR l.ID_he = @ID_he) AND (ISNULL(@ID_khoa, 0) = 0 OR l.ID_khoa = @ID_khoa)
      AND (ISNULL(@Khoa_hoc, 0) = 0 OR l.Khoa_hoc = @Khoa_hoc) AND (ISNULL(@ID_chuyen_nganh, 0) = 0 OR l.ID_chuyen_nganh = @ID_chuyen_nganh)
    ORDER BY l.Ten_lop
END
GO

-- Classes still studying in the given term (not graduated before it).
CREATE PROCEDURE dbo.STU_Lop_LoadAll_TKB @ID_he INT = 0, @ID_khoa INT = 0, @Khoa_hoc INT = 0, @ID_chuyen_nganh INT = 0, @ID_co_so INT = 0,
    @Hoc_ky INT = 0, @Nam_hoc NVARCHAR(20) = NULL
AS
BEGIN
    SELECT l.ID_lop, l.Ten_lop, l.Khoa_hoc, l.Nien_khoa, l.ID_he, l.ID_khoa, l.ID_chuyen_nganh, l.ID_co_so_dt, l.ID_dt, l.So_sv, l.Ca_hoc, l.Ra_truong
    FROM dbo.STU_Lop l
    WHERE (ISNULL(@ID_he, 0) = 0 OR l.ID_he = @ID_he) AND (ISNULL(@ID_khoa, 0) = 0 OR l.ID_khoa = @ID_khoa)
      AND (ISNULL(@Khoa_hoc, 0) = 0 OR l.Khoa_hoc = @Khoa_hoc) AND (ISNULL(@ID_chuyen_nganh, 0) = 0 OR l.ID_chuyen_nganh = @ID_chuyen_nganh)
      AND (ISNULL(@ID_co_so, 0) = 0 OR l.ID_co_so_dt = @ID_co_so)
      AND (LEN(ISNULL(@Nam_hoc, N'')) < 4 OR LEN(ISNULL(l.Nien_khoa, N'')) < 9
           OR CONVERT(INT, LEFT(@Nam_hoc, 4)) < CONVERT(INT, SUBSTRING(l.Nien_khoa, 6, 4)))
    ORDER BY l.Ten_lop
END
GO

-- ===== Teachers and rooms =====
CREATE PROCEDURE dbo.PLAN_GiaoVien_SelectAll
AS
BEGIN
    SELECT CONVERT(BIT, 0) AS Chon, a.ID_cb, a.Ma_cb, a.Ho_ten, a.Ngay_sinh, a.ID_bm, a.id_khoa AS ID_khoa, a.ID_dv, a.Active, a.Dien_thoai,
           bm.Bo_mon, k.Ten_khoa,
           (SELECT COUNT(*) FROM dbo.PLAN_SukiensTinChi_TC s WHERE s.ID_cb = a.ID_cb) AS Tan_suat_ca
    FROM dbo.PLAN_GiaoVien a
    LEFT JOIN dbo.dmBoMon bm ON bm.ID_bm = a.ID_bm
    LEFT JOIN dbo.dmKhoa k ON k.ID_khoa = ISNULL(a.id_khoa, bm.ID_khoa)
    ORDER BY dbo.getName(a.Ho_ten), a.Ho_ten
END
GO

CREATE PROCEDURE dbo.PLAN_PhongHoc_LoadALL
AS
BEGIN
    SELECT a.*, a.ID_phong AS ID_phong_hoc, cs.Ten_co_so, n.Ten_nha, t.Ten_tang, lp.Ten_loai_phong
    FROM dbo.dmPhongHoc a
    LEFT JOIN dbo.dmCoSoDaoTao cs ON cs.ID_co_so = a.ID_co_so
    LEFT JOIN dbo.dmToaNha n ON n.ID_nha = a.ID_nha
    LEFT JOIN dbo.dmTang t ON t.ID_TANG = a.ID_tang
    LEFT JOIN dbo.dmLoaiPhong lp ON lp.ID_loai_phong = a.ID_loai_phong
    ORDER BY a.So_phong
END
GO

CREATE PROCEDURE dbo.TKB_LoadDanhSachPhongHoc @ID_co_so INT = 0, @ID_nha INT = 0, @ID_tang INT = 0
AS
BEGIN
    SELECT a.ID_phong, a.So_phong, a.Suc_chua, a.ID_co_so, a.ID_nha, a.ID_tang, a.ID_loai_phong, cs.Ten_co_so, n.Ten_nha
    FROM dbo.dmPhongHoc a
    LEFT JOIN dbo.dmCoSoDaoTao cs ON cs.ID_co_so = a.ID_co_so
    LEFT JOIN dbo.dmToaNha n ON n.ID_nha = a.ID_nha
    WHERE (ISNULL(@ID_co_so, 0) = 0 OR a.ID_co_so = @ID_co_so) AND (ISNULL(@ID_nha, 0) = 0 OR a.ID_nha = @ID_nha)
      AND (ISNULL(@ID_tang, 0) = 0 OR a.ID_tang = @ID_tang)
    ORDER BY a.So_phong
END
GO

CREATE PROCEDURE dbo.PLAN_PhongHoc_Insert @ID_co_so INT = NULL, @ID_nha INT = NULL, @ID_tang INT = NULL, @So_phong NVARCHAR(200) = NULL,
    @Suc_chua INT = NULL, @So_sv INT = NULL, @ID_loai_phong INT = NULL, @Thiet_bi NVARCHAR(500) = NULL, @Khong_ToChucThi BIT = 0,
    @ID_hinh_thuc INT = NULL, @Khong_XepLichHoc BIT = 0, @Suc_chua_thi INT = NULL, @Ghi_chu NVARCHAR(500) = NULL,
    @isCo_so_thuc_hanh_thuc_tap BIT = 0, @Mo_ta_co_so_thuc_tap NVARCHAR(500) = NULL, @isNgoai_tinh BIT = 0
AS
BEGIN
    INSERT INTO dbo.dmPhongHoc (ID_co_so, ID_nha, ID_tang, So_phong, Suc_chua, So_sv, ID_loai_phong, Thiet_bi, Khong_ToChucThi, ID_hinh_thuc,
        Khong_XepLichHoc, Suc_chua_thi, Ghi_chu, isCo_so_thuc_hanh_thuc_tap, Mo_ta_co_so_thuc_tap, isNgoai_tinh)
    VALUES (@ID_co_so, @ID_nha, @ID_tang, @So_phong, @Suc_chua, @So_sv, @ID_loai_phong, @Thiet_bi, ISNULL(@Khong_ToChucThi, 0), @ID_hinh_thuc,
        ISNULL(@Khong_XepLichHoc, 0), @Suc_chua_thi, @Ghi_chu, ISNULL(@isCo_so_thuc_hanh_thuc_tap, 0), @Mo_ta_co_so_thuc_tap, ISNULL(@isNgoai_tinh, 0))
    SELECT SCOPE_IDENTITY() AS ID_phong
END
GO

CREATE PROCEDURE dbo.PLAN_PhongHoc_Update @ID_phong INT, @ID_co_so INT = NULL, @ID_nha INT = NULL, @ID_tang INT = NULL, @So_phong NVARCHAR(200) = NULL,
    @Suc_chua INT = NULL, @So_sv INT = NULL, @ID_loai_phong INT = NULL, @Thiet_bi NVARCHAR(500) = NULL, @Ghi_chu NVARCHAR(500) = NULL,
    @Khong_ToChucThi BIT = 0, @ID_hinh_thuc INT = NULL, @Khong_XepLichHoc BIT = 0, @Suc_chua_thi INT = NULL,
    @isCo_so_thuc_hanh_thuc_tap BIT = 0, @Mo_ta_co_so_thuc_tap NVARCHAR(500) = NULL, @isNgoai_tinh BIT = 0
AS
BEGIN
    UPDATE dbo.dmPhongHoc SET ID_co_so = @ID_co_so, ID_nha = @ID_nha, ID_tang = @ID_tang, So_phong = @So_phong, Suc_chua = @Suc_chua, So_sv = @So_sv,
        ID_loai_phong = @ID_loai_phong, Thiet_bi = @Thiet_bi, Ghi_chu = @Ghi_chu, Khong_ToChucThi = ISNULL(@Khong_ToChucThi, 0), ID_hinh_thuc = @ID_hinh_thuc,
        Khong_XepLichHoc = ISNULL(@Khong_XepLichHoc, 0), Suc_chua_thi = @Suc_chua_thi, isCo_so_thuc_hanh_thuc_tap = ISNULL(@isCo_so_thuc_hanh_thuc_tap, 0),
        Mo_ta_co_so_thuc_tap = @Mo_ta_co_so_thuc_tap, isNgoai_tinh = ISNULL(@isNgoai_tinh, 0)
    WHERE ID_phong = @ID_phong
END
GO

CREATE PROCEDURE dbo.PLAN_PhongHoc_Delete @ID_phong INT
AS
BEGIN
    DELETE FROM dbo.dmPhongHoc WHERE ID_phong = @ID_phong
END
GO

CREATE PROCEDURE dbo.PLAN_MonHoc_PhongThucHanh_LoadAll
AS
BEGIN
    SELECT m.ID_mon, m.Ky_hieu, m.Ten_mon, u.ID_phong, p.So_phong, p.Suc_chua
    FROM dbo.dmMonHoc m
    LEFT JOIN dbo.PLAN_DM_MonHoc_PhongThucHanh u ON u.ID_mon = m.ID_mon
    LEFT JOIN dbo.dmPhongHoc p ON p.ID_phong = u.ID_phong
    ORDER BY m.Ten_mon
END
GO

CREATE PROCEDURE dbo.PLAN_dmCoSoDaoTao_Insert @ID_co_so INT = NULL, @Ma_co_so NVARCHAR(200) = NULL, @Ten_co_so NVARCHAR(500) = NULL,
    @Dia_chi NVARCHAR(500) = NULL, @Mo_ta_co_so NVARCHAR(MAX) = NULL, @isNgoai_tinh BIT = 0, @isCo_so_thuc_tap BIT = 0
AS
BEGIN
    INSERT INTO dbo.dmCoSoDaoTao (Ma_co_so, Ten_co_so, Dia_chi, Mo_ta_co_so, isNgoai_tinh, isCo_so_thuc_tap)
    VALUES (@Ma_co_so, @Ten_co_so, @Dia_chi, @Mo_ta_co_so, ISNULL(@isNgoai_tinh, 0), ISNULL(@isCo_so_thuc_tap, 0))
    SELECT SCOPE_IDENTITY() AS ID_co_so
END
GO

CREATE PROCEDURE dbo.PLAN_dmCoSoDaoTao_Update @ID_co_so INT, @Ma_co_so NVARCHAR(200) = NULL, @Ten_co_so NVARCHAR(500) = NULL,
    @Dia_chi NVARCHAR(500) = NULL, @Mo_ta_co_so NVARCHAR(MAX) = NULL, @isNgoai_tinh BIT = 0, @isCo_so_thuc_tap BIT = 0
AS
BEGIN
    UPDATE dbo.dmCoSoDaoTao SET Ma_co_so = @Ma_co_so, Ten_co_so = @Ten_co_so, Dia_chi = @Dia_chi, Mo_ta_co_so = @Mo_ta_co_so,
        isNgoai_tinh = ISNULL(@isNgoai_tinh, 0), isCo_so_thuc_tap = ISNULL(@isCo_so_thuc_tap, 0)
    WHERE ID_co_so = @ID_co_so
END
GO

-- ===== Credit classes =====
CREATE PROCEDURE dbo.PLAN_LopTinChi_Load_TongHop_ByKy @Ky_dang_ky INT
AS
BEGIN
    SELECT CONVERT(BIT, 0) AS Chon, a.ID_lop_tc, a.ID_mon_tc, a.ID_kh_mon, a.ID_lops, a.Ten_lop_hp, a.Ten_lop_hp AS Ten_lop_tc, a.STT_lop, a.ID_cb,
           a.Huy_lop, b.ID_mon, b.Ky_dang_ky, m.Ky_hieu, m.Ten_mon, dbo.getTenLopHanhChinhByLopTinChi(a.ID_lop_tc) AS Pham_vi,
           (SELECT COUNT(*) FROM dbo.PLAN_LopTinChi_TC t WHERE t.ID_lop_lt = a.ID_lop_tc AND t.isThuc_hanh = 1) AS So_nhom
    FROM dbo.PLAN_LopTinChi_TC a
    JOIN dbo.PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc
    JOIN dbo.dmMonHoc m ON m.ID_mon = b.ID_mon
    WHERE b.Ky_dang_ky = @Ky_dang_ky
    ORDER BY m.Ten_mon, a.STT_lop
END
GO

CREATE PROCEDURE dbo.PLAN_LopTinChi_TC_LoadBoMon @Ky_dang_ky INT
AS
BEGIN
    SELECT a.ID_lop_tc, a.ID_mon_tc, a.Ten_lop_hp, a.ID_lops, a.ID_cb, a.Huy_lop, a.So_sv_max, b.ID_mon, b.So_tin_chi, m.Ky_hieu, m.Ten_mon,
           m.ID_bm, bm.Bo_mon, bm.ID_khoa, gv.Ma_cb, gv.Ho_ten
    FROM dbo.PLAN_LopTinChi_TC a
    JOIN dbo.PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc
    JOIN dbo.dmMonHoc m ON m.ID_mon = b.ID_mon
    LEFT JOIN dbo.dmBoMon bm ON bm.ID_bm = m.ID_bm
    LEFT JOIN dbo.PLAN_GiaoVien gv ON gv.ID_cb = a.ID_cb
    WHERE b.Ky_dang_ky = @Ky_dang_ky
    ORDER BY bm.Bo_mon, m.Ten_mon, a.STT_lop
END
GO

-- Credit classes of a term that take the given administrative class.
CREATE PROCEDURE dbo.PLAN_LopTinChi_TC_LoadTheoLopHanhChinh @ID_lop INT, @Ky_dang_ky INT
AS
BEGIN
    SELECT a.ID_lop_tc, a.ID_mon_tc, a.Ten_lop_hp AS Ten_lop_tc, a.Ten_lop_hp, a.ID_lops, b.ID_mon, m.Ky_hieu, m.Ten_mon
    FROM dbo.PLAN_LopTinChi_TC a
    JOIN dbo.PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc
    JOIN dbo.dmMonHoc m ON m.ID_mon = b.ID_mon
    WHERE b.Ky_dang_ky = @Ky_dang_ky AND a.Huy_lop = 0
      AND CONVERT(NVARCHAR(20), @ID_lop) IN (SELECT ID_ FROM dbo.SplitString(a.ID_lops, N','))
    ORDER BY m.Ten_mon, a.STT_lop
END
GO

CREATE PROCEDURE dbo.PLAN_LopTinChi_TC_LoadTheoMonTinChi @ID_lop INT, @ID_mon_tc INT
AS
BEGIN
    SELECT a.ID_lop_tc, a.ID_mon_tc, a.Ten_lop_hp AS Ten_lop_tc, a.Ten_lop_hp, a.ID_lops
    FROM dbo.PLAN_LopTinChi_TC a
    WHERE a.ID_mon_tc = @ID_mon_tc AND a.Huy_lop = 0
      AND (ISNULL(@ID_lop, 0) = 0 OR CONVERT(NVARCHAR(20), @ID_lop) IN (SELECT ID_ FROM dbo.SplitString(a.ID_lops, N',')))
    ORDER BY a.STT_lop
END
GO

CREATE PROCEDURE dbo.PLAN_LopTinChi_TC_ChuyenMonTinChi @ID_mon_tc_paste INT, @ID_lop_tc INT
AS
BEGIN
    UPDATE dbo.PLAN_LopTinChi_TC SET ID_mon_tc = @ID_mon_tc_paste WHERE ID_lop_tc = @ID_lop_tc
END
GO

-- Copies a credit subject with its registration scope; returns the copy's key.
CREATE PROCEDURE dbo.PLAN_MonTinChi_TC_Coppy @ID_mon_tc INT
AS
BEGIN
    DECLARE @ID INT
    INSERT INTO dbo.PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky, Ky_hieu_lop_tc, So_tin_chi, So_tin_chi_lt, So_tin_chi_th, He_so, So_tien, Ly_thuyet, Thuc_hanh,
        Bai_tap, Bai_tap_lon, Thuc_tap, Thao_luan, Thi_nghiem, Tu_hoc, Kiem_tra, Tich_hop, Elearning, Tu_chon, Locked, ID_co_so_dao_tao, Ghi_chu, Ngay_dang_ky)
    SELECT ID_mon, Ky_dang_ky, Ky_hieu_lop_tc, So_tin_chi, So_tin_chi_lt, So_tin_chi_th, He_so, So_tien, Ly_thuyet, Thuc_hanh,
        Bai_tap, Bai_tap_lon, Thuc_tap, Thao_luan, Thi_nghiem, Tu_hoc, Kiem_tra, Tich_hop, Elearning, Tu_chon, Locked, ID_co_so_dao_tao, Ghi_chu, Ngay_dang_ky
    FROM dbo.PLAN_MonTinChi_TC WHERE ID_mon_tc = @ID_mon_tc
    SET @ID = SCOPE_IDENTITY()
    INSERT INTO dbo.PLAN_PhamViDangKy_TC (ID_mon_tc, ID_he, ID_khoa, Khoa_hoc, ID_nganh, ID_chuyen_nganh)
    SELECT @ID, ID_he, ID_khoa, Khoa_hoc, ID_nganh, ID_chuyen_nganh FROM dbo.PLAN_PhamViDangKy_TC WHERE ID_mon_tc = @ID_mon_tc
    SELECT @ID AS ID_mon_tc_paste
END
GO

-- Sessions taught on a given day (inspection list). Thu: 0 = Monday .. 6 = Sunday.
CREATE PROCEDURE dbo.PLAN_LopTinChi_TC_SelectThanhTraGiangDay @Ky_dang_ky INT, @Tu_ngay DATETIME
AS
BEGIN
    SELECT a.ID_lop_tc, a.Ten_lop_hp, a.Ten_lop_hp AS Ten_lop, m.Ky_hieu, m.Ten_mon, gv.Ma_cb, gv.Ho_ten, dbo.getName(gv.Ho_ten) AS Ten,
           s.Thu, s.Tiet, s.So_tiet, s.Tu_tuan, s.Den_tuan, s.Tu_ngay, s.Den_ngay, p.So_phong
    FROM dbo.PLAN_SukiensTinChi_TC s
    JOIN dbo.PLAN_LopTinChi_TC a ON a.ID_lop_tc = s.ID_lop_tc
    JOIN dbo.PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc
    JOIN dbo.dmMonHoc m ON m.ID_mon = b.ID_mon
    LEFT JOIN dbo.PLAN_GiaoVien gv ON gv.ID_cb = s.ID_cb
    LEFT JOIN dbo.dmPhongHoc p ON p.ID_phong = s.ID_phong
    WHERE b.Ky_dang_ky = @Ky_dang_ky AND a.Huy_lop = 0 AND @Tu_ngay >= s.Tu_ngay AND @Tu_ngay <= s.Den_ngay
      AND s.Thu = DATEDIFF(DAY, CONVERT(DATETIME, '19000101'), @Tu_ngay) % 7
    ORDER BY s.Tiet, m.Ten_mon
END
GO

-- Sessions of a term that run in the given week.
CREATE PROCEDURE dbo.PLAN_SuKiensTinChi_TC_ThongKe @Ky_dang_ky INT, @Tuan_thu INT
AS
BEGIN
    SELECT s.ID, s.ID_lop_tc, a.Ten_lop_hp, m.Ky_hieu, m.Ten_mon, s.Thu, s.Tiet, s.So_tiet, s.ID_phong, s.ID_cb
    FROM dbo.PLAN_SukiensTinChi_TC s
    JOIN dbo.PLAN_LopTinChi_TC a ON a.ID_lop_tc = s.ID_lop_tc
    JOIN dbo.PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc
    JOIN dbo.dmMonHoc m ON m.ID_mon = b.ID_mon
    WHERE b.Ky_dang_ky = @Ky_dang_ky AND a.Huy_lop = 0 AND @Tuan_thu BETWEEN s.Tu_tuan AND s.Den_tuan
END
GO

CREATE PROCEDURE dbo.PLAN_SuKienTinChi_BoSungKienThuc_Insert @ID_lop_tc INT, @Thu INT = NULL, @Tiet INT = NULL, @ID_phong INT = NULL, @So_tiet INT = NULL,
    @Da_xep_lich BIT = 0, @ID_cb NVARCHAR(50) = NULL, @Loai_tiet INT = NULL, @Tu_tuan INT = NULL, @Den_tuan INT = NULL,
    @Tu_ngay DATETIME = NULL, @Den_ngay DATETIME = NULL, @Ca_hoc INT = NULL
AS
BEGIN
    INSERT INTO dbo.PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, ID_phong, So_tiet, Da_xep_lich, ID_cb, Loai_tiet, Tu_tuan, Den_tuan, Tu_ngay, Den_ngay, Ca_hoc)
    VALUES (@ID_lop_tc, @Thu, @Tiet, @ID_phong, @So_tiet, ISNULL(@Da_xep_lich, 0), @ID_cb, @Loai_tiet, @Tu_tuan, @Den_tuan, @Tu_ngay, @Den_ngay, @Ca_hoc)
    SELECT SCOPE_IDENTITY() AS ID
END
GO

CREATE PROCEDURE dbo.PLAN_SuKienTinChi_BoSungKienThuc_Update @ID INT, @ID_lop_tc INT = NULL, @Thu INT = NULL, @Tiet INT = NULL, @ID_phong INT = NULL,
    @So_tiet INT = NULL, @Da_xep_lich BIT = 0, @ID_cb NVARCHAR(50) = NULL, @Loai_tiet INT = NULL, @Tu_tuan INT = NULL, @Den_tuan INT = NULL,
    @Tu_ngay DATETIME = NULL, @Den_ngay DATETIME = NULL, @Ca_hoc INT = NULL
AS
BEGIN
    UPDATE dbo.PLAN_SukiensTinChi_TC SET ID_lop_tc = ISNULL(@ID_lop_tc, ID_lop_tc), Thu = @Thu, Tiet = @Tiet, ID_phong = @ID_phong, So_tiet = @So_tiet,
        Da_xep_lich = ISNULL(@Da_xep_lich, 0), ID_cb = @ID_cb, Loai_tiet = @Loai_tiet, Tu_tuan = @Tu_tuan, Den_tuan = @Den_tuan,
        Tu_ngay = @Tu_ngay, Den_ngay = @Den_ngay, Ca_hoc = @Ca_hoc
    WHERE ID = @ID
END
GO

-- Registered classes of the student in the term whose sessions clash with those of @ID_lop_tc_dk
-- (same weekday, overlapping periods and dates).
CREATE PROCEDURE dbo.PLAN_ThoiKhoaBieu_LoadLichTrung @ID_sv NVARCHAR(50), @ID_lop_tc_dk INT, @Ky_dang_ky INT
AS
BEGIN
    SELECT DISTINCT d.ID_lop_tc, a.Ten_lop_hp
    FROM dbo.STU_DanhSachLopTinChi d
    JOIN dbo.PLAN_LopTinChi_TC a ON a.ID_lop_tc = d.ID_lop_tc
    JOIN dbo.PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc
    JOIN dbo.PLAN_SukiensTinChi_TC s1 ON s1.ID_lop_tc = d.ID_lop_tc
    JOIN dbo.PLAN_SukiensTinChi_TC s2 ON s2.ID_lop_tc = @ID_lop_tc_dk AND s2.Thu = s1.Thu
         AND s1.Tiet < s2.Tiet + s2.So_tiet AND s2.Tiet < s1.Tiet + s1.So_tiet
         AND s1.Tu_ngay <= s2.Den_ngay AND s2.Tu_ngay <= s1.Den_ngay
    WHERE d.ID_sv = @ID_sv AND d.ID_lop_tc <> @ID_lop_tc_dk AND d.Huy_dang_ky = 0 AND a.Huy_lop = 0 AND b.Ky_dang_ky = @Ky_dang_ky
END
GO

-- ===== Registration =====
CREATE PROCEDURE dbo.STU_DanhSachLopTinChi_CheckTrungLich @ID_sv NVARCHAR(50), @ID_lop_Tc INT, @Ky_dang_ky INT
AS
BEGIN
    SELECT DISTINCT d.ID_lop_tc
    FROM dbo.STU_DanhSachLopTinChi d
    JOIN dbo.PLAN_LopTinChi_TC a ON a.ID_lop_tc = d.ID_lop_tc
    JOIN dbo.PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc
    JOIN dbo.PLAN_SukiensTinChi_TC s1 ON s1.ID_lop_tc = d.ID_lop_tc
    JOIN dbo.PLAN_SukiensTinChi_TC s2 ON s2.ID_lop_tc = @ID_lop_Tc AND s2.Thu = s1.Thu
         AND s1.Tiet < s2.Tiet + s2.So_tiet AND s2.Tiet < s1.Tiet + s1.So_tiet
         AND s1.Tu_ngay <= s2.Den_ngay AND s2.Tu_ngay <= s1.Den_ngay
    WHERE d.ID_sv = @ID_sv AND d.ID_lop_tc <> @ID_lop_Tc AND d.Huy_dang_ky = 0 AND a.Huy_lop = 0 AND b.Ky_dang_ky = @Ky_dang_ky
END
GO

-- Rows when the student already holds a registration for the same subject in the same term.
CREATE PROCEDURE dbo.STU_DanhSachLopTinChi_CheckTonTai @ID_sv NVARCHAR(50), @ID_lop_Tc INT
AS
BEGIN
    SELECT d.ID, d.ID_lop_tc
    FROM dbo.STU_DanhSachLopTinChi d
    JOIN dbo.PLAN_LopTinChi_TC a ON a.ID_lop_tc = d.ID_lop_tc
    JOIN dbo.PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc
    JOIN dbo.PLAN_LopTinChi_TC a2 ON a2.ID_lop_tc = @ID_lop_Tc
    JOIN dbo.PLAN_MonTinChi_TC b2 ON b2.ID_mon_tc = a2.ID_mon_tc
    WHERE d.ID_sv = @ID_sv AND d.Huy_dang_ky = 0 AND b.ID_mon = b2.ID_mon AND b.Ky_dang_ky = b2.Ky_dang_ky
END
GO

-- Rows when the student has already passed the class's subject (final mark of 4 or more).
CREATE PROCEDURE dbo.STU_DanhSachLopTinChi_CheckDaHoc @ID_sv NVARCHAR(50), @ID_lop_Tc INT
AS
BEGIN
    SELECT d.ID_diem, t.TBCMH
    FROM dbo.MARK_Diem_TC d
    JOIN dbo.MARK_DiemThi_TC t ON t.ID_diem = d.ID_diem
    WHERE d.ID_sv = @ID_sv AND t.TBCMH >= 4
      AND d.ID_mon IN (SELECT b.ID_mon FROM dbo.PLAN_LopTinChi_TC a JOIN dbo.PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc WHERE a.ID_lop_tc = @ID_lop_Tc)
END
GO

-- Registers a student in a credit class (approved); a cancelled registration is revived.
CREATE PROCEDURE dbo.STU_DanhSachLopTinChi_Insert_Auto @ID_sv NVARCHAR(50), @ID_lop_Tc INT
AS
BEGIN
    IF EXISTS (SELECT * FROM dbo.STU_DanhSachLopTinChi WHERE ID_sv = @ID_sv AND ID_lop_tc = @ID_lop_Tc)
        UPDATE dbo.STU_DanhSachLopTinChi SET Huy_dang_ky = 0, Duyet = 1, Ngay_dang_ky = GETDATE() WHERE ID_sv = @ID_sv AND ID_lop_tc = @ID_lop_Tc
    ELSE
        INSERT INTO dbo.STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Id_lop, Ngay_dang_ky, Duyet, Huy_dang_ky, So_tin_chi_LT, So_tin_chi_TH)
        SELECT @ID_sv, @ID_lop_Tc, (SELECT TOP 1 ID_lop FROM dbo.STU_DanhSach WHERE ID_sv = @ID_sv), GETDATE(), 1, 0, b.So_tin_chi_lt, b.So_tin_chi_th
        FROM dbo.PLAN_LopTinChi_TC a JOIN dbo.PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc WHERE a.ID_lop_tc = @ID_lop_Tc
END
GO

-- Students of a credit class (attendance list).
CREATE PROCEDURE dbo.STU_DanhSachLopTinChi_LoadByLop @ID_lop_tc INT
AS
BEGIN
    SELECT d.ID_sv, h.Ma_sv, h.Ho_ten, dbo.getHODEM(h.Ho_ten) AS Ho_dem, dbo.getName(h.Ho_ten) AS Ten, h.Ngay_sinh, g.gioi_tinh AS Gioi_tinh,
           l.Ten_lop, d.Ghi_chu_insert AS Ghi_chu
    FROM dbo.STU_DanhSachLopTinChi d
    JOIN dbo.STU_HoSoSinhVien h ON h.ID_sv = d.ID_sv
    LEFT JOIN dbo.STU_GioiTinh g ON g.id_gioi_tinh = h.ID_gioi_tinh
    LEFT JOIN dbo.STU_Lop l ON l.ID_lop = d.Id_lop
    WHERE d.ID_lop_tc = @ID_lop_tc AND d.Huy_dang_ky = 0
    ORDER BY dbo.getName(h.Ho_ten), h.Ho_ten
END
GO

-- Fee of a registration: the credit subject's price per credit times its credits.
CREATE PROCEDURE dbo.ACC_UpdateDonGia_SinhVienLopTinChi @ID_lop_tc INT, @ID_sv NVARCHAR(50)
AS
BEGIN
    UPDATE dbo.STU_DanhSachLopTinChi
    SET Don_gia = (SELECT ISNULL(b.So_tien, 0) FROM dbo.PLAN_LopTinChi_TC a JOIN dbo.PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc WHERE a.ID_lop_tc = @ID_lop_tc),
        Hoc_phi_theo_hoc_phan = (SELECT ISNULL(b.So_tien, 0) * ISNULL(b.So_tin_chi, 0) FROM dbo.PLAN_LopTinChi_TC a JOIN dbo.PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc WHERE a.ID_lop_tc = @ID_lop_tc)
    WHERE ID_lop_tc = @ID_lop_tc AND ID_sv = @ID_sv
END
GO

CREATE PROCEDURE dbo.ACC_ThietLapThanhToanOnline @ID_he INT, @Cho_phep_nop_online BIT = 0, @Thu_hoc_phi BIT = 0, @Thu_khoan_khac BIT = 0,
    @Tu_ngay_nop DATETIME = NULL, @Den_ngay_nop DATETIME = NULL, @Log NVARCHAR(MAX) = NULL
AS
BEGIN
    IF EXISTS (SELECT * FROM dbo.dmBienLaiThietLap WHERE ID_he = @ID_he)
        UPDATE dbo.dmBienLaiThietLap SET Cho_phep_nop_online = ISNULL(@Cho_phep_nop_online, 0), Thu_hoc_phi = ISNULL(@Thu_hoc_phi, 0),
            Thu_khoan_khac = ISNULL(@Thu_khoan_khac, 0), Tu_ngay_nop = @Tu_ngay_nop, Den_ngay_nop = @Den_ngay_nop, Log = @Log
        WHERE ID_he = @ID_he
    ELSE
        INSERT INTO dbo.dmBienLaiThietLap (ID_he, Cho_phep_nop_online, Thu_hoc_phi, Thu_khoan_khac, Tu_ngay_nop, Den_ngay_nop, Log)
        VALUES (@ID_he, ISNULL(@Cho_phep_nop_online, 0), ISNULL(@Thu_hoc_phi, 0), ISNULL(@Thu_khoan_khac, 0), @Tu_ngay_nop, @Den_ngay_nop, @Log)
END
GO

CREATE PROCEDURE dbo.Plan_HocKyDangKyDuKien_TC_Insert @Ky_dang_ky INT = NULL, @Dot INT = NULL, @Mo_ta_chi_tiet NVARCHAR(MAX) = NULL, @Chon_dang_ky BIT = 0,
    @Tu_ngay DATETIME = NULL, @Den_ngay DATETIME = NULL, @Ky_dang_ky_du_kien INT = NULL
AS
BEGIN
    INSERT INTO dbo.PLAN_HocKyDangKyDuKien_TC (Ky_dang_ky, Dot, Mo_ta_chi_tiet, Chon_dang_ky, Tu_ngay, Den_ngay)
    VALUES (@Ky_dang_ky, @Dot, @Mo_ta_chi_tiet, ISNULL(@Chon_dang_ky, 0), @Tu_ngay, @Den_ngay)
    SELECT SCOPE_IDENTITY() AS Ky_dang_ky_du_kien
END
GO

CREATE PROCEDURE dbo.Plan_HocKyDangKyDuKien_TC_Update @Ky_dang_ky INT = NULL, @Dot INT = NULL, @Mo_ta_chi_tiet NVARCHAR(MAX) = NULL, @Chon_dang_ky BIT = 0,
    @Tu_ngay DATETIME = NULL, @Den_ngay DATETIME = NULL, @Ky_dang_ky_du_kien INT
AS
BEGIN
    UPDATE dbo.PLAN_HocKyDangKyDuKien_TC SET Ky_dang_ky = @Ky_dang_ky, Dot = @Dot, Mo_ta_chi_tiet = @Mo_ta_chi_tiet, Chon_dang_ky = ISNULL(@Chon_dang_ky, 0),
        Tu_ngay = @Tu_ngay, Den_ngay = @Den_ngay
    WHERE Ky_dang_ky_du_kien = @Ky_dang_ky_du_kien
END
GO

-- ===== Automatic timetabling (ML_*) =====
-- Events of a scheduling run with what the scheduler needs about their class and subject.
CREATE PROCEDURE dbo.ML_SuKienCanXepLoad @ID_xep_tkb INT
AS
BEGIN
    SELECT a.*, l.ID_lops, l.Si_so, l.So_sv_max, l.Ca_hoc, l.Ten_lop_hp, b.ID_mon, b.ID_co_so_dao_tao, b.So_tin_chi, m.Ky_hieu, m.Ten_mon
    FROM dbo.ML_XepTKB_SuKien a
    JOIN dbo.PLAN_LopTinChi_TC l ON l.ID_lop_tc = a.ID_lop_tc
    JOIN dbo.PLAN_MonTinChi_TC b ON b.ID_mon_tc = l.ID_mon_tc
    JOIN dbo.dmMonHoc m ON m.ID_mon = b.ID_mon
    WHERE a.ID_xep_tkb = @ID_xep_tkb AND l.Huy_lop = 0
    ORDER BY b.ID_mon, a.ID_lop_tc
END
GO

CREATE PROCEDURE dbo.ML_SuKienTuanMauCanXepLoad @ID_xep_tkb INT, @Tu_tuan INT, @Den_tuan INT
AS
BEGIN
    SELECT a.*, l.ID_lops, l.Si_so, l.So_sv_max, l.Ca_hoc, l.Ten_lop_hp, b.ID_mon, b.ID_co_so_dao_tao, b.So_tin_chi, m.Ky_hieu, m.Ten_mon
    FROM dbo.ML_XepTKB_SuKien a
    JOIN dbo.PLAN_LopTinChi_TC l ON l.ID_lop_tc = a.ID_lop_tc
    JOIN dbo.PLAN_MonTinChi_TC b ON b.ID_mon_tc = l.ID_mon_tc
    JOIN dbo.dmMonHoc m ON m.ID_mon = b.ID_mon
    WHERE a.ID_xep_tkb = @ID_xep_tkb AND l.Huy_lop = 0 AND a.Tu_tuan <= @Den_tuan AND a.Den_tuan >= @Tu_tuan
    ORDER BY b.ID_mon, a.ID_lop_tc
END
GO

-- Sessions already placed in the run's registration term, outside this run: they block teachers and rooms.
CREATE PROCEDURE dbo.ML_DanhSachSuKienDaXep @ID_xep_tkb INT
AS
BEGIN
    SELECT s.ID AS ID_su_kien, s.ID_lop_tc, s.ID_cb, s.ID_phong, s.Thu, s.Tiet, s.So_tiet, s.Tu_ngay, s.Den_ngay, s.Tu_tuan, s.Den_tuan, b.ID_mon, l.ID_lops
    FROM dbo.PLAN_SukiensTinChi_TC s
    JOIN dbo.PLAN_LopTinChi_TC l ON l.ID_lop_tc = s.ID_lop_tc
    JOIN dbo.PLAN_MonTinChi_TC b ON b.ID_mon_tc = l.ID_mon_tc
    WHERE l.Huy_lop = 0 AND s.Da_xep_lich = 1
      AND b.Ky_dang_ky = (SELECT TOP 1 Ky_dang_ky FROM dbo.ML_XepTKB_Lan WHERE ID_xep_tkb = @ID_xep_tkb)
      AND s.ID NOT IN (SELECT ISNULL(ID_su_kien, 0) FROM dbo.ML_XepTKB_SuKien WHERE ID_xep_tkb = @ID_xep_tkb)
END
GO

CREATE PROCEDURE dbo.ML_XepTKB_SuKien_Update @ID INT, @ID_cb NVARCHAR(50) = NULL, @ID_phong INT = NULL, @Thu INT = NULL, @Tiet INT = NULL, @So_tiet INT = NULL,
    @Tu_ngay DATETIME = NULL, @Den_ngay DATETIME = NULL, @Tu_tuan INT = NULL, @Den_tuan INT = NULL, @Tu_nam INT = NULL, @Den_nam INT = NULL,
    @isDa_xep_lich BIT = 0, @isDa_xep_gv BIT = 0, @isDa_xep_phong BIT = 0, @Dien_giai NVARCHAR(MAX) = NULL
AS
BEGIN
    UPDATE dbo.ML_XepTKB_SuKien SET ID_cb = @ID_cb, ID_phong = @ID_phong, Thu = @Thu, Tiet = @Tiet, So_tiet = ISNULL(@So_tiet, So_tiet),
        Tu_ngay = @Tu_ngay, Den_ngay = @Den_ngay, Tu_tuan = @Tu_tuan, Den_tuan = @Den_tuan, Tu_nam = @Tu_nam, Den_nam = @Den_nam,
        isDa_xep_lich = ISNULL(@isDa_xep_lich, 0), isDa_xep_gv = ISNULL(@isDa_xep_gv, 0), isDa_xep_phong = ISNULL(@isDa_xep_phong, 0), Dien_giai = @Dien_giai
    WHERE ID = @ID
END
GO

-- Writes a scheduling result back to the credit-class session (@ID = PLAN_SukiensTinChi_TC.ID).
CREATE PROCEDURE dbo.ML_XepSuKien_Update_PlanSuKien @ID INT, @ID_cb NVARCHAR(50) = NULL, @ID_phong INT = NULL, @Thu INT = NULL, @Tiet INT = NULL,
    @So_tiet INT = NULL, @Tu_ngay DATETIME = NULL, @Den_ngay DATETIME = NULL, @Tu_tuan INT = NULL, @Den_tuan INT = NULL, @Tu_nam INT = NULL, @Den_nam INT = NULL
AS
BEGIN
    UPDATE dbo.PLAN_SukiensTinChi_TC SET ID_cb = @ID_cb, ID_phong = @ID_phong, Thu = @Thu, Tiet = @Tiet, So_tiet = ISNULL(@So_tiet, So_tiet),
        Tu_ngay = @Tu_ngay, Den_ngay = @Den_ngay, Tu_tuan = @Tu_tuan, Den_tuan = @Den_tuan, Tu_nam = @Tu_nam, Den_nam = @Den_nam,
        Da_xep_lich = 1, isDa_xep_lich = 1,
        isDa_xep_gv = CASE WHEN ISNULL(@ID_cb, N'') <> N'' THEN 1 ELSE 0 END,
        isDa_xep_phong = CASE WHEN ISNULL(@ID_phong, 0) > 0 THEN 1 ELSE 0 END
    WHERE ID = @ID
END
GO

-- Scheduling constraints: one row per subject (room, teacher, subject) and order TT; saving again replaces it.
CREATE PROCEDURE dbo.ML_ThamSoPhongBans_Insert @TT INT, @ID_phong INT, @isGiai_doan BIT = 0, @Tu_ngay DATETIME = NULL, @Den_ngay DATETIME = NULL,
    @Json NVARCHAR(MAX) = NULL, @Ghi_chu NVARCHAR(500) = NULL
AS
BEGIN
    IF EXISTS (SELECT * FROM dbo.ML_ThamSoPhongBans WHERE ID_phong = @ID_phong AND TT = @TT)
        UPDATE dbo.ML_ThamSoPhongBans SET isGiai_doan = ISNULL(@isGiai_doan, 0), Tu_ngay = @Tu_ngay, Den_ngay = @Den_ngay, Json = @Json, Ghi_chu = @Ghi_chu
        WHERE ID_phong = @ID_phong AND TT = @TT
    ELSE
        INSERT INTO dbo.ML_ThamSoPhongBans (TT, ID_phong, isGiai_doan, Tu_ngay, Den_ngay, Json, Ghi_chu)
        VALUES (@TT, @ID_phong, ISNULL(@isGiai_doan, 0), @Tu_ngay, @Den_ngay, @Json, @Ghi_chu)
END
GO

CREATE PROCEDURE dbo.ML_ThamSoGiaoVienBans_Insert @TT INT, @ID_cb NVARCHAR(50), @isGiai_doan BIT = 0, @Tu_ngay DATETIME = NULL, @Den_ngay DATETIME = NULL,
    @Json NVARCHAR(MAX) = NULL, @Ghi_chu NVARCHAR(500) = NULL
AS
BEGIN
    IF EXISTS (SELECT * FROM dbo.ML_ThamSoGiaoVienBans WHERE ID_cb = @ID_cb AND TT = @TT)
        UPDATE dbo.ML_ThamSoGiaoVienBans SET isGiai_doan = ISNULL(@isGiai_doan, 0), Tu_ngay = @Tu_ngay, Den_ngay = @Den_ngay, Json = @Json, Ghi_chu = @Ghi_chu
        WHERE ID_cb = @ID_cb AND TT = @TT
    ELSE
        INSERT INTO dbo.ML_ThamSoGiaoVienBans (TT, ID_cb, isGiai_doan, Tu_ngay, Den_ngay, Json, Ghi_chu)
        VALUES (@TT, @ID_cb, ISNULL(@isGiai_doan, 0), @Tu_ngay, @Den_ngay, @Json, @Ghi_chu)
END
GO

CREATE PROCEDURE dbo.ML_ThamSoGiaoVienUuTiens_Insert @TT INT, @ID_cb NVARCHAR(50), @isGiai_doan BIT = 0, @Tu_ngay DATETIME = NULL, @Den_ngay DATETIME = NULL,
    @Json NVARCHAR(MAX) = NULL, @Ghi_chu NVARCHAR(500) = NULL
AS
BEGIN
    IF EXISTS (SELECT * FROM dbo.ML_ThamSoGiaoVienUuTiens WHERE ID_cb = @ID_cb AND TT = @TT)
        UPDATE dbo.ML_ThamSoGiaoVienUuTiens SET isGiai_doan = ISNULL(@isGiai_doan, 0), Tu_ngay = @Tu_ngay, Den_ngay = @Den_ngay, Json = @Json, Ghi_chu = @Ghi_chu
        WHERE ID_cb = @ID_cb AND TT = @TT
    ELSE
        INSERT INTO dbo.ML_ThamSoGiaoVienUuTiens (TT, ID_cb, isGiai_doan, Tu_ngay, Den_ngay, Json, Ghi_chu)
        VALUES (@TT, @ID_cb, ISNULL(@isGiai_doan, 0), @Tu_ngay, @Den_ngay, @Json, @Ghi_chu)
END
GO

CREATE PROCEDURE dbo.ML_ThamSoMonUuTiens_Insert @TT INT, @ID_mon INT, @isGiai_doan BIT = 0, @Tu_ngay DATETIME = NULL, @Den_ngay DATETIME = NULL,
    @Json NVARCHAR(MAX) = NULL, @Ghi_chu NVARCHAR(500) = NULL
AS
BEGIN
    IF EXISTS (SELECT * FROM dbo.ML_ThamSoMonUuTiens WHERE ID_mon = @ID_mon AND TT = @TT)
        UPDATE dbo.ML_ThamSoMonUuTiens SET isGiai_doan = ISNULL(@isGiai_doan, 0), Tu_ngay = @Tu_ngay, Den_ngay = @Den_ngay, Json = @Json, Ghi_chu = @Ghi_chu
        WHERE ID_mon = @ID_mon AND TT = @TT
    ELSE
        INSERT INTO dbo.ML_ThamSoMonUuTiens (TT, ID_mon, isGiai_doan, Tu_ngay, Den_ngay, Json, Ghi_chu)
        VALUES (@TT, @ID_mon, ISNULL(@isGiai_doan, 0), @Tu_ngay, @Den_ngay, @Json, @Ghi_chu)
END
GO

-- Statistics gathered from past timetables, one row per teacher / subject / room.
CREATE PROCEDURE dbo.ML_ThamSoGiaoVienThongKes_Insert @ID_cb NVARCHAR(50), @Json_thus NVARCHAR(MAX) = NULL, @Json_tiets NVARCHAR(MAX) = NULL,
    @Json_phongs NVARCHAR(MAX) = NULL, @Json_mons NVARCHAR(MAX) = NULL
AS
BEGIN
    DELETE FROM dbo.ML_ThamSoGiaoVienThongKes WHERE ID_cb = @ID_cb
    INSERT INTO dbo.ML_ThamSoGiaoVienThongKes (ID_cb, Json_thus, Json_tiets, Json_phongs, Json_mons) VALUES (@ID_cb, @Json_thus, @Json_tiets, @Json_phongs, @Json_mons)
END
GO

CREATE PROCEDURE dbo.ML_ThamSoMonThongKes_Insert @ID_mon INT, @Json_thus NVARCHAR(MAX) = NULL, @Json_tiets NVARCHAR(MAX) = NULL,
    @Json_giao_viens NVARCHAR(MAX) = NULL, @Json_phongs NVARCHAR(MAX) = NULL, @Json_thu_tiets NVARCHAR(MAX) = NULL
AS
BEGIN
    DELETE FROM dbo.ML_ThamSoMonThongKes WHERE ID_mon = @ID_mon
    INSERT INTO dbo.ML_ThamSoMonThongKes (ID_mon, Json_thus, Json_tiets, Json_giao_viens, Json_phongs, Json_thu_tiets)
    VALUES (@ID_mon, @Json_thus, @Json_tiets, @Json_giao_viens, @Json_phongs, @Json_thu_tiets)
END
GO

CREATE PROCEDURE dbo.ML_ThamSoPhongThongKes_Insert @ID_phong INT, @Json_thus NVARCHAR(MAX) = NULL, @Json_tiets NVARCHAR(MAX) = NULL,
    @Json_giao_viens NVARCHAR(MAX) = NULL, @Json_mons NVARCHAR(MAX) = NULL
AS
BEGIN
    DELETE FROM dbo.ML_ThamSoPhongThongKes WHERE ID_phong = @ID_phong
    INSERT INTO dbo.ML_ThamSoPhongThongKes (ID_phong, Json_thus, Json_tiets, Json_giao_viens, Json_mons) VALUES (@ID_phong, @Json_thus, @Json_tiets, @Json_giao_viens, @Json_mons)
END
GO

-- ===== Class hours and exam hours =====
CREATE PROCEDURE dbo.TKB_PLAN_GioHoc_Insert @Tiet INT = NULL, @Gio_bat_dau NVARCHAR(20) = NULL, @Gio_ket_thuc NVARCHAR(20) = NULL,
    @Gio_bat_dau_code NVARCHAR(20) = NULL, @Gio_ket_thuc_code NVARCHAR(20) = NULL, @Ca INT = NULL, @TimeStart TIME = NULL, @TimeEnd TIME = NULL,
    @TimeStartPractice TIME = NULL, @TimeEndPractice TIME = NULL
AS
BEGIN
    INSERT INTO dbo.dmGioHoc (Tiet, Gio_bat_dau, Gio_ket_thuc, Gio_bat_dau_code, Gio_ket_thuc_code, Ca, TimeStart, TimeEnd, TimeStartPractice, TimeEndPractice)
    VALUES (@Tiet, @Gio_bat_dau, @Gio_ket_thuc, @Gio_bat_dau_code, @Gio_ket_thuc_code, @Ca, @TimeStart, @TimeEnd, @TimeStartPractice, @TimeEndPractice)
    SELECT SCOPE_IDENTITY() AS ID
END
GO

CREATE PROCEDURE dbo.TKB_PLAN_GioHoc_Update @ID INT, @Tiet INT = NULL, @Gio_bat_dau NVARCHAR(20) = NULL, @Gio_ket_thuc NVARCHAR(20) = NULL,
    @Gio_bat_dau_code NVARCHAR(20) = NULL, @Gio_ket_thuc_code NVARCHAR(20) = NULL, @Ca INT = NULL, @TimeStart TIME = NULL, @TimeEnd TIME = NULL,
    @TimeStartPractice TIME = NULL, @TimeEndPractice TIME = NULL
AS
BEGIN
    UPDATE dbo.dmGioHoc SET Tiet = @Tiet, Gio_bat_dau = @Gio_bat_dau, Gio_ket_thuc = @Gio_ket_thuc, Gio_bat_dau_code = @Gio_bat_dau_code,
        Gio_ket_thuc_code = @Gio_ket_thuc_code, Ca = @Ca, TimeStart = @TimeStart, TimeEnd = @TimeEnd, TimeStartPractice = @TimeStartPractice,
        TimeEndPractice = @TimeEndPractice
    WHERE ID = @ID
END
GO

CREATE PROCEDURE dbo.TKB_PLAN_GioHocRangBuoc_Insert @ID INT = NULL, @Tiet INT = NULL, @Gio_bat_dau NVARCHAR(20) = NULL, @Gio_ket_thuc NVARCHAR(20) = NULL,
    @Gio_bat_dau_code NVARCHAR(20) = NULL, @Gio_ket_thuc_code NVARCHAR(20) = NULL, @Ca INT = NULL, @TimeStart TIME = NULL, @TimeEnd TIME = NULL,
    @TimeStartPractice TIME = NULL, @TimeEndPractice TIME = NULL, @ID_he INT = NULL, @Hoc_ky INT = NULL, @Nam_hoc NVARCHAR(20) = NULL
AS
BEGIN
    INSERT INTO dbo.dmGioHocRangBuoc (Tiet, Gio_bat_dau, Gio_ket_thuc, Gio_bat_dau_code, Gio_ket_thuc_code, Ca, TimeStart, TimeEnd, TimeStartPractice,
        TimeEndPractice, ID_he, Hoc_ky, Nam_hoc)
    VALUES (@Tiet, @Gio_bat_dau, @Gio_ket_thuc, @Gio_bat_dau_code, @Gio_ket_thuc_code, @Ca, @TimeStart, @TimeEnd, @TimeStartPractice,
        @TimeEndPractice, @ID_he, @Hoc_ky, @Nam_hoc)
    SELECT SCOPE_IDENTITY() AS ID
END
GO

CREATE PROCEDURE dbo.TKB_PLAN_GioHocRangBuoc_Update @ID INT, @Tiet INT = NULL, @Gio_bat_dau NVARCHAR(20) = NULL, @Gio_ket_thuc NVARCHAR(20) = NULL,
    @Gio_bat_dau_code NVARCHAR(20) = NULL, @Gio_ket_thuc_code NVARCHAR(20) = NULL, @Ca INT = NULL, @TimeStart TIME = NULL, @TimeEnd TIME = NULL,
    @TimeStartPractice TIME = NULL, @TimeEndPractice TIME = NULL, @ID_he INT = NULL, @Hoc_ky INT = NULL, @Nam_hoc NVARCHAR(20) = NULL
AS
BEGIN
    UPDATE dbo.dmGioHocRangBuoc SET Tiet = @Tiet, Gio_bat_dau = @Gio_bat_dau, Gio_ket_thuc = @Gio_ket_thuc, Gio_bat_dau_code = @Gio_bat_dau_code,
        Gio_ket_thuc_code = @Gio_ket_thuc_code, Ca = @Ca, TimeStart = @TimeStart, TimeEnd = @TimeEnd, TimeStartPractice = @TimeStartPractice,
        TimeEndPractice = @TimeEndPractice, ID_he = @ID_he, Hoc_ky = @Hoc_ky, Nam_hoc = @Nam_hoc
    WHERE ID = @ID
END
GO

CREATE PROCEDURE dbo.TKB_PLAN_GioThi_Insert @ID INT = NULL, @Tiet INT = NULL, @Gio_bat_dau NVARCHAR(20) = NULL, @Gio_ket_thuc NVARCHAR(20) = NULL,
    @Gio_bat_dau_code NVARCHAR(20) = NULL, @Gio_ket_thuc_code NVARCHAR(20) = NULL, @Ca INT = NULL, @TimeStart TIME = NULL, @TimeEnd TIME = NULL,
    @Thu_tu_ca INT = NULL
AS
BEGIN
    INSERT INTO dbo.dmGioThi (Tiet, Gio_bat_dau, Gio_ket_thuc, Gio_bat_dau_code, Gio_ket_thuc_code, Ca, TimeStart, TimeEnd, Thu_tu_ca)
    VALUES (@Tiet, @Gio_bat_dau, @Gio_ket_thuc, @Gio_bat_dau_code, @Gio_ket_thuc_code, @Ca, @TimeStart, @TimeEnd, @Thu_tu_ca)
    SELECT SCOPE_IDENTITY() AS ID
END
GO

CREATE PROCEDURE dbo.TKB_PLAN_GioThi_Update @ID INT, @Tiet INT = NULL, @Gio_bat_dau NVARCHAR(20) = NULL, @Gio_ket_thuc NVARCHAR(20) = NULL,
    @Gio_bat_dau_code NVARCHAR(20) = NULL, @Gio_ket_thuc_code NVARCHAR(20) = NULL, @Ca INT = NULL, @TimeStart TIME = NULL, @TimeEnd TIME = NULL,
    @Thu_tu_ca INT = NULL
AS
BEGIN
    UPDATE dbo.dmGioThi SET Tiet = @Tiet, Gio_bat_dau = @Gio_bat_dau, Gio_ket_thuc = @Gio_ket_thuc, Gio_bat_dau_code = @Gio_bat_dau_code,
        Gio_ket_thuc_code = @Gio_ket_thuc_code, Ca = @Ca, TimeStart = @TimeStart, TimeEnd = @TimeEnd, Thu_tu_ca = @Thu_tu_ca
    WHERE ID = @ID
END
GO

-- ===== Subject relations =====
CREATE PROCEDURE dbo.TKB_MARK_MonChaCon_Insert @ID_mon_cha INT, @So_tin_chi_mon_cha FLOAT = NULL, @ID_mon_con INT, @So_tin_chi_mon_con FLOAT = NULL, @Ty_le FLOAT = NULL
AS
BEGIN
    INSERT INTO dbo.MARK_MonChaCon (ID_mon_cha, So_tin_chi_mon_cha, ID_mon_con, So_tin_chi_mon_con, Ty_le)
    VALUES (@ID_mon_cha, @So_tin_chi_mon_cha, @ID_mon_con, @So_tin_chi_mon_con, @Ty_le)
    SELECT SCOPE_IDENTITY() AS ID
END
GO

CREATE PROCEDURE dbo.TKB_MARK_MonChaCon_Update @ID INT, @ID_mon_cha INT, @So_tin_chi_mon_cha FLOAT = NULL, @ID_mon_con INT, @So_tin_chi_mon_con FLOAT = NULL, @Ty_le FLOAT = NULL
AS
BEGIN
    UPDATE dbo.MARK_MonChaCon SET ID_mon_cha = @ID_mon_cha, So_tin_chi_mon_cha = @So_tin_chi_mon_cha, ID_mon_con = @ID_mon_con,
        So_tin_chi_mon_con = @So_tin_chi_mon_con, Ty_le = @Ty_le
    WHERE ID = @ID
END
GO

CREATE PROCEDURE dbo.TKB_MonHocTuongDuong_Insert @ID_mon1 INT = NULL, @So_tin_chi1 FLOAT = NULL, @Ty_le1 FLOAT = NULL, @ID_mon2 INT = NULL,
    @So_tin_chi2 FLOAT = NULL, @Ty_le2 FLOAT = NULL, @ID_mon_tuong_duong1 INT = NULL, @So_tin_chi_tuong_duong1 FLOAT = NULL, @Ty_le_tuong_duong1 FLOAT = NULL,
    @ID_mon_tuong_duong2 INT = NULL, @So_tin_chi_tuong_duong2 FLOAT = NULL, @Ty_le_tuong_duong2 FLOAT = NULL
AS
BEGIN
    INSERT INTO dbo.dmMonHocTuongDuong (ID_mon1, So_tin_chi1, Ty_le1, ID_mon2, So_tin_chi2, Ty_le2, ID_mon_tuong_duong1, So_tin_chi_tuong_duong1,
        Ty_le_tuong_duong1, ID_mon_tuong_duong2, So_tin_chi_tuong_duong2, Ty_le_tuong_duong2)
    VALUES (@ID_mon1, @So_tin_chi1, @Ty_le1, @ID_mon2, @So_tin_chi2, @Ty_le2, @ID_mon_tuong_duong1, @So_tin_chi_tuong_duong1,
        @Ty_le_tuong_duong1, @ID_mon_tuong_duong2, @So_tin_chi_tuong_duong2, @Ty_le_tuong_duong2)
    SELECT SCOPE_IDENTITY() AS ID_tuong_duong
END
GO

CREATE PROCEDURE dbo.TKB_MonHocTuongDuong_Update @ID_tuong_duong INT, @ID_mon1 INT = NULL, @So_tin_chi1 FLOAT = NULL, @Ty_le1 FLOAT = NULL, @ID_mon2 INT = NULL,
    @So_tin_chi2 FLOAT = NULL, @Ty_le2 FLOAT = NULL, @ID_mon_tuong_duong1 INT = NULL, @So_tin_chi_tuong_duong1 FLOAT = NULL, @Ty_le_tuong_duong1 FLOAT = NULL,
    @ID_mon_tuong_duong2 INT = NULL, @So_tin_chi_tuong_duong2 FLOAT = NULL, @Ty_le_tuong_duong2 FLOAT = NULL
AS
BEGIN
    UPDATE dbo.dmMonHocTuongDuong SET ID_mon1 = @ID_mon1, So_tin_chi1 = @So_tin_chi1, Ty_le1 = @Ty_le1, ID_mon2 = @ID_mon2, So_tin_chi2 = @So_tin_chi2,
        Ty_le2 = @Ty_le2, ID_mon_tuong_duong1 = @ID_mon_tuong_duong1, So_tin_chi_tuong_duong1 = @So_tin_chi_tuong_duong1, Ty_le_tuong_duong1 = @Ty_le_tuong_duong1,
        ID_mon_tuong_duong2 = @ID_mon_tuong_duong2, So_tin_chi_tuong_duong2 = @So_tin_chi_tuong_duong2, Ty_le_tuong_duong2 = @Ty_le_tuong_duong2
    WHERE ID_tuong_duong = @ID_tuong_duong
END
GO

-- ===== Exams =====
CREATE PROCEDURE dbo.TCT_DotThi_Insert @Hoc_ky INT = NULL, @Nam_hoc NVARCHAR(20) = NULL, @Ten_dot NVARCHAR(500) = NULL, @Lan_thi INT = NULL,
    @Tu_ngay DATETIME = NULL, @Den_ngay DATETIME = NULL, @Mo_ta NVARCHAR(MAX) = NULL, @ID_cb_tao NVARCHAR(50) = NULL, @ID_cb_pham_vi NVARCHAR(MAX) = NULL,
    @Gan_cb_tu_ngay DATETIME = NULL, @Gan_cb_den_ngay DATETIME = NULL, @Cho_phep_gan_cb BIT = 0,
    @Dang_ky_thi_tu_ngay DATETIME = NULL, @Dang_ky_thi_den_ngay DATETIME = NULL, @Cho_phep_dang_ky_thi BIT = 0,
    @Dang_ky_phuc_khao_tu_ngay DATETIME = NULL, @Dang_ky_phuc_khao_den_ngay DATETIME = NULL, @Cho_phep_dang_ky_phuc_khao BIT = 0,
    @Nhap_ket_qua_thi_tu_ngay DATETIME = NULL, @Nhap_ket_qua_thi_den_ngay DATETIME = NULL, @Cho_phep_nhap_ket_qua_thi BIT = 0,
    @ID_nguon_du_lieu INT = NULL, @ID_dot_thi INT = NULL
AS
BEGIN
    INSERT INTO dbo.TCT_DotThi (Hoc_ky, Nam_hoc, Ten_dot, Lan_thi, Tu_ngay, Den_ngay, Mo_ta, ID_cb_tao, ID_cb_pham_vi, Gan_cb_tu_ngay, Gan_cb_den_ngay,
        Cho_phep_gan_cb, Dang_ky_thi_tu_ngay, Dang_ky_thi_den_ngay, Cho_phep_dang_ky_thi, Dang_ky_phuc_khao_tu_ngay, Dang_ky_phuc_khao_den_ngay,
        Cho_phep_dang_ky_phuc_khao, Nhap_ket_qua_thi_tu_ngay, Nhap_ket_qua_thi_den_ngay, Cho_phep_nhap_ket_qua_thi, ID_nguon_du_lieu)
    VALUES (@Hoc_ky, @Nam_hoc, @Ten_dot, @Lan_thi, @Tu_ngay, @Den_ngay, @Mo_ta, @ID_cb_tao, @ID_cb_pham_vi, @Gan_cb_tu_ngay, @Gan_cb_den_ngay,
        ISNULL(@Cho_phep_gan_cb, 0), @Dang_ky_thi_tu_ngay, @Dang_ky_thi_den_ngay, ISNULL(@Cho_phep_dang_ky_thi, 0), @Dang_ky_phuc_khao_tu_ngay,
        @Dang_ky_phuc_khao_den_ngay, ISNULL(@Cho_phep_dang_ky_phuc_khao, 0), @Nhap_ket_qua_thi_tu_ngay, @Nhap_ket_qua_thi_den_ngay,
        ISNULL(@Cho_phep_nhap_ket_qua_thi, 0), @ID_nguon_du_lieu)
    SELECT SCOPE_IDENTITY() AS ID_dot_thi
END
GO

CREATE PROCEDURE dbo.TCT_DotThi_Update @ID_dot_thi INT, @Hoc_ky INT = NULL, @Nam_hoc NVARCHAR(20) = NULL, @Ten_dot NVARCHAR(500) = NULL, @Lan_thi INT = NULL,
    @Tu_ngay DATETIME = NULL, @Den_ngay DATETIME = NULL, @Mo_ta NVARCHAR(MAX) = NULL, @ID_cb_tao NVARCHAR(50) = NULL, @ID_cb_pham_vi NVARCHAR(MAX) = NULL,
    @Gan_cb_tu_ngay DATETIME = NULL, @Gan_cb_den_ngay DATETIME = NULL, @Cho_phep_gan_cb BIT = 0,
    @Dang_ky_thi_tu_ngay DATETIME = NULL, @Dang_ky_thi_den_ngay DATETIME = NULL, @Cho_phep_dang_ky_thi BIT = 0,
    @Dang_ky_phuc_khao_tu_ngay DATETIME = NULL, @Dang_ky_phuc_khao_den_ngay DATETIME = NULL, @Cho_phep_dang_ky_phuc_khao BIT = 0,
    @Nhap_ket_qua_thi_tu_ngay DATETIME = NULL, @Nhap_ket_qua_thi_den_ngay DATETIME = NULL, @Cho_phep_nhap_ket_qua_thi BIT = 0,
    @ID_nguon_du_lieu INT = NULL
AS
BEGIN
    UPDATE dbo.TCT_DotThi SET Hoc_ky = @Hoc_ky, Nam_hoc = @Nam_hoc, Ten_dot = @Ten_dot, Lan_thi = @Lan_thi, Tu_ngay = @Tu_ngay, Den_ngay = @Den_ngay,
        Mo_ta = @Mo_ta, ID_cb_tao = ISNULL(@ID_cb_tao, ID_cb_tao), ID_cb_pham_vi = ISNULL(@ID_cb_pham_vi, ID_cb_pham_vi),
        Gan_cb_tu_ngay = @Gan_cb_tu_ngay, Gan_cb_den_ngay = @Gan_cb_den_ngay, Cho_phep_gan_cb = ISNULL(@Cho_phep_gan_cb, 0),
        Dang_ky_thi_tu_ngay = @Dang_ky_thi_tu_ngay, Dang_ky_thi_den_ngay = @Dang_ky_thi_den_ngay, Cho_phep_dang_ky_thi = ISNULL(@Cho_phep_dang_ky_thi, 0),
        Dang_ky_phuc_khao_tu_ngay = @Dang_ky_phuc_khao_tu_ngay, Dang_ky_phuc_khao_den_ngay = @Dang_ky_phuc_khao_den_ngay,
        Cho_phep_dang_ky_phuc_khao = ISNULL(@Cho_phep_dang_ky_phuc_khao, 0), Nhap_ket_qua_thi_tu_ngay = @Nhap_ket_qua_thi_tu_ngay,
        Nhap_ket_qua_thi_den_ngay = @Nhap_ket_qua_thi_den_ngay, Cho_phep_nhap_ket_qua_thi = ISNULL(@Cho_phep_nhap_ket_qua_thi, 0),
        ID_nguon_du_lieu = ISNULL(@ID_nguon_du_lieu, ID_nguon_du_lieu)
    WHERE ID_dot_thi = @ID_dot_thi
END
GO

-- Students of the exam period's classes for a subject, component and group who have no exam room yet.
CREATE PROCEDURE dbo.TCT_DanhSachSinhVienChuaPhanPhong @ID_dot_thi INT, @ID_mon INT, @ID_thanh_phan_thi INT, @Group INT = 0
AS
BEGIN
    SELECT DISTINCT CONVERT(BIT, 0) AS Chon, d.ID_sv, d.ID_lop_tc, h.Ma_sv, h.Ho_ten, h.Ngay_sinh, g.gioi_tinh AS Gioi_tinh, l.Ten_lop, a.Ten_lop_hp,
           N'' AS So_bao_danh, ISNULL(dt.ID_loai_doi_tuong_thi, 0) AS ID_loai_doi_tuong_thi, pl.Ten_loai_doi_tuong, dt.Ghi_chu,
           td.Hoc_ky AS Hoc_ky_diem, td.Nam_hoc AS Nam_hoc_diem, 1 AS Dot_hoc_diem
    FROM dbo.TCT_DotThi_Mon tm
    JOIN dbo.TCT_DotThi td ON td.ID_dot_thi = tm.ID_dot_thi
    JOIN dbo.STU_DanhSachLopTinChi d ON d.ID_lop_tc = tm.ID_lop_tc
    JOIN dbo.PLAN_LopTinChi_TC a ON a.ID_lop_tc = d.ID_lop_tc
    JOIN dbo.STU_HoSoSinhVien h ON h.ID_sv = d.ID_sv
    LEFT JOIN dbo.STU_GioiTinh g ON g.id_gioi_tinh = h.ID_gioi_tinh
    LEFT JOIN dbo.STU_Lop l ON l.ID_lop = d.Id_lop
    LEFT JOIN dbo.TCT_DsDoiTuongDuThi dt ON dt.ID_dot_thi = tm.ID_dot_thi AND dt.ID_sv = d.ID_sv AND dt.ID_mon = tm.ID_mon
    LEFT JOIN dbo.TCT_PhanLoaiDoiTuongThi pl ON pl.ID_loai_doi_tuong_thi = dt.ID_loai_doi_tuong_thi
    WHERE tm.ID_dot_thi = @ID_dot_thi AND tm.ID_mon = @ID_mon AND tm.ID_thanh_phan_thi = @ID_thanh_phan_thi AND ISNULL(tm.[Group], 0) = ISNULL(@Group, 0)
      AND d.Huy_dang_ky = 0
      AND NOT EXISTS (SELECT * FROM dbo.TCT_DotThi_ThiSinh ts JOIN dbo.TCT_DotThi_Phong p ON p.ID_dot_thi_phong = ts.ID_dot_thi_phong
                      WHERE ts.ID_sv = d.ID_sv AND p.ID_dot_thi = @ID_dot_thi AND p.ID_thanh_phan_thi = @ID_thanh_phan_thi
                        AND ISNULL(p.[Group], 0) = ISNULL(@Group, 0)
                        AND CONVERT(NVARCHAR(20), @ID_mon) IN (SELECT ID_ FROM dbo.SplitString(p.ID_mons, N',')))
END
GO

CREATE PROCEDURE dbo.TCT_MARK_TochucThi_TC_Insert @Hoc_ky INT = NULL, @Nam_hoc NVARCHAR(20) = NULL, @ID_he INT = NULL, @ID_khoa INT = NULL, @ID_mon INT = NULL,
    @Lan_thi INT = NULL, @Dot_thi INT = NULL, @Ngay_thi DATETIME = NULL, @Tu_tiet INT = NULL, @So_tiet INT = NULL, @Ky_dang_ky INT = NULL,
    @ID_lop_tcs NVARCHAR(MAX) = NULL, @Hinh_thuc_thi INT = NULL, @Ten_lops NVARCHAR(MAX) = NULL, @Ten_lop_hps NVARCHAR(MAX) = NULL,
    @Khoa_hocs NVARCHAR(MAX) = NULL, @ID_dot_thi INT = NULL, @ID_thanh_phan_thi INT = NULL
AS
BEGIN
    INSERT INTO dbo.MARK_TochucThi_TC (Hoc_ky, Nam_hoc, ID_he, ID_khoa, ID_mon, Lan_thi, Dot_thi, Ngay_thi, Tu_tiet, So_tiet, Ky_dang_ky, ID_lop_tcs,
        Hinh_thuc_thi, Ten_lops, Ten_lop_hps, Khoa_hocs, ID_dot_thi, ID_thanh_phan_thi)
    VALUES (@Hoc_ky, @Nam_hoc, @ID_he, @ID_khoa, @ID_mon, @Lan_thi, @Dot_thi, @Ngay_thi, @Tu_tiet, @So_tiet, @Ky_dang_ky, @ID_lop_tcs,
        @Hinh_thuc_thi, @Ten_lops, @Ten_lop_hps, @Khoa_hocs, @ID_dot_thi, @ID_thanh_phan_thi)
    SELECT SCOPE_IDENTITY() AS ID_thi
END
GO

CREATE PROCEDURE dbo.TKB_MARK_TochucThi_TC_Insert @Hoc_ky INT = NULL, @Nam_hoc NVARCHAR(20) = NULL, @ID_he INT = NULL, @ID_khoa INT = NULL, @ID_mon INT = NULL,
    @Lan_thi INT = NULL, @Dot_thi INT = NULL, @Ngay_thi DATETIME = NULL, @Ca_thi INT = NULL, @Nhom_tiet INT = NULL, @Gio_thi NVARCHAR(50) = NULL,
    @Ky_dang_ky INT = NULL, @Locked BIT = 0, @ID_mon_tc INT = NULL, @ID_lop_tcs NVARCHAR(MAX) = NULL, @Buoi_so INT = NULL, @So_phong_thi INT = NULL,
    @Hinh_thuc_thi INT = NULL, @So_sinh_vien INT = NULL, @Tien_to_tui NVARCHAR(50) = NULL, @Can_bo_lap_phach NVARCHAR(200) = NULL,
    @Ngay_dong_tui DATETIME = NULL, @Ngay_gia_han_nhap_diem DATETIME = NULL, @ID_thi INT = NULL, @Ghi_chu NVARCHAR(500) = NULL, @ID_dot_thi INT = NULL
AS
BEGIN
    INSERT INTO dbo.MARK_TochucThi_TC (Hoc_ky, Nam_hoc, ID_he, ID_khoa, ID_mon, Lan_thi, Dot_thi, Ngay_thi, Ca_thi, Nhom_tiet, Gio_thi, Ky_dang_ky, Locked,
        ID_mon_tc, ID_lop_tcs, Buoi_so, So_phong_thi, Hinh_thuc_thi, So_sinh_vien, Tien_to_tui, Can_bo_lap_phach, Ngay_dong_tui, Ngay_gia_han_nhap_diem,
        Ghi_chu, ID_dot_thi)
    VALUES (@Hoc_ky, @Nam_hoc, @ID_he, @ID_khoa, @ID_mon, @Lan_thi, @Dot_thi, @Ngay_thi, @Ca_thi, @Nhom_tiet, @Gio_thi, @Ky_dang_ky, ISNULL(@Locked, 0),
        @ID_mon_tc, @ID_lop_tcs, @Buoi_so, @So_phong_thi, @Hinh_thuc_thi, @So_sinh_vien, @Tien_to_tui, @Can_bo_lap_phach, @Ngay_dong_tui, @Ngay_gia_han_nhap_diem,
        @Ghi_chu, @ID_dot_thi)
    SELECT SCOPE_IDENTITY() AS ID_thi
END
GO

CREATE PROCEDURE dbo.TKB_MARK_TochucThi_TC_Update @ID_thi INT, @Hoc_ky INT = NULL, @Nam_hoc NVARCHAR(20) = NULL, @ID_he INT = NULL, @ID_khoa INT = NULL, @ID_mon INT = NULL,
    @Lan_thi INT = NULL, @Dot_thi INT = NULL, @Ngay_thi DATETIME = NULL, @Ca_thi INT = NULL, @Nhom_tiet INT = NULL, @Gio_thi NVARCHAR(50) = NULL,
    @Ky_dang_ky INT = NULL, @Locked BIT = 0, @ID_mon_tc INT = NULL, @ID_lop_tcs NVARCHAR(MAX) = NULL, @Buoi_so INT = NULL, @So_phong_thi INT = NULL,
    @Hinh_thuc_thi INT = NULL, @So_sinh_vien INT = NULL, @Tien_to_tui NVARCHAR(50) = NULL, @Can_bo_lap_phach NVARCHAR(200) = NULL,
    @Ngay_dong_tui DATETIME = NULL, @Ngay_gia_han_nhap_diem DATETIME = NULL, @Ghi_chu NVARCHAR(500) = NULL
AS
BEGIN
    UPDATE dbo.MARK_TochucThi_TC SET Hoc_ky = @Hoc_ky, Nam_hoc = @Nam_hoc, ID_he = @ID_he, ID_khoa = @ID_khoa, ID_mon = @ID_mon, Lan_thi = @Lan_thi,
        Dot_thi = @Dot_thi, Ngay_thi = @Ngay_thi, Ca_thi = @Ca_thi, Nhom_tiet = @Nhom_tiet, Gio_thi = @Gio_thi, Ky_dang_ky = @Ky_dang_ky,
        Locked = ISNULL(@Locked, 0), ID_mon_tc = @ID_mon_tc, ID_lop_tcs = @ID_lop_tcs, Buoi_so = @Buoi_so, So_phong_thi = @So_phong_thi,
        Hinh_thuc_thi = @Hinh_thuc_thi, So_sinh_vien = @So_sinh_vien, Tien_to_tui = @Tien_to_tui, Can_bo_lap_phach = @Can_bo_lap_phach,
        Ngay_dong_tui = @Ngay_dong_tui, Ngay_gia_han_nhap_diem = @Ngay_gia_han_nhap_diem, Ghi_chu = @Ghi_chu
    WHERE ID_thi = @ID_thi
END
GO

CREATE PROCEDURE dbo.TCT_MARK_TochucThiChiTiet_TC_Insert @ID_thi INT, @ID_sv NVARCHAR(50), @ID_phong_thi INT = NULL, @So_bao_danh NVARCHAR(50) = NULL,
    @Ghi_chu_thi NVARCHAR(500) = NULL, @ID_loai_doi_tuong_thi INT = NULL, @Hoc_ky_diem INT = NULL, @Nam_hoc_diem NVARCHAR(20) = NULL, @Dot_hoc_diem INT = NULL
AS
BEGIN
    INSERT INTO dbo.MARK_TochucThiChiTiet_TC (ID_thi, ID_sv, ID_phong_thi, So_bao_danh, Ghi_chu_thi, ID_loai_doi_tuong_thi, Hoc_ky_diem, Nam_hoc_diem, Dot_hoc_diem)
    VALUES (@ID_thi, @ID_sv, @ID_phong_thi, @So_bao_danh, @Ghi_chu_thi, @ID_loai_doi_tuong_thi, @Hoc_ky_diem, @Nam_hoc_diem, @Dot_hoc_diem)
    SELECT SCOPE_IDENTITY() AS ID_ds_thi
END
GO

CREATE PROCEDURE dbo.TKB_MARK_TochucThiChiTiet_TC_Insert @ID_thi INT, @ID_sv NVARCHAR(50), @ID_phong_thi INT = NULL, @So_bao_danh NVARCHAR(50) = NULL,
    @Ghi_chu_thi NVARCHAR(500) = NULL, @ID_loai_doi_tuong_thi INT = NULL, @Hoc_ky_diem INT = NULL, @Nam_hoc_diem NVARCHAR(20) = NULL, @Dot_hoc_diem INT = NULL
AS
BEGIN
    INSERT INTO dbo.MARK_TochucThiChiTiet_TC (ID_thi, ID_sv, ID_phong_thi, So_bao_danh, Ghi_chu_thi, ID_loai_doi_tuong_thi, Hoc_ky_diem, Nam_hoc_diem, Dot_hoc_diem)
    VALUES (@ID_thi, @ID_sv, @ID_phong_thi, @So_bao_danh, @Ghi_chu_thi, @ID_loai_doi_tuong_thi, @Hoc_ky_diem, @Nam_hoc_diem, @Dot_hoc_diem)
    SELECT SCOPE_IDENTITY() AS ID_ds_thi
END
GO

CREATE PROCEDURE dbo.TCT_MARK_ToChucThiPhong_TC_Insert @ID_phong INT = NULL, @Ten_phong NVARCHAR(200) = NULL, @So_sv INT = NULL, @Dot_thi INT = NULL,
    @Ngay_thi DATETIME = NULL, @Tu_tiet INT = NULL, @So_tiet INT = NULL, @ID_cb_coi_thi1 NVARCHAR(50) = NULL, @ID_cb_coi_thi2 NVARCHAR(50) = NULL,
    @ID_dot_thi_phong INT = NULL, @ID_thi_main INT = NULL, @ID_cb_ho_tro NVARCHAR(50) = NULL, @ID_cb_thu_ky_thi NVARCHAR(50) = NULL,
    @ID_cb_giam_sat_thi NVARCHAR(50) = NULL
AS
BEGIN
    INSERT INTO dbo.MARK_ToChucThiPhong_TC (ID_phong, Ten_phong, So_sv, Dot_thi, Ngay_thi, Tu_tiet, So_tiet, ID_cb_coi_thi1, ID_cb_coi_thi2, ID_dot_thi_phong,
        ID_thi_main, ID_cb_ho_tro, ID_cb_thu_ky_thi, ID_cb_giam_sat_thi)
    VALUES (@ID_phong, @Ten_phong, @So_sv, @Dot_thi, @Ngay_thi, @Tu_tiet, @So_tiet, @ID_cb_coi_thi1, @ID_cb_coi_thi2, @ID_dot_thi_phong,
        @ID_thi_main, @ID_cb_ho_tro, @ID_cb_thu_ky_thi, @ID_cb_giam_sat_thi)
    SELECT SCOPE_IDENTITY() AS ID_phong_thi
END
GO

CREATE PROCEDURE dbo.TKB_MARK_ToChucThiPhong_TC_Insert @ID_thi_main INT = NULL, @ID_phong INT = NULL, @Ten_phong NVARCHAR(200) = NULL, @So_sv INT = NULL,
    @Dot_thi INT = NULL, @Ngay_thi DATETIME = NULL, @Ca_thi INT = NULL, @Nhom_tiet INT = NULL, @Gio_thi NVARCHAR(50) = NULL,
    @ID_cb_coi_thi1 NVARCHAR(50) = NULL, @ID_cb_coi_thi2 NVARCHAR(50) = NULL, @Tu_tiet INT = NULL, @So_tiet INT = NULL, @Ghi_chu NVARCHAR(500) = NULL,
    @ID_phong_thi INT = NULL
AS
BEGIN
    INSERT INTO dbo.MARK_ToChucThiPhong_TC (ID_thi_main, ID_phong, Ten_phong, So_sv, Dot_thi, Ngay_thi, Ca_thi, Nhom_tiet, Gio_thi, ID_cb_coi_thi1,
        ID_cb_coi_thi2, Tu_tiet, So_tiet, Ghi_chu)
    VALUES (@ID_thi_main, @ID_phong, @Ten_phong, @So_sv, @Dot_thi, @Ngay_thi, @Ca_thi, @Nhom_tiet, @Gio_thi, @ID_cb_coi_thi1,
        @ID_cb_coi_thi2, @Tu_tiet, @So_tiet, @Ghi_chu)
    SELECT SCOPE_IDENTITY() AS ID_phong_thi
END
GO

CREATE PROCEDURE dbo.TKB_MARK_ToChucThiPhong_TC_Update @ID_phong_thi INT, @ID_thi_main INT = NULL, @ID_phong INT = NULL, @Ten_phong NVARCHAR(200) = NULL,
    @So_sv INT = NULL, @Dot_thi INT = NULL, @Ngay_thi DATETIME = NULL, @Ca_thi INT = NULL, @Nhom_tiet INT = NULL, @Gio_thi NVARCHAR(50) = NULL,
    @ID_cb_coi_thi1 NVARCHAR(50) = NULL, @ID_cb_coi_thi2 NVARCHAR(50) = NULL, @Tu_tiet INT = NULL, @So_tiet INT = NULL, @Ghi_chu NVARCHAR(500) = NULL
AS
BEGIN
    UPDATE dbo.MARK_ToChucThiPhong_TC SET ID_thi_main = ISNULL(@ID_thi_main, ID_thi_main), ID_phong = @ID_phong, Ten_phong = @Ten_phong, So_sv = @So_sv,
        Dot_thi = @Dot_thi, Ngay_thi = @Ngay_thi, Ca_thi = @Ca_thi, Nhom_tiet = @Nhom_tiet, Gio_thi = @Gio_thi, ID_cb_coi_thi1 = @ID_cb_coi_thi1,
        ID_cb_coi_thi2 = @ID_cb_coi_thi2, Tu_tiet = @Tu_tiet, So_tiet = @So_tiet, Ghi_chu = @Ghi_chu
    WHERE ID_phong_thi = @ID_phong_thi
END
GO

-- Creates the term's plan rows: each studying class gets one PLAN_KeHoachMon row per subject its programme
-- schedules in that term (Ky_thu), unless the row exists already.
CREATE PROCEDURE dbo.PLAN_KeHoachMonChuyenNganh_InsertAuto @Nam_hoc NVARCHAR(20), @Hoc_ky INT
AS
BEGIN
    INSERT INTO dbo.PLAN_KeHoachMon (Hoc_ky, Nam_hoc, ID_lop, ID_mon, Ly_thuyet, Thuc_hanh, Bai_tap, Bai_tap_lon, Thuc_tap, So_hoc_trinh, STT_mon, So_top, Tong_so_tiet)
    SELECT @Hoc_ky, @Nam_hoc, l.ID_lop, ct.ID_mon, ct.Ly_thuyet, ct.Thuc_hanh, ct.Bai_tap, ct.Bai_tap_lon, ct.Thuc_tap, ct.So_hoc_trinh, ct.STT_mon, 1,
           ISNULL(ct.Ly_thuyet, 0) + ISNULL(ct.Thuc_hanh, 0) + ISNULL(ct.Bai_tap, 0) + ISNULL(ct.Bai_tap_lon, 0) + ISNULL(ct.Thuc_tap, 0)
    FROM dbo.STU_Lop l
    JOIN dbo.PLAN_ChuongTrinhDaoTaoChiTiet ct ON ct.ID_dt = l.ID_dt
    WHERE l.Ra_truong = 0 AND ct.Ky_thu = dbo.Get_KyThuByHocKyNamHoc(@Hoc_ky, @Nam_hoc, l.Nien_khoa)
      AND NOT EXISTS (SELECT * FROM dbo.PLAN_KeHoachMon k WHERE k.Hoc_ky = @Hoc_ky AND k.Nam_hoc = @Nam_hoc AND k.ID_lop = l.ID_lop AND k.ID_mon = ct.ID_mon)
END
GO
