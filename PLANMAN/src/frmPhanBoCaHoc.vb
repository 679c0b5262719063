' Lists every class that has not graduated in a grid, lets the user tick classes, and writes a
' study-shift code into STU_Lop for each ticked class. Load builds the grid's table with an extra
' Chon column that holds the ticks. chkAll sets those ticks only for the rows the grid filter
' leaves visible. Each toolbar handler reads the ticks back from the grid's DataView. The
' fixed-shift and clear handlers update the database row by row and patch Ten_ca in place, so the
' ticks stay; the alternating handler reloads the grid, which clears them.
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.XtraGrid.Views.Grid
Imports ESSConnect
Imports DevExpress.XtraBars
Imports DevExpress.XtraPrinting

''' <summary>
''' Phân bổ ca cho từng lớp
''' </summary>
''' <remarks></remarks>
''' <history> 03/10/2019  Tạo mới</history>
Public Class frmPhanBoCaHoc
    Private Sub frmPhanBoCaHoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Load()
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Chon starts as a false bit on every row so the grid can bind it as an editable checkbox. The
    ''' joins are inner joins, so a class is listed only when its shift, system, specialization and
    ''' campus ids all match a catalogue row. The ORDER BY sets the table's row order, and the
    ''' handlers below walk rows in that order.
    ''' </summary>
    Private Sub Load()
        Dim dt As DataTable = Connect.SelectTable(" SELECT CONVERT(BIT,0)" + _
                                                     " AS Chon, a.*, c.Ten_he, d.Chuyen_nganh, b.Ten_ca, e.Ten_co_so " + _
                                                     " FROM STU_Lop a JOIN " + _
                                                     " dmCaHoc b ON a.Ca_hoc = b.Ca JOIN " + _
                                                     " dmHe c ON c.ID_he = a.ID_he JOIN " + _
                                                     " dmChuyenNganh d ON d.ID_chuyen_nganh = a.ID_chuyen_nganh JOIN " + _
                                                     " dmCoSoDaoTao e ON a.ID_co_so_dt = e.ID_co_so " + _
                                                     " WHERE a.Ra_truong = 0 " + _
                                                     " ORDER BY a.ID_co_so_dt, a.ID_he, a.ID_chuyen_nganh, a.Khoa_hoc, a.Ten_lop")
        grcDanhSach.DataSource = dt
        ' The count covers all loaded rows, not only those that pass a grid filter.
        grvDanhSach.ViewCaption = "Tổng số lớp " & dt.Rows.Count
    End Sub
    Private Sub grvDanhSach_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles grvDanhSach.MouseUp
        Try
            ' Only right clicks lead to the context menu; any other button leaves at once.
            If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
            Dim FocusedRowHandle = grvDanhSach.FocusedRowHandle
            Dim dv = CType(grvDanhSach.GetFocusedRow, DataRowView)
            ' No menu appears for the new-item row or when nothing is focused. Exceptions in this
            ' handler are swallowed, so a failed popup never shows an error.
            If dv Is Nothing OrElse dv.IsNew Then Exit Sub
            ' Negative row handles are not data rows, so the menu is hidden for them.
            If FocusedRowHandle >= 0 Then ' Show the context menu only when a record is focused
                PopupMenu1.ShowPopup(BarManager1, New Point(Control.MousePosition.X, Control.MousePosition.Y))
            Else
                PopupMenu1.HidePopup()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub frmPhanBoCaHoc_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub
    Private Sub chkAll_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim dv As DataView = grvDanhSach.DataSource
            ' This takes the rows the grid currently shows after filtering. Only rows of the full
            ' DataView whose ID_lop appears there change, so ticks on filtered-out classes are
            ' kept. For example, if a filter shows 5 of 40 classes, toggling chkAll changes only
            ' those 5.
            Dim dtFilter As DataTable = GetFilteredGirdView(grvDanhSach).ToTable
            For i As Integer = 0 To dv.Count - 1
                ' ID_lop is concatenated into the filter expression, so it must be numeric for
                ' Select to parse it. Each row runs its own Select over the filtered table.
                Dim drFilter() As DataRow = dtFilter.Select("ID_lop = " & dv.Item(i)("ID_lop"))
                If drFilter.Length > 0 Then
                    dv.Item(i)("Chon") = chkAll.Checked
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Phân ngẫu nhiên theo tiêu chí chẵn lẻ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnTuDong_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnTuDong.ItemClick
        Try
            Dim dt As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable
            Dim dv As DataView = grvDanhSach.DataSource
            ' This works on a copy made by ToTable, so removing unticked rows never touches the
            ' grid's data. Walking backwards keeps the indexes of rows not yet visited valid after
            ' each Remove.
            For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                If dt.Rows(i)("Chon") = False Then dt.Rows.Remove(dt.Rows(i))
            Next
            If dt.Rows.Count > 0 Then
                For i As Integer = 0 To dt.Rows.Count - 1
                    ' The shift alternates by position among the ticked rows. With ticked classes
                    ' A, B, C and D in that order, A and C get Ca_hoc 0 and B and D get 1. Each
                    ' UPDATE runs on its own, so an exception part-way through leaves the earlier
                    ' classes already changed.
                    Connect.Execute("UPDATE STU_LOP SET Ca_hoc=" & i Mod 2 & " WHERE ID_lop=" & dt.Rows(i)("ID_lop"))
                Next
                ' Reloading rebuilds Chon as false, so every tick is cleared after this action.
                Load()
                MessageBox.Show("Thành công!!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Question)
            Else
                MessageBox.Show("Bạn chưa chọn lớp nào!!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Question)
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Phân tất cả các lớp đang được chọn vào ca sáng
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnPhanCaSang_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnPhanCaSang.ItemClick
        Try
            Dim dt As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable
            Dim dv As DataView = grvDanhSach.DataSource
            ' This is the same copy-and-trim step as in the alternating handler; afterwards dt
            ' holds only the ticked rows.
            For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                If dt.Rows(i)("Chon") = False Then dt.Rows.Remove(dt.Rows(i))
            Next
            If dt.Rows.Count > 0 Then
                ' The loop walks the live DataView rather than the copy so the matching view row
                ' can be patched. A view row is updated only when its ID_lop is among the ticked
                ' rows.
                For i As Integer = 0 To dv.Count - 1
                    Dim drFilter() As DataRow = dt.Select("ID_lop = " & dv.Item(i)("ID_lop"))

                    If drFilter.Length > 0 Then
                        Connect.Execute("UPDATE STU_Lop SET Ca_hoc = 0 WHERE ID_lop = " & dv.Item(i)("ID_lop"))
                        ' Ten_ca is set locally with no reload, so the grid shows the new shift
                        ' name and the ticks stay for a further action.
                        dv.Item(i)("Ten_ca") = "Sáng"

                    End If
                Next
                ' As in the alternating handler, an exception mid-loop skips this message and
                ' leaves the classes already updated changed.
                MessageBox.Show("Thành công!!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Question)
            Else
                MessageBox.Show("Bạn chưa chọn lớp nào!!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Question)
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Phân tất cả các lớp đang được chọn vào ca chiều
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnPhanCaChieu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnPhanCaChieu.ItemClick
        Try
            Dim dt As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable
            Dim dv As DataView = grvDanhSach.DataSource
            For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                If dt.Rows(i)("Chon") = False Then dt.Rows.Remove(dt.Rows(i))
            Next

            If dt.Rows.Count > 0 Then
                ' This follows the same flow as the morning handler, with Ca_hoc 1 and the name
                ' "Chiều".
                For i As Integer = 0 To dv.Count - 1
                    Dim drFilter() As DataRow = dt.Select("ID_lop = " & dv.Item(i)("ID_lop"))

                    If drFilter.Length > 0 Then
                        Connect.Execute("UPDATE STU_Lop SET Ca_hoc = 1 WHERE ID_lop = " & dv.Item(i)("ID_lop"))
                        dv.Item(i)("Ten_ca") = "Chiều"
                    End If
                Next
                MessageBox.Show("Thành công!!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Question)
            Else
                MessageBox.Show("Bạn chưa chọn lớp nào!!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Question)
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Phân tất cả các lớp đang được chọn vào ca tối
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnPhanCaToi_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnPhanCaToi.ItemClick
        Try
            Dim dt As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable
            Dim dv As DataView = grvDanhSach.DataSource
            For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                If dt.Rows(i)("Chon") = False Then dt.Rows.Remove(dt.Rows(i))
            Next

            If dt.Rows.Count > 0 Then
                ' This follows the same flow as the morning handler, with Ca_hoc 2 and the name
                ' "Tối".
                For i As Integer = 0 To dv.Count - 1
                    Dim drFilter() As DataRow = dt.Select("ID_lop = " & dv.Item(i)("ID_lop"))

                    If drFilter.Length > 0 Then
                        Connect.Execute("UPDATE STU_Lop SET Ca_hoc = 2 WHERE ID_lop = " & dv.Item(i)("ID_lop"))
                        dv.Item(i)("Ten_ca") = "Tối"
                    End If
                Next
                MessageBox.Show("Thành công!!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Question)
            Else
                MessageBox.Show("Bạn chưa chọn lớp nào!!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Question)
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Xóa thông tin ca học với các lớp tích chọn
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnXoaCa_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnXoaCa.ItemClick
        Try
            Dim dt As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable
            Dim dv As DataView = grvDanhSach.DataSource
            For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                If dt.Rows(i)("Chon") = False Then dt.Rows.Remove(dt.Rows(i))
            Next

            If dt.Rows.Count > 0 Then
                For i As Integer = 0 To dv.Count - 1
                    Dim drFilter() As DataRow = dt.Select("ID_lop = " & dv.Item(i)("ID_lop"))

                    If drFilter.Length > 0 Then
                        ' -1 is written as the cleared value, and Ten_ca is blanked in the grid to
                        ' match. Because Load joins on dmCaHoc, a later reload lists such a class
                        ' only if a shift row with Ca -1 exists.
                        Connect.Execute("UPDATE STU_Lop SET Ca_hoc = -1 WHERE ID_lop = " & dv.Item(i)("ID_lop"))
                        dv.Item(i)("Ten_ca") = String.Empty
                    End If
                Next
                MessageBox.Show("Thành công!!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Question)
            Else
                MessageBox.Show("Bạn chưa chọn lớp nào!!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Question)
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
End Class
