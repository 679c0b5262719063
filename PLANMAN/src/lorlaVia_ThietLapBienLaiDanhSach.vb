' Lists settings joined from dmBienLaiThietLap and dmHe in a grid and opens
' lorlaVia_ThietLapBienLai for the focused row. Load fills the grid at startup and again when the
' dialog sets its Tag true. Exceptions are shown through Thongbao rather than propagated.
Imports DallaRix
Imports ESSConnect

Public Class lorlaVia_ThietLapBienLaiDanhSach
    Private Sub lorlaVia_ThietLapBienLaiDanhSach_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            Load()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub Load()
        Try
            ' DISTINCT collapses joined rows that match in every selected column, so such
            ' duplicates appear once in the grid.
            Dim dt = Connect.SelectTable($" SELECT DISTINCT b.ID_he, b.Ten_he, a.Cho_phep_nop_online, a.Thu_hoc_phi, a.Thu_khoan_khac, a.Tu_ngay_nop, a.Den_ngay_nop  FROM dmBienLaiThietLap a JOIN  dmHe b ON b.ID_he = a.ID_he", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            grcDanhSach.DataSource = dt
            grvDanhSach.ViewCaption = "Thiết lập thông tin thanh toán online theo hệ"
            grvDanhSach.BestFitColumns()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub btnCaiDat_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnCaiDat.ButtonClick
        Try
            ' An empty grid has no focused row, so the dialog is never opened with Nothing.
            If IsNothing(grvDanhSach.GetFocusedDataRow) Then Exit Sub
            Using frmCaiDat = New lorlaVia_ThietLapBienLai(grvDanhSach.GetFocusedDataRow)
            frmCaiDat.StartPosition = FormStartPosition.CenterScreen
            frmCaiDat.ShowDialog()
            ' A Tag left as Nothing converts to False, so the grid reloads only when the dialog
            ' sets Tag true.
            If frmCaiDat.Tag Then Load()
            End Using
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
