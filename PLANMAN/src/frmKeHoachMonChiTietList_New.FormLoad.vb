' Runs the plan-detail list form's startup and its form-level events. On load it fills the lookup
' editors and applies access rights to the toolbar buttons. It then caches the teacher, room,
' class and period-type tables in form fields, binds two grids, runs btnFull_Click and reads this
' screen's system settings. khoaClick builds a per-week grid of subject plans for one department,
' using the term held in mHoc_ky, mNam_hoc and mKy_dang_ky, which must already be set. The Delete
' key goes to HandleCombo_Delkey, and Paint draws a gradient background.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid

Imports ESSConnect

Imports System.Data
Imports System.Data.SqlClient


Imports Microsoft.VisualBasic
Partial Public Class frmKeHoachMonChiTietList_New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the Delete key does anything here; it passes the whole form to HandleCombo_Delkey, and
    ''' every other key is ignored.
    ''' </summary>
    Private Sub frmKeHoachMonChiTietList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            Call HandleCombo_Delkey(Me)
        End If
    End Sub

    Private Sub frmKeHoachMonChiTiet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call SetControlForm(False)

        Call FillLuCoSo(luID_co_so)
        Call FillLuHe(luID_he)
        ' The dependent lookups are first filled with 0 for every filter argument.
        Call FillLuChuyenNganh(luID_chuyen_nganh, 0, 0, 0)
        Call FillLuKhoahoc(luKhoaHoc, 0, 0)
        Call FillLuBoMon(luID_bm, 0)
        Call FillLuKhoa(luID_khoa, 0, 0)
        ' mloader becomes True only after all six lookups have been filled.
        mloader = True
        ' One mQuyen value sets rights for three groups of buttons; Nothing fills a slot that a
        ' group has no button for.
        Call SetQuyenTruyCapByQuyen(mQuyen, barTaoMoi, barLuu, Nothing, barXoaTatCaLopTc)
        Call SetQuyenTruyCapByQuyen(mQuyen, barChonMon, barSaoChepKeHoach, Nothing, barXoaTatCaLopTcTheoLopChiDinh)
        Call SetQuyenTruyCapByQuyen(mQuyen, btnTaoLopTinChi, btnTaoLopTinChi, btnXoaLopTinChi, Nothing)
        mdtGiaoVienMain = LocTrangThaiGiaoVien(Connect.SelectTableSP("PLAN_GiaoVien_SelectAll", True, CacheConnect.CacheExpiryTime.None))
        mdtPhongHoc = Connect.SelectTableSP("PLAN_PhongHoc_LoadALL", True, CacheConnect.CacheExpiryTime.None)
        ' Only STU_DanhSach rows with Trang_thai 0 or 4 are counted, and only classes with
        ' Ra_truong = 0 are listed; the LEFT JOIN keeps a class with no such rows at So_luong 0.
        mdtLopPhamVi = Connect.SelectTable("SELECT l.ID_lop, l.Ten_lop, COUNT(ds.ID_sv) AS So_luong 
FROM STU_Lop l LEFT JOIN 
STU_DanhSach ds ON l.ID_lop = ds.ID_lop AND ds.Trang_thai IN (0,4) LEFT JOIN 
STU_HoSoSinhVien hs ON hs.ID_sv = ds.ID_sv 
WHERE l.Ra_truong = 0 
GROUP BY l.ID_lop, l.Ten_lop", True, CacheConnect.CacheExpiryTime.None)
        mLoaiTiet = Connect.SelectTable("SELECT * FROM dmLoaiTiet", True, CacheConnect.CacheExpiryTime.None)
        grcGiaoVien.DataSource = mdtGiaoVienMain
        grcPhongHoc.DataSource = mdtPhongHoc

        ' The handler is called directly with Nothing for sender and args, after both grids are
        ' bound, so it must not read either argument.
        btnFull_Click(Nothing, Nothing)
        ' Any failure while reading the settings is caught and dropped, so the toggles and flags
        ' below keep the values they had before.
        Try
            ' Unlike the tables above, these ID_ph = 13 settings are cached for five minutes.
            mdtThamSoHeThong = Connect.SelectTable("SELECT * FROM dmThamSoHeThong WHERE ID_ph = 13", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Only the exact text "1" gives True; any other value, including an empty one, gives
            ' False.
            tsTuyChinhTongTiet.EditValue = IIf(Doc_tham_so("isXepKeHoachMonTheoTongTiet") = "1", True, False)
            misChoPhepHienThiTatCaCacDotTrongNamHoc = IIf(Doc_tham_so("isChoPhepHienThiTatCaCacDotTrongNamHoc") = "1", True, False)
            misChoPhepHienThiPhamViTuanTheoDot = IIf(Doc_tham_so("isChoPhepHienThiPhamViTuanTheoDot") = "1", True, False)
            tsHienThiKeHoachLop.Checked = IIf(Doc_tham_so("isChoPhepHienThiKeHoachLop") = "1", True, False)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The function's result is never assigned, so it returns 0 whether it runs to the end or exits
    ''' early.
    ''' </summary>
    Public Function khoaClick(ByVal ID_bm As Integer) As Integer

        Try
            Dim dtBoMon As DataTable = Connect.SelectTable("Select * FROM dmBoMon WHERE ID_bm=" & ID_bm, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            Dim strTenBoMon As String = ""
            If dtBoMon.Rows.Count > 0 Then
                strTenBoMon = dtBoMon.Rows(0).Item("Bo_mon").ToString()
            End If
            Dim hasKHT As New DataTable
            ' With no registration period chosen, the user gets a message and nothing is loaded.
            If mKy_dang_ky = 0 Then
                Thongbao("Vui lòng chọn đợt học tín chỉ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Function
            Else
                hasKHT = Connect.SelectTableSP("PLan_KeHoachTuan_loadByHocKyNamHoc", New SqlParameter() {New SqlParameter("@Hoc_ky", mHoc_ky), New SqlParameter("@Nam_hoc", mNam_hoc), New SqlParameter("@Ky_dang_ky", mKy_dang_ky)}, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            End If

            Dim dtMainAll As New DataTable

            dtMainAll = Connect.SelectTableSP("PLAN_KeHoachMonChiTiet_LoadByBoMon", New SqlParameter() {New SqlParameter("@Hoc_ky", mHoc_ky), New SqlParameter("@Nam_hoc", mNam_hoc), New SqlParameter("@ID_bm", ID_bm)}, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            Dim dt As DataTable = Connect.SelectTableSP("PLAN_KeHoachMon_LoadByBoMon", New SqlParameter() {New SqlParameter("@Hoc_ky", mHoc_ky), New SqlParameter("@Nam_hoc", mNam_hoc), New SqlParameter("@ID_bm", ID_bm)}, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            Dim dtInitFull As New DataTable
            dtInitFull.Columns.Add("Khoa_hoc", GetType(String))
            dtInitFull.Columns.Add("Ten_mon", GetType(String))
            dtInitFull.Columns.Add("ID_mon", GetType(String))
            dtInitFull.Columns.Add("ID_lop", GetType(String))
            dtInitFull.Columns.Add("ID_chuyen_nganh", GetType(String))
            dtInitFull.Columns.Add("Chuyen_nganh", GetType(String))
            dtInitFull.Columns.Add("ID_kh_mon", GetType(String))
            dtInitFull.Columns.Add("Ky_hieu", GetType(String))
            dtInitFull.Columns.Add("Tin_chi", GetType(String))
            dtInitFull.Columns.Add("Tong_tiet", GetType(String))
            dtInitFull.Columns.Add("So_lop", GetType(String))
            dtInitFull.Columns.Add("Ten_lop", GetType(String))
            dtInitFull.Columns.Add("Ma_cb", GetType(String))
            dtInitFull.Columns.Add("Ho_ten", GetType(String))
            dtInitFull.Columns.Add("So_phong", GetType(String))

            ' One String column per week row in hasKHT is added, named T_ plus ID_kh_tuan, in
            ' hasKHT's order.
            For i As Integer = 0 To hasKHT.Rows.Count - 1
                dtInitFull.Columns.Add("T_" & hasKHT.Rows(i).Item("ID_kh_tuan").ToString())
            Next

            For Each dr1 As DataRow In dt.Rows
                ' ID_kh_mon is converted to Integer here, so a null value throws, and the Catch
                ' below rethrows it.
                Dim _id As Integer = dr1("ID_kh_mon")
                Dim selectMon As DataRow()
                ' Rows are grouped per subject and major. A later plan for a pair raises So_lop on
                ' a row with the same weeks, or else adds its own row.
                selectMon = dtInitFull.Select("ID_mon='" & dr1("ID_mon").ToString() & "' AND ID_chuyen_nganh='" & dr1("ID_chuyen_nganh") & "'")
                Dim dr As DataRow
                If selectMon.Length = 0 Then
                    dr = dtInitFull.NewRow
                    dr("Khoa_hoc") = dr1("Khoa_hoc")
                    dr("Ten_mon") = dr1("Ten_mon")
                    dr("ID_mon") = dr1("ID_mon")
                    dr("ID_chuyen_nganh") = dr1("ID_chuyen_nganh")
                    dr("Chuyen_nganh") = dr1("Chuyen_nganh")
                    dr("ID_lop") = dr1("ID_lop")
                    dr("ID_kh_mon") = dr1("ID_kh_mon")
                    dr("Ky_hieu") = dr1("Ky_hieu")
                    dr("Tin_chi") = dr1("Tin_chi")
                    dr("Tong_tiet") = dr1("Tong_tiet")
                    dr("So_lop") = 1
                    dr("Ten_lop") = dr1("Ten_lop")
                    dr("Ma_cb") = dr1("Ma_cb")
                    dr("Ho_ten") = dr1("Ho_ten")
                    dr("So_phong") = dr1("So_phong")
                Else
                    dr = dtInitFull.NewRow
                    ' This copies the same fourteen fields as the branch above, and So_lop again
                    ' starts at 1.
                    For Each c As String In {"Khoa_hoc", "Ten_mon", "ID_mon", "ID_chuyen_nganh", "Chuyen_nganh", "ID_lop", "ID_kh_mon", "Ky_hieu", "Tin_chi", "Tong_tiet", "Ten_lop", "Ma_cb", "Ho_ten", "So_phong"}
                        dr(c) = dr1(c)
                    Next
                    dr("So_lop") = 1
                End If
                ' The filter starts from subject and major, and the loop below adds one condition
                ' per week column.
                Dim trieukien As String = "ID_mon='" & dr1("ID_mon").ToString() & "' AND ID_chuyen_nganh='" & dr1("ID_chuyen_nganh").ToString() & "'"
                Dim dt_sel As DataRow()


                For j As Integer = 0 To hasKHT.Rows.Count - 1
                    Dim _idtuan As Integer = hasKHT.Rows(j)("ID_kh_tuan").ToString()
                    ' This finds the detail rows for this plan in this week, compared as quoted
                    ' text.
                    Dim rowstlieu = dtMainAll.Select("ID_kh_mon='" & _id & "' AND ID_kh_tuan='" & _idtuan & "'")
                    For ct As Integer = 0 To rowstlieu.Length - 1
                        ' If several detail rows match, the cell keeps the last value, but the
                        ' filter gets one condition for each row.
                        dr("T_" & _idtuan.ToString()) = rowstlieu(ct)("Tong_tiet").ToString()
                        trieukien = trieukien & " AND T_" & _idtuan.ToString() & " ='" & rowstlieu(ct)("Tong_tiet").ToString() & "'"
                    Next
                    ' A week without hours adds IS NULL, so a row that has hours in that week will
                    ' not match.
                    If rowstlieu.Length = 0 Then trieukien = trieukien & " AND T_" & _idtuan.ToString() & " IS NULL"
                Next

                ' A later plan counts as another class only if a row for the same subject and
                ' major has the same hours in every week and no hours where this plan has none.
                ' Otherwise the plan adds its own row.
                dt_sel = dtInitFull.Select(trieukien)

                ' For example, plan A with T_5 = '3' and T_6 empty is added with So_lop 1. Plan B
                ' with the same weeks matches it and raises it to 2, while plan C with T_5 = '4'
                ' is added as its own row.
                If selectMon.Length = 0 OrElse dt_sel.Length = 0 Then
                    dtInitFull.Rows.Add(dr)
                Else
                    If (dt_sel.Length > 0) Then
                        Dim tmp = dt_sel(0)
                        ' So_lop is a String column, so += 1 relies on late-bound conversion: "1"
                        ' becomes 2 and is stored as "2". Only the first matching row is raised.
                        tmp("So_lop") += 1
                    End If
                End If
            Next

        Catch ex As Exception
            ' Errors from the queries or filters are passed on to the caller.
            Throw ex
        End Try

    End Function

    Private Sub frmKeHoachMonChiTiet_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' The gradient spans the form's full Width by Height, and the 90-degree angle runs it from
        ' gBgColor1 at the top to gBgColor2 at the bottom. Using disposes the brush after each
        ' paint.
        Using brush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

End Class
