' Builds and prints a weekly timetable with one section per training campus, a row for each
' administrative class and shift, and a column for each weekday. The handler reads the chosen
' week's dates and loads three things: the filtered classes, the credit-class sessions that
' overlap that week, and the exam sittings inside it. It then drops classes that have neither. For
' each campus it fills a grid table, bundles it in a DataSet with the week plan and heading
' tables, and renders it with rptThoiKhoaBieuCoSo. Those pages are appended to one combined report
' that is printed once.
Imports ESS.DBManager
Imports TorvoLor
Imports ESS.Reports
Imports ESSConnect
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports System.Data.SqlClient
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraReports.UI
Imports System.Linq

Partial Public Class frmXepThoiKhoaBieuTinChiVALLALIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any exception from the queries, the table building or the report is caught at the end and
    ''' shown as a message box, so nothing propagates out of the click.
    ''' </summary>
    Private Sub btnInTkbTheoLopHanhChinhCoSo_DORRINOR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInTkbTheoLopHanhChinhCoSo_DORRINOR.Click
        Try
            ' With no week text the handler stops before running any query.
            If cmbTuanThu.Text = "" Then
                Thongbao("Bạn chưa chọn tuần", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim _tuan As Integer = cmbTuanThu.SelectedValue
            ' The week key comes from cmbTuanThu.SelectedValue; if mdtKeHoachTuan has no matching
            ' row, FirstOrDefault returns Nothing and the handler exits silently without a
            ' message.
            Dim rTuan As DataRow = mdtKeHoachTuan.Select(String.Format("ID_kh_tuan='{0}'", _tuan)).FirstOrDefault()
            If IsNothing(rTuan) Then Exit Sub
            Dim _tuanThu As Integer = rTuan("Tuan_thu")
            Dim _tuNgay As Date = rTuan("Tu_ngay")
            Dim _denNgay As Date = rTuan("Den_ngay")

            ' The blank columns Ca_hoc, Ca_thu and [0] to [6] are placeholders in the class
            ' table's schema; they are filled per shift and weekday further down, after the schema
            ' is cloned.
            Dim strsql As String = "" _
            & "SELECT b.ID_co_so, b.Ten_co_so, a.ID_lop, a.Ten_lop, '' Ca_hoc, '' Ca_thu, ''[0],''[1],''[2],''[3],''[4],''[5],''[6] " _
            & vbCrLf & "FROM STU_Lop a JOIN " _
            & vbCrLf & "dmCoSoDaoTao b ON a.ID_co_so_dt = b.ID_co_so " _
            & vbCrLf & "WHERE 1 = 1"
            ' Each combo adds its condition only when its selected value is above zero, so zero or
            ' a negative value leaves that criterion unfiltered.
            If cmbHe.SelectedValue > 0 Then strsql += " AND a.ID_he = " & cmbHe.SelectedValue
            If cmbKhoa.SelectedValue > 0 Then strsql += " AND a.ID_khoa = " & cmbKhoa.SelectedValue
            If cmbChuyenNganh.SelectedValue > 0 Then strsql += " AND a.ID_chuyen_nganh = " & cmbChuyenNganh.SelectedValue
            If cmbKhoaHoc.SelectedValue > 0 Then strsql += " AND a.Khoa_hoc = " & cmbKhoaHoc.SelectedValue
            ' mID_lops is inserted verbatim as a comma-separated IN list; it is skipped when it is
            ' Nothing, "-1" or empty.
            If mID_lops IsNot Nothing And Not mID_lops = "-1" And Not mID_lops = "" Then
                strsql += " AND a.ID_lop IN (" & mID_lops & ")"
            End If
            strsql += vbCrLf & "ORDER BY a.ID_he, a.ID_khoa, a.ID_chuyen_nganh, a.Khoa_hoc, a.Ten_lop"

            Dim dtLop As DataTable = Connect.SelectTable(strsql, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' The date test keeps any session whose Tu_ngay..Den_ngay range overlaps the week: for
            ' a week of the 7th to the 13th, a session running from the 1st to the 8th qualifies.
            ' The CROSS APPLY joins each value that dbo.SplitString yields from b.ID_lops to
            ' STU_Lop, so one session row appears once for every class it lists.
            Dim dtTkb As DataTable = Connect.SelectTable("SELECT a.*, gv1.Ma_cb, gv1.Ho_ten, l.ID_lop, l.Ten_lop, CASE a.Loai_tiet WHEN 3 THEN N'Sinh hoạt lớp' ELSE d.Ten_mon END AS Ten_mon, e.So_phong, gh.Gio_bat_dau" & vbCrLf &
                                                        "FROM PLAN_SukiensTinChi_TC a JOIN " & vbCrLf &
                                                        "PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc JOIN " & vbCrLf &
                                                        "PLAN_MonTinChi_TC c ON b.ID_mon_tc = c.ID_mon_tc JOIN " & vbCrLf &
                                                        "dmMonHoc d ON c.ID_mon = d.ID_mon LEFT JOIN " & vbCrLf &
                                                        "dmPhongHoc e ON a.ID_phong = e.ID_phong LEFT JOIN " & vbCrLf &
                                                        "PLAN_GiaoVien gv1 ON a.ID_cb = gv1.ID_cb JOIN " & vbCrLf &
                                                        "dmGioHoc gh ON a.Tiet = gh.Tiet " & vbCrLf &
                                                        "CROSS APPLY dbo.SplitString(b.ID_lops, ',') AS SplitID JOIN " & vbCrLf &
                                                        "STU_Lop l ON SplitID.ID_ = l.ID_lop " & vbCrLf &
                                                        String.Format("WHERE a.Thu > -1 AND a.Tiet > -1 AND c.Ky_dang_ky = {0} AND a.Tu_ngay <= '{1}' AND a.Den_ngay >= '{2}'", mKy_dang_ky, ConvertDateToStringSql(_denNgay), ConvertDateToStringSql(_tuNgay)), False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Thu is computed so Monday is 0 and Sunday is 6 whatever @@DATEFIRST is. With
            ' DATEFIRST 7, a Monday has DatePart 2, giving (2+7-2)%7 = 0. With DATEFIRST 1, a
            ' Monday has DatePart 1, giving (1+1-2)%7 = 0. Tu_tiet is aliased to Tiet so the same
            ' Thu/Tiet/So_tiet filter used for sessions also works on these rows. DISTINCT
            ' collapses the per-student rows into one per class and sitting.
            Dim dtThiLai As DataTable = Connect.SelectTable("SELECT DISTINCT l.ID_lop, l.Ten_lop, mh.Ten_mon AS Mo_ta, d.Ten_hinh_thuc, ph.So_phong, gt.Gio_bat_dau, b.Ngay_thi, " & vbCrLf &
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
                                                            String.Format("WHERE b.Ngay_thi BETWEEN '{0}' AND '{1}'", ConvertDateToStringSql(_tuNgay), ConvertDateToStringSql(_denNgay)), False, CacheConnect.CacheExpiryTime.FiveMinutes)

            'Nếu lớp không có trong dtTkb và dtThiLai thì xóa khỏi dtLop
            For i As Integer = dtLop.Rows.Count - 1 To 0 Step -1
                Dim rLop As DataRow = dtLop.Rows(i)
                ' The loop runs backwards so RemoveAt does not shift rows that have not been
                ' visited yet; only classes with at least one session or exam in the week stay.
                If dtTkb.Select(String.Format("ID_lop = {0}", rLop("ID_lop").ToString())).Length = 0 And dtThiLai.Select(String.Format("ID_lop = {0}", rLop("ID_lop").ToString())).Length = 0 Then
                    dtLop.Rows.RemoveAt(i)
                End If
            Next
            'Tạo DT thông tin cơ sở đào tạo
            Dim dtCoSo As DataTable = dtLop.DefaultView.ToTable(True, "ID_co_so", "Ten_co_so")

            'TẠO DT BUỔI HỌC-------------------------------------------------------------------------------------------------------------------
            'tách thanh từng buổi học
            Dim dsHoc As DataTable = bllTKB.dtGioHoc
            ' The shifts 0, 1 and 2 of the period table map to the morning, afternoon and evening
            ' rows of the grid.
            Dim drS() As DataRow = dsHoc.Select("Ca = 0") 'sang
            Dim drC() As DataRow = dsHoc.Select("Ca = 1") 'chieu
            Dim drT() As DataRow = dsHoc.Select("Ca = 2") 'toi

            ' Each shift's first and last period form an inclusive range used at the session and
            ' exam filters below.
            Dim tietsang1 As Integer = getMinFilter(drS, "Tiet")
            Dim tietsang2 As Integer = getMaxFilter(drS, "Tiet") 'Tiết kết thúc
            Dim tietchieu1 As Integer = getMinFilter(drC, "Tiet")
            Dim tietchieu2 As Integer = getMaxFilter(drC, "Tiet") 'Tiết kết thúc
            Dim tiettoi1 As Integer = getMinFilter(drT, "Tiet")
            Dim tiettoi2 As Integer = getMaxFilter(drT, "Tiet") 'Tiết kết thúc

            ' CreateDocument on the empty container report gives it a page collection that each
            ' campus report's pages are appended to.
            Dim _totalReport As New XtraReport
            _totalReport.CreateDocument()
            For Each dtEdu As DataRow In dtCoSo.Rows
                Dim dtLopSV As New DataTable
                ' Clone copies only the schema, including the day columns "0" to "6". A new table
                ' is made for each campus because it is later added to that campus's own DataSet.
                dtLopSV = dtLop.Clone
                dtLopSV.TableName = "TKB"

                For Each drLop As DataRow In dtLop.Select("ID_co_so = '" & dtEdu("ID_co_so").ToString() & "'")
                    For ca As Integer = 0 To 2 'CA SANG, CHIEU, TOI
                        Dim drLopSV As DataRow = dtLopSV.NewRow
                        drLopSV("Ten_lop") = drLop("Ten_lop")
                        ' Besides the text label, Ca_thu keeps the numeric shift 0-2 on the row.
                        If ca = 0 Then drLopSV("Ca_hoc") = "Sáng" Else If ca = 1 Then drLopSV("Ca_hoc") = "Chiều" Else drLopSV("Ca_hoc") = "Tối"
                        drLopSV("Ca_thu") = ca
                        For thu As Integer = 0 To 6 'THỨ
                            Dim listNoiDung As New List(Of String)
                            Dim tietBatDau As Integer, tietKetThuc As Integer

                            ' Only one of these three assignments applies, because ca runs over
                            ' exactly 0, 1 and 2.
                            If ca = 0 Then tietBatDau = tietsang1 : tietKetThuc = tietsang2
                            If ca = 1 Then tietBatDau = tietchieu1 : tietKetThuc = tietchieu2
                            If ca = 2 Then tietBatDau = tiettoi1 : tietKetThuc = tiettoi2

                            ' A session matches only if its whole span Tiet..Tiet+So_tiet-1 falls
                            ' inside the shift. With morning periods 1-5 and afternoon periods
                            ' 6-10, a session at Tiet 4 with So_tiet 3 ends at 6, so it matches
                            ' neither shift.
                            Dim dr() As DataRow = dtTkb.Select("ID_lop = '" & drLop("ID_lop") & "' AND Thu = " & thu & " AND Tiet >= " & tietBatDau & " AND (Tiet + So_tiet -1) <= " & tietKetThuc)
                            If dr.Length > 0 Then 'Tiết có xếp
                                For Each r As DataRow In dr
                                    Dim strTiet As String = r("Ten_mon") & vbCrLf & r("So_tiet") & " giờ" & vbCrLf & "Bắt đầu lúc " & r("Gio_bat_dau").ToString()
                                    ' Loai_tiet 3 is the homeroom row, named in the query's CASE;
                                    ' those rows skip the teacher and room lines.
                                    If r("Loai_tiet") <> 3 Then 'Ko phải sinh hoạt lớp
                                        If String.IsNullOrEmpty(r("Ho_ten").ToString()) Then strTiet &= vbCrLf & "GV 1: Chưa xếp" Else strTiet &= vbCrLf & "GV 1: " & r("Ho_ten")
                                        If String.IsNullOrEmpty(r("So_phong").ToString()) Then strTiet &= vbCrLf & "Phòng/Xưởng: Chưa xếp" Else strTiet &= vbCrLf & "Phòng/Xưởng: " & r("So_phong")
                                    End If
                                    ' Identical texts are kept only once, so rows that differ only
                                    ' in columns not printed produce a single entry in the cell.
                                    If Not listNoiDung.Contains(strTiet) Then listNoiDung.Add(strTiet)
                                Next
                            End If

                            ' Exam rows go through the same shift and day filter, using the Tiet
                            ' and Thu values derived in the exam query.
                            Dim drThiLai() As DataRow = dtThiLai.Select("ID_lop = '" & drLop("ID_lop") & "' AND Thu = " & thu & " AND Tiet >= " & tietBatDau & " AND (Tiet + So_tiet -1) <= " & tietKetThuc)
                            If drThiLai.Length > 0 Then 'Tiết có lịch thi lại
                                For Each r As DataRow In drThiLai
                                    ' Thoi_gian_thi is So_tiet multiplied by 30 in the query; a
                                    ' room or exam form that is missing prints "Chưa xếp".
                                    Dim strTiet As String = r("Mo_ta") & vbCrLf & "Thời gian thi: " & r("Thoi_gian_thi") & vbCrLf & "Bắt đầu lúc " & r("Gio_bat_dau").ToString()
                                    If String.IsNullOrEmpty(r("So_phong").ToString()) Then strTiet &= vbCrLf & "Phòng thi: Chưa xếp" Else strTiet &= vbCrLf & "Phòng thi: " & r("So_phong")
                                    If String.IsNullOrEmpty(r("Ten_hinh_thuc").ToString()) Then strTiet &= vbCrLf & "Hình thức thi: Chưa xếp" Else strTiet &= vbCrLf & "Hình thức thi: " & r("Ten_hinh_thuc").ToString()
                                    If Not listNoiDung.Contains(strTiet) Then listNoiDung.Add(strTiet)
                                Next
                            End If

                            ' Entries are joined with a dashed separator line: two entries A and B
                            ' become A, newline, dashes, newline, B. A cell with no entries stays
                            ' an empty string.
                            Dim value As String = ""
                            For i As Integer = 0 To listNoiDung.Count - 1
                                If i = 0 Then
                                    value = listNoiDung(i)
                                Else
                                    value &= vbCrLf & "---------" & vbCrLf & listNoiDung(i)
                                End If
                            Next
                            ' The weekday index 0-6 is the column name, matching the blank columns
                            ' created in the class query.
                            drLopSV(thu.ToString) = value
                        Next
                        dtLopSV.Rows.Add(drLopSV)
                    Next
                Next

                ' The week plan is loaded inside the campus loop, so each campus's DataSet gets
                ' its own table instance.
                Dim dt_Ke_hoach_tuan As DataTable = Connect.SelectTableSP("PLAN_KeHoachTuan_LoadByID", New SqlParameter("@ID_kh_tuan", _tuan), False, CacheConnect.CacheExpiryTime.FiveMinutes)
                dt_Ke_hoach_tuan.TableName = "dt_Ke_hoach_tuan"
                Dim dt_Ke_hoach_tuan_chi_tiet As DataTable = GetKeHoachTuanChiTiet(dt_Ke_hoach_tuan)
                dt_Ke_hoach_tuan_chi_tiet.TableName = "dt_Ke_hoach_tuan_chi_tiet"

                ' Each table's TableName is how it is identified inside the DataSet handed to the
                ' report.
                Dim _mainReport As New DataSet
                _mainReport.Tables.Add(dtLopSV)
                _mainReport.Tables.Add(dt_Ke_hoach_tuan)
                _mainReport.Tables.Add(dt_Ke_hoach_tuan_chi_tiet)

                Dim _TD_tren_trai As String = "ĐỊA ĐIỂM ĐÀO TẠO: " & dtEdu("Ten_co_so").ToString.ToUpper
                Dim _TD_tren_phai As String = cmbTuanThu.Text.Trim
                Dim _tdbc As New DataTable
                ' AddTieuDe is called once with only a name, then with key-value pairs for the
                ' week text and the campus heading.
                AddTieuDe(_tdbc, "TDBC")
                AddTieuDe(_tdbc, "Tuan_thu", _TD_tren_phai)
                AddTieuDe(_tdbc, "Tieu_de_bao_cao", _TD_tren_trai)
                _mainReport.Tables.Add(_tdbc)

                Dim dtGhiChu As New DataTable
                dtGhiChu.TableName = "Ghi_chu"
                _mainReport.Tables.Add(dtGhiChu)

                ' Each campus report is rendered on its own and its pages are appended, so every
                ' campus starts on a fresh page in the combined output.
                Dim _rpt As New rptThoiKhoaBieuCoSo(_mainReport)
                _rpt.CreateDocument()
                _totalReport.Pages.AddRange(_rpt.Pages)
            Next
            ' Continuous numbering makes page numbers run on across the campus sections instead of
            ' restarting for each one.
            _totalReport.PrintingSystem.ContinuousPageNumbering = True
            PrintXtraReport(_totalReport)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
