''' <summary>
''' Report built from a DataTable: the constructor makes the table the data source, then Binding
''' ties each control's Text to a column, mostly one of the same name.
''' </summary>
Public Class rptVELVORIA_DanhSachCamThi

    Public Sub New(ByVal dt As DataTable)

        InitializeComponent()
        ' Must come before Binding, which passes Me.DataSource to every binding it adds.
        Me.DataSource = dt
        Binding()
    End Sub
    Sub Binding()
        Me.Ma_sv.DataBindings.Add("Text", Me.DataSource, "Ma_sv")
        Me.Ho_dem.DataBindings.Add("Text", Me.DataSource, "Ho_dem")
        Me.Ten.DataBindings.Add("Text", Me.DataSource, "Ten")
        Me.Ten_lop.DataBindings.Add("Text", Me.DataSource, "Ten_lop")
        Me.Ky_hieu.DataBindings.Add("Text", Me.DataSource, "Ky_hieu")
        Me.Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_mon")
        ' Shows the date as two-digit day/month and four-digit year.
        Me.Ngay_thi.DataBindings.Add("Text", Me.DataSource, "Ngay_thi", "{0:dd/MM/yyyy}")
        Me.Ghi_chu_thi.DataBindings.Add("Text", Me.DataSource, "Ghi_chu_thi")
        Me.Ho_ten.DataBindings.Add("Text", Me.DataSource, "Ho_ten")
        Me.Tieu_de1.DataBindings.Add("Text", Me.DataSource, "Tieu_de1")
        Me.Tieu_de2.DataBindings.Add("Text", Me.DataSource, "Tieu_de2")
        ' This control reads column Ngay_thang_nam, not a column of its own name.
        Me.Tieu_de_noi_ky.DataBindings.Add("Text", Me.DataSource, "Ngay_thang_nam")

    End Sub

End Class
