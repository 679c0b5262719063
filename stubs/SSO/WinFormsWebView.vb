' Stand-in for the embedded sign-in browser that the SSO client opens (there is no web engine here):
' a window that shows the sign-in address and takes back the address the sign-in server redirected to.
Imports IdentityModel.OidcClient.Browser

Namespace BrowerSSO
    Public Class WinFormsWebView
        Implements IBrowser

        Private ReadOnly mTitle As String
        Private ReadOnly mWidth As Integer
        Private ReadOnly mHeight As Integer

        Public Sub New(title As String, width As Integer, height As Integer)
            mTitle = title
            mWidth = width
            mHeight = height
        End Sub

        ''' <summary>
        ''' Unlike a real embedded browser, it loads no page and ignores the token: the user pastes
        ''' the redirect address, in a window capped at 640 by 200.
        ''' </summary>
        Public Function InvokeAsync(options As BrowserOptions, Optional cancellationToken As Threading.CancellationToken = Nothing) As Task(Of BrowserResult) Implements IBrowser.InvokeAsync
            Using frm As New Form With {.Text = mTitle, .Size = New Size(Math.Min(mWidth, 640), Math.Min(mHeight, 200)), .StartPosition = FormStartPosition.CenterScreen}
                Dim start As New TextBox With {.Text = options.StartUrl, .ReadOnly = True, .Dock = DockStyle.Top}
                Dim answer As New TextBox With {.Dock = DockStyle.Top}
                Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
                frm.Controls.AddRange(New Control() {ok, answer, New Label With {.Text = "Địa chỉ trả về:", .Dock = DockStyle.Top}, start})
                frm.AcceptButton = ok
                If frm.ShowDialog() = DialogResult.OK AndAlso answer.Text.StartsWith(options.EndUrl, StringComparison.OrdinalIgnoreCase) Then
                    Return Task.FromResult(New BrowserResult With {.ResultType = BrowserResultType.Success, .Response = answer.Text})
                End If
                Return Task.FromResult(New BrowserResult With {.ResultType = BrowserResultType.UserCancel})
            End Using
        End Function
    End Class
End Namespace
