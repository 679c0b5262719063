' Two print handlers turn credit-class timetable events into timetables for administrative classes
' and pass the result to a report. Each one builds a SQL query that joins events to subject, room,
' teacher and period data. It then splits each credit class's comma-separated ID_lops list into
' its administrative classes, narrows the result with the filter combos and pivots the rows into a
' flat DataTable for a report. The cohort print writes one row per class and session, with weekday
' columns. The second print writes one row per class, with a morning, afternoon and evening column
' for each weekday, and limits events to a date range the user picks inside the registration
' period from luDot. Both handlers take session period ranges from bllTKB.dtGioHoc and run inside
' a wait form that their Finally blocks close.
Imports C1.Win.C1FlexGrid
Imports ESS
Imports ESS.Bussines
Imports ESS.Utility
Imports DevExpress.XtraSplashScreen
Imports ESSConnect

Partial Public Class frmXepThoiKhoaBieuTinChiVALLALIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the cohort timetable print: it requires a cohort, asks for a free-text subtitle,
    ''' queries the events and lays out one row per class per session. Each row has seven weekday
    ''' cells and a merged notes column.
    ''' </summary>
    Private Sub btnInTheoKhoaHoc_PRITELIX_Click(sender As Object, e As EventArgs) Handles btnInTheoKhoaHoc_PRITELIX.Click
        Try
            ' The check looks at the cohort combo's text only; every other filter combo is
            ' optional.
            If cmbKhoaHoc.Text = "" Then
                MessageBox.Show(String.Format("Biểu mẫu này bắt buộc chọn khóa học, các combox khác có thể chọn hoặc không{0}", "./."), "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            ' Cancelling the input box gives an empty string, and printing continues with an empty
            ' fourth title line.
            Dim tieude As String = InputBox("Tiêu đề", "Nhập tiêu đề", "(Ban hành kèm theo thông báo số ..../TB-ĐHM ngày .../.../20... của Hiệu trưởng Trường Đại học Mẫu)", -1, -1)
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            ' CROSS APPLY over SplitString gives one row per administrative class a credit class
            ' serves, so a shared class appears under each of its classes. Cancelled classes
            ' (Huy_lop = 0 is required) and unplaced events (Thu or Tiet of -1) are excluded.
            Dim sql As String = "SELECT a.*, gh.Ca, l.ID_lop, l.Ten_lop, gv1.Ho_ten, e.So_phong, d.Ten_mon, c.So_tin_chi, c.So_tin_chi_lt, c.So_tin_chi_th " + vbCrLf +
                                "FROM PLAN_SukiensTinChi_TC a JOIN " + vbCrLf +
                                "PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc JOIN " + vbCrLf +
                                "PLAN_MonTinChi_TC c ON b.ID_mon_tc = c.ID_mon_tc JOIN " + vbCrLf +
                                "dmMonHoc d ON c.ID_mon = d.ID_mon LEFT JOIN " + vbCrLf +
                                "dmPhongHoc e ON a.ID_phong = e.ID_phong LEFT JOIN " + vbCrLf +
                                "PLAN_GiaoVien gv1 ON a.ID_cb = gv1.ID_cb JOIN " + vbCrLf +
                                "dmGioHoc gh ON a.Tiet = gh.Tiet " + vbCrLf +
                                "CROSS APPLY dbo.SplitString(b.ID_lops, ',') AS SplitID JOIN " + vbCrLf +
                                "STU_Lop l ON SplitID.ID_ = l.ID_lop " + vbCrLf +
                                "WHERE b.Huy_lop = 0 AND a.Thu > -1 AND a.Tiet > -1 AND c.Ky_dang_ky = " & luDot.EditValue
            ' A filter is added only when its combo value is positive; zero or below means no
            ' restriction on that field.
            If cmbHe.SelectedValue > 0 Then
                sql += " And l.ID_he = " & cmbHe.SelectedValue
            End If
            If cmbKhoa.SelectedValue > 0 Then
                sql += " And l.ID_khoa = " & cmbKhoa.SelectedValue
            End If
            If cmbChuyenNganh.SelectedValue > 0 Then
                sql += " And l.ID_chuyen_nganh = " & cmbChuyenNganh.SelectedValue
            End If
            If cmbKhoaHoc.SelectedValue > 0 Then
                sql += " And l.Khoa_hoc = " & cmbKhoaHoc.SelectedValue
            End If
            ' mID_lops is used as a comma-separated ID list for an IN clause; "-1" or an empty
            ' value leaves the classes unrestricted.
            If mID_lops IsNot Nothing And mID_lops <> "-1" And mID_lops <> "" Then
                sql += " And l.ID_lop In (" + mID_lops + ")"
            End If
            sql &= vbCrLf + "ORDER BY l.ID_he, l.ID_khoa, l.Khoa_hoc, l.Ten_lop"

            Dim tb As DataTable = Connect.SelectTable(sql, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' No matching rows ends the handler early; the Finally block still closes the wait
            ' form.
            If tb.Rows.Count = 0 Then
                Thongbao("Không có sự kiện nào tìm thấy", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If

            ' Distinct ID_lop/Ten_lop pairs keep their first-seen order, which follows the ORDER
            ' BY, so classes print by system, faculty, cohort and name.
            Dim dtLop As DataTable = tb.DefaultView.ToTable(True, {"ID_lop", "Ten_lop"})

            ' The print table has columns for the class, a session label, T_0 to T_6 for Thu
            ' values 0 to 6, and Ghi_chu for notes.
            Dim tbin As New DataTable
            tbin.Columns.Add("Ten_lop")
            tbin.Columns.Add("Ten_ca")
            For i As Integer = 0 To 6
                tbin.Columns.Add("T_" & i)
            Next
            tbin.Columns.Add("Ghi_chu")

            Dim tbGioHoc = bllTKB.dtGioHoc
            Dim drCaSang() As DataRow = tbGioHoc.Select("Ca = 0")
            Dim drCaChieu() As DataRow = tbGioHoc.Select("Ca = 1")
            Dim drCaToi() As DataRow = tbGioHoc.Select("Ca = 2")

            ' Each session's first and last period give its span; for example, morning periods 1
            ' to 5 give the label "(5 tiết)".
            Dim tietStart_caSang As Integer = getMinFilter(drCaSang, "Tiet")
            Dim tietEnd_caSang As Integer = getMaxFilter(drCaSang, "Tiet")

            Dim tietStart_caChieu As Integer = getMinFilter(drCaChieu, "Tiet")
            Dim tietEnd_caChieu As Integer = getMaxFilter(drCaChieu, "Tiet")

            Dim tietStart_caToi As Integer = getMinFilter(drCaToi, "Tiet")
            Dim tietEnd_caToi As Integer = getMaxFilter(drCaToi, "Tiet")

            ' soCa is the highest Ca in the results, and rows are made for sessions 0 through
            ' soCa. If soCa is 1, each class gets a morning and an afternoon row, even when one of
            ' them is empty.
            Dim soCa As Integer = getMaxFilter(tb, "Ca")

            For Each dr As DataRow In dtLop.Rows
                For k As Integer = 0 To soCa
                    Dim newrow As DataRow = tbin.NewRow
                    newrow("Ten_lop") = dr("Ten_lop")
                    ' Any k above 1 is labelled as the evening session.
                    If k = 0 Then
                        newrow("Ten_ca") = "Sáng" & vbCrLf & String.Format("({0} tiết)", tietEnd_caSang - tietStart_caSang + 1)
                    ElseIf k = 1 Then
                        newrow("Ten_ca") = "Chiều" & vbCrLf & String.Format("({0} tiết)", tietEnd_caChieu - tietStart_caChieu + 1)
                    Else
                        newrow("Ten_ca") = "Tối" & vbCrLf & String.Format("({0} tiết)", tietEnd_caToi - tietStart_caToi + 1)
                    End If
                    Dim lstGhiChu As New List(Of String)
                    For i As Integer = 0 To 6
                        Dim lstBuoi As New List(Of String)
                        Dim start As Integer, all As Integer
                        If k = 0 Then
                            start = tietStart_caSang
                            all = tietEnd_caSang
                        ElseIf k = 1 Then
                            start = tietStart_caChieu
                            all = tietEnd_caChieu
                        ElseIf k = 2 Then
                            start = tietStart_caToi
                            all = tietEnd_caToi
                        End If
                        ' An event matches only if it lies wholly inside the session: it starts at
                        ' or after the first period and its last period (Tiet + So_tiet - 1) is at
                        ' or before the last. With morning 1 to 5 and afternoon 6 to 10, an event
                        ' at Tiet 4 with So_tiet 3 matches neither session.
                        Dim drr As DataRow() = tb.Select(
                                                String.Concat("ID_lop = '", dr("ID_lop"),
                                                              "' AND Thu = ", i,
                                                              " AND Tiet >= ", start,
                                                              " AND (Tiet + So_tiet -1) <= ", all))

                        If drr.Length > 0 Then
                            For Each row As DataRow In drr
                                ' A cell entry holds the subject with credits as
                                ' total.theory.practice, the room, the teacher and the event's
                                ' date span. "Chưa xếp" stands in for a missing room or teacher.
                                Dim str As String = row("Ten_mon") & String.Format("({0}.{1}.{2})", row("So_tin_chi").ToString, row("So_tin_chi_lt").ToString, row("So_tin_chi_th").ToString)
                                If String.IsNullOrEmpty(row("So_phong").ToString) Then
                                    str += vbCrLf & "P: Chưa xếp"
                                Else
                                    str &= vbCrLf & "P: " & row("So_phong")
                                End If
                                If String.IsNullOrEmpty(row("Ho_ten").ToString) Then
                                    str += vbCrLf & "GV: Chưa xếp"
                                Else
                                    str &= vbCrLf & "GV: " & row("Ho_ten")
                                End If
                                str += vbCrLf + String.Format("{0}-{1}", CDate(row("Tu_ngay").ToString).ToString("dd/MM/yyyy"),
                                                                         CDate(row("Den_ngay").ToString).ToString("dd/MM/yyyy"))
                                ' Identical entry texts, such as the same event reached through
                                ' several rows, are shown once per cell.
                                If Not lstBuoi.Contains(str) Then
                                    lstBuoi.Add(str)
                                End If
                                ' Notes are gathered across all seven weekdays for this class and
                                ' session, without duplicates, and joined with commas into one
                                ' Ghi_chu value.
                                If Not String.IsNullOrEmpty(row("Ghi_chu").ToString) And Not lstGhiChu.Contains(row("Ghi_chu").ToString) Then
                                    lstGhiChu.Add(row("Ghi_chu").ToString)
                                End If
                            Next
                            ' Several events in one cell are separated by a dashed line.
                            newrow("T_" + i.ToString) = String.Join(vbCrLf & "---------" & vbCrLf, lstBuoi)
                        End If
                    Next
                    newrow("Ghi_chu") = String.Join(",", lstGhiChu)
                    tbin.Rows.Add(newrow)
                Next
            Next

            ' The date range in the third title line comes from the selected registration period,
            ' not from the events.
            Dim dvNgayHoc = luDot.GetSelectedDataRow
            Dim tu_ngay As Date = CDate(dvNgayHoc("Tu_ngay").ToString)
            Dim den_ngay As Date = CDate(dvNgayHoc("Den_ngay").ToString)

            AddTieuDe(tbin, "")
            AddTieuDe(tbin, "Tieu_de1", "THỜI KHÓA BIỂU KHÓA " & cmbKhoaHoc.Text)
            AddTieuDe(tbin, "Tieu_de2", String.Format("HỌC KỲ {0} NĂM HỌC {1}", cmbHocKy.Text, cmbNamHoc.Text))
            AddTieuDe(tbin, "Tieu_de3", String.Format("HỌC TỪ NGÀY {0} - {1}", tu_ngay.ToString("dd/MM/yyyy"), den_ngay.ToString("dd/MM/yyyy")))
            AddTieuDe(tbin, "Tieu_de4", tieude)
            ' The wait form is closed before the report is shown; the Finally block closes it
            ' again, which covers early returns and exceptions.
            SplashScreenManager.CloseForm(False)
            Dim rpt As New rptTkbLopHanhChinhMauNgang_PRITELIX(tbin)
            PrintXtraReport(rpt)
        Catch ex As Exception
            ' Any failure, including a date that cannot be parsed in CDate, is shown as the full
            ' exception text.
            Thongbao(ex.ToString, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the administrative-class timetable for a date range the user picks. It checks that
    ''' range against the registration period, collects events that overlap it and fills one row per
    ''' class with a cell for each weekday and session. The title is built from the active filters.
    ''' </summary>
    Private Sub btnLANNONIA_TkbLopHanhChinh_Click(sender As Object, e As EventArgs) Handles btnLANNONIA_TkbLopHanhChinh.Click
        Try
            ' Only a dialog whose Tag evaluates to True continues; otherwise nothing is printed.
            Using frmNgay As New frmChon_TuNgayDenNgay()
            frmNgay.ShowDialog()
            If frmNgay.Tag Then
                Dim tu_ngay, den_ngay As Date
                Dim dvNgayHoc = luDot.GetSelectedDataRow
                tu_ngay = CDate(dvNgayHoc("Tu_ngay").ToString)
                den_ngay = CDate(dvNgayHoc("Den_ngay").ToString)

                ' Both chosen dates must fall inside the period's dates. With a period from 01/09
                ' to 31/12, a start date of 15/08 is rejected and nothing is printed.
                If frmNgay.Tu_ngay < tu_ngay.Date Or frmNgay.Tu_ngay > den_ngay.Date Or
                   frmNgay.Den_ngay > den_ngay.Date Or frmNgay.Den_ngay < tu_ngay.Date Then
                    MessageBox.Show(String.Format("Thời gian bạn chọn ngoài phạm vi mở đợt ({0}-{1}) vui lòng chọn lại",
                                                  tu_ngay.ToString("dd/MM/yyyy"),
                                                  den_ngay.ToString("dd/MM/yyyy")),
                                    "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                ' From here on, the chosen dates replace the period dates in both the query and
                ' the title.
                tu_ngay = frmNgay.Tu_ngay
                den_ngay = frmNgay.Den_ngay
                Dim tieude = "THỜI KHÓA BIỂU"
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                ' Ten_lop_ghep gets the shared class names only when ID_lops lists several
                ' classes. The date clause keeps any event that overlaps the chosen range at all:
                ' an event from 01/10 to 30/11 is included for a range of 15/11 to 31/12.
                Dim sql As String = "SELECT a.*, gh.Ca, l.ID_lop, l.Ten_lop, gv1.Ho_ten, e.So_phong, d.Ten_mon, c.So_tin_chi, c.So_tin_chi_lt, c.So_tin_chi_th, " + vbCrLf +
                                    "CASE WHEN CHARINDEX(',', b.ID_lops) > 0 AND CONVERT(nvarchar,l.ID_lop) <> b.ID_lops THEN dbo.getTenLopHanhChinhByID_lops(b.ID_lop_tc) ELSE '' END AS Ten_lop_ghep" + vbCrLf +
                                    "FROM PLAN_SukiensTinChi_TC a JOIN " + vbCrLf +
                                    "PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc JOIN " + vbCrLf +
                                    "PLAN_MonTinChi_TC c ON b.ID_mon_tc = c.ID_mon_tc JOIN " + vbCrLf +
                                    "dmMonHoc d ON c.ID_mon = d.ID_mon LEFT JOIN " + vbCrLf +
                                    "dmPhongHoc e ON a.ID_phong = e.ID_phong LEFT JOIN " + vbCrLf +
                                    "PLAN_GiaoVien gv1 ON a.ID_cb = gv1.ID_cb JOIN " + vbCrLf +
                                    "dmGioHoc gh ON a.Tiet = gh.Tiet " + vbCrLf +
                                    "CROSS APPLY dbo.SplitString(b.ID_lops, ',') AS SplitID JOIN " + vbCrLf +
                                    "STU_Lop l ON SplitID.ID_ = l.ID_lop " + vbCrLf +
                                    "WHERE b.Huy_lop = 0 AND a.Thu > -1 AND a.Tiet > -1 AND c.Ky_dang_ky = " & luDot.EditValue & vbCrLf &
                            String.Format("AND a.Tu_ngay <= '{0}' AND a.Den_ngay >= '{1}'", mdlCommon.ConvertDateTimeToStringSql(den_ngay), mdlCommon.ConvertDateTimeToStringSql(tu_ngay))
                ' Each active filter also appends its upper-cased display text to the title, so
                ' the title reflects exactly the filters that were applied.
                If cmbHe.SelectedValue > 0 Then
                    sql += " And l.ID_he = " & cmbHe.SelectedValue
                    tieude += " HỆ " + cmbHe.Text.ToUpper
                End If
                If cmbKhoa.SelectedValue > 0 Then
                    sql += " And l.ID_khoa = " & cmbKhoa.SelectedValue
                    tieude += " KHOA " + cmbKhoa.Text.ToUpper
                End If
                If cmbChuyenNganh.SelectedValue > 0 Then
                    sql += " And l.ID_chuyen_nganh = " & cmbChuyenNganh.SelectedValue
                    tieude += " CHUYÊN NGÀNH " + cmbChuyenNganh.Text.ToUpper
                End If
                If cmbKhoaHoc.SelectedValue > 0 Then
                    sql += " And l.Khoa_hoc = " & cmbKhoaHoc.SelectedValue
                    tieude += " KHOÁ " + cmbKhoaHoc.Text.ToUpper
                End If
                ' The subject's department (d.ID_bm) is filtered against the cmbBoMon selections
                ' whenever the combo shows any text.
                If cmbBoMon.Text <> "" Then
                    sql &= String.Format(" And d.ID_bm IN ({0})", mdlCommon.GetSelectedValue(cmbBoMon))
                    tieude += " BỘ MÔN " + cmbBoMon.Text.ToUpper
                End If
                If mID_lops IsNot Nothing And mID_lops <> "-1" And mID_lops <> "" Then
                    sql += " And l.ID_lop In (" + mID_lops + ")"
                End If
                sql &= vbCrLf + "ORDER BY l.ID_he, l.ID_khoa, l.Khoa_hoc, l.Ten_lop"

                Dim tb As DataTable = Connect.SelectTable(sql, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                If tb.Rows.Count = 0 Then
                    Thongbao("Không có sự kiện nào tìm thấy", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Return
                End If

                Dim dtLop As DataTable = tb.DefaultView.ToTable(True, {"ID_lop", "Ten_lop"})

                ' Each class gets one row with 21 cells: T_S, T_C and T_T (morning, afternoon,
                ' evening) for each weekday 0 to 6.
                Dim tbin As New DataTable
                tbin.Columns.Add("Ten_lop")
                For i As Integer = 0 To 6
                    tbin.Columns.Add("T_S" & i)
                    tbin.Columns.Add("T_C" & i)
                    tbin.Columns.Add("T_T" & i)
                Next

                Dim tbGioHoc = bllTKB.dtGioHoc
                Dim drCaSang() As DataRow = tbGioHoc.Select("Ca = 0")
                Dim drCaChieu() As DataRow = tbGioHoc.Select("Ca = 1")
                Dim drCaToi() As DataRow = tbGioHoc.Select("Ca = 2")

                Dim tietStart_caSang As Integer = getMinFilter(drCaSang, "Tiet")
                Dim tietEnd_caSang As Integer = getMaxFilter(drCaSang, "Tiet")

                Dim tietStart_caChieu As Integer = getMinFilter(drCaChieu, "Tiet")
                Dim tietEnd_caChieu As Integer = getMaxFilter(drCaChieu, "Tiet")

                Dim tietStart_caToi As Integer = getMinFilter(drCaToi, "Tiet")
                Dim tietEnd_caToi As Integer = getMaxFilter(drCaToi, "Tiet")

                Dim soCa As Integer = getMaxFilter(tb, "Ca")

                For Each dr As DataRow In dtLop.Rows
                    Dim newrow As DataRow = tbin.NewRow
                    newrow("Ten_lop") = dr("Ten_lop")
                    For i As Integer = 0 To 6
                        ' Only sessions up to the highest Ca in the results are filled; when soCa
                        ' is 0, only the T_S columns receive values.
                        For k As Integer = 0 To soCa
                            Dim lstBuoi As New List(Of String)
                            Dim start As Integer, all As Integer
                            If k = 0 Then
                                start = tietStart_caSang
                                all = tietEnd_caSang
                            ElseIf k = 1 Then
                                start = tietStart_caChieu
                                all = tietEnd_caChieu
                            ElseIf k = 2 Then
                                start = tietStart_caToi
                                all = tietEnd_caToi
                            End If
                            ' An event matches if it overlaps the session rather than lying inside
                            ' it: it starts no later than the session's last period and ends no
                            ' earlier than its first. With morning 1 to 5 and afternoon 6 to 10,
                            ' an event covering periods 4 to 6 appears in both cells.
                            Dim drr As DataRow() = tb.Select(
                                                    String.Concat("ID_lop = '", dr("ID_lop"),
                                                                  "' AND Thu = ", i,
                                                                  " AND Tiet <= ", all,
                                                                  " AND (Tiet + So_tiet -1) >= ", start))


                            If drr.Length > 0 Then
                                For Each row As DataRow In drr
                                    ' An entry lists the subject, teacher name, room, start date
                                    ' as dd.MM.yyyy, end month as MM.yyyy and the shared class
                                    ' names when there are any. Missing teacher or room data
                                    ' prints as "Chưa xếp".
                                    Dim str As String = CStr(row("Ten_mon"))
                                    If String.IsNullOrEmpty(row("Ho_ten").ToString) Then
                                        str += vbCrLf & "GV: Chưa xếp"
                                    Else
                                        str &= vbCrLf & row("Ho_ten")
                                    End If
                                    If String.IsNullOrEmpty(row("So_phong").ToString) Then
                                        str += vbCrLf & "P: Chưa xếp"
                                    Else
                                        str &= vbCrLf & row("So_phong")
                                    End If
                                    str += vbCrLf + String.Format("Bắt đầu {0}", CDate(row("Tu_ngay").ToString).ToString("dd.MM.yyyy"))
                                    str += vbCrLf + String.Format("Kết thúc tháng {0}", CDate(row("Den_ngay").ToString).ToString("MM.yyyy"))
                                    If Not String.IsNullOrEmpty(row("Ten_lop_ghep").ToString) Then
                                        str += vbCrLf + row("Ten_lop_ghep").ToString
                                    End If
                                    If Not lstBuoi.Contains(str) Then
                                        lstBuoi.Add(str)
                                    End If
                                Next
                                ' Any k above 1 writes into the evening columns.
                                If k = 0 Then
                                    newrow("T_S" + i.ToString) = String.Join(vbCrLf & "---------" & vbCrLf, lstBuoi)
                                ElseIf k = 1 Then
                                    newrow("T_C" + i.ToString) = String.Join(vbCrLf & "---------" & vbCrLf, lstBuoi)
                                Else
                                    newrow("T_T" + i.ToString) = String.Join(vbCrLf & "---------" & vbCrLf, lstBuoi)
                                End If
                            End If
                        Next
                    Next
                    tbin.Rows.Add(newrow)
                Next

                AddTieuDe(tbin, "")
                AddTieuDe(tbin, "Tieu_de1", tieude)
                ' The semester is printed as a Roman numeral; text in cmbHocKy that is not numeric
                ' makes CInt throw, and the Catch block reports it.
                AddTieuDe(tbin, "Tieu_de2", String.Format("HỌC KỲ {0} NĂM HỌC {1}", mdlCommon.ConvertToRoman(CInt(cmbHocKy.Text)), cmbNamHoc.Text))
                ' The chosen range, not the registration period, is split into separate day, month
                ' and year parts for the third title line.
                AddTieuDe(tbin, "Tieu_de3", String.Format("Thực hiện từ ngày {0} tháng {1} năm {2} đến ngày {3} tháng {4} năm {5}",
                                                          tu_ngay.ToString("dd"), tu_ngay.ToString("MM"), tu_ngay.ToString("yyyy"),
                                                          den_ngay.ToString("dd"), den_ngay.ToString("MM"), den_ngay.ToString("yyyy")))
                SplashScreenManager.CloseForm(False)
                Dim rpt As New rptTKBTheoLopHanhChinh_LANNONIA(tbin)
                PrintXtraReport(rpt)
            End If
            End Using
        Catch ex As Exception
            ' Exceptions from the dialog, the query or the report are all reported here as their
            ' full text.
            Thongbao(ex.ToString, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try

    End Sub


End Class
