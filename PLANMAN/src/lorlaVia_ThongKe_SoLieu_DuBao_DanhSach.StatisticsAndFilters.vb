' The handlers drive a forecast-statistics screen whose filter combos cascade into each other:
' program, faculty, cohort range, major, class, term, year and registration round. The shared
' Loader flag is cleared while a handler refills other combos, so their own change handlers do
' nothing until it is set back. cmdThongKe_Click checks the cohort range, reloads parameters
' through DocThamSo, and loads saved forecast rows into mdtThongKe. It then builds a wide table
' with one block of count columns per cohort and passes it to Fill_data_loai_bo_hoc_vuot and then
' show_data. Other handlers run business-layer statistics into grdViewMon, export to Excel, or
' copy the current grid row into form fields, and most of them show exceptions through Thongbao.
Imports DevExpress.XtraReports.UI
Imports ESSConnect
Partial Public Class lorlaVia_ThongKe_SoLieu_DuBao_DanhSach
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the per-major statistics only after CheckValidate passes. optCTDT chooses the
    ''' curriculum-based computation, otherwise the early-registration one is used; both receive the
    ''' same argument list.
    ''' </summary>
    Private Sub mnuThongKeNganh2_Click(sender As Object, e As EventArgs)
        Try
            If CheckValidate() Then
                Dim clsThongKeSoLieuDuBao As ESS.Bussines.ThongKeSoLieuDuBao_Bussines = New ESS.Bussines.ThongKeSoLieuDuBao_Bussines
                Cursor = Cursors.WaitCursor
                If optCTDT.Checked Then
                    ' The term sent is the combo's zero-based index plus one, so the first item
                    ' becomes term 1. Any id combo with no selection yields Nothing, which CInt
                    ' turns into 0.
                    grdViewMon.DataSource = clsThongKeSoLieuDuBao.ThongkeTheoCTDT_Nganh2(cmbHoc_ky.SelectedIndex + 1, "", CInt(cmbID_he.SelectedValue), CInt(cmbID_khoa.SelectedValue), CInt(cmbNam_hoc.SelectedValue), CInt(cmbID_nganh.SelectedValue), CInt(cmbID_chuyen_nganh.SelectedValue))
                Else
                    grdViewMon.DataSource = clsThongKeSoLieuDuBao.ThongkeTheoDangKySom_Nganh2(cmbHoc_ky.SelectedIndex + 1, "", CInt(cmbID_he.SelectedValue), CInt(cmbID_khoa.SelectedValue), CInt(cmbNam_hoc.SelectedValue), CInt(cmbID_nganh.SelectedValue), CInt(cmbID_chuyen_nganh.SelectedValue))
                End If
                Cursor = Cursors.Default
                Thongbao("Đã thống kê xong số liệu", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            ' The cursor is reset here as well, because an exception skips the reset after the
            ' grid is filled.
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the system parameters in group ID_ph = 7 and copies three known keys into form fields;
    ''' other keys are ignored. A key missing from the table leaves its field at its previous value,
    ''' and any exception is swallowed, so fields not yet reached stay as they were.
    ''' </summary>
    Private Sub DocThamSo()
        Try
            Dim strSQL As String
            strSQL = "SELECT ID_tham_so, Ten_tham_so, ID_ph, Gia_tri, Ghi_chu, Active " &
                     " FROM SYS_ThamSoHeThong " &
                     " WHERE ID_ph = 7"
            Dim dt As DataTable = Connect.SelectTable(strSQL)
            For i As Integer = 0 To dt.Rows.Count - 1
                Select Case CStr(dt.Rows(i).Item("ID_tham_so"))
                    Case "MucDiem_ToiThieu_HocCaiThien"
                        ' Gia_tri is assigned without an explicit conversion, so the declared type
                        ' of the receiving field decides how the value is converted at run time.
                        mDiemMaxDuocCaiThien = dt.Rows(i).Item("Gia_tri")
                    Case "PhanTram_HocVuot"
                        mPhanTram_HocVuot = dt.Rows(i).Item("Gia_tri")
                    Case "So_Sv_Min_Lop_TC_Mo"
                        mSoSinhVienMin_Lop = dt.Rows(i).Item("Gia_tri")
                End Select
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Handles cmdVIEW, the main statistics run; nothing is computed unless a program and both
    ''' cohort bounds are chosen.
    ''' </summary>
    Private Sub cmdThongKe_Click(sender As Object, e As EventArgs) Handles cmdVIEW.Click
        Try
            If cmbID_he.Text.Trim = "" Then
                Thongbao("Phải chọn hệ đào tạo !", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Both bounds are required. CInt on the next lines throws for non-numeric text, and
            ' the Catch shows that message.
            If cmbTu_khoa.Text = "" Or cmbDen_khoa.Text = "" Then
                Thongbao("Hãy chọn Từ khóa và Đến khóa!", MsgBoxStyle.Information)
                Exit Sub
            End If
            _tu_khoa = CInt(cmbTu_khoa.Text.Trim)
            _den_khoa = CInt(cmbDen_khoa.Text.Trim)
            ' Loader is False only while some handler is refilling combos, so the run is skipped
            ' in that window.
            If Loader Then
                ' Parameters are reread on every run, so edits to SYS_ThamSoHeThong apply without
                ' reopening the form.
                DocThamSo()
                Dim clsThongKeSoLieuDuBao As ESS.Bussines.ThongKeSoLieuDuBao_Bussines = New ESS.Bussines.ThongKeSoLieuDuBao_Bussines
                Dim clsDanhMuc As ESS.Bussines.DanhMuc_Bussines = New ESS.Bussines.DanhMuc_Bussines
                ' Saved forecast rows are filtered by the selected registration round and an
                ' inclusive cohort range; bounds 60 and 62 keep Khoa_hoc 60, 61 and 62. STT comes
                ' back as 0 for every row and subject code and name are joined from dmMonHoc.
                Dim mSQL As String = "SELECT 0 AS STT,Ky_hieu,Ten_mon,a.* FROM PLAN_ThongKeSoLieuDuBao_Duỵet a INNER JOIN dmMonHoc b ON a.ID_mon=b.ID_mon LEFT JOIN dmBoMon c ON b.ID_bm=c.ID_bm WHERE Ky_dang_ky=" & cmbDot_dang_ky.SelectedValue & " AND Khoa_hoc>=" & _tu_khoa & " AND Khoa_hoc<=" & _den_khoa
                ' The faculty condition is added only when a faculty is chosen, otherwise all
                ' faculties are kept.
                If cmbID_khoa.Text <> "" Then
                    mSQL &= " AND ID_khoa=" & cmbID_khoa.SelectedValue
                End If
                mdtThongKe = clsDanhMuc.LoadDanhMuc(mSQL)
                ' One row per cohort of the program within the bounds; each row drives a block of
                ' columns below.
                Dim dtKyDK As DataView = clsLop.Khoa_hoc_He_TuDen_Khoa(cmbID_he.SelectedValue, _tu_khoa, _den_khoa).DefaultView
                Dim dtThongke As New DataTable

                ' The fixed leading columns come before all per-cohort columns, so their positions
                ' do not depend on the number of cohorts.
                dtThongke.Columns.Add("Ky_dang_ky", GetType(Integer))
                dtThongke.Columns.Add("ID_mon", GetType(Integer))
                dtThongke.Columns.Add("STT", GetType(Integer))
                dtThongke.Columns.Add("Ky_hieu", GetType(String))
                dtThongke.Columns.Add("Ten_mon", GetType(String))
                dtThongke.Columns.Add("So_tin_chi", GetType(Double))
                dtThongke.Columns.Add("Tong_so", GetType(Integer))
                dtThongke.Columns.Add("So_lop_dukien_mo", GetType(Integer))
                dtThongke.Columns.Add("So_giang_vien", GetType(Integer))
                dtThongke.Columns.Add("So_giang_vien_dang_ky", GetType(Integer))
                dtThongke.Columns.Add("Khoa_DuLieu", GetType(String))

                ' Each cohort adds eight integer columns named with the cohort value as prefix;
                ' three cohorts add 24 columns. DataTable column names must be unique, so a cohort
                ' repeated in dtKyDK would make Add throw.
                For j As Integer = 0 To dtKyDK.Count - 1
                    dtThongke.Columns.Add(dtKyDK(j).Item("Khoa_hoc").ToString & "_so_sv_ctdt", GetType(Integer))
                    dtThongke.Columns.Add(dtKyDK(j).Item("Khoa_hoc").ToString & "_so_sv_chua_dk", GetType(Integer))
                    dtThongke.Columns.Add(dtKyDK(j).Item("Khoa_hoc").ToString & "_so_sv_hoc_lai", GetType(Integer))
                    dtThongke.Columns.Add(dtKyDK(j).Item("Khoa_hoc").ToString & "_so_sv_cai_thien", GetType(Integer))

                    dtThongke.Columns.Add(dtKyDK(j).Item("Khoa_hoc").ToString & "_so_sv_n2_ctdt", GetType(Integer))
                    dtThongke.Columns.Add(dtKyDK(j).Item("Khoa_hoc").ToString & "_so_sv_n2_chua_dk", GetType(Integer))
                    dtThongke.Columns.Add(dtKyDK(j).Item("Khoa_hoc").ToString & "_so_sv_n2_hoc_lai", GetType(Integer))
                    dtThongke.Columns.Add(dtKyDK(j).Item("Khoa_hoc").ToString & "so_sv_n2_cai_thien", GetType(Integer))

                Next
                ' The totals and class columns are appended after the cohort blocks, so their
                ' ordinal positions shift with the cohort count; lookups by name are unaffected.
                dtThongke.Columns.Add("Tong_so_du_dk", GetType(Integer))
                dtThongke.Columns.Add("Tong_so_hoc_lai", GetType(Integer))
                dtThongke.Columns.Add("Tong_so_hoc_ct", GetType(Integer))
                dtThongke.Columns.Add("So_lop_sinh_hoat", GetType(Integer))
                dtThongke.Columns.Add("Ten_lop_sinh_hoat", GetType(String))
                dtThongke.Columns.Add("Ly_thuyet", GetType(Integer))
                dtThongke.Columns.Add("Thuc_hanh", GetType(Integer))

                ' The table is filled first and shown second; both calls receive the same cohort
                ' view, so the columns they use by name match those built above.
                Fill_data_loai_bo_hoc_vuot(dtThongke, dtKyDK)

                show_data(dtThongke, dtKyDK)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Close()
    End Sub

    ''' <summary>
    ''' Shows the wait cursor while Excel_Export runs, then restores it.
    ''' </summary>
    Private Sub cmdExportExcel_Click(sender As Object, e As EventArgs) Handles cmdExportExcel.Click
        Try
            Cursor = Cursors.WaitCursor
            Excel_Export()
            Cursor = Cursors.Default
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the current grid row's values into form fields and returns True. Returns False with a
    ''' warning when no row is current. A missing column name throws from Cells.
    ''' </summary>
    Private Function CheckSelectedGridView() As Boolean
        Dim activeRow As DataGridViewRow
        activeRow = grdViewMon.CurrentRow
        If Not activeRow Is Nothing Then
            mID_mon = activeRow.Cells("ID_mon").Value
            mSo_tin_chi = activeRow.Cells("So_tin_chi").Value
            mLy_thuyet = activeRow.Cells("Ly_thuyet").Value
            mThuc_hanh = activeRow.Cells("Thuc_hanh").Value
            mHe_so = activeRow.Cells("He_so").Value
            mSo_sv_min = activeRow.Cells("So_sv_min").Value
            mSo_sv_max = activeRow.Cells("So_sv_max").Value

            Return True
        Else
            Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Changing the program refreshes the round list for the chosen term, refilters the class
    ''' combo, and resets the cohort combos to that program's cohorts.
    ''' </summary>
    Private Sub cmbID_he_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbID_he.SelectedIndexChanged
        Try
            If Loader Then
                Dim clsDanhMuc As New ESS.Bussines.DanhMuc_Bussines
                Dim dt As New DataTable
                ' Returns only when all three are blank. If just the term is blank, the round
                ' list is left as it is.
                If cmbID_he.Text.Trim = "" And cmbHoc_ky.Text.Trim = "" And cmbNam_hoc.Text.Trim = "" Then Exit Sub
                ' The round list is refreshed only when a term is chosen; CInt needs the term text
                ' to be numeric.
                If cmbHoc_ky.Text.Trim <> "" Then
                    ' Only rounds that have a matching early-registration rule for this program
                    ' are listed; rules and rounds are joined on term, year and round number.
                    ' Quotes in the year text are doubled before it goes into the SQL literal.
                    Dim stSQL As String = "SELECT k.Ky_dang_ky, N'Đợt '+convert(nvarchar,q.Dot_dang_ky) AS Ten_dot_dk FROM PLAN_QUYDINH_HOCSOM q JOIN PLAN_HocKyDangKy_TC k ON k.Hoc_ky = q.Hoc_ky AND k.Nam_hoc = q.Nam_hoc AND k.Dot = q.Dot_dang_ky WHERE q.ID_he=" & cmbID_he.SelectedValue & " AND q.Hoc_ky=" & CInt(cmbHoc_ky.Text.Trim) & " AND q.Nam_hoc='" & cmbNam_hoc.Text.Trim.Replace("'", "''") & "'"
                    dt = clsDanhMuc.DanhMuc_Load(stSQL)
                    FillCombo(cmbDot_dang_ky, dt)
                End If
                ' Cleared so the class combo's change handler does nothing while it is refilled.
                Loader = False
                Dim dv_lop As DataView = clsLop.Lop1.DefaultView
                ' Every combo without a selection drops its AND clause; "1=1" keeps the expression
                ' valid when no program is chosen. Program 2 with faculty 5 and nothing else gives
                ' "ID_he=2 AND ID_khoa=5".
                dv_lop.RowFilter = IIf(cmbID_he.Text = "", "1=1 ", "ID_he=" & cmbID_he.SelectedValue) &
                                   IIf(IsNothing(cmbID_khoa.SelectedValue), "", " AND ID_khoa=" & cmbID_khoa.SelectedValue) &
                                    IIf(IsNothing(cmbTu_khoa.SelectedValue), "", " AND Khoa_hoc=" & cmbTu_khoa.SelectedValue) &
                                  IIf(IsNothing(cmbID_chuyen_nganh.SelectedValue), "", " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh.SelectedValue)
                mdlCommon.FillCombo(cmbID_lop, dv_lop.Table)
                ' Set back before the cohort combos are filled, so their change handlers can run
                ' normally during that fill.
                Loader = True
                ' Cohorts are sorted ascending, and the first and last become the default range;
                ' cohorts 58, 59 and 60 give 58 to 60. ToTable makes a separate copy for each
                ' combo, so the two do not share one data source and selecting in one does not
                ' move the other.
                Dim dtKHDistinct As DataView = clsLop.Khoa_hoc_TheoHe(cmbID_he.SelectedValue).DefaultView
                dtKHDistinct.Sort = "Khoa_hoc"
                Dim dtTuKH As DataTable = dtKHDistinct.ToTable
                Dim dtDenKH As DataTable = dtKHDistinct.ToTable
                If dtTuKH.Rows.Count > 0 Then
                    _tu_khoa = dtTuKH.Rows(0).Item("Khoa_hoc")
                    _den_khoa = dtTuKH.Rows(dtTuKH.Rows.Count - 1).Item("Khoa_hoc")
                End If
                FillCombo(cmbTu_khoa_hoc, dtKHDistinct.ToTable)
                FillCombo(cmbTu_khoa, dtTuKH)
                FillCombo(cmbDen_khoa, dtDenKH)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information)
            ' Restores Loader if an exception came after it was cleared; otherwise every guarded
            ' handler would stay disabled.
            Loader = True
        End Try
    End Sub

    ''' <summary>
    ''' Changing the faculty refills the cohort list, filtered by program only, and refilters the
    ''' class list with the same filter used for a program change.
    ''' </summary>
    Private Sub CmbID_khoa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbID_khoa.SelectedIndexChanged
        Try
            If Loader Then
                Loader = False
                Dim dv_khoa_hoc As DataView = clsLop.Khoa_hoc.DefaultView
                dv_khoa_hoc.RowFilter = IIf(cmbID_he.Text = "", "1=1 ", "ID_he=" & cmbID_he.SelectedValue)
                mdlCommon.FillCombo(cmbTu_khoa_hoc, dv_khoa_hoc.Table)

                Dim dv_lop As DataView = clsLop.Lop1.DefaultView
                dv_lop.RowFilter = IIf(cmbID_he.Text = "", "1=1 ", "ID_he=" & cmbID_he.SelectedValue) &
                                   IIf(IsNothing(cmbID_khoa.SelectedValue), "", " AND ID_khoa=" & cmbID_khoa.SelectedValue) &
                                    IIf(IsNothing(cmbTu_khoa.SelectedValue), "", " AND Khoa_hoc=" & cmbTu_khoa.SelectedValue) &
                                  IIf(IsNothing(cmbID_chuyen_nganh.SelectedValue), "", " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh.SelectedValue)
                mdlCommon.FillCombo(cmbID_lop, dv_lop.Table)
                Loader = True
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information)
            Loader = True
        End Try
    End Sub
    ''' <summary>
    ''' Changing the cohort reloads majors that have specialised classes and administrative classes
    ''' matching program, faculty and cohort. The cohort condition is taken from cmbTu_khoa, not
    ''' from this combo.
    ''' </summary>
    Private Sub CmbKhoa_hoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTu_khoa_hoc.SelectedIndexChanged
        Try
            If Loader Then
                Loader = False
                Dim clsDanhMuc As ESS.Bussines.DanhMuc_Bussines = New ESS.Bussines.DanhMuc_Bussines
                Dim strSQL As String
                strSQL = "SELECT DISTINCT CN.ID_CHUYEN_NGANH,CHUYEN_NGANH FROM dmChuyenNganh CN INNER JOIN STU_LOP L ON L.ID_CHUYEN_NGANH=CN.ID_CHUYEN_NGANH WHERE LOP_CHUYEN_NGANH=1" & IIf(cmbID_he.Text = "", "", " AND ID_he=" & cmbID_he.SelectedValue) & IIf(IsNothing(cmbID_khoa.SelectedValue), "", " AND ID_khoa=" & cmbID_khoa.SelectedValue) & IIf(IsNothing(cmbTu_khoa.SelectedValue), "", " AND Khoa_hoc=" & cmbTu_khoa.SelectedValue)
                Dim dtNganh = clsDanhMuc.DanhMuc_Load(strSQL).DefaultView
                mdlCommon.FillCombo(cmbID_chuyen_nganh, dtNganh.Table)

                ' Only classes with LOP_HANH_CHINH = 1 are listed; DISTINCT keeps each class once.
                strSQL = "SELECT DISTINCT ID_LOP,TEN_LOP FROM STU_LOP WHERE LOP_HANH_CHINH=1" & IIf(cmbID_he.Text = "", "", " AND ID_he=" & cmbID_he.SelectedValue) & IIf(IsNothing(cmbID_khoa.SelectedValue), "", " AND ID_khoa=" & cmbID_khoa.SelectedValue) & IIf(IsNothing(cmbTu_khoa.SelectedValue), "", " AND Khoa_hoc=" & cmbTu_khoa.SelectedValue)
                Dim dtIDLop = clsDanhMuc.DanhMuc_Load(strSQL).DefaultView
                mdlCommon.FillCombo(cmbID_lop, dtIDLop.Table)
                Loader = True

                Dim mID_he As Integer = 0
                Dim mTu_khoa As Integer = 0
                Dim mID_khoa As Integer = 0
                Dim mID_chuyen_nganh As Integer = 0
                Dim mID_lop As Integer = 0
                If cmbID_he.Text <> "" Then
                    mID_he = cmbID_he.SelectedValue
                End If
                If cmbTu_khoa.Text <> "" Then
                    mTu_khoa = cmbTu_khoa.Text
                End If

                If cmbID_khoa.Text <> "" Then
                    mID_khoa = cmbID_khoa.SelectedValue
                End If
                If cmbID_chuyen_nganh.Text <> "" Then
                    mID_chuyen_nganh = cmbID_chuyen_nganh.SelectedValue
                End If
                If cmbID_lop.Text <> "" Then
                    mID_lop = cmbID_lop.SelectedValue
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information)
            ' Restores Loader after a failed query so the other combo handlers keep working.
            Loader = True
        End Try
    End Sub

    Private Sub cmbID_lop_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbID_lop.SelectedIndexChanged
        Try

            If Loader Then
                Dim mID_he As Integer = 0
                Dim mTu_khoa As Integer = 0
                Dim mID_khoa As Integer = 0
                Dim mID_chuyen_nganh As Integer = 0
                Dim mID_lop As Integer = 0
                If cmbID_he.Text <> "" Then
                    mID_he = cmbID_he.SelectedValue
                End If
                If cmbTu_khoa.Text <> "" Then
                    mTu_khoa = cmbTu_khoa.Text
                End If

                If cmbID_khoa.Text <> "" Then
                    mID_khoa = cmbID_khoa.SelectedValue
                End If
                If cmbID_chuyen_nganh.Text <> "" Then
                    mID_chuyen_nganh = cmbID_chuyen_nganh.SelectedValue
                End If
                If cmbID_lop.Text <> "" Then
                    mID_lop = cmbID_lop.SelectedValue
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' cmbID_he_SelectedIndexChanged fills the same round list with the rounds that have an
    ''' early-registration rule (PLAN_QUYDINH_HOCSOM) for the program, also keeping Ky_dang_ky.
    ''' Whichever event ran last decides which rounds the list shows.
    ''' </summary>
    Private Sub cmbHoc_ky_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        Try
            If Loader Then
                Dim clsDanhMuc As New ESS.Bussines.DanhMuc_Bussines
                Dim dt As New DataTable
                ' Returns only when program, term and year are all blank. If the term is blank
                ' while another is filled, CInt on the term text throws and the Catch shows the
                ' message.
                If cmbID_he.Text.Trim = "" And cmbHoc_ky.Text.Trim = "" And cmbNam_hoc.Text.Trim = "" Then Exit Sub
                ' Lists every round of the term and year regardless of program. Each label shows
                ' the round number followed by its start and end dates as day/month/year without
                ' leading zeros, in parentheses.
                Dim stSQL As String = "SELECT Ky_dang_ky, N'Đợt '+convert(nvarchar,Dot) + '(' + convert(nvarchar,day(Tu_ngay)) +'/'+ convert(nvarchar,month(Tu_ngay)) +'/'+ convert(nvarchar,year(Tu_ngay)) +' - '   + convert(nvarchar,day(Den_ngay)) +'/'+ convert(nvarchar,month(Den_ngay)) +'/'+ convert(nvarchar,year(Den_ngay)) +')' AS Ten_dot_dk  FROM PLAN_HocKyDangKy_TC  WHERE Hoc_ky=" & CInt(cmbHoc_ky.Text.Trim) & " AND Nam_hoc='" & cmbNam_hoc.Text.Trim.Replace("'", "''") & "'"
                dt = clsDanhMuc.DanhMuc_Load(stSQL)
                FillCombo(cmbDot_dang_ky, dt)
                ' The selected term and year are stored in the global values only after the round
                ' list has loaded successfully.
                getGlobalHocKy = cmbHoc_ky.SelectedValue
                getGlobalNamHoc = cmbNam_hoc.SelectedValue
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

End Class
