' Vietnamese texts of the report preview window (set as PreviewLocalizer.Active at start).
Imports DevExpress.XtraPrinting.Localization

''' <summary>
''' Vietnamese texts for the preview window's caption, menu items and page and zoom tool tips.
''' </summary>
Public Class VietnameseReportPreview
    Inherits PreviewLocalizer

    Public Overrides Function GetLocalizedString(id As PreviewStringId) As String
        Select Case id
            Case PreviewStringId.PreviewForm_Caption : Return "Xem trước khi in"
            Case PreviewStringId.MenuItem_Print : Return "In"
            Case PreviewStringId.MenuItem_PdfDocument : Return "Xuất ra PDF"
            Case PreviewStringId.MenuItem_XlsxDocument : Return "Xuất ra Excel"
            Case PreviewStringId.MenuItem_Exit : Return "Đóng"
            Case PreviewStringId.TB_TTip_PreviousPage : Return "Trang trước"
            Case PreviewStringId.TB_TTip_NextPage : Return "Trang sau"
            Case PreviewStringId.TB_TTip_ZoomIn : Return "Phóng to"
            Case PreviewStringId.TB_TTip_ZoomOut : Return "Thu nhỏ"
        End Select
        ' Ids not listed fall back to the base localizer's default texts.
        Return MyBase.GetLocalizedString(id)
    End Function
End Class
