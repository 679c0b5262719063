' Fills a DevExpress report with one row per record of the given DataView. The constructor sets
' the header labels, shows the unit label only when one is given, and then calls binding to attach
' the name cell and twenty grid cells to columns of that view. Two BeforePrint handlers keep a
' shared counter that writes a running row number into STT.
Imports DevExpress.XtraReports.UI
Public Class rptPlan_TKB_Tuan_GiangVien

    Dim count As Integer = 0
    Sub New(ByVal dv As DataView, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Tuan As String, ByVal Don_vi As String, ByVal Tieu_de As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.DataSource = dv
        Me.Tieu_de1.Text = Tieu_de
        Me.Thoi_gian_tuan.Text = Tuan
        Me.TieuDe_TenBo.Text = gTieu_de_ten_bo
        Me.Tieu_de_ten_truong.Text = gTieu_de_ten_truong
        ' A unit made only of spaces counts as empty, so "  " hides the label instead of showing a
        ' blank one.
        If Don_vi.Trim() <> "" Then
            Me.Ten_Don_vi.Visible = True
            Me.Ten_Don_vi.Text = Don_vi.Trim()
        Else
            Me.Ten_Don_vi.Visible = False
        End If
        ' binding reads Me.DataSource, so it must run after the view is assigned above.
        binding()
    End Sub


    Sub binding()
        Me.Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_giaovien")
        ' Cells map to columns in groups of four: N1–N4 to N01–N04, N5–N8 to N11–N14, and so on up
        ' to N17–N20 to N41–N44 (for example, N20 to N44).
        Me.N1.DataBindings.Add("Text", Me.DataSource, "N01")
        Me.N2.DataBindings.Add("Text", Me.DataSource, "N02")
        Me.N3.DataBindings.Add("Text", Me.DataSource, "N03")
        Me.N4.DataBindings.Add("Text", Me.DataSource, "N04")
        Me.N5.DataBindings.Add("Text", Me.DataSource, "N11")

        Me.N6.DataBindings.Add("Text", Me.DataSource, "N12")
        Me.N7.DataBindings.Add("Text", Me.DataSource, "N13")
        Me.N8.DataBindings.Add("Text", Me.DataSource, "N14")
        Me.N9.DataBindings.Add("Text", Me.DataSource, "N21")

        Me.N10.DataBindings.Add("Text", Me.DataSource, "N22")
        Me.N11.DataBindings.Add("Text", Me.DataSource, "N23")
        Me.N12.DataBindings.Add("Text", Me.DataSource, "N24")
        Me.N13.DataBindings.Add("Text", Me.DataSource, "N31")

        Me.N14.DataBindings.Add("Text", Me.DataSource, "N32")
        Me.N15.DataBindings.Add("Text", Me.DataSource, "N33")
        Me.N16.DataBindings.Add("Text", Me.DataSource, "N34")
        Me.N17.DataBindings.Add("Text", Me.DataSource, "N41")
        Me.N18.DataBindings.Add("Text", Me.DataSource, "N42")

        Me.N19.DataBindings.Add("Text", Me.DataSource, "N43")
        Me.N20.DataBindings.Add("Text", Me.DataSource, "N44")

    End Sub

    Private Sub Report_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
        ' Resetting here makes a re-rendered report start its numbering again at 1.
        count = 0
    End Sub

    Private Sub Detail_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Detail.BeforePrint
        ' Each detail row adds one, so the third row shows 3 in STT.
        count = count + 1

        Me.STT.Text = count

    End Sub
End Class
