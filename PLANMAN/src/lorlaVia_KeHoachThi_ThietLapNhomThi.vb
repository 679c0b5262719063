' Fields hold a DanhMuc_Bussines object, SQL text, a Loader flag and mID_dot_thi; the exit button
' just closes the window.
Imports ESS.Bussines
Imports ESS.Objects

Public Class lorlaVia_KeHoachThi_ThietLapNhomThi
    Private clsDM As New DanhMuc_Bussines
    Dim SQL As String = ""
    Dim Loader As Boolean = False

    Dim mID_dot_thi As Integer = 0
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
End Class
