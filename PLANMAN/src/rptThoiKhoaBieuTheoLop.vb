''' <summary>
''' Builds a class timetable report whose detail controls are bound to columns of the given
''' DataTable, with titles from the constructor arguments and signature text copied from gTieu_de_*
''' values at creation.
''' </summary>
Public Class rptThoiKhoaBieuTheoLop

    Public Sub New(ByVal dt As DataTable, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Tieu_de4 As String, ByVal Tieu_de5 As String)

        ' This call is required by the BaseReport Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent call.
        Me.DataSource = dt
        Me.Tieu_de_ten_truong.Text = gTieu_de_ten_truong
        Me.Tieu_de1.Text = Tieu_de1
        Me.Tieu_de2.Text = Tieu_de2
        ' The third to fifth title arguments fill lbTiets, lbTuans and Ngay_bat_dau, not controls
        ' named after them.
        Me.lbTiets.Text = Tieu_de3
        Me.lbTuans.Text = Tieu_de4
        Me.Ngay_bat_dau.Text = Tieu_de5
        ' The place text and the GetReportDate result are joined with no separator added here.
        Me.Tieu_de_noi_ky.Text = gTieu_de_noi_ky & mdlCommon.GetReportDate()
        Me.Tieu_de_chuc_danh1.Text = gTieu_de_chuc_danh1
        Me.Tieu_de_chuc_danh2.Text = gTieu_de_chuc_danh2
        Me.Tieu_de_nguoi_ky1.Text = gTieu_de_nguoi_ky1
        Me.Tieu_de_nguoi_ky2.Text = gTieu_de_nguoi_ky2
        ' Binding reads Me.DataSource, so it has to run after the table is assigned above.
        Call Binding()

    End Sub

    Sub Binding()
        ' Several controls bind to differently named columns, such as Ma_mon to Ky_hieu and Ho_ten
        ' to Ten; the table has to supply these column names.
        Me.Ma_mon.DataBindings.Add("Text", Me.DataSource, "Ky_hieu")
        Me.Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_mon")
        Me.Ma_cb.DataBindings.Add("Text", Me.DataSource, "Ma_cb")
        Me.Ho_ten.DataBindings.Add("Text", Me.DataSource, "Ten")
        Me.Thu.DataBindings.Add("Text", Me.DataSource, "Thu")
        Me.Ten_lop.DataBindings.Add("Text", Me.DataSource, "Ten_lop")
        Me.So_phong.DataBindings.Add("Text", Me.DataSource, "So_phong")
        Me.Tiet.DataBindings.Add("Text", Me.DataSource, "Tiets")
        Me.Tuan_hoc.DataBindings.Add("Text", Me.DataSource, "Tuans")
        Me.Ten_lop_hp.DataBindings.Add("Text", Me.DataSource, "Ten_lop_hp")
        Me.Ma_co_so.DataBindings.Add("Text", Me.DataSource, "Ma_co_so")
        Me.Tinh_chat.DataBindings.Add("Text", Me.DataSource, "Tinh_chat")
        Me.So_tiet.DataBindings.Add("Text", Me.DataSource, "So_tiet")
        Me.Si_so.DataBindings.Add("Text", Me.DataSource, "Si_so")
    End Sub

End Class
