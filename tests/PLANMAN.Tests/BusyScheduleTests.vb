' Exercises the class, room and whole-school busy-period screens through one helper,
' AddEditDelete. It seeds a plan year whose term 1 covers weeks 1-2, adds a busy period in week 2
' using the screen's buttons, renames it, deletes it and returns the saved row as a pipe-joined
' string. The helper reaches controls by name, so all three forms must use the same control names.
' Each test passes a callback that picks its class or room, along with the table and column to
' read back. The last test checks that changing the year refilters the school screen's list, and
' every test deletes its own rows in Finally, dependents first.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' The class, room and whole-school busy periods of a term (menus 224-226): added, edited and deleted with the screens' buttons.
<Collection("Program")>
Public Class BusyScheduleTests
    ' Opens the screen on term 1 of a plan (weeks 1-2), adds a busy period on 11/09/2020 of week 2 (pick chooses the class or
    ' room), renames it and deletes it; returns the table's row after the edit as "week|date|text|from|to|column".
    Private Shared Function AddEditDelete(f As Form, pick As Action, table As String, column As String) As String
        ' For a current year Y this gives year Y+3 and namHoc "(Y+3)-(Y+4)".
        Dim year As Integer = Date.Today.Year + 3, namHoc As String = year & "-" & (year + 1)
        Dim idKh = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "') SELECT @@IDENTITY"))
        Connect.Execute("INSERT INTO PLAN_KeHoachKy (Hoc_ky, Nam_hoc, Tu_tuan, Den_tuan) VALUES (1, N'" & namHoc & "', 1, 2)")
        ' The week dates are fixed and do not depend on year; the busy date set below falls inside
        ' week 2.
        Connect.Execute("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & idKh & ", 1, '2020-09-02', '2020-09-08'), (" & idKh & ", 2, '2020-09-09', '2020-09-15')")
        ' Finds a control by name anywhere in the form's control tree; the (0) index throws if no
        ' control has that name.
        Dim ctl = Function(name As String) f.Controls.Find(name, True)(0)
        Try
            ' frm is the caller's form, so the Using disposes that form when the helper finishes.
            Using frm As Form = f, answer As New Dialogs("Yes")
                f.Show()
                CType(ctl("cmbNam_hoc"), ComboBox).SelectedValue = year
                CType(ctl("cmbHoc_ky"), ComboBox).SelectedValue = 1
                CType(ctl("cmdAdd"), DevExpress.XtraEditors.SimpleButton).PerformClick()
                CType(ctl("cmbTuan_thu"), ComboBox).SelectedValue = 2
                ' Nothing for the school screen, which has no class or room to pick.
                pick?.Invoke()
                CType(ctl("dtpNgay"), DateTimePicker).Value = New Date(2020, 9, 11)
                ctl("txtNoi_dung").Text = "Họp"
                CType(ctl("txtTu_tiet"), DevExpress.XtraEditors.SpinEdit).Value = 1
                CType(ctl("txtDen_tiet"), DevExpress.XtraEditors.SpinEdit).Value = 3
                CType(ctl("cmdSave"), DevExpress.XtraEditors.SimpleButton).PerformClick()
                Dim view = CType(CType(ctl("grcDanhSach"), DevExpress.XtraGrid.GridControl).MainView, DevExpress.XtraGrid.Views.Grid.GridView)
                Assert.Equal(1, view.RowCount)
                view.FocusedRowHandle = 0
                CType(ctl("cmdEdit"), DevExpress.XtraEditors.SimpleButton).PerformClick()
                ctl("txtNoi_dung").Text = "Họp khoa"
                CType(ctl("cmdSave"), DevExpress.XtraEditors.SimpleButton).PerformClick()
                Assert.Equal("Họp khoa", view.GetRowCellValue(0, "Noi_dung"))
                ' Read before the delete, so the returned string reflects the edited row.
                Dim row = Connect.SelectTable("SELECT Tuan_thu, Ngay, Noi_dung, Tu_tiet, Den_tiet, " & column & " FROM " & table & " WHERE ID_kh = " & idKh).Rows.Cast(Of DataRow)().Single()
                CType(ctl("cmdDelete"), DevExpress.XtraEditors.SimpleButton).PerformClick()
                Assert.Equal(0, view.RowCount)
                Assert.Contains(answer.Seen, Function(s) s.Contains("xóa thành công"))
                Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM " & table & " WHERE ID_kh = " & idKh)))
                ' For the class screen this is "2|11/09/2020|Họp khoa|1|3|" followed by the class
                ' ID, with the date forced into day-first form.
                Return String.Join("|", row(0), CDate(row(1)).ToString("dd/MM/yyyy"), row(2), row(3), row(4), row(5))
            End Using
        Finally
            ' Also removes the busy row if an assert stopped the helper before its delete, then
            ' clears weeks and term before the plan year they refer to.
            Connect.Execute("DELETE FROM " & table & " WHERE ID_kh = " & idKh)
            Connect.Execute("DELETE FROM PLAN_KeHoachTuan WHERE ID_kh = " & idKh)
            Connect.Execute("DELETE FROM PLAN_KeHoachKy WHERE Nam_hoc = N'" & namHoc & "'")
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & idKh)
        End Try
    End Function

    <Fact>
    Public Sub LopBan_AddsEditsAndDeletesAClassBusyPeriod()
        Dim lop = CInt(Connect.ExecuteScalar("INSERT INTO STU_Lop (Ten_lop, Ra_truong) VALUES (N'LB-L1', 0) SELECT @@IDENTITY"))
        Try
            Assert.True(Program.SignIn("admin"))
            Dim frm As New lorlaVia_QuanLyLopBan()
            ' The last field is the class ID because ID_lop is the column read back.
            Assert.Equal("2|11/09/2020|Họp khoa|1|3|" & lop, AddEditDelete(frm, Sub() frm.cmbID_lop.SelectedValue = lop, "PLAN_SuKienKhacLopTinChi_TC", "ID_lop"))
        Finally
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & lop)
        End Try
    End Sub

    <Fact>
    Public Sub PhongBan_AddsEditsAndDeletesARoomBusyPeriod()
        Dim cs = CInt(Connect.ExecuteScalar("INSERT INTO dmCoSoDaoTao (Ma_co_so, Ten_co_so) VALUES (N'PB-CS', N'Cơ sở PB') SELECT @@IDENTITY"))
        Dim ph = CInt(Connect.ExecuteScalar("INSERT INTO dmPhongHoc (So_phong, ID_co_so) VALUES (N'PB-101', " & cs & ") SELECT @@IDENTITY"))
        Try
            Assert.True(Program.SignIn("admin"))
            Dim frm As New lorlaVia_QuanLyPhongBan()
            Assert.Equal("2|11/09/2020|Họp khoa|1|3|" & ph, AddEditDelete(frm, Sub() frm.cmbID_phong.SelectedValue = ph, "PLAN_SuKienKhacPhongTinChi_TC", "ID_phong"))
        Finally
            Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & ph)
            Connect.Execute("DELETE FROM dmCoSoDaoTao WHERE ID_co_so = " & cs)
        End Try
    End Sub

    <Fact>
    Public Sub NgayBan_AddsEditsAndDeletesASchoolBusyPeriod()
        Assert.True(Program.SignIn("admin"))
        ' Noi_dung is also passed as the extra column, so the text appears twice in the expected
        ' string.
        Assert.Equal("2|11/09/2020|Họp khoa|1|3|Họp khoa", AddEditDelete(New lorlaVia_QuanLyNgayBan(), Nothing, "PLAN_SuKienKhacTinChi_TC", "Noi_dung"))
    End Sub

    <Fact>
    Public Sub NgayBan_ChangingTheYear_ListsOnlyTheNewPlansPeriods()
        ' Two consecutive plan years, each with a one-week term 1; only the first gets a busy
        ' period.
        Dim year As Integer = Date.Today.Year + 3, ids As New List(Of Integer)
        For Each y In {year, year + 1}
            Dim namHoc As String = y & "-" & (y + 1)
            Dim idKh = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "') SELECT @@IDENTITY"))
            Connect.Execute("INSERT INTO PLAN_KeHoachKy (Hoc_ky, Nam_hoc, Tu_tuan, Den_tuan) VALUES (1, N'" & namHoc & "', 1, 1)")
            Connect.Execute("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & idKh & ", 1, '" & y & "-09-02', '" & y & "-09-08')")
            ids.Add(idKh)
        Next
        Connect.Execute("INSERT INTO PLAN_SuKienKhacTinChi_TC (ID_kh, Tuan_thu, Ngay, Noi_dung, Tu_tiet, Den_tiet) VALUES (" & ids(0) & ", 1, '" & year & "-09-03', N'Họp', 1, 3)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_QuanLyNgayBan(), answer As New Dialogs()
                frm.Show()
                frm.cmbNam_hoc.SelectedValue = year
                frm.cmbHoc_ky.SelectedValue = 1
                Dim view = CType(frm.grcDanhSach.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
                Assert.Equal(1, view.RowCount)
                ' The term stays at 1, and changing only the year must empty the list because the
                ' new year's plan has no busy period.
                frm.cmbNam_hoc.SelectedValue = year + 1
                Assert.Equal(0, view.RowCount)
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_SuKienKhacTinChi_TC WHERE ID_kh IN (" & ids(0) & ", " & ids(1) & ")")
            Connect.Execute("DELETE FROM PLAN_KeHoachTuan WHERE ID_kh IN (" & ids(0) & ", " & ids(1) & ")")
            ' Terms are keyed by the year string, so both strings are listed.
            Connect.Execute("DELETE FROM PLAN_KeHoachKy WHERE Nam_hoc IN (N'" & year & "-" & (year + 1) & "', N'" & (year + 1) & "-" & (year + 2) & "')")
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh IN (" & ids(0) & ", " & ids(1) & ")")
        End Try
    End Sub
End Class
