' A picker dialog lists every row of dbo.dmThanhPhanThi in a grid with an added Chon column, and
' on save keeps the rows returned by GetChonGirdView; callers read Tag and GetThanhPhanThiChon
' after it closes.
Imports ESS.Business
Imports ESSConnect
Imports ESSUtility

Public Class lorlaVia_TCT_ChonThanhPhanThi
    Dim mdtThanhPhanThiChon As DataTable
    ReadOnly Property GetThanhPhanThiChon As DataTable
        Get
            Return mdtThanhPhanThiChon
        End Get
    End Property

    Private Sub lorlaVia_TCT_ChonThanhPhanThi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Tag starts False, so closing through btnThoat or the window frame reports no confirmed
        ' selection.
        Me.Tag = False
        ' CONVERT(BIT, 0) gives every row a Chon value that starts unticked.
        Dim sqlStr As String = "SELECT CONVERT(BIT, 0) AS Chon, * FROM dbo.dmThanhPhanThi"
        Dim dt As DataTable = Connect.SelectTable(sqlStr, False, CType(300, CacheConnect.CacheExpiryTime))
        grcDanhSachThanhPhanThi.DataSource = dt
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        ' kiểm tra xem đã chọn thành phần nào
        Try
            Dim dt As DataTable = GetChonGirdView(Me.grvDanhSachThanhPhanThi)
            ' An empty result shows a warning and keeps the dialog open, with Tag still False.
            If dt.Rows.Count = 0 Then
                MessageBox.Show("Bạn chưa chọn thành phần nào!", "Thông báo",
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' Tag and the table are set before Close, so they are in place when the caller checks
            ' them.
            Me.Tag = True
            Me.mdtThanhPhanThiChon = dt
            Me.Close()

        Catch ex As Exception

        End Try
    End Sub
End Class
