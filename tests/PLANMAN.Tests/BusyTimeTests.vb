' Drives the busy-time and related planning screens on seeded plan data. It covers a lecturer's
' busy period in a chosen week, the rooms the room chooser returns as ticked, and the
' supplementary-knowledge sessions of a credit class. It also runs the credit-class teaching plan
' from listing through automatic week planning, adding, printing and deleting, and checks that the
' class-count dialog refuses a count written in letters. NewId inserts a row and returns its new
' identity key for the seed chains, and PressCell clicks a grid button cell by opening its editor.
' Tests that insert rows delete them in Finally, rows that point at others first; the planning
' test also switches the thread culture and restores it there.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' The busy-time catalogues: the weeks of the chosen term, and a lecturer's busy periods added, edited and deleted
' (the class, room and day screens save theirs the same way).
<Collection("Program")>
Public Class BusyTimeTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    <Fact>
    Public Sub GiaoVienBan_AddsEditsAndDeletesALecturersBusyPeriod()
        Dim year As Integer = Date.Today.Year + 3
        Dim namHoc As String = year & "-" & (year + 1)
        ' Fixed lecturer ID shared by the insert, the queries and the Finally cleanup.
        Dim idCb As String = "00000000-0000-0000-0000-0000000000b1"
        Dim idKh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "')")
        Connect.Execute("INSERT INTO PLAN_KeHoachKy (Hoc_ky, Nam_hoc, Tu_tuan, Den_tuan) VALUES (1, N'" & namHoc & "', 1, 2)")
        ' Seeds three weeks even though the term ends at week 2, so the week list below must leave
        ' week 3 out.
        Connect.Execute("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & idKh & ", 1, '2020-09-02', '2020-09-08'), (" &
                        idKh & ", 2, '2020-09-09', '2020-09-15'), (" & idKh & ", 3, '2020-09-16', '2020-09-22')")
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (N'" & idCb & "', N'GV-BAN', N'Giảng viên bận', 1)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_QuanLyGiaoVienBan(), answer As New Dialogs("Yes")
                frm.Show()
                ' Sets term 2, then the year, then term 1, so the term changes once the year is in
                ' place and the week list is built for term 1.
                frm.cmbHoc_ky.SelectedValue = 2
                frm.cmbNam_hoc.SelectedValue = year
                frm.cmbHoc_ky.SelectedValue = 1
                ' Only weeks 1-2, the term's Tu_tuan to Den_tuan range.
                Assert.Equal({1, 2}, CType(frm.cmbTuan_thu.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("Tuan_thu"))).ToArray())
                frm.cmdAdd.PerformClick()
                frm.cmbTuan_thu.SelectedValue = 2
                ' Picking week 2 must move the date picker's lower bound to that week's seeded
                ' Tu_ngay.
                Assert.Equal(New Date(2020, 9, 9), frm.dtpNgay.MinDate)
                frm.cmbID_cb.SelectedValue = idCb
                frm.dtpNgay.Value = New Date(2020, 9, 11)
                frm.txtNoi_dung.Text = "Họp"
                frm.txtTu_tiet.Value = 1
                frm.txtDen_tiet.Value = 3
                frm.cmdSave.PerformClick()
                Dim view = frm.grvDanhSach
                Assert.Equal(1, view.RowCount)
                ' The grid shows the lecturer's name from PLAN_GiaoVien, not only the ID.
                Assert.Equal("Giảng viên bận", view.GetRowCellValue(0, "Ho_ten"))
                view.FocusedRowHandle = 0
                frm.cmdEdit.PerformClick()
                frm.txtNoi_dung.Text = "Họp khoa"
                frm.cmdSave.PerformClick()
                ' Read after the edit; the values are compared as strings, with the date in
                ' day-first form.
                Dim row = Connect.SelectTable("SELECT Tuan_thu, Ngay, Noi_dung, Tu_tiet, Den_tiet FROM PLAN_SuKienKhacGiaoVienTinChi_TC WHERE ID_cb = N'" & idCb & "' AND ID_kh = " & idKh).Rows(0)
                Assert.Equal({"2", "11/09/2020", "Họp khoa", "1", "3"}, {CStr(row(0)), CDate(row(1)).ToString("dd/MM/yyyy"), CStr(row(2)), CStr(row(3)), CStr(row(4))})
                frm.cmdDelete.PerformClick()
                Assert.Equal(0, view.RowCount)
                Assert.Contains(answer.Seen, Function(s) s.Contains("xóa thành công"))
            End Using
            ' With the form closed, no busy rows are left for the lecturer.
            Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_SuKienKhacGiaoVienTinChi_TC WHERE ID_cb = N'" & idCb & "'")))
        Finally
            Connect.Execute("DELETE FROM PLAN_SuKienKhacGiaoVienTinChi_TC WHERE ID_cb = N'" & idCb & "'")
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'" & idCb & "'")
            Connect.Execute("DELETE FROM PLAN_KeHoachTuan WHERE ID_kh = " & idKh)
            Connect.Execute("DELETE FROM PLAN_KeHoachKy WHERE Nam_hoc = N'" & namHoc & "'")
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & idKh)
        End Try
    End Sub

    <Fact>
    Public Sub LuaChonPhong_GivesBackTheTickedRooms()
        Dim idCs = NewId("INSERT INTO dmCoSoDaoTao (Ma_co_so, Ten_co_so) VALUES (N'LP-CS', N'Cơ sở phòng')")
        Connect.Execute("INSERT INTO dmPhongHoc (So_phong, ID_co_so) VALUES (N'LP-101', " & idCs & "), (N'LP-102', " & idCs & ")")
        Try
            Using frm As New lorlaVia_LuaChonPhong()
                frm.Show()
                Dim view = frm.grvDanhSach
                ' Collects every room the chooser shows, seeded or not, so the count asserted
                ' below covers all of them.
                Dim rooms = Enumerable.Range(0, view.RowCount).Select(Function(h) CStr(view.GetRowCellValue(h, "So_phong"))).ToList()
                Assert.Contains("LP-101", rooms)
                ' chkAll ticks every row, and then only LP-101 is unticked.
                frm.chkAll.Checked = True
                view.SetRowCellValue(rooms.IndexOf("LP-101"), "Chon", False)
                frm.btnLuu.PerformClick()
                ' btnLuu leaves the ticked rows as a DataTable in the form's Tag, which must hold
                ' every room except LP-101.
                Dim ticked = CType(frm.Tag, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("So_phong"))).ToList()
                Assert.Contains("LP-102", ticked)
                Assert.DoesNotContain("LP-101", ticked)
                Assert.Equal(rooms.Count - 1, ticked.Count)
            End Using
        Finally
            Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_co_so = " & idCs)
            Connect.Execute("DELETE FROM dmCoSoDaoTao WHERE ID_co_so = " & idCs)
        End Try
    End Sub

    ''' <summary>Presses the button of a grid row's button cell, as a click on it does.</summary>
    Private Shared Sub PressCell(view As DevExpress.XtraGrid.Views.Grid.GridView, handle As Integer, column As DevExpress.XtraGrid.Columns.GridColumn)
        ' Focuses the cell, opens its in-place editor and clicks the first Button inside that
        ' editor, the same steps a user's click on the cell's button takes.
        view.FocusedRowHandle = handle
        view.FocusedColumn = column
        view.ShowEditor()
        view.ActiveEditor.Controls.OfType(Of Button)().First().PerformClick()
    End Sub

    <Fact>
    Public Sub LopVaLichBoSungKienThuc_AddsASessionOverThePeriod_MovesItAWeek_AndDeletesIt()
        Dim year As Integer = Date.Today.Year + 3
        Dim namHoc As String = year & "-" & (year + 1)
        Dim idKh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "')")
        ' Weeks 1-3 cover consecutive seven-day spans, and the period below covers exactly weeks
        ' 1-3.
        Connect.Execute("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & idKh & ", 1, '2030-07-01', '2030-07-07'), (" &
                        idKh & ", 2, '2030-07-08', '2030-07-14'), (" & idKh & ", 3, '2030-07-15', '2030-07-21')")
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay, Tu_tuan, Den_tuan) VALUES (0, N'" & namHoc & "', 1, '2030-07-01', '2030-07-21', 1, 3)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'BS-M1', N'Môn bổ sung')")
        Dim monTc = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky, So_tin_chi) VALUES (" & idMon & ", " & ky & ", 2)")
        Dim lopTc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, Huy_lop) VALUES (" & monTc & ", N'BS-M1-01', 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_QuanLyLopVaLichMonBoSungKienThuc(), answer As New Dialogs("Yes")
                frm.Show()
                ' Setting year-1 and then year forces a real year change, so the period list
                ' loads.
                frm.cmbNamHoc.SelectedValue = year - 1
                frm.cmbNamHoc.SelectedValue = year
                frm.luDot.EditValue = ky
                Assert.Equal("BS-M1-01", frm.grvDanhSachLop.GetRowCellValue(0, "Ten_lop_hp"))
                frm.grvDanhSachLop.FocusedRowHandle = 0
                frm.grvDanhSachLop.SelectRow(0)
                Dim view = frm.grvDanhSachSuKien
                ' GridColumn22's button adds a session spanning the whole period, weeks 1 to 3, as
                ' asserted next.
                PressCell(view, 0, frm.GridColumn22)
                Assert.Equal({1, 3}, {CInt(view.GetRowCellValue(0, "Tu_tuan")), CInt(view.GetRowCellValue(0, "Den_tuan"))})
                view.FocusedRowHandle = 0
                ' 2030-07-09 falls in week 2 (2030-07-08 to 2030-07-14), so Tu_tuan must follow to
                ' 2 while Den_tuan stays 3.
                view.SetRowCellValue(0, "Tu_ngay", New Date(2030, 7, 9))
                Assert.Equal(2, CInt(view.GetRowCellValue(0, "Tu_tuan")))
                ' GridColumn17's button saves the session to PLAN_SukiensTinChi_TC, where the
                ' moved weeks and start date are checked.
                PressCell(view, 0, frm.GridColumn17)
                Dim row = Connect.SelectTable("SELECT Tu_tuan, Den_tuan, Tu_ngay FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & lopTc).Rows(0)
                Assert.Equal({2, 3}, {CInt(row(0)), CInt(row(1))})
                Assert.Equal(New Date(2030, 7, 9), CDate(row(2)))
                ' GridColumn23's button deletes the session: the grid row stays with ID 0, and no
                ' message starting "Thông báo" may have appeared.
                PressCell(view, 0, frm.GridColumn23)
                Assert.Equal(0, CInt(view.GetRowCellValue(0, "ID")))
                Assert.DoesNotContain(answer.Seen, Function(x) x.StartsWith("Thông báo"))
            End Using
            Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & lopTc)))
        Finally
            Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & lopTc)
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & lopTc)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & monTc)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM PLAN_KeHoachTuan WHERE ID_kh = " & idKh)
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & idKh)
        End Try
    End Sub

    <Fact>
    Public Sub KeHoachGiangDayLopTinChi_ListsThePeriodsClasses_PlansTheirWeeks_AddsOne_PrintsTheNotice_DeletesOne()
        Dim year As Integer = Date.Today.Year + 3
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay) VALUES (1, N'" & year & "-" & (year + 1) & "', 1, '" & year & "-09-03', '" & year & "-12-30')")
        Dim idKhoa = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'Khoa KG')")
        Dim idBm = NewId("INSERT INTO dmBoMon (Bo_mon, ID_khoa) VALUES (N'Bộ môn KG', " & idKhoa & ")")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, ID_bm) VALUES (N'KG-M1', N'Môn kế hoạch', " & idBm & ")")
        ' Seeds 3 credits with 30 theory and 15 practice periods, which the grid later shows as
        ' Tong_tiet 45.
        Dim monTc = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky, So_tin_chi, Ly_thuyet, Thuc_hanh, Ky_hieu_lop_tc) VALUES (" & idMon & ", " & ky & ", 3, 30, 15, N'KG-M1')")
        Dim lopTc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, STT_lop, So_sv_min, So_sv_max, Huy_lop) VALUES (" & monTc & ", N'KG-M1-01', 1, 20, 60, 0)")
        ' One weekly session: Thu 2, starting at period 1 for 3 periods, over weeks 1-15.
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan, Tu_ngay, Den_ngay) VALUES (" & lopTc & ", 2, 1, 3, 1, 15, '" & year & "-09-03', '" & year & "-12-16')")
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Try
            ' The school's computers write dates day first (the plan's SQL reads them with style 103).
            Threading.Thread.CurrentThread.CurrentCulture = Program.SchoolCulture
            Assert.True(Program.SignIn("admin"))
            ' Report title row for the signed-in user, whose school title must appear in the
            ' printed notice; it is inserted after SignIn because it uses the user's ID.
            Dim tieuDe = NewId("INSERT INTO SYS_BaoCaoTieuDe (UserID, Tieu_de_Ten_truong) VALUES (N'" & gobjUser.UserID & "', N'TRƯỜNG THỬ KG')")
            ' The handler fills each modal dialog as it opens: one class for the add-class dialog,
            ' and term 1 of the year with the seeded period for the open-period dialog.
            Using frm As New lorlaVia_KeHoachGiangDay_LopTinCHi(), answer As New ModalForms(
                Sub(f)
                    If TypeOf f Is lorlaVia_ThemLopTinChi_KeHoach Then
                        CType(f, lorlaVia_ThemLopTinChi_KeHoach).txtSo_lop.Text = "1"
                        CType(f, lorlaVia_ThemLopTinChi_KeHoach).cmdmoThemLop.PerformClick()
                    End If
                    Dim mo = TryCast(f, lorlaVia_MoHocKyDangKy)
                    If mo Is Nothing Then Return
                    mo.cmbHoc_ky.SelectedValue = 2
                    mo.cmbNam_hoc.SelectedValue = year
                    mo.cmbHoc_ky.SelectedValue = 1
                    mo.cmbKy_dang_ky.SelectedValue = ky
                    mo.cmdOpen.PerformClick()
                End Sub, "Yes")
                frm.Show()
                ' cmdMo opens the period through the handler's MoHocKyDangKy step, and btnView
                ' then lists that period's classes.
                frm.cmdMo.PerformClick()
                frm.btnView.PerformClick()
                ' Exactly one message must have been seen by this point.
                Assert.Equal(1, answer.Seen.Count)
                Dim fg = frm.fg
                ' Searches only the non-fixed rows; Single throws unless exactly one row carries
                ' the class name.
                fg.Row = Enumerable.Range(fg.Rows.Fixed, fg.Rows.Count - fg.Rows.Fixed).Single(Function(i) CStr(fg(i, "Ten_lop_tc")) = "KG-M1-01")
                ' 45 is Ly_thuyet 30 plus Thuc_hanh 15, and 60 is the seeded So_sv_max.
                Assert.Equal({"KG-M1", "3", "45", "60"}, {"Ky_hieu", "So_hoc_trinh", "Tong_tiet", "So_sv_max"}.Select(Function(c) Convert.ToString(fg(fg.Row, c))).ToArray())
                frm.cmdLap_KeHoachTuDong.PerformClick()
                Dim planned = Connect.SelectTable("SELECT So_tiet_tuan, Tu_ngay, Den_ngay FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & lopTc).Rows(0)
                ' Expects 5 periods a week from 03/09 to 02/11 of the year, written day first as
                ' the culture above does.
                Assert.Equal({"5", "03/09/" & year, "02/11/" & year}, {CStr(planned(0)), CDate(planned(1)).ToString("dd/MM/yyyy"), CDate(planned(2)).ToString("dd/MM/yyyy")})
                frm.cmdThemLopTinChi.PerformClick()
                ' The added class must be number 2, named from Ky_hieu_lop_tc with "(N02)".
                Assert.Equal("KG-M1 (N02)", Connect.ExecuteScalar("SELECT Ten_lop_hp FROM PLAN_LopTinChi_TC WHERE ID_mon_tc = " & monTc & " AND STT_lop = 2"))
                frm.cmdPrint_GiayBao.PerformClick()
                ' There must be exactly one preview form; it is disposed once its texts are read.
                Using preview = Application.OpenForms.OfType(Of DevExpress.XtraReports.UI.ReportPreviewForm)().Single()
                    Dim texts = ModalForms.PreviewTexts(preview)
                    Assert.Contains("KG-M1-01", texts)
                    Assert.Contains("TRƯỜNG THỬ KG", texts)
                    Assert.Contains("GIẤY BÁO GIẢNG DẠY HỌC KỲ 1, NĂM HỌC " & year & "-" & (year + 1), texts)
                End Using
                ' Finds the row again by class name instead of reusing the earlier row index.
                fg.Row = Enumerable.Range(fg.Rows.Fixed, fg.Rows.Count - fg.Rows.Fixed).Single(Function(i) CStr(fg(i, "Ten_lop_tc")) = "KG-M1-01")
                frm.cmdXoaLopTinChi.PerformClick()
                Assert.Contains(answer.Seen, Function(x) x.Contains("xóa lớp tín chỉ thành công"))
            End Using
            ' Deleted before the final check; Finally deletes it again by its title text in case
            ' the test stopped earlier.
            Connect.Execute("DELETE FROM SYS_BaoCaoTieuDe WHERE ID = " & tieuDe)
            ' Only the added class may remain, with its name kept and its STT_lop now 1.
            Assert.Equal({"KG-M1 (N02):1"}, Connect.SelectTable("SELECT Ten_lop_hp, STT_lop FROM PLAN_LopTinChi_TC WHERE ID_mon_tc = " & monTc).Rows.Cast(Of DataRow)().Select(Function(r) r(0) & ":" & r(1)).ToArray())
        Finally
            ' Restores the culture saved before the Try.
            Threading.Thread.CurrentThread.CurrentCulture = culture
            Connect.Execute("DELETE FROM SYS_BaoCaoTieuDe WHERE Tieu_de_Ten_truong = N'TRƯỜNG THỬ KG'")
            Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & lopTc)
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_mon_tc = " & monTc)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & monTc)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & idBm)
            Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & idKhoa)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
        End Try
    End Sub

    ' The class-count dialog of "Thêm lớp tín chỉ" (lorlaVia_ThemLopTinChi_KeHoach): a count typed in letters is refused with
    ' the dialog's own message and no count is taken.
    <Fact>
    Public Sub ThemLopTinChiKeHoach_RefusesACountInLetters()
        ' No form handler is given, and the dialog's message is answered "OK".
        Using frm As New lorlaVia_ThemLopTinChi_KeHoach(), answer As New ModalForms(Nothing, "OK")
            frm.Show()
            frm.txtSo_lop.Text = "hai"
            frm.cmdmoThemLop.PerformClick()
            ' Exactly one message must appear: the dialog's prompt to enter a class count.
            Assert.Contains("Mời bạn nhập số lớp cần mở !", Assert.Single(answer.Seen))
            Assert.Null(frm.Tag)
        End Using
    End Sub
End Class
