' A form for editing the rows of Plan_ThamSoDiTruyen: on load it fills the operator list with five
' comparison symbols and binds the grid to the table, and the update button writes each grid row
' back by ID, one UPDATE per row.
Imports System.Globalization

Public Class lorlaVia_ThietLapThamSoDiTruyen


    Private Sub lorlaVia_ThietLapThamSoTkb_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dt As New DataTable
        dt.Columns.Add("Toan_tu")
        dt.Rows.Add("<=")
        dt.Rows.Add("<")
        dt.Rows.Add("=")
        dt.Rows.Add(">=")
        dt.Rows.Add(">")
        lbToan_tu.DataSource = dt


        Dim table As DataTable = ESSConnect.Connect.SelectTable("SELECT * FROM Plan_ThamSoDiTruyen", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
        grcDanhSach.DataSource = table
    End Sub

    Private Sub btnCapNhap_Click(sender As Object, e As EventArgs) Handles btnCapNhap.Click
        Try
            ' The grid source must be a DataView, otherwise the cast throws and the Catch reports
            ' it.
            Dim dt As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable
            For Each row As DataRow In dt.Rows
                Dim giaTri As Decimal
                ' Rows whose value fails to parse in the current culture, empty cells included,
                ' are skipped, so their operator and active-flag edits are not saved either.
                If Not Decimal.TryParse(row("Gia_tri").ToString, giaTri) Then Continue For
                ' The value is written in invariant culture, so 2,5 parsed in a comma culture
                ' becomes 2.5 in the SQL, and isActive is 1 only for the text "True".
                Dim sql = "UPDATE Plan_ThamSoDiTruyen SET Toan_tu = N'" & row("Toan_tu").ToString.Replace("'", "''") & "', Gia_tri = " & giaTri.ToString(CultureInfo.InvariantCulture) & ", isActive = " & IIf(row("isActive").ToString = "True", 1, 0) & " WHERE ID = " & row("ID").ToString
                ESSConnect.Connect.Execute(sql)
            Next
            MessageBox.Show("Cập nhật thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' A failure stops the loop, and rows updated before it stay saved.
            MessageBox.Show(ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
End Class
