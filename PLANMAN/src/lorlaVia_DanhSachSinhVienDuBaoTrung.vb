''' <summary>
''' Shows the DataTable given to the constructor in a grid, with a caption counting its distinct
''' students and credit classes; the grid can also be exported to a file.
''' </summary>
Public Class lorlaVia_DanhSachSinhVienDuBaoTrung
    Private mdt As DataTable
    Sub New(ByVal dt As DataTable)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mdt = dt
    End Sub

    Private Sub lorlaVia_DanhSachSinhVienDuBaoTrung_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            grcDanhSach.DataSource = mdt
            grvDanhSach.BestFitColumns()
            'Get so sinh vien
            Dim dt_sv = mdt.DefaultView.ToTable(True, "ID_sv")
            Dim dt_lop_tc = mdt.DefaultView.ToTable(True, "ID_lop_tc")
            grvDanhSach.ViewCaption = "Có " & dt_sv.Rows.Count & " sinh viên và " & dt_lop_tc.Rows.Count & " lớp tín chỉ cần kiểm tra lại lịch học"

        Catch ex As Exception
            ' A failure here, such as a missing ID column, leaves the grid bound but without the
            ' caption.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnXuatExcel_Click(sender As Object, e As EventArgs) Handles btnXuatExcel.Click
        ExportGirdControlToFile(grcDanhSach)
    End Sub
End Class
