' Drives the buttons and menu items of the credit-class plan screen and the notice screen against
' the test database, then checks the rows left behind. Every credit-plan test goes through Run.
' Run builds a period with TimetableClashTests' private helpers, can edit it with SQL, opens the
' screen on it and always removes the period afterwards. Assertions read the database through
' Count. The notice tests sign in, insert their own notice rows, wait for the screen's private
' load flag, and delete their rows in Finally.
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' The other buttons of the credit-class plan of a period (lorlaVia_LopHocPhanTinChi_DanhSach), on the period that
' TimetableClashTests makes: subject TC-M, lecture classes A (session unplaced) and B (Thứ 3 in TC-P1), group A1.
<Collection("Program")>
Public Class CreditPlanScreenTests
    ''' <summary>
    ''' Calls a private Shared method of TimetableClashTests by name through reflection and returns
    ''' its result as Object for the caller to cast. A renamed or missing method makes GetMethod
    ''' return Nothing, and the Invoke call then throws.
    ''' </summary>
    Private Shared Function Clash(name As String, ParamArray args As Object()) As Object
        Return GetType(TimetableClashTests).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, args)
    End Function

    ''' <summary>
    ''' sql is the rest of the query after FROM: a table with an optional WHERE clause. For example,
    ''' "PLAN_LopTinChi_TC WHERE ID_lop_tc = 7" counts that class's rows.
    ''' </summary>
    Private Shared Function Count(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM " & sql))
    End Function

    ''' <summary>
    ''' Builds a fresh period, hands job the open screen and the period's id map, then tears
    ''' everything down. button is the text the Dialogs helper is built with. sql, when not empty,
    ''' must end where an id fits, because the id of session B is appended to it.
    ''' </summary>
    Private Shared Sub Run(job As Action(Of lorlaVia_LopHocPhanTinChi_DanhSach, Dictionary(Of String, Integer)), Optional button As String = "Yes", Optional sql As String = "")
        ' The map keys used by the tests are A, B and A1 for the classes, skB for B's session, and
        ' montc for the subject.
        Dim k = CType(Clash("MakePeriod"), Dictionary(Of String, Integer))
        Try
            ' Runs before the screen opens, so the screen loads the edited row. For example, "...
            ' WHERE ID = " & k("skB") touches only session B.
            If sql <> "" Then Connect.Execute(sql & k("skB"))
            Using frm = CType(Clash("OpenPeriod"), lorlaVia_LopHocPhanTinChi_DanhSach), answer As New Dialogs(button)
                job(frm, k)
            End Using
        Finally
            ' Runs even when job or an assertion fails, so a failed test leaves no period behind
            ' for the next test in the collection.
            Clash("Remove", k)
        End Try
    End Sub

    <Fact>
    Public Sub DeletingThePracticeGroup_RemovesTheGroupNotItsLectureClass()
        Run(Sub(frm, k)
                ' Row 0 is both focused and selected, so the delete button acts on that row
                ' whichever of the two it reads.
                frm.grvLopTinChiLT_List.FocusedRowHandle = 0
                frm.grvLopTinChiLT_List.SelectRow(0)
                frm.cmdXoa_ESSLTH.PerformClick()
                ' Read together, the two checks say that practice group A1 is gone while its
                ' lecture class A stays.
                Assert.Equal(0, Count("PLAN_LopTinChi_TC WHERE ID_lop_tc = " & k("A1")))
                Assert.Equal(1, Count("PLAN_LopTinChi_TC WHERE ID_lop_tc = " & k("A")))
            End Sub)
    End Sub

    <Fact>
    Public Sub DeletingTheFocusedSession_RemovesItFromTheDatabaseAndTheGrid()
        Run(Sub(frm, k)
                frm.grvLopTinChiLT_List.FocusedRowHandle = 1
                frm.Del_CapTiet_LT.PerformClick()
                ' Row 1 was focused before the click; the session of B must be gone while class B
                ' itself remains.
                Assert.Equal(0, Count("PLAN_SukiensTinChi_TC WHERE ID = " & k("skB")))
                Assert.Equal(1, Count("PLAN_LopTinChi_TC WHERE ID_lop_tc = " & k("B")))
            End Sub, "OK")
    End Sub

    <Fact>
    Public Sub DeletingTheSubjectFromTheBar_RemovesItWithItsClassesAndScope()
        Run(Sub(frm, k)
                frm.cmdXoa_ESSHPTC.PerformClick()
                Assert.Equal(0, frm.grvHocPhanTC.RowCount)
                ' The two counts are summed, so one assertion requires both the subject's classes
                ' and its scope row to be gone.
                Assert.Equal(0, Count("PLAN_LopTinChi_TC WHERE ID_mon_tc = " & k("montc")) + Count("PLAN_MonTinChi_TC WHERE ID_mon_tc = " & k("montc")))
            End Sub)
    End Sub

    <Fact>
    Public Sub SavingFreePlaces_SetsMaxLessRegistrations()
        Run(Sub(frm, k)
                ' Free places are cleared first, so the assertion can only pass if the button
                ' writes them itself.
                Connect.Execute("UPDATE PLAN_LopTinChi_TC SET Cho_trong = 0 WHERE ID_mon_tc = " & k("montc"))
                frm.Save_ChoTrong_KeHoachKy.PerformClick()
                ' All three rows of the subject (A, B and group A1) must hold 40 afterwards.
                Assert.Equal(3, Count("PLAN_LopTinChi_TC WHERE Cho_trong = 40 AND ID_mon_tc = " & k("montc")))
            End Sub)
    End Sub

    <Fact>
    Public Sub TidyingTheTimetable_RemovesADuplicatedSession()
        Run(Sub(frm, k)
                ' Copies every column of session B except ID into a new row, giving class B two
                ' identical sessions.
                Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Ca_hoc, ID_phong, Tu_ngay, Den_ngay) SELECT ID_lop_tc, Thu, Tiet, So_tiet, Ca_hoc, ID_phong, Tu_ngay, Den_ngay FROM PLAN_SukiensTinChi_TC WHERE ID = " & k("skB"))
                frm.ChuẩnHóaTKBToolStripMenuItem.PerformClick()
                ' Class B is back to one session, and A's unplaced session is left untouched.
                Assert.Equal(1, Count("PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & k("B")))
                Assert.Equal(1, Count("PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & k("A")))
            End Sub)
    End Sub

    ' The three timetable views of the period (by room, by lecturer, by credit class) open on its sessions.
    <Fact>
    Public Sub TimetableViews_ShowThePeriodsSessions()
        ' Run's sql argument assigns session B to this lecturer, so the views have a lecturer name
        ' to show.
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (N'TC-GV', N'TC-GV', N'TC Giảng viên', 1)")
        Try
            Run(Sub(frm, k)
                ' The views open inside the program's main window (its default instance).
                Dim forms = GetType(lorlaVia_Main).Assembly.GetType("PLANMAN.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
                ' Shows the default instance of the main window so that the views the menu items
                ' open become its MDI children.
                Dim main = CType(forms.GetType().GetProperty("lorlaVia_Main").GetValue(forms), Form)
                main.Show()
                ' Flattens a grid row by row into one string, with cells split by "|" and empty
                ' cells as "". So "TC-P1|" matches a cell ending in TC-P1 followed by the next
                ' cell.
                Dim cells = Function(fg As C1.Win.C1FlexGrid.C1FlexGrid) String.Join("|", From r In Enumerable.Range(0, fg.Rows.Count), c In Enumerable.Range(0, fg.Cols.Count) Select CStr(If(fg(r, c), "").ToString))
                frm.XemTheoPhòngHọcToolStripMenuItem.PerformClick()
                ' Single fails unless exactly one view of this type is open. Each Using closes its
                ' view before the next menu item opens another.
                Using v = main.MdiChildren.OfType(Of lorlaVia_XemThoiKhoaBieuPhongHoc)().Single()
                    Assert.Contains("TC-P1|", cells(v.fgPhong))
                    Assert.Contains("TC-B - TC-P1 - TC Giảng viên", cells(v.fgPhong))
                End Using
                frm.XemTheoGiảngViênToolStripMenuItem.PerformClick()
                Using v = main.MdiChildren.OfType(Of lorlaVia_XemThoiKhoaBieuGiaoVien)().Single()
                    Assert.Contains("TC Giảng viên|", cells(v.fgGiaoVien))
                    Assert.Contains("Thứ 3", cells(v.fgGiaoVien))
                End Using
                frm.XemTheoLớpHọcPhầnTínChỉToolStripMenuItem.PerformClick()
                Using v = main.MdiChildren.OfType(Of lorlaVia_XemThoiKhoaBieuLopTinChi)().Single()
                    Assert.Contains("TC-A1 - TC-P1" & vbLf, cells(v.fgLopTinChi))
                End Using
                main.Dispose()
            End Sub, "OK", "UPDATE PLAN_SukiensTinChi_TC SET ID_cb = N'TC-GV' WHERE ID = ")
        Finally
            ' Runs after Run has already removed the period whose session pointed at this
            ' lecturer.
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb = N'TC-GV'")
        End Try
    End Sub

    ' (Menu 705, the notice screen:) a receiver's delete button removes that receiver, the notice's removes the notice with the rest.
    <Fact>
    Public Sub Notices_DeleteAReceiverThenTheNotice()
        Assert.True(Program.SignIn("admin"))
        ' The INSERT and SELECT @@IDENTITY run as one batch so the new notice id comes back. The
        ' creator is the signed-in user.
        Dim tb = CInt(Connect.ExecuteScalar("INSERT INTO Plan_ThongBao (Tieu_de, ID_cb_tao, Ngay_gui) VALUES (N'TB xoá thử', N'" & gobjUser.UserID & "', GETDATE()) SELECT @@IDENTITY"))
        For Each id In {"TB-X1", "TB-X2"}
            Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (N'" & id & "', N'" & id & "', N'Người nhận', 1)")
            Connect.Execute("INSERT INTO Plan_ThongBao_NguoiNhan (ID_thong_bao, ID_cb_nhan, Ngay_nhan) VALUES (" & tb & ", N'" & id & "', GETDATE())")
        Next
        ' Clicks the first button of a grid cell's button editor. It focuses the row and column,
        ' opens the in-place editor, and clicks through the active ButtonEdit.
        Dim press = Sub(v As DevExpress.XtraGrid.Views.Grid.GridView, h As Integer, c As DevExpress.XtraGrid.Columns.GridColumn, b As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit)
                        v.FocusedRowHandle = h
                        v.FocusedColumn = c
                        v.ShowEditor()
                        CType(v.ActiveEditor, DevExpress.XtraEditors.ButtonEdit).PerformButtonClick(b.Buttons(0))
                    End Sub
        Try
            Using frm As New lorlaVia_QuanLyNotification(), answer As New Dialogs("Yes")
                frm.Show()
                Dim until As Date = Date.Now.AddSeconds(20)
                ' Pumps messages until the screen's private mLoad field is True or 20 seconds
                ' pass. A timeout just ends the loop and lets the assertions below fail.
                Do Until CBool(GetType(lorlaVia_QuanLyNotification).GetField("mLoad", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm)) OrElse Date.Now > until
                    Application.DoEvents()
                Loop
                ' the notice made here (other notices of the user may stand before it)
                Dim row = Enumerable.Range(0, frm.grvDanhSach.RowCount).First(Function(r) CInt(frm.grvDanhSach.GetRowCellValue(r, "ID_thong_bao")) = tb)
                ' Moving focus away first makes setting row a real change of focus, even if that
                ' row was already focused.
                frm.grvDanhSach.FocusedRowHandle = DevExpress.XtraGrid.GridControl.InvalidRowHandle
                frm.grvDanhSach.FocusedRowHandle = row
                ' The two receivers inserted above.
                Assert.Equal(2, frm.grvDanhSachNguoiNhan.RowCount)
                press(frm.grvDanhSachNguoiNhan, 0, frm.GridColumn13, frm.btnXoaThongBaoNguoiNhan)
                Assert.Equal(1, Count("Plan_ThongBao_NguoiNhan WHERE ID_thong_bao = " & tb))
                press(frm.grvDanhSach, row, frm.GridColumn8, frm.btnXoaThongBao)
            End Using
            ' Checked after the form is closed: the notice and its remaining receiver must both be
            ' gone.
            Assert.Equal(0, Count("Plan_ThongBao WHERE ID_thong_bao = " & tb) + Count("Plan_ThongBao_NguoiNhan WHERE ID_thong_bao = " & tb))
        Finally
            ' Receivers are deleted before their notice; the LIKE pattern removes both test
            ' lecturers.
            Connect.Execute("DELETE FROM Plan_ThongBao_NguoiNhan WHERE ID_thong_bao = " & tb)
            Connect.Execute("DELETE FROM Plan_ThongBao WHERE ID_thong_bao = " & tb)
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE ID_cb LIKE N'TB-X%'")
        End Try
    End Sub

    ' (Menu 705:) filtering up to a day lists the notices sent during that day.
    <Fact>
    Public Sub Notices_FilterUpToADay_ListsThatDaysNotices()
        Assert.True(Program.SignIn("admin"))
        ' The notice is sent at 10:30 today, which is later than midnight of the end date chosen
        ' below.
        Dim tb = CInt(Connect.ExecuteScalar("INSERT INTO Plan_ThongBao (Tieu_de, ID_cb_tao, Ngay_gui) VALUES (N'TB lọc thử', N'" & gobjUser.UserID & "', '" & Date.Today.ToString("yyyy-MM-dd") & " 10:30') SELECT @@IDENTITY"))
        Try
            Using frm As New lorlaVia_QuanLyNotification(), answer As New Dialogs()
                frm.Show()
                Dim until As Date = Date.Now.AddSeconds(20)
                Do Until CBool(GetType(lorlaVia_QuanLyNotification).GetField("mLoad", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm)) OrElse Date.Now > until
                    Application.DoEvents()
                Loop
                frm.dtpDen_ngay.Checked = True
                ' Date.Today is midnight, so the notice is listed only if the filter takes in the
                ' whole end day.
                frm.dtpDen_ngay.Value = Date.Today
                frm.btnLoc.PerformClick()
                Assert.Contains(tb, Enumerable.Range(0, frm.grvDanhSach.RowCount).Select(Function(r) CInt(frm.grvDanhSach.GetRowCellValue(r, "ID_thong_bao"))))
            End Using
        Finally
            Connect.Execute("DELETE FROM Plan_ThongBao WHERE ID_thong_bao = " & tb)
        End Try
    End Sub
End Class
