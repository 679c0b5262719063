Imports Xunit
Imports ESSConnect
Imports PLANMAN

' The plans: a term's subject plan (classes, subjects, periods per week) opened, edited and saved through its screens.
<Collection("Program")>
Public Class PlanTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ' Runs act on the first modal dialog of type T that opens (a dialog the screen opens to ask for its settings);
    ' other modal dialogs (messages) are noted in seen and closed.
    Private Shared Function OnDialog(Of T As Form)(act As Action(Of T), seen As List(Of String)) As Timer
        Dim tm As New Timer With {.Interval = 50}
        Dim done As Boolean = False
        AddHandler tm.Tick, Sub()
                                For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                    If TypeOf f Is T AndAlso Not done Then
                                        done = True
                                        act(CType(f, T))
                                    Else
                                        seen.Add(f.Text & ": " & String.Join(" ", f.Controls.OfType(Of Label)().Select(Function(l) l.Text)))
                                        f.Close()
                                    End If
                                Next
                            End Sub
        tm.Start()
        Return tm
    End Function

    ' A year plan with a term of two weeks; returns the plan and its week ids.
    Private Shared Function NewTermPlan(namHoc As String) As Integer()
        Dim idKh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "')")
        Connect.Execute("INSERT INTO PLAN_KeHoachKy (Hoc_ky, Nam_hoc, Tu_tuan, Den_tuan) VALUES (1, N'" & namHoc & "', 1, 2)")
        Return {idKh, NewId("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & idKh & ", 1, '2090-09-04', '2090-09-10')"),
                NewId("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & idKh & ", 2, '2090-09-11', '2090-09-17')")}
    End Function

    Private Shared Sub DeleteTermPlan(namHoc As String)
        Connect.Execute("DELETE FROM PLAN_KeHoachTuan WHERE ID_kh IN (SELECT ID_kh FROM PLAN_KeHoachNam WHERE Nam_hoc = N'" & namHoc & "')")
        Connect.Execute("DELETE FROM PLAN_KeHoachKy WHERE Nam_hoc = N'" & namHoc & "'")
        Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE Nam_hoc = N'" & namHoc & "'")
    End Sub

    ' The subject-plan screen opened on term 1 of namHoc through its Open dialog.
    Private Shared Function OpenTermPlan(namHoc As String, seen As List(Of String)) As frmKeHoachMonChiTietList_New
        Dim frm As New frmKeHoachMonChiTietList_New()
        frm.Show()
        Using open = OnDialog(Of frmKeHoachMonChiTietOpen)(Sub(d)
                                                               d.luHocKyNamHoc.EditValue = "1;" & namHoc
                                                               d.cmdOpen.PerformClick()
                                                           End Sub, seen)
            frm.barMo.PerformClick()
        End Using
        Return frm
    End Function

    <Fact>
    Public Sub KeHoachMonChiTiet_OpensATermPlan_ListingItsSubjectsAndWeeks_AndSavesAnEditedPeriodCount()
        Const namHoc As String = "2090-2091"
        Dim plan = NewTermPlan(namHoc)
        Dim idLoai = NewId("INSERT INTO dmLoaiTiet (Ten_loai, Ky_hieu, isActive) VALUES (N'Lý thuyết', N'Ly_thuyet', 1)")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'KH-LOP1', 90, 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'KH-M1', N'Môn kế hoạch')")
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, Thuc_hanh, STT_mon) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 30, 0, 1)")
        Connect.Execute("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, So_tiet) VALUES (" & idKhMon & ", " & plan(1) & ", 5)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = OpenTermPlan(namHoc, seen), answer As New Dialogs("Yes")
                Assert.Empty(seen)
                Dim view = frm.grvDanhSach
                Dim h = Enumerable.Range(0, view.RowCount).Single(Function(i) CStr(view.GetRowCellValue(i, "Ky_hieu")) = "KH-M1")
                Assert.Equal("KH-LOP1", view.GetRowCellValue(h, "Ten_lop"))
                Assert.Equal("5", view.GetRowCellValue(h, "T." & plan(1)).ToString)
                Assert.Equal("", view.GetRowCellValue(h, "T." & plan(2)).ToString)
                view.FocusedRowHandle = h
                view.SetRowCellValue(h, "Ly_thuyet", 45)
                Assert.Equal(1, answer.Seen.Count)
            End Using
            Assert.Equal(45, CInt(Connect.ExecuteScalar("SELECT Ly_thuyet FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)))
        Finally
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmLoaiTiet WHERE ID_loai_tiet = " & idLoai)
            DeleteTermPlan(namHoc)
        End Try
    End Sub

    <Fact>
    Public Sub KeHoachMonChiTiet_OpeningATermPlanWithoutSubjects_SaysSo()
        Const namHoc As String = "2092-2093"
        NewTermPlan(namHoc)
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = OpenTermPlan(namHoc, seen)
                Assert.Empty(seen)
                Assert.Equal(1, frm.grvDanhSach.RowCount)
                Assert.Equal("Chưa có kế hoạch nào", frm.grvDanhSach.GetRowCellValue(0, "Ten_mon"))
            End Using
        Finally
            DeleteTermPlan(namHoc)
        End Try
    End Sub
End Class
