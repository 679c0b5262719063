' Sends fg's contents to Excel through ESSUtility.ExportCommon, and shows a message box instead
' when fg has no data source or the export throws.
Imports ESS
Imports ESSDTO
Imports ESSBO
Imports System

Partial Public Class lorlaVia_ThongKe_SoLieu_DuBao
    Inherits System.Windows.Forms.Form

    Private Sub Excel_Export()
        Try
            ' Only a missing data source is checked, so a bound but empty source still goes to the
            ' export.
            If fg.DataSource Is Nothing Then
                mdlMsg.Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Dim objectT As New ESSUtility.ExportCommon
                objectT.ExportFromC1flexgridToExcel(fg, Nothing, 1, 1, False, "Arial", 8)
            End If

        Catch ex As Exception
            ' Exceptions are shown to the user and not passed on to the caller.
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
