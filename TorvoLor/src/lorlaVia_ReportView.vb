Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports ESS.Objects

''' <summary>
''' Shows a named list report of a DataView in the preview: the unit's titles, the given title
''' lines and one column for each column of the view. ShowDialog_TKB_TC groups a teaching timetable
''' by department (Bo_mon) where the view has it.
''' </summary>
Public Class lorlaVia_ReportView
    Private ReadOnly mUser As ESSUsers
    Private ReadOnly mReportName As String
    Private ReadOnly mData As DataView
    Private ReadOnly mTitles As String()

    Public Sub New(ByVal user As ESSUsers, ByVal reportName As String, ByVal data As DataView, ByVal title1 As String, ByVal title2 As String,
                   ByVal title3 As String, ByVal title4 As String, ByVal title5 As String, ByVal title6 As String, ByVal title7 As String)
        mUser = user
        mReportName = reportName
        mData = data
        mTitles = {title1, title2, title3, title4, title5, title6, title7}
    End Sub

    Public Function ShowDialog() As DialogResult
        Return CreateReport("").ShowPreviewDialog()
    End Function

    Public Function ShowDialog_TKB_TC() As DialogResult
        Return CreateReport("Bo_mon").ShowPreviewDialog()
    End Function

    Public Function CreateReport(ByVal groupField As String) As XtraReport
        ReportModel.GetReportHeader(mUser.ID_dv, mUser.UserID)
        ReportModel.Init()
        Dim detail As New Font("Times New Roman", 9)
        For Each col As DataColumn In mData.Table.Columns
            If col.ColumnName <> groupField Then
                ' 90 wide, or as wide as the column's longest word needs (in hundredths of an inch), so that a date range stays whole.
                Dim need As Integer = mData.Cast(Of DataRowView)().SelectMany(Function(r) r(col.ColumnName).ToString().Split(" "c)).Distinct().Select(Function(w) TextRenderer.MeasureText(w, detail).Width).DefaultIfEmpty(0).Max() * 100 \ 96
                ReportModel.HeaderTable.Add(col.ColumnName, New CellReport(col.Caption, Math.Max(90, need), col.ColumnName, "", TextAlignment.MiddleLeft, ""))
            End If
        Next
        Dim lines As String() = mTitles.Where(Function(t) Not String.IsNullOrEmpty(t)).ToArray()
        Dim report As New GarviLin_Report_Complex(Printing.PaperKind.A4, ReportModel.HeaderTable.Count > 8, New Printing.Margins(30, 30, 30, 30), 30,
                                                  If(lines.Length > 0, lines(0), ""), String.Join("  ", lines.Skip(1)), "", True, 10, 9)
        report.DisplayName = mReportName
        report.DataSource = mData
        If groupField <> "" AndAlso mData.Table.Columns.Contains(groupField) Then
            Dim group As New GroupHeaderBand With {.HeightF = 22}
            group.GroupFields.Add(New GroupField(groupField))
            Dim lbl As New XRLabel With {.WidthF = 500, .HeightF = 20, .Font = New Font("Times New Roman", 10, FontStyle.Bold)}
            lbl.DataBindings.Add("Text", Nothing, groupField)
            group.Controls.Add(lbl)
            report.Bands.Add(group)
        End If
        Return report
    End Function
End Class
