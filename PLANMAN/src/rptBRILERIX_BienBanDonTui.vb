''' <summary>
''' DevExpress report that fills header labels from global title strings and a caller-given
''' candidate-number heading, groups the DataTable rows by Tui_so, and binds labels to row fields
''' through bracketed expressions.
''' </summary>
Public Class rptBRILERIX_BienBanDonTui
    Public Sub New(dt As DataTable, Tieu_de_SBD As String)
        InitializeComponent()
        '--------------- Binding Header -------
        Tieu_de_ten_truong.Text = gTieu_de_ten_truong
        Ngay_ki.Text = gTieu_de_noi_ky & GetReportDate()
        Ky_tu_SBD.Text = Tieu_de_SBD
        '--------------Binding Data da---------
        Me.DataSource = dt
        Binding()
    End Sub
    Private Sub Binding()
        GroupHeader1.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("Tui_so"))
        Khoa_hoc.Text = "Khóa: [Khoa_hoc]"
        Ten_mon.Text = "Môn thi: [Ten_mon]"
        ' The !dd/MM/yyyy suffix prints Ngay_thi as day/month/year.
        Ngay_thi.Text = "Ngày thi: [Ngay_thi!dd/MM/yyyy]"
        Tui_so.Text = "TÚI SỐ: [Tui_so]"
        So_phong.Text = "- [Ten_phong]:"
        ListSBD.Text = "[ListSBD]"
    End Sub

End Class
