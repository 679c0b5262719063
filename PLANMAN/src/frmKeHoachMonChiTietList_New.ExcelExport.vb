' Builds a two-sheet Excel workbook from the plan detail grid and opens it once it is saved. The
' first sheet comes from the grid's own export, so it keeps what the grid shows on screen. The
' second sheet comes from the underlying data table, cut down to the visible columns. Both sheets
' are copied into an empty target workbook, which is then written to the path the user picked.
Imports Bussiness
Imports DevExpress
Imports DevExpress.XtraEditors
Imports WorkFlowConnect.Common
Imports DevExpress.XtraSplashScreen
Imports ESS.API
Imports ESS.Common
Imports ESS.Connector
Imports ESSConnect
Imports TorvoLor
Imports System.IO
Imports DevExpress.Utils
Imports C1.C1Excel

Partial Public Class frmKeHoachMonChiTietList_New
    Inherits System.Windows.Forms.Form

#Region "Ribbon Control Events"
    Private Sub barXuatExcel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barXuatExcel.ItemClick
        Try
            SaveFileDialog1.Filter = "Excel Files (*.xlsx*)|*.xlsx"
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

                ' The same constant sets the target workbook's version and the format passed to
                ' SaveToFile, so the two always match.
                Const VERSION2003 = 6
                Dim wb_temp As New Spire.Xls.Workbook()
                wb_temp.Version = VERSION2003
                ' The target starts with no sheets, so the finished file holds only the copied
                ' sheets.
                wb_temp.Worksheets.Clear()

                Dim wb As New Spire.Xls.Workbook()
                ' The loop runs twice: the first pass builds the on-screen view sheet and the
                ' second builds the raw data sheet.
                For j As Integer = 0 To 1
                    If j = 0 Then
                        ' The grid can only export to a file, so it goes to a temporary file named
                        ' with the current minute, is read back into wb, and the file is deleted.
                        Dim fileName As String = Application.StartupPath & "\temp" & DateTime.Now.ToString("ddMMyyyyHHmm") & ".xlsx"
                        grcDanhSach.ExportToXlsx(fileName)
                        wb.LoadFromFile(fileName)
                        File.Delete(fileName)
                        Dim ws As Spire.Xls.Worksheet = wb.Worksheets(0)
                        ws.Name = "Giao diện xem"
                        wb_temp.Worksheets.AddCopy(ws)
                    Else
                        Dim cellExport As New Spire.DataExport.XLS.CellExport
                        Dim sheet As New Spire.DataExport.XLS.WorkSheet
                        sheet.DataSource = Spire.DataExport.Common.ExportSource.DataTable

                        Dim dv As DataView = CType(grvDanhSach.DataSource, DataView)
                        Dim dt As DataTable = dv.ToTable
                        Dim colList As New List(Of String)
                        For Each dama As DevExpress.XtraGrid.Columns.GridColumn In grvDanhSach.Columns
                            If dama.Visible Then
                                colList.Add(dama.FieldName)
                            End If
                        Next
                        ' The loop reads the columns of a copy, because removing columns from dt
                        ' while looping over its own collection would throw.
                        For Each dc As DataColumn In dt.Copy.Columns
                            If Not colList.Contains(dc.ColumnName) Then
                                dt.Columns.Remove(dc.ColumnName)
                            End If
                        Next
                        ' Ma_cb and So_phong are added as empty columns when they are hidden, so
                        ' the raw sheet always has them.
                        If Not dt.Columns.Contains("Ma_cb") Then
                            dt.Columns.Add("Ma_cb")
                        End If
                        If Not dt.Columns.Contains("So_phong") Then
                            dt.Columns.Add("So_phong")
                        End If
                        sheet.DataTable = dt
                        sheet.StartDataCol = 0
                        cellExport.Sheets.Add(sheet)

                        Dim ms As New MemoryStream
                        cellExport.SaveToStream(ms)
                        wb.LoadFromStream(ms)
                        For Each ws As Spire.Xls.Worksheet In wb.Worksheets
                            ws.Name = "Giao diện thô"
                            wb_temp.Worksheets.AddCopy(ws)
                        Next
                    End If
                Next

                wb_temp.SaveToFile(SaveFileDialog1.FileName, VERSION2003)
                ' Opens the saved file with the program Windows links to .xlsx files.
                Process.Start(SaveFileDialog1.FileName)
            End If
        Catch ex As Exception
            SplashScreenManager.CloseForm(False)
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Runs on success and on error, so the wait form always closes.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
#End Region
End Class
