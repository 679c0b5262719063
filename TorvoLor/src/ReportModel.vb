Imports DevExpress.XtraReports.UI
Imports ESS.Bussines

''' <summary>
''' The column layout and the unit's titles that GarviLin_Report_Complex prints: Init clears the
''' columns, HeaderTable holds them in order, GetReportHeader reads the titles and signers.
''' </summary>
Public NotInheritable Class ReportModel
    Public Shared HeaderTable As New Dictionary(Of String, CellReport)
    Public Shared Tieu_de_ten_bo As String = ""
    Public Shared Tieu_de_ten_truong As String = ""
    Public Shared Tieu_de_noi_ky As String = ""
    Public Shared Tieu_de_chuc_danh As String = ""
    Public Shared Tieu_de_nguoi_ky As String = ""

    Public Shared Sub Init()
        HeaderTable = New Dictionary(Of String, CellReport)
    End Sub

    Public Shared Sub GetReportHeader(ByVal ID_dv As String, ByVal UserID As String)
        Dim bc As New BaoCaoTieuDe_Bussines(ID_dv, UserID)
        If bc.Count = 0 Then Exit Sub
        With bc.BaoCaoTieuDe(0)
            Tieu_de_ten_bo = .Tieu_de_ten_bo
            Tieu_de_ten_truong = .Tieu_de_Ten_truong
            Tieu_de_noi_ky = .Tieu_de_noi_ky
            Tieu_de_chuc_danh = .Tieu_de_chuc_danh1
            Tieu_de_nguoi_ky = .Tieu_de_nguoi_ky1
        End With
    End Sub

    Public Shared Sub PrintXtraReport(ByVal report As XtraReport)
        Dim tool As New ReportPrintTool(report)
        tool.ShowPreviewDialog()
    End Sub
End Class

''' <summary>
''' One column of GarviLin_Report_Complex: its header, width, the field it shows (none for a row
''' number), the format of the value, its alignment and an optional "Sum" or "Count" in the footer.
''' </summary>
Public Class CellReport
    Public Property Caption As String
    Public Property Width As Single
    Public Property FieldName As String
    Public Property FormatString As String
    Public Property Alignment As DevExpress.XtraPrinting.TextAlignment
    Public Property Summary As String

    Public Sub New(ByVal Caption As String, ByVal Width As Single, ByVal FieldName As String, ByVal FormatString As String,
                   ByVal Alignment As DevExpress.XtraPrinting.TextAlignment, ByVal Summary As String)
        Me.Caption = Caption
        Me.Width = Width
        Me.FieldName = FieldName
        Me.FormatString = FormatString
        Me.Alignment = Alignment
        Me.Summary = Summary
    End Sub
End Class
