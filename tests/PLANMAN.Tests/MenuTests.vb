' Signs in, opens the main window and, for each second-level menu item with a Tag, opens its
' screen by that Tag and then closes every MDI child. A timer closes each modal that appears and
' records its title, labels and MessageBox text. Any record that matches an error word becomes a
' fault, and all faults are reported together in one assertion at the end.
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports Xunit
Imports PLANMAN

' The main menu: every entry opens its screen (it is in the build) on the new database without a database error.
<Collection("Program")>
Public Class MenuTests
    <Fact>
    Public Sub EveryMenuEntry_OpensItsScreenWithoutADatabaseError()
        Assert.True(Program.SignIn("admin"))
        Dim faults As New List(Of String)
        Dim said As New List(Of String)
        ' Each modal that opens is recorded (labels of our own forms, the text of a MessageBox) and closed.
        Dim msgText As FieldInfo = GetType(MessageBox).GetNestedType("MessageBoxForm", BindingFlags.NonPublic).GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Using timer As New Timer With {.Interval = 100}, main As New lorlaVia_Main()
            AddHandler timer.Tick, Sub()
                                       ' Ticks run on the UI thread even inside a modal loop, so
                                       ' each open modal is logged and closed instead of blocking
                                       ' the test.
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                           said.Add(f.Text & ": " & String.Join(" ", f.Controls.OfType(Of Label)().Select(Function(l) l.Text)) &
                                                    If(msgText.DeclaringType.IsInstanceOfType(f), CStr(msgText.GetValue(f)), ""))
                                           f.Close()
                                       Next
                                   End Sub
            timer.Start()
            main.Show()
            Dim entries = main.MainMenuStrip.Items.OfType(Of ToolStripMenuItem).SelectMany(Function(m) m.DropDownItems.OfType(Of ToolStripMenuItem)).Where(Function(i) i.Tag IsNot Nothing).ToList()
            ' The test fails if menu entries are added or removed without updating this count.
            Assert.Equal(106, entries.Count)
            For Each entry In entries
                said.Clear()
                main.OpenScreen(CInt(entry.Tag))
                Application.DoEvents()
                For Each child In main.MdiChildren
                    child.Close()
                    child.Dispose()
                Next
                ' The match ignores case, and ^Lỗi only matches when the form title at the start
                ' of the record begins with it.
                faults.AddRange(said.Where(Function(s) Regex.IsMatch(s, "(?i)sql|column|relation|procedure|function|does not exist|syntax|exception|object reference|argument|invalid|cannot|must declare|conversion|chưa có trong bản dựng|^Lỗi")).Select(Function(s) entry.Name & " — " & s))
            Next
        End Using
        Assert.True(faults.Count = 0, String.Join(vbLf, faults))
    End Sub
End Class
