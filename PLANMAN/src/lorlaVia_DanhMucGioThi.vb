' Shows the exam time slots from dbo.dmGioThi, with session names joined from dbo.dmCaHoc, in a
' grid and manages them. Load fills a duration text for each row before binding the table to the
' grid. The add and edit buttons open the item dialog with either Nothing or the focused row, and
' reload the list only when the dialog's Tag comes back true. Delete asks for confirmation,
' removes the slot by ID and then reloads. The remaining buttons export the grid and open the
' symbol settings dialog.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors

Public Class lorlaVia_DanhMucGioThi

    Private Sub lorlaVia_DanhMucGioThi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Load()
    End Sub

    Private Sub Load()
        Try
            Dim _sSQL As String
            ' Tiet is returned twice: raw as Tiet_ID and plus one as Tiet for display. Thoi_gian
            ' is an empty placeholder column for the loop below to fill.
            _sSQL = "SELECT a.ID, " _
                  & " a.Tiet AS Tiet_ID, " _
                  & " a.Tiet + 1 AS Tiet," _
                  & " a.Gio_bat_dau," _
                  & " a.Gio_ket_thuc," _
                  & " a.Gio_bat_dau_code," _
                  & " a.Gio_ket_thuc_code," _
                  & " a.TimeStart," _
                  & " a.TimeEnd," _
                  & " a.Thu_tu_ca," _
                  & " a.Ca," _
                  & " b.Ten_ca," _
                  & " '' Thoi_gian " _
                  & " FROM dbo.dmGioThi a LEFT JOIN " & vbCrLf _
                  & "dbo.dmCaHoc b ON b.Ca = a.Ca " & vbCrLf _
                  & "ORDER BY a.Tiet"

            Dim dt As DataTable = ESSConnect.Connect.SelectTable(_sSQL, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)


            For Each row As DataRow In dt.Rows
                ' A DBNull or any non-TimeSpan value in either column fails this check and gets
                ' the fix-your-times message. For example, 07:00 to 08:30 gives "90 phút". An end
                ' time before the start time gives a negative number.
                If row("TimeStart").GetType Is GetType(TimeSpan) And row("TimeEnd").GetType Is GetType(TimeSpan) Then
                    row("Thoi_gian") = String.Format("{0} phút", (CType(row("TimeEnd"), TimeSpan) - CType(row("TimeStart"), TimeSpan)).TotalMinutes)

                Else
                    row("Thoi_gian") = "Chưa đúng định dạng, hãy sửa lại giờ bắt đầu và kết thúc"
                End If

            Next


            grcDanhSach.DataSource = dt
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnSua_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnSua.ButtonClick
        Try
            Dim row As DataRow = grvDanhSach.GetFocusedDataRow
            If IsNothing(row) Then
                Exit Sub
            End If
            Dim frm As New lorlaVia_DanhMucGioThi_Item(row)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            ' Tag is converted to Boolean, so an unset Tag counts as False and the list is not
            ' reloaded.
            If frm.Tag Then
                Load()
            End If
            frm.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnThem_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnThem.ButtonClick
        Try
            Dim frm As New lorlaVia_DanhMucGioThi_Item(Nothing)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If frm.Tag Then
                Load()
            End If
            frm.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnXoa_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnXoa.ButtonClick
        Try
            Dim row As DataRow = grvDanhSach.GetFocusedDataRow
            If IsNothing(row) Then
                Exit Sub
            End If

            ' Rows whose ID is 0 are never deleted.
            If row("ID") = 0 Then
                Exit Sub
            End If

            If MessageBox.Show("Xác nhận xoá tiết này khỏi hệ thống ???", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' CLng forces the ID to a whole number before it is joined into the statement.
                ESSConnect.Connect.Execute("DELETE FROM dmGioThi WHERE ID = " & CLng(row("ID")))
                Load()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnXuatExcel_Click(sender As Object, e As EventArgs) Handles btnXuatExcel.Click
        ExportGirdControlToFile(grcDanhSach)
    End Sub

    Private Sub btnCaiDatKyHieu_Click(sender As Object, e As EventArgs) Handles btnCaiDatKyHieu.Click
        Dim frm As New lorlaVia_DanhMucKyHieuGioThi
        frm.StartPosition = FormStartPosition.CenterScreen
        frm.ShowDialog()
        frm.Dispose()
    End Sub
End Class
