' Shows the TCT_KyHieuGioThi records in a grid and lets the user add, edit or delete them. Load
' fills the grid, adding a placeholder row with ID 0 and only a description when the table is
' empty. The edit and delete handlers ignore that row. Add and edit open the item dialog and
' reload only when its Tag comes back true, while delete reloads after its SQL runs.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports ESSConnect
Public Class lorlaVia_DanhMucKyHieuGioThi

    Private Sub lorlaVia_DanhMucGioThi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Load()
    End Sub

    Private Sub Load()
        Try
            ' Tu_tiet and Den_tiet are shown one higher than stored, so a stored 0 appears as 1.
            Dim dt As DataTable = Connect.SelectTable("SELECT ID, (Tu_tiet +1) Tu_tiet, (Den_tiet +1) Den_tiet, So_tiet, Ky_hieu, Mo_ta FROM TCT_KyHieuGioThi")
            If dt.Rows.Count = 0 Then
                Dim dr As DataRow = dt.NewRow
                dr("ID") = 0
                dr("Mo_ta") = "Chưa có ký hiệu nào được tạo"
                dt.Rows.Add(dr)
                grvDanhSach.ViewCaption = "Chưa có ký hiệu nào được tạo"
            Else
                grvDanhSach.ViewCaption = String.Format("Có {0} ký hiệu được tạo", dt.Rows.Count)
            End If
            grcDanhSach.DataSource = dt

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnSua_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnSua.ButtonClick
        Try
            Dim dr As DataRow = grvDanhSach.GetFocusedDataRow()
            If IsNothing(dr) Then : Exit Sub : End If
            ' ID 0 marks the placeholder row from Load, which has no stored record behind it.
            If dr("ID") = 0 Then : Exit Sub : End If
            Dim frm As New lorlaVia_DanhMucKyHieuGioThi_Item(dr)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            ' Tag is read as a Boolean after the modal dialog closes, so the grid is re-queried
            ' only when the dialog set it true.
            If frm.Tag Then Load()
            frm.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnThem_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnThem.ButtonClick
        Try
            ' Passing Nothing instead of a row opens the dialog for a new record.
            Dim frm As New lorlaVia_DanhMucKyHieuGioThi_Item(Nothing)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If frm.Tag Then Load()
            frm.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnXoa_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnXoa.ButtonClick
        Try
            Dim dr As DataRow = grvDanhSach.GetFocusedDataRow()
            If IsNothing(dr) Then : Exit Sub : End If
            If dr("ID") = 0 Then : Exit Sub : End If
            If MessageBox.Show("Xác nhận xoá ký hiệu này khỏi hệ thống ???", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' The ID is converted with CLng before being joined into the SQL text.
                Connect.Execute("DELETE FROM TCT_KyHieuGioThi WHERE ID = " & CLng(dr("ID")))
                Load()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
