' Exercises the curriculum screens against the shared database: links to a narrow speciality and
' their prints, shared elective groups, subject equivalences, parent and child subjects, the two
' constraint checks, class registration scope and the week-by-week view of class plans. Each test
' builds its rows with NewId and Subject, drives a form shown directly or as a dialog whose modal
' forms a ModalForms or Dialogs helper handles, asserts on grids and tables, and deletes its rows
' in a Finally. PressCell, RowOf, SaveAs and FindNode carry the grid, dialog and tree work the
' tests share.
Imports Xunit
Imports ESSConnect
Imports ESS.Bussines
Imports PLANMAN

' The curriculum frame: a curriculum's subjects linked to a narrow speciality (and printed), and the shared
' elective groups with how many of them a student registers.
<Collection("Program")>
Public Class CurriculumFrameTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ''' <summary>A subject of a curriculum with every number filled, as the curriculum screens save it.</summary>
    Private Shared Function Subject(idDt As Integer, kyHieu As String, kyThu As Integer, nhomChung As Integer) As Integer
        ' The catalogue row comes first because the curriculum row stores its ID_mon.
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'" & kyHieu & "', N'Môn " & kyHieu & "')")
        ' NewId only runs this insert: the detail row's own id is dropped and the catalogue id
        ' returned. Every number is set: 3 units, 30 theory and 15 practice periods, elective,
        ' kyThu as the term and nhomChung as the shared group (0 for none).
        NewId("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, STT_mon, Ky_thu, So_hoc_trinh, Ly_thuyet, Thuc_hanh, Bai_tap, Bai_tap_lon, Tu_hoc, Tu_chon, " &
              "Kien_thuc, Nhom_tu_chon, Nhom_tu_chon_chung, So_hoc_trinh_tien_quyet, So_hoc_trinh_ly_thuyet, So_hoc_trinh_thuc_hanh, He_so) VALUES (" & idDt & ", " & idMon & ", 1, " &
              kyThu & ", 3, 30, 15, 0, 0, 0, 1, 1, 0, " & nhomChung & ", 0, 2, 1, 1)")
        Return idMon
    End Function

    Private Shared Sub RemoveCurriculum(idDt As Integer)
        ' Catalogue subjects go first, through a subquery over the detail rows, which must still
        ' exist for the subquery to find them.
        Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon IN (SELECT ID_mon FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = " & idDt & ")")
        Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = " & idDt)
        Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & idDt)
    End Sub

    <Fact>
    Public Sub GanHocPhan_LinksTheTickedSubjects_AndPrintsTheFrame()
        ' A speciality with a narrow speciality under it, and a curriculum with KF-M1 in term 1
        ' and KF-M2 in term 3.
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'CN khung')")
        Dim idHep = NewId("INSERT INTO dmChuyenNganhHep (Chuyen_nganh_hep, ID_chuyen_nganh) VALUES (N'Hẹp thử', " & idCn & ")")
        Dim idDt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_he) VALUES (0)")
        Subject(idDt, "KF-M1", 1, 0)
        Subject(idDt, "KF-M2", 3, 0)
        ' Filled by the callback while the by-year print form is open.
        Dim byYear As New List(Of String)
        Try
            Assert.True(Program.SignIn("admin"))
            ' ModalForms calls the lambda for each modal form that opens: the link form itself,
            ' then each print form it opens in turn.
            Using m As New ModalForms(
                Sub(f)
                    ' The by-year print form's first grid is read row by row while the form is
                    ' still open.
                    If TypeOf f Is lorlaVia_InChuongTrinhNamHoc Then
                        For Each r As DataGridViewRow In f.Controls.OfType(Of DataGridView)().First().Rows
                            byYear.Add(r.Cells("Nam_thu").Value & ":" & r.Cells("Ky_hieu").Value)
                        Next
                    End If
                    Dim frm = TryCast(f, lorlaVia_KhungChuongTrinhDaoTao_GanHocPhan_ChoChuyenNganh)
                    ' Any other form gets no further action here.
                    If frm Is Nothing Then Return
                    ' With the narrow speciality picked, only KF-M2 is ticked as Mon_chuyen_nganh;
                    ' the form then saves and prints by term and by year.
                    frm.cmbID_chuyen_nganh_hep.SelectedValue = idHep
                    Dim view = frm.grvCTDTChiTiet
                    For h As Integer = 0 To view.RowCount - 1
                        If CStr(view.GetRowCellValue(h, "Ky_hieu")) = "KF-M2" Then view.SetRowCellValue(h, "Mon_chuyen_nganh", True)
                    Next
                    frm.cmdCapNhat.PerformClick()
                    frm.print_Ky.PerformClick()
                    frm.print_Nam.PerformClick()
                End Sub)
                Using frm As New lorlaVia_KhungChuongTrinhDaoTao_GanHocPhan_ChoChuyenNganh()
                    ' ShowDialog blocks until the form closes, so the callback has done its work
                    ' before the asserts run.
                    frm.ShowDialog(New ChuongTrinhDaoTao_Bussines(idDt), idCn, idDt, "Hệ thử", "CN khung", 47)
                End Using
                ' m.Seen holds the boxes' texts and m.Texts the printed texts; both subjects are
                ' printed although only KF-M2 is linked.
                Assert.Contains(m.Seen, Function(s) s.Contains("Cập nhật thành công"))
                Assert.Contains("KF-M1", m.Texts)
                Assert.Contains("KF-M2", m.Texts)
            End Using
            ' Terms 1 and 3 print as years 1 and 2.
            Assert.Equal({"1:KF-M1", "2:KF-M2"}, byYear.ToArray())
            ' The link table holds curriculum detail ids, so the join goes through the detail row
            ' to the catalogue for the symbols.
            Dim linked = Connect.SelectTable("SELECT dm.Ky_hieu FROM PLAN_ChuyenNganhHep_Mon h JOIN PLAN_ChuongTrinhDaoTaoChiTiet ct ON ct.ID_dt_mon = h.ID_mon_dt " &
                                             "JOIN dmMonHoc dm ON dm.ID_mon = ct.ID_mon WHERE h.ID_chuyen_nganh_hep = " & idHep)
            Assert.Equal({"KF-M2"}, linked.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToArray())
        Finally
            ' Links first, then the curriculum, then the narrow speciality before its speciality.
            Connect.Execute("DELETE FROM PLAN_ChuyenNganhHep_Mon WHERE ID_chuyen_nganh_hep = " & idHep)
            RemoveCurriculum(idDt)
            Connect.Execute("DELETE FROM dmChuyenNganhHep WHERE ID_chuyen_nganh_hep = " & idHep)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
        End Try
    End Sub

    <Fact>
    Public Sub NhomTuChonChung_SavesHowManyGroupsAreChosen_AndRemovesTheGroup()
        Dim idDt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_he) VALUES (0)")
        ' KF-C1 and KF-C2 share group 4; KF-C3 has no shared group and must stay out of it.
        Subject(idDt, "KF-C1", 5, 4)
        Subject(idDt, "KF-C2", 5, 4)
        Subject(idDt, "KF-C3", 5, 0)
        Dim grouped As New List(Of String), saved As Integer = -1
        Try
            Assert.True(Program.SignIn("admin"))
            Using m As New ModalForms(
                Sub(f)
                    Dim frm = TryCast(f, lorlaVia_KhungChuongTrinhDaoTao_NhomTuChonChung)
                    If frm Is Nothing Then Return
                    ' Picking group 4 must show "2", with KF-C1 and KF-C2 carrying it; the saved
                    ' row is looked up below with that same 2 as So_nhom_tu_chon.
                    frm.cmbNhom_tu_chon_chung.SelectedValue = 4
                    Assert.Equal("2", frm.txtSo_nhom_tu_chon_chung.Text)
                    ' One group is to be registered; Add saves that with the group's subjects.
                    frm.txtSo_nhom_tu_chon_dang_ky.Text = "1"
                    frm.cmdAdd.PerformClick()
                    Dim view = frm.grvHocPhanChon
                    grouped.AddRange(Enumerable.Range(0, view.RowCount).Select(Function(h) CStr(view.GetRowCellValue(h, "Ky_hieu"))))
                    ' Read between Add and Remove, since Remove deletes the row again before the
                    ' dialog closes.
                    saved = CInt(Connect.ExecuteScalar("SELECT So_nhom_tu_chon_dang_ky FROM PLAN_ChuongTrinhDaoTaoNhomTuChonChung WHERE ID_dt = " & idDt & " AND Nhom_tu_chon_chung = 4 AND So_nhom_tu_chon = 2"))
                    frm.cmdRemove.PerformClick()
                End Sub)
                Using frm As New lorlaVia_KhungChuongTrinhDaoTao_NhomTuChonChung()
                    frm.ShowDialog(idDt)
                End Using
            End Using
            Assert.Equal(1, saved)
            ' Sorted, as the test does not fix the grid's row order.
            Assert.Equal({"KF-C1", "KF-C2"}, grouped.OrderBy(Function(x) x).ToArray())
            ' After Remove no group row is left for the curriculum.
            Assert.Equal(0, Connect.SelectTable("SELECT ID_dt FROM PLAN_ChuongTrinhDaoTaoNhomTuChonChung WHERE ID_dt = " & idDt).Rows.Count)
        Finally
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoNhomTuChonChung WHERE ID_dt = " & idDt)
            RemoveCurriculum(idDt)
        End Try
    End Sub

    ''' <summary>Presses the button of a grid row's button cell, as a click on it does.</summary>
    Private Shared Sub PressCell(view As DevExpress.XtraGrid.Views.Grid.GridView, handle As Integer, column As DevExpress.XtraGrid.Columns.GridColumn)
        ' Focusing the row and column first makes ShowEditor open that cell's in-place editor,
        ' whose first Button child is pressed; if no editor opens, ActiveEditor is Nothing and the
        ' call throws.
        view.FocusedRowHandle = handle
        view.FocusedColumn = column
        view.ShowEditor()
        view.ActiveEditor.Controls.OfType(Of Button)().First().PerformClick()
    End Sub

    Private Shared Function RowOf(view As DevExpress.XtraGrid.Views.Grid.GridView, field As String, value As String) As Integer
        ' Convert.ToString turns Nothing and DBNull into "", so an empty cell never matches a
        ' non-empty value; with no match DefaultIfEmpty yields -1, which the tests also use to
        ' show a row is gone.
        Return Enumerable.Range(0, view.RowCount).Where(Function(h) Convert.ToString(view.GetRowCellValue(h, field)) = value).DefaultIfEmpty(-1).First()
    End Function

    ''' <summary>Types the file name into a save dialog and presses Save (other forms are left alone).</summary>
    Private Shared Sub SaveAs(f As Form, file As String)
        ' Each direct child and its own children make one list; controls nested deeper are not
        ' searched.
        Dim all = f.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(c.Controls.Cast(Of Control)())).ToList()
        ' A save dialog is told apart by an editable (DropDown) combo box; a form without one
        ' returns untouched.
        Dim box = all.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
        If box Is Nothing Then Return
        box.Text = file
        ' The "&" of an access key is dropped before the text is compared with "Save"; First
        ' throws if no such button exists.
        all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
    End Sub

    <Fact>
    Public Sub MonTuongDuong_AddsEditsAndDeletesAnEquivalence()
        ' Two subjects worth 3 and 2 units, so the equivalent's units can be read back.
        Dim m1 = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, So_hoc_trinh) VALUES (N'TD-M1', N'Môn cũ', 3)")
        Dim m2 = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, So_hoc_trinh) VALUES (N'TD-M2', N'Môn mới', 2)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_MonTuongDuong_DanhSach()
                frm.Show()
                Dim view = frm.grvDanhSach
                ' The item dialog gets TD-M1 and its equivalent TD-M2, then saves.
                Using m As New ModalForms(Sub(f)
                                              Dim item = TryCast(f, lorlaVia_MonTuongDuong_Item)
                                              If item Is Nothing Then Return
                                              item.luID_mon1.EditValue = m1
                                              item.luID_mon_tuong_duong1.EditValue = m2
                                              item.btnLuu.PerformClick()
                                          End Sub)
                    ' The button of GridColumn9 on the first row opens the item dialog the
                    ' callback fills.
                    PressCell(view, 0, frm.GridColumn9)
                    Assert.Contains(m.Seen, Function(s) s.Contains("Thành công"))
                End Using
                ' The row is found again by symbol after the save reloads the grid.
                Dim h = RowOf(view, "Ky_hieu1", "TD-M1")
                Assert.Equal("TD-M2", view.GetRowCellValue(h, "Ky_hieu3"))
                ' 2 is TD-M2's So_hoc_trinh, shown as the equivalent's credits.
                Assert.Equal(2.0, CDbl(view.GetRowCellValue(h, "So_tin_chi_tuong_duong1")))
                Using m As New ModalForms(Sub(f)
                                              Dim item = TryCast(f, lorlaVia_MonTuongDuong_Item)
                                              If item Is Nothing Then Return
                                              ' Only the ratio changes, to 40, before saving.
                                              item.nrTy_le_tuong_duong1.Value = 40
                                              item.btnLuu.PerformClick()
                                          End Sub)
                    ' The button of GridColumn10 on that row opens the same dialog on the pair.
                    PressCell(view, h, frm.GridColumn10)
                End Using
                ' Looked up again, since the edit reloads the grid.
                h = RowOf(view, "Ky_hieu1", "TD-M1")
                Assert.Equal(40.0, CDbl(view.GetRowCellValue(h, "Ty_le_tuong_duong1")))
                ' No form callback; "Yes" answers the delete confirmation.
                Using m As New ModalForms(Nothing, "Yes")
                    PressCell(view, h, frm.GridColumn11)
                End Using
                ' RowOf gives -1: the pair is gone from the grid, and from the table below.
                Assert.Equal(-1, RowOf(view, "Ky_hieu1", "TD-M1"))
            End Using
            Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM dmMonHocTuongDuong WHERE ID_mon1 = " & m1)))
        Finally
            Connect.Execute("DELETE FROM dmMonHocTuongDuong WHERE ID_mon1 = " & m1)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon IN (" & m1 & ", " & m2 & ")")
        End Try
    End Sub

    <Fact>
    Public Sub MonChaCon_AChildDroppedOnItsParent_IsListedWithItsShare_Edited_AndDeleted()
        ' Parent worth 4 units, child worth 2.
        Dim cha = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, So_hoc_trinh) VALUES (N'CC-CHA', N'Môn cha', 4)")
        Dim con = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, So_hoc_trinh) VALUES (N'CC-CON', N'Môn con', 2)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_MonChaCon_DanhSach()
                frm.Show()
                Dim view = frm.grvDanhSach
                Using m As New ModalForms(Sub(f)
                                              Dim item = TryCast(f, lorlaVia_MonChaCon_Item)
                                              If item Is Nothing Then Return
                                              item.luID_mon_cha.EditValue = cha
                                              ' The child's DataRow from the dialog's subject list
                                              ' is what the drop carries.
                                              Dim row = item.grvDanhSachMon.GetDataRow(RowOf(item.grvDanhSachMon, "Ky_hieu", "CC-CON"))
                                              ' Invoking the protected OnDragDrop through
                                              ' reflection raises the grid control's DragDrop
                                              ' handlers with a DataObject holding the row, as a
                                              ' real drop onto it would.
                                              GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(item.grcDanhSach,
                                                  {New DragEventArgs(New DataObject(row), 0, 10, 10, DragDropEffects.Move, DragDropEffects.Move)})
                                              ' The share of the new pair is set to 50 in the
                                              ' dialog's pair grid.
                                              item.grvDanhSach.SetRowCellValue(RowOf(item.grvDanhSach, "Ky_hieu_mon_con", "CC-CON"), "Ty_le", 50)
                                          End Sub)
                    ' The button of GridColumn6 on the first row opens the pair dialog.
                    PressCell(view, 0, frm.GridColumn6)
                End Using
                Dim h = RowOf(view, "Ky_hieu_mon_con", "CC-CON")
                Assert.Equal("CC-CHA", view.GetRowCellValue(h, "Ky_hieu_mon_cha"))
                Assert.Equal(50.0, CDbl(view.GetRowCellValue(h, "Ty_le")))
                ' 4 is CC-CHA's So_hoc_trinh, shown as the parent's credits.
                Assert.Equal(4.0, CDbl(view.GetRowCellValue(h, "So_tin_chi_mon_cha")))
                ' The edit button opens the same dialog on the focused pair: a share changed there is saved.
                Using m As New ModalForms(Sub(f) CType(f, lorlaVia_MonChaCon_Item).grvDanhSach.SetRowCellValue(0, "Ty_le", 60))
                    PressCell(view, h, frm.GridColumn8)
                End Using
                h = RowOf(view, "Ky_hieu_mon_con", "CC-CON")
                Assert.Equal(60.0, CDbl(view.GetRowCellValue(h, "Ty_le")))
                Using m As New ModalForms(Nothing, "Yes")
                    ' The button of GridColumn7 deletes, with "Yes" answering the confirmation.
                    PressCell(view, h, frm.GridColumn7)
                End Using
                Assert.Equal(-1, RowOf(view, "Ky_hieu_mon_con", "CC-CON"))
            End Using
            Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM MARK_MonChaCon WHERE ID_mon_cha = " & cha)))
        Finally
            Connect.Execute("DELETE FROM MARK_MonChaCon WHERE ID_mon_cha = " & cha)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon IN (" & cha & ", " & con & ")")
        End Try
    End Sub

    <Fact>
    Public Sub KiemTraRangBuocMon_FindsASubjectInTheStudentsCurriculumOrAsAnEquivalent()
        Dim idSv As String = "00000000-0000-0000-0000-0000000000f1"
        Dim idDt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_he) VALUES (0)")
        ' RB-M1 is in the curriculum, RB-M2 only its equivalent, RB-M3 neither.
        Dim m1 = Subject(idDt, "RB-M1", 1, 0)
        Dim m2 = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'RB-M2', N'Môn tương đương')")
        Dim m3 = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'RB-M3', N'Môn ngoài')")
        Connect.Execute("INSERT INTO dmMonHocTuongDuong (ID_mon1, ID_mon_tuong_duong1) VALUES (" & m1 & ", " & m2 & ")")
        ' The class points at the curriculum, and the student is listed in that class.
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_dt, Khoa_hoc) VALUES (N'RB-LOP', " & idDt & ", 47)")
        Connect.Execute("INSERT INTO STU_HoSoSinhVien (ID_sv, Ma_sv, Ho_ten) VALUES (N'" & idSv & "', N'RB-SV1', N'Sinh viên thử')")
        Connect.Execute("INSERT INTO STU_DanhSach (ID_sv, ID_lop, Trang_thai) VALUES (N'" & idSv & "', " & idLop & ", 0)")
        ' OnKeyDown is protected; calling it through reflection raises the box's KeyDown handlers
        ' as a pressed Enter would.
        Dim enter = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_KiemTraRangBuocMon(), answer As New Dialogs()
                frm.Show()
                frm.txtMa_sv.Text = "RB-SV1"
                enter.Invoke(frm.txtMa_sv, {New KeyEventArgs(Keys.Enter)})
                ' The student's code resolves to name and class.
                Assert.StartsWith("Sinh viên thử - RB-LOP", frm.lbThongTinSinhVien.Text)
                frm.txtKy_hieu.Text = "RB-M2"
                enter.Invoke(frm.txtKy_hieu, {New KeyEventArgs(Keys.Enter)})
                frm.btnKiemTra.PerformClick()
                ' RB-M2 passes through its equivalence, and the grid lists it together with RB-M1.
                Assert.Contains("Phạm vi môn học: Hợp lệ", frm.lstThongTin.Items.Cast(Of String)())
                Dim view = frm.grvDanhSach
                Assert.Equal({"RB-M1", "RB-M2"}, Enumerable.Range(0, view.RowCount).Select(Function(h) CStr(view.GetRowCellValue(h, "Ky_hieu"))).OrderBy(Function(x) x).ToArray())
                frm.txtKy_hieu.Text = "RB-M3"
                enter.Invoke(frm.txtKy_hieu, {New KeyEventArgs(Keys.Enter)})
                frm.btnKiemTra.PerformClick()
                ' RB-M3, outside the curriculum and with no equivalence, gets the other result.
                Assert.Contains("Phạm vi môn học: Không tìm thấy", frm.lstThongTin.Items.Cast(Of String)())
                ' No box was shown during either check.
                Assert.Empty(answer.Seen)
            End Using
        Finally
            Connect.Execute("DELETE FROM STU_DanhSach WHERE ID_sv = N'" & idSv & "'")
            Connect.Execute("DELETE FROM STU_HoSoSinhVien WHERE ID_sv = N'" & idSv & "'")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmMonHocTuongDuong WHERE ID_mon1 = " & m1)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon IN (" & m2 & ", " & m3 & ")")
            RemoveCurriculum(idDt)
        End Try
    End Sub

    <Fact>
    Public Sub KiemTraRangBuocHocPhan_ListsARegistrationWithoutItsCoRequisite_ExportsAndCancelsIt()
        Dim idSv As String = "00000000-0000-0000-0000-0000000000f2"
        ' Two years ahead, labelled "y-(y+1)".
        Dim namHoc As String = (Date.Today.Year + 2) & "-" & (Date.Today.Year + 3)
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ RB')")
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'CN RB')")
        Dim idDt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_he) VALUES (" & idHe & ")")
        Dim m1 = Subject(idDt, "HP-M1", 1, 0)
        Dim m2 = Subject(idDt, "HP-M2", 1, 0)
        ' HP-M2 has a type 3 rule on HP-M1; the student registers HP-M2 but not HP-M1, so the
        ' check lists that registration with "Môn HP-M1" as the reason.
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoRangBuoc (ID_dt, ID_mon, ID_mon_rb, Loai_rang_buoc) VALUES (" & idDt & ", " & m2 & ", " & m1 & ", 3)")
        ' HP-M3 asks HP-M1's average to reach the minimum of 5, which 4.6 falls short of
        Dim m3 = Subject(idDt, "HP-M3", 1, 0)
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoRangBuoc (ID_dt, ID_mon, ID_mon_rb, Loai_rang_buoc) VALUES (" & idDt & ", " & m3 & ", " & m1 & ", 1)")
        ' The minimum average is set through the system parameter; the Finally writes 0 back.
        Connect.Execute("UPDATE dmThamSoHeThong SET Gia_tri = N'5' WHERE ID_tham_so = N'TBCMH_Min_dang_ky' AND ID_ph = 13")
        ' HP-M1's mark for the student: a first attempt at 4.6, under the minimum of 5.
        Dim diem = NewId("INSERT INTO MARK_Diem_TC (ID_dt, ID_mon, ID_sv) VALUES (" & idDt & ", " & m1 & ", N'" & idSv & "')")
        Connect.Execute("INSERT INTO MARK_DiemThi_TC (ID_diem, TBCMH, Lan_thi) VALUES (" & diem & ", 4.6, 1)")
        ' The class ties the student to the curriculum, its system and speciality.
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc, ID_chuyen_nganh, ID_khoa, ID_dt, Nien_khoa, Ra_truong) VALUES (N'HP-K1', " & idHe & ", 1, " & idCn & ", 0, " & idDt & ", N'2024-2028', 0)")
        Connect.Execute("INSERT INTO STU_HoSoSinhVien (ID_sv, Ma_sv, Ho_ten) VALUES (N'" & idSv & "', N'HP-SV1', N'Sinh viên ràng buộc')")
        Connect.Execute("INSERT INTO STU_DanhSach (ID_sv, ID_lop, Trang_thai) VALUES (N'" & idSv & "', " & idLop & ", 0)")
        ' A round in term 1 of the year, with HP-M2 and HP-M3 each offered as one credit class.
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot) VALUES (1, N'" & namHoc & "', 1)")
        Dim monTc = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky, So_tin_chi) VALUES (" & m2 & ", " & ky & ", 3)")
        Dim lopTc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp) VALUES (" & monTc & ", N'HP-M2-01')")
        Dim monTc3 = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky, So_tin_chi) VALUES (" & m3 & ", " & ky & ", 3)")
        Dim lopTc3 = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp) VALUES (" & monTc3 & ", N'HP-M3-01')")
        ' The student registers both credit classes, neither cancelled.
        Connect.Execute("INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc) VALUES (N'" & idSv & "', " & lopTc & "), (N'" & idSv & "', " & lopTc3 & ")")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "F-RangBuoc.xlsx")
            ' SaveAs runs for each modal form but acts only on a save dialog; "Yes" answers the
            ' confirmations.
            Using frm As New lorlaVia_KiemTraRangBuocHocPhan(), answer As New ModalForms(
Sub(f) SaveAs(f, file), "Yes")
                frm.Show()
                ' FindNode returns the class's node from any depth of the tree.
                frm.trvLop.trvLop.SelectedNode = FindNode(frm.trvLop.trvLop.Nodes, "HP-K1")
                frm.cmbHoc_ky.SelectedIndex = 0
                frm.cmbNam_hoc.SelectedValue = namHoc
                frm.cmdThongKe.PerformClick()
                Assert.Contains(answer.Seen, Function(x) x.Contains("Đã kiểm tra xong"))
                Dim rows = CType(frm.grdLopTinChi.DataSource, DataView)
                ' Worked rows: HP-M2 is listed for the missing HP-M1, and HP-M3 for HP-M1's 4.6
                ' under the minimum 5.
                Assert.Equal(2, rows.Count)
                Assert.Equal({"HP-SV1", "HP-M2", "Môn HP-M1"}, {rows(0)("Ma_sv"), rows(0)("Ky_hieu"), rows(0)("Ly_do")})
                Assert.Equal({"HP-M3", "Môn HP-M1 phải có điểm TBCMH >=5"}, {rows(1)("Ky_hieu"), rows(1)("Ly_do")})
                frm.cmdExportExcel.PerformClick()
                Using pkg As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                    ' The export's cell at row 2, column 2 holds the first row's student code.
                    Assert.Equal("HP-SV1", pkg.Workbook.Worksheets(1).Cells(2, 2).Text)
                End Using
                ' Every row ticked, then the registrations are cancelled.
                frm.chkAll.Checked = True
                frm.cmdHuyDangKy.PerformClick()
            End Using
            Assert.True(CBool(Connect.ExecuteScalar("SELECT Huy_dang_ky FROM STU_DanhSachLopTinChi WHERE ID_sv = N'" & idSv & "'")))
            IO.File.Delete(file)
        Finally
            Connect.Execute("DELETE FROM STU_DanhSachLopTinChi WHERE ID_sv = N'" & idSv & "'")
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc IN (" & lopTc & ", " & lopTc3 & ")")
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc IN (" & monTc & ", " & monTc3 & ")")
            ' Two statements in one batch: the attempt's row goes before the mark row it points
            ' to.
            Connect.Execute("DELETE FROM MARK_DiemThi_TC WHERE ID_diem = " & diem & vbCrLf & "DELETE FROM MARK_Diem_TC WHERE ID_diem = " & diem)
            Connect.Execute("UPDATE dmThamSoHeThong SET Gia_tri = N'0' WHERE ID_tham_so = N'TBCMH_Min_dang_ky' AND ID_ph = 13")
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM STU_DanhSach WHERE ID_sv = N'" & idSv & "'")
            Connect.Execute("DELETE FROM STU_HoSoSinhVien WHERE ID_sv = N'" & idSv & "'")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoRangBuoc WHERE ID_dt = " & idDt)
            RemoveCurriculum(idDt)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
        End Try
    End Sub

    ''' <summary>
    ''' Depth first, each node before its children: the first node whose text matches exactly wins,
    ''' and Nothing comes back when none does.
    ''' </summary>
    Private Shared Function FindNode(nodes As TreeNodeCollection, text As String) As TreeNode
        For Each n As TreeNode In nodes
            If n.Text = text Then Return n
            Dim found = FindNode(n.Nodes, text)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub PhamViDangKyHocPhan_OpensTickedSubjectsToTheClass_AndRemovesThem()
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ PV')")
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'CN PV')")
        Dim idDt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_he) VALUES (" & idHe & ")")
        ' Two subjects, in terms 1 and 2.
        Subject(idDt, "PV-M1", 1, 0)
        Subject(idDt, "PV-M2", 2, 0)
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc, ID_chuyen_nganh, ID_khoa, ID_dt, Nien_khoa, Ra_truong) VALUES (N'PV-K1', " & idHe & ", 1, " & idCn & ", 0, " & idDt & ", N'2024-2028', 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_PhamViDangKyHocPhan(), answer As New Dialogs()
                frm.Show()
                frm.trvLop.trvLop.SelectedNode = FindNode(frm.trvLop.trvLop.Nodes, "PV-K1")
                Dim view = frm.grvHocPhan, chosen = frm.grvHocPhanChon
                ' Both curriculum subjects are offered for the class.
                Assert.Equal(2, view.RowCount)
                view.SetRowCellValue(RowOf(view, "Ky_hieu", "PV-M1"), "Chon", True)
                ' Add moves the ticked subject to the chosen grid and stores a scope row for the
                ' class.
                frm.cmdAdd.PerformClick()
                Assert.Equal("PV-M1", chosen.GetRowCellValue(0, "Ky_hieu"))
                Assert.Equal("PV-M1", Connect.ExecuteScalar("SELECT dm.Ky_hieu FROM PLAN_PhamViDangKyHocPhan_TC h JOIN dmMonHoc dm ON dm.ID_mon = h.ID_mon WHERE h.ID_lop = " & idLop))
                chosen.SetRowCellValue(0, "Chon", True)
                ' Ticked in the chosen grid, the subject is removed from grid and table.
                frm.cmdRemove.PerformClick()
                Assert.Equal(0, chosen.RowCount)
                Assert.Empty(answer.Seen)
            End Using
            Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_PhamViDangKyHocPhan_TC WHERE ID_lop = " & idLop)))
        Finally
            Connect.Execute("DELETE FROM PLAN_PhamViDangKyHocPhan_TC WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            RemoveCurriculum(idDt)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
        End Try
    End Sub

    <Fact>
    Public Sub KeHoachMonChiTietLienThong_ShowsTheTickedClassesPlans_WeekByWeek()
        ' No curriculum here: the class's plan row holds 30 theory and 10 practice periods, and
        ' one detail row gives a single week 4 theory and 2 practice periods.
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ LT')")
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'CN LT')")
        Dim idKhoa = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'Khoa LT')")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc, ID_chuyen_nganh, ID_khoa, Ra_truong) VALUES (N'LT-K1', " & idHe & ", 1, " & idCn & ", " & idKhoa & ", 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'LT-M1', N'Môn liên thông')")
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Ly_thuyet, Thuc_hanh) VALUES (" & idLop & ", " & idMon & ", 0, 30, 10)")
        Connect.Execute("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, Tu_ngay, Den_ngay, So_tiet_ly_thuyet, So_tiet_thuc_hanh) VALUES (" & idKhMon & ", 0, '2030-03-11', '2030-03-17', 4, 2)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_KeHoachMonChiTietLienThong(), answer As New Dialogs()
                frm.Show()
                ' Classes are ticked in the popup's view, so the popup is opened before selecting
                ' and closed after.
                frm.luLop.ShowPopup()
                Dim classes = frm.luLop.Properties.View
                classes.SelectRow(RowOf(classes, "Ten_lop", "LT-K1"))
                frm.luLop.ClosePopup()
                frm.dtpTuNgay.Value = New Date(2030, 3, 4)
                ' Worked weeks: the range covers three Monday-to-Sunday weeks and the detail row's
                ' week is the second, so T.2 holds "4/2" (theory/practice) and T.1 and T.3 are
                ' empty.
                frm.dtpDenNgay.Value = New Date(2030, 3, 24)
                frm.btnTai.PerformClick()
                Dim view = frm.grvDanhSach
                Dim h = RowOf(view, "Ky_hieu", "LT-M1")
                Assert.Equal({"", "4/2", ""}, {"T.1", "T.2", "T.3"}.Select(Function(c) Convert.ToString(view.GetRowCellValue(h, c))).ToArray())
                ' 30 planned theory periods less that week's 4 leave 26.
                Assert.Equal(26.0, CDbl(view.GetRowCellValue(h, "Ly_thuyet_con_lai")))
                Assert.Empty(answer.Seen)
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & idKhoa)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
        End Try
    End Sub

    ' A range that starts on a Sunday: that Sunday is week 1 alone, and the plan of the Monday-to-Sunday week after it shows
    ' in week 2.
    <Fact>
    Public Sub KeHoachMonChiTietLienThong_RangeFromASunday_MakesThatSundayWeek1()
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ LTS')")
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'CN LTS')")
        Dim idKhoa = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'Khoa LTS')")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc, ID_chuyen_nganh, ID_khoa, Ra_truong) VALUES (N'LTS-K1', " & idHe & ", 1, " & idCn & ", " & idKhoa & ", 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'LTS-M1', N'Môn liên thông CN')")
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Ly_thuyet, Thuc_hanh) VALUES (" & idLop & ", " & idMon & ", 0, 30, 10)")
        Connect.Execute("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, Tu_ngay, Den_ngay, So_tiet_ly_thuyet, So_tiet_thuc_hanh) VALUES (" & idKhMon & ", 0, '2030-03-11', '2030-03-17', 4, 2)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_KeHoachMonChiTietLienThong(), answer As New Dialogs()
                frm.Show()
                frm.luLop.ShowPopup()
                Dim classes = frm.luLop.Properties.View
                classes.SelectRow(RowOf(classes, "Ten_lop", "LTS-K1"))
                frm.luLop.ClosePopup()
                ' Same data as the test before; only the range's start moves, to the day before
                ' the detail week's Monday, and the detail week still lands in T.2.
                frm.dtpTuNgay.Value = New Date(2030, 3, 10)
                frm.dtpDenNgay.Value = New Date(2030, 3, 24)
                frm.btnTai.PerformClick()
                Dim view = frm.grvDanhSach
                Dim h = RowOf(view, "Ky_hieu", "LTS-M1")
                Assert.Equal({"", "4/2", ""}, {"T.1", "T.2", "T.3"}.Select(Function(c) Convert.ToString(view.GetRowCellValue(h, c))).ToArray())
                Assert.Empty(answer.Seen)
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & idKhoa)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
        End Try
    End Sub

    ' With a major picked in the tree, the ticked subject is opened to each of its classes; its rows ticked, it is removed from each again.
    <Fact>
    Public Sub PhamViDangKyHocPhan_ForTheClassesOfAMajor_RemovesTheTickedSubjectFromEachClass()
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ PW')")
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'CN PW')")
        Dim idDt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_he) VALUES (" & idHe & ")")
        Subject(idDt, "PW-M1", 1, 0)
        ' ToArray runs the inserts once, now; a lazy Select alone would insert again each time
        ' lops was enumerated.
        Dim lops = {"PW-K1", "PW-K2"}.Select(Function(n) NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc, ID_chuyen_nganh, ID_khoa, ID_dt, Nien_khoa, Ra_truong) VALUES (N'" & n & "', " & idHe & ", 1, " & idCn & ", 0, " & idDt & ", N'2024-2028', 0)")).ToArray()
        ' One clause for both classes, reused by the checks and the cleanup.
        Dim ofLops = " WHERE ID_lop IN (" & String.Join(",", lops) & ")"
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_PhamViDangKyHocPhan(), answer As New Dialogs()
                frm.Show()
                ' The major's node, picked by the text the tree gives it.
                frm.trvLop.trvLop.SelectedNode = FindNode(frm.trvLop.trvLop.Nodes, "C.Ngành: CN PW")
                frm.grvHocPhan.SetRowCellValue(RowOf(frm.grvHocPhan, "Ky_hieu", "PW-M1"), "Chon", True)
                frm.cmdAdd.PerformClick()
                ' One scope row for each of the two classes.
                Assert.Equal(2, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_PhamViDangKyHocPhan_TC" & ofLops)))
                ' optAll2 is checked before Remove; afterwards neither the chosen grid nor the
                ' table holds a row for either class.
                frm.optAll2.Checked = True
                frm.cmdRemove.PerformClick()
                Assert.Equal(0, frm.grvHocPhanChon.RowCount)
                Assert.Empty(answer.Seen)
            End Using
            Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_PhamViDangKyHocPhan_TC" & ofLops)))
        Finally
            Connect.Execute("DELETE FROM PLAN_PhamViDangKyHocPhan_TC" & ofLops)
            ' The classes go through the same clause.
            Connect.Execute("DELETE FROM STU_Lop" & ofLops)
            RemoveCurriculum(idDt)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
        End Try
    End Sub
End Class
