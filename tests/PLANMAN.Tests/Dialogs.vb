''' <summary>
''' Answers the program's modal dialogs during a test: each one that opens is recorded and closed
''' through the button whose text is given (or simply closed).
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly mTimer As New Timer With {.Interval = 50}
    Private ReadOnly mButton As String
    ''' <summary>A file dialog that opens gets this path typed in.</summary>
    Public FileName As String = ""

    Public Sub New(Optional ByVal button As String = "")
        mButton = button
        AddHandler mTimer.Tick, AddressOf Answer
        mTimer.Start()
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Modal Then Continue For
            Seen.Add(f.Text & ": " & String.Join(" ", f.Controls.OfType(Of Label)().Select(Function(l) l.Text)))
            Dim box As ComboBox = AllControls(f).OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
            If FileName <> "" AndAlso box IsNot Nothing Then
                box.Text = FileName
                AllButtons(f).First(Function(x) x.Text.Replace("&", "") = "Open").PerformClick()
                Continue For
            End If
            Dim b As Button = AllButtons(f).FirstOrDefault(Function(x) x.Text.Replace("&", "") = mButton)
            If b IsNot Nothing Then b.PerformClick() Else f.Close()
        Next
    End Sub

    Private Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    Private Shared Function AllButtons(ByVal c As Control) As IEnumerable(Of Button)
        Return AllControls(c).OfType(Of Button)()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Stop()
        mTimer.Dispose()
    End Sub
End Class
