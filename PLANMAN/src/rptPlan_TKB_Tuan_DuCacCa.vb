''' <summary>
''' Prints a weekly report from a DataView. The constructor makes the view the data source, fills
''' the header labels from its arguments and from the two global title strings, then calls binding
''' to tie each detail label to a column. The count field numbers the rows: the report-level
''' BeforePrint sets it to zero and each detail BeforePrint adds one and shows it in STT, so
''' numbering restarts on every print run.
''' </summary>
Public Class rptPlan_TKB_Tuan_DuCacCa
    ''' <summary>
    ''' Running row number shared by the two BeforePrint handlers.
    ''' </summary>
    Dim count As Integer = 0
    Public Sub New(ByVal dv As DataView, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Tuan As String, ByVal Don_vi As String, ByVal Tieu_de As String)
        InitializeComponent()
        Me.DataSource = dv


        Me.Tieu_de1.Text = Tieu_de
        Me.Thoi_gian_tuan.Text = Tuan

        Me.TieuDe_TenBo.Text = gTieu_de_ten_bo
        Me.Tieu_de_ten_truong.Text = gTieu_de_ten_truong
        ' A blank or all-space unit name hides the label instead of printing an empty line; for
        ' example "  " trims to "" and takes the Else branch.
        If Don_vi.Trim() <> "" Then
            Me.Ten_Don_vi.Visible = True
            Me.Ten_Don_vi.Text = Don_vi.Trim()
        Else
            Me.Ten_Don_vi.Visible = False
        End If
        ' Must run after DataSource is set, since every binding reads Me.DataSource.
        binding()
    End Sub

    Sub binding()
        ' Ten_mon shows the Ten_lop column.
        Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_lop")
        N1.DataBindings.Add("Text", Me.DataSource, "N1")
        N2.DataBindings.Add("Text", Me.DataSource, "N2")
        N3.DataBindings.Add("Text", Me.DataSource, "N3")
        N4.DataBindings.Add("Text", Me.DataSource, "N4")

        N44.DataBindings.Add("Text", Me.DataSource, "N44")
        N45.DataBindings.Add("Text", Me.DataSource, "N45")

        N5.DataBindings.Add("Text", Me.DataSource, "N5")
        N6.DataBindings.Add("Text", Me.DataSource, "N6")
        N7.DataBindings.Add("Text", Me.DataSource, "N7")
        N8.DataBindings.Add("Text", Me.DataSource, "N8")

        N84.DataBindings.Add("Text", Me.DataSource, "N84")
        N85.DataBindings.Add("Text", Me.DataSource, "N85")

        N9.DataBindings.Add("Text", Me.DataSource, "N9")
        N10.DataBindings.Add("Text", Me.DataSource, "N10")
        N11.DataBindings.Add("Text", Me.DataSource, "N11")
        N12.DataBindings.Add("Text", Me.DataSource, "N12")

        N124.DataBindings.Add("Text", Me.DataSource, "N124")
        N125.DataBindings.Add("Text", Me.DataSource, "N125")

        N13.DataBindings.Add("Text", Me.DataSource, "N13")
        N14.DataBindings.Add("Text", Me.DataSource, "N14")
        N15.DataBindings.Add("Text", Me.DataSource, "N15")
        N16.DataBindings.Add("Text", Me.DataSource, "N16")

        N164.DataBindings.Add("Text", Me.DataSource, "N164")
        N165.DataBindings.Add("Text", Me.DataSource, "N165")

        N17.DataBindings.Add("Text", Me.DataSource, "N17")
        N18.DataBindings.Add("Text", Me.DataSource, "N18")
        N19.DataBindings.Add("Text", Me.DataSource, "N19")
        N20.DataBindings.Add("Text", Me.DataSource, "N20")

        N204.DataBindings.Add("Text", Me.DataSource, "N204")
        N205.DataBindings.Add("Text", Me.DataSource, "N205")

        N244.DataBindings.Add("Text", Me.DataSource, "N244")
        N245.DataBindings.Add("Text", Me.DataSource, "N245")

    End Sub 'binding

    Private Sub Detail_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles Detail.BeforePrint
        count += 1
        ' The Integer becomes text implicitly; the first detail row shows 1, the second 2.
        STT.Text = count
    End Sub

    Private Sub rptPlan_TKB_Tuan_DuCacCa_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
        count = 0
    End Sub
End Class
