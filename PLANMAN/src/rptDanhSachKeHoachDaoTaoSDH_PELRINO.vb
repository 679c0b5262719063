' Builds a printed report from a caller-supplied DataTable, grouping its rows on two columns and
' showing each row's values in bound labels. The constructor fixes the call order: designer
' controls are created first, then the table becomes the data source, then Binding attaches every
' label to a column of that same table, then the group fields are added.
Imports DevExpress.XtraReports.UI

Public Class rptDanhSachKeHoachDaoTaoSDH_PELRINO

    Sub New(ByVal dt As DataTable)

        ' This call is required by the designer.
        InitializeComponent()
        ' The data source must be set before Binding runs, because every binding passes
        ' Me.DataSource and would otherwise get Nothing.
        Me.DataSource = dt
        Binding()

        ' Both group columns must exist in the table.
        Me.GroupHeader1.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("Ten_khoa_group"))
        Me.GroupHeader2.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("Ten_khoa_lop"))

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Sub Binding()
        Me.Tieu_de_ten_bo.DataBindings.Add("Text", Me.DataSource, "Tieu_de_ten_bo")
        Me.Tieu_de_ten_truong.DataBindings.Add("Text", Me.DataSource, "Tieu_de_ten_truong")
        Me.Tieu_de1.DataBindings.Add("Text", Me.DataSource, "Tieu_de1")
        Me.Tieu_de2.DataBindings.Add("Text", Me.DataSource, "Tieu_de2")
        ' This label reads the Ngay_thang_nam column, not one named after the control.
        Me.Tieu_de_ngay_ky.DataBindings.Add("Text", Me.DataSource, "Ngay_thang_nam")

        Me.Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_mon")
        Me.So_tin_chi.DataBindings.Add("Text", Me.DataSource, "So_tin_chi")
        Me.Ten_lop.DataBindings.Add("Text", Me.DataSource, "Ten_lop")
        ' Ten_lop feeds two labels, one of them shown in a group area.
        Me.Ten_lop_group.DataBindings.Add("Text", Me.DataSource, "Ten_lop")
        Me.Si_so.DataBindings.Add("Text", Me.DataSource, "Si_so")
        ' Shows the day, month and four-digit year, with leading zeros on the day and month.
        Me.Ngay_bat_dau.DataBindings.Add("Text", Me.DataSource, "Ngay_bat_dau", "{0:dd/MM/yyyy}")
        Me.Ngay_ket_thuc.DataBindings.Add("Text", Me.DataSource, "Ngay_ket_thuc", "{0:dd/MM/yyyy}")
        Me.Ten_hinh_thuc_hoc.DataBindings.Add("Text", Me.DataSource, "Ten_hinh_thuc_hoc")
        Me.Ten_hinh_thuc_thi.DataBindings.Add("Text", Me.DataSource, "Ten_hinh_thuc_thi")
        Me.Giao_vien.DataBindings.Add("Text", Me.DataSource, "Giao_vien")
        Me.Ten_khoa_mon.DataBindings.Add("Text", Me.DataSource, "Ten_khoa_mon")
        Me.Ten_co_so.DataBindings.Add("Text", Me.DataSource, "Ten_co_so")

        ' This is also the column that GroupHeader2 groups on.
        Me.Ten_khoa_lop.DataBindings.Add("Text", Me.DataSource, "Ten_khoa_lop")

    End Sub
End Class
