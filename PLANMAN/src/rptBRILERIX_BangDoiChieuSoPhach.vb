' A DevExpress report that prints four side-by-side groups of STT, So_bao_danh and So_phach values
' per data row. The constructor sets the headers and data source, then calls Binding.
Imports DevExpress.XtraReports.UI

Public Class rptBRILERIX_BangDoiChieuSoPhach


    Public Sub New(dt As DataTable, Tieu_de1 As String, Tieu_de2 As String)
        InitializeComponent()
        Tieu_de_ten_truong.Text = gTieu_de_ten_truong
        Ngay_ki.Text = gTieu_de_noi_ky & GetReportDate()
        ' This must come before Binding, because every binding there passes Me.DataSource.
        Me.DataSource = dt
        Khoa_hoc.Text = Tieu_de1
        Ten_mon.Text = Tieu_de2
        Binding()

    End Sub
    Private Sub Binding()
        ' The bracketed [Tui_so] is a DevExpress embedded field, filled from that column on each
        ' row.
        Tui_so1.Text = "TÚI SỐ [Tui_so]"
        Tui_so2.Text = "TÚI SỐ [Tui_so]"

        ' The table must supply twelve columns: the same three names with suffixes 1 to 4.
        STT1.DataBindings.Add("Text", Me.DataSource, "STT1")
        So_bao_danh1.DataBindings.Add("Text", Me.DataSource, "So_bao_danh1")
        So_phach1.DataBindings.Add("Text", Me.DataSource, "So_phach1")

        STT2.DataBindings.Add("Text", Me.DataSource, "STT2")
        So_bao_danh2.DataBindings.Add("Text", Me.DataSource, "So_bao_danh2")
        So_phach2.DataBindings.Add("Text", Me.DataSource, "So_phach2")

        STT3.DataBindings.Add("Text", Me.DataSource, "STT3")
        So_bao_danh3.DataBindings.Add("Text", Me.DataSource, "So_bao_danh3")
        So_phach3.DataBindings.Add("Text", Me.DataSource, "So_phach3")

        STT4.DataBindings.Add("Text", Me.DataSource, "STT4")
        So_bao_danh4.DataBindings.Add("Text", Me.DataSource, "So_bao_danh4")
        So_phach4.DataBindings.Add("Text", Me.DataSource, "So_phach4")

    End Sub
End Class
