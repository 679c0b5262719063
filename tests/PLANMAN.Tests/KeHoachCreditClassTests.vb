' Exercises the credit-class actions of frmKeHoachMonChiTietList_New, and two of
' frmKeHoachMonChiTietListVALLALIN, against the live database. NewPlan builds one term plan,
' registration period, class, subject and plan row and returns their ids in a fixed order;
' DeletePlan, NewCreditClass and the tests all index into that order. Open shows the screen with
' the period chosen, and Answer returns a timer that answers each modal dialog while the test
' clicks buttons, recording what it meets into seen. Classes and Sessions flatten rows to
' pipe-joined strings so results compare as plain string lists, and every test ends with
' DeletePlan in Finally.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' The credit classes of the subject-plan screen: made from the term's subject plans for the chosen registration period,
' with their sessions, rooms and scopes.
<Collection("Program")>
Public Class KeHoachCreditClassTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ' A term plan of namHoc (two weeks) with a registration period over them and one class (of a campus, level and
    ' specialisation) planning one subject of 30 theory periods, 3 a week in both weeks; credit classes are named
    ' <subject symbol>_<number>. Returns {period, class, subject, plan, week 1, week 2, curriculum, campus, level,
    ' specialisation, rules...}.
    Private Shared Function NewPlan(namHoc As String, code As String) As Integer()
        ' plan(1) and plan(2) are the ids of weeks 1 and 2 of the term plan, and the registration
        ' period below spans those same two weeks.
        Dim plan = PlanTests.NewTermPlan(namHoc)
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_tuan, Den_tuan, Tu_ngay, Den_ngay) VALUES (1, N'" & namHoc & "', 1, 1, 2, '2090-09-04', '2090-09-17')")
        Dim idDt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (Khoa_hoc) VALUES (90)")
        ' cat holds the campus, level and specialisation ids in that order, because it is joined
        ' straight into the class's last three columns and lands at positions 7-9 of the result.
        Dim cat = {NewId("INSERT INTO dmCoSoDaoTao (Ma_co_so, Ten_co_so) VALUES (N'" & code & "', N'Cơ sở " & code & "')"), NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ " & code & "')"), NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'CN " & code & "')")}
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_dt, Khoa_hoc, So_sv, Ra_truong, ID_co_so_dt, ID_he, ID_chuyen_nganh) VALUES (N'" & code & "-LOP', " & idDt & ", 90, 40, 0, " & String.Join(", ", cat) & ")")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'" & code & "-M', N'Môn " & code & "')")
        ' 30 theory periods with one theory class (So_lop_LT 1) and no practice class (So_top 0);
        ' tests that need more classes raise So_lop_LT or So_top afterwards.
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, So_hoc_trinh, So_lop_LT, So_top) VALUES (" & idLop & ", " & idMon & ", 1, N'" & namHoc & "', 30, 2, 1, 0)")
        ' Two detail rows of 3 periods each, one per week, so a session made from them reads 3
        ' periods over weeks 1 to 2.
        Connect.Execute("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, So_tiet) VALUES (" & idKhMon & ", " & plan(1) & ", 3), (" & idKhMon & ", " & plan(2) & ", 3)")
        ' Three naming parts in STT order: symbol, underscore, serial number, so with subject
        ' symbol TC1-M the first class is TC1-M_1. Their ids fill the tail of the result, which
        ' DeletePlan removes with Skip(10).
        Dim rules = {"1, N'Ky_hieu', N'Ký hiệu'", "2, N'Gach_duoi', N'_'", "3, N'So_tt', N'Số thứ tự lớp'"}.Select(Function(v) NewId("INSERT INTO PLAN_QuyDinhTenLopTinChi_TC (STT, Thanh_phan, Ten_thanh_phan) VALUES (" & v & ")")).ToArray()
        ' Every p(i) in this file relies on this order; an id inserted anywhere but the end shifts
        ' the positions DeletePlan and the tests read.
        Return {ky, idLop, idMon, idKhMon, plan(1), plan(2), idDt}.Concat(cat).Concat(rules).ToArray()
    End Function

    ''' <summary>
    ''' Deletes children before parents. First go the sessions and registration scopes of the
    ''' period's credit classes, then those classes, their credit subjects and the period. Then come
    ''' the plan details, plans, subject, class, curriculum details and curriculum, the three
    ''' catalogue rows, the naming rules and last the term plan.
    ''' </summary>
    Private Shared Sub DeletePlan(namHoc As String, p As Integer())
        ' Subquery text reused by the three deletes below; it picks every credit class under the
        ' period's credit subjects, so classes the screen made during a test go too, not only
        ' those from NewCreditClass.
        Dim tc = "SELECT ID_lop_tc FROM PLAN_LopTinChi_TC WHERE ID_mon_tc IN (SELECT ID_mon_tc FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky = " & p(0) & ")"
        Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc IN (" & tc & ")")
        Connect.Execute("DELETE FROM PLAN_PhamViDangKyLop_TC WHERE ID_lop_tc IN (" & tc & ")")
        Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc IN (" & tc & ")")
        Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky = " & p(0))
        Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & p(0))
        Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon IN (SELECT ID_kh_mon FROM PLAN_KeHoachMon WHERE ID_lop = " & p(1) & ")")
        Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_lop = " & p(1))
        Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & p(2))
        Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & p(1))
        ' One test adds a curriculum detail on p(6), so details are cleared before the curriculum
        ' row itself.
        Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = " & p(6))
        Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & p(6))
        Connect.Execute("DELETE FROM dmCoSoDaoTao WHERE ID_co_so = " & p(7))
        Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & p(8))
        Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & p(9))
        ' Skip(10) leaves only the rule ids NewPlan appended after the ten fixed positions.
        Connect.Execute("DELETE FROM PLAN_QuyDinhTenLopTinChi_TC WHERE ID IN (" & String.Join(",", p.Skip(10)) & ")")
        PlanTests.DeleteTermPlan(namHoc)
    End Sub

    ' A credit class of the plan p (theory, weeks 1-2, no lecturer or room, no sessions); returns its id.
    Private Shared Function NewCreditClass(p As Integer(), name As String) As Integer
        ' The credit subject is stored with ID_co_so_dao_tao 0, not the class's campus p(7); tests
        ' that want a subject record on the campus insert it themselves.
        Dim idMonTc = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky, ID_co_so_dao_tao) VALUES (" & p(2) & ", " & p(0) & ", 0)")
        ' ID_lops holds the class id as text and ID_kh_mon ties the credit class to plan p(3);
        ' weeks 1-2 match the period.
        Return NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops, ID_kh_mon, ID_cb, ID_phong, isThuc_hanh, STT_lop, Tu_tuan, Den_tuan) VALUES (" & idMonTc & ", N'" & name & "', N'" & p(1) & "', " & p(3) & ", N'', 0, 0, 1, 1, 2)")
    End Function

    ''' <summary>
    ''' One string per session, ordered by ID, as So_tiet|Tu_tuan|Den_tuan|ID_cb|ID_phong; null
    ''' columns join as empty text, so "3|1|2||" is 3 periods over weeks 1 to 2 with no lecturer or
    ''' room value.
    ''' </summary>
    Private Shared Function Sessions(idLopTc As Integer) As List(Of String)
        Return Connect.SelectTable("SELECT So_tiet, Tu_tuan, Den_tuan, ID_cb, ID_phong FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & idLopTc & " ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToList()
    End Function

    ' Types the path into a save dialog and presses Save; False for other forms.
    Private Shared Function SaveAs(f As Form, file As String) As Boolean
        ' Looks one level down only: the form's own controls and their direct children.
        Dim all = f.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(c.Controls.Cast(Of Control)())).ToList()
        ' The file name box is taken as the first editable drop-down combo; a form without one is
        ' not treated as a save dialog, and False lets the caller go on to its other answers.
        Dim box = all.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
        If box Is Nothing Then Return False
        box.Text = file
        ' First throws when such a combo exists but no button reads Save once the access-key
        ' ampersand is removed.
        all.OfType(Of Button)().First(Function(x) x.Text.Replace("&", "") = "Save").PerformClick()
        Return True
    End Function

    ' Drops the catalogue's component thanhPhan onto the rule list of a naming dialog and saves the rules.
    Private Shared Sub AddRule(list As DevExpress.XtraGrid.GridControl, catalogue As DevExpress.XtraGrid.GridControl, save As DevExpress.XtraEditors.SimpleButton, thanhPhan As String)
        ' The catalogue row carrying the component is the drag payload; Select(...)(0) throws if
        ' the catalogue has no such component.
        Dim row = CType(catalogue.DataSource, DataTable).Select("Thanh_phan = '" & thanhPhan & "'")(0)
        ' OnDragDrop is protected, so reflection raises it on the rule list as a mouse drop would.
        ' The row is wrapped in a DataObject, the point is 0,0, and Move is both the allowed and
        ' the chosen effect.
        GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(list, {New DragEventArgs(New DataObject(row), 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move)})
        ' The rule list is stored only when Save is pressed.
        save.PerformClick()
    End Sub

    ' Drops row onto the field cell of plan idKhMon in the plan grid, as the mouse does.
    Private Shared Sub DropOn(frm As frmKeHoachMonChiTietList_New, row As DataRow, idKhMon As Integer, field As String)
        Dim view = frm.grvDanhSach
        ' Single demands exactly one grid row for the plan; its handle is focused and every group
        ' expanded so the row is drawn and can be hit.
        Dim h = Enumerable.Range(0, view.DataRowCount).Single(Function(i) CInt(view.GetRowCellValue(i, "ID_kh_mon")) = idKhMon)
        view.FocusedRowHandle = h
        view.ExpandAllGroups()
        ' Cell positions come from the first DataGridView inside the grid control, whose columns
        ' carry in Tag the GridColumn they show; col is the index of the one bound to field.
        Dim dgv = frm.grcDanhSach.Controls.OfType(Of DataGridView)().First()
        Dim col = dgv.Columns.Cast(Of DataGridViewColumn)().First(Function(c) CType(c.Tag, DevExpress.XtraGrid.Columns.GridColumn).FieldName = field).Index
        ' For each row of that DataGridView, the centre of the field cell becomes a screen point.
        ' The first point that the grid view's hit test places on the plan's handle is kept, after
        ' it is mapped back to grid client coordinates. First throws if no point does.
        Dim pt = Enumerable.Range(0, dgv.RowCount).Select(Function(i) dgv.GetCellDisplayRectangle(col, i, False)).Select(Function(r) dgv.PointToScreen(New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2))).
            First(Function(x) view.CalcHitInfo(frm.grcDanhSach.PointToClient(x)).RowHandle = h)
        ' DragEventArgs takes screen coordinates, which is why pt stays in screen space; the drop
        ' goes to grcDanhSach through the protected OnDragDrop.
        GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.grcDanhSach, {New DragEventArgs(New DataObject(row), 0, pt.X, pt.Y, DragDropEffects.Move, DragDropEffects.Move)})
    End Sub

    ' The screen opened on the term plan of namHoc with the registration period ky chosen.
    Private Shared Function Open(namHoc As String, ky As Integer, seen As List(Of String)) As frmKeHoachMonChiTietList_New
        ' seen is handed on to OpenTermPlan, and luDot is set before returning, so the
        ' credit-class actions that follow work on period ky.
        Dim frm = PlanTests.OpenTermPlan(namHoc, seen)
        frm.luDot.EditValue = ky
        Return frm
    End Function

    ' Answers first through more (when it answers True), then the option dialog (Duyệt), the pickers (every plan or
    ' class, the first credit class), the questions (Yes) and the notices (OK).
    Private Shared Function Answer(seen As List(Of String), Optional more As Func(Of Form, Boolean) = Nothing) As Timer
        ' Runs for each dialog the timer meets. A picker is ticked and saved and then, like any
        ' other form, falls through to the Yes button search at the end.
        Return PlanTests.OnModal(seen, Sub(d)
                                           ' A test's own handler goes first: True means it fully
                                           ' answered the dialog and the defaults are skipped,
                                           ' False hands the dialog on.
                                           If more IsNot Nothing AndAlso more(d) Then Return
                                           ' The option dialog is only approved with btnDuyet;
                                           ' nothing else is clicked on it.
                                           If TypeOf d Is lorlaVia_TuyChonTietKhiGenSuKien Then CType(d, lorlaVia_TuyChonTietKhiGenSuKien).btnDuyet.PerformClick() : Return
                                           If TypeOf d Is lorlaVia_LuaChonLopMonHanhChinh Then
                                               ' chkAll ticks every row in this picker and in the
                                               ' next one.
                                               CType(d, lorlaVia_LuaChonLopMonHanhChinh).chkAll.Checked = True
                                               CType(d, lorlaVia_LuaChonLopMonHanhChinh).btnLuu.PerformClick()
                                           ElseIf TypeOf d Is lorlaVia_LuaChonLopHanhChinh Then
                                               CType(d, lorlaVia_LuaChonLopHanhChinh).chkAll.Checked = True
                                               CType(d, lorlaVia_LuaChonLopHanhChinh).btnLuu.PerformClick()
                                           ElseIf TypeOf d Is lorlaVia_LuaChonLopTinChi Then
                                               ' Only the first credit class of this picker is
                                               ' ticked, through its Chon column.
                                               CType(d, lorlaVia_LuaChonLopTinChi).grvDanhSach.SetRowCellValue(0, "Chon", True)
                                               CType(d, lorlaVia_LuaChonLopTinChi).btnLuu.PerformClick()
                                           End If
                                           ' Questions get Yes; forms with no Yes button among
                                           ' their direct controls get their AcceptButton pressed,
                                           ' and forms with neither are left alone.
                                           Dim b = d.Controls.OfType(Of Button)().FirstOrDefault(Function(x) x.Text.Replace("&", "") = "Yes")
                                           If b IsNot Nothing Then b.PerformClick() Else If d.AcceptButton IsNot Nothing Then d.AcceptButton.PerformClick()
                                       End Sub)
    End Function

    ''' <summary>
    ''' One string per credit class of period ky, ordered by ID_lop_tc, as
    ''' Ten_lop_hp|ID_lops|Tu_tuan|Den_tuan|Tiet. Tiet sums the class's session periods and is empty
    ''' when it has none, so "TC2-M_1|class id|1|2|3" is a class over weeks 1-2 with 3 periods of
    ''' sessions.
    ''' </summary>
    Private Shared Function Classes(ky As Integer) As List(Of String)
        Return Connect.SelectTable("SELECT l.Ten_lop_hp, l.ID_lops, l.Tu_tuan, l.Den_tuan, (SELECT SUM(s.So_tiet) FROM PLAN_SukiensTinChi_TC s WHERE s.ID_lop_tc = l.ID_lop_tc) AS Tiet FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc WHERE m.Ky_dang_ky = " & ky & " ORDER BY l.ID_lop_tc").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToList()
    End Function

    ' The credit class of the focused plan, made from the credit-class tab (listed there) or from the grid's menu, and
    ' deleted from the tab.
    <Fact>
    Public Sub KeHoachMonChiTiet_CreatesTheFocusedPlansCreditClass_AndDeletesItFromTheTab()
        Const namHoc As String = "2162-2163"
        Dim p = NewPlan(namHoc, "TC2")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = Open(namHoc, p(0), seen), modals = Answer(seen)
                Dim view = frm.grvDanhSach
                ' The focused column and row pick the plan btnTaoLopTinChi works on.
                view.FocusedColumn = view.Columns("Ten_mon")
                view.FocusedRowHandle = 0
                frm.btnTaoLopTinChi.PerformClick()
                ' One class named by the rules (symbol, underscore, 1), scoped to the class, over
                ' weeks 1-2, with sessions summing to 3.
                Assert.Equal({"TC2-M_1|" & p(1) & "|1|2|3"}, Classes(p(0)))
                ' Assigning 0 to a row that is already focused changes nothing, so focus goes to
                ' InvalidRowHandle and back to make a real change before the credit-class tab is
                ' read for row 0.
                view.FocusedRowHandle = DevExpress.XtraGrid.GridControl.InvalidRowHandle
                view.FocusedRowHandle = 0
                Assert.Equal("TC2-M_1", frm.grvLopTinChi.GetRowCellValue(0, "Ten_lop_tc"))
                frm.btnXoaLopTinChi.PerformClick()
                Assert.Empty(Classes(p(0)))
                ' The menu command makes the class again; the result is checked after the form
                ' closes.
                frm.btnMnTaoLopTinChiChoLop.PerformClick()
            End Using
            Assert.Equal({"TC2-M_1|" & p(1) & "|1|2|3"}, Classes(p(0)))
            ' Ten dialogs are recorded over these four actions; any prompt added or dropped
            ' changes the count.
            Assert.Equal(10, seen.Count)
        Finally
            DeletePlan(namHoc, p)
        End Try
    End Sub

    ' The credit classes of the plans chosen in the class picker, made with their sessions or (not following the
    ' progress) without, and those ticked in the credit-class picker deleted.
    <Fact>
    Public Sub KeHoachMonChiTiet_CreatesTheChosenPlansCreditClasses_AndDeletesTheChosenOnes()
        Const namHoc As String = "2164-2165"
        Dim p = NewPlan(namHoc, "TC3")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = Open(namHoc, p(0), seen), modals = Answer(seen)
                ' Answer's defaults tick every plan in the picker, so the plan's class is made
                ' with its sessions (Tiet 3).
                frm.barTaoLopTcChiDinh.PerformClick()
                Assert.Equal({"TC3-M_1|" & p(1) & "|1|2|3"}, Classes(p(0)))
                frm.barXoaTatCaLopTcTheoLopChiDinh.PerformClick()
                Assert.Empty(Classes(p(0)))
                ' Made without following the progress: the class carries the bare symbol TC3-M and
                ' has no sessions, so Tiet is empty.
                frm.barTaoLopTcChiDinhKhongTienDo.PerformClick()
            End Using
            ' Eleven dialogs over the three actions.
            Assert.Equal(11, seen.Count)
            Assert.Equal({"TC3-M|" & p(1) & "|1|2|"}, Classes(p(0)))
        Finally
            DeletePlan(namHoc, p)
        End Try
    End Sub

    ' Made again for the chosen plan (one theory and two practice credit classes), only the credit class it lacks is
    ' made; each practice class takes the number after every class of its name.
    <Fact>
    Public Sub KeHoachMonChiTiet_MakesOnlyTheChosenPlansMissingCreditClasses_EachWithANumberOfItsOwn()
        Const namHoc As String = "2186-2187"
        Dim p = NewPlan(namHoc, "TC14")
        ' So_top 2 adds two practice classes to the one theory class, three in all.
        Connect.Execute("UPDATE PLAN_KeHoachMon SET So_top = 2 WHERE ID_kh_mon = " & p(3))
        ' Name and isThuc_hanh, ordered by name, so the theory class _1 comes before the two
        ' practice ones.
        Dim names = Function() Connect.SelectTable("SELECT l.Ten_lop_hp, l.isThuc_hanh FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc WHERE m.Ky_dang_ky = " & p(0) & " ORDER BY l.Ten_lop_hp").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToList()
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = Open(namHoc, p(0), seen), modals = Answer(seen)
                frm.barTaoLopTcChiDinh.PerformClick()
                Assert.Equal({"TC14-M_1|False", "TC14-M_2|True", "TC14-M_3|True"}, names())
                Dim last = "(SELECT ID_lop_tc FROM PLAN_LopTinChi_TC WHERE Ten_lop_hp = N'TC14-M_3')"
                ' The last practice class goes, its sessions first since they hang on the class.
                Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc IN " & last)
                Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc IN " & last)
                ' Run again, the action must make only TC14-M_3; making all three again would add
                ' duplicate names to the list.
                frm.barTaoLopTcChiDinh.PerformClick()
            End Using
            Assert.Equal({"TC14-M_1|False", "TC14-M_2|True", "TC14-M_3|True"}, names())
        Finally
            DeletePlan(namHoc, p)
        End Try
    End Sub

    ' Sessions made anew for the chosen plan leave alone the credit class of another class whose id begins with the
    ' plan's class id.
    <Fact>
    Public Sub KeHoachMonChiTiet_MakesSessionsAnewOnlyForTheCreditClassesOfThePlansClass()
        Const namHoc As String = "2188-2189"
        Dim p = NewPlan(namHoc, "TC15")
        Dim tc = NewCreditClass(p, "TC15-LHP")
        ' other copies tc's credit subject, but its ID_lops is the class id with "1" appended.
        ' Class 57 gives "571", which begins with "57" yet is another class; ID_kh_mon 0 ties it
        ' to no plan.
        Dim other = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops, ID_kh_mon, ID_cb, ID_phong, isThuc_hanh, STT_lop, Tu_tuan, Den_tuan) SELECT ID_mon_tc, N'TC15-KHAC', N'" & p(1) & "1', 0, N'', 0, 0, 2, 1, 1 FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & tc)
        ' Its one session (4 periods, week 1) is captured in before and must come out unchanged.
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan) VALUES (" & other & ", 2, 1, 4, 1, 1)")
        Dim before = Sessions(other)
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = Open(namHoc, p(0), seen), modals = Answer(seen)
                frm.barTaoSuKienMoiChoLopChiDinh.PerformClick()
            End Using
            ' tc starts with no sessions, so any session shows the action reached it.
            Assert.NotEmpty(Sessions(tc))
            Assert.Equal(before, Sessions(other))
        Finally
            DeletePlan(namHoc, p)
        End Try
    End Sub

    ' The sessions of the chosen plans' credit classes: added to fill the plan's weeks, made anew with the plan's
    ' lecturer and room; and the classes given the plan's lecturer and room, and their weeks and periods a week from
    ' their sessions.
    <Fact>
    Public Sub KeHoachMonChiTiet_MakesTheChosenCreditClassesSessions_AndGivesThemThePlansLecturerAndRoom()
        Const namHoc As String = "2166-2167"
        Dim p = NewPlan(namHoc, "TC4")
        Dim idPhong = NewId("INSERT INTO dmPhongHoc (So_phong, Suc_chua) VALUES (N'TC4-P', 60)")
        ' The plan carries lecturer TC4-CB and the new room; the credit class itself has neither.
        Connect.Execute("UPDATE PLAN_KeHoachMon SET ID_cb = N'TC4-CB', ID_phong_hoc = " & idPhong & " WHERE ID_kh_mon = " & p(3))
        Dim tc = NewCreditClass(p, "TC4-LHP")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = Open(namHoc, p(0), seen), modals = Answer(seen)
                ' Adding sessions fills the plan's weeks: one session of 3 periods over weeks 1-2,
                ' with no lecturer or room value.
                frm.barTaoSuKienChoLopChiDinh.PerformClick()
                Assert.Equal({"3|1|2||"}, Sessions(tc))
                ' A second add finds the weeks filled and adds nothing.
                frm.barTaoSuKienChoLopChiDinh.PerformClick()
                Assert.Equal({"3|1|2||"}, Sessions(tc))
                ' Making sessions anew replaces them, now with the plan's lecturer and room.
                frm.barTaoSuKienMoiChoLopChiDinh.PerformClick()
                Assert.Equal({"3|1|2|TC4-CB|" & idPhong}, Sessions(tc))
                ' Lecturer and room are cleared on the session again, so the final Sessions check
                ' depends on the two actions clicked after this.
                Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET ID_cb = N'', ID_phong = 0 WHERE ID_lop_tc = " & tc)
                frm.barCapNhatPhongHocGiaoVienLopTcTheoKeHoachMon.PerformClick()
                frm.btnChuanHoaMonTinChi.PerformClick()
            End Using
            ' Fourteen dialogs over the five actions.
            Assert.Equal(14, seen.Count)
            ' From its session the class gets weeks 1 to 2 and 3 periods a week.
            Assert.Equal("1|2|3", String.Join("|", Connect.SelectTable("SELECT Tu_tuan, Den_tuan, So_tiet_tuan FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & tc).Rows(0).ItemArray))
            Assert.Equal({"3|1|2|TC4-CB|" & idPhong}, Sessions(tc))
            Assert.Equal("TC4-CB|" & idPhong, String.Join("|", Connect.SelectTable("SELECT ID_cb, ID_phong FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & tc).Rows(0).ItemArray))
        Finally
            DeletePlan(namHoc, p)
            Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & idPhong)
        End Try
    End Sub

    ' The focused plan's credit classes moved to another subject the class plans (chosen in the picker).
    <Fact>
    Public Sub KeHoachMonChiTiet_MovesAPlansCreditClassesToAnotherOfTheClassesSubjects()
        Const namHoc As String = "2168-2169"
        Dim p = NewPlan(namHoc, "TC5")
        Dim idMon2 = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, So_hoc_trinh) VALUES (N'TC5-M2', N'Môn TC5 hai', 3)")
        ' A second plan of the same class and term, for idMon2, is the target the picker offers.
        Connect.Execute("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, So_hoc_trinh, So_lop_LT, So_top) VALUES (" & p(1) & ", " & idMon2 & ", 1, N'" & namHoc & "', 45, 3, 1, 0)")
        Dim tc = NewCreditClass(p, "TC5-LHP")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = Open(namHoc, p(0), seen), modals = Answer(seen)
                Dim view = frm.grvDanhSach
                ' The class now has two plan rows, so plan p(3) is found by its id.
                view.FocusedRowHandle = Enumerable.Range(0, view.DataRowCount).Single(Function(i) CInt(view.GetRowCellValue(i, "ID_kh_mon")) = p(3))
                frm.btnChuyenLopTinChiSangMonKhac.PerformClick()
            End Using
            ' Entries read as title, colon, text; Skip(1) drops the first entry, and after it only
            ' the class picker and the success notice may appear.
            Assert.Equal({"Chọn lớp: ", "Thông báo: Thành công"}, seen.Skip(1))
            ' The credit class's subject record now names idMon2, still in period p(0) and still
            ' scoped to class p(1).
            Assert.Equal(idMon2 & "|" & p(0) & "|" & p(1), String.Join("|", Connect.SelectTable("SELECT m.ID_mon, m.Ky_dang_ky, l.ID_lops FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc WHERE l.ID_lop_tc = " & tc).Rows(0).ItemArray))
        Finally
            DeletePlan(namHoc, p)
            ' idMon2 goes after DeletePlan, which has removed the plan and the credit subject
            ' naming it.
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon2)
        End Try
    End Sub

    ' Plans without a room take their class's room, shown once the screen reloads.
    <Fact>
    Public Sub KeHoachMonChiTiet_GivesThePlansWithoutARoomTheirClassesRoom()
        Const namHoc As String = "2170-2171"
        Dim p = NewPlan(namHoc, "TC7")
        Dim idPhong = NewId("INSERT INTO dmPhongHoc (So_phong, Suc_chua) VALUES (N'TC7-P', 60)")
        ' The room is set on the class, and the plan starts without one.
        Connect.Execute("UPDATE STU_Lop SET ID_phong = " & idPhong & " WHERE ID_lop = " & p(1))
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = Open(namHoc, p(0), seen), modals = Answer(seen)
                frm.btnTuDongLayPhong.PerformClick()
                ' Reloaded so the grid shows the stored room.
                frm.btnTaiLaiDuLieu.PerformClick()
                Assert.Equal("TC7-P", frm.grvDanhSach.GetRowCellValue(0, "So_phong"))
            End Using
            Assert.Equal("Thông báo: Thành công", seen.Last)
            Assert.Equal(idPhong, CInt(Connect.ExecuteScalar("SELECT ID_phong_hoc FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & p(3))))
        Finally
            DeletePlan(namHoc, p)
            Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & idPhong)
        End Try
    End Sub

    ' The chosen classes' plans, credit classes and sessions shifted by the weeks between the period's first week and the
    ' new first week.
    <Fact>
    Public Sub KeHoachMonChiTiet_ShiftsTheChosenClassesWeeks()
        Const namHoc As String = "2172-2173"
        Dim p = NewPlan(namHoc, "TC8")
        ' Week 3 is added to the term plan because shifting weeks 1-2 by one needs a week-3 row
        ' for the second plan week to move to.
        Dim week3 = NewId("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) SELECT ID_kh, 3, '2090-09-18', '2090-09-24' FROM PLAN_KeHoachNam WHERE Nam_hoc = N'" & namHoc & "'")
        Dim tc = NewCreditClass(p, "TC8-LHP")
        ' A session over weeks 1-2 so the shift has a session to move as well.
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan) VALUES (" & tc & ", -1, -1, 3, 1, 2)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = Open(namHoc, p(0), seen), modals = Answer(seen, Function(d)
                                                                             If Not TypeOf d Is lorlaVia_DichChuyenTuan Then Return False
                                                                             ' The period starts at week 1 and the new first week
                                                                             ' is 2, so everything moves by 2 - 1 = 1 week: weeks
                                                                             ' 1-2 become 2-3.
                                                                             CType(d, lorlaVia_DichChuyenTuan).Tu_tuan_new.Value = 2
                                                                             CType(d, lorlaVia_DichChuyenTuan).btnChuyen.PerformClick()
                                                                             Return True
                                                                         End Function)
                frm.btnDichChuyenTuanChoDot.PerformClick()
            End Using
            Assert.StartsWith("Thông báo: Thành công", seen.Last)
            ' The plan's detail rows now point at weeks 2 and 3, that is p(5) and week3.
            Assert.Equal({p(5), week3}, Connect.SelectTable("SELECT ID_kh_tuan FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & p(3) & " ORDER BY ID_kh_tuan").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))))
            Assert.Equal("2|3", String.Join("|", Connect.SelectTable("SELECT Tu_tuan, Den_tuan FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & tc).Rows(0).ItemArray))
            Assert.Equal("2|3", String.Join("|", Connect.SelectTable("SELECT Tu_tuan, Den_tuan FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & tc).Rows(0).ItemArray))
        Finally
            DeletePlan(namHoc, p)
        End Try
    End Sub

    ' A subject code replaced by another (typed in) in the chosen classes' curricula, plans and credit classes, with the
    ' outcome of each class exported.
    <Fact>
    Public Sub KeHoachMonChiTiet_ReplacesASubjectInTheChosenClassesCurriculaPlansAndCreditClasses()
        Const namHoc As String = "2174-2175"
        Dim p = NewPlan(namHoc, "TC6")
        Dim idMonMoi = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, So_hoc_trinh) VALUES (N'TC6-N', N'Môn TC6 mới', 2)")
        ' A curriculum detail row on the old subject, so the swap has a curriculum to change too;
        ' DeletePlan clears it by ID_dt.
        Dim idCt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu) VALUES (" & p(6) & ", " & p(2) & ", 1)")
        Dim tc = NewCreditClass(p, "TC6-LHP")
        ' A unique temp path for the exported outcome, deleted in Finally.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "TC6-" & Guid.NewGuid().ToString("N") & ".xlsx")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = Open(namHoc, p(0), seen), modals = Answer(seen, Function(d)
                                                                             If d.Text = "Nhập mã môn" Then
                                                                                 ' The prompt recorded last decides the answer: if it
                                                                                 ' contains "cũ", the old symbol TC6-M is typed,
                                                                                 ' otherwise the new symbol TC6-N.
                                                                                 d.Controls.OfType(Of TextBox)().First().Text = If(seen.Last.Contains("cũ"), "TC6-M", "TC6-N")
                                                                                 d.AcceptButton.PerformClick()
                                                                                 Return True
                                                                             End If
                                                                             ' Other forms are tried as the save dialog; False
                                                                             ' for anything else leaves it to Answer's defaults.
                                                                             Return SaveAs(d, file)
                                                                         End Function)
                frm.btnChuyenMonHocCacLopHanhChinh.PerformClick()
            End Using
            Assert.Equal(idMonMoi, CInt(Connect.ExecuteScalar("SELECT ID_mon FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & p(3))))
            Assert.Equal(idMonMoi, CInt(Connect.ExecuteScalar("SELECT ID_mon FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt_mon = " & idCt)))
            Assert.Equal(idMonMoi, CInt(Connect.ExecuteScalar("SELECT m.ID_mon FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc WHERE l.ID_lop_tc = " & tc)))
            ' The export is read back with EPPlus, and some cell of the first worksheet must hold
            ' the success text.
            Using pkg As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                Assert.Contains(pkg.Workbook.Worksheets(1).Cells.Select(Function(c) c.Text), Function(t) t = "Thành công")
            End Using
        Finally
            ' File.Delete does not throw when the file was never written, so this cleanup also
            ' holds when the test fails early.
            IO.File.Delete(file)
            DeletePlan(namHoc, p)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMonMoi)
        End Try
    End Sub

    ' The rules set in the naming dialogs (a component dropped onto the rule list, saved) name the credit classes made
    ' next and their subjects' symbol.
    <Fact>
    Public Sub KeHoachMonChiTiet_NamesTheCreditClassesByTheRulesSetInItsDialogs()
        Const namHoc As String = "2176-2177"
        Dim p = NewPlan(namHoc, "TC9")
        Dim tables = {"PLAN_QuyDinhTenLopTinChi_TC", "PLAN_QuyDinhKyHieuLopTinChi_TC"}
        ' Highest rule id of each table before the test, or 0 when it is empty; rows the dialogs
        ' save get higher ids and are removed in Finally.
        Dim last = tables.Select(Function(t) CInt(Connect.ExecuteScalar("SELECT ISNULL(MAX(ID), 0) FROM " & t))).ToArray()
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = Open(namHoc, p(0), seen), modals = Answer(seen, Function(d)
                                                                             If TypeOf d Is lorlaVia_QuyDinhTenLopTinChi Then
                                                                                 Dim q = CType(d, lorlaVia_QuyDinhTenLopTinChi)
                                                                                 ' The name dialog gets the Ten_lop component and the
                                                                                 ' symbol dialog Ky_hieu; returning True marks each
                                                                                 ' as answered.
                                                                                 AddRule(q.grcDanhSach, q.grcDanhMuc, q.btnLuu, "Ten_lop")
                                                                             ElseIf TypeOf d Is lorlaVia_QuyDinhKyHieuLopTinChi Then
                                                                                 Dim q = CType(d, lorlaVia_QuyDinhKyHieuLopTinChi)
                                                                                 AddRule(q.grcDanhSach, q.grcDanhMuc, q.btnLuu, "Ky_hieu")
                                                                             Else
                                                                                 Return False
                                                                             End If
                                                                             Return True
                                                                         End Function)
                frm.btnThietLapQuyTacDatTenLopTinChi.PerformClick()
                frm.btnThietLapQuyTacDatTenKyHieuLopTinChi.PerformClick()
                frm.barTaoLopTcToanBo.PerformClick()
            End Using
            ' Eight dialogs over the three actions.
            Assert.Equal(8, seen.Count)
            ' The name is the class name TC9-LOP followed by TC9-M_1 from NewPlan's three rules,
            ' so the dropped Ten_lop part stands first.
            Assert.Equal({"TC9-LOPTC9-M_1|" & p(1) & "|1|2|3"}, Classes(p(0)))
            ' The symbol rule gives the credit subject the bare subject symbol.
            Assert.Equal("TC9-M", Connect.ExecuteScalar("SELECT Ky_hieu_lop_tc FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky = " & p(0)))
        Finally
            ' Deletes above the saved maxima, so rules that existed before the test stay.
            For i = 0 To 1
                Connect.Execute("DELETE FROM " & tables(i) & " WHERE ID > " & last(i))
            Next
            DeletePlan(namHoc, p)
        End Try
    End Sub

    ' A room and a lecturer dropped from their lists onto a plan: the plan keeps them and, when asked, its credit class
    ' and sessions take them too.
    <Fact>
    Public Sub KeHoachMonChiTiet_GivesAPlanTheRoomAndLecturerDroppedOnIt_AndItsCreditClassSessions()
        Const namHoc As String = "2180-2181"
        Dim p = NewPlan(namHoc, "TC11")
        Dim idPhong = NewId("INSERT INTO dmPhongHoc (So_phong, Suc_chua) VALUES (N'TC11-P', 60)")
        ' A lecturer row, found below in the lecturer list's DataTable by its ID_cb.
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (N'TC11-CB', N'TC11-CB', N'Giảng viên TC11', 1)")
        Dim tc = NewCreditClass(p, "TC11-LHP")
        ' The credit class gets a session over weeks 1-2 with no lecturer or room, so the drop's
        ' effect on sessions shows.
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan) VALUES (" & tc & ", -1, -1, 3, 1, 2)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = Open(namHoc, p(0), seen), modals = Answer(seen)
                ' The room row is dropped on the plan's So_phong cell and the lecturer row on its
                ' Ma_cb cell.
                DropOn(frm, CType(frm.grcPhongHoc.DataSource, DataTable).Select("ID_phong = " & idPhong)(0), p(3), "So_phong")
                DropOn(frm, CType(frm.grcGiaoVien.DataSource, DataTable).Select("ID_cb = 'TC11-CB'")(0), p(3), "Ma_cb")
            End Using
            ' Each drop asks one confirmation, which Answer answers Yes; the asserts after it show
            ' that the credit class and its session took the room and lecturer too.
            Assert.Equal({"Xác nhận: ", "Xác nhận: "}, seen.Skip(1))
            Assert.Equal("TC11-CB|" & idPhong, String.Join("|", Connect.SelectTable("SELECT ID_cb, ID_phong_hoc FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & p(3)).Rows(0).ItemArray))
            Assert.Equal({"3|1|2|TC11-CB|" & idPhong}, Sessions(tc))
            Assert.Equal("TC11-CB|" & idPhong, String.Join("|", Connect.SelectTable("SELECT ID_cb, ID_phong FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & tc).Rows(0).ItemArray))
        Finally
            DeletePlan(namHoc, p)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'TC11-CB'")
            Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & idPhong)
        End Try
    End Sub

    ' Every plan of the term without a credit class gets one, named by the naming rule, scoped to its class, with its
    ' weekly sessions over the plan's weeks; deleting all the period's credit classes takes them away again.
    <Fact>
    Public Sub KeHoachMonChiTiet_CreatesTheCreditClassesOfEveryPlan_AndDeletesThemAll()
        Const namHoc As String = "2160-2161"
        Dim p = NewPlan(namHoc, "TC1")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = Open(namHoc, p(0), seen), modals = Answer(seen)
                ' The single plan has no credit class yet, so exactly one is made.
                frm.barTaoLopTcToanBo.PerformClick()
                Assert.Equal({"TC1-M_1|" & p(1) & "|1|2|3"}, Classes(p(0)))
                frm.barXoaTatCaLopTc.PerformClick()
            End Using
            ' The recorded titles after the first entry must come in exactly this order; a prompt
            ' added, dropped or moved breaks it.
            Assert.Equal({"Tuỳ chọn tham số: ", "Vui lòng đọc nội dung bên dưới: ", "Thông báo: ", "Thông báo: ", "Thông báo: Thành công"}, seen.Skip(1))
            Assert.Empty(Classes(p(0)))
        Finally
            DeletePlan(namHoc, p)
        End Try
    End Sub

    ' The school's other version of the screen (frmKeHoachMonChiTietListVALLALIN): a plan of two theory credit classes
    ' that already has one gets only the one missing, without following the progress.
    <Fact>
    Public Sub KeHoachMonChiTietVALLALIN_CreatesOnlyThePlansMissingCreditClasses()
        Const namHoc As String = "2182-2183"
        Dim p = NewPlan(namHoc, "TC12")
        ' Two theory classes are planned and one exists below, so exactly one is missing.
        Connect.Execute("UPDATE PLAN_KeHoachMon SET So_lop_LT = 2 WHERE ID_kh_mon = " & p(3))
        ' Unlike NewCreditClass, this credit subject carries the class's campus p(7).
        Dim idMonTc = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky, ID_co_so_dao_tao) VALUES (" & p(2) & ", " & p(0) & ", " & p(7) & ")")
        Connect.Execute("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops, ID_kh_mon, ID_cb, ID_phong, isThuc_hanh, STT_lop, Tu_tuan, Den_tuan) VALUES (" & idMonTc & ", N'TC12-LHP', N'" & p(1) & "', " & p(3) & ", N'', 0, 0, 1, 1, 2)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            ' The VALLALIN screen is built directly. Its open dialog is answered by setting
            ' luHocKyNamHoc to the term and year joined by a semicolon and then pressing cmdOpen.
            Using frm As New frmKeHoachMonChiTietListVALLALIN(), modals = Answer(seen, Function(d)
                                                                                          If Not TypeOf d Is frmKeHoachMonChiTietOpenVALLALIN Then Return False
                                                                                          CType(d, frmKeHoachMonChiTietOpenVALLALIN).luHocKyNamHoc.EditValue = "1;" & namHoc
                                                                                          CType(d, frmKeHoachMonChiTietOpenVALLALIN).cmdOpen.PerformClick()
                                                                                          Return True
                                                                                      End Function)
                frm.Show()
                ' cmdOpen brings up that open dialog; the period is chosen only once the plan is
                ' open.
                frm.cmdOpen.PerformClick()
                frm.luDot.EditValue = p(0)
                frm.btnTaoLopTinChiKhongCanTienDo.PerformClick()
            End Using
            ' Two classes in all: the one already there plus the one missing.
            Assert.Equal(2, Classes(p(0)).Count)
        Finally
            DeletePlan(namHoc, p)
        End Try
    End Sub

    ' A last plan week with other periods than the weeks before it gets a session of its own.
    <Fact>
    Public Sub KeHoachMonChiTiet_GivesALastWeekOfOtherPeriodsASessionOfItsOwn()
        Const namHoc As String = "2190-2191"
        Dim p = NewPlan(namHoc, "TC16")
        ' Week 2 (p(5)) drops to 2 periods while week 1 keeps 3.
        Connect.Execute("UPDATE PLAN_KehoachMonChiTiet SET So_tiet = 2 WHERE ID_kh_mon = " & p(3) & " AND ID_kh_tuan = " & p(5))
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = Open(namHoc, p(0), seen), modals = Answer(seen)
                frm.barTaoLopTcToanBo.PerformClick()
            End Using
            ' ExecuteScalar returns the first row's id; the period holds just the one class made
            ' above.
            Dim tc = CInt(Connect.ExecuteScalar("SELECT l.ID_lop_tc FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc WHERE m.Ky_dang_ky = " & p(0)))
            ' Week 1 gets a session of 3 periods, "3|1|1", and the last week, with other periods,
            ' one of its own, "2|2|2".
            Assert.Equal({"3|1|1||", "2|2|2||"}, Sessions(tc))
        Finally
            DeletePlan(namHoc, p)
        End Try
    End Sub

    ' A subject the period already holds keeps its one record: the focused plan's credit class is made under it.
    <Fact>
    Public Sub KeHoachMonChiTiet_MakesTheFocusedPlansCreditClassUnderTheSubjectThePeriodHolds()
        Const namHoc As String = "2184-2185"
        Dim p = NewPlan(namHoc, "TC13")
        ' The period already holds a credit subject for this subject and campus before any class
        ' is made.
        Dim idMonTc = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky, ID_co_so_dao_tao) VALUES (" & p(2) & ", " & p(0) & ", " & p(7) & ")")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = Open(namHoc, p(0), seen), modals = Answer(seen)
                frm.grvDanhSach.FocusedColumn = frm.grvDanhSach.Columns("Ten_mon")
                frm.grvDanhSach.FocusedRowHandle = 0
                frm.btnTaoLopTinChi.PerformClick()
            End Using
            Assert.Equal({"TC13-M_1|" & p(1) & "|1|2|3"}, Classes(p(0)))
            ' MAX(ID_mon_tc) is still idMonTc, so no second subject record was inserted and the
            ' class went under the existing one.
            Assert.Equal(idMonTc, CInt(Connect.ExecuteScalar("SELECT MAX(ID_mon_tc) FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky = " & p(0))))
        Finally
            DeletePlan(namHoc, p)
        End Try
    End Sub

    ' The job over every plan makes the credit class under the subject record the period already holds.
    <Fact>
    Public Sub KeHoachMonChiTiet_CreatesEveryPlansCreditClassUnderTheSubjectThePeriodHolds()
        Const namHoc As String = "2192-2193"
        Dim p = NewPlan(namHoc, "TC17")
        ' As in the test above, the subject record exists before the job runs.
        Dim idMonTc = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky, ID_co_so_dao_tao) VALUES (" & p(2) & ", " & p(0) & ", " & p(7) & ")")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = Open(namHoc, p(0), seen), modals = Answer(seen)
                frm.barTaoLopTcToanBo.PerformClick()
            End Using
            Assert.Equal({"TC17-M_1|" & p(1) & "|1|2|3"}, Classes(p(0)))
            ' The job over every plan also reuses the existing subject record rather than
            ' inserting one.
            Assert.Equal(idMonTc, CInt(Connect.ExecuteScalar("SELECT MAX(ID_mon_tc) FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky = " & p(0))))
        Finally
            DeletePlan(namHoc, p)
        End Try
    End Sub

    ' The focused plan's theory and practice credit classes take numbers of their own: a practice class counts the theory one.
    <Fact>
    Public Sub KeHoachMonChiTiet_NumbersTheFocusedPlansPracticeCreditClassAfterItsTheoryClass()
        Const namHoc As String = "2196-2197"
        Dim p = NewPlan(namHoc, "TC18")
        ' One practice class (So_top 1) with 15 practice periods beside the theory class.
        Connect.Execute("UPDATE PLAN_KeHoachMon SET So_top = 1, Thuc_hanh = 15 WHERE ID_kh_mon = " & p(3))
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm = Open(namHoc, p(0), seen), modals = Answer(seen)
                frm.grvDanhSach.FocusedColumn = frm.grvDanhSach.Columns("Ten_mon")
                frm.grvDanhSach.FocusedRowHandle = 0
                frm.btnTaoLopTinChi.PerformClick()
            End Using
            ' In creation order the theory class takes _1 and the practice class _2, not a count
            ' of its own from 1.
            Assert.Equal({"TC18-M_1", "TC18-M_2"}, Classes(p(0)).Select(Function(c) c.Split("|"c)(0)))
        Finally
            DeletePlan(namHoc, p)
        End Try
    End Sub

    ' The subject swap of the ticked classes (old code, new code, then the classes): a class on the same curriculum that
    ' is not ticked keeps its students' marks on the old subject, as it keeps its plan.
    <Fact>
    Public Sub KeHoachMonChiTiet_SwapsTheTickedClassesSubject_LeavingAnUntickedClassesMarks()
        Const namHoc As String = "2206-2207"
        Dim p = NewPlan(namHoc, "SW")
        ' A second class on the same curriculum and catalogue rows; it stays unticked in the
        ' picker.
        Dim idLop2 = NewId("INSERT INTO STU_Lop (Ten_lop, ID_dt, Khoa_hoc, So_sv, Ra_truong, ID_co_so_dt, ID_he, ID_chuyen_nganh) VALUES (N'SW-LOP2', " & p(6) & ", 90, 40, 0, " & p(7) & ", " & p(8) & ", " & p(9) & ")")
        Connect.Execute("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Ly_thuyet, So_hoc_trinh) VALUES (" & idLop2 & ", " & p(2) & ", 1, N'" & namHoc & "', 30, 2)")
        Dim idMoi = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, So_hoc_trinh) VALUES (N'SW-M2', N'Môn SW mới', 2)")
        Connect.Execute("INSERT INTO STU_DanhSach (ID_lop, ID_sv) VALUES (" & p(1) & ", N'SW-SV1'), (" & idLop2 & ", N'SW-SV2')")
        ' One mark per student on the curriculum and old subject; only SW-SV1's class gets ticked.
        Connect.Execute("INSERT INTO MARK_Diem_TC (ID_dt, ID_mon, ID_sv) VALUES (" & p(6) & ", " & p(2) & ", N'SW-SV1'), (" & p(6) & ", " & p(2) & ", N'SW-SV2')")
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "SW-" & Guid.NewGuid().ToString("N") & ".xlsx")
        Try
            Assert.True(Program.SignIn("admin"))
            ' codes answers the two code prompts in order: the old symbol first, then the new one.
            Dim seen As New List(Of String), codes As New Queue(Of String)({"SW-M", "SW-M2"})
            Using frm = Open(namHoc, p(0), seen),
                  modals = Answer(seen, Function(d)
                                            If TypeOf d Is lorlaVia_LuaChonLopHanhChinh Then
                                                Dim v = CType(d, lorlaVia_LuaChonLopHanhChinh).grvDanhSach
                                                ' Only the row whose ID_lop is p(1) is ticked;
                                                ' returning True keeps Answer's default, which would
                                                ' tick every class, from running.
                                                v.SetRowCellValue(Enumerable.Range(0, v.RowCount).Single(Function(i) CInt(v.GetRowCellValue(i, "ID_lop")) = p(1)), "Chon", True)
                                                CType(d, lorlaVia_LuaChonLopHanhChinh).btnLuu.PerformClick()
                                            ElseIf d.Controls.OfType(Of TextBox)().Any() Then
                                                d.Controls.OfType(Of TextBox)().First().Text = codes.Dequeue()
                                                d.AcceptButton.PerformClick()
                                            Else
                                                ' Any other form is tried as the export's save
                                                ' dialog.
                                                Return SaveAs(d, file)
                                            End If
                                            Return True
                                        End Function)
                frm.btnChuyenMonHocCacLopHanhChinh.PerformClick()
            End Using
            ' Ordered by ID_sv: SW-SV1's mark moved to idMoi, while SW-SV2's stayed on p(2).
            Assert.Equal({"SW-SV1|" & idMoi, "SW-SV2|" & p(2)}, Connect.SelectTable("SELECT ID_sv, ID_mon FROM MARK_Diem_TC WHERE ID_sv IN (N'SW-SV1', N'SW-SV2') ORDER BY ID_sv").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
        Finally
            IO.File.Delete(file)
            Connect.Execute("DELETE FROM MARK_Diem_TC WHERE ID_sv IN (N'SW-SV1', N'SW-SV2')")
            Connect.Execute("DELETE FROM STU_DanhSach WHERE ID_lop IN (" & p(1) & ", " & idLop2 & ")")
            ' DeletePlan removes only plans of p(1), so the second class's plan is removed here.
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_lop = " & idLop2)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop2)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMoi)
            DeletePlan(namHoc, p)
        End Try
    End Sub

    ' The same swap on the school's other version of the screen (frmKeHoachMonChiTietListVALLALIN): the unticked class
    ' on the curriculum keeps its students' marks on the old subject.
    <Fact>
    Public Sub KeHoachMonChiTietVALLALIN_SwapsTheTickedClassesSubject_LeavingAnUntickedClassesMarks()
        Const namHoc As String = "2212-2213"
        Dim p = NewPlan(namHoc, "SWV")
        ' Same layout as the swap test above, except the second class gets no plan row.
        Dim idLop2 = NewId("INSERT INTO STU_Lop (Ten_lop, ID_dt, Khoa_hoc, So_sv, Ra_truong, ID_co_so_dt, ID_he, ID_chuyen_nganh) VALUES (N'SWV-LOP2', " & p(6) & ", 90, 40, 0, " & p(7) & ", " & p(8) & ", " & p(9) & ")")
        Dim idMoi = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, So_hoc_trinh) VALUES (N'SWV-M2', N'Môn SWV mới', 2)")
        Connect.Execute("INSERT INTO STU_DanhSach (ID_lop, ID_sv) VALUES (" & p(1) & ", N'SWV-SV1'), (" & idLop2 & ", N'SWV-SV2')")
        Connect.Execute("INSERT INTO MARK_Diem_TC (ID_dt, ID_mon, ID_sv) VALUES (" & p(6) & ", " & p(2) & ", N'SWV-SV1'), (" & p(6) & ", " & p(2) & ", N'SWV-SV2')")
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "SWV-" & Guid.NewGuid().ToString("N") & ".xlsx")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String), codes As New Queue(Of String)({"SWV-M", "SWV-M2"})
            Using frm As New frmKeHoachMonChiTietListVALLALIN(),
                  modals = Answer(seen, Function(d)
                                            ' This screen's open dialog comes first and is
                                            ' answered with term 1 of namHoc.
                                            If TypeOf d Is frmKeHoachMonChiTietOpenVALLALIN Then
                                                CType(d, frmKeHoachMonChiTietOpenVALLALIN).luHocKyNamHoc.EditValue = "1;" & namHoc
                                                CType(d, frmKeHoachMonChiTietOpenVALLALIN).cmdOpen.PerformClick()
                                            ElseIf TypeOf d Is lorlaVia_LuaChonLopHanhChinh Then
                                                Dim v = CType(d, lorlaVia_LuaChonLopHanhChinh).grvDanhSach
                                                v.SetRowCellValue(Enumerable.Range(0, v.RowCount).Single(Function(i) CInt(v.GetRowCellValue(i, "ID_lop")) = p(1)), "Chon", True)
                                                CType(d, lorlaVia_LuaChonLopHanhChinh).btnLuu.PerformClick()
                                            ElseIf d.Controls.OfType(Of TextBox)().Any() Then
                                                d.Controls.OfType(Of TextBox)().First().Text = codes.Dequeue()
                                                d.AcceptButton.PerformClick()
                                            Else
                                                Return SaveAs(d, file)
                                            End If
                                            Return True
                                        End Function)
                frm.Show()
                ' The plan is opened and the period chosen before the swap starts.
                frm.cmdOpen.PerformClick()
                frm.luDot.EditValue = p(0)
                frm.btnChuyenMonHocCacLopHanhChinh.PerformClick()
            End Using
            Assert.Equal({"SWV-SV1|" & idMoi, "SWV-SV2|" & p(2)}, Connect.SelectTable("SELECT ID_sv, ID_mon FROM MARK_Diem_TC WHERE ID_sv IN (N'SWV-SV1', N'SWV-SV2') ORDER BY ID_sv").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
        Finally
            IO.File.Delete(file)
            Connect.Execute("DELETE FROM MARK_Diem_TC WHERE ID_sv IN (N'SWV-SV1', N'SWV-SV2')")
            Connect.Execute("DELETE FROM STU_DanhSach WHERE ID_lop IN (" & p(1) & ", " & idLop2 & ")")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop2)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMoi)
            DeletePlan(namHoc, p)
        End Try
    End Sub

    ' A part moved up in the code rule's list goes just above the part that was above it, whatever STT the stored parts
    ' carry (here 1005-1007, as parts deleted before them leave).
    <Fact>
    Public Sub QuyDinhKyHieu_MovesAPartUpOnePlace()
        ' Three symbol-rule parts with STT 1005-1007 in the order Ky_hieu, Gach_duoi, Nam_hoc2;
        ' their ids are kept for the delete in Finally.
        Dim ids = {"1005, N'Ky_hieu', N'Ký hiệu'", "1006, N'Gach_duoi', N'_'", "1007, N'Nam_hoc2', N'Năm học (2 chữ số cuối)'"}.Select(Function(v) NewId("INSERT INTO PLAN_QuyDinhKyHieuLopTinChi_TC (STT, Thanh_phan, Ten_thanh_phan) VALUES (" & v & ")")).ToArray()
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_QuyDinhKyHieuLopTinChi()
                frm.Show()
                Dim v = frm.grvDanhSach
                ' The last row is Nam_hoc2; its editor in GridColumn2 holds the move button, the
                ' first Button among the active editor's controls.
                v.FocusedRowHandle = v.RowCount - 1
                v.FocusedColumn = frm.GridColumn2
                v.ShowEditor()
                v.ActiveEditor.Controls.OfType(Of Button)().First().PerformClick()
                ' After the move the order is Ky_hieu, Nam_hoc2, Gach_duoi, so the formula ends
                ' with their display names in that order; EndsWith allows for rules with lower STT
                ' already in the table.
                Assert.EndsWith("Ký hiệuNăm học (2 chữ số cuối)_", frm.txtCongThuc.Text)
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_QuyDinhKyHieuLopTinChi_TC WHERE ID IN (" & String.Join(",", ids) & ")")
        End Try
    End Sub
End Class
