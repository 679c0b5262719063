' Drives the exam-organisation forms through their own controls against the database reached
' through Connect, checking both what the screens show and the rows that are stored. Each test
' inserts its own records, mostly through NewId, then signs in as admin, fills the form and
' presses its buttons, and deletes what it made in a Finally block, children before parents. A
' dialog raised by a button is answered by a Modal or a Dialogs object created before the click,
' and a printed report is read back through PreviewTexts. NewExam and DeleteExam create and remove
' the common fixture of one exam, one room and three candidates, and OpenExam opens the exam list
' on it. The class sits in the xUnit collection "Program", so its tests never run in parallel with
' each other or with other tests of that collection.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Exam organisation: the exam list (lorlaVia_ToChucThiDanhSach) adds an exam with its rooms, numbers the
' candidates of the ticked rooms and prints their lists; the exam-room chooser, the bagging screen and the
' exam schedule by round work on exams made here.
<Collection("Program")>
Public Class ExamOrganisationTests
    ''' <summary>
    ''' The forms take the start year as an integer in their year pickers, while the tables store
    ''' and filter on the NamHoc text built from it; both derive from this one value, so they always
    ''' agree.
    ''' </summary>
    Private Shared ReadOnly Year As Integer = Date.Now.Year + 5
    ''' <summary>
    ''' The &amp; operator turns both integers into text, giving the start year, a dash, then the
    ''' next year.
    ''' </summary>
    Private Shared ReadOnly NamHoc As String = Year & "-" & (Year + 1)

    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ''' <summary>Runs the action on each modal form that opens (once), records its labels, then closes it.</summary>
    Friend Class Modal
        Implements IDisposable
        ''' <summary>
        ''' Each entry is the dialog's title, a colon and the texts of its labels joined by spaces,
        ''' so tests search it with Contains for a message fragment.
        ''' </summary>
        Public ReadOnly Seen As New List(Of String)
        ''' <summary>
        ''' A Windows Forms timer raises Tick on the UI thread from whatever message loop is
        ''' running, including a modal dialog's own loop, so polling still runs while a button's
        ''' PerformClick is blocked inside ShowDialog.
        ''' </summary>
        Private ReadOnly mTimer As New Timer With {.Interval = 50}
        ''' <summary>
        ''' HashSet.Add returns False for a form already present, so a dialog that stays open across
        ''' several ticks is recorded and acted on only once.
        ''' </summary>
        Private ReadOnly mDone As New HashSet(Of Form)
        ''' <summary>
        ''' Polling starts at once, so the instance must exist before the click that opens the
        ''' dialog. The action is called for every modal form, so an action meant for one dialog
        ''' type must ignore the others itself, as the TryCast checks in the tests do.
        ''' </summary>
        Public Sub New(act As Action(Of Form))
            AddHandler mTimer.Tick, Sub()
                                        ' ToList takes a snapshot, so the filter, whose mDone.Add
                                        ' has a side effect, runs exactly once for each open form
                                        ' before any form is handled.
                                        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso mDone.Add(x)).ToList()
                                            Seen.Add(f.Text & ": " & String.Join(" ", f.Controls.OfType(Of Label)().Select(Function(l) l.Text)))
                                            ' BeginInvoke posts the action to run after this tick
                                            ' handler returns. Any dialog the action opens in
                                            ' turn, such as a confirmation raised by Save, is then
                                            ' caught by a later tick.
                                            f.BeginInvoke(Sub()
                                                              act(f)
                                                              ' The action may already have closed the form, for
                                                              ' example through a Save button, and calling Close
                                                              ' on a disposed form would throw
                                                              ' ObjectDisposedException. Closing the modal ends
                                                              ' its ShowDialog and hands control back to the code
                                                              ' that opened it.
                                                              If Not f.IsDisposed Then f.Close()
                                                          End Sub)
                                        Next
                                    End Sub
            mTimer.Start()
        End Sub
        ''' <summary>
        ''' Stopping the timer ends the polling, so dialogs that open after the Using block are no
        ''' longer answered. The set of handled forms is not cleared.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            mTimer.Dispose()
        End Sub
    End Class

    ''' <summary>The texts on the pages of the report preview the last print button showed (then closed).</summary>
    Friend Shared Function PreviewTexts() As List(Of String)
        ' Last takes the preview opened most recently and throws if no preview is open, so this
        ' must follow a print button that showed one.
        Dim f = Application.OpenForms.OfType(Of DevExpress.XtraReports.UI.ReportPreviewForm)().Last()
        ' The report is read from the form's non-public field "report" through reflection, and it
        ' is read before Close so the preview's report is obtained while the form is still open.
        Dim report = CType(f.GetType().GetField("report", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), DevExpress.XtraReports.UI.XtraReport)
        f.Close()
        ' The bricks of every page are flattened into one list of texts. Callers either match a
        ' whole text with Assert.Contains on the list or pass a predicate when the text they want
        ' is part of a longer brick.
        Return report.Pages.Cast(Of DevExpress.XtraPrinting.Page)().SelectMany(Function(p) p.Bricks).Select(Function(b) b.Text).ToList()
    End Function

    ''' <summary>An exam of a new subject in term 1 of the test year, with one room and three students of one class in it.</summary>
    Friend Shared Function NewExam() As Integer()
        ' Ky_hieu values TCT01 to TCT06 are used across the tests for the subjects they create,
        ' and each test deletes its subject by the returned ID.
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TCT02', N'Môn thi có phòng')")
        ' The exam is term 1 of NamHoc with sitting 1 and round 1, and Khoa_hoc 45 matches the
        ' class inserted below.
        Dim idThi = NewId("INSERT INTO MARK_TochucThi_TC (Hoc_ky, Nam_hoc, ID_mon, Lan_thi, Dot_thi, Ngay_thi, ID_dot_thi, Khoa_hoc) VALUES (1, N'" & NamHoc & "', " & idMon & ", 1, 1, '" & Year & "-12-20', 0, 45)")
        Dim idPhongHoc = NewId("INSERT INTO dmPhongHoc (So_phong, Suc_chua) VALUES (N'TCT-P1', 40)")
        ' The exam room points at the exam through ID_thi_main and at the physical room just
        ' inserted. Its name is "P 1", the same form of name the add-exam test expects the form to
        ' generate.
        Dim idPhong = NewId("INSERT INTO MARK_ToChucThiPhong_TC (ID_thi_main, ID_phong, Ten_phong, Dot_thi, Ngay_thi, Tu_tiet, ID_dot_thi_phong) VALUES (" & idThi & ", " & idPhongHoc & ", N'P 1', 1, '" & Year & "-12-20', 0, 0)")
        Dim idKhoa = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'Khoa có thi')")
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ có thi')")
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh, ID_nganh) VALUES (N'Chuyên ngành có thi', 0)")
        ' The class links the faculty, system and major rows above, so forms that filter through
        ' those lists can reach it.
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, ID_khoa, ID_he, ID_chuyen_nganh) VALUES (N'TCT-LOP', 45, " & idKhoa & ", " & idHe & ", " & idCn & ")")
        ' The students are listed out of ID order, so a result in ID order cannot come from
        ' insertion order alone. Each entry is a digit and a name separated by a bar.
        For Each sv In {"3|Lê Văn Cường", "1|Nguyễn Văn An", "2|Trần Thị Bình"}
            Dim p = sv.Split("|"c)
            ' The digit forms the student ID, the student code and the day of the birth date; it
            ' is one character, so "0" plus the digit is always a valid two-digit day.
            Connect.Execute("INSERT INTO STU_HoSoSinhVien (ID_sv, Ma_sv, Ho_ten, Ngay_sinh) VALUES (N'TCT" & p(0) & "', N'TCT" & p(0) & "', N'" & p(1) & "', '2005-01-0" & p(0) & "')")
            Connect.Execute("INSERT INTO STU_DanhSach (ID_sv, ID_lop) VALUES (N'TCT" & p(0) & "', " & idLop & ")")
            ' Every candidate is placed in the single exam room, which gives the room its count of
            ' three candidates.
            Connect.Execute("INSERT INTO MARK_TochucThiChiTiet_TC (ID_thi, ID_sv, ID_phong_thi) VALUES (" & idThi & ", N'TCT" & p(0) & "', " & idPhong & ")")
        Next
        ' Index order is fixed and relied on by DeleteExam and the tests: 0 subject, 1 exam, 2
        ' exam room, 3 class, 4 faculty, 5 system, 6 major, 7 physical room.
        Return {idMon, idThi, idPhong, idLop, idKhoa, idHe, idCn, idPhongHoc}
    End Function

    ''' <summary>
    ''' Expects the array in NewExam's order and deletes candidates, rooms and the exam before the
    ''' class list, students, class and catalogue rows they refer to. A DELETE that matches nothing
    ''' changes nothing, so it can still be called after a test has already removed the exam through
    ''' the form.
    ''' </summary>
    Friend Shared Sub DeleteExam(ids As Integer())
        Connect.Execute("DELETE FROM MARK_TochucThiChiTiet_TC WHERE ID_thi = " & ids(1))
        Connect.Execute("DELETE FROM MARK_ToChucThiPhong_TC WHERE ID_thi_main = " & ids(1))
        Connect.Execute("DELETE FROM MARK_TochucThi_TC WHERE ID_thi = " & ids(1))
        Connect.Execute("DELETE FROM STU_DanhSach WHERE ID_lop = " & ids(3))
        ' In LIKE the underscore matches exactly one character, so this removes IDs from TCT1 to
        ' TCT9 and the like, but not longer IDs that begin with TCT.
        Connect.Execute("DELETE FROM STU_HoSoSinhVien WHERE ID_sv LIKE N'TCT_'")
        Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & ids(3))
        Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & ids(0))
        Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & ids(4))
        Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & ids(5))
        Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & ids(6))
        Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & ids(7))
    End Sub

    <Fact>
    Public Sub ToChucThiDanhSach_NumbersTheCandidatesOfTheTickedRoom_AndPrintsTheRoomList()
        ' Creates the fixture before the Try, so a failure in NewExam leaves nothing for the
        ' Finally block to delete.
        Dim ids = NewExam()
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ToChucThiDanhSach()
                frm.Show()
                ' Setting the term and year loads the term's exams into the grid, and selecting
                ' row 0 then loads that exam's rooms. The grid holds only the fixture exam as long
                ' as nothing else is stored for the test term.
                frm.luHocKy.EditValue = 1
                frm.luNamHoc.EditValue = Year
                frm.grvDanhSach.SelectRow(0)
                Dim rooms = CType(frm.grcDanhSachPhong.DataSource, DataTable)
                ' So_sv_da_chia counts the candidates already placed in the room, which is the
                ' fixture's three.
                Assert.Equal(3, CInt(rooms.Rows(0)("So_sv_da_chia")))
                rooms.Rows(0)("Chon") = True
                ' Every dialog that has an accept button is confirmed, which covers both a
                ' question before numbering and the final message.
                Using m As New Modal(Sub(f) If f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick())
                    frm.btnDanhSoBaoDanh.PerformClick()
                    ' The fragment is checked inside the Using block, while Seen still holds the
                    ' texts recorded during the click.
                    Assert.Contains(m.Seen, Function(s) s.Contains("Thành công"))
                End Using
                Dim numbers = Connect.SelectTable("SELECT ID_sv, So_bao_danh FROM MARK_TochucThiChiTiet_TC WHERE ID_thi = " & ids(1) & " ORDER BY So_bao_danh")
                ' The candidates were inserted as TCT3, TCT1, TCT2, yet the numbers follow TCT1,
                ' TCT2, TCT3 and are zero-padded to three digits, so the order comes from the form
                ' and not from insertion.
                Assert.Equal({"TCT1:001", "TCT2:002", "TCT3:003"}, numbers.Rows.Cast(Of DataRow)().Select(Function(r) r(0) & ":" & r(1)))
                ' Prints the per-room candidate list. The preview must contain a student ID and
                ' the last candidate number.
                frm.btnInDanhSachDuThiTheoPhong.PerformClick()
                Dim texts = PreviewTexts()
                Assert.Contains("TCT1", texts)
                Assert.Contains("003", texts)
            End Using
        Finally
            DeleteExam(ids)
        End Try
    End Sub

    <Fact>
    Public Sub XepLichThiTheoDot_ListsTheRoundsExamRooms_SavesADroppedRoom_AndPrintsTheSchedule()
        ' The schedule-by-round test builds its own data: a subject, a campus, a physical room on
        ' that campus, and a round of term 1 with Ten_dot "9" and sitting 1.
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TCT03', N'Môn xếp lịch')")
        Dim idCs = NewId("INSERT INTO dmCoSoDaoTao (Ma_co_so, Ten_co_so) VALUES (N'TCT-CS', N'Cơ sở thi')")
        Dim idPhong = NewId("INSERT INTO dmPhongHoc (So_phong, ID_co_so, Suc_chua) VALUES (N'TCT-101', " & idCs & ", 40)")
        Dim idDot = NewId("INSERT INTO TCT_DotThi (Hoc_ky, Nam_hoc, Ten_dot, Tu_ngay, Den_ngay, Lan_thi) VALUES (1, N'" & NamHoc & "', N'9', '" & Year & "-12-15', '" & Year & "-12-20', 1)")
        ' The planned opening, the round's subject and the round's exam room all share round,
        ' group 1 and component 0, and ID_mons holds the subject ID as text.
        Connect.Execute("INSERT INTO TCT_DotThi_DuKienMoPhong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi, isGen) VALUES (" & idDot & ", N'" & idMon & "', 1, 0, 1)")
        Connect.Execute("INSERT INTO TCT_DotThi_Mon (ID_dot_thi, ID_mon, [Group], ID_thanh_phan_thi, So_tin_chi) VALUES (" & idDot & ", " & idMon & ", 1, 0, 3)")
        ' The round's exam room starts with no physical room. The drag below must fill ID_phong,
        ' which the check after the form closes reads back.
        Dim idPhongThi = NewId("INSERT INTO TCT_DotThi_Phong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi, Ten_phong, So_tiet) VALUES (" & idDot & ", N'" & idMon & "', 1, 0, N'P 1', 2)")
        Try
            Assert.True(Program.SignIn("admin"))
            ' The Modal here just records and closes every dialog, so any message raised by the
            ' drop or the print neither blocks nor decides anything.
            Using frm As New lorlaVia_XepLichThiTheoDot(), m As New Modal(Sub(f) Return)
                frm.Show()
                frm.luHocKy.EditValue = 1
                frm.luNamHoc.EditValue = Year
                ' Choosing the round loads its exam rooms. The single row must carry the subject
                ' name and group 1 in its Ten_mon text.
                frm.luDot.EditValue = idDot
                Dim rooms = CType(frm.grcDanhSachPhong.DataSource, DataTable)
                Assert.Equal("01 Môn xếp lịch - Mã đề 1", rooms.Rows.Cast(Of DataRow)().Single()("Ten_mon"))
                ' the user drags the room from the room list onto the exam room's room cell
                Dim room = CType(frm.grcPhongHoc.DataSource, DataTable).Select("ID_phong = " & idPhong)(0)
                ' The room-list grid control holds a DataGridView, and the drop position is worked
                ' out on that inner grid.
                Dim host = frm.grcDanhSachPhong.Controls.OfType(Of DataGridView)().First()
                Dim col = host.Columns(frm.grvDanhSachPhong.Columns("So_phong").Name)
                ' Scrolling the So_phong column into view matters because GetCellDisplayRectangle
                ' returns an empty rectangle for a cell that is not displayed, which would put the
                ' drop point in the wrong place.
                host.FirstDisplayedScrollingColumnIndex = col.Index
                Dim cell = host.GetCellDisplayRectangle(col.Index, host.Rows.Cast(Of DataGridViewRow)().Last().Index, False)
                ' The point is 2 pixels inside the cell's top-left corner and converted to screen
                ' coordinates, since DragEventArgs carries its X and Y in screen coordinates.
                Dim pt = host.PointToScreen(New Point(cell.X + 2, cell.Y + 2))
                ' OnDragDrop is protected on Control, so it is called through reflection with a
                ' DataObject wrapping the room's DataRow, the same as a drop from the room list
                ' onto the last exam room's cell.
                GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.grcDanhSachPhong,
                    {New DragEventArgs(New DataObject(room), 0, pt.X, pt.Y, DragDropEffects.Move, DragDropEffects.Move)})
                frm.btnInDanhSachLichThi.PerformClick()
                Dim texts = PreviewTexts()
                ' The printed schedule shows the dropped room's number, and the assertion after
                ' the Using block checks that the drop was saved to the database.
                Assert.Contains("TCT-101", texts)
            End Using
            Assert.Equal(idPhong, CInt(Connect.ExecuteScalar("SELECT ID_phong FROM TCT_DotThi_Phong WHERE ID_dot_thi_phong = " & idPhongThi)))
        Finally
            ' The round's tables are emptied child first and the round row last; all of them are
            ' filtered on the same ID_dot_thi.
            For Each t In {"TCT_DotThi_Phong", "TCT_DotThi_Mon", "TCT_DotThi_DuKienMoPhong", "TCT_DotThi"}
                Connect.Execute("DELETE FROM " & t & " WHERE ID_dot_thi = " & idDot)
            Next
            Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & idPhong)
            Connect.Execute("DELETE FROM dmCoSoDaoTao WHERE ID_co_so = " & idCs)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
        End Try
    End Sub

    <Fact>
    Public Sub ToChucThiDongTui_BagsTheTickedCandidates_WithCodesFromTheStartNumber_AndPrintsTheCodeList()
        Dim ids = NewExam()
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ToChucThiDongTui()
                frm.Show()
                frm.luHocKy.EditValue = 1
                frm.luNamHoc.EditValue = Year
                ' Selecting the exam and then its room fills the candidate grid with the fixture's
                ' three candidates.
                frm.grvDanhSach.SelectRow(0)
                frm.grvDanhSachPhong.SelectRow(0)
                Assert.Equal(3, CType(frm.grcDanhSachChiTiet.DataSource, DataTable).Rows.Count)
                ' Only the bagging options dialog is filled: codes start at 100 with prefix A,
                ' bags are numbered from 5, and So_sv_cat is 0. Any other dialog is closed
                ' unanswered.
                Using m As New Modal(Sub(f)
                                         Dim d = TryCast(f, lorlaVia_ToChucThiDongTui_ChonLoai)
                                         If d Is Nothing Then Return
                                         d.txtSophach_tu.Text = "100"
                                         d.txtTien_to.Text = "A"
                                         d.txtTui_so_tu.Text = "5"
                                         d.txtSo_sv_cat.Text = "0"
                                         d.cmdSave.PerformClick()
                                     End Sub)
                    frm.cmdDong_tui.PerformClick()
                    Assert.Contains(m.Seen, Function(s) s.Contains("thành công"))
                End Using
                ' Prints the list of candidate numbers against codes, which must show the middle
                ' code.
                frm.print_BangDoiChieuSBD_Phach.PerformClick()
                Assert.Contains("A101", PreviewTexts())
            End Using
            Dim codes = Connect.SelectTable("SELECT So_phach, Tui_so FROM MARK_TochucThiChiTiet_TC WHERE ID_thi = " & ids(1) & " ORDER BY So_phach")
            ' The three candidates get consecutive codes A100 to A102 from the start number, all
            ' in bag 5.
            Assert.Equal({"A100:5", "A101:5", "A102:5"}, codes.Rows.Cast(Of DataRow)().Select(Function(r) r(0) & ":" & r(1)))
        Finally
            DeleteExam(ids)
        End Try
    End Sub

    <Fact>
    Public Sub ToChucThiChonPhong_OrganisesAClassExamInTheTickedRoom()
        ' The class-exam chooser works from the training programme: class TCT-NC has ID_dt 9901,
        ' and the programme lists the new subject in term 1.
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TCT04', N'Môn thi niên chế')")
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ thi thử')")
        Dim idKhoa = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'Khoa thi thử')")
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh, ID_nganh) VALUES (N'Chuyên ngành thi thử', 0)")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_khoa, ID_chuyen_nganh, ID_dt, Khoa_hoc, Nien_khoa, Ra_truong) VALUES (N'TCT-NC', " & idHe & ", " & idKhoa & ", " & idCn & ", 9901, 45, N'" & NamHoc & "', 0)")
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu) VALUES (9901, " & idMon & ", 1)")
        Dim idPhong = NewId("INSERT INTO dmPhongHoc (So_phong, Suc_chua) VALUES (N'TCT-201', 40)")
        Try
            Assert.True(Program.SignIn("admin"))
            ' The Dialogs object is created without an answer and its Seen list is checked for the
            ' save message.
            Using frm As New lorlaVia_ToChucThiChonPhong(), answer As New Dialogs()
                frm.Show()
                frm.cmbHoc_ky.SelectedValue = 1
                frm.cmbNam_hoc.SelectedValue = Year
                ' The first-level node of the class tree is found by its Tag, the system ID. The
                ' class node sits three levels below it.
                Dim he = frm.TrvLop_ChuanHoa1.trvLop.Nodes.Cast(Of TreeNode)().First(Function(n) CInt(n.Tag) = idHe)
                frm.TrvLop_ChuanHoa1.trvLop.SelectedNode = he.Nodes(0).Nodes(0).Nodes(0)
                frm.cmbID_mon.SelectedValue = idMon
                ' The round, sitting and period pair are chosen by item text; the stored exam row
                ' must hold the round and period pair as 2 and 3.
                frm.cmbDot_thi.SelectedItem = "2"
                frm.cmbLan_thi.SelectedItem = "1"
                frm.cmbCap_tiet.SelectedItem = "3"
                frm.dtpNgay_thi.Value = New Date(Year, 6, 10)
                ' The date picker's value counts only once its check box is ticked.
                frm.dtpNgay_thi.Checked = True
                ' The room list is a DataView, and the new room is ticked through its Chon column
                ' in that view.
                CType(frm.grcPhong_thi.DataSource, DataView).Cast(Of DataRowView)().First(Function(r) CInt(r("ID_phong")) = idPhong)("Chon") = True
                frm.btnSave.PerformClick()
                Assert.Contains(answer.Seen, Function(s) s.Contains("tổ chức thi thành công"))
                ' the exam timetable of the term's class exams between the two dates
                frm.dtpTu_ngay.Value = New Date(Year, 6, 1)
                frm.dtpDen_ngay.Value = New Date(Year, 6, 30)
                frm.dtpTu_ngay.Checked = True
                frm.dtpDen_ngay.Checked = True
                frm.btnIn_bao_cao.PerformClick()
                Dim texts = PreviewTexts()
                Assert.Contains("TCT-NC", texts)
                Assert.Contains(texts, Function(t) t.Contains("TCT-201"))
            End Using
            Dim exam = Connect.SelectTable("SELECT t.ID_mon, t.Dot_thi, t.Cap_tiet, c.ID_phong FROM MARK_ToChucThi_NienChe t JOIN Mark_ToChucThiChiTiet_NienChe c ON c.ID_thi = t.ID_thi WHERE t.ID_lop = " & idLop)
            ' Exactly one exam row with one detail row is expected, and its subject, round, period
            ' pair and room are compared as integers after CInt.
            Assert.Equal({idMon, 2, 3, idPhong}, exam.Rows.Cast(Of DataRow)().Single().ItemArray.Select(Function(v) CInt(v)))
        Finally
            Connect.Execute("DELETE FROM Mark_ToChucThiChiTiet_NienChe WHERE ID_thi IN (SELECT ID_thi FROM MARK_ToChucThi_NienChe WHERE ID_lop = " & idLop & ")")
            Connect.Execute("DELETE FROM MARK_ToChucThi_NienChe WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & idPhong)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = 9901")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
            Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & idKhoa)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
        End Try
    End Sub

    <Fact>
    Public Sub ToChucThiDanhSach_AddsAnExamWithItsNumberedRooms()
        ' The add-exam test needs only a subject, because the exam and its rooms are created by
        ' the form.
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TCT01', N'Môn thi thử')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ToChucThiDanhSach()
                frm.Show()
                frm.luHocKy.EditValue = 1
                frm.luNamHoc.EditValue = Year
                ' The add and edit dialog gets the subject and 2 as the number of rooms, and its
                ' save creates the exam and its rooms.
                Using m As New Modal(Sub(f)
                                         Dim d = TryCast(f, lorlaVia_ToChucThiAddEdit)
                                         If d Is Nothing Then Return
                                         d.luMon.EditValue = idMon
                                         d.txtSoPhong.Value = 2
                                         d.btnLuu.PerformClick()
                                     End Sub)
                    frm.btnThemToChucThi.PerformClick()
                End Using
                Dim rows = CType(frm.grcDanhSach.DataSource, DataTable)
                ' The exam list shows only the new exam, with its subject name.
                Assert.Equal(1, rows.Rows.Count)
                Assert.Equal("Môn thi thử", rows.Rows(0)("Ten_mon"))
            End Using
            Dim rooms = Connect.SelectTable("SELECT p.Ten_phong FROM MARK_ToChucThiPhong_TC p JOIN MARK_TochucThi_TC t ON t.ID_thi = p.ID_thi_main WHERE t.ID_mon = " & idMon & " AND t.Hoc_ky = 1 AND t.Nam_hoc = N'" & NamHoc & "' ORDER BY 1")
            ' Asking for two rooms produces rooms named "P 1" and "P 2", in name order.
            Assert.Equal({"P 1", "P 2"}, rooms.Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()))
        Finally
            ' The rooms are removed before their exam, both found through the subject ID.
            Connect.Execute("DELETE FROM MARK_ToChucThiPhong_TC WHERE ID_thi_main IN (SELECT ID_thi FROM MARK_TochucThi_TC WHERE ID_mon = " & idMon & ")")
            Connect.Execute("DELETE FROM MARK_TochucThi_TC WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
        End Try
    End Sub

    ''' <summary>The exam list on the test term with the new exam focused (and ticked) and its room focused.</summary>
    Private Shared Function OpenExam() As lorlaVia_ToChucThiDanhSach
        ' The caller owns the returned form and disposes it through Using. It expects exactly one
        ' exam in the test term, which NewExam provides.
        Assert.True(Program.SignIn("admin"))
        Dim frm As New lorlaVia_ToChucThiDanhSach()
        frm.Show()
        frm.luHocKy.EditValue = 1
        frm.luNamHoc.EditValue = Year
        ' The tick goes into the bound DataTable directly, because the list's actions work on
        ' ticked exams while the grids follow the focused row.
        CType(frm.grcDanhSach.DataSource, DataTable).Rows(0)("Chon") = True
        frm.grvDanhSach.SelectRow(0)
        ' The exam's rooms are loaded by the row selection above, so focusing the room must come
        ' after it.
        frm.grvDanhSachPhong.SelectRow(0)
        Return frm
    End Function

    <Fact>
    Public Sub ToChucThiDanhSach_EditsTheExam_AddsARoomWithItsInvigilator_AndRenamesIt()
        Dim ids = NewExam()
        Try
            ' the edit keeps the number of rooms the exam has stored
            Connect.Execute("UPDATE MARK_TochucThi_TC SET So_phong_thi = 3 WHERE ID_thi = " & ids(1))
            Using frm = OpenExam()
                Using m As New Modal(Sub(f)
                                         Dim d = TryCast(f, lorlaVia_ToChucThiAddEdit)
                                         If d Is Nothing Then Return
                                         d.txtGhiChu.Text = "Thi tập trung"
                                         d.btnLuu.PerformClick()
                                     End Sub)
                    frm.btnSuaToChucThi.PerformClick()
                End Using
                Assert.Equal({"Thi tập trung", "3"}, Connect.SelectTable("SELECT Ghi_chu, So_phong_thi FROM MARK_TochucThi_TC WHERE ID_thi = " & ids(1)).Rows(0).ItemArray.Select(Function(v) CStr(v)))
                ' The exam and its room are selected again after the edit before a room is added.
                frm.grvDanhSach.SelectRow(0)
                frm.grvDanhSachPhong.SelectRow(0)
                ' The dialog is opened twice, first by Add and then by Edit, and each opening
                ' takes the next name: "P 2" for the new room and "P 2B" for the rename.
                Dim names As New Queue(Of String)({"P 2", "P 2B"})
                Using m As New Modal(Sub(f)
                                         Dim d = TryCast(f, lorlaVia_PhongThiAddEdit)
                                         If d Is Nothing Then Return
                                         d.txtTen_phong.Text = names.Dequeue()
                                         d.txtSi_so.Text = "30"
                                         ' The room dialog gets a size, the fixture's physical
                                         ' room and a first invigilator, all of which the check
                                         ' below reads back.
                                         d.luPhong.EditValue = ids(7)
                                         d.luGiaoVien1.EditValue = "00000000-0000-0000-0000-000000000001"
                                         d.btnLuu.PerformClick()
                                     End Sub)
                    frm.btnThemPhong.PerformClick()
                    Dim rooms = CType(frm.grcDanhSachPhong.DataSource, DataTable)
                    ' The new room is focused by finding its "P 2" row's index in the bound table,
                    ' and that index is used as the grid's row handle.
                    frm.grvDanhSachPhong.FocusedRowHandle = rooms.Rows.IndexOf(rooms.Select("Ten_phong = 'P 2'")(0))
                    frm.btnSuaPhong.PerformClick()
                End Using
            End Using
            ' Excluding the fixture's own room leaves only the added room, so Single fails if the
            ' add created none or more than one.
            Dim room = Connect.SelectTable("SELECT Ten_phong, ID_phong, ID_cb_coi_thi1 FROM MARK_ToChucThiPhong_TC WHERE ID_thi_main = " & ids(1) & " AND ID_phong_thi <> " & ids(2))
            Assert.Equal({"P 2B", CStr(ids(7)), "00000000-0000-0000-0000-000000000001"}, room.Rows.Cast(Of DataRow)().Single().ItemArray.Select(Function(v) CStr(v)))
        Finally
            DeleteExam(ids)
        End Try
    End Sub

    <Fact>
    Public Sub ToChucThiDanhSach_LocksTheTickedExam_WhichThenCannotBeEdited_AndUnlocksIt()
        Dim ids = NewExam()
        Try
            ' The Dialogs object answers Yes to any confirmation the lock, edit or unlock asks.
            Using frm = OpenExam(), answer As New Dialogs("Yes")
                frm.btnKhoaToChucThi.PerformClick()
                Assert.True(CBool(Connect.ExecuteScalar("SELECT Locked FROM MARK_TochucThi_TC WHERE ID_thi = " & ids(1))))
                frm.grvDanhSach.SelectRow(0)
                ' Editing the locked exam must give a message about the lock. The check that
                ' follows looks only at that message.
                frm.btnSuaToChucThi.PerformClick()
                Assert.Contains(answer.Seen, Function(s) s.Contains("đã khóa"))
                ' The exam is ticked again before unlocking, and the stored Locked flag must go
                ' back to false.
                CType(frm.grcDanhSach.DataSource, DataTable).Rows(0)("Chon") = True
                frm.btnMoKhoaToChucThi.PerformClick()
            End Using
            Assert.False(CBool(Connect.ExecuteScalar("SELECT Locked FROM MARK_TochucThi_TC WHERE ID_thi = " & ids(1))))
        Finally
            DeleteExam(ids)
        End Try
    End Sub

    <Fact>
    Public Sub ToChucThiDanhSach_RemovesTheTickedCandidate_ThenTheRoom_ThenTheExam()
        Dim ids = NewExam()
        Try
            Using frm = OpenExam(), answer As New Dialogs("Yes")
                ' One candidate is ticked by ID in the detail grid's table, and removing
                ' candidates must leave the other two.
                CType(frm.grcDanhSachChiTiet.DataSource, DataTable).Select("ID_sv = 'TCT1'")(0)("Chon") = True
                frm.btnXoaSinhVien.PerformClick()
                Assert.Equal(2, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM MARK_TochucThiChiTiet_TC WHERE ID_thi = " & ids(1))))
                ' Removing the focused room takes its remaining candidates with it, so both counts
                ' fall to zero.
                frm.btnXoaPhong.PerformClick()
                Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM MARK_TochucThiChiTiet_TC WHERE ID_thi = " & ids(1))))
                Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM MARK_ToChucThiPhong_TC WHERE ID_thi_main = " & ids(1))))
                frm.btnXoaToChucThi.PerformClick()
                Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM MARK_TochucThi_TC WHERE ID_thi = " & ids(1))))
                ' Each of the three removals shows one success message, so exactly three are
                ' counted.
                Assert.Equal(3, answer.Seen.Where(Function(x) x.Contains("Thành công")).Count())
            End Using
        Finally
            DeleteExam(ids)
        End Try
    End Sub

    <Fact>
    Public Sub ToChucThiDongTui_LocksAndUnlocksTheBags_ClearsThem_AndDeletesTheExam()
        Dim ids = NewExam()
        ' Every candidate starts with a code and bag number, so the clear step has values it must
        ' reset.
        Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET So_phach = N'A1', Tui_so = 4 WHERE ID_thi = " & ids(1))
        ' The helper counts the exam's candidate rows that match an extra SQL condition.
        Dim count = Function(where As String) CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM MARK_TochucThiChiTiet_TC WHERE ID_thi = " & ids(1) & " AND " & where))
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ToChucThiDongTui(), answer As New Dialogs("Yes")
                frm.Show()
                frm.luHocKy.EditValue = 1
                frm.luNamHoc.EditValue = Year
                frm.grvDanhSach.SelectRow(0)
                frm.grvDanhSachPhong.SelectRow(0)
                ' Lock and unlock act on the focused room's three candidates through Locked_tui.
                frm.cmdLock.PerformClick()
                Assert.Equal(3, count("Locked_tui = 1"))
                frm.cmdUnlock.PerformClick()
                Assert.Equal(3, count("Locked_tui = 0"))
                ' The room is selected again before clearing, which must set every bag number to 0
                ' and every code to "0".
                frm.grvDanhSachPhong.SelectRow(0)
                frm.cmdXoaDongTui.PerformClick()
                Assert.Equal(3, count("Tui_so = 0 AND So_phach = N'0'"))
                ' The bagging screen can also delete the exam itself.
                frm.btnXoaToChucThi.PerformClick()
                Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM MARK_TochucThi_TC WHERE ID_thi = " & ids(1))))
            End Using
        Finally
            DeleteExam(ids)
        End Try
    End Sub

    <Fact>
    Public Sub ToChucThiChonPhong_MovesAClassExamToAnotherRoom_GivesItAnInvigilator_AndDeletesIt()
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TCT06', N'Môn đổi phòng')")
        ' The class has no system, faculty or major and is inserted directly, because the test
        ' starts from an existing class exam rather than one created through the tree.
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, Ra_truong) VALUES (N'TCT-DP', 45, 1)")
        ' Two physical rooms are created, and the exam is moved from the first to the second.
        Dim rooms = {"TCT-301", "TCT-302"}.Select(Function(p) NewId("INSERT INTO dmPhongHoc (So_phong, Suc_chua) VALUES (N'" & p & "', 40)")).ToArray()
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ho_ten) VALUES (N'9101', N'Đỗ Coi Thi')")
        Dim idThi = NewId("INSERT INTO MARK_ToChucThi_NienChe (Hoc_ky, Nam_hoc, ID_mon, ID_lop, Cap_tiet, Dot_thi, Lan_thi, Ngay_thi) VALUES (1, N'" & NamHoc & "', " & idMon & ", " & idLop & ", N'1', 1, 1, '" & Year & "-06-12')")
        ' The exam detail row holds the room; the room and invigilator updates are checked on this
        ' row through ID_thi_ct.
        Dim idCt = NewId("INSERT INTO Mark_ToChucThiChiTiet_NienChe (ID_thi, ID_phong) VALUES (" & idThi & ", " & rooms(0) & ")")
        ' The helper focuses the first row whose column value, compared as text, equals the given
        ' value. First throws if no row matches.
        Dim focus = Sub(view As DevExpress.XtraGrid.Views.Grid.GridView, col As String, value As Object)
                        view.FocusedRowHandle = Enumerable.Range(0, view.RowCount).First(Function(r) Equals(CStr(view.GetRowCellValue(r, col)), CStr(value)))
                    End Sub
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ToChucThiChonPhong(), m As New Modal(Sub(f)
                                                                              ' The room dialog focuses the second room and saves,
                                                                              ' and the invigilator dialog focuses the new teacher
                                                                              ' and saves. A dialog titled "Thông báo" is
                                                                              ' confirmed, and any other dialog is only recorded
                                                                              ' and closed.
                                                                              If TypeOf f Is lorlaVia_ToChucThi_NC_UpdatePhong Then focus(CType(f, lorlaVia_ToChucThi_NC_UpdatePhong).grvPhong_thi, "ID_phong", rooms(1)) : CType(f, lorlaVia_ToChucThi_NC_UpdatePhong).btnSave.PerformClick()
                                                                              If TypeOf f Is lorlaVia_ToChucThi_NC_UpdateGV Then focus(CType(f, lorlaVia_ToChucThi_NC_UpdateGV).grvGiao_vien, "ID_cb", "9101") : CType(f, lorlaVia_ToChucThi_NC_UpdateGV).btnSave.PerformClick()
                                                                              If f.Text = "Thông báo" AndAlso f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick()
                                                                          End Sub)
                frm.Show()
                frm.cmbHoc_ky.SelectedValue = 1
                frm.cmbNam_hoc.SelectedValue = Year
                ' The class exam is found in the list by its detail ID, because both menu commands
                ' act on the focused row.
                focus(frm.grvDanhSach, "ID_thi_ct", idCt)
                frm.msCap_nhat_phong_thi.PerformClick()
                Assert.Equal(rooms(1), CInt(Connect.ExecuteScalar("SELECT ID_phong FROM Mark_ToChucThiChiTiet_NienChe WHERE ID_thi_ct = " & idCt)))
                frm.msCap_nhat_gv.PerformClick()
                Assert.Equal("9101", Connect.ExecuteScalar("SELECT ID_giao_vien FROM Mark_ToChucThiChiTiet_NienChe WHERE ID_thi_ct = " & idCt))
                frm.btnXoa_TCT.PerformClick()
                ' The delete's success message is read from the Modal's record, and the row count
                ' after the Using block confirms the exam is gone.
                Assert.Contains(m.Seen, Function(s) s.Contains("xóa Tổ chức thi thành công"))
            End Using
            Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM MARK_ToChucThi_NienChe WHERE ID_thi = " & idThi)))
        Finally
            Connect.Execute("DELETE FROM Mark_ToChucThiChiTiet_NienChe WHERE ID_thi = " & idThi)
            Connect.Execute("DELETE FROM MARK_ToChucThi_NienChe WHERE ID_thi = " & idThi)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'9101'")
            Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong IN (" & rooms(0) & ", " & rooms(1) & ")")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
        End Try
    End Sub

    ' The note scans of the exam list write each candidate's exam note: TCT1 retakes the subject without a
    ' paid retake fee (NHPHL), TCT2 owes fees (NHP), TCT3 is a resit candidate (type 1) absent for illness.
    <Theory>
    <InlineData("btnQuetGhiChuThi", "NHPHL|NHP|Ốm")>
    <InlineData("btnQuetGhiChuThi_HocTap", "||Ốm")>
    <InlineData("btnQuetGhiChuThi_HocPhi", "|NHP|")>
    <InlineData("btnQuetGhiChuThi_LePhi", "|| NLP")>
    <InlineData("btnQuetGhiChuThi_hocphihoclai", "NHPHL||")>
    Public Sub ToChucThiDanhSach_ScanItem_WritesTheCandidatesExamNotes(item As String, notes As String)
        Dim ids = NewExam()
        ' The scan needs a credit subject and a credit class for the same subject; 9046 is the
        ' registration term value stored with it.
        Dim monTc = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky) VALUES (" & ids(0) & ", 9046)")
        Dim lopTc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp) VALUES (" & monTc & ", N'TCT-HL')")
        ' Only TCT3 gets candidate type 1; the others get 0.
        Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET ID_loai_doi_tuong_thi = CASE WHEN ID_sv = N'TCT3' THEN 1 ELSE 0 END WHERE ID_thi = " & ids(1))
        ' TCT1 is in the credit class with Hoc_lai 1, a course fee of 500000 and the approval and
        ' lock flags set.
        Connect.Execute("INSERT INTO STU_DanhSachLopTinChi (ID_lop_tc, ID_sv, Hoc_lai, Hoc_phi_theo_hoc_phan, Chot_hp, Locked_DuocThu, Duyet, Huy_dang_ky) VALUES (" & lopTc & ", N'TCT1', 1, 500000, 1, 1, 1, 0)")
        ' TCT2 has an outstanding balance of 800000 in the fee summary.
        Connect.Execute("INSERT INTO ACC_TongHopCongNoHocPhi (ID_sv, Thieu_thua) VALUES (N'TCT2', 800000)")
        ' TCT3 is in the not-sitting list for this subject and term, with the reason that the
        ' expected notes show for it.
        Connect.Execute("INSERT INTO STU_DanhSachKhongThi (Hoc_ky, Nam_hoc, ID_mon, ID_sv, Ly_do, Ly_do_hoc_phi) VALUES (1, N'" & NamHoc & "', " & ids(0) & ", N'TCT3', N'Ốm', N'')")
        Try
            Using frm = OpenExam(), m As New Modal(Sub(f)
                                                      ' A scan dialog that has a text box gets today's
                                                      ' date in the short date format, and then its accept
                                                      ' button is pressed.
                                                      Dim box = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                                                      If box IsNot Nothing Then box.Text = Date.Today.ToShortDateString()
                                                      If f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick()
                                                  End Sub)
                ' The menu item is looked up by name among the bar manager's items, and Single
                ' fails if the name is not there exactly once.
                frm.BarManager1.Items.Cast(Of DevExpress.XtraBars.BarItem)().Single(Function(i) i.Name = item).PerformClick()
            End Using
            Dim written = Connect.SelectTable("SELECT Ghi_chu_thi FROM MARK_TochucThiChiTiet_TC WHERE ID_thi = " & ids(1) & " ORDER BY ID_sv")
            ' The notes are joined in ID_sv order TCT1, TCT2, TCT3, so an empty note leaves an
            ' empty place between bars. The text " NLP" keeps its leading space as written.
            Assert.Equal(notes, String.Join("|", written.Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString())))
        Finally
            Connect.Execute("DELETE FROM STU_DanhSachKhongThi WHERE ID_sv = N'TCT3'")
            Connect.Execute("DELETE FROM ACC_TongHopCongNoHocPhi WHERE ID_sv = N'TCT2'")
            Connect.Execute("DELETE FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = " & lopTc)
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & lopTc)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & monTc)
            DeleteExam(ids)
        End Try
    End Sub

    ' The room's candidates are imported from a workbook (a known student is added with its number, note and the
    ' school year of its marks, start-dash-end as stored; an unknown one is skipped), and the scan gives candidates left in a room without a record a new room.
    <Fact>
    Public Sub ToChucThiDanhSach_ImportsCandidatesIntoTheRoom_AndScansLostRoomsIntoNewOnes()
        Dim ids = NewExam()
        ' The workbook is written to the temp folder under a fixed name and deleted in Finally.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "tct_import.xlsx")
        Using pkg As New OfficeOpenXml.ExcelPackage()
            Dim ws = pkg.Workbook.Worksheets.Add("SV")
            ' The twelve values form three rows of four columns: a header row, a known student and
            ' an unknown one.
            Dim cells = {"Ma_sv", "So_bao_danh", "Ghi_chu_thi", "Nam_hoc_diem", "TCT4", "004", "Miễn", NamHoc, "TCT9", "009", "", ""}
            For i = 0 To cells.Length - 1
                ' Integer division gives the row and Mod gives the column. Index 5, for example,
                ' gives row 5 \ 4 + 1 = 2 and column 5 Mod 4 + 1 = 2, the cell that holds "004".
                ws.Cells(i \ 4 + 1, i Mod 4 + 1).Value = cells(i)
            Next
            pkg.SaveAs(New IO.FileInfo(file))
        End Using
        ' TCT4 exists as a student in the fixture's class but is not yet a candidate, while TCT9
        ' has no record at all.
        Connect.Execute("INSERT INTO STU_HoSoSinhVien (ID_sv, Ma_sv, Ho_ten) VALUES (N'TCT4', N'TCT4', N'Phan Văn Dũng')")
        Connect.Execute("INSERT INTO STU_DanhSach (ID_sv, ID_lop) VALUES (N'TCT4', " & ids(3) & ")")
        Try
            Using frm = OpenExam(), m As New Modal(Sub(f)
                                                      ' The import form presses Import, picks its first
                                                      ' sheet and presses the sync button, and the code
                                                      ' then returns, since its handling is complete.
                                                      Dim d = TryCast(f, frmImport)
                                                      If d IsNot Nothing Then
                                                          d.btnImport.PerformClick()
                                                          d.cmbChonFile.SelectedIndex = 0
                                                          d.btnDong_bo.PerformClick()
                                                          Return
                                                      End If
                                                      ' The other dialogs' controls are flattened to two
                                                      ' levels, the form's own controls and their
                                                      ' children.
                                                      Dim all = f.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(c.Controls.Cast(Of Control)())).ToList()
                                                      Dim open = all.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Open")
                                                      ' A dialog with an Open button, matched after
                                                      ' removing the mnemonic ampersand, gets the workbook
                                                      ' path typed into its editable combo box.
                                                      If open IsNot Nothing Then all.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                                                      ' If that dialog has an Open button it is pressed;
                                                      ' otherwise a Yes button is pressed if there is one.
                                                      Dim press = If(open, all.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes"))
                                                      If press IsNot Nothing Then press.PerformClick()
                                                  End Sub)
                frm.btnImportExcel.PerformClick()
                Dim added = Connect.SelectTable("SELECT So_bao_danh, Ghi_chu_thi, ID_phong_thi, Nam_hoc_diem FROM MARK_TochucThiChiTiet_TC WHERE ID_thi = " & ids(1) & " AND ID_sv = N'TCT4'")
                ' The imported row keeps the candidate number, the note and the year text from the
                ' sheet, and it is placed in the fixture's room.
                Assert.Equal({"004", "Miễn", CStr(ids(2)), NamHoc}, added.Rows.Cast(Of DataRow)().Single().ItemArray.Select(Function(v) CStr(v)))
                ' The three fixture candidates plus TCT4 make four, which means TCT9 was not
                ' added.
                Assert.Equal(4, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM MARK_TochucThiChiTiet_TC WHERE ID_thi = " & ids(1))))
                ' the room record is lost: the scan makes room P01 for its candidates
                Connect.Execute("DELETE FROM MARK_ToChucThiPhong_TC WHERE ID_phong_thi = " & ids(2))
                ' After the room row is deleted, all four candidates still point at its old ID.
                ' The scan must gather them into one new room named "P01".
                frm.btnQuet.PerformClick()
            End Using
            Dim rooms = Connect.SelectTable("SELECT p.Ten_phong, COUNT(*) FROM MARK_ToChucThiPhong_TC p JOIN MARK_TochucThiChiTiet_TC c ON c.ID_phong_thi = p.ID_phong_thi WHERE p.ID_thi_main = " & ids(1) & " GROUP BY p.Ten_phong")
            ' Single checks that exactly one room of the exam has candidates and that it holds all
            ' four.
            Assert.Equal("P01:4", rooms.Rows.Cast(Of DataRow)().Select(Function(r) r(0) & ":" & r(1)).Single())
        Finally
            IO.File.Delete(file)
            Connect.Execute("DELETE FROM STU_DanhSach WHERE ID_sv = N'TCT4'")
            Connect.Execute("DELETE FROM STU_HoSoSinhVien WHERE ID_sv = N'TCT4'")
            DeleteExam(ids)
        End Try
    End Sub

    ' BRILERIX bags by number (the dialog opens on that mode): 2 candidates a bag, taken 1 a room at a time.
    <Fact>
    Public Sub ToChucThiDongTui_BRILERIX_BagsByNumberOfCandidates()
        Dim ids = NewExam()
        ' The school code is global state read by the bagging screen, so it is saved first and
        ' restored in Finally even when an assertion fails.
        Dim school = mdlCommon.gMa_truong
        Try
            Assert.True(Program.SignIn("admin"))
            mdlCommon.gMa_truong = "BRILERIX"
            Using frm As New lorlaVia_ToChucThiDongTui(), m As New Modal(Sub(f)
                                                                            Dim d = TryCast(f, lorlaVia_ToChucThiDongTui_ChonLoai)
                                                                            ' The options dialog is filled only when it opens
                                                                            ' with bagging by number chosen; any other dialog is
                                                                            ' closed unanswered.
                                                                            If d Is Nothing OrElse Not d.otpDongTuiTheoSoLuong.Checked Then Return
                                                                            d.txtSophach_tu.Text = "1"
                                                                            d.txtTien_to.Text = "B"
                                                                            d.txtTui_so_tu.Text = "5"
                                                                            d.txtSo_sinhvien_Max.Text = "2"
                                                                            d.txtSo_sv_cat.Text = "1"
                                                                            d.cmdSave.PerformClick()
                                                                        End Sub)
                frm.Show()
                frm.luHocKy.EditValue = 1
                frm.luNamHoc.EditValue = Year
                frm.grvDanhSach.SelectRow(0)
                frm.grvDanhSachPhong.SelectRow(0)
                frm.cmdDong_tui.PerformClick()
                Assert.Contains(m.Seen, Function(s) s.Contains("thành công"))
            End Using
            Dim bags = Connect.SelectTable("SELECT Tui_so, COUNT(*), MIN(So_phach) FROM MARK_TochucThiChiTiet_TC WHERE ID_thi = " & ids(1) & " GROUP BY Tui_so ORDER BY Tui_so")
            ' With three candidates and at most two per bag, codes start at B1 and bags at 5: bag
            ' 5 gets B1 and B2, and bag 6 gets B3, so the smallest code in bag 6 is B3.
            Assert.Equal({"5:2:B1", "6:1:B3"}, bags.Rows.Cast(Of DataRow)().Select(Function(r) r(0) & ":" & r(1) & ":" & r(2)))
        Finally
            mdlCommon.gMa_truong = school
            DeleteExam(ids)
        End Try
    End Sub

    ' A retake candidate without a paid retake fee whose note already holds another marker (TCT1 owes fees: NHP)
    ' gets the retake marker after a comma.
    <Theory>
    <InlineData("btnQuetGhiChuThi")>
    <InlineData("btnQuetGhiChuThi_hocphihoclai")>
    Public Sub ToChucThiDanhSach_ScanItem_AddsTheRetakeMarkerAfterTheNote(item As String)
        Dim ids = NewExam()
        Dim monTc = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky) VALUES (" & ids(0) & ", 9046)")
        Dim lopTc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp) VALUES (" & monTc & ", N'TCT-HL')")
        ' TCT1 already has a note and candidate type 0; the other candidates are left as the
        ' fixture made them.
        Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET ID_loai_doi_tuong_thi = 0, Ghi_chu_thi = N'NHP' WHERE ID_thi = " & ids(1) & " AND ID_sv = N'TCT1'")
        Connect.Execute("INSERT INTO STU_DanhSachLopTinChi (ID_lop_tc, ID_sv, Hoc_lai, Hoc_phi_theo_hoc_phan, Chot_hp, Locked_DuocThu, Duyet, Huy_dang_ky) VALUES (" & lopTc & ", N'TCT1', 1, 500000, 1, 1, 1, 0)")
        ' TCT1 is both in the retake credit class and owes fees, which gives the case the comment
        ' above describes.
        Connect.Execute("INSERT INTO ACC_TongHopCongNoHocPhi (ID_sv, Thieu_thua) VALUES (N'TCT1', 800000)")
        Try
            Using frm = OpenExam(), m As New Modal(Sub(f)
                                                      Dim box = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                                                      If box IsNot Nothing Then box.Text = Date.Today.ToShortDateString()
                                                      If f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick()
                                                  End Sub)
                frm.BarManager1.Items.Cast(Of DevExpress.XtraBars.BarItem)().Single(Function(i) i.Name = item).PerformClick()
            End Using
            ' The marker follows the existing note after a comma, with no space.
            Assert.Equal("NHP,NHPHL", Connect.ExecuteScalar("SELECT Ghi_chu_thi FROM MARK_TochucThiChiTiet_TC WHERE ID_thi = " & ids(1) & " AND ID_sv = N'TCT1'"))
        Finally
            Connect.Execute("DELETE FROM ACC_TongHopCongNoHocPhi WHERE ID_sv = N'TCT1'")
            Connect.Execute("DELETE FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = " & lopTc)
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & lopTc)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & monTc)
            DeleteExam(ids)
        End Try
    End Sub

    ' A class exam saved with no room ticked, when the user answers No to going on, is not kept.
    <Fact>
    Public Sub ToChucThiChonPhong_NoRoomTicked_AnsweringNo_KeepsNoExam()
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TCT05', N'Môn thi không phòng')")
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ thi không phòng')")
        Dim idKhoa = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'Khoa thi không phòng')")
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh, ID_nganh) VALUES (N'Chuyên ngành thi không phòng', 0)")
        ' The class has its own programme ID, 9902, with the subject in term 1, like the chooser
        ' test that saves a room.
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_khoa, ID_chuyen_nganh, ID_dt, Khoa_hoc, Nien_khoa, Ra_truong) VALUES (N'TCT-NP', " & idHe & ", " & idKhoa & ", " & idCn & ", 9902, 45, N'" & NamHoc & "', 0)")
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu) VALUES (9902, " & idMon & ", 1)")
        Try
            Assert.True(Program.SignIn("admin"))
            ' Dialogs is given the answer No, and that answer is what must leave no exam stored.
            Using frm As New lorlaVia_ToChucThiChonPhong(), answer As New Dialogs("No")
                frm.Show()
                frm.cmbHoc_ky.SelectedValue = 1
                frm.cmbNam_hoc.SelectedValue = Year
                Dim he = frm.TrvLop_ChuanHoa1.trvLop.Nodes.Cast(Of TreeNode)().First(Function(n) CInt(n.Tag) = idHe)
                frm.TrvLop_ChuanHoa1.trvLop.SelectedNode = he.Nodes(0).Nodes(0).Nodes(0)
                frm.cmbID_mon.SelectedValue = idMon
                frm.cmbDot_thi.SelectedItem = "2"
                frm.cmbLan_thi.SelectedItem = "1"
                frm.cmbCap_tiet.SelectedItem = "3"
                frm.dtpNgay_thi.Value = New Date(Year, 6, 10)
                frm.dtpNgay_thi.Checked = True
                ' No room is ticked before Save, so the form asks whether to go on without a room.
                frm.btnSave.PerformClick()
                Assert.Contains(answer.Seen, Function(s) s.Contains("chưa chọn phòng thi"))
            End Using
            ' Nothing is stored for the class after the No answer.
            Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM MARK_ToChucThi_NienChe WHERE ID_lop = " & idLop)))
        Finally
            Connect.Execute("DELETE FROM Mark_ToChucThiChiTiet_NienChe WHERE ID_thi IN (SELECT ID_thi FROM MARK_ToChucThi_NienChe WHERE ID_lop = " & idLop & ")")
            Connect.Execute("DELETE FROM MARK_ToChucThi_NienChe WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = 9902")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
            Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & idKhoa)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
        End Try
    End Sub

    ' A class exam saved with the major's node chosen (two classes) asks for a class and keeps no exam.
    <Fact>
    Public Sub ToChucThiChonPhong_MajorNodeOfTwoClasses_AsksForAClass_AndKeepsNoExam()
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TCT06', N'Môn thi hai lớp')")
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ thi hai lớp')")
        Dim idKhoa = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'Khoa thi hai lớp')")
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh, ID_nganh) VALUES (N'Chuyên ngành thi hai lớp', 0)")
        ' The two classes are inserted in one statement without keeping their IDs, so the cleanup
        ' removes them by ID_he.
        Connect.Execute("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_khoa, ID_chuyen_nganh, ID_dt, Khoa_hoc, Nien_khoa, Ra_truong) VALUES (N'TCT-HL1', " & idHe & ", " & idKhoa & ", " & idCn & ", 9908, 45, N'" & NamHoc & "', 0), (N'TCT-HL2', " & idHe & ", " & idKhoa & ", " & idCn & ", 9908, 45, N'" & NamHoc & "', 0)")
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu) VALUES (9908, " & idMon & ", 1)")
        Dim idPhong = NewId("INSERT INTO dmPhongHoc (So_phong, Suc_chua) VALUES (N'TCT-202', 40)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ToChucThiChonPhong(), answer As New Dialogs()
                frm.Show()
                frm.cmbHoc_ky.SelectedValue = 1
                frm.cmbNam_hoc.SelectedValue = Year
                Dim he = frm.TrvLop_ChuanHoa1.trvLop.Nodes.Cast(Of TreeNode)().First(Function(n) CInt(n.Tag) = idHe)
                ' Only two levels below the system node are selected, so the selected node is the
                ' one above both classes rather than a class.
                frm.TrvLop_ChuanHoa1.trvLop.SelectedNode = he.Nodes(0).Nodes(0)
                frm.cmbID_mon.SelectedValue = idMon
                frm.cmbDot_thi.SelectedItem = "2"
                frm.cmbLan_thi.SelectedItem = "1"
                frm.cmbCap_tiet.SelectedItem = "3"
                frm.dtpNgay_thi.Value = New Date(Year, 6, 10)
                frm.dtpNgay_thi.Checked = True
                ' A room is ticked, so the only thing missing is a single class.
                CType(frm.grcPhong_thi.DataSource, DataView).Cast(Of DataRowView)().First(Function(r) CInt(r("ID_phong")) = idPhong)("Chon") = True
                frm.btnSave.PerformClick()
                Assert.Contains(answer.Seen, Function(s) s.Contains("chọn Lớp"))
            End Using
            ' No exam is stored for the subject, which checks against every class at once.
            Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM MARK_ToChucThi_NienChe WHERE ID_mon = " & idMon)))
        Finally
            Connect.Execute("DELETE FROM Mark_ToChucThiChiTiet_NienChe WHERE ID_thi IN (SELECT ID_thi FROM MARK_ToChucThi_NienChe WHERE ID_mon = " & idMon & ")")
            Connect.Execute("DELETE FROM MARK_ToChucThi_NienChe WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM dmPhongHoc WHERE ID_phong = " & idPhong)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = 9908")
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_he = " & idHe)
            Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & idCn)
            Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & idKhoa)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
        End Try
    End Sub
End Class
