' Lets the user split teaching rooms between two grids for one training-programme detail row
' chosen by mID_dt_mon: rooms assigned to it and all remaining rooms. Load reads the stored
' comma-separated ID_phongs list, then fills grcDanhSachPhongChon with the matching rooms and
' grcDanhSachPhong with the rest. btnThem and btnXoa move the focused row from one grid to the
' other by copying five columns into a new row and deleting the source row. btnLuu rebuilds the
' list from the chosen grid and writes it back, so load must have bound both grids first.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports ESSConnect
Imports System.Text.RegularExpressions


Public Class lorlaVia_ChuongTrinhDaoTaoGanPhong
    ''' <summary>
    ''' Key of the PLAN_ChuongTrinhDaoTaoChiTiet row being edited, set only by the constructor; a
    ''' value of 0 or less makes load leave both grids unbound.
    ''' </summary>
    Dim mID_dt_mon As Integer = 0
    Public Sub New(ID_dt_mon As Integer)
        InitializeComponent()
        mID_dt_mon = ID_dt_mon
    End Sub

    Private Sub lorlaVia_ChuongTrinhDaoTaoGanPhong_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            If (mID_dt_mon > 0) Then
                ' Only the first matching row is read; if there is none, neither grid gets a data
                ' source.
                Dim dtdt As DataTable = Connect.SelectTable("SELECT ID_phongs FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt_mon = " & mID_dt_mon, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                If (dtdt.Rows.Count > 0) Then
                    Dim ID_phongs As String = dtdt.Rows(0).Item("ID_phongs").ToString
                    Dim dtca As DataTable
                    Dim dtcb As DataTable
                    ' The stored list is spliced straight into the IN clauses, so it is used only
                    ' when it is non-empty and holds only digits, commas and whitespace; for
                    ' example "3, 7" makes rooms 3 and 7 the chosen ones and every other room
                    ' available.
                    If (ID_phongs.Length > 0 AndAlso Regex.IsMatch(ID_phongs, "^[0-9,\s]+$")) Then
                        Try
                            dtca = Connect.SelectTable(" SELECT * FROM dmPhongHoc a JOIN  dmCoSoDaoTao b ON b.ID_co_so = a.ID_co_so " _
                                                       & " WHERE ID_phong IN (" & ID_phongs & ")", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                            dtcb = Connect.SelectTable(" SELECT * FROM dmPhongHoc a JOIN  dmCoSoDaoTao b ON b.ID_co_so = a.ID_co_so " _
                                                       & " WHERE ID_phong NOT IN (" & ID_phongs & ")", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                        Catch ex As Exception
                            ' Reached when a list that passes the pattern still forms invalid SQL,
                            ' such as "3,,7"; this falls back to no chosen rooms and every room
                            ' available, the same as an empty or rejected list.
                            dtca = Connect.SelectTable(" SELECT * FROM dmPhongHoc a JOIN  dmCoSoDaoTao b ON b.ID_co_so = a.ID_co_so " _
                                                       & " WHERE 1=0", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                            dtcb = Connect.SelectTable(" SELECT * FROM dmPhongHoc a JOIN  dmCoSoDaoTao b ON b.ID_co_so = a.ID_co_so " _
                                                       & " WHERE 1=1", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                        End Try

                    Else
                        dtca = Connect.SelectTable(" SELECT * FROM dmPhongHoc a JOIN  dmCoSoDaoTao b ON b.ID_co_so = a.ID_co_so " _
                                                       & " WHERE 1=0", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                        dtcb = Connect.SelectTable(" SELECT * FROM dmPhongHoc a JOIN  dmCoSoDaoTao b ON b.ID_co_so = a.ID_co_so " _
                                                       & " WHERE 1=1", False, CacheConnect.CacheExpiryTime.FiveMinutes)

                    End If
                    ' Both tables come from the same join, so the two grids share column names,
                    ' which the move handlers depend on.
                    grcDanhSachPhongChon.DataSource = dtca
                    grcDanhSachPhong.DataSource = dtcb
                End If
            Else
                Exit Sub
            End If
        Catch ex As Exception
            ' A failure in any query is shown as a message instead of escaping the load event.
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub btnXoa_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnXoa.ButtonClick
        Try
            If (MessageBox.Show("Xác nhận xóa phòng", "Xác nhận thao tác", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then

                ' The focused chosen row is copied field by field into the new-item row of the
                ' available grid, and only then deleted, because every copy reads that focused
                ' row.
                grvDanhSachPhong.AddNewRow()
                grvDanhSachPhong.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachPhong.Columns("ID_phong"), grvDanhSachPhongChon.GetFocusedDataRow.Item("ID_phong"))
                grvDanhSachPhong.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachPhong.Columns("Ten_co_so"), grvDanhSachPhongChon.GetFocusedDataRow.Item("Ten_co_so"))
                grvDanhSachPhong.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachPhong.Columns("So_phong"), grvDanhSachPhongChon.GetFocusedDataRow.Item("So_phong"))
                grvDanhSachPhong.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachPhong.Columns("Suc_chua"), grvDanhSachPhongChon.GetFocusedDataRow.Item("Suc_chua"))
                grvDanhSachPhong.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachPhong.Columns("Ghi_chu"), grvDanhSachPhongChon.GetFocusedDataRow.Item("Ghi_chu"))
                grvDanhSachPhongChon.DeleteSelectedRows()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnAdd_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnThem.ButtonClick
        Try
            ' Nothing to move when no available row is focused.
            If (grvDanhSachPhong.GetFocusedDataRow Is Nothing) Then Exit Sub
            grvDanhSachPhongChon.AddNewRow()
            grvDanhSachPhongChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachPhongChon.Columns("ID_phong"), grvDanhSachPhong.GetFocusedDataRow.Item("ID_phong"))
            grvDanhSachPhongChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachPhongChon.Columns("Ten_co_so"), grvDanhSachPhong.GetFocusedDataRow.Item("Ten_co_so"))
            grvDanhSachPhongChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachPhongChon.Columns("So_phong"), grvDanhSachPhong.GetFocusedDataRow.Item("So_phong"))
            grvDanhSachPhongChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachPhongChon.Columns("Suc_chua"), grvDanhSachPhong.GetFocusedDataRow.Item("Suc_chua"))
            grvDanhSachPhongChon.SetRowCellValue(GridControl.NewItemRowHandle, grvDanhSachPhongChon.Columns("Ghi_chu"), grvDanhSachPhong.GetFocusedDataRow.Item("Ghi_chu"))
            ' Deletion comes last because the five copies above read the focused source row.
            grvDanhSachPhong.DeleteSelectedRows()


        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            Dim ChuoiMaNguyen = ""
            Dim tbl As DataView = grvDanhSachPhongChon.DataSource
            ' Walks the chosen rows in the view's current order; rows deleted from the view are
            ' not visited. For IDs 3 and 7 the loop gives "3,7," and the next line trims it to
            ' "3,7".
            For i As Integer = 0 To tbl.Count - 1
                ChuoiMaNguyen = ChuoiMaNguyen & tbl(i)("ID_phong") & ","
            Next
            ' An empty grid leaves the string empty, which load later treats as no chosen rooms.
            If (ChuoiMaNguyen.Length > 1) Then ChuoiMaNguyen = ChuoiMaNguyen.Substring(0, ChuoiMaNguyen.Length - 1)
            ' Replaces the whole stored list for this detail row; quotes are doubled because the
            ' value sits inside a SQL string literal.
            Connect.Execute("UPDATE PLAN_ChuongTrinhDaoTaoChiTiet SET ID_phongs = '" & ChuoiMaNguyen.Replace("'", "''") & "' WHERE ID_dt_mon = " & mID_dt_mon)
            mdlMsg.Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
