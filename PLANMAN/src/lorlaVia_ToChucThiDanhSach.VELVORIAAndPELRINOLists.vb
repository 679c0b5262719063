' Two print handlers turn the exams picked in grvDanhSach into per-room student lists. When
' exactly one exam is picked, they narrow the lists to the rooms picked in grvDanhSachPhong. The
' VELVORIA handler runs one query, splits the result into date/subject/room groups keyed by room
' id, and hands them to a master report. The PELRINO handler first lists the rooms, then for each
' room queries its students in a user-chosen order, renders a report, exports it to xlsx in memory
' and copies the sheet into one Spire.Xls workbook saved through a dialog. A third handler
' refreshes the room view when either note toggle changes.
Imports ESSConnect
Imports System.IO
Imports DevExpress.XtraSplashScreen
Imports Spire.Xls

Partial Public Class lorlaVia_ToChucThiDanhSach
    Inherits System.Windows.Forms.Form

    Private Sub btnInDanhSachDuThiKetThucHocPhan_VELVORIA_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnInDanhSachDuThiKetThucHocPhan_VELVORIA.ItemClick
        Try
            ' In design mode the report designer opens on an empty report and nothing is queried
            ' or printed.
            If gAllowDesign Then
                Call DesignXtraReport(New rptVELVORIA_DanhSachSinhVienDuThiKetThucHocPhan)
                Exit Sub
            End If

            ' Each returned row must carry an ID_thi; an empty table skips straight to the
            ' "nothing chosen" message.
            Dim dt As DataTable = GetChonGirdView(grvDanhSach)

            If dt.Rows.Count > 0 Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

                Dim ID_phong_thi As String = ""
                ' The room filter applies only to a single exam; with several exams every room of
                ' every exam is printed. CloseEditor makes a cell still being edited count before
                ' the room rows are read.
                If dt.Rows.Count = 1 Then
                    grvDanhSachPhong.CloseEditor()
                    ID_phong_thi = GetTableList(GetChonGirdView(grvDanhSachPhong), "ID_phong_thi")
                End If

                ' CTE a keeps distinct students whose credit class appears in the exam's
                ' comma-separated ID_lop_tcs for the same subject and registration term. Joining
                ' MARK_TochucThiChiTiet_TC then keeps only those also seated in a room. LEFT JOINs
                ' keep a row when the room, time slot or invigilators are missing. The optional
                ' room WHERE is placed before ORDER BY, and {0} receives the exam id list.
                Dim sql As String = String.Format("WITH a AS 
(
    SELECT DISTINCT d.ID_thi, d.Hoc_ky, d.Nam_hoc, d.ID_mon, c.ID_sv FROM dbo.PLAN_LopTinChi_TC a JOIN 
    dbo.PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc JOIN 
    dbo.STU_DanhSachLopTinChi c ON c.ID_lop_tc = a.ID_lop_tc JOIN 
    dbo.MARK_TochucThi_TC d ON b.ID_mon = d.ID_mon AND b.Ky_dang_ky = d.Ky_dang_ky AND c.ID_lop_tc IN (SELECT * FROM dbo.SplitString(d.ID_lop_tcs,',')) 
    WHERE d.ID_thi IN ({0}) 
) 
SELECT c.ID_phong_thi, b.ID_mon, b.Ky_hieu, b.Ten_mon, c.Ngay_thi, g.Khoa_hoc, g.Nien_khoa, a.Hoc_ky, a.Nam_hoc,
e.Ma_sv, e.Ho_ten, dbo.getHODEM(e.Ho_ten) AS Ho_dem, dbo.getName(e.Ho_ten) AS Ten, d.Ghi_chu_thi,
gv1.Ho_ten AS Giao_vien1, gv2.Ho_ten AS Giao_vien2, c.Ten_phong, ph.So_phong, gt.Gio_bat_dau, g.Ten_lop 
FROM a JOIN 
dbo.dmMonHoc b ON b.ID_mon = a.ID_mon JOIN 
dbo.MARK_ToChucThiPhong_TC c ON a.ID_thi = c.ID_thi_main JOIN 
dbo.MARK_TochucThiChiTiet_TC d ON d.ID_phong_thi = c.ID_phong_thi AND d.ID_sv = a.ID_sv JOIN 
dbo.STU_HoSoSinhVien e ON e.ID_sv = d.ID_sv JOIN 
dbo.STU_DanhSach f ON f.ID_sv = e.ID_sv JOIN 
dbo.STU_Lop g ON g.ID_lop = f.ID_lop LEFT JOIN 
dmPhongHoc ph ON c.ID_phong = ph.ID_phong LEFT JOIN 
dmGioThi gt ON c.Tu_tiet = gt.Tiet  LEFT JOIN 
dbo.PLAN_GiaoVien gv1 ON gv1.ID_cb = c.ID_cb_coi_thi1 LEFT JOIN 
dbo.PLAN_GiaoVien gv2 ON gv2.ID_cb = c.ID_cb_coi_thi2 " & IIf(ID_phong_thi <> "", " WHERE c.ID_phong_thi IN (" + ID_phong_thi + ")", "") & vbCrLf & "ORDER BY c.Ngay_thi, b.Ten_mon, c.Ten_phong, g.Ten_lop, e.Ma_sv", GetTableList(dt, "ID_thi"))

                Dim dt1 = Connect.SelectTable(sql, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                AddTieuDe(dt1, "")
                ' Tieu_de1 holds the title shared by every group.
                AddTieuDe(dt1, "Tieu_de1", "DANH SÁCH SINH VIÊN DỰ THI KẾT THÚC HỌC PHẦN")

                ' Each distinct (date, subject, room) triple becomes one printed list.
                Dim dt2 = dt1.DefaultView.ToTable(True, "Ngay_thi", "ID_mon", "ID_phong_thi")

                Dim dt1_list As Dictionary(Of String, DataTable) = New Dictionary(Of String, DataTable)
                Dim dt_List = New DataTable
                dt_List.Columns.Add("Key")

                For Each rw As DataRow In dt2.Rows
                    ' The date is rewritten as yyyy-MM-dd between # marks so the DataTable filter
                    ' parses it as a date literal. For room 12 and subject 5 the filter reads
                    ' "ID_phong_thi = 12 AND ID_mon = 5 AND Ngay_thi = #… #".
                    Dim dtx = SelectToTable(dt1, String.Format("ID_phong_thi = {0} AND ID_mon = {1} AND Ngay_thi = #{2} #", rw("ID_phong_thi"), rw("ID_mon"), CDate(rw("Ngay_thi").ToString()).ToString("yyyy-MM-dd")))
                    If dtx.Rows.Count > 0 Then
                        ' Per-group headers: the student count, a blank line to fill in by hand,
                        ' and the room number and start time taken from the group's first row.
                        AddTieuDe(dtx, "Tieu_de2", String.Format("1/ Danh sách này gồm có: {0} sinh viên.", dtx.Rows.Count))
                        AddTieuDe(dtx, "Tieu_de3", "3/ Số sinh viên dự thi:………...Số tờ giấy thi:………………….")
                        AddTieuDe(dtx, "Tieu_de_phong_thi", String.Format("Phòng thi: {0}, Giờ thi: {1}", dtx.Rows(0)("So_phong").ToString(), dtx.Rows(0)("Gio_bat_dau").ToString()))
                        ' The room id is both the list key and the dictionary key. A second group
                        ' for the same room makes Dictionary.Add throw, which ends in the Catch
                        ' message. Key order follows dt2 and so the query's ORDER BY.
                        dt_List.Rows.Add(rw("ID_phong_thi"))
                        dt1_list.Add(rw("ID_phong_thi"), dtx)
                    End If
                Next

                ' The wait form is closed before the print preview opens; the Finally block closes
                ' it again on every exit path.
                SplashScreenManager.CloseForm(False)
                Dim rpt = New rptVELVORIA_DanhSachSinhVienDuThiKetThucHocPhan_MainReport(dt_List, dt1_list)
                PrintXtraReport(rpt)
            Else
                Thongbao("Bạn chưa chọn môn nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub


    ''' <summary>
    ''' Both toggles reuse the room grid's selection handler with Nothing arguments, so that handler
    ''' must not read sender or e.
    ''' </summary>
    Private Sub tgLocDanhSachCoGhiChuThi_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tgLocDanhSachCoGhiChuThi.CheckedChanged, tgHienThiDanhSachGhiChuThi.CheckedChanged
        grvDanhSachPhong_SelectionChanged(Nothing, Nothing)
    End Sub


    Private Sub btnInDanhSachDuThiKetThucHocPhan_PELRINO_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnInDanhSachDuThiKetThucHocPhan_PELRINO.ItemClick
        Try
            If gAllowDesign Then
                Call DesignXtraReport(New rptDanhSachDuThiKetThucHocPhan_PELRINO(Nothing))
                Exit Sub
            End If

            Dim dtMonThi As DataTable = GetChonGirdView(grvDanhSach)

            If dtMonThi.Rows.Count > 0 Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

                Dim ID_phong_thi As String = ""
                ' Same rule as the VELVORIA handler: rooms narrow the output only when exactly one
                ' exam is picked.
                If dtMonThi.Rows.Count = 1 Then
                    grvDanhSachPhong.CloseEditor()
                    ID_phong_thi = GetTableList(GetChonGirdView(grvDanhSachPhong), "ID_phong_thi")
                End If

                ' One row per exam room, carrying the subject and room number used for sheet
                ' names. The inner join on dmPhongHoc drops rooms with no matching ID_phong.
                Dim data = Connect.SelectTable("SELECT a.ID_mon, b.ID_phong_thi, d.Ten_mon, c.So_phong FROM MARK_TochucThi_TC a JOIN 
MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main JOIN 
dmPhongHoc c ON b.ID_phong = c.ID_phong JOIN 
dmMonHoc d ON a.ID_mon = d.ID_mon
WHERE a.ID_thi IN (" + GetTableList(dtMonThi, "ID_thi") + ") " & IIf(ID_phong_thi <> "", " AND b.ID_phong_thi IN (" + ID_phong_thi + ")", "") & vbCrLf & "ORDER BY a.Ngay_thi, b.Ngay_thi", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                ' The sort clause is chosen by the position of btnSapXepTheo's value in
                ' cmbSapXepTheo. A value not in the list (-1) or past index 3 keeps the numeric
                ' exam-number order. Index 2 sorts by class, then first letter of the given name,
                ' given name and full name.
                Dim sapXepTheo As String = " CONVERT(INT,c.So_bao_danh)"
                Select Case cmbSapXepTheo.Items.IndexOf(btnSapXepTheo.EditValue)
                    Case 0
                        sapXepTheo = " CONVERT(INT,c.So_bao_danh)"
                    Case 1
                        sapXepTheo = " d.Ma_sv"
                    Case 2
                        sapXepTheo = " l.Ten_lop, Left(dbo.getName(d.Ho_ten), 1), dbo.getName(d.Ho_ten), d.Ho_ten "
                    Case 3
                        sapXepTheo = " Left(dbo.getName(d.Ho_ten), 1), dbo.getName(d.Ho_ten), d.Ho_ten"
                End Select

                Dim workbook = New Workbook
                workbook.Version = ExcelVersion.Version2010
                ' The output workbook starts with no sheets so it holds only room sheets.
                ' workbook1 is a scratch workbook reloaded from each export.
                workbook.Worksheets.Clear()
                Dim workbook1 = New Workbook

                For Each rwMonThi As DataRow In data.Rows
                    Dim ID_mon As Integer = rwMonThi("ID_mon")
                    ' Students are fetched per room. tgInLocBoSinhVienGhiChuThi drops anyone with
                    ' an exam note. The ltc subquery attaches the student's credit class and
                    ' credits for the same term and subject. The hp join appends an
                    ' outstanding-fee note when Thieu_thua is positive.
                    Dim sql = String.Format("SELECT a.Hoc_ky, a.Nam_hoc, e.Ky_hieu, e.Ten_mon, a.Lan_thi, a.Dot_thi, CONCAT(f.So_phong, '/' , b.Ten_phong) So_phong, b.Ngay_thi, b.Gio_thi, 
c.So_bao_danh, c.So_phach, c.Ghi_chu_thi, d.ID_sv, d.Ma_sv, dbo.getHODEM(d.Ho_ten) As Ho_dem, dbo.getName(d.Ho_ten) As Ten, d.Ho_ten, d.Ngay_sinh, 
ISNULL(ltc.So_tin_chi,0) AS So_tin_chi, l.Ten_lop, 
IIF(ISNULL(gv1.Ho_ten,'') = '',N'Cán bộ coi thi 1.............', CONCAT(N'Cán bộ coi thi 1: ', gv1.Ho_ten)) AS Giao_vien1, 
IIF(ISNULL(gv2.Ho_ten,'') = '',N'Cán bộ coi thi 2.............', CONCAT(N'Cán bộ coi thi 2: ', gv2.Ho_ten)) AS Giao_vien2, 
i.Ten_ca AS Ca_thi, ISNULL(ltc.ID_lop_tc,0) AS ID_lop_tc,ISNULL(ltc.Ten_lop_hp,'') AS Ten_lop_hp, IIF(isnull(hp.Thieu_thua,0) >0, CONCAT(N'Nợ: ',FORMAT(hp.Thieu_thua, 'N0')),'') AS Ghi_chu_hp
FROM MARK_TochucThi_TC a JOIN 
MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main JOIN 
MARK_TochucThiChiTiet_TC c ON c.ID_phong_thi = b.ID_phong_thi And a.ID_thi = c.ID_thi JOIN 
STU_HoSoSinhVien d ON d.ID_sv = c.ID_sv JOIN 
dmMonHoc e ON e.ID_mon = a.ID_mon LEFT JOIN 
dmPhongHoc f ON f.ID_phong = b.ID_phong LEFT JOIN 
PLAN_GiaoVien gv1 ON b.ID_cb_coi_thi1 = gv1.ID_cb LEFT JOIN 
PLAN_GiaoVien gv2 ON b.ID_cb_coi_thi2 = gv2.ID_cb LEFT JOIN 
STU_DanhSach ds ON ds.ID_sv = d.ID_sv LEFT JOIN 
STU_Lop l ON l.ID_lop = ds.ID_lop LEFT JOIN 
dbo.dmGioThi h ON h.Tiet = b.Tu_tiet LEFT JOIN 
dbo.dmCaHoc i ON h.Ca = i.Ca LEFT JOIN 
( 
SELECT n.ID_sv, k.Ky_dang_ky, k.ID_mon, k.So_tin_chi, m.ID_lop_tc, m.Ten_lop_hp FROM 
PLAN_MonTinChi_TC k JOIN 
PLAN_LopTinChi_TC m ON k.ID_mon_tc = m.ID_mon_tc LEFT JOIN 
STU_DanhSachLopTinChi n ON m.ID_lop_tc = n.ID_lop_tc 
) ltc ON ltc.Ky_dang_ky = a.Ky_dang_ky And a.ID_mon = ltc.ID_mon And c.ID_sv = ltc.ID_sv LEFT JOIN 
ACC_TongHopCongNoHocPhi hp ON c.ID_sv = hp.ID_sv 
WHERE b.ID_phong_thi = {0}" & IIf(tgInLocBoSinhVienGhiChuThi.Checked, " AND ISNULL(c.Ghi_chu_thi,'') = ''", "") & vbCrLf & "ORDER BY {1}", rwMonThi("ID_phong_thi"), sapXepTheo)
                    Dim dt As DataTable = Connect.SelectTable(sql, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                    AddTieuDe(dt, "")
                    ' The title uses the term converted to a Roman numeral and the academic year
                    ' text.
                    AddTieuDe(dt, "Tieu_de1", $"DANH SÁCH THI HỌC KỲ {ConvertToRoman(luHocKy.EditValue)} NĂM HỌC {luNamHoc.Text}")

                    ' Distinct credit classes in the room are joined into one name. With more than
                    ' two classes whose id is positive, the name is blanked. For example, two
                    ' classes print both names, while three print nothing. Students without a
                    ' class get id 0 and are not counted.
                    Dim dt2 = dt.DefaultView.ToTable(True, "ID_lop_tc", "Ten_lop_hp")
                    Dim tenhp As String = GetTableList(dt2, "Ten_lop_hp")
                    If dt2.Select("ID_lop_tc > 0").Length > 2 Then
                        tenhp = ""
                    End If
                    ' Every row gets the same value so the report shows one consistent class name.
                    For Each rw As DataRow In dt.Rows
                        rw("Ten_lop_hp") = tenhp
                    Next


                    Dim rpt = New rptDanhSachDuThiKetThucHocPhan_PELRINO(dt)

                    Dim options As DevExpress.XtraPrinting.XlsxExportOptionsEx = New DevExpress.XtraPrinting.XlsxExportOptionsEx()
                    Dim ms = New MemoryStream()
                    ' The report is exported to memory, and the stream is rewound to position 0 so
                    ' Spire reads it from the start.
                    rpt.ExportToXlsx(ms, options)
                    ms.Position = 0
                    workbook1.LoadFromStream(ms)
                    Dim newSheet As Worksheet = workbook1.Worksheets((0))
                    ' The sheet is named "room-subject", passed through TenSheetHopLe with the
                    ' target workbook before being copied into it.
                    newSheet.Name = TenSheetHopLe(rwMonThi("So_phong") & "-" & rwMonThi("Ten_mon"), workbook)
                    workbook.Worksheets.AddCopy(newSheet)
                    ms.Close()

                Next

                SplashScreenManager.CloseForm(False)

                ' Nothing is written unless the user confirms the dialog; the saved file is then
                ' opened with its default program.
                Dim saveFile = New SaveFileDialog
                saveFile.Filter = "Excel Files (*.xlsx*)|*.xlsx"
                saveFile.FileName = "Danh sách dự thi theo phòng thi"

                If saveFile.ShowDialog() = DialogResult.OK Then
                    workbook.SaveToFile(saveFile.FileName, ExcelVersion.Version2010)
                    System.Diagnostics.Process.Start(saveFile.FileName)
                End If
            Else
                Thongbao("Bạn chưa chọn môn nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' Any failure, including query or export errors, is shown as a message instead of
            ' propagating, and Finally still closes the wait form.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub


End Class
