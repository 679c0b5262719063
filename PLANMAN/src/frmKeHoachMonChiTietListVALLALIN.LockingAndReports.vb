' Lets the user lock and unlock subject plans, regroup the grid, and print two reports. Locking
' and unlocking follow the same path: the grid's table is copied into a selection dialog, the
' chosen rows come back through the dialog's Tag, each plan's Lock flag is written and logged, and
' then mkhMonCT is rebuilt from mHoc_ky, mNam_hoc and mdsID_lops before HienThiKeHoach redraws the
' grid. The yearly teaching report runs one query per chosen class and gives the report a
' dictionary keyed by class ID. The department report loads the week list once. For each
' department it turns plan and detail rows into one table with a T_ column per week, and plans
' with the same week pattern share one row.
Imports System.Net.Http
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports System.Linq
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports ESS.Reports
Imports ESSConnect
Imports ESSConnect.Extensions

Partial Public Class frmKeHoachMonChiTietListVALLALIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks for confirmation, lets the user choose plans from the grid's current rows, and sets
    ''' Lock = 1 on each chosen ID_kh_mon.
    ''' </summary>
    Private Sub btnKhoa_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKhoa.ItemClick
        Try
            If MessageBox.Show("Các tiến độ các môn sau khi được kéo, hãy lưu lại. Nếu bạn không chỉnh sửa hoặc không cho ai khác chỉnh sửa nó nữa, hãy khóa lại. Sau khi khóa sẽ không thể thay đổi cho đến khi được mở lại", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' The dialog gets a copy of the table, so anything it does to its rows does not
                ' reach the grid's bound source.
                Dim dt As DataTable = CType(grcDanhSach.DataSource, DataTable).Copy()
                Dim frmChon As lorlaVia_LuaChonLopMonHanhChinh = New lorlaVia_LuaChonLopMonHanhChinh(dt)
                frmChon.StartPosition = FormStartPosition.CenterScreen
                frmChon.ShowDialog()
                ' The dialog returns its result only through Tag. Nothing means it was closed
                ' without a choice, so no plan is locked and the grid is not reloaded.
                If frmChon.Tag IsNot Nothing Then
                    Dim dt1 As DataTable = CType(frmChon.Tag, DataTable)
                    ' An empty selection ends here, with no refresh and no message.
                    If dt1.Rows.Count = 0 Then
                        Exit Sub
                    End If

                    For dong = 0 To dt1.Rows.Count - 1
                        Dim ID_kh_mon As Integer = dt1.Rows(dong)("ID_kh_mon")
                        ' Each selected plan is locked by its own statement, and each one is
                        ' logged. If one fails, the plans before it stay locked, the grid is not
                        ' reloaded, and the error is shown.
                        Connect.Execute("UPDATE PLAN_KeHoachMon SET Lock = 1 WHERE ID_kh_mon = " & ID_kh_mon)
                        SaveLog(733, LoaiSuKien.Sua, gobjUser.UserName & " khóa lớp " & dt1.Rows(dong)("Ten_lop") & " môn " & dt1.Rows(dong)("Ten_mon"))
                    Next
                    ' The business object is rebuilt with the same semester, year and class list
                    ' so that HienThiKeHoach reads the lock flags just written.
                    mkhMonCT = New ESS.Bussines.KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)
                    HienThiKeHoach()
                    Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnMoKhoa_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnMoKhoa.ItemClick
        Try
            ' Only the three listed user names may unlock. The name is lower-cased before the
            ' comparison, so letter case does not matter, but the whole name must match.
            If "supportuser,admin,adminschool".Split(",").Contains(gobjUser.UserName.ToLower()) = False Then
                MessageBox.Show("Bạn không có quyền mở khóa", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If MessageBox.Show("Xác nhận mở khóa", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Dim dt As DataTable = CType(grcDanhSach.DataSource, DataTable).Copy()
                Dim frmChon As lorlaVia_LuaChonLopMonHanhChinh = New lorlaVia_LuaChonLopMonHanhChinh(dt)
                frmChon.StartPosition = FormStartPosition.CenterScreen
                frmChon.ShowDialog()
                If frmChon.Tag IsNot Nothing Then
                    Dim dt1 As DataTable = CType(frmChon.Tag, DataTable)
                    If dt1.Rows.Count = 0 Then
                        Exit Sub
                    End If

                    ' This loop mirrors the lock loop with Lock = 0. A failure partway also leaves
                    ' the earlier plans unlocked, skips the reload and shows the error.
                    For dong = 0 To dt1.Rows.Count - 1
                        Dim ID_kh_mon As Integer = dt1.Rows(dong)("ID_kh_mon")
                        Connect.Execute("UPDATE PLAN_KeHoachMon SET Lock = 0 WHERE ID_kh_mon = " & ID_kh_mon)
                        SaveLog(733, LoaiSuKien.Sua, gobjUser.UserName & " mở khóa lớp " & dt1.Rows(dong)("Ten_lop") & " môn " & dt1.Rows(dong)("Ten_mon"))
                    Next
                    mkhMonCT = New ESS.Bussines.KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)
                    HienThiKeHoach()
                    Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the yearly teaching plan for classes chosen in a dialog that is filtered by the year
    ''' the user types in.
    ''' </summary>
    Private Sub btnKeHoachGiangDayNam_Click(sender As Object, e As EventArgs) Handles btnKeHoachGiangDayNam.Click
        Try
            ' The default text is the current year and the next one joined by a dash. Single
            ' quotes in the typed year are doubled wherever it is placed into the SQL text.
            Dim Nam_hoc As String = InputBox("Nhập năm học", "Nhập", DateTime.Now.Year & "-" & (DateTime.Now.Year + 1))
            ' The InputBox text is converted to Integer. Cancel or non-numeric input throws and
            ' ends the handler with a message. Any value of 0 or less prints the whole year.
            Dim Hoc_ky As Integer = InputBox("Nhập học kỳ" + vbNewLine + "Nhập 0 để in toàn bộ năm, nhập 1 để in HK I, nhập 2 để in HK II", "Nhập", 0)
            Dim frmChon As lorlaVia_LuaChonLopHanhChinh = New lorlaVia_LuaChonLopHanhChinh(Nam_hoc)
            frmChon.StartPosition = FormStartPosition.CenterScreen
            frmChon.ShowDialog()
            ' If the class dialog sets no Tag, nothing is queried or printed.
            If frmChon.Tag IsNot Nothing Then
                ' 1 fills the teacher column with code and name. Any other number gives an empty
                ' column. Non-numeric input or Cancel throws and ends in the error message.
                Dim Benh_an As Integer = InputBox("Để hiển thị giáo viên điền 1, để trống cột giáo viên điền 0", "Nhập", 1)
                Dim Giao_vien As String = ""
                Dim dt_lops As DataTable = CType(frmChon.Tag, DataTable)
                If dt_lops.Rows.Count = 0 Then
                    Exit Sub
                End If
                ' The dictionary is keyed by each class's ID_lop and filled in the selection's
                ' order. If a class ID appeared twice, Add would throw and no report would be
                ' printed.
                Dim dic As New Dictionary(Of String, DataTable)
                For dong = 0 To dt_lops.Rows.Count - 1
                    ' One row per plan of this class in the year. The class label includes the
                    ' count of students with Trang_thai = 0. Tong_tiet and Gio_thuc_hanh both hold
                    ' theory plus practice periods. With Hoc_ky = 2 the filter becomes "a.Hoc_ky =
                    ' 2", and with 0 it becomes "1=1". Plans without a teacher or room are still
                    ' kept because of the LEFT JOINs.
                    Dim sSQL As String = " SELECT CONCAT(b.Ten_lop,' (K',b.Khoa_hoc,' ',h.Ten_he,' ',i.Chuyen_nganh,N') - Sĩ số ',(SELECT COUNT(ID_sv) FROM STU_DanhSach WHERE ID_lop = b.ID_lop AND Trang_thai = 0) ) AS Ten_lop, CONCAT(N'Học kỳ ',a.Hoc_ky, N' năm học ', a.Nam_hoc) AS Hoc_ky,  e.Ky_hieu, e.Ten_mon, a.So_hoc_trinh, (a.Ly_thuyet + a.Thuc_hanh) AS Tong_tiet, a.Ly_thuyet, a.Thuc_hanh, (a.Ly_thuyet + a.Thuc_hanh) AS Gio_thuc_hanh, " & _
                                  " " & IIf(Benh_an = 1, "CONCAT(f.Ma_cb, ' - ', dbo.getName(f.Ho_ten))", "''") & " AS Giang_vien, N'KẾ HOẠCH GIẢNG DẠY NĂM " & Nam_hoc.Replace("'", "''") & "' AS Tieu_de " & _
                                  " FROM PLAN_KeHoachMon a JOIN " & _
                                  " STU_Lop b ON b.ID_lop = a.ID_lop JOIN " & _
                                  " PLAN_ChuongTrinhDaoTao c ON c.ID_dt = b.ID_dt JOIN " & _
                                  " PLAN_ChuongTrinhDaoTaoChiTiet d ON d.ID_dt = c.ID_dt AND a.ID_mon = d.ID_mon JOIN " & _
                                  " dmMonHoc e ON e.ID_mon = d.ID_mon LEFT JOIN " & _
                                  " PLAN_GiaoVien f ON a.ID_cb = f.ID_cb LEFT JOIN " & _
                                  " dmPhongHoc g ON a.ID_phong_hoc = g.ID_phong JOIN " & _
                                  " dmHe h ON h.ID_he = b.ID_he JOIN " & _
                                  " dmChuyenNganh i ON i.ID_chuyen_nganh = b.ID_chuyen_nganh " & _
                                  " WHERE a.Nam_hoc = '" & Nam_hoc.Replace("'", "''") & "' AND a.ID_lop IN (" & dt_lops.Rows(dong)("ID_lop") & ") " & _
                                  " AND " & IIf(Hoc_ky > 0, "a.Hoc_ky = " & Hoc_ky, " 1=1 ") & _
                                  " ORDER BY a.Hoc_ky"
                    Dim dt As DataTable = Connect.SelectTable(sSQL)
                    dic.Add(dt_lops.Rows(dong)("ID_lop"), dt)
                Next
                ' The report receives the chosen classes and, for each one, its own result table.
                Dim rpt As New rptKeHoachGiangDayNamHoc(dt_lops, dic)
                PrintXtraReport(rpt)


            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Existing grouping is cleared first, so the grid is grouped by subject code alone. Any error
    ''' is ignored and the grid may keep its earlier state.
    ''' </summary>
    Private Sub btnGroupTheoMon_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnGroupTheoMon.ItemClick
        Try
            grvDanhSach.ClearGrouping()
            grvDanhSach.Columns("Ky_hieu").Group()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same as grouping by subject, but by class name.
    ''' </summary>
    Private Sub btnGroupTheoLop_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnGroupTheoLop.ItemClick
        Try
            grvDanhSach.ClearGrouping()
            grvDanhSach.Columns("Ten_lop").Group()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Builds a weekly training schedule per chosen department. It needs a registration period
    ''' (Ky_dang_ky) to be set first.
    ''' </summary>
    Private Sub btnKeHoachGiangDayBoMon_Click(sender As Object, e As EventArgs) Handles btnKeHoachGiangDayBoMon.Click
        Try
            If Ky_dang_ky = 0 Then
                Thongbao("Vui lòng chọn đợt học tín chỉ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim frmChonBoMon = New lorlaVia_LuaChonBoMon
            frmChonBoMon.StartPosition = FormStartPosition.CenterScreen
            frmChonBoMon.ShowDialog()
            If frmChonBoMon.Tag IsNot Nothing Then
                Dim Giao_vien As String = ""
                Dim dtBoMon As DataTable = CType(frmChonBoMon.Tag, DataTable)
                If dtBoMon.Rows.Count = 0 Then
                    Exit Sub
                End If
                Dim dicTienDo As New Dictionary(Of String, DataTable)
                Dim dtTuan As New DataTable
                ' The array is declared with upper bound 2, so it holds the three parameters.
                Dim spars(2) As SqlClient.SqlParameter
                spars(0) = New SqlClient.SqlParameter("@Hoc_ky", mHoc_ky)
                spars(1) = New SqlClient.SqlParameter("@Nam_hoc", mNam_hoc)
                spars(2) = New SqlClient.SqlParameter("@Ky_dang_ky", Ky_dang_ky)
                ' The week list depends only on semester, year and period. It is loaded once and
                ' shared by every department's table and by the report.
                dtTuan = Connect.SelectTableSP("PLan_KeHoachTuan_loadByHocKyNamHoc", spars)
                For dong = 0 To dtBoMon.Rows.Count - 1
                    Dim ID_bm As Integer = dtBoMon.Rows(dong)("ID_bm")
                    Dim bomon As String = dtBoMon.Rows(dong)("Bo_mon")
                    Dim dtCT As New DataTable
                    Dim spars1(2) As SqlClient.SqlParameter
                    spars1(0) = New SqlClient.SqlParameter("@Hoc_ky", mHoc_ky)
                    spars1(1) = New SqlClient.SqlParameter("@Nam_hoc", mNam_hoc)
                    spars1(2) = New SqlClient.SqlParameter("@ID_bm", ID_bm)
                    ' Per-week detail rows for this department. Below they are matched to a plan
                    ' by ID_kh_mon and ID_kh_tuan.
                    dtCT = Connect.SelectTableSP("PLAN_KeHoachMonChiTiet_LoadByBoMon", spars1)

                    Dim dtKH As New DataTable
                    Dim spars2(2) As SqlClient.SqlParameter
                    spars2(0) = New SqlClient.SqlParameter("@Hoc_ky", mHoc_ky)
                    spars2(1) = New SqlClient.SqlParameter("@Nam_hoc", mNam_hoc)
                    spars2(2) = New SqlClient.SqlParameter("@ID_bm", ID_bm)
                    ' The department's plan rows. Each one becomes a new report row or raises
                    ' So_lop on a matching row.
                    dtKH = Connect.SelectTableSP("PLAN_KeHoachMon_LoadByBoMon", spars2)

                    ' Every column is a string, so the Select filters below compare quoted text
                    ' values.
                    Dim dtTienDo As New DataTable
                    dtTienDo.Columns.Add("Khoa_hoc", GetType(String))
                    dtTienDo.Columns.Add("Ten_mon", GetType(String))
                    dtTienDo.Columns.Add("ID_mon", GetType(String))
                    dtTienDo.Columns.Add("ID_lop", GetType(String))
                    dtTienDo.Columns.Add("ID_chuyen_nganh", GetType(String))
                    dtTienDo.Columns.Add("Chuyen_nganh", GetType(String))
                    dtTienDo.Columns.Add("ID_kh_mon", GetType(String))
                    dtTienDo.Columns.Add("Ky_hieu", GetType(String))
                    dtTienDo.Columns.Add("Tin_chi", GetType(String))
                    dtTienDo.Columns.Add("Tong_tiet", GetType(String))
                    dtTienDo.Columns.Add("So_lop", GetType(String))
                    dtTienDo.Columns.Add("Ten_lop", GetType(String))
                    dtTienDo.Columns.Add("Si_so", GetType(String))
                    dtTienDo.Columns.Add("Ma_cb", GetType(String))
                    dtTienDo.Columns.Add("Ho_ten", GetType(String))
                    dtTienDo.Columns.Add("So_phong", GetType(String))
                    dtTienDo.Columns.Add("Tieu_de_hoc_ky", GetType(String))
                    dtTienDo.Columns.Add("Tieu_de_bo_mon", GetType(String))
                    dtTienDo.Columns.Add("Co_so", GetType(String))
                    dtTienDo.Columns.Add("Ca_hoc", GetType(String))
                    For index = 0 To dtTuan.Rows.Count - 1
                        ' One column per week, named "T_" plus its ID_kh_tuan, in the order of the
                        ' week list.
                        dtTienDo.Columns.Add("T_" & dtTuan.Rows(index)("ID_kh_tuan").ToString)
                    Next
                    For Each kenh_chitiet As DataRow In dtKH.Rows

                        Dim id As Integer = kenh_chitiet("ID_kh_mon")
                        ' A report row is identified by subject and class. Later plans for the
                        ' same pair start from a copy of the first row with its own plan, teacher,
                        ' room and session and empty week cells.
                        Dim drMonLop = dtTienDo.Select("ID_mon='" & kenh_chitiet("ID_mon").ToString & "' AND ID_lop='" & kenh_chitiet("ID_lop") & "'")
                        Dim dr As DataRow
                        If drMonLop.Length = 0 Then

                            dr = dtTienDo.NewRow
                            dr("Khoa_hoc") = kenh_chitiet("Khoa_hoc")
                            dr("Ten_mon") = kenh_chitiet("Ten_mon")
                            dr("ID_mon") = kenh_chitiet("ID_mon")
                            dr("ID_chuyen_nganh") = kenh_chitiet("ID_chuyen_nganh")
                            dr("Chuyen_nganh") = kenh_chitiet("Chuyen_nganh")
                            dr("ID_lop") = kenh_chitiet("ID_lop")
                            dr("ID_kh_mon") = kenh_chitiet("ID_kh_mon")
                            dr("Ky_hieu") = kenh_chitiet("Ky_hieu")
                            dr("Tin_chi") = kenh_chitiet("Tin_chi")
                            dr("Tong_tiet") = kenh_chitiet("Tong_tiet")
                            ' So_lop starts at 1 for the plan that creates the row and is raised
                            ' below, when a later plan of the same pair matches the row's weeks.
                            dr("So_lop") = 1
                            dr("Ten_lop") = kenh_chitiet("Ten_lop")
                            dr("Si_so") = kenh_chitiet("Si_so")
                            dr("Ma_cb") = kenh_chitiet("Ma_cb")
                            dr("Ho_ten") = kenh_chitiet("Ho_ten")
                            dr("So_phong") = kenh_chitiet("So_phong")
                            ' Both titles are repeated on every row so the report can read them
                            ' from its data.
                            dr("Tieu_de_hoc_ky") = "KẾ HOẠCH ĐÀO TẠO HỌC KỲ " & mHoc_ky & " NĂM HỌC " & mNam_hoc
                            dr("Tieu_de_bo_mon") = "BỘ MÔN: " & bomon.ToUpper
                            dr("Co_so") = kenh_chitiet("Ma_co_so")
                            dr("Ca_hoc") = kenh_chitiet("Ca_hoc")
                        Else
                            dr = dtTienDo.NewRow
                            dr.ItemArray = drMonLop(0).ItemArray
                            For index = 0 To dtTuan.Rows.Count - 1
                                dr("T_" & dtTuan.Rows(index)("ID_kh_tuan").ToString) = DBNull.Value
                            Next
                            For Each c As String In {"ID_kh_mon", "Tong_tiet", "Ma_cb", "Ho_ten", "So_phong", "Ca_hoc"}
                                dr(c) = kenh_chitiet(c)
                            Next
                            dr("Co_so") = kenh_chitiet("Ma_co_so")
                            dr("So_lop") = 1
                        End If

                        ' The filter starts with subject and class. Each week that has detail rows
                        ' adds its period count, e.g. "... AND T_12 ='4'"; other weeks must be empty.
                        Dim where As String = "ID_mon='" & kenh_chitiet("ID_mon").ToString & "' AND ID_lop='" & kenh_chitiet("ID_lop").ToString & "'"
                        For i = 0 To dtTuan.Rows.Count - 1
                            ' The week ID is converted to Integer through its string form, so it
                            ' must be numeric.
                            Dim ID_kh_tuan As Integer = dtTuan.Rows.Item(i)("ID_kh_tuan").ToString
                            ' The detail rows for this plan in this week.
                            Dim drTuan = dtCT.Select("ID_kh_mon='" & id & "' AND ID_kh_tuan='" & ID_kh_tuan & "'")
                            For x = 0 To drTuan.Length - 1
                                ' When a week has several detail rows, the cell keeps the last
                                ' one, but the filter contains all of them.
                                dr("T_" & ID_kh_tuan.ToString) = drTuan(x)("Tong_tiet").ToString
                                where &= " AND T_" & ID_kh_tuan.ToString & " ='" & drTuan(x)("Tong_tiet").ToString & "'"
                            Next
                            If drTuan.Length = 0 Then
                                where &= " AND T_" & ID_kh_tuan.ToString & " IS NULL"
                            End If
                        Next
                        ' dr has not been added yet, so this search only sees rows already in the
                        ' table and never matches the row being built. Example: two plans for the
                        ' same subject and class, each with week 12 = "4" and all other weeks
                        ' empty. The second finds the first, which goes to So_lop = 2, and the
                        ' second row is dropped.
                        Dim dr1 = dtTienDo.Select(where)
                        ' A new pair adds its row. An existing pair raises So_lop on the first row
                        ' whose subject, class and filtered weeks match, or else adds its own row.
                        If drMonLop.Length = 0 OrElse dr1.Length = 0 Then
                            ' When the pair is new, the filter can still match nothing. Either way
                            ' the built row is added, with So_lop 1.
                            dtTienDo.Rows.Add(dr)
                        Else
                            If dr1.Length > 0 Then
                                dr1(0)("So_lop") += 1
                            End If
                        End If
                    Next
                    ' Each department's table is keyed by its ID_bm. A repeated department in the
                    ' selection would make Add throw and stop the report.
                    dicTienDo.Add(dtBoMon.Rows(dong)("ID_bm"), dtTienDo)
                Next
                ' The report gets the departments, their schedule tables and the shared week list,
                ' which names the T_ columns.
                Dim rpt As New rptTienDoDaoTao_TheoBoMon(dtBoMon, dicTienDo, dtTuan)
                PrintXtraReport(rpt)


            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
