' Checks the subject-choosing dialog that barChonMon opens on the plan screen, for an ordinary
' class. The test makes a term plan, a subject, a class and one plan row, then opens the screen
' and focuses the class's row. A modal handler edits and saves the dialog, while any other dialog
' met on the way only has its msgbox_text recorded. Finally removes every inserted row.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' The choose-subjects dialog of the subject-plan screen (102, Chọn môn) for an ordinary class.
<Collection("Program")>
Public Class KeHoachCopyTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ' The dialog lists the caller's class (not only specialisation classes), saves the edited periods and names the class.
    <Fact>
    Public Sub ChonMonLop_SavesAnOrdinaryClassesPeriods_AndNamesTheClass()
        Const namHoc As String = "2078-2079"
        PlanTests.NewTermPlan(namHoc)
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'CMO-M1', N'Môn lớp thường')")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'CMO-LOP1', 78, 0)")
        Connect.Execute("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 30)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = PlanTests.OpenTermPlan(namHoc, seen),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       ' Any form that is not the chooser is treated as a
                                                       ' message: its private msgbox_text is read by
                                                       ' reflection, and the null-conditional call adds
                                                       ' Nothing for forms without that field.
                                                       Dim c = TryCast(d, frmKeHoachMonChiTietChonMonLop)
                                                       If c Is Nothing Then
                                                           seen.Add(CStr(d.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(d)))
                                                           Return
                                                       End If
                                                       ' Row 0 is the class's only plan row; it goes from
                                                       ' 30 to 40 periods before Save, so the stored 40
                                                       ' proves the save.
                                                       c.grvViewMonTrongKy.SetRowCellValue(0, "Ly_thuyet", 40)
                                                       c.cmdSave.PerformClick()
                                                   End Sub)
                Dim view = frm.grvDanhSach
                ' Single requires exactly one grid row with this class name.
                view.FocusedRowHandle = Enumerable.Range(0, view.DataRowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "Ten_lop")) = "CMO-LOP1")
                frm.barChonMon.PerformClick()
            End Using
            Assert.Equal(40, CInt(Connect.ExecuteScalar("SELECT Ly_thuyet FROM PLAN_KeHoachMon WHERE ID_lop = " & idLop)))
            Assert.Contains("Bạn vừa chọn môn học cho lớp CMO-LOP1", seen)
            Assert.DoesNotContain(seen, Function(s) s.StartsWith("! "))
        Finally
            ' Plan rows go before the class and subject they refer to, and the term plan goes
            ' last.
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub
End Class
