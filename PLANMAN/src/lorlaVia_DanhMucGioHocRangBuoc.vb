' Shows the constrained period timetable from dmGioHocRangBuoc, with shift and training-system
' names, in a DevExpress grid, and lets the user add, edit or delete entries. Load reads the rows
' with a five-minute cache expiry argument. When any row has practice times, it splits each such
' record into a theory row and a practice row. Add and edit open the item form and reload when its
' Tag comes back true. Delete acts on the database record behind the focused row and then reloads.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls
Public Class lorlaVia_DanhMucGioHocRangBuoc

    Private Sub lorlaVia_DanhMucGioThi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Load()
    End Sub
    Private Sub Load()
        Try
            ' Tiet_ID keeps the stored period and Tiet shows it plus one, so a stored 0 displays
            ' as 1. Every row starts as Type 0.
            Dim tbDanhMuc As DataTable = ESSConnect.Connect.SelectTable("SELECT a.ID, a.Tiet AS Tiet_ID, a.Tiet + 1 AS Tiet, a.Gio_bat_dau, a.Gio_ket_thuc, a.Gio_bat_dau_code, a.Gio_ket_thuc_code, 
a.TimeStart, a.TimeEnd, a.Ca, b.Ten_ca, a.TimeStartPractice, a.TimeEndPractice, 0 AS [Type], N'Mặc định' Loai_gio , ISNULL(h.Ten_he,N'Chung các hệ trong học kỳ, năm học') Ten_he, a.ID_he, a.Hoc_ky, a.Nam_hoc  
FROM dbo.dmGioHocRangBuoc a LEFT JOIN 
dbo.dmCaHoc b ON b.Ca = a.Ca LEFT JOIN 
dmHe h ON a.ID_he = h.ID_he 
ORDER BY h.Ten_he, a.Nam_hoc, a.Hoc_ky, a.Tiet", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Splitting happens only if at least one record has a practice start time. Otherwise
            ' the Loai_gio column is hidden and ungrouped.
            If tbDanhMuc.Select("TimeStartPractice IS NOT NULL").Length > 0 Then
                ' Practice rows are gathered here and added after the loop, because adding to Rows
                ' while enumerating it would break the For Each.
                Dim listTiet As New List(Of DataRow)
                For Each row As DataRow In tbDanhMuc.Rows
                    row("Loai_gio") = "Lý thuyết"
                    If row("TimeStartPractice") IsNot DBNull.Value AndAlso row("TimeEndPractice") IsNot DBNull.Value Then
                        Dim timeStart = CType(row("TimeStartPractice"), TimeSpan)
                        Dim timeEnd = CType(row("TimeEndPractice"), TimeSpan)
                        Dim tietThucHanh As DataRow
                        tietThucHanh = tbDanhMuc.NewRow()
                        ' The copied ItemArray keeps the same ID, so both rows point to one
                        ' database record.
                        tietThucHanh.ItemArray = row.ItemArray
                        tietThucHanh("Loai_gio") = "Thực hành"
                        tietThucHanh("Type") = 1
                        ' The display text is built from the TimeSpan, so 7:05 becomes "07 giờ
                        ' 05".
                        tietThucHanh("Gio_bat_dau") = timeStart.Hours.ToString("d2") & " giờ " & timeStart.Minutes.ToString("d2")
                        tietThucHanh("Gio_ket_thuc") = timeEnd.Hours.ToString("d2") & " giờ " & timeEnd.Minutes.ToString("d2")
                        listTiet.Add(tietThucHanh)
                    End If
                Next
                For Each rowTH In listTiet
                    tbDanhMuc.Rows.Add(rowTH)
                Next
                colLoai_gio.Visible = True
                ' Grouping by Loai_gio puts theory and practice rows in separate groups.
                colLoai_gio.GroupIndex = 0
            Else
                colLoai_gio.Visible = False
                colLoai_gio.GroupIndex = -1
            End If

            grcDanhSach.DataSource = tbDanhMuc
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btnSua_ButtonClick(sender As Object, e As ButtonPressedEventArgs) _
Handles btnSua.ButtonClick
        Try
            Dim row As DataRow
            row = grvDanhSach.GetFocusedDataRow
            If IsNothing(row) Then Return
            Dim rFm As New lorlaVia_DanhMucGioHocRangBuoc_Item(row)
            rFm.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            rFm.ShowDialog()
            ' Tag is converted to Boolean. A true value, set by the item form, triggers a reload.
            If rFm.Tag Then
                Call Load()
            End If
            rFm.Dispose()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnThem_ButtonClick(sender As Object, e As ButtonPressedEventArgs) _
        Handles btnThem.ButtonClick
        Try
            ' Passing Nothing opens the item form for a new record.
            Dim rFm As New lorlaVia_DanhMucGioHocRangBuoc_Item(Nothing)
            rFm.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            rFm.ShowDialog()
            If rFm.Tag Then
                Call Load()
            End If
            rFm.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnXoa_ButtonClick(sender As Object, e As ButtonPressedEventArgs) _
        Handles btnXoa.ButtonClick
        Try
            Dim row As DataRow

            row = grvDanhSach.GetFocusedDataRow
            If IsNothing(row) Then Return
            ' Rows with ID 0 are ignored.
            If row("ID") = 0 Then Return
            If MessageBox.Show("Xác nhận xoá tiết này khỏi hệ thống ???", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes _
            Then
                ' On a practice copy, only the record's practice times are cleared, so its theory
                ' row survives. Deleting a theory row removes the whole record, and its practice
                ' row with it.
                If row("Type").ToString = "1" Then '-------------------- Xóa tiết thực hành -------------------
                    ESSConnect.Connect.Execute("UPDATE dmGioHocRangBuoc SET TimeStartPractice = NULL, TimeEndPractice = NULL WHERE ID = " & CLng(row("ID")).ToString())
                Else
                    ESSConnect.Connect.Execute("DELETE FROM dmGioHocRangBuoc WHERE ID = " & CLng(row("ID")).ToString())
                End If

                Call Load()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
