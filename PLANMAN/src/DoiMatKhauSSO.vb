' Form for changing the password of the user in gobjUser: saving checks the two entries and the
' agreement box, then sends the user ID and new password as JSON to ChangePassword and shows its
' reply.
Imports API.SSO

Public Class DoiMatKhauSSO
    ''' <summary>
    ''' Newtonsoft.Json serializes this with the property names as the JSON keys; passwordHash holds
    ''' the trimmed text as typed.
    ''' </summary>
    Public Class ObjChangePass
        Public Property id As String
        Public Property passwordHash As String
    End Class
    Private Sub DoiMatKhauSSO_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            ' Both sides are trimmed, so surrounding spaces neither cause a mismatch nor reach the
            ' sent password.
            If txtMatKhau.Text.Trim <> txtMatKhauXacNhan.Text.Trim Then
                MessageBox.Show("Mật khẩu xác nhận không trùng khớp mật khẩu đã khai báo", "Xác nhận", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If chkDongY.Checked = False Then
                MessageBox.Show("Chưa đồng ý với điều kiện thay đổi mật khâu", "Xác nhận", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Dim objChangePass As New ObjChangePass
            objChangePass.id = gobjUser.UserID
            objChangePass.passwordHash = txtMatKhau.Text.Trim
            ' Any string returned is shown as information; only an exception uses the error box.
            Dim rs As String = ChangePassword(Newtonsoft.Json.JsonConvert.SerializeObject(objChangePass))
            MessageBox.Show(rs, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
