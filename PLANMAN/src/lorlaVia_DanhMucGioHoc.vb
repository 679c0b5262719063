' Shows the lesson-period time catalogue in a grid and lets the user add, edit or delete entries.
' Load reads dmGioHoc joined to dmCaHoc. When any row has practice times, Load splits each such
' period into a theory row and a copied practice row marked Type 1, and groups the grid by that
' label. The add and edit buttons open the item dialog and reload only if it reports a change.
' Delete either clears a period's practice times or removes the whole record, then reloads.
Imports ESSConnect
Imports DevExpress.XtraEditors.Controls
Public Class lorlaVia_DanhMucGioHoc
    Private Sub lorlaVia_DanhMucGioThi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Load()
    End Sub
    Private Sub Load()
        Try
            ' Tiet_ID keeps the stored period number while Tiet shows it plus one, so stored 0
            ' displays as 1; every row starts as Type 0 with the default label.
            Dim dt = Connect.SelectTable($"SELECT a.ID, a.Tiet AS Tiet_ID, a.Tiet + 1 AS Tiet, a.Gio_bat_dau, a.Gio_ket_thuc, a.Gio_bat_dau_code, a.Gio_ket_thuc_code, 
a.TimeStart, a.TimeEnd, a.Ca, b.Ten_ca, a.TimeStartPractice, a.TimeEndPractice, 0 AS [Type], N'Mặc định' Loai_gio  FROM dbo.dmGioHoc a LEFT JOIN 
dbo.dmCaHoc b ON b.Ca = a.Ca 
ORDER BY a.Tiet", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            If dt.Select($"TimeStartPractice IS NOT NULL").Length > 0 Then
                ' New practice rows are collected here and added after the loop, because adding to
                ' dt.Rows while enumerating it would throw.
                Dim rowAll As New List(Of DataRow)
                Dim value As TimeSpan
                Dim value2 As TimeSpan
                Dim first_row As DataRow
                For Each row As DataRow In dt.Rows
                    ' Once practice times exist anywhere, every row is relabelled theory,
                    ' including rows with no practice slot of their own.
                    row("Loai_gio") = "Lý thuyết"
                    If row("TimeStartPractice") IsNot DBNull.Value AndAlso row("TimeEndPractice") IsNot DBNull.Value Then
                        value = CType(row("TimeStartPractice"), TimeSpan)
                        value2 = CType(row("TimeEndPractice"), TimeSpan)
                        first_row = dt.NewRow
                        ' The copy keeps the same ID, so a practice row points at the same
                        ' database record as its theory row.
                        first_row.ItemArray = row.ItemArray
                        first_row("Loai_gio") = "Thực hành"
                        first_row("Type") = 1
                        ' For example, a practice start of 13:05 displays as "13 giờ 05"; only the
                        ' display text changes, and TimeStart and TimeEnd stay copied from the
                        ' theory row.
                        first_row("Gio_bat_dau") = value.Hours.ToString("d2") & " giờ " & value.Minutes.ToString("d2")
                        first_row("Gio_ket_thuc") = value2.Hours.ToString("d2") & " giờ " & value2.Minutes.ToString("d2")
                        rowAll.Add(first_row)
                    End If
                Next
                For Each row_add_All As DataRow In rowAll
                    dt.Rows.Add(row_add_All)
                Next
                colLoai_gio.Visible = True
                colLoai_gio.GroupIndex = 0
            Else
                colLoai_gio.Visible = False
                colLoai_gio.GroupIndex = -1
            End If

            grcDanhSach.DataSource = dt
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btnSua_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnSua.ButtonClick
        Try
            Dim row = grvDanhSach.GetFocusedDataRow()
            If IsNothing(row) Then Exit Sub
            Dim dialog = New lorlaVia_DanhMucGioHoc_Item(row)
            dialog.StartPosition = FormStartPosition.CenterScreen
            dialog.ShowDialog()
            ' Tag is read as a Boolean, so the grid reloads only when the dialog sets it true; any
            ' exception here is silently ignored.
            If dialog.Tag Then Load()
            dialog.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnThem_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnThem.ButtonClick
        Try
            Dim dialog = New lorlaVia_DanhMucGioHoc_Item(Nothing)
            dialog.StartPosition = FormStartPosition.CenterScreen
            dialog.ShowDialog()
            If dialog.Tag Then Load()
            dialog.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnXoa_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnXoa.ButtonClick
        Try
            Dim row = grvDanhSach.GetFocusedDataRow()
            If IsNothing(row) Then Exit Sub
            If row.Item("ID") = 0 Then Exit Sub
            If MessageBox.Show("Xác nhận xoá tiết này khỏi hệ thống ???", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' A practice row shares its ID with the theory row, so deleting it only nulls the
                ' practice columns; deleting a theory row removes the record and its practice
                ' times.
                If row("Type").ToString = "1" Then
                    Connect.Execute("UPDATE dmGioHoc SET TimeStartPractice = NULL, TimeEndPractice = NULL WHERE ID = " & row.Item("ID"))
                Else
                    Connect.Execute("DELETE FROM dmGioHoc WHERE ID = " & row.Item("ID"))
                End If

                Load()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
