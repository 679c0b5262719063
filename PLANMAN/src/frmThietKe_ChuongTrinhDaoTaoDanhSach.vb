' Lists the training programs flagged as being designed, each joined with its specialization name
' and code, in a grid, and lets the user add, edit or delete one. Load fills the grid and its
' caption, and it runs when the form loads and again after each add, edit or delete. Add and Edit
' both open the same item form as a dialog. When no program exists, a placeholder row with ID 0 is
' shown, and Edit treats that row as no selection.
Imports System.Windows.Forms
Imports ESSConnect

Public Class frmThietKe_ChuongTrinhDaoTaoDanhSach
    Private Sub frmThietKe_ChuongTrinhDaoTaoDanhSach_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Load()
    End Sub

    Private Sub Load()
        Try
            ' Only rows with isThietKe = 1 are read, and the query is run with a five-minute cache
            ' expiry.
            Dim dt = Connect.SelectTable("SELECT a.*, b.Chuyen_nganh, b.Ma_chuyen_nganh FROM PLAN_ChuongTrinhDaoTao a JOIN dmChuyenNganh b ON b.ID_chuyen_nganh = a.ID_chuyen_nganh WHERE isThietKe = 1", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' An empty result gets one placeholder row with both IDs set to 0 and a prompt to
            ' click Add, so the grid is never blank.
            If dt.Rows.Count = 0 Then
                Dim dr As DataRow = dt.NewRow()
                dr.Item("ID_dt") = 0
                dr.Item("ID_chuyen_nganh") = 0
                dr.Item("Chuyen_nganh") = "<Click Thêm để thêm chương trình đầu tiên>"
                dt.Rows.Add(dr)
                grvDanhSach.ViewCaption = "Bạn chưa thiết kế chương trình đào tạo nào, hãy dựng chương trình đầu tiên"
            Else
                grvDanhSach.ViewCaption = "Có tất cả " & dt.Rows.Count & " chương trình đào tạo đang thiết kế"
            End If
            grcDanhSach.DataSource = dt

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnThem_Click(sender As Object, e As EventArgs) Handles btnThem.Click
        Try
            Dim frm = New frmThietKe_ChuongTrinhDaoTaoItem(Nothing)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            ' The list is reloaded only when the dialog's Tag converts to True; a Tag of Nothing
            ' converts to False.
            If CBool(frm.Tag) Then
                Load()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnSua_Click(sender As Object, e As EventArgs) Handles btnSua.Click
        Try
            Dim dr = grvDanhSach.GetFocusedDataRow()
            ' A row whose ID_dt is 0 is the placeholder, so it becomes Nothing and the item form
            ' gets no row, just as it does from the Add button.
            If Not IsNothing(dr) AndAlso Not IsDBNull(dr.Item("ID_dt")) AndAlso CLng(dr.Item("ID_dt")) = 0 Then dr = Nothing
            Dim frm = New frmThietKe_ChuongTrinhDaoTaoItem(dr)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If CBool(frm.Tag) Then
                Load()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub btnXoa_Click(sender As Object, e As EventArgs) Handles btnXoa.Click
        Try
            Dim dr = grvDanhSach.GetFocusedDataRow()
            ' With no focused row, nothing is deleted and no prompt is shown.
            If IsNothing(dr) Then Exit Sub
            If MessageBox.Show("Xác nhận bạn muốn xóa chương trình đào tạo này đi không ??", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' The isThietKe = 1 condition limits the delete to programs still flagged as being
                ' designed.
                Connect.Execute("DELETE PLAN_ChuongTrinhDaoTao WHERE isThietKe = 1 AND ID_dt = " & CLng(dr.Item("ID_dt")))
                Load()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
