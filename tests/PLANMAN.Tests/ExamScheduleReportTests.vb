' Drives the exam-schedule screen lorlaVia_XepLichThiTheoDot and reads the texts its print items
' show, and also covers a few editing rules, the automatic scheduler, and the registration and
' forecast screens that save workbooks. NewRound seeds a whole round, from faculty and subject
' through room, supervisors and time slots to a single candidate, and returns the new ids keyed by
' table name. DeleteRound deletes them through the same keys, so the two must change together.
' WithSchedule wraps each schedule test in that seed, the sign-in, the school code and the open
' screen, and Press clicks a print item and returns the preview's texts. NewRegistrations with
' DeleteRegistrations, and WithForecast, play the same part for the other screens.
Imports Xunit
Imports ESSConnect
Imports PLANMAN

' The reports the exam schedule by round (lorlaVia_XepLichThiTheoDot) prints: each print bar item shows its
' report with the room, subject, supervisors and candidate of a round made here; and the registration reports of
' the many-students registration, the registration statistics by class and the retake summary; the registration forecast's jobs.
<Collection("Program")>
Public Class ExamScheduleReportTests
    ''' <summary>
    ''' Four years ahead of today; NamHoc and Ngay follow from it, so 2029 gives NamHoc 2029-2030
    ''' and Ngay 2029-12-18, the exam day inside the round's week of 15 to 21 December.
    ''' </summary>
    Private Shared ReadOnly Year As Integer = Date.Now.Year + 4
    Private Shared ReadOnly NamHoc As String = Year & "-" & (Year + 1)
    Private Shared ReadOnly Ngay As String = Year & "-12-18"

    Private Shared Function NewId(sql As String) As Integer
        Return CInt(Connect.ExecuteScalar(sql & " SELECT @@IDENTITY"))
    End Function

    ''' <summary>A round with one subject in room P 1 (room XLT-101, supervisors XLTGV1/2) and one candidate XLT1 of
    ''' class XLT-LOP and credit class XLT-LHP; returns the ids of what it made (by table name).</summary>
    Private Shared Function NewRound(thucHanh As Integer) As Dictionary(Of String, Integer)
        ' Keys are table names, except gio1 and gio2 for the two time rows; DeleteRound turns each
        ' table-name key back into the table to delete from, so the keys must match the tables
        ' exactly.
        Dim d As New Dictionary(Of String, Integer)
        d("dmKhoa") = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'Khoa XLT')")
        d("dmBoMon") = NewId("INSERT INTO dmBoMon (Bo_mon, ID_khoa) VALUES (N'Bộ môn XLT', " & d("dmKhoa") & ")")
        d("dmMonHoc") = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, ID_bm) VALUES (N'XLT01', N'Môn lịch thi', " & d("dmBoMon") & ")")
        d("dmCoSoDaoTao") = NewId("INSERT INTO dmCoSoDaoTao (Ma_co_so, Ten_co_so) VALUES (N'XLTCS', N'Cơ sở XLT')")
        ' thucHanh goes into the room type's Thuc_hanh column; WithSchedule passes 1 for the
        ' computer-room prints and 0 otherwise.
        d("dmLoaiPhong") = NewId("INSERT INTO dmLoaiPhong (Ten_loai_phong, Thuc_hanh) VALUES (N'Giảng đường XLT', " & thucHanh & ")")
        d("dmChuyenNganh") = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh, ID_nganh) VALUES (N'Chuyên ngành XLT', 0)")
        d("dmHinhThucThi") = NewId("INSERT INTO dmHinhThucThi (Ky_hieu, Ten_hinh_thuc, So_phut_thi) VALUES (N'TLX', N'Tự luận XLT', 90)")
        d("dmPhongHoc") = NewId("INSERT INTO dmPhongHoc (So_phong, ID_co_so, ID_loai_phong, ID_hinh_thuc, Suc_chua, Suc_chua_thi) VALUES (N'XLT-101', " & d("dmCoSoDaoTao") & ", " & d("dmLoaiPhong") & ", " & d("dmHinhThucThi") & ", 40, 40)")
        ' The unit points at the new faculty and at parent unit 1; the supervisors below belong to
        ' this unit and to the new department.
        d("HR_DM_DONVIQUANLY") = NewId("INSERT INTO HR_DM_DONVIQUANLY (Ma_dv, Ten_dv, STU_Khoa_ID, ID_dv_cha) VALUES (N'XLTDV', N'Đơn vị XLT', " & d("dmKhoa") & ", 1)")
        ' Each entry is code|name; the code serves as both ID_cb and Ma_cb, so rooms and
        ' DeleteRound refer to the supervisors by XLTGV1 and XLTGV2.
        For Each gv In {"XLTGV1|Giám Thị Một", "XLTGV2|Giám Thị Hai"}
            Dim p = gv.Split("|"c)
            Connect.Execute("INSERT INTO PLAN_GiaoVien (ID_cb, Ma_cb, Ho_ten, ID_dv, ID_bm, Active) VALUES (N'" & p(0) & "', N'" & p(0) & "', N'" & p(1) & "', " & d("HR_DM_DONVIQUANLY") & ", " & d("dmBoMon") & ", 1)")
        Next
        Connect.Execute("INSERT INTO dmCaHoc (Ca, Ten_ca) VALUES (91, N'Ca XLT')")
        ' Shift 91 has period 1 from 07:00 to 07:45 and period 2 from 07:45 to 08:30, so the
        ' room's two periods from period 1 run 07:00 to 08:30, the range several prints show.
        d("gio1") = NewId("INSERT INTO dmGioThi (Ca, Thu_tu_ca, Tiet, Gio_bat_dau, Gio_bat_dau_code, Gio_ket_thuc, Gio_ket_thuc_code, TimeStart, TimeEnd) VALUES (91, 1, 1, N'07:00', N'070000', N'07:45', N'074500', '07:00', '07:45')")
        d("gio2") = NewId("INSERT INTO dmGioThi (Ca, Thu_tu_ca, Tiet, Gio_bat_dau, Gio_bat_dau_code, Gio_ket_thuc, Gio_ket_thuc_code, TimeStart, TimeEnd) VALUES (91, 1, 2, N'07:45', N'074500', N'08:30', N'083000', '07:45', '08:30')")
        d("PLAN_KeHoachNam") = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & NamHoc & "')")
        ' Week 16 of the year plan, 15 to 21 December, is the heading the weekly print is expected
        ' to show.
        d("PLAN_KeHoachTuan") = NewId("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (" & d("PLAN_KeHoachNam") & ", 16, '" & Year & "-12-15', '" & Year & "-12-21')")
        d("PLAN_HocKyDangKy_TC") = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot) VALUES (1, N'" & NamHoc & "', 1)")
        d("PLAN_MonTinChi_TC") = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky, So_tin_chi) VALUES (" & d("dmMonHoc") & ", " & d("PLAN_HocKyDangKy_TC") & ", 3)")
        d("PLAN_LopTinChi_TC") = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, Huy_lop) VALUES (" & d("PLAN_MonTinChi_TC") & ", N'XLT-LHP', 0)")
        d("STU_Lop") = NewId("INSERT INTO STU_Lop (Ten_lop, Khoa_hoc, ID_khoa, ID_co_so_dt, ID_chuyen_nganh, Ra_truong) VALUES (N'XLT-LOP', 47, " & d("dmKhoa") & ", " & d("dmCoSoDaoTao") & ", " & d("dmChuyenNganh") & ", 0)")
        Connect.Execute("INSERT INTO STU_HoSoSinhVien (ID_sv, Ma_sv, Ho_ten, Ngay_sinh) VALUES (N'XLT1', N'XLT1', N'Phạm Thí Sinh', '2005-03-04')")
        Connect.Execute("INSERT INTO STU_DanhSach (ID_sv, ID_lop) VALUES (N'XLT1', " & d("STU_Lop") & ")")
        Connect.Execute("INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Id_lop) VALUES (N'XLT1', " & d("PLAN_LopTinChi_TC") & ", " & d("STU_Lop") & ")")
        ' The round is term 1 of NamHoc, first attempt, over the same week.
        d("TCT_DotThi") = NewId("INSERT INTO TCT_DotThi (Hoc_ky, Nam_hoc, Ten_dot, Mo_ta, Tu_ngay, Den_ngay, Lan_thi) VALUES (1, N'" & NamHoc & "', N'8', N'Đợt XLT', '" & Year & "-12-15', '" & Year & "-12-21', 1)")
        Dim dot = d("TCT_DotThi"), mon = d("dmMonHoc")
        ' The plan and the subject row use Group 1 and component 0, the same pair as the round's
        ' room.
        Connect.Execute("INSERT INTO TCT_DotThi_DuKienMoPhong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi, isGen) VALUES (" & dot & ", N'" & mon & "', 1, 0, 1)")
        Connect.Execute("INSERT INTO TCT_DotThi_Mon (ID_dot_thi, ID_mon, [Group], ID_thanh_phan_thi, So_tin_chi, ID_lop_tc, ID_hinh_thuc, Khoa_hocs) VALUES (" & dot & ", " & mon & ", 1, 0, 3, " & d("PLAN_LopTinChi_TC") & ", " & d("dmHinhThucThi") & ", N'47')")
        ' Room P 1 of the round: catalogue room XLT-101 on the new campus, day Ngay, Tu_tiet 1 for
        ' 2 periods, one seat, both supervisors, and the class, credit class and intake 47 written
        ' into the room's lists.
        d("TCT_DotThi_Phong") = NewId("INSERT INTO TCT_DotThi_Phong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi, Ten_phong, ID_phong, ID_co_so, Ngay_thi, Tu_tiet, So_tiet, Si_so, ID_cb_coi_thi1, ID_cb_coi_thi2, Ten_lops, Ten_lop_hps, Khoa_hocs, ID_lop_tcs) VALUES (" &
                                      dot & ", N'" & mon & "', 1, 0, N'P 1', " & d("dmPhongHoc") & ", " & d("dmCoSoDaoTao") & ", '" & Ngay & "', 1, 2, 1, N'XLTGV1', N'XLTGV2', N'XLT-LOP', N'XLT-LHP', N'47', N'" & d("PLAN_LopTinChi_TC") & "')")
        ' The candidate is written twice, once into the round's room as 001 and once into the
        ' organisation detail for the organisation room, so prints reading either side find XLT1.
        Connect.Execute("INSERT INTO TCT_DotThi_ThiSinh (ID_dot_thi_phong, ID_sv, SBD) VALUES (" & d("TCT_DotThi_Phong") & ", N'XLT1', N'001')")
        ' The exam organisation for the subject on Ngay with intake 47; its organisation room
        ' points back to the round's room through ID_dot_thi_phong.
        d("MARK_TochucThi_TC") = NewId("INSERT INTO MARK_TochucThi_TC (Hoc_ky, Nam_hoc, ID_mon, Lan_thi, Dot_thi, Ngay_thi, ID_dot_thi, Khoa_hoc) VALUES (1, N'" & NamHoc & "', " & mon & ", 1, 1, '" & Ngay & "', " & dot & ", 47)")
        d("MARK_ToChucThiPhong_TC") = NewId("INSERT INTO MARK_ToChucThiPhong_TC (ID_thi_main, ID_phong, Ten_phong, Ngay_thi, Tu_tiet, ID_dot_thi_phong) VALUES (" & d("MARK_TochucThi_TC") & ", " & d("dmPhongHoc") & ", N'P 1', '" & Ngay & "', 1, " & d("TCT_DotThi_Phong") & ")")
        Connect.Execute("INSERT INTO MARK_TochucThiChiTiet_TC (ID_thi, ID_sv, ID_phong_thi, So_bao_danh) VALUES (" & d("MARK_TochucThi_TC") & ", N'XLT1', " & d("MARK_ToChucThiPhong_TC") & ", N'001')")
        Return d
    End Function

    ''' <summary>
    ''' Rows found by value or by their parent go first; the keyed rows then go children before
    ''' parents.
    ''' </summary>
    Private Shared Sub DeleteRound(d As Dictionary(Of String, Integer))
        Dim dot = d("TCT_DotThi")
        ' The organisation detail has no key in d, so it is deleted by organisation id before the
        ' organisation rows it references.
        Connect.Execute("DELETE FROM MARK_TochucThiChiTiet_TC WHERE ID_thi = " & d("MARK_TochucThi_TC"))
        ' Each entry is a table with its WHERE clause: the candidate before the rooms, the rooms,
        ' subject rows and plans before the round, the student's lists before the student, and the
        ' supervisors before their unit.
        For Each t In {"TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong = " & d("TCT_DotThi_Phong"), "TCT_DotThi_Phong WHERE ID_dot_thi = " & dot, "TCT_DotThi_Mon WHERE ID_dot_thi = " & dot,
                       "TCT_DotThi_DuKienMoPhong WHERE ID_dot_thi = " & dot, "STU_DanhSachLopTinChi WHERE ID_sv = N'XLT1'", "STU_DanhSach WHERE ID_sv = N'XLT1'",
                       "STU_HoSoSinhVien WHERE ID_sv = N'XLT1'", "PLAN_GiaoVien WHERE ID_cb IN (N'XLTGV1', N'XLTGV2')", "dmGioThi WHERE ID IN (" & d("gio1") & ", " & d("gio2") & ")", "dmCaHoc WHERE Ca = 91"}
            Connect.Execute("DELETE FROM " & t)
        Next
        ' The order matters: the organisation room before the organisation, the class and credit
        ' rows before the subject and registration term they refer to, the catalogue room before
        ' its type, form and campus, and the subject before its department and faculty.
        For Each k In {"MARK_ToChucThiPhong_TC|ID_phong_thi", "MARK_TochucThi_TC|ID_thi", "TCT_DotThi|ID_dot_thi", "STU_Lop|ID_lop", "PLAN_LopTinChi_TC|ID_lop_tc", "PLAN_MonTinChi_TC|ID_mon_tc",
                       "PLAN_HocKyDangKy_TC|Ky_dang_ky", "PLAN_KeHoachTuan|ID_kh_tuan", "PLAN_KeHoachNam|ID_kh", "HR_DM_DONVIQUANLY|ID_dv", "dmPhongHoc|ID_phong", "dmHinhThucThi|ID_hinh_thuc",
                       "dmLoaiPhong|ID_loai_phong", "dmChuyenNganh|ID_chuyen_nganh", "dmCoSoDaoTao|ID_co_so", "dmMonHoc|ID_mon", "dmBoMon|ID_bm", "dmKhoa|ID_khoa"}
            ' Each entry is table|key column, so dmKhoa|ID_khoa runs DELETE FROM dmKhoa WHERE
            ' ID_khoa = d("dmKhoa").
            Dim p = k.Split("|"c)
            Connect.Execute("DELETE FROM " & p(0) & " WHERE " & p(1) & " = " & d(p(0)))
        Next
    End Sub

    ''' <summary>Opens the schedule at the school (when given) on a new round (its room a computer room when thucHanh is 1), runs the body, removes the round.</summary>
    Private Shared Sub WithSchedule(school As String, body As Action(Of lorlaVia_XepLichThiTheoDot, Dictionary(Of String, Integer)), Optional thucHanh As Integer = 0)
        ' The round is made first and removed in Finally whatever the body does; the shared school
        ' code mdlCommon.gMa_truong is saved beside it and put back there, so a school-specific
        ' test leaves the code as it found it.
        Dim d = NewRound(thucHanh)
        Dim keep = mdlCommon.gMa_truong
        Try
            ' An empty school argument leaves the shared code as it is.
            If school <> "" Then mdlCommon.gMa_truong = school
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_XepLichThiTheoDot()
                frm.Show()
                ' Term and year are set before the round, whose id is set last.
                frm.luHocKy.EditValue = 1
                frm.luNamHoc.EditValue = Year
                frm.luDot.EditValue = d("TCT_DotThi")
                ' The body gets the open screen and the seed's ids; the screen is disposed before
                ' the round is deleted.
                body(frm, d)
            End Using
        Finally
            mdlCommon.gMa_truong = keep
            DeleteRound(d)
        End Try
    End Sub

    ''' <summary>Presses a print item, answering its option dialog (act, then its button); returns the texts of the preview it shows.</summary>
    Private Shared Function Press(item As DevExpress.XtraBars.BarItem, Optional button As String = "In", Optional act As Action(Of Form) = Nothing) As List(Of String)
        ' The item must be visible for the current school before it is clicked.
        Assert.NotEqual(DevExpress.XtraBars.BarItemVisibility.Never, item.Visibility)
        ' The ModalForms scope is given the option dialog's action and button; after the click,
        ' nothing recorded in Seen may start with Thông báo.
        Using m As New ModalForms(act, button)
            item.PerformClick()
            Assert.DoesNotContain(m.Seen, Function(s) s.StartsWith("Thông báo"))
        End Using
        ' The last preview window in Application.OpenForms is read and then closed, so each press
        ' in a test reads its own preview.
        Dim f = Application.OpenForms.OfType(Of DevExpress.XtraReports.UI.ReportPreviewForm)().Last()
        Dim texts = ModalForms.PreviewTexts(f).ToList()
        f.Close()
        Return texts
    End Function

    <Fact>
    Public Sub InDanhSachLichThiGiaoVien_ListsTheRoomsWithTheirFirstSupervisorAndRowNumber()
        WithSchedule("", Sub(frm, d)
                         ' From the round's description Đợt XLT, Skip(1) steps past it and
                         ' Take(13) compares the next thirteen texts in order: row 1, subject code
                         ' and name, intake 47, class, campus code, three values ending with week
                         ' 16, the day 18/12, 07:00, the room, and only the first supervisor.
                         Dim t = Press(frm.btnInDanhSachLichThiGiaoVien)
                         Assert.Equal({"1", "XLT01", "Môn lịch thi", "47", "XLT-LOP", "XLTCS", "1", "4", "16", "18/12/" & Year, "07:00", "XLT-101", "Giám Thị Một"}, t.SkipWhile(Function(x) x <> "Đợt XLT").Skip(1).Take(13))
                     End Sub)
    End Sub

    <Fact>
    Public Sub InDanhSachLichPhanCongGiaoVien_ListsTheRoomsWithBothSupervisorsAndMinutes()
        ' After the range 07:00 - 08:30 come the exam form's 90 minutes, the subject code, the
        ' name with its paper suffix, the form name, room P 1, its size 1, and both supervisors in
        ' order.
        WithSchedule("", Sub(frm, d) Assert.Equal({"90", "XLT01", "Môn lịch thi -Mã đề 1", "Tự luận XLT", "P 1", "1", "Giám Thị Một", "Giám Thị Hai"}, Press(frm.btnInDanhSachLichPhanCongGiaoVien).SkipWhile(Function(x) x <> "07:00 - 08:30").Skip(1).Take(8)))
    End Sub

    <Fact>
    Public Sub DanhSachPhanCongCanBoCoiThi_PrintsADayOfTheCampus()
        WithSchedule("", Sub(frm, d)
                         Dim t = Press(frm.btnDanhSachPhanCongCanBoCoiThi)
                         ' The heading names the campus in capitals, so Cơ sở XLT becomes CƠ SỞ
                         ' XLT; the second supervisor is listed too.
                         Assert.Contains("ĐỊA ĐIỂM THI CƠ SỞ XLT", t)
                         Assert.Contains("Giám Thị Hai", t)
                     End Sub)
    End Sub

    <Fact>
    Public Sub InLichThiTheoLopTinChi_ListsTheRoomsCreditClass_UnderTheUnitsSchoolAtTheFirstPrint()
        ' A heading row for the admin user's unit carries the school title TRƯỜNG XLT; its id is
        ' kept for the delete in Finally.
        Dim tieuDe = NewId("INSERT INTO SYS_BaoCaoTieuDe (ID_dv, Tieu_de_Ten_truong) SELECT ID_dv, N'TRƯỜNG XLT' FROM SYS_NguoiDung WHERE UserName = N'admin'")
        Dim keep = mdlCommon.gTieu_de_ten_truong
        ' The shared title is blanked, so the printed title has to come from the unit's heading
        ' row; the old value is put back in Finally.
        mdlCommon.gTieu_de_ten_truong = ""
        Try
            WithSchedule("BELTAREX", Sub(frm, d)
                             Dim t = Press(frm.btnInLichThiTheoLopTinChi)
                             Assert.Contains("TRƯỜNG XLT", t)
                             ' The heading combines term 1, NamHoc and intake 47 from the round's
                             ' subject row.
                             Assert.Contains("KẾT THÚC HỌC PHẦN HỌC KỲ 1 NĂM HỌC " & NamHoc & " (KHÓA TS NĂM 47)", t)
                             Assert.Contains("XLT-LHP", t)
                         End Sub)
        Finally
            mdlCommon.gTieu_de_ten_truong = keep
            Connect.Execute("DELETE FROM SYS_BaoCaoTieuDe WHERE ID = " & tieuDe)
        End Try
    End Sub

    <Fact>
    Public Sub BienBanXacNhanCoiThi_PrintsARowPerSupervisor_NotTheDayKey()
        WithSchedule("PRITELIX", Sub(frm, d)
                         ' Each supervisor gets 1.5 for the 90-minute exam, so 1.5 appears twice
                         ' and the total two texts after Tổng cộng is 3; the day key 12-18-Year
                         ' must not be printed.
                         Dim t = Press(frm.btnBienBanXacNhanCoiThi)
                         Assert.Contains("Giám Thị Một", t)
                         Assert.Contains("Giám Thị Hai", t)
                         Assert.DoesNotContain("12-18-" & Year, t)
                         Assert.Equal(2, t.Where(Function(x) x = "1.5").Count())
                         Assert.Equal("3", t.SkipWhile(Function(x) x <> "Tổng cộng").ElementAt(2))
                     End Sub)
    End Sub

    ' A room whose subject, group and component have no subject row in the round takes its minutes from the time codes.
    <Fact>
    Public Sub BienBanXacNhanCoiThi_RoomWithoutItsRoundSubjectRow_TakesTheMinutesFromTheTimeCodes()
        WithSchedule("PRITELIX", Sub(frm, d)
                                     ' Without the subject rows the exam form's 90 minutes are
                                     ' gone, yet each supervisor must still get 1.5, the span from
                                     ' 070000 to 083000.
                                     Connect.Execute("DELETE FROM TCT_DotThi_Mon WHERE ID_dot_thi = " & d("TCT_DotThi"))
                                     Assert.Equal(2, Press(frm.btnBienBanXacNhanCoiThi).Where(Function(x) x = "1.5").Count())
                                 End Sub)
    End Sub

    <Fact>
    Public Sub InLichThiTheoTuan_PrintsTheWeek()
        ' The week's heading is printed as its number with its days, Tuần 16 (15 - 21/12/Year).
        WithSchedule("", Sub(frm, d) Assert.Contains("Tuần 16 (15 - 21/12/" & Year & ")", Press(frm.btnInLichThiTheoTuan)))
    End Sub

    <Fact>
    Public Sub InBangPhanCongCanBoCoiThi_PrintsTheSessionsSupervisors_NotItsKey()
        WithSchedule("VELVORIA", Sub(frm, d)
                         Dim t = Press(frm.btnInBangPhanCongCanBoCoiThi)
                         ' The second supervisor is printed, but not the key built from the date
                         ' and session, 12-18-Year-1.
                         Assert.Contains("Giám Thị Hai", t)
                         Assert.DoesNotContain("12-18-" & Year & "-1", t)
                     End Sub)
    End Sub

    <Fact>
    Public Sub TongHopSoLuongCanBoCoiThiTheoGio_CountsEachSupervisorsSessions()
        ' XLTGV1's row, found by its code, shows code, name, unit and one session.
        WithSchedule("", Sub(frm, d) Assert.Equal({"XLTGV1", "Giám Thị Một", "Đơn vị XLT", "1"}, Press(frm.btnTongHopSoLuongCanBoCoiThiTheoGio).SkipWhile(Function(x) x <> "XLTGV1").Take(4)))
    End Sub

    ' A day with more supervisors than a page holds: the rows are numbered on across the pages, not from 1 on each.
    <Fact>
    Public Sub TongHopSoLuongCanBoCoiThiTheoGio_NumbersTheSupervisorsOnAcrossPages()
        ' The report is fed tables built here: one time column T.0 at 7h00 and 80 supervisors with
        ' one session each, more rows than one page holds.
        Dim gio As New DataTable()
        gio.Columns.Add("Tiet") : gio.Columns.Add("Gio_bat_dau_h")
        gio.Rows.Add("0", "7h00")
        Dim cb As New DataTable()
        For Each c In {"ID_cb", "Ma_cb", "Ho_ten", "Ten_dv", "T.0", "Tong"}
            cb.Columns.Add(c)
        Next
        For i = 1 To 80
            cb.Rows.Add("", "XLTCB" & i.ToString("00"), "Giám thị " & i, "Đơn vị XLT", "1", "1")
        Next
        mdlCommon.AddTieuDe(cb, "Tieu_de1", "THỐNG KÊ TỔNG HỢP CA THI CHO CÁN BỘ COI THI")
        Dim rpt As New rptThongKeSoLuongCaThiCanBoCoiThi_PRITELIX(cb, gio)
        rpt.CreateDocument()
        ' CreateDocument lays the report out so its pages can be read; more than one page is
        ' required, or the numbering across pages would not be tested.
        Assert.True(rpt.Pages.Count > 1)
        Dim texts = rpt.Pages.Cast(Of DevExpress.XtraPrinting.Page)().SelectMany(Function(p) p.Bricks).Select(Function(x) x.Text).ToList()
        ' For each code from XLTCB01 to XLTCB80, the text just before it must be its row number,
        ' so the numbers run 1 to 80 without restarting on a new page.
        Assert.Equal(Enumerable.Range(1, 80).Select(Function(i) i.ToString()), Enumerable.Range(1, 80).Select(Function(i) texts(texts.IndexOf("XLTCB" & i.ToString("00")) - 1)))
    End Sub

    <Fact>
    Public Sub TongHopSoLuongCanBoCoiThiTheoGio_CountsASupervisorWhoAlsoSupports_OncePerRole()
        WithSchedule("", Sub(frm, d)
                         ' XLTGV1 becomes the room's support officer as well as its first
                         ' supervisor; the summary counts one session under the plain name and one
                         ' under name - HT.
                         Connect.Execute("UPDATE TCT_DotThi_Phong SET ID_cb_ho_tro = N'XLTGV1' WHERE ID_dot_thi_phong = " & d("TCT_DotThi_Phong"))
                         Dim t = Press(frm.btnTongHopSoLuongCanBoCoiThiTheoGio)
                         Assert.Equal({"Giám Thị Một", "Đơn vị XLT", "1"}, t.SkipWhile(Function(x) x <> "Giám Thị Một").Take(3))
                         Assert.Equal({"Giám Thị Một - HT", "Đơn vị XLT", "1"}, t.SkipWhile(Function(x) x <> "Giám Thị Một - HT").Take(3))
                     End Sub)
    End Sub

    <Fact>
    Public Sub TongHopSoLuongDuThiTheoKhoa_CountsTheFacultysCandidates()
        WithSchedule("", Sub(frm, d)
                         Dim t = Press(frm.btnTongHopSoLuongDuThiTheoKhoa)
                         ' Khoa XLT is listed, and the text after Số SV dự thi thực tế is 1, the
                         ' one candidate.
                         Assert.Contains("Khoa XLT", t)
                         Assert.Equal("1", t.SkipWhile(Function(x) x <> "Số SV dự thi thực tế").ElementAt(1))
                     End Sub)
    End Sub

    <Fact>
    Public Sub TongHopSoLuongDuThiTheoKhoa_LeavesACandidateWithANote_OutOfTheAttendees()
        WithSchedule("", Sub(frm, d)
                         ' A note on the candidate's organisation detail keeps them on the exam
                         ' list (1) but out of those who actually sat (0).
                         Connect.Execute("UPDATE MARK_TochucThiChiTiet_TC SET Ghi_chu_thi = N'Vắng thi' WHERE ID_thi = " & d("MARK_TochucThi_TC"))
                         Dim t = Press(frm.btnTongHopSoLuongDuThiTheoKhoa)
                         Assert.Equal("1", t.SkipWhile(Function(x) x <> "Số SV theo danh sách thi").ElementAt(1))
                         Assert.Equal("0", t.SkipWhile(Function(x) x <> "Số SV dự thi thực tế").ElementAt(1))
                     End Sub)
    End Sub

    <Fact>
    Public Sub DroppingATwoPeriodExamOnTheLastPeriod_KeepsItsDate()
        WithSchedule("", Sub(frm, d)
                         ' the user drags the room's two-period exam onto the day's last period, on the 17th
                         Dim room = CType(frm.grcDanhSachPhong.DataSource, DataTable).Rows(0)
                         ' The grid control hosts a DataGridView, and the drop point is taken from
                         ' that view's cells.
                         Dim host = frm.grcDanhSach.Controls.OfType(Of DataGridView)().First()
                         ' The 17 December column is found by its name and scrolled into view,
                         ' since a cell out of view has an empty display rectangle.
                         Dim col = host.Columns(frm.grvDanhSach.Columns("T_17.12." & Year & "_isShow").Name)
                         host.FirstDisplayedScrollingColumnIndex = col.Index
                         ' The last row is the day's last period.
                         Dim cell = host.GetCellDisplayRectangle(col.Index, host.Rows.Cast(Of DataGridViewRow)().Last().Index, False)
                         Dim pt = host.PointToScreen(New Point(cell.X + 2, cell.Y + 2))
                         ' The culture is switched to Program.SchoolCulture only for the drop and
                         ' restored in Finally.
                         Dim culture = Threading.Thread.CurrentThread.CurrentCulture
                         Try
                             Threading.Thread.CurrentThread.CurrentCulture = Program.SchoolCulture
                             Using m As New ModalForms()
                                 ' OnDragDrop is protected, so it is called by reflection with the
                                 ' room's data row and a screen point two pixels inside the cell.
                                 GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.grcDanhSach,
                                     {New DragEventArgs(New DataObject(room), 0, pt.X, pt.Y, DragDropEffects.Move, DragDropEffects.Move)})
                             End Using
                         Finally
                             Threading.Thread.CurrentThread.CurrentCulture = culture
                         End Try
                         ' The drop must leave the room on Ngay, 18 December, because the
                         ' two-period exam does not fit from the last period.
                         Assert.Equal(CDate(Ngay), CDate(Connect.ExecuteScalar("SELECT Ngay_thi FROM TCT_DotThi_Phong WHERE ID_dot_thi_phong = " & d("TCT_DotThi_Phong"))))
                     End Sub)
    End Sub

    <Fact>
    Public Sub NgayThi_KeepsTheDate_WhenACandidatesOtherExamStartsDuringTheExam()
        WithSchedule("", Sub(frm, d)
                         ' the room's exam runs periods 1-2 (07:00-08:30); on the 17th its candidate sits another exam from 07:45
                         Dim khac = NewId("INSERT INTO TCT_DotThi_Phong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi, Ten_phong, Ngay_thi, Tu_tiet, So_tiet) VALUES (" & d("TCT_DotThi") & ", N'" & d("dmMonHoc") & "', 2, 0, N'P 2', '" & Year & "-12-17', 2, 1)")
                         Connect.Execute("INSERT INTO TCT_DotThi_ThiSinh (ID_dot_thi_phong, ID_sv, SBD) VALUES (" & khac & ", N'XLT1', N'002')")
                         Try
                             Dim view = frm.grvDanhSachPhong
                             view.FocusedRowHandle = 0
                             view.FocusedColumn = view.Columns("Ngay_thi")
                             Using m As New ModalForms()
                                 ' The date editor is opened on the focused room's Ngay_thi cell
                                 ' and set to 17 December inside the ModalForms scope.
                                 view.ShowEditor()
                                 CType(view.ActiveEditor, DevExpress.XtraEditors.LookUpEdit).EditValue = New Date(Year, 12, 17)
                             End Using
                             ' The room must stay on Ngay, because XLT1's other exam starts while
                             ' this one runs.
                             Assert.Equal(CDate(Ngay), CDate(Connect.ExecuteScalar("SELECT Ngay_thi FROM TCT_DotThi_Phong WHERE ID_dot_thi_phong = " & d("TCT_DotThi_Phong"))))
                         Finally
                             ' DeleteRound clears only the seeded room's candidates, so this
                             ' candidate is removed here, before the round's rooms are deleted.
                             Connect.Execute("DELETE FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong = " & khac)
                         End Try
                     End Sub)
    End Sub

    <Fact>
    Public Sub Tiet_KeepsTheSlot_WhenACandidatesOtherExamStartsInTheExamsLastPeriod()
        ' a third exam period, 08:45-09:30
        Dim gio3 = NewId("INSERT INTO dmGioThi (Ca, Thu_tu_ca, Tiet, Gio_bat_dau, Gio_bat_dau_code, Gio_ket_thuc, Gio_ket_thuc_code, TimeStart, TimeEnd) VALUES (91, 1, 3, N'08:45', N'084500', N'09:30', N'093000', '08:45', '09:30')")
        Try
            WithSchedule("", Sub(frm, d)
                             ' the room's two-period exam moves to start at 07:45, so it runs to 09:30; its candidate sits another exam from 08:45 that day
                             Dim khac = NewId("INSERT INTO TCT_DotThi_Phong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi, Ten_phong, Ngay_thi, Tu_tiet, So_tiet) VALUES (" & d("TCT_DotThi") & ", N'" & d("dmMonHoc") & "', 2, 0, N'P 2', '" & Ngay & "', 3, 1)")
                             Connect.Execute("INSERT INTO TCT_DotThi_ThiSinh (ID_dot_thi_phong, ID_sv, SBD) VALUES (" & khac & ", N'XLT1', N'002')")
                             Try
                                 Dim view = frm.grvDanhSachPhong
                                 view.FocusedRowHandle = 0
                                 view.FocusedColumn = view.Columns("Tu_tiet")
                                 Using m As New ModalForms()
                                     view.ShowEditor()
                                     ' Picks 3 in the start-period editor of the focused room.
                                     CType(view.ActiveEditor, DevExpress.XtraEditors.LookUpEdit).EditValue = "3"
                                 End Using
                                 ' The stored start must stay 1, so the exam keeps its slot.
                                 Assert.Equal(1, CInt(Connect.ExecuteScalar("SELECT Tu_tiet FROM TCT_DotThi_Phong WHERE ID_dot_thi_phong = " & d("TCT_DotThi_Phong"))))
                             Finally
                                 Connect.Execute("DELETE FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong = " & khac)
                             End Try
                         End Sub)
        Finally
            Connect.Execute("DELETE FROM dmGioThi WHERE ID = " & gio3)
        End Try
    End Sub

    <Fact>
    Public Sub DeleteKey_ClearsTheRoomsSupervisorToNull()
        WithSchedule("", Sub(frm, d)
                         Dim sql = "SELECT ID_cb_giam_sat_thi FROM TCT_DotThi_Phong WHERE ID_dot_thi_phong = " & d("TCT_DotThi_Phong")
                         ' The supervisor is set first, so the Delete key has something to clear.
                         Connect.Execute("UPDATE TCT_DotThi_Phong SET ID_cb_giam_sat_thi = N'XLTGV1' WHERE ID_dot_thi_phong = " & d("TCT_DotThi_Phong"))
                         frm.grvDanhSachPhong.FocusedRowHandle = 0
                         frm.grvDanhSachPhong.FocusedColumn = frm.grvDanhSachPhong.Columns("Giao_vien_giam_sat_thi")
                         Using m As New ModalForms(Nothing, "Yes")
                             ' OnKeyDown is protected, so the Delete key is sent by reflection to
                             ' the grid control with the supervisor column focused, and the scope
                             ' answers Yes.
                             GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.grcDanhSachPhong, {New KeyEventArgs(Keys.Delete)})
                         End Using
                         ' The column must hold DBNull, not an empty string.
                         Assert.IsType(Of DBNull)(Connect.ExecuteScalar(sql))
                     End Sub)
    End Sub

    ''' <summary>Gives the round a second course B of the same scope, in room P 2 (on the round's day from period presetB
    ''' when given, else unscheduled), moves course A's two-period exam to start at period startA, and runs the automatic
    ''' scheduling on B alone, B's start allowed only at period allowed; returns B's row in the schedule it shows. With
    ''' lesson, room XLT-101 holds a one-period class session on the round's day at period lesson.</summary>
    Private Shared Function XepTuDongB(startA As Integer, presetB As Integer, allowed As String, Optional lesson As Integer = 0) As DataRow
        ' Makes its own round and opens the screen itself only after B's rows are written.
        Dim d = NewRound(0)
        Dim monB = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, ID_bm) VALUES (N'XLT02', N'Môn B', " & d("dmBoMon") & ")")
        ' The class session sits in XLT-101 on Ngay at stored period lesson - 1, one period long;
        ' Thu takes the value mdlCommon.ConvertDateToInteger gives for Ngay.
        If lesson > 0 Then Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc, ID_phong, Thu, Tiet, So_tiet, Tu_ngay, Den_ngay) VALUES (" & d("PLAN_LopTinChi_TC") & ", " & d("dmPhongHoc") & ", " &
                                           mdlCommon.ConvertDateToInteger(CDate(Ngay)) & ", " & (lesson - 1) & ", 1, '" & Ngay & "', '" & Ngay & "')")
        Try
            ' pv lists A's subject and then B's, and is written to both subject rows as
            ' Pham_vi_mon, which puts A and B in one scope.
            Dim dot = d("TCT_DotThi"), pv = d("dmMonHoc") & "," & monB
            Connect.Execute("INSERT INTO TCT_DotThi_DuKienMoPhong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi, isGen) VALUES (" & dot & ", N'" & monB & "', 1, 0, 1)")
            Connect.Execute("INSERT INTO TCT_DotThi_Mon (ID_dot_thi, ID_mon, [Group], ID_thanh_phan_thi, So_tin_chi, ID_lop_tc, ID_hinh_thuc, Khoa_hocs, Pham_vi_mon) VALUES (" & dot & ", " & monB & ", 1, 0, 3, " & d("PLAN_LopTinChi_TC") & ", " & d("dmHinhThucThi") & ", N'47', N'" & pv & "')")
            Connect.Execute("UPDATE TCT_DotThi_Mon SET Pham_vi_mon = N'" & pv & "' WHERE ID_dot_thi = " & dot)
            ' Stored starts are one less than the numbers the parameters use, so startA 2 stores
            ' Tu_tiet 1; A keeps its two periods.
            Connect.Execute("UPDATE TCT_DotThi_Phong SET Tu_tiet = " & (startA - 1) & " WHERE ID_dot_thi = " & dot)
            ' The round is narrowed to Ngay alone, the only day the scheduler can use.
            Connect.Execute("UPDATE TCT_DotThi SET Tu_ngay = '" & Ngay & "', Den_ngay = '" & Ngay & "' WHERE ID_dot_thi = " & dot)
            ' B's room P 2 needs 2 seats and has both supervisors; with presetB 0 its date and
            ' start are NULL, otherwise they are Ngay and presetB - 1.
            Dim idB = NewId("INSERT INTO TCT_DotThi_Phong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi, Ten_phong, Ngay_thi, Tu_tiet, So_tiet, Si_so, ID_cb_coi_thi1, ID_cb_coi_thi2, Ten_lops, Khoa_hocs) VALUES (" &
                            dot & ", N'" & monB & "', 1, 0, N'P 2', " & If(presetB > 0, "'" & Ngay & "', " & (presetB - 1), "NULL, NULL") & ", 2, 1, N'XLTGV1', N'XLTGV2', N'XLT-LOP', N'47')")
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_XepLichThiTheoDot()
                frm.Show()
                frm.luHocKy.EditValue = 1
                frm.luNamHoc.EditValue = Year
                frm.luDot.EditValue = dot
                ' The scheduling option is ticked only when B has no preset slot; the room option
                ' is always ticked.
                frm.chkChoPhepXepLich.Checked = presetB = 0
                frm.chkChoPhepXepPhong.Checked = True
                ' Six further options are unticked, leaving only the period and room rules under
                ' test to decide.
                For Each c In {frm.chkChoPhepXepT7, frm.chkChoPhepXepCN, frm.chkChoPhepTimPhongKhacTinhChat, frm.chkUuTienCungHocPhanThiCungCoSo, frm.chkChoPhepXepGiaoVien1, frm.chkChoPhepXepGiaoVien2}
                    c.Checked = False
                Next
                ' The allowed start periods are typed as text, e.g. 3 or 4.
                frm.ThamSoTietDuocXep3Tc.Text = allowed
                ' Only B's row is ticked, so only B is scheduled.
                For Each r As DataRow In CType(frm.grcDanhSachPhong.DataSource, DataTable).Rows
                    r("Chon") = CInt(r("ID_dot_thi_phong")) = idB
                Next
                Dim shown As DataTable = Nothing
                ' When lorlaVia_ViewLichXep is shown, its private field mdt is read by reflection
                ' and copied; if that view never appears, shown stays Nothing and the Select below
                ' throws.
                Using m As New ModalForms(Sub(f) If TypeOf f Is lorlaVia_ViewLichXep Then shown = CType(f.GetType().GetField("mdt", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), DataTable).Copy())
                    frm.btnXepTuDong.PerformClick()
                End Using
                ' Single fails unless the result has exactly one row for B.
                Return shown.Select("ID_dot_thi_phong = " & idB).Single()
            End Using
        Finally
            ' The class session is deleted by credit class whether or not one was added.
            Connect.Execute("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = " & d("PLAN_LopTinChi_TC"))
            DeleteRound(d)
            ' Subject B goes after DeleteRound, which has already removed the round's rows that
            ' point at it.
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & monB)
        End Try
    End Function

    <Fact>
    Public Sub XepTuDong_StartsNoCourseBeforeItsScopesOtherCourseEnds_NorBooksARoomTwice()
        ' course A sits periods 2-3: B may not start in A's last period, but may right after it
        Assert.Equal("", XepTuDongB(2, 0, "3")("Tu_tiet").ToString())
        ' An empty text is a DBNull value: with only 3 allowed B gets no start, and with 4 it
        ' starts at 4.
        Assert.Equal("4", XepTuDongB(2, 0, "4")("Tu_tiet").ToString())
        ' B, set for periods 1-2, does not get A's room while A holds it 2-3, but does when A holds it 3-4
        Assert.Equal("", XepTuDongB(2, 1, "1")("So_phong").ToString())
        ' With startA 3 A holds the room from period 3, so B, preset at 1 for two periods, may
        ' take XLT-101.
        Assert.Equal("XLT-101", XepTuDongB(3, 1, "1")("So_phong").ToString())
        ' nor a room while a class is taught in it at B's first period
        Assert.Equal("", XepTuDongB(3, 1, "1", 1)("So_phong").ToString())
    End Sub

    <Fact>
    Public Sub BienBanGiamSatLamDePhongMay_PrintsTheComputerRoom()
        ' The last argument makes XLT-101's room type a computer room; the other computer-room
        ' prints below pass it too.
        WithSchedule("VELVORIA", Sub(frm, d) Assert.Contains("XLT-101", Press(frm.btnBienBanGiamSatLamDePhongMay)), 1)
    End Sub

    <Fact>
    Public Sub BienBanCoiThiPhongMay_PrintsTheComputerRoomsSupervisors()
        WithSchedule("VELVORIA", Sub(frm, d) Assert.Contains("Giám Thị Một", Press(frm.btnBienBanCoiThiPhongMay)), 1)
    End Sub

    <Fact>
    Public Sub LichThiPhongMay_PrintsTheComputerRoomsSubject()
        WithSchedule("VELVORIA", Sub(frm, d) Assert.Contains("Môn lịch thi", Press(frm.btnLichThiPhongMay)), 1)
    End Sub

    <Fact>
    Public Sub InDanhSachLichChuanDauRa_PrintsTheRoundsSubject()
        WithSchedule("PELRINO", Sub(frm, d) Assert.Contains("01 Môn lịch thi - Mã đề 1", Press(frm.btnInDanhSachLichChuanDauRa)))
    End Sub

    <Fact>
    Public Sub TongHopLichThiKetThuc_CountsTheCandidatesOfTheSubject()
        WithSchedule("PRITELIX", Sub(frm, d)
                         ' Subject and class of the seeded round both appear in the summary.
                         Dim t = Press(frm.btnTongHopLichThiKetThuc)
                         Assert.Contains("Môn lịch thi", t)
                         Assert.Contains("XLT-LOP", t)
                     End Sub)
    End Sub

    <Fact>
    Public Sub TongHopLichThiKetThuc_ListsEachSubjectOnlyOnTheDayOfItsRooms_CountingACandidateOnce()
        WithSchedule("PRITELIX", Sub(frm, d)
                         ' A second subject with its own room P 2 on the 19th, holding XLT1 as
                         ' 002.
                         Dim mon2 = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, ID_bm) VALUES (N'XLT02', N'Môn thi hai', " & d("dmBoMon") & ")")
                         Dim lop2 = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, Huy_lop) VALUES (" & d("PLAN_MonTinChi_TC") & ", N'XLT-LHP2', 0)")
                         Dim phong = NewId("INSERT INTO TCT_DotThi_Phong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi, Ten_phong, ID_phong, ID_co_so, Ngay_thi, Tu_tiet, So_tiet, Si_so) VALUES (" &
                                           d("TCT_DotThi") & ", N'" & mon2 & "', 1, 0, N'P 2', " & d("dmPhongHoc") & ", " & d("dmCoSoDaoTao") & ", '" & Year & "-12-19', 1, 2, 1)")
                         Try
                             Connect.Execute("INSERT INTO TCT_DotThi_ThiSinh (ID_dot_thi_phong, ID_sv, SBD) VALUES (" & phong & ", N'XLT1', N'002')")
                             ' Round subject rows: the first subject again with a second credit
                             ' class XLT-LHP2, and the second subject with credit class 0.
                             For Each m In {d("dmMonHoc") & ", " & lop2, mon2 & ", 0"}
                                 Connect.Execute("INSERT INTO TCT_DotThi_Mon (ID_dot_thi, ID_mon, ID_lop_tc, [Group], ID_thanh_phan_thi, So_tin_chi, ID_hinh_thuc) VALUES (" & d("TCT_DotThi") & ", " & m & ", 1, 0, 3, " & d("dmHinhThucThi") & ")")
                             Next
                             Dim t = Press(frm.btnTongHopLichThiKetThuc)
                             ' Each subject line is found by a text starting with Môn; the text
                             ' before it is the count and the fourth text after it is the day, so
                             ' each subject appears once, counted 1, on its own room's day.
                             ' Range(1, Count - 5) keeps i - 1 and i + 4 inside the list.
                             Assert.Equal({"1 Môn lịch thi 18/12/" & Year, "1 Môn thi hai 19/12/" & Year},
                                          Enumerable.Range(1, t.Count - 5).Where(Function(i) t(i).StartsWith("Môn ")).Select(Function(i) t(i - 1) & " " & t(i) & " " & t(i + 4)))
                         Finally
                             ' Removes what the body added outside the round; DeleteRound deletes
                             ' the round's rooms and subject rows.
                             Connect.Execute("DELETE FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong = " & phong)
                             Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & lop2)
                             Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & mon2)
                         End Try
                     End Sub)
    End Sub

    <Fact>
    Public Sub Timetable_ShowsEachPeriodsOwnTimes_WithTheRoomOnTheRowOfItsStart_WhenTheFirstPeriodIsEnteredLast()
        WithSchedule("", Sub(frm, d)
                         ' A period 0 from 06:15 to 07:00, in the same shift, is entered after
                         ' periods 1 and 2.
                         Dim gio0 = NewId("INSERT INTO dmGioThi (Ca, Thu_tu_ca, Tiet, Gio_bat_dau, Gio_bat_dau_code, Gio_ket_thuc, Gio_ket_thuc_code) VALUES (91, 1, 0, N'06:15', N'061500', N'07:00', N'070000')")
                         Try
                             ' Reloading makes the timetable pick up the new period.
                             frm.btnTaiDuLieu.PerformClick()
                             Dim rows = CType(frm.grcDanhSach.DataSource, DataTable).Rows.Cast(Of DataRow)()
                             ' Three rows numbered 1 to 3, each with its own times, with the new
                             ' period first.
                             Assert.Equal({"1 06:15 - 07:00", "2 07:00 - 07:45", "3 07:45 - 08:30"}, rows.Select(Function(r) r("Tiet") & " " & r("Thoi_gian")))
                             Dim room = CType(frm.grcDanhSachPhong.DataSource, DataTable).Rows(0)
                             ' The room's start time must begin the text of the row at Tu_tiet -
                             ' 1, the row of its start.
                             Assert.StartsWith(room("Gio_bat_dau").ToString(), rows(CInt(room("Tu_tiet")) - 1)("Thoi_gian").ToString())
                         Finally
                             Connect.Execute("DELETE FROM dmGioThi WHERE ID = " & gio0)
                         End Try
                     End Sub)
    End Sub

    <Fact>
    Public Sub TongHopSoLuongCoiThiCBCT_CountsTheDaysRoomsAndSupervisors()
        ' After the first text ending in /Year, the day, the next three counts are each 1 for the
        ' round's single room.
        WithSchedule("", Sub(frm, d) Assert.Equal({"1", "1", "1"}, Press(frm.btnTongHopSoLuongCoiThiCBCT).SkipWhile(Function(x) Not x.EndsWith("/" & Year)).Skip(1).Take(3)))
    End Sub

    <Fact>
    Public Sub BRARATOR_InLichKiemTraKetThucDuKien_PrintsTheSupervisors()
        WithSchedule("ALTAREN", Sub(frm, d)
                         Dim t = Press(frm.btnBRARATOR_InLichKiemTraKetThucDuKien)
                         Assert.Contains("Giám Thị Một", t)
                         Assert.Contains("Giám Thị Hai", t)
                     End Sub)
    End Sub

    <Fact>
    Public Sub VELVORIA_TongHopGioCoiThiChiTiet_PrintsTheChosenRoundsRooms()
        WithSchedule("VELVORIA", Sub(frm, d)
                         ' The round option dialog gets term, year and round before Xác nhận is
                         ' pressed; the print must then show the round's supervisor and room.
                         Dim t = Press(frm.btnVELVORIA_TongHopGioCoiThiChiTiet, "Xác nhận", Sub(f)
                                                                                              Dim o = CType(f, frmTuyChonDotThi)
                                                                                              o.luHocKy.EditValue = 1
                                                                                              o.luNamHoc.EditValue = Year
                                                                                              o.luDot.EditValue = d("TCT_DotThi")
                                                                                          End Sub)
                         Assert.Contains("Giám Thị Hai", t)
                         Assert.Contains("XLT-101", t)
                     End Sub)
    End Sub

    <Fact>
    Public Sub VELVORIA_DanhSachCanBoCoiThiDuKien_PrintsTheDaysSupervisors()
        WithSchedule("VELVORIA", Sub(frm, d) Assert.Contains("Giám Thị Một", Press(frm.btnVELVORIA_DanhSachCanBoCoiThiDuKien)))
    End Sub

    <Fact>
    Public Sub VELVORIA_DanhSachCanBoCoiThiDuKien_PrintsOnlyTheDateTickedInTheListThatAClickElsewhereCloses()
        WithSchedule("VELVORIA", Sub(frm, d)
                         ' A second room on the 19th with the first supervisor, holding XLT1 as
                         ' 002, so the date list offers two days.
                         Dim phong = NewId("INSERT INTO TCT_DotThi_Phong (ID_dot_thi, ID_mons, [Group], ID_thanh_phan_thi, Ten_phong, ID_phong, ID_co_so, Ngay_thi, Tu_tiet, So_tiet, Si_so, ID_cb_coi_thi1) VALUES (" &
                                           d("TCT_DotThi") & ", N'" & d("dmMonHoc") & "', 1, 0, N'P 2', " & d("dmPhongHoc") & ", " & d("dmCoSoDaoTao") & ", '" & Year & "-12-19', 1, 2, 1, N'XLTGV1')")
                         Try
                             Connect.Execute("INSERT INTO TCT_DotThi_ThiSinh (ID_dot_thi_phong, ID_sv, SBD) VALUES (" & phong & ", N'XLT1', N'002')")
                             Dim t = Press(frm.btnVELVORIA_DanhSachCanBoCoiThiDuKien, "In", Sub(f)
                                                                                              Dim ngay = CType(f, frmTuyChonInTCT).luNgayThi
                                                                                              ' The date list is opened; its popup is the window
                                                                                              ' owned by the option dialog and must hold exactly
                                                                                              ' one CheckedListBox.
                                                                                              ngay.ShowPopup()
                                                                                              Dim list = Application.OpenForms.Cast(Of Form)().Where(Function(w) w.Owner Is f).SelectMany(Function(w) w.Controls.OfType(Of CheckedListBox)()).Single()
                                                                                              ' The item whose value is 18 December is clicked 6
                                                                                              ' pixels in at half its height; the click near the
                                                                                              ' dialog's lower right corner must then close the
                                                                                              ' list.
                                                                                              Dim r = list.GetItemRectangle(Enumerable.Range(0, list.Items.Count).Single(Function(i) Equals(TryCast(list.Items(i), DevExpress.XtraEditors.Controls.CheckedListBoxItem)?.Value, New Date(Year, 12, 18))))
                                                                                              GridScreenTests.Click(list, New Point(r.X + 6, r.Y + r.Height \ 2))
                                                                                              GridScreenTests.Click(f, New Point(f.ClientSize.Width - 3, f.ClientSize.Height - 3))
                                                                                              Assert.False(ngay.IsPopupOpen)
                                                                                          End Sub)
                             ' Only the ticked day is printed.
                             Assert.Contains("18/12/" & Year, t)
                             Assert.DoesNotContain("19/12/" & Year, t)
                         Finally
                             Connect.Execute("DELETE FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong = " & phong)
                         End Try
                     End Sub)
    End Sub

    <Fact>
    Public Sub VELVORIA_InDanhSachThiLai_ListsTheRoomsCandidates_NotTheRoomKey()
        WithSchedule("VELVORIA", Sub(frm, d)
                         Dim t = Press(frm.btnVELVORIA_InDanhSachThiLai)
                         ' The name is split into two texts, Phạm Thí and Sinh, before the class;
                         ' no printed text may parse as a GUID, so the room key is not shown.
                         Assert.Equal({"XLT1", "Phạm Thí", "Sinh", "XLT-LOP"}, t.SkipWhile(Function(x) x <> "XLT1").Take(4))
                         Assert.DoesNotContain(t, Function(x) Guid.TryParse(x, Nothing))
                     End Sub)
    End Sub

    <Fact>
    Public Sub InLichThiTheoLopTinChi_PELRINO_NamesTheSubjectForARoomOfThreeCreditClasses()
        WithSchedule("PELRINO", Sub(frm, d)
                                    ' Two more credit classes of the same course, so with XLT-LHP
                                    ' the round has three.
                                    Dim lops = {"XLT-LHP2", "XLT-LHP3"}.Select(Function(t) NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, Huy_lop) VALUES (" & d("PLAN_MonTinChi_TC") & ", N'" & t & "', 0)")).ToArray()
                                    Try
                                        For Each l In lops
                                            ' XLT1 is registered in each new class, and each gets
                                            ' its own subject row in the round.
                                            Connect.Execute("INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc) VALUES (N'XLT1', " & l & ")")
                                            Connect.Execute("INSERT INTO TCT_DotThi_Mon (ID_dot_thi, ID_mon, [Group], ID_thanh_phan_thi, So_tin_chi, ID_lop_tc, ID_hinh_thuc) VALUES (" & d("TCT_DotThi") & ", " & d("dmMonHoc") & ", 1, 0, 3, " & l & ", " & d("dmHinhThucThi") & ")")
                                        Next
                                        Dim t = Press(frm.btnInLichThiTheoLopTinChi_PELRINO)
                                        ' After the shift heading Ca 1(07:00-08:30) come the
                                        ' subject name, 3 credits, the form name, 90 minutes and
                                        ' 1.
                                        Assert.Equal({"Môn lịch thi", "3", "Tự luận XLT", "90", "1"}, t.SkipWhile(Function(x) x <> "Ca 1(07:00-08:30)").Skip(1).Take(5))
                                    Finally
                                        Connect.Execute("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc IN (" & String.Join(", ", lops) & ")")
                                    End Try
                                End Sub)
    End Sub

    <Fact>
    Public Sub TongHopGioCoiThi_SavesEachUnitsSupervisorMinutesToAWorkbook()
        ' A fixed temp name, deleted first so the workbook read is one this run wrote.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "xlt-gio-coi-thi.xlsx")
        IO.File.Delete(file)
        WithSchedule("VELVORIA", Sub(frm, d)
                         ' SaveAs ignores every dialog except Save As, so it can be handed to all
                         ' modal forms the click opens.
                         Using m As New ModalForms(Sub(f) SaveAs(file, f))
                             frm.btnTongHopGioCoiThi.PerformClick()
                         End Using
                         Using pkg As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                             Dim ws = pkg.Workbook.Worksheets.First()
                             ' The first sheet is named after the supervisors' unit and lists the
                             ' first supervisor.
                             Assert.Equal("Đơn vị XLT", ws.Name)
                             Assert.Contains("Giám Thị Một", ws.Cells.Select(Function(c) c.Text))
                         End Using
                     End Sub)
        IO.File.Delete(file)
    End Sub

    ''' <summary>Types the path into a save dialog and saves.</summary>
    Private Shared Sub SaveAs(file As String, f As Form)
        ' Returns at once for any other dialog; otherwise it looks at the form's controls and
        ' their direct children, types the path into the first editable combo box, and clicks the
        ' button whose text, with & stripped, is Save.
        If f.Text <> "Save As" Then Return
        Dim all = f.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(c.Controls.Cast(Of Control)()))
        all.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
        all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
    End Sub

    ''' <summary>A class XR-LOP with students XR1 (registered and approved) and XR2 (registered) in credit class XR-L1
    ''' of subject XR-M, planned for the class in term 1 of namHoc; XR1 also asks to retake it.</summary>
    Private Shared Function NewRegistrations(namHoc As String) As Dictionary(Of String, Integer)
        ' Ids keyed by table name, as DeleteRegistrations expects.
        Dim k As New Dictionary(Of String, Integer)
        k("dmHe") = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'XR-Hệ')")
        k("dmKhoa") = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'XR-Khoa')")
        k("dmChuyenNganh") = NewId("INSERT INTO dmChuyenNganh (Chuyen_nganh, ID_nganh) VALUES (N'XR-CN', 0)")
        k("STU_Lop") = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_khoa, ID_chuyen_nganh, ID_dt, Khoa_hoc, Ra_truong) VALUES (N'XR-LOP', " & k("dmHe") & ", " & k("dmKhoa") & ", " & k("dmChuyenNganh") & ", 0, 46, 0)")
        k("PLAN_KeHoachNam") = NewId("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (N'" & namHoc & "')")
        ' The registration term is term 1, from 1 to 20 August of the school year's first year, so
        ' 2099-2100 gives 2099-08-01 to 2099-08-20.
        k("PLAN_HocKyDangKy_TC") = NewId("INSERT INTO PLAN_HocKyDangKy_TC (Hoc_ky, Nam_hoc, Dot, Tu_ngay, Den_ngay) VALUES (1, N'" & namHoc & "', 1, '" & namHoc.Substring(0, 4) & "-08-01', '" & namHoc.Substring(0, 4) & "-08-20')")
        k("dmMonHoc") = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, So_hoc_trinh) VALUES (N'XR-M', N'Môn đăng ký XR', 3)")
        k("PLAN_MonTinChi_TC") = NewId("INSERT INTO PLAN_MonTinChi_TC (ID_mon, Ky_dang_ky, So_tin_chi) VALUES (" & k("dmMonHoc") & ", " & k("PLAN_HocKyDangKy_TC") & ", 3)")
        k("PLAN_LopTinChi_TC") = NewId("INSERT INTO PLAN_LopTinChi_TC (ID_mon_tc, Ten_lop_hp, Huy_lop, ID_lop_lt) VALUES (" & k("PLAN_MonTinChi_TC") & ", N'XR-L1', 0, 0)")
        ' The class's plan for the subject in term 1 of namHoc, with 3 units.
        k("PLAN_KeHoachMon") = NewId("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, So_hoc_trinh) VALUES (" & k("STU_Lop") & ", " & k("dmMonHoc") & ", 1, N'" & namHoc & "', 3)")
        ' Each entry is number|name|Duyet: XR1 is approved and XR2 is not, and both are registered
        ' and not cancelled.
        For Each sv In {"1|Lê Đã Duyệt|1", "2|Võ Chưa Duyệt|0"}
            Dim p = sv.Split("|"c)
            Connect.Execute("INSERT INTO STU_HoSoSinhVien (ID_sv, Ma_sv, Ho_ten) VALUES (N'XR" & p(0) & "', N'XR" & p(0) & "', N'" & p(1) & "')")
            Connect.Execute("INSERT INTO STU_DanhSach (ID_sv, ID_lop, Trang_thai, ID_dt_sv) VALUES (N'XR" & p(0) & "', " & k("STU_Lop") & ", 0, 0)")
            Connect.Execute("INSERT INTO STU_DanhSachLopTinChi (ID_sv, ID_lop_tc, Huy_dang_ky, Duyet) VALUES (N'XR" & p(0) & "', " & k("PLAN_LopTinChi_TC") & ", 0, " & p(2) & ")")
        Next
        ' XR1's retake request, IsHocLai 1, for the same registration term.
        Connect.Execute("INSERT INTO STU_HocLaiCaiThien (ID_sv, ID_mon, Ky_dang_ky, IsHocLai) VALUES (N'XR1', " & k("dmMonHoc") & ", " & k("PLAN_HocKyDangKy_TC") & ", 1)")
        Return k
    End Function

    Private Shared Sub DeleteRegistrations(k As Dictionary(Of String, Integer))
        ' Student rows are found by XR1 and XR2 first; the keyed rows then go children first, with
        ' plan and credit class before subject and term, and class before its specialisation,
        ' faculty and dmHe.
        For Each t In {"STU_HocLaiCaiThien", "STU_DanhSachLopTinChi", "STU_DanhSach", "STU_HoSoSinhVien"}
            Connect.Execute("DELETE FROM " & t & " WHERE ID_sv IN (N'XR1', N'XR2')")
        Next
        For Each t In {"PLAN_KeHoachMon|ID_kh_mon", "PLAN_LopTinChi_TC|ID_lop_tc", "PLAN_MonTinChi_TC|ID_mon_tc", "dmMonHoc|ID_mon", "PLAN_HocKyDangKy_TC|Ky_dang_ky", "PLAN_KeHoachNam|ID_kh", "STU_Lop|ID_lop", "dmChuyenNganh|ID_chuyen_nganh", "dmKhoa|ID_khoa", "dmHe|ID_he"}
            Dim p = t.Split("|"c)
            Connect.Execute("DELETE FROM " & p(0) & " WHERE " & p(1) & " = " & k(p(0)))
        Next
    End Sub

    ''' <summary>The class's registration results from the many-students registration screen (opened on the newest period): the subject's column ticks the registered students, or only the approved ones.</summary>
    Private Shared Sub ChoNhieuResult(approved As Boolean)
        ' 2099-2100 is the school year expected in the report heading below.
        Dim k = NewRegistrations("2099-2100")
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_DangKyLopHocPhanTinChiChoNhieu()
                frm.Show()
                ' The class is found by name through the tree's search, and its row is selected
                ' before printing.
                frm.TreeViewLop1.txtTimKiem.Text = "XR-LOP"
                frm.TreeViewLop1.btnSearch.PerformClick()
                frm.grvDanhSach.SelectRow(0)
                Dim t = Press(If(approved, frm.btnKetQuaDuyetDangKyMonHoc, frm.btnKetQuaDangKyMonHocLopHanhChinh))
                Assert.Contains("HỌC KỲ 1 -  NĂM HỌC 2099-2100", t)
                Assert.Contains("Môn đăng ký XR", t)
                ' XR1 is ticked in both reports; its row reads the code, the name in two texts,
                ' and the values shown, ending in 3.
                Assert.Equal({"XR1", "Lê Đã", "Duyệt", "", "x", "", "3"}, t.SkipWhile(Function(x) x <> "XR1").Take(7))
                ' XR2 is registered but not approved, so the x four texts after its code appears
                ' only in the registration report.
                Assert.Equal(If(approved, "", "x"), t.SkipWhile(Function(x) x <> "XR2").ElementAt(4))
            End Using
        Finally
            DeleteRegistrations(k)
        End Try
    End Sub

    <Fact>
    Public Sub ChoNhieu_KetQuaDangKyMonHoc_TicksTheClasssRegisteredStudents()
        ChoNhieuResult(False)
    End Sub

    <Fact>
    Public Sub ChoNhieu_KetQuaDuyetDangKyMonHoc_TicksOnlyTheApprovedStudents()
        ChoNhieuResult(True)
    End Sub

    <Fact>
    Public Sub ThongKeDangKy_TheoLopHanhChinh_SavesTheTickedClassesRegistrationsToASheetPerClass()
        Dim k = NewRegistrations(NamHoc)
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "xr-dang-ky.xlsx")
        IO.File.Delete(file)
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThongKeDangKy_TheoLopHanhChinh()
                frm.Show()
                frm.cmbHoc_ky.SelectedValue = 1
                frm.cmbNam_hoc.SelectedValue = NamHoc
                frm.luDot.EditValue = k("PLAN_HocKyDangKy_TC")
                ' The tree is walked from the root node tagged with the new dmHe id, through first
                ' children three levels down, to the class node that is ticked.
                frm.trvLop.trvLop.Nodes.Cast(Of TreeNode)().First(Function(n) CInt(n.Tag) = k("dmHe")).Nodes(0).Nodes(0).Nodes(0).Checked = True
                ' The statistics button saves through the Save As dialog, which is answered with
                ' the temp path.
                Using m As New ModalForms(Sub(f) SaveAs(file, f))
                    frm.btnThongKeSinhVienDangKy.PerformClick()
                End Using
            End Using
            Using pkg As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                ' A single sheet named after the ticked class, holding XR1 and the subject.
                Dim ws = pkg.Workbook.Worksheets.Single()
                Assert.Equal("XR-LOP", ws.Name)
                Dim cells = ws.Cells.Select(Function(c) c.Text).ToList()
                Assert.Contains("XR1", cells)
                Assert.Contains("Môn đăng ký XR", cells)
            End Using
        Finally
            DeleteRegistrations(k)
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub TongHopHocLaiCaiThien_ThongKeNguyenVong_SavesEachSubjectsRequestsPerIntake()
        Dim k = NewRegistrations(NamHoc)
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "xr-nguyen-vong.xlsx")
        IO.File.Delete(file)
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_TongHopHocLaiCaiThien()
                frm.Show()
                frm.luHocKy.EditValue = 1
                frm.luNamHoc.EditValue = Year
                frm.luDot.EditValue = k("PLAN_HocKyDangKy_TC")
                Using m As New ModalForms(Sub(f) SaveAs(file, f))
                    frm.btnThongKeNguyenVongDangKy.PerformClick()
                End Using
            End Using
            Using pkg As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                Dim cells = pkg.Workbook.Worksheets.First().Cells.Select(Function(c) c.Text).ToList()
                Assert.Contains("Môn đăng ký XR", cells)
                ' The heading counts the one requested subject.
                Assert.Contains("DANH SÁCH CÁC HỌC PHẦN ĐĂNG KÝ: 1", cells)
            End Using
        Finally
            DeleteRegistrations(k)
            IO.File.Delete(file)
        End Try
    End Sub

    ''' <summary>The forecast screen for the intake of last year (class SL-LOP, two students, and class SL-LOP2, programme subject SL-M of its
    ''' third term, a school-wide one), term 1 of this year; runs the body, removes the data.</summary>
    Private Shared Sub WithForecast(body As Action(Of lorlaVia_ThongKeDangKy_SoLieuDuBao, Integer))
        ' The intake is last calendar year; SL-LOP has the two students and SL-LOP2 has none, both
        ' under programme 99903, whose third term holds SL-M.
        Dim khoaHoc = Date.Today.Year - 1
        Dim idHe = NewId("INSERT INTO dmHe (Ten_he) VALUES (N'SL-Hệ')")
        Dim idKhoa = NewId("INSERT INTO dmKhoa (Ten_khoa) VALUES (N'SL-Khoa')")
        Dim idLop = NewId("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_khoa, Khoa_hoc, Nien_khoa, ID_dt, Ra_truong) VALUES (N'SL-LOP', " & idHe & ", " & idKhoa & ", " & khoaHoc & ", N'" & khoaHoc & "-" & (khoaHoc + 4) & "', 99903, 0)")
        Connect.Execute("INSERT INTO STU_Lop (Ten_lop, ID_he, ID_khoa, Khoa_hoc, ID_dt, Ra_truong) VALUES (N'SL-LOP2', " & idHe & ", " & idKhoa & ", " & khoaHoc & ", 99903, 0)")
        Dim idMon = NewId("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon) VALUES (N'SL-M', N'Môn dự báo')")
        Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet (ID_dt, ID_mon, Ky_thu, So_hoc_trinh, Kien_thuc) VALUES (99903, " & idMon & ", 3, 3, 1)")
        For Each sv In {"SL1", "SL2"}
            Connect.Execute("INSERT INTO STU_HoSoSinhVien (ID_sv, Ma_sv, Ho_ten) VALUES (N'" & sv & "', N'" & sv & "', N'Sinh viên " & sv & "')")
            Connect.Execute("INSERT INTO STU_DanhSach (ID_sv, ID_lop, Trang_thai) VALUES (N'" & sv & "', " & idLop & ", 0)")
        Next
        Try
            Assert.True(Program.SignIn("admin"))
            Using frm As New lorlaVia_ThongKeDangKy_SoLieuDuBao()
                frm.Show()
                ' Choosing the filters must show no dialog at all.
                Using m As New ModalForms()
                    frm.cmbID_he.SelectedValue = idHe
                    frm.cmbHoc_ky.SelectedValue = 1
                    ' The school year is this year to next, given as text.
                    frm.cmbNam_hoc.SelectedValue = Date.Today.Year & "-" & (Date.Today.Year + 1)
                    frm.cmbKhoa_hoc1.SelectedValue = khoaHoc
                    Assert.Empty(m.Seen)
                End Using
                body(frm, idMon)
            End Using
        Finally
            ' Children first: the class list, the students, the programme rows and the subject,
            ' then both classes by dmHe id, then dmHe and the faculty.
            Connect.Execute("DELETE FROM STU_DanhSach WHERE ID_lop = " & idLop)
            Connect.Execute("DELETE FROM STU_HoSoSinhVien WHERE ID_sv IN (N'SL1', N'SL2')")
            Connect.Execute("DELETE FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = 99903")
            Connect.Execute("DELETE FROM dmMonHoc WHERE ID_mon = " & idMon)
            Connect.Execute("DELETE FROM STU_Lop WHERE ID_he = " & idHe)
            Connect.Execute("DELETE FROM dmHe WHERE ID_he = " & idHe)
            Connect.Execute("DELETE FROM dmKhoa WHERE ID_khoa = " & idKhoa)
        End Try
    End Sub

    ''' <summary>Presses a statistics button and returns the subject rows the grid shows.</summary>
    Private Shared Function Forecast(button As Button) As DataRow()
        Using m As New ModalForms()
            button.PerformClick()
            ' The click must end with the done message among what the scope saw.
            Assert.Contains("Thông báo: Đã thống kê xong số liệu", m.Seen)
        End Using
        Dim ds = CType(button.FindForm(), lorlaVia_ThongKeDangKy_SoLieuDuBao).grcHocPhan.DataSource
        ' The grid's source may be a DataView or a DataTable; either way the rows come back in the
        ' view's order.
        Return If(TryCast(ds, DataView), CType(ds, DataTable).DefaultView).Cast(Of DataRowView)().Select(Function(v) v.Row).ToArray()
    End Function

    <Fact>
    Public Sub SoLieuDuBao_ThongKe1_CountsTheIntakesStudentsForTheTermsSchoolWideSubjects()
        WithForecast(Sub(frm, idMon)
                         Dim r = Forecast(frm.cmdThongKe1).Single()
                         ' SL-M is the only subject listed: 2 students, 0 retakes, total 2.
                         Assert.Equal({"SL-M", "2", "0", "2"}, {r("Ky_hieu").ToString(), r("so_sv").ToString(), r("Hoc_lai").ToString(), r("Tong").ToString()})
                     End Sub)
    End Sub

    <Fact>
    Public Sub SoLieuDuBao_ThongKe2_CountsTheIntakesStudentsForThisYearsTerm()
        ' Picked by subject id because this statistic may list other subjects; the intake's two
        ' students are counted.
        WithForecast(Sub(frm, idMon) Assert.Equal("2", Forecast(frm.cmdThongKe2).Single(Function(r) CInt(r("ID_mon")) = idMon)("so_sv").ToString()))
    End Sub

    <Fact>
    Public Sub SoLieuDuBao_Export_SavesTheListedSubjects()
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "sl-du-bao.xlsx")
        IO.File.Delete(file)
        WithForecast(Sub(frm, idMon)
                         ' The statistics run first, so the grid has rows to export.
                         Forecast(frm.cmdThongKe1)
                         Using m As New ModalForms(Sub(f) SaveAs(file, f))
                             frm.cmdExport.PerformClick()
                         End Using
                         Using pkg As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                             Dim cells = pkg.Workbook.Worksheets.First().Cells.Select(Function(c) c.Text).ToList()
                             ' The workbook holds the title and the listed subject.
                             Assert.Contains("THỐNG KÊ SỐ LIỆU DỰ BÁO SINH VIÊN ĐĂNG KÝ", cells)
                             Assert.Contains("Môn dự báo", cells)
                         End Using
                     End Sub)
        IO.File.Delete(file)
    End Sub
End Class
