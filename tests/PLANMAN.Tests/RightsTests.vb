' Checks that the screens' buttons follow the signed-in user's rights, and that the timetable's
' day and shift names are correct. The rights test creates a role, a rights row for the role, a
' user and the user-role link. It then signs in as that user and sets gFunctionID before each
' SetQuyenTruyCap call. Finally removes the link rows first, then the user, rights and role, and
' signs back in as admin. The Program collection makes xUnit run these tests one at a time, so the
' shared sign-in and gFunctionID are not raced.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' The rights check of the screens: SetQuyenTruyCap reads the signed-in user's rights on gFunctionID.
<Collection("Program")>
Public Class RightsTests
    <Fact>
    Public Sub SetQuyenTruyCap_DisablesWhatTheUsersRoleLacks()
        Const userId = "00000000-0000-0000-0000-0000000000a1"
        Dim role As Integer = CInt(Connect.ExecuteScalar("INSERT INTO SYS_VaiTro (Ten_vai_tro) VALUES (N'Giáo vụ thử') SELECT @@IDENTITY"))
        ' Rights on function 612: Xem, Them and In_an set, Sua and Xoa clear; by the asserts
        ' below, Them enables add, Sua and Xoa leave edit and delete off, and save stays off
        ' although Them is set.
        Connect.Execute("INSERT INTO SYS_VaiTroQuyen (ID_vai_tro, ID_quyen, Xem, Them, Sua, Xoa, In_an) VALUES (" & role & ", 612, 1, 1, 0, 0, 1)")
        Connect.Execute("INSERT INTO SYS_NguoiDung (UserID, UserName, FullName, ID_khoa, ID_Bomon, ID_dv, ID_phong, dsID_lop, dsID_dt, Active) VALUES (N'" & userId & "', N'giaovu_thu', N'Giáo vụ', 0, 0, 0, 0, N'', N'', 1)")
        Connect.Execute("INSERT INTO SYS_NguoiDungVaiTro (UserID, ID_vai_tro) VALUES (N'" & userId & "', " & role & ")")
        Try
            Assert.True(Program.SignIn("giaovu_thu"))
            Dim save As New Button, add As New Button, edit As New Button, delete As New Button
            mdlCommon.gFunctionID = 612
            mdlCommon.SetQuyenTruyCap(save, add, edit, delete)
            Assert.True(add.Enabled)
            Assert.False(edit.Enabled)
            Assert.False(delete.Enabled)
            Assert.False(save.Enabled)
            ' A function the user has no entry for leaves the buttons as they are.
            Dim other As New Button
            mdlCommon.gFunctionID = 601
            ' Nothing is passed for add, edit and delete; with no rights entry the call returns
            ' without touching them.
            mdlCommon.SetQuyenTruyCap(other, Nothing, Nothing, Nothing)
            Assert.True(other.Enabled)
        Finally
            Connect.Execute("DELETE FROM SYS_NguoiDungVaiTro WHERE UserID = N'" & userId & "'")
            Connect.Execute("DELETE FROM SYS_NguoiDung WHERE UserID = N'" & userId & "'")
            Connect.Execute("DELETE FROM SYS_VaiTroQuyen WHERE ID_vai_tro = " & role)
            Connect.Execute("DELETE FROM SYS_VaiTro WHERE ID_vai_tro = " & role)
            ' The other tests of the collection expect admin to be signed in.
            Program.SignIn("admin")
        End Try
    End Sub

    <Fact>
    Public Sub TimetableNames_OfDaysAndShifts()
        Assert.Equal("Thứ 2", fonction.Get_Thu(0))
        Assert.Equal("Chủ nhật", fonction.Get_Thu(6))
        Assert.Equal("Sáng", fonction.Get_Ca(0))
        ' Get_Ca takes a period number: period So_tiet_ca_NC already names the afternoon, and 2 ×
        ' So_tiet_ca_NC + 1 falls in the evening.
        Assert.Equal("Chiều", fonction.Get_Ca(EnumNConst.So_tiet_ca_NC))
        Assert.Equal("Tối", fonction.Get_Ca(2 * EnumNConst.So_tiet_ca_NC + 1))
    End Sub
End Class
