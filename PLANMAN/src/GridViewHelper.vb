Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>Shared handlers for DevExpress grid views (lorlaVia_DangKyLopHocPhanTinChiChoNhieu).</summary>
Public Class GridViewHelper
    ''' <summary>
    ''' Shows the row number (from 1) in the indicator of each data row and widens the indicator
    ''' so that the largest number fits.
    ''' </summary>
    Public Shared Sub GridView_CustomDrawRowIndicator(ByVal sender As Object, ByVal e As RowIndicatorCustomDrawEventArgs, ByVal grid As GridControl, ByVal view As GridView)
        If Not e.Info.IsRowIndicator OrElse e.RowHandle < 0 Then Return
        e.Info.DisplayText = (e.RowHandle + 1).ToString()
        Dim w As Integer = TextRenderer.MeasureText(view.RowCount.ToString(), grid.Font).Width + 20
        If view.IndicatorWidth < w Then view.IndicatorWidth = w
    End Sub
End Class
