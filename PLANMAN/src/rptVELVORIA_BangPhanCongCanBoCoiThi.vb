' Fills a DevExpress report from a DataTable. Binding sets the table as the report's data source
' and applies the row heights from gOptionSettingReport. It then clears each listed control's
' bindings and rebinds its Text to a column of that table.
Imports DevExpress.XtraReports.UI

Public Class rptVELVORIA_BangPhanCongCanBoCoiThi
    ''' <summary>
    ''' Call this before showing the report. The height settings must be loaded first, and the table
    ''' must hold every column named below.
    ''' </summary>
    Public Sub Binding(ByVal dt As DataTable)
        Me.DataSource = dt
        ' A height changes only when its option is active and differs from the designed value.
        ' Otherwise the layout height stays as designed.
        If gOptionSettingReport.ActiveHeader = True And gOptionSettingReport.HighHeader <> XrTable1.HeightF Then
            XrTable1.HeightF = gOptionSettingReport.HighHeader
        End If
        If gOptionSettingReport.ActiveDetail = True And gOptionSettingReport.HighDetail <> XrTable2.HeightF Then
            XrTable2.HeightF = gOptionSettingReport.HighDetail
        End If
        ' Clearing first keeps a repeated call from stacking a second Text binding on the same
        ' control.
        For Each c As XRControl In New XRControl() {So_phong, Ten_lop_hp, Ten_lop, Si_so_da_chia, Ten_mon, Ten_khoa, Giao_vien1, Giao_vien2, Tieu_de1, Tieu_de2, Tieu_de3, Tieu_de_ten_bo, Tieu_de_ten_truong, Tieu_de_noi_ky, Tieu_de_chuc_danh1, Tieu_de_nguoi_ky1}
            c.DataBindings.Clear()
        Next
        ' Thu stays unbound; its record number runs on across pages. Column names must match the
        ' table, including Ten_lop_hps and Ten_lops.
        So_phong.DataBindings.Add("Text", Me.DataSource, "So_phong")
        Ten_lop_hp.DataBindings.Add("Text", Me.DataSource, "Ten_lop_hps")
        Ten_lop.DataBindings.Add("Text", Me.DataSource, "Ten_lops")
        Si_so_da_chia.DataBindings.Add("Text", Me.DataSource, "Si_so_da_chia")
        Ten_mon.DataBindings.Add("Text", Me.DataSource, "Ten_mon")
        Ten_khoa.DataBindings.Add("Text", Me.DataSource, "Ten_khoa")
        Giao_vien1.DataBindings.Add("Text", Me.DataSource, "Giao_vien1")
        Giao_vien2.DataBindings.Add("Text", Me.DataSource, "Giao_vien2")

        Tieu_de1.DataBindings.Add("Text", Me.DataSource, "Tieu_de1")
        Tieu_de2.DataBindings.Add("Text", Me.DataSource, "Tieu_de2")
        Tieu_de3.DataBindings.Add("Text", Me.DataSource, "Tieu_de3")
        Tieu_de_ten_bo.DataBindings.Add("Text", Me.DataSource, "Tieu_de_ten_bo")
        Tieu_de_ten_truong.DataBindings.Add("Text", Me.DataSource, "Tieu_de_ten_truong")
        ' This control reads the Ngay_thang_nam column, not a column of its own name.
        Tieu_de_noi_ky.DataBindings.Add("Text", Me.DataSource, "Ngay_thang_nam")
        Tieu_de_chuc_danh1.DataBindings.Add("Text", Me.DataSource, "Tieu_de_chuc_danh1")
        Tieu_de_nguoi_ky1.DataBindings.Add("Text", Me.DataSource, "Tieu_de_nguoi_ky1")
        End Sub
End Class
