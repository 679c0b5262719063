' Builds two printable exam-schedule reports for the exam batch selected in luDot. Each handler
' loads one row per exam room from TCT_DotThi_Phong and keeps only rooms still visible in the
' filtered grvDanhSachPhong grid. It then looks up subject names and candidate counts in bulk, and
' runs per-room queries for class, campus and faculty names. Along the way it assigns a sequence
' number TT that groups consecutive rows of the same subject. The first handler also builds a
' credit-class list per room and passes the title separately to its report. The second handler
' attaches its titles to the table through AddTieuDe instead.
Imports System.IO
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraSplashScreen
Imports ESSConnect
Imports ESSConnect.Connect
Imports ESSDBManager
Imports TorvoLor
Imports ESSUtility


Partial Public Class lorlaVia_XepLichThiTheoDot
    Inherits System.Windows.Forms.Form

#Region "IDC-409 In bảng tổng hợp kế hoạch thi theo lớp tín chỉ - PELRINO"
    ''' <summary>
    ''' Runs only when a batch is loaded and luDot holds a numeric id. The wait form shown here is
    ''' closed before the report prints, and again in Finally if anything throws.
    ''' </summary>
    Private Sub btnInLichThiTheoLopTinChi_PELRINO_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnInLichThiTheoLopTinChi_PELRINO.ItemClick

        Try
            If Not mLoadDot Then
                Exit Sub
            End If

            ' The batch id is concatenated straight into several SQL strings, so this numeric
            ' check is the only gate on what reaches them.
            If IsNumeric(luDot.EditValue) = False Then Exit Sub

            ' The wait form must be shown before
            ' SplashScreenManager.Default.SetWaitFormDescription is called, because the progress
            ' updates in both loops depend on it.
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Step 1: Đang nạp dữ liệu lịch thi ...")

            Dim KhoaHoc As New List(Of String)

            ' Tu_tiet is returned one higher than stored, while the time joins use the stored
            ' value: tg matches the start period and dg matches period Tu_tiet+So_tiet-1. For
            ' example, stored Tu_tiet 3 with So_tiet 2 displays 4, ends at period 4, and
            ' Thoi_gian_lam_bai is the minutes from tg.TimeStart to dg.TimeEnd. Idex turns a room
            ' name such as "P 105" into 105 for ordering. A name that is not numeric after
            ' removing "P " makes the query fail, and the message goes to Thongbao. The inner JOIN
            ' on TCT_DotThi_DuKienMoPhong drops rooms whose subject has no matching row there.
            Dim tb As DataTable = Connect.SelectTable(" SELECT DISTINCT Convert(bit,0) AS Chon, 0 AS TT, a.ID_dot_thi_phong, a.ID_dot_thi, a.ID_mons, a.[Group], isNull(e.ID_bm,0) as ID_bm, 
 a.Ten_phong, a.ID_phong, a.ID_cb_coi_thi1, a.ID_cb_coi_thi2, a.Ngay_thi, (a.Tu_tiet + 1) As Tu_tiet, a.So_tiet, a.Si_so, 
 c.So_phong, ISNULL(f.ID_hinh_thuc, 0) As ID_hinh_thuc, g.Ten_hinh_thuc, CONVERT(INT,REPLACE(a.Ten_phong,'P ','')) AS Idex, 
 '' AS Ky_hieu, '' AS _Ten_mon, '' AS Ten_mon, '' Ten_lops, '' Ten_lop_hps, '' Ten_co_so, '' Ten_khoa, 
 gv1.Ma_cb As Ma_cb1, gv1.Ho_ten As Giao_vien1, gv2.Ma_cb As Ma_cb2, gv2.Ho_ten As Giao_vien2, 
 f.So_tin_chi, f.Pham_vi_mon, 
 0 AS Si_so_da_chia, 
 tg.Gio_bat_dau, ct.Ten_ca, ISNULL(tg.Gio_bat_dau_code,0) AS Gio_bat_dau_code, dg.Gio_ket_thuc, ISNULL(dg.Gio_ket_thuc_code,0) AS Gio_ket_thuc_code, 
 DATEDIFF( MINUTE , tg.TimeStart , dg.TimeEnd ) Thoi_gian_lam_bai, CONCAT('Ca ',tg.Thu_tu_ca, '(', LEFT(tg.TimeStart,5) , '-', LEFT(dg.TimeEnd,5) ,')') CaThi_GioThi 
 FROM TCT_DotThi_Phong a LEFT JOIN 
 dmPhongHoc c On c.ID_phong = a.ID_phong LEFT JOIN 
 dmHinhThucThi d On d.ID_hinh_thuc = c.ID_hinh_thuc LEFT JOIN 
 PLAN_GiaoVien gv1 On a.ID_cb_coi_thi1 = gv1.ID_cb LEFT JOIN 
 PLAN_GiaoVien gv2 On a.ID_cb_coi_thi2 = gv2.ID_cb LEFT JOIN 
 dmMonHoc e on a.ID_mons = e.ID_mon LEFT JOIN 
 TCT_DotThi_Mon f ON a.ID_dot_thi = f.ID_dot_thi And a.ID_mons = f.ID_mon LEFT JOIN 
 dmHinhThucThi g ON f.ID_hinh_thuc = g.ID_hinh_thuc JOIN 
 TCT_DotThi_DuKienMoPhong h on a.ID_dot_thi = h.ID_dot_thi And a.ID_mons = h.ID_mons LEFT JOIN 
 dmGioThi tg ON tg.Tiet = a.Tu_tiet LEFT JOIN 
 dmGioThi dg ON dg.Tiet = (a.Tu_tiet + a.So_tiet -1) AND a.Tu_tiet > -1 LEFT JOIN 
 dmCaHoc ct ON tg.Ca = ct.Ca 
 WHERE a.ID_dot_thi = " & luDot.EditValue & vbCrLf &
 " ORDER BY a.Ngay_thi, g.Ten_hinh_thuc, Tu_tiet, a.ID_mons, a.[Group], Idex ")

            ' The loop runs backwards because removing a row shifts the indexes of the rows after
            ' it. Any room whose ID_dot_thi_phong does not appear in the grid's filtered rows is
            ' dropped, so the report matches what the user filtered.
            Dim dtView As DataTable = GetFilteredGirdView(grvDanhSachPhong).ToTable
            For idx = tb.Rows.Count - 1 To 0 Step -1
                Dim dr = tb.Rows(idx)
                Dim arr = dtView.Select("ID_dot_thi_phong = " & dr("ID_dot_thi_phong"))
                If arr.Length = 0 Then
                    tb.Rows.Remove(dr)
                Else
                End If
            Next

            ' When no rows are left, the id lists become "0", so the IN clauses below are never
            ' empty. The lookups then simply return no rows.
            Dim Ids As String = GetTableList(tb, "ID_mons")
            If Ids = "" Then Ids = 0
            Dim Ids_Phong As String = GetTableList(tb, "ID_dot_thi_phong")
            If Ids_Phong = "" Then Ids_Phong = 0

            ' Subject names and candidate lists are fetched once for all remaining rooms and
            ' matched in memory with DataTable.Select. This avoids running these two queries once
            ' per room.
            Dim table_mons As DataTable = Connect.SelectTable("SELECT DISTINCT ID_mon, Ky_hieu, Ten_mon FROM dmMonHoc WHERE ID_mon IN (" & Ids & ")")
            Dim table_siso As DataTable = Connect.SelectTable("SELECT DISTINCT ID_dot_thi_phong, ID_sv FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong IN (" & Ids_Phong & ")")

            Dim MonCurrent As String = ""
            Dim MaDeCurrent As String = ""
            Dim TT As Integer = 0
            ' Rows keep the ORDER BY order, which is date, format, period, subject, exam code,
            ' then room. The TT numbering below relies on rows of the same subject being next to
            ' each other.
            For idx = 0 To tb.Rows.Count - 1
                Dim dr = tb.Rows(idx)
                SplashScreenManager.Default.SetWaitFormDescription($"Step 2: Xử lý dữ liệu từng phòng {idx + 1} / {tb.Rows.Count}")
                Dim arrTenMon = table_mons.Select("ID_mon = " & dr("ID_mons"))
                If arrTenMon.Length > 0 Then
                    dr("_Ten_mon") = arrTenMon(0)("Ten_mon")
                    ' Ten_mon gets the exam code (Group) appended here and the TT prefix later. If
                    ' the subject is missing from table_mons, Ten_mon stays empty apart from that
                    ' prefix.
                    dr("Ten_mon") = arrTenMon(0)("Ten_mon") & " - Mã đề " & dr("Group")
                    dr("Ky_hieu") = arrTenMon(0)("Ky_hieu")
                End If

                Dim arrSiSo = table_siso.Select("ID_dot_thi_phong = " & dr("ID_dot_thi_phong"))
                If arrSiSo.Length > 0 Then
                    ' The student count for the room is the number of distinct (room, student)
                    ' pairs from TCT_DotThi_ThiSinh. Rooms with no candidates skip all per-room
                    ' name lookups, so their class, campus and faculty fields stay empty.
                    dr("Si_so_da_chia") = arrSiSo.Length

                    ' This query runs once per room with candidates. It collects the distinct
                    ' class, campus, faculty and cohort values of the students seated in that
                    ' room.
                    Dim tableTenLop As DataTable = Connect.SelectTable("SELECT DISTINCT d.Ten_lop, e.Ten_co_so, f.Ten_khoa, d.Khoa_hoc FROM TCT_DotThi_Phong a JOIN 
TCT_DotThi_ThiSinh b ON b.ID_dot_thi_phong = a.ID_dot_thi_phong JOIN 
STU_DanhSach c ON c.ID_sv = b.ID_sv JOIN 
STU_Lop d ON d.ID_lop = c.ID_lop LEFT JOIN 
dmCOSODAOTAO e ON d.ID_co_so_dt = e.ID_co_so LEFT JOIN 
dmKhoa f ON f.ID_khoa = d.ID_khoa 
WHERE a.ID_dot_thi_phong = " & dr("ID_dot_thi_phong"))

                    Dim tableKhoaHoc As DataTable = tableTenLop.DefaultView.ToTable(True, "Khoa_hoc")

                    For Each row In tableKhoaHoc.Rows
                        If Not KhoaHoc.Contains(row("Khoa_hoc").ToString) Then
                            KhoaHoc.Add(row("Khoa_hoc").ToString)
                        End If
                    Next

                    ' GetTableList combines each column of tableTenLop into a single text value
                    ' for the report cell.
                    dr("Ten_khoa") = GetTableList(tableTenLop, "Ten_khoa")
                    dr("Ten_lops") = GetTableList(tableTenLop, "Ten_lop")
                    dr("Ten_co_so") = GetTableList(tableTenLop, "Ten_co_so")

                    ' The inner query finds the room's distinct credit-class names among the
                    ' credit classes registered for this subject in this batch, skipping cancelled
                    ' classes (Huy_lop = 0). FOR XML PATH joins them with leading commas, and
                    ' STUFF removes the first comma, e.g. ",A1,A2" becomes "A1,A2". With no match
                    ' the value is NULL, which ToString turns into an empty string.
                    dr("Ten_lop_hps") = Connect.SelectTable("SELECT STUFF((SELECT ','+ temp.Ten_lop_hp FROM 
( 
    SELECT DISTINCT b.Ten_lop_hp FROM STU_DanhSachLopTinChi a JOIN 
    PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc AND b.Huy_lop = 0 
    WHERE b.ID_lop_tc IN 
    ( 
        SELECT ID_lop_tc FROM TCT_DotThi_Mon WHERE ID_dot_thi = " & luDot.EditValue & " AND ID_mon = " & dr("ID_mons") & vbCrLf &
"    ) " & vbCrLf &
"    AND " & vbCrLf &
"    a.ID_sv IN " & vbCrLf &
"    ( " & vbCrLf &
"        SELECT a.ID_sv FROM TCT_DotThi_ThiSinh a JOIN " & vbCrLf &
"        TCT_DotThi_Phong b ON b.ID_dot_thi_phong = a.ID_dot_thi_phong " & vbCrLf &
"        WHERE b.ID_dot_thi_phong = " & dr("ID_dot_thi_phong") & vbCrLf &
"    ) " & vbCrLf &
") temp " & vbCrLf &
"FOR XML PATH(''),TYPE).value('.','NVARCHAR(MAX)'),1,1,'') AS Full__").Rows(0)(0).ToString()
                    ' tbltest repeats the same section query without joining the names, so that
                    ' its row count gives the number of distinct sections in the room.
                    If gMa_truong = "PELRINO" Then
                        'Bổ sung Lưu ý nhu cầu của học viên (Số TC thấp hơn số TC ca thi (Ví dụ: Ca thi 3TC; nhưng chỉ chấm 1TC) hoặc trường hợp bớt HP Lỗi chấm, sót bài ...), mô tả các môn thi lồng ghép trong cùng 1 ca thi PELRINO trong mục “Lưu ý” tại cột tên lớp tín chỉ (Headers và lớp tín chỉ/học phần thi được cột bớt ra)
                        Dim tbltest As DataTable = Connect.SelectTable("Select DISTINCT b.Ten_lop_hp FROM STU_DanhSachLopTinChi a JOIN 
    PLAN_LopTinChi_TC b On b.ID_lop_tc = a.ID_lop_tc And b.Huy_lop = 0 
    WHERE b.ID_lop_tc In 
    ( 
        Select ID_lop_tc FROM TCT_DotThi_Mon WHERE ID_dot_thi = " & luDot.EditValue & " And ID_mon = " & dr("ID_mons") & vbCrLf &
"    ) " & vbCrLf &
"    And " & vbCrLf &
"    a.ID_sv In " & vbCrLf &
"    ( " & vbCrLf &
"        Select a.ID_sv FROM TCT_DotThi_ThiSinh a JOIN " & vbCrLf &
"        TCT_DotThi_Phong b On b.ID_dot_thi_phong = a.ID_dot_thi_phong " & vbCrLf &
"        WHERE b.ID_dot_thi_phong = " & dr("ID_dot_thi_phong") & vbCrLf &
"    ) ")
                        ' When three or more class sections sit in the same room, the subject name
                        ' replaces the section list. This applies only when gMa_truong is
                        ' PELRINO.
                        If tbltest.Rows.Count > 2 AndAlso arrTenMon.Length > 0 Then
                            dr("Ten_lop_hps") = arrTenMon(0)("Ten_mon")
                        End If
                    End If
                Else
                End If

                ' The Group clause is true either way, so TT advances only when ID_mons differs
                ' from the previous row's. For example, subject rows 5,5,7,5 get TT 1,1,2,3, and
                ' different exam codes of one subject share a number.
                If dr("ID_mons").ToString <> MonCurrent And (dr("Group").ToString <> MaDeCurrent Or dr("Group").ToString = MaDeCurrent) Then
                    MonCurrent = dr("ID_mons")
                    MaDeCurrent = dr("Group")
                    TT = TT + 1
                End If
                dr("TT") = TT

                ' The two-digit prefix gives, for example, TT 3 as "03 Toán - Mã đề 1".
                dr("Ten_mon") = TT.ToString("d2") & " " & dr("Ten_mon")
            Next
            ' Closes the wait form before the report preview opens, so the two do not overlap.
            SplashScreenManager.CloseForm(False)
            Dim Tieude2 As String
            ' The title comes from the Mo_ta column of the row selected in luDot and is passed to
            ' the report as a separate argument.
            Tieude2 = "Đợt thi : " & luDot.GetSelectedDataRow()("Mo_ta").ToString

            Dim _report As New rptPELRINO_LichThiTheoLopTinChi(tb, Tieude2)

            PrintXtraReport(_report)
        Catch ex As Exception
            ' Any failure, whether in SQL, a conversion or the report, is reported to the user by
            ' message only, and no report is printed.
            Thongbao(ex.Message)
        Finally
            ' Ensures the wait form is closed when an exception skips the earlier close.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
#End Region

#Region "IDC-581 In danh sách lịch thi_theo chuẩn đầu ra - PELRINO"

    ''' <summary>
    ''' Uses the same loading, filtering, lookup and numbering steps as the credit-class report. It
    ''' does not build the credit-class list, and its title rows travel inside the data table rather
    ''' than as a report argument.
    ''' </summary>
    Private Sub btnInDanhSachLichChuanDauRa_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnInDanhSachLichChuanDauRa.ItemClick
        Try
            If Not mLoadDot Then
                Exit Sub
            End If

            If IsNumeric(luDot.EditValue) = False Then Exit Sub

            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Step 1: Đang nạp dữ liệu lịch thi ...")

            Dim KhoaHoc As New List(Of String)

            ' Same query as the credit-class report. Changes to its columns or ordering must be
            ' kept in step in both handlers, because the numbering and both reports depend on
            ' them.
            Dim tb As DataTable = Connect.SelectTable(" SELECT DISTINCT Convert(bit,0) AS Chon, 0 AS TT, a.ID_dot_thi_phong, a.ID_dot_thi, a.ID_mons, a.[Group], isNull(e.ID_bm,0) as ID_bm, 
 a.Ten_phong, a.ID_phong, a.ID_cb_coi_thi1, a.ID_cb_coi_thi2, a.Ngay_thi, (a.Tu_tiet + 1) As Tu_tiet, a.So_tiet, a.Si_so, 
 c.So_phong, ISNULL(f.ID_hinh_thuc, 0) As ID_hinh_thuc, g.Ten_hinh_thuc, CONVERT(INT,REPLACE(a.Ten_phong,'P ','')) AS Idex, 
 '' AS Ky_hieu, '' AS _Ten_mon, '' AS Ten_mon, '' Ten_lops, '' Ten_lop_hps, '' Ten_co_so, '' Ten_khoa, 
 gv1.Ma_cb As Ma_cb1, gv1.Ho_ten As Giao_vien1, gv2.Ma_cb As Ma_cb2, gv2.Ho_ten As Giao_vien2, 
 f.So_tin_chi, f.Pham_vi_mon, 
 0 AS Si_so_da_chia, 
 tg.Gio_bat_dau, ct.Ten_ca, ISNULL(tg.Gio_bat_dau_code,0) AS Gio_bat_dau_code, dg.Gio_ket_thuc, ISNULL(dg.Gio_ket_thuc_code,0) AS Gio_ket_thuc_code, 
 DATEDIFF( MINUTE , tg.TimeStart , dg.TimeEnd ) Thoi_gian_lam_bai, CONCAT('Ca ',tg.Thu_tu_ca, '(', LEFT(tg.TimeStart,5) , '-', LEFT(dg.TimeEnd,5) ,')') CaThi_GioThi 
 FROM TCT_DotThi_Phong a LEFT JOIN 
 dmPhongHoc c On c.ID_phong = a.ID_phong LEFT JOIN 
 dmHinhThucThi d On d.ID_hinh_thuc = c.ID_hinh_thuc LEFT JOIN 
 PLAN_GiaoVien gv1 On a.ID_cb_coi_thi1 = gv1.ID_cb LEFT JOIN 
 PLAN_GiaoVien gv2 On a.ID_cb_coi_thi2 = gv2.ID_cb LEFT JOIN 
 dmMonHoc e on a.ID_mons = e.ID_mon LEFT JOIN 
 TCT_DotThi_Mon f ON a.ID_dot_thi = f.ID_dot_thi And a.ID_mons = f.ID_mon LEFT JOIN 
 dmHinhThucThi g ON f.ID_hinh_thuc = g.ID_hinh_thuc JOIN 
 TCT_DotThi_DuKienMoPhong h on a.ID_dot_thi = h.ID_dot_thi And a.ID_mons = h.ID_mons LEFT JOIN 
 dmGioThi tg ON tg.Tiet = a.Tu_tiet LEFT JOIN 
 dmGioThi dg ON dg.Tiet = (a.Tu_tiet + a.So_tiet -1) AND a.Tu_tiet > -1 LEFT JOIN 
 dmCaHoc ct ON tg.Ca = ct.Ca 
 WHERE a.ID_dot_thi = " & luDot.EditValue & vbCrLf &
 " ORDER BY a.Ngay_thi, g.Ten_hinh_thuc, Tu_tiet, a.ID_mons, a.[Group], Idex ")

            ' Rows not visible in the filtered room grid are removed, walking backwards for the
            ' same index-shifting reason as above.
            Dim dtView As DataTable = GetFilteredGirdView(grvDanhSachPhong).ToTable
            For idx = tb.Rows.Count - 1 To 0 Step -1
                Dim dr = tb.Rows(idx)
                Dim arr = dtView.Select("ID_dot_thi_phong = " & dr("ID_dot_thi_phong"))
                If arr.Length = 0 Then
                    tb.Rows.Remove(dr)
                Else
                End If
            Next

            Dim Ids As String = GetTableList(tb, "ID_mons")
            If Ids = "" Then Ids = 0
            Dim Ids_Phong As String = GetTableList(tb, "ID_dot_thi_phong")
            If Ids_Phong = "" Then Ids_Phong = 0

            Dim table_mons As DataTable = Connect.SelectTable("SELECT DISTINCT ID_mon, Ky_hieu, Ten_mon FROM dmMonHoc WHERE ID_mon IN (" & Ids & ")")
            Dim table_siso As DataTable = Connect.SelectTable("SELECT DISTINCT ID_dot_thi_phong, ID_sv FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong IN (" & Ids_Phong & ")")

            Dim MonCurrent As String = ""
            Dim MaDeCurrent As String = ""
            Dim TT As Integer = 0
            For idx = 0 To tb.Rows.Count - 1
                Dim dr = tb.Rows(idx)
                SplashScreenManager.Default.SetWaitFormDescription($"Step 2: Xử lý dữ liệu từng phòng {idx + 1} / {tb.Rows.Count}")
                Dim arrTenMon = table_mons.Select("ID_mon = " & dr("ID_mons"))
                If arrTenMon.Length > 0 Then
                    dr("_Ten_mon") = arrTenMon(0)("Ten_mon")
                    dr("Ten_mon") = arrTenMon(0)("Ten_mon") & " - Mã đề " & dr("Group")
                    dr("Ky_hieu") = arrTenMon(0)("Ky_hieu")
                End If

                Dim arrSiSo = table_siso.Select("ID_dot_thi_phong = " & dr("ID_dot_thi_phong"))
                If arrSiSo.Length > 0 Then
                    ' Only the count, class, campus and faculty fields are filled here.
                    ' Ten_lop_hps keeps the empty string from the query.
                    dr("Si_so_da_chia") = arrSiSo.Length

                    Dim tableTenLop As DataTable = Connect.SelectTable("SELECT DISTINCT d.Ten_lop, e.Ten_co_so, f.Ten_khoa, d.Khoa_hoc FROM TCT_DotThi_Phong a JOIN 
TCT_DotThi_ThiSinh b ON b.ID_dot_thi_phong = a.ID_dot_thi_phong JOIN 
STU_DanhSach c ON c.ID_sv = b.ID_sv JOIN 
STU_Lop d ON d.ID_lop = c.ID_lop LEFT JOIN 
dmCOSODAOTAO e ON d.ID_co_so_dt = e.ID_co_so LEFT JOIN 
dmKhoa f ON f.ID_khoa = d.ID_khoa 
WHERE a.ID_dot_thi_phong = " & dr("ID_dot_thi_phong"))

                    Dim tableKhoaHoc As DataTable = tableTenLop.DefaultView.ToTable(True, "Khoa_hoc")

                    For Each row In tableKhoaHoc.Rows
                        If Not KhoaHoc.Contains(row("Khoa_hoc").ToString) Then
                            KhoaHoc.Add(row("Khoa_hoc").ToString)
                        End If
                    Next

                    dr("Ten_khoa") = GetTableList(tableTenLop, "Ten_khoa")
                    dr("Ten_lops") = GetTableList(tableTenLop, "Ten_lop")
                    dr("Ten_co_so") = GetTableList(tableTenLop, "Ten_co_so")

                End If

                ' Same numbering rule as above: TT changes only when ID_mons changes between
                ' consecutive rows.
                If dr("ID_mons").ToString <> MonCurrent And (dr("Group").ToString <> MaDeCurrent Or dr("Group").ToString = MaDeCurrent) Then
                    MonCurrent = dr("ID_mons")
                    MaDeCurrent = dr("Group")
                    TT = TT + 1
                End If
                dr("TT") = TT

                dr("Ten_mon") = TT.ToString("d2") & " " & dr("Ten_mon")
            Next

            ' The titles are applied to tb through AddTieuDe after numbering is finished, because
            ' the report constructor below receives only tb.
            AddTieuDe(tb, "")
            AddTieuDe(tb, "Tieu_de1", "BẢNG TỔNG HỢP KẾ HOẠCH THI")
            AddTieuDe(tb, "Tieu_de2", "Đợt thi : " & luDot.GetSelectedDataRow()("Mo_ta").ToString)

            SplashScreenManager.CloseForm(False)

            ' The report is built from the fully prepared table, once the wait form has been
            ' closed.
            Dim _report As New rptPELRINO_LichThiChuanDauRa(tb)

            PrintXtraReport(_report)
        Catch ex As Exception
            Thongbao(ex.Message)
        Finally
            ' Closes the wait form when an exception occurs before the earlier close runs.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

#End Region

End Class
