' Builds a printed timetable report for one class, with its main rows taken from the DataView
' passed in and two embedded subreports each fed from its own DataTable. The constructor loads the
' header, builds the layout, stores the data and fills the title and signature labels from the
' arguments and shared settings. It then binds the detail cells to the view's columns. Each
' subreport receives its table only when it is about to print.
Imports TorvoLor
Public Class rptPlan_TKB_Tuan_TheoThu_TheoLop_CaKy
    Dim count As Integer = 0
    ''' <summary>
    ''' Kept from the constructor so the BeforePrint handlers can hand each table to its subreport
    ''' later.
    ''' </summary>
    Dim mdtSub1, mdtSub2 As DataTable
    Public Sub New(ByVal dv As DataView, ByVal dtSub1 As DataTable, ByVal dtSub2 As DataTable,
                   ByVal Ten_khoa As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Tuan As String, ByVal Don_vi As String, ByVal Tieu_de As String)
        Call GetReportHeader()
        InitializeComponent()
        ' Must be assigned before binding() runs, because every binding there passes the current
        ' DataSource.
        Me.DataSource = dv
        mdtSub1 = dtSub1 : mdtSub2 = dtSub2
        lblLop.Text = "Tên lớp: " + Tieu_de
        ' For example, Hoc_ky 2 produces "HỌC KỲ: 2 NĂM HỌC: " followed by Nam_hoc.
        Thoi_gian_tuan.Text = "HỌC KỲ: " & Hoc_ky & " NĂM HỌC: " & Nam_hoc
        Ten_Don_vi.Text = Don_vi
        TieuDe_TenBo.Text = gTieu_de_ten_bo
        Tieu_de_ten_truong.Text = gTieu_de_ten_truong

        Tieu_de_chuc_danh1.Text = gTieu_de_chuc_danh1
        Tieu_de_chuc_danh2.Text = gTieu_de_chuc_danh2
        Tieu_de_nguoi_ky1.Text = gTieu_de_nguoi_ky1
        Tieu_de_noi_ky.Text = gTieu_de_noi_ky
        Tieu_de_ngay_ky.Text = GetReportDate()
        Call binding()
    End Sub

    ''' <summary>
    ''' Binds each cell's Text to the view column of the same name.
    ''' </summary>
    Sub binding()
        Me.Tuan.DataBindings.Add("Text", DataSource, "Tuan_thu")
        Thoi_gian.DataBindings.Add("Text", DataSource, "Thoi_gian")
        T21.DataBindings.Add("Text", DataSource, "T21")
        T22.DataBindings.Add("Text", DataSource, "T22")
        T31.DataBindings.Add("Text", DataSource, "T31")
        T32.DataBindings.Add("Text", DataSource, "T32")
        T41.DataBindings.Add("Text", DataSource, "T41")
        T42.DataBindings.Add("Text", DataSource, "T42")
        T51.DataBindings.Add("Text", DataSource, "T51")
        T52.DataBindings.Add("Text", DataSource, "T52")
        T61.DataBindings.Add("Text", DataSource, "T61")
        T62.DataBindings.Add("Text", DataSource, "T62")
        T71.DataBindings.Add("Text", DataSource, "T71")
        T72.DataBindings.Add("Text", DataSource, "T72")
    End Sub


    ''' <summary>
    ''' ReportSource must be a rptPlan_TKB_Tuan_TheoThu_TheoLop_CaKy_Sub_Right, or CType throws; the
    ''' data is set just before printing, then bound.
    ''' </summary>
    Private Sub XrSubreport1_BeforePrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles XrSubreport1.BeforePrint
        Dim rpt As rptPlan_TKB_Tuan_TheoThu_TheoLop_CaKy_Sub_Right = CType(XrSubreport1.ReportSource, rptPlan_TKB_Tuan_TheoThu_TheoLop_CaKy_Sub_Right)
        rpt.DataSource = mdtSub1.DefaultView
        rpt.binding()
    End Sub

    ''' <summary>
    ''' Uses the same subreport type as XrSubreport1, but is fed from mdtSub2.
    ''' </summary>
    Private Sub XrSubreport2_BeforePrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles XrSubreport2.BeforePrint
        Dim rpt As rptPlan_TKB_Tuan_TheoThu_TheoLop_CaKy_Sub_Right = CType(XrSubreport2.ReportSource, rptPlan_TKB_Tuan_TheoThu_TheoLop_CaKy_Sub_Right)
        rpt.DataSource = mdtSub2.DefaultView
        rpt.binding()
    End Sub
End Class
