' UI tests that drive the planning screens against a live database through Connect. Each test
' inserts its own rows, mostly through NewId, then signs in as admin. It works the form by setting
' editor values and calling PerformClick, and answers the modal dialogs that open through a
' handler given to PlanTests.OnModal. It then checks grid state and table contents, and a Finally
' block deletes what it inserted. The Collection("Program") attribute makes xUnit run these tests
' one at a time with the others in that collection, since all of them write to the same database.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' The year plan's selection and week shift, the subject-plan screen's view and settings toggles.
<Collection("Program")>
Public Class KeHoachYearPlanTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ' The year plan filtered on a level: "Chọn tất cả" ticks its classes only; the week shift then moves the sessions of
    ' their credit classes (copied ones: no room, no audience type) onto the class's teaching weeks of the term.
    <Fact>
    Public Sub LapKeHoachNam_TicksTheShownClasses_AndShiftsTheirSessionsToTheTeachingWeeks()
        ' Each test uses a different school-year string, so the term plans created and deleted by
        ' PlanTests don't overlap between tests.
        Const namHoc As String = "2050-2051"
        ' plan(0) is the value the open dialog selects, and plan(2) is the ID_kh_tuan that the
        ' year-plan rows are tied to.
        Dim plan = PlanTests.NewTermPlan(namHoc)
        ' The symbol inserted below needs plan type 1. The test creates that row with
        ' IDENTITY_INSERT only when it is absent, and the Finally block removes it only in that
        ' case, so a row that already existed is left alone.
        Dim hasType = CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM dmLoaiKeHoach WHERE ID_loai_ke_hoach = 1")) > 0
        If Not hasType Then Connect.Execute("SET IDENTITY_INSERT dmLoaiKeHoach ON INSERT INTO dmLoaiKeHoach (ID_loai_ke_hoach) VALUES (1) SET IDENTITY_INSERT dmLoaiKeHoach OFF")
        ' Two levels; class i is put in level i below, so filtering on hes(0) must show DC-LOP0
        ' and hide DC-LOP1.
        Dim hes = {"Hệ dịch A", "Hệ dịch B"}.Select(Function(t) NewId("INSERT INTO dmHe (Ten_he) VALUES (N'" & t & "')")).ToArray()
        Dim idKyHieu = NewId("INSERT INTO dmKeHoachKyHieu (Ky_hieu, Ten_ky_hieu, ID_loai_ke_hoach) VALUES (N'Ω', N'Học dịch', 1)")
        Dim lops = {0, 1}.Select(Function(i) NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc, Ra_truong) VALUES (N'DC-LOP" & i & "', " & hes(i) & ", 50, 0)")).ToArray()
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'DC-M1', N'Môn dịch tuần')")
        ' Registration term, round 1, running from 2090-09-01 to 2090-12-31. The shift dialog
        ' picks it through luDot.
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay) VALUES (1, N'" & namHoc & "', 1, '2090-09-01', '2090-12-31')")
        Dim monTc = NewId("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, Ky_hieu_lop_tc, ID_mon, So_tin_chi, He_so) VALUES (" & ky & ", N'DCM1', " & idMon & ", 2, 1)")
        ' For each class, this marks week plan(2) with the symbol, adds a credit class whose
        ' ID_lops is that class's id, and adds one scheduled session in week 1, dated 2090-09-04
        ' to 2090-09-10. The session ids are kept for the assertion and the cleanup.
        Dim sks = lops.Select(Function(l)
                                  Connect.Execute("INSERT INTO PLAN_KeHoachLop (ID_lop, ID_kh_tuan, ID_ky_hieu) VALUES (" & l & ", " & plan(2) & ", " & idKyHieu & ")")
                                  Dim tc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops, Huy_lop) VALUES (" & monTc & ", N'DCM1_" & l & "', N'" & l & "', 0)")
                                  Return NewId("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, ID_cb, Thu, Tiet, So_tiet, Loai_tiet, Da_xep_lich, Tu_tuan, Den_tuan, Tu_ngay, Den_ngay) VALUES (" & tc & ", 0, 2, 1, 3, 1, 1, 1, 1, '2090-09-04', '2090-09-10')")
                              End Function).ToArray()
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), notes As New List(Of String)
            ' The handler answers each dialog by its type. The open dialog gets plan(0) and is
            ' confirmed, and the shift dialog is loaded for round ky and saved.
            Using frm As New frmLapKeHoachNamList_New(),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       If TypeOf d Is frmKeHoachNamOpen_New Then
                                                           CType(d, frmKeHoachNamOpen_New).luNamHoc.EditValue = plan(0)
                                                           CType(d, frmKeHoachNamOpen_New).cmdOpen.PerformClick()
                                                       ElseIf TypeOf d Is lorlaVia_DichChuyenTuanTheoKeHoachNam Then
                                                           Dim s = CType(d, lorlaVia_DichChuyenTuanTheoKeHoachNam)
                                                           s.luDot.EditValue = ky
                                                           s.btnTai.PerformClick()
                                                           ' The rows the shift dialog listed, with their scan
                                                           ' notes, are recorded before saving. The test can
                                                           ' then check which classes were listed, not only
                                                           ' what ended up in the table.
                                                           notes.AddRange(CType(s.grcDanhSach.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Ten_lop")) & ": " & CStr(r("Ghi_chu_quet"))))
                                                           s.btnLuu.PerformClick()
                                                       End If
                                                   End Sub)
                ' The order matters here. The plan is opened first, then the level filter is set,
                ' and only then is "Chọn tất cả" ticked, so the tick has to respect the filter.
                frm.Show()
                frm.btnMoKeHoach.PerformClick()
                frm.luID_he.EditValue = hes(0)
                frm.chkCheckAll.Checked = True
                ' dv.Table holds every row, including those the filter hides, so this proves the
                ' hidden class stayed unticked. True.Equals treats DBNull and False alike as
                ' unticked.
                Dim dv = CType(frm.grvDanhSach.DataSource, DataView)
                Assert.Equal({"DC-LOP0"}, dv.Table.Rows.Cast(Of DataRow).Where(Function(r) True.Equals(r("Chon"))).Select(Function(r) CStr(r("Ten_lop"))))
                frm.btnChuanHoaDichChuyenTuan.PerformClick()
            End Using
            Assert.Equal({"DC-LOP0: Đã dịch"}, notes)
            ' OnModal's handler must have recorded exactly three entries in seen by the end of the
            ' flow.
            Assert.Equal(3, seen.Count)
            Dim moved = Connect.SelectTable("SELECT Tu_tuan, Den_tuan, Tu_ngay, Den_ngay FROM PLAN_SukiensTinChi_TC WHERE ID IN (" & String.Join(",", sks) & ") ORDER BY ID")
            ' Rows come back in ID order, so DC-LOP0's session is first. It moved from week 1 to
            ' week 2, with both dates pushed 7 days: 09-04 becomes 09-11 and 09-10 becomes 09-17.
            ' DC-LOP1's session is unchanged.
            Assert.Equal({"2-2 2090-09-11 2090-09-17", "1-1 2090-09-04 2090-09-10"}, moved.Rows.Cast(Of DataRow).Select(Function(r) r(0) & "-" & r(1) & " " & CDate(r(2)).ToString("yyyy-MM-dd") & " " & CDate(r(3)).ToString("yyyy-MM-dd")))
        Finally
            ' The cleanup runs even when an assertion fails. It deletes in reverse order of
            ' creation: sessions, credit classes, subject, term, then catalogue rows, classes and
            ' levels.
            Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID IN (" & String.Join(",", sks) & ")")
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_mon_tc = " & monTc)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & monTc)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachLop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            Connect.Execute("DELETE FROM dmKeHoachKyHieu WHERE ID_ky_hieu = " & idKyHieu)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he IN (" & String.Join(",", hes) & ")")
            If Not hasType Then Connect.Execute("DELETE FROM dmLoaiKeHoach WHERE ID_loai_ke_hoach = 1")
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub
    ' The subject-plan rows that the screen paints highlighted (its RowStyle handler), as "class/subject".
    Private Shared Function Highlighted(view As DevExpress.XtraGrid.Views.Grid.GridView) As String()
        ' OnRowStyle is a non-public instance method, so reflection calls it. That raises the
        ' form's RowStyle handler for each data row handle without any painting.
        Dim raise = GetType(DevExpress.XtraGrid.Views.Base.ColumnView).GetMethod("OnRowStyle", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return Enumerable.Range(0, view.DataRowCount).Where(Function(h)
                                                            ' Each handle gets a fresh AppearanceObject, so a
                                                            ' colour set for one row cannot carry over to the
                                                            ' next. A row counts only if the handler set
                                                            ' BackColor to SkyBlue.
                                                            Dim e As New DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs(h, New DevExpress.Utils.AppearanceObject())
                                                            raise.Invoke(view, {e})
                                                            ' The result is sorted so the assertions can compare
                                                            ' arrays whatever the grid order.
                                                            Return e.Appearance.BackColor = Color.SkyBlue
                                                        End Function).Select(Function(h) CStr(view.GetRowCellValue(h, "Ten_lop")) & "/" & CStr(view.GetRowCellValue(h, "Ky_hieu"))).OrderBy(Function(x) x).ToArray()
    End Function

    ' The term's subject plans highlighted: those that have a credit class in the chosen round, those with marks, those
    ' of a merged class; "Xoá bôi màu" takes the highlight away.
    <Fact>
    Public Sub KeHoachMonChiTiet_HighlightsThePlansWithACreditClass_WithMarks_OrMerged_AndClearsIt()
        Const namHoc As String = "2074-2075"
        Dim plan = PlanTests.NewTermPlan(namHoc)
        ' Data: classes A and B are merged into one group. Both take M1 under the merge, and A
        ' alone also takes M2.
        Dim lops = {"BM-A", "BM-B"}.Select(Function(t) NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'" & t & "', 74, 0)")).ToArray()
        Dim mons = {"BM-M1", "BM-M2"}.Select(Function(t) NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'" & t & "', N'Môn " & t & "')")).ToArray()
        Dim idGhep = NewId("INSERT INTO Plan_LopGhep (Ten_lop_ghep, ID_lops) VALUES (N'BM-A_BM-B', N'" & lops(0) & "," & lops(1) & "')")
        Dim kms = {NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, ID_lop_ghep) VALUES (" & lops(0) & ", " & mons(0) & ", 1, N'" & namHoc & "', 30, " & idGhep & ")"),
                   NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, ID_lop_ghep) VALUES (" & lops(1) & ", " & mons(0) & ", 1, N'" & namHoc & "', 30, " & idGhep & ")"),
                   NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet) VALUES (" & lops(0) & ", " & mons(1) & ", 1, N'" & namHoc & "', 30)")}
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_tuan, Den_tuan) VALUES (1, N'" & namHoc & "', 1, 1, 2)")
        Dim monTc = NewId("INSERT INTO PLAN_MonTinChi_TC (Ky_dang_ky, Ky_hieu_lop_tc, ID_mon, So_tin_chi, He_so) VALUES (" & ky & ", N'BMM1', " & mons(0) & ", 2, 1)")
        ' The credit class for M1 is linked only to A's M1 plan (kms(0)), so highlighting by
        ' credit class must pick BM-A/BM-M1 and not B's plan of the same subject.
        Connect.Execute("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops, ID_kh_mon, Huy_lop) VALUES (" & monTc & ", N'BMM1_A', N'" & lops(0) & "', " & kms(0) & ", 0)")
        ' The student in class A has a mark in M2, which makes A/M2 the single plan highlighted by
        ' marks.
        Connect.Execute("INSERT INTO STU_DanhSach (ID_sv, ID_lop) VALUES (N'BM-SV1', " & lops(0) & ")")
        Connect.Execute("INSERT INTO MARK_Diem_TC (ID_sv, ID_mon) VALUES (N'BM-SV1', " & mons(1) & ")")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), shown As New List(Of String())
            Using frm = PlanTests.OpenTermPlan(namHoc, seen)
                frm.luDot.EditValue = ky
                ' A clear is clicked between highlights, so each highlight starts from an
                ' unpainted grid. The even entries of shown must be empty, and the last highlight
                ' is not cleared.
                For Each bar In {frm.barBoiMauMonDaTaoLopTinChi, frm.barXoaBoiMau, frm.barBoiMauCacMonDaCoDiem, frm.barXoaBoiMau, frm.barBoiMauCacLopGhep}
                    bar.PerformClick()
                    shown.Add(Highlighted(frm.grvDanhSach))
                Next
            End Using
            Assert.Equal({"BM-A/BM-M1"}, shown(0))
            Assert.Empty(shown(1))
            Assert.Equal({"BM-A/BM-M2"}, shown(2))
            Assert.Empty(shown(3))
            Assert.Equal({"BM-A/BM-M1", "BM-B/BM-M1"}, shown(4))
        Finally
            Connect.Execute("DELETE FROM MARK_Diem_TC WHERE ID_sv = N'BM-SV1'")
            Connect.Execute("DELETE FROM STU_DanhSach WHERE ID_sv = N'BM-SV1'")
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_mon_tc = " & monTc)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & monTc)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon IN (" & String.Join(",", kms) & ")")
            Connect.Execute("DELETE FROM Plan_LopGhep WHERE ID_lop_ghep = " & idGhep)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon IN (" & String.Join(",", mons) & ")")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop IN (" & String.Join(",", lops) & ")")
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub
    ' The subject plans grouped by subject, then by class; the plan grid widened over the side panel and narrowed back;
    ' the side panel's lecturers: all of them, then only those of the focused subject's department.
    <Fact>
    Public Sub KeHoachMonChiTiet_GroupsThePlans_WidensTheGrid_AndListsTheSubjectsLecturers()
        Const namHoc As String = "2022-2023"
        Dim plan = PlanTests.NewTermPlan(namHoc)
        Dim idBm = NewId("INSERT INTO dmBoMon (Bo_mon) VALUES (N'BM xem')")
        ' GV1 belongs to the subject's department and GV2 to none. Only rows with the XV- prefix
        ' are compared, so other lecturers in the database don't affect the result.
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, ID_bm, Active) VALUES (N'XV-GV1', N'XV-GV1', N'GV bộ môn', " & idBm & ", 1), (N'XV-GV2', N'XV-GV2', N'GV khác', NULL, 1)")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'XV-LOP', 22, 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, ID_bm) VALUES (N'XV-M1', N'Môn xem', " & idBm & ")")
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 30)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), groups As New List(Of String), lecturers As New List(Of String)
            Using frm = PlanTests.OpenTermPlan(namHoc, seen)
                Dim view = frm.grvDanhSach
                For Each bar In {frm.btnGroupTheoMon, frm.btnGroupTheoLop}
                    bar.PerformClick()
                    ' Each entry holds all the grouped field names. A single name after the second
                    ' click shows that grouping by class replaces grouping by subject instead of
                    ' nesting under it.
                    groups.Add(String.Join(",", view.GroupedColumns.Select(Function(c) c.FieldName)))
                Next
                ' btnFull hides the side panel and btnSmall brings it back.
                frm.btnFull.PerformClick()
                Assert.False(frm.SplitContainerControl1.Panel2.Visible)
                frm.btnSmall.PerformClick()
                Assert.True(frm.SplitContainerControl1.Panel2.Visible)
                ' Focusing the test's plan makes the department filter follow its subject. Single
                ' throws if the row is missing or appears twice.
                view.FocusedRowHandle = Enumerable.Range(0, view.DataRowCount).Single(Function(h) CInt(view.GetRowCellValue(h, "ID_kh_mon")) = idKhMon)
                ' With the switch off, both XV- lecturers are listed. With it on, only GV1 from
                ' the subject's department remains.
                For Each own In {False, True}
                    frm.chkGiaoVien.Checked = own
                    lecturers.Add(String.Join(",", CType(frm.grcGiaoVien.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Ma_cb"))).Where(Function(m) m.StartsWith("XV-")).OrderBy(Function(m) m)))
                Next
            End Using
            Assert.Equal({"Ky_hieu", "Ten_lop"}, groups)
            Assert.Equal({"XV-GV1,XV-GV2", "XV-GV1"}, lecturers)
        Finally
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb IN (N'XV-GV1', N'XV-GV2')")
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & idBm)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub
    ' The catalogue row (of danhMuc) whose field is value, dragged into the chosen list (danhSach) of a set-up dialog; then
    ' the dialog's save button.
    Private Shared Sub DropAndSave(danhMuc As DevExpress.XtraGrid.Views.Grid.GridView, danhSach As Control, save As DevExpress.XtraEditors.SimpleButton, field As String, value As String)
        ' Focuses the one catalogue row whose field equals value; Single throws on zero or several
        ' matches.
        danhMuc.FocusedRowHandle = Enumerable.Range(0, danhMuc.DataRowCount).Single(Function(h) CStr(danhMuc.GetRowCellValue(h, field)) = value)
        ' Control.OnDragDrop is protected, so it is invoked through reflection on the target list.
        ' A DataObject wraps the focused DataRow with Move effects, which stands in for a real
        ' drag from the catalogue.
        GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(danhSach,
            {New DragEventArgs(New DataObject(danhMuc.GetFocusedDataRow()), 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move)})
        save.PerformClick()
    End Sub

    ' The lesson types: one dragged into the chosen list of "Thiết lập thành phần môn" and saved gets its columns shown
    ' in the plan grid; one chosen in "Thiết lập tổng tiết" is saved as part of the total; the total-periods switch shows
    ' the totals instead of the types and is kept as the screen's setting.
    <Fact>
    Public Sub KeHoachMonChiTiet_ShowsTheChosenLessonTypes_OrTheTotalPeriods()
        Const namHoc As String = "2024-2025"
        Dim plan = PlanTests.NewTermPlan(namHoc)
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'TP-LOP', 24, 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TP-M1', N'Môn thành phần')")
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 30)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), shown As New List(Of String)
            Using frm = PlanTests.OpenTermPlan(namHoc, seen),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       If TypeOf d Is Plan_KeHoachMonLuaChonThanhPhanMon Then
                                                           Dim t = CType(d, Plan_KeHoachMonLuaChonThanhPhanMon)
                                                           ' The component dialog gets the Tich_hop type and
                                                           ' the total dialog gets Tu_hoc. Both are dropped and
                                                           ' saved through DropAndSave.
                                                           DropAndSave(t.grvDanhMuc, t.grcDanhSach, t.btnCapNhat, "Loai_tiet", "Tich_hop")
                                                       ElseIf TypeOf d Is Plan_KeHoachMonLuaChonTongTiet Then
                                                           Dim t = CType(d, Plan_KeHoachMonLuaChonTongTiet)
                                                           DropAndSave(t.grvDanhMuc, t.grcDanhSach, t.btnCapNhat, "Loai_tiet", "Tu_hoc")
                                                       End If
                                                   End Sub)
                ' Reports which of the three watched columns are visible, in a fixed order, so
                ' each step compares as one string.
                Dim visible = Function() String.Join(",", {"Tich_hop", "Tich_hop_con_lai", "Tong_tiet"}.Where(Function(f) frm.grvDanhSach.Columns(f).Visible))
                frm.barThietLapThongTinThanhPhanMon.PerformClick()
                shown.Add(visible())
                frm.barThietLapThongTinTongTiet.PerformClick()
                ' Turning the switch on must hide the type columns and show Tong_tiet. It must
                ' also store "1" in the isXepKeHoachMonTheoTongTiet parameter, as checked after
                ' the form closes.
                frm.tsTuyChinhTongTiet.IsOn = True
                shown.Add(visible())
            End Using
            Assert.Equal({"Tich_hop,Tich_hop_con_lai", "Tong_tiet"}, shown)
            Assert.Equal(1, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM Plan_KeHoachMonLuaChonTongTiet WHERE Loai_tiet = N'Tu_hoc'")))
            Assert.Equal("1", CStr(Connect.ExecuteScalar("SELECT Gia_tri FROM dmThamSoHeThong WHERE ID_tham_so = N'isXepKeHoachMonTheoTongTiet'")))
        Finally
            ' The cleanup sets the parameter to "0" and deletes the saved type rows by Loai_tiet
            ' rather than by id, because the dialogs created those rows.
            Connect.Execute("UPDATE dmThamSoHeThong SET Gia_tri = N'0' WHERE ID_tham_so = N'isXepKeHoachMonTheoTongTiet'")
            Connect.Execute("DELETE FROM Plan_KeHoachMonLuaChonThanhPhanMon WHERE Loai_tiet = N'Tich_hop'")
            Connect.Execute("DELETE FROM Plan_KeHoachMonLuaChonTongTiet WHERE Loai_tiet = N'Tu_hoc'")
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' "Thiết lập tổng tiết" with a lesson type stored twice: Cập nhật updates both rows and adds none.
    <Fact>
    Public Sub TongTiet_SavingATypeStoredTwice_AddsNoFurtherRow()
        ' Two identical Tu_hoc rows are seeded. Saving without changes must leave the count at 2,
        ' with no third row added.
        Connect.Execute("INSERT INTO Plan_KeHoachMonLuaChonTongTiet (Loai_tiet, Ten_loai_tiet, He_so) VALUES (N'Tu_hoc', N'Tự học', 1), (N'Tu_hoc', N'Tự học', 1)")
        Try
            Using d As New Plan_KeHoachMonLuaChonTongTiet(), answer As New Dialogs()
                d.Show()
                d.btnCapNhat.PerformClick()
            End Using
            Assert.Equal(2, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM Plan_KeHoachMonLuaChonTongTiet WHERE Loai_tiet = N'Tu_hoc'")))
        Finally
            Connect.Execute("DELETE FROM Plan_KeHoachMonLuaChonTongTiet WHERE Loai_tiet = N'Tu_hoc'")
        End Try
    End Sub

    ' "Thiết lập các trường thông tin sử dụng": the screen lists its columns for the user; a caption changed and a column
    ' switched off there and saved are applied to the plan grid.
    <Fact>
    Public Sub KeHoachMonChiTiet_AppliesTheUsersColumnSettings()
        Const namHoc As String = "2020-2021"
        Dim plan = PlanTests.NewTermPlan(namHoc)
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'TT-LOP', 20, 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TT-M1', N'Môn trường')")
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 30)")
        ' Snapshot of the highest ID, or 0 for an empty table. The cleanup deletes only rows above
        ' it, which are the ones this test's save wrote.
        Dim lastId = CInt(Connect.ExecuteScalar("SELECT ISNULL(MAX(ID), 0) FROM PLAN_ThietLapThongTinKeHoachMonFieldName"))
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = PlanTests.OpenTermPlan(namHoc, seen),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       ' The handler acts only on the field-name dialog and
                                                       ' ignores other dialogs. It finds rows by FieldName,
                                                       ' renames Ten_mon, switches off Ky_hieu and saves.
                                                       Dim t = TryCast(d, lorlaVia_ChuongTrinhDaoTaoFieldName)
                                                       If t Is Nothing Then Return
                                                       Dim v = t.grvDanhSach
                                                       Dim row = Function(f As String) Enumerable.Range(0, v.DataRowCount).Single(Function(h) CStr(v.GetRowCellValue(h, "FieldName")) = f)
                                                       v.SetRowCellValue(row("Ten_mon"), "Caption", "Học phần")
                                                       v.SetRowCellValue(row("Ky_hieu"), "isActive", False)
                                                       t.btnLuu.PerformClick()
                                                   End Sub)
                frm.barThietLapCacTruongThongTinSuDung.PerformClick()
                Assert.Equal("Học phần", frm.grvDanhSach.Columns("Ten_mon").Caption)
                Assert.False(frm.grvDanhSach.Columns("Ky_hieu").Visible)
                ' Ten_lop, which was left untouched, must stay visible, so only the switched-off
                ' column disappears.
                Assert.True(frm.grvDanhSach.Columns("Ten_lop").Visible)
            End Using
            Assert.Equal(3, seen.Count)
        Finally
            Connect.Execute("DELETE FROM PLAN_ThietLapThongTinKeHoachMonFieldName WHERE ID > " & lastId)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub

    ' "Hiển thị kế hoạch lớp": the class's year-plan symbol shows in its weeks without periods; switched off (and kept
    ' as the setting) the reloaded grid leaves them empty.
    <Fact>
    Public Sub KeHoachMonChiTiet_ShowsOrHidesTheClassesYearPlanInTheWeeks()
        Const namHoc As String = "2018-2019"
        Dim plan = PlanTests.NewTermPlan(namHoc)
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'HL-LOP', 18, 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'HL-M1', N'Môn hiện lớp')")
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 30)")
        ' The class's year plan puts symbol Ξ in week plan(2). The subject plan's grid shows it in
        ' column "T." followed by that week id.
        Dim idKyHieu = NewId("INSERT INTO dmKeHoachKyHieu (Ky_hieu, Ten_ky_hieu) VALUES (N'Ξ', N'Thi hiện lớp')")
        Connect.Execute("INSERT INTO PLAN_KeHoachLop (ID_lop, ID_kh_tuan, ID_ky_hieu) VALUES (" & idLop & ", " & plan(2) & ", " & idKyHieu & ")")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), cells As New List(Of String)
            Using frm = PlanTests.OpenTermPlan(namHoc, seen)
                ' Reads the underlying table row for this plan, not the view, so the value is what
                ' the reload produced.
                Dim cell = Function() CType(frm.grvDanhSach.DataSource, DataView).Table.Select("ID_kh_mon = " & idKhMon)(0)("T." & plan(2)).ToString()
                cells.Add(cell())
                ' Switching the display off reloads the grid with the week cell empty and stores
                ' "0" in isChoPhepHienThiKeHoachLop. The cleanup writes "1" back.
                frm.tsHienThiKeHoachLop.Checked = False
                cells.Add(cell())
            End Using
            Assert.Equal({"Ξ", ""}, cells)
            Assert.Equal("0", CStr(Connect.ExecuteScalar("SELECT Gia_tri FROM dmThamSoHeThong WHERE ID_tham_so = N'isChoPhepHienThiKeHoachLop'")))
        Finally
            Connect.Execute("UPDATE dmThamSoHeThong SET Gia_tri = N'1' WHERE ID_tham_so = N'isChoPhepHienThiKeHoachLop'")
            Connect.Execute("DELETE FROM PLAN_KeHoachLop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmKeHoachKyHieu WHERE ID_ky_hieu = " & idKyHieu)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub
    ' "Chọn tất cả" on the subject-plan screen ticks the plans the subject filter shows, and only those.
    <Fact>
    Public Sub KeHoachMonChiTiet_TicksThePlansOfTheFilteredSubject()
        Const namHoc As String = "2016-2017"
        Dim plan = PlanTests.NewTermPlan(namHoc)
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'CT-LOP', 16, 0)")
        Dim mons = {"CT-M1", "CT-M2"}.Select(Function(t) NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'" & t & "', N'Môn " & t & "')")).ToArray()
        Dim kms = mons.Select(Function(m) NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet) VALUES (" & idLop & ", " & m & ", 1, N'" & namHoc & "', 30)")).ToArray()
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = PlanTests.OpenTermPlan(namHoc, seen)
                ' The subject filter is set to M1 before ticking. Reading dv.Table includes the
                ' filtered-out M2 plan, which must stay unticked.
                frm.luID_mon.EditValue = mons(0)
                frm.chkChonTatCa.Checked = True
                Assert.Equal({"CT-M1"}, CType(frm.grvDanhSach.DataSource, DataView).Table.Rows.Cast(Of DataRow).Where(Function(r) True.Equals(r("Chon"))).Select(Function(r) CStr(r("Ky_hieu"))))
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon IN (" & String.Join(",", kms) & ")")
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon IN (" & String.Join(",", mons) & ")")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            PlanTests.DeleteTermPlan(namHoc)
        End Try
    End Sub
    ' The naming rules of credit classes and of their codes: a part dragged into each rule's list is kept and shown in
    ' the rule's formula; Save reports it saved.
    <Fact>
    Public Sub KeHoachMonChiTiet_SetsTheCreditClassNamingRules()
        ' Snapshot of the highest ID in each rule table, so the checks and the cleanup see only
        ' rows this test adds.
        Dim last = {"PLAN_QuyDinhTenLopTinChi_TC", "PLAN_QuyDinhKyHieuLopTinChi_TC"}.Select(Function(t) CInt(Connect.ExecuteScalar("SELECT ISNULL(MAX(ID), 0) FROM " & t))).ToArray()
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), formulas As New List(Of String)
            ' The form is built and shown directly, without opening a term plan, since the rule
            ' dialogs don't depend on one.
            Using frm As New frmKeHoachMonChiTietList_New(),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       If TypeOf d Is lorlaVia_QuyDinhTenLopTinChi Then
                                                           Dim t = CType(d, lorlaVia_QuyDinhTenLopTinChi)
                                                           ' Each rule dialog gets one part dropped into it:
                                                           ' Ten_lop for the class name and Nam_hoc2 for the
                                                           ' code. Its formula text is read after saving.
                                                           DropAndSave(t.grvDanhMuc, t.grcDanhSach, t.btnLuu, "Thanh_phan", "Ten_lop")
                                                           formulas.Add(t.txtCongThuc.Text)
                                                       ElseIf TypeOf d Is lorlaVia_QuyDinhKyHieuLopTinChi Then
                                                           Dim t = CType(d, lorlaVia_QuyDinhKyHieuLopTinChi)
                                                           DropAndSave(t.grvDanhMuc, t.grcDanhSach, t.btnLuu, "Thanh_phan", "Nam_hoc2")
                                                           formulas.Add(t.txtCongThuc.Text)
                                                       End If
                                                   End Sub)
                frm.Show()
                frm.btnThietLapQuyTacDatTenLopTinChi.PerformClick()
                frm.btnThietLapQuyTacDatTenKyHieuLopTinChi.PerformClick()
            End Using
            ' Four entries in seen for two rule dialogs. OnModal's handler records them, and per
            ' the existing comment, Save reports that it saved.
            Assert.Equal(4, seen.Count)
            Assert.Contains("Tên lớp", formulas(0))
            Assert.Contains("Năm học (2 chữ số cuối)", formulas(1))
            ' The indexed Select pairs each table with its own snapshot. ExecuteScalar returns the
            ' Thanh_phan of the first new row in each table.
            Assert.Equal({"Ten_lop", "Nam_hoc2"}, {"PLAN_QuyDinhTenLopTinChi_TC", "PLAN_QuyDinhKyHieuLopTinChi_TC"}.Select(Function(t, i) CStr(Connect.ExecuteScalar("SELECT Thanh_phan FROM " & t & " WHERE ID > " & last(i)))))
        Finally
            Connect.Execute("DELETE FROM PLAN_QuyDinhTenLopTinChi_TC WHERE ID > " & last(0))
            Connect.Execute("DELETE FROM PLAN_QuyDinhKyHieuLopTinChi_TC WHERE ID > " & last(1))
        End Try
    End Sub
End Class
