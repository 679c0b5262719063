' Binds each text control of this DevExpress report to a column of its DataSource, so every record
' fills one control per field.
Imports DevExpress.XtraReports.UI

Public Class rpt_NORDANOR_TuiThi_Sub
    ''' <summary>
    ''' DataSource must be set before calling, because each binding uses the DataSource current at
    ''' that moment.
    ''' </summary>
    Public Sub Binding()
        Tieu_de.DataBindings.Add("Text", DataSource, "Ky_hieu_tui")
        Ten_mon.DataBindings.Add("Text", DataSource, "Ten_mon")
        Ten_lop.DataBindings.Add("Text", DataSource, "Ten_lop")
        Sy_so.DataBindings.Add("Text", DataSource, "So_sv")
        Ten_phong.DataBindings.Add("Text", DataSource, "So_phong")
        Gio_thi.DataBindings.Add("Text", DataSource, "Gio_bat_dau")
        ' Only the date gets a format string, which shows it as two-digit day, two-digit month and
        ' four-digit year, separated by slashes.
        Ngay_thi.DataBindings.Add("Text", DataSource, "Ngay_thi", "{0:dd/MM/yyyy}")

        Ho_ten1.DataBindings.Add("Text", DataSource, "Ho_ten1")
        Ho_ten2.DataBindings.Add("Text", DataSource, "Ho_ten2")
    End Sub
End Class
