' Shows the focused event's log in a modal dialog and, when the dialog sets its Tag to true after
' closing, reloads data through LoadLopTinChi and LoadLich.
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraGrid.Columns
Imports ESS.Bussines
Imports ESS.Bussines.ESS_CHUOIKYModels
Imports System.Net.WebRequestMethods
Imports DevExpress.XtraReports.Widgets
Imports System.Dynamic
Imports API
Imports API.Payload.ESS.phe_duyet_ke_hoach.methods.PlanningAndApprovalService
Imports API.Payload
Imports API._2018.Models
Imports DevExpress.XtraBars.ToolbarForm
Imports DevExpress.XtraCharts
Imports ESS.Bussines.ESS_KeHoachClass
Imports DevExpress.Compatibility.System.Windows.Forms

Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoLopPhamVi
    Inherits System.Windows.Forms.Form

    Private Sub btnLichSuSuKien_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnLichSuSuKien.ButtonClick
        Try

            Dim row = grvSuKien.GetFocusedDataRow()
            ' With no focused row there is no ID to pass, so no dialog opens.
            If IsNothing(row) Then Exit Sub

            Using frm = New lorlaVia_LogSuKien(mbllThoiKhoaBieu, 0, row("ID"))
            frm.ShowDialog()

            ' Tag is converted to Boolean once the dialog closes, and only a true value triggers
            ' the two reloads, LoadLopTinChi first.
            If frm.Tag Then
                LoadLopTinChi()
                LoadLich()
            End If
            End Using
        Catch ex As Exception
            ' Any failure, including one during the reloads, is reported only by its message text.
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
