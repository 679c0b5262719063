Imports DevExpress.XtraPrinting

Public Class lorlaVia_KeHoachThi_TongHop


    Private Sub lorlaVia_KeHoachThi_HocPhanTinCHi_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    '-----------------------------------
    ' Mục đích: Đóng form
    ' Đầu vào: Click Button Thoát
    ' Đầu ra: Đóng form

    Private Sub cmdThoat_Click(sender As Object, e As EventArgs) Handles cmdThoat.Click
        Me.Close()
    End Sub
    Private Sub cmdkeHoachThi_View_Click(sender As Object, e As EventArgs) Handles cmdkeHoachThi_View.Click
        Dim frm As New lorlaVia_KeHoachThiChiTiet_TongQuat

        ' Opens modally, so this screen stays blocked until the detailed plan is closed.
        frm.ShowDialog()
        frm.Dispose()

    End Sub

    Private Sub lorlaVia_KeHoachThi_HocPhanTinCHi_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        ' Tạo brush với gradient từ trên xuống dưới
        Dim brush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)

        ' Tô màu nền form
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        brush.Dispose()
    End Sub
End Class
