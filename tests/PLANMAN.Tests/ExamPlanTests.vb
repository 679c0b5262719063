' Drives the exam-planning screens against the database. Each test inserts its own rows, signs in,
' opens a form, sets its controls and presses its buttons, then checks the grid it shows and the
' rows it stored. Inserted rows are keyed by the identities NewId reads back, and a Finally block
' deletes them whether or not an assertion failed. Modal dialogs that a button opens are answered
' by an object created in the same Using block as the form. ModalForms polls the open forms on a
' timer, acts on each modal form once, presses or closes it, and records what it showed.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Exam planning: exam rounds and their dates, credit classes assigned to a round, the planning screens.
<Collection("Program")>
Public Class ExamPlanTests
    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    <Fact>
    Public Sub DotThi_SavesARound_AndSavingAgainUpdatesIt()
        ' Built the same way as the year chosen below, e.g. in 2025 the value 2028 gives
        ' "2028-2029". The grid filter, the query and the cleanup all find the round by this
        ' string.
        Dim namHoc As String = (Date.Today.Year + 3) & "-" & (Date.Today.Year + 4)
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_KeHoachThi_DotThi_ThoiGian()
                frm.Show()
                frm.cmbHoc_ky.SelectedValue = 2
                frm.cmbNam_hoc.SelectedValue = Date.Today.Year + 3
                frm.cmbDot_thi.Text = "7"
                frm.dtpTu_ngay.Value = New Date(2030, 5, 4) : frm.dtpTu_ngay.Checked = True
                frm.dtpDen_ngay.Value = New Date(2030, 5, 20) : frm.dtpDen_ngay.Checked = True
                frm.txtMo_ta.Text = "Đợt thử"
                ' The second click, after the description is edited, must update the round the
                ' first click saved. Both the grid and the table are checked to hold exactly one
                ' row for the year.
                frm.cmdThongKe.PerformClick()
                frm.txtMo_ta.Text = "Đợt thử, sửa"
                frm.cmdThongKe.PerformClick()
                ' The grid is bound to a DataView, so it is copied to a table before filtering by
                ' year.
                Dim shown = CType(frm.grdKeHoachThi.DataSource, DataView).ToTable().Select("Nam_hoc = '" & namHoc & "'")
                Assert.Single(shown)
                Assert.Equal("Đợt thử, sửa", shown(0)("Mo_ta"))
            End Using
            Dim dt = Connect.SelectTable("SELECT Dot_thi, Hoc_ky, Tu_ngay, Den_ngay FROM PLAN_KeHoachThi_DotThi_Main WHERE Nam_hoc = N'" & namHoc & "'")
            Assert.Equal(1, dt.Rows.Count)
            Assert.Equal(7, CInt(dt.Rows(0)("Dot_thi")))
            Assert.Equal(2, CInt(dt.Rows(0)("Hoc_ky")))
            Assert.Equal(New Date(2030, 5, 20), CDate(dt.Rows(0)("Den_ngay")))
        Finally
            ' Deletes by year, so every row the form saved for it is removed, however many there
            ' are.
            Connect.Execute("DELETE FROM PLAN_KeHoachThi_DotThi_Main WHERE Nam_hoc = N'" & namHoc & "'")
        End Try
    End Sub

    <Fact>
    Public Sub PhanLopTinChi_AssignsTheTickedClassesToTheRound()
        Dim year As Integer = Date.Today.Year + 3
        Dim namHoc As String = year & "-" & (year + 1)
        ' Each insert's identity feeds the next: subject, registration semester, credit subject,
        ' credit class, then round 3 of semester 1, running from 5 to 19 January 2030.
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'ET-M1', N'Môn thi thử')")
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot) VALUES (1, N'" & namHoc & "', 1)")
        Dim idMonTc = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky) VALUES (" & idMon & ", " & ky & ")")
        Dim idLop = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp) VALUES (" & idMonTc & ", N'ET-LOP1')")
        Dim idDot = NewId("INSERT INTO PLAN_KeHoachThi_DotThi_Main (Dot_thi, Hoc_ky, Nam_hoc, Tu_ngay, Den_ngay) VALUES (3, 1, N'" & namHoc & "', '2030-01-05', '2030-01-19')")
        Try
            Assert.True(Program.SignIn("admin"))
            ' Each modal form the assign button opens gets every row ticked by TickAll. No button
            ' text is given, so the form is closed afterwards if it is still open.
            Using frm As New lorlaVia_KeHoachThi_PhanLopTinChi_TheoDotThi(), answer As New ModalForms(AddressOf TickAll)
                frm.Show()
                ' Assigning the value already selected raises no change on a ComboBox. Switching
                ' to semester 2 and back to 1 makes semester 1 take effect after the year is set.
                frm.cmbHoc_ky.SelectedValue = 2
                frm.cmbNam_hoc.SelectedValue = year
                frm.cmbHoc_ky.SelectedValue = 1
                frm.cmbID_dot_thi.SelectedValue = idDot
                ' The label shows the round's dates as day/month/year: '2030-01-05' and
                ' '2030-01-19' appear as 05/01/2030 and 19/01/2030.
                Assert.Equal("(05/01/2030 - 19/01/2030)", frm.lblThoi_Gian_Thi.Text)
                frm.cmdGanLopTinChi.PerformClick()
                ' Switching the semester away and back reloads the grid, so it reflects what was
                ' just assigned.
                frm.cmbHoc_ky.SelectedValue = 2
                frm.cmbHoc_ky.SelectedValue = 1
                Dim shown = CType(frm.grdKeHoachThi.DataSource, DataView).ToTable()
                Assert.Equal({"ET-M1"}, shown.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Ky_hieu"))).ToArray())
            End Using
            ' The stored link row ties the round and subject to the credit class made above.
            Assert.Equal(idLop, CInt(Connect.ExecuteScalar("SELECT ID_lop_tc FROM PLAN_KeHoachThi_DotThi_NhomThi WHERE ID_dot_thi = " & idDot & " AND ID_mon = " & idMon)))
        Finally
            ' Rows are deleted children first, in the reverse order of their creation.
            Connect.Execute("DELETE FROM PLAN_KeHoachThi_DotThi_NhomThi WHERE ID_dot_thi = " & idDot)
            Connect.Execute("DELETE FROM PLAN_KeHoachThi_DotThi_Main WHERE ID_dot_thi = " & idDot)
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & idLop)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & idMonTc)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
        End Try
    End Sub

    ' A round chosen, then a semester with no rounds: the button asks for a round instead of opening the round of the other semester.
    <Fact>
    Public Sub PhanLopTinChi_KeepsNoRoundOfTheSemesterLeft()
        Dim year As Integer = Date.Today.Year + 3
        Dim idDot = NewId("INSERT INTO PLAN_KeHoachThi_DotThi_Main (Dot_thi, Hoc_ky, Nam_hoc, Tu_ngay, Den_ngay) VALUES (4, 1, N'" & year & "-" & (year + 1) & "', '2030-01-05', '2030-01-19')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_KeHoachThi_PhanLopTinChi_TheoDotThi(), answer As New Dialogs()
                frm.Show()
                frm.cmbHoc_ky.SelectedValue = 2
                frm.cmbNam_hoc.SelectedValue = year
                frm.cmbHoc_ky.SelectedValue = 1
                frm.cmbID_dot_thi.SelectedValue = idDot
                ' Semester 2 is chosen after the round of semester 1, so the button runs with no
                ' round of the shown semester.
                frm.cmbHoc_ky.SelectedValue = 2
                frm.cmdGanLopTinChi.PerformClick()
                ' An empty label shows that no round is selected any more.
                Assert.Equal("", frm.lblThoi_Gian_Thi.Text)
                Assert.Contains(answer.Seen, Function(s) s.Contains("Bạn chọn đợt thi"))
                Assert.DoesNotContain(answer.Seen, Function(s) s.StartsWith("Chọn lớp tín chỉ cho đợt thi"))
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_KeHoachThi_DotThi_Main WHERE ID_dot_thi = " & idDot)
        End Try
    End Sub

    <Fact>
    Public Sub TongHop_OpensTheDetailedExamPlan()
        Using frm As New lorlaVia_KeHoachThi_TongHop(), answer As New Dialogs()
            frm.Show()
            frm.cmdkeHoachThi_View.PerformClick()
            ' The recorded entry starts with the opened form's title followed by a colon.
            Assert.Contains(answer.Seen, Function(s) s.StartsWith("lorlaVia_KeHoachThi:"))
        End Using
    End Sub

    <Fact>
    Public Sub SapXepToChucThi_AcceptsOnlyANumberLength()
        Using frm As New lorlaVia_SapXep_ToChucThi(), answer As New Dialogs()
            frm.Show()
            ' A length of 0 is refused: a message names the candidate-number length, Tag stays
            ' Nothing and the form stays open.
            frm.txtDo_dai_SBD.Text = "0"
            frm.cmdExit.PerformClick()
            Assert.Contains(answer.Seen, Function(s) s.Contains("độ dài số báo danh"))
            Assert.Null(frm.Tag)
            ' A length of 6 is accepted: Tag becomes 1 and the form hides.
            frm.txtDo_dai_SBD.Text = "6"
            frm.cmdExit.PerformClick()
            Assert.Equal(1, frm.Tag)
            Assert.False(frm.Visible)
        End Using
    End Sub

    ' (frmKeHoachThi_MILAREX, opened by no menu) A double-click on a subject's week gives the class an exam on the date and
    ' period pair typed in the dialog; the same date and pair in another week clash with it and store nothing; the exam
    ' opens again (its group's classes listed) and is saved again without clashing with itself.
    <Fact>
    Public Sub KeHoachThi_PlacesAnExam_AndRefusesOneThatClashesWithIt()
        ' Fixture: a year plan with weeks of 4–10 and 11–17 September 2051, semester 1 over weeks
        ' 1–2, a major, a subject in a program, a class, and the class's subject plan row km.
        Dim kh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'2051-2052')")
        Dim w1 = NewId("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & kh & ", 1, '2051-09-04', '2051-09-10')")
        Dim w2 = NewId("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & kh & ", 2, '2051-09-11', '2051-09-17')")
        Connect.Execute("INSERT INTO PLAN_KeHoachKy (Hoc_ky, Nam_hoc, Tu_tuan, Den_tuan) VALUES (1, N'2051-2052', 1, 2)")
        Dim cn = NewId("INSERT INTO STU_ChuyenNganh (Chuyen_nganh) VALUES (N'KHT-CN')")
        Dim mon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'KHT-M1', N'Môn thi lịch')")
        Dim dt = NewId("INSERT INTO PLAN_ChuongTrinhDaoTao (ID_he, Khoa_hoc) VALUES (0, 2051)")
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, So_hoc_trinh) VALUES (" & dt & ", " & mon & ", 2)")
        Dim lop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_chuyen_nganh, ID_dt) VALUES (N'KHT-L1', " & cn & ", " & dt & ")")
        Dim km = NewId("INSERT INTO PLAN_KeHoachMon (Hoc_ky, Nam_hoc, ID_lop, ID_mon) VALUES (1, N'2051-2052', " & lop & ", " & mon & ")")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New frmKeHoachThi_MILAREX()
                frm.Show()
                Dim bf = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, t = GetType(frmKeHoachThi_MILAREX)
                ' The screen's private semester and year fields are set by reflection to the
                ' fixture's semester 1 of 2051-2052.
                t.GetField("mHoc_ky", bf).SetValue(frm, 1)
                t.GetField("mNam_hoc", bf).SetValue(frm, "2051-2052")
                ' The grid as the screen fills it: 24 leading columns, a column "T.<ID_kh_tuan>" a week, rows of the plan from row 5.
                Dim tb As New DataTable
                For i = 0 To 23 : tb.Columns.Add("c" & i) : Next
                For Each c In {"T." & w1, "T." & w2, "ID_kh_mon", "ID_lop", "ID_mon", "ID_bo_mon", "Ten_mon", "So_tiet_thi", "ID_nhom_thi", "Chon"} : tb.Columns.Add(c) : Next
                ' Each row holds 26 empty values (the 24 leading columns and both week columns),
                ' then km, the class, the subject, bo mon 0 and the subject name. The remaining
                ' columns keep their defaults. Six rows make row 5 exist.
                For i = 0 To 5 : tb.Rows.Add(tb.NewRow().ItemArray.Take(26).Concat({CObj(km), lop, mon, 0, "Môn thi lịch"}).ToArray()) : Next
                frm.fg.DataSource = tb.DefaultView
                Dim place = Function(w As Integer)
                                ' Selects row 5 in week w's column, the cell the double-click acts
                                ' on.
                                frm.fg.Select(5, frm.fg.Cols("T." & w).Index)
                                ' The event handler is private, so it is invoked by reflection.
                                ' The result is compared below with the expected messages.
                                Return DirectoryScreenTests.Steps(Sub() t.GetMethod("fg_DoubleClick", bf).Invoke(frm, {frm.fg, EventArgs.Empty}), "",
                                    Sub(d As frmKeHoachThi)
                                        d.dtpNgay_thi.Checked = True
                                        d.dtpNgay_thi.Value = New Date(2051, 9, 6)
                                        ' In the exam dialog: 6 September 2051, period pair at
                                        ' index 1, then its Lưu button.
                                        d.cmbCap_tiet.SelectedIndex = 1
                                        d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Lưu").PerformClick()
                                    End Sub)
                            End Function
                ' Week 1 first: the exam is placed with no message.
                Assert.Empty(place(w1))
                ' The same date and pair from week 2 clash with the week-1 exam.
                Assert.Equal({"Thông báo: Trùng lịch thi"}, place(w2))
                ' Week 1 again: the exam reopens and saves without clashing with itself.
                Assert.Empty(place(w1))
            End Using
            ' Exactly one row is stored, joined as "<w1>:2051-09-06:1". Style 120 gives the date
            ' as yyyy-mm-dd. The ID_kh_mon column holds the week's id, and km is matched through
            ' ID_lop.
            Assert.Equal({w1 & ":2051-09-06:1"}, Connect.SelectTable("SELECT ID_kh_mon, CONVERT(NVARCHAR(10), Ngay_thi, 120), Cap_tiet_thi FROM PLAN_KeHoachMonChiTiet_Thi WHERE ID_lop = " & km).Rows.Cast(Of DataRow)().Select(Function(r) String.Join(":", r.ItemArray)))
        Finally
            ' Dependent rows go first, then the class, program, subject, major, semester, weeks
            ' and year.
            Connect.Execute("DELETE FROM PLAN_KeHoachMonChiTiet_Thi WHERE ID_lop = " & km)
            Connect.Execute("DELETE FROM PLAN_KeHoachThi_NhomThi_LopTinChi WHERE ID_kh_mon = " & km)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = " & km)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & lop)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = " & dt)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTao WHERE ID_dt = " & dt)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & mon)
            Connect.Execute("DELETE FROM STU_ChuyenNganh WHERE ID_chuyen_nganh = " & cn)
            Connect.Execute("DELETE FROM PLAN_KeHoachKy WHERE Nam_hoc = N'2051-2052'")
            Connect.Execute("DELETE FROM PLAN_KeHoachTuan WHERE ID_kh = " & kh)
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & kh)
        End Try
    End Sub

    ''' <summary>Ticks every row of the class chooser's grid and presses its button.</summary>
    Private Shared Sub TickAll(f As Form)
        ' The first grid's DataSource must be a DataTable, or the cast throws. Every row's Chon is
        ' set to True.
        For Each r As DataRow In CType(f.Controls.OfType(Of DataGridView)().First().DataSource, DataTable).Rows
            r("Chon") = True
        Next
        ' Presses the form's first button, whichever it is.
        f.Controls.OfType(Of Button)().First().PerformClick()
    End Sub
End Class

''' <summary>
''' Acts on each modal form that opens during a test (the action gets the form, once), then presses its button
''' of the given text, or closes it when still open; records each one's title and labels, and the texts of a report preview's pages.
''' </summary>
Friend Class ModalForms
    Implements IDisposable
    ''' <summary>
    ''' One entry for each modal form: its title, a colon, then its labels' texts joined by spaces.
    ''' </summary>
    Public ReadOnly Seen As New List(Of String)
    ''' <summary>
    ''' The text of every brick on every page of each report preview.
    ''' </summary>
    Public ReadOnly Texts As New List(Of String)
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread whenever messages are pumped, including inside
    ''' a modal ShowDialog. That lets it reach dialogs while the test's click is still blocked.
    ''' </summary>
    Private ReadOnly mTimer As New Timer With {.Interval = 50}
    ''' <summary>
    ''' Add returns False for a form already handled, so later ticks skip it.
    ''' </summary>
    Private ReadOnly mDone As New HashSet(Of Form)
    ''' <summary>The first exception of an action: thrown again by Dispose.</summary>
    Private Failure As Exception

    Public Sub New(Optional act As Action(Of Form) = Nothing, Optional button As String = "")
        AddHandler mTimer.Tick, Sub()
                                    ' ToList takes a snapshot, because closing forms changes
                                    ' OpenForms during the loop.
                                    For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso mDone.Add(x)).ToList()
                                        Seen.Add(f.Text & ": " & String.Join(" ", f.Controls.OfType(Of Label)().Select(Function(l) l.Text)))
                                        ' Previews are read and closed, and the action is not run
                                        ' on them.
                                        If TypeOf f Is DevExpress.XtraReports.UI.ReportPreviewForm Then
                                            Texts.AddRange(PreviewTexts(f))
                                            f.Close()
                                        Else
                                            ' Run outside the tick, so that this timer answers the forms the action opens.
                                            f.BeginInvoke(Sub()
                                                              ' Exceptions are caught so the dialog is still
                                                              ' pressed or closed. Only the first is kept, and
                                                              ' Dispose throws it when the Using block ends.
                                                              Try
                                                                  If act IsNot Nothing Then act(f)
                                                              Catch ex As Exception
                                                                  If Failure Is Nothing Then Failure = ex
                                                              End Try
                                                              ' Searches the form's controls and their direct
                                                              ' children, one level down. Ampersands are removed,
                                                              ' so "&Lưu" matches "Lưu". An empty button text or a
                                                              ' disposed form gives no button.
                                                              Dim b = If(f.IsDisposed OrElse button = "", Nothing, f.Controls.OfType(Of Control)().SelectMany(Function(c) {c}.Concat(c.Controls.Cast(Of Control)())).OfType(Of Button)().FirstOrDefault(Function(x) x.Text.Replace("&", "") = button))
                                                              ' Without a matching button the form is closed, so
                                                              ' the modal loop that opened it returns.
                                                              If b IsNot Nothing Then b.PerformClick() Else If Not f.IsDisposed Then f.Close()
                                                          End Sub)
                                        End If
                                    Next
                                End Sub
        mTimer.Start()
    End Sub

    ''' <summary>The texts on the pages of the report a preview window shows.</summary>
    Public Shared Function PreviewTexts(f As Form) As IEnumerable(Of String)
        ' Reads the preview form's private field named report by reflection. It throws if the form
        ' has no such field.
        Dim report = CType(f.GetType().GetField("report", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), DevExpress.XtraReports.UI.XtraReport)
        ' Flattens the bricks of all pages in order and materialises them.
        Return report.Pages.Cast(Of DevExpress.XtraPrinting.Page)().SelectMany(Function(p) p.Bricks).Select(Function(b) b.Text).ToList()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer stops first, so no further dialogs are answered. Then an action's failure is
        ' thrown, wrapped, with the original as inner exception.
        mTimer.Dispose()
        If Failure IsNot Nothing Then Throw New Exception("In a modal form: " & Failure.Message, Failure)
    End Sub
End Class
