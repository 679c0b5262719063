''' <summary>
''' Builds a report over a caller-supplied DataTable, one band row per record, with page titles,
''' today's date and two globally held heading names filled in first. The constructor assigns the
''' data source and then calls Binding, which ties each label's Text to a column of that table.
''' </summary>
Public Class rptLichThi_CanBo2
    Public Sub New(ByVal dt As DataTable, ByVal Tieu_de As String, Optional ByVal Tieu_de_plus As String = "")
        InitializeComponent()

        ' Binding reads Me.DataSource, so this assignment has to come before the call to Binding.
        Me.DataSource = dt

        Me.Tieu_de_bao_cao.Text = Tieu_de
        ' Tieu_de_plus defaults to an empty string, so this heading stays blank when the caller
        ' omits it.
        Me.Tieu_de_plus.Text = Tieu_de_plus.ToUpper()
        ' The parts are not zero-padded, so day 5 of month 3 prints as "Ngày 5 tháng 3".
        Me.Ngay_thang_nam.Text = "Ngày " & DateTime.Now.Day & " tháng " & DateTime.Now.Month & " năm " & DateTime.Now.Year

        ' These heading names come from globals and are read once, at construction.
        Me.Tieu_de_ten_bo.Text = gTieu_de_ten_bo
        Me.Tieu_de_ten_truong.Text = gTieu_de_ten_truong

        Call Binding()
    End Sub

    ''' <summary>
    ''' Every named column must exist in dt; each label binds to the column of its own name, except
    ''' Ho_ten2, which shows Can_bo_coi2.
    ''' </summary>
    Private Sub Binding()
        Me.Ma_cb.DataBindings.Add("Text", Me.DataSource, "Ma_cb")
        Me.Bo_mon.DataBindings.Add("Text", Me.DataSource, "Bo_mon")
        Me.Ho_ten2.DataBindings.Add("Text", Me.DataSource, "Can_bo_coi2")
        Me.So_thi_Thuong_26.DataBindings.Add("Text", Me.DataSource, "So_thi_Thuong_26")
        Me.So_thi_NgoaiGio_26.DataBindings.Add("Text", Me.DataSource, "So_thi_NgoaiGio_26")
        Me.So_thi_7CN.DataBindings.Add("Text", Me.DataSource, "So_thi_7CN")
        Me.Tong_ThiDi_NgoaiGio.DataBindings.Add("Text", Me.DataSource, "Tong_ThiDi_NgoaiGio")
        Me.So_ThiLai_Thuong_26.DataBindings.Add("Text", Me.DataSource, "So_ThiLai_Thuong_26")
        Me.So_ThiLai_NgoaiGio_26.DataBindings.Add("Text", Me.DataSource, "So_ThiLai_NgoaiGio_26")
        Me.So_ThiLai_7CN.DataBindings.Add("Text", Me.DataSource, "So_ThiLai_7CN")
        Me.Tong_ThiLai_NgoaiGio.DataBindings.Add("Text", Me.DataSource, "Tong_ThiLai_NgoaiGio")
        Me.Tong_buoi_thi.DataBindings.Add("Text", Me.DataSource, "Tong_buoi_thi")

        ' This second group binds the columns that carry the _QD suffix.
        Me.So_thi_NgoaiGio_26_QD.DataBindings.Add("Text", Me.DataSource, "So_thi_NgoaiGio_26_QD")
        Me.So_thi_7CN_QD.DataBindings.Add("Text", Me.DataSource, "So_thi_7CN_QD")
        Me.So_ThiLai_NgoaiGio_26_QD.DataBindings.Add("Text", Me.DataSource, "So_ThiLai_NgoaiGio_26_QD")
        Me.So_ThiLai_7CN_QD.DataBindings.Add("Text", Me.DataSource, "So_ThiLai_7CN_QD")
        Me.Tong_buoi_thi_QD.DataBindings.Add("Text", Me.DataSource, "Tong_buoi_thi_QD")
    End Sub

End Class
