''' <summary>
''' Builds a printable weekly report from the given DataView: the constructor fills the header
''' labels from its arguments and two global titles, then binds the detail labels to columns of the
''' view. Each detail row shows column Ten_lop and columns N1 to N24, plus a running row number kept
''' in count.
''' </summary>
Public Class rptPlan_TKB_Tuan_NEW
    ''' <summary>
    ''' Row counter shared by both BeforePrint handlers: the report handler resets it and the detail
    ''' handler advances it.
    ''' </summary>
    Dim count As Integer = 0
    Public Sub New(ByVal dv As DataView, ByVal Ten_khoa As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Tuan As String, ByVal Don_vi As String, ByVal Tieu_de As String)
        InitializeComponent()
        Me.DataSource = dv
        Me.Thoi_gian_tuan.Text = Tuan
        Me.TieuDe_TenBo.Text = gTieu_de_ten_bo
        Me.Tieu_de_ten_truong.Text = gTieu_de_ten_truong
        If Don_vi.Trim <> "" Then
            Me.Ten_Don_vi.Visible = True
            Me.Ten_Don_vi.Text = Don_vi.Trim
        Else
            Me.Ten_Don_vi.Visible = False
        End If
        ' Runs after the Don_vi check, so when both values are non-blank the faculty text wins;
        ' for example, Don_vi "A" with Ten_khoa "B" shows "Khoa: B".
        If Ten_khoa.Trim <> "" Then
            Me.Ten_Don_vi.Visible = True
            Me.Ten_Don_vi.Text = "Khoa: " & Ten_khoa
        End If
        ' Must run after DataSource is set, because every binding reads Me.DataSource.
        binding()
    End Sub

    Public Sub binding()
        ' The view must supply Ten_lop and N1 to N24 under these exact names.
        Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_lop")

        N1.DataBindings.Add("Text", Me.DataSource, "N1")
        N2.DataBindings.Add("Text", Me.DataSource, "N2")
        N3.DataBindings.Add("Text", Me.DataSource, "N3")
        N4.DataBindings.Add("Text", Me.DataSource, "N4")
        N5.DataBindings.Add("Text", Me.DataSource, "N5")
        N6.DataBindings.Add("Text", Me.DataSource, "N6")
        N7.DataBindings.Add("Text", Me.DataSource, "N7")
        N8.DataBindings.Add("Text", Me.DataSource, "N8")
        N9.DataBindings.Add("Text", Me.DataSource, "N9")
        N10.DataBindings.Add("Text", Me.DataSource, "N10")
        N11.DataBindings.Add("Text", Me.DataSource, "N11")
        N12.DataBindings.Add("Text", Me.DataSource, "N12")
        N13.DataBindings.Add("Text", Me.DataSource, "N13")
        N14.DataBindings.Add("Text", Me.DataSource, "N14")
        N15.DataBindings.Add("Text", Me.DataSource, "N15")
        N16.DataBindings.Add("Text", Me.DataSource, "N16")
        N17.DataBindings.Add("Text", Me.DataSource, "N17")
        N18.DataBindings.Add("Text", Me.DataSource, "N18")
        N19.DataBindings.Add("Text", Me.DataSource, "N19")
        N20.DataBindings.Add("Text", Me.DataSource, "N20")
        N21.DataBindings.Add("Text", Me.DataSource, "N21")
        N22.DataBindings.Add("Text", Me.DataSource, "N22")
        N23.DataBindings.Add("Text", Me.DataSource, "N23")
        N24.DataBindings.Add("Text", Me.DataSource, "N24")
    End Sub

    Private Sub Detail_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles Detail.BeforePrint
        ' The first detail row prints 1, the next prints 2, and so on.
        count += 1
        STT.Text = CStr(count)
    End Sub

    Private Sub rptPlan_TKB_Tuan_NEW_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
        ' Restarts numbering at 1 each time the whole report prints again.
        count = 0
    End Sub
End Class
