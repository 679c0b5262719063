' Prints exam-room candidate lists, each with one score column per assessment component, and keeps
' the exam and room grids' selections in step. Both print handlers run the same pipeline for each
' room: load its candidates, load their component scores, pivot those scores into per-component
' columns, then store the table under the room id. The first handler starts from the checked
' rooms. The second starts from the checked exams and can narrow to checked rooms. The room ids,
' the candidate tables and the component lists go to a master report together, and a wait form
' stays open while the data loads.
Imports DevExpress.XtraPrinting
Imports ESSConnect
Imports TorvoLor
Imports DevExpress.XtraSplashScreen

Partial Public Class lorlaVia_ToChucThiDanhSach
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints the checked rooms of the grid. In design mode it opens the report designer on an
    ''' empty report and loads no data.
    ''' </summary>
    Private Sub btnInDanhSachDanPhongThi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnInDanhSachDanPhongThi.ItemClick
        Try
            If gAllowDesign Then
                DesignXtraReport(New rptDanhSachPhongThiKemDiemThanhPhan)
                Exit Sub
            End If
            Dim dtPhong As DataTable = GetChonGirdView(Me.grvDanhSachPhong)
            If dtPhong.Rows.Count > 0 Then
                ' The wait form is closed before printing and again in Finally, so an exception
                ' inside the loop still closes it.
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
                ' One subject id, read from the focused exam row, filters the score query of every
                ' checked room.
                Dim ID_mon As Integer = Me.grvDanhSach.GetFocusedDataRow.Item("ID_mon")
                Dim listDataSource As New Dictionary(Of String, DataTable)()
                Dim listDataSource_TP As New Dictionary(Of String, DataTable)()
                ' dtKey lists room ids in loop order. The two dictionaries use the same ids as
                ' keys, so the main report gets three matching collections.
                Dim dtKey As New DataTable
                dtKey.Columns.Add("Key")
                For Each rPhong As DataRow In dtPhong.Rows
                    ' Loads one room's candidates, ordered by candidate number. The second
                    ' dmGioThi join finds the last period as Tu_tiet + So_tiet - 1. For example,
                    ' Tu_tiet 3 and So_tiet 2 give period 4, and Gio_thi becomes the start time of
                    ' period 3, a dash, and the end time of period 4.
                    Dim dt As DataTable = Connect.SelectTable($" SELECT e.Ky_hieu, e.Ten_mon, a.Lan_thi, f.So_phong, b.Ngay_thi, CONCAT(tg.Gio_bat_dau,'-',dg.Gio_ket_thuc) AS Gio_thi, 
 ISNULL((SELECT TOP 1 So_tin_chi FROM PLAN_MonTinChi_TC WHERE ID_mon = a.ID_mon AND Ky_dang_ky = a.Ky_dang_ky),0) AS So_hoc_trinh, l.Ten_lop,
 c.So_bao_danh, c.Ghi_chu_thi, d.ID_sv, d.Ma_sv, dbo.getHODEM(d.Ho_ten) AS Ho_dem, dbo.getName(d.Ho_ten) AS Ten, d.Ngay_sinh, gv1.Ho_ten AS Giao_vien1, gv2.Ho_ten AS Giao_vien2 
 FROM MARK_TochucThi_TC a JOIN 
 MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main JOIN 
 MARK_TochucThiChiTiet_TC c ON c.ID_phong_thi = b.ID_phong_thi AND a.ID_thi = c.ID_thi JOIN 
 STU_HoSoSinhVien d ON d.ID_sv = c.ID_sv JOIN 
 dmMonHoc e ON e.ID_mon = a.ID_mon LEFT JOIN 
 dmPhongHoc f ON f.ID_phong = b.ID_phong LEFT JOIN 
 dmGioThi tg ON tg.Tiet = b.Tu_tiet LEFT JOIN 
 dmGioThi dg ON dg.Tiet = (b.Tu_tiet + b.So_tiet -1) AND b.Tu_tiet > -1 LEFT JOIN 
 PLAN_GiaoVien gv1 ON b.ID_cb_coi_thi1 = gv1.ID_cb LEFT JOIN 
 PLAN_GiaoVien gv2 ON b.ID_cb_coi_thi2 = gv2.ID_cb LEFT JOIN 
 STU_DanhSach ds ON ds.ID_sv = d.ID_sv LEFT JOIN 
 STU_Lop l ON ds.ID_lop = l.ID_lop 
 WHERE b.ID_phong_thi = {rPhong("ID_phong_thi")}
" + " ORDER BY c.So_bao_danh", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                    ' Loads the component scores of this room's students for the selected
                    ' semester, school year and subject. Single quotes in the year text are
                    ' doubled so the SQL literal stays intact.
                    Dim dtDiem As DataTable = Connect.SelectTable($"SELECT DISTINCT a.ID_sv, b.ID_thanh_phan, b.Nhom, b.Ty_le_nhom, b.Diem, c.Ten_thanh_phan, c.Ky_hieu FROM dbo.MARK_Diem_TC a JOIN 
dbo.MARK_DiemThanhPhan_TC b ON b.ID_diem = a.ID_diem JOIN 
dmThanhPhanMon c ON c.ID_thanh_phan = b.ID_thanh_phan 
WHERE b.Hoc_ky_TP = {luHocKy.EditValue} AND b.Nam_hoc_TP = '{luNamHoc.Text.Replace("'", "''")}' AND a.ID_mon = {ID_mon} AND a.ID_sv IN 
( 
  SELECT ID_sv FROM dbo.MARK_TochucThiChiTiet_TC WHERE ID_phong_thi = {rPhong("ID_phong_thi")}
)", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                    ' Builds the distinct components that appear in the scores and sorts them by
                    ' name. This fixes the column order. For example, components 5 and 9 become
                    ' the columns TP.5 and TP.9, in the order of their names.
                    Dim dtTP As DataTable = dtDiem.DefaultView.ToTable(True, "ID_thanh_phan", "Ky_hieu", "Ten_thanh_phan")
                    dtTP.DefaultView.Sort = "Ten_thanh_phan"
                    dtTP = dtTP.DefaultView.ToTable
                    For Each r As DataRow In dtTP.Rows
                        dt.Columns.Add($"TP.{r("ID_thanh_phan")}")
                    Next
                    For Each r As DataRow In dt.Rows
                        For Each rThanhPhan As DataRow In dtTP.Rows
                            ' ID_sv is compared as a quoted value. Each student and component pair
                            ' picks every matching score row, and the cell gets getMaxFilter's
                            ' result over their Diem values. A pair with no score leaves its cell
                            ' empty.
                            Dim y As DataRow() = dtDiem.Select($"ID_sv = '{r("ID_sv")}' AND ID_thanh_phan = {rThanhPhan("ID_thanh_phan")}")
                            If y.Length > 0 Then
                                r($"TP.{rThanhPhan("ID_thanh_phan")}") = getMaxFilter(y, "Diem")
                            End If
                        Next
                    Next
                    ' Two heading calls are made: one with an empty name, then Tieu_de1 with the
                    ' official schedule heading built from the selected semester and year.
                    AddTieuDe(dt, "")
                    AddTieuDe(dt, "Tieu_de1", "LỊCH THI CHÍNH THỨC HỌC KỲ " & luHocKy.EditValue & " NĂM HỌC " & luNamHoc.Text)
                    dtKey.Rows.Add(rPhong("ID_phong_thi"))
                    ' Dictionary.Add throws on a repeated room id. The catch block then reports
                    ' it, and nothing is printed.
                    listDataSource.Add(rPhong("ID_phong_thi"), dt)
                    listDataSource_TP.Add(rPhong("ID_phong_thi"), dtTP)
                Next
                SplashScreenManager.CloseForm(False)
                ' The table lists from listDataSource_TP tell the report which TP.* columns exist
                ' for each room and which names to show for them.
                Dim rpt As New rptDanhSachPhongThiKemDiemThanhPhan_MainReport(dtKey, listDataSource, listDataSource_TP)
                PrintXtraReport(rpt)
            Else
                ' Shown when no room is checked.
                Thongbao("Chưa tích chọn phòng", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' Any failure, whether SQL, conversion or a duplicate key, ends here as a message box,
            ' and the Finally block then closes the wait form.
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Changing the batch lookup reloads the subject list.
    ''' </summary>
    Private Sub luDot_EditValueChanged(sender As Object, e As EventArgs) Handles luDot.EditValueChanged
        LoadDanhSachMon()
    End Sub

    ''' <summary>
    ''' Pressing Delete resets the lookup to 0. This counts as a value change, so the handler above
    ''' reloads the subjects.
    ''' </summary>
    Private Sub luDot_KeyDown(sender As Object, e As KeyEventArgs) Handles luDot.KeyDown
        If e.KeyCode = Keys.Delete Then
            luDot.EditValue = 0
        End If
    End Sub

    ''' <summary>
    ''' Pressing Delete resets this lookup to 0.
    ''' </summary>
    Private Sub luKhoa_KeyDown(sender As Object, e As KeyEventArgs) Handles luKhoa.KeyDown
        If e.KeyCode = Keys.Delete Then
            luKhoa.EditValue = 0
        End If
    End Sub

    ''' <summary>
    ''' Prints lists for the checked exams. Each room's subject comes from its own exam row rather
    ''' than from the focused row.
    ''' </summary>
    Private Sub btnInDanhSachLuanVanVanDap_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnInDanhSachLuanVanVanDap.ItemClick
        Try
            If gAllowDesign Then
                DesignXtraReport(New rptDanhSachPhongThiKemDiemThanhPhan)
                Exit Sub
            End If
            Dim dtThi As DataTable = GetChonGirdView(Me.grvDanhSach)
            If dtThi.Rows.Count > 0 Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                Dim stringPhongThi As String = ""
                ' The room filter applies only when exactly one exam is checked. CloseEditor first
                ' commits any check box still being edited in the room grid. With several exams
                ' checked, every room of those exams is printed.
                If dtThi.Rows.Count = 1 Then
                    grvDanhSachPhong.CloseEditor()
                    Dim dtPhongThi As DataTable = GetChonGirdView(Me.grvDanhSachPhong)
                    stringPhongThi = GetTableList(dtPhongThi, "ID_phong_thi")
                End If
                ' Rooms are ordered by exam date, then room date, then room name, and this order
                ' becomes the page order through dtKey.
                Dim dtPhong As DataTable = Connect.SelectTable($"SELECT a.ID_mon, b.ID_phong_thi FROM MARK_TochucThi_TC a JOIN MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main WHERE a.ID_thi IN ({GetTableList(dtThi, "ID_thi")}) {IIf(stringPhongThi <> "", " AND b.ID_phong_thi IN (" & stringPhongThi & ")", "")}
" + $"ORDER BY a.Ngay_thi, b.Ngay_thi, b.Ten_phong", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                Dim listDataSource As New Dictionary(Of String, DataTable)()
                Dim listDataSource_TP As New Dictionary(Of String, DataTable)()
                Dim dtKey As New DataTable
                dtKey.Columns.Add("Key")
                For Each rPhong As DataRow In dtPhong.Rows
                    Dim ID_mon As Integer = rPhong("ID_mon")

                    ' Picks the cohort with the most candidates in this room. For example, 20
                    ' students from one cohort and 5 from another give the first cohort. If no row
                    ' comes back, the dotted placeholder stays in the title.
                    Dim dtLan_thi As DataTable = Connect.SelectTable($"SELECT DISTINCT TOP 1 Khoa_hoc, COUNT(tctct.ID_ds_thi) FROM STU_DanhSach ds JOIN STU_Lop lop ON lop.ID_lop = ds.ID_lop JOIN MARK_TochucThiChiTiet_TC tctct ON tctct.ID_sv = ds.ID_sv WHERE tctct.ID_phong_thi = {rPhong("ID_phong_thi")}GROUP BY lop.Khoa_hoc " & $"ORDER BY COUNT(tctct.ID_ds_thi) DESC", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                    Dim KhoaHoc As String = "....."
                    If dtLan_thi.Rows.Count > 0 Then
                        KhoaHoc = dtLan_thi.Rows(0)("Khoa_hoc")
                    End If

                    ' The title embeds the cohort text with single quotes doubled. A missing
                    ' invigilator shows as a dotted line so the name can be written in by hand.
                    Dim cmd As String = $"SELECT a.Hoc_ky, a.Nam_hoc, CONCAT(N'DANH SÁCH THI HỌC KỲ ', a.Hoc_ky, N' NĂM HỌC ', a.Nam_hoc, N' KHÓA {KhoaHoc.Replace("'", "''")}') AS Tieu_de, e.Ky_hieu, e.Ten_mon, a.Lan_thi, f.So_phong, b.Ngay_thi, b.Gio_thi, 
c.So_bao_danh, c.Ghi_chu_thi, d.ID_sv, d.Ma_sv, d.Ho_ten, dbo.getHODEM(d.Ho_ten) As Ho_dem, dbo.getName(d.Ho_ten) As Ten, d.Ho_ten, d.Ngay_sinh, 
ISNULL((SELECT TOP 1 So_tin_chi FROM PLAN_MonTinChi_TC WHERE ID_mon = a.ID_mon AND Ky_dang_ky = a.Ky_dang_ky),0) AS So_hoc_trinh, l.Ten_lop, l.Khoa_hoc, h.Ma_he, 
ISNULL(gv1.Ho_ten,'......................') AS Ho_ten_cb_coi_thi1, 
ISNULL(gv2.Ho_ten,'......................') AS Ho_ten_cb_coi_thi2, i.Ky_hieu AS Ten_loai_doi_tuong 
FROM MARK_TochucThi_TC a JOIN 
MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main JOIN 
MARK_TochucThiChiTiet_TC c ON c.ID_phong_thi = b.ID_phong_thi AND a.ID_thi = c.ID_thi JOIN 
STU_HoSoSinhVien d ON d.ID_sv = c.ID_sv JOIN 
dmMonHoc e ON e.ID_mon = a.ID_mon LEFT JOIN 
dmPhongHoc f ON f.ID_phong = b.ID_phong LEFT JOIN 
PLAN_GiaoVien gv1 ON b.ID_cb_coi_thi1 = gv1.ID_cb LEFT JOIN 
PLAN_GiaoVien gv2 ON b.ID_cb_coi_thi2 = gv2.ID_cb LEFT JOIN
STU_DanhSach ds ON ds.ID_sv = d.ID_sv LEFT JOIN
STU_Lop l ON l.ID_lop = ds.ID_lop LEFT JOIN
dmHe h ON h.ID_he = l.ID_he LEFT JOIN
TCT_PhanLoaiDoiTuongThi i ON i.ID_loai_doi_tuong_thi = c.ID_loai_doi_tuong_thi 
WHERE b.ID_phong_thi = {rPhong("ID_phong_thi")}"
                    ' When this toggle is on, students with a non-empty exam note are left out of
                    ' the list.
                    If tgInLocBoSinhVienGhiChuThi.Checked Then cmd += " And ISNULL(c.Ghi_chu_thi,'') = ''"
                    ' Sorting on the integer value puts number 10 after 9 rather than after 1. A
                    ' non-numeric candidate number makes the query fail, and the catch block
                    ' reports it.
                    cmd += " ORDER BY CONVERT(INT,c.So_bao_danh)"
                    Dim dt As DataTable = Connect.SelectTable(cmd, False, CacheConnect.CacheExpiryTime.FiveMinutes)

                    ' Uses the same score query as the room print, with ID_mon taken from the
                    ' current room's exam.
                    Dim dtDiem As DataTable = Connect.SelectTable($"SELECT DISTINCT a.ID_sv, b.ID_thanh_phan, b.Nhom, b.Ty_le_nhom, b.Diem, c.Ten_thanh_phan, c.Ky_hieu FROM dbo.MARK_Diem_TC a JOIN 
dbo.MARK_DiemThanhPhan_TC b ON b.ID_diem = a.ID_diem JOIN 
dmThanhPhanMon c ON c.ID_thanh_phan = b.ID_thanh_phan 
WHERE b.Hoc_ky_TP = {luHocKy.EditValue} AND b.Nam_hoc_TP = '{luNamHoc.Text.Replace("'", "''")}' AND a.ID_mon = {ID_mon} AND a.ID_sv IN 
( 
  SELECT ID_sv FROM dbo.MARK_TochucThiChiTiet_TC WHERE ID_phong_thi = {rPhong("ID_phong_thi")}
)", False, CacheConnect.CacheExpiryTime.FiveMinutes)

                    ' Pivots the scores into TP.<id> columns exactly as in the room print.
                    Dim dtTP As DataTable = dtDiem.DefaultView.ToTable(True, "ID_thanh_phan", "Ky_hieu", "Ten_thanh_phan")
                    dtTP.DefaultView.Sort = "Ten_thanh_phan"
                    dtTP = dtTP.DefaultView.ToTable
                    For Each r As DataRow In dtTP.Rows
                        dt.Columns.Add($"TP.{r("ID_thanh_phan")}")
                    Next
                    For Each r As DataRow In dt.Rows
                        For Each rThanhPhan As DataRow In dtTP.Rows
                            Dim y As DataRow() = dtDiem.Select($"ID_sv = '{r("ID_sv")}' AND ID_thanh_phan = {rThanhPhan("ID_thanh_phan")}")
                            If y.Length > 0 Then
                                r($"TP.{rThanhPhan("ID_thanh_phan")}") = getMaxFilter(y, "Diem")
                            End If
                        Next
                    Next

                    ' Only the Tieu_de1 heading is added here. The empty-name call made in the
                    ' room print is not repeated.
                    AddTieuDe(dt, "Tieu_de1", "LỊCH THI CHÍNH THỨC HỌC KỲ " & luHocKy.EditValue & " NĂM HỌC " & luNamHoc.Text)

                    dtKey.Rows.Add(rPhong("ID_phong_thi"))
                    listDataSource.Add(rPhong("ID_phong_thi"), dt)
                    listDataSource_TP.Add(rPhong("ID_phong_thi"), dtTP)
                Next
                SplashScreenManager.CloseForm(False)

                ' For this school code, a different master report is used. It gets no component
                ' lists, only the room ids and the candidate tables.
                If gMa_truong = "BRILERIX" Then
                    Dim r4 As New rptBRILERIX_DanhSachDuThiKetThucHocPhan_MainReport(dtKey, listDataSource, True)
                    PrintXtraReport(r4)
                Else
                    Dim r As New rptDanhSachPhongThiKemDiemThanhPhan_MainReport(dtKey, listDataSource, listDataSource_TP)
                    PrintXtraReport(r)
                End If
            Else
                ' Shown when no exam is checked.
                Thongbao("Bạn chưa chọn môn nào", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Sets Chon on the exam rows that pass the grid's current filter and leaves hidden rows
    ''' unchanged. Rows are matched by ID_thi against the filtered copy, one Select per row of the
    ''' underlying view.
    ''' </summary>
    Private Sub chkChonTatCaMon_CheckedChanged(sender As Object, e As EventArgs) Handles chkChonTatCaMon.CheckedChanged
        Try
            Dim dvDanhSach As DataView = Me.grvDanhSach.DataSource
            Dim dtTogridview As DataTable = GetFilteredGirdView(Me.grvDanhSach).ToTable
            For i As Integer = 0 To dvDanhSach.Count - 1
                Dim y As DataRow() = dtTogridview.Select("ID_thi = " & dvDanhSach(i)("ID_thi"))
                If y.Length > 0 Then
                    dvDanhSach(i)("Chon") = chkChonTatCaMon.Checked
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same for the room grid, matching rows by ID_phong_thi, so checking "all rooms"
    ''' affects only the rooms that are visible.
    ''' </summary>
    Private Sub chkChonTatCaPhong_CheckedChanged(sender As Object, e As EventArgs) Handles chkChonTatCaPhong.CheckedChanged
        Try
            Dim dvDanhSach As DataView = Me.grvDanhSachPhong.DataSource
            Dim dtTogridview As DataTable = GetFilteredGirdView(Me.grvDanhSachPhong).ToTable
            For i As Integer = 0 To dvDanhSach.Count - 1
                Dim y As DataRow() = dtTogridview.Select("ID_phong_thi = " & dvDanhSach(i)("ID_phong_thi"))
                If y.Length > 0 Then
                    dvDanhSach(i)("Chon") = chkChonTatCaPhong.Checked
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
