Imports Xunit
Imports ESSConnect
Imports PLANMAN

' The dialogs around the plans (choose subjects, place periods, create a plan from the Open dialog, import a timetable)
' and the other plan screens, reached as the program reaches them.
<Collection("Program")>
Public Class KeHoachDialogTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    Private Shared Sub KeyPress(c As Control, key As Char)
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {New KeyPressEventArgs(key)})
    End Sub

    ' Specialisations' plan (menu 103): a digit typed over the weeks of a subject with practice periods asks the theory and
    ' practice periods a week, placed until the plan's periods run out and saved.
    <Fact>
    Public Sub KeHoachMonChuyenNganh_AsksTheoryAndPracticePeriodsAWeek_ForASubjectWithPractice()
        Dim nam = Date.Today.Year + 5
        Dim namHoc = nam & "-" & (nam + 1)
        Dim plan = PlanTests.NewTermPlan(namHoc)
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'NST-M1', N'Môn có thực hành')")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'NST-LOP1', 30, 0)")
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Thuc_hanh) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 4, 3)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm As New frmKeHoachMonChuyenNganh(),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       Dim n = TryCast(d, frmKeHoachMonChuyenNganh_NhapSoTiet)
                                                       If n Is Nothing Then Return
                                                       n._source(0).So_tiet_ly_thuyet_tuan_temp = 2
                                                       n._source(0).So_tiet_thuc_hanh_tuan_temp = 2
                                                       n.Controls.OfType(Of FlowLayoutPanel)().Single().Controls.OfType(Of Button)().First(Function(b) b.Text = "Đồng ý").PerformClick()
                                                   End Sub)
                frm.Show()
                frm.cmbNamHoc.SelectedValue = nam
                frm.cmbHocKy.SelectedValue = 1
                frm.btnLoad.PerformClick()
                Dim view = frm.grvDanhSach
                Dim h = Enumerable.Range(0, view.DataRowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "Ten_mon")) = "Môn có thực hành")
                view.ClearSelection()
                view.SelectCell(h, view.Columns("T_" & plan(1)))
                view.SelectCell(h, view.Columns("T_" & plan(2)))
                KeyPress(frm.grcDanhSach.Controls.OfType(Of DataGridView)().First(), "5"c)
                frm.btnSave.PerformClick()
            End Using
            Assert.Equal(2, seen.Count)
            Assert.Equal({plan(1) & ":2:2", plan(2) & ":2:1"}, Connect.SelectTable("SELECT ID_kh_tuan, So_tiet_ly_thuyet, So_tiet_thuc_hanh FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & idKhMon & " ORDER BY ID_kh_tuan").Rows.Cast(Of DataRow).Select(Function(r) r(0) & ":" & r(1) & ":" & r(2)))
        Finally
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub
End Class
