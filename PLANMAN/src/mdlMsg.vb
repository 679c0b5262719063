''' <summary>
''' The program's message box: the text laid out as the alignment asks, the buttons and icon that the
''' MsgBoxStyle names, and the button the user pressed as the answer.
''' </summary>
Public Module mdlMsg
    ''' <summary>
    ''' Returns the button the user pressed. Closing the dialog any other way returns the last
    ''' button of the set, e.g. Cancel for YesNoCancel or Ok for OkOnly.
    ''' </summary>
    Public Function Thongbao(ByVal Noi_dung As String, Optional ByVal Kieu As MsgBoxStyle = MsgBoxStyle.OkOnly,
                             Optional ByVal Tieu_de As String = "Thông báo",
                             Optional ByVal Can_le As ContentAlignment = ContentAlignment.MiddleCenter) As MsgBoxResult
        Dim buttons As MsgBoxResult()
        ' The low three bits of a MsgBoxStyle pick the button group, so icon bits leave it
        ' unchanged. The values 6 and 7 name no group and fall to Ok alone.
        Select Case Kieu And &H7
            Case MsgBoxStyle.OkCancel : buttons = {MsgBoxResult.Ok, MsgBoxResult.Cancel}
            Case MsgBoxStyle.AbortRetryIgnore : buttons = {MsgBoxResult.Abort, MsgBoxResult.Retry, MsgBoxResult.Ignore}
            Case MsgBoxStyle.YesNoCancel : buttons = {MsgBoxResult.Yes, MsgBoxResult.No, MsgBoxResult.Cancel}
            Case MsgBoxStyle.YesNo : buttons = {MsgBoxResult.Yes, MsgBoxResult.No}
            Case MsgBoxStyle.RetryCancel : buttons = {MsgBoxResult.Retry, MsgBoxResult.Cancel}
            Case Else : buttons = {MsgBoxResult.Ok}
        End Select
        Dim icon As Icon = Nothing
        ' Only one icon is shown. The tests run in this order and the first that matches wins.
        If (Kieu And MsgBoxStyle.Critical) = MsgBoxStyle.Critical Then
            icon = SystemIcons.Error
        ElseIf (Kieu And MsgBoxStyle.Exclamation) = MsgBoxStyle.Exclamation Then
            icon = SystemIcons.Warning
        ElseIf (Kieu And MsgBoxStyle.Question) = MsgBoxStyle.Question Then
            icon = SystemIcons.Question
        ElseIf (Kieu And MsgBoxStyle.Information) = MsgBoxStyle.Information Then
            icon = SystemIcons.Information
        End If
        ' This is the answer when the form closes without a button click, for example from the
        ' title bar.
        Dim answer As MsgBoxResult = buttons(buttons.Length - 1)
        Using frm As New Form With {.Text = Tieu_de, .FormBorderStyle = FormBorderStyle.FixedDialog, .MaximizeBox = False,
                                    .MinimizeBox = False, .StartPosition = FormStartPosition.CenterScreen, .ShowInTaskbar = False,
                                    .ClientSize = New Size(420, 150)}
            ' With an icon the label starts at 60 and is 348 wide, so it ends at 408, the same
            ' right edge as without one (12 + 396). Overlong text is cut with an ellipsis.
            Dim lbl As New Label With {.Text = Noi_dung, .TextAlign = Can_le, .Location = New Point(If(icon Is Nothing, 12, 60), 12),
                                       .Size = New Size(If(icon Is Nothing, 396, 348), 90), .AutoEllipsis = True}
            frm.Controls.Add(lbl)
            If icon IsNot Nothing Then frm.Controls.Add(New PictureBox With {.Image = icon.ToBitmap, .Location = New Point(12, 12), .Size = New Size(40, 40)})
            ' Buttons are 80 wide on an 88 step and right-aligned: three buttons start at 420 − 12
            ' − 264 = 144, and the last one ends at 400.
            Dim x As Integer = frm.ClientSize.Width - 12 - buttons.Length * 88
            For Each b In buttons
                ' A per-iteration copy, so each Click handler records its own button.
                Dim result As MsgBoxResult = b
                Dim btn As New Button With {.Text = result.ToString(), .Location = New Point(x, 112), .Size = New Size(80, 26)}
                AddHandler btn.Click, Sub()
                                          answer = result
                                          frm.Close()
                                      End Sub
                frm.Controls.Add(btn)
                ' Pressing Enter chooses the first button of the group.
                If b = buttons(0) Then frm.AcceptButton = btn
                x += 88
            Next
            frm.ShowDialog()
        End Using
        Return answer
    End Function
End Module
