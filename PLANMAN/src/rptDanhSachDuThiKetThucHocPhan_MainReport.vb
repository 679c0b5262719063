' Prints one subreport per row of the main table. The hidden Key label is bound to each row's Key
' column. Before each subreport prints, that key selects the matching table from the dictionary
' passed to the constructor.
Imports DevExpress.XtraReports.UI

Public Class rptDanhSachDuThiKetThucHocPhan_MainReport
    Dim dictData As Dictionary(Of String, DataTable)
    Public Sub New(dt As DataTable, dict As Dictionary(Of String, DataTable))
        InitializeComponent()
        Me.DataSource = dt
        dictData = dict
        Binding()
    End Sub

    Public Sub Binding()
        Key.DataBindings.Add("Text", Me.DataSource, "Key")
    End Sub

    Private Sub XrSubreport1_BeforePrint(sender As Object, e As Drawing.Printing.PrintEventArgs) Handles XrSubreport1.BeforePrint
        Dim key_ As String
        Try
            If Key.Text.Length > 0 Then
                key_ = Key.Text
            End If
            ' An empty Key leaves key_ as Nothing, so this lookup throws, as does a key absent
            ' from the dictionary; the Catch then cancels that row's subreport.
            Dim dt As DataTable = dictData(key_)

            Dim isKhong_hien_thi_SoBaoDanh As Boolean = False
            If Not IsNothing(dt) Then
                If dt.Columns.Contains("isKhong_hien_thi_SBD") Then
                    ' Only the first row is read, and the text is converted implicitly to Boolean,
                    ' so "True" or "False" work; other text or an empty table throws into the
                    ' Catch.
                    isKhong_hien_thi_SoBaoDanh = dt.Rows(0)("isKhong_hien_thi_SBD").ToString
                End If
            End If
            Dim rp As New rptDanhSachDuThiKetThucHocPhan()
            XrSubreport1.ReportSource = rp
            rp.Binding(dictData(key_), isKhong_hien_thi_SoBaoDanh)
        Catch ex As Exception
            System.Diagnostics.Trace.TraceError(ex.ToString())
            e.Cancel = True
        End Try
    End Sub

End Class
