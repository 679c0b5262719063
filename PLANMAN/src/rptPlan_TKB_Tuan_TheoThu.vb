' Lays out a DevExpress report over a DataView: the constructor fills header labels from its
' arguments and global title values, then binds Ten_lop and the odd columns N1 to N23 to matching
' cells. A shared counter numbers the detail rows in STT.
Imports DevExpress.XtraReports.UI

Public Class rptPlan_TKB_Tuan_TheoThu
    ''' <summary>
    ''' Running row number; zeroed by the report's BeforePrint and raised by each detail band.
    ''' </summary>
    Dim count As Integer = 0
    Public Sub New(ByVal dv As DataView, ByVal Ten_khoa As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Tuan As String, ByVal Don_vi As String, ByVal Tieu_de As String)
        InitializeComponent()
        Me.DataSource = dv
        Tieu_de1.Text = Tieu_de
        Thoi_gian_tuan.Text = Tuan
        TieuDe_TenBo.Text = gTieu_de_ten_bo
        Tieu_de_ten_truong.Text = gTieu_de_ten_truong
        If Don_vi.Trim <> "" Then
            Ten_Don_vi.Visible = True
            Ten_Don_vi.Text = Don_vi.Trim
        Else
            Ten_Don_vi.Visible = False
        End If
        ' A non-blank Ten_khoa overrides Don_vi, so Don_vi "A" with Ten_khoa "CNTT" shows "Khoa:
        ' CNTT".
        If Ten_khoa.Trim <> "" Then
            Ten_Don_vi.Visible = True
            Ten_Don_vi.Text = "Khoa: " & Ten_khoa
        End If
        ' Binds against DataSource, so it must run after DataSource is assigned above.
        binding()
    End Sub
    Sub binding()
        Ten_mon.DataBindings.Add("Text", DataSource, "Ten_lop")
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
    Private Sub Detail_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Detail.BeforePrint
        ' Reset when each document is built, so numbering starts at 1 every time.
        count = count + 1
        STT.Text = count
    End Sub
    Private Sub rptPlan_TKB_Tuan_TheoThu_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
        ' Runs before the detail bands, so rows restart at 1 on every rebuild.
        count = 0
    End Sub
End Class
