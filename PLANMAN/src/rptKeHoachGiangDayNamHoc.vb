' Builds a DevExpress report from a table, and before each nested subreport prints it uses the
' row's ID_lop as the key into a dictionary of tables that feeds that subreport.
Imports DevExpress.XtraReports.UI

Public Class rptKeHoachGiangDayNamHoc
    Dim dictLop As Dictionary(Of String, DataTable)
    Public Sub New(ByVal dt As DataTable, ByVal dict As Dictionary(Of String, DataTable))
        ' The InitializeComponent() call is required for Windows Forms designer support.
        InitializeComponent()
        Me.DataSource = dt
        dictLop = dict
        Binding()
    End Sub
    Public Sub Binding()
        Me.ID_lop.DataBindings.Add("Text", Me.DataSource, "ID_lop")
    End Sub
    Private Sub XrSubreport1_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles XrSubreport1.BeforePrint
        Dim idLop As Integer
        Try
            ' If the text is empty, idLop stays 0, so the lookup uses the key "0".
            If Me.ID_lop.Text.Length > 0 Then idLop = Convert.ToInt32(Me.ID_lop.Text)
            Dim dt As DataTable = dictLop(CStr(idLop))
            Dim subReport As rptKeHoachGiangDayNamHoc_Sub = CType(Me.XrSubreport1.ReportSource, rptKeHoachGiangDayNamHoc_Sub)
            subReport.Binding(dt)
        Catch ex As Exception
            ' A missing key, non-numeric text or a failed cast skips this subreport for the row.
            e.Cancel = True
        End Try
    End Sub
End Class
