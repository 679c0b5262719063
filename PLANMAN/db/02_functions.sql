-- PLANMAN schema: functions the program calls inside its SQL
CREATE FUNCTION dbo.SplitString(@String NVARCHAR(MAX), @Delimiter NVARCHAR(10))
RETURNS TABLE
AS
RETURN (SELECT LTRIM(RTRIM(value)) AS ID_ FROM STRING_SPLIT(@String, @Delimiter) WHERE LTRIM(RTRIM(value)) <> N'')
GO

CREATE FUNCTION dbo.SplitStringTable(@String NVARCHAR(MAX), @Delimiter NVARCHAR(10))
RETURNS TABLE
AS
RETURN (SELECT LTRIM(RTRIM(value)) AS ID_ FROM STRING_SPLIT(@String, @Delimiter) WHERE LTRIM(RTRIM(value)) <> N'')
GO

-- Given name: the last word of a full name.
CREATE FUNCTION dbo.getName(@Ho_ten NVARCHAR(200))
RETURNS NVARCHAR(200)
AS
BEGIN
    DECLARE @s NVARCHAR(200) = LTRIM(RTRIM(ISNULL(@Ho_ten, N'')))
    IF CHARINDEX(N' ', @s) = 0 RETURN @s
    RETURN RIGHT(@s, CHARINDEX(N' ', REVERSE(@s)) - 1)
END
GO

-- Family and middle names: all but the last word.
CREATE FUNCTION dbo.getHODEM(@Ho_ten NVARCHAR(200))
RETURNS NVARCHAR(200)
AS
BEGIN
    DECLARE @s NVARCHAR(200) = LTRIM(RTRIM(ISNULL(@Ho_ten, N'')))
    IF CHARINDEX(N' ', @s) = 0 RETURN N''
    RETURN RTRIM(LEFT(@s, LEN(@s) - CHARINDEX(N' ', REVERSE(@s))))
END
GO

-- Term number within a programme: Nam_hoc '2023-2024', Nien_khoa '2021-2025', Hoc_ky 1 give 5.
CREATE FUNCTION dbo.Get_KyThuByHocKyNamHoc(@Hoc_ky INT, @Nam_hoc NVARCHAR(20), @Nien_khoa NVARCHAR(20))
RETURNS INT
AS
BEGIN
    IF LEN(ISNULL(@Nam_hoc, N'')) < 4 OR LEN(ISNULL(@Nien_khoa, N'')) < 4 RETURN 0
    RETURN (CONVERT(INT, LEFT(@Nam_hoc, 4)) - CONVERT(INT, LEFT(@Nien_khoa, 4))) * 2 + @Hoc_ky
END
GO

-- Last teaching day of a credit class: its latest session, else the class's own end date.
CREATE FUNCTION dbo.getNgayKetThucLopTinChi(@ID_lop_tc INT)
RETURNS DATETIME
AS
BEGIN
    DECLARE @d DATETIME
    SET @d = (SELECT MAX(Den_ngay) FROM dbo.PLAN_SukiensTinChi_TC WHERE ID_lop_tc = @ID_lop_tc)
    IF @d IS NULL SET @d = (SELECT MAX(Den_ngay) FROM dbo.PLAN_LopTinChi_TC WHERE ID_lop_tc = @ID_lop_tc)
    RETURN @d
END
GO

-- Names of the administrative classes listed in a credit class's ID_lops.
CREATE FUNCTION dbo.getTenLopHanhChinhByLopTinChi(@ID_lop_tc INT)
RETURNS NVARCHAR(MAX)
AS
BEGIN
    RETURN (SELECT STRING_AGG(l.Ten_lop, N', ') FROM dbo.PLAN_LopTinChi_TC a
            JOIN dbo.STU_Lop l ON CONVERT(NVARCHAR(20), l.ID_lop) IN (SELECT ID_ FROM dbo.SplitString(a.ID_lops, N','))
            WHERE a.ID_lop_tc = @ID_lop_tc)
END
GO

CREATE FUNCTION dbo.getTenLopHanhChinhByID_lops(@ID_lop_tc INT)
RETURNS NVARCHAR(MAX)
AS
BEGIN
    RETURN dbo.getTenLopHanhChinhByLopTinChi(@ID_lop_tc)
END
GO

-- Administrative classes of the students registered in a credit class; the listed classes when none are.
CREATE FUNCTION dbo.getListTenLopHC(@ID_lop_tc INT)
RETURNS NVARCHAR(MAX)
AS
BEGIN
    DECLARE @s NVARCHAR(MAX)
    SET @s = (SELECT STRING_AGG(x.Ten_lop, N', ') FROM (SELECT DISTINCT l.Ten_lop FROM dbo.STU_DanhSachLopTinChi a
              JOIN dbo.STU_DanhSach b ON b.ID_sv = a.ID_sv JOIN dbo.STU_Lop l ON l.ID_lop = b.ID_lop
              WHERE a.ID_lop_tc = @ID_lop_tc AND a.Huy_dang_ky = 0) x)
    IF @s IS NULL SET @s = dbo.getTenLopHanhChinhByLopTinChi(@ID_lop_tc)
    RETURN @s
END
GO

-- Cohorts (Khoa_hoc) of the classes listed in a credit class, comma separated.
CREATE FUNCTION dbo.getListKhoaHoc(@ID_lop_tc INT)
RETURNS NVARCHAR(MAX)
AS
BEGIN
    RETURN (SELECT STRING_AGG(CONVERT(NVARCHAR(10), x.Khoa_hoc), N',') FROM (SELECT DISTINCT l.Khoa_hoc FROM dbo.PLAN_LopTinChi_TC a
            JOIN dbo.STU_Lop l ON CONVERT(NVARCHAR(20), l.ID_lop) IN (SELECT ID_ FROM dbo.SplitString(a.ID_lops, N','))
            WHERE a.ID_lop_tc = @ID_lop_tc) x)
END
GO

CREATE FUNCTION dbo.getKhoaHocByLopTinChi(@ID_lop_tc INT)
RETURNS NVARCHAR(MAX)
AS
BEGIN
    RETURN ISNULL(dbo.getListKhoaHoc(@ID_lop_tc), N'')
END
GO

CREATE FUNCTION dbo.getListTenMon(@ID_mon INT)
RETURNS NVARCHAR(500)
AS
BEGIN
    RETURN (SELECT TOP 1 Ten_mon FROM dbo.dmMonHoc WHERE ID_mon = @ID_mon)
END
GO

CREATE FUNCTION dbo.getListKyHieuMon(@ID_mon INT)
RETURNS NVARCHAR(200)
AS
BEGIN
    RETURN (SELECT TOP 1 Ky_hieu FROM dbo.dmMonHoc WHERE ID_mon = @ID_mon)
END
GO

-- Credit classes opened (not cancelled) for a subject in a registration term at a campus (0: any campus).
CREATE FUNCTION dbo.getSoLopDaMo(@ID_co_so INT, @Ky_dang_ky INT, @ID_mon INT)
RETURNS INT
AS
BEGIN
    RETURN (SELECT COUNT(*) FROM dbo.PLAN_LopTinChi_TC a JOIN dbo.PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc
            WHERE b.Ky_dang_ky = @Ky_dang_ky AND b.ID_mon = @ID_mon AND a.Huy_lop = 0
              AND (ISNULL(b.ID_co_so_dao_tao, 0) = @ID_co_so OR @ID_co_so = 0))
END
GO

-- Periods as text: first period and So_tiet periods give 'first-last'.
CREATE FUNCTION dbo.ChuyenDoiTiets(@Tiet INT, @So_tiet INT)
RETURNS NVARCHAR(20)
AS
BEGIN
    IF ISNULL(@So_tiet, 0) <= 1 RETURN CONVERT(NVARCHAR(10), @Tiet)
    RETURN CONVERT(NVARCHAR(10), @Tiet) + N'-' + CONVERT(NVARCHAR(10), @Tiet + @So_tiet - 1)
END
GO
