' Loads the Plan_ThamSoDanhGiaThichNghi rows into a grid and offers a fixed list of comparison
' operators for Toan_tu, then on button click writes every row back with one UPDATE per row keyed
' by ID.
Imports ESSConnect
Public Class lorlaVia_ThietLapThamSoDanhGiaThichNghi
    Private Sub lorlaVia_ThietLapThamSoTkb_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim toantu As New DataTable
        toantu.Columns.Add("Toan_tu")
        toantu.Rows.Add("<=")
        toantu.Rows.Add("<")
        toantu.Rows.Add("=")
        toantu.Rows.Add(">=")
        toantu.Rows.Add(">")
        lbToan_tu.DataSource = toantu
        Dim dt As DataTable = Connect.SelectTable("SELECT * FROM Plan_ThamSoDanhGiaThichNghi", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        grcDanhSach.DataSource = dt
    End Sub

    Private Sub btnCapNhap_Click(sender As Object, e As EventArgs) Handles btnCapNhap.Click
        Try
            ' ToTable copies only the rows the view exposes, and a non-DataView source makes the
            ' cast throw into the Catch.
            Dim thamso As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable()
            For Each row As DataRow In thamso.Rows
                ' isActive becomes 1 only when its text is exactly "True", so DBNull gives 0;
                ' updates run separately, so a failure leaves earlier rows written.
                Connect.Execute("UPDATE Plan_ThamSoDanhGiaThichNghi SET Toan_tu = N'" & row("Toan_tu").ToString.Replace("'", "''") & "', Gia_tri = " & ToSqlLiteral(row("Gia_tri")) & ", isActive = " & IIf(row("isActive").ToString = "True", 1, 0) & " WHERE ID = " & ToSqlLiteral(row("ID")))
            Next
            MessageBox.Show("Cập nhật thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Shared Function ToSqlLiteral(value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then
            Return "NULL"
        End If
        If TypeOf value Is String Then
            Return "N'" & CStr(value).Replace("'", "''") & "'"
        End If
        ' Invariant culture keeps decimals as "1.5" rather than "1,5", for example.
        Return Convert.ToString(value, System.Globalization.CultureInfo.InvariantCulture)
    End Function
End Class
