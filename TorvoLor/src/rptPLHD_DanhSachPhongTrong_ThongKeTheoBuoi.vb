Public Class rptPLHD_DanhSachPhongTrong_ThongKeTheoBuoi
    Inherits DevExpress.XtraReports.UI.XtraReport
    Public Sub New(ByVal dt As DataTable, ByVal Tieu_de As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.DataSource = dt
        ' Me. reaches the title label, which the Tieu_de parameter hides.
        Me.Tieu_de.Text = Tieu_de

        ' Runs after DataSource is set; dt needs columns with exactly these names.
        Ten_nha.DataBindings.Add("Text", DataSource, "Ten_nha")
        Ten_tang.DataBindings.Add("Text", DataSource, "Ten_tang")
        So_phong.DataBindings.Add("Text", DataSource, "So_phong")
        So_tiet_trong.DataBindings.Add("Text", DataSource, "So_tiet_trong")
        So_buoi_trong.DataBindings.Add("Text", DataSource, "So_buoi_trong")

    End Sub

End Class
