''' <summary>
''' Dialog that lets the user choose a row in grvDanhSach by its "TT" value, which also indexes the
''' DataTable list arrQuanThe. Previewing opens that DataTable in a timetable viewer. Applying puts
''' the value in Tag and closes the form, so the caller reads Tag after the dialog returns.
''' </summary>
Public Class lorlaVia_DienBienDiTruyen

    Dim dt As DataTable
    Dim arrQuanThe As ArrayList
    Public Sub New(ByVal dt As DataTable, ByVal ar As ArrayList)
        InitializeComponent()
        Me.dt = dt
        Me.arrQuanThe = ar
    End Sub

    Private Sub btnApDung_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnApDung.ButtonClick
        Try
            ' If reading "TT" throws, the error is ignored and the form stays open.
            Me.Tag = grvDanhSach.GetFocusedDataRow("TT")
            Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnXemTruoc_Click(sender As Object, e As EventArgs) Handles btnXemTruoc.Click
        Try
            Me.Tag = grvDanhSach.GetFocusedDataRow("TT")
            ' For example, a TT of 2 opens arrQuanThe(2) modally.
            Dim frmXemThoiKhoaBieuTinChi As New frmXemThoiKhoaBieuTinChi(CType(arrQuanThe(CInt(grvDanhSach.GetFocusedDataRow("TT"))), DataTable))
            frmXemThoiKhoaBieuTinChi.StartPosition = FormStartPosition.CenterScreen
            frmXemThoiKhoaBieuTinChi.ShowDialog()
        Catch ex As Exception
            ' A non-numeric or out-of-range TT ends up here as a message.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub lorlaVia_ThietLapThamSoTkb_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

End Class
