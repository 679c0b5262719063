' Lists the linked dmMonHoc pairs stored in MARK_MonChaCon in a grid and lets the user add, edit,
' delete, reload and export them. Load is the central routine: it runs on form load, on the reload
' button, and after the add or edit dialog reports a change through its Tag. Deletion removes the
' row from the database and from the grid without a reload.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports ESSConnect

Public Class lorlaVia_MonChaCon_DanhSach

    Private Sub lorlaVia_MonChaCon_DanhSach_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Load()
    End Sub

    ''' <summary>
    ''' Joins each MARK_MonChaCon row to dmMonHoc twice, once through ID_mon_cha and once through
    ''' ID_mon_con, so the grid can show symbols and names for both sides. Rows are sorted by the
    ''' first name, then by Ty_le.
    ''' </summary>
    Private Sub Load()
        Try

            Dim Select_String As String
            Select_String = "SELECT a.*, b.Ky_hieu AS Ky_hieu_mon_cha, b.Ten_mon AS Ten_mon_cha, c.Ky_hieu AS Ky_hieu_mon_con, c.Ten_mon AS Ten_mon_con " &
            "FROM dbo.MARK_MonChaCon a JOIN " &
            vbCrLf & "dbo.dmMonHoc b ON a.ID_mon_cha = b.ID_mon JOIN " &
            vbCrLf & "dbo.dmMonHoc c ON a.ID_mon_con = c.ID_mon " &
            vbCrLf & "ORDER BY b.Ten_mon, a.Ty_le"
            ' The second and third arguments set how the connection caches the result; 300 is the
            ' expiry value passed to that cache.
            Dim datatable As DataTable = Connect.SelectTable(Select_String, False, CType(300, CacheConnect.CacheExpiryTime))
            ' When the table is empty, a placeholder row with zero IDs is added so the grid shows
            ' a message rather than nothing. Its ID column stays DBNull, so delete ignores it.
            If datatable.Rows.Count = 0 Then
                Dim DataRow As DataRow = datatable.NewRow
                DataRow("ID_mon_con") = 0
                DataRow("ID_mon_cha") = 0
                DataRow("Ten_mon_cha") = "Chưa có môn nào"
                DataRow("Ten_mon_con") = "Chưa có môn nào"
                datatable.Rows.Add(DataRow)
                grvDanhSach.ViewCaption = "Chưa thiết lập môn cha con nào"
            Else
                grvDanhSach.ViewCaption = "Có " & datatable.Rows.Count & " môn con"
            End If
            grcDanhSach.DataSource = datatable
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnThem_ButtonClick(sender As Object, e As Controls.ButtonPressedEventArgs) Handles btnThem.ButtonClick
        Try
            Dim frm As New lorlaVia_MonChaCon_Item(Nothing)
            frm.StartPosition = FormStartPosition.CenterScreen
            Call frm.ShowDialog()
            ' Reloads only when the dialog has set its Tag to a true value; cancelling leaves the
            ' list unchanged.
            If frm.Tag Then Me.Load()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnSua_ButtonClick(sender As Object, e As Controls.ButtonPressedEventArgs) Handles btnSua.ButtonClick
        Try
            Dim DataRow As DataRow = grvDanhSach.GetFocusedDataRow
            If IsNothing(DataRow) Then
                Exit Sub
            End If
            ' Passing the focused row opens the same dialog in edit mode, where Nothing would mean
            ' a new item.
            Dim frm As New lorlaVia_MonChaCon_Item(DataRow)
            frm.StartPosition = FormStartPosition.CenterScreen
            Call frm.ShowDialog()
            If frm.Tag Then Me.Load()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnXuat_Click(sender As Object, e As EventArgs) Handles btnXuat.Click
        Call ExportGirdControlToFile(grcDanhSach)
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnTai_Click(sender As Object, e As EventArgs) Handles btnTai.Click
        Me.Load()
    End Sub

    Private Sub btnXoa_ButtonClick(sender As Object, e As Controls.ButtonPressedEventArgs) Handles btnXoa.ButtonClick
        Try
            Dim DataRow As DataRow = grvDanhSach.GetFocusedDataRow
            If IsNothing(DataRow) Then Exit Sub
            ' The check skips the placeholder row and any row without a positive ID, so no DELETE
            ' is sent for them.
            If Not IsDBNull(DataRow("ID")) AndAlso DataRow("ID") > 0 Then
                If MessageBox.Show("Xác nhận xoá môn con này khỏi danh mục??", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Call Connect.Execute("DELETE MARK_MonChaCon WHERE ID = " & CLng(DataRow("ID")))
                    ' Removes the row locally to match the database instead of calling Load again.
                    Call grvDanhSach.DeleteSelectedRows()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
