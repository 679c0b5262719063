' Drives the frmMonHoc, frmLopList, curriculum-design, shift and subject-import screens through
' their controls, then checks what they show and what reaches the database. Each test follows the
' same order: it inserts its own rows with SQL, signs in as admin, opens a form, and passes
' PlanTests.OnModal a handler that receives each dialog form. The seen list given to OnModal is
' counted once the form is gone. A Finally block removes the rows, deleting referencing rows
' before the rows they point to. The xUnit collection named Program keeps these tests from running
' in parallel with other tests in that collection.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Subjects and classes: the subject dialog hands back what was typed in it, periods of each kind included; the class
' list deletes a class and sends the listed ones out of school; curriculum designs are added and deleted.
<Collection("Program")>
Public Class SubjectTests
    ''' <summary>
    ''' The handler fills every field of frmMonHoc and saves. After ShowDialog returns, the values
    ''' are read back through getValueFromUI. This works because a form closed from ShowDialog is
    ''' hidden, not disposed, until End Using.
    ''' </summary>
    <Fact>
    Public Sub MonHoc_SaveHandsBackTheSubjectTypedIn()
        ' Running @@IDENTITY in the same batch returns the new ID_bm as a numeric value, hence
        ' CInt. The row gives the department combo a known value to select.
        Dim idBm = CInt(Connect.ExecuteScalar("INSERT INTO dmBoMon (Bo_mon) VALUES (N'Bộ môn môn thử') SELECT @@IDENTITY"))
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm As New frmMonHoc(),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       ' The fields are filled while frm is shown modally.
                                                       ' frm is reached through the captured variable, and
                                                       ' d is not used.
                                                       frm.cmbID_bm.SelectedValue = idBm
                                                       frm.txtKy_hieu.Text = "MH-THU"
                                                       frm.txtTen_mon.Text = "Môn thử"
                                                       frm.txtSo_tin_chi.Text = "3"
                                                       ' Row 0 of the grid gets 30 Ly_thuyet and 15
                                                       ' Thuc_hanh periods. They come back as the Doubles
                                                       ' 30.0 and 15.0, and the credit text "3" comes back
                                                       ' as 3.0.
                                                       frm.grvDanhSach.SetRowCellValue(0, "Ly_thuyet", 30)
                                                       frm.grvDanhSach.SetRowCellValue(0, "Thuc_hanh", 15)
                                                       frm.cmdSave.PerformClick()
                                                   End Sub)
                frm.ShowDialog(0)
                ' Thoat reads False after a save, while the close-box test below expects True.
                Assert.False(frm.Thoat)
                Dim mon = frm.getValueFromUI()
                Assert.Equal({"MH-THU", "Môn thử"}, {mon.Ky_hieu, mon.Ten_mon})
                Assert.Equal(idBm, mon.ID_bm)
                Assert.Equal({3.0, 30.0, 15.0}, {mon.So_tin_chi, mon.Ly_thuyet, mon.Thuc_hanh})
            End Using
            ' One entry is expected in seen, counted after the form is disposed.
            Assert.Equal(1, seen.Count)
        Finally
            ' The department is removed even when an assertion above fails.
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & idBm)
        End Try
    End Sub

    ' Closed by its close box after typing, the subject dialog tells its caller that nothing was accepted.
    <Fact>
    Public Sub MonHoc_ClosedByItsCloseBox_AcceptsNothing()
        Assert.True(Program.SignIn("admin"))
        Using frm As New frmMonHoc(),
              answer = PlanTests.OnModal(New List(Of String), Sub(d) frm.txtKy_hieu.Text = "MH-BO")
            frm.ShowDialog(0)
            Assert.True(frm.Thoat)
        End Using
    End Sub

    ''' <summary>
    ''' LL-A is deleted, LL-B is graduated with cmdOut, and then, among graduated classes, LL-B is
    ''' taken back with cmdIn. Each confirmation is answered Yes, and the database is checked after
    ''' graduation and at the end.
    ''' </summary>
    <Fact>
    Public Sub LopList_DeletesAClass_AndGraduatesTheListedOnes_AndTakesThemBack()
        Dim idHe = CInt(Connect.ExecuteScalar("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ lớp thử') SELECT @@IDENTITY"))
        Dim idCn = CInt(Connect.ExecuteScalar("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'CN lớp thử') SELECT @@IDENTITY"))
        ' Both classes share the new dmHe and dmChuyenNganh rows and Khoa_hoc 77, and they start
        ' with Ra_truong 0. This is why one tree node lists both of them.
        Connect.Execute("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc, ID_chuyen_nganh, ID_khoa, Ra_truong, So_sv) VALUES (N'LL-A', " & idHe & ", 77, " & idCn & ", 0, 0, 0), (N'LL-B', " & idHe & ", 77, " & idCn & ", 0, 0, 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using frm As New frmLopList(),
                  answer = PlanTests.OnModal(seen, Sub(d) If d.Controls.OfType(Of Button)().Any(Function(b) b.Text = "Yes") Then d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Yes").PerformClick())
                frm.Show()
                Dim tree = frm.TreeViewChuyenNganh.trvLop
                ' The class node is found by its text and its parent is selected, so the grid
                ' lists every class under that parent.
                tree.SelectedNode = FindNode(tree.Nodes, "LL-A").Parent
                ' The list is re-read from the grid's current DataView on each call, so each
                ' assertion sees the list as it stands after the last button.
                Dim listed = Function() CType(frm.grdViewLop.DataSource, DataView).Cast(Of DataRowView)().Select(Function(r) CStr(r("Ten_lop"))).ToList()
                Assert.Equal({"LL-A", "LL-B"}, listed())
                ' DataGridView throws when CurrentCell is set to a hidden cell, so the first
                ' visible cell of row 0 (LL-A) is used. cmdDelete then acts on that row.
                frm.grdViewLop.CurrentCell = frm.grdViewLop.Rows(0).Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible)
                frm.cmdDelete.PerformClick()
                Assert.Equal({"LL-B"}, listed())
                ' cmdOut graduates every class still listed, which here is only LL-B. LL-B then
                ' drops out of the list of classes still in school.
                frm.cmdOut.PerformClick()
                Assert.Empty(listed())
                Assert.True(CBool(Connect.ExecuteScalar("SELECT Ra_truong FROM STU_Lop WHERE Ten_lop = N'LL-B'")))
                ' among the graduated classes, the listed ones are taken back into the school
                frm.chkRa_truong.Checked = True
                tree.SelectedNode = FindNode(tree.Nodes, "LL-B").Parent
                Assert.Equal({"LL-B"}, listed())
                frm.cmdIn.PerformClick()
            End Using
            ' Four entries are expected in seen once the form is disposed.
            Assert.Equal(4, seen.Count)
            ' A count of 1 shows that LL-A was deleted in the database, and Ra_truong False shows
            ' that cmdIn wrote LL-B back.
            Assert.Equal(1, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM STU_Lop WHERE Ten_lop IN (N'LL-A', N'LL-B')")))
            Assert.False(CBool(Connect.ExecuteScalar("SELECT Ra_truong FROM STU_Lop WHERE Ten_lop = N'LL-B'")))
        Finally
            ' Classes are deleted first, then the dmChuyenNganh and dmHe rows they point to.
            Connect.Execute("DELETE FROM STU_Lop WHERE Ten_lop IN (N'LL-A', N'LL-B')")
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
        End Try
    End Sub

    ''' <summary>
    ''' Performs a depth-first search that returns the first node at any depth whose Text matches
    ''' exactly, or Nothing when no node matches. Callers take .Parent straight away, so a missing
    ''' class ends in a NullReferenceException. For root &gt; CN &gt; LL-A, the root is checked
    ''' first, then CN, then LL-A is returned two recursion levels down.
    ''' </summary>
    Friend Shared Function FindNode(nodes As TreeNodeCollection, text As String) As TreeNode
        For Each n As TreeNode In nodes
            If n.Text = text Then Return n
            Dim found = FindNode(n.Nodes, text)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' A design is added through the button in GridColumn7 with the new specialisation, 8 terms and
    ''' 90 credits, and then deleted through GridColumn9 with the confirmation answered Yes.
    ''' </summary>
    <Fact>
    Public Sub ThietKe_ChuongTrinhDaoTao_AddsAndDeletesADesign()
        Dim idCn = CInt(Connect.ExecuteScalar("INSERT INTO dmChuyenNganh (Chuyen_nganh, Ma_chuyen_nganh) VALUES (N'CN thiết kế', N'TK-CN') SELECT @@IDENTITY"))
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using answer = PlanTests.OnModal(seen, Sub(d)
                                                       ' The handler deals with two kinds of dialog. It
                                                       ' fills the item form and saves it with btnCatNhat,
                                                       ' and it answers the dialog titled "Xác nhận" with
                                                       ' Yes after stripping a mnemonic ampersand from the
                                                       ' caption.
                                                       If TypeOf d Is frmThietKe_ChuongTrinhDaoTaoItem Then
                                                           Dim item = CType(d, frmThietKe_ChuongTrinhDaoTaoItem)
                                                           item.luID_chuyen_nganh.EditValue = idCn
                                                           item.nrSo_hoc_ky.Value = 8
                                                           item.nrSo_hoc_trinh.Value = 90
                                                           item.btnCatNhat.PerformClick()
                                                       ElseIf d.Text = "Xác nhận" Then
                                                           d.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Yes").PerformClick()
                                                       End If
                                                   End Sub), frm As New frmThietKe_ChuongTrinhDaoTaoDanhSach()
                frm.Show()
                Dim view = frm.grvDanhSach
                ' This presses the in-place button of a row-0 cell. ShowEditor opens the column's
                ' editor on the focused cell, and the editor's first Button child is clicked.
                Dim press = Sub(column As DevExpress.XtraGrid.Columns.GridColumn)
                                view.FocusedRowHandle = 0
                                view.FocusedColumn = column
                                view.ShowEditor()
                                view.ActiveEditor.Controls.OfType(Of Button)().First().PerformClick()
                            End Sub
                press(frm.GridColumn7)
                ' Row 0 is expected to hold the new design, with the specialisation name and the
                ' 90 credits typed in the item dialog.
                Assert.Equal("CN thiết kế", view.GetRowCellValue(0, "Chuyen_nganh"))
                Assert.Equal(90, CInt(view.GetRowCellValue(0, "So_hoc_trinh")))
                press(frm.GridColumn9)
                ' After deletion, row 0's ID_dt is expected to read 0.
                Assert.Equal(0, CInt(view.GetRowCellValue(0, "ID_dt")))
            End Using
            Assert.Equal(3, seen.Count)
            ' Three entries are expected in seen, and no design for the specialisation may remain
            ' in PLAN_ChuongTrinhDaoTao.
            Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_ChuongTrinhDaoTao WHERE ID_chuyen_nganh = " & idCn)))
        Finally
            ' Designs are deleted before the specialisation they reference, even when the delete
            ' step failed.
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_chuyen_nganh = " & idCn)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
        End Try
    End Sub

    ' Shifts shared out automatically: the ticked classes take the morning and the afternoon in turn.
    <Fact>
    Public Sub PhanBoCaHoc_SharesTheTickedClassesBetweenMorningAndAfternoon()
        ' The helper appends SELECT @@IDENTITY to an INSERT so the same batch returns the new key
        ' as an Integer.
        Dim id = Function(sql As String) CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
        Dim idHe = id("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ ca học')")
        Dim idCn = id("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'CN ca học')")
        Dim idCs = id("INSERT INTO dmCoSoDaoTao (Ma_co_so, Ten_co_so) VALUES (N'CA-CS', N'Cơ sở ca học')")
        Connect.Execute("INSERT INTO dmCaHoc (Ca, Ten_ca) VALUES (0, N'Sáng'), (1, N'Chiều')")
        ' Both classes start on Ca_hoc 0, so only a change to CA-B's stored value shows that the
        ' share took place.
        Connect.Execute("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_chuyen_nganh, ID_co_so_dt, Khoa_hoc, Ca_hoc, Ra_truong) VALUES (N'CA-A', " & idHe & ", " & idCn & ", " & idCs & ", 50, 0, 0), (N'CA-B', " & idHe & ", " & idCn & ", " & idCs & ", 50, 0, 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using answer = PlanTests.OnModal(seen), frm As New frmPhanBoCaHoc()
                frm.Show()
                ' chkAll ticks every listed class before btnTuDong shares the shifts out.
                frm.chkAll.Checked = True
                frm.btnTuDong.PerformClick()
                Dim view = frm.grvDanhSach
                ' In row order, the first class is expected to get Sáng (Ca 0) and the second
                ' Chiều (Ca 1).
                Assert.Equal({"Sáng", "Chiều"}, Enumerable.Range(0, view.DataRowCount).Select(Function(h) CStr(view.GetRowCellValue(h, "Ten_ca"))))
            End Using
            Assert.Equal(1, seen.Count)
            ' CA-B, the second class, must be stored with Ca_hoc 1.
            Assert.Equal(1, CInt(Connect.ExecuteScalar("SELECT Ca_hoc FROM STU_Lop WHERE Ten_lop = N'CA-B'")))
        Finally
            Connect.Execute("DELETE FROM STU_Lop WHERE Ten_lop IN (N'CA-A', N'CA-B')")
            ' Removes the two dmCaHoc rows inserted above, matched by their Ca values.
            Connect.Execute("DELETE FROM dmCaHoc WHERE Ca IN (0, 1)")
            Connect.Execute("DELETE FROM dmCoSoDaoTao WHERE ID_co_so = " & idCs)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
        End Try
    End Sub

    ' Each shift button gives the ticked class that shift (the clear button none); the unticked class keeps its own.
    <Fact>
    Public Sub PhanBoCaHoc_GivesTheTickedClassTheChosenShiftOrClearsIt()
        Dim id = Function(sql As String) CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
        Dim idHe = id("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ ca chọn')")
        Dim idCn = id("INSERT INTO dmChuyenNganh (Chuyen_nganh) VALUES (N'CN ca chọn')")
        Dim idCs = id("INSERT INTO dmCoSoDaoTao (Ma_co_so, Ten_co_so) VALUES (N'CC-CS', N'Cơ sở ca chọn')")
        ' Only Ca 0 is added to dmCaHoc, yet the checks below still expect 1, 2 and -1 to be
        ' stored.
        Connect.Execute("INSERT INTO dmCaHoc (Ca, Ten_ca) VALUES (0, N'Sáng')")
        Connect.Execute("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_chuyen_nganh, ID_co_so_dt, Khoa_hoc, Ca_hoc, Ra_truong) VALUES (N'CC-A', " & idHe & ", " & idCn & ", " & idCs & ", 51, 0, 0), (N'CC-B', " & idHe & ", " & idCn & ", " & idCs & ", 51, 0, 0)")
        ' Reads a class's Ca_hoc straight from STU_Lop, so each check sees the database rather
        ' than the grid.
        Dim ca = Function(lop As String) CInt(Connect.ExecuteScalar("SELECT Ca_hoc FROM STU_Lop WHERE Ten_lop = N'" & lop & "'"))
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using answer = PlanTests.OnModal(seen), frm As New frmPhanBoCaHoc()
                frm.Show()
                Dim view = frm.grvDanhSach
                ' Ticks Chon in CC-B's row, and CC-A stays unticked. Single throws unless exactly
                ' one row is named CC-B.
                view.SetRowCellValue(Enumerable.Range(0, view.DataRowCount).Single(Function(h) CStr(view.GetRowCellValue(h, "Ten_lop")) = "CC-B"), "Chon", True)
                ' Each button starts from the value the previous one left, and each expected value
                ' differs from the one before. btnPhanCaChieu moves 0 to 1, btnPhanCaToi 1 to 2,
                ' btnPhanCaSang 2 to 0, and btnXoaCa 0 to -1, while CC-A stays 0 throughout.
                For Each b In {Tuple.Create(frm.btnPhanCaChieu, 1), Tuple.Create(frm.btnPhanCaToi, 2), Tuple.Create(frm.btnPhanCaSang, 0), Tuple.Create(frm.btnXoaCa, -1)}
                    b.Item1.PerformClick()
                    Assert.Equal({0, b.Item2}, {ca("CC-A"), ca("CC-B")})
                Next
            End Using
            ' Four entries are expected in seen, one per button pressed.
            Assert.Equal(4, seen.Count)
        Finally
            Connect.Execute("DELETE FROM STU_Lop WHERE Ten_lop IN (N'CC-A', N'CC-B')")
            Connect.Execute("DELETE FROM dmCaHoc WHERE Ca = 0")
            Connect.Execute("DELETE FROM dmCoSoDaoTao WHERE ID_co_so = " & idCs)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
        End Try
    End Sub

    ' A curriculum design edited through its row's edit button keeps its new credit total.
    <Fact>
    Public Sub ThietKe_ChuongTrinhDaoTao_EditsADesign()
        Dim idCn = CInt(Connect.ExecuteScalar("INSERT INTO dmChuyenNganh (Chuyen_nganh, Ma_chuyen_nganh) VALUES (N'CN sửa thiết kế', N'TS-CN') SELECT @@IDENTITY"))
        ' The design row is inserted directly with 8 terms, 90 credits and isThietKe 1, so the
        ' screen only has to edit it.
        Dim idDt = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_chuyen_nganh, So_ky_hoc, So_hoc_trinh, isThietKe) VALUES (" & idCn & ", 8, 90, 1) SELECT @@IDENTITY"))
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            Using answer = PlanTests.OnModal(seen, Sub(d)
                                                       If Not TypeOf d Is frmThietKe_ChuongTrinhDaoTaoItem Then Return
                                                       CType(d, frmThietKe_ChuongTrinhDaoTaoItem).nrSo_hoc_trinh.Value = 95
                                                       CType(d, frmThietKe_ChuongTrinhDaoTaoItem).btnCatNhat.PerformClick()
                                                   End Sub), frm As New frmThietKe_ChuongTrinhDaoTaoDanhSach()
                frm.Show()
                Dim view = frm.grvDanhSach
                ' The row handle is found by ID_dt. Single throws unless the inserted design
                ' appears exactly once.
                view.FocusedRowHandle = Enumerable.Range(0, view.RowCount).Single(Function(i) CInt(view.GetRowCellValue(i, "ID_dt")) = idDt)
                ' GridColumn8 is pressed through its in-place editor, the same way the add test
                ' presses GridColumn7.
                view.FocusedColumn = frm.GridColumn8
                view.ShowEditor()
                view.ActiveEditor.Controls.OfType(Of Button)().First().PerformClick()
                ' After the edit, the row is looked up again by ID_dt instead of reusing the
                ' focused handle.
                Assert.Equal(95, CInt(view.GetRowCellValue(Enumerable.Range(0, view.RowCount).Single(Function(i) CInt(view.GetRowCellValue(i, "ID_dt")) = idDt), "So_hoc_trinh")))
            End Using
            Assert.Equal(95, CInt(Connect.ExecuteScalar("SELECT So_hoc_trinh FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & idDt)))
            ' Exactly one design remains for the specialisation, so the edit updated the row
            ' instead of adding one.
            Assert.Equal(1, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_ChuongTrinhDaoTao WHERE ID_chuyen_nganh = " & idCn)))
        Finally
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_chuyen_nganh = " & idCn)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
        End Try
    End Sub

    ' A design of more than 100 credits (the credit box's default maximum) opens with its purpose and saves a change.
    <Fact>
    Public Sub ThietKe_ChuongTrinhDaoTao_EditsADesignOfMoreThan100Credits()
        Dim idCn = CInt(Connect.ExecuteScalar("INSERT INTO dmChuyenNganh (Chuyen_nganh, Ma_chuyen_nganh) VALUES (N'CN 150 tín chỉ', N'T150-CN') SELECT @@IDENTITY"))
        Dim idDt = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_chuyen_nganh, So_ky_hoc, So_hoc_trinh, Muc_dich, isThietKe) VALUES (" & idCn & ", 8, 150, N'Kỹ sư', 1) SELECT @@IDENTITY"))
        Try
            Assert.True(Program.SignIn("admin"))
            Using answer = PlanTests.OnModal(New List(Of String), Sub(d)
                                                                      If Not TypeOf d Is frmThietKe_ChuongTrinhDaoTaoItem Then Return
                                                                      ' Only the term count is changed, and the 150
                                                                      ' credits are left as the dialog loaded them.
                                                                      CType(d, frmThietKe_ChuongTrinhDaoTaoItem).nrSo_hoc_ky.Value = 9
                                                                      CType(d, frmThietKe_ChuongTrinhDaoTaoItem).btnCatNhat.PerformClick()
                                                                  End Sub), frm As New frmThietKe_ChuongTrinhDaoTaoDanhSach()
                frm.Show()
                Dim view = frm.grvDanhSach
                view.FocusedRowHandle = Enumerable.Range(0, view.RowCount).Single(Function(i) CInt(view.GetRowCellValue(i, "ID_dt")) = idDt)
                CatalogueScreenTests.PressCell(view, frm.GridColumn8)
            End Using
            ' The joined row is expected to read 9|150|Kỹ sư. So_ky_hoc went from 8 to 9, while
            ' the 150 credits and Muc_dich survived the save.
            Assert.Equal("9|150|Kỹ sư", String.Join("|", Connect.SelectTable("SELECT So_ky_hoc, So_hoc_trinh, Muc_dich FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & idDt).Rows(0).ItemArray))
        Finally
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_chuyen_nganh = " & idCn)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
        End Try
    End Sub

    ' A class added through the class dialog is listed under its specialisation; edited there, it keeps its new name.
    <Fact>
    Public Sub LopList_AddsAClassAndEditsIt()
        Dim id = Function(sql As String) CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
        Dim idHe = id("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ thêm lớp')")
        Dim idKhoa = id("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'Khoa thêm lớp')")
        Dim idNganh = id("INSERT INTO dmNganh (Ten_nganh) VALUES (N'Ngành thêm lớp')")
        Dim idCn = id("INSERT INTO dmChuyenNganh (ID_nganh, Chuyen_nganh) VALUES (" & idNganh & ", N'CN thêm lớp')")
        Try
            Assert.True(Program.SignIn("admin"))
            Dim seen As New List(Of String)
            ' The handler's lambda captures name as a variable, not as a value. Setting it to LA-2
            ' before cmdEdit therefore makes the same handler type the new name.
            Dim name = "LA-1"
            Using frm As New frmLopList(),
                  answer = PlanTests.OnModal(seen, Sub(d)
                                                       ' TryCast leaves every dialog other than frmLop
                                                       ' untouched.
                                                       Dim lop = TryCast(d, frmLop)
                                                       If lop Is Nothing Then Return
                                                       lop.cmbID_he.SelectedValue = idHe
                                                       lop.cmbID_khoa.SelectedValue = idKhoa
                                                       lop.cmbID_nganh.SelectedValue = idNganh
                                                       lop.cmbID_chuyen_nganh.SelectedValue = idCn
                                                       ' Khoa_hoc is typed as the text 78 and checked later
                                                       ' as the integer 78.
                                                       lop.txtKhoa_hoc.Text = "78"
                                                       lop.txtTen_lop.Text = name
                                                       lop.cmdSave.PerformClick()
                                                   End Sub)
                frm.Show()
                ' cmdAdd opens frmLop, which the handler fills and saves as LA-1.
                frm.cmdAdd.PerformClick()
                Dim tree = frm.TreeViewChuyenNganh.trvLop
                tree.SelectedNode = FindNode(tree.Nodes, "LA-1").Parent
                Dim listed = Function() CType(frm.grdViewLop.DataSource, DataView).Cast(Of DataRowView)().Select(Function(r) CStr(r("Ten_lop"))).ToList()
                Assert.Equal({"LA-1"}, listed())
                ' Row 0 (LA-1) is made current through a visible cell so that cmdEdit edits it.
                frm.grdViewLop.CurrentCell = frm.grdViewLop.Rows(0).Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible)
                name = "LA-2"
                frm.cmdEdit.PerformClick()
                tree.SelectedNode = FindNode(tree.Nodes, "LA-2").Parent
                Assert.Equal({"LA-2"}, listed())
            End Using
            ' Four entries are expected in seen across the add and the edit.
            Assert.Equal(4, seen.Count)
            Dim row = Connect.SelectTable("SELECT ID_he, ID_khoa, ID_chuyen_nganh, Khoa_hoc FROM STU_Lop WHERE Ten_lop = N'LA-2'").Rows(0)
            ' Apart from the name, the stored columns must match what the handler chose, in the
            ' order ID_he, ID_khoa, ID_chuyen_nganh, Khoa_hoc.
            Assert.Equal({idHe, idKhoa, idCn, 78}, row.ItemArray.Select(Function(v) CInt(v)))
        Finally
            ' Both names are deleted, which covers a run that stops either before or after the
            ' edit.
            Connect.Execute("DELETE FROM STU_Lop WHERE Ten_lop IN (N'LA-1', N'LA-2')")
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
            Connect.Execute("DELETE FROM dmNganh WHERE ID_nganh = " & idNganh)
            Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & idKhoa)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
        End Try
    End Sub

    ' The subject import's template: a workbook with the template sheet first and the subjects the catalogue holds.
    <Fact>
    Public Sub ImportMonHoc_WritesTheTemplateWithTheSubjectCatalogue()
        ' A known subject is added so it can be found on the catalogue sheet of the template.
        Connect.Execute("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'MAU-01', N'Môn trong mẫu')")
        ' The file path in the temp folder is unique; the N format gives 32 hex digits with no
        ' hyphens.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "mau_" & Guid.NewGuid().ToString("N") & ".xlsx")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmImportMonHoc(),
                  answer = PlanTests.OnModal(New List(Of String), Sub(d)
                                                                      ' Flattens the dialog's controls one level deep,
                                                                      ' taking each top-level control followed by its
                                                                      ' direct children. Deeper controls are not searched.
                                                                      Dim all = d.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(c.Controls.Cast(Of Control)())).ToList()
                                                                      ' The first DropDown-style ComboBox receives the
                                                                      ' file path, and any dialog without one is left
                                                                      ' alone.
                                                                      Dim box = all.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                                                                      If box Is Nothing Then Return
                                                                      box.Text = file
                                                                      ' Save is matched after removing any mnemonic
                                                                      ' ampersand from the caption.
                                                                      all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
                                                                  End Sub)
                frm.Show()
                ' Pressing btnTai leads to the save dialog the handler answers.
                frm.btnTai.PerformClick()
            End Using
            Using pkg As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                Dim sheets = pkg.Workbook.Worksheets
                ' Worksheets are taken at indices 1 and 2 as the first and second sheets of the
                ' workbook.
                Assert.Equal({"Template import môn học", "Danh mục môn học"}, {sheets(1).Name, sheets(2).Name})
                ' Cells enumerates the sheet's used cells, and the header text Ky_hieu must be
                ' among them.
                Assert.Contains("Ky_hieu", sheets(1).Cells.Select(Function(c) c.Text))
                Assert.Contains("Môn trong mẫu", sheets(2).Cells.Select(Function(c) c.Text))
            End Using
        Finally
            ' File.Delete does not throw when the file was never written, so cleanup still reaches
            ' the dmMonHoc delete.
            IO.File.Delete(file)
            Connect.Execute("DELETE FROM dmMonHoc WHERE Ky_hieu = N'MAU-01'")
        End Try
    End Sub
End Class
