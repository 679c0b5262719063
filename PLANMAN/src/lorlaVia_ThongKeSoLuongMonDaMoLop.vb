' Lists the subjects in the training program of the class chosen in the tree view, and flags
' whether each one already has an opened credit class. The form fills the tree on load. Each tree
' selection runs one query, binds the result to the grid and sets a caption giving the row count.
' The wait form shown during the query is closed in the Finally block on every path. Excel export
' reads the grid as it is currently bound.
Imports DevExpress.XtraSplashScreen
Imports ESSConnect

Public Class lorlaVia_ThongKeSoLuongMonDaMoLop
    Dim Loader As Boolean = False
    Private Sub lorlaVia_ThongKeDangKyTinChi__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        trvLop.HienThi_ESSTreeView()
    End Sub
    Private Sub trvLop_Select() Handles trvLop.TreeNodeSelected_
        Try
            ' Only a numeric ID above zero loads data. Any other selection falls through to clear
            ' the grid and show a prompt.
            If IsNumeric(trvLop.ID_lop) Then
                If trvLop.ID_lop > 0 Then
                    SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                    SplashScreenManager.Default.SetWaitFormDescription("Loading...")

                    ' isDaMoLop is 1 when a credit class for the same subject has Huy_lop = 0 and
                    ' lists this class ID in its comma-separated ID_lops. Rows sort by Ky_thu,
                    ' then by this flag, so unopened subjects come first in each semester. The
                    ' result is cached for five minutes.
                    Dim dtData = Connect.SelectTable("SELECT CONVERT(BIT,0) AS Chon, a.ID_dt, b.ID_mon, d.Ky_hieu, d.Ten_mon, b.Ky_thu, b.So_hoc_trinh, b.Ly_thuyet, 
b.Thuc_hanh, b.Bai_tap, b.Bai_tap_lon, b.Nhom_tu_chon, b.Khong_tinh_TBCHT, b.Mon_tot_nghiep, 
CONVERT(BIT,IIF(EXISTS( 
SELECT ltc.ID_lop_tc FROM dbo.PLAN_LopTinChi_TC ltc JOIN 
dbo.PLAN_MonTinChi_TC mtc ON mtc.ID_mon_tc = ltc.ID_mon_tc 
WHERE ltc.Huy_lop = 0 AND mtc.ID_mon = b.ID_mon AND c.ID_lop IN (SELECT ID_ FROM dbo.SplitString(ltc.ID_lops,',')) 
),1,0)) AS isDaMoLop 
FROM dbo.PLAN_ChuongTrinhDaoTao a JOIN 
dbo.PLAN_ChuongTrinhDaoTaoChiTiet b ON b.ID_dt = a.ID_dt JOIN 
STU_Lop c ON c.ID_dt = a.ID_dt JOIN 
dbo.MARK_MonHoc d ON d.ID_mon = b.ID_mon 
WHERE c.ID_lop IN (" & trvLop.ID_lop & ") ORDER BY b.Ky_thu, isDaMoLop", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                    grcDanhSach.DataSource = dtData
                    grvDanhSach.ViewCaption = "Lớp " & trvLop.Ten_lop & " có " & dtData.Rows.Count & " môn học trong chương trình"
                    grvDanhSach.BestFitColumns()

                    ' Leaves before the clearing code below. Finally still closes the wait form.
                    Exit Sub
                End If
            End If
            grcDanhSach.DataSource = Nothing
            grvDanhSach.ViewCaption = "Bạn hãy trỏ tới lớp hành chính muốn tổng hợp"
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        ExportGirdControlToFile(grcDanhSach)
    End Sub
End Class
