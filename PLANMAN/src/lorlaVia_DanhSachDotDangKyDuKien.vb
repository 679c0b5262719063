' Lists the planned registration rounds for a chosen semester and school year in a grid, and lets
' the user add, edit or delete them. On load, both lookups are filled. A change to either lookup
' reloads the grid once both hold numeric values, then stores them in getGlobalHocKy and
' getGlobalNamHoc. Add and edit open the item dialog and reload only when it leaves a true Tag;
' delete runs a DELETE and then reloads. An empty result is shown as one placeholder row with key
' 0, which edit and delete refuse.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Public Class lorlaVia_DanhSachDotDangKyDuKien

    Private Sub lorlaVia_DanhSachDotDangKyDuKien_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call FillCombo()
    End Sub

    Private Sub FillCombo()
        FillLuHocKy(luHocKy)
        FillLuNamHoc(luNamHoc)
    End Sub

    ''' <summary>
    ''' One handler serves both lookups, so changing either one reloads the grid. The globals are
    ''' set after LoadData, so they hold the pair that was just loaded.
    ''' </summary>
    Private Sub luHocKy_EditValueChanged(sender As Object, e As EventArgs) Handles luNamHoc.EditValueChanged, luHocKy.EditValueChanged
        If IsNumeric(luHocKy.EditValue) And IsNumeric(luNamHoc.EditValue) Then
            Call LoadData()
            getGlobalHocKy = CInt(luHocKy.EditValue)
            getGlobalNamHoc = CStr(luNamHoc.EditValue)
        End If
    End Sub

    Private Sub LoadData()
        Try
            ' LoadData is also called after the dialogs and after delete, so it checks both values
            ' again itself.
            If Not IsNumeric(luHocKy.EditValue) Or Not IsNumeric(luNamHoc.EditValue) Then Exit Sub

            Dim sSQL As String
            ' The semester goes in as-is because it passed IsNumeric; the year uses the lookup's
            ' display Text with single quotes doubled. Every row starts with Chon unchecked and is
            ' sorted by main round, start date, then planned round.
            sSQL = String.Format("SELECT CONVERT(BIT, 0) AS Chon, a.*, b.Hoc_ky, b.Nam_hoc, b.Dot AS Dot_chinh, 
b.Mo_ta_chi_tiet AS Mo_ta_dot_chinh 
FROM dbo.PLAN_HocKyDangKyDuKien_TC a JOIN 
dbo.PLAN_HocKyDangKy_TC b ON b.Ky_dang_ky = a.Ky_dang_ky 
WHERE b.Hoc_ky = {0} AND b.Nam_hoc = '{1}' 
ORDER BY b.Dot, b.Tu_ngay, a.Dot", luHocKy.EditValue, luNamHoc.Text.Replace("'", "''"))

            Dim dt As DataTable
            ' The select is given a five-minute cache expiry.
            dt = ESSConnect.Connect.SelectTable(sSQL, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            If dt.Rows.Count = 0 Then
                Dim dr As DataRow
                'Add dong dau tien de hiển thị caption trên grid khi chưa có đợt nào được cấu hình cho học kỳ.
                dr = dt.NewRow
                dr.Item("Chon") = False
                dr.Item("Ky_dang_ky") = 0
                dr.Item("Ky_dang_ky_du_kien") = 0
                dr.Item("Dot") = 0
                dr.Item("Dot_chinh") = 0
                dr.Item("Mo_ta_chi_tiet") = "<Hãy click thêm mới để tạo đợt đầu tiên>"
                dt.Rows.Add(dr)

                grvDanhSach.ViewCaption = "CHƯA CÓ ĐỢT DỰ KIẾN NÀO ĐƯỢC THIẾT LẬP"
            Else
                ' For example, three rows give the caption "CÓ 3 ĐỢT DỰ KIẾN ĐƯỢC THIẾT LẬP".
                grvDanhSach.ViewCaption = String.Format("CÓ {0} ĐỢT DỰ KIẾN ĐƯỢC THIẾT LẬP", dt.Rows.Count)
            End If

            grcDanhSach.DataSource = dt
        Catch ex As Exception
            ' On failure the message is shown and the grid keeps its previous data source.
            MessageBox.Show(ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    Private Sub btnThem_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnThem.ButtonClick
        Try
            ' Passing Nothing opens the dialog for a new round.
            Dim frm As New lorlaVia_DanhSachDotDangKyDuKien_Item(Nothing)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            ' The grid reloads only when the dialog has set a Tag that converts to True.
            If CBool(frm.Tag) Then
                Call LoadData()
            End If
            ' Dispose is reached only when no exception occurred; any exception in this handler is
            ' not reported.
            frm.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnSua_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnSua.ButtonClick
        Try
            If IsNothing(grvDanhSach.GetFocusedDataRow) Then Exit Sub
            Dim drFocused As DataRow = grvDanhSach.GetFocusedDataRow
            ' A key of 0 identifies the placeholder row added by LoadData.
            If drFocused.Item("Ky_dang_ky_du_kien") = 0 Then
                MessageBox.Show("Đây là dòng hướng dẫn, không thực hiện được thao tác này./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim frm As New lorlaVia_DanhSachDotDangKyDuKien_Item(drFocused)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If CBool(frm.Tag) Then
                Call LoadData()
            End If
            frm.Dispose()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnXoa_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnXoa.ButtonClick
        Try
            If IsNothing(grvDanhSach.GetFocusedDataRow) Then Exit Sub
            Dim drFocused As DataRow = grvDanhSach.GetFocusedDataRow
            If drFocused.Item("Ky_dang_ky_du_kien") = 0 Then
                MessageBox.Show("Đây là dòng hướng dẫn, không thực hiện được thao tác này./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If MessageBox.Show("Xác nhận: Bạn muốn xoá thông tin đợt này không ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' The key is taken from the focused loaded row and appended to the statement.
                ' Success is reported only after Execute returns without throwing.
                Call ESSConnect.Connect.Execute("DELETE Plan_HocKyDangKyDuKien_TC WHERE Ky_dang_ky_du_kien = " & drFocused.Item("Ky_dang_ky_du_kien"))
                MessageBox.Show("Thành công ./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Call LoadData()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
