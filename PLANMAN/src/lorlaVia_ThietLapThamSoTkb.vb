' Loads the PLAN_ThamSoTuDong rows into a grid, with a fixed operator list as the Toan_tu lookup,
' and writes every grid row back by ID on update.
Imports ESSConnect

Public Class lorlaVia_ThietLapThamSoTkb
    Private Sub lorlaVia_ThietLapThamSoTkb_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'lookup Toán tử
        Dim dt As New DataTable
        ' These five operators are the only choices the lookup offers.
        dt.Columns.Add("Toan_tu")
        dt.Rows.Add("<=")
        dt.Rows.Add("<")
        dt.Rows.Add("=")
        dt.Rows.Add(">=")
        dt.Rows.Add(">")
        lbToan_tu.DataSource = dt

        Dim dataSource = Connect.SelectTable("SELECT * FROM PLAN_ThamSoTuDong", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        grcDanhSach.DataSource = dataSource
    End Sub

    Private Sub btnCapNhap_Click(sender As Object, e As EventArgs) Handles btnCapNhap.Click
        Try
            ' The cast requires the view's data source to be a DataView; otherwise it throws and
            ' the catch shows the error.
            Dim dt = (DirectCast(grvDanhSach.DataSource, DataView)).ToTable()
            For Each row As DataRow In dt.Rows
                ' Quotes are doubled to keep values inside the literals; isActive becomes 1 only
                ' for "True". Each row is a separate statement, so a mid-loop failure leaves
                ' earlier rows already updated.
                Connect.Execute("UPDATE PLAN_ThamSoTuDong" &
                             " SET Toan_tu = N'" + row("Toan_tu").ToString().Replace("'", "''") & "'" +
                                 ", Gia_tri = N'" + row("Gia_tri").ToString().Replace("'", "''") & "'" +
                                  ", isActive = " & IIf(row("isActive").ToString() = "True", 1, 0) &
                             " WHERE ID = " + row("ID").ToString())
            Next
            MessageBox.Show("Cập nhật thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
