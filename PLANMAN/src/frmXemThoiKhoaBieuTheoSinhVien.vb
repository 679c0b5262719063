' Shows the timetable and course registrations of one student, found by student code and filtered
' by optional term, school year and round combos. Entering a code stores the student's ID and a
' caption, then Load queries the database for the selected tab page: a per-slot list with week and
' period strips, a week-phase grid split into morning and afternoon rows, or the registration list
' with a fee-paid flag. Combo changes, the Delete key on a combo and tab clicks all rerun Load,
' which does nothing until the form has loaded and a 36-character student ID is held. The export
' button copies whichever of the list and week grids hold data into one Excel workbook.
Imports ESSConnect
Imports ESS.DBManager
Imports ESS.Objects
Imports TorvoLor
Imports Newtonsoft
Imports DevExpress.XtraSplashScreen

Public Class frmXemThoiKhoaBieuTheoSinhVien
    ''' <summary>
    ''' Stays False while Form_Load fills the combos, so any SelectedIndexChanged raised during that
    ''' filling reaches Load and is ignored.
    ''' </summary>
    Dim mLoad As Boolean = False
    ''' <summary>
    ''' Student ID as text. The string "0" marks no student, and Load only runs queries when this
    ''' holds exactly 36 characters.
    ''' </summary>
    Dim mID_sv As String = 0
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Presets the student ID. Form_Load queries nothing, so the grids fill the first time Load is
    ''' triggered by a combo change, the Delete key or a tab click.
    ''' </summary>
    Public Sub New(ByVal ID_sv As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mID_sv = ID_sv
    End Sub


    Private Sub frmXemThoiKhoaBieuTheoSinhVien_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FillComboHocky(cmbHocKy)
        FillComboNamhoc(cmbNamHoc)
        FillComboDot(cmbDot)

        ' Setting the flag last is what lets later combo and tab events reach the queries.
        mLoad = True
    End Sub

    ''' <summary>
    ''' Runs on Enter (character code 13), including when it is pressed on the info label. The code
    ''' is read from txtMa_sv whichever control raised the event.
    ''' </summary>
    Private Sub txtMa_sv_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMa_sv.KeyPress, lbThongTin.KeyPress
        If Asc(e.KeyChar) = 13 Then
            ' The trimmed code has its quotes doubled so it sits inside the N'...' literal. The
            ' student is joined to class and major, and only the first matching row is used.
            Dim dtSinhVien As DataTable = Connect.SelectTable(" SELECT a.ID_sv, a.Ma_sv, a.Ho_ten, c.Ten_lop, d.Chuyen_nganh  " +
                              "FROM STU_HoSoSinhVien a JOIN " +
                              " STU_DanhSach b ON b.ID_sv = a.ID_sv JOIN " +
                              " STU_Lop c ON c.ID_lop = b.ID_lop JOIN " +
                              " dmChuyenNganh d ON d.ID_chuyen_nganh = c.ID_chuyen_nganh " +
                              " WHERE a.Ma_sv =  N'" + txtMa_sv.Text.Trim.Replace("'", "''") + "'", False, CType(300, CacheConnect.CacheExpiryTime))
            ' All three grids are cleared before the outcome is known, so the previous student's
            ' data never stays on screen. Tabs other than the current one stay empty until Load
            ' runs for them.
            grcDanhSach.DataSource = Nothing
            grcDanhSachKieuTuan.DataSource = Nothing
            grcDanhSachDangKy.DataSource = Nothing
            If dtSinhVien.Rows.Count > 0 Then
                mID_sv = dtSinhVien.Rows(0)("ID_sv").ToString
                lbThongTin.Text = dtSinhVien.Rows(0)("Ho_ten") & " - Lớp: " & dtSinhVien.Rows(0)("Ten_lop") & " - CN: " & dtSinhVien.Rows(0)("Chuyen_nganh")
                ' Load fills only the grid of the selected tab page.
                Load()
            Else
                ' Resetting to "0" makes Load skip all queries until a valid code is entered.
                mID_sv = 0
                lbThongTin.Text = "Không tìm được kết quả ứng với thông tin mã sinh viên này./."
            End If
        End If
    End Sub
    ''' <summary>
    ''' The three combos share HandleCombo_Delkey. After it runs, Load rebuilds the current tab with
    ''' whatever the combos then hold.
    ''' </summary>
    Private Sub cmbHocKy_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbHocKy.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
            Load()
        End If
    End Sub

    Private Sub cmbNamHoc_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbNamHoc.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
            Load()
        End If
    End Sub

    Private Sub cmbDot_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbDot.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
            Load()
        End If
    End Sub

    ''' <summary>
    ''' Clicking the tab strip reloads for the newly selected page. Exceptions are ignored here.
    ''' </summary>
    Private Sub TabPane_Click(sender As Object, e As EventArgs) Handles TabPane1.Click
        Try
            Load()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Builds SQL for the selected tab page and binds the result to that page's grid, under a wait
    ''' form. The Finally block closes the wait form whether the queries succeed or fail, and errors
    ''' are shown as a message.
    ''' </summary>
    Private Sub Load()
        Try
            ' Skips everything before Form_Load finishes or while no student is held.
            If mLoad And mID_sv.Length = 36 Then

                Dim dtHocKy_Dot As DataTable
                Dim dtDai As DataTable
                Dim dtDaidis As DataTable

                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

                ' str collects optional filter clauses appended to each tab's query. Round and
                ' term texts pass through CInt, so a non-numeric combo text raises and ends in the
                ' error message. Round 1 and term 2 with a year chosen give " AND h.Dot = 1 AND
                ' h.Hoc_ky = 2 AND h.Nam_hoc = '<year text>'".
                Dim str As String = ""

                If cmbDot.Text <> "" Then str += " AND h.Dot = " + CInt(cmbDot.Text).ToString
                If cmbHocKy.Text <> "" Then str += " AND h.Hoc_ky = " + CInt(cmbHocKy.Text).ToString
                If cmbNamHoc.Text <> "" Then str += " AND h.Nam_hoc = '" + cmbNamHoc.Text.Trim.Replace("'", "''") + "'"

                '----nếu là danh sách tuần------
                If TabPane1.SelectedPage.Name = "tabKieuList" Then

                    'Kiểu danh sách theo tuần
                    dtDaidis = Connect.SelectTable("SELECT (Tiet +1) AS VALUE, RIGHT((Tiet +1),1) AS NAME,'-' AS SYS FROM dmGioHoc", False, CType(300, CacheConnect.CacheExpiryTime))
                    ' dtDaidis holds one row per period: VALUE is Tiet+1, NAME is its last digit,
                    ' and SYS is a '-' placeholder that GetListTiet overwrites. When both term and
                    ' year are set, dtDai holds the weeks of that term's span in that year;
                    ' otherwise it holds the distinct weeks of all terms.
                    If cmbHocKy.Text <> "" And cmbNamHoc.Text <> "" Then
                        dtDai = Connect.SelectTable(" SELECT c.Tuan_thu AS VALUE, RIGHT((c.Tuan_thu),1) AS NAME, '-' AS SYS, c.Tu_ngay, c.Den_ngay " &
                                                "FROM PLAN_KeHoachNam a JOIN " & " Plan_KeHoachKy b ON b.Nam_hoc = a.Nam_hoc " &
                                                "And b.Hoc_ky = " & CInt(cmbHocKy.SelectedValue).ToString & " And b.Nam_hoc = '" & cmbNamHoc.Text.Replace("'", "''") & "' JOIN " &
                                                " PLAN_KeHoachTuan c ON " &
                                                "c.ID_kh = a.ID_kh AND c.Tuan_thu >= b.Tu_tuan AND c.Tuan_thu <= b.Den_tuan ", False, CType(300, CacheConnect.CacheExpiryTime))
                    Else
                        dtDai = Connect.SelectTable(" SELECT DISTINCT c.Tuan_thu AS VALUE, RIGHT((c.Tuan_thu),1) AS NAME, '-' AS SYS  " +
                                                "FROM PLAN_KeHoachNam a JOIN " + " Plan_KeHoachKy b ON b.Nam_hoc = a.Nam_hoc" + " JOIN " +
                                                " PLAN_KeHoachTuan c ON " +
                                                "c.ID_kh = a.ID_kh AND c.Tuan_thu >= b.Tu_tuan AND c.Tuan_thu <= b.Den_tuan ", False, CType(300, CacheConnect.CacheExpiryTime))
                    End If

                    ' Returns one row per timetable event for each approved, uncancelled
                    ' registration of the student in an uncancelled class. Thu shows stored Thu+2,
                    ' with results 0 and 1 blank and 8 shown as CN, so stored 0 displays as 2.
                    ' Tiet shows Tiet+1, with 0 blank. Si_so counts the class's registrations that
                    ' are neither cancelled nor withdrawn, and Group labels round/term/year.
                    Dim tsql As String = " SELECT a.ID, b.ID_lops, h.Nam_hoc, h.Hoc_ky, " +
                                                                " d.Ky_hieu, d.Ten_mon, " +
                                                                "ISNULL(e.Ma_cb,'') AS Ma_cb, ISNULL(e.Ho_ten,'') AS Ho_ten, ISNULL(dbo.getName(e.Ho_ten),'') As Ten, " +
                                                                "ISNULL(f.So_phong,'') AS So_phong, CASE CONVERT(NVARCHAR(50),(a.Thu + 2)) WHEN N'0' THEN N'' WHEN N'1' THEN N'' WHEN N'8' THEN N'CN' ELSE CONVERT(NVARCHAR(50),(a.Thu" +
                                                                " +2)) END AS Thu, " + " CASE CONVERT(NVARCHAR(50),(a.Tiet +1)) WHEN '0' THEN '' ELSE CONVERT(NVARCHAR(50),(a.Tiet +1)) END AS Tiet, " + " CASE " +
                                                                "CONVERT(NVARCHAR(50),a.So_tiet) WHEN '0' THEN '' ELSE CONVERT(NVARCHAR(50),a.So_tiet) END AS So_tiet, " + " a.Tu_ngay, a.Den_ngay, a.Tu_tu" +
                                                                "an, a.Den_tuan,b.Ten_lop_hp,(SELECT COUNT(ID_sv) FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = b.ID_lop_tc AND Huy_dang_ky = 0 AND Rut_bot_hoc_phan = 0) AS Si_so, " + " C" +
                                                                "ASE g.Chuyen_nganh2 WHEN 1 THEN 'X' ELSE '' END AS Nganh_2," + " N'Đợt: ' + CONVERT(CHAR(1),h.Dot) + '/' + CONVERT(CHAR(1),h.Hoc_ky) + '/' + h.Nam_hoc AS [Group] " + " FROM PLAN_SukiensTinChi_TC a JOIN " +
                                                                " PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN " +
                                                                " PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN " +
                                                                " dmMonHoc d ON d.ID_mon = c.ID_mon LEFT JOIN " +
                                                                " PLAN_GiaoVien e ON CONVERT(NVARCHAR(36),e.ID_cb) = CONVERT(NVARCHAR(36),a.ID_cb) LEFT JOIN" +
                                                                "  dmPhongHoc f ON f.ID_phong = a.ID_phong JOIN " +
                                                                " STU_DanhSachLopTinChi g ON g.ID_lop_tc = b.ID_lop_tc JOIN " +
                                                                " PLAN_HocKyDangKy_TC h ON h.Ky_dang_ky = c.Ky_dang_ky " +
                                                                " WHERE b.Huy_lop = 0 AND g.Duyet = 1 AND g.Huy_dang_ky = 0" +
                                                                " AND g.ID_sv = '" + mID_sv.Replace("'", "''") + "' " + str + " ORDER BY h.Nam_hoc, h.Hoc_ky, h.Dot, d.ID_mon"

                    dtHocKy_Dot = Connect.SelectTable(tsql, False, CType(300, CacheConnect.CacheExpiryTime))
                    ' Takes distinct rows over the display columns only, dropping ID, week range
                    ' and dates. Events sharing group, class, subject, day, period, room and
                    ' lecturer therefore collapse into one row, whose week ranges are merged back
                    ' from dtHocKy_Dot below.
                    Dim dr = dtHocKy_Dot.DefaultView.ToTable(True, "Group", "Ky_hieu", "Ten_mon", "Ma_cb", "Ho_ten", "Ten", "Thu", "Tiet", "So_tiet", "So_phong", "Ten_lop_hp", "Nganh_2")
                    dr.Columns.Add("Tiets")
                    dr.Columns.Add("Tuans")
                    dr.Columns.Add("Tu_den_ngay")
                    dr.Columns.Add("Tu_den_tuan")
                    ' For each collapsed row, arr gathers its source events by the same key, and
                    ' the four added columns are filled from them.
                    For Each row As DataRow In dr.Rows
                        Dim arr = dtHocKy_Dot.Select("Group = '" & row("Group") & "' AND Ten_lop_hp = '" & row("Ten_lop_hp").ToString.Replace("'", "''") & "' AND Ky_hieu = '" & row("Ky_hieu").ToString.Replace("'", "''") & "' AND Thu = '" & row("Thu") & "' AND So_phong = '" & row("So_phong").ToString.Replace("'", "''") & "' AND So_tiet = '" & row("So_tiet") & "' AND Tiet = '" & row("Tiet") & "' AND Ma_cb = '" & row("Ma_cb").ToString().Replace("'", "''") & "'")
                        If arr.Length > 0 Then
                            ' Fetches the week calendar of the first event's school year, one
                            ' query per row, used only for the date span.
                            Dim dtD = Connect.SelectTable("SELECT DISTINCT c.Tuan_thu AS VALUE, RIGHT((c.Tuan_thu),1) AS NAME, '-' AS SYS, c.Tu_ngay, c.Den_ngay" &
                                              " FROM PLAN_KeHoachNam a JOIN" & " Plan_KeHoachKy b ON b.Nam_hoc = a.Nam_hoc" & " JOIN" & " PLAN_KeHoachTuan c ON" &
                                              " c.ID_kh = a.ID_kh And c.Tuan_thu >= b.Tu_tuan And c.Tuan_thu <= b.Den_tuan WHERE a.Nam_hoc = '" & arr(0)("Nam_hoc").ToString.Replace("'", "''") & "'", False, CType(300, CacheConnect.CacheExpiryTime))
                            ' Copies are passed because GetListTiet and GetListTuan write SYS
                            ' marks into the table they receive. Reusing one table would carry a
                            ' row's marks into the next row.
                            row("Tiets") = GetListTiet(arr, dtDaidis.Copy)
                            row("Tuans") = GetListTuan(arr, dtDai.Copy)
                            Dim tuden As String = ""
                            Dim tuthu As String = ""
                            GetTuDenNgay(arr, dtD, tuden, tuthu)
                            row("Tu_den_ngay") = tuden
                            row("Tu_den_tuan") = tuthu

                        End If
                    Next
                    ' Captions come from the unmarked tables, so each digit of the header sits
                    ' above the matching character of the strips.
                    colTiets.Caption = GetChuoi(dtDaidis)
                    colTuans.Caption = GetChuoi(dtDai)

                    grcDanhSach.DataSource = dr

                ElseIf TabPane1.SelectedPage.Name = "tabKieuTuan" Then

                    ' In the week-view query, Thu and Tiet stay raw numbers (the +0 keeps them
                    ' numeric), and room and lecturer are left-joined. Classes taken as a second
                    ' major get " - NGÀNH 2" appended to the class name, and isLocked comes from
                    ' Da_xep_lich.
                    Dim tsqll = " SELECT a.ID, c.Ma_cb, c.Ho_ten, b.So_phong, f.ID_mon, f.Ky_hieu, f.Ten_mon, (a.Thu + 0)" +
                                " AS Thu, (a.Tiet +0) AS Tiet, a.So_tiet, a.Tu_tuan, a.Den_tuan, " +
                                " a.Da_xep_lich As isLocked,N'Đợt: ' + CONVERT(CHAR(1),h.Dot) + '/' + CONVERT(CHAR(1),h.Hoc_ky) + '/' + h.Nam_hoc AS [Group], " +
                                " CASE g.Chuyen_nganh2 WHEN 1 THEN d.Ten_lop_hp + ' - NGÀNH 2' ELSE d.Ten_lop_hp END AS Ten_lop_hp " + " FROM" +
                                " PLAN_SukiensTinChi_TC a LEFT JOIN " + " dmPhongHoc b ON b.ID_phong = a.ID_phong LEFT JOIN  " +
                                " PLAN_GiaoVien c ON CONVERT(NVARCHAR(36),c.ID_cb) = CONVERT(NVARCHAR(36),a.ID_cb) JOIN " +
                                " PLAN_LopTinChi_TC d ON d.ID_lop_tc = a.ID_lop_tc JOIN " +
                                " PLAN_MonTinChi_TC e ON e.ID_mon_tc = d.ID_mon_tc JOIN " +
                                " dmMonHoc f ON f.ID_mon = e.ID_mon JOIN " +
                                " STU_DanhSachLopTinChi g ON g.ID_lop_tc = d.ID_lop_tc JOIN " +
                                " PLAN_HocKyDangKy_TC h ON h.Ky_dang_ky = e.Ky_dang_ky " + " WHERE" +
                                " d.Huy_lop = 0 AND g.Duyet = 1 AND g.Huy_dang_ky = 0" +
                                " AND g.ID_sv = '" + mID_sv.Replace("'", "''") + "' " + str + " ORDER BY h.Nam_hoc, h.Hoc_ky, h.Dot, f.ID_mon"


                    Dim dt As DataTable = Connect.SelectTable(tsqll, False, CType(300, CacheConnect.CacheExpiryTime))
                    LocTkbTheoTuan(dt)
                ElseIf TabPane1.SelectedPage.Name = "tabDangKyMon" Then
                    ' Lists the student's registrations in uncancelled classes, filtered by str.
                    ' Trang_thai is Hoc_lai as a bit, and isDaNopHocPhi is 1 when any receipt
                    ' detail of the student references the course's ID_mon_tc.
                    Dim tscc As String = String.Format("SELECT h.Hoc_ky, h.Nam_hoc, h.Dot, e.Ky_hieu, e.Ten_mon, c.So_tin_chi, a.Chuyen_nganh2, 
b.Ten_lop_hp, b.Si_so, a.Ngay_dang_ky, CONVERT(bit, a.Hoc_lai) AS Trang_thai, 
IIF(EXISTS(SELECT * FROM dbo.ACC_BienLaiThu bt JOIN dbo.ACC_BienLaiThuChiTiet btct ON btct.ID_bien_lai = bt.ID_bien_lai WHERE bt.ID_sv = a.ID_sv AND btct.ID_mon_tc = c.ID_mon_tc), CONVERT(BIT,1),CONVERT(BIT,0)) AS isDaNopHocPhi 
FROM dbo.STU_DanhSachLopTinChi a JOIN 
dbo.PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN 
dbo.PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN 
dbo.PLAN_HocKyDangKy_TC h ON h.Ky_dang_ky = c.Ky_dang_ky JOIN 
dbo.dmMonHoc e ON e.ID_mon = c.ID_mon 
WHERE a.Huy_dang_ky = 0 And b.Huy_lop = 0 And a.ID_sv = '{0}' {1}
ORDER BY h.Nam_hoc, h.Hoc_ky, h.Dot", mID_sv.Replace("'", "''"), str)
                    Dim dt As DataTable = Connect.SelectTable(tscc, False, CType(300, CacheConnect.CacheExpiryTime))

                    grcDanhSachDangKy.DataSource = dt
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a period strip: each row of dt is a period whose SYS starts as '-', and each period
    ''' covered by an event (Tiet to Tiet+So_tiet-1) gets its NAME digit. With periods 1 to 6 and
    ''' one event at Tiet 3 with So_tiet 2, periods 3 and 4 are marked, giving "--34--". Events with
    ''' blank Tiet or So_tiet are skipped, and any exception returns "".
    ''' </summary>
    Public Function GetListTiet(ar As DataRow(), dt As DataTable) As String
        Try
            For iRow = 0 To ar.Length - 1
                If ar(iRow)("So_tiet").ToString <> "" And ar(iRow)("Tiet").ToString <> "" Then
                    For iTable = 0 To dt.Rows.Count - 1
                        If dt.Rows(iTable)("VALUE") >= CInt(ar(iRow)("Tiet")) And dt.Rows(iTable)("VALUE") <= CInt(ar(iRow)("Tiet")) + CInt(ar(iRow)("So_tiet")) - 1 Then
                            dt.Rows(iTable)("SYS") = dt.Rows(iTable)("NAME")
                        End If
                    Next
                End If
            Next
            Dim Str As String = ""
            For iTable = 0 To dt.Rows.Count - 1
                Str &= dt.Rows(iTable)("SYS")
            Next
            Return Str
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Marks weeks the same way: each week row whose VALUE lies in some event's Tu_tuan..Den_tuan
    ''' shows its NAME, the last digit of the week number. With weeks 1 to 6 and events covering 2-3
    ''' and 5-5, the result is "-23-5-". Because only the last digit is kept, week 12 shows as 2.
    ''' </summary>
    Public Function GetListTuan(ar As DataRow(), dt As DataTable) As String
        Try
            For iRow = 0 To ar.Length - 1
                If ar(iRow)("Tu_tuan").ToString <> "" And ar(iRow)("Den_tuan").ToString <> "" Then
                    For iTable = 0 To dt.Rows.Count - 1
                        If dt.Rows(iTable)("VALUE") >= CInt(ar(iRow)("Tu_tuan")) And dt.Rows(iTable)("VALUE") <= CInt(ar(iRow)("Den_tuan")) Then
                            dt.Rows(iTable)("SYS") = dt.Rows(iTable)("NAME")
                        End If
                    Next
                End If
            Next
            Dim Str As String = ""

            For iTable = 0 To dt.Rows.Count - 1
                Str &= dt.Rows(iTable)("SYS")
            Next
            Return Str
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Concatenates each NAME, e.g. "123456" for periods 1 to 6, giving the header that lines up
    ''' with the strips.
    ''' </summary>
    Public Function GetChuoi(dt As DataTable) As String
        Try
            Dim Str As String = ""
            For iTable = 0 To dt.Rows.Count - 1
                Str &= dt.Rows(iTable)("NAME")
            Next
            Return Str
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Finds the earliest Tu_tuan and latest Den_tuan over the events, then reads the first week's
    ''' start date and the last week's end date from dt. Ranges 3-5 and 1-8 give "1 - 8" plus the
    ''' dates of week 1's start and week 8's end in dd/MM/yyyy. A 0 counts as unset and is replaced
    ''' by the next row's value. If the first week is missing from dt, the date text starts with " -
    ''' ", and errors leave the outputs as already set.
    ''' </summary>
    Public Sub GetTuDenNgay(ar As DataRow(), dt As DataTable, ByRef TuDenNgay As String, ByRef TuDenTuan As String)
        Try
            Dim tuTuan As Integer = 0
            Dim denTuan As Integer = 0
            For iRow = 0 To ar.Length - 1
                If ar(iRow)("Tu_tuan").ToString <> "" And ar(iRow)("Den_tuan").ToString <> "" Then
                    If tuTuan = 0 Then tuTuan = ar(iRow)("Tu_tuan")
                    If denTuan = 0 Then denTuan = ar(iRow)("Den_tuan")
                    If tuTuan > ar(iRow)("Tu_tuan") Then tuTuan = ar(iRow)("Tu_tuan")
                    If denTuan < ar(iRow)("Den_tuan") Then denTuan = ar(iRow)("Den_tuan")
                End If
            Next
            Dim dtTu As DataRow() = dt.Select("VALUE = " & tuTuan)
            Dim dtDen As DataRow() = dt.Select("VALUE = " & denTuan)
            If dtTu.Length > 0 Then
                TuDenNgay = CDate(dtTu(0)("Tu_ngay").ToString).ToString("dd/MM/yyyy")
                TuDenTuan = tuTuan
            End If
            If dtDen.Length > 0 Then
                TuDenNgay = TuDenNgay & " - " & CDate(dtDen(0)("Den_ngay").ToString).ToString("dd/MM/yyyy")
                TuDenTuan = TuDenTuan & " - " & denTuan
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A change in any of the three combos reloads the current tab. Load ignores it until mLoad is
    ''' set.
    ''' </summary>
    Private Sub cmbHocKy_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHocKy.SelectedIndexChanged, cmbNamHoc.SelectedIndexChanged, cmbDot.SelectedIndexChanged
        Load()
    End Sub

    ''' <summary>
    ''' Pivots the week-view events into a grid. For each Group, the week span is cut into phases
    ''' within which the set of active events stays the same. Each phase gets a morning row and an
    ''' afternoon row, with one column per day T_0..T_6 holding event descriptions.
    ''' </summary>
    Private Sub LocTkbTheoTuan(ByVal dt As DataTable)

        Dim data As New DataTable
        data.Columns.Add("Group")
        data.Columns.Add("Nhip")
        data.Columns.Add("Ca")
        For i = 0 To 6
            data.Columns.Add("T_" & i)
        Next

        Dim dtGroup As DataTable = dt.DefaultView.ToTable(True, "Group")
        For Each drGroup As DataRow In dtGroup.Rows

            Dim list As New List(Of Integer)
            'Tìm min max
            Dim min As Integer = 99999
            Dim max As Integer = 0
            ' min and max are the earliest and latest weeks over the group's events with
            ' non-negative Thu and Tiet.
            For i = 0 To dt.Rows.Count - 1
                If dt.Rows(i)("Group") = drGroup("Group") And dt.Rows(i)("Thu") >= 0 And dt.Rows(i)("Tiet") >= 0 Then
                    Dim tumin As Integer = dt.Rows(i)("Tu_tuan")
                    Dim tumax As Integer = dt.Rows(i)("Den_tuan")
                    If tumin < min Then min = tumin
                    If tumax > max Then max = tumax
                End If
            Next


            Dim lstr As String = ""

            ' A week starts a new phase when its sorted, comma-joined list of active event IDs
            ' differs from the previous week's. Event A in weeks 1-4 and B in weeks 3-6 give
            ' starts 1, 3 (A and B) and 5 (only B); with max 6 appended the list is 1,3,5,6, and
            ' the phases are 1-2, 3-4 and 5-6. A week with no events also differs, so gaps become
            ' their own phases.
            For idai = min To max
                Dim lstuiduy As New List(Of Integer)
                Dim arr() As DataRow = dt.Select("Group = '" & drGroup("Group") & "' AND Thu >= 0 AND Tiet >= 0 AND Tu_tuan <=" & idai & " AND Den_tuan >=" & idai)
                For iussss = 0 To arr.Length - 1
                    lstuiduy.Add(arr(iussss)("ID"))
                Next

                lstuiduy = lstuiduy.OrderBy(Function(x) x).ToList
                Dim zzz As String = String.Join(",", lstuiduy)
                If zzz <> lstr Then
                    list.Add(idai)
                    lstr = zzz
                End If
            Next
            ' max is always added as the end boundary; if it is also a start, the duplicate gives
            ' a one-week last phase.
            list.Add(max)
            list = list.OrderBy(Function(x) x).ToList
            'Tạo danh sách giai đoạn
            Dim lstGiaiDoan As New List(Of GiaiDoan)
            ' A single entry occurs only when no event of the group passed the filter. The loop
            ' then never ran, and list holds just max, which is 0.
            If list.Count = 1 Then
                lstGiaiDoan.Add(New GiaiDoan(list(0), list(0), "Tuần " & list(0) & " - " & list(0)))
            End If
            ' Every phase except the last ends the week before the next boundary. The last phase
            ' runs through the final boundary inclusive.
            For iGiaiDoan = 0 To list.Count - 2
                If iGiaiDoan = list.Count - 2 Then
                    lstGiaiDoan.Add(New GiaiDoan(list(iGiaiDoan), list(iGiaiDoan + 1), "Tuần " & list(iGiaiDoan) & " - " & list(iGiaiDoan + 1)))

                Else
                    lstGiaiDoan.Add(New GiaiDoan(list(iGiaiDoan), list(iGiaiDoan + 1) - 1, "Tuần " & list(iGiaiDoan) & " - " & (list(iGiaiDoan + 1) - 1).ToString))
                End If
            Next

            ' Sorting by Thu then Tiet makes the merge below meet each continuation after the
            ' event it extends.
            Dim view = dt.DefaultView
            view.Sort = "Thu, Tiet"

            'Tìm các môn trùng giai đoạn
            For iGD = 0 To lstGiaiDoan.Count - 1
                Dim tuuuu = lstGiaiDoan(iGD).Tu_tuan
                Dim denuuu As Integer = lstGiaiDoan(iGD).Den_tuan
                ' Takes each event overlapping the phase, meaning it starts by the phase's end and
                ' ends at or after its start.
                view.RowFilter = "Group = '" & drGroup("Group") & "' AND Thu >= 0 AND Tiet >= 0 AND Tu_tuan <=" & denuuu & " AND Den_tuan >=" & tuuuu
                Dim dtD As DataTable = view.ToTable

                Dim rowAdd As DataRow = data.NewRow
                Dim rowAddd As DataRow = data.NewRow
                rowAdd("Group") = drGroup("Group")
                rowAddd("Group") = drGroup("Group")
                rowAdd("Nhip") = lstGiaiDoan(iGD).Text
                rowAddd("Nhip") = lstGiaiDoan(iGD).Text
                rowAdd("Ca") = "Sáng"
                rowAddd("Ca") = "Chiều"
                Dim flag As Boolean = False
                ' Columns T_0..T_6 match stored Thu 0 to 6. listId is reset for each day and holds
                ' the IDs already merged into an earlier event, so those events are not printed
                ' twice.
                For ii = 0 To 6
                    Dim listId As New List(Of Integer)
                    Dim arr() As DataRow = dtD.Select("Thu='" & ii & "'")
                    For ixx = 0 To arr.Count - 1
                        If Not listId.Contains(arr(ixx)("ID")) Then
                            flag = True
                            ' Display periods run from Tiet+1 to Tiet+So_tiet. Another event of
                            ' the same subject that day whose Tiet equals the current end extends
                            ' the span. Tiet 0 with 3 periods shows 1-3, and a following event at
                            ' Tiet 3 with 2 periods makes it 1-5.
                            Dim tietStart As Integer = arr(ixx)("Tiet") + 1
                            Dim tietEnd As Integer = arr(ixx)("Tiet") + arr(ixx)("So_tiet")
                            Dim islock As Boolean = arr(ixx)("isLocked")
                            For iy = 0 To arr.Count - 1
                                If arr(iy)("ID_mon") = arr(ixx)("ID_mon") And iy <> ixx Then
                                    If arr(iy)("Tiet") = tietEnd Then
                                        tietEnd = arr(iy)("Tiet") + arr(iy)("So_tiet")
                                        listId.Add(arr(iy)("ID"))
                                    End If

                                End If
                            Next
                            ' The "Tuần" line shows the phase span, not the event's own weeks.
                            Dim str = arr(ixx)("Ten_mon") & vbCrLf &
                                                "Lớp:" & arr(ixx)("Ten_lop_hp") & vbCrLf &
                                                "Phòng: " & arr(ixx)("So_phong") & vbCrLf &
                                                "Tiết: " & tietStart & "-" & tietEnd & vbCrLf &
                                                "Tuần : " & tuuuu & "-" & denuuu & vbCrLf &
                                                "GV: " & arr(ixx)("Ho_ten") & vbCrLf &
                                                "------"

                            ' Events at raw Tiet 5 or earlier (display period 6 or less) go to the
                            ' morning row, and later ones to the afternoon row. Several events in
                            ' one cell are joined by line breaks.
                            If arr(ixx)("Tiet") <= 5 Then
                                If rowAdd("T_" & ii).ToString = "" Then
                                    rowAdd("T_" & ii) = str
                                Else
                                    rowAdd("T_" & ii) += vbCrLf & str
                                End If
                            Else
                                If rowAddd("T_" & ii).ToString = "" Then
                                    rowAddd("T_" & ii) = str
                                Else
                                    rowAddd("T_" & ii) += vbCrLf & str
                                End If
                            End If

                        End If
                    Next
                Next
                ' Rows are added only when the phase had an event, so phases over empty weeks
                ' leave nothing.
                If flag Then
                    data.Rows.Add(rowAdd)
                    data.Rows.Add(rowAddd)
                End If
            Next
        Next
        grcDanhSachKieuTuan.DataSource = data
        ' Clearing the grid sort keeps rows in the order they were built here.
        grvDanhSachKieuTuan.ClearSorting()
        colGiaiDoan.SortMode = DevExpress.XtraGrid.ColumnSortMode.Value

    End Sub


    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds one workbook from whichever of the list and week grids currently have data. Each grid
    ''' is exported by ExportToStream_ver2 and its sheets are copied in under the names "Kiểu list"
    ''' and "Kiểu tuần". The registration grid is not included.
    ''' </summary>
    Private Sub btnXuat_Click(sender As Object, e As EventArgs) Handles btnXuat.Click
        Try
            Dim workbook As New Spire.Xls.Workbook()
            '' Đặt phiên bản Excel 2013
            workbook.Version = Spire.Xls.ExcelVersion.Version2013
            ' Xóa trang tính mặc định được tự động thêm vào Workbook mới 
            workbook.Worksheets.Clear()
            Dim streams As New Spire.Xls.Workbook()
            If grcDanhSach.DataSource IsNot Nothing Then
                streams = ExportToStream_ver2(grcDanhSach)
                For Each sheet As Spire.Xls.Worksheet In streams.Worksheets
                    ''Đặt tên cho mỗi trang tính được thêm vào
                    sheet.Name = "Kiểu list"
                    ' Thêm concat sheet vào file Excel 
                    workbook.Worksheets.AddCopy(sheet)
                Next
            End If
            If grcDanhSachKieuTuan.DataSource IsNot Nothing Then
                streams = ExportToStream_ver2(grcDanhSachKieuTuan)

                For Each sheet As Spire.Xls.Worksheet In streams.Worksheets
                    ''Đặt tên cho mỗi trang tính được thêm vào
                    sheet.Name = "Kiểu tuần"
                    ' Thêm concat sheet vào file Excel 
                    workbook.Worksheets.AddCopy(sheet)
                Next
            End If
            Dim saveFileDialog1 As New SaveFileDialog()
            saveFileDialog1.Filter = "Excel Files (*.xlsx*)|*.xlsx"
            ' The file opens after saving. Any failure ends the export with a message.
            If saveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                workbook.SaveToFile(saveFileDialog1.FileName, Spire.Xls.ExcelVersion.Version2013)

                System.Diagnostics.Process.Start(saveFileDialog1.FileName)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
