' Builds and prints a weekly timetable for teachers, with one row per teacher per shift and one
' column per weekday. The week chosen in cmbTuanThu supplies a date range. That range drives three
' queries: the teachers who are busy that week, their scheduled class events, and the exam rooms
' they invigilate. Each event and exam is matched to a teacher, a day and a shift by its start
' period and length, using shift bounds taken from bllTKB.dtGioHoc. The grid, the week plan tables
' and a header table go into one DataSet, which is passed to rptThoiKhoaBieuGiaoVien and printed.
Imports DevExpress.XtraReports.UI
Imports System.Data.SqlClient
Imports ESSConnect

Partial Public Class frmXepThoiKhoaBieuTinChiVALLALIN
    Inherits System.Windows.Forms.Form

    Private Sub btnInTKBTheoGiaoVien_Click(sender As Object, e As EventArgs) Handles btnInTKBTheoGiaoVien.Click
        Try
            ' Without a chosen week there is no date range, so the handler warns and stops before
            ' any query runs.
            If cmbTuanThu.Text = "" Then
                Thongbao("Bạn chưa chọn tuần", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            '1. Lấy ID kế hoạch tuần
            Dim id_kh_tuan As Integer = cmbTuanThu.SelectedValue
            ' Finds the chosen week in the already loaded mdtKeHoachTuan table; if the ID is not
            ' there, the handler stops without a message.
            Dim row As DataRow = mdtKeHoachTuan.Select("ID_kh_tuan='" & id_kh_tuan & "'").FirstOrDefault
            If IsNothing(row) Then
                Exit Sub
            End If
            Dim tuan_thu As Integer = row.Item("Tuan_thu")
            ' Tu_ngay and Den_ngay are the inclusive bounds that every query below filters on.
            Dim tu_ngay As Date = row.Item("Tu_ngay")
            Dim den_ngay As Date = row.Item("Den_ngay")
            '2. Lấy ds giáo viên giảng dạy trong kỳ
            Dim str As String = "SELECT DISTINCT gv.ID_cb, gv.Ma_cb, gv.Ho_ten, '' Ca_hoc, '' Ca_thu,''[0],''[1],''[2],''[3],''[4],''[5],''[6] " & vbCrLf &
                                "FROM PLAN_GiaoVien gv " & vbCrLf &
                                "WHERE " & vbCrLf &
                                "(EXISTS " & vbCrLf &
                                "(SELECT * FROM PLAN_SukiensTinChi_TC a JOIN " & vbCrLf &
                                "PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc JOIN " & vbCrLf &
                                "PLAN_MonTinChi_TC c ON b.ID_mon_tc = c.ID_mon_tc " & vbCrLf &
                                String.Format("WHERE a.ID_cb = gv.ID_cb And c.Ky_dang_ky = {0} And a.Tu_ngay <= '{1}' AND a.Den_ngay >= '{2}') ", mKy_dang_ky, ConvertDateToStringSql(den_ngay), ConvertDateToStringSql(tu_ngay)) & vbCrLf &
                                "OR " & vbCrLf &
                                "EXISTS " & vbCrLf &
                                "(SELECT * FROM MARK_TochucThi_TC a JOIN " & vbCrLf &
                                "MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main " & vbCrLf &
                                String.Format("WHERE a.Hoc_ky = {0} AND a.Nam_hoc = '{1}' AND (b.ID_cb_coi_thi1 = gv.ID_cb OR b.ID_cb_coi_thi2 = gv.ID_cb) AND b.Ngay_thi BETWEEN '{2}' AND '{3}'))", Val(cmbHocKy.Text), cmbNamHoc.Text.Replace("'", "''"), ConvertDateToStringSql(tu_ngay), ConvertDateToStringSql(den_ngay))
            ' When a faculty is chosen (SelectedValue above 0), the list is narrowed to teachers
            ' whose department belongs to that faculty; otherwise teachers from all faculties are
            ' kept.
            If cmbKhoa.SelectedValue > 0 Then
                str = str & vbCrLf & "AND gv.ID_cb IN (SELECT a.ID_cb FROM PLAN_GiaoVien a JOIN" & vbCrLf &
                      "dmBoMon b ON b.ID_bm = a.ID_bm JOIN" & vbCrLf &
                      "dmKhoa c ON c.ID_khoa = b.ID_khoa" & vbCrLf &
                      "WHERE c.ID_khoa = " & cmbKhoa.SelectedValue & ")"
            End If
            ' The empty Ca_hoc, Ca_thu and [0]..[6] columns are placeholders, so that dtGV.Clone
            ' below already has the shape of the output grid.
            Dim dtGV As DataTable = Connect.SelectTable(str)
            '3. Lấy TKB
            Dim dtSK As DataTable = Connect.SelectTable("SELECT a.*, gv1.Ma_cb, gv1.Ho_ten, l.Ten_lop, CASE a.Loai_tiet WHEN 3 THEN N'Sinh hoạt lớp' ELSE d.Ten_mon END AS Ten_mon, e.So_phong, gh.Gio_bat_dau" & vbCrLf &
                                                        "FROM PLAN_SukiensTinChi_TC a JOIN " & vbCrLf &
                                                        "PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc JOIN " & vbCrLf &
                                                        "PLAN_MonTinChi_TC c ON b.ID_mon_tc = c.ID_mon_tc JOIN " & vbCrLf &
                                                        "dmMonHoc d ON c.ID_mon = d.ID_mon LEFT JOIN " & vbCrLf &
                                                        "dmPhongHoc e ON a.ID_phong = e.ID_phong LEFT JOIN " & vbCrLf &
                                                        "PLAN_GiaoVien gv1 ON a.ID_cb = gv1.ID_cb JOIN " & vbCrLf &
                                                        "dmGioHoc gh ON a.Tiet = gh.Tiet " & vbCrLf &
                                                        "CROSS APPLY dbo.SplitString(b.ID_lops, ',') AS SplitID JOIN " & vbCrLf &
                                                        "STU_Lop l ON SplitID.ID_ = l.ID_lop " & vbCrLf &
                                                        String.Format("WHERE a.Thu > -1 AND a.Tiet > -1 AND c.Ky_dang_ky = {0} AND a.Tu_ngay <= '{1}' AND a.Den_ngay >= '{2}'", mKy_dang_ky, ConvertDateToStringSql(den_ngay), ConvertDateToStringSql(tu_ngay)))
            ' An event is kept when its date span overlaps the week (starts no later than the
            ' week's end and ends no earlier than its start). For example, an event running from
            ' the 1st to the 20th matches a week from the 15th to the 21st. CROSS APPLY over
            ' SplitString turns an event shared by several classes into one row per class, each
            ' with its own Ten_lop. Rows with Thu or Tiet of -1 are left out.
            Dim dtThi As DataTable = Connect.SelectTable("SELECT DISTINCT l.Ten_lop, mh.Ten_mon AS Mo_ta, d.Ten_hinh_thuc, ph.So_phong, gt.Gio_bat_dau, b.Ngay_thi, " & vbCrLf &
                                                         "(DatePart(Weekday, b.Ngay_thi) + @@DATEFIRST - 2) % 7 As Thu, b.Tu_tiet AS Tiet, b.Tu_tiet, b.So_tiet, " & vbCrLf &
                                                         "b.So_tiet * 30 AS Thoi_gian_thi, b.ID_cb_coi_thi1 ID_cb1, b.ID_cb_coi_thi2 ID_cb2 " & vbCrLf &
                                                         "FROM MARK_TochucThi_TC a JOIN " & vbCrLf &
                                                         "MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main JOIN " & vbCrLf &
                                                         "MARK_TochucThiChiTiet_TC c ON b.ID_phong_thi = c.ID_phong_thi JOIN " & vbCrLf &
                                                         "STU_DanhSach ds ON c.ID_sv = ds.ID_sv JOIN " & vbCrLf &
                                                         "STU_Lop l ON ds.ID_lop = l.ID_lop JOIN " & vbCrLf &
                                                         "dmPhongHoc ph ON b.ID_phong = ph.ID_phong JOIN " & vbCrLf &
                                                         "dmGioThi gt ON b.Tu_tiet = gt.Tiet LEFT JOIN " & vbCrLf &
                                                         "dmHinhThucThi d ON a.Hinh_thuc_thi = d.ID_hinh_thuc JOIN " & vbCrLf &
                                                         "dmMonHoc mh ON a.ID_mon = mh.ID_mon " & vbCrLf &
                                                         String.Format("WHERE b.Ngay_thi BETWEEN '{0}' AND '{1}'", ConvertDateToStringSql(tu_ngay), ConvertDateToStringSql(den_ngay)))
            ' Thu is computed so that Monday is 0 and Sunday is 6 under any @@DATEFIRST setting;
            ' with DATEFIRST 7, Monday is (2+7-2)%7 = 0. Tu_tiet is aliased as Tiet so the same
            ' period filter as for events applies. Thoi_gian_thi is So_tiet times 30, so 4 periods
            ' give 120. This query filters only by exam date.
            Dim dtGioHoc As DataTable = bllTKB.dtGioHoc
            Dim dr_sang As DataRow() = dtGioHoc.Select("Ca = 0")
            Dim dr_chieu As DataRow() = dtGioHoc.Select("Ca = 1")
            Dim dr_toi As DataRow() = dtGioHoc.Select("Ca = 2")
            ' Period bounds for each shift come from the rows whose Ca is 0, 1 or 2. Index i in
            ' the loop below uses the same numbering.
            Dim min_sang As Integer = getMinFilter(dr_sang, "Tiet")
            Dim max_sang As Integer = getMaxFilter(dr_sang, "Tiet")
            Dim min_chieu As Integer = getMinFilter(dr_chieu, "Tiet")
            Dim max_chieu As Integer = getMaxFilter(dr_chieu, "Tiet")
            Dim min_toi As Integer = getMinFilter(dr_toi, "Tiet")
            Dim max_toi As Integer = getMaxFilter(dr_toi, "Tiet")
            Dim dt As New DataTable
            ' Clone copies only the columns of dtGV, so dt starts empty and is filled row by row.
            dt = dtGV.Clone
            dt.TableName = "TKB"
            For Each r As DataRow In dtGV.Rows
                ' Each teacher gets three rows, for morning, afternoon and evening. Ca_thu keeps
                ' the shift index with the row.
                For i = 0 To 2
                    Dim rNew As DataRow = dt.NewRow
                    rNew("Ho_ten") = r("Ho_ten")
                    If i = 0 Then
                        rNew("Ca_hoc") = "Sáng"
                    ElseIf i = 1 Then
                        rNew("Ca_hoc") = "Chiều"
                    Else
                        rNew("Ca_hoc") = "Tối"
                    End If
                    rNew("Ca_thu") = i
                    ' j matches the Thu numbering, so column "0" is Monday and "6" is Sunday.
                    For j = 0 To 6
                        Dim str_Temp As New List(Of String)
                        Dim min_Buoi, max_Buoi As Integer
                        If i = 0 Then
                            min_Buoi = min_sang
                            max_Buoi = max_sang
                        ElseIf i = 1 Then
                            min_Buoi = min_chieu
                            max_Buoi = max_chieu
                        ElseIf i = 2 Then
                            min_Buoi = min_toi
                            max_Buoi = max_toi
                        End If
                        ' An event is kept only if it lies entirely inside the shift: its first
                        ' period is at least min_Buoi and its last period (Tiet + So_tiet - 1) is
                        ' at most max_Buoi. With morning periods 1 to 5, an event at period 2
                        ' lasting 3 periods ends at 4 and is shown in the morning.
                        Dim dr As DataRow() = dtSK.Select("ID_cb = '" & r("ID_cb") & "' AND Thu = " & j & " AND Tiet >= " & min_Buoi & " AND (Tiet + So_tiet -1) <= " & max_Buoi)
                        If dr.Length > 0 Then
                            For Each rS In dr
                                Dim str_Temp_2 As String = rS("Ten_mon") & vbCrLf &
                                               rS("So_tiet") & " giờ" & vbCrLf &
                                               "Bắt đầu lúc " & rS("Gio_bat_dau").ToString & vbCrLf &
                                               "Lớp: " & rS("Ten_lop")
                                ' The room line is left out for Loai_tiet 3, which the query
                                ' labels as class meeting time.
                                If rS("Loai_tiet") <> 3 Then
                                    If String.IsNullOrEmpty(rS("So_phong").ToString) Then
                                        str_Temp_2 &= vbCrLf & "Phòng/Xưởng: Chưa xếp"
                                    Else
                                        str_Temp_2 &= vbCrLf & "Phòng/Xưởng: " & rS("So_phong")
                                    End If
                                End If
                                ' Rows that produce identical text are listed once in the cell.
                                If Not str_Temp.Contains(str_Temp_2) Then
                                    str_Temp.Add(str_Temp_2)
                                End If
                            Next
                        End If
                        ' A teacher sees an exam room when they are either the first or the second
                        ' invigilator.
                        Dim dr_thi As DataRow() = dtThi.Select("(ID_cb1 = '" & r("ID_cb") & "' OR ID_cb2 = '" & r("ID_cb") & "') AND Thu = " & j & " AND Tiet >= " & min_Buoi & " AND (Tiet + So_tiet -1) <= " & max_Buoi)
                        If dr_thi.Length > 0 Then
                            For Each rS In dr_thi
                                Dim str_Temp_2 As String = rS("Mo_ta") & vbCrLf &
                                               "Thời gian thi: " & rS("Thoi_gian_thi") & vbCrLf &
                                               "Bắt đầu lúc " & rS("Gio_bat_dau").ToString & vbCrLf &
                                               "Lớp: " & rS("Ten_lop")
                                If String.IsNullOrEmpty(rS("So_phong").ToString) Then
                                    str_Temp_2 &= vbCrLf & "Phòng thi: Chưa xếp"
                                Else
                                    str_Temp_2 &= vbCrLf & "Phòng thi: " & rS("So_phong")
                                End If
                                If String.IsNullOrEmpty(rS("Ten_hinh_thuc").ToString) Then
                                    str_Temp_2 &= vbCrLf & "Hình thức thi: Chưa xếp"
                                Else
                                    str_Temp_2 &= vbCrLf & "Hình thức thi: " & rS("Ten_hinh_thuc").ToString
                                End If
                                ' Exam texts share the str_Temp list with class texts, so
                                ' duplicates are also removed across both kinds.
                                If Not str_Temp.Contains(str_Temp_2) Then
                                    str_Temp.Add(str_Temp_2)
                                End If
                            Next
                        End If
                        Dim str_end As String = ""
                        ' The entries are joined with a dashed separator line. A day and shift
                        ' with no entries leaves the cell as an empty string.
                        For k = 0 To str_Temp.Count - 1
                            If k = 0 Then
                                str_end = str_Temp(k)
                            Else
                                str_end &= vbCrLf & "---------" & vbCrLf & str_Temp(k)
                            End If
                        Next
                        rNew(j.ToString) = str_end
                    Next
                    dt.Rows.Add(rNew)
                Next
            Next
            'Lấy kế hoạch tuần và chi tiết tuần
            Dim dtKHT As DataTable = Connect.SelectTableSP("PLAN_KeHoachTuan_LoadByID", New SqlParameter("@ID_kh_tuan", id_kh_tuan))
            dtKHT.TableName = "dt_Ke_hoach_tuan"
            Dim dt_KHT_chi_tiet As DataTable = GetKeHoachTuanChiTiet(dtKHT)
            dt_KHT_chi_tiet.TableName = "dt_Ke_hoach_tuan_chi_tiet"
            Dim ds As New DataSet
            ds.Tables.Add(dt)
            ds.Tables.Add(dtKHT)
            ds.Tables.Add(dt_KHT_chi_tiet)
            Dim title As String = "THỜI KHÓA BIỂU"
            ' The faculty name, in upper case, is added to the title only when cmbKhoa shows text.
            If cmbKhoa.Text.Trim <> "" Then
                title &= " KHOA " & cmbKhoa.Text.Trim.ToUpper
            End If
            Dim str_Tuan_thu As String = cmbTuanThu.Text.Trim
            Dim dt_ThongTinBaoCao As New DataTable
            ' The report header values, including the week label and the title, are collected in a
            ' separate table, which joins the other three in ds.
            AddTieuDe(dt_ThongTinBaoCao, "TDBC")
            AddTieuDe(dt_ThongTinBaoCao, "Tuan_thu", str_Tuan_thu)
            AddTieuDe(dt_ThongTinBaoCao, "Tieu_de_bao_cao", title)
            ds.Tables.Add(dt_ThongTinBaoCao)
            Dim rpt As New rptThoiKhoaBieuGiaoVien(ds)
            PrintXtraReport(rpt)
        Catch ex As Exception
            ' An exception from any query or from building the report is shown as a message, and
            ' nothing is printed.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
