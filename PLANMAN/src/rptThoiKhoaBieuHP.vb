''' <summary>
''' Report that takes a caller-supplied DataTable as its data source and binds the Text of each of
''' its labels to a named column of that table.
''' </summary>
Public Class rptThoiKhoaBieuHP

    Public Sub New(ByVal dt As DataTable)


        ' This call is required by the Windows Form Designer.
        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.
        Me.DataSource = dt

        ' Bindings use the DataSource set just above, so the table is expected to hold every
        ' column named in these lines.
        Me.Tieu_de1.DataBindings.Add("Text", Me.DataSource, "Tieu_de1")
        Me.Tieu_de2.DataBindings.Add("Text", Me.DataSource, "Tieu_de2")
        Me.Ky_hieu_lop_tc.DataBindings.Add("Text", Me.DataSource, "Ky_hieu_lop_tc")
        Me.Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_mon")
        Me.So_tc.DataBindings.Add("Text", Me.DataSource, "So_tc")
        Me.Ten_lop_tc.DataBindings.Add("Text", Me.DataSource, "Ten_lop_tc")
        Me.Tu_ngay.DataBindings.Add("Text", Me.DataSource, "Tu_ngay")
        Me.Den_ngay.DataBindings.Add("Text", Me.DataSource, "Den_ngay")
        ' Label and column names differ here: Giao_vien shows the Ho_ten column.
        Me.Giao_vien.DataBindings.Add("Text", Me.DataSource, "Ho_ten")
        Me.Thoi_gian.DataBindings.Add("Text", Me.DataSource, "Thoi_gian")
        ' Hoc_phi shows the So_sv_nop_hp column, not a column named Hoc_phi.
        Me.Hoc_phi.DataBindings.Add("Text", Me.DataSource, "So_sv_nop_hp")
        Me.So_phong.DataBindings.Add("Text", Me.DataSource, "So_phong")


    End Sub


    Private Sub rptThoiKhoaBieu_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
        Try
        Catch ex As Exception
        End Try
    End Sub

End Class
