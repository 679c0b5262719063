' Builds a forecast of how many students will need each subject in a chosen semester and year, and
' handles the other form events. The statistics button loads one row per subject from the business
' layer and adds derived count columns to it. For each row it then runs three queries: credit
' classes already opened, homeroom classes whose curriculum contains the subject, and assigned
' lecturers. Next it lays out a second table with one column group per cohort in the chosen range,
' fills it in one of two ways chosen by a checkbox, and displays it. The shared Loader flag keeps
' combo change events from reacting while combos are being refilled. Changing the display options
' clears the grid, so the statistics must be run again.
Imports System.Data
Imports ESSConnect

Partial Public Class lorlaVia_ThongKe_SoLieu_DuBao
    Inherits System.Windows.Forms.Form

    Private Sub cmdThongKe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdThongKe.Click
        Try
            ' Or evaluates all three tests. The system, from-cohort and to-cohort are all
            ' required, and the semester and year are read later.
            If cmbID_he.Text.Trim = "" Or cmbTu_khoa.Text = "" Or cmbDen_khoa.Text = "" Then
                Thongbao("Phải chọn hệ đào tạo, từ khóa, đến khóa học !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Loader is False only while cmbID_he_SelectedIndexChanged refills cmbID_khoa. When it
            ' is False the click does nothing and shows no message.
            If Loader = True Then
                If cmbDot_dang_ky.Text = "" Then
                    Thongbao("Hãy chọn đợt thống kê theo kỳ !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                ' The chosen registration round is stored before DocThamSo runs. The semester and
                ' year used in the class query below come straight from their combos.
                mKy_dang_ky = cmbDot_dang_ky.SelectedValue
                DocThamSo()
                Dim p As New ESS.Bussines.ThongKeSoLieuDuBao_Bussines
                If cmbID_chuyen_nganh.Text <> "" Then
                    ' When a major is selected, the major-specific query is used. Otherwise the
                    ' whole system is counted across the cohort range.
                    mdtThongKe = p.ThongKeSoLieuDuBao_ChuyenNganh(cmbID_he.SelectedValue, cmbTu_khoa.Text, cmbDen_khoa.Text, cmbID_chuyen_nganh.SelectedValue)
                Else
                    mdtThongKe = p.ThongKeSoLieuDuBao(cmbID_he.SelectedValue, cmbTu_khoa.Text, cmbDen_khoa.Text)
                End If
                ' The cohorts between the from and to values for the system decide which
                ' per-cohort column groups dtNew gets below.
                Dim dv_Khoahoc As DataView = clsLop.Khoa_hoc_He_TuDen_Khoa(cmbID_he.SelectedValue, cmbTu_khoa.Text, cmbDen_khoa.Text).DefaultView

                ' Derived columns are added to the table returned above. Adding a column name the
                ' table already holds would throw, and the Catch would report it.
                mdtThongKe.Columns.Add("Hoc_ky_Nam_hoc", GetType(String))
                mdtThongKe.Columns.Add("so_sv_chua_dk", GetType(Integer))
                mdtThongKe.Columns.Add("so_sv_hoc_lai", GetType(Integer))
                mdtThongKe.Columns.Add("so_sv_cai_thien", GetType(Integer))
                mdtThongKe.Columns.Add("so_sv_n2_cai_thien", GetType(Integer))
                mdtThongKe.Columns.Add("so_sv_n2_chua_dk", GetType(Integer))
                mdtThongKe.Columns.Add("so_sv_n2_hoc_lai", GetType(Integer))
                mdtThongKe.Columns.Add("Ten_ma_sohoctrinh_mon", GetType(String))
                mdtThongKe.Columns.Add("Tong_so", GetType(Integer))
                mdtThongKe.Columns.Add("So_sv_hoc_vuot", GetType(Integer))
                mdtThongKe.Columns.Add("So_lop_dukien_mo", GetType(Integer))
                mdtThongKe.Columns.Add("So_lop_tc_da_mo", GetType(Integer))
                mdtThongKe.Columns.Add("So_lop_sinh_hoat", GetType(Integer))
                mdtThongKe.Columns.Add("Ten_lop_sinh_hoat", GetType(String))
                mdtThongKe.Columns.Add("So_giang_vien", GetType(Integer))

                For i As Integer = 0 To mdtThongKe.Rows.Count - 1
                    If mdtThongKe.Rows(i)("ID_mon") = 1716 Then mdtThongKe.Rows(i)("ID_mon") = 1716
                    ' A stored count of "0" or an empty one is treated as missing, and the
                    ' curriculum count is used instead. CInt("0" & x) turns an empty or null value
                    ' into 0 and "12" into 12. A negative or non-numeric value makes CInt throw,
                    ' and the outer Catch reports it.
                    If mdtThongKe.Rows(i)("so_sv_duoc_dk").ToString = "0" Or mdtThongKe.Rows(i)("so_sv_duoc_dk").ToString = "" Then
                        ' Example: so_sv_ctdt 40 and so_sv_co_diem 12 give so_sv_chua_dk = 28
                        ' (students expected in the plan who have no grade yet).
                        mdtThongKe.Rows(i)("so_sv_chua_dk") = CInt("0" & mdtThongKe.Rows(i)("so_sv_ctdt").ToString) - CInt("0" & mdtThongKe.Rows(i)("so_sv_co_diem").ToString)
                    Else
                        mdtThongKe.Rows(i)("so_sv_chua_dk") = CInt("0" & mdtThongKe.Rows(i)("so_sv_duoc_dk").ToString) - CInt("0" & mdtThongKe.Rows(i)("so_sv_co_diem").ToString)
                    End If
                    mdtThongKe.Rows(i)("so_sv_cai_thien") = CInt("0" & mdtThongKe.Rows(i)("so_sv_caithien").ToString)
                    ' Students who are graded but have not passed need to retake the subject. For
                    ' example, 12 graded minus 9 passed gives so_sv_hoc_lai = 3.
                    mdtThongKe.Rows(i)("so_sv_hoc_lai") = CInt("0" & mdtThongKe.Rows(i)("so_sv_co_diem").ToString) - CInt("0" & mdtThongKe.Rows(i)("so_sv_dat").ToString)

                    ' The n2 columns repeat the same two formulas on the second set of source
                    ' columns.
                    If mdtThongKe.Rows(i)("so_sv_n2_duoc_dk").ToString = "0" Or mdtThongKe.Rows(i)("so_sv_n2_duoc_dk").ToString = "" Then
                        mdtThongKe.Rows(i)("so_sv_n2_chua_dk") = CInt("0" & mdtThongKe.Rows(i)("so_sv_n2_ctdt").ToString) - CInt("0" & mdtThongKe.Rows(i)("so_sv_n2_co_diem").ToString)
                    Else
                        mdtThongKe.Rows(i)("so_sv_n2_chua_dk") = CInt("0" & mdtThongKe.Rows(i)("so_sv_n2_duoc_dk").ToString) - CInt("0" & mdtThongKe.Rows(i)("so_sv_n2_co_diem").ToString)
                    End If
                    mdtThongKe.Rows(i)("so_sv_n2_hoc_lai") = CInt("0" & mdtThongKe.Rows(i)("so_sv_n2_co_diem").ToString) - CInt("0" & mdtThongKe.Rows(i)("so_sv_n2_dat").ToString)
                    ' Gives a display label such as "Ten_mon (Ky_hieu): 3 tín chỉ". Its parts are
                    ' joined with & (VB string concatenation).
                    mdtThongKe.Rows(i)("Ten_ma_sohoctrinh_mon") = mdtThongKe.Rows(i)("Ten_mon") & " (" & mdtThongKe.Rows(i)("Ky_hieu") & "): " & mdtThongKe.Rows(i)("so_hoc_trinh") & " tín chỉ"
                    ' The total adds the not-yet-registered and retake counts from both sets.
                    ' Improvement (cai_thien) counts are left out.
                    mdtThongKe.Rows(i)("Tong_so") = CInt(mdtThongKe.Rows(i)("so_sv_chua_dk").ToString) + CInt(mdtThongKe.Rows(i)("so_sv_hoc_lai").ToString) + CInt(mdtThongKe.Rows(i)("so_sv_n2_chua_dk").ToString) + CInt(mdtThongKe.Rows(i)("so_sv_n2_hoc_lai").ToString)
                    ' The early-study share is a percentage of the total, rounded up to a whole
                    ' student. For example, 10% of 25 is 2.5, and Fix gives 2 + 1 = 3. A whole
                    ' result such as 10% of 30 = 3 stays unchanged.
                    Dim mSoSV As Double = mPhanTram_HocVuot * CInt(mdtThongKe.Rows(i)("Tong_so").ToString) / 100
                    If mSoSV - Fix(mSoSV) > 0 Then mSoSV = Fix(mSoSV) + 1
                    mdtThongKe.Rows(i)("So_sv_hoc_vuot") = CInt(mSoSV.ToString)
                    ' The total is divided by the minimum class size using floating division, and
                    ' the column converts the result to an integer. Unlike the early-study count,
                    ' it is not forced upward.
                    mdtThongKe.Rows(i)("So_lop_dukien_mo") = CInt(mdtThongKe.Rows(i)("Tong_so").ToString) / mSoSinhVienMin_Lop
                    'Xu lý tìm số lớp dự kiến mở, so giảng viên dạy, so lớp đã mở (Lưu kết quả vào luôn cột trong bảng dữ liệu bên trên)  
                    Dim mID_mon_temp As Integer = CInt(mdtThongKe.Rows(i)("ID_mon"))
                    Dim sql As String
                    'Số lớp đã mở dựa trên kỳ đăng ký
                    sql = "SELECT count(*) FROM PLAN_LopTinChi_TC a " & _
                        " INNER JOIN PLAN_MonTinChi_TC b ON a.ID_mon_tc=b.ID_mon_tc " & _
                        " INNER JOIN PLAN_HocKyDangKy_TC d ON b.Ky_dang_ky=d.Ky_dang_ky" & _
                        " WHERE ID_mon =" & mID_mon_temp & " AND Hoc_ky=" & Val(cmbHoc_ky.Text) & " AND Nam_hoc='" & cmbNam_hoc.Text.Replace("'", "''") & "'"
                    mdtThongKe.Rows(i)("So_lop_tc_da_mo") = Connect.SelectTable(sql, False, CacheConnect.CacheExpiryTime.VeryLong).Rows(0)(0)
                    ' Lists the homeroom classes whose curriculum (ID_dt) includes this subject.
                    ' The subject must be on the same side of the major/non-major split as the
                    ' row: Mon_nganh "X" becomes 1, and anything else becomes 0.
                    sql = "SELECT a.ID_lop,Ten_lop FROM STU_LOP a " & _
                             " INNER JOIN PLAN_ChuongTrinhDaoTaoChiTiet b ON a.Id_dt=b.Id_dt " & _
                             " WHERE ID_mon=" & mID_mon_temp & " AND a.ID_dt=" & mdtThongKe.Rows(i)("ID_dt") & " AND Mon_nganh=" & IIf(mdtThongKe.Rows(i)("Mon_nganh") = "X", 1, 0)
                    Dim dtLopSinhHoat As DataTable = Connect.SelectTable(sql, False, CacheConnect.CacheExpiryTime.VeryLong)
                    Dim mTenLopSH As String = ""
                    ' Class names are joined with commas, with no leading comma. An empty result
                    ' leaves an empty string and a count of 0.
                    For ij As Integer = 0 To dtLopSinhHoat.Rows.Count - 1
                        If mTenLopSH.Trim = "" Then
                            mTenLopSH = dtLopSinhHoat.Rows(ij)("Ten_lop").ToString
                        Else
                            mTenLopSH += "," & dtLopSinhHoat.Rows(ij)("Ten_lop").ToString
                        End If
                    Next
                    ' Only lecturer assignments with isDelete = 0 are counted.
                    sql = "SELECT * FROM PLAN_GiaoVienMonDay WHERE isDelete = 0 AND ID_mon=" & mdtThongKe.Rows(i)("ID_mon")
                    Dim dtGiangVien As DataTable = Connect.SelectTable(sql, False, CacheConnect.CacheExpiryTime.VeryLong)
                    mdtThongKe.Rows(i)("Ten_lop_sinh_hoat") = mTenLopSH
                    mdtThongKe.Rows(i)("So_lop_sinh_hoat") = dtLopSinhHoat.Rows.Count
                    mdtThongKe.Rows(i)("So_giang_vien") = dtGiangVien.Rows.Count
                Next
                ' dtNew is the display table. It starts with fixed subject columns, then has eight
                ' columns per cohort, then the totals and class columns.
                Dim dtNew As New DataTable
                dtNew.Columns.Add("ID_mon", GetType(Integer))
                dtNew.Columns.Add("STT", GetType(Integer))
                dtNew.Columns.Add("Hoc_ky_Nam_hoc", GetType(String))
                dtNew.Columns.Add("Ky_hieu", GetType(String))
                dtNew.Columns.Add("Ten_mon", GetType(String))
                dtNew.Columns.Add("So_hoc_trinh", GetType(Double))
                For i As Integer = 0 To dv_Khoahoc.Count - 1
                    ' Each per-cohort column name is prefixed with that cohort's Khoa_hoc text.
                    ' For example, cohort K10 gives "K10_so_sv_ctdt".
                    dtNew.Columns.Add(dv_Khoahoc.Item(i).Item("Khoa_hoc").ToString & "_so_sv_ctdt", GetType(Integer))
                    dtNew.Columns.Add(dv_Khoahoc.Item(i).Item("Khoa_hoc").ToString & "_so_sv_chua_dk", GetType(Integer))
                    dtNew.Columns.Add(dv_Khoahoc.Item(i).Item("Khoa_hoc").ToString & "_so_sv_hoc_lai", GetType(Integer))
                    dtNew.Columns.Add(dv_Khoahoc.Item(i).Item("Khoa_hoc").ToString & "_so_sv_cai_thien", GetType(Integer))
                    dtNew.Columns.Add(dv_Khoahoc.Item(i).Item("Khoa_hoc").ToString & "_so_sv_n2_ctdt", GetType(Integer))
                    dtNew.Columns.Add(dv_Khoahoc.Item(i).Item("Khoa_hoc").ToString & "_so_sv_n2_chua_dk", GetType(Integer))
                    dtNew.Columns.Add(dv_Khoahoc.Item(i).Item("Khoa_hoc").ToString & "_so_sv_n2_hoc_lai", GetType(Integer))
                    dtNew.Columns.Add(dv_Khoahoc.Item(i).Item("Khoa_hoc").ToString & "so_sv_n2_cai_thien", GetType(Integer))
                    'Add theo khóa(Dư kiến dkỳ tới động nhiều khóa)
                Next
                ' These three totals are added only if missing and have no type given, so they are
                ' created as string columns.
                If Not dtNew.Columns.Contains("Tong_so_du_dk") Then dtNew.Columns.Add("Tong_so_du_dk")
                If Not dtNew.Columns.Contains("Tong_so_hoc_lai") Then dtNew.Columns.Add("Tong_so_hoc_lai")
                If Not dtNew.Columns.Contains("Tong_so_hoc_ct") Then dtNew.Columns.Add("Tong_so_hoc_ct")
                dtNew.Columns.Add("Tong_so", GetType(Integer))
                dtNew.Columns.Add("So_sv_hoc_vuot", GetType(Integer))
                dtNew.Columns.Add("So_lop_dukien_mo", GetType(Integer))
                dtNew.Columns.Add("So_lop_tc_da_mo", GetType(Integer))
                dtNew.Columns.Add("Mon_nganh", GetType(String))
                dtNew.Columns.Add("So_lop_sinh_hoat", GetType(Integer))
                dtNew.Columns.Add("Ten_lop_sinh_hoat", GetType(String))
                dtNew.Columns.Add("So_giang_vien", GetType(String))
                dtNew.Columns.Add("Ly_thuyet", GetType(Double))
                dtNew.Columns.Add("Thuc_hanh", GetType(Double))
                dtNew.Columns.Add("So_lop_tc", GetType(Integer))
                dtNew.Columns.Add("Loc_CN", GetType(String))
                dtNew.Columns.Add("ID_dt", GetType(Integer))

                ' The checkbox picks how dtNew is filled from the computed rows. Both paths are
                ' then rendered by show_data with the same cohort list.
                If chkLoai_bo_hoc_vuot.Checked = True Then
                    'Loại bỏ học vượt, đưa tổng số sinh viên đủ đk thực hiện việc mở lớp
                    Fill_data_loai_bo_hoc_vuot(dtNew, dv_Khoahoc)
                Else
                    'Nếu giữ nguyên sĩ số theo kế hoạch giảng dạy(đủ sỉ số + học vượt và trừ đi số SV đã đăng ký được)
                    Fill_data_new(dtNew, dv_Khoahoc)
                End If
                'Hàm hiển thị dữ liệu, dtNew là bảng chứa dữ liệu cần đưa vào để hiển thị
                show_data(dtNew, dv_Khoahoc)
            End If
        Catch ex As Exception
            ' Any failure in the run, including a conversion or query error partway through the
            ' rows, ends the whole run with only the exception message.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The wait cursor is reset on both paths, so an export error does not leave it showing.
    ''' </summary>
    Private Sub cmdExportExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            Cursor = Cursors.WaitCursor
            Excel_Export()
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the current grid row's subject values into the form fields. It returns False and
    ''' shows a notice when no row is current, so callers should check it before using the fields.
    ''' </summary>
    Private Function CheckSelectedGridView() As Boolean
        Dim drv As DataGridViewRow = grdViewMon.CurrentRow
        If Not drv Is Nothing Then
            mID_mon = drv.Cells("ID_mon").Value
            mSo_tin_chi = drv.Cells("So_tin_chi").Value
            mLy_thuyet = drv.Cells("Ly_thuyet").Value
            mThuc_hanh = drv.Cells("Thuc_hanh").Value
            mHe_so = drv.Cells("He_so").Value
            mSo_sv_min = drv.Cells("So_sv_min").Value
            mSo_sv_max = drv.Cells("So_sv_max").Value
            Return True
        Else
            Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
    End Function

    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged
        Try
            If Loader = True Then
                Dim clsDanhMuc As New ESS.Bussines.DanhMuc_Bussines
                Dim dtTemp As New DataTable
                ' And means the handler returns early only when all three combos are blank.
                If cmbID_he.Text.Trim = "" And cmbHoc_ky.Text.Trim = "" And cmbNam_hoc.Text.Trim = "" Then
                    Exit Sub
                End If
                ' Registration rounds come from the early-study rule table for this system. They
                ' are joined to the registration periods on semester, year and round, and labelled
                ' "Đợt n".
                Dim strsql As String = "SELECT k.Ky_dang_ky, N'Đợt '+convert(nvarchar,q.Dot_dang_ky) AS Ten_dot_dk FROM PLAN_QUYDINH_HOCSOM q JOIN PLAN_HocKyDangKy_TC k ON k.Hoc_ky = q.Hoc_ky AND k.Nam_hoc = q.Nam_hoc AND k.Dot = q.Dot_dang_ky WHERE q.ID_he=" & cmbID_he.SelectedValue & " AND q.Hoc_ky=" & Val(cmbHoc_ky.Text.Trim) & " AND q.Nam_hoc='" & cmbNam_hoc.Text.Trim.Replace("'", "''") & "'"
                dtTemp = clsDanhMuc.DanhMuc_Load(strsql)
                FillCombo(cmbDot_dang_ky, dtTemp)
                ' Loader is cleared around filling cmbID_khoa, so change events raised by that
                ' refill are ignored by handlers that check it.
                Loader = False
                Dim dv As DataView = clsLop.Khoa.DefaultView
                dv.RowFilter = IIf(cmbID_he.Text = "", "1=1 ", "ID_he=" & cmbID_he.SelectedValue)
                FillCombo(cmbID_khoa, dv.Table)
                Loader = True
                ' Khoa_hoc is selected twice, giving two identical columns for the cohort combos.
                strsql = "SELECT DISTINCT Khoa_hoc,Khoa_hoc FROM STU_LOP"
                Dim dv_cmb As DataView = clsDanhMuc.LoadDanhMuc(strsql).DefaultView
                ' Each cohort combo gets its own copy of the table, so the two are filled from
                ' separate DataTables.
                Dim dt_tuKhoa As DataTable = dv_cmb.Table.Copy
                Dim dt_DenKhoa As DataTable = dv_cmb.Table.Copy
                FillCombo(cmbTu_khoa, dt_tuKhoa)
                FillCombo(cmbDen_khoa, dt_DenKhoa)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' Loader is restored here too, so an error after it was cleared does not leave the
            ' gated handlers disabled.
            Loader = True
        End Try
    End Sub

    ''' <summary>
    ''' This handler runs for both the semester and year combos. It reloads the registration rounds
    ''' for that pair and records the pair in getGlobalHocKy and getGlobalNamHoc.
    ''' </summary>
    Private Sub cmbHoc_ky_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        Try
            If Loader = True Then
                Dim clsDanhMuc As New ESS.Bussines.DanhMuc_Bussines
                Dim dtTemp As New DataTable
                If cmbID_he.Text.Trim = "" And cmbHoc_ky.Text.Trim = "" And cmbNam_hoc.Text.Trim = "" Then
                    Exit Sub
                End If
                ' Each round is labelled "Đợt n(d/m/yyyy - d/m/yyyy)", built from the day, month
                ' and year parts of Tu_ngay and Den_ngay.
                Dim strsql As String = "SELECT Ky_dang_ky, N'Đợt '+convert(nvarchar,Dot) + '(' + convert(nvarchar,day(Tu_ngay)) +'/'+ convert(nvarchar,month(Tu_ngay)) +'/'+ convert(nvarchar,year(Tu_ngay)) +' - '  " & _
                                " + convert(nvarchar,day(Den_ngay)) +'/'+ convert(nvarchar,month(Den_ngay)) +'/'+ convert(nvarchar,year(Den_ngay)) +')' AS Ten_dot_dk " & _
                                " FROM PLAN_HocKyDangKy_TC " & _
                                " WHERE Hoc_ky=" & Val(cmbHoc_ky.Text.Trim) & " AND Nam_hoc='" & cmbNam_hoc.Text.Trim.Replace("'", "''") & "'"
                dtTemp = clsDanhMuc.DanhMuc_Load(strsql)
                FillCombo(cmbDot_dang_ky, dtTemp)
                getGlobalHocKy = cmbHoc_ky.SelectedValue
                getGlobalNamHoc = cmbNam_hoc.SelectedValue
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try


    End Sub
    ''' <summary>
    ''' Picks the view for the detail printout. With opt1 checked, rows are filtered on
    ''' Hoc_ky_Nam_hoc = 'X'. With the early-study exclusion checked, the grid's current DataView is
    ''' used. Otherwise the filter is cleared.
    ''' </summary>
    Private Sub cmdPrint_chitiet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim dv As DataView = mdtThongKe.DefaultView
            If opt1.Checked = True Then
                dv.RowFilter = "Hoc_ky_Nam_hoc='X'"
            Else
                If chkLoai_bo_hoc_vuot.Checked = True Then
                    dv = CType(grdChiTiet.DataSource, DataView)
                Else
                    dv.RowFilter = ""
                End If
            End If
            Dim strTitle1 As String = ""
            Dim strtitle2 As String = ""
            Dim strTitle3 As String = ""
            Dim strtitle4 As String = ""
            ' The heading differs between the framework-curriculum option and the
            ' all-openable-subjects option. Both include the selected semester and year.
            If opt1.Checked Then
                strTitle1 = "THỐNG KÊ DỰ BÁO SỐ LƯỢNG SINH VIÊN ĐĂNG KÝ HỌC KỲ " & cmbHoc_ky.Text & " NĂM HỌC " & cmbNam_hoc.Text & " THEO CHƯƠNG TRÌNH ĐÀO TẠO KHUNG"
            Else
                strTitle1 = "THỐNG KÊ DỰ BÁO SỐ LƯỢNG SINH VIÊN ĐĂNG KÝ CỦA TẤT CẢ CÁC HỌC PHẦN CÓ THỂ MỞ TRONG HỌC KỲ " & cmbHoc_ky.Text & " NĂM HỌC " & cmbNam_hoc.Text & " THEO CHƯƠNG TRÌNH ĐÀO TẠO KHUNG"
            End If
            strtitle2 = "Thời gian thống kê: " & Now.ToString
            strTitle3 = cmbID_he.Text
            strtitle4 = ""
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the summary printout headings from the same option and the selected semester, year
    ''' and system.
    ''' </summary>
    Private Sub cmdPrint_tonghop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            Dim strTitle1 As String = ""
            Dim strtitle2 As String = ""
            Dim strTitle3 As String = ""
            Dim strtitle4 As String = ""
            If opt1.Checked Then
                strTitle1 = "THỐNG KÊ DỰ BÁO SỐ LƯỢNG SINH VIÊN ĐĂNG KÝ CỦA CÁC HỌC PHẦN THEO CHƯƠNG TRÌNH ĐÀO TẠO KHUNG, TRONG HỌC KỲ" & cmbHoc_ky.Text & " NĂM HỌC " & cmbNam_hoc.Text & " "
            Else
                strTitle1 = "THỐNG KÊ DỰ BÁO SỐ LƯỢNG SINH VIÊN ĐĂNG KÝ CỦA TẤT CẢ CÁC HỌC PHẦN CÓ THỂ MỞ, TRONG HỌC KỲ " & cmbHoc_ky.Text & " NĂM HỌC " & cmbNam_hoc.Text & " THEO CHƯƠNG TRÌNH ĐÀO TẠO KHUNG"
            End If
            strtitle2 = "Thời gian thống kê: " & Now.ToString
            strTitle3 = cmbID_he.Text
            strtitle4 = ""
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Changing the option clears the result grid, so no result computed under the old setting
    ''' stays on screen.
    ''' </summary>
    Private Sub opt1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opt1.CheckedChanged
        fg.DataSource = Nothing
    End Sub
    ''' <summary>
    ''' The same clearing applies to both the exclusion checkbox and the show-details checkbox.
    ''' </summary>
    Private Sub chkLoai_bo_hoc_vuot_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLoai_bo_hoc_vuot.CheckedChanged, chHienThiChiTiet.CheckedChanged
        fg.DataSource = Nothing
    End Sub
End Class
