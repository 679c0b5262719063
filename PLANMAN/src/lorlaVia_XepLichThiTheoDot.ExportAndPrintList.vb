' Event handlers on this form export, print and analyse the room-level exam schedule shown in
' grvDanhSachPhong, and also export grvDanhSach. Most handlers copy the grid's bound DataView into
' a DataTable and enrich it through Connect.SelectTable or Connect.Execute. The result then goes
' to another form, a report or an Excel workbook. The select-all checkbox writes the Chon column
' into the bound view, and the invigilator handler later keeps only rows whose Chon is true, so
' rooms must be checked before it runs. Long operations show a SplashScreenManager wait form and
' close it in Finally blocks.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSplashScreen
Imports ESSConnect
Imports TorvoLor
Imports Spire.Xls

Partial Public Class lorlaVia_XepLichThiTheoDot
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets Chon only on rows of the bound view that survive the grid's current filter, matched by
    ''' ID_dot_thi_phong against a filtered copy; rows hidden by the filter keep their previous
    ''' check state.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim dv As DataView = grvDanhSachPhong.DataSource
            Dim dtDetail As DataTable = GetFilteredGirdView(grvDanhSachPhong).ToTable
            For i As Integer = 0 To dv.Count - 1
                Dim rows() As DataRow = dtDetail.Select("ID_dot_thi_phong = " & dv(i)("ID_dot_thi_phong"))
                ' Writing through dv(i) changes the underlying table, so the grid shows the new
                ' state without a reload.
                If rows.Length > 0 Then
                    dv(i)("Chon") = chkAll.Checked
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds one row per distinct subject from the room grid, with a running number, the names of
    ''' the subjects listed in Pham_vi_mon, and the summed Si_so of that subject's rooms, then shows
    ''' the table in lorlaVia_ViewRangBuocMon.
    ''' </summary>
    Private Sub btnXuatRangBuocMon_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXuatRangBuocMon.ItemClick
        Try
            Dim dtData As DataTable = CType(grvDanhSachPhong.DataSource, DataView).ToTable
            ' Distinct applies to all six columns together, so a subject whose rooms differ in,
            ' for example, Ten_hinh_thuc yields several rows, and each of them gets the same
            ' Tong_sv total.
            Dim dtMon As DataTable = dtData.DefaultView.ToTable(True, "ID_mons", "Ky_hieu", "Ten_mon", "So_tin_chi", "Ten_hinh_thuc", "Pham_vi_mon")
            dtMon.Columns.Add("Ten_mon_trung_pham_vi_sv")
            dtMon.Columns.Add("Tong_sv", GetType(Integer))
            dtMon.Columns.Add("TT", GetType(Integer))
            For i As Integer = 0 To dtMon.Rows.Count - 1
                Dim row As DataRow = dtMon.Rows(i)
                row("TT") = i + 1
                Try
                    ' Pham_vi_mon is reduced to a comma list of plain integers before it goes into
                    ' the IN clause; when any part is not an integer the result is Nothing and
                    ' Ten_mon_trung_pham_vi_sv stays empty for that subject.
                    Dim phamViMon As String = ChuanHoaDanhSachID(row("Pham_vi_mon"))
                    If phamViMon IsNot Nothing Then
                        ' STUFF over FOR XML PATH('') joins ",Ky_hieu-Ten_mon" for each listed
                        ' subject and cuts the leading comma, so two subjects give
                        ' "K1-Name1,K2-Name2". A failed lookup is ignored, so the remaining
                        ' subjects are still processed.
                        row("Ten_mon_trung_pham_vi_sv") =
                            Connect.SelectTable($" SELECT STUFF((SELECT CONCAT(',',Ky_hieu,'-',Ten_mon) FROM " &
                                                    $" (    SELECT * FROM dmMonHoc WHERE ID_mon IN ({phamViMon})  ) x " &
                                                    $" FOR XML PATH('')),1,1,'') AS Full__", False, 300).Rows(0)(0).ToString()
                    End If
                Catch ex As Exception

                End Try
                ' The Select check guards the Compute call: SUM over no matching rows yields
                ' DBNull, which Convert.ToInt32 cannot convert. Both use the same quoted filter on
                ' ID_mons.
                Dim SoSV() As DataRow = dtData.Select($"ID_mons = '{row("ID_mons")}'")
                If SoSV.Length > 0 Then
                    ' For example, two rooms of the subject with Si_so 30 and 25 give Tong_sv 55.
                    row("Tong_sv") = Convert.ToInt32(dtData.Compute("SUM(Si_so)", $"ID_mons = '{row("ID_mons")}'"))
                Else
                    row("Tong_sv") = 0
                End If
            Next
            Dim frmView As New lorlaVia_ViewRangBuocMon(dtMon)
            frmView.StartPosition = FormStartPosition.CenterScreen
            frmView.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the parts of a comma list re-written as invariant integers, or Nothing as soon as
    ''' one part does not parse. For example " 5, 012,7" gives "5,12,7", while "5,,7" gives Nothing
    ''' because the empty part fails.
    ''' </summary>
    Private Shared Function ChuanHoaDanhSachID(value As Object) As String
        Dim ids As New System.Collections.Generic.List(Of String)
        For Each part As String In Convert.ToString(value).Split(","c)
            Dim id As Long
            ' NumberStyles.Integer allows surrounding whitespace and a leading sign but no
            ' thousands separators or decimals, so only plain integers reach the SQL text.
            If Not Long.TryParse(part.Trim(), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, id) Then Return Nothing
            ' Re-formatting drops leading zeros and a plus sign, so "+012" becomes "12".
            ids.Add(id.ToString(Globalization.CultureInfo.InvariantCulture))
        Next
        Return String.Join(",", ids)
    End Function

    ''' <summary>
    ''' Writes each grid to xlsx in memory and loads it into the scratch workbook wb2. The first
    ''' sheet is renamed and copied into wb1, giving one workbook with two sheets. The user then
    ''' picks a path, and the file is saved and opened.
    ''' </summary>
    Private Sub btnXuatExcel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXuatExcel.ItemClick
        Try
            ' Khở tạo workbook
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            Dim wb1 As New Workbook()
            wb1.Version = ExcelVersion.Version2013
            ' A new Spire workbook starts with default sheets; clearing them leaves wb1 holding
            ' only the two copied sheets.
            wb1.Worksheets.Clear()

            ' Gán nguồn từ Panel cần xuất
            Dim wb2 As New Workbook()
            Dim options As New DevExpress.XtraPrinting.XlsxExportOptionsEx()
            Dim memoryStream1 As New System.IO.MemoryStream()
            grvDanhSach.ExportToXlsx(memoryStream1, options)
            wb2.LoadFromStream(memoryStream1)
            Dim sheet = wb2.Worksheets(0)
            sheet.Name = "Phân bố lịch"
            wb1.Worksheets.AddCopy(sheet)

            ' Truncating the stream keeps the second export from being written after the first
            ' file's bytes in the same buffer.
            memoryStream1.SetLength(0)
            grvDanhSachPhong.ExportToXlsx(memoryStream1, options)
            ' Reloading replaces wb2's contents, so Worksheets(0) is now the room grid's sheet;
            ' the first sheet was already copied into wb1.
            wb2.LoadFromStream(memoryStream1)
            sheet = wb2.Worksheets(0)
            sheet.Name = "Lịch chi tiết"
            wb1.Worksheets.AddCopy(sheet)

            ' Ghi ra file
            memoryStream1.Close()

            ' The wait form is closed before the save dialog so it does not cover the dialog; the
            ' Catch and Finally blocks call CloseForm again on their paths.
            SplashScreenManager.CloseForm(False)

            Dim dlg As New SaveFileDialog()
            dlg.Filter = "Excel Files (*.xlsx*)|*.xlsx"
            dlg.FileName = "Danh sách"
            If dlg.ShowDialog() = DialogResult.OK Then
                wb1.SaveToFile(dlg.FileName, ExcelVersion.Version2013)
                ' Process.Start with a file path opens the saved workbook in the program the shell
                ' associates with .xlsx.
                Process.Start(dlg.FileName)
            End If
        Catch ex As Exception
            SplashScreenManager.CloseForm(False)
            MessageBox.Show(ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Reads every room of the exam period in luDot from the database rather than from the grid. It
    ''' fills subject names, candidate counts, course years and class names for each room, then
    ''' prints rptLichThiKetThucHocPhan with a title built from luHocKy and luNamHoc.
    ''' </summary>
    Private Sub btnInDanhSachLichThi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnInDanhSachLichThi.ItemClick
        Try
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu...")
            ' Ten_mon, Ky_hieu, So_sv, Khoa_hocs and Ten_lops come back as empty placeholders that
            ' the loop below fills. Tu_tiet is shifted by one while dmGioThi is joined on the
            ' unshifted value. Thu maps DATEPART(dw) 1 to 'CN' and shows other days as their
            ' number, which follows the server's DATEFIRST. The inner join to
            ' TCT_DotThi_DuKienMoPhong drops rooms whose subject has no row there, and DISTINCT
            ' collapses rows that the join repeats.
            Dim dtMonHocDeBai As DataTable = Connect.SelectTable($" SELECT DISTINCT Convert(bit,0) AS Chon, a.ID_dot_thi_phong, a.ID_dot_thi, a.ID_mons, isNull(e.ID_bm,0) as ID_bm, a.Ten_phong, a.ID_phong, a.ID_cb_coi_thi1, a.ID_cb_coi_thi2, 
 a.Ngay_thi, (a.Tu_tiet + 1) As Tu_tiet, a.So_tiet, a.Si_so, c.So_phong, ISNULL(f.ID_hinh_thuc, 0) As ID_hinh_thuc, g.Ten_hinh_thuc, '' As Ten_mon, 
 '' As Ky_hieu,  gv1.Ma_cb As Ma_cb1, gv1.Ho_ten As Giao_vien1, gv2.Ma_cb As Ma_cb2, gv2.Ho_ten As Giao_vien2, 
 CASE WHEN DATEPART(dw,a.Ngay_thi) = 1 THEN 'CN' ELSE CONVERT(NVARCHAR(2),DATEPART(dw,a.Ngay_thi)) END AS Thu, f.So_tin_chi, f.Pham_vi_mon, i.Gio_bat_dau AS Gio_thi, l.Ten_khoa, m.Mo_ta, 
 '' AS So_sv, 
 '' AS Khoa_hocs, '' AS Ten_lops 
 FROM TCT_DotThi_Phong a LEFT JOIN 
 dmPhongHoc c On c.ID_phong = a.ID_phong LEFT JOIN 
 dmHinhThucThi d On d.ID_hinh_thuc = c.ID_hinh_thuc LEFT JOIN 
 PLAN_GiaoVien gv1 On a.ID_cb_coi_thi1 = gv1.ID_cb LEFT JOIN 
 PLAN_GiaoVien gv2 On a.ID_cb_coi_thi2 = gv2.ID_cb LEFT JOIN 
 dmMonHoc e on a.ID_mons = e.ID_mon LEFT JOIN 
 TCT_DotThi_Mon f ON a.ID_dot_thi = f.ID_dot_thi And a.ID_mons = f.ID_mon LEFT JOIN 
 dmHinhThucThi g ON f.ID_hinh_thuc = g.ID_hinh_thuc JOIN 
 TCT_DotThi_DuKienMoPhong h on a.ID_dot_thi = h.ID_dot_thi AND a.ID_mons = h.ID_mons LEFT JOIN 
 dmGioThi i ON a.Tu_tiet = i.Tiet LEFT JOIN 
 dmBoMon k ON k.ID_bm = e.ID_bm LEFT JOIN 
 dmKhoa l ON l.ID_khoa = k.ID_khoa LEFT JOIN 
 TCT_DotThi m ON a.ID_dot_thi = m.ID_dot_thi 
 WHERE a.ID_dot_thi = {luDot.EditValue}
 ORDER BY l.Ten_khoa, a.Ngay_thi ", False, 300)
            Dim IDMon As String = GetTableList(dtMonHocDeBai, "ID_mons")
            Dim IDPhong As String = GetTableList(dtMonHocDeBai, "ID_dot_thi_phong")
            Dim dtMonHocs As DataTable = Connect.SelectTable($"SELECT DISTINCT ID_mon, Ky_hieu, Ten_mon FROM dmMonHoc WHERE ID_mon IN ({IDMon})", False, 300)
            ' Candidate ids for all rooms are fetched in one query; DISTINCT on the room and
            ' student pair counts a student once per room.
            Dim dtThiSinh As DataTable = Connect.SelectTable($" SELECT DISTINCT [phong].ID_dot_thi_phong, [chitiet].ID_sv " &
                                                                " FROM MARK_TochucThiPhong_TC [phong] JOIN " &
                                                                " MARK_TochucThiChiTiet_TC [chitiet] ON [chitiet].ID_phong_thi = [phong].ID_phong_thi " &
                                                                $" WHERE ID_dot_thi_phong IN ({IDPhong})", False, 300)
            For Each item As DataRow In dtMonHocDeBai.Rows
                ' Subject names and candidate counts are matched in memory against the two bulk
                ' queries, so they need no query per row; So_sv becomes 0 for a room with no
                ' candidates.
                Dim rows() As DataRow = dtMonHocs.Select($"ID_mon = {item("ID_mons")}")
                If rows.Length > 0 Then
                    item("Ky_hieu") = rows(0)("Ky_hieu")
                    item("Ten_mon") = rows(0)("Ten_mon")
                End If

                Dim rowsTS() As DataRow = dtThiSinh.Select($"ID_dot_thi_phong = {item("ID_dot_thi_phong")}")
                ' So_sv was created from a string literal, so the count is stored in its text
                ' form.
                item("So_sv") = rowsTS.Length
                ' Course years and class names are still queried once per room each, so a period
                ' with N rooms runs 2N extra queries. Each query returns the distinct values
                ' joined by commas, and a room without students gives NULL, whose ToString is
                ' empty.
                item("Khoa_hocs") = Connect.SelectTable("SELECT STUFF((SELECT CONCAT(',', Khoa_hoc) FROM " & vbCrLf &
                                                            "( " & vbCrLf &
                                                            "    SELECT DISTINCT [lop].Khoa_hoc FROM MARK_TochucThiPhong_TC [ph] JOIN " & vbCrLf &
                                                            "    MARK_TochucThiChiTiet_TC [cht] ON [cht].ID_phong_thi = [ph].ID_phong_thi JOIN " & vbCrLf &
                                                            "    STU_DanhSach [ds] ON [ds].ID_sv = [cht].ID_sv JOIN " & vbCrLf &
                                                            "    STU_Lop [lop] ON [lop].ID_lop = [ds].ID_lop " & vbCrLf &
                                                            "    WHERE [ph].ID_dot_thi_phong = " & item("ID_dot_thi_phong") & vbCrLf &
                                                            ") tempDs " & vbCrLf &
                                                            "FOR XML PATH('')),1,1,'')", False, 300).Rows(0)(0).ToString

                item("Ten_lops") = Connect.SelectTable("SELECT STUFF((SELECT CONCAT(',', Ten_lop) FROM " & vbCrLf &
                                                            "( " & vbCrLf &
                                                            "    SELECT DISTINCT [lop].Ten_lop FROM MARK_TochucThiPhong_TC [ph] JOIN " & vbCrLf &
                                                            "    MARK_TochucThiChiTiet_TC [cht] ON [cht].ID_phong_thi = [ph].ID_phong_thi JOIN " & vbCrLf &
                                                            "    STU_DanhSach [ds] ON [ds].ID_sv = [cht].ID_sv JOIN " & vbCrLf &
                                                            "    STU_Lop [lop] ON [lop].ID_lop = [ds].ID_lop " & vbCrLf &
                                                            "    WHERE [ph].ID_dot_thi_phong = " & item("ID_dot_thi_phong") & vbCrLf &
                                                            ") tempDs " & vbCrLf &
                                                            "FOR XML PATH('')),1,1,'')", False, 300).Rows(0)(0).ToString
            Next
            SplashScreenManager.CloseForm(False)
            ' The wait form closes before the report is shown; Finally closes it again.
            Dim rpt As New rptLichThiKetThucHocPhan(dtMonHocDeBai, "Học kỳ " & luHocKy.EditValue & " Năm học " & luNamHoc.Text)
            PrintXtraReport(rpt)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps only rooms whose capacity in dmPhongHoc exceeds Si_so, adds Suc_chua and Con_trong,
    ''' and shows the result in lorlaVia_ViewThongKePhongSiSoNhoHonSucChua.
    ''' </summary>
    Private Sub btnThongKeCacPhongCoSiSoNhoHonSucChua_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnThongKeCacPhongCoSiSoNhoHonSucChua.ItemClick
        Try
            Dim dtPhong As DataTable = CType(grvDanhSachPhong.DataSource, DataView).ToTable
            ' The added columns have no type, so capacity and free seats are stored as text.
            If dtPhong.Columns.Contains("Suc_chua") = False Then dtPhong.Columns.Add("Suc_chua")
            If dtPhong.Columns.Contains("Con_trong") = False Then dtPhong.Columns.Add("Con_trong")
            Dim dtSucChua As DataTable = Connect.SelectTable($" SELECT a.ID_phong, a.So_phong, a.ID_hinh_thuc, c.Ten_hinh_thuc, a.Suc_chua " &
                                                             " FROM dmPhongHoc a JOIN " &
                                                             " dmCoSoDaoTao b ON b.ID_co_so = a.ID_co_so LEFT JOIN " &
                                                             " dmHinhThucThi c ON c.ID_hinh_thuc = a.ID_hinh_thuc " &
                                                             " ORDER BY a.ID_co_so, a.ID_nha, a.ID_tang, a.So_phong", False, 300)
            ' The loop runs backwards because Remove shifts later rows down; a forward loop would
            ' skip the row after each removed one.
            For i As Integer = dtPhong.Rows.Count - 1 To 0 Step -1
                Dim row As DataRow = dtPhong.Rows(i)
                If IsNumeric(row("ID_phong")) = True Then
                    Dim rows() As DataRow = dtSucChua.Select($"ID_phong = {row("ID_phong")}")
                    If rows.Length > 0 Then
                        If IsNumeric(rows(0)("Suc_chua")) = True Then
                            ' For capacity 40 and Si_so 35 the row is kept with Con_trong 5, while
                            ' Si_so 40 gives 0 and the row is removed. Rows with a non-numeric
                            ' ID_phong, an unknown room or a non-numeric capacity are removed too.
                            If CInt(rows(0)("Suc_chua")) - CInt(row("Si_so")) > 0 Then
                                row("Suc_chua") = rows(0)("Suc_chua")
                                row("Con_trong") = CInt(rows(0)("Suc_chua")) - CInt(row("Si_so"))
                            Else
                                dtPhong.Rows.Remove(row)
                            End If
                        Else
                            dtPhong.Rows.Remove(row)
                        End If
                    Else
                        dtPhong.Rows.Remove(row)
                    End If
                Else
                    dtPhong.Rows.Remove(row)
                End If
            Next
            Dim frm As New lorlaVia_ViewThongKePhongSiSoNhoHonSucChua(dtPhong)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception
            ' ex.ToString shows the full exception text, including the stack trace, unlike the
            ' other handlers, which show only the message.
            MessageBox.Show(ex.ToString, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' For each checked room, one SQL batch collects the credit classes of the room's candidates
    ''' and sets ID_cb_coi_thi1 to a staff id scheduled for those classes. Failures are counted per
    ''' room and the last message kept, so one failing room does not stop the others.
    ''' </summary>
    Private Sub btnTuDongLayCanBoCoiThi1TheoLichHoc_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnTuDongLayCanBoCoiThi1TheoLichHoc.ItemClick
        Try
            If MessageBox.Show("Để có thể tự gán cán bộ coi thi 1, phải chắc rằng đã tích chọn các phòng cần quét, và các phòng này đã được thêm sinh viên!!",
                               "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            Dim dtPhong As DataTable = CType(grvDanhSachPhong.DataSource, DataView).ToTable
            For i As Integer = dtPhong.Rows.Count - 1 To 0 Step -1
                If Not dtPhong.Rows(i)("Chon") Then dtPhong.Rows.Remove(dtPhong.Rows(i))
            Next
            If dtPhong.Rows.Count = 0 Then
                Thongbao("Chưa chọn đối tượng nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                ' Exit Sub inside Try still runs Finally, which closes the wait form.
                Exit Sub
            End If
            Dim soLoi As Integer = 0
            Dim loiCuoi As String = ""
            For i As Integer = 0 To dtPhong.Rows.Count - 1
                SplashScreenManager.Default.SetWaitFormDescription($"Tiến độ: {i + 1} / {dtPhong.Rows.Count}")
                Try
                    ' @ID_lop_tcs holds the credit classes of the room's subject in this period
                    ' that its candidates belong to in STU_DanhSachLopTinChi. @ID_cb takes TOP 1
                    ' of the 36-character ID_cb values in PLAN_SukiensTinChi_TC with non-negative
                    ' Thu and Tiet for those classes. With no ORDER BY, which matching row is
                    ' picked is not fixed. With no match, ISNULL yields 0, so the room's
                    ' ID_cb_coi_thi1 is set to '0'.
                    Connect.Execute($" DECLARE @ID_lop_tcs TABLE(ID_lop_tc INT) " &
                        $" DECLARE @ID_cb nvarchar(36) " &
                        " INSERT INTO @ID_lop_tcs SELECT DISTINCT c.ID_lop_tc " &
                        " FROM TCT_DotThi_ThiSinh a JOIN " &
                        " TCT_DotThi_Phong b ON b.ID_dot_thi_phong = a.ID_dot_thi_phong JOIN " &
                        " TCT_DotThi_Mon c ON c.ID_dot_thi = b.ID_dot_thi And c.ID_mon = b.ID_mons " &
                        $" WHERE a.ID_dot_thi_phong = {dtPhong.Rows(i)("ID_dot_thi_phong")}" &
                        " AND " &
                        " EXISTS ( SELECT * FROM STU_DanhSachLopTinChi WHERE ID_sv = a.ID_sv And ID_lop_tc = c.ID_lop_tc) " &
                        " " &
                        " SET @ID_cb = ISNULL((SELECT TOP 1 ID_cb FROM PLAN_SukiensTinChi_TC WHERE Thu >=0 And Tiet >=0 And LEN(ID_cb) =36 And ID_lop_tc IN " &
                        " ( " &
                        "     SELECT ID_lop_tc FROM @ID_lop_tcs " &
                        " )),0) " &
                        " " &
                        $" UPDATE TCT_DotThi_Phong SET ID_cb_coi_thi1 = @ID_cb WHERE ID_dot_thi_phong = {dtPhong.Rows(i)("ID_dot_thi_phong")}")
                Catch ex As Exception
                    soLoi += 1
                    loiCuoi = ex.Message
                End Try
            Next
            If soLoi > 0 Then
                ' The summary reports the failures against the checked count, for example 2 / 10,
                ' with only the last error message.
                Thongbao($"Có {soLoi} / {dtPhong.Rows.Count} phòng cập nhật không thành công: {loiCuoi}. Hãy tải lại dữ liệu để kiếm tra thay đổi", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Thành công. Hãy tải lại dữ liệu để kiếm tra thay đổi", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

End Class
