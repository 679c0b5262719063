' Builds a summary grid of expected course registrations for one registration round. Picking a
' semester and a year fills luDot, and picking a round in luDot fills luDotDuKien. btnTongHop then
' runs one joined SQL query for the chosen pair and binds the result to the grid. Toolbar buttons
' export the grid or regroup it by a single column.
Imports System
Imports System.Data
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports ESSConnect
Imports ESS.Business
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Public Class lorlaVia_TongHopDanhSachDangKyDuKien
    Private Sub lorlaVia_TongHopDanhSachDangKyDuKien_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Fillcombo()
    End Sub
    Private Sub Fillcombo()
        Call FillLuHocKy(Me.luHocKy)
        Call FillLuNamHoc(Me.luNamHoc)
    End Sub
    ''' <summary>
    ''' Both combos share this handler, so it runs whenever either one changes. It does nothing
    ''' until both hold numeric values. It then reloads luDot and clears luDotDuKien, so an expected
    ''' round left over from the old semester cannot be paired with a new round. The year text is
    ''' passed to the loader, while the year EditValue is what gets stored globally.
    ''' </summary>
    Private Sub luHocKy_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles luHocKy.EditValueChanged, luNamHoc.EditValueChanged
        Try
            If IsNumeric(luHocKy.EditValue) And IsNumeric(luNamHoc.EditValue) Then
                Call FillLuKyDangKy(luDot, CInt(luHocKy.EditValue), luNamHoc.Text)
                luDotDuKien.Properties.DataSource = Nothing
                luDotDuKien.EditValue = Nothing
                getGlobalHocKy = CInt(luHocKy.EditValue)
                getGlobalNamHoc = CStr(luNamHoc.EditValue)
            End If
        Catch ex As Exception
            MessageBox.Show("Không tải được danh sách đợt đăng ký: " & ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Any failure while loading is swallowed without a message, so luDotDuKien can stay empty with
    ''' no visible error.
    ''' </summary>
    Private Sub luDot_EditValueChanged(sender As Object, e As EventArgs) Handles luDot.EditValueChanged
        Try
            If IsNumeric(luDot.EditValue) Then Call FillLuKyDangKyDuKien(luDotDuKien, CInt(luDot.EditValue))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnXuatExcel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXuatExcel.ItemClick
        ExportGirdControlToFile(grcDanhSach)
    End Sub


    Private Sub btnTongHop_Click(sender As Object, e As EventArgs) Handles btnTongHop.Click
        ' Any failure, including a non-numeric registration round, clears the grid and is reported
        ' here. Finally still closes the wait form.
        Try
            If IsNumeric(luDotDuKien.EditValue) = False Then
                MessageBox.Show("Bạn chưa chọn đến đợt dự kiến", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang kiểm tra càng điều kiện...")

            ' Both ids are converted with CInt and formatted straight into the text. For example,
            ' expected round 3 and round 12 give "WHERE a.Ky_dang_ky_du_kien = 3 And c.Ky_dang_ky
            ' = 12". Chon is a constant false bit column added to every row.
            Dim sCommand As String = String.Format("SELECT CONVERT(BIT,0) AS Chon, f.Ma_sv, f.Ho_ten, f.Ma_sv, f.Ngay_sinh, b.Ten_lop_hp, 
d.Ky_hieu, d.Ten_mon, c.So_tin_chi FROM dbo.STU_DanhSachLopTinChi_DuKien a JOIN 
dbo.PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN 
dbo.PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN 
dbo.dmMonHoc d ON d.ID_mon = c.ID_mon JOIN 
STU_DanhSach e ON a.ID_sv = e.ID_sv JOIN 
dbo.STU_HoSoSinhVien f ON f.ID_sv = e.ID_sv 
WHERE a.Ky_dang_ky_du_kien = {0} And c.Ky_dang_ky = {1} 
ORDER BY f.Ma_sv, b.Ten_lop_hp", CInt(luDotDuKien.EditValue), CInt(luDot.EditValue))
            Dim data As DataTable = Connect.SelectTable(sCommand, False, CacheConnect.CacheExpiryTime.TenMinutes)
            grcDanhSach.DataSource = data
            ' The caption reports the row count. For example, 42 rows give "CÓ 42 KẾT QUẢ ĐĂNG KÝ
            ' DỰ KIẾN".
            If data.Rows.Count = 0 Then
                grvDanhSach.ViewCaption = "CHƯA CÓ DỮ LIỆU ĐĂNG KÝ NÀO"
            Else
                grvDanhSach.ViewCaption = String.Format("CÓ {0} KẾT QUẢ ĐĂNG KÝ DỰ KIẾN", data.Rows.Count)
            End If
        Catch ex As Exception
            grcDanhSach.DataSource = Nothing
            grvDanhSach.ViewCaption = ""
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
            MessageBox.Show("Không tổng hợp được dữ liệu: " & ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try


    End Sub

    Private Sub btnGroupSinhVien_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnGroupSinhVien.ItemClick
        Try
            ' Grouping is cleared first, so only one column is grouped at a time. A GroupIndex of
            ' 0 puts colMa_sv at the top grouping level.
            grvDanhSach.ClearGrouping()
            colMa_sv.GroupIndex = 0
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnGroupLopTinChi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnGroupLopTinChi.ItemClick
        Try
            ' This works the same way as the other group buttons, but groups by colTen_lop_hp. Any
            ' error is ignored.
            grvDanhSach.ClearGrouping()
            colTen_lop_hp.GroupIndex = 0
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnGroupMon_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnGroupMon.ItemClick
        Try
            ' This groups by colKy_hieu alone, after clearing any earlier grouping.
            grvDanhSach.ClearGrouping()
            colKy_hieu.GroupIndex = 0
        Catch ex As Exception

        End Try

    End Sub
End Class
