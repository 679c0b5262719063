' Builds the exam-organisation records for one subject, exam component and group of an exam
' session from its room assignments, and opens context menus on two grids. GenToChuThi reads the
' session's rooms and, from one of two sources, the classes behind the candidates. It then deletes
' any earlier organisation rows for those rooms, inserts one header through a stored procedure,
' and inserts one room row per room and one detail row per candidate under the new ids. Term, year
' and session come from cmbHoc_ky, cmbNam_hoc and luDot, so these must be filled before the call.
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Paint
Imports DevExpress.Utils.Menu
Imports Library
Imports DevExpress.XtraBars
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports DevExpress.XtraGrid.Views.Grid
Imports ESSConnect
Imports DevExpress.Data


Partial Public Class lorlaVia_ChiaSoLuongPhong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True once every insert has run. On any exception it shows the message and returns
    ''' False; rows written before the failure are not removed here.
    ''' </summary>
    Private Function GenToChuThi(ID_dot_thi As Integer, ID_mons As Integer, Group As String, ID_thanh_phan_thi As Integer, ID_nguon_du_lieu As Integer) As Boolean
        Try

            ' Group is parsed and re-rendered with the invariant culture so it can be spliced into
            ' the SQL as a numeric literal, e.g. "1,000" becomes "1000". Non-numeric text throws
            ' and ends in False before any query runs.
            Dim groupValue As String = Decimal.Parse(Group, System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
            ' These are the rooms of this exam slot. If none match, tbl.Rows(0) further down
            ' throws, so nothing is deleted or inserted and the result is False.
            Dim tbl As DataTable = Connect.SelectTable("SELECT * FROM TCT_DotThi_Phong WHERE ID_dot_thi = " & ID_dot_thi & " AND ID_mons = '" & ID_mons & "' AND ID_thanh_phan_thi = " & ID_thanh_phan_thi & " AND [Group] = " & groupValue)
            ' This table holds class details for the candidates. Source 0 reads them from
            ' credit-class enrolment. Any other value reads them from candidates already placed in
            ' rooms, using DISTINCT and ISNULL so that the credit-class id and registration term
            ' default to 0.
            Dim tblCheckLoaiDS As DataTable

            'Nguồn dữ liệu lấy danh sách thí sinh dự thi chính quy dựa trên Kỳ đăng ký của danh sách lớp tín chỉ
            If ID_nguon_du_lieu = 0 Then
                ' There is no DISTINCT here, so each enrolled student with status 0 or 4 adds one
                ' row, and a class repeats once per student.
                tblCheckLoaiDS = Connect.SelectTable(" SELECT a.ID_mon, Isnull(a.ID_hinh_thuc,0) as ID_hinh_thuc, a.ID_lop_tc, b.Ten_lop_hp, f.Ten_lop, f.Khoa_hoc, f.ID_he, f.ID_khoa, c.Ky_dang_ky 
 FROM TCT_DotThi_Mon a JOIN 
 PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN 
 PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN 
 STU_DanhSachLopTinChi d ON d.ID_lop_tc = a.ID_lop_tc JOIN 
 STU_DanhSach e ON e.ID_sv = d.ID_sv JOIN 
 STU_Lop f ON f.ID_lop = e.ID_lop 
 WHERE e.Trang_thai IN(0,4) AND a.ID_dot_thi = " & ID_dot_thi & " AND a.ID_mon = " & ID_mons & " AND a.ID_thanh_phan_thi = " & ID_thanh_phan_thi & " AND a.[Group] = " & groupValue)
            Else
                'Nguồn dữ liệu lấy danh sách thí sinh dự thi chính quy được đưa vào trong màn hình Xếp lịch
                tblCheckLoaiDS = Connect.SelectTable("SELECT DISTINCT 
a.ID_mon, Isnull(a.ID_hinh_thuc, 0) As ID_hinh_thuc, ISNULL(f.ID_lop_tc, 0) ID_lop_tc, g.Ten_lop_hp, e.Ten_lop, e.Khoa_hoc, e.ID_he, e.ID_khoa, ISNULL(h.Ky_dang_ky, 0) Ky_dang_ky 
FROM dbo.TCT_DotThi_Mon a JOIN 
dbo.TCT_DotThi_Phong b ON b.ID_dot_thi = a.ID_dot_thi JOIN 
dbo.TCT_DotThi_ThiSinh c ON c.ID_dot_thi_phong = b.ID_dot_thi_phong JOIN 
dbo.STU_DanhSach d ON d.ID_sv = c.ID_sv JOIN 
dbo.STU_Lop e ON e.ID_lop = d.ID_lop JOIN 
TCT_DsDoiTuongDuThi f ON a.ID_dot_thi = f.ID_dot_thi And f.ID_sv = c.ID_sv And a.ID_mon = f.ID_mon LEFT JOIN
PLAN_LopTinChi_TC g ON f.ID_lop_tc = g.ID_lop_tc LEFT JOIN 
PLAN_MonTinChi_TC h ON g.ID_mon_tc = h.ID_mon_tc
WHERE d.Trang_thai IN(0,4) AND a.ID_dot_thi = " & ID_dot_thi & " AND a.ID_mon = " & ID_mons & " AND a.ID_thanh_phan_thi = " & ID_thanh_phan_thi & " AND a.[Group] = " & groupValue)
            End If

            ' Throws when the term text is not a whole number or no session is selected in luDot;
            ' that is caught below before anything is deleted.
            Dim hocKyValue As Integer = CInt(cmbHoc_ky.Text)
            ' These two values feed the header parameters. The room loop reads Dot_thi from luDot
            ' again.
            Dim lanThiValue As Object = luDot.GetSelectedDataRow()("Lan_thi")
            Dim dotThiValue As Object = luDot.GetSelectedDataRow()("Dot_thi")

            ' The old headers are reached only through their room rows, so they are deleted first
            ' by joining on ID_thi_main. Deleting the room rows first would leave the headers
            ' unreachable.
            If tbl.Rows.Count > 0 Then
                'Xóa tổ chức thi cũ
                Connect.Execute(String.Format("DELETE a 
FROM MARK_TochucThi_TC a JOIN 
MARK_ToChucThiPhong_TC b ON a.ID_thi = b.ID_thi_main 
WHERE b.ID_dot_thi_phong IN ({0}) 
DELETE FROM MARK_ToChucThiPhong_TC WHERE ID_dot_thi_phong IN ({0})", GetTableList(tbl, "ID_dot_thi_phong")))
            End If

            ' The stored procedure returns this id, and it becomes the parent key of every room
            ' row and detail row inserted below.
            Dim new_ID_thi As Integer = 0
            'Tạo tổ chức thi
            Dim data(17) As System.Data.SqlClient.SqlParameter
            data(0) = New System.Data.SqlClient.SqlParameter("@Hoc_ky", hocKyValue)
            data(1) = New System.Data.SqlClient.SqlParameter("@Nam_hoc", cmbNam_hoc.Text)

            ' When no class details are found, the header is still inserted, with 0 for the system
            ' and faculty ids and for the term and format, and "" for the text lists.
            If tblCheckLoaiDS.Rows.Count > 0 Then
                ' The system and faculty ids come from the first row of the table that
                ' ToTableGroupCount builds over ID_he and ID_khoa with "DESC".
                Dim tbl_HeKhoas As DataTable = ToTableGroupCount(tblCheckLoaiDS, "DESC", "ID_he", "ID_khoa")
                data(2) = New System.Data.SqlClient.SqlParameter("@ID_he", tbl_HeKhoas.Rows(0).Item("ID_he"))
                data(3) = New System.Data.SqlClient.SqlParameter("@ID_khoa", tbl_HeKhoas.Rows(0).Item("ID_khoa"))
            Else
                data(2) = New System.Data.SqlClient.SqlParameter("@ID_he", 0)
                data(3) = New System.Data.SqlClient.SqlParameter("@ID_khoa", 0)
            End If

            data(4) = New System.Data.SqlClient.SqlParameter("@ID_mon", ID_mons)
            data(5) = New System.Data.SqlClient.SqlParameter("@Lan_thi", lanThiValue)
            data(6) = New System.Data.SqlClient.SqlParameter("@Dot_thi", dotThiValue)
            ' The first room stands for the whole slot on date and periods. A DBNull Tu_tiet or
            ' So_tiet gives "" from ToString and is sent as 0.
            data(7) = New System.Data.SqlClient.SqlParameter("@Ngay_thi", tbl.Rows(0).Item("Ngay_thi"))
            data(8) = New System.Data.SqlClient.SqlParameter("@Tu_tiet", IIf(String.IsNullOrEmpty(tbl.Rows(0).Item("Tu_tiet").ToString), 0, tbl.Rows(0).Item("Tu_tiet")))
            data(9) = New System.Data.SqlClient.SqlParameter("@So_tiet", IIf(String.IsNullOrEmpty(tbl.Rows(0).Item("So_tiet").ToString), 0, tbl.Rows(0).Item("So_tiet")))
            If tblCheckLoaiDS.Rows.Count > 0 Then
                ' The registration term and exam format come from the first class row only.
                ' Classes, credit classes and cohorts are collapsed into lists by GetTableList.
                data(10) = New System.Data.SqlClient.SqlParameter("@Ky_dang_ky", tblCheckLoaiDS.Rows(0).Item("Ky_dang_ky"))
                data(11) = New System.Data.SqlClient.SqlParameter("@ID_lop_tcs", GetTableList(tblCheckLoaiDS, "ID_lop_tc"))
                data(12) = New System.Data.SqlClient.SqlParameter("@Hinh_thuc_thi", tblCheckLoaiDS.Rows(0).Item("ID_hinh_thuc"))
                data(13) = New System.Data.SqlClient.SqlParameter("@Ten_lops", GetTableList(tblCheckLoaiDS, "Ten_lop"))
                data(14) = New System.Data.SqlClient.SqlParameter("@Ten_lop_hps", GetTableList(tblCheckLoaiDS, "Ten_lop_hp"))
                data(15) = New System.Data.SqlClient.SqlParameter("@Khoa_hocs", GetTableList(tblCheckLoaiDS, "Khoa_hoc"))
            Else
                data(10) = New System.Data.SqlClient.SqlParameter("@Ky_dang_ky", 0)
                data(11) = New System.Data.SqlClient.SqlParameter("@ID_lop_tcs", "")
                data(12) = New System.Data.SqlClient.SqlParameter("@Hinh_thuc_thi", 0)
                data(13) = New System.Data.SqlClient.SqlParameter("@Ten_lops", "")
                data(14) = New System.Data.SqlClient.SqlParameter("@Ten_lop_hps", "")
                data(15) = New System.Data.SqlClient.SqlParameter("@Khoa_hocs", "")
            End If
            data(16) = New System.Data.SqlClient.SqlParameter("@ID_dot_thi", ID_dot_thi)
            data(17) = New System.Data.SqlClient.SqlParameter("@ID_thanh_phan_thi", tbl.Rows(0).Item("ID_thanh_phan_thi"))
            ' All eighteen slots, 0 to 17, are filled before this call, and its return value is
            ' taken as the new header id.
            new_ID_thi = Connect.ExecuteSP("TCT_MARK_TochucThi_TC_Insert", data)

            'cập nhật tổ chức thi chi tiết theo phòng thi                            

            For i = 0 To tbl.Rows.Count - 1
                ' Each room row is inserted under new_ID_thi, and its own id is then used to
                ' attach that room's candidates.
                Dim new_ID_Phong_thi As Integer = 0
                Dim data_Phong(13) As System.Data.SqlClient.SqlParameter
                ' Missing room ids and head counts are sent as 0, while the room name is sent as
                ' text.
                data_Phong(0) = New System.Data.SqlClient.SqlParameter("@ID_phong", IIf(String.IsNullOrEmpty(tbl.Rows(i).Item("ID_phong").ToString), 0, tbl.Rows(i).Item("ID_phong")))
                data_Phong(1) = New System.Data.SqlClient.SqlParameter("@Ten_phong", tbl.Rows(i).Item("Ten_phong").ToString)
                data_Phong(2) = New System.Data.SqlClient.SqlParameter("@So_sv", IIf(String.IsNullOrEmpty(tbl.Rows(i).Item("Si_so").ToString), 0, tbl.Rows(i).Item("Si_so")))
                data_Phong(3) = New System.Data.SqlClient.SqlParameter("@Dot_thi", luDot.GetSelectedDataRow()("Dot_thi"))
                data_Phong(4) = New System.Data.SqlClient.SqlParameter("@Ngay_thi", tbl.Rows(i).Item("Ngay_thi"))
                data_Phong(5) = New System.Data.SqlClient.SqlParameter("@Tu_tiet", IIf(String.IsNullOrEmpty(tbl.Rows(i).Item("Tu_tiet").ToString), 0, tbl.Rows(i).Item("Tu_tiet")))
                data_Phong(6) = New System.Data.SqlClient.SqlParameter("@So_tiet", IIf(String.IsNullOrEmpty(tbl.Rows(i).Item("So_tiet").ToString), 0, tbl.Rows(i).Item("So_tiet")))
                ' The staff ids are sent as text, so a DBNull becomes "" rather than 0.
                data_Phong(7) = New System.Data.SqlClient.SqlParameter("@ID_cb_coi_thi1", tbl.Rows(i).Item("ID_cb_coi_thi1").ToString)
                data_Phong(8) = New System.Data.SqlClient.SqlParameter("@ID_cb_coi_thi2", tbl.Rows(i).Item("ID_cb_coi_thi2").ToString)
                data_Phong(9) = New System.Data.SqlClient.SqlParameter("@ID_dot_thi_phong", tbl.Rows(i).Item("ID_dot_thi_phong"))
                data_Phong(10) = New System.Data.SqlClient.SqlParameter("@ID_thi_main", new_ID_thi)
                data_Phong(11) = New System.Data.SqlClient.SqlParameter("@ID_cb_ho_tro", tbl.Rows(i).Item("ID_cb_ho_tro").ToString)
                data_Phong(12) = New System.Data.SqlClient.SqlParameter("@ID_cb_thu_ky_thi", tbl.Rows(i).Item("ID_cb_thu_ky_thi").ToString)
                data_Phong(13) = New System.Data.SqlClient.SqlParameter("@ID_cb_giam_sat_thi", tbl.Rows(i).Item("ID_cb_giam_sat_thi").ToString)
                new_ID_Phong_thi = Connect.ExecuteSP("TCT_MARK_ToChucThiPhong_TC_Insert", data_Phong)

                ' The candidates are read again for each room by its ID_dot_thi_phong.
                Dim tblPhong_thi_chi_tiet As DataTable = Connect.SelectTable("SELECT * FROM TCT_DotThi_ThiSinh WHERE ID_dot_thi_phong = " & tbl.Rows(i).Item("ID_dot_thi_phong"))

                For j = 0 To tblPhong_thi_chi_tiet.Rows.Count - 1
                    Dim data_CT(8) As System.Data.SqlClient.SqlParameter

                    ' Each detail row links the candidate to both the header and the room row
                    ' inserted just above. SBD becomes the candidate number and Ghi_chu the exam
                    ' note.
                    data_CT(0) = New System.Data.SqlClient.SqlParameter("@ID_thi", new_ID_thi)
                    data_CT(1) = New System.Data.SqlClient.SqlParameter("@ID_sv", tblPhong_thi_chi_tiet.Rows(j).Item("ID_sv"))
                    data_CT(2) = New System.Data.SqlClient.SqlParameter("@ID_phong_thi", new_ID_Phong_thi)
                    data_CT(3) = New System.Data.SqlClient.SqlParameter("@So_bao_danh", tblPhong_thi_chi_tiet.Rows(j).Item("SBD").ToString)
                    data_CT(4) = New System.Data.SqlClient.SqlParameter("@Ghi_chu_thi", tblPhong_thi_chi_tiet.Rows(j).Item("Ghi_chu").ToString)
                    data_CT(5) = New System.Data.SqlClient.SqlParameter("@ID_loai_doi_tuong_thi", tblPhong_thi_chi_tiet.Rows(j).Item("ID_loai_doi_tuong_thi").ToString)
                    data_CT(6) = New System.Data.SqlClient.SqlParameter("@Hoc_ky_diem", tblPhong_thi_chi_tiet.Rows(j).Item("Hoc_ky_diem").ToString)
                    data_CT(7) = New System.Data.SqlClient.SqlParameter("@Nam_hoc_diem", tblPhong_thi_chi_tiet.Rows(j).Item("Nam_hoc_diem").ToString)
                    data_CT(8) = New System.Data.SqlClient.SqlParameter("@Dot_hoc_diem", tblPhong_thi_chi_tiet.Rows(j).Item("Dot_hoc_diem").ToString)
                    Connect.ExecuteSP("TCT_MARK_TochucThiChiTiet_TC_Insert", data_CT)

                Next
            Next

            ' This is reached only after the header, every room and every candidate have been
            ' inserted.
            GenToChuThi = True

        Catch ex As Exception

            ' The user sees the raw exception message, and the caller receives False.
            MessageBox.Show(ex.Message, "Lỗi phát sinh", MessageBoxButtons.OK, MessageBoxIcon.Error)
            GenToChuThi = False

        End Try

    End Function

    ''' <summary>
    ''' A right-click opens PopupMenu1 at the cursor, but only over a focused data row that already
    ''' exists.
    ''' </summary>
    Private Sub grvDanhSach_MouseUp(sender As Object, e As MouseEventArgs) Handles grvDanhSach.MouseUp
        ' Any exception is swallowed, so a failed popup does nothing.
        Try
            If Not e.Button = MouseButtons.Right Then Exit Sub

            ' Group rows and other special rows have negative handles and hide the menu instead.
            Dim v As Object = grvDanhSach.FocusedRowHandle
            Dim row As DataRowView = grvDanhSach.GetFocusedRow()
            ' A row still being added (IsNew) gets no menu, and neither does a handle with no row.
            If row Is Nothing OrElse row.IsNew Then Exit Sub

            ' The Object handle is compared through late binding, and a value of 0 or more means a
            ' real data row.
            If v >= 0 Then
                PopupMenu1.ShowPopup(BarManager1, New Point(MousePosition.X, MousePosition.Y))
            Else
                PopupMenu1.HidePopup()
            End If

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' This mirrors the grvDanhSach handler for the room grid, opening PopupMenu2 through the same
    ''' BarManager1.
    ''' </summary>
    Private Sub grvDanhSachPhong_MouseUp(sender As Object, e As MouseEventArgs) Handles grvDanhSachPhong.MouseUp
        Try
            If Not e.Button = MouseButtons.Right Then Exit Sub

            Dim v As Object = grvDanhSachPhong.FocusedRowHandle
            Dim row As DataRowView = grvDanhSachPhong.GetFocusedRow()
            ' This exits for a missing or uncommitted row before any menu is shown or hidden.
            If row Is Nothing OrElse row.IsNew Then Exit Sub

            ' A non-negative handle shows the menu at the mouse position, and any other handle
            ' hides it.
            If v >= 0 Then
                PopupMenu2.ShowPopup(BarManager1, New Point(MousePosition.X, MousePosition.Y))
            Else
                PopupMenu2.HidePopup()
            End If

        Catch
        End Try
    End Sub


End Class
