' Two toolbar handlers for exam rooms. The first handler prints one combined room roster. For each
' selected room it picks the cohort with the most exam entries in that room, puts it in the title,
' loads the room's candidates, renders an rptDanhSachDiemVanDapTuLuan and appends its pages to a
' shared report. The second handler works through each selected exam. It finds room IDs used by
' that exam's detail rows that have no room record under the exam, creates a room through a stored
' procedure, and moves those detail rows onto the new room.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Controls
Imports ESSConnect

Partial Public Class lorlaVia_ToChucThiDanhSach
    Inherits System.Windows.Forms.Form

#Region "Event"

    Private Sub btnInMauDanhSachMauTracNhiemTuLuan_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnInMauDanhSachMauTracNhiemTuLuan.ItemClick
        Try
            If gAllowDesign Then
                ' With design mode on, the designer opens on a data-less report and nothing is
                ' printed.
                DesignXtraReport(New rptDanhSachDiemVanDapTuLuan(Nothing))
            Else
                Dim dt As DataTable = GetChonGirdView(grvDanhSachPhong)
                If dt.Rows.Count > 0 Then
                    Dim rpt As New DevExpress.XtraReports.UI.XtraReport
                    ' The empty container report is generated first so that pages from each room's
                    ' report can be added to it.
                    rpt.CreateDocument()
                    Dim dtKhoaHoc As DataTable
                    For Each row As DataRow In dt.Rows
                        ' Counts entries per cohort in this room and keeps the largest. For
                        ' example, 30 students from one cohort and 5 from another yields the
                        ' first.
                        dtKhoaHoc = ESSConnect.Connect.SelectTable("SELECT DISTINCT TOP 1 Khoa_hoc, COUNT(tctct.ID_ds_thi) FROM STU_DanhSach ds " &
                                        "JOIN STU_Lop lop ON lop.ID_lop = ds.ID_lop " &
                                        "JOIN MARK_TochucThiChiTiet_TC tctct ON tctct.ID_sv = ds.ID_sv " &
                                        "WHERE tctct.ID_phong_thi = " & CInt(row("ID_phong_thi")) &
                                        "GROUP BY lop.Khoa_hoc " &
                                        "ORDER BY COUNT(tctct.ID_ds_thi) DESC", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                        ' The dotted placeholder keeps the title readable when no cohort row is
                        ' found.
                        Dim khoaHoc As String = "....."
                        If dtKhoaHoc.Rows.Count > 0 Then khoaHoc = dtKhoaHoc.Rows(0)("Khoa_hoc")
                        ' Quotes are doubled because the cohort is placed inside an N'…' literal.
                        ' The end time uses period Tu_tiet+So_tiet-1, so starting at period 3 for
                        ' 2 periods ends at period 4. Rows sort numerically by candidate number,
                        ' so "10" follows "9".
                        Dim dtData As DataTable = ESSConnect.Connect.SelectTable("SELECT a.Hoc_ky, a.Nam_hoc, CONCAT(N'DANH SÁCH THI HỌC KỲ ', a.Hoc_ky, N' NĂM HỌC ', a.Nam_hoc, N' KHÓA " & khoaHoc.Replace("'", "''") & "' ) AS Tieu_de, e.Ky_hieu, e.Ten_mon, a.Lan_thi, f.So_phong, b.Ngay_thi, b.Gio_thi, 
c.So_bao_danh, c.Ghi_chu_thi, d.Ma_sv, dbo.getHODEM(d.Ho_ten) As Ho_dem, dbo.getName(d.Ho_ten) As Ten, d.Ho_ten, d.Ngay_sinh, 
ISNULL((SELECT TOP 1 So_tin_chi FROM PLAN_MonTinChi_TC WHERE ID_mon = a.ID_mon AND Ky_dang_ky = a.Ky_dang_ky),0) AS So_tin_chi, l.Ten_lop, 
ISNULL(gv1.Ho_ten,'......................') AS Ho_ten_cb_coi_thi1, 
ISNULL(gv2.Ho_ten,'......................') AS Ho_ten_cb_coi_thi2, 
CONCAT(tg.Gio_bat_dau,'-',dg.Gio_ket_thuc) AS Thoi_gian 
FROM MARK_TochucThi_TC a JOIN 
MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main JOIN 
MARK_TochucThiChiTiet_TC c ON c.ID_phong_thi = b.ID_phong_thi AND a.ID_thi = c.ID_thi JOIN 
STU_HoSoSinhVien d ON d.ID_sv = c.ID_sv JOIN 
dmMonHoc e ON e.ID_mon = a.ID_mon LEFT JOIN 
dmPhongHoc f ON f.ID_phong = b.ID_phong LEFT JOIN 
PLAN_GiaoVien gv1 ON b.ID_cb_coi_thi1 = gv1.ID_cb LEFT JOIN 
PLAN_GiaoVien gv2 ON b.ID_cb_coi_thi2 = gv2.ID_cb LEFT JOIN 
dmGioThi tg ON tg.Tiet = b.Tu_tiet LEFT JOIN 
dmGioThi dg ON dg.Tiet = (b.Tu_tiet + b.So_tiet -1) AND b.Tu_tiet > -1 LEFT JOIN 
STU_DanhSach ds ON ds.ID_sv = d.ID_sv LEFT JOIN 
STU_Lop l ON l.ID_lop = ds.ID_lop 
WHERE b.ID_phong_thi = " & CInt(row("ID_phong_thi")) & " " & vbCrLf &
"ORDER BY CONVERT(INT,c.So_bao_danh)", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                        Dim rptPhong As New rptDanhSachDiemVanDapTuLuan(dtData)
                        rptPhong.CreateDocument()
                        ' Each room's pages go into one document, so a single print job covers
                        ' every selected room.
                        rpt.Pages.AddRange(rptPhong.Pages)
                    Next
                    ' Page numbers run on across room boundaries instead of restarting at 1 for
                    ' each room.
                    rpt.PrintingSystem.ContinuousPageNumbering = True
                    PrintXtraReport(rpt)
                Else
                    ' An empty selection only shows a message and builds no report.
                    Thongbao("Chưa tích chọn phòng", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnQuet_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnQuet.ItemClick
        Try
            Dim dt As DataTable = GetChonGirdView(grvDanhSach)
            For Each row As DataRow In dt.Rows
                Dim ID_thi As Integer = row("ID_thi")
                ' Every room ID that this exam's detail rows point to.
                Dim dtPhoi As DataTable = ESSConnect.Connect.SelectTable("SELECT DISTINCT ID_phong_thi FROM dbo.MARK_TochucThiChiTiet_TC WHERE ID_thi = " & ID_thi, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                ' The subset of those IDs that exist as rooms belonging to this exam.
                Dim dtPhong As DataTable = ESSConnect.Connect.SelectTable("SELECT DISTINCT a.ID_phong_thi FROM MARK_ToChucThiPhong_TC a JOIN " &
                                                       " dbo.MARK_TochucThiChiTiet_TC b ON b.ID_phong_thi = a.ID_phong_thi " &
                                                       "AND a.ID_thi_main = b.ID_thi " &
                                                       " WHERE a.ID_thi_main = " & ID_thi, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                For index As Integer = 0 To dtPhoi.Rows.Count - 1
                    Dim rows() As DataRow = dtPhong.Select("ID_phong_thi = " & dtPhoi.Rows(index)("ID_phong_thi"))
                    ' Only room IDs with no matching room under this exam are recreated.
                    If rows.Length = 0 Then
                        Dim p(12) As SqlParameter
                        p(0) = New SqlParameter("@ID_thi_main", ID_thi)
                        p(1) = New SqlParameter("@ID_phong", 0)
                        ' The name is the position in the referenced-room list, padded to two
                        ' digits: index 0 gives "P01". Matched rooms still use up positions, so
                        ' names can skip numbers.
                        p(2) = New SqlParameter("@Ten_phong", "P" & (index + 1).ToString("D2"))
                        ' Fixed defaults follow: 50 seats, shift 1, start period 0, 2 periods and
                        ' no invigilators.
                        p(3) = New SqlParameter("@So_sv", 50)
                        p(4) = New SqlParameter("@Dot_thi", row("Dot_thi"))
                        p(5) = New SqlParameter("@Ngay_thi", CDate(row("Ngay_thi").ToString))
                        p(6) = New SqlParameter("@Ca_thi", 1)
                        p(7) = New SqlParameter("@Nhom_tiet", 1)
                        p(8) = New SqlParameter("@Gio_thi", "")
                        p(9) = New SqlParameter("@ID_cb_coi_thi1", 0)
                        p(10) = New SqlParameter("@ID_cb_coi_thi2", 0)
                        p(11) = New SqlParameter("@Tu_tiet", 0)
                        p(12) = New SqlParameter("@So_tiet", 2)
                        ' The procedure's return value is used as the new room's ID.
                        Dim ID_phong_thi As Integer = ESSConnect.Connect.ExecuteSP("TKB_MARK_ToChucThiPhong_TC_Insert", p)
                        ' The update is filtered by ID_thi, so other exams' rows with the same old
                        ' room ID keep it.
                        ESSConnect.Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET ID_phong_thi = " & ID_phong_thi & " WHERE ID_phong_thi = " & CInt(dtPhoi.Rows(index)("ID_phong_thi")) & " AND ID_thi = " & ID_thi)
                    End If
                Next
            Next
        Catch ex As Exception
            ' An error stops the remaining exams and rooms, but rooms already inserted and rows
            ' already moved stay changed.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region

End Class
