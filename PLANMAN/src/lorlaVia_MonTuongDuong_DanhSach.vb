' Shows the subject-equivalence records from dbo.dmMonHocTuongDuong in a DevExpress grid. Each
' record is joined four times to dmMonHoc to get the code and name of two subjects and their two
' equivalents. Loading the form fills the grid. Add and edit open the item dialog and reload the
' list afterwards, and delete reloads it after the user confirms. When there are no records, a
' placeholder row with ID 0 is shown, and edit and delete ignore it.
Imports System.Windows.Forms
Imports ESSConnect
Public Class lorlaVia_MonTuongDuong_DanhSach

    Private Sub lorlaVia_MonTuongDuong_DanhSach_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadDs()
    End Sub
    Private Sub LoadDs()
        Try
            Dim tableDanhSach As DataTable
            ' LEFT JOIN keeps a record even when one of its subject IDs has no match, leaving that
            ' code and name blank. The call also passes a five-minute cache expiry.
            tableDanhSach = Connect.SelectTable("SELECT a.*, m1.Ky_hieu AS Ky_hieu1, m1.Ten_mon AS Ten_mon1, m2.Ky_hieu AS Ky_hieu2, m2.Ten_mon AS Ten_mon2, td1.Ky_hieu AS Ky_hieu3, td1.Ten_mon AS Ten_mon3, td2.Ky_hieu AS Ky_hieu4, td2.Ten_mon AS Ten_mon4 
FROM dbo.dmMonHocTuongDuong a LEFT JOIN 
dbo.dmMonHoc m1 ON a.ID_mon1 = m1.ID_mon LEFT JOIN 
dbo.dmMonHoc m2 ON a.ID_mon2 = m2.ID_mon LEFT JOIN 
dbo.dmMonHoc td1 ON a.ID_mon_tuong_duong1 = td1.ID_mon LEFT JOIN 
dbo.dmMonHoc td2 ON a.ID_mon_tuong_duong2 = td2.ID_mon", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' An empty result gets one placeholder row filled with "None" so the grid is not
            ' blank. Otherwise the caption gives the count, e.g. 3 rows gives "Có 3 dòng ràng buộc
            ' tương đương".
            If (tableDanhSach.Rows.Count = 0) Then
                Dim r As DataRow = tableDanhSach.NewRow()
                r("ID_tuong_duong") = 0
                r("Ten_mon1") = "None"
                r("Ten_mon2") = "None"
                r("Ten_mon3") = "None"
                r("Ten_mon4") = "None"
                r("Ky_hieu1") = "None"
                r("Ky_hieu2") = "None"
                r("Ky_hieu3") = "None"
                r("Ky_hieu4") = "None"
                tableDanhSach.Rows.Add(r)
                grvDanhSach.ViewCaption = "Chưa có ràng buộc tương đương nào"
            Else
                grvDanhSach.ViewCaption = "Có " & CStr(tableDanhSach.Rows.Count) & " dòng ràng buộc tương đương"
            End If
            grcDanhSach.DataSource = tableDanhSach
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnThem_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnThem.ButtonClick
        Try
            Dim frm As New lorlaVia_MonTuongDuong_Item
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            ' CBool of an unset Tag (Nothing) is False, so the list reloads only when the dialog
            ' set Tag to True.
            If CBool(frm.Tag) Then
                LoadDs()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnSua_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnSua.ButtonClick
        Try
            If IsNothing(grvDanhSach.GetFocusedDataRow()) Then Exit Sub
            Dim r As DataRow
            r = grvDanhSach.GetFocusedDataRow()
            ' ID 0 marks the placeholder row, which has no record to edit.
            If r("ID_tuong_duong") = 0 Then Exit Sub
            ' The item form's constructor receives the focused row and loads its values for
            ' editing.
            Dim frm As New lorlaVia_MonTuongDuong_Item(r)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If CBool(frm.Tag) Then
                LoadDs()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnXoa_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnXoa.ButtonClick
        Try
            If IsNothing(grvDanhSach.GetFocusedDataRow()) Then Exit Sub
            Dim r As DataRow
            r = grvDanhSach.GetFocusedDataRow()
            If r("ID_tuong_duong") = 0 Then Exit Sub
            If MessageBox.Show("Xác nhận xoá ràng buộc tương đương này ??", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' CLng turns the ID into a whole number before it goes into the SQL text. A
                ' non-numeric value raises an exception here, which the Catch block reports.
                Connect.Execute("DELETE dbo.dmMonHocTuongDuong WHERE ID_tuong_duong = " & CStr(CLng(r("ID_tuong_duong"))))
                LoadDs()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
