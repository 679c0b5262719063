' Builds a DevExpress report over a caller-supplied DataView: the constructor sets it as the data
' source, fills the header labels from its arguments and two global titles, then binds twelve
' cells to that view.
Imports DevExpress.XtraReports.UI

Public Class rptPlan_TKB_Tuan_TheoThu_TheoLop
    Dim count As Integer = 0
    Public Sub New(ByVal dv As DataView, ByVal Ten_khoa As String, ByVal Hoc_ky As Int32, ByVal Nam_hoc As String, ByVal Tuan As String, ByVal Don_vi As String, ByVal Tieu_de As String)
        InitializeComponent()
        Me.DataSource = dv
        ' With Hoc_ky 2 and Nam_hoc X this reads "HỌC KỲ: 2 NĂM HỌC: X".
        Thoi_gian_tuan.Text = "HỌC KỲ: " & Hoc_ky & " NĂM HỌC: " & Nam_hoc
        TieuDe_TenBo.Text = gTieu_de_ten_bo
        Tieu_de_ten_truong.Text = gTieu_de_ten_truong
        Ten_Don_vi.Visible = True
        Ten_Don_vi.Text = Ten_khoa
        ' Must follow the DataSource assignment, since binding reads DataSource.
        binding()

    End Sub
    ''' <summary>
    ''' Binds each odd-numbered N1 to N23 control's Text to the same-named column, so the view needs
    ''' all twelve columns.
    ''' </summary>
    Sub binding()
        N1.DataBindings.Add("Text", DataSource, "N1")
        N3.DataBindings.Add("Text", DataSource, "N3")
        N5.DataBindings.Add("Text", DataSource, "N5")
        N7.DataBindings.Add("Text", DataSource, "N7")
        N9.DataBindings.Add("Text", DataSource, "N9")
        N11.DataBindings.Add("Text", DataSource, "N11")
        N13.DataBindings.Add("Text", DataSource, "N13")
        N15.DataBindings.Add("Text", DataSource, "N15")
        N17.DataBindings.Add("Text", DataSource, "N17")
        N19.DataBindings.Add("Text", DataSource, "N19")
        N21.DataBindings.Add("Text", DataSource, "N21")

        N23.DataBindings.Add("Text", DataSource, "N23")

    End Sub

End Class
