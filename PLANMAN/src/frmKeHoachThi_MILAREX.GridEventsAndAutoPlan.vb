' Drives the exam-plan grid fg. A double-click opens the exam-detail dialog, a keystroke sets a
' row's exam form, and the planning routines run over a selected block of cells. Grid columns from
' index 24 on carry names like "T.<ID_kh_mon>", and several routines split out the plan ID after
' the dot. HienThiKeHoach loads data from mkhMonCT into _source, and ReloadData binds _source to
' fg and restores the scroll position p that HienThiKeHoach saved. The dialog and keystroke paths
' write to the database and then patch the bound DataView row in place, with no reload. The
' planning routines set Saved to False, and only LuuKeHoach sets it back to True.
Imports System.Data.SqlClient
Imports ESS.Bussines
Imports ESS.Utility.Data
Imports ESS.Utility
Imports ESS.Utility.Classifies
Imports System.ComponentModel
Imports ESS.Objects
Imports ESS.Utility.Data.Format
Imports C1.Win.C1FlexGrid
Imports ESSConnect
Partial Public Class frmKeHoachThi_MILAREX
    Inherits System.Windows.Forms.Form

#Region "Private members"

    ''' <summary>
    ''' Compares the logged-in user name with the literal "admin" and nothing else.
    ''' </summary>
    Private Function IsAdmin() As Boolean
        If gobjUser.UserName = "admin" Then Return True
        Return False
    End Function
#End Region
    ''' <summary>
    ''' This and the next handler have no Handles clause, so each must be attached to its menu item
    ''' elsewhere before a click reaches the planning routine it calls.
    ''' </summary>
    Private Sub mnuChiaTietKhongOnDinh_Click(ByVal sender As Object, ByVal e As EventArgs)
        XepKeHoachTuDongKhongOnDinh()
    End Sub
    Private Sub mnuChiaTietHocTrinh_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        XepKeHoachTuDongTheoSoHocTrinh()
    End Sub

#Region "Events"

    ''' <summary>
    ''' Shows the wait cursor only while the semester plan is printed, then restores the default.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Me.Cursor = Cursors.WaitCursor
        InKeHoachHocKy()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Excel_Export()
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The guard matches the check further down: only cells at row 5 or below and column 24 or
    ''' right of it hold exam slots. Clicks on the header rows or the fixed info columns do nothing.
    ''' </summary>
    Private Sub fg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg.DoubleClick
        If fg.RowSel < 5 Or fg.ColSel < 24 Then Exit Sub
        Dim ID_lop As Integer = 0
        Dim ID_kh_mon As Integer = 0
        Dim dtb As DataTable
        Dim frm As New frmKeHoachThi
        ' Fills the dialog's exam-form list with values such as "<Ky_hieu>-<Ten_hinh_thuc>" keyed
        ' by ID_hinh_thuc, so SelectedValue can be set from stored IDs further down.
        FillCombo(frm.cmbHinhThuc, Connect.SelectTable("Select ID_hinh_thuc, (Ky_hieu + '-' + Ten_hinh_thuc ) AS Hinh_thuc FROM PLAN_HinhThucThi"))
        Dim r1, r2, c1, c2, c0, c_PhongThi As Integer
        Dim Mau_hienTai As Byte = 0
        Dim mauhuy As Byte = 0
        Dim Mau_moi As Byte = 0
        Dim ID_kh_mon_hientai As Integer = -1
        Dim Mau_Thi As Byte = 1
        r2 = fg.RowSel
        c1 = fg.Selection.LeftCol
        If c1 < 5 Then c1 = 6
        c2 = fg.Selection.RightCol
        c_PhongThi = fg.ColSel
        r1 = fg.Selection.TopRow
        Dim ngay_bat_dau_hoc_ky, ngay_ket_thuc_hoc_ky As Date
        Dim nhom_thi As Integer = 0
        Dim arr_kh_mon As New ArrayList
        'Lấy ngày bắt đầu và kết thúc của cột đang chọn
        If fg.RowSel >= 5 And fg.ColSel >= 24 Then
            'Dữ liệu đang truy vấn theo kế hoạch nào
            If fg(fg.RowSel, "ID_kh_mon").ToString <> "" Then
                ' The selected column's name must contain a dot. For example, "T.1234" splits into
                ' {"T","1234"} and gives ID_kh_mon 1234. A name with no dot leaves the handler
                ' without opening the dialog.
                Dim s_ID_kh_mon() As String = Split(fg.Cols(fg.ColSel).Name, ".")
                If s_ID_kh_mon.Length < 2 Then
                    Exit Sub
                End If
                ID_kh_mon = s_ID_kh_mon(1)
                ID_lop = fg(fg.RowSel, "ID_kh_mon")
                ' If an exam detail already exists for this plan, its first row pre-fills the
                ' dialog, and each field is copied only when it is not empty. Otherwise the Else
                ' branch builds a fresh class list.
                dtb = mkhMonCT.Load_KehoachMonChiTiet_Thi(ID_kh_mon, ID_lop)
                If dtb.Rows.Count > 0 Then
                    nhom_thi = dtb.Rows(0)("ID_nhom_thi")
                    If dtb.Rows(0)("Ngay_thi").ToString <> "" Then
                        frm.dtpNgay_thi.Value = dtb.Rows(0)("Ngay_thi")
                        frm.dtpNgay_thi.Checked = True
                    End If
                    If dtb.Rows(0)("Cap_tiet_thi").ToString <> "" Then frm.cmbCap_tiet.SelectedIndex = CType(dtb.Rows(0)("Cap_tiet_thi"), Integer)
                    If dtb.Rows(0)("Thoi_gian_thi").ToString <> "" Then frm.txtThoi_gian.Text = CType(dtb.Rows(0)("Thoi_gian_thi"), String)
                    If dtb.Rows(0)("So_tiet_thi").ToString <> "" Then frm.txtSo_tiet.Text = CType(dtb.Rows(0)("So_tiet_thi"), String)
                    If dtb.Rows(0)("Nhom_thi_so").ToString <> "" Then frm.cmbNhom_thi_so.SelectedIndex = CType(dtb.Rows(0)("Nhom_thi_so"), Integer)
                    If dtb.Rows(0)("ID_hinh_thuc_thi").ToString <> "" Then frm.cmbHinhThuc.SelectedValue = dtb.Rows(0)("ID_hinh_thuc_thi")
                    If dtb.Rows(0)("Tong_so_phong_thi").ToString <> "" Then frm.txtSo_phong_thi.Text = CType(dtb.Rows(0)("Tong_so_phong_thi"), String)
                    If dtb.Rows(0)("So_sinh_vien").ToString <> "" Then frm.txtSo_sinh_vien.Text = CType(dtb.Rows(0)("So_sinh_vien"), String)
                    If dtb.Rows(0)("Lan_thi").ToString <> "" Then frm.cmbLan_thi.Text = CType(dtb.Rows(0)("Lan_thi"), String)
                    'Load DS lop tin chi 
                    Dim str As String = ""
                    ' Lists the classes that share the same exam group (ID_nhom_thi), term, year
                    ' and subject. Student counts come from the STU_DANHSACH rows with
                    ' Trang_thai=0, and a class with none of these gets a null count through the
                    ' LEFT JOIN.
                    str = "SELECT k.ID_kh_mon,a.ID_lop,Ten_lop,Chuyen_nganh,So_sv_lop,ID_hinh_thuc" & _
                    " FROM STU_Lop a INNER JOIN STU_ChuyenNganh b ON a.ID_chuyen_nganh=b.ID_chuyen_nganh" & _
                    " LEFT JOIN PLAN_KeHoachThi_NhomThi_LopTinChi c ON a.ID_lop=c.ID_lop" & _
                    " LEFT JOIN (SELECT ID_lop, Count(*) So_sv_lop FROM STU_DANHSACH WHERE Trang_thai=0 GROUP BY ID_LOP) d ON a.ID_lop=d.ID_lop" & _
                    " INNER JOIN PLAN_KeHoachMon k ON a.ID_lop=k.ID_lop" & _
                    " INNER JOIN PLAN_ChuongTrinhDaoTaoChiTiet t ON a.ID_dt=t.ID_dt AND k.ID_mon=t.ID_mon" & _
                    " WHERE k.Hoc_ky=" & mHoc_ky & " AND k.Nam_hoc='" & Replace(mNam_hoc, "'", "''") & "' AND  k.ID_mon=" & fg(fg.RowSel, "ID_mon") & " AND ID_nhom_thi =" & nhom_thi
                    Dim tbl As DataTable = clsDM.LoadDanhMuc(str)
                    frm.grdDanhSachLop.DataSource = tbl.DefaultView
                Else 'Load danh sách môn để kế hoạch tổng
                    Dim sSQL As String
                    ' When a subject filter is set, every checked row of the bound view goes into
                    ' the list, not just the clicked row. With no filter, only the clicked row's
                    ' class is used.
                    If cmbID_mon.Text.Trim <> "" Then
                        Dim dtb_DS_lop As DataView = fg.DataSource
                        ' The list starts with "0", so the IN clause is never empty. For example,
                        ' checked classes 12 and 15 give "0,12,15".
                        Dim Danh_sach_lop As String = "0"
                        Dim i As Integer
                        'Lặp với những dòng được chọn 
                        For i = 0 To dtb_DS_lop.Count - 1
                            ' A row counts only if Chon is not blank and converts to True. A blank
                            ' Chon is skipped before CType could fail on it.
                            If dtb_DS_lop(i)("Chon").ToString.Trim <> "" Then
                                If CType(dtb_DS_lop(i)("Chon"), Boolean) Then
                                    Danh_sach_lop = Danh_sach_lop & "," & dtb_DS_lop(i)("ID_lop")
                                End If
                            End If
                        Next
                        sSQL = "SELECT ID_kh_mon,a.ID_lop,Ten_lop,Chuyen_nganh,So_sv_lop,ID_hinh_thuc" & _
                        " FROM STU_Lop a INNER JOIN STU_ChuyenNganh b ON a.ID_chuyen_nganh=b.ID_chuyen_nganh" & _
                        " LEFT JOIN (SELECT ID_lop, Count(*) So_sv_lop FROM STU_DANHSACH WHERE Trang_thai=0 GROUP BY ID_LOP) c ON a.ID_lop=c.ID_lop" & _
                        " INNER JOIN PLAN_KeHoachMon k ON a.ID_lop=k.ID_lop" & _
                        " INNER JOIN PLAN_ChuongTrinhDaoTaoChiTiet t ON a.ID_dt=t.ID_dt AND k.ID_mon=t.ID_mon" & _
                        " WHERE Hoc_ky=" & mHoc_ky & " AND Nam_hoc='" & Replace(mNam_hoc, "'", "''") & "' AND  k.ID_mon=" & fg(fg.RowSel, "ID_mon") & " AND a.ID_lop in (" & Danh_sach_lop & ")"
                    Else
                        sSQL = "SELECT ID_kh_mon,a.ID_lop,Ten_lop,Chuyen_nganh,So_sv_lop,ID_hinh_thuc" & _
                        " FROM STU_Lop a INNER JOIN STU_ChuyenNganh b ON a.ID_chuyen_nganh=b.ID_chuyen_nganh" & _
                        " LEFT JOIN (SELECT ID_lop, Count(*) So_sv_lop FROM STU_DANHSACH WHERE Trang_thai=0 GROUP BY ID_LOP) c ON a.ID_lop=c.ID_lop" & _
                        " INNER JOIN PLAN_KeHoachMon k ON a.ID_lop=k.ID_lop" & _
                        " INNER JOIN PLAN_ChuongTrinhDaoTaoChiTiet t ON a.ID_dt=t.ID_dt AND k.ID_mon=t.ID_mon" & _
                        " WHERE Hoc_ky=" & mHoc_ky & " AND Nam_hoc='" & Replace(mNam_hoc, "'", "''") & "' AND k.ID_mon=" & fg(fg.RowSel, "ID_mon") & " AND a.ID_lop in (" & fg(fg.RowSel, "ID_lop") & ")"
                    End If
                    Dim tbl As DataTable = clsDM.LoadDanhMuc(sSQL)
                    Dim SV_lops As Integer = 0
                    For i As Integer = 0 To tbl.Rows.Count - 1
                        ' Empty counts from the LEFT JOIN are skipped. For example, classes with
                        ' 40, blank and 35 students give a total of 75, which is shown as the
                        ' dialog's student count.
                        If tbl.Rows(i)("So_sv_lop").ToString <> "" Then SV_lops += tbl.Rows(i)("So_sv_lop")
                    Next
                    If tbl.Rows.Count > 0 Then
                        If tbl.Rows(0)("ID_hinh_thuc").ToString.Trim <> "" Then frm.cmbHinhThuc.SelectedValue = tbl.Rows(0)("ID_hinh_thuc")
                    End If
                    frm.txtSo_sinh_vien.Text = SV_lops
                    frm.grdDanhSachLop.DataSource = tbl.DefaultView

                End If

            End If
            ' The dates read after this call set the dialog's allowed range for the exam date.
            mkhMonCT.Load_KehoachMonChiTiet_Thi_ThoiGian(ID_kh_mon, ngay_bat_dau_hoc_ky, ngay_ket_thuc_hoc_ky)
            ' Keeps Sundays out of the date window. A term that starts on a Sunday begins on the
            ' next Monday, and one that ends on a Sunday ends on the Saturday before.
            If ngay_bat_dau_hoc_ky.DayOfWeek = DayOfWeek.Sunday Then
                frm.dtpNgay_thi.MinDate = ngay_bat_dau_hoc_ky.AddDays(1)
            Else
                frm.dtpNgay_thi.MinDate = ngay_bat_dau_hoc_ky
            End If
            If ngay_ket_thuc_hoc_ky.DayOfWeek = DayOfWeek.Sunday Then
                frm.dtpNgay_thi.MaxDate = ngay_ket_thuc_hoc_ky.AddDays(-1)
            Else
                frm.dtpNgay_thi.MaxDate = ngay_ket_thuc_hoc_ky
            End If
        End If
        ' The dialog opens even when the guards above were skipped. In that case ID_kh_mon and
        ' nhom_thi are still 0.
        frm.ShowDialog(ID_kh_mon, nhom_thi, fg(fg.RowSel, "ID_bo_mon"))
        If r1 < 5 Then r1 = 6
        r2 = fg.Selection.BottomRow
        ' The dialog sets its Tag to 1 to confirm. Any other value discards its inputs and leaves
        ' the grid as it is.
        If frm.Tag = 1 Then
            Dim clsXepLT_THI As New Xep_ThoiKhoaBieu_BLL
            Dim Sukien As New Sukien_lop
            Sukien.ID_kh_tuan = ID_kh_mon
            Sukien.ID_lop = fg(fg.RowSel, "ID_lop")
            Sukien.Mo_ta = frm.txtThoi_gian.Text & " (THI)"
            ' Thu holds the DayOfWeek value, where Sunday is 0 and Monday is 1. Tiet is the index
            ' of the selected period pair, not a period number.
            Sukien.Thu = frm.dtpNgay_thi.Value.DayOfWeek
            Sukien.So_tiet = CType(frm.txtSo_tiet.Text, Integer)
            Sukien.Tiet = frm.cmbCap_tiet.SelectedIndex
            Sukien.Hinh_thuc = CType(frm.cmbHinhThuc.SelectedValue, String)
            ' The clash check runs before the event write below. A clash leaves the grid row
            ' unchanged and writes nothing.
            If Not (mkhMonCT.isOK(ID_lop, frm.dtpNgay_thi.Value, frm.cmbCap_tiet.SelectedIndex, ID_kh_mon)) Then
                Thongbao("Trùng lịch thi", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Acts as an upsert. If the class already has an exam event for this plan it is
            ' updated, otherwise a new one is inserted.
            If clsXepLT_THI.Check_SkKhacLop_Thi(ID_kh_mon, ID_lop) > 0 Then
                clsXepLT_THI.Update_SukienKhac_Thi(Sukien, ID_lop)
            Else
                clsXepLT_THI.Insert_SukienKhac_Thi(Sukien, ID_lop)
            End If
            'Đánh lịch thi
            Dim TrungLich As Boolean = False

            Dim dtv As DataView = fg.DataSource
            Dim ID_mon_new As Integer = IIf(IsNumeric(fg(fg.RowSel, "ID_mon")), fg(fg.RowSel, "ID_mon"), 0)
            ' Patches only the first bound row that matches this class and subject. The date goes
            ' into the plan's "T.<ID_kh_mon>" column, and the exam count goes up by one, or starts
            ' at 1 when it is not numeric.
            For i As Integer = 0 To dtv.Count - 1
                If dtv(i)("ID_lop").ToString = Sukien.ID_lop.ToString Then
                    If dtv(i)("ID_mon").ToString = fg(fg.RowSel, "ID_mon").ToString Then
                        dtv(i)("T." & ID_kh_mon) = frm.dtpNgay_thi.Value.ToShortDateString
                        If IsNumeric(dtv(i)("So_tiet_thi")) Then
                            If Not TrungLich Then dtv(i)("So_tiet_thi") += 1
                        Else
                            dtv(i)("So_tiet_thi") = 1
                        End If
                        dtv(i)("ID_nhom_thi") = nhom_thi
                        ' Rebinding the same view and reapplying Set_Style redraws the changed
                        ' cell and its styles without a database reload.
                        fg.DataSource = dtv
                        Set_Style(fg)
                        Exit For
                    End If
                End If

            Next
        End If
    End Sub

    Private Sub fg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fg.KeyPress
        ' Keystrokes are ignored in exam-schedule view, and digits are ignored in every view. Any
        ' other character is treated as an exam-form symbol.
        If optLichThi.Checked Then Exit Sub
        If Char.IsNumber(e.KeyChar.ToString) Then
            Exit Sub
        End If
        XepHinhThucThi(e.KeyChar.ToString)
    End Sub

    ''' <summary>
    ''' Looks up the typed symbol in PLAN_HinhThucThi. If there is no match, nothing is written. If
    ''' there is a match, the plan's ID_hinh_thuc is saved and the upper-cased symbol is shown in
    ''' the matching grid row.
    ''' </summary>
    Private Sub XepHinhThucThi(ByVal Ky_hieu As String)
        ' A row with a non-numeric ID_mon gives 0, which stops the routine before any database
        ' write.
        Dim mon As Integer = IIf(IsNumeric(fg(fg.RowSel, "ID_mon")), fg(fg.RowSel, "ID_mon"), 0)
        If mon = 0 Then Exit Sub
        Dim dtb As DataTable = Connect.SelectTable("Select * FROM PLAN_HinhThucThi WHERE Ky_hieu ='" & Replace(Ky_hieu, "'", "''") & "'")
        If dtb.Rows.Count > 0 Then
            Dim mHinhThuc As Integer = CType(dtb.Rows(0)("ID_hinh_thuc"), Integer)
            ' Updates the plan row by ID_kh_mon straight away, whether or not Saved is set.
            Dim str As String = "UPDATE PLAN_KeHoachMon SET ID_hinh_thuc=" & mHinhThuc & " WHERE ID_kh_mon=" & fg(fg.RowSel, "ID_kh_mon").ToString
            Connect.Execute(str)
            Dim dtv As DataView = fg.DataSource
            Dim mLop As Integer = fg(fg.RowSel, "ID_lop")
            For i As Integer = 0 To dtv.Count - 1
                If dtv(i)("ID_lop").ToString = mLop.ToString And dtv(i)("ID_mon").ToString = mon.ToString Then
                    dtv(i)("Hinh_thuc_thi") = Ky_hieu.ToUpper
                    fg.DataSource = dtv
                    Set_Style(fg)
                    Exit For
                End If
            Next
        End If
    End Sub

#End Region
#Region "Routines"

    ''' <summary>
    ''' HienThiKeHoach must run first, because it refreshes _source and saves the scroll position p
    ''' that is restored here. The loading panel is hidden before the grid is rebound.
    ''' </summary>
    Private Sub ReloadData()
        Call HienThiKeHoach()
        PnLoading.Hide()
        fg.DataSource = _source.DefaultView
        fg.ScrollPosition = p
        Call SetControlForm(True)
        Call cmbID_he_SelectedIndexChanged(Nothing, Nothing)
        lblTieuDe.Text = "KẾ HOẠCH CHI TIẾT MÔN THEO KỲ " & mHoc_ky & " NĂM HỌC " & mNam_hoc
    End Sub
    ''' <summary>
    ''' Collects every ID_kh_mon in the selected rows. ID_lop ends up as the class of the last
    ''' selected row that has a plan. The week range comes from the dotted names of the selection's
    ''' leftmost and rightmost columns.
    ''' </summary>
    Private Sub XepKeHoachTuDongKhongOnDinh()
        Dim ID_lop As Integer
        Try
            Dim v As CellRange = CType(fg, C1FlexGrid).Selection
            Dim c1, c2, r1, r2 As Integer, ID_kh_mon As Integer
            Dim ID_kh_mons As New ArrayList, dtb As DataTable
            Dim sArr() As String

            'Tạo danh sách kế hoạch cho câu sql
            r1 = v.TopRow
            r2 = v.BottomRow
            For r = r1 To r2
                If fg(r, "ID_kh_mon").ToString <> "" Then
                    ID_lop = fg(r, "ID_lop")
                    ID_kh_mon = fg(r, "ID_kh_mon")
                    ID_kh_mons.Add(ID_kh_mon)
                End If
            Next
            dtb = mkhMonCT.ThongTinKeHoachMon(ID_lop, ID_kh_mons)
            ' A selected column with no dot makes sArr(1) throw. The Catch below then shows that
            ' message, and the plan is neither changed nor marked unsaved.
            sArr = Split(fg.Cols(v.LeftCol).Name, ".")
            c1 = sArr(1)

            sArr = Split(fg.Cols(v.RightCol).Name, ".")
            c2 = sArr(1)

            ' Changes the in-memory plan of mkhMonCT only. Saved is set to False so that
            ' LuuKeHoach knows there is unsaved work, and HienThiKeHoach rebuilds _source from the
            ' updated plan.
            mkhMonCT.XepKeHoachTuDong(dtb, "2-3", 30, c1, c2)
            Saved = False
            Call HienThiKeHoach()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Works like XepKeHoachTuDongKhongOnDinh, but the planner is fed the credit count as the
    ''' number of theory periods.
    ''' </summary>
    Private Sub XepKeHoachTuDongTheoSoHocTrinh()
        Dim ID_lop As Integer
        Try
            Dim v As CellRange = CType(fg, C1FlexGrid).Selection
            Dim c1, c2, r1, r2, ID_kh_mon As Integer
            Dim ID_kh_mons As New ArrayList, dtb As DataTable

            'Tạo danh sách kế hoạch cho câu sql
            r1 = v.TopRow
            r2 = v.BottomRow
            For r = r1 To r2
                If fg(r, "ID_kh_mon").ToString <> "" Then
                    ID_lop = fg(r, "ID_lop")
                    ID_kh_mon = fg(r, "ID_kh_mon")
                    ID_kh_mons.Add(ID_kh_mon)
                End If
            Next

            dtb = mkhMonCT.ThongTinKeHoachMon(ID_lop, ID_kh_mons)
            ' Replaces So_tiet_ly_thuyet with So_hoc_trinh in the loaded table before planning.
            ' For example, a 3-credit subject is planned as 3 theory periods, whatever its stored
            ' period count.
            For i As Integer = 0 To dtb.Rows.Count - 1
                dtb.Rows(i)("So_tiet_ly_thuyet") = dtb.Rows(i)("So_hoc_trinh")
            Next

            Dim sArr() As String
            sArr = Split(fg.Cols(v.LeftCol).Name, ".")
            c1 = sArr(1)

            sArr = Split(fg.Cols(v.RightCol).Name, ".")
            c2 = sArr(1)

            ' Uses the same column-name convention for the week range as the other planning
            ' routine. Here the manual planner gets the adjusted table.
            mkhMonCT.XepKeHoachThuCong(dtb, c1, c2)
            Saved = False
            Call HienThiKeHoach()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the scroll position and reloads the plan into _source, sorted by ID_he then Khoa_hoc.
    ''' It does not rebind fg; ReloadData does that. If loading fails, the message is shown and
    ''' _source stays as it was.
    ''' </summary>
    Private Sub HienThiKeHoach()
        Try
            p = fg.ScrollPosition
            Dim dtb As DataTable = mkhMonCT.HienThi_KehoachMon_Chitiet_KeHoachThi(mID_kh, mHoc_ky, mNam_hoc, mID_lops, Tu_tuan _
                                                                , Den_tuan, optLichThi.Checked, mID_he, mKhoa_hoc, True)
            Dim dtv As DataView = dtb.DefaultView
            If dtb.Rows.Count > 0 Then
                Dim dtbNienKhoa As New DataTable
                With dtbNienKhoa
                    .Columns.Add("Nien_khoa")
                    .Columns.Add("Nien_khoa1")
                End With
                dtb.DefaultView.Sort = "Nien_khoa"
                Dim nienkhoa As String = ""
                Dim r As DataRow
                ' Builds a list of distinct school years by comparing each sorted row with the
                ' last value added, so rows in a run with the same year add only one entry.
                For i As Integer = 1 To dtb.DefaultView.Count - 1
                    If nienkhoa <> dtb.DefaultView(i)("Nien_khoa").ToString Then
                        r = dtbNienKhoa.NewRow
                        r("Nien_khoa") = dtb.DefaultView(i)("Nien_khoa").ToString
                        r("Nien_khoa1") = dtb.DefaultView(i)("Nien_khoa").ToString
                        dtbNienKhoa.Rows.Add(r)
                        nienkhoa = dtb.DefaultView(i)("Nien_khoa").ToString
                    End If

                Next

                ' loader1 is set to True only when the load returned rows. An empty result leaves
                ' it as it was.
                loader1 = True

            End If
            dtb.DefaultView.Sort = "ID_he,Khoa_hoc"
            _source = dtb

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Persists the plan, then starts over with a new business object for the same term and year,
    ''' and reloads in the background while the loading panel is shown. If the save throws, Saved
    ''' stays False and the old object with its unsaved changes is kept.
    ''' </summary>
    Private Sub LuuKeHoach()
        Try
            mkhMonCT.LuuKeHoach()
            Saved = True
            mkhMonCT = New KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, "0")
            Thongbao("Lưu kế hoạch thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            finish = False
            PnLoading.Show()
            BackgroundWorker1.RunWorkerAsync()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

#End Region


End Class
