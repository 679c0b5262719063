' Shifts the week ranges of credit-class timetable events so they follow the teaching weeks of the
' year plan for a set of administrative classes. The form gets a plan id and a comma-separated
' class list, and on load it fills the period lookup. Clicking Tải runs LoadData, which reads
' events and plan weeks, uses GetNhip to turn each class's plan into runs of consecutive weeks,
' and pairs those runs with events by position. Results go into the grid's table through UpdateSk,
' where Changed marks shifted (1) or mismatched (2) rows; RowStyle colours them and btnLuu saves
' the shifted ones one event at a time.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSplashScreen
Imports ESSConnect

Public Class lorlaVia_DichChuyenTuanTheoKeHoachNam
    Dim mID_kh As Integer = 0
    ''' <summary>
    ''' Comma-separated class ids; LoadData parses each entry as an integer, so every entry must be
    ''' numeric or the load stops with an error message.
    ''' </summary>
    Dim mID_lops As String = "-1"
    Dim mbllThoiKhoaBieu As New ESS.Bussines.ThoiKhoaBieu_SYVEREL
    Sub New(ID_kh As Integer, ID_lops As String)
        InitializeComponent()
        mID_kh = ID_kh
        mID_lops = ID_lops
    End Sub
    Private Sub lorlaVia_DichChuyenTuanTheoKeHoachNam_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FillTuanThu()
        ' btnLuu saves through this object, so saving depends on the form having loaded first.
        mbllThoiKhoaBieu.bllSuKienTinChi = New ESS.Bussines.SuKien_TinChi_SYVEREL
    End Sub
    'Load ky_dang_ky
    Private Sub FillTuanThu()
        ' Lists the registration periods whose academic year matches the plan, ordered by the
        ' start year taken from Nam_hoc, then term, then round; Hien_thi is the display label,
        ' with dates in style 103 (dd/mm/yyyy).
        Dim sSQL As String = "SELECT CASE a.Ky_phu WHEN 1 THEN N'X' ELSE N'' END AS Ky_phu_hien_thi,CASE a.Hoc_tu_nguyen WHEN 1 THEN N'X' ELSE N'' END AS Hoc_tu_nguyen_hien_thi, a.*, 
CONCAT(N'Đợt:', a.Dot, N' Kỳ:', a.Hoc_ky, '/', a.Nam_hoc, N' Ngày:', CONVERT(NVARCHAR(10), a.Tu_ngay, 103), ' - ', CONVERT(NVARCHAR(10), a.Den_ngay, 103)) AS Hien_thi 
FROM PLAN_HocKyDangKy_TC a JOIN 
PLAN_KeHoachNam b ON b.Nam_hoc = a.Nam_hoc 
" & String.Format(" WHERE b.ID_kh = {0} ORDER BY LEFT(a.Nam_hoc,4), a.Hoc_ky, a.Dot", mID_kh)
        luDot.Properties.DataSource = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.seconds_300)
    End Sub
    'Xử lý dữ liệu khi chọn dot, nhấn nút tải lại
    Private Sub LoadData()
        Try
            ' With no period selected the method stops here, before any query runs.
            If Not IsNumeric(luDot.EditValue) Then Exit Sub
            ' Rebuilds the id list from parsed integers, e.g. " 12, 7" becomes "12,7"; a
            ' non-numeric entry throws and the catch below reports it.
            Dim sID_lops As String = String.Join(",", mID_lops.Split(","c).Select(Function(x) Integer.Parse(x.Trim()).ToString()))
            ' Quotes are doubled because the year is placed inside a quoted SQL literal in the
            ' plan-week query.
            Dim sNam_hoc As String = luDot.GetSelectedDataRow()("Nam_hoc").ToString().Replace("'", "''")
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            ' CROSS APPLY over a.ID_lops yields one row per administrative class that shares a
            ' credit class, so one event (ID) can appear several times; the blank *_new columns,
            ' Ghi_chu_quet and Changed 0 are filled in by the loop below.
            Dim dt = Connect.SelectTable("SELECT a.ID_lop_tc, l.ID_lop, l.Ten_lop, a.ID_lops, e.*, 
d.ID_mon, d.Ky_hieu, d.Ten_mon, p.So_phong, gv.Ho_ten, a.Ten_lop_hp, CONCAT('#', ROW_NUMBER() OVER (PARTITION BY a.ID_lop_tc, l.ID_lop ORDER BY l.Ten_lop, d.Ten_mon, a.Ten_lop_hp, e.Tu_ngay)) AS Sk, 
'' Tu_nam_new, '' Den_nam_new, '' Tu_tuan_new, '' Den_tuan_new, '' Tu_ngay_new, '' Den_ngay_new, '' Ghi_chu_quet, 0 AS Changed 
FROM PLAN_LopTinChi_TC a JOIN 
PLAN_MonTinChi_TC b ON a.ID_mon_tc = b.ID_mon_tc JOIN 
dmMonHoc d ON b.ID_mon = d.ID_mon JOIN 
PLAN_SukiensTinChi_TC e ON a.ID_lop_tc = e.ID_lop_tc 
CROSS APPLY dbo.SplitString(a.ID_lops, ',') AS SplitID 
INNER JOIN STU_Lop l ON SplitID.ID_ = l.ID_lop 
LEFT JOIN dmPhongHoc p ON e.ID_phong = p.ID_phong 
LEFT JOIN PLAN_GiaoVien gv ON e.ID_cb = gv.ID_cb 
" & String.Format("WHERE b.Ky_dang_ky = {0} AND l.ID_lop IN ({1})", CInt(luDot.EditValue), sID_lops) & "
ORDER BY l.Ten_lop, d.Ten_mon, a.Ten_lop_hp, e.Tu_ngay", False, CacheConnect.CacheExpiryTime.seconds_300)
            ' Reads the plan weeks of type 1 for the chosen term and year of each class; Nam is
            ' the first four characters of Nam_hoc and becomes the year of each week.
            Dim dtNhips = Connect.SelectTable("SELECT a.ID_ky_hieu, d.ID_loai_ke_hoach, a.ID_lop, b.Tuan_thu, b.Tu_ngay, b.Den_ngay, left(f.Nam_hoc,4) AS Nam 
FROM PLAN_KeHoachLop a JOIN 
PLAN_KeHoachTuan b ON a.ID_kh_tuan = b.ID_kh_tuan JOIN 
dmKeHoachKyHieu c ON a.ID_ky_hieu = c.ID_ky_hieu JOIN 
dmLoaiKeHoach d ON c.ID_loai_ke_hoach = d.ID_loai_ke_hoach JOIN 
PLAN_KeHoachNam e ON b.ID_kh = e.ID_kh JOIN 
PLAN_KeHoachKy f ON e.Nam_hoc = f.Nam_hoc AND b.Tuan_thu BETWEEN f.Tu_tuan AND f.Den_tuan 
" & String.Format("WHERE d.ID_loai_ke_hoach = 1 AND f.Hoc_ky = {0} AND f.Nam_hoc = '{1}' AND a.ID_lop IN ({2})", CInt(luDot.GetSelectedDataRow()("Hoc_ky")), sNam_hoc, sID_lops) & "
ORDER BY b.Tuan_thu", False, CacheConnect.CacheExpiryTime.seconds_300)

            ' Builds one run table per class id, once only, even when an id is repeated in the
            ' list.
            Dim dic As New Dictionary(Of String, DataTable)
            ' This is the raw split without trimming; its entries are used as filter text and
            ' dictionary keys.
            Dim ls = mID_lops.Split(",").ToList
            For Each id_l In ls
                If dic.ContainsKey(id_l) = False Then
                    Dim dtNA = GetNhip(dtNhips, id_l)
                    dic.Add(id_l, dtNA)
                End If
            Next

            For i = 0 To ls.Count - 1
                Dim id_l = ls(i)
                Dim dtSk_lop = mdlCommon.SelectToTable(dt, "ID_lop = " & id_l)

                Dim dtLopTC = dtSk_lop.DefaultView.ToTable(True, "ID_lop_tc")
                Dim dtNhip = dic(id_l)
                For l = 0 To dtLopTC.Rows.Count - 1
                    Dim dtSk_LopTC = mdlCommon.SelectToTable(dtSk_lop, "ID_lop_tc = " & dtLopTC.Rows(l)("ID_lop_tc"))
                    ' Events are paired with runs by position only when the counts are equal.
                    ' Example: two events and runs 3-5 and 8-9 give the first event weeks 3-5 and
                    ' the second weeks 8-9. Within a section, events follow dt's ORDER BY, which
                    ' ends with Tu_ngay.
                    If dtSk_LopTC.Rows.Count = dtNhip.Rows.Count Then
                        For sk = 0 To dtSk_LopTC.Rows.Count - 1
                            SplashScreenManager.Default.SetWaitFormDescription($"Lớp: {i + 1}/{ls.Count} Lớp tín chỉ: {l + 1}/{dtLopTC.Rows.Count} Sự kiện: {sk + 1}/{dtSk_LopTC.Rows.Count}")
                            Dim drSk = dtSk_LopTC.Rows(sk)

                            ' An event that already matches keeps Changed 0 and empty new columns,
                            ' so btnLuu skips it.
                            If drSk("Tu_tuan") = dtNhip.Rows(sk)("Tu_tuan") And drSk("Den_tuan") = dtNhip.Rows(sk)("Den_tuan") Then
                                drSk("Ghi_chu_quet") = "Đã khớp, không cần dịch"
                            Else
                                drSk("Tu_nam_new") = dtNhip.Rows(sk)("Tu_nam")
                                drSk("Tu_tuan_new") = dtNhip.Rows(sk)("Tu_tuan")
                                ' Run columns hold text, so the dates are parsed back with CDate.
                                drSk("Tu_ngay_new") = CDate(dtNhip.Rows(sk)("Tu_ngay").ToString)
                                drSk("Den_nam_new") = dtNhip.Rows(sk)("Den_nam")
                                drSk("Den_tuan_new") = dtNhip.Rows(sk)("Den_tuan")
                                drSk("Den_ngay_new") = CDate(dtNhip.Rows(sk)("Den_ngay").ToString)
                                drSk("Ghi_chu_quet") = "Đã dịch"
                                drSk("Changed") = 1
                            End If

                            ' Copies the result onto every row of dt for this event, including its
                            ' copies for other classes.
                            UpdateSk(dt, drSk)
                        Next
                    Else
                        For sk = 0 To dtSk_LopTC.Rows.Count - 1
                            SplashScreenManager.Default.SetWaitFormDescription($"Lớp: {i + 1}/{ls.Count} Lớp tín chỉ: {l + 1}/{dtLopTC.Rows.Count} Sự kiện: {sk + 1}/{dtSk_LopTC.Rows.Count}")
                            Dim drSk = dtSk_LopTC.Rows(sk)
                            ' Changed 2 marks the whole credit class for manual handling; none of
                            ' its events are saved.
                            drSk("Changed") = 2
                            drSk("Ghi_chu_quet") = "Số lượng sự kiện không khớp kế hoạch, khuyến nghị sửa thủ công"
                            UpdateSk(dt, drSk)
                        Next
                    End If
                Next
            Next
            ' The grid binds this table and later returns it as a DataView, which btnLuu reads.
            grcDanhSach.DataSource = dt

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try

    End Sub
    ''' <summary>
    ''' Looks up rows by credit class and event ID, so every per-class copy of an event gets the
    ''' same new weeks, dates, note and Changed flag.
    ''' </summary>
    Private Sub UpdateSk(dtSk As DataTable, drSk As DataRow)
        Dim rows = dtSk.Select($"ID_lop_tc = {drSk("ID_lop_tc")} AND ID = {drSk("ID")}")
        If rows.Length > 0 Then
            For Each r In rows
                For Each sCol In {"Tu_nam_new", "Den_nam_new", "Tu_tuan_new", "Den_tuan_new", "Tu_ngay_new", "Den_ngay_new", "Ghi_chu_quet", "Changed"}
                    r(sCol) = drSk(sCol)
                Next
            Next
        End If
    End Sub
    ''' <summary>
    ''' Groups one class's plan weeks into runs of consecutive week numbers, one output row per run,
    ''' with start and end week, date and year. Example: weeks 3,4,5,8,9 give TT 1 = 3-5 (So_tuan 3)
    ''' and TT 2 = 8-9 (So_tuan 2). No weeks give an empty table, and then every credit class of
    ''' that class counts as mismatched.
    ''' </summary>
    Private Function GetNhip(dtKeHoachLop As DataTable, ID_lop As Integer) As DataTable
        Dim dvKeHoachLop As DataView = dtKeHoachLop.DefaultView
        ' The filter and sort are set on the shared DefaultView each call, so earlier calls leave
        ' nothing behind.
        dvKeHoachLop.RowFilter = "ID_lop=" & ID_lop
        dvKeHoachLop.Sort = "Tuan_thu"
        Dim dtKeHoachLopView = dvKeHoachLop.ToTable()
        Dim intTuanBatDau = 0, intTuanKetThuc = 0
        Dim dtResult As New DataTable
        ' Columns added with a name only are String columns, so every value here is stored as
        ' text.
        dtResult.Columns.Add("TT")
        dtResult.Columns.Add("Tu_tuan")
        dtResult.Columns.Add("Den_tuan")
        dtResult.Columns.Add("Tu_ngay")
        dtResult.Columns.Add("Den_ngay")
        dtResult.Columns.Add("Tu_nam")
        dtResult.Columns.Add("Den_nam")
        dtResult.Columns.Add("So_tuan")
        If dtKeHoachLopView.Rows.Count > 0 Then
            intTuanBatDau = dtKeHoachLopView.Rows(0)("Tuan_thu")
            intTuanKetThuc = dtKeHoachLopView.Rows(dtKeHoachLopView.Rows.Count - 1)("Tuan_thu")
        End If
        Dim intTuanBatDauGhiLaiZZZ As Integer = 0
        Dim intTuBatDauGhiLaiZZZ As DateTime = DateTime.MinValue
        Dim intTuNamGhiLaiZZZ As Integer = 0
        For i = 0 To dtKeHoachLopView.Rows.Count - 1
            Dim intTuanX As Integer = dtKeHoachLopView.Rows(i)("Tuan_thu")
            ' A start of 0 means no run is open, so this week opens a new one and records its
            ' start date and year.
            If intTuanBatDauGhiLaiZZZ = 0 Then
                intTuanBatDauGhiLaiZZZ = intTuanX
                intTuBatDauGhiLaiZZZ = dtKeHoachLopView.Rows(i)("Tu_ngay")
                intTuNamGhiLaiZZZ = dtKeHoachLopView.Rows(i)("Nam")
            End If
            ' A run closes at the last row or when the next week is not this one plus 1. In the
            ' example, week 5 closes because the next is 8, and week 9 closes as the last row.
            ' AndAlso keeps the i + 1 lookup from going past the end.
            If i = dtKeHoachLopView.Rows.Count - 1 Or (dtKeHoachLopView.Rows.Count - 1 >= i + 1 AndAlso intTuanX + 1 <> dtKeHoachLopView.Rows(i + 1)("Tuan_thu")) Then

                Dim drResult As DataRow = dtResult.NewRow
                drResult("TT") = dtResult.Rows.Count + 1
                drResult("Tu_tuan") = intTuanBatDauGhiLaiZZZ
                drResult("Den_tuan") = intTuanX
                drResult("Tu_ngay") = intTuBatDauGhiLaiZZZ
                drResult("Den_ngay") = dtKeHoachLopView.Rows(i)("Den_ngay")
                drResult("Tu_nam") = intTuNamGhiLaiZZZ
                drResult("Den_nam") = dtKeHoachLopView.Rows(i)("Nam")
                ' Counts both ends: weeks 8-9 give 9 - 8 + 1 = 2.
                drResult("So_tuan") = CInt(drResult("Den_tuan").ToString) - CInt(drResult("Tu_tuan").ToString) + 1
                dtResult.Rows.Add(drResult)
                ' Resetting to 0 lets the next row open a new run.
                intTuanBatDauGhiLaiZZZ = 0
            End If
        Next
        Return dtResult
    End Function
    Private Sub btnTai_Click(sender As Object, e As EventArgs) Handles btnTai.Click
        LoadData()
    End Sub
    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub
    Private Sub grvDanhSach_RowStyle(sender As Object, e As RowStyleEventArgs) Handles grvDanhSach.RowStyle
        Try
            ' Cleared first so rows with Changed 0 show no colour; shifted rows become blue and
            ' mismatched rows pink.
            e.Appearance.BackColor = Nothing
            Dim view As GridView = CType(sender, GridView)
            Dim dv = CType(view.GetRow(e.RowHandle), DataRowView)
            If Not IsNothing(dv) Then
                If dv("Changed").ToString = "1" Then
                    e.Appearance.BackColor = Color.LightSkyBlue
                End If
                If dv("Changed").ToString = "2" Then
                    e.Appearance.BackColor = Color.LightPink
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            ' Before any load there is no DataView, so the cast throws and the catch ends
            ' the click with no effect.
            Dim dt = CType(grvDanhSach.DataSource, DataView).ToTable
            ' Takes only shifted rows. Distinct over columns that leave out ID_lop collapses the
            ' per-class copies of one event into a single save.
            Dim dtChanged = mdlCommon.SelectToTable(dt, "Changed = 1").DefaultView.ToTable(True, "ID", "ID_lop_tc", "Thu", "Tiet", "ID_phong", "So_tiet", "Da_xep_lich", "Ghi_chu", "ID_cb", "Loai_tiet", "ID_loai_doi_tuong", "Tu_nam_new", "Tu_tuan_new", "Tu_ngay_new", "Den_nam_new", "Den_tuan_new", "Den_ngay_new")

            If dtChanged.Rows.Count = 0 Then
                Exit Sub
            End If
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            For i = 0 To dtChanged.Rows.Count - 1
                SplashScreenManager.Default.SetWaitFormDescription($"Lưu lại sự kiện: {i + 1}/{dtChanged.Rows.Count}")
                Dim dr = dtChanged.Rows(i)
                Dim su_kien As New ESS.Bussines.Su_kienModel
                su_kien.ID_lop_tc = dr("ID_lop_tc").ToString
                su_kien.Thu = dr("Thu").ToString
                su_kien.Tiet = dr("Tiet").ToString
                ' A non-numeric room id, such as an empty cell, is sent as 0; the same holds for
                ' the object type and period type below.
                su_kien.ID_phong = IIf(IsNumeric(dr("ID_phong")), dr("ID_phong"), 0)
                su_kien.So_tiet = dr("So_tiet").ToString
                su_kien.isXep = dr("Da_xep_lich").ToString
                su_kien.ID_cb = dr("ID_cb").ToString
                su_kien.ID = dr("ID")
                su_kien.Ghi_chu = dr("Ghi_chu").ToString
                su_kien.ID_loai_doi_tuong = IIf(IsNumeric(dr("ID_loai_doi_tuong")), dr("ID_loai_doi_tuong"), 0)
                su_kien.Loai_tiet = IIf(IsNumeric(dr("Loai_tiet")), dr("Loai_tiet"), 0)
                su_kien.Tu_nam = dr("Tu_nam_new")
                su_kien.Den_nam = dr("Den_nam_new")
                su_kien.Tu_tuan = dr("Tu_tuan_new")
                su_kien.Den_tuan = dr("Den_tuan_new")
                su_kien.Tu_ngay = CDate(dr("Tu_ngay_new").ToString)
                su_kien.Den_ngay = CDate(dr("Den_ngay_new").ToString)
                ' Writes the event with its new weeks and dates, passing the new start year as the
                ' second argument.
                mbllThoiKhoaBieu.bllSuKienTinChi.UpdateVALLALIN(su_kien, su_kien.Tu_nam)
            Next
            SplashScreenManager.CloseForm(False)
            MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' The error is shown only when data was loaded, so a click before any load ends
            ' silently.
            If TypeOf grvDanhSach.DataSource Is DataView Then
                SplashScreenManager.CloseForm(False)
                MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
End Class
