' A dialog that paints a top-to-bottom gradient background and, when the entry parses as an
' integer, sets Tag to 1, stores the value in mSo_cap_tiet and closes; otherwise it shows a notice
' and stays open.
Imports System.Drawing.Drawing2D

Public Class lorlaVia_LopHocPhan_SoCapTiet
    ''' <summary>
    ''' Keeps its default of 1 unless a valid entry is confirmed.
    ''' </summary>
    Public mSo_cap_tiet As Integer = 1

    Private Sub lorlaVia_LopHocPhan_SoCapTiet_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Private Sub lorlaVia_LopHocPhan_SoCapTiet_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' An angle of 90 runs the gradient from gBgColor1 at the top to gBgColor2 at the bottom.
        Dim myBrush As Brush = New LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        ' Set background
        e.Graphics.FillRectangle(myBrush, 0, 0, Me.Width, Me.Height)
        ' A new brush is made on every paint, so each one is disposed here.
        myBrush.Dispose()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' MaxLength 2 caps input at two characters before conversion.
        Dim soCapTiet As Integer
        ' Empty or non-numeric text, such as "a3", fails TryParse and leaves the form open.
        If Not Integer.TryParse(txtSo_cap_tiet.Text, soCapTiet) Then
            Thongbao("Số ca học phải là số nguyên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return
        End If
        ' Tag is set to 1 only on this successful path.
        Me.Tag = 1
        mSo_cap_tiet = soCapTiet
        Me.Close()
    End Sub
End Class
