' Lists the rows of the dmCoSoDaoTao table in a grid and lets the user add, edit or delete them.
' Load fills the grid, and it runs again after every change. Add and edit open the item dialog
' modally, with no row for add and the focused row for edit. Delete asks for confirmation, runs a
' DELETE and reloads.
Imports ESSConnect

Public Class lorlaVia_DanhMucCoSo

    Private Sub lorlaVia_DanhMucGioThi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Load()
    End Sub
    ''' <summary>
    ''' Queries all columns ordered by Ma_co_so, binds the result and resizes the columns to fit. It
    ''' passes a five-minute cache expiry, and any error is shown to the user.
    ''' </summary>
    Private Sub Load()
        Try
            Dim tbl = Connect.SelectTable("SELECT * FROM dbo.dmCoSoDaoTao ORDER BY Ma_co_so", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            Me.grcDanhSach.DataSource = tbl
            Me.grvDanhSach.BestFitColumns()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub btnSua_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnSua.ButtonClick
        Try
            Dim item = Me.grvDanhSach.GetFocusedDataRow
            If IsNothing(item) Then Exit Sub
            Dim frm As New lorlaVia_DanhMucCoSo_Item(item)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            ' The grid reloads only when the closed dialog's Tag is true.
            If frm.Tag Then Call Load()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnThem_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnThem.ButtonClick
        Try
            Dim frm As New lorlaVia_DanhMucCoSo_Item(Nothing)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If frm.Tag Then Call Load()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnXoa_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnXoa.ButtonClick
        Try
            Dim item = Me.grvDanhSach.GetFocusedDataRow
            If IsNothing(item) Then Exit Sub
            ' Rows whose ID_co_so is 0 are never deleted.
            If item("ID_co_so") = 0 Then Exit Sub

            Dim rs = MessageBox.Show("Xác nhận xoá cơ sở này khỏi hệ thống ???", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If rs = DialogResult.Yes Then
                ' CLng makes the id a number before it is joined into the SQL text.
                Connect.Execute("DELETE FROM dmCoSoDaoTao WHERE ID_co_so = " & CLng(item("ID_co_so")).ToString())
                Call Load()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
