' Loads every row of ML_ThamSoKhacs into a grid with a list of five comparison operators, and on
' the update button writes each row's operator, value and active flag back to the table by ID.
Imports ESSConnect

Public Class lorlaVia_ThamSoKhacs
    Private Sub lorlaVia_ThamSoKhacs_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dt_toantu As New DataTable
        dt_toantu.Columns.Add("Toan_tu")
        dt_toantu.Rows.Add("<=")
        dt_toantu.Rows.Add("<")
        dt_toantu.Rows.Add("=")
        dt_toantu.Rows.Add(">=")
        dt_toantu.Rows.Add(">")

        lbToan_tu.DataSource = dt_toantu

        Dim dt As DataTable = Connect.SelectTable("SELECT * FROM ML_ThamSoKhacs", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        grcDanhSach.DataSource = dt
    End Sub

    Private Sub btnCapNhap_Click(sender As Object, e As EventArgs) Handles btnCapNhap.Click
        Try
            ' DirectCast needs the grid's source to be a DataView; any other type throws and lands
            ' in the Catch below.
            Dim dt As DataTable = DirectCast(grvDanhSach.DataSource, System.Data.DataView).ToTable
            For Each rDoc As DataRow In dt.Rows
                ' Quotes are doubled and the value uses invariant formatting so a decimal comma
                ' cannot break the SQL; a failing row stops the loop with earlier rows already
                ' saved.
                Connect.Execute("UPDATE ML_ThamSoKhacs SET Toan_tu = N'" + rDoc("Toan_tu").ToString.Replace("'", "''") + "', Gia_tri = " + CDec(rDoc("Gia_tri")).ToString(Globalization.CultureInfo.InvariantCulture) + ", isActive = " & IIf(rDoc("isActive"), 1, 0) & " WHERE ID = " + rDoc("ID").ToString)
            Next
            MessageBox.Show("Cập nhật thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Cập nhật thất bại: " & ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
