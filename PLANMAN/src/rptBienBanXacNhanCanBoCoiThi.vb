' Feeds a DevExpress report from a DataTable by binding each report control's Text to one of the
' table's columns.
Imports DevExpress.XtraReports.UI

Public Class rptBienBanXacNhanCanBoCoiThi
    ''' <summary>
    ''' Expects a table that holds every column named below; each Add ties one control's Text
    ''' property to the column given in quotes.
    ''' </summary>
    Public Sub Binding(ByVal dt As DataTable)
        ' This is set first because each binding below is given Me.DataSource as its source, so
        ' the table must already be assigned.
        Me.DataSource = dt
        Ho_ten.DataBindings.Add("Text", Me.DataSource, "Ho_ten")
        ' Here the control name and the column name differ: Ten_khoa shows the Ten_dv column.
        Ten_khoa.DataBindings.Add("Text", Me.DataSource, "Ten_dv")
        Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_mon")
        So_phong.DataBindings.Add("Text", Me.DataSource, "So_phong")
        ' Likewise, Ca_thi shows the Gio_bat_dau column.
        Ca_thi.DataBindings.Add("Text", Me.DataSource, "Gio_bat_dau")
        Ten_hinh_thuc.DataBindings.Add("Text", Me.DataSource, "Ten_hinh_thuc")
        Thoi_gian_lam_bai.DataBindings.Add("Text", Me.DataSource, "Thoi_gian_lam_bai")
        He_so1.DataBindings.Add("Text", Me.DataSource, "He_so1")
        He_so1_5.DataBindings.Add("Text", Me.DataSource, "He_so1_5")
        He_so2.DataBindings.Add("Text", Me.DataSource, "He_so2")
        He_so2_5.DataBindings.Add("Text", Me.DataSource, "He_so2_5")
        He_so3.DataBindings.Add("Text", Me.DataSource, "He_so3")
        He_so_khac.DataBindings.Add("Text", Me.DataSource, "He_so_khac")
        Tong.DataBindings.Add("Text", Me.DataSource, "Tong")
        Tieu_de1.DataBindings.Add("Text", Me.DataSource, "Tieu_de1")
        Tieu_de2.DataBindings.Add("Text", Me.DataSource, "Tieu_de2")
        Tieu_de3.DataBindings.Add("Text", Me.DataSource, "Tieu_de3")
        Tieu_de_ten_truong.DataBindings.Add("Text", Me.DataSource, "Tieu_de_ten_truong")
        Tieu_de_nguoi_ky1.DataBindings.Add("Text", Me.DataSource, "Tieu_de_nguoi_ky1")
        Tieu_de_nguoi_ky2.DataBindings.Add("Text", Me.DataSource, "Tieu_de_nguoi_ky2")
    End Sub
End Class
