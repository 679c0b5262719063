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
    SELECT a.ID_kh_tuan, a.ID_kh, a.Tuan_thu, a.Tu_ngay, a.Den_ngay, b.Nam_hoc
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
    SELECT a.*, t.Tuan_thu, b.ID_lop, b.ID_mon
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
    SELECT CONVERT(BIT, 0) AS Chon, CONVERT(BIT, 0) AS Chon_1, l.ID_lop, l.Ten_lop, l.Khoa_hoc, l.Nien_khoa, l.Ra_truong, l.ID_he, l.ID_khoa,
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
CREATE PROCEDURE dbo.PLAN_ChuongTrinhDaoTao_KiemTraTuChon @ID_sv INT, @ID_lop_Tc INT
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
    EXEC dbo.PLAN_STU_Khoa_LoadAll @ID_he, @Khoa_hoc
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
    EXEC dbo.STU_KhoaHoc_LoadAll @ID_he, @ID_khoa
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
    EXEC dbo.STU_Lop_LoadAll_CoSo @ID_he, @ID_khoa, @Khoa_hoc, @ID_chuyen_nganh, 0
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
    SELECT a.*, cs.Ten_co_so, n.Ten_nha, t.Ten_tang, lp.Ten_loai_phong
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
