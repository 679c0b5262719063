' Builds a DevExpress report from a caller-supplied DataTable, binding each label's text to a
' named column and grouping rows by the Tuan column; DataSource is set before Binding runs because
' every binding reads it.
Imports DevExpress.XtraReports.UI

Public Class rptVELVORIA_DanhSachCanBoCoiThiDuKien
    Public Sub New(ByVal dt As DataTable)
        InitializeComponent()
        DataSource = dt
        Binding()
        ' GroupHeader1 starts a new section whenever the Tuan value changes between rows.
        GroupHeader1.GroupFields.Add(New GroupField("Tuan"))
    End Sub


    Sub Binding()
        Tuan.DataBindings.Add("Text", DataSource, "Tuan")
        Thu.DataBindings.Add("Text", DataSource, "Thu")
        ' Shows the exam date as two-digit day and month, then a four-digit year.
        Ngay_thi.DataBindings.Add("Text", DataSource, "Ngay_thi", "{0:dd/MM/yyyy}")
        Gio_thi.DataBindings.Add("Text", DataSource, "Gio_bat_dau")
        So_phong.DataBindings.Add("Text", DataSource, "So_phong")
        So_luong.DataBindings.Add("Text", DataSource, "Si_so_da_chia")
        Khoa_bo_mon1.DataBindings.Add("Text", DataSource, "Ten_khoa1")
        Ho_ten1.DataBindings.Add("Text", DataSource, "Giao_vien1")
        Khoa_bo_mon2.DataBindings.Add("Text", DataSource, "Ten_khoa2")
        Ho_ten2.DataBindings.Add("Text", DataSource, "Giao_vien2")


        Tieu_de1.DataBindings.Add("Text", DataSource, "Tieu_de1")
        Tieu_de2.DataBindings.Add("Text", DataSource, "Tieu_de2")
        Tieu_de_ten_bo.DataBindings.Add("Text", DataSource, "Tieu_de_ten_bo")
        Tieu_de_ten_truong.DataBindings.Add("Text", DataSource, "Tieu_de_ten_truong")

        ' Takes its text from the Ngay_thang_nam column, not a column of its own name.
        Tieu_de_noi_ky.DataBindings.Add("Text", DataSource, "Ngay_thang_nam")

        Tieu_de_nguoi_ky1.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky1")
        Tieu_de_nguoi_ky2.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky2")

    End Sub
End Class
