' Checks sign-in and the main window through the program's entry points. A known user's name and
' rights land in the shared module state, and an unknown user is refused. A menu entry opens its
' screen as an MDI child.
Imports Xunit
Imports PLANMAN

' The start: the configured user signs in from the database, and the main window opens the screens.
<Collection("Program")>
Public Class StartTests
    <Fact>
    Public Sub SignIn_LoadsTheUserAndRights_OrRefusesAnUnknownUser()
        Assert.True(Program.SignIn("admin"))
        Assert.Equal("admin", mdlCommon.gobjUser.UserName)
        Assert.True(CBool(mdlCommon.CheckQuyen(101).Them))
        Using answer As New Dialogs()
            Assert.False(Program.SignIn("no_such_user"))
            Assert.Contains(answer.Seen, Function(s) s.Contains("no_such_user"))
        End Using
        ' A refused sign-in must leave the user who signed in before in the shared state, not
        ' clear it.
        Assert.Equal("admin", mdlCommon.gobjUser.UserName)
    End Sub

    <Fact>
    Public Sub MainWindow_OpensAMenuEntrysScreen()
        Assert.True(Program.SignIn("admin"))
        Using main As New lorlaVia_Main()
            main.Show()
            Dim menu As MenuStrip = main.MainMenuStrip
            Assert.Equal({"Kế hoạch đào tạo", "Thời khoá biểu", "Lớp tín chỉ và đăng ký", "Thi", "Thống kê", "Danh mục và tham số", "Hệ thống", "Cửa sổ"},
                         menu.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToArray())
            Dim entry As ToolStripMenuItem = menu.Items.OfType(Of ToolStripMenuItem).SelectMany(Function(m) m.DropDownItems.OfType(Of ToolStripMenuItem)).First(Function(i) i.Name = "lorlaVia_DanhMucCoSo")
            Using answer As New Dialogs()
                entry.PerformClick()
                ' No message may appear when the signed-in user opens this entry.
                Assert.Empty(answer.Seen)
            End Using
            Assert.Equal(615, mdlCommon.gFunctionID)
            Assert.True(main.MdiChildren.Any(Function(f) TypeOf f Is lorlaVia_DanhMucCoSo))
            entry.PerformClick()
            ' A second click must reuse the screen that is already open, so there is still exactly
            ' one child of that type.
            Assert.Equal(1, main.MdiChildren.Count(Function(f) TypeOf f Is lorlaVia_DanhMucCoSo))
        End Using
    End Sub
End Class
