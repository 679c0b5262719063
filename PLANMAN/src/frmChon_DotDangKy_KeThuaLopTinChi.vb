' Copies a set of existing credit classes into another registration round: for one chosen subject,
' it creates a new class per source class, copies each class's timetable events, and moves the
' enrolled students across. On load the form fills the year and term combos, lists the other
' rounds of that year, and caches the equivalent-subject and grade-conversion tables. Picking a
' round loads the subject list. Saving first refuses when any source student already holds an
' active registration for the subject, then applies one of three constraint-check modes. It then
' creates or reuses the subject-in-round record, and for each source class inserts the class,
' events and students, and recomputes free seats.
Imports ESS.Bussines
Imports ESS.Objects
Imports ESSConnect
Imports DevExpress.XtraSplashScreen
Imports System.Data.SqlClient
Public Class frmChon_DotDangKy_KeThuaLopTinChi
    ''' <summary>
    ''' Gate for FillDot and LoadMonhoc, so the SelectedIndexChanged events raised while Add_Hocky
    ''' and Add_Namhoc fill the combos run no queries before Load has finished.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' Round the source classes belong to; FillDot leaves it out so the target round is always a
    ''' different one.
    ''' </summary>
    Private mKy_dang_ky As Integer = 0
    Private mID_co_so As Integer = 0
    Private mID_he As Integer = 0
    Private mID_khoa As Integer = 0
    Private mKhoa_hoc As Integer = 0
    Private mID_chuyen_nganh As Integer = 0
    ''' <summary>
    ''' Comma-separated source class IDs, spliced as-is into every IN (...) clause below, and split
    ''' on "," in btnLuu_Click to process one class at a time.
    ''' </summary>
    Private mdsID_lop_tc As String = ""
    ''' <summary>
    ''' Plan rows for the selected round, filled by LoadMonhoc; btnLuu_Click reads Ky_hieu,
    ''' So_hoc_trinh and the hour columns of the chosen subject from it.
    ''' </summary>
    Dim mdtMon As DataTable
    ''' <summary>
    ''' Equivalent-subject pairs loaded once in Load and shared by both constraint checks;
    ''' KiemTraRangBuoc works on a copy so this cache is not altered.
    ''' </summary>
    Dim mdtMonTuongDuong As DataTable
    ''' <summary>
    ''' Grade bands ordered by regulation and then by descending Tu_diem; only isTichLuy reads it.
    ''' </summary>
    Dim mdtDiemQuyDoi As DataTable
    ''' <summary>
    ''' Stores the source class list and the context (campus, level, faculty, cohort,
    ''' specialisation) passed to the subject-plan query in LoadMonhoc and to the new subject
    ''' record.
    ''' </summary>
    Sub New(ByVal dsID_lop_tc As String, ByVal Ky_dang_ky As Integer, ByVal ID_co_so As Integer, ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_chuyen_nganh As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        mKy_dang_ky = Ky_dang_ky
        mID_co_so = ID_co_so
        mID_he = ID_he
        mID_khoa = ID_khoa
        mKhoa_hoc = Khoa_hoc
        mID_chuyen_nganh = ID_chuyen_nganh
        mdsID_lop_tc = dsID_lop_tc
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub frmChon_DotDangKy_KeThuaLopTinChi_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The combos are filled while Loader is still False, so their change events do nothing;
        ' Loader is then set and FillDot runs once explicitly.
        Add_Hocky(cmbHocKy)
        Add_Namhoc(cmbNamHoc)
        Loader = True
        Call FillDot()
        mdtMonTuongDuong = Connect.SelectTable("SELECT ID_mon1 , ID_mon2, ID_mon_tuong_duong1, ID_mon_tuong_duong2 FROM dmMonHocTuongDuong", False, 5 * 60)
        mdtDiemQuyDoi = Connect.SelectTable("SELECT * FROM dbo.dmDiemQuyDoi ORDER BY ThongTu_QuyChe, Tu_diem DESC", False, 5 * 60)
    End Sub

    Private Sub FillDot()
        If Not Loader Then Exit Sub
        ' Lists rounds of the typed year other than mKy_dang_ky, only where a PLAN_KeHoachNam row
        ' exists for that year. Display text is built like "Đợt:1 Kỳ:2/<year> Ngày:dd/mm/yyyy -
        ' dd/mm/yyyy" (style 103), and Ky_phu / Hoc_tu_nguyen flags show as "X". Apostrophes in
        ' the year are doubled before splicing.
        Dim sSQL As String = " SELECT CASE a.Ky_phu WHEN 1 THEN N'X' ELSE N'' END AS Ky_phu_hien_thi,CASE a.Hoc_tu_nguyen WHEN 1 THEN N'X' ELSE N'' END AS Hoc_tu_nguyen_hien_thi, a.*, " _
            & " CONCAT(N'Đợt:', a.Dot, N' Kỳ:', a.Hoc_ky, '/', a.Nam_hoc, N' Ngày:', CONVERT(NVARCHAR(10), a.Tu_ngay, 103), ' - ', CONVERT(NVARCHAR(10), a.Den_ngay, 103)) AS Hien_thi " _
            & " FROM PLAN_HocKyDangKy_TC a JOIN  PLAN_KeHoachNam b ON b.Nam_hoc = a.Nam_hoc " _
            & " WHERE a.Nam_hoc = '" + Replace(cmbNamHoc.Text, "'", "''") + "' AND Ky_dang_ky <> " & mKy_dang_ky

        ' With no term chosen the filter becomes Hoc_ky = 0, so only rounds stored with term 0 are
        ' listed rather than every term.
        If cmbHocKy.Text <> "" Then
            sSQL += " AND a.Hoc_ky = " & cmbHocKy.SelectedValue
        Else
            sSQL += " AND a.Hoc_ky = 0"
        End If
        ' Sorts by the first four characters of the year text, then term, then round number.
        sSQL += " ORDER BY LEFT(a.Nam_hoc,4), a.Hoc_ky, a.Dot"
        Dim dt As DataTable = Connect.SelectTable(sSQL, False, 5 * 60)

        luDot.Properties.DataSource = dt
        ' Setting ItemIndex changes luDot's value, which raises EditValueChanged and so reloads
        ' the subject list for the first round.
        If dt.Rows.Count > 0 Then
            luDot.ItemIndex = 0
        End If
        Loader = True
    End Sub

    ''' <summary>
    ''' Fills the subject lookup for the selected round through the plan BLL; the full rows stay in
    ''' mdtMon for later use by the save.
    ''' </summary>
    Private Sub LoadMonhoc()
        If Loader AndAlso luDot.EditValue > 0 Then
            Dim mbo As New KehoachMonChiTiet_BLL
            mdtMon = mbo.HienThi_KeHoachMonTheoCTDT(luDot.EditValue, cmbHocKy.Text, cmbNamHoc.Text, mID_co_so, mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh)
            ' The plan can hold several rows per subject; ToTable with distinct=True keeps one row
            ' per ID_mon/Ky_hieu/Ten_mon/So_hoc_trinh combination for the lookup.
            Dim dtDistinct As DataTable = mdtMon.DefaultView.ToTable(True, "ID_mon", "Ky_hieu", "Ten_mon", "So_hoc_trinh")
            luID_mon.Properties.DataSource = dtDistinct
        End If
    End Sub

    ''' <summary>
    ''' Runs the whole copy: validation, optional constraint pre-check, subject-in-round record,
    ''' scope copy, then one new class per source class with its events and students.
    ''' </summary>
    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            If luID_mon.EditValue <= 0 Then
                Thongbao("Vui lòng chọn môn học!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim nLop As Integer = 0
            Dim nSV As Integer = 0

            ' Finds source-class students who already have an active registration (class not
            ' cancelled, registration not cancelled, not withdrawn) in any class of the chosen
            ' subject; a single row stops the copy before anything is written.
            Dim msql As String = "SELECT c.ID_sv, e.ID_dt , f.Ma_sv, f.Ho_ten" &
                " FROM dbo.PLAN_MonTinChi_TC a " &
                " JOIN dbo.PLAN_LopTinChi_TC b On a.ID_mon_tc = b.ID_mon_tc " &
                " JOIN dbo.STU_DanhSachLopTinChi c ON c.ID_lop_tc = B.ID_lop_tc " &
                " JOIN dbo.STU_DanhSach d ON d.ID_sv = c.ID_sv " &
                " JOIN dbo.STU_Lop e ON e.ID_lop = d.ID_lop " &
                " JOIN dbo.STU_HoSoSinhVien f ON f.ID_sv = d.ID_sv " &
                " WHERE b.Huy_lop = 0 And c.Huy_dang_ky = 0 And c.Rut_bot_hoc_phan = 0 " &
                " AND c.ID_sv IN (SELECT ID_sv FROM dbo.STU_DanhSachLopTinChi WHERE ID_lop_tc IN (" & mdsID_lop_tc & ")) AND a.ID_mon = " & luID_mon.EditValue

            Dim dtDangKy As DataTable = Connect.SelectTable(msql, False, 5 * 60)

            ' Collects students that are not moved, with the reason in Ghi_chu; it is exported to
            ' Excel either by the pre-check or after the copy.
            Dim dtError As New DataTable
            dtError.Columns.Add("Ma_sv")
            dtError.Columns.Add("Ho_ten")
            dtError.Columns.Add("Ghi_chu")


            If dtDangKy.Rows.Count > 0 Then
                Thongbao("Danh sách trong các lớp bạn chọn đã có sinh viên đăng ký!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Mode selection: with neither option checked, every active student of the source
            ' classes is checked first and any failure exports the list and stops before any
            ' write. With the per-student option the check runs during enrolment and failures are
            ' only skipped. With the skip option only program membership is tested.
            If optBoKiemTraRangBuoc.Checked = False And optKiemTraRangBuongTungSV.Checked = False Then
                msql = "SELECT c.ID_sv, e.ID_dt , f.Ma_sv, f.Ho_ten" &
                    " FROM dbo.PLAN_MonTinChi_TC a " &
                    " JOIN dbo.PLAN_LopTinChi_TC b On a.ID_mon_tc = b.ID_mon_tc " &
                    " JOIN dbo.STU_DanhSachLopTinChi c ON c.ID_lop_tc = B.ID_lop_tc " &
                    " JOIN dbo.STU_DanhSach d ON d.ID_sv = c.ID_sv " &
                    " JOIN dbo.STU_Lop e ON e.ID_lop = d.ID_lop " &
                    " JOIN dbo.STU_HoSoSinhVien f ON f.ID_sv = d.ID_sv " &
                    " WHERE b.Huy_lop = 0 And c.Huy_dang_ky = 0 And c.Rut_bot_hoc_phan = 0 " &
                    " AND c.ID_lop_tc IN (" & mdsID_lop_tc & ")"

                dtDangKy = Connect.SelectTable(msql, False, 5 * 60)

                Dim sText As String
                For i As Integer = 0 To dtDangKy.Rows.Count - 1
                    ' ID_dt is the program of the student's administrative class, which the
                    ' per-student check uses to load that student's program and grades.
                    sText = KiemTraRangBuoc(CInt(luID_mon.EditValue), dtDangKy.Rows(i)("ID_sv").ToString, CInt(dtDangKy.Rows(i)("ID_dt")))
                    If sText <> "" Then
                        dtError.Rows.Add(dtDangKy.Rows(i)("Ma_sv").ToString, dtDangKy.Rows(i)("Ho_ten").ToString, sText)
                    End If
                Next
                If dtError.Rows.Count > 0 Then
                    mdlCommon.ExportToExcel(dtError, Nothing, System.Drawing.Printing.PaperKind.A3, True)
                    Exit Sub
                End If
            End If

            ' The wait form is shown only after validation; the Finally block closes it on every
            ' path out of the method, including the early Exit Sub returns.
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

            Dim mbo As New MonTinChi_Bussines
            ' The target round is the one picked in luDot.
            Dim ky_dang_ky As Integer = luDot.EditValue
            Dim dtMonHocKy As DataTable = Connect.SelectTable("SELECT Ky_dang_ky,ID_mon_tc, ID_mon, So_tin_chi, Ly_thuyet, Thuc_hanh, ID_co_so_dao_tao FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky = " & ky_dang_ky, False, 5 * 60)
            ' Looks for an existing subject record in the target round; the campus condition is
            ' added only when mID_co_so > 0, e.g. with 0 the filter is just "ID_mon=<subject>".
            Dim drMon() As DataRow = dtMonHocKy.Select("ID_mon=" & luID_mon.EditValue & IIf(mID_co_so > 0, " AND ID_co_so_dao_tao = " & mID_co_so, ""))
            ' The subject was chosen from a list built from mdtMon, so row 0 here supplies the
            ' code and hours used for a new subject record and the class names.
            Dim drMonPLHP() As DataRow = mdtMon.Select("ID_mon = " & luID_mon.EditValue) ' chọn phạm vi đăng ký
            Dim ID_mon_tc As Integer = 0
            ' No subject record in the target round yet: a new one is inserted with fee 0 and
            ' coefficient 1, and its returned ID is used for every new class.
            If drMon.Length = 0 Then
                Dim objMon As New ESSMonTinChi
                objMon.ID_co_so = mID_co_so
                objMon.Ky_dang_ky = ky_dang_ky
                objMon.Ky_hieu_lop_tc = drMonPLHP(0)("Ky_hieu").ToString
                objMon.So_tien = 0
                objMon.ID_mon = drMonPLHP(0)("ID_mon")
                objMon.So_hoc_trinh = drMonPLHP(0)("So_hoc_trinh")
                objMon.He_so = 1

                objMon.Ly_thuyet = drMonPLHP(0)("Ly_thuyet")
                objMon.Thuc_hanh = drMonPLHP(0)("Thuc_hanh")
                objMon.Thao_luan = drMonPLHP(0)("Thao_luan")

                ID_mon_tc = mbo.ThemMoi_ESSMonTinChi(objMon)
                objMon.ID_mon_tc = ID_mon_tc
            Else
                ID_mon_tc = drMon(0)("ID_mon_tc")
            End If


            Try
                ' Gives the target subject a registration scope only if it has none, copying a
                ' single (TOP 1) scope row from the subjects of the source classes; any error here
                ' is swallowed so the copy continues.
                Connect.Execute("IF NOT EXISTS(SELECT * FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc = " & ID_mon_tc & ")" _
                                & "BEGIN " _
                                & "    INSERT INTO PLAN_PhamViDangKy_TC(ID_mon_tc, ID_he,ID_khoa,Khoa_hoc,ID_nganh,ID_chuyen_nganh) " _
                                & "SELECT TOP 1 " & ID_mon_tc & ", ID_he,ID_khoa,Khoa_hoc,ID_nganh,ID_chuyen_nganh FROM " _
                                & " PLAN_PhamViDangKy_TC WHERE ID_mon_tc IN (SELECT ID_mon_tc FROM PLAN_LopTinChi_TC WHERE ID_lop_tc IN (" & mdsID_lop_tc & "))" _
                                & "END")
            Catch ex As Exception
            End Try


            ' Active lecture classes (ID_lop_lt = 0) already in the target round; used to choose
            ' the next STT_lop and to count existing names. ImportLopTinChi appends each new class
            ' so later iterations see it.
            Dim dtLopHocPhan = Connect.SelectTable("SELECT a.ID_lop_tc, a.STT_lop, a.Ten_lop_hp , b.ID_mon_tc " _
                                                            & "FROM PLAN_LopTinChi_TC a JOIN PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc " _
                                                            & "WHERE a.Huy_lop = 0 AND b.Ky_dang_ky = " & ky_dang_ky & " AND a.ID_lop_lt = 0", False, 5 * 60)

            ' Source classes ordered by ID; row n supplies So_sv_min, So_sv_max and ID_cb for the
            ' class created from listID_lop(n), so the two are paired by position.
            Dim dtLopHocPhan_Chuyen = Connect.SelectTable("SELECT a.ID_lop_tc, a.STT_lop, a.Ten_lop_hp , b.ID_mon_tc, a.* " _
                                                                    & "FROM PLAN_LopTinChi_TC a JOIN PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc " _
                                                                    & "WHERE a.ID_lop_tc IN ( " & mdsID_lop_tc & ") ORDER BY A.ID_lop_tc", False, 5 * 60)
            Dim listID_lop As String() = mdsID_lop_tc.Split(",")
            For n As Integer = 0 To listID_lop.Length - 1
                Dim objLop As New ESSLopTinChi
                objLop.ID_mon_tc = ID_mon_tc
                objLop.ID_mon = luID_mon.EditValue
                objLop.ID_lop_lt = 0
                ' Next sequence number is the highest STT_lop of this subject plus one: existing
                ' 1, 2 and 5 give 6; with none the class gets 1.
                Dim dv As DataView = dtLopHocPhan.DefaultView
                dv.RowFilter = "ID_mon_tc=" & ID_mon_tc
                dv.Sort = "STT_lop"
                Dim STT_lop_new As Integer = 1
                If dv.Count > 0 Then
                    STT_lop_new = dv(dv.Count - 1)("STT_lop") + 1
                End If
                objLop.STT_lop = STT_lop_new

                ' The new class starts with no shift, weeks or dates; its timetable comes only
                ' from the events copied below.
                objLop.Ca_hoc = -1
                objLop.So_tiet_tuan = 0
                objLop.Ten_lop_hp = drMonPLHP(0)("Ky_hieu").ToString & "_"
                Dim n_lop_hp As Integer = 0
                ' This counts every class name in the round that starts with "<Ky_hieu>_". For
                ' example, with two such names the new class is named "<Ky_hieu>_ 3".
                For i As Integer = 0 To dtLopHocPhan.Rows.Count - 1
                    If dtLopHocPhan.Rows(i)("Ten_lop_hp").ToString.StartsWith(objLop.Ten_lop_hp, StringComparison.Ordinal) Then
                        n_lop_hp = n_lop_hp + 1
                    End If
                Next
                objLop.Ten_lop_hp += " " & n_lop_hp + 1

                objLop.Nhom_nganh = ""
                objLop.Nhom_chuyen_nganh = ""
                objLop.Tu_tuan = 0
                objLop.Den_tuan = 0
                objLop.So_sv_min = dtLopHocPhan_Chuyen.Rows(n)("So_sv_min")
                objLop.So_sv_max = dtLopHocPhan_Chuyen.Rows(n)("So_sv_max")
                objLop.Tu_ngay = Nothing
                objLop.Den_ngay = Nothing
                objLop.ID_dts = ""
                objLop.ID_cb = dtLopHocPhan_Chuyen.Rows(n)("ID_cb").toString


                ' Inserts the class and returns its new ID, then mirrors it into dtLopHocPhan so
                ' the next source class gets the following number and name.
                Dim ID_lop_tc_new = mbo.ThemMoi_ESSLopTinChiThucHanh(objLop)
                objLop.ID_lop_tc = ID_lop_tc_new
                ImportLopTinChi(objLop, dtLopHocPhan)

                ' Copies the source class's events that have a valid day, period and length,
                ' keeping day, period, room, lecturer, type and shift, but resetting the scheduled
                ' flag, weeks and years to 0 and the dates to NULL.
                Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC (ID_lop_tc,Thu,Tiet,ID_phong,So_tiet,Da_xep_lich,ID_cb,Loai_tiet,Tu_tuan,Den_tuan,Ca_hoc,Tu_nam,Den_nam,Tu_ngay,Den_ngay) 
SELECT " & ID_lop_tc_new & ",Thu,Tiet,ID_phong,So_tiet,0,ID_cb,Loai_tiet,0,0,Ca_hoc,0,0,NULL,NULL FROM dbo.PLAN_SukiensTinChi_TC WHERE So_tiet > 0 AND Thu >=0 AND Tiet >= 0 AND ID_lop_tc = " & listID_lop(n))
                ' Active students of the nth source class, with the program ID from their
                ' administrative class for the constraint check.
                Dim dtSangLichHoc As DataTable = Connect.SelectTable("SELECT a.*, b.Ma_sv, b.Ho_ten, d.ID_dt FROM STU_DanhSachLopTinChi a JOIN STU_HoSoSinhVien b ON a.ID_sv = b.ID_sv JOIN STU_DanhSach c ON c.ID_sv = b.ID_sv JOIN STU_Lop d ON d.ID_lop = c.ID_lop WHERE Huy_dang_ky = 0 And Rut_bot_hoc_phan = 0 And ID_lop_tc =" & listID_lop(n), False, 5 * 60)

                For Each row As DataRow In dtSangLichHoc.Rows
                    If optKiemTraRangBuongTungSV.Checked Then
                        Dim dr As String = KiemTraRangBuoc(CInt(luID_mon.EditValue), row("ID_sv").ToString, CInt(row("ID_dt")))
                        If dr = "" Then
                            Dim prm(1) As SqlParameter
                            prm(0) = New SqlParameter("@ID_sv", row("ID_sv"))
                            prm(1) = New SqlParameter("@ID_lop_Tc", ID_lop_tc_new)
                            ' Enrolment goes through the stored procedure and is then logged with
                            ' a fee update; nSV counts successful moves across all classes.
                            Connect.ExecuteSP("STU_DanhSachLopTinChi_Insert_Auto", prm)
                            Call mdlCommon.SaveLogDangKyAndUpdateDonGia(row("ID_sv"), ID_lop_tc_new, True)
                            nSV += 1
                        Else
                            dtError.Rows.Add(row("Ma_sv").ToString, row("Ho_ten").ToString, dr)
                        End If
                    Else
                        ' KiemTraMonTrongCTDT returns a row count, so any value above 0 means the
                        ' subject (or an equivalent) is in the student's program.
                        If KiemTraMonTrongCTDT(luID_mon.EditValue, row("ID_sv")) > 0 Then
                            Dim prm(1) As SqlParameter
                            prm(0) = New SqlParameter("@ID_sv", row("ID_sv"))
                            prm(1) = New SqlParameter("@ID_lop_Tc", ID_lop_tc_new)
                            Connect.ExecuteSP("STU_DanhSachLopTinChi_Insert_Auto", prm)
                            Call mdlCommon.SaveLogDangKyAndUpdateDonGia(row("ID_sv"), ID_lop_tc_new, True)
                            nSV += 1
                        Else
                            dtError.Rows.Add(row("Ma_sv").ToString, row("Ho_ten").ToString, "Môn không có trong CTDT sinh viên")
                        End If
                    End If

                Next
                nLop += 1
                ' Recomputed after all students of this class are inserted, so Cho_trong reflects
                ' the new enrolment.
                CapNhatChoTrong(ID_lop_tc_new)
            Next
            ' The success count is shown first, then the list of students not moved is exported.
            Thongbao("Sao chép - tạo mới thành công " & nLop & " lớp, " & nSV & " sinh viên", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            If dtError.Rows.Count > 0 Then
                Call mdlCommon.ExportToExcel(dtError, Nothing, System.Drawing.Printing.PaperKind.A3, True)
            End If
        Catch ex As Exception
            ' Each insert is its own call, so classes and enrolments made before the exception
            ' remain in place.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Adds only ID_mon_tc, STT_lop and Ten_lop_hp, the three columns the numbering and naming
    ''' steps read; AcceptChanges marks the row unchanged.
    ''' </summary>
    Private Sub ImportLopTinChi(ByVal obj As ESSLopTinChi, ByVal dt As DataTable)
        Dim r As DataRow = dt.NewRow
        r("ID_mon_tc") = obj.ID_mon_tc
        r("STT_lop") = obj.STT_lop
        r("Ten_lop_hp") = obj.Ten_lop_hp
        dt.Rows.Add(r)
        dt.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Free seats are So_sv_max minus active registrations, e.g. 60 max with 45 active and not
    ''' withdrawn gives 15.
    ''' </summary>
    Private Sub CapNhatChoTrong(ByVal ID_lop_tc As Integer)
        Dim sChoTrong As String = "update PLAN_LopTinChi_TC " _
       & " set Cho_trong = So_sv_max -  (Select COUNT(ID_sv) FROM STU_DanhSachLopTinChi  " _
       & " where  STU_DanhSachLopTinChi.Rut_bot_hoc_phan =0 And Huy_dang_ky=0 And STU_DanhSachLopTinChi.ID_lop_tc = " & ID_lop_tc & " )" _
       & " WHERE PLAN_LopTinChi_TC.ID_lop_tc = " & ID_lop_tc
        Call Connect.Execute(sChoTrong)
    End Sub

    ''' <summary>
    ''' Shared by both combos: changing year or term reloads the round list, which in turn reloads
    ''' subjects.
    ''' </summary>
    Private Sub cmbNamHoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNamHoc.SelectedIndexChanged, cmbHocKy.SelectedIndexChanged
        Call FillDot()
    End Sub

    Private Sub luDot_EditValueChanged(sender As Object, e As EventArgs) Handles luDot.EditValueChanged
        Call LoadMonhoc()
    End Sub

    ''' <summary>
    ''' Set-based check for all students of ID_lops (or one ID_sv when given). It joins each
    ''' student's program, widened by equivalent subjects, to its constraint rows. Types 2 and 3
    ''' pass when the student has an active registration in the constraint subject or a best TBCMH
    ''' &gt;= 4, directly or through ID_mon_tuong_duong1; type 1 needs TBCMH &gt;= 4. Only failing
    ''' or unconstrained rows are kept, and rows with non-empty Dieu_kien text are returned.
    ''' </summary>
    Private Function KiemTraRangBuoc(ID_lops As String, ID_mon As Integer, ID_sv As String) As DataTable
        Dim dtRangBuoc As DataTable

        Try
            Dim msqlRangBuoc As String = "SELECT a.ID_mon, h.Ma_sv, h.Ho_ten, d.Loai_rang_buoc, 
  (CASE WHEN d.Loai_rang_buoc = 1 THEN  
   N'Điều kiện Tiên quyết: Để đăng ký được học phần này, sv phải đăng ký học phần ' + g.Ten_mon + N' và có điểm TBCMH >=5' 
    WHEN d.Loai_rang_buoc = 2 THEN 
    N'Điều kiện học trước: Để đăng ký được học phần này, sv phải đăng ký học phần ' +g.Ten_mon 
    WHEN d.Loai_rang_buoc = 3 THEN 
    N'Điều kiện song hành: Để đăng ký được học phần này, sv phải đăng ký học phần ' +g.Ten_mon 
   WHEN d.Loai_rang_buoc IS NULL AND a.ID_MON IS NULL THEN 
    N'Môn không có trong CTĐT sinh viên' 
    END ) Dieu_kien 
    FROM  STU_Lop b 
    JOIN dbo.STU_DanhSach c ON c.ID_lop = b.ID_lop 
    LEFT Join
     (SELECT a.ID_mon, a.ID_dt FROM dbo.PLAN_ChuongTrinhDaoTaoChiTiet a 
       UNION
 	   SELECT a.ID_mon_tuong_duong1 ID_mon,ID_dt FROM dmMonHocTuongDuong a INNER JOIN PLAN_ChuongTrinhDaoTaoChiTiet b ON a.ID_mon1=b.ID_mon
 	   UNION
 	   SELECT a.ID_mon_tuong_duong2 ID_mon,ID_dt FROM dmMonHocTuongDuong a INNER JOIN PLAN_ChuongTrinhDaoTaoChiTiet b ON a.ID_mon2=b.ID_mon
 	 ) a ON a.ID_dt = B.ID_dt And a.ID_mon =  " & ID_mon & "
  LEFT JOIN
     (SELECT  ctdtrb.ID_mon_rb, ctdtrb.Loai_rang_buoc, Ten_rang_buoc, mhrb.Ten_mon AS Ten_mon_rb, ctdtct.Ky_thu, ctdtct.Tu_chon, ctdtct.So_hoc_trinh, ctdtct.ID_mon , ctdtct.ID_dt , Nhom_tu_chon
      FROM dmMonHoc mh INNER JOIN 
 	  PLAN_ChuongTrinhDaoTaoRangBuoc ctdtrb On mh.ID_mon = ctdtrb.ID_mon RIGHT OUTER JOIN
 		(SELECT ID_mon,ID_dt,Ky_thu,Nhom_tu_chon,Tu_chon,So_hoc_trinh FROM PLAN_ChuongTrinhDaoTaoChiTiet 
 		UNION SELECT a.ID_mon_tuong_duong1 ID_mon,ID_dt,Ky_thu,Nhom_tu_chon,Tu_chon,So_hoc_trinh FROM dmMonHocTuongDuong a INNER JOIN PLAN_ChuongTrinhDaoTaoChiTiet b ON a.ID_mon1=b.ID_mon 
 		UNION SELECT a.ID_mon_tuong_duong2 ID_mon,ID_dt,Ky_thu,Nhom_tu_chon,Tu_chon,So_hoc_trinh FROM dmMonHocTuongDuong a INNER JOIN PLAN_ChuongTrinhDaoTaoChiTiet b ON a.ID_mon2=b.ID_mon) ctdtct ON ctdtrb.ID_dt = ctdtct.ID_dt And ctdtrb.ID_mon = ctdtct.ID_mon LEFT JOIN 
 dmLoaiRangBuoc lrb ON ctdtrb.Loai_rang_buoc=lrb.Loai_rang_buoc LEFT JOIN 
 dmMonHoc mhrb ON mhrb.id_mon=ctdtrb.id_mon_rb
 ) d ON d.ID_mon=a.ID_mon AND d.ID_dt = a.ID_dt
 LEFT  JOIN dbo.dmLoaiRangBuoc e ON e.Loai_rang_buoc = d.Loai_rang_buoc 
 LEFT  JOIN dbo.dmMonHoc g ON g.ID_mon = D.ID_mon_rb 
 JOIN dbo.STU_HoSoSinhVien h ON h.ID_sv = c.ID_sv 
WHERE c.ID_sv IN (SELECT ID_sv FROM dbo.STU_DanhSachLopTinChi WHERE ID_lop_tc IN (" & ID_lops & ") " & IIf(ID_sv <> "", " AND ID_sv ='" & Replace(ID_sv, "'", "''") & "'", "") & " ) " & vbNewLine &
 " And (d.Loai_rang_buoc Is NULL Or ( " & vbNewLine &
 " CASE WHEN d.Loai_rang_buoc IN (2,3) THEN   " & vbNewLine &
 " IIF((Select COUNT(*) FROM STU_DanhSachLopTinChi a JOIN " & vbNewLine &
 " PLAN_LopTinChi_TC b On a.ID_lop_tc = b.ID_lop_tc JOIN  " & vbNewLine &
 " Plan_MonTinChi_TC c ON b.ID_mon_tc = c.ID_mon_tc  " & vbNewLine &
 " WHERE a.Huy_dang_ky = 0 AND b.Huy_lop = 0 AND c.ID_mon = g.ID_mon AND a.ID_sv = h.ID_sv) > 0 " & vbNewLine &
 "  Or (SELECT MAX(TBCMH) TBCMH FROM (SELECT MAX(TBCMH) TBCMH FROM dbo.MARK_Diem_TC a JOIN dbo.MARK_DiemThi_TC b ON a.ID_diem = b.ID_diem WHERE a.ID_mon = g.ID_mon And a.ID_sv = h.ID_sv" & vbNewLine &
 " 										 UNION" & vbNewLine &
 " 										  SELECT MAX(TBCMH) TBCMH FROM dbo.MARK_Diem_TC a JOIN dbo.MARK_DiemThi_TC b ON a.ID_diem = b.ID_diem JOIN dbo.dmMonHocTuongDuong c ON c.ID_mon1 = g.ID_mon  WHERE a.ID_mon = C.ID_mon_tuong_duong1 And a.ID_sv = h.ID_sv" & vbNewLine &
 " 										) Z) >= 4,1,0) " & vbNewLine &
 " WHEN d.Loai_rang_buoc IN (1) THEN  " & vbNewLine &
 "   IIF((SELECT MAX(TBCMH) TBCMH FROM (SELECT MAX(TBCMH) TBCMH FROM dbo.MARK_Diem_TC a JOIN dbo.MARK_DiemThi_TC b ON a.ID_diem = b.ID_diem WHERE a.ID_mon = g.ID_mon And a.ID_sv = h.ID_sv" & vbNewLine &
 " 										 UNION" & vbNewLine &
 " 										  SELECT MAX(TBCMH) TBCMH FROM dbo.MARK_Diem_TC a JOIN dbo.MARK_DiemThi_TC b ON a.ID_diem = b.ID_diem JOIN dbo.dmMonHocTuongDuong c ON c.ID_mon1 = g.ID_mon  WHERE a.ID_mon = C.ID_mon_tuong_duong1 AND a.ID_sv = h.ID_sv " & vbNewLine &
 " 										) Z) >= 4,1,0)  
                                     ELSE 0 END) = 0)"

            Dim dt As DataTable = Connect.SelectTable(msqlRangBuoc, False, 5 * 60)
            ' Keeps only rows that produced a message; unconstrained rows that are in the program
            ' produce none.
            dt.DefaultView.RowFilter = "Dieu_kien <> ''"
            dtRangBuoc = dt.DefaultView.ToTable
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

        Return dtRangBuoc
    End Function
    ''' <summary>
    ''' Per-student check returning "" on pass or a message on failure. It loads the student's
    ''' grades, program and the classes registered in the selected round, then matches the subject
    ''' against the program directly or through equivalents.
    ''' </summary>
    Private Function KiemTraRangBuoc(ID_mon As Integer, ID_sv As String, ID_dt As Integer) As String
        Dim SReturn As String
        Try
            Dim BangDiem As New ESS.Bussines.BangDiemCaNhan_Bussines("P1", ID_sv, ID_dt, 0, "", True)
            Dim dtDiem As DataTable = BangDiem.BangDiem

            Dim PortalDKLTC As New ESS.Bussines.PortalDangKyLopTinChi_Bussines
            PortalDKLTC = New ESS.Bussines.PortalDangKyLopTinChi_Bussines(ID_sv, ID_dt, 0, 0, 0, 0, 0)

            Dim dtCTDT As DataTable = PortalDKLTC.ESSChuongTrinhDaotao
            Dim dtMonDangKy As DataTable = PortalDKLTC.DanhSachLopDaDangKy(ID_sv, luDot.EditValue, "")
            ' kiểm tra rằng buộc môn học

            Dim strRang_buoc As String = ""
            Dim arrMonTuongDuong1 As New List(Of Integer)
            Dim arrMonTuongDuong2 As New List(Of Integer)

            ' Works on a copy so the shared cache survives the removals below.
            Dim dtMonTuongDuong As DataTable = mdtMonTuongDuong.Copy
            ' Walks backwards so RemoveAt does not shift rows not yet visited. A pair is dropped
            ' when either equivalent subject is itself in the student's program, so equivalence is
            ' used only when the program lacks the alternative.
            For i As Integer = dtMonTuongDuong.Rows.Count - 1 To 0 Step -1
                If dtCTDT.Select("ID_mon = " & dtMonTuongDuong.Rows(i)("ID_mon_tuong_duong1")).Length > 0 OrElse dtCTDT.Select("ID_mon = " & dtMonTuongDuong.Rows(i)("ID_mon_tuong_duong2")).Length > 0 Then
                    dtMonTuongDuong.Rows.RemoveAt(i)
                End If
            Next

            ' Collects equivalents in both directions: pairs listing the subject as an original
            ' give their equivalents, and pairs listing it as an equivalent give their originals.
            Dim dr() As DataRow = dtMonTuongDuong.Select("ID_mon1 = " & ID_mon & " OR ID_mon2 = " & ID_mon)
            For i As Integer = 0 To dr.Length - 1
                If dr(i)("ID_mon_tuong_duong1") > 0 Then arrMonTuongDuong1.Add(dr(i)("ID_mon_tuong_duong1"))
                If dr(i)("ID_mon_tuong_duong2") > 0 Then arrMonTuongDuong2.Add(dr(i)("ID_mon_tuong_duong2"))
            Next

            dr = dtMonTuongDuong.Select("ID_mon_tuong_duong1 = " & ID_mon & " OR ID_mon_tuong_duong2 = " & ID_mon)
            For i As Integer = 0 To dr.Length - 1
                If dr(i)("ID_mon1") > 0 Then arrMonTuongDuong1.Add(dr(i)("ID_mon1"))
                If dr(i)("ID_mon2") > 0 Then arrMonTuongDuong2.Add(dr(i)("ID_mon2"))
            Next

            Dim EXISTMON As Boolean = False
            Dim ID_mon_rb As Integer
            Dim Loai_rang_buoc As Integer
            Dim Ten_mon_rb As String

            ' Takes the first matching program row that has a constraint; if none has one, the
            ' values of the last matching row remain.
            For i As Integer = 0 To dtCTDT.Rows.Count - 1
                If dtCTDT.Rows(i)("ID_mon") = ID_mon Or arrMonTuongDuong1.Contains(dtCTDT.Rows(i)("ID_mon")) Or arrMonTuongDuong2.Contains(dtCTDT.Rows(i)("ID_mon")) Then
                    EXISTMON = True
                    ' Prefixing "0" turns an empty or DBNull value into 0 before the implicit
                    ' conversion, e.g. "15" becomes "015" = 15 and "" becomes "0".
                    ID_mon_rb = "0" & dtCTDT.Rows(i)("ID_mon_rb").ToString
                    Loai_rang_buoc = "0" & dtCTDT.Rows(i)("Loai_rang_buoc").ToString
                    Ten_mon_rb = dtCTDT.Rows(i)("Ten_mon_rb").ToString
                    If ID_mon_rb > 0 Then
                        Exit For
                    End If
                End If
            Next


            If Not EXISTMON Then
                strRang_buoc = "Môn không có trong CTDT sinh viên"
                Return strRang_buoc
            End If


            If ID_mon_rb > 0 Then
                ' Type 1 fails when the best grade is below 4, and registration alone does not
                ' count. Type 2 fails only when there is neither a grade nor an active
                ' registration (-1). Type 3 fails when the constraint subject is not among the
                ' classes registered in the selected round.
                Select Case Loai_rang_buoc
                    Case 1
                        If DiemMonRangBuoc(ID_sv, ID_mon_rb, dtDiem, True) < 4 Then
                            strRang_buoc = "Điều kiện Tiên quyết: Để đăng ký được học phần này, bạn phải đăng ký học phần " & Ten_mon_rb & " và có điểm TBCMH >=4. Bạn vẫn muốn tiếp tục"

                            Return strRang_buoc
                        End If
                    Case 2
                        If DiemMonRangBuoc(ID_sv, ID_mon_rb, dtDiem) = -1 Then
                            strRang_buoc = "Điều kiện học trước: Để đăng ký được học phần này, bạn phải đăng ký học phần " & Ten_mon_rb & " có điểm TBCMH>=0. Bạn vẫn muốn tiếp tục"
                            Return strRang_buoc
                        End If
                    Case 3
                        If Not ExistMonSongHanh(ID_mon_rb, dtMonDangKy) Then
                            strRang_buoc = "Điều kiện song hành: Để đăng ký được học phần này, bạn phải đăng ký học phần " & Ten_mon_rb & ". Bạn vẫn muốn tiếp tục"
                            Return strRang_buoc
                        End If
                End Select
            End If

            Return ""

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

        ' Reached only after the catch block has shown the error.
        Return SReturn
    End Function
    ''' <summary>
    ''' Returns the first TBCMH for ID_mon_rb in dtDiem, or -1 when there is none. When not a
    ''' prerequisite check and still -1, it returns 5 if the student has an active registration in
    ''' the constraint subject or its equivalents; so with no grade and one such registration, type
    ''' 2 passes.
    ''' </summary>
    Private Function DiemMonRangBuoc(ID_sv As String, ID_mon_rb As Integer, dtDiem As DataTable, Optional isTien_quyet As Boolean = False) As Double
        Dim dDiem As Double
        Try

            ' Seeding with "0" keeps each IN list non-empty, e.g. "0" alone or "0,17,23".
            Dim sID_mon_tuong_duong1 As String = "0"
            Dim sID_mon_tuong_duong2 As String = "0"
            Dim drs() As DataRow = mdtMonTuongDuong.Select("ID_mon1 = " & ID_mon_rb & " OR ID_mon2 = " & ID_mon_rb)
            For i As Integer = 0 To drs.Length - 1
                If drs(i)("ID_mon_tuong_duong1") > 0 Then sID_mon_tuong_duong1 &= "," & drs(i)("ID_mon_tuong_duong1")
                If drs(i)("ID_mon_tuong_duong2") > 0 Then sID_mon_tuong_duong2 &= "," & drs(i)("ID_mon_tuong_duong2")
            Next

            Dim dtMonHoanThanh As DataTable = Connect.SelectTable("SELECT a.ID FROM STU_DanhSachLopTinChi a JOIN " & vbNewLine _
            & "PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc JOIN " & vbNewLine _
            & "Plan_MonTinChi_TC c ON b.ID_mon_tc = c.ID_mon_tc " & vbNewLine _
            & "WHERE a.Huy_dang_ky = 0 AND b.Huy_lop = 0 " & vbNewLine _
            & " AND (c.ID_mon IN (" & ID_mon_rb & ")  " & vbNewLine _
            & " OR c.ID_mon IN (" & sID_mon_tuong_duong1 & ")  " & vbNewLine _
            & " Or c.ID_mon IN (" & sID_mon_tuong_duong2 & ")) AND a.ID_sv = '" & Replace(ID_sv, "'", "''") & "'", False, 5 * 60)
            dDiem = -1
            For i As Integer = 0 To dtDiem.Rows.Count - 1
                If dtDiem.Rows(i)("ID_mon") = ID_mon_rb Then
                    dDiem = dtDiem.Rows(i)("TBCMH")
                    Exit For
                End If
            Next
            If Not isTien_quyet And dDiem = -1 Then
                If dtMonHoanThanh.Rows.Count > 0 Then
                    dDiem = 5
                End If
            End If


            Return dDiem

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
    ''' <summary>
    ''' True when any registered class row has the given ID_mon; an empty table gives False.
    ''' </summary>
    Private Function ExistMonSongHanh(ID_mon As Integer, dtMonDK As DataTable) As Boolean
        Try
            For i As Integer = 0 To dtMonDK.Rows.Count - 1
                If dtMonDK.Rows(i)("ID_mon") = ID_mon Then
                    Return True
                End If
            Next
            Return False

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function

    ''' <summary>
    ''' Returns Tich_luy of the first band with Tu_diem &lt;= TBCMH &lt; Den_diem for the
    ''' regulation; an empty regulation matches every row. For example, with a band from 4.0 to 5.5,
    ''' TBCMH 5.0 matches and 5.5 falls into the next band. No matching band gives False.
    ''' </summary>
    Private Function isTichLuy(ByVal TBCMH As Double, ThongTu_QuyChe As String) As Boolean
        Try
            For i As Integer = 0 To mdtDiemQuyDoi.Rows.Count - 1
                If mdtDiemQuyDoi.Rows(i)("ThongTu_QuyChe").ToString = ThongTu_QuyChe Or ThongTu_QuyChe = "" Then
                    If CDbl(mdtDiemQuyDoi.Rows(i)("Tu_diem")) <= TBCMH And TBCMH < CDbl(mdtDiemQuyDoi.Rows(i)("Den_diem")) Then
                        Return mdtDiemQuyDoi.Rows(i)("Tich_luy")
                    End If
                End If
            Next
            Return False

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
    ''' <summary>
    ''' Counts program rows of the student's administrative class whose subject is ID_mon itself or
    ''' an equivalent reached through dmMonHocTuongDuong; 0 means the subject is not in the
    ''' student's program.
    ''' </summary>
    Private Function KiemTraMonTrongCTDT(ID_mon As Integer, ID_sv As String) As Integer
        Try
            Dim msql As String = "SELECT ctdtct.ID_mon FROM dbo.STU_DanhSach a 
 Join dbo.STU_Lop b On a.ID_lop = b.ID_lop 
 JOIN (SELECT ID_mon,ID_dt,Ky_thu,Nhom_tu_chon,Tu_chon,So_hoc_trinh FROM PLAN_ChuongTrinhDaoTaoChiTiet 
 UNION SELECT a.ID_mon_tuong_duong1 ID_mon, ID_dt, Ky_thu, Nhom_tu_chon, Tu_chon, So_hoc_trinh FROM dmMonHocTuongDuong a INNER JOIN PLAN_ChuongTrinhDaoTaoChiTiet b ON a.ID_mon1=b.ID_mon  
 UNION SELECT a.ID_mon_tuong_duong2 ID_mon,ID_dt,Ky_thu,Nhom_tu_chon,Tu_chon,So_hoc_trinh FROM dmMonHocTuongDuong a INNER JOIN PLAN_ChuongTrinhDaoTaoChiTiet b ON a.ID_mon2=b.ID_mon) 
 ctdtct ON b.ID_dt = ctdtct.ID_dt 
 WHERE ctdtct.ID_mon = " & ID_mon & " And a.ID_sv = '" & Replace(ID_sv, "'", "''") & "'"

            Dim dt As DataTable = Connect.SelectTable(msql, False, 5 * 60)

            Return dt.Rows.Count

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
End Class
