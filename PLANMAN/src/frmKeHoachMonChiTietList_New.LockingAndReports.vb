' Backs the toolbar commands of the plan list form: copying one subject's plan to other classes,
' locking and unlocking plans, grouping the grid, opening the log viewer, and building two printed
' reports. The data-changing commands share one path. They copy the grid's DataTable and let a
' selection dialog return the chosen rows through its Tag, where Nothing means the dialog was
' closed without a choice. They then act on each chosen row, rebuild mkhMonCT from mHoc_ky,
' mNam_hoc and mdsID_lops, and call HienThiKeHoach so the grid shows the stored data again. Both
' reports collect one DataTable per chosen class or department in a dictionary keyed by its ID and
' pass it to the report, which PrintXtraReport shows.
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports ESS.Bussines
Imports System.Data.SqlClient
Imports ESS.DBManager
Imports ESSConnect
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Partial Public Class frmKeHoachMonChiTietList_New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the focused row's subject plan from the focused class to every class the user picks,
    ''' calling SaoChepKeHoachLopMon(source class, target class, subject) once per target.
    ''' </summary>
    Private Sub btnSaoChepKeHoachMon_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnSaoChepKeHoachMon.ItemClick
        Try
            ' With no focused row this throws, and the catch shows the error message.
            Dim ID_mon As Integer = grvDanhSach.GetFocusedDataRow()("ID_mon")
            ' The focused row fixes both the subject and the source class, so the user must focus
            ' a row of the class whose plan is to be copied.
            Dim ID_lop As Integer = grvDanhSach.GetFocusedDataRow()("ID_lop")
            ' Copy so that removing rows below leaves the table bound to the grid untouched.
            Dim dt As DataTable = CType(grcDanhSach.DataSource, DataTable).Copy
            'Remove các môn khác 
            For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                ' Walking from the last index down keeps the indices of unvisited rows valid after
                ' Remove. For example, with 5 rows, removing index 3 only shifts the row that was
                ' at index 4, which has already been checked.
                If dt.Rows(i)("ID_mon") <> ID_mon Then dt.Rows.Remove(dt.Rows(i))
            Next

            ' The dialog gets only the rows of this subject, so the user can only pick classes
            ' that already have it; the picked rows come back in Tag.
            Dim frm As New lorlaVia_LuaChonLopMonHanhChinh(dt)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()

            If frm.Tag IsNot Nothing Then
                Dim dtchon As DataTable = CType(frm.Tag, DataTable)
                If dtchon.Rows.Count = 0 Then Exit Sub

                ' The prompt lists the target class names joined by GetTableList over Ten_lop;
                ' answering No leaves every class unchanged.
                If MessageBox.Show("Xác nhận muốn sao chép tiến độ môn " & grvDanhSach.GetFocusedDataRow()("Ten_mon") & " cho các lớp: " & GetTableList(dtchon, "Ten_lop"), "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    For i As Integer = 0 To dtchon.Rows.Count - 1
                        SaoChepKeHoachLopMon(ID_lop, dtchon.Rows(i)("ID_lop"), ID_mon)
                    Next
                    ' This message appears before the save and reload, so the user confirms once
                    ' the copies are done and again when the grid is refreshed.
                    MessageBox.Show("Đã sao chép kế hoạch xong, nhấn OK để nạp lại dữ liệu", "Thành công", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    LuuKeHoach("Lưu kế hoạch thành công./.")
                    ' mkhMonCT must be rebuilt with the current term, year and class list before
                    ' HienThiKeHoach, or the grid would redraw the plans held before the copy.
                    mkhMonCT = New KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)
                    HienThiKeHoach()
                    MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub barLog_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barLog.ItemClick
        Try
            ' 733 is the same code that the lock and unlock handlers pass to SaveLog, so the
            ' viewer is opened for the entries those handlers write.
            Dim frm As New lorlaVia_TraLog(733)
            ' Show rather than ShowDialog, so the log window stays open beside this form.
            frm.Show()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Locks the chosen plans after a confirmation. Every row of the grid is offered; each picked
    ''' row's ID_kh_mon gets Lock = 1 and its own log entry.
    ''' </summary>
    Private Sub btnKhoa_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKhoa.ItemClick
        Try
            'Mở form chọn những kế hoạch cần khóa
            If MessageBox.Show("Các tiến độ các môn sau khi được kéo, hãy lưu lại. Nếu bạn không chỉnh sửa hoặc không cho ai khác chỉnh sửa nó nữa, hãy khóa lại. Sau khi khóa sẽ không thể thay đổi cho đến khi được mở lại", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' The full grid table is copied, unlike the copy command, so plans of any class
                ' and subject can be chosen together.
                Dim dt As DataTable = CType(grcDanhSach.DataSource, DataTable).Copy
                Dim frmLuaChon As New lorlaVia_LuaChonLopMonHanhChinh(dt)
                frmLuaChon.StartPosition = FormStartPosition.CenterScreen
                frmLuaChon.ShowDialog()
                If frmLuaChon.Tag IsNot Nothing Then
                    Dim dtLock As DataTable = CType(frmLuaChon.Tag, DataTable)
                    If dtLock.Rows.Count = 0 Then Exit Sub
                    For i As Integer = 0 To dtLock.Rows.Count - 1
                        ' CInt turns the cell into a number before it is concatenated into the
                        ' UPDATE text.
                        Dim ID_kh_mon As Integer = CInt(dtLock.Rows(i)("ID_kh_mon"))
                        Connect.Execute("UPDATE PLAN_KeHoachMon SET Lock = 1 WHERE ID_kh_mon = " & ID_kh_mon)
                        ' One log entry per plan, naming the user, class and subject, under event
                        ' type Sua.
                        SaveLog(733, LoaiSuKien.Sua, gobjUser.UserName & " khóa lớp " & dtLock.Rows(i)("Ten_lop") & " môn " & dtLock.Rows(i)("Ten_mon"))
                    Next
                    ' Reload after all rows are updated so the grid shows the new Lock values in
                    ' one refresh.
                    mkhMonCT = New KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)
                    HienThiKeHoach()
                    Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of the lock command that sets Lock = 0, open only to the user names listed below.
    ''' </summary>
    Private Sub btnMoKhoa_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnMoKhoa.ItemClick
        Try
            Dim arrQuyen As String() = "vendoruser,admin,adminsite".Split(",")
            ' The user name is lowercased before the check, so "Admin" matches "admin"; any other
            ' user stops here before any dialog opens.
            If Not arrQuyen.Contains(gobjUser.UserName.ToLower) Then
                MessageBox.Show("Bạn không có quyền mở khóa", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If MessageBox.Show("Xác nhận mở khóa", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim dt As DataTable = CType(grcDanhSach.DataSource, DataTable).Copy
                Dim frmLuaChon As New lorlaVia_LuaChonLopMonHanhChinh(dt)
                frmLuaChon.StartPosition = FormStartPosition.CenterScreen
                frmLuaChon.ShowDialog()
                If frmLuaChon.Tag IsNot Nothing Then
                    Dim dtUnLock As DataTable = CType(frmLuaChon.Tag, DataTable)
                    If dtUnLock.Rows.Count = 0 Then Exit Sub
                    For i As Integer = 0 To dtUnLock.Rows.Count - 1
                        Dim ID_kh_mon As Integer = CInt(dtUnLock.Rows(i)("ID_kh_mon"))
                        ' Each picked plan is unlocked separately; if one UPDATE throws, the loop
                        ' ends, earlier rows stay unlocked, and the grid is not reloaded.
                        Connect.Execute("UPDATE PLAN_KeHoachMon SET Lock = 0 WHERE ID_kh_mon = " & ID_kh_mon)
                        SaveLog(733, LoaiSuKien.Sua, gobjUser.UserName & " mở khóa lớp " & dtUnLock.Rows(i)("Ten_lop") & " môn " & dtUnLock.Rows(i)("Ten_mon"))
                    Next
                    mkhMonCT = New KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)
                    HienThiKeHoach()
                    Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub barKeHoachGiangDayNamHoc_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barKeHoachGiangDayNamHoc.ItemClick
        Try
            ' The suggested year text is the current year, a dash, then the next year; whatever is
            ' typed is used as-is in the query after its single quotes are doubled.
            Dim nam_hoc As String = InputBox("Nhập năm học", "Nhập", DateTime.Now.Year & "-" & (DateTime.Now.Year + 1))
            ' InputBox returns a string that is converted to Integer on assignment. Cancel returns
            ' an empty string and non-numeric text cannot be converted, so either one throws and
            ' the catch ends the handler with no report. A value of 0 or less prints every term.
            Dim hoc_ky As Integer = InputBox("Nhập học kỳ" & vbCrLf & "Nhập 0 để in toàn bộ năm, nhập 1 để in HK I, nhập 2 để in HK II", "Nhập", 0)
            Dim frm As New lorlaVia_LuaChonLopHanhChinh(nam_hoc)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If frm.Tag IsNot Nothing Then
                ' A value of 1 selects the teacher code and name into Giang_vien; any other number
                ' leaves that column as an empty string.
                Dim ch As Integer = InputBox("Để hiển thị giáo viên điền 1, để trống cột giáo viên điền 0", "Nhập", 1)
                Dim pic As String = ""
                Dim dt As DataTable = CType(frm.Tag, DataTable)
                If dt.Rows.Count = 0 Then Exit Sub
                Dim dts As New Dictionary(Of String, DataTable)

                ' One query per chosen class, so each class gets its own table in the report.
                For i As Integer = 0 To dt.Rows.Count - 1
                    ' Each row's class heading adds a count of STU_DanhSach rows for that class
                    ' with Trang_thai = 0. The inner joins keep only plans whose subject is in the
                    ' class's program detail and whose class has a system and specialization row.
                    ' The left joins keep plans with no teacher or room.
                    Dim cmd As String = "" &
                        " SELECT CONCAT(b.Ten_lop,' (K',b.Khoa_hoc,' ',h.Ten_he,' ',i.Chuyen_nganh,N') - Sĩ số ',(SELECT COUNT(ID_sv) FROM STU_DanhSach WHERE ID_lop = b.ID_lop AND Trang_thai = 0) ) AS Ten_lop," &
                        " CONCAT(N'Học kỳ ',a.Hoc_ky, N' năm học ', a.Nam_hoc) AS Hoc_ky, " &
                        " e.Ky_hieu, e.Ten_mon, a.So_hoc_trinh, (a.Ly_thuyet + a.Thuc_hanh) AS Tong_tiet, a.Ly_thuyet, a.Thuc_hanh, (a.Ly_thuyet + a.Thuc_hanh) AS Gio_thuc_hanh, " &
                        " " & IIf(CInt(ch) = 1, "CONCAT(f.Ma_cb, ' - ', dbo.getName(f.Ho_ten))", "''") & " AS Giang_vien, N'KẾ HOẠCH GIẢNG DẠY NĂM " & Replace(nam_hoc, "'", "''") & "' AS Tieu_de " &
                        " FROM PLAN_KeHoachMon a JOIN " &
                        " STU_Lop b ON b.ID_lop = a.ID_lop JOIN " &
                        " PLAN_ChuongTrinhDaoTao c ON c.ID_dt = b.ID_dt JOIN " &
                        " PLAN_ChuongTrinhDaoTaoChiTiet d ON d.ID_dt = c.ID_dt AND a.ID_mon = d.ID_mon JOIN " &
                        " dmMonHoc e ON e.ID_mon = d.ID_mon LEFT JOIN " &
                        " PLAN_GiaoVien f ON a.ID_cb = f.ID_cb LEFT JOIN " &
                        " dmPhongHoc g ON a.ID_phong_hoc = g.ID_phong JOIN " &
                        " dmHe h ON h.ID_he = b.ID_he JOIN " &
                        " dmChuyenNganh i ON i.ID_chuyen_nganh = b.ID_chuyen_nganh " &
                        " WHERE a.Nam_hoc = '" & Replace(nam_hoc, "'", "''") & "' AND a.ID_lop IN (" & dt.Rows(i)("ID_lop") & ") " &
                        " AND " & IIf(hoc_ky > 0, "a.Hoc_ky = " & hoc_ky, " 1=1 ") &
                        " ORDER BY a.Hoc_ky"
                    ' Results are cached for five minutes, so a reprint within that time may show
                    ' data loaded earlier.
                    Dim dtkhmon As DataTable = Connect.SelectTable(cmd, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                    ' Keyed by the class ID as a string; a class that appears twice in the
                    ' selection would throw on Add and stop the report.
                    dts.Add(dt.Rows(i)("ID_lop"), dtkhmon)
                Next
                ' The report gets the selection table together with the per-class tables so it can
                ' match each class to its rows.
                Dim rpt As New rptKeHoachGiangDayNamHoc(dt, dts)
                PrintXtraReport(rpt)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnGroupTheoMon_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnGroupTheoMon.ItemClick
        Try
            ' Clearing first leaves Ky_hieu as the only group column instead of nesting it under a
            ' previous grouping.
            grvDanhSach.ClearGrouping()
            grvDanhSach.Columns("Ky_hieu").Group()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnGroupTheoLop_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnGroupTheoLop.ItemClick
        Try
            grvDanhSach.ClearGrouping()
            grvDanhSach.Columns("Ten_lop").Group()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds a teaching-progress report per chosen department. It merges plans that share a
    ''' subject, class and identical weekly hours into one row and counts them in So_lop.
    ''' </summary>
    Private Sub barKeHoachGiangDayBoMon_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barKeHoachGiangDayBoMon.ItemClick
        Try
            ' The report needs the registration period because the week list below is loaded by
            ' it; without one nothing is queried.
            If mKy_dang_ky = Nothing Then
                Thongbao("Vui lòng chọn đợt học tín chỉ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim frm As New lorlaVia_LuaChonBoMon()
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If frm.Tag IsNot Nothing Then
                Dim pic As String = ""
                Dim dtBoMon As DataTable = CType(frm.Tag, DataTable)
                If dtBoMon.Rows.Count = 0 Then Exit Sub
                Dim dts As New Dictionary(Of String, DataTable)
                Dim dtKeHoachTuan As New DataTable
                Dim arrKhMonChiTiet(2) As SqlParameter
                arrKhMonChiTiet(0) = New SqlParameter("@Hoc_ky", mHoc_ky)
                arrKhMonChiTiet(1) = New SqlParameter("@Nam_hoc", mNam_hoc)
                arrKhMonChiTiet(2) = New SqlParameter("@Ky_dang_ky", mKy_dang_ky)
                ' The week list is loaded once and shared by all departments; each of its
                ' ID_kh_tuan values becomes a column named T_ followed by that ID.
                dtKeHoachTuan = Connect.SelectTableSP("PLan_KeHoachTuan_loadByHocKyNamHoc", arrKhMonChiTiet, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                For i As Integer = 0 To dtBoMon.Rows.Count - 1
                    Dim id_bm As Integer = dtBoMon.Rows(i)("ID_bm")
                    Dim tieu_de_bo_mon As String = dtBoMon.Rows(i)("Bo_mon")

                    'get Kế hoạch môn chi tiết
                    Dim dtKhMonChiTiet As New DataTable
                    Dim arrKeHoachMonChiTiet(2) As SqlParameter
                    arrKeHoachMonChiTiet(0) = New SqlParameter("@Hoc_ky", mHoc_ky)
                    arrKeHoachMonChiTiet(1) = New SqlParameter("@Nam_hoc", mNam_hoc)
                    arrKeHoachMonChiTiet(2) = New SqlParameter("@ID_bm", id_bm)
                    ' Per-week hours of every plan of this department, looked up below by
                    ' ID_kh_mon and ID_kh_tuan.
                    dtKhMonChiTiet = Connect.SelectTableSP("PLAN_KeHoachMonChiTiet_LoadByBoMon", arrKeHoachMonChiTiet, False, CacheConnect.CacheExpiryTime.FiveMinutes)

                    'get Kế hoạch môn
                    Dim dtKhMon As New DataTable
                    Dim arrKeHoachMon(2) As SqlParameter
                    arrKeHoachMon(0) = New SqlParameter("@Hoc_ky", mHoc_ky)
                    arrKeHoachMon(1) = New SqlParameter("@Nam_hoc", mNam_hoc)
                    arrKeHoachMon(2) = New SqlParameter("@ID_bm", id_bm)
                    ' One row per plan of this department; each becomes a report row or is merged
                    ' into one.
                    dtKhMon = Connect.SelectTableSP("PLAN_KeHoachMon_LoadByBoMon", arrKeHoachMon, False, CacheConnect.CacheExpiryTime.FiveMinutes)

                    ' Every column is String, so the Select filters below compare quoted text
                    ' values, including the week hours.
                    Dim dtKeHoachGiangDay As New DataTable
                    dtKeHoachGiangDay.Columns.Add("Khoa_hoc", GetType(String))
                    dtKeHoachGiangDay.Columns.Add("Ten_mon", GetType(String))
                    dtKeHoachGiangDay.Columns.Add("ID_mon", GetType(String))
                    dtKeHoachGiangDay.Columns.Add("ID_lop", GetType(String))
                    dtKeHoachGiangDay.Columns.Add("ID_chuyen_nganh", GetType(String))
                    dtKeHoachGiangDay.Columns.Add("Chuyen_nganh", GetType(String))
                    dtKeHoachGiangDay.Columns.Add("ID_kh_mon", GetType(String))
                    dtKeHoachGiangDay.Columns.Add("Ky_hieu", GetType(String))
                    dtKeHoachGiangDay.Columns.Add("Tin_chi", GetType(String))
                    dtKeHoachGiangDay.Columns.Add("Tong_tiet", GetType(String))
                    dtKeHoachGiangDay.Columns.Add("So_lop", GetType(String))
                    dtKeHoachGiangDay.Columns.Add("Ten_lop", GetType(String))
                    dtKeHoachGiangDay.Columns.Add("Ten_lop_ghep", GetType(String))
                    dtKeHoachGiangDay.Columns.Add("Si_so", GetType(String))
                    dtKeHoachGiangDay.Columns.Add("Ma_cb", GetType(String))
                    dtKeHoachGiangDay.Columns.Add("Ho_ten", GetType(String))
                    dtKeHoachGiangDay.Columns.Add("So_phong", GetType(String))
                    dtKeHoachGiangDay.Columns.Add("Tieu_de_hoc_ky", GetType(String))
                    dtKeHoachGiangDay.Columns.Add("Tieu_de_bo_mon", GetType(String))
                    dtKeHoachGiangDay.Columns.Add("Co_so", GetType(String))
                    dtKeHoachGiangDay.Columns.Add("Ca_hoc", GetType(String))

                    For j As Integer = 0 To dtKeHoachTuan.Rows.Count - 1
                        ' Week columns are added without a type and so also hold strings.
                        dtKeHoachGiangDay.Columns.Add("T_" & dtKeHoachTuan.Rows(j)("ID_kh_tuan").ToString())
                    Next
                    For Each dtKhMonOne As DataRow In dtKhMon.Rows
                        Dim id_kh_mon As Integer = dtKhMonOne("ID_kh_mon")
                        ' Looks for any row already built for the same subject and class, whatever
                        ' its weekly hours.
                        Dim rowKqs As DataRow() = dtKeHoachGiangDay.Select("ID_mon='" & dtKhMonOne("ID_mon").ToString() & "' AND ID_lop='" & dtKhMonOne("ID_lop") & "'")
                        Dim KqRow As DataRow
                        If rowKqs.Length = 0 Then
                            KqRow = dtKeHoachGiangDay.NewRow()
                            KqRow("Khoa_hoc") = dtKhMonOne("Khoa_hoc")
                            KqRow("Ten_mon") = dtKhMonOne("Ten_mon")
                            KqRow("ID_mon") = dtKhMonOne("ID_mon")
                            KqRow("ID_chuyen_nganh") = dtKhMonOne("ID_chuyen_nganh")
                            KqRow("Chuyen_nganh") = dtKhMonOne("Chuyen_nganh")
                            KqRow("ID_lop") = dtKhMonOne("ID_lop")
                            KqRow("ID_kh_mon") = dtKhMonOne("ID_kh_mon")
                            KqRow("Ky_hieu") = dtKhMonOne("Ky_hieu")
                            KqRow("Tin_chi") = dtKhMonOne("Tin_chi")
                            KqRow("Tong_tiet") = dtKhMonOne("Tong_tiet")
                            ' So_lop starts at 1 and counts the plans merged into this row.
                            KqRow("So_lop") = 1
                            KqRow("Ten_lop") = dtKhMonOne("Ten_lop")
                            KqRow("Si_so") = dtKhMonOne("Si_so")
                            KqRow("Ma_cb") = dtKhMonOne("Ma_cb")
                            KqRow("Ho_ten") = dtKhMonOne("Ho_ten")
                            KqRow("So_phong") = dtKhMonOne("So_phong")
                            KqRow("Tieu_de_hoc_ky") = "KẾ HOẠCH ĐÀO TẠO HỌC KỲ " & mHoc_ky & " NĂM HỌC " & mNam_hoc
                            KqRow("Tieu_de_bo_mon") = "BỘ MÔN: " & tieu_de_bo_mon.ToUpper()
                            KqRow("Co_so") = dtKhMonOne("Ma_co_so")
                            KqRow("Ca_hoc") = dtKhMonOne("Ca_hoc")
                            ' Ten_lop_ghep is filled only when the procedure returns that column;
                            ' otherwise it stays null.
                            If (dtKhMon.Columns().Contains("Ten_lop_ghep")) Then
                                KqRow("Ten_lop_ghep") = dtKhMonOne("Ten_lop_ghep")
                            End If
                        Else
                            ' When a row for this subject and class already exists, this plan starts
                            ' from a copy of it with its own plan, teacher, room and session and
                            ' empty week cells.
                            KqRow = dtKeHoachGiangDay.NewRow()
                            KqRow.ItemArray = rowKqs(0).ItemArray
                            For j As Integer = 0 To dtKeHoachTuan.Rows.Count - 1
                                KqRow("T_" & dtKeHoachTuan.Rows(j)("ID_kh_tuan").ToString()) = DBNull.Value
                            Next
                            For Each c As String In {"ID_kh_mon", "Tong_tiet", "Ma_cb", "Ho_ten", "So_phong", "Ca_hoc"}
                                KqRow(c) = dtKhMonOne(c)
                            Next
                            KqRow("Co_so") = dtKhMonOne("Ma_co_so")
                            KqRow("So_lop") = 1
                        End If
                        ' The filter starts from the subject and class key; the loop below adds
                        ' one condition per week.
                        Dim strFind As String = "ID_mon='" & dtKhMonOne("ID_mon").ToString() & "' AND ID_lop='" & dtKhMonOne("ID_lop").ToString() & "'"

                        For k As Integer = 0 To dtKeHoachTuan.Rows.Count - 1
                            ' The week ID is converted from its text form to Integer so it matches
                            ' the column names and the detail filter.
                            Dim id_kh_tuan As Integer = dtKeHoachTuan.Rows(k)("ID_kh_tuan").ToString()
                            Dim rowKhTuans As DataRow() = dtKhMonChiTiet.Select("ID_kh_mon='" & id_kh_mon & "' AND ID_kh_tuan='" & id_kh_tuan & "'")
                            For l As Integer = 0 To rowKhTuans.Length - 1
                                ' Example: a plan with 4 hours in week 5 sets T_5 to "4" and adds
                                ' " AND T_5 ='4'". If several detail rows share a plan and week,
                                ' the cell keeps the last value, but each value adds a condition.
                                KqRow("T_" & id_kh_tuan.ToString()) = rowKhTuans(l)("Tong_tiet").ToString()
                                strFind = strFind & " AND T_" + id_kh_tuan.ToString() + " ='" & rowKhTuans(l)("Tong_tiet").ToString() + "'"
                            Next
                            ' A week with no hours for this plan requires that week to be empty in
                            ' the matching row as well.
                            If rowKhTuans.Length = 0 Then strFind = strFind & " AND T_" & id_kh_tuan.ToString() & " IS NULL"
                        Next
                        ' strFind requires the same subject, class and every week value of this
                        ' plan, and no hours in its other weeks, so for an existing key it matches
                        ' rows holding those week values; only then is So_lop incremented.
                        Dim rowKtras As DataRow() = dtKeHoachGiangDay.Select(strFind)
                        ' A new row is added only here, after its week columns are filled; a plan
                        ' of an existing key that matches no row is added as its own row.
                        If rowKqs.Length = 0 OrElse rowKtras.Length = 0 Then
                            dtKeHoachGiangDay.Rows.Add(KqRow)
                        Else
                            If rowKtras.Length > 0 Then
                                With rowKtras(0)
                                    ' So_lop holds text, so "1" is added to numerically and stored
                                    ' back as "2".
                                    .Item("So_lop") += 1
                                End With
                            End If
                        End If
                    Next
                    ' Keyed by the department ID as a string; a department chosen twice would
                    ' throw on Add and end the report through the catch.
                    dts.Add(dtBoMon.Rows(i)("ID_bm"), dtKeHoachGiangDay)
                Next
                ' The report gets the chosen departments, their tables and the shared week list
                ' used for the T_ columns.
                Dim rpt As New rptTienDoDaoTao_TheoBoMon(dtBoMon, dts, dtKeHoachTuan)
                PrintXtraReport(rpt)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
