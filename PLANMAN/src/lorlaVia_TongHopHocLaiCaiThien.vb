' Loads the term and year lookups, then fills the batch lookup luDot from PLAN_HocKyDangKy_TC rows
' that match the chosen term and year. The selected batch value (luDot.EditValue) is then used as
' Ky_dang_ky to filter STU_HocLaiCaiThien registrations. One query groups those registrations per
' subject into the grid. A second builds a per-cohort count table that is exported to xlsx, and a
' third lists students through ExportDataTableToExcel. TaoLop reads the user-filled So_lop_mo and
' So_sv_max cells and inserts subject and class records through MonTinChi_Bussines. It copies each
' insert into local tables so that later class numbers and names account for it.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraSplashScreen
Imports ESS.Bussines
Imports ESS.DBManager
Imports ESS.Objects
Imports ESSConnect
Imports TorvoLor

Public Class lorlaVia_TongHopHocLaiCaiThien

    Private Sub lorlaVia_TongHopHocLaiCaiThien_Load(sender As Object, e As EventArgs) Handles Me.Load
        Fillcombo()
    End Sub

    Private Sub Fillcombo()
        FillLuHocKy(luHocKy)
        FillLuNamHoc(luNamHoc)
        ' Loader is raised only after both lookups are filled. Change events fired while they load
        ' therefore skip the query, and the handler is then run once by hand to load the batches.
        Loader = True
        luHocKy_EditValueChanged(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Stays False until Fillcombo has populated luHocKy and luNamHoc. The change handler tests it
    ''' first.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' Bound to all three lookups, so choosing a batch in luDot also reruns this query and resets
    ''' luDot's own data source.
    ''' </summary>
    Private Sub luHocKy_EditValueChanged(sender As Object, e As EventArgs) Handles luHocKy.EditValueChanged, luNamHoc.EditValueChanged, luDot.EditValueChanged
        Try
            ' Both term and year text must be non-empty; otherwise the batch list keeps its
            ' previous data source.
            If Loader And luHocKy.Text <> "" And luNamHoc.Text <> "" Then

                ' Ky_phu and Hoc_tu_nguyen values of 1 display as X and anything else as empty.
                ' Hien_thi joins batch, term/year and the date range, with style 103 formatting
                ' dates as dd/mm/yyyy. The join to PLAN_KeHoachNam keeps only years that have a
                ' row there. Single quotes in the year text are doubled before it is placed in the
                ' literal.
                Dim Query = " SELECT CASE a.Ky_phu WHEN 1 THEN N'X' ELSE N'' END AS Ky_phu_hien_thi,CASE a.Hoc_tu_nguyen WHEN 1 THEN N'X' ELSE N'' END AS Hoc_tu_nguyen_hien_thi, a.*, 
 CONCAT(N'Đợt:', a.Dot, N' Kỳ:', a.Hoc_ky, '/', a.Nam_hoc, N' Ngày:', CONVERT(NVARCHAR(10), a.Tu_ngay, 103), ' - ', CONVERT(NVARCHAR(10), a.Den_ngay, 103)) AS Hien_thi 
 FROM PLAN_HocKyDangKy_TC a JOIN 
 PLAN_KeHoachNam b ON b.Nam_hoc = a.Nam_hoc 
 WHERE a.Hoc_ky = " & luHocKy.EditValue & " AND a.Nam_hoc = '" & luNamHoc.Text.Replace("'", "''") & "'" & vbCrLf &
                            " ORDER BY a.Dot"
                Dim dtU As Object = Connect.SelectTable(Query, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                luDot.Properties.DataSource = dtU
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub btnXuatExcel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXuatExcel.ItemClick
        ExportGirdControlToFile(grcDanhSach)
    End Sub

    Private Sub btnTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTongHop.Click
        Try
            ' With no numeric batch selected the summary returns silently and leaves the grid
            ' unchanged.
            If Not IsNumeric(luDot.EditValue) Then
                Exit Sub
            End If
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang tải dữ liệu...")
            ' Builds one row per subject. Hoc_cai_thien counts registrations with IsHocLai = 0,
            ' Hoc_lai counts those with IsHocLai = 1, and Tong_dang_ky counts all of them, so 3
            ' rows of 0 and 2 rows of 1 give 3, 2 and 5. So_lop_da_mo counts non-cancelled classes
            ' for the subject with no batch filter and is NULL when there are none. So_lop_mo and
            ' So_sv_max start as NULL integers for the user to fill in.
            Dim sqlQuery As String = String.Format("Select a.ID_mon, a.So_hoc_trinh, a.Ly_thuyet, a.Thuc_hanh, a.Thao_luan, a.Ky_hieu, a.Ten_mon, SUM(IIF(b.IsHocLai = 0,1,0)) Hoc_cai_thien, SUM(IIF(b.IsHocLai = 1,1,0)) Hoc_lai , COUNT(*) Tong_dang_ky, c.So_lop_da_mo , 
CONVERT(INT,NULL) So_lop_mo,  CONVERT(INT,NULL) So_sv_max  FROM dbo.dmMonHoc a 
JOIN dbo.STU_HocLaiCaiThien b On a.ID_mon = b.ID_mon 
LEFT JOIN (Select COUNT(*) So_lop_da_mo , b.ID_mon FROM dbo.PLAN_LopTinChi_TC a JOIN dbo.PLAN_MonTinChi_TC b On a.ID_mon_tc = B.ID_mon_tc WHERE Huy_lop = 0 GROUP BY b.ID_mon) c On c.ID_mon = a.ID_mon 
WHERE b.Ky_dang_ky = {0} GROUP BY a.ID_mon, a.So_hoc_trinh,a.Ly_thuyet, a.Thuc_hanh, a.Thao_luan, a.Ky_hieu, a.Ten_mon, So_lop_da_mo", luDot.EditValue)
            Dim dt As DataTable = Connect.SelectTable(sqlQuery, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            grcDanhSach.DataSource = dt
            If dt.Rows.Count = 0 Then
                grvDanhSach.ViewCaption = "CHƯA CÓ DỮ LIỆU ĐĂNG KÝ NÀO"
            Else
                grvDanhSach.ViewCaption = "DANH SÁCH CÁC HỌC PHẦN ĐĂNG KÝ: " & dt.Rows.Count
            End If
            grvDanhSach.BestFitColumns()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub grvDanhSach_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles grvDanhSach.CustomDrawCell
        Dim View As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        ' Negative row handles are skipped, so only data rows of the two input columns get the
        ' 2-pixel SandyBrown outline marking them as cells to fill.
        If e.RowHandle >= 0 AndAlso (e.Column.FieldName = "So_lop_mo" Or e.Column.FieldName = "So_sv_max") Then
            e.Graphics.DrawRectangle(e.Cache.GetPen(Color.SandyBrown, 2), e.Bounds)
            e.Appearance.BackColor = Color.Transparent
        End If
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub TaoLop()
        Try
            grvDanhSach.CloseEditor()
            If luDot.EditValue = 0 Or luDot.Text = "" Then
                MessageBox.Show("Vui lòng chọn đợt học tín chỉ")
                Exit Sub
            End If

            ' The grid exposes its bound table as a DataView, so each DataRow and its RowState are
            ' reached through dv(i).Row.
            Dim dv As DataView = grvDanhSach.DataSource
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Xử lý dữ liệu...")
            Dim Query As String = ""
            Dim Ky_dk As Integer = luDot.EditValue
            Dim objtranh_giang_cs As New MonTinChi_Bussines

            Dim DtCS As DataTable
            Dim DtDTS As DataTable

            ' Subject-credit records already in this batch; a grid subject found here reuses its
            ' ID_mon_tc instead of inserting another record.
            DtCS = Connect.SelectTable("Select Ky_dang_ky,ID_mon_tc, ID_mon, So_tin_chi, Ly_thuyet, Thuc_hanh, ID_co_so_dao_tao" & " FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky = " & Ky_dk, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Non-cancelled classes of this batch with ID_lop_lt = 0. They seed both the STT_lop
            ' numbering and the name counting for new classes.
            DtDTS = Connect.SelectTable("Select a.ID_lop_tc, a.STT_lop, a.Ten_lop_hp , b.ID_mon_tc" & " FROM PLAN_LopTinChi_TC a JOIN PLAN_MonTinChi_TC b On b.ID_mon_tc = a.ID_mon_tc" & " WHERE a.Huy_lop = 0 And b.Ky_dang_ky = " & Ky_dk & " And a.ID_lop_lt = 0", False, CacheConnect.CacheExpiryTime.FiveMinutes)


            For i As Integer = 0 To dv.Count - 1
                ' Only rows the user has edited are processed. Rows as loaded by the summary query
                ' are Unchanged and are ignored.
                If dv(i).Row.RowState = DataRowState.Modified Then
                    If dv(i)("So_lop_mo").ToString <> "" And dv(i)("So_sv_Max").ToString <> "" Then
                        ' Both values must be positive, so a blank or zero class count skips the
                        ' subject entirely.
                        If dv(i)("So_lop_mo") > 0 And dv(i)("So_sv_Max") > 0 Then

                            Dim rowsMonHoc() As DataRow = DtCS.Select("ID_mon='" & dv(i)("ID_mon") & "'")

                            Dim ID_mon_tc As Integer = 0
                            ' With no existing record, a new one is inserted with zero fee and
                            ' campus and He_so 1. It is appended to DtCS so later lookups in this
                            ' run find its ID.
                            If rowsMonHoc.Length = 0 Then
                                Dim objcs As New ESSMonTinChi

                                objcs.ID_co_so = 0
                                objcs.Ky_dang_ky = Ky_dk
                                objcs.Ky_hieu_lop_tc = dv(i)("Ky_hieu").ToString
                                objcs.So_tien = 0

                                objcs.ID_mon = dv(i)("ID_mon")
                                objcs.So_hoc_trinh = dv(i)("So_hoc_trinh")
                                objcs.He_so = 1
                                objcs.Ly_thuyet = dv(i)("Ly_thuyet")
                                objcs.Thuc_hanh = dv(i)("Thuc_hanh")
                                objcs.Thao_luan = dv(i)("Thao_luan")

                                ID_mon_tc = objtranh_giang_cs.ThemMoi_ESSMonTinChi(objcs)
                                objcs.ID_mon_tc = ID_mon_tc

                                ImportMonTinChi(objcs, DtCS)
                            Else
                                ID_mon_tc = rowsMonHoc(0)("ID_mon_tc")

                            End If

                            ' Creates So_lop_mo classes; a value of 3 runs k = 0, 1, 2 and inserts
                            ' three classes.
                            For k As Integer = 0 To CInt(dv(i)("So_lop_mo")) - 1
                                Dim objDtsls As New ESSLopTinChi
                                objDtsls.ID_mon_tc = ID_mon_tc
                                objDtsls.ID_mon = dv(i)("ID_mon")
                                objDtsls.ID_lop_lt = 0


                                ' The filter and sort are reapplied on every pass because
                                ' ImportLopTinChi has just added the previous class to DtDTS. With
                                ' classes numbered 1 and 2 already present, the last sorted row
                                ' gives 2, so the new STT_lop is 3. With none present it stays 1.
                                Dim dv1 As DataView = DtDTS.DefaultView
                                dv1.RowFilter = ("ID_mon_tc=" & ID_mon_tc)
                                dv1.Sort = "STT_lop"
                                Dim stt_lop1 As Integer = 1

                                If dv1.Count > 0 Then
                                    stt_lop1 = dv1(dv1.Count - 1)("STT_lop") + 1
                                End If


                                objDtsls.STT_lop = stt_lop1

                                objDtsls.Ca_hoc = -1
                                objDtsls.So_tiet_tuan = 0
                                ' The name is Ky_hieu, "_", a space, then one more than the number
                                ' of names in DtDTS that start with Ky_hieu & "_". With "ABC_ 1" and
                                ' "ABC_ 2" already there, the new class is "ABC_ 3".
                                objDtsls.Ten_lop_hp = dv(i)("Ky_hieu").ToString & "_"

                                Dim elementCount = 0
                                For Each row As DataRow In DtDTS.Rows

                                    If row("Ten_lop_hp").ToString.StartsWith(objDtsls.Ten_lop_hp, StringComparison.Ordinal) Then elementCount += 1

                                Next
                                objDtsls.Ten_lop_hp &= " " & elementCount + 1

                                objDtsls.Nhom_nganh = ""
                                objDtsls.Nhom_chuyen_nganh = ""
                                objDtsls.Tu_tuan = 0
                                objDtsls.Den_tuan = 0
                                objDtsls.So_sv_min = 0
                                objDtsls.So_sv_max = dv(i)("So_sv_Max")
                                objDtsls.Tu_ngay = Nothing
                                objDtsls.Den_ngay = Nothing
                                objDtsls.ID_dts = ""


                                ' The insert returns the new class ID, which is stored on the
                                ' object before it is copied into DtDTS.
                                Dim ID_lop_tc = objtranh_giang_cs.ThemMoi_ESSLopTinChiThucHanh(objDtsls)
                                objDtsls.ID_lop_tc = ID_lop_tc

                                ' Without this local copy, every class created in one loop would
                                ' get the same STT_lop and the same name suffix, because DtDTS is
                                ' not reread from the database.
                                ImportLopTinChi(objDtsls, DtDTS)
                            Next
                        End If
                    End If
                End If
            Next

            SplashScreenManager.CloseForm(False)
            MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Reruns the summary, which reloads So_lop_da_mo and replaces the edited rows with
            ' fresh unmodified ones.
            btnTongHop_Click(Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub


    ''' <summary>
    ''' Only the columns that later lookups need are filled. AcceptChanges leaves the row Unchanged,
    ''' the same as the rows loaded from the database.
    ''' </summary>
    Private Sub ImportMonTinChi(objMonTC As ESSMonTinChi, dt As DataTable)
        Dim r As DataRow = dt.NewRow()
        r("ID_mon_tc") = objMonTC.ID_mon_tc
        r("Ky_dang_ky") = objMonTC.Ky_dang_ky
        r("ID_mon") = objMonTC.ID_mon
        r("So_tin_chi") = objMonTC.So_tin_chi
        If dt.Columns.Contains("ID_co_so_dao_tao") Then r("ID_co_so_dao_tao") = objMonTC.ID_co_so
        dt.Rows.Add(r)
        dt.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Sets just ID_mon_tc, STT_lop and Ten_lop_hp, the three fields that the numbering and naming
    ''' steps in TaoLop read.
    ''' </summary>
    Private Sub ImportLopTinChi(obj As ESSLopTinChi, dt As DataTable)
        Dim r As DataRow = dt.NewRow()
        r("ID_mon_tc") = obj.ID_mon_tc
        r("STT_lop") = obj.STT_lop
        r("Ten_lop_hp") = obj.Ten_lop_hp
        dt.Rows.Add(r)
        dt.AcceptChanges()
    End Sub
    Private Sub btnThongKeNguyenVongDangKy_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnThongKeNguyenVongDangKy.ItemClick
        Try
            If luDot.EditValue = 0 Or luDot.Text = "" Then
                MessageBox.Show("Vui lòng chọn đợt học tín chỉ")
                Exit Sub
            End If
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Xử lý dữ liệu...")
            ' One row per registration, carrying the student's class and cohort. A NULL
            ' quality-class flag is read as 0, so such students fall into the T. columns.
            Dim dt_raw As DataTable = Connect.SelectTable("SELECT a.ID_mon, a.So_hoc_trinh, a.Ky_hieu, a.Ten_mon, d.ID_lop, d.Khoa_hoc, d.Ten_lop, ISNULL(d.isLop_chat_luong_cao,0) AS isLop_chat_luong_cao 
FROM dbo.dmMonHoc a JOIN 
dbo.STU_HocLaiCaiThien b ON a.ID_mon = b.ID_mon  JOIN 
STU_DanhSach c ON b.ID_sv = c.ID_sv JOIN 
STU_Lop d ON c.ID_lop = d.ID_lop 
WHERE b.Ky_dang_ky = " & luDot.EditValue, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Distinct cohorts become column pairs, and distinct subjects become the report rows.
            Dim dt_khoa_hoc As DataTable = dt_raw.DefaultView.ToTable(True, "Khoa_hoc")
            Dim dt As DataTable = dt_raw.DefaultView.ToTable(True, "ID_mon", "Ky_hieu", "Ten_mon", "So_hoc_trinh")

            For Each kh As DataRow In dt_khoa_hoc.Rows
                ' Each cohort adds two integer columns; cohorts A and B give T.A, CLC.A, T.B and
                ' CLC.B.
                dt.Columns.Add("T." & kh!Khoa_hoc, GetType(Integer))
                dt.Columns.Add("CLC." & kh!Khoa_hoc, GetType(Integer))
            Next
            dt.Columns.Add("Tong_so")
            For Each row As DataRow In dt.Rows
                Dim Tong_so As Integer = 0
                For Each kh As DataRow In dt_khoa_hoc.Rows
                    row("T." & kh!Khoa_hoc) = dt_raw.Select($"ID_mon = {row!ID_mon} AND Khoa_hoc = {kh!Khoa_hoc} AND isLop_chat_luong_cao = 0").Length
                    row("CLC." & kh!Khoa_hoc) = dt_raw.Select($"ID_mon = {row!ID_mon} AND Khoa_hoc = {kh!Khoa_hoc} AND isLop_chat_luong_cao = 1").Length
                    ' Tong_so adds both columns over every cohort. Counts of 4 and 1 in one cohort
                    ' plus 2 and 0 in another give 7.
                    Tong_so += (row("T." & kh!Khoa_hoc) + row("CLC." & kh!Khoa_hoc))
                Next
                row("Tong_so") = Tong_so
            Next

            ' The title text carries the number of subject rows in the report table.
            AddTieuDe(dt, "Tieu_de1", "DANH SÁCH CÁC HỌC PHẦN ĐĂNG KÝ: " & dt.Rows.Count)

            Dim rptU = New rptBELTAREX_ThongKeDangKyHocHe(dt, dt_khoa_hoc)

            ' The wait form is closed before the save dialog opens so the dialog is not covered by
            ' it. The Finally block closes it again on both paths.
            SplashScreenManager.CloseForm(False)
            Dim fsd As New SaveFileDialog
            fsd.Filter = "Excel Files (*.xlsx*)|*.xlsx"
            fsd.FileName = "Thống kê"
            If fsd.ShowDialog = DialogResult.OK Then
                rptU.ExportToXlsx(fsd.FileName)
                ' Opens the exported file with the program the system associates with xlsx.
                Process.Start(fsd.FileName)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub btnXuatExcelDanhSachSinhVien_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXuatExcelDanhSachSinhVien.ItemClick
        Try
            If Not IsNumeric(luDot.EditValue) Then
                MessageBox.Show("Vui lòng chọn đợt học tín chỉ", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Xử lý dữ liệu...")
            ' One row per registration with display-ready column headers, ordered by subject name
            ' and then student code.
            Dim Query As String = "SELECT d.Ky_hieu AS [Ký hiệu], d.Ten_mon AS [Tên môn], b.Ma_sv [Mã sinh viên], b.Ho_ten [Họ tên], 
b.Dienthoai_canhan [Số điện thoại], a.Hoc_ky [Học kỳ], a.Nam_hoc [Năm học] 
FROM STU_HocLaiCaiThien a JOIN 
STU_HoSoSinhVien b ON a.ID_sv = b.ID_sv JOIN 
STU_DanhSach c ON b.ID_sv = c.ID_sv JOIN 
dmMonHoc d ON a.ID_mon = d.ID_mon 
WHERE a.Ky_dang_ky = " & luDot.EditValue & vbNewLine &
                "ORDER BY d.Ten_mon, b.Ma_sv"
            Dim dt As DataTable = Connect.SelectTable(Query, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            SplashScreenManager.CloseForm(False)
            ExportDataTableToExcel(dt)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
End Class
