' Handlers acting on the credit class in the focused row of the bgrvDanhSach grid: splitting it
' onto its own subject record, deleting it along with rows linked to it, and loading the other
' non-cancelled classes of its subject. Each handler reads IDs from the focused row. The two
' handlers that change data ask for confirmation first, then call stored procedures or SQL and
' finish by calling btnReload_Click to refresh the grid. Any exception is caught and its message
' shown with Mdlmsg.Thongbao.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Drawing.Font
Imports System.Drawing
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraTab
Partial Public Class frmPhanQuanLyDieuPhoiMon_LopTinChi
    Inherits System.Windows.Forms.Form

#Region "Định nghĩa"
#Region "Xóa"
    Private Sub btnTach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            Dim kq = MessageBox.Show("Bạn có muốn tách lớp này để thay đổi các thuộc tính như số tc, hệ số,.. khác với các lớp còn lại trong cùng môn ?", " Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If kq <> DialogResult.Yes Then Exit Sub
            Dim ID_mon_tc = bgrvDanhSach.GetFocusedRowCellValue("ID_mon_tc")
            Dim Params1(0) As SqlClient.SqlParameter
            Params1(0) = New SqlClient.SqlParameter("@ID_mon_tc", ID_mon_tc)
            ' The stored procedure receives the current subject ID and returns a row whose
            ' ID_mon_tc_paste column holds the subject ID to move the class to. An empty result
            ' ends the handler with nothing moved.
            Dim Table As DataTable = ESSConnect.Connect.SelectTableSP("PLAN_MonTinChi_TC_Coppy", Params1, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            If Table.Rows.Count <= 0 Then Exit Sub
            Dim ID_mon_paste = CType(Table.Rows(0)("ID_mon_tc_paste"), Integer)
            Dim ID_lop_tc = CType(bgrvDanhSach.GetFocusedRowCellValue("ID_lop_tc"), Integer)
            Dim Params(1) As SqlClient.SqlParameter
            Params(0) = New SqlClient.SqlParameter("@ID_mon_tc_paste", ID_mon_paste)
            Params(1) = New SqlClient.SqlParameter("@ID_lop_tc", ID_lop_tc)
            ' Points the focused class at the returned subject ID, so it no longer shares its
            ' subject record with the other classes.
            ESSConnect.Connect.ExecuteSP("PLAN_LopTinChi_TC_ChuyenMonTinChi", Params)

            '-- Ghi nhật ký người dùng--
            Dim sk As New ESS.Bussines.SuKienNguoiDung_Bussines
            ' The log entry records the old and new subject IDs. For example, with IDs 5 and 9 it
            ' reads "Chuyển ID_lop_tc từ ID_mon_tc=5 sang ID_mon_tc=9".
            Dim sukien As New ESS.Objects.SuKienNguoiDung
            sukien.Chuc_nang = "Thiết lập thông tin lớp tín chỉ"
            sukien.ID_phan_he = 13
            sukien.Noi_dung = "Chuyển ID_lop_tc từ ID_mon_tc=" & ID_mon_tc & " sang ID_mon_tc=" & ID_mon_paste
            sukien.Su_kien = 2
            sukien.Thoi_diem = DateTime.Now
            sk.ThemMoi_SuKienNguoiDung(sukien)

            Mdlmsg.Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' Reloading after success makes the grid show the class under its new subject.
            btnReload_Click(Nothing, Nothing)
        Catch ex As Exception
            Mdlmsg.Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        
    End Sub
    ''' <summary>
    ''' Xóa thông tin lớp tín chỉ
    ''' </summary>
    Private Sub cmdDelete_lop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim dr As DialogResult
            dr = MessageBox.Show("Bạn có chắc chắn muốn xóa lớp tín chỉ này ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)

            If dr <> Windows.Forms.DialogResult.Yes Then : Exit Sub : End If
            Dim _Bussiness As New ESS.Bussines.DanhMuc_Bussines
            Dim ID_lop_tc = bgrvDanhSach.GetFocusedRowCellValue("ID_lop_tc")
            ' A focused value of 0 stops the delete before any SQL runs.
            If ID_lop_tc = 0 Then Exit Sub
            Dim Sql = "DELETE PLAN_LopTinChi_TC WHERE ID_lop_tc=" & CLng(ID_lop_tc)

            _Bussiness.Execute(Sql)
            ' After the class itself is deleted, a second statement removes every row whose
            ' ID_lop_lt column holds the deleted class ID.
            Sql = "DELETE PLAN_LopTinChi_TC WHERE ID_lop_lt=" & CLng(ID_lop_tc)
            _Bussiness.Execute(Sql)
            btnReload_Click(Nothing, Nothing)
        Catch ex As Exception
            Mdlmsg.Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
       
    End Sub
    Private Sub cmdEdit_Lop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim ID_lop_tc = bgrvDanhSach.GetFocusedRowCellValue("ID_lop_tc")
            If ID_lop_tc = 0 Then Exit Sub
            Dim ID_mon_tc = bgrvDanhSach.GetFocusedRowCellValue("ID_mon_tc")
            ' Selects the IDs of the classes that share the focused class's subject and have
            ' Huy_lop=0.
            Dim Sql = "SELECT ID_lop_tc FROM PLAN_LopTinChi_TC WHERE ID_mon_tc=" & CLng(ID_mon_tc) & " AND Huy_lop=0"
            Dim _Bussiness As New ESS.Bussines.DanhMuc_Bussines
            Dim Table = _Bussiness.LoadDanhMuc(Sql)
        Catch ex As Exception
            Mdlmsg.Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)

        End Try


    End Sub
#End Region
#End Region


End Class
