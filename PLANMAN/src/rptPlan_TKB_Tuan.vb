' Builds a DevExpress weekly timetable report from a DataView. The constructor sets the data
' source and header labels, then calls binding to tie each detail row's cells to columns of that
' view. The report-level BeforePrint resets a counter that each detail band uses to number its
' rows in STT.
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing

Public Class rptPlan_TKB_Tuan
    Private count As Integer = 0
    Public Sub New(ByVal dv As DataView, ByVal Ten_khoa As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Tuan As String, ByVal Don_vi As String, ByVal Tieu_de As String)
        '
        ' Required for Windows Forms Designer support
        '
        InitializeComponent()
        Me.DataSource = dv
        Tieu_de1.Text = Tieu_de
        Me.Thoi_gian_tuan.Text = Tuan
        Me.TieuDe_TenBo.Text = "TRƯỜNG ĐÀO TẠO MẪU"
        Me.Tieu_de_ten_truong.Text = gTieu_de_ten_truong
        ' Both Don_vi and Ten_khoa are trimmed here, so neither may be Nothing. A blank or
        ' whitespace-only value counts as empty.
        If Don_vi.Trim <> "" Then
            Ten_Don_vi.Visible = True
            Ten_Don_vi.Text = Don_vi.Trim
        Else
            Ten_Don_vi.Visible = False
        End If
        ' A non-blank Ten_khoa overrides Don_vi: Don_vi "A" with Ten_khoa "B" prints "Khoa: B".
        ' The label stays hidden only when both values are blank. Ten_khoa is shown untrimmed.
        If Ten_khoa.Trim <> "" Then
            Ten_Don_vi.Visible = True
            Ten_Don_vi.Text = "Khoa: " & Ten_khoa
        End If
        ' This must come after DataSource is set, because binding reads Me.DataSource.
        binding()
    End Sub
    Public Sub binding()
        ' Ten_mon shows the Ten_lop column. N1 through N24 each show the view column of the same
        ' name.
        Me.Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_lop")
        Me.N1.DataBindings.Add("Text", Me.DataSource, "N1")
        Me.N2.DataBindings.Add("Text", Me.DataSource, "N2")
        Me.N3.DataBindings.Add("Text", Me.DataSource, "N3")
        Me.N4.DataBindings.Add("Text", Me.DataSource, "N4")
        Me.N5.DataBindings.Add("Text", Me.DataSource, "N5")
        Me.N6.DataBindings.Add("Text", Me.DataSource, "N6")
        Me.N7.DataBindings.Add("Text", Me.DataSource, "N7")
        Me.N8.DataBindings.Add("Text", Me.DataSource, "N8")
        Me.N9.DataBindings.Add("Text", Me.DataSource, "N9")
        Me.N10.DataBindings.Add("Text", Me.DataSource, "N10")
        Me.N11.DataBindings.Add("Text", Me.DataSource, "N11")
        Me.N12.DataBindings.Add("Text", Me.DataSource, "N12")
        Me.N13.DataBindings.Add("Text", Me.DataSource, "N13")
        Me.N14.DataBindings.Add("Text", Me.DataSource, "N14")
        Me.N15.DataBindings.Add("Text", Me.DataSource, "N15")
        Me.N16.DataBindings.Add("Text", Me.DataSource, "N16")
        Me.N17.DataBindings.Add("Text", Me.DataSource, "N17")
        Me.N18.DataBindings.Add("Text", Me.DataSource, "N18")
        Me.N19.DataBindings.Add("Text", Me.DataSource, "N19")
        Me.N20.DataBindings.Add("Text", Me.DataSource, "N20")
        Me.N21.DataBindings.Add("Text", Me.DataSource, "N21")
        Me.N22.DataBindings.Add("Text", Me.DataSource, "N22")
        Me.N23.DataBindings.Add("Text", Me.DataSource, "N23")
        Me.N24.DataBindings.Add("Text", Me.DataSource, "N24")
    End Sub

    Private Sub rptPlan_TKB_Tuan_BeforePrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles MyBase.BeforePrint
        count = 0
    End Sub

    Private Sub Detail_BeforePrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles Detail.BeforePrint
        ' Row numbers start at 1 and follow detail print order; count lives on the report
        ' instance and is reset each time the document is built.
        count += 1
        ' The integer is converted to text implicitly, so row 3 shows "3".
        STT.Text = count
    End Sub
End Class
