' Builds per-room usage statistics for the timetable and stores one record per room through a
' stored procedure. Each room that has at least one event in a non-cancelled credit class is
' processed in turn. For that room, four separate queries fetch its events. Each result is grouped
' by weekday, period, lecturer and subject, and every group gets a count and a percentage share.
' The four resulting objects are serialized to JSON and passed together to
' ML_ThamSoPhongThongKes_Insert, while a wait form shows progress.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraReports.UI
Imports ESS.Business.Utility
Imports ESSConnect

Partial Public Class ThongKes

#Region "Thống kê Tham số học thuật thời khóa biểu - Phòng học (Tần suất)"
    ''' <summary>
    ''' Runs synchronously and makes one query round per statistic per room, so total time grows
    ''' with the number of rooms times five database calls.
    ''' </summary>
    Public Shared Sub ThongKePhongHoc()
        Try
            ' The wait form must be shown before SetWaitFormDescription is called on the default
            ' manager, and it is closed again in Finally.
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(lorlaVia_Main, GetType(waitForm), False, False, False)
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu ...")
            ' EXISTS keeps only rooms referenced by an event whose class has Huy_lop = 0 and whose
            ' class joins to a subject row, matching the filters used in the per-room queries
            ' below.
            Dim dataPhongs As DataTable = Connect.SelectTable("SELECT ID_phong, So_phong FROM dbo.dmPhongHoc WHERE EXISTS 
( 
    SELECT a.ID_phong FROM dbo.PLAN_SukiensTinChi_TC a JOIN 
    dbo.PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc JOIN 
    dbo.PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc 
    WHERE a.ID_phong = dmPhongHoc.ID_phong And b.Huy_lop = 0 
)")
            For Index As Integer = 0 To dataPhongs.Rows.Count - 1 Step 1
                ' Index is zero-based, so with 5 rooms the text runs from "Tiến độ 0 / 5" to "Tiến
                ' độ 4 / 5".
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Tiến độ " & Index & " / " & dataPhongs.Rows.Count)
                Dim Phong As DataRow = dataPhongs.Rows.Item(Index)

                If Phong("ID_phong") = 10 Then
                    Phong("ID_phong") = 10
                End If

                ' Events with a negative Thu are excluded, so they affect neither the counts nor
                ' the denominator of the weekday percentages.
                Dim dataSukiens As DataTable = Connect.SelectTable("SELECT a.ID_phong, a.Thu FROM dbo.PLAN_SukiensTinChi_TC a JOIN 
dbo.PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc JOIN 
dbo.PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc 
WHERE a.ID_phong = " & Phong("ID_phong") & " AND b.Huy_lop = 0 AND a.Thu >= 0")

                ' ToTable(True, "Thu") yields the distinct weekday values, which are then sorted
                ' so the list comes out in weekday order.
                Dim dataRemdons As DataTable = dataSukiens.DefaultView.ToTable(True, "Thu")
                dataRemdons.DefaultView.Sort = "Thu"
                dataRemdons = dataRemdons.DefaultView.ToTable
                Dim LiPhongThu As New ThamSoHocThuatThoiKhoaBieus.LiPhongThu
                ' When the room has no qualifying events, LiPhongThu stays a fresh object with no
                ' date or data, and it is still serialized and sent.
                If dataRemdons.Rows.Count > 0 Then
                    LiPhongThu.Ngay_thong_ke = Date.Now
                    Dim lstThu As New List(Of ThamSoHocThuatThoiKhoaBieus.PhongThu)
                    For Each Thu As DataRow In dataRemdons.Rows
                        Dim ThamSoThu As New ThamSoHocThuatThoiKhoaBieus.PhongThu
                        ThamSoThu.Thu_ID = Thu("Thu")
                        ' In VB, + binds tighter than &, so Thu 0 becomes "Thứ 2" and Thu 5
                        ' becomes "Thứ 7"; the value 6 is labelled "CN".
                        ThamSoThu.Thu = IIf(Thu("Thu") = 6, "CN", "Thứ " & Thu("Thu") + 2)
                        Dim SoLan As DataRow() = dataSukiens.Select("Thu = " & Thu("Thu"))
                        ThamSoThu.So_lan = SoLan.Length
                        If ThamSoThu.So_lan = 0 Then
                            ThamSoThu.Ty_le = 0
                        Else
                            ' The share is taken over all of this room's qualifying events, for
                            ' example 3 of 9 gives 33.33, rounded to two decimals with midpoints
                            ' away from zero.
                            ThamSoThu.Ty_le = Math.Round(ThamSoThu.So_lan / dataSukiens.Rows.Count * 100, 2, MidpointRounding.AwayFromZero)
                        End If
                        lstThu.Add(ThamSoThu)
                    Next
                    LiPhongThu.Data = lstThu
                End If

                ' Same pattern as the weekday block, but grouped on Tiet, with negative periods
                ' filtered out.
                Dim dataSukiens_Tiet As DataTable = Connect.SelectTable("SELECT a.ID_phong, a.Tiet FROM dbo.PLAN_SukiensTinChi_TC a JOIN 
dbo.PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc JOIN 
dbo.PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc 
WHERE a.ID_phong = " & Phong("ID_phong") & " AND b.Huy_lop = 0 AND a.Tiet >= 0")

                Dim dataTiets As DataTable = dataSukiens_Tiet.DefaultView.ToTable(True, "Tiet")
                dataTiets.DefaultView.Sort = "Tiet"
                dataTiets = dataTiets.DefaultView.ToTable
                Dim LiPhongTiet As New ThamSoHocThuatThoiKhoaBieus.LiPhongTiet
                If dataTiets.Rows.Count > 0 Then
                    LiPhongTiet.Ngay_thong_ke = Date.Now
                    Dim lstTiet As New List(Of ThamSoHocThuatThoiKhoaBieus.PhongTiet)
                    For Each Tiet As DataRow In dataTiets.Rows
                        Dim ThamSoTiet As New ThamSoHocThuatThoiKhoaBieus.PhongTiet
                        ThamSoTiet.Tiet_ID = Tiet("Tiet")
                        ' Periods are shown one-based, so Tiet 0 is labelled "Tiết 1".
                        ThamSoTiet.Tiet = "Tiết " & Tiet("Tiet") + 1
                        Dim SoLan As DataRow() = dataSukiens_Tiet.Select("Tiet = " & Tiet("Tiet"))
                        ThamSoTiet.So_lan = SoLan.Length
                        If ThamSoTiet.So_lan = 0 Then
                            ThamSoTiet.Ty_le = 0
                        Else
                            ThamSoTiet.Ty_le = Math.Round(ThamSoTiet.So_lan / dataSukiens_Tiet.Rows.Count * 100, 2, MidpointRounding.AwayFromZero)
                        End If
                        lstTiet.Add(ThamSoTiet)
                    Next
                    LiPhongTiet.Data = lstTiet
                End If

                Dim dataSukiens_GiaoVien As DataTable = Connect.SelectTable("SELECT a.ID_phong, a.ID_cb, d.Ma_cb, d.Ho_ten FROM dbo.PLAN_SukiensTinChi_TC a JOIN 
dbo.PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc JOIN 
dbo.PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN 
dbo.PLAN_GIAOVIEN d ON d.ID_cb = a.ID_cb 
WHERE a.ID_phong = " & Phong("ID_phong") & " AND b.Huy_lop = 0 AND  LEN(a.ID_cb) = 36")

                ' Distinct on id, code and name together, so one lecturer id with differing code
                ' or name values would yield two entries.
                Dim dataGiaoViens As DataTable = dataSukiens_GiaoVien.DefaultView.ToTable(True,
                                                                                          "ID_cb",
                                                                                          "Ma_cb",
                                                                                          "Ho_ten")
                Dim LiPhongGiaoVien As New ThamSoHocThuatThoiKhoaBieus.LiPhongGiaoVien
                If dataGiaoViens.Rows.Count > 0 Then
                    LiPhongGiaoVien.Ngay_thong_ke = Date.Now
                    Dim lstGiaoVien As New List(Of ThamSoHocThuatThoiKhoaBieus.PhongGiaoVien)
                    For Each GiaoVien As DataRow In dataGiaoViens.Rows
                        Dim ThamSoGiaoVien As New ThamSoHocThuatThoiKhoaBieus.PhongGiaoVien
                        ThamSoGiaoVien.ID_cb = GiaoVien("ID_cb")
                        ThamSoGiaoVien.Ma_cb = GiaoVien("Ma_cb")
                        ThamSoGiaoVien.Ho_ten = GiaoVien("Ho_ten")
                        ' ID_cb is compared as a quoted string, so the counted rows are all events
                        ' of that id regardless of Ma_cb or Ho_ten.
                        Dim SoLan As DataRow() = dataSukiens_GiaoVien.Select("ID_cb = '" & GiaoVien("ID_cb") & "'")
                        ThamSoGiaoVien.So_lan = SoLan.Length
                        If ThamSoGiaoVien.So_lan = 0 Then
                            ThamSoGiaoVien.Ty_le = 0
                        Else
                            ThamSoGiaoVien.Ty_le = Math.Round(ThamSoGiaoVien.So_lan / dataSukiens_GiaoVien.Rows.Count * 100, 2, MidpointRounding.AwayFromZero)
                        End If
                        lstGiaoVien.Add(ThamSoGiaoVien)
                    Next
                    LiPhongGiaoVien.Data = lstGiaoVien
                End If

                ' This query has no Thu or Tiet filter, so its row count, used as the subject
                ' denominator, can differ from the weekday and period totals.
                Dim dataSukiens_Mon As DataTable = Connect.SelectTable("SELECT a.ID_phong, d.ID_mon, d.Ky_hieu, d.Ten_mon, c.So_tin_chi FROM dbo.PLAN_SukiensTinChi_TC a JOIN 
dbo.PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc JOIN 
dbo.PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN 
dbo.dmMonHoc d ON c.ID_mon = d.ID_mon 
WHERE a.ID_phong = " & Phong("ID_phong") & " AND b.Huy_lop = 0")

                ' So_tin_chi is part of the distinct key, so the same subject taught with
                ' different credit counts in this room produces separate entries.
                Dim dataMons As DataTable = dataSukiens_Mon.DefaultView.ToTable(True,
                                                                                "ID_mon",
                                                                                "Ky_hieu",
                                                                                "Ten_mon",
                                                                                "So_tin_chi")
                Dim LiPhongMon As New ThamSoHocThuatThoiKhoaBieus.LiPhongMon
                If dataMons.Rows.Count > 0 Then
                    LiPhongMon.Ngay_thong_ke = Date.Now
                    Dim lstPhongMon As New List(Of ThamSoHocThuatThoiKhoaBieus.PhongMon)
                    For Each Phong_Mon As DataRow In dataMons.Rows
                        Dim ThamSoMon As New ThamSoHocThuatThoiKhoaBieus.PhongMon
                        ThamSoMon.ID_mon = Phong_Mon("ID_mon")
                        ThamSoMon.Ky_hieu = Phong_Mon("Ky_hieu")
                        ThamSoMon.Ten_mon = Phong_Mon("Ten_mon")
                        ThamSoMon.So_tin_chi = Phong_Mon("So_tin_chi")
                        ' Counting filters on ID_mon and So_tin_chi, matching the distinct key
                        ' apart from Ky_hieu and Ten_mon. The credit value is compared as a quoted
                        ' literal.
                        Dim SoLan As DataRow() = dataSukiens_Mon.Select("ID_mon = " & Phong_Mon("ID_mon") & " AND So_tin_chi = '" & ThamSoMon.So_tin_chi & "'")
                        ThamSoMon.So_lan = SoLan.Length
                        If ThamSoMon.So_lan = 0 Then
                            ThamSoMon.Ty_le = 0
                        Else
                            ThamSoMon.Ty_le = Math.Round(ThamSoMon.So_lan / dataSukiens_Mon.Rows.Count * 100, 2, MidpointRounding.AwayFromZero)
                        End If
                        lstPhongMon.Add(ThamSoMon)
                    Next
                    LiPhongMon.Data = lstPhongMon
                End If

                ' Parameter(4) declares five slots, indexes 0 to 4, one for each argument below.
                Dim Parameter(4) As SqlParameter
                Parameter(0) = New SqlParameter("@ID_phong", Phong("ID_phong"))
                Parameter(1) = New SqlParameter("@Json_thus", Newtonsoft.Json.JsonConvert.SerializeObject(LiPhongThu))
                Parameter(2) = New SqlParameter("@Json_tiets", Newtonsoft.Json.JsonConvert.SerializeObject(LiPhongTiet))
                Parameter(3) = New SqlParameter("@Json_giao_viens", Newtonsoft.Json.JsonConvert.SerializeObject(LiPhongGiaoVien))
                Parameter(4) = New SqlParameter("@Json_mons", Newtonsoft.Json.JsonConvert.SerializeObject(LiPhongMon))
                ' Called once per room inside the loop, so if an exception stops the loop part
                ' way, the rooms already processed keep their inserted statistics.
                Connect.ExecuteSP("ML_ThamSoPhongThongKes_Insert", Parameter)
            Next
        Catch ex As Exception
            ' Closes the wait form before the message box so the message is not hidden behind it.
            ' The exception message is then shown, and the remaining rooms are skipped.
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Runs on both success and failure, so the wait form is closed even when no exception
            ' occurs.
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub
#End Region

End Class
