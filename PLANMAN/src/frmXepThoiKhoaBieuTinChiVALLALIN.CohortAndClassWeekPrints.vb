' Builds two timetable printouts from the credit-class schedule of the selected registration term.
' The first handler turns the sessions of one system, cohort and major into a weekday-by-shift
' grid with one column per class, then prints it as a report. The second builds a row for each
' week and class with fourteen day-shift cells, exports one report per week to xlsx in memory, and
' copies each into a sheet of one Spire workbook that is then saved. Both handlers match a session
' to a class by splitting its comma-separated ID_lops. Both place a session in the morning or
' afternoon by where its starting period falls among the period ranges from bllTKB.dtGioHoc.
Imports DevExpress.XtraSplashScreen
Imports ESSConnect
Imports Spire.Xls
Partial Public Class frmXepThoiKhoaBieuTinChiVALLALIN
    Inherits System.Windows.Forms.Form

    Private Sub btnInTheoKhoaHoc_Click(sender As Object, e As EventArgs) Handles btnInTheoKhoaHoc.Click
        Try
            ' The checks run in order and stop at the first missing selection, so only one message
            ' is shown per click.
            If luDot.EditValue = 0 Then
                Thongbao("Chưa chọn đợt học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If cmbHe.Text = "" Then
                Thongbao("Chưa chọn hệ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If cmbKhoaHoc.Text = "" Then
                Thongbao("Chưa chọn khóa học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If cmbChuyenNganh.Text = "" Then
                Thongbao("Chưa chọn chuyên ngành", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Dim str As String
            str = String.Format("SELECT ID_lop, Ten_lop FROM STU_Lop WHERE ID_he = {0} AND Khoa_hoc = {1} AND ID_chuyen_nganh = {2} AND Ra_truong = 0", cmbHe.SelectedValue, cmbKhoaHoc.SelectedValue, cmbChuyenNganh.SelectedValue)
            ' mID_lops narrows the class list only when it is neither empty nor "-1"; its text is
            ' inserted as-is into the IN list.
            If mID_lops <> "" And mID_lops <> "-1" Then
                str &= String.Format(" AND ID_lop IN ({0})", mID_lops)
            End If
            str &= " ORDER BY Ten_lop"
            Dim dt As DataTable = Connect.SelectTable(str, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            ' With no classes the grid would have no class columns, so the handler stops before
            ' querying sessions.
            If dt.Rows.Count = 0 Then
                Thongbao("Khóa học bạn chọn không có lớp nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Selects the sessions of the chosen term that have a valid day, start period and
            ' positive length. A session is kept when at least one class in its ID_lops list
            ' belongs to the chosen system, cohort and major. Sessions shared with other classes
            ' are therefore included, and the per-class matching below sorts them out.
            str = String.Format("SELECT a.ID_lops, e.Ten_mon, d.So_phong, a.isThuc_hanh, c.Thu, c.Tiet, c.So_tiet, c.Tu_ngay, c.Den_ngay FROM PLAN_LopTinChi_TC a JOIN " & vbCrLf _
                                & "PLAN_MonTinChi_TC b ON a.ID_mon_tc = b.ID_mon_tc JOIN " & vbCrLf _
                                & "PLAN_SukiensTinChi_TC c ON a.ID_lop_tc = c.ID_lop_tc JOIN " & vbCrLf _
                                & "dmPhongHoc d ON c.ID_phong = d.ID_phong JOIN " & vbCrLf _
                                & "dmMonHoc e ON b.ID_mon = e.ID_mon " & vbCrLf _
                                & "WHERE c.Thu >= 0 AND c.Tiet >= 0 AND c.So_tiet > 0 AND b.Ky_dang_ky = {0} AND " & vbCrLf _
                                & "EXISTS " & vbCrLf _
                                & "( " & vbCrLf _
                                & "  SELECT * FROM dbo.SplitString(a.ID_lops,',') x JOIN " & vbCrLf _
                                & "  STU_Lop l ON x.ID_ = l.ID_lop " & vbCrLf _
                                & "  WHERE l.ID_he = {1} AND l.Khoa_hoc = {2} AND l.ID_chuyen_nganh = {3} " & vbCrLf _
                                & ") ORDER BY c.Thu, c.Tiet, e.Ten_mon", luDot.EditValue, cmbHe.SelectedValue, cmbKhoaHoc.SelectedValue, cmbChuyenNganh.SelectedValue)
            Dim dtLT As DataTable = Connect.SelectTable(str, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            ' So_phong gets the room of the first matching session, in the query's
            ' day/period/subject order. So_phongs gets whatever GetRowList builds from all
            ' matching sessions; classes with no sessions leave both empty.
            dt.Columns.Add("So_phong")
            dt.Columns.Add("So_phongs")
            For Each row As DataRow In dt.Rows
                ' Each ID_lops piece is compared as exact text, so "1,12" matches class 12 but not
                ' class 2.
                Dim arw = dtLT.AsEnumerable().Where(Function(x) x("ID_lops").ToString().Split(","c).Contains(row("ID_lop").ToString())).ToArray()
                If arw.Length > 0 Then
                    row("So_phong") = arw(0)("So_phong")
                    row("So_phongs") = GetRowList(arw, "So_phong")
                End If
            Next

            'Tao ma tran thời khóa biểu
            Dim dsTiet = bllTKB.dtGioHoc
            ' A session counts as morning or afternoon only by its starting Tiet lying between
            ' that shift's lowest and highest period. So_tiet is not checked, so a session that
            ' starts in the morning stays in the morning cell.
            Dim arrCaSang = dsTiet.Select("Ca = 0")
            Dim arrCaChieu = dsTiet.Select("Ca = 1")
            Dim TietSang_Min As Integer = getMinFilter(arrCaSang, "Tiet")
            Dim TietSang_Max As Integer = getMaxFilter(arrCaSang, "Tiet")
            Dim TietChieu_Min As Integer = getMinFilter(arrCaChieu, "Tiet")
            Dim TietChieu_Max As Integer = getMaxFilter(arrCaChieu, "Tiet")

            ' The term dates come from the lookup's selected row and are used only in the third
            ' title line.
            Dim Tu_ngay = CDate(luDot.GetSelectedDataRow()("Tu_ngay").ToString())
            Dim Den_ngay = CDate(luDot.GetSelectedDataRow()("Den_ngay").ToString())
            Dim tb As New DataTable
            tb.Columns.Add("Thu")
            tb.Columns.Add("ThuID")
            tb.Columns.Add("Ca")
            tb.Columns.Add("CaID")
            'INSERT CÁC CỘT COLUMN TABLE
            For Each row As DataRow In dt.Rows
                ' Class columns are named "L." plus ID_lop. The cell writes below build the same
                ' name, so the prefix must stay in step in both places.
                tb.Columns.Add("L." & row("ID_lop"))
            Next

            'INSERT CÁC ROW VÀO COLUMN TRONG BẢNG ĐÃ TẠO NGÀY THỨ TRONG SÁNG CHIỀU
            For iT = 0 To 4
                For iC = 0 To 1
                    Dim rv = tb.NewRow
                    rv("ThuID") = iT
                    ' Day numbers are shifted by two to match Vietnamese weekday naming: iT 0
                    ' gives "Hai" and iT 4 gives "Sáu".
                    rv("Thu") = NumberToVietnameseWords(iT + 2)
                    rv("CaID") = iC
                    rv("Ca") = IIf(iC = 0, "Sáng", "Chiều")
                    For Each rw As DataRow In dt.Rows
                        Dim rowLTs = dtLT.AsEnumerable().Where(Function(x) x("ID_lops").ToString().Split(","c).Contains(rw("ID_lop").ToString()) AndAlso
                                                                   CInt(x("Thu")) = iT AndAlso
                                                                   If(iC = 0,
                                                                      CInt(x("Tiet")) >= TietSang_Min AndAlso CInt(x("Tiet")) <= TietSang_Max,
                                                                      CInt(x("Tiet")) >= TietChieu_Min AndAlso CInt(x("Tiet")) <= TietChieu_Max)).ToArray()

                        ' Each matching session becomes "subject (tiết list)", with Tiet + 1 as
                        ' the first period shown. For example, Tiet 2 with So_tiet 3 gives "(tiết
                        ' 3,4,5)". Identical texts are kept once, and the rest are joined one per
                        ' line into the class's cell.
                        If rowLTs.Length > 0 Then
                            Dim dsTenMon = New List(Of String)
                            For Each rwLT In rowLTs
                                Dim sText = rwLT("Ten_mon") & String.Format(" (tiết {0})", GenerateIncreasingNumbers(rwLT("Tiet") + 1, rwLT("Tiet") + rwLT("So_tiet")))
                                If Not dsTenMon.Contains(sText) Then dsTenMon.Add(sText)
                            Next

                            'Add mon_hoc to dataTable
                            rv("L." & rw("ID_lop")) = String.Join(vbCrLf, dsTenMon)
                        End If
                    Next
                    tb.Rows.Add(rv)
                Next
            Next
            AddTieuDe(tb, "")
            AddTieuDe(tb, "Tieu_de1", "LỊCH DẠY HỌC")
            AddTieuDe(tb, "Tieu_de2", String.Format("{0} {1} - KHÓA {2} KỲ {3}", cmbChuyenNganh.Text.ToUpper(), cmbHe.Text.ToUpper(),
                                                 cmbKhoaHoc.Text, ConvertToRoman(cmbHocKy.Text)))
            AddTieuDe(tb, "Tieu_de3", String.Format("Thực hiện từ ngày {0} đến ngày {1}", Tu_ngay.ToString("dd/MM/yyyy"), Den_ngay.ToString("dd/MM/yyyy")))

            ' The report receives both the grid and the class table, whose order (by Ten_lop)
            ' matches the order of the class columns.
            Dim rpt = New rptRENLANOR_ThoiKhoaBieuTheoKhoaHoc(tb, dt)
            PrintXtraReport(rpt)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
        End Try
    End Sub
    Private Sub btnInThoiKhoaBieuTheoLopTuan_Click(sender As Object, e As EventArgs) Handles btnInThoiKhoaBieuTheoLopTuan.Click
        Try
            ' Local copies of the selections are filled in step with the checks and used for every
            ' query below.
            Dim luDot_EditValue = 0
            Dim cmbHe_SelectedValue = 0
            Dim cmbKhoa_SelectedValue = 0
            If luDot.EditValue = 0 Then
                Thongbao("Chưa chọn đợt học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            luDot_EditValue = luDot.EditValue
            If cmbHe.Text = "" Then
                Thongbao("Chưa chọn hệ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            cmbHe_SelectedValue = cmbHe.SelectedValue
            If cmbKhoa.Text = "" Then
                Thongbao("Chưa chọn khoa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            cmbKhoa_SelectedValue = cmbKhoa.SelectedValue

            Dim sql As String
            ' The classes of the chosen system and faculty that have not graduated, ordered by
            ' major code, cohort and name. Rows in each week's sheet follow this order.
            sql = "SELECT a.ID_lop, a.Ten_lop, a.Khoa_hoc, b.Ten_he, d.Ten_khoa, c.Ma_chuyen_nganh, c.Chuyen_nganh FROM STU_Lop a JOIN " & vbCrLf _
                & "dmHe b On a.ID_he = b.ID_he JOIN " & vbCrLf _
                & "dmChuyenNganh c On a.ID_chuyen_nganh = c.ID_chuyen_nganh JOIN " & vbCrLf _
                & "dmKhoa d ON a.ID_khoa = d.ID_khoa" & vbCrLf _
                & String.Format("WHERE a.ID_he = {0} AND a.ID_khoa = {1} And a.Ra_truong = 0", cmbHe_SelectedValue, cmbKhoa_SelectedValue) & vbCrLf _
                & "ORDER BY c.Ma_chuyen_nganh, a.Khoa_hoc, a.Ten_lop"

            Dim dt As DataTable = Connect.SelectTable(sql, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            If dt.Rows.Count = 0 Then
                Thongbao("Thông tin bạn chọn, không có lớp nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            ' The wait form is shown only after the checks and the empty-class exit. The Finally
            ' block closes it on any later error.
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

            Dim tb As New DataTable
            tb.Columns.Add("ID_kh_tuan")
            tb.Columns.Add("Tuan_thu")
            tb.Columns.Add("Ma_chuyen_nganh")
            tb.Columns.Add("ID_lop")
            tb.Columns.Add("Ten_lop")
            ' Fourteen cells per row, named T_{day}_C{shift}, for days 0 to 6 and shifts 0
            ' (morning) and 1 (afternoon).
            For i = 0 To 6
                tb.Columns.Add("T_" & i & "_C0")
                tb.Columns.Add("T_" & i & "_C1")
            Next
            ' Weeks of the weekly plan whose start date falls inside the term's date range, in
            ' date order. A week that starts before the term is left out even if it overlaps it.
            Dim dtTuan = Connect.SelectTable("SELECT * FROM PLAN_KeHoachTuan a JOIN" & vbCrLf _
                                             & "PLAN_HocKyDangKy_TC b ON a.Tu_ngay BETWEEN b.Tu_ngay And b.Den_ngay" & vbCrLf _
                                             & "WHERE b.Ky_dang_ky = " & luDot_EditValue & vbCrLf _
                                             & "ORDER BY a.Tu_ngay", False, CacheConnect.CacheExpiryTime.FiveMinutes)

            ' Rooms and teachers are LEFT JOINed, so sessions without them are still listed. Those
            ' columns can then be null, which the label code below checks for.
            Dim dtLT As DataTable = Connect.SelectTable(String.Format("Select a.ID_lops, e.Ky_hieu, e.Ten_mon, f.Ho_ten, d.So_phong, a.isThuc_hanh, c.Thu, c.Tiet, c.So_tiet, c.Tu_ngay, c.Den_ngay FROM PLAN_LopTinChi_TC a JOIN " & vbCrLf _
                                & "PLAN_MonTinChi_TC b On a.ID_mon_tc = b.ID_mon_tc JOIN " & vbCrLf _
                                & "PLAN_SukiensTinChi_TC c On a.ID_lop_tc = c.ID_lop_tc LEFT JOIN " & vbCrLf _
                                & "dmPhongHoc d On c.ID_phong = d.ID_phong LEFT JOIN " & vbCrLf _
                                & "Plan_GiaoVien f On c.ID_cb = f.ID_cb JOIN" & vbCrLf _
                                & "dmMonHoc e On b.ID_mon = e.ID_mon " & vbCrLf _
                                & "WHERE c.Thu >= 0 And c.Tiet >= 0 And c.So_tiet > 0 And b.Ky_dang_ky = {0} And " & vbCrLf _
                                & "EXISTS " & vbCrLf _
                                & "( " & vbCrLf _
                                & "  Select * FROM dbo.SplitString(a.ID_lops,',') x JOIN " & vbCrLf _
                                & "  STU_Lop l ON x.ID_ = l.ID_lop " & vbCrLf _
                                & "  WHERE l.ID_he = {1} AND l.ID_khoa = {2} " & vbCrLf _
                                & ") ORDER BY c.Thu, c.Tiet, e.Ten_mon", luDot_EditValue, cmbHe_SelectedValue, cmbKhoa_SelectedValue), False, CacheConnect.CacheExpiryTime.FiveMinutes)

            'Ma tran thời khóa biểu
            Dim dsTiet = bllTKB.dtGioHoc
            Dim arrCaSang = dsTiet.Select("Ca = 0")
            Dim arrCaChieu = dsTiet.Select("Ca = 1")

            Dim TietSang_Min As Integer = getMinFilter(arrCaSang, "Tiet")
            Dim TietSang_Max As Integer = getMaxFilter(arrCaSang, "Tiet")
            Dim TietChieu_Min As Integer = getMinFilter(arrCaChieu, "Tiet")
            Dim TietChieu_Max As Integer = getMaxFilter(arrCaChieu, "Tiet")

            ' One row per week per class. For example, 15 weeks and 20 classes give 300 rows, and
            ' all of them are filtered back out by ID_kh_tuan when the sheets are built.
            For Each rwKHTS As DataRow In dtTuan.Rows
                For Each rwLop As DataRow In dt.Rows
                    Dim rwTKB = tb.NewRow

                    If CDbl(rwLop("ID_lop").ToString) = 255 Then rwLop("ID_lop") = 255
                    rwTKB("ID_kh_tuan") = rwKHTS("ID_kh_tuan")
                    rwTKB("Tuan_thu") = rwKHTS("Tuan_thu")
                    rwTKB("Ma_chuyen_nganh") = rwLop("Ma_chuyen_nganh")
                    rwTKB("ID_lop") = rwLop("ID_lop")
                    rwTKB("Ten_lop") = rwLop("Ten_lop")

                    For iT = 0 To 6
                        For iC = 0 To 1
                            ' A session counts for the week when the date ranges overlap with
                            ' inclusive ends: it starts on or before the week's last day and ends
                            ' on or after its first day.
                            Dim rowLTs = dtLT.AsEnumerable().Where(Function(x) x("ID_lops").ToString().Split(","c).Contains(rwLop("ID_lop").ToString()) AndAlso
                                                                       CDate(x("Tu_ngay")) <= CDate(rwKHTS("Den_ngay")) AndAlso
                                                                       CDate(x("Den_ngay")) >= CDate(rwKHTS("Tu_ngay")) AndAlso
                                                                       CInt(x("Thu")) = iT AndAlso
                                                                       If(iC = 0,
                                                                          CInt(x("Tiet")) >= TietSang_Min AndAlso CInt(x("Tiet")) <= TietSang_Max,
                                                                          CInt(x("Tiet")) >= TietChieu_Min AndAlso CInt(x("Tiet")) <= TietChieu_Max)).ToArray()
                            If rowLTs.Length > 0 Then
                                Dim dsTenMon = New List(Of String)
                                For Each rwLT In rowLTs
                                    Dim sText = rwLT("Ky_hieu") & " - " & rwLT("Ten_mon")
                                    If iC = 0 Then
                                        ' Morning periods are shown as Tiet + 1 to Tiet + So_tiet.
                                        ' Afternoon periods are shifted down by the number of
                                        ' morning periods, so each shift counts from 1. For
                                        ' example, with five morning periods, Tiet 5 and So_tiet 3
                                        ' show as "(1-3)".
                                        sText = sText & String.Format(" ({0}-{1})", rwLT("Tiet") + 1, rwLT("Tiet") + rwLT("So_tiet"))
                                    Else
                                        sText = sText & String.Format(" ({0}-{1})", rwLT("Tiet") + 1 - arrCaSang.Count(), rwLT("Tiet") + rwLT("So_tiet") - arrCaSang.Count())
                                    End If

                                    ' Room and teacher each go on their own line only when
                                    ' present. The whole label, including them, is what duplicates
                                    ' are checked against.
                                    If Not String.IsNullOrEmpty(rwLT("So_phong").ToString()) Then sText = sText & vbCrLf & rwLT("So_phong").ToString()
                                    If Not String.IsNullOrEmpty(rwLT("Ho_ten").ToString()) Then sText = sText & vbCrLf & rwLT("Ho_ten").ToString()
                                    If Not dsTenMon.Contains(sText) Then dsTenMon.Add(sText)
                                Next
                                'Add mon_hoc to dataTable
                                rwTKB("T_" & iT & "_C" & iC) = String.Join(vbCrLf, dsTenMon)
                            End If
                        Next
                    Next
                    tb.Rows.Add(rwTKB)
                Next
            Next

            AddTieuDe(tb, "")

            ' The default sheets are removed so the saved file holds only the week sheets added
            ' below, in week order.
            Dim workbook1 As New Workbook()
            workbook1.Version = ExcelVersion.Version2016
            workbook1.Worksheets.Clear()

            ' A single temporary workbook receives each week's export in turn; only its first
            ' sheet is copied into the main workbook.
            Dim wbTemp As New Workbook()

            For Each rwTuan As DataRow In dtTuan.Rows
                Dim Tu_ngay = CDate(rwTuan("Tu_ngay").ToString())
                Dim Den_ngay = CDate(rwTuan("Den_ngay").ToString())
                Dim dtNgays = GetDanhSachNgay(Tu_ngay, Den_ngay)

                ' Takes the rows of this week from the combined table, then adds the week's own
                ' title lines to that copy.
                Dim dt_Xuat = SelectToTable(tb, "ID_kh_tuan = " & rwTuan("ID_kh_tuan").ToString())
                AddTieuDe(dt_Xuat, "Tieu_de1", String.Format("THỜI KHÓA BIỂU TUẦN {0} NĂM HỌC {1} - KHOA ", rwTuan("Tuan_thu"), cmbNamHoc.Text) _
                                               & cmbKhoa.Text.ToUpper())
                AddTieuDe(dt_Xuat, "Tieu_de2", String.Format("Từ ngày {0} đến ngày ", Tu_ngay.ToString("dd/MM/yyyy")) _
                                               & Den_ngay.ToString("dd/MM/yyyy"))

                ' The report gets the week's rows and the list of dates from GetDanhSachNgay for
                ' the column headings.
                Dim rpt = New rptLichHocLopHanhChinhTheoTuan(dt_Xuat, dtNgays)

                Dim options As DevExpress.XtraPrinting.XlsxExportOptionsEx = New DevExpress.XtraPrinting.XlsxExportOptionsEx()

                Dim stream As New System.IO.MemoryStream()
                ' The report goes to xlsx in memory rather than to disk, so Spire can load it and
                ' copy the sheet across.
                rpt.ExportToXlsx(stream, options)
                wbTemp.LoadFromStream(stream)

                ' UPDATE TO MAIN EXCEL WORKBOOK
                Dim sheet0 As Worksheet = wbTemp.Worksheets(0)
                ' Sheets are named from the week number, so the workbook lists weeks as "Tuần 1",
                ' "Tuần 2" and so on.
                sheet0.Name = "Tuần " & rwTuan("Tuan_thu")
                workbook1.Worksheets.AddCopy(sheet0)
                stream.Close()
            Next

            ' The wait form is closed before the save dialog so the dialog is not left behind it.
            ' Passing False keeps the second close in Finally from throwing when no form is open.
            SplashScreenManager.CloseForm(False)

            ' --- SAVE MAIN EXCEL WORKBOOK
            Dim sfd As New SaveFileDialog()
            sfd.Filter = "Excel Files (*.xlsx*)|*.xlsx"
            sfd.FileName = "Thời khóa biểu theo lớp- tuần thứ"
            ' Nothing is written if the dialog is cancelled. After saving, the file is opened with
            ' the program associated with .xlsx.
            If sfd.ShowDialog() = DialogResult.OK Then
                workbook1.SaveToFile(sfd.FileName, ExcelVersion.Version2016)
                Process.Start(sfd.FileName)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>The Vietnamese word for a number from 0 to 10 (weekday names: 2 is "Hai"); other numbers as digits.</summary>
    Private Shared Function NumberToVietnameseWords(ByVal so As Integer) As String
        Dim words As String() = {"Không", "Một", "Hai", "Ba", "Tư", "Năm", "Sáu", "Bảy", "Tám", "Chín", "Mười"}
        Return If(so >= 0 AndAlso so < words.Length, words(so), so.ToString())
    End Function

    ''' <summary>The whole numbers from tu to den joined by commas, e.g. 3 to 5 gives "3,4,5".</summary>
    Private Shared Function GenerateIncreasingNumbers(ByVal tu As Integer, ByVal den As Integer) As String
        ' Math.Max keeps the count from going negative, which Enumerable.Range would reject. For
        ' example, tu 4 and den 3 give a count of 0 and an empty string.
        Return String.Join(",", Enumerable.Range(tu, Math.Max(0, den - tu + 1)))
    End Function

End Class
