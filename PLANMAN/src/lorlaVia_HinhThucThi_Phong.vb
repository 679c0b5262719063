' A form that lists every room together with its campus, building, floor and format name, and lets
' the user assign each room a format from a picker in the grid. Load fills the picker first and
' then the grid, the update button writes each row's format ID back to dmPhongHoc one row at a
' time, and the reload button runs the grid query again.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports ESSConnect

Public Class lorlaVia_HinhThucThi_Phong
    Dim mLoad As Boolean = False

    Private Sub lorlaVia_HinhThucThi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The 0 row with an empty name gives the picker a blank choice.
        Dim _listCombo As DataTable = Connect.SelectTable("SELECT 0 AS ID_hinh_thuc, N'' AS Ten_hinh_thuc " +
                                                  "UNION SELECT ID_hinh_thuc, Ten_hinh_thuc FROM dmHinhThucThi", False, CType(300, CacheConnect.CacheExpiryTime))

        Me.lbHinh_thuc_thi.DataSource = _listCombo

        ' The picker list is bound first so format IDs display as names.
        Load()
    End Sub

    Private Sub Load()
        Try
            Dim sCommand As String

            ' LEFT JOIN keeps rooms that have no format, while the inner joins drop any room
            ' without a matching campus, building or floor row.
            sCommand = " SELECT a.*, b.Ten_co_so, c.Ten_hinh_thuc, d.Ten_nha, e.Ten_tang " +
                " FROM dmPhongHoc a " +
                "JOIN  dmCoSoDaoTao b ON b.ID_co_so = a.ID_co_so " +
                "LEFT JOIN  dmHinhThucThi c ON c.ID_hinh_thuc = a.ID_hinh_thuc " +
                "JOIN  dmToaNha d ON d.ID_nha = a.ID_nha " +
                "JOIN  dmTang e ON e.ID_tang = a.ID_tang " +
                " ORDER BY a.ID_co_so, a.ID_nha, a.ID_tang, a.So_phong"

            Dim _list = Connect.SelectTable(sCommand, False, CType(300, CacheConnect.CacheExpiryTime))
            grcDanhSach.DataSource = _list
        Catch ex As Exception
            ' On failure the grid keeps whatever data it already had.
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnCapNhat_Click(sender As Object, e As EventArgs) Handles btnCapNhat.Click
        Try
            ' Grid edits are read back through the view's bound rows.
            Dim dv As DataView = grvDanhSach.DataSource
            For i = 0 To dv.Count - 1
                ' Unassigned rooms read back as DBNull, whose empty text is not numeric, so they
                ' are skipped; the blank entry stores 0.
                If IsNumeric(dv(i)("ID_hinh_thuc").ToString) Then
                    ' Every numeric row is written, changed or not, in separate statements, so an
                    ' error partway leaves the earlier rows saved.
                    Connect.Execute("UPDATE dmPhongHoc SET ID_hinh_thuc = " & CInt(dv(i)("ID_hinh_thuc").ToString) & " WHERE ID_phong = " & CInt(dv(i)("ID_phong").ToString))
                End If
            Next
            Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnLoad_Click(sender As Object, e As EventArgs) Handles btnLoad.Click
        ' Rebinding throws away any unsaved edits in the grid.
        Load()
    End Sub
End Class
