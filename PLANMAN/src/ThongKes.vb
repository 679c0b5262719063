' Loads the timetable-scheduling parameter tables into shared fields and computes per-teacher
' usage statistics from credit-class events. The constructor fills every shared DataTable, maps
' named rows of ML_ThamSoKhacs onto the shared mobjThamSoKhacs through MapThamSo, reads period
' rows and, when room scheduling is enabled, a room list. A new construction replaces the tables
' loaded by an earlier one. ThongKeGiaoVien runs independently of that state: for each teacher
' with events in non-cancelled classes it counts events by weekday, period, room and subject, and
' stores the four breakdowns as JSON through a stored procedure. It also upserts teacher-subject
' links in PLAN_GiaoVienMonDay, then links every teacher to every subject of the same department.
Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.XtraSplashScreen
Imports ESSConnect
Imports Newtonsoft.Json
Partial Public Class ThongKes
    'ThongKe'
    Private Shared mobjThamSoKhacs As New ThamSoHocThuatThoiKhoaBieus.ThamSoKhacs
    Private Shared mdtGvBan, mdtGvUuTien, mdtGvPhong, mdtGvMon As DataTable
    Private Shared mdtPhongBan, mdtPhongMon As DataTable
    Private Shared mdtMonUuTien, mdtMonThongKe As DataTable
    Private Shared mdtThamSoKhac As DataTable
    ''' <summary>
    ''' Rebuilt only when room scheduling is active with value 1; otherwise it keeps whatever an
    ''' earlier construction put in it.
    ''' </summary>
    Private Shared mliPhongHoc As New List(Of ThamSoHocThuatThoiKhoaBieus.PhongHocCoSoAll)
    Private Shared mdtLopHanhChinh, mdtSuKienDaXep, mdtTiet As DataTable


    ''' <summary>
    ''' Leaves all shared state untouched; ThongKeGiaoVien does not depend on anything the other
    ''' constructor loads.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' The queries run in order because MapThamSo reads mdtThamSoKhac, and the period query depends
    ''' on the mapped isXepBuoiToi value.
    ''' </summary>
    Public Sub New(ByVal ID_xep_tkb As Integer)
        mdtGvBan = Connect.SelectTable("SELECT * FROM dbo.ML_ThamSoGiaoVienBans", False, 300)
        mdtGvUuTien = Connect.SelectTable("SELECT * FROM dbo.ML_ThamSoGiaoVienUuTiens", False, 300)
        mdtGvPhong = Connect.SelectTable("SELECT * FROM dbo.ML_ThamSoGiaoVienPhong", False, 300)
        mdtGvMon = Connect.SelectTable("SELECT * FROM dbo.PLAN_GiaoVienMonDay WHERE isDelete = 0", False, 300)
        mdtPhongBan = Connect.SelectTable("SELECT * FROM dbo.ML_ThamSoPhongBans", False, 300)
        mdtPhongMon = Connect.SelectTable("SELECT * FROM dbo.ML_ThamSoPhongHocMonHoc", False, 300)
        mdtMonUuTien = Connect.SelectTable("SELECT * FROM dbo.ML_ThamSoMonUuTiens", False, 300)
        mdtMonThongKe = Connect.SelectTable("SELECT * FROM dbo.ML_ThamSoMonThongKes", False, 300)
        mdtThamSoKhac = Connect.SelectTable("SELECT * FROM dbo.ML_ThamSoKhacs", False, 300)
        mdtLopHanhChinh = Connect.SelectTable("SELECT ID_lop, ID_co_so_dt FROM dbo.STU_Lop WHERE Ra_truong = 0", False, 300)
        ' ID_xep_tkb is the only input and only selects which schedule's already-placed events the
        ' stored procedure returns.
        Dim paramTkb(0) As SqlParameter
        paramTkb(0) = New SqlParameter("@ID_xep_tkb", ID_xep_tkb)
        mdtSuKienDaXep = Connect.SelectTableSP("ML_DanhSachSuKienDaXep", paramTkb, False, 300)

        ' Each property receives its own object from MapThamSo, so a parameter name missing from
        ' ML_ThamSoKhacs gives an unfilled object rather than an error.
        mobjThamSoKhacs.isXepGiaoVien = MapThamSo("isXepGiaoVien")
        mobjThamSoKhacs.isXepPhongHoc = MapThamSo("isXepPhongHoc")
        mobjThamSoKhacs.BuoiToiThieuTuan = MapThamSo("BuoiToiThieuTuan")
        mobjThamSoKhacs.BuoiToiDaTuan = MapThamSo("BuoiToiDaTuan")
        mobjThamSoKhacs.SoTietNghiToiThieuGiuaCacBuoiGiaoVien = MapThamSo("SoTietNghiToiThieuGiuaCacBuoiGiaoVien")
        mobjThamSoKhacs.SoTietNghiToiDaGiuaCacBuoiGiaoVien = MapThamSo("SoTietNghiToiDaGiuaCacBuoiGiaoVien")
        mobjThamSoKhacs.SoTietDayToiDaMotBuoiGiaoVien = MapThamSo("SoTietDayToiDaMotBuoiGiaoVien")
        mobjThamSoKhacs.SoNgayCachToiThieuCungMon = MapThamSo("SoNgayCachToiThieuCungMon")
        mobjThamSoKhacs.SoNgayCachToiDaGiuaCungMon = MapThamSo("SoNgayCachToiDaGiuaCungMon")
        mobjThamSoKhacs.SoMonToiThieuHocTrongNgay = MapThamSo("SoMonToiThieuHocTrongNgay")
        mobjThamSoKhacs.SoLanDoiPhongToiDaMotBuoiCuaGiaoVien = MapThamSo("SoLanDoiPhongToiDaMotBuoiCuaGiaoVien")
        mobjThamSoKhacs.isXepThu7 = MapThamSo("isXepThu7")
        mobjThamSoKhacs.isXepChuNhat = MapThamSo("isXepChuNhat")
        mobjThamSoKhacs.isXepBuoiToi = MapThamSo("isXepBuoiToi")
        mobjThamSoKhacs.SoTietHocToiDaTrongNgay = MapThamSo("SoTietHocToiDaTrongNgay")
        mobjThamSoKhacs.SoTietHocToiDaMonTrongNgay = MapThamSo("SoTietHocToiDaMonTrongNgay")
        mobjThamSoKhacs.KiemTraSucChuaTheoSiSo = MapThamSo("KiemTraSucChuaTheoSiSo")
        mobjThamSoKhacs.KiemTraSucChuaTheoSoSvMax = MapThamSo("KiemTraSucChuaTheoSoSvMax")

        ' WHERE 1=1 lets each condition be appended with AND. Ca 2 rows are read only when
        ' isXepBuoiToi is active, so otherwise mdtTiet holds only Ca 0 and 1.
        Dim dkTiet As String = "SELECT * FROM dbo.dmGioHoc WHERE 1=1"
        If mobjThamSoKhacs.isXepBuoiToi.isActive Then
            dkTiet &= " AND Ca IN (0,1,2)"
        Else
            dkTiet &= " AND Ca IN (0,1)"
        End If
        dkTiet &= " ORDER BY Tiet"
        mdtTiet = Connect.SelectTable(dkTiet, False, 300)

        ' The rows of one Ca at a time are passed to getMaxFilter together with the column name
        ' Tiet.
        mobjThamSoKhacs.SoTietMaxCaSang = getMaxFilter(mdtTiet.Select("Ca = 0"), "Tiet")
        mobjThamSoKhacs.SoTietMaxCaChieu = getMaxFilter(mdtTiet.Select("Ca = 1"), "Tiet")
        ' Without Ca 2 rows, SoTietMaxCaToi is not assigned and keeps its value on the shared
        ' object.
        If mdtTiet.Select("Ca = 2").Length > 0 Then
            mobjThamSoKhacs.SoTietMaxCaToi = getMaxFilter(mdtTiet.Select("Ca = 2"), "Tiet")
        End If


        ' Both conditions must hold: an active parameter whose Gia_tri is 0 leaves the room list
        ' as it was.
        If mobjThamSoKhacs.isXepPhongHoc.isActive And mobjThamSoKhacs.isXepPhongHoc.Gia_tri = 1 Then
            ' ISNULL turns a missing campus or capacity into 0, so the CInt conversions below do
            ' not meet DBNull.
            Dim dtCoSo As DataTable = Connect.SelectTable("SELECT ID_phong, ISNULL(ID_co_so,0) AS ID_co_so, ISNULL(Suc_chua,0) AS Suc_chua FROM dbo.dmPhongHoc WHERE Khong_XepLichHoc = 0", False, 300)
            ' Clearing first keeps rooms from piling up when the constructor runs more than once.
            mliPhongHoc.Clear()
            For Each dataRow As DataRow In dtCoSo.Rows
                Dim objPhongHocCoSoAll As New ThamSoHocThuatThoiKhoaBieus.PhongHocCoSoAll
                objPhongHocCoSoAll.ID_co_so = CInt(dataRow("ID_co_so"))
                objPhongHocCoSoAll.ID_phong = CInt(dataRow("ID_phong"))
                objPhongHocCoSoAll.Suc_chua = CInt(dataRow("Suc_chua"))
                objPhongHocCoSoAll.Ty_le = 0
                mliPhongHoc.Add(objPhongHocCoSoAll)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Looks up one parameter row by Ten_tham_so and copies its five columns. Zero or duplicate
    ''' matches return a fresh object with none of them set. CInt and CBool throw if the matched row
    ''' holds DBNull in Gia_tri or isActive.
    ''' </summary>
    Private Function MapThamSo(ByVal Filename As String) As ThamSoHocThuatThoiKhoaBieus.ThuocTinhThamSoKhac
        Dim thamSoKhac As New ThamSoHocThuatThoiKhoaBieus.ThuocTinhThamSoKhac
        Dim mdtTS() As DataRow = mdtThamSoKhac.Select("Ten_tham_so = '" & Filename & "'")
        If mdtTS.Length = 1 Then
            thamSoKhac.Mo_ta = CStr(mdtTS(0)("Mo_ta"))
            thamSoKhac.Kieu_du_lieu = CStr(mdtTS(0)("Kieu_du_lieu"))
            thamSoKhac.Toan_tu = CStr(mdtTS(0)("Toan_tu"))
            thamSoKhac.Gia_tri = CInt(mdtTS(0)("Gia_tri"))
            thamSoKhac.isActive = CBool(mdtTS(0)("isActive"))
        End If

        Return thamSoKhac
    End Function
    ''' <summary>
    ''' Shows a wait form, recomputes the statistics for every qualifying teacher and writes them
    ''' out. It then reapplies department-based teacher-subject links and reports any exception in a
    ''' message box.
    ''' </summary>
    Public Shared Sub ThongKeGiaoVien()
        Try
            SplashScreenManager.ShowForm(lorlaVia_Main, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu ...")

            ' Only teachers with at least one event in a class whose Huy_lop is 0 are listed. The
            ' joins also require the class and its subject record to exist.
            Dim dtcbs As DataTable = Connect.SelectTable("SELECT ID_cb, Ho_ten FROM dbo.PLAN_GiaoVien WHERE EXISTS 
( 
    SELECT a.ID_cb FROM dbo.PLAN_SukiensTinChi_TC a JOIN 
    dbo.PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc JOIN 
    dbo.PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc 
    WHERE a.ID_cb = PLAN_GiaoVien.ID_cb And b.Huy_lop = 0 
)", False, 300)
            ' With no teachers, maxcb is -1 and the loop body never runs.
            Dim maxcb As Integer = dtcbs.Rows.Count - 1

            For Idcb As Integer = 0 To maxcb
                Dim cbs As DataRow = dtcbs.Rows(Idcb)

                ' Apostrophes in ID_cb are doubled so it fits inside the quoted literal. Thu >= 0
                ' drops events without a weekday.
                Dim dtsukienTC As DataTable = Connect.SelectTable("SELECT a.ID_cb, a.Thu FROM dbo.PLAN_SukiensTinChi_TC a JOIN 
dbo.PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc JOIN 
dbo.PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc 
WHERE a.ID_cb = '" & cbs("ID_cb").ToString().Replace("'", "''") & "' AND b.Huy_lop = 0 AND a.Thu >= 0", False, 300)

                ' Distinct weekdays, sorted through DefaultView and copied again with ToTable so
                ' the rows really are in Thu order.
                Dim dtsukienThu As DataTable = dtsukienTC.DefaultView.ToTable(True, "Thu")
                dtsukienThu.DefaultView.Sort = "Thu"
                dtsukienThu = dtsukienThu.DefaultView.ToTable
                ' Created even when the teacher has no weekday rows, so an object without Data or
                ' date is still serialized later.
                Dim giaoVienThus As New ThamSoHocThuatThoiKhoaBieus.LiGiaoVienThu
                If dtsukienThu.Rows.Count > 0 Then
                    giaoVienThus.Ngay_thong_ke = Date.Now
                    Dim dataT As New List(Of ThamSoHocThuatThoiKhoaBieus.GiaoVienThu)
                    For Each tiet_row As DataRow In dtsukienThu.Rows
                        Dim tempT As New ThamSoHocThuatThoiKhoaBieus.GiaoVienThu
                        tempT.Thu_ID = tiet_row("Thu")
                        ' Because + binds tighter than &, Thu is shifted before concatenation: Thu
                        ' 0 gives "Thứ 2", Thu 5 gives "Thứ 7", and Thu 6 gives "CN".
                        tempT.Thu = IIf(tiet_row("Thu") = 6, "CN", "Thứ " & tiet_row("Thu") + 2)
                        Dim dtT() As DataRow = dtsukienTC.Select("Thu = " & tiet_row("Thu"))
                        tempT.So_lan = dtT.Length
                        If tempT.So_lan = 0 Then
                            tempT.Ty_le = 0
                        Else
                            ' Percentage of this teacher's weekday rows, rounded to two decimals
                            ' away from zero; for example 3 of 8 gives 37.5 and 1 of 3 gives
                            ' 33.33.
                            tempT.Ty_le = Math.Round(tempT.So_lan / dtsukienTC.Rows.Count * 100, 2, MidpointRounding.AwayFromZero)
                        End If
                        dataT.Add(tempT)
                    Next
                    giaoVienThus.Data = dataT
                End If

                ' Same join as the weekday query, but filtered on Tiet >= 0, so its row count, the
                ' percentage base, can differ from the weekday total.
                Dim dtsukienTietTC As DataTable = Connect.SelectTable("SELECT a.ID_cb, a.Tiet FROM dbo.PLAN_SukiensTinChi_TC a JOIN 
dbo.PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc JOIN 
dbo.PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc 
WHERE a.ID_cb = '" & cbs("ID_cb").ToString().Replace("'", "''") & "' AND b.Huy_lop = 0 AND a.Tiet >= 0", False, 300)

                Dim dtsukienTiet As DataTable = dtsukienTietTC.DefaultView.ToTable(True, "Tiet")
                dtsukienTiet.DefaultView.Sort = "Tiet"
                dtsukienTiet = dtsukienTiet.DefaultView.ToTable
                Dim giaoVienTiets As New ThamSoHocThuatThoiKhoaBieus.LiGiaoVienTiet
                If dtsukienTiet.Rows.Count > 0 Then
                    giaoVienTiets.Ngay_thong_ke = Date.Now
                    Dim dataTiet As New List(Of ThamSoHocThuatThoiKhoaBieus.GiaoVienTiet)
                    For Each tiet_row As DataRow In dtsukienTiet.Rows
                        Dim tempT As New ThamSoHocThuatThoiKhoaBieus.GiaoVienTiet
                        tempT.Tiet_ID = tiet_row("Tiet")
                        ' Tiet is zero-based for display: Tiet 0 is shown as "Tiết 1".
                        tempT.Tiet = "Tiết " & tiet_row("Tiet") + 1
                        Dim dtT() As DataRow = dtsukienTietTC.Select("Tiet = " & tiet_row("Tiet"))
                        tempT.So_lan = dtT.Length
                        If tempT.So_lan = 0 Then
                            tempT.Ty_le = 0
                        Else
                            tempT.Ty_le = Math.Round(tempT.So_lan / dtsukienTietTC.Rows.Count * 100, 2, MidpointRounding.AwayFromZero)
                        End If
                        dataTiet.Add(tempT)
                    Next
                    giaoVienTiets.Data = dataTiet
                End If

                ' The inner join to dmPhongHoc and ID_phong > 0 leave out events with no room or
                ' an unknown room.
                Dim dtsukienPhongTC As DataTable = Connect.SelectTable("SELECT a.ID_cb, a.ID_phong, d.So_phong FROM dbo.PLAN_SukiensTinChi_TC a JOIN 
dbo.PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc JOIN 
dbo.PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN 
dbo.dmPhongHoc d ON d.ID_phong = a.ID_phong 
WHERE a.ID_cb = '" & cbs("ID_cb").ToString().Replace("'", "''") & "' AND b.Huy_lop = 0 AND a.ID_phong > 0", False, 300)

                ' Distinct room pairs are not sorted, so rooms appear in query order.
                Dim dtsukienPhong As DataTable = dtsukienPhongTC.DefaultView.ToTable(True, "ID_phong", "So_phong")

                Dim giaoVienPhongs As New ThamSoHocThuatThoiKhoaBieus.LiGiaoVienPhong
                If dtsukienPhong.Rows.Count > 0 Then
                    giaoVienPhongs.Ngay_thong_ke = Date.Now
                    Dim dataPhong As New List(Of ThamSoHocThuatThoiKhoaBieus.GiaoVienPhong)
                    For Each sukienPhong As DataRow In dtsukienPhong.Rows
                        Dim tempT As New ThamSoHocThuatThoiKhoaBieus.GiaoVienPhong
                        tempT.ID_phong = sukienPhong("ID_phong")
                        tempT.So_phong = sukienPhong("So_phong")
                        Dim dtT() As DataRow = dtsukienPhongTC.Select("ID_phong = " & sukienPhong("ID_phong"))
                        tempT.So_lan = dtT.Length
                        If tempT.So_lan = 0 Then
                            tempT.Ty_le = 0
                        Else
                            tempT.Ty_le = Math.Round(tempT.So_lan / dtsukienPhongTC.Rows.Count * 100, 2, MidpointRounding.AwayFromZero)
                        End If
                        dataPhong.Add(tempT)
                    Next
                    giaoVienPhongs.Data = dataPhong
                End If


                ' No Thu or Tiet filter here, so every event of the teacher in a non-cancelled
                ' class counts toward the subject percentages.
                Dim dtsukienMonTC As DataTable = Connect.SelectTable("SELECT a.ID_cb, d.ID_mon, d.Ky_hieu, d.Ten_mon, c.So_tin_chi FROM dbo.PLAN_SukiensTinChi_TC a JOIN 
dbo.PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc JOIN 
dbo.PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN 
dbo.dmMonHoc d ON c.ID_mon = d.ID_mon 
WHERE a.ID_cb = '" & cbs("ID_cb").ToString().Replace("'", "''") & "' AND b.Huy_lop = 0", False, 300)

                ' Distinct on four columns, so one subject with two So_tin_chi values yields two
                ' entries.
                Dim dtsukienMon As DataTable = dtsukienMonTC.DefaultView.ToTable(True, "ID_mon", "Ky_hieu", "Ten_mon", "So_tin_chi")

                Dim giaoVienMons As New ThamSoHocThuatThoiKhoaBieus.LiGiaoVienMon
                If dtsukienMon.Rows.Count > 0 Then
                    giaoVienMons.Ngay_thong_ke = Date.Now
                    Dim dataGVMon As New List(Of ThamSoHocThuatThoiKhoaBieus.GiaoVienMon)
                    For Each sukienMon As DataRow In dtsukienMon.Rows
                        Dim tempT As New ThamSoHocThuatThoiKhoaBieus.GiaoVienMon
                        tempT.ID_mon = sukienMon("ID_mon")
                        tempT.Ky_hieu = sukienMon("Ky_hieu")
                        tempT.Ten_mon = sukienMon("Ten_mon")
                        tempT.So_tin_chi = sukienMon("So_tin_chi")
                        ' Matches both the subject and its credit value, so each entry counts only
                        ' its own combination. So_tin_chi is compared as quoted text.
                        Dim dtT() As DataRow = dtsukienMonTC.Select("ID_mon = " & sukienMon("ID_mon") & " AND So_tin_chi = '" & tempT.So_tin_chi & "'")
                        tempT.So_lan = dtT.Length
                        If tempT.So_lan = 0 Then
                            tempT.Ty_le = 0
                        Else
                            tempT.Ty_le = Math.Round(tempT.So_lan / dtsukienMonTC.Rows.Count * 100, 2, MidpointRounding.AwayFromZero)
                        End If
                        dataGVMon.Add(tempT)

                        ' Reactivates an existing teacher-subject link or inserts one with ID_bm
                        ' 0. It runs once per distinct subject row, so a subject with two credit
                        ' values is upserted twice.
                        Connect.Execute(String.Format("IF EXISTS(SELECT * FROM dbo.PLAN_GiaoVienMonDay WHERE ID_cb = '{0}' AND ID_mon = {1}) 
BEGIN 
    UPDATE PLAN_GiaoVienMonDay SET isDelete = 0 WHERE ID_cb = '{0}' AND ID_mon = {1}
END 
ELSE 
BEGIN 
    INSERT INTO PLAN_GiaoVienMonDay(ID_cb, ID_mon, ID_bm) VALUES('{0}', {1}, 0) 
END", cbs("ID_cb").ToString().Replace("'", "''"), sukienMon("ID_mon")))
                    Next
                    giaoVienMons.Data = dataGVMon
                End If

                ' All four JSON payloads are always sent, including default objects for breakdowns
                ' that had no rows.
                Dim parammss(4) As SqlParameter
                parammss(0) = New SqlParameter("@ID_cb", cbs("ID_cb"))
                parammss(1) = New SqlParameter("@Json_thus", JsonConvert.SerializeObject(giaoVienThus))
                parammss(2) = New SqlParameter("@Json_tiets", JsonConvert.SerializeObject(giaoVienTiets))
                parammss(3) = New SqlParameter("@Json_phongs", JsonConvert.SerializeObject(giaoVienPhongs))
                parammss(4) = New SqlParameter("@Json_mons", JsonConvert.SerializeObject(giaoVienMons))


                ' Each teacher is written as soon as it is computed, so an exception later in the
                ' loop leaves earlier teachers' results in the database.
                Connect.ExecuteSP("ML_ThamSoGiaoVienThongKes_Insert", parammss)
            Next
            ' The department pass only considers teachers and subjects whose ID_bm is above 0.
            Dim dt_cbs As DataTable = Connect.SelectTable("SELECT ID_cb, ID_bm FROM dbo.PLAN_GiaoVien WHERE ID_bm > 0 ORDER BY ID_bm", False, 300)
            Dim dt_mons As DataTable = Connect.SelectTable("SELECT ID_mon, ID_bm FROM dbo.dmMonHoc WHERE ID_bm > 0 ORDER BY ID_bm", False, 300)

            ' Departments come from teachers only, so a department with subjects but no teachers
            ' is never visited.
            Dim dtbmCB As DataTable = dt_cbs.DefaultView.ToTable(True, "ID_bm")
            For Each rBm As DataRow In dtbmCB.Rows
                Dim dtCBsBm() As DataRow = dt_cbs.Select("ID_bm = " & rBm("ID_bm"))
                Dim dtMons() As DataRow = dt_mons.Select("ID_bm = " & rBm("ID_bm"))
                ' Every teacher is paired with every subject of the department: 3 teachers and 4
                ' subjects give 12 upserts.
                For Each dtCB As DataRow In dtCBsBm
                    For Each dtMon As DataRow In dtMons
                        ' Same upsert as in the per-teacher loop; links created here also get
                        ' ID_bm 0.
                        Connect.Execute(String.Format("IF EXISTS(SELECT * FROM dbo.PLAN_GiaoVienMonDay WHERE ID_cb = '{0}' AND ID_mon = {1}) 
BEGIN 
    UPDATE PLAN_GiaoVienMonDay SET isDelete = 0 WHERE ID_cb = '{0}' AND ID_mon = {1}
END 
ELSE 
BEGIN 
    INSERT INTO PLAN_GiaoVienMonDay(ID_cb, ID_mon, ID_bm) VALUES('{0}', {1}, 0) 
END", dtCB("ID_cb").ToString().Replace("'", "''"), dtMon("ID_mon")))
                    Next
                Next
            Next

        Catch ex As Exception
            ' An exception ends all remaining teacher and department work. The wait form is closed
            ' before the message is shown, and Finally calls CloseForm again.
            SplashScreenManager.CloseForm(False)
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

End Class
