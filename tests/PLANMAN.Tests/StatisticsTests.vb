' Exercises the registration statistics screens against the live database. Each test inserts its
' own rows for a term of a year ahead, signs in, drives the screen's controls as a user would, and
' checks the grid's data source, the printed texts or the rows saved. It then deletes its rows in
' a Finally block. NewRegistrations builds the common fixture and returns its identities in a
' fixed order, and DeleteRegistrations and the tests read them by position. Modal report previews
' and other modal windows are read and closed by Windows Forms timers that poll the open forms,
' because a modal window would otherwise block the click that opened it. Screens opened with
' ShowDialog get their clicks from a timer tick through BeginInvoke, once the form is visible.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Registration statistics: made from a registration period of the test year with one credit class of a
' subject, and a class of two students of whom one registered and the other cancelled.
<Collection("Program")>
Public Class StatisticsTests
    ''' <summary>
    ''' Every fixture's academic year is five years past the current one. Screens whose year combo
    ''' takes the integer start year are given Year; screens keyed by the text are given NamHoc.
    ''' </summary>
    Private Shared ReadOnly Year As Integer = Date.Now.Year + 5
    ''' <summary>
    ''' The start and end year joined by a dash, which is the text stored in the Nam_hoc columns and
    ''' compared with the term combos.
    ''' </summary>
    Private Shared ReadOnly NamHoc As String = Year & "-" & (Year + 1)

    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ''' <summary>The registration data; returns {period, subject, subject offer, credit class, class, faculty, programme, major}.</summary>
    Friend Shared Function NewRegistrations() As Integer()
        ' Rows are made parents first: faculty, programme and major, then the period, the subject,
        ' the subject's offer in that period, its credit class, and the administrative class that
        ' refers to the programme, faculty and major.
        Dim idKhoa = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'Khoa thống kê')")
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ thống kê')")
        Dim idCn = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh, ID_nganh) VALUES (N'Chuyên ngành thống kê', 0)")
        ' The period is term 1, round 1 of NamHoc. Screens later find it by term and year, and
        ' tests pick it by the identity returned here.
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay) VALUES (1, N'" & NamHoc & "', 1, '" & Year & "-08-01', '" & Year & "-08-20')")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TK01', N'Môn thống kê')")
        ' The offer carries 3 credits, and this is the So_tin_chi of 3 that the first statistics
        ' test expects for the registered student.
        Dim idMonTc = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky, So_tin_chi) VALUES (" & idMon & ", " & ky & ", 3)")
        ' Huy_lop 0 keeps the credit class open; the cancellation test expects it to become 1.
        Dim idLopTc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, Huy_lop, ID_lop_lt) VALUES (" & idMonTc & ", N'TK-HP1', 0, 0)")
        ' Cohort Khoa_hoc 45 is the value the cohort range combos are set to later. ID_dt starts
        ' at 0 until a test gives the class a curriculum id.
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_khoa, ID_chuyen_nganh, ID_dt, Khoa_hoc, Ra_truong) VALUES (N'TK-LOP', " & idHe & ", " & idKhoa & ", " & idCn & ", 0, 45, 0)")
        ' Two students with the fixed keys TK1 and TK2, both entered in the class with status 0.
        ' Each entry is a key suffix and a full name, split on the bar.
        For Each sv In {"1|Nguyễn Văn An", "2|Trần Thị Bình"}
            Dim p = sv.Split("|"c)
            Connect.Execute("INSERT INTO STU_HoSoSinhVien (ID_sv, Ma_sv, Ho_ten) VALUES (N'TK" & p(0) & "', N'TK" & p(0) & "', N'" & p(1) & "')")
            Connect.Execute("INSERT INTO STU_DanhSach (ID_sv, ID_lop, Trang_thai) VALUES (N'TK" & p(0) & "', " & idLop & ", 0)")
        Next
        ' TK1 is registered in the credit class. TK2's row is marked cancelled (Huy_dang_ky 1)
        ' with a reason, which the cancellation report is expected to print. This split gives
        ' every registered-versus-unregistered assertion exactly one student on each side.
        Connect.Execute("INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Huy_dang_ky, Ly_do, Ngay_dang_ky) VALUES (N'TK1', " & idLopTc & ", 0, N'', GETDATE()), (N'TK2', " & idLopTc & ", 1, N'Trùng lịch', GETDATE())")
        ' DeleteRegistrations and every test index this array by position, so any new identity
        ' belongs at the end.
        Return {ky, idMon, idMonTc, idLopTc, idLop, idKhoa, idHe, idCn}
    End Function

    ''' <summary>
    ''' Rows are removed children first: registrations, class memberships and students, then the
    ''' class, credit class, offer, subject and period, and last the faculty, programme and major. A
    ''' test that added rows pointing at these ids deletes them before calling this.
    ''' </summary>
    Friend Shared Sub DeleteRegistrations(ids As Integer())
        Connect.Execute("DELETE FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = " & ids(3))
        Connect.Execute("DELETE FROM STU_DanhSach WHERE ID_lop = " & ids(4))
        ' Students are removed by their fixed keys TK1 and TK2, so any other row stored under
        ' those keys in this table goes too.
        Connect.Execute("DELETE FROM STU_HoSoSinhVien WHERE ID_sv IN (N'TK1', N'TK2')")
        Connect.Execute("DELETE FROM STU_Lop WHERE ID_lop = " & ids(4))
        Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & ids(3))
        Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & ids(2))
        Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & ids(1))
        Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ids(0))
        Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & ids(5))
        Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & ids(6))
        Connect.Execute("DELETE FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & ids(7))
    End Sub

    ''' <summary>The texts on the pages of the report preview that is open now.</summary>
    Private Shared Function PreviewTexts(f As DevExpress.XtraReports.UI.ReportPreviewForm) As List(Of String)
        ' Reads the report from the preview form's non-public instance field named report by
        ' reflection. If GetField finds no such field, it returns Nothing and GetValue on it
        ' throws.
        Dim report = CType(f.GetType().GetField("report", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), DevExpress.XtraReports.UI.XtraReport)
        ' Flattens every brick of every generated page into its text, so a caption or a data value
        ' anywhere in the report can be found with Contains.
        Return report.Pages.Cast(Of DevExpress.XtraPrinting.Page)().SelectMany(Function(p) p.Bricks).Select(Function(b) b.Text).ToList()
    End Function

    ''' <summary>Reads the texts of each report preview that opens as a dialog, then closes it.</summary>
    Private Class PreviewReader
        Implements IDisposable
        ''' <summary>
        ''' Filled on the UI thread by the tick. A test reads it after PerformClick returns, and by
        ''' then the preview has been read and closed.
        ''' </summary>
        Public ReadOnly Texts As New List(Of String)
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread, including inside the message loop that a
        ''' modal ShowDialog runs. That is what lets it reach the preview while the click that
        ''' opened it is still blocked.
        ''' </summary>
        Private ReadOnly mTimer As New Timer With {.Interval = 50}
        Public Sub New()
            AddHandler mTimer.Tick, Sub()
                                        ' ToList takes a snapshot first, because closing a form
                                        ' while enumerating Application.OpenForms would change the
                                        ' collection under the loop.
                                        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                            Dim p = TryCast(f, DevExpress.XtraReports.UI.ReportPreviewForm)
                                            If p IsNot Nothing Then Texts.AddRange(PreviewTexts(p))
                                            ' Every modal form is closed, including ones that are
                                            ' not previews and whose texts are not read, so the
                                            ' click that opened them can return.
                                            f.Close()
                                        Next
                                    End Sub
            ' Polling starts at construction and runs every 50 ms until Dispose; a preview opened
            ' after Dispose is left open.
            mTimer.Start()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Disposing the timer stops the polling; Texts stays readable afterwards.
            mTimer.Dispose()
        End Sub
    End Class

    <Fact>
    Public Sub ThongKeDangKy_ListsRegisteredAndUnregisteredStudents_AndPrintsTheRegistered()
        Dim ids = NewRegistrations()
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThongKeDangKy()
                frm.Show()
                ' Term, year and round are set before the tree and the menus are used. The round
                ' is the period identity returned by NewRegistrations.
                frm.cmbHoc_ky.SelectedValue = 1
                frm.cmbNam_hoc.SelectedValue = NamHoc
                frm.luDot.EditValue = ids(0)
                Dim tree = frm.trvLop.trvLop
                ' The tree's top nodes carry a programme id in Tag, and choosing the fixture's
                ' programme limits the lists to classes under it. First throws if no top node
                ' carries that id.
                tree.SelectedNode = tree.Nodes.Cast(Of TreeNode)().First(Function(n) CInt(n.Tag) = ids(6))
                ' The credit box is set to 0; with that value the registered list is expected to
                ' hold TK1 with its 3 credits.
                frm.txtSo_hoc_trinh.Text = "0"
                frm.mnuSinhvienDangKy.PerformClick()
                Dim rows = CType(frm.grcDanhSach.DataSource, DataTable)
                ' Single also proves that TK2, whose registration is cancelled, is not in the
                ' registered list.
                Assert.Equal("TK1", rows.Rows.Cast(Of DataRow)().Single()("Ma_sv"))
                ' The 3 comes from the offer's So_tin_chi inserted by NewRegistrations.
                Assert.Equal(3, CInt(rows.Rows(0)("So_tin_chi")))
                ' The reader must exist before the click: the print button opens the preview
                ' modally, and PerformClick returns only after the timer has read and closed it.
                Using reader As New PreviewReader()
                    frm.cmddsDaDangKy.PerformClick()
                    Assert.Contains("Nguyễn Văn An", reader.Texts)
                End Using
                ' The unregistered list must hold only TK2, whose only registration is cancelled.
                ' Its faculty name is the name inserted for the class's faculty.
                frm.mnuSinhvienChuaDangky.PerformClick()
                rows = CType(frm.grcDanhSach.DataSource, DataTable)
                Assert.Equal("TK2", rows.Rows.Cast(Of DataRow)().Single()("Ma_sv"))
                Assert.Equal("Khoa thống kê", rows.Rows(0)("Ten_khoa"))
            End Using
        Finally
            DeleteRegistrations(ids)
        End Try
    End Sub

    <Fact>
    Public Sub ThongKeDangKy_HuyDangKy_ListsAndPrintsTheCancelledRegistrations()
        Dim ids = NewRegistrations()
        ' A title row for the printed report is inserted here and removed by its id in Finally.
        Dim idTieuDe = NewId("INSERT INTO SYS_BaoCaoTieuDe (Tieu_de_ten_bo, Tieu_de_Ten_truong) VALUES (N'Bộ thử', N'Trường thử')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThongKeDangKy_HuyDangKy()
                frm.Show()
                frm.cmbHoc_ky.SelectedValue = 1
                frm.cmbNam_hoc.SelectedValue = NamHoc
                Dim tree = frm.trvLop.trvLop
                tree.SelectedNode = tree.Nodes.Cast(Of TreeNode)().First(Function(n) CInt(n.Tag) = ids(6))
                ' optHuy_dang_ky selects the cancelled registrations before cmdTongHop builds the
                ' list. This grid is bound to a DataView, unlike the DataTable of the other
                ' registration screen.
                frm.optHuy_dang_ky.Checked = True
                frm.cmdTongHop.PerformClick()
                Dim rows = CType(frm.grdLopTinChi.DataSource, DataView)
                Assert.Equal("TK2", rows.Cast(Of DataRowView)().Single()("Ma_sv"))
                Using reader As New PreviewReader()
                    frm.cmdPrint.PerformClick()
                    ' The reason stored with TK2's cancelled row must appear among the printed
                    ' texts.
                    Assert.Contains("Trùng lịch", reader.Texts)
                End Using
            End Using
        Finally
            Connect.Execute("DELETE FROM SYS_BaoCaoTieuDe WHERE ID = " & idTieuDe)
            DeleteRegistrations(ids)
        End Try
    End Sub

    <Fact>
    Public Sub ThongKeDangKyTinChi_ListsTheUnderfilledCreditClasses_AndCancelsTheTickedOne()
        Dim ids = NewRegistrations()
        ' Minimum 5 and maximum 40 students, with 1 registered student: 1 is below 5, so the
        ' credit class is expected under the underfilled option.
        Connect.Execute("UPDATE PLAN_LopTinChi_TC SET So_sv_min = 5, So_sv_max = 40 WHERE ID_lop_tc = " & ids(3))
        ' Links the credit class to the fixture's administrative class, the class under the
        ' programme node chosen in the tree.
        Connect.Execute("INSERT INTO PLAN_PhamViDangKyLop_TC (ID_lop_tc, ID_lop) VALUES (" & ids(3) & ", " & ids(4) & ")")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThongKeDangKyTinChi_()
                frm.Show()
                frm.cmbHoc_ky.SelectedValue = 1
                frm.cmbNam_hoc.SelectedValue = NamHoc
                Dim tree = frm.trvLop.trvLop
                tree.SelectedNode = tree.Nodes.Cast(Of TreeNode)().First(Function(n) CInt(n.Tag) = ids(6))
                frm.optLopThieu.Checked = True
                frm.cmdThongKe.PerformClick()
                Dim rows = CType(frm.grcDanhSach.DataSource, DataTable)
                Dim row = rows.Rows.Cast(Of DataRow)().Single()
                ' The count of 1 is TK1 alone; TK2's cancelled row is not counted.
                Assert.Equal(1, CInt(row("So_sv_dang_ky")))
                ' Ticking Chon in the bound row marks the class the cancel button acts on.
                row("Chon") = True
                ' "OK" is supplied as the answer for any prompt the cancel raises.
                Using answer As New Dialogs("OK")
                    frm.cmdHuy.PerformClick()
                End Using
            End Using
            ' Read back from the database after the form is gone. The credit class must be
            ' cancelled and its reason must contain the screen's wording.
            Dim cls = Connect.SelectTable("SELECT Huy_lop, Ly_do FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & ids(3)).Rows(0)
            Assert.True(CBool(cls("Huy_lop")))
            Assert.Contains("hủy lớp vì", cls("Ly_do").ToString())
        Finally
            Connect.Execute("DELETE FROM PLAN_PhamViDangKyLop_TC WHERE ID_lop_tc = " & ids(3))
            DeleteRegistrations(ids)
        End Try
    End Sub

    <Fact>
    Public Sub ThongKeCoVanDuyetDangKy_ListsTheUnapprovedRegistrationsWithTheirAdvisor()
        Dim ids = NewRegistrations()
        ' The offer's ID_mon is pointed at a new MARK_MonHoc row with the same code and name as
        ' the fixture subject. It is deleted by its id in Finally.
        Dim idMarkMon = NewId("INSERT INTO MARK_MonHoc (Ky_hieu, Ten_mon) VALUES (N'TK01', N'Môn thống kê')")
        Connect.Execute("UPDATE PLAN_MonTinChi_TC SET ID_mon = " & idMarkMon & " WHERE ID_mon_tc = " & ids(2))
        ' The advisor is a staff row whose Ma_cb TK-CV equals the UserName both students are
        ' linked to below, and the screen reports that code in Ma_cb.
        Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, Active) VALUES (N'00000000-0000-0000-0000-0000000000f1', N'TK-CV', N'Cố vấn thử', 1)")
        Connect.Execute("INSERT INTO SYS_NguoiDungCoVanHocTap (Ma_sv, UserName) VALUES (N'TK1', N'TK-CV'), (N'TK2', N'TK-CV')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThongKeCoVanDuyetDangKy(), answer As New Dialogs()
                frm.Show()
                ' This screen's year combo takes the integer start year, not the NamHoc text.
                frm.cmbNamHoc.SelectedValue = Year
                ' the rounds are read when the term is picked (the screen opens on the last term used)
                frm.cmbHocKy.SelectedValue = 2
                frm.cmbHocKy.SelectedValue = 1
                ' The round is set only after term 1 has refreshed the round list, so the period
                ' id is among its values.
                frm.cmbDot.SelectedValue = ids(0)
                frm.btnTongHop.PerformClick()
                ' Exactly one row: TK1's registration with its advisor code and credit class name.
                ' TK2's cancelled registration does not appear.
                Dim row = CType(frm.grcDanhSach.DataSource, DataTable).Rows.Cast(Of DataRow)().Single()
                Assert.Equal({"TK-CV", "TK1", "TK-HP1"}, {row("Ma_cb"), row("Ma_sv"), row("Ten_lop_hp")})
            End Using
        Finally
            Connect.Execute("DELETE FROM SYS_NguoiDungCoVanHocTap WHERE UserName = N'TK-CV'")
            Connect.Execute("DELETE FROM PLAN_GiaoVien WHERE Ma_cb = N'TK-CV'")
            Connect.Execute("DELETE FROM MARK_MonHoc WHERE ID_mon = " & idMarkMon)
            DeleteRegistrations(ids)
        End Try
    End Sub

    <Fact>
    Public Sub ThongKeDangKy_TheoLopHanhChinh_ListsTheTickedClassesStudentsWithTheirRegistrations()
        Dim ids = NewRegistrations()
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThongKeDangKy_TheoLopHanhChinh()
                frm.Show()
                frm.cmbHoc_ky.SelectedValue = 1
                frm.cmbNam_hoc.SelectedValue = NamHoc
                frm.luDot.EditValue = ids(0)
                ' Below a programme node the tree goes three levels further down to the class.
                ' Taking the first child at each level relies on the fixture being the only branch
                ' under its programme.
                Dim heNode = frm.trvLop.trvLop.Nodes.Cast(Of TreeNode)().First(Function(n) CInt(n.Tag) = ids(6))
                ' This screen lists the classes whose node is ticked, not the selected node.
                heNode.Nodes(0).Nodes(0).Nodes(0).Checked = True
                frm.cmdThongKe.PerformClick()
                ' Sorted by student code, so TK1 comes first and TK2 second whatever order the
                ' query returns.
                Dim rows = CType(frm.grcDanhSach.DataSource, DataTable).Rows.Cast(Of DataRow)().OrderBy(Function(r) r("Ma_sv")).ToList()
                ' Both students are listed with the subject, the cancelled one included, because
                ' the list covers every student of the ticked class.
                Assert.Equal({"TK1:Môn thống kê", "TK2:Môn thống kê"}, rows.Select(Function(r) r("Ma_sv") & ":" & r("Ten_mon").ToString()))
                ' TK2's row keeps its cancellation flag, so cancelled registrations stay visible
                ' in this list.
                Assert.True(CBool(rows(1)("Huy_dang_ky")))
            End Using
        Finally
            DeleteRegistrations(ids)
        End Try
    End Sub

    <Fact>
    Public Sub TongHopHocLaiCaiThien_CountsTheRetakeAndImprovementRequestsOfThePeriod()
        ' This test does not use NewRegistrations. It makes a yearly plan row, round 2 of term 1
        ' in NamHoc, and its own subject.
        Dim idKh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & NamHoc & "')")
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay) VALUES (1, N'" & NamHoc & "', 2, '" & Year & "-08-01', '" & Year & "-08-20')")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TK02', N'Môn học lại')")
        ' Two retake requests (IsHocLai 1) and one improvement request (0) for one subject and
        ' period. TK3 has no student row here yet is still counted, giving 2 + 1 = 3.
        Connect.Execute("INSERT INTO STU_HocLaiCaiThien (ID_sv, ID_mon, Ky_dang_ky, IsHocLai) VALUES (N'TK1', " & idMon & ", " & ky & ", 1), (N'TK2', " & idMon & ", " & ky & ", 1), (N'TK3', " & idMon & ", " & ky & ", 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_TongHopHocLaiCaiThien()
                frm.Show()
                frm.luHocKy.EditValue = 1
                ' This screen's year lookup also takes the integer start year.
                frm.luNamHoc.EditValue = Year
                frm.luDot.EditValue = ky
                frm.btnTongHop.PerformClick()
                Dim row = CType(frm.grcDanhSach.DataSource, DataTable).Rows.Cast(Of DataRow)().Single()
                ' Expected in column order: 2 retakes, 1 improvement, 3 in total.
                Assert.Equal({2, 1, 3}, {CInt(row("Hoc_lai")), CInt(row("Hoc_cai_thien")), CInt(row("Tong_dang_ky"))})
            End Using
        Finally
            Connect.Execute("DELETE FROM STU_HocLaiCaiThien WHERE Ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky)
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & idKh)
        End Try
    End Sub

    <Fact>
    Public Sub ThongKeDangKy_CoVanHocTap_CountsEachAdvisorsStudentsByApproval_AndListsTheApproved()
        Dim ids = NewRegistrations()
        ' Only TK1's registration is marked approved.
        Connect.Execute("UPDATE STU_DanhSachLopTinChi SET Duyet = 1 WHERE ID_sv = N'TK1'")
        ' The user row supplies the advisor's FullName; its UserName is the name both students are
        ' linked to below.
        Connect.Execute("INSERT INTO SYS_NguoiDung (UserID, UserName, FullName) VALUES (N'00000000-0000-0000-0000-0000000000f2', N'TK-CV', N'Cố vấn thử')")
        Connect.Execute("INSERT INTO SYS_NguoiDungCoVanHocTap (Ma_sv, UserName) VALUES (N'TK1', N'TK-CV'), (N'TK2', N'TK-CV')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThongKeDangKy_CoVanHocTap(), answer As New Dialogs()
                frm.Show()
                frm.cmbHoc_ky.SelectedValue = 1
                frm.cmbNam_hoc.SelectedValue = NamHoc
                ' The per-advisor summary needs no tree selection. It shows one row for the
                ' advisor and class, with 2 students, 1 approved and 0 unapproved, so TK2's
                ' cancelled registration is counted in neither column.
                frm.mnuCovanPheduyet.PerformClick()
                Dim row = CType(frm.fg.DataSource, DataTable).Rows.Cast(Of DataRow)().Single()
                Assert.Equal({"Cố vấn thử", "TK-LOP", "2", "1", "0"}, {row("FullName"), row("Ten_lop_hc"), row("So_sv_covan").ToString(), row("So_sv_duyet").ToString(), row("So_sv_chua_duyet").ToString()})
                Dim tree = frm.trvLop.trvLop
                tree.SelectedNode = tree.Nodes.Cast(Of TreeNode)().First(Function(n) CInt(n.Tag) = ids(6))
                ' The approved list needs the programme node selected. It must show only TK1, with
                ' the credit class name in Lop_tin_chi.
                frm.mnuSinhvienDaPheduyet.PerformClick()
                Dim approved = CType(frm.fg.DataSource, DataTable).Rows.Cast(Of DataRow)().Single()
                Assert.Equal({"TK1", "TK-HP1"}, {approved("Ma_sv"), approved("Lop_tin_chi")})
                ' Neither menu may have shown a message.
                Assert.Empty(answer.Seen)
            End Using
        Finally
            Connect.Execute("DELETE FROM SYS_NguoiDungCoVanHocTap WHERE UserName = N'TK-CV'")
            Connect.Execute("DELETE FROM SYS_NguoiDung WHERE UserName = N'TK-CV'")
            DeleteRegistrations(ids)
        End Try
    End Sub

    <Fact>
    Public Sub ThongKeDangKy_TinChiDuBao_CountsTheRegisteredStudentsPerSubject_AndPrintsThem()
        Dim ids = NewRegistrations()
        ' A title row for the printed report, removed by its id in Finally.
        Dim idTieuDe = NewId("INSERT INTO SYS_BaoCaoTieuDe (Tieu_de_ten_bo, Tieu_de_Ten_truong) VALUES (N'Bộ thử', N'Trường thử')")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThongKeDangKy_TinChiDuBao()
                frm.Show()
                frm.cmbHoc_ky.SelectedValue = 1
                frm.cmbNam_hoc.SelectedValue = NamHoc
                Dim tree = frm.trvLop.trvLop
                tree.SelectedNode = tree.Nodes.Cast(Of TreeNode)().First(Function(n) CInt(n.Tag) = ids(6))
                frm.cmdTongHop.PerformClick()
                Dim row = CType(frm.grdLopTinChi.DataSource, DataView).Cast(Of DataRowView)().Single()
                ' So_sv is 1: TK1's registration is counted and TK2's cancelled one is not.
                Assert.Equal({"TK01", "1"}, {row("Ky_hieu"), row("So_sv").ToString()})
                Using reader As New PreviewReader()
                    frm.cmdPrint.PerformClick()
                    Assert.Contains("Môn thống kê", reader.Texts)
                End Using
            End Using
        Finally
            Connect.Execute("DELETE FROM SYS_BaoCaoTieuDe WHERE ID = " & idTieuDe)
            DeleteRegistrations(ids)
        End Try
    End Sub

    <Fact>
    Public Sub TaoLopTinChi_ThongKe_PlansTheSubjectsWeeks_AndAssignsAClassToThePlan()
        Dim ids = NewRegistrations()
        ' Term 1 of the plan runs from week 1 to week 2. The two week rows of the yearly plan are
        ' the values offered by the week combos.
        Dim idKh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & NamHoc & "')")
        Connect.Execute("INSERT INTO PLAN_KeHoachKy (Hoc_ky, Nam_hoc, Tu_tuan, Den_tuan) VALUES (1, N'" & NamHoc & "', 1, 2)")
        Dim w1 = NewId("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & idKh & ", 1, '" & Year & "-09-04', '" & Year & "-09-10')")
        Dim w2 = NewId("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & idKh & ", 2, '" & Year & "-09-11', '" & Year & "-09-17')")
        ' The major gets a new programme row, which Finally finds again through the major before
        ' DeleteRegistrations removes it.
        Connect.Execute("UPDATE dmChuyenNganh SET ID_nganh = " & NewId("INSERT INTO dmNganh (Ten_nganh) VALUES (N'Ngành thống kê')") & " WHERE ID_chuyen_nganh = " & ids(7))
        ' A forecast row for the fixture class and subject: 2 students in the first programme, all
        ' 2 eligible, and 2 in total.
        Connect.Execute("INSERT INTO PLAN_THONGKE_SOLIEU_DUBAO_LOPHANHCHINH (ID_lop, ID_mon, Hoc_ky, Nam_hoc, Khoa_hoc, So_sv_nganh1, So_sv_hoc_lai_nganh1, So_sv_du_dieu_kien_hoc_nganh1, So_sv_nganh2, So_sv_hoc_lai_nganh2, So_sv_du_dieu_kien_hoc_nganh2, Tong_so, Dung_ky) VALUES (" & ids(4) & ", " & ids(1) & ", 1, N'" & NamHoc & "', 45, 2, 0, 2, 0, 0, 0, 2, 1)")
        Try
            Assert.True(Program.SignIn("admin"))
            ' ShowDialog blocks this method, so the timer does the work. On each tick it closes
            ' any other modal window. On the first tick where the screen is visible, it posts the
            ' inputs and clicks.
            Using frm As New lorlaVia_TaoLopTinChi_ThongKe(), t As New Timer With {.Interval = 50}
                ' Stops the steps from being posted twice, because the timer keeps ticking until
                ' it is disposed.
                Dim started As Boolean = False
                AddHandler t.Tick, Sub()
                                       ' Closing other modal windows lets a posted click that
                                       ' opens one return and continue with the next step.
                                       For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso x IsNot frm).ToList()
                                           f.Close()
                                       Next
                                       If started OrElse Not frm.Visible Then Return
                                       started = True
                                       ' BeginInvoke queues the steps so they run from the
                                       ' screen's message loop after the tick handler has
                                       ' returned.
                                       frm.BeginInvoke(Sub()
                                                           frm.cmbTu_tuan.SelectedValue = w1
                                                           frm.cmbDen_tuan.SelectedValue = w2
                                                           frm.txtSo_tiet_tuan.Text = "3"
                                                           frm.txtSo_lop_tc.Text = "1"
                                                           ' Plans the subject from week w1 to week w2 at 3
                                                           ' periods a week with one credit class; the list of
                                                           ' classes to assign is then bound to the grid.
                                                           frm.cndCapNhat.PerformClick()
                                                           ' The first class in the bound list is ticked and
                                                           ' then added to the plan.
                                                           CType(frm.grvDanhSachLop.DataSource, DataView)(0)("Chon") = True
                                                           frm.btnAdd.PerformClick()
                                                           ' Closing the screen ends ShowDialog, so the test
                                                           ' goes on to check the database.
                                                           frm.Close()
                                                       End Sub)
                                   End Sub
                t.Start()
                ' The subject id, 3, 30, 1 and NamHoc are passed; the next test stores the same
                ' numbers as So_hoc_trinh, Ly_thuyet and Hoc_ky in its plan rows.
                frm.ShowDialog(ids(1), 3, 30, 1, NamHoc)
            End Using
            ' The LEFT JOIN keeps the plan row even when no class is assigned. A null ID_lop then
            ' makes CInt throw instead of the row vanishing.
            Dim plan = Connect.SelectTable("SELECT p.ID_kh_tu_tuan, p.So_lop_tc, c.ID_lop FROM PLAN_THONGKE_SOLIEU_DUBAO_KEHOACH_MONTINCHI p LEFT JOIN PLAN_THONGKE_SOLIEU_DUBAO_LOPHANHCHINH_DACHON c ON c.ID_kh_lop_tc = p.ID_kh_lop_tc WHERE p.ID_mon = " & ids(1))
            ' Expected: the plan starts at week w1, holds 1 credit class, and has the fixture
            ' class assigned.
            Assert.Equal({w1, 1, ids(4)}, plan.Rows.Cast(Of DataRow)().Single().ItemArray.Select(Function(v) CInt(v)))
        Finally
            ' Assignments are deleted before the forecast rows and the plans they refer to.
            Connect.Execute("DELETE FROM PLAN_THONGKE_SOLIEU_DUBAO_LOPHANHCHINH_DACHON WHERE ID_lop = " & ids(4))
            Connect.Execute("DELETE FROM PLAN_THONGKE_SOLIEU_DUBAO_LOPHANHCHINH WHERE ID_lop = " & ids(4))
            Connect.Execute("DELETE FROM PLAN_THONGKE_SOLIEU_DUBAO_KEHOACH_MONTINCHI WHERE ID_mon = " & ids(1))
            ' The programme is found through the major, so this runs before DeleteRegistrations
            ' removes the major.
            Connect.Execute("DELETE FROM dmNganh WHERE ID_nganh IN (SELECT ID_nganh FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & ids(7) & ")")
            Connect.Execute("DELETE FROM PLAN_KeHoachTuan WHERE ID_kh = " & idKh)
            Connect.Execute("DELETE FROM PLAN_KeHoachKy WHERE Nam_hoc = N'" & NamHoc & "'")
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & idKh)
            DeleteRegistrations(ids)
        End Try
    End Sub

    <Fact>
    Public Sub TaoLopTinChi_ThongKe_RebuildingAClassDetailPlan_DropsTheWeeksOutsideThePlannedRange()
        Dim ids = NewRegistrations()
        Dim idKh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & NamHoc & "')")
        ' Term 1 here runs from week 1 to week 3, one week beyond the plan stored below.
        Connect.Execute("INSERT INTO PLAN_KeHoachKy (Hoc_ky, Nam_hoc, Tu_tuan, Den_tuan) VALUES (1, N'" & NamHoc & "', 1, 3)")
        Dim w1 = NewId("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & idKh & ", 1, '" & Year & "-09-04', '" & Year & "-09-10')")
        Dim w2 = NewId("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & idKh & ", 2, '" & Year & "-09-11', '" & Year & "-09-17')")
        Dim w3 = NewId("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & idKh & ", 3, '" & Year & "-09-18', '" & Year & "-09-24')")
        Connect.Execute("UPDATE dmChuyenNganh SET ID_nganh = " & NewId("INSERT INTO dmNganh (Ten_nganh) VALUES (N'Ngành thống kê')") & " WHERE ID_chuyen_nganh = " & ids(7))
        ' A saved plan from week w1 to week w2 at 3 periods a week, with one credit class.
        Dim idPlan = NewId("INSERT INTO PLAN_THONGKE_SOLIEU_DUBAO_KEHOACH_MONTINCHI (ID_kh_tu_tuan, ID_kh_den_tuan, So_tiet_tuan, So_lop_tc, Hoc_ky, Nam_hoc, ID_mon, So_hoc_trinh, Ly_thuyet) VALUES (" & w1 & ", " & w2 & ", 3, 1, 1, N'" & NamHoc & "', " & ids(1) & ", 3, 30)")
        Connect.Execute("INSERT INTO PLAN_THONGKE_SOLIEU_DUBAO_LOPHANHCHINH_DACHON (ID_lop, ID_kh_lop_tc, So_sv_nganh1, So_sv_hoc_lai_nganh1, So_sv_du_dieu_kien_hoc_nganh1, So_sv_nganh2, So_sv_hoc_lai_nganh2, So_sv_du_dieu_kien_hoc_nganh2, Tong_so, Dung_ky) VALUES (" & ids(4) & ", " & idPlan & ", 2, 0, 2, 0, 0, 0, 2, 1)")
        ' The subject's plan for the class, whose detail rows are the ones the screen rebuilds.
        Dim idKhMon = NewId("INSERT INTO PLAN_KeHoachMon (Hoc_ky, Nam_hoc, ID_lop, ID_mon, Ly_thuyet, So_hoc_trinh) VALUES (1, N'" & NamHoc & "', " & ids(4) & ", " & ids(1) & ", 30, 3)")
        ' Weeks w1, w2 and w3 each start with 2 theory periods. After the rebuild only w1 and w2
        ' should remain, each with 3.
        For Each w In {w1, w2, w3}
            Connect.Execute("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_tuan, ID_kh_mon, So_tiet_ly_thuyet) VALUES (" & w & ", " & idKhMon & ", 2)")
        Next
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_TaoLopTinChi_ThongKe(), t As New Timer With {.Interval = 50}
                Dim started As Boolean = False
                AddHandler t.Tick, Sub()
                                       For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso x IsNot frm).ToList()
                                           f.Close()
                                       Next
                                       If started OrElse Not frm.Visible Then Return
                                       started = True
                                       frm.BeginInvoke(Sub()
                                                           ' Only the detail-plan button is clicked; the saved
                                                           ' plan supplies its week range and periods.
                                                           frm.cmdKeHoach_ChiTiet.PerformClick()
                                                           frm.Close()
                                                       End Sub)
                                   End Sub
                t.Start()
                frm.ShowDialog(ids(1), 3, 30, 1, NamHoc)
            End Using
            Dim weeks = Connect.SelectTable("SELECT ID_kh_tuan, So_tiet_ly_thuyet FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & idKhMon & " ORDER BY ID_kh_tuan")
            ' Rows in week order: w1 and w2 with 3 periods each, and w3, outside the planned
            ' range, removed.
            Assert.Equal({w1 & ":3", w2 & ":3"}, weeks.Rows.Cast(Of DataRow)().Select(Function(r) r(0) & ":" & r(1)))
        Finally
            Connect.Execute("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = " & idKhMon)
            Connect.Execute("DELETE FROM PLAN_KeHoachMon WHERE ID_mon = " & ids(1))
            Connect.Execute("DELETE FROM PLAN_THONGKE_SOLIEU_DUBAO_LOPHANHCHINH_DACHON WHERE ID_lop = " & ids(4))
            Connect.Execute("DELETE FROM PLAN_THONGKE_SOLIEU_DUBAO_KEHOACH_MONTINCHI WHERE ID_mon = " & ids(1))
            Connect.Execute("DELETE FROM dmNganh WHERE ID_nganh IN (SELECT ID_nganh FROM dmChuyenNganh WHERE ID_chuyen_nganh = " & ids(7) & ")")
            Connect.Execute("DELETE FROM PLAN_KeHoachTuan WHERE ID_kh = " & idKh)
            Connect.Execute("DELETE FROM PLAN_KeHoachKy WHERE Nam_hoc = N'" & NamHoc & "'")
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & idKh)
            DeleteRegistrations(ids)
        End Try
    End Sub

    <Fact>
    Public Sub ThongKeHocLai_caiThien_MoLop_CountsTheStudentsToRetakeEachCurriculumSubject()
        Dim ids = NewRegistrations()
        Dim idKh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & NamHoc & "')")
        ' The period gets weeks 1 to 15 and Khoa_xep_TKB 1.
        Connect.Execute("UPDATE PLAN_HocKyDangKy_TC SET Khoa_xep_TKB = 1, Tu_tuan = 1, Den_tuan = 15 WHERE Ky_dang_ky = " & ids(0))
        ' The class and the curriculum detail share the id 9902, which places the subject in term
        ' 1 of the class's curriculum.
        Connect.Execute("UPDATE STU_Lop SET ID_dt = 9902 WHERE ID_lop = " & ids(4))
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, So_hoc_trinh) VALUES (9902, " & ids(1) & ", 1, 3)")
        ' TK1's single mark record for the subject, with a first-sitting TBCMH of 3.5; the total
        ' counted below is 1.
        Dim idDiem = NewId("INSERT INTO MARK_Diem_TC (ID_sv, ID_mon, ID_dt) VALUES (N'TK1', " & ids(1) & ", 9902)")
        Connect.Execute("INSERT INTO MARK_DiemThi_TC (ID_diem, TBCMH, Lan_thi) VALUES (" & idDiem & ", 3.5, 1)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThongKeHocLai_caiThien_MoLop(), answer As New Dialogs()
                frm.Show()
                frm.luDot.EditValue = ids(0)
                frm.cmbID_he.SelectedValue = ids(6)
                ' The cohort range is 45 to 45, the fixture class's cohort.
                frm.cmbTu_khoa.SelectedValue = 45
                frm.cmbDen_khoa.SelectedValue = 45
                frm.cmdTongHop.PerformClick()
                ' The success message must be among the texts shown after the count.
                Assert.Contains(answer.Seen, Function(s) s.Contains("Thống kê thành công"))
                Dim row = CType(frm.grcDanhSachHocPhan.DataSource, DataView).Cast(Of DataRowView)().Single()
                Assert.Equal({"TK01", "1"}, {row("Ky_hieu"), row("Tong_so_sinhvien").ToString()})
                ' the count is saved, the number of classes to open is changed in the list, and the count is saved again
                frm.cmdLuu_Duyet.PerformClick()
                ' Changing So_lop_mo in the bound row makes the second save write 3.
                row("So_lop_mo") = 3
                frm.cmdLuu_Duyet.PerformClick()
                ' Each of the two saves must report success.
                Assert.Equal(2, answer.Seen.Where(Function(s) s.Contains("Cập nhật thành công")).Count())
            End Using
            ' Read from the database after the form is gone, so the value must have been stored,
            ' not just shown.
            Assert.Equal("3", Connect.ExecuteScalar("SELECT So_lop_mo FROM PLAN_ThongKe_HocLaiCaiThien_TheoCoSo WHERE ID_ky_dang_ky = " & ids(0) & " AND ID_mon = " & ids(1)).ToString())
        Finally
            ' Detail rows are deleted before the summary rows of the same period.
            Connect.Execute("DELETE FROM PLAN_ThongKe_HocLaiCaiThien_TheoCoSo_SUB WHERE ID_ky_dang_ky = " & ids(0))
            Connect.Execute("DELETE FROM PLAN_ThongKe_HocLaiCaiThien_TheoCoSo WHERE ID_ky_dang_ky = " & ids(0))
            Connect.Execute("DELETE FROM MARK_DiemThi_TC WHERE ID_diem = " & idDiem)
            Connect.Execute("DELETE FROM MARK_Diem_TC WHERE ID_diem = " & idDiem)
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = 9902")
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & idKh)
            DeleteRegistrations(ids)
        End Try
    End Sub

    <Fact>
    Public Sub ThongKeDuBaoDangKy_CountsTheTickedClassStudentsDueForEachSubjectOfTheTerm()
        Dim ids = NewRegistrations()
        Dim idKh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & NamHoc & "')")
        ' The class gets curriculum id 9903 and Nien_khoa starting at Year. The subject of
        ' curriculum term 1 is then due in term 1 of NamHoc.
        Connect.Execute("UPDATE STU_Lop SET ID_dt = 9903, Nien_khoa = N'" & NamHoc & "' WHERE ID_lop = " & ids(4))
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, So_hoc_trinh) VALUES (9903, " & ids(1) & ", 1, 3)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThongKeDuBaoDangKy(), answer As New Dialogs()
                frm.Show()
                frm.luDot.EditValue = ids(0)
                frm.luID_he.EditValue = ids(6)
                ' The lookup's first row is selected in its view before its value is set to the
                ' fixture class's name.
                frm.luID_lop.Properties.View.SelectRow(0)
                frm.luID_lop.EditValue = "TK-LOP"
                frm.cmdThongKe.PerformClick()
                Dim row = CType(frm.grcDanhSach.DataSource, DataTable).Rows.Cast(Of DataRow)().Single()
                ' Both students are on schedule (2) and neither retakes (0), because neither has a
                ' mark record.
                Assert.Equal({"TK01", "2", "0"}, {row("Ky_hieu"), row("Dung_tien_do").ToString(), row("Hoc_lai").ToString()})
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = 9903")
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & idKh)
            DeleteRegistrations(ids)
        End Try
    End Sub

    <Fact>
    Public Sub ThongKe_SoLieu_DuBao_SavesTheForecastPerCohort_AndTheListShowsAndLocksIt()
        Dim ids = NewRegistrations()
        ' The subject gets a department under the fixture faculty.
        Dim idBm = NewId("INSERT INTO dmBoMon (Bo_mon, ID_khoa) VALUES (N'Bộ môn thống kê', " & ids(5) & ")")
        Connect.Execute("UPDATE dmMonHoc SET ID_bm = " & idBm & " WHERE ID_mon = " & ids(1))
        ' The class gets curriculum id 9904, NamHoc as its Nien_khoa and Lop_chuyen_nganh 1.
        Connect.Execute("UPDATE STU_Lop SET ID_dt = 9904, Nien_khoa = N'" & NamHoc & "', Lop_chuyen_nganh = 1 WHERE ID_lop = " & ids(4))
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, So_hoc_trinh, Ly_thuyet, Thuc_hanh) VALUES (9904, " & ids(1) & ", 1, 3, 30, 15)")
        ' An early-registration rule for the programme and round 1 of term 1 in NamHoc; the round
        ' list comes from it.
        Dim rule = NewId("INSERT INTO PLAN_QUYDINH_HOCSOM (ID_he, Hoc_ky, Nam_hoc, Dot_dang_ky) VALUES (" & ids(6) & ", 1, N'" & NamHoc & "', 1)")
        ' Both forecast screens have the same six combos, and pick sets them in one fixed order
        ' because each screen reads its lists as selections change.
        Dim pick = Sub(he As ComboBox, nam As ComboBox, ky As ComboBox, dot As ComboBox, tu As ComboBox, den As ComboBox)
                       ' the only level is chosen as the screen opens: the cohorts are read when it is chosen again
                       he.SelectedIndex = -1
                       he.SelectedValue = ids(6)
                       nam.SelectedValue = Year
                       ' Term 2 and then term 1, so the change to 1 raises a selection change even
                       ' if the screen opened on term 1.
                       ky.SelectedValue = 2
                       ky.SelectedValue = 1
                       ' the level chosen again after the term lists the rounds of its early-registration rule
                       he.SelectedIndex = -1
                       he.SelectedValue = ids(6)
                       dot.SelectedValue = ids(0)
                       ' The cohort range is 45 to 45, the fixture class's cohort.
                       tu.SelectedValue = 45
                       den.SelectedValue = 45
                   End Sub
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThongKe_SoLieu_DuBao(), answer As New Dialogs()
                frm.Show()
                pick(frm.cmbID_he, frm.cmbNam_hoc, frm.cmbHoc_ky, frm.cmbDot_dang_ky, frm.cmbTu_khoa, frm.cmbDen_khoa)
                frm.cmdThongKe.PerformClick()
                ' with a period chosen, each caption after "Tổng số" stays over its own column
                Assert.Equal({"Số học vượt", "Số lớp sinh hoạt", "Số giảng viên"}, {frm.fg(3, "So_sv_hoc_vuot"), frm.fg(3, "So_lop_sinh_hoat"), frm.fg(3, "So_giang_vien")})
                ' The save writes the forecast figures to PLAN_ThongKeSoLieuDuBao_Duỵet, which is
                ' read back next.
                frm.cmdChotSoLieu.PerformClick()
                ' both students are due and unregistered; classes to open = the one administrative class (the screen's default)
                Dim row = Connect.SelectTable("SELECT Khoa_hoc, So_tin_chi, so_sv_ctdt, so_sv_chua_dk, So_lop_dukien_mo FROM PLAN_ThongKeSoLieuDuBao_Duỵet WHERE Ky_dang_ky = " & ids(0)).Rows.Cast(Of DataRow)().Single()
                Assert.Equal({"45", "3", "2", "2", "1"}, row.ItemArray.Select(Function(v) v.ToString()).ToArray())
            End Using
            ' The list screen reads what the first screen saved, so it is opened after the first
            ' has been disposed.
            Using frm As New lorlaVia_ThongKe_SoLieu_DuBao_DanhSach(), answer As New Dialogs()
                frm.Show()
                pick(frm.cmbID_he, frm.cmbNam_hoc, frm.cmbHoc_ky, frm.cmbDot_dang_ky, frm.cmbTu_khoa, frm.cmbDen_khoa)
                frm.cmdVIEW.PerformClick()
                Dim row = CType(frm.fg.DataSource, DataView).Cast(Of DataRowView)().Single()
                ' The saved count is shown under a column named after the cohort, here 45 followed
                ' by _so_sv_ctdt.
                Assert.Equal({"TK01", "2", "2"}, {row("Ky_hieu"), row("Tong_so").ToString(), row("45_so_sv_ctdt").ToString()})
                frm.cmdChotSoLieu.PerformClick()
                ' Locking must set Lock on the saved row of the period.
                Assert.True(CBool(Connect.ExecuteScalar("SELECT Lock FROM PLAN_ThongKeSoLieuDuBao_Duỵet WHERE Ky_dang_ky = " & ids(0))))
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_ThongKeSoLieuDuBao_Duỵet WHERE Ky_dang_ky = " & ids(0))
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = 9904")
            Connect.Execute("DELETE FROM PLAN_QUYDINH_HOCSOM WHERE ID = " & rule)
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & idBm)
            DeleteRegistrations(ids)
        End Try
    End Sub

    ' 510's early-registration count ("Thống kê đăng ký sớm") counts only the registrations of the round chosen, not those of
    ' another open round; saving ("Chốt số liệu") these figures, which lack the forecast columns, tells the user it failed.
    <Fact>
    Public Sub ThongKe_SoLieu_DuBao_EarlyRegistrationCountsTheChosenRound_AndAFailedSaveIsShown()
        Dim ids = NewRegistrations()
        ' Both rounds of term 1 get Chon_dang_ky 1: round 2 at its insert and round 1 by the
        ' update that follows.
        Connect.Execute("UPDATE STU_Lop SET Lop_chuyen_nganh = 1 WHERE ID_lop = " & ids(4))
        Dim ky2 = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay, Chon_dang_ky) VALUES (1, N'" & NamHoc & "', 2, '" & Year & "-08-21', '" & Year & "-08-30', 1)")
        Connect.Execute("UPDATE PLAN_HocKyDangKy_TC SET Chon_dang_ky = 1 WHERE Ky_dang_ky = " & ids(0))
        Dim monTc2 = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky, So_tin_chi) VALUES (" & ids(1) & ", " & ky2 & ", 3)")
        Dim lopTc2 = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, Huy_lop, ID_lop_lt) VALUES (" & monTc2 & ", N'TK-HP2', 0, 0)")
        ' TK2 registers only in round 2, so the early count for round 1 must be 1 (TK1), not 2.
        Connect.Execute("INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Huy_dang_ky, Ly_do, Ngay_dang_ky) VALUES (N'TK2', " & lopTc2 & ", 0, N'', GETDATE())")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThongKe_SoLieu_DuBao(), answer As New Dialogs()
                frm.Show()
                frm.cmbID_he.SelectedIndex = -1
                frm.cmbID_he.SelectedValue = ids(6)
                frm.cmbNam_hoc.SelectedValue = Year
                frm.cmbHoc_ky.SelectedValue = 2
                frm.cmbHoc_ky.SelectedValue = 1
                frm.cmbDot_dang_ky.SelectedValue = ids(0)
                frm.cmbTu_khoa.SelectedValue = 45
                frm.cmbDen_khoa.SelectedValue = 45
                frm.cmdThongKe_DangKy_som.PerformClick()
                Dim row = CType(frm.fg.DataSource, DataView).Cast(Of DataRowView)().Single()
                Assert.Equal({"TK01", "1"}, {row("Ky_hieu"), row("Tong_so").ToString()})
                ' The count itself must show no message.
                Assert.Empty(answer.Seen)
                frm.cmdChotSoLieu.PerformClick()
                ' At least one message must be shown when these figures are saved.
                Assert.NotEmpty(answer.Seen)
            End Using
        Finally
            Connect.Execute("DELETE FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = " & lopTc2)
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & lopTc2)
            Connect.Execute("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & monTc2)
            Connect.Execute("DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky2)
            DeleteRegistrations(ids)
        End Try
    End Sub

    ' (dialog lorlaVia_MucDoTrungPhong, from 514's chart button) the share of a subject's retake students whose class has a
    ' session at each period, counting only sessions inside the weeks picked: 12 of 40 in weeks 1-5 is 30 %. A class whose
    ' list holds an ID that only starts with the class's (weeks 1-5 on day 1) is not the class's.
    <Fact>
    Public Sub MucDoTrungPhong_ShowsThePercentOfStudentsWithASessionInThePickedWeeks()
        Dim ids = NewRegistrations()
        ' ID_lops of the fixture credit class holds the class id as text.
        Connect.Execute("UPDATE PLAN_LopTinChi_TC SET ID_lops = N'" & ids(4) & "' WHERE ID_lop_tc = " & ids(3))
        ' A second credit class whose ID_lops is the class id followed by 1: for a class id of 17
        ' it holds 171, text that starts with 17. It must not be counted as the class's.
        Dim other = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, ID_lops, STT_lop, Huy_lop) VALUES (" & ids(2) & ", N'TK-KHAC', N'" & ids(4) & "1', 2, 0)")
        ' Sessions: the fixture credit class has Thu 0 in weeks 1-5 and Thu 1 in weeks 10-15; the
        ' other class has Thu 1 in weeks 1-5.
        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, Thu, Tiet, So_tiet, Tu_tuan, Den_tuan) VALUES (" & ids(3) & ", 0, 0, 3, 1, 5), (" & ids(3) & ", 1, 0, 3, 10, 15), (" & other & ", 1, 0, 3, 1, 5)")
        ' 40 students in total for the subject and period, 12 of them retakes from the fixture
        ' class.
        Connect.Execute("INSERT INTO PLAN_ThongKe_HocLaiCaiThien_TheoCoSo (ID_ky_dang_ky, ID_mon, Tong_so_sinhvien) VALUES (" & ids(0) & ", " & ids(1) & ", 40)")
        Connect.Execute("INSERT INTO PLAN_ThongKe_HocLaiCaiThien_TheoCoSo_SUB (ID_ky_dang_ky, ID_mon, ID_lop, So_sinh_vien_HL_N1, So_sinh_vien_HL_N2, So_sinh_vien_CaiThien1, So_sinh_vien_CaiThien2) VALUES (" & ids(0) & ", " & ids(1) & ", " & ids(4) & ", 12, 0, 0, 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_MucDoTrungPhong(ids(1), ids(0), "Môn thống kê"), answer As New Dialogs()
                frm.Show()
                frm.cmbHoc_ky.SelectedValue = 1
                frm.cmbNam_hoc.SelectedValue = NamHoc
                ' The round combo is set by its text.
                frm.cmbDot.Text = "1"
                frm.txtTu_tuan.Value = 1
                frm.txtDen_tuan.Value = 5
                frm.btnTai.PerformClick()
                Dim first = CType(frm.grcDanhSach.DataSource, DataTable).Rows(0)
                ' The Thu 0 session in weeks 1-5 gives 12 / 40 = 30 %. The class's Thu 1 session
                ' lies in weeks 10-15 and the other class's Thu 1 session is not counted, so T_1
                ' is 0 %.
                Assert.Equal({"30 %", "0 %"}, {first("T_0"), first("T_1")})
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_ThongKe_HocLaiCaiThien_TheoCoSo_SUB WHERE ID_ky_dang_ky = " & ids(0))
            Connect.Execute("DELETE FROM PLAN_ThongKe_HocLaiCaiThien_TheoCoSo WHERE ID_ky_dang_ky = " & ids(0))
            Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc IN (" & ids(3) & ", " & other & ")")
            Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & other)
            DeleteRegistrations(ids)
        End Try
    End Sub
    ' 511 (the saved forecast list): a search keeps the list bound to its rows, so locking the figures after a search locks
    ' the subjects found.
    <Fact>
    Public Sub ThongKe_SoLieu_DuBao_DanhSach_LocksTheSubjectsFoundBySearch()
        Dim ids = NewRegistrations()
        Dim idBm = NewId("INSERT INTO dmBoMon (Bo_mon, ID_khoa) VALUES (N'Bộ môn thống kê', " & ids(5) & ")")
        Connect.Execute("UPDATE dmMonHoc SET ID_bm = " & idBm & " WHERE ID_mon = " & ids(1))
        Connect.Execute("UPDATE STU_Lop SET Nien_khoa = N'" & NamHoc & "', Lop_chuyen_nganh = 1 WHERE ID_lop = " & ids(4))
        ' A saved, unlocked row (Lock 0) for the period and subject.
        Connect.Execute("INSERT INTO PLAN_ThongKeSoLieuDuBao_Duỵet (Ky_dang_ky, ID_mon, So_tin_chi, Khoa_hoc, so_sv_ctdt, so_sv_chua_dk, Lock) VALUES (" & ids(0) & ", " & ids(1) & ", 3, 45, 2, 2, 0)")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThongKe_SoLieu_DuBao_DanhSach(), answer As New Dialogs()
                frm.Show()
                frm.cmbID_he.SelectedIndex = -1
                frm.cmbID_he.SelectedValue = ids(6)
                frm.cmbNam_hoc.SelectedValue = Year
                frm.cmbHoc_ky.SelectedValue = 2
                frm.cmbHoc_ky.SelectedValue = 1
                frm.cmbDot_dang_ky.SelectedValue = ids(0)
                frm.cmbTu_khoa.SelectedValue = 45
                frm.cmbDen_khoa.SelectedValue = 45
                frm.cmdVIEW.PerformClick()
                ' The search text TK matches the subject code TK01.
                frm.txtSearch.Text = "TK"
                frm.btnSearch.PerformClick()
                frm.cmdChotSoLieu.PerformClick()
                ' Lock must now be set on the saved row.
                Assert.True(CBool(Connect.ExecuteScalar("SELECT Lock FROM PLAN_ThongKeSoLieuDuBao_Duỵet WHERE Ky_dang_ky = " & ids(0))))
            End Using
        Finally
            Connect.Execute("DELETE FROM PLAN_ThongKeSoLieuDuBao_Duỵet WHERE Ky_dang_ky = " & ids(0))
            Connect.Execute("DELETE FROM dmBoMon WHERE ID_bm = " & idBm)
            DeleteRegistrations(ids)
        End Try
    End Sub

    ' The class is a year further on, so the subject of term 1 lies behind it. TK1 failed it and passed it when taking it
    ' again (two mark records), TK2 failed it; TK1 also has two passing mark records of a subject of a later term.
    <Fact>
    Public Sub ThongKeDuBaoDangKy_CountsAsRetakesOnlyTheStudentsWhoseBestGradeIsAFail()
        Dim ids = NewRegistrations()
        Dim idKh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & NamHoc & "')")
        Dim idMon2 = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'TK02', N'Môn thống kê 2')")
        ' Nien_khoa runs from Year - 1 to Year + 3, one year earlier than in the forecast test
        ' above.
        Connect.Execute("UPDATE STU_Lop SET ID_dt = 9907, Nien_khoa = N'" & (Year - 1) & "-" & (Year + 3) & "' WHERE ID_lop = " & ids(4))
        ' In the curriculum, the fixture subject is in term 1 and a second subject in term 5.
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, So_hoc_trinh) VALUES (9907, " & ids(1) & ", 1, 3), (9907, " & idMon2 & ", 5, 2)")
        ' Each entry is student, subject and letter grade, and each makes one mark record with one
        ' first-sitting result.
        Dim marks = {"TK1|" & ids(1) & "|F", "TK1|" & ids(1) & "|B", "TK2|" & ids(1) & "|F", "TK1|" & idMon2 & "|A", "TK1|" & idMon2 & "|A"}
        ' ToList runs the inserts once, here. A deferred query would insert again each time it was
        ' enumerated, as by String.Join in Finally.
        Dim idDiems = marks.Select(Function(m)
                                       Dim p = m.Split("|"c)
                                       Dim idDiem = NewId("INSERT INTO MARK_Diem_TC (ID_sv, ID_mon, ID_dt) VALUES (N'" & p(0) & "', " & p(1) & ", 9907)")
                                       Connect.Execute("INSERT INTO MARK_DiemThi_TC (ID_diem, Diem_chu, Lan_thi) VALUES (" & idDiem & ", N'" & p(2) & "', 1)")
                                       Return idDiem
                                   End Function).ToList()
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThongKeDuBaoDangKy(), answer As New Dialogs()
                frm.Show()
                frm.luDot.EditValue = ids(0)
                frm.luID_he.EditValue = ids(6)
                frm.luID_lop.Properties.View.SelectRow(0)
                frm.luID_lop.EditValue = "TK-LOP"
                frm.cmdThongKe.PerformClick()
                Assert.Empty(answer.Seen)
                Dim row = CType(frm.grcDanhSach.DataSource, DataTable).Rows.Cast(Of DataRow)().Single()
                ' Dung_tien_do is 0. Hoc_lai is 1 because TK1's best grade for the subject, B, is
                ' a pass and only TK2 has nothing but F. The two A records of the later subject
                ' add nothing.
                Assert.Equal({"TK01", "0", "1"}, {row("Ky_hieu"), row("Dung_tien_do").ToString(), row("Hoc_lai").ToString()})
            End Using
        Finally
            ' Exam results are deleted before the mark records they belong to.
            Connect.Execute("DELETE FROM MARK_DiemThi_TC WHERE ID_diem IN (" & String.Join(",", idDiems) & ")")
            Connect.Execute("DELETE FROM MARK_Diem_TC WHERE ID_diem IN (" & String.Join(",", idDiems) & ")")
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = 9907")
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon2)
            Connect.Execute("DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & idKh)
            DeleteRegistrations(ids)
        End Try
    End Sub
End Class
