''' <summary>
''' Shows a caller-supplied DataTable of students in a grid, with buttons to export or close. The
''' constructor keeps the table and Load binds it, so it must be passed before the form is shown.
''' </summary>
Public Class lorlaVia_DanhSachDangKyNgoaiPhamVi
    Dim dt As DataTable
    Public Sub New(dt As DataTable)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.dt = dt
    End Sub
    Private Sub lorlaVia_DanhSachDangKyNgoaiPhamVi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            grcDanhSach.DataSource = dt
            ' The caption counts bound rows, so 12 rows reads "Tổng số: 12 sinh viên".
            grvDanhSach.ViewCaption = "Tổng số: " & dt.Rows.Count & " sinh viên"
            grvDanhSach.BestFitColumns()

        Catch ex As Exception
            ' A Nothing table fails here at dt.Rows, giving a message instead of a caption.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub btnThoat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub
    Private Sub btnXuatExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXuatExcel.Click
        ExportGirdControlToFile(grcDanhSach)
    End Sub
End Class
