' Checks the exam organisation print and export items against an exam built here. NewNumberedExam
' extends ExamOrganisationTests.NewExam with numbered, coded, bagged candidates and a credit
' class, and DeleteNumberedExam undoes it from the same id array. Each test sets
' mdlCommon.gMa_truong to a school code, opens the exam list or bagging screen, and clicks a bar
' item by name. Its dialogs are answered through ExamOrganisationTests.Modal, and the test then
' searches the preview's brick texts or the written workbook. Finally blocks restore the saved
' school code and delete the rows even when an assertion fails.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Exam organisation reports: each print item of the exam list and of the bagging screen, for each school
' whose item it is (or whose branch it takes), shows its preview with the candidates of the exam made
' here, and no hidden ID column; the items that export a workbook write the candidates to it.
<Collection("Program")>
Public Class ExamOrganisationReportTests
    ''' <summary>
    ''' Five years after the current year; every screen here is set to term 1 of it, and the round's
    ''' Nam_hoc is written as Year-(Year+1).
    ''' </summary>
    Private Shared ReadOnly Year As Integer = Date.Now.Year + 5

    Private Shared Function NewId(sql As String) As Integer
        ' SELECT @@IDENTITY runs in the same batch as the insert, so it returns the identity that
        ' insert produced.
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ''' <summary>
    ''' The exam of ExamOrganisationTests.NewExam with numbered, coded, bagged candidates of candidate type 1,
    ''' enrolled in a credit class of the exam's subject; returns its ids, the credit subject and class, and 1 when it made type 1.
    ''' </summary>
    Private Shared Function NewNumberedExam() As Integer()
        Dim ids = ExamOrganisationTests.NewExam()
        ' True only when no candidate type 1 exists yet; only then is it inserted, and ids(10)
        ' becomes 1 so the cleanup deletes it, while a type 1 already present survives.
        Dim typeMade = CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM TCT_PhanLoaiDoiTuongThi WHERE ID_loai_doi_tuong_thi = 1")) = 0
        If typeMade Then
            Connect.Execute("INSERT INTO TCT_PhanLoaiDoiTuongThi (ID_loai_doi_tuong_thi, Ky_hieu, Ten_loai_doi_tuong) VALUES (1, N'CT', N'Thi chính')")
        End If
        ' The credit subject and, below, the exam both get Ky_dang_ky 9045, and the exam's
        ' ID_lop_tcs holds the new class ID as text.
        Dim monTc = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky, So_tin_chi) VALUES (" & ids(0) & ", 9045, 3)")
        Dim lopTc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp) VALUES (" & monTc & ", N'TCT-LHP')")
        Connect.Execute("UPDATE MARK_TochucThi_TC SET Ky_dang_ky = 9045, ID_lop_tcs = N'" & lopTc & "' WHERE ID_thi = " & ids(1))
        For i = 1 To 3
            ' For i = 2 this gives candidate number '002' and code 'PH2' to TCT2; all three share
            ' bag 7 and candidate type 1.
            Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET So_bao_danh = N'00" & i & "', So_phach = N'PH" & i & "', Tui_so = 7, ID_loai_doi_tuong_thi = 1 WHERE ID_sv = N'TCT" & i & "'")
            Connect.Execute("INSERT INTO STU_DanhSachLopTinChi (ID_lop_tc, ID_sv) VALUES (" & lopTc & ", N'TCT" & i & "')")
        Next
        ' The three appended values follow NewExam's ids, where DeleteNumberedExam reads them as
        ' ids(8), ids(9) and ids(10).
        Return ids.Concat({monTc, lopTc, If(typeMade, 1, 0)}).ToArray()
    End Function

    Private Shared Sub DeleteNumberedExam(ids As Integer())
        ' Enrolments go before the class, and the class before the credit subject, so children are
        ' deleted before their parents.
        Connect.Execute("DELETE FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = " & ids(9))
        Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & ids(9))
        Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & ids(8))
        Connect.Execute("DELETE FROM TCT_PhanLoaiDoiTuongThi WHERE ID_loai_doi_tuong_thi = " & ids(10))
        ExamOrganisationTests.DeleteExam(ids)
    End Sub

    ''' <summary>The exam list on the test term with the exam and its room ticked and selected, as the school's user sees it.</summary>
    Private Shared Function OpenExamList(school As String) As lorlaVia_ToChucThiDanhSach
        Assert.True(Program.SignIn("admin"))
        ' Set before the form is constructed, so the school code is already in place when the form
        ' is built and shown.
        mdlCommon.gMa_truong = school
        Dim frm As New lorlaVia_ToChucThiDanhSach()
        frm.Show()
        frm.luHocKy.EditValue = 1
        frm.luNamHoc.EditValue = Year
        CType(frm.grcDanhSach.DataSource, DataTable).Rows(0)("Chon") = True
        frm.grvDanhSach.SelectRow(0)
        CType(frm.grcDanhSachPhong.DataSource, DataTable).Rows(0)("Chon") = True
        frm.grvDanhSachPhong.SelectRow(0)
        Return frm
    End Function

    ''' <summary>Clicks the bar item, answering its dialogs; returns the texts of the preview it opened.</summary>
    Private Shared Function Preview(frm As Form, item As String, Optional answer As Action(Of Form) = Nothing) As List(Of String)
        ' BarManager1 is read as a non-public instance property through reflection, since frm is
        ' typed only as Form here.
        Dim bars = CType(frm.GetType().GetProperty("BarManager1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm), DevExpress.XtraBars.BarManager)
        ' Counting previews beforehand lets the assertion tell a newly opened preview from one
        ' already open.
        Dim before = Application.OpenForms.OfType(Of DevExpress.XtraReports.UI.ReportPreviewForm)().Count()
        ' Without an answer, the Modal gets a do-nothing action; its Seen texts become the failure
        ' message if no preview opens.
        Using m As New ExamOrganisationTests.Modal(If(answer, Sub(f) Return))
            ' Single fails unless exactly one bar item has the given name.
            bars.Items.Cast(Of DevExpress.XtraBars.BarItem)().Single(Function(i) i.Name = item).PerformClick()
            Assert.True(Application.OpenForms.OfType(Of DevExpress.XtraReports.UI.ReportPreviewForm)().Count() > before, String.Join(" | ", m.Seen))
        End Using
        ' The preview's bricks: none shows a column name of the table or the hidden room key of a main report.
        Dim pf = Application.OpenForms.OfType(Of DevExpress.XtraReports.UI.ReportPreviewForm)().Last()
        ' The report is taken from the preview's private field "report" before the form is closed;
        ' its pages are read afterwards.
        Dim report = CType(pf.GetType().GetField("report", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(pf), DevExpress.XtraReports.UI.XtraReport)
        pf.Close()
        Dim bricks = report.Pages.Cast(Of DevExpress.XtraPrinting.Page)().SelectMany(Function(p) p.Bricks).ToList()
        ' Brick's non-public Source field gives the report control that produced each brick, which
        ' is how bricks of the control named Key are caught.
        Dim source = GetType(DevExpress.XtraPrinting.Brick).GetField("Source", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Assert.DoesNotContain(bricks, Function(b) b.Text.StartsWith("ID_") OrElse (TypeOf source.GetValue(b) Is DevExpress.XtraReports.UI.XRControl AndAlso CType(source.GetValue(b), DevExpress.XtraReports.UI.XRControl).Name = "Key"))
        Return bricks.Select(Function(b) b.Text).ToList()
    End Function

    <Theory>
    <InlineData("btnInDanhSachDanPhongThi", "PELRINO", "TCT1")>
    <InlineData("btnInDanhSachLuanVanVanDap", "PELRINO", "TCT1")>
    <InlineData("btnInDanhSachLuanVanVanDap", "BRILERIX", "Nguyễn Văn An")>
    <InlineData("btnInMauDanhSachMauTracNhiemTuLuan", "", "TCT1")>
    <InlineData("btnInBienBanBanGiaoDuThi", "", "TCT-P1")>
    <InlineData("btnBELTAREXDanhSachDuThi", "BELTAREX", "TCT1")>
    <InlineData("btnBELTAREX_DanhSachDuThi_ThiLai", "BELTAREX", "TCT1")>
    <InlineData("btnInDanhSachDuThiKetThucHocPhan", "PRITELIX", "TCT1")>
    <InlineData("btnInDanhSachDuThiKetThucHocPhan", "", "TCT1")>
    <InlineData("btnInDanhSachKetQuaThiLan1", "PRITELIX", "TCT1")>
    <InlineData("btnInDanhSachKetQuaThiLan2", "PRITELIX", "TCT1")>
    <InlineData("btnInDanhSachKetQuaThiLai", "PRITELIX", "TCT1")>
    <InlineData("btnInMauXacNhanDe", "PRITELIX", "TCT-LOP")>
    <InlineData("btnInDanhSachDuThiTheoPhong", "PRITELIX", "TCT1")>
    <InlineData("btnInDanhSachDuThiKetThucHocPhan_RENLANOR", "RENLANOR", "TCT1")>
    <InlineData("btnRENLANOR_InDanhSachDuThiTheoPhong", "RENLANOR", "TCT1")>
    <InlineData("btnBRILERIX_DanhSachDuThi", "BRILERIX", "Nguyễn Văn An")>
    <InlineData("btnBRILERIX_InDanhSachDuThiTuLuan", "BRILERIX", "Nguyễn Văn An")>
    <InlineData("btnInDanhSachDuThiKetThucHocPhan_VELVORIA", "VELVORIA", "TCT1")>
    <InlineData("btnInDanhSachDuThiKetThucHocPhanPhongMay_VELVORIA", "VELVORIA", "TCT1")>
    Public Sub ToChucThiDanhSach_PrintItem_PreviewsTheTickedRoomsCandidates(item As String, school As String, shown As String)
        Dim ids = NewNumberedExam()
        Dim saved = mdlCommon.gMa_truong
        Try
            Using frm = OpenExamList(school)
                ' PRITELIX asks whether to hide the candidate-number column: 0 shows it.
                Dim texts = Preview(frm, item, Sub(f)
                                                   ' Only a dialog with a TextBox is answered, and that
                                                   ' dialog must have an AcceptButton; other dialogs
                                                   ' are left to Modal.
                                                   Dim box = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                                                   If box Is Nothing Then Return
                                                   box.Text = "0"
                                                   f.AcceptButton.PerformClick()
                                               End Sub)
                ' shown is compared with whole brick texts, so a value passes only if one brick
                ' holds exactly it, e.g. "001, 002, 003" for the bag record.
                Assert.Contains(shown, texts)
            End Using
        Finally
            mdlCommon.gMa_truong = saved
            DeleteNumberedExam(ids)
        End Try
    End Sub

    <Theory>
    <InlineData("btnInDanhSachDuThiKetThucHocPhan_PELRINO", "PELRINO")>
    <InlineData("btnInDanhSachKetThucHocPhanCDR_PELRINO", "PELRINO")>
    <InlineData("btnALTAREN_DanhSachDuThiKetThucHocPhan", "ALTAREN")>
    Public Sub ToChucThiDanhSach_ExportItem_WritesTheTickedRoomsCandidatesToTheWorkbook(item As String, school As String)
        Dim ids = NewNumberedExam()
        Dim saved = mdlCommon.gMa_truong
        ' One file per school in the temp folder; deleting it first means File.Exists can pass
        ' only if this click wrote it.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "tct_" & school & ".xlsx")
        IO.File.Delete(file)
        Try
            Using frm = OpenExamList(school), m As New ExamOrganisationTests.Modal(
                Sub(f)
                    ' Flattens controls one level deep, so a file-name box inside a panel of the
                    ' save dialog is found as well.
                    Dim all = f.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(c.Controls.Cast(Of Control)())).ToList()
                    ' An editable drop-down combo is taken as the file-name box; dialogs without
                    ' one are left alone.
                    Dim box = all.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                    If box Is Nothing Then Return
                    box.Text = file
                    ' Button text is compared with & removed, so a mnemonic such as "&Save" still
                    ' matches.
                    all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
                End Sub)
                frm.BarManager1.Items.Cast(Of DevExpress.XtraBars.BarItem)().Single(Function(i) i.Name = item).PerformClick()
                Assert.True(IO.File.Exists(file), String.Join(" | ", m.Seen))
            End Using
            Using pkg As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                ' Collects the displayed text of every cell on every sheet; TCT1 must be among
                ' them and no text may start with ID_.
                Dim texts = pkg.Workbook.Worksheets.SelectMany(Function(ws) ws.Cells.Select(Function(c) c.Text)).ToList()
                Assert.Contains("TCT1", texts)
                Assert.DoesNotContain(texts, Function(t) t.StartsWith("ID_"))
            End Using
        Finally
            mdlCommon.gMa_truong = saved
            IO.File.Delete(file)
            DeleteNumberedExam(ids)
        End Try
    End Sub

    ' VELVORIA's list of candidates barred from the round's exams (those with an exam note) within the picked dates.
    <Fact>
    Public Sub ToChucThiDanhSach_VELVORIA_DanhSachCamThi_PreviewsTheRoundsBarredCandidates()
        Dim ids = NewNumberedExam()
        ' The round spans 15 to 25 December of Year, the same range the dialog's pickers receive
        ' below.
        Dim dot = NewId("INSERT INTO TCT_DotThi (Hoc_ky, Nam_hoc, Ten_dot, Tu_ngay, Den_ngay, Lan_thi) VALUES (1, N'" & Year & "-" & (Year + 1) & "', N'3', '" & Year & "-12-15', '" & Year & "-12-25', 1)")
        Connect.Execute("UPDATE MARK_TochucThi_TC SET ID_dot_thi = " & dot & " WHERE ID_thi = " & ids(1))
        ' Only TCT2 gets an exam note, so it is the one barred candidate and TCT1 must be absent.
        Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET Ghi_chu_thi = N'Nợ học phí' WHERE ID_sv = N'TCT2'")
        Dim saved = mdlCommon.gMa_truong
        Try
            Using frm = OpenExamList("VELVORIA")
                frm.luDot.EditValue = dot
                Dim texts = Preview(frm, "btnVELVORIA_DanhSachCamThi", Sub(f)
                                                                           ' Pickers are sorted top to bottom, so the first
                                                                           ' takes the start date and the second the end date;
                                                                           ' a dialog with fewer than two is skipped.
                                                                           Dim pickers = f.Controls.OfType(Of DateTimePicker)().OrderBy(Function(p) p.Top).ToList()
                                                                           If pickers.Count < 2 Then Return
                                                                           pickers(0).Value = New Date(Year, 12, 15)
                                                                           pickers(1).Value = New Date(Year, 12, 25)
                                                                           f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Chọn").PerformClick()
                                                                       End Sub)
                Assert.Contains("TCT2", texts)
                Assert.Contains("Nợ học phí", texts)
                Assert.DoesNotContain("TCT1", texts)
            End Using
        Finally
            mdlCommon.gMa_truong = saved
            Connect.Execute("DELETE FROM TCT_DotThi WHERE ID_dot_thi = " & dot)
            DeleteNumberedExam(ids)
        End Try
    End Sub

    ' VELVORIA's lists group a room's candidates by its exam date: an exam made in 401's dialog, whose date
    ' picker holds a time of day, still lists the candidates of its room.
    <Theory>
    <InlineData("btnInDanhSachDuThiKetThucHocPhan_VELVORIA")>
    <InlineData("btnInDanhSachDuThiKetThucHocPhanPhongMay_VELVORIA")>
    Public Sub ToChucThiDanhSach_VELVORIA_PrintItem_ListsTheCandidatesOfAnExamMadeInTheDialog(item As String)
        Dim ids = NewNumberedExam()
        Dim saved = mdlCommon.gMa_truong
        Try
            Using frm = OpenExamList("VELVORIA")
                Using m As New ExamOrganisationTests.Modal(Sub(f)
                                                               Dim d = TryCast(f, lorlaVia_ToChucThiAddEdit)
                                                               If d Is Nothing Then Return
                                                               d.luMon.EditValue = ids(0)
                                                               ' The exam date carries a 9:30 time of day, which
                                                               ' the printed lists must still match to the room's
                                                               ' candidates.
                                                               d.dtpNgay_thi.Value = New Date(Year, 12, 21, 9, 30, 0)
                                                               d.txtSoPhong.Value = 1
                                                               d.btnLuu.PerformClick()
                                                           End Sub)
                    frm.btnThemToChucThi.PerformClick()
                End Using
                ' the new exam takes the credit class, and its room the candidates
                Dim idThi = CInt(Connect.ExecuteScalar("SELECT ID_thi FROM MARK_TochucThi_TC WHERE ID_mon = " & ids(0) & " AND ID_thi <> " & ids(1)))
                Connect.Execute("UPDATE MARK_TochucThi_TC SET Ky_dang_ky = 9045, ID_lop_tcs = N'" & ids(9) & "' WHERE ID_thi = " & idThi)
                ' Moves the first exam's candidates into the new exam's room; the subquery relies
                ' on the single room that txtSoPhong requested.
                Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET ID_phong_thi = (SELECT ID_phong_thi FROM MARK_ToChucThiPhong_TC WHERE ID_thi_main = " & idThi & ") WHERE ID_thi = " & ids(1))
                Dim exams = CType(frm.grcDanhSach.DataSource, DataTable)
                ' The new exam's row is found by its ID, then ticked and selected at its index in
                ' the list.
                Dim row = exams.Select("ID_thi = " & idThi)(0)
                row("Chon") = True
                frm.grvDanhSach.SelectRow(exams.Rows.IndexOf(row))
                Assert.Contains("TCT1", Preview(frm, item))
            End Using
        Finally
            mdlCommon.gMa_truong = saved
            ' Rooms of the subject's exams go first, then the dialog's exam, before
            ' DeleteNumberedExam removes the rest.
            Connect.Execute("DELETE FROM MARK_ToChucThiPhong_TC WHERE ID_thi_main IN (SELECT ID_thi FROM MARK_TochucThi_TC WHERE ID_mon = " & ids(0) & ")")
            Connect.Execute("DELETE FROM MARK_TochucThi_TC WHERE ID_mon = " & ids(0) & " AND ID_thi <> " & ids(1))
            DeleteNumberedExam(ids)
        End Try
    End Sub

    <Theory>
    <InlineData("print_BangDoiChieuSBD_Phach", "BRILERIX", "PH1")>
    <InlineData("print_BangDoiChieuSBD_Phach", "BELTAREX", "PH1")>
    <InlineData("print_BangChamThiTheoSoPhach", "", "PH1")>
    <InlineData("print_BangChamThiTheoSoPhach", "BRILERIX", "PH1")>
    <InlineData("print_DanhSachSinhVienTheoSoPhach", "", "TCT1")>
    <InlineData("print_BienBanDonTui", "", "001, 002, 003")>
    Public Sub ToChucThiDongTui_PrintItem_PreviewsTheBaggedCandidates(item As String, school As String, shown As String)
        Dim ids = NewNumberedExam()
        Dim saved = mdlCommon.gMa_truong
        Try
            Assert.True(Program.SignIn("admin"))
            mdlCommon.gMa_truong = school
            Using frm As New lorlaVia_ToChucThiDongTui()
                frm.Show()
                frm.luHocKy.EditValue = 1
                frm.luNamHoc.EditValue = Year
                ' Unlike on the exam list, here row 0 is only selected in each grid, with no Chon
                ' tick.
                frm.grvDanhSach.SelectRow(0)
                frm.grvDanhSachPhong.SelectRow(0)
                Assert.Contains(shown, Preview(frm, item))
            End Using
        Finally
            mdlCommon.gMa_truong = saved
            DeleteNumberedExam(ids)
        End Try
    End Sub

    ' BRILERIX's grading sheet by bag and the SBD/code comparison sheet of BRILERIX and of BELTAREX leave out a candidate
    ' who has no bag yet and print the bagged ones.
    <Theory>
    <InlineData("BRILERIX", "print_BangChamThiTheoSoPhach")>
    <InlineData("BRILERIX", "print_BangDoiChieuSBD_Phach")>
    <InlineData("BELTAREX", "print_BangDoiChieuSBD_Phach")>
    Public Sub ToChucThiDongTui_BagSheets_LeaveOutACandidateWithoutABag(school As String, item As String)
        Dim ids = NewNumberedExam()
        Dim saved = mdlCommon.gMa_truong
        Try
            ' TCT3 loses its bag before the screen opens, so its code PH3 must be missing while
            ' PH1 of the bagged TCT1 is printed.
            Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET Tui_so = NULL WHERE ID_sv = N'TCT3'")
            Assert.True(Program.SignIn("admin"))
            mdlCommon.gMa_truong = school
            Using frm As New lorlaVia_ToChucThiDongTui()
                frm.Show()
                frm.luHocKy.EditValue = 1
                frm.luNamHoc.EditValue = Year
                frm.grvDanhSach.SelectRow(0)
                frm.grvDanhSachPhong.SelectRow(0)
                Dim texts = Preview(frm, item)
                Assert.Contains("PH1", texts)
                Assert.DoesNotContain("PH3", texts)
            End Using
        Finally
            mdlCommon.gMa_truong = saved
            DeleteNumberedExam(ids)
        End Try
    End Sub
End Class
