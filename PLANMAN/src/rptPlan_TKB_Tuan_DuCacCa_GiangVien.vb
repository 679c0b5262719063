''' <summary>
''' Prints a per-teacher weekly timetable, one detail row per row of the given DataView. The
''' constructor fills the header labels from its arguments and the globals gTieu_de_ten_bo and
''' gTieu_de_ten_truong, then binds each cell's Text to a column. The count field is shared by two
''' BeforePrint handlers: the report-level handler zeroes it and each detail row then increments it
''' into the STT cell.
''' </summary>
Public Class rptPlan_TKB_Tuan_DuCacCa_GiangVien
    ''' <summary>
    ''' Running row number, so the first detail row prints 1.
    ''' </summary>
    Dim count As Integer = 0
    ''' <summary>
    ''' DataSource is assigned before binding() runs because every binding passes Me.DataSource;
    ''' calling binding() first would bind the cells to Nothing.
    ''' </summary>
    Sub New(ByVal dv As DataView, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Tuan As String, ByVal Don_vi As String, Tieu_de As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.DataSource = dv
        Tieu_de1.Text = Tieu_de
        Thoi_gian_tuan.Text = Tuan

        TieuDe_TenBo.Text = gTieu_de_ten_bo
        Tieu_de_ten_truong.Text = gTieu_de_ten_truong

        ' A blank or whitespace-only unit name, such as "  ", trims to "" and hides the label;
        ' otherwise the trimmed text is shown.
        If Don_vi.Trim <> "" Then
            Ten_Don_vi.Visible = True
            Ten_Don_vi.Text = Don_vi.Trim

        Else
            Ten_Don_vi.Visible = False
        End If
        binding()
    End Sub

    Sub binding()
        Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_giaovien")

        ' Controls N1 to N20 follow the rule control N(4k+j) reads column N{k}{j}, with k from 0
        ' to 4 and j from 1 to 4. For example, N10 = 4·2+2 reads N22.
        N1.DataBindings.Add("Text", Me.DataSource, "N01")
        N2.DataBindings.Add("Text", Me.DataSource, "N02")
        N3.DataBindings.Add("Text", Me.DataSource, "N03")
        N4.DataBindings.Add("Text", Me.DataSource, "N04")

        ' Monday's evening cells read N05 and N06, since N44 is Friday's 10-12 block (cell N20).
        N44.DataBindings.Add("Text", Me.DataSource, "N05")
        N45.DataBindings.Add("Text", Me.DataSource, "N06")

        N5.DataBindings.Add("Text", Me.DataSource, "N11")
        N6.DataBindings.Add("Text", Me.DataSource, "N12")
        N7.DataBindings.Add("Text", Me.DataSource, "N13")
        N8.DataBindings.Add("Text", Me.DataSource, "N14")

        ' These extra cells read columns with the same name as the control.
        N84.DataBindings.Add("Text", Me.DataSource, "N84")
        N85.DataBindings.Add("Text", Me.DataSource, "N85")

        N9.DataBindings.Add("Text", Me.DataSource, "N21")
        N10.DataBindings.Add("Text", Me.DataSource, "N22")
        N11.DataBindings.Add("Text", Me.DataSource, "N23")
        N12.DataBindings.Add("Text", Me.DataSource, "N24")

        N124.DataBindings.Add("Text", Me.DataSource, "N124")
        N125.DataBindings.Add("Text", Me.DataSource, "N125")

        N13.DataBindings.Add("Text", Me.DataSource, "N31")
        N14.DataBindings.Add("Text", Me.DataSource, "N32")
        N15.DataBindings.Add("Text", Me.DataSource, "N33")
        N16.DataBindings.Add("Text", Me.DataSource, "N34")
        N164.DataBindings.Add("Text", Me.DataSource, "N164")
        N165.DataBindings.Add("Text", Me.DataSource, "N165")

        N17.DataBindings.Add("Text", Me.DataSource, "N41")
        N18.DataBindings.Add("Text", Me.DataSource, "N42")
        N19.DataBindings.Add("Text", Me.DataSource, "N43")
        N20.DataBindings.Add("Text", Me.DataSource, "N44")
        N204.DataBindings.Add("Text", Me.DataSource, "N204")
        N205.DataBindings.Add("Text", Me.DataSource, "N205")

        N244.DataBindings.Add("Text", Me.DataSource, "N244")
        N245.DataBindings.Add("Text", Me.DataSource, "N245")

    End Sub
    Private Sub Detail_BeforePrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Detail.BeforePrint
        ' Integer count is implicitly converted to the label's string Text.
        count = count + 1
        STT.Text = count
    End Sub

    Private Sub rptPlan_TKB_Tuan_DuCacCa_GiangVien_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
        ' Runs before the report prints, so numbering starts again at 1 each time.
        count = 0
    End Sub
End Class
