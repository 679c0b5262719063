' Code-behind for the credit-class form's toolbar and report buttons, sharing the grid
' bgrvDanhSach, the Connect data helper and the selected term mKy_dang_ky. Both credit checks
' follow the same path: find the administrative class IDs tied to a credit course, pass them
' through ChuanHoaDanhSachID, then read the distinct credit counts that the curricula of those
' classes give the course's subject. The single-row check asks before updating, while the bulk
' check calls isCheckTinhDungDanSoTinChi for each row, updates without asking and exports failing
' rows to Excel. The copy button duplicates a credit course and its class, registration scope and
' schedule events, then rebinds the grid. The three list buttons load every credit class of
' mKy_dang_ky and print a report.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports ESSConnect
Imports ESS.Business
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider

Partial Public Class frmMoLopVaPhanPhong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the focused row only; the result is shown in a message and may lead to one UPDATE.
    ''' </summary>
    Private Sub btnKiemTraSoTinChi_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKiemTraSoTinChi.ItemClick
        Try
            Dim dr As DataRow = bgrvDanhSach.GetFocusedDataRow
            ' IIf evaluates both branches, but reading the cell is harmless; a non-numeric value
            ' such as DBNull falls back to 1 credit so the comparison below still runs.
            Dim So_hoc_trinh As Double = IIf(IsNumeric(dr("So_hoc_trinh")), dr("So_hoc_trinh"), 1)
            Dim ID_mon_tc As Integer = dr("ID_mon_tc")
            Dim ID_lop_tc As Integer = dr("ID_lop_tc")
            Dim ID_lops As String = ""
            ' First source is the ID_lops strings stored on the course's credit classes, joined by
            ' FOR XML PATH with STUFF dropping the leading comma; classes holding "5,6" and "7"
            ' give "5,6,7". DISTINCT works on whole strings, so an ID can repeat, which IN
            ' tolerates.
            Dim dt As DataTable = Connect.SelectTable("SELECT STUFF((SELECT ','+ a.ID_lops FROM (     SELECT DISTINCT b.ID_lops FROM PLAN_MonTinChi_TC a JOIN     PLAN_LopTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc     WHERE a.ID_mon_tc = " & ID_mon_tc & " AND b.ID_lops <> '' ) a FOR XML PATH('')),1,1,'') AS Full__", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' The aggregate always returns one row; with nothing found its value is NULL, whose
            ' ToString is "", which sends control to the fallback.
            If dt.Rows(0)(0).ToString <> "" Then
                ID_lops = dt.Rows(0)(0).ToString
            Else
                ' Fallback source is the administrative classes of students enrolled in any credit
                ' class of this course.
                dt = Connect.SelectTable(" SELECT STUFF((SELECT ',' + CONVERT(NVARCHAR(50), a.ID_lop) FROM  " &
                                            "(      SELECT DISTINCT c.ID_lop FROM STU_DanhSachLopTinChi a JOIN " &
                                            "     STU_DanhSach b ON b.ID_sv = a.ID_sv JOIN      STU_Lop c ON c.ID_lop = b.ID_lop JOIN  " &
                                            "    PLAN_LopTinChi_TC d ON d.ID_lop_tc = a.ID_lop_tc JOIN      PLAN_MonTinChi_TC e ON e.ID_mon_tc = d.ID_mon_tc      WHERE e.ID_mon_tc = " & ID_mon_tc & " ) a " & " FOR XML PATH('')),1,1,'') AS Full__  ", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                If dt.Rows(0)(0).ToString <> "" Then
                    ID_lops = dt.Rows(0)(0).ToString
                End If
            End If
            ' Only integer IDs reach the IN list below; a non-numeric token throws
            ' FormatException, which the Catch shows as a message.
            ID_lops = ChuanHoaDanhSachID(ID_lops)
            If ID_lops.Length > 0 Then
                ' Reads the credit counts that the curricula of those classes set for the subject
                ' behind ID_mon_tc; DISTINCT collapses programs that agree.
                Dim dt1 As DataTable = Connect.SelectTable("SELECT DISTINCT b.So_hoc_trinh FROM PLAN_ChuongTrinhDaoTao a JOIN PLAN_ChuongTrinhDaoTaoChiTiet b ON b.ID_dt = a.ID_dt JOIN STU_Lop c ON c.ID_dt = b.ID_dt WHERE c.ID_lop IN (" & ID_lops & ") AND b.ID_mon = (SELECT ID_mon FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & ID_mon_tc & " )", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                ' Exactly one distinct value means the programs agree; zero rows (subject absent
                ' from every program) and several values both reach the inconsistency message.
                If dt1.Rows.Count = 1 Then
                    ' The Object cell is compared through late binding; row 2 against curriculum 3
                    ' goes to the prompt, and Yes writes 3 into So_tin_chi. The grid row is not
                    ' reloaded here.
                    If So_hoc_trinh = dt1.Rows(0)(0) Then
                        Thongbao("Số tín chỉ này đã khớp với chương trình đào tạo", vbInformation, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                        Return
                    Else
                        If MessageBox.Show("Số tín chỉ này lệch theo chương trình đào tạo, bạn muốn cật nhập theo không ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                            Connect.Execute("UPDATE PLAN_MonTinChi_TC SET So_tin_chi=" & dt1.Rows(0)(0) & " WHERE ID_mon_tc=" & ID_mon_tc)
                            Thongbao("Thành công", vbInformation, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                        End If
                    End If
                Else
                    Thongbao("Môn này chưa nhất quán số tín tại chương trình đào tạo, bạn phải kiếm tra lại", vbInformation, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                    Return
                End If
            Else
                Thongbao("Không tìm thấy thông tin", vbInformation, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Checks every row of the grid's current DataView; ToTable copies only the rows that view
    ''' exposes.
    ''' </summary>
    Private Sub btnKiemTraTinChiToanBo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKiemTraTinChiToanBo.ItemClick
        Try
            Dim dt As DataTable = CType(bgrvDanhSach.DataSource, DataView).ToTable
            dt.Columns.Add("Ma_loi")
            ' Clone is taken after Ma_loi is added, so the error table has that column and
            ' ImportRow carries the message along with the row.
            Dim error_list As DataTable = dt.Clone
            For Each dr As DataRow In dt.Rows
                ' The row values are converted here (ids to Integer, credits to Double), outside
                ' the function's Try. A DBNull stops the whole loop in the outer Catch.
                Dim error_Dr As String = isCheckTinhDungDanSoTinChi(dr("ID_mon_tc"), dr("ID_lop_tc"), dr("So_hoc_trinh"))
                ' An empty result means the course either matched or was updated; any other text
                ' is the reason it failed.
                If error_Dr <> "" Then
                    dr("Ma_loi") = error_Dr
                    error_list.ImportRow(dr)
                End If
            Next
            If error_list.Rows.Count > 0 Then
                ' Only failing rows are exported, each with its Ma_loi reason; with no failures
                ' just a success notice is shown.
                ExportDataTableToExcel(error_list)
            Else
                Thongbao("Thành công", vbInformation, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Same lookup as the single-row check, but it returns "" for success or a message for failure
    ''' and updates mismatches without asking. Exceptions become the returned text, so one bad
    ''' course does not stop the bulk loop.
    ''' </summary>
    Private Function isCheckTinhDungDanSoTinChi(ByVal ID_mon_tc As Integer, ByVal ID_lop_tc As Integer, ByVal So_hoc_trinh As Double) As String
        Try
            Dim ID_lops As String = ""
            Dim dt As DataTable = Connect.SelectTable("SELECT STUFF((SELECT ','+ a.ID_lops FROM (     SELECT DISTINCT b.ID_lops FROM PLAN_MonTinChi_TC a JOIN     PLAN_LopTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc     WHERE a.ID_mon_tc = " & ID_mon_tc & " AND b.ID_lops <> '' ) a FOR XML PATH('')),1,1,'') AS Full__", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            If dt.Rows(0)(0).ToString <> "" Then
                ID_lops = dt.Rows(0)(0).ToString
            Else
                dt = Connect.SelectTable(" SELECT STUFF((SELECT ',' + CONVERT(NVARCHAR(50), a.ID_lop) FROM  " &
                                            "(      SELECT DISTINCT c.ID_lop FROM STU_DanhSachLopTinChi a JOIN " &
                                            "     STU_DanhSach b ON b.ID_sv = a.ID_sv JOIN      STU_Lop c ON c.ID_lop = b.ID_lop JOIN  " &
                                            "    PLAN_LopTinChi_TC d ON d.ID_lop_tc = a.ID_lop_tc JOIN      PLAN_MonTinChi_TC e ON e.ID_mon_tc = d.ID_mon_tc      WHERE e.ID_mon_tc = " & ID_mon_tc & " ) a " & " FOR XML PATH('')),1,1,'') AS Full__  ", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                If dt.Rows(0)(0).ToString <> "" Then
                    ID_lops = dt.Rows(0)(0).ToString
                End If
            End If
            ID_lops = ChuanHoaDanhSachID(ID_lops)
            If ID_lops.Length > 0 Then
                Dim dt1 As DataTable = Connect.SelectTable("SELECT DISTINCT b.So_hoc_trinh FROM PLAN_ChuongTrinhDaoTao a JOIN PLAN_ChuongTrinhDaoTaoChiTiet b ON b.ID_dt = a.ID_dt JOIN STU_Lop c ON c.ID_dt = b.ID_dt WHERE c.ID_lop IN (" & ID_lops & ") AND b.ID_mon = (SELECT ID_mon FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = " & ID_mon_tc & " )", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                If dt1.Rows.Count = 1 Then
                    ' A mismatch is overwritten with the curriculum value and still reported as
                    ' success, so it never appears in the export.
                    If So_hoc_trinh = dt1.Rows(0)(0) Then
                        Return ""
                    Else
                        Connect.Execute("UPDATE PLAN_MonTinChi_TC SET So_tin_chi=" & dt1.Rows(0)(0) & " WHERE ID_mon_tc=" & ID_mon_tc)
                        Return ""
                    End If
                Else
                    Return "Môn này chưa nhất quán số tín tại chương trình đào tạo, bạn phải kiếm tra lại"
                End If
            Else
                Return "Không tìm thấy thông tin"
            End If
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds a comma list of integers: tokens are trimmed, empty ones skipped, each parsed as
    ''' Long with the invariant culture and written back. " 12, 007,,+3 " becomes "12,7,3"; ""
    ''' becomes "", which callers treat as not found. Any other token throws FormatException.
    ''' </summary>
    Private Shared Function ChuanHoaDanhSachID(ByVal ds As String) As String
        Dim ids As New System.Collections.Generic.List(Of String)
        For Each s As String In ds.Split(","c)
            Dim t As String = s.Trim()
            If t = "" Then Continue For
            Dim id As Long
            If Not Long.TryParse(t, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, id) Then
                Throw New FormatException("Danh sách lớp không hợp lệ")
            End If
            ids.Add(id.ToString(System.Globalization.CultureInfo.InvariantCulture))
        Next
        Return String.Join(",", ids)
    End Function
    ''' <summary>
    ''' Copies the focused credit class into a new course and class. The first query finds events of
    ''' the original class that overlap another event with the same lecturer or room, same weekday,
    ''' intersecting date range and intersecting periods (Tiet 1 with 3 periods covers 1–3 and meets
    ''' Tiet 3 with 2 periods, 3–4). Negative Tiet or Thu is left out.
    ''' </summary>
    Private Sub btnSaoChepLopTinChi_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnSaoChepLopTinChi.ItemClick
        Try
            Dim dr As DataRow = bgrvDanhSach.GetFocusedDataRow
            ' Rows whose ID_lop_tc is not positive are skipped without a message.
            If dr("ID_lop_tc") > 0 Then
                Dim dts As DataTable = Connect.SelectTable("SELECT * FROM PLAN_SukiensTinChi_TC a 
" & $"WHERE a.ID_lop_tc = {dr("ID_lop_tc")} And EXISTS" & "
(
  SELECT * FROM PLAN_SukiensTinChi_TC sk WHERE sk.ID <> a.ID AND (sk.ID_cb = a.ID_cb Or sk.ID_phong = a.ID_phong)
  AND sk.Tu_ngay <= a.Den_ngay AND sk.Den_ngay >= a.Tu_ngay
  And sk.Thu = a.Thu And sk.Tiet <= (a.Tiet + a.So_tiet-1) And (sk.Tiet + sk.So_tiet -1) >= a.Tiet
  AND a.Tiet >=0 AND sk.Tiet >=0 AND a.Thu >=0 AND sk.Thu >= 0
)", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                If dts.Rows.Count > 0 Then
                    If MessageBox.Show("Lịch học của lớp này bị trùng, bạn vẫn muốn tiếp tục thao tác hay không ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
                If MessageBox.Show("Bạn muốn sao chép lớp " & dr("Ten_lop_tc") & " thành một lớp khác", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    ' dt is a copy of the view taken before dr is edited; dr1 counts rows with the
                    ' same ID_mon, and that count plus one becomes the new sequence number.
                    Dim dt As DataTable = CType(bgrvDanhSach.DataSource, DataView).ToTable()
                    Dim dr1() As DataRow
                    dr1 = dt.Select("ID_mon = " & dr("ID_mon"))
                    Dim Ky_hieu_lop_tc As String = dr("Ky_hieu_lop_tc").ToString
                    Dim Ten_lop As String = dr("Ten_lop_tc").ToString
                    ' A name ending in two digits gets them replaced by the new number, so "X 01"
                    ' with two rows of the subject becomes "X 03". A name shorter than two
                    ' characters throws in Substring and ends in the generic error.
                    If IsNumeric(Ten_lop.Substring(Ten_lop.Length - 2)) Then
                        Ten_lop = Ten_lop.Substring(0, Ten_lop.Length - 2) & (dr1.Length + 1).ToString("d2")
                    End If
                    ' Cancelling the InputBox returns "", which the empty-name check below
                    ' catches.
                    Ten_lop = InputBox("Nhập tên lớp tín chỉ mới", "Nhập", Ten_lop)
                    If Ten_lop.Trim = "" Or Ten_lop.Length = 0 Then
                        MessageBox.Show("Tên lớp tín chỉ không được để trống", "Thông báo", MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    ' For the one school code checked here, the course code is built from Ky_hieu,
                    ' characters 3–4 of the academic-year text before the first dash, a term code
                    ' (10 for term 1, 20 for term 2, 21 otherwise), a cohort part and the sequence
                    ' number.
                    If gMa_truong = "BELTAREX" Then
                        Dim Ma_khoa As String = cmbNamHoc.Text.Split("-")(0).Substring(2, 2) & IIf(cmbHocKy.SelectedValue = 1, "10", IIf(cmbHocKy.SelectedValue = 2, "20", "21"))
                        Dim Khoa_hoc As Integer = 0
                        Dim dtk As DataTable = Connect.SelectTable("SELECT TOP 1 b.* FROM PLAN_MonTinChi_TC a JOIN 
PLAN_PhamViDangKy_TC b ON a.ID_mon_tc = b.ID_mon_tc 
where a.ID_mon_tc = " & dr("ID_mon_tc"), False, CacheConnect.CacheExpiryTime.FiveMinutes)
                        If dtk.Rows.Count = 1 Then
                            ' Khoa_hoc comes from the first registration scope row; 0 means none
                            ' was found and becomes "00" below.
                            Khoa_hoc = dtk.Rows(0)("Khoa_hoc")
                        End If
                        If Khoa_hoc = 0 Then
                            Ky_hieu_lop_tc = dr("Ky_hieu") & Ma_khoa & "00" & (dr1.Length + 1).ToString("d2")
                        Else
                            ' Keeps the last two digits of Khoa_hoc, so Khoa_hoc needs at least
                            ' two digits; 15 with sequence 3 appends "15" then "03".
                            Ky_hieu_lop_tc = dr("Ky_hieu") & Ma_khoa & CInt(Khoa_hoc.ToString.Substring(Khoa_hoc.ToString.Length - 2, 2)).ToString("d2") & (dr1.Length + 1).ToString("d2")
                        End If
                    End If
                    ' Copies the original course row with the new code (single quotes doubled) and
                    ' returns the new identity from SELECT @@IDENTITY in the same batch.
                    Dim ID_mon_tc As Integer = Connect.SelectTable("INSERT INTO PLAN_MonTinChi_TC(Ky_dang_ky,Ky_hieu_lop_tc,ID_mon,So_tin_chi,He_so,So_tien,Ly_thuyet,Thuc_hanh,Bai_tap,Bai_tap_lon,Thuc_tap,Tu_chon,Tu_hoc,Thao_luan,Thi_nghiem,Tich_hop,Kiem_tra,ID_co_so_dao_tao) 
" & $"Select Ky_dang_ky, N'{Ky_hieu_lop_tc.Replace("'", "''")}', ID_mon, So_tin_chi, He_so, So_tien, Ly_thuyet, Thuc_hanh, Bai_tap, Bai_tap_lon, Thuc_tap, Tu_chon, Tu_hoc, Thao_luan, Thi_nghiem, Tich_hop, Kiem_tra, ID_co_so_dao_tao FROM PLAN_MonTinChi_TC " & "
WHERE ID_mon_tc = " & dr("ID_mon_tc") & "
" & "SELECT @@IDENTITY", False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)
                    ' Copies the class row under the new course with STT_lop set to the sequence
                    ' number and the typed name.
                    Dim ID_lop_tc As Integer = Connect.SelectTable("INSERT INTO PLAN_LopTinChi_TC (ID_lop_lt,ID_mon_tc, STT_lop, So_sv_min,So_sv_max,Tu_tuan,Den_tuan,ID_dts, ID_lops, Si_so, is_MienHoc,Ten_lop_hp,Tu_ngay, Den_ngay, So_tiet_tuan, ID_phong,ID_cb) 
" & $"SELECT ID_lop_lt,{ID_mon_tc}, {dr1.Length + 1}, So_sv_min,So_sv_max,Tu_tuan,Den_tuan,ID_dts, ID_lops, Si_so, is_MienHoc,N'{Ten_lop.Replace("'", "''")}',Tu_ngay, Den_ngay, So_tiet_tuan, ID_phong,ID_cb " & "
FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = " & dr("ID_lop_tc") & "" & "SELECT @@IDENTITY", False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)
                    ' Only after the new class exists are the registration scope and schedule
                    ' events copied and the grid updated.
                    If ID_lop_tc > 0 Then
                        Connect.Execute("INSERT INTO PLAN_PhamViDangKy_TC(ID_mon_tc,ID_he,ID_khoa,Khoa_hoc,ID_nganh,ID_chuyen_nganh)
" & $"SELECT {ID_mon_tc}, ID_he, ID_khoa, Khoa_hoc, ID_nganh, ID_chuyen_nganh FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc = " & dr("ID_mon_tc"))
                        ' The original ID is kept before dr is overwritten, because the schedule
                        ' copy below must read the original class's events.
                        Dim ID_lop_tc_goc As Object = dr("ID_lop_tc")
                        dr("ID_lop_tc") = ID_lop_tc
                        dr("Ky_hieu_lop_tc") = Ky_hieu_lop_tc
                        dr("Ten_lop_tc") = Ten_lop
                        ' dt was copied before these edits, so it still holds the original row and
                        ' ImportRow appends the edited values as the new class.
                        dt.ImportRow(dr)
                        Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC(ID_lop_tc,ID_phong,Thu,Tiet,So_tiet,ID_cb,ID_cb_2,Tu_ngay,Den_ngay,Tu_tuan,Den_tuan,Tu_nam,Den_nam,ID_loai_doi_tuong) 
" & $"SELECT {ID_lop_tc}, ID_phong, Thu, Tiet, So_tiet, ID_cb, ID_cb_2, Tu_ngay, Den_ngay, Tu_tuan, Den_tuan, Tu_nam, Den_nam, ID_loai_doi_tuong FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = {ID_lop_tc_goc}")
                        grcDanhSach.DataSource = dt
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure shows one generic message and the exception text is not displayed.
            MessageBox.Show("Có lỗi, xin kiểm tra lại và thử lại sau", "Thông báo", MessageBoxButtons.OK)
        End Try
    End Sub
    ''' <summary>
    ''' Prints every credit class of the selected term with its subject, credits, administrative
    ''' class names (ID_lops split by dbo.SplitString), lecturer, faculty, department and a size
    ''' counting only approved, not-cancelled registrations.
    ''' </summary>
    Private Sub btnDanhSachLopTinChi_Click(sender As Object, e As EventArgs) Handles btnDanhSachLopTinChi.Click
        Try
            ' mKy_dang_ky must be positive, meaning a term is selected; otherwise the user is
            ' asked to pick one. Any exception ends the click with no message.
            If mKy_dang_ky > 0 Then
                Dim dt As DataTable = Connect.SelectTable(" Select a.Ten_lop_hp, d.Ten_mon, d.Ky_hieu, a.STT_lop, b.So_tin_chi, " &
                                                           "(SELECT STUFF((SELECT ','+ Ten_lop FROM STU_Lop " &
                                                           "WHERE ID_lop IN ( SELECT ID_ FROM dbo.SplitString(a.ID_lops,',')) FOR XML PATH('')),1,1,'')) AS Ten_lops, " &
                                                           " g.Ma_cb, g.Ho_ten, f.Ma_khoa, (SELECT COUNT(ID_sv) FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = a.ID_lop_tc " &
                                                           "And Huy_dang_ky = 0 And Duyet = 1) As Si_so, e.Ma_bo_mon  " &
                                                           "FROM PLAN_LopTinChi_TC a JOIN  PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc JOIN  PLAN_HocKyDangKy_TC c ON c.Ky_dang_ky = b.Ky_dang_ky " &
                                                           "LEFT JOIN  dmMonHoc d ON d.ID_mon = b.ID_mon LEFT JOIN  dmBoMon e ON e.ID_bm = d.ID_bm LEFT JOIN  dmKhoa f ON f.ID_khoa = e.ID_khoa " &
                                                           "LEFT JOIN  PLAN_GiaoVien g ON a.ID_cb = CONVERT(NVARCHAR(36),g.ID_cb)  WHERE c.Ky_dang_ky = " & mKy_dang_ky & " ORDER BY b.ID_mon", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                Dim rpt As New rptDanhSachCacLopTinChi(dt, "HỌC KỲ " & cmbHocKy.Text & " NĂM HỌC " & cmbNamHoc.Text)
                PrintXtraReport(rpt)
            Else
                Thongbao("Hãy chọn đợt", vbInformation, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same class list as the previous button without the department code, printed with the
    ''' no-lecturer report and its own title.
    ''' </summary>
    Private Sub btnDanhSachLopTinChiKhongGv_Click(sender As Object, e As EventArgs) Handles btnDanhSachLopTinChiKhongGv.Click
        Try
            If mKy_dang_ky > 0 Then
                Dim dt As DataTable = Connect.SelectTable(" SELECT a.Ten_lop_hp,d.Ten_mon,d.Ky_hieu,a.STT_lop,b.So_tin_chi," &
                                                           "(SELECT STUFF((SELECT ','+ Ten_lop FROM STU_Lop " &
                                                           "WHERE ID_lop IN ( SELECT ID_ FROM dbo.SplitString(a.ID_lops,',')) FOR XML PATH('')),1,1,'')) AS Ten_lops, " &
                                                           " g.Ma_cb, g.Ho_ten, f.Ma_khoa, (SELECT COUNT(ID_sv) FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = a.ID_lop_tc " &
                                                           "And Huy_dang_ky = 0 And Duyet = 1) As Si_so  " &
                                                           "FROM PLAN_LopTinChi_TC a JOIN  PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc JOIN  PLAN_HocKyDangKy_TC c ON c.Ky_dang_ky = b.Ky_dang_ky " &
                                                           "LEFT JOIN  dmMonHoc d ON d.ID_mon = b.ID_mon LEFT JOIN  dmBoMon e ON e.ID_bm = d.ID_bm LEFT JOIN  dmKhoa f ON f.ID_khoa = e.ID_khoa " &
                                                           "LEFT JOIN  PLAN_GiaoVien g ON a.ID_cb = CONVERT(NVARCHAR(36),g.ID_cb)  WHERE c.Ky_dang_ky = " & mKy_dang_ky & " ORDER BY b.ID_mon", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                Dim rpt As New rptDanhSachCacLopTinChiKhongGiaoVien(dt, "DANH SÁCH CÁC LỚP HỌC PHẦN HỌC KỲ " & cmbHocKy.Text & " NĂM HỌC " & cmbNamHoc.Text)
                PrintXtraReport(rpt)
            Else
                Thongbao("Hãy chọn đợt", vbInformation, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same data as the first list button with the department column placed before the faculty,
    ''' printed with the same report and title.
    ''' </summary>
    Private Sub btnDanhSachLopHocPhanDuKienMo_Click(sender As Object, e As EventArgs) Handles btnDanhSachLopHocPhanDuKienMo.Click
        Try
            If mKy_dang_ky > 0 Then
                Dim dt As DataTable = Connect.SelectTable(" SELECT a.Ten_lop_hp,d.Ten_mon,d.Ky_hieu,a.STT_lop,b.So_tin_chi," &
                                                           "(SELECT STUFF((SELECT ','+ Ten_lop FROM STU_Lop " &
                                                           "WHERE ID_lop IN ( SELECT ID_ FROM dbo.SplitString(a.ID_lops,',')) FOR XML PATH('')),1,1,'')) AS Ten_lops, " &
                                                           " g.Ma_cb, g.Ho_ten, e.Ma_bo_mon, f.Ma_khoa, (SELECT COUNT(ID_sv) FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = a.ID_lop_tc " &
                                                           "And Huy_dang_ky = 0 And Duyet = 1) As Si_so  " &
                                                           "FROM PLAN_LopTinChi_TC a JOIN  PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc JOIN  PLAN_HocKyDangKy_TC c ON c.Ky_dang_ky = b.Ky_dang_ky " &
                                                           "LEFT JOIN  dmMonHoc d ON d.ID_mon = b.ID_mon LEFT JOIN  dmBoMon e ON e.ID_bm = d.ID_bm LEFT JOIN  dmKhoa f ON f.ID_khoa = e.ID_khoa " &
                                                           "LEFT JOIN  PLAN_GiaoVien g ON a.ID_cb = CONVERT(NVARCHAR(36),g.ID_cb)  WHERE c.Ky_dang_ky = " & mKy_dang_ky & " ORDER BY b.ID_mon", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                Dim rpt As New rptDanhSachCacLopTinChi(dt, "HỌC KỲ " & cmbHocKy.Text & " NĂM HỌC " & cmbNamHoc.Text)
                PrintXtraReport(rpt)
            Else
                Thongbao("Hãy chọn đợt", vbInformation, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
