''' <summary>
''' Closes the form only when the box holds a numeric candidate-number length other than blank or
''' "0", setting Tag to 1 on that path.
''' </summary>
Public Class lorlaVia_SapXep_ToChucThi
  Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
    Dim isError = False
    ' "0" is caught only as that exact text, so "00" passes because IsNumeric accepts it.
    If txtDo_dai_SBD.Text.Trim = "" Or txtDo_dai_SBD.Text.Trim = "0" Then
      isError = True
    Else
      If txtDo_dai_SBD.Text.Trim <> "" And Not IsNumeric(txtDo_dai_SBD.Text.Trim) Then
        isError = True
      End If
    End If
    ' Invalid input shows the notice and returns, leaving the form open and Tag unset.
    If isError = True Then
      Thongbao("Bạn phải nhập độ dài số báo danh để hệ thống đánh SBD tự động!", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
      Exit Sub
    End If
    Me.Tag = 1
    Me.Close()
  End Sub
End Class
