' SQL texts of the program run through ESSConnect.Connect on the SQL Server stand-in (PostgreSQL started by
' scripts/db.sh): each returns what SQL Server would. Rows made here are deleted again.
Imports System.Data.SqlClient
Imports ESSConnect
Imports Xunit

Public Class SqlServerRewriteTests

    Private Shared Function NewId(table As String, values As String) As Integer
        Return CInt(Connect.ExecuteScalar("INSERT INTO " & table & " " & values & " SELECT @@IDENTITY"))
    End Function

    ' ---- SELECT: TOP, ISNULL, N'..', case-insensitive text, column names as written ----

    <Fact>
    Public Sub TopAndIsNull()
        ' lorlaVia_KiemTraRangBuocMon: SELECT TOP 1 * FROM dmMonHoc WHERE Ky_hieu = N'{txtKy_hieu.Text}'
        Dim id1 = NewId("dmMonHoc (Ky_hieu, Ten_mon)", "VALUES (N'SQLT-MON', N'Môn thử')")
        Dim id2 = NewId("dmMonHoc (Ky_hieu, Ten_mon)", "VALUES (N'sqlt-mon', N'Môn thử 2')")
        Dim idKh = NewId("PLAN_KeHoachMon (ID_mon)", "VALUES (" & id1 & ")")
        Try
            Dim dt = Connect.SelectTable("SELECT TOP 1 * FROM dmMonHoc WHERE Ky_hieu = N'Sqlt-Mon'", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            Assert.Equal(1, dt.Rows.Count)
            Assert.Contains(dt.Columns.Cast(Of DataColumn)(), Function(c) c.ColumnName = "Ky_hieu")
            ' frmKeHoachMonChiTietListVALLALIN: ISNULL((SELECT TOP 1 ...), 0)
            Const upd = "UPDATE PLAN_KeHoachMon SET ID_phong_hoc = ISNULL((SELECT TOP 1 ID_phong FROM dmPhongHoc WHERE So_phong = N'{0}'),0) WHERE ID_kh_mon = {1}"
            Connect.Execute(String.Format(upd, "không có phòng này", idKh))
            Assert.Equal(0, CInt(Connect.SelectTable("SELECT ID_phong_hoc FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKh).Rows(0)(0)))
        Finally
            Connect.Execute("DELETE PLAN_KeHoachMon WHERE ID_kh_mon = " & idKh)
            Connect.Execute("DELETE dmMonHoc WHERE ID_mon IN (" & id1 & ", " & id2 & ")")
        End Try
    End Sub

    ' ---- Execute with SqlParameters; DELETE without FROM ----

    <Fact>
    Public Sub ExecuteWithParameters()
        ' Plan_KeHoachMonLuaChonTongTiet.btnCapNhat_Click
        Connect.Execute("INSERT INTO Plan_KeHoachMonLuaChonTongTiet(Loai_tiet,Ten_loai_tiet,He_so) VALUES (@Loai_tiet,@Ten_loai_tiet,@He_so)",
                        New SqlParameter("@Loai_tiet", 9901), New SqlParameter("@Ten_loai_tiet", "Tiết thử"), New SqlParameter("@He_so", 1.5))
        Try
            Dim n = Connect.Execute("UPDATE Plan_KeHoachMonLuaChonTongTiet SET He_so = @He_so WHERE Loai_tiet = @Loai_tiet",
                                    New SqlParameter("@He_so", 2.25), New SqlParameter("@Loai_tiet", 9901))
            Assert.Equal(1, n)
            Dim r = Connect.SelectTable("SELECT * FROM Plan_KeHoachMonLuaChonTongTiet").Select("Loai_tiet = 9901")(0)
            Assert.Equal(2.25, CDbl(r("He_so")))
            Assert.Equal("Tiết thử", r("Ten_loai_tiet"))
            Assert.Equal(1, Connect.Execute("DELETE Plan_KeHoachMonLuaChonTongTiet WHERE ID = @ID", New SqlParameter("@ID", r("ID"))))
        Finally
            Connect.Execute("DELETE Plan_KeHoachMonLuaChonTongTiet WHERE Loai_tiet = 9901")
        End Try
    End Sub

    ' ---- stored procedure by name ----

    <Fact>
    Public Sub SelectTableSP()
        ' frmKeHoachMonChiTietList_New: Connect.SelectTableSP("PLAN_GiaoVien_SelectAll", True, CacheExpiryTime.None)
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (@ID_cb, N'SQLT-GV', N'Nguyễn Văn Thử', 1)", New SqlParameter("@ID_cb", "SQLT-GV"))
        Try
            Dim dt = Connect.SelectTableSP("PLAN_GiaoVien_SelectAll", True, CacheConnect.CacheExpiryTime.None)
            Dim gv = dt.Select("Ma_cb = 'SQLT-GV'")
            Assert.Single(gv)
            Assert.Equal("Nguyễn Văn Thử", gv(0)("Ho_ten"))
            Assert.Equal(GetType(Boolean), dt.Columns("Chon").DataType)
            Assert.False(CBool(gv(0)("Chon")))
        Finally
            Connect.Execute("DELETE PLAN_GiaoVien WHERE ID_cb = 'SQLT-GV'")
        End Try
    End Sub

    ' ---- IF EXISTS ... UPDATE ... ELSE INSERT batch ----

    <Fact>
    Public Sub IfExistsUpdateElseInsert()
        ' ThongKes.vb
        Const batch = "IF EXISTS(SELECT * FROM dbo.PLAN_GiaoVienMonDay WHERE ID_cb = '{0}' AND ID_mon = {1}) BEGIN UPDATE PLAN_GiaoVienMonDay SET isDelete = 0 WHERE ID_cb = '{0}' AND ID_mon = {1} END ELSE BEGIN INSERT INTO PLAN_GiaoVienMonDay(ID_cb, ID_mon, ID_bm) VALUES('{0}', {1}, 0) END"
        Try
            Connect.Execute(String.Format(batch, "SQLT-CB", 9902))
            Connect.Execute("UPDATE PLAN_GiaoVienMonDay SET isDelete = 1 WHERE ID_cb = 'SQLT-CB'")
            Connect.Execute(String.Format(batch, "sqlt-cb", 9902))
            Dim dt = Connect.SelectTable("SELECT isDelete FROM PLAN_GiaoVienMonDay WHERE ID_cb = 'SQLT-CB' AND ID_mon = 9902")
            Assert.Equal(1, dt.Rows.Count)
            Assert.Equal(False, dt.Rows(0)("isDelete"))
        Finally
            Connect.Execute("DELETE PLAN_GiaoVienMonDay WHERE ID_cb = 'SQLT-CB'")
        End Try
    End Sub

    ' ---- INSERT ... SELECT @@IDENTITY ----

    <Fact>
    Public Sub InsertThenIdentity()
        ' NotificationClass.NotificationInsert
        Const sql = "INSERT INTO [dbo].[Plan_ThongBao] ([ID_cb_tao] ,[Tieu_de] ,[Noi_dung] ,[Loai_thong_bao] ,[Cap_thong_bao] ,[Url] ,[Param] ,[Ngay_gui]) VALUES (@ID_cb_tao ,@Tieu_de ,@Noi_dung ,@Loai_thong_bao ,@Cap_thong_bao ,@Url ,@Param ,@Ngay_gui) SELECT @@IDENTITY"
        Dim id = CInt(Connect.ExecuteScalar(sql, New SqlParameter("@ID_cb_tao", "SQLT"), New SqlParameter("@Tieu_de", "Thử"), New SqlParameter("@Noi_dung", "x"),
                                            New SqlParameter("@Loai_thong_bao", 1), New SqlParameter("@Cap_thong_bao", 1), New SqlParameter("@Url", DBNull.Value),
                                            New SqlParameter("@Param", DBNull.Value), New SqlParameter("@Ngay_gui", New DateTime(2024, 5, 6, 7, 8, 9))))
        Try
            Dim dt = Connect.SelectTable("SELECT ID_thong_bao, Ngay_gui FROM Plan_ThongBao WHERE ID_cb_tao = 'SQLT'")
            Assert.Equal(id, CInt(dt.Rows(0)("ID_thong_bao")))
            Assert.Equal(New DateTime(2024, 5, 6, 7, 8, 9), CDate(dt.Rows(0)("Ngay_gui")))
        Finally
            Connect.Execute("DELETE Plan_ThongBao WHERE ID_thong_bao = " & id)
        End Try
    End Sub

    ' ---- STUFF((SELECT ... FOR XML PATH('')), 1, 1, ''), UPDATE ... FROM ... JOIN, CROSS APPLY dbo.SplitString ----

    <Fact>
    Public Sub StuffForXmlPath()
        Dim idMonTc = NewId("PLAN_MonTinChi_TC (ID_mon)", "VALUES (0)")
        Connect.Execute("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, ID_lops) VALUES (" & idMonTc & ", '11,12'), (" & idMonTc & ", '13'), (" & idMonTc & ", '')")
        Try
            ' frmMoLopVaPhanPhong
            Dim dt = Connect.SelectTable(String.Format("SELECT STUFF((SELECT ','+ a.ID_lops FROM ( SELECT DISTINCT b.ID_lops FROM PLAN_MonTinChi_TC a JOIN PLAN_LopTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc WHERE a.ID_mon_tc = {0} AND b.ID_lops <> '' ) a FOR XML PATH('')),1,1,'') AS Full__", idMonTc))
            Assert.Equal("Full__", dt.Columns(0).ColumnName)
            Assert.Equal({"11", "12", "13"}, CStr(dt.Rows(0)(0)).Split(","c).OrderBy(Function(s) s))
            Dim ids = Connect.SelectTable(String.Format("SELECT SplitID.ID_ FROM PLAN_LopTinChi_TC a CROSS APPLY dbo.SplitString(a.ID_lops, ',') AS SplitID WHERE a.ID_mon_tc = {0}", idMonTc))
            Assert.Equal(3, ids.Rows.Count)
        Finally
            Connect.Execute("DELETE PLAN_LopTinChi_TC WHERE ID_mon_tc = " & idMonTc)
            Connect.Execute("DELETE PLAN_MonTinChi_TC WHERE ID_mon_tc = " & idMonTc)
        End Try
    End Sub

    <Fact>
    Public Sub UpdateWithJoin()
        Dim idMonTc = NewId("PLAN_MonTinChi_TC (ID_mon, So_tin_chi)", "VALUES (0, 3)")
        Dim idLop = NewId("PLAN_LopTinChi_TC (ID_mon_tc, Ghi_chu)", "VALUES (" & idMonTc & ", N'')")
        Try
            Connect.Execute("UPDATE a SET a.Ghi_chu = N'Số tín chỉ: ' + CONVERT(NVARCHAR(10), b.So_tin_chi) FROM dbo.PLAN_LopTinChi_TC a JOIN PLAN_MonTinChi_TC b ON a.ID_mon_tc = b.ID_mon_tc WHERE a.ID_lop_tc = " & idLop)
            Assert.Equal("Số tín chỉ: 3", Connect.SelectTable("SELECT Ghi_chu FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & idLop).Rows(0)(0))
            Connect.Execute("DELETE a FROM PLAN_LopTinChi_TC a JOIN PLAN_MonTinChi_TC b ON a.ID_mon_tc = b.ID_mon_tc WHERE b.ID_mon_tc = " & idMonTc)
            Assert.Equal(0, Connect.SelectTable("SELECT * FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & idLop).Rows.Count)
        Finally
            Connect.Execute("DELETE PLAN_LopTinChi_TC WHERE ID_mon_tc = " & idMonTc)
            Connect.Execute("DELETE PLAN_MonTinChi_TC WHERE ID_mon_tc = " & idMonTc)
        End Try
    End Sub

    ' ---- date functions, CONVERT with a style, IIF ----

    <Fact>
    Public Sub DateFunctions()
        Dim r = Connect.SelectTable("SELECT CONVERT(NVARCHAR(10), CONVERT(DATETIME, '2024-03-10'), 103) AS Ngay, DATEPART(DW, '2024-03-10') AS Thu, DATEADD(DAY, 1, '2024-03-10') AS Mai, DATEDIFF(MINUTE, '2024-03-10 07:00', '2024-03-10 08:30') AS Phut, YEAR(GETDATE()) AS Nam, IIF(LEN(N'abc  ') = 3, N'X', N'') AS Co").Rows(0)
        Assert.Equal("10/03/2024", r("Ngay"))
        Assert.Equal(1, CInt(r("Thu")))
        Assert.Equal(New DateTime(2024, 3, 11), CDate(r("Mai")))
        Assert.Equal(90, CInt(r("Phut")))
        Assert.Equal(Now.Year, CInt(r("Nam")))
        Assert.Equal("X", r("Co"))
    End Sub

    ' ---- a cached read is kept for its expiry ----

    <Fact>
    Public Sub CachedRead()
        Const sql = "SELECT COUNT(*) FROM PLAN_GiaoVienMonDay WHERE ID_cb = 'SQLT-CACHE'"
        Dim before = CInt(Connect.SelectTable(sql, True, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0))
        Connect.Execute("INSERT INTO PLAN_GiaoVienMonDay(ID_cb, ID_mon, ID_bm) VALUES('SQLT-CACHE', 1, 0)")
        Try
            Assert.Equal(before, CInt(Connect.SelectTable(sql, True, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)))
            Assert.Equal(before + 1, CInt(Connect.SelectTable(sql, False).Rows(0)(0)))
            CacheConnect.ClearCacheContainKey("PLAN_GiaoVienMonDay")
            Assert.Equal(before + 1, CInt(Connect.SelectTable(sql, True, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)))
        Finally
            Connect.Execute("DELETE PLAN_GiaoVienMonDay WHERE ID_cb = 'SQLT-CACHE'")
        End Try
    End Sub

End Class
