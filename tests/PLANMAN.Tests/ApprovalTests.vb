' Drives the approval screens against the database: a level's credit-class registrations are
' approved and withdrawn, second-major registrations are approved by tick, a make-up teaching
' request is approved and reopened, and a schedule-unlock request's log is shown before its
' approval is withdrawn. Registration seeds one chain: period, level, class, student, subject,
' credit class and an unapproved second-major registration. RemoveRegistration deletes that chain
' by its fixed names and keys in each test's Finally. Each test signs in as admin before opening a
' form, and Duyet reads the approval flag straight from the table after the screen has acted.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' Approval screens: registrations of a period's credit classes and make-up teaching requests are approved.
<Collection("Program")>
Public Class ApprovalTests
    ''' <summary>
    ''' Fixed student ID that Registration inserts and RemoveRegistration deletes by, so the
    ''' teardown needs no value returned from the setup.
    ''' </summary>
    Private Const Sv As String = "00000000-0000-0000-0000-0000000000a1"
    ''' <summary>
    ''' Years ahead of today, so the seeded school year, written "Year-(Year+1)", stays apart from
    ''' real periods; RemoveRegistration finds the period again by that same string.
    ''' </summary>
    Private Shared ReadOnly Year As Integer = Date.Today.Year + 4

    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ''' <summary>A student of a level's class registered (not yet approved, second major) in a credit class of a
    ''' term's period; returns the period, the level, the credit class and the registration.</summary>
    Private Shared Function Registration() As Integer()
        ' Term 2, round 1 of the far-off school year, with both dates inside that year's December.
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay) VALUES (2, N'" & Year & "-" & (Year + 1) & "', 1, '" & Year & "-12-01', '" & Year & "-12-20')")
        Dim he = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'Hệ duyệt')")
        Dim lop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, Khoa_hoc) VALUES (N'AP-LOP', " & he & ", 47)")
        Connect.Execute("INSERT INTO STU_HoSoSinhVien (ID_sv, Ma_sv, Ho_ten) VALUES (N'" & Sv & "', N'AP-SV1', N'Sinh viên duyệt')")
        Connect.Execute("INSERT INTO STU_DanhSach (ID_sv, ID_lop) VALUES (N'" & Sv & "', " & lop & ")")
        ' Puts the student on a second-major list, matching Chuyen_nganh2 = 1 on the registration
        ' below.
        Connect.Execute("INSERT INTO STU_DanhSachNganh2 (ID_sv, ID_dt) VALUES (N'" & Sv & "', 1)")
        ' The same subject ID 990001 goes into both subject catalogues, and RemoveRegistration
        ' deletes both by that ID.
        Connect.Execute("INSERT INTO dmMonHoc (ID_mon, Ten_mon, Ky_hieu) VALUES (990001, N'Môn duyệt', N'AP1')")
        Connect.Execute("INSERT INTO MARK_MonHoc (ID_mon, Ten_mon, Ky_hieu) VALUES (990001, N'Môn duyệt', N'AP1')")
        Dim montc = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky) VALUES (990001, " & ky & ")")
        Dim loptc = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp) VALUES (" & montc & ", N'AP-LHP')")
        ' Not approved and not cancelled (Duyet 0, Huy_dang_ky 0), so each approval test starts
        ' from an unapproved registration and can see the flag change.
        Dim reg = NewId("INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Duyet, Huy_dang_ky, Chuyen_nganh2) VALUES (N'" & Sv & "', " & loptc & ", 0, 0, 1)")
        ' Callers index this array: 0 is the period, 1 the level, 2 the credit class and 3 the
        ' registration.
        Return {ky, he, loptc, reg}
    End Function

    ''' <summary>
    ''' Deletes in one batch, dependents before the rows they point at: registrations and make-up
    ''' requests before credit classes, credit classes before their credit subject, student lists
    ''' before the student. Every statement keys on a fixed name or ID rather than on returned keys,
    ''' so it also clears a half-built chain when Registration throws partway, and any matching rows
    ''' left by an earlier failed run.
    ''' </summary>
    Private Shared Sub RemoveRegistration()
        Connect.Execute("DELETE FROM STU_DanhSachLopTinChi WHERE ID_sv = N'" & Sv & "'" & vbCrLf &
                        "DELETE FROM PLAN_DangKyDayBu_TC WHERE Ly_do = N'AP'" & vbCrLf &
                        "DELETE FROM PLAN_LopTinChi_TC WHERE Ten_lop_hp = N'AP-LHP'" & vbCrLf &
                        "DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon = 990001" & vbCrLf &
                        "DELETE FROM dmMonHoc WHERE ID_mon = 990001" & vbCrLf &
                        "DELETE FROM MARK_MonHoc WHERE ID_mon = 990001" & vbCrLf &
                        "DELETE FROM STU_DanhSachNganh2 WHERE ID_sv = N'" & Sv & "'" & vbCrLf &
                        "DELETE FROM STU_DanhSach WHERE ID_sv = N'" & Sv & "'" & vbCrLf &
                        "DELETE FROM STU_HoSoSinhVien WHERE ID_sv = N'" & Sv & "'" & vbCrLf &
                        "DELETE FROM STU_Lop WHERE Ten_lop = N'AP-LOP'" & vbCrLf &
                        "DELETE FROM dmHe WHERE Ten_he = N'Hệ duyệt'" & vbCrLf &
                        "DELETE FROM PLAN_HocKyDangKy_TC WHERE Nam_hoc = N'" & Year & "-" & (Year + 1) & "'")
    End Sub

    ''' <summary>
    ''' Reads the flag from the table, so the asserts check what the screen saved and not what it
    ''' displays.
    ''' </summary>
    Private Shared Function Duyet(reg As Integer) As Boolean
        Return CBool(Connect.ExecuteScalar("SELECT Duyet FROM STU_DanhSachLopTinChi WHERE ID = " & reg))
    End Function

    <Fact>
    Public Sub DuyetDangKyTinChi_ApprovesAndWithdrawsTheLevelsRegistrations()
        Try
            Dim ids = Registration()
            Assert.True(Program.SignIn("admin"))
            ' answer is created with "Yes", and its Seen list is where the success message is
            ' looked for below.
            Using frm As New lorlaVia_DuyetDangKyTinChi(), answer As New Dialogs("Yes")
                frm.Show()
                frm.cmbHoc_ky.SelectedValue = 2
                frm.cmbNam_hoc.SelectedValue = Year
                frm.cmbID_he.SelectedValue = ids(1)
                frm.cmbKy_dang_ky.SelectedValue = ids(0)
                ' cmdSave approves the period's registrations for the chosen level, so the seeded
                ' flag must become 1.
                frm.cmdSave.PerformClick()
                Assert.True(Duyet(ids(3)))
                Assert.Contains(answer.Seen, Function(s) s.Contains("Đã duyệt thành công"))
                ' cmdRemove withdraws the approval in the same form, returning the flag to 0.
                frm.cmdRemove.PerformClick()
                Assert.False(Duyet(ids(3)))
            End Using
        Finally
            ' Runs even when an assert fails, so the next run's Registration does not meet
            ' leftover rows with the same names.
            RemoveRegistration()
        End Try
    End Sub

    <Fact>
    Public Sub DuyetDangKyNganhHai_ListsTheSecondMajorRegistrations_AndApprovesTheTickedOnes()
        Try
            Dim ids = Registration()
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DuyetDangKyNganhHai(), answer As New Dialogs()
                frm.Show()
                frm.cmbNamHoc.SelectedValue = Year
                ' the period list is filled when the term changes
                frm.cmbHocKy.SelectedValue = 1
                frm.cmbHocKy.SelectedValue = 2
                frm.cmbDot.SelectedValue = ids(0)
                ' Unapproved filter: the seeded registration has Duyet 0, so after btnTongHop it
                ' must be the only row.
                frm.rdChuaDuyet.Checked = True
                frm.btnTongHop.PerformClick()
                Dim view = frm.grvDanhSach
                Assert.Equal(1, view.RowCount)
                Assert.Equal("AP-SV1", view.GetRowCellValue(0, "Ma_sv"))
                ' Ticks the row's Chon cell; btnDuyet then has to approve the seeded registration.
                view.SetRowCellValue(0, "Chon", True)
                frm.btnDuyet.PerformClick()
                Assert.True(Duyet(ids(3)))
                ' Switching to the approved filter refills the grid, and the registration now
                ' shows there, checked by its credit-class name.
                frm.rdDuyet.Checked = True
                Assert.Equal("AP-LHP", frm.grvDanhSach.GetRowCellValue(0, "Ten_lop_hp"))
            End Using
        Finally
            RemoveRegistration()
        End Try
    End Sub

    <Fact>
    Public Sub DuyetDayBu_ApprovesTheFocusedRequest_AndReopensIt()
        Try
            Dim ids = Registration()
            ' Waiting request (Trang_thai 0) on the seeded credit class; Ly_do 'AP' is the value
            ' RemoveRegistration deletes it by.
            Dim req = NewId("INSERT INTO PLAN_DangKyDayBu_TC (ID_lop_tc, Ngay, Tiet, So_tiet, Ly_do, Trang_thai) VALUES (" & ids(2) & ", '" & Year & "-12-05', 1, 3, N'AP', 0)")
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DuyetDayBu()
                frm.Show()
                frm.cmbHocKy.SelectedValue = 2
                frm.cmbNamHoc.SelectedValue = Year
                ' Loads the term's waiting and approved request grids.
                frm.SimpleButton1.PerformClick()
                Dim waiting = frm.grvDanhSach_DangKy_ChuaDuyet
                ' Other waiting requests of the term may be listed, so the row is found by its ID;
                ' First throws if the request is not shown.
                waiting.FocusedRowHandle = Enumerable.Range(0, waiting.RowCount).First(Function(h) Equals(waiting.GetRowCellValue(h, "ID"), req))
                frm.optDuyet.Checked = True
                ' With optDuyet chosen, SimpleButton2 approves the focused request: Trang_thai
                ' becomes 1 and the request moves to the approved grid.
                frm.SimpleButton2.PerformClick()
                Assert.Equal(1, CInt(Connect.ExecuteScalar("SELECT Trang_thai FROM PLAN_DangKyDayBu_TC WHERE ID = " & req)))
                Dim done = frm.grvDanhSach_DangKy_DaDuyet
                Assert.Equal(1, done.RowCount)
                done.FocusedRowHandle = 0
                ' cmdXoa_Duyet reopens the focused approved request, so Trang_thai goes back to 0
                ' and the approved grid is left empty.
                frm.cmdXoa_Duyet.PerformClick()
                Assert.Equal(0, CInt(Connect.ExecuteScalar("SELECT Trang_thai FROM PLAN_DangKyDayBu_TC WHERE ID = " & req)))
                Assert.Equal(0, frm.grvDanhSach_DangKy_DaDuyet.RowCount)
            End Using
        Finally
            RemoveRegistration()
        End Try
    End Sub
    <Fact>
    Public Sub DuyetDangKyTinChi_ApprovesTheTickedRegistrationOfAClassInTheByClassDialog()
        Try
            Dim ids = Registration()
            ' Registration does not return the class ID, so it is read back by the class name it
            ' inserted.
            Dim lop = CInt(Connect.ExecuteScalar("SELECT ID_lop FROM STU_Lop WHERE Ten_lop = N'AP-LOP'"))
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DuyetDangKyTinChi()
                frm.Show()
                frm.cmbHoc_ky.SelectedValue = 2
                frm.cmbNam_hoc.SelectedValue = Year
                frm.cmbKy_dang_ky.SelectedValue = ids(0)
                ' no fee level is set for the period: the warning is answered Yes
                Dim seen = DirectoryScreenTests.Steps(Sub() frm.cmdDuyet_One.PerformClick(), "Yes",
                    Sub(d As lorlaVia_DuyetDangKyTinChiChoLop)
                        ' Works on the dialog's second top-level control; the test sets the first
                        ' combo there to the period and the last to the class.
                        Dim all = d.Controls(1).Controls.Cast(Of Control)()
                        all.OfType(Of ComboBox)().First().SelectedValue = ids(0)
                        all.OfType(Of ComboBox)().Last().SelectedValue = lop
                        Dim grid = d.Controls.OfType(Of DataGridView)().Single()
                        Assert.Equal("AP-LHP", grid.Rows.Cast(Of DataGridViewRow)().Single().Cells("Ten_lop_hp").Value)
                        ' Ticks the row's Duyet cell before the dialog's only button saves it.
                        grid.Rows(0).Cells("Duyet").Value = True
                        all.OfType(Of Button)().Single().PerformClick()
                    End Sub)
                Assert.Contains(seen, Function(s) s.Contains("Đã duyệt thành công"))
            End Using
            ' Checked after the form is disposed, straight from the table.
            Assert.True(Duyet(ids(3)))
        Finally
            RemoveRegistration()
        End Try
    End Sub

    <Fact>
    Public Sub DangKyMoKhoaTKB_ShowsAnApprovedRequestsRecord_AndWithdrawsTheApproval()
        ' Plan year and a term-1 period for the request; the Try starts only once the request
        ' exists, so Finally can delete all three by their keys.
        Dim kh = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & Year & "-" & (Year + 1) & "')")
        Dim ky = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot) VALUES (1, N'" & Year & "-" & (Year + 1) & "', 1)")
        Assert.True(Program.SignIn("admin"))
        ' Inserted already approved, requested and handled by the signed-in user, so it must come
        ' after SignIn, because gobjUser is read here.
        Dim req = NewId("INSERT INTO Plan_DangKyMoKhoaTKB (Ky_dang_ky, ID_cb_yeu_cau, Noi_dung, Duyet, ID_cb_xu_ly, Thoi_gian_duyet) VALUES (" & ky & ", N'" & CStr(mdlCommon.gobjUser.UserID) & "', N'Mở lịch thử', 1, N'" & CStr(mdlCommon.gobjUser.UserID) & "', GETDATE())")
        Try
            Using frm As New lorlaVia_DangKyMoKhoaTKB()
                frm.Show()
                frm.luHocKy.EditValue = 1
                frm.luNamHoc.EditValue = Year
                frm.luDot.EditValue = ky
                Dim v = frm.grvDanhSach
                v.FocusedRowHandle = 0
                Dim record As String() = Nothing
                ' Clicks the log-button cell on the focused row; the log dialog's table is
                ' flattened into "name: value" strings taken from its first two columns.
                DirectoryScreenTests.Steps(Sub() CatalogueScreenTests.PressCell(v, v.Columns.First(Function(c) c.ColumnEdit Is frm.btnTheoDoi)), "",
                    Sub(d As lorlaVia_DangKyMoKhoaTKB_Log) record = CType(d.Controls.OfType(Of DataGridView)().Single().DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0)) & ": " & CStr(r(1))).ToArray())
                Assert.Contains("Nội dung: Mở lịch thử", record)
                Assert.Contains("Người xử lý: Quản trị hệ thống", record)
                v.SetRowCellValue(0, "Chon", True)
                ' Withdraws the approval of the ticked request, after which the caption counts it
                ' as unapproved.
                DirectoryScreenTests.Steps(Sub() frm.btnHuyDuyet.PerformClick(), "OK")
                Assert.Equal("Tổng có 1 yêu cầu, 1 yêu cầu chưa duyệt", v.ViewCaption)
            End Using
            ' With the form closed, the row must be unapproved and its approval time cleared to
            ' NULL.
            Dim row = Connect.SelectTable("SELECT Duyet, Thoi_gian_duyet FROM Plan_DangKyMoKhoaTKB WHERE ID = " & req).Rows(0)
            Assert.False(CBool(row("Duyet")))
            Assert.IsType(Of DBNull)(row("Thoi_gian_duyet"))
        Finally
            ' Deletes the request first, then the period it points at, then the plan year.
            Connect.Execute("DELETE FROM Plan_DangKyMoKhoaTKB WHERE ID = " & req & vbCrLf & "DELETE FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & ky & vbCrLf &
                            "DELETE FROM PLAN_KeHoachNam WHERE ID_kh = " & kh)
        End Try
    End Sub
End Class
