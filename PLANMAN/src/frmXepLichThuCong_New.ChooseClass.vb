' Opens a modal dialog seeded with the current selection and, when it returns a positive id,
' stores it in mID_lop_tc, reloads with LoadLopTinChi and re-runs the focused-row handler.
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports ESS.Bussines
Imports ESS.Servicer
Imports ESSConnect.Service
Imports ESSUtility

Partial Public Class frmXepLichThuCong_New
    Inherits System.Windows.Forms.Form

    Private Sub btnChonLop_Click(sender As Object, e As EventArgs) Handles btnChonLop.Click
        Try
            Using _frm As New frmXepThoiKhoaBieuTinChi_View(HienTai_bllThoiKhoaBieu, mID_khoas, mID_bms, mID_lop_tc)

            _frm.ShowDialog()

            ' The dialog returns its choice in Tag. Zero or below changes nothing, and a Tag that
            ' won't parse throws into the empty Catch.
            If Integer.Parse(CStr(_frm.Tag)) > 0 Then
                Me.mID_lop_tc = Integer.Parse(CStr(_frm.Tag))
                LoadLopTinChi()

                crdSuKien_FocusedRowChanged(Nothing, Nothing)
            End If
            End Using
        Catch _Ex As Exception
        End Try
    End Sub
End Class
