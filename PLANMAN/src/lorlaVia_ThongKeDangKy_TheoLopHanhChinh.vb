' Reports credit-class registrations for the administrative classes ticked in the class tree,
' within the registration round chosen in luDot. Load fills the semester, year and round pickers
' and the tree, and then sets Loader so that later combo and tree events take effect. The
' statistics button builds one SQL query and binds the result to grvDanhSach; the select-all,
' approve and unapprove handlers then work on that bound DataView and write approval changes back
' to STU_DanhSachLopTinChi. The other three buttons build export-only tables: one Excel sheet per
' class, and two summaries grouped by system and course.
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports System.IO
Imports Spire.Xls
Imports ESSConnect


Public Class lorlaVia_ThongKeDangKy_TheoLopHanhChinh

#Region "Khai báo các biến hệ thống"
    ''' <summary>
    ''' Stays False until Load has filled the combos and the tree, so SelectedIndexChanged and
    ''' tree-selection events raised during that filling are ignored.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' These five fields are overwritten together from the tree's current selection in
    ''' trvLop_Select; mID_lops starts as the text "0".
    ''' </summary>
    Private mID_he As Integer = 0
    Private mID_khoa As Integer = 0
    Private mKhoa_hoc As Integer = 0
    Private mID_chuyen_nganh As Integer = 0
    Private mID_lops As String = "0"
    Private mDMTinhChatDangKy As DataTable
#End Region


#Region "Sự kiện Form"
    Private Sub lorlaVia_ThongKeDangKyTinChi__KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub
    Private Sub lorlaVia_ThongKeDangKyTinChi__Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The combos are filled while Loader is still False, so their change handler does nothing
        ' yet; Fill_Dot is called explicitly below once Loader is True.
        luTinhChatDangKy.DataSource = dmTinhChatDangKyMon()
        FillComboNamhoc(cmbNam_hoc) : FillComboHocky(cmbHoc_ky)
        trvLop.HienThi_ESSTreeView() : Loader = True

        ' Runs after Loader is set so that its guard passes, loading the rounds for the default
        ' semester and year.
        Fill_Dot()
    End Sub
    Private Sub lorlaVia_ThongKeDangKyTinChi__Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' A vertical (90 degree) gradient over the whole form from gBgColor1 to gBgColor2; a new
        ' brush is made on each paint and disposed right after the fill.
        Dim bgBrush As System.Drawing.Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New System.Drawing.Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(bgBrush, 0, 0, Me.Width, Me.Height)
        bgBrush.Dispose()
    End Sub
#End Region

#Region "Sự kiện mouse click treeview lớp"
    Private Sub trvLop_Select() Handles trvLop.TreeNodeSelected_
        Try
            If Loader Then
                ' The tree fields are copied only when it reports a class list, so a selection
                ' without one keeps the previous values.
                If trvLop.ID_lop_list IsNot Nothing Then
                    mID_he = trvLop.ID_he : mID_khoa = trvLop.ID_khoa : mKhoa_hoc = trvLop.Khoa_hoc : mID_chuyen_nganh = trvLop.ID_chuyen_nganh : mID_lops = trvLop.ID_lop_list
                End If

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region

#Region "Nút tương tác căn bản"
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub


    Private Sub cmdThongKe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThongKe.Click
        Dim StrSql As String
        Try
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormCaption("Đang nạp dữ liệu ......")

            ' Refreshes the tree's checked state so that ID_lop_chon, read below, reflects the
            ' current ticks.
            trvLop.CallReloadChecked()

            ' With no numeric round selected, iDot stays 0 and the query matches registrations
            ' whose Ky_dang_ky is 0.
            Dim iDot As Integer = 0
            If IsNumeric(luDot.EditValue) Then
                iDot = luDot.EditValue
            End If
            ' Returns one row per student and registration for students with status 0 or 4; the
            ' LEFT JOIN keeps students with no registration in the round as a single row with null
            ' subject fields and ID 0. Da_nop_hp is true when a non-cancelled receipt covers that
            ' subject for the student. Block b keeps only the student's latest decision (rn = 1 by
            ' Ngay_qd descending) to build Ghi_chu. Block c counts the student's distinct credit
            ' classes in the round. Chon starts as false for ticking in the grid.
            StrSql = "Select distinct CONVERT(BIT,0) AS Chon, hs.ID_sv,hs.Ma_sv,hs.Ho_ten,dbo.getName(hs.Ho_ten) AS Ten, dbo.getHoDem(hs.Ho_ten) AS Ho_dem, 
a.Ten_mon,a.Hoc_lai, a.Cai_thien ,a.Ky_hieu,hs.Ngay_sinh, c.So_luong_lop_tc, 
CASE ISNULL(a.ID_bien_lai,0) WHEN 0 THEN CAST(0 as bit) ELSE CAST(1 as bit) END AS Da_nop_hp, l.Ten_lop, dbo.getListTenLopHC(a.ID_lop_tc) as Pham_vi,
ISNULL(a.ID,0) AS ID, a.ID_lop_tc, a.Ten_lop_tc, a.isThuc_hanh, a.Chuyen_nganh2, a.So_tin_chi, a.Ten_loai as Ten_tinh_chat_mon, a.Hoc_phi_theo_hoc_phan, convert(bit, a.Duyet) Duyet, a.Huy_dang_ky, a.Ly_do,
b.Ten_qd, b.Ngay_qd, CASE WHEN b.Ten_qd IS NOT NULL THEN concat(b.Ten_qd,': ', convert(NVARCHAR(10), b.Ngay_qd,103)) ELSE '' END AS Ghi_chu
FROM STU_HoSoSinhVien hs 
JOIN STU_DanhSach ds On ds.ID_sv = hs.ID_sv 
LEFT JOIN 
( 
    Select dstc.*,mh.Ten_mon,mh.Ky_hieu,bien_lai.ID_bien_lai, tcm.Ten_loai, 
    ltc.Ten_lop_hp AS Ten_lop_tc, mtc.So_tin_chi, ltc.isThuc_hanh, 
    (mtc.Ky_hieu_lop_tc + ' ' + CONVERT(nvarchar(2),ltc.STT_lop)) AS Ten_lop_tc_old 
    FROM STU_DanhSachLopTinChi dstc 
    JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_lop_tc = dstc.ID_lop_tc 
    JOIN PLAN_MonTInChi_TC mtc On mtc.ID_mon_tc = ltc.ID_mon_tc 
    JOIN dmMonHoc mh On mh.ID_mon = mtc.ID_mon 
    LEFT JOIN ( 
        Select blct.ID_mon_tc,bl.ID_bien_lai,bl.ID_sv 
        FROM ACC_BienLaiThu bl 
        JOIN ACC_BienLaiThuChiTiet blct ON blct.ID_bien_lai = bl.ID_bien_lai 
        WHERE bl.Huy_phieu=0 
    ) bien_lai ON bien_lai.ID_mon_tc = mtc.ID_mon_tc AND bien_lai.ID_sv = dstc.ID_sv 
    LEFT JOIN PLAN_TinhChatMon tcm ON dstc.Tinh_chat_mon = tcm.ID  
    WHERE mtc.Ky_dang_ky= " & CStr(iDot) & " And ltc.Huy_lop = 0 AND dstc.Rut_bot_hoc_phan = 0 
)a ON ds.ID_sv = a.ID_sv JOIN 
STU_Lop l ON ds.ID_lop = l.ID_lop LEFT JOIN
(
    Select a.ID_qd, a.Ngay_qd, a.Loai_qd, b.ID_sv, c.Ten_qd, c.ID_trang_thai, ROW_NUMBER() OVER (PARTITION BY b.ID_sv ORDER BY a.Ngay_qd DESC) As rn
    FROM MARK_QuyetDinhThoiHoc a JOIN 
    MARK_QuyetDinhThoiHocChiTiet b ON a.ID_qd = b.ID_qd JOIN 
    dmLoaiQuyetDinh c ON a.Loai_qd = c.ID_qd
)b ON ds.ID_sv = b.ID_sv AND rn = 1 LEFT JOIN 
(
    Select dstc.ID_sv, COUNT(DISTINCT dstc.ID_lop_tc) As So_luong_lop_tc 
    FROM STU_DanhSachLopTinChi dstc 
    JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_lop_tc = dstc.ID_lop_tc 
    JOIN PLAN_MonTInChi_TC mtc On mtc.ID_mon_tc = ltc.ID_mon_tc 
    WHERE mtc.Ky_dang_ky= " & CStr(iDot) & " And ltc.Huy_lop = 0 And dstc.Rut_bot_hoc_phan = 0 
    GROUP BY dstc.ID_sv 
)c ON ds.ID_sv = c.ID_sv
WHERE ds.Trang_thai In (0,4) "

            ' "0" or an empty list means no class is ticked, and then every class is listed
            ' without a class filter.
            If trvLop.ID_lop_chon <> "0" And trvLop.ID_lop_chon <> "" Then
                StrSql += " And l.ID_lop In (" & trvLop.ID_lop_chon & ")"
            End If

            StrSql += vbNewLine & " ORDER BY Ten_lop,Ten,Ho_dem,a.Ten_mon"
            ' The grid is bound to this table; the handlers below cast grvDanhSach.DataSource to a
            ' DataView and rely on this binding.
            grcDanhSach.DataSource = Connect.SelectTable(StrSql, False, CacheConnect.CacheExpiryTime.VeryShort)
            grvDanhSach.BestFitColumns()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Closes the wait form on both the success path and the error path.
            SplashScreenManager.CloseForm(False)

        End Try
    End Sub

    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            ' Nothing is exported before the first statistics run has bound a data source.
            If grvDanhSach.DataSource Is Nothing Then Exit Sub
            ExportGirdControlToFile(grcDanhSach)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Handles both combos: any change of semester or year reloads the round list and stores the
    ''' selection in the global semester and year values.
    ''' </summary>
    Private Sub cmbHoc_ky_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        If Loader Then
            Fill_Dot()
            getGlobalHocKy = CInt(cmbHoc_ky.SelectedValue)
            getGlobalNamHoc = CStr(cmbNam_hoc.SelectedValue)
        End If
    End Sub

    ''' <summary>
    ''' Loads the registration rounds of the semester and year shown in the combos, ordered by Dot.
    ''' The join to PLAN_KeHoachNam keeps only rounds whose year exists there. Hien_thi builds the
    ''' lookup label from the round, semester/year and the from–to dates in dd/mm/yyyy form. The
    ''' year text has its quotes doubled, while the semester text is inserted as typed.
    ''' </summary>
    Private Sub Fill_Dot()
        Try

            ' Skipped during loading or while either combo is empty, so the lookup keeps its
            ' previous list.
            If Loader And cmbHoc_ky.Text <> "" And cmbNam_hoc.Text <> "" Then
                Dim strsql As String = " Select Case a.Ky_phu When 1 Then N'X' ELSE N'' END AS Ky_phu_hien_thi," &
                        "CASE a.Hoc_tu_nguyen WHEN 1 THEN N'X' ELSE N'' END AS Hoc_tu_nguyen_hien_thi, a.*, " &
                        " CONCAT(N'Đợt:', a.Dot, N' Kỳ:', a.Hoc_ky, '/', a.Nam_hoc, N' Ngày:', CONVERT(NVARCHAR(10), a.Tu_ngay, 103), ' - ', CONVERT(NVARCHAR(10), a.Den_ngay, 103)) AS Hien_thi " &
                        " FROM PLAN_HocKyDangKy_TC a JOIN " &
                        " PLAN_KeHoachNam b ON b.Nam_hoc = a.Nam_hoc " &
                        " WHERE a.Hoc_ky = " & cmbHoc_ky.Text & " AND a.Nam_hoc = '" & cmbNam_hoc.Text.Replace("'", "''") & "' ORDER BY a.Dot"

                Dim dt As Object = Connect.SelectTable(strsql, False, CacheConnect.CacheExpiryTime.VeryShort)
                luDot.Properties.DataSource = dt
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub txtMa_sv_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
        End If
    End Sub

    ''' <summary>
    ''' Ctrl+C copies only the display text of the focused cell; SuppressKeyPress stops the key from
    ''' going on to the grid's own handling.
    ''' </summary>
    Private Sub grcDanhSach_KeyDown(sender As Object, e As KeyEventArgs) Handles grcDanhSach.KeyDown
        Dim view As GridControl = TryCast(sender, GridControl)
        Dim gView As GridView = TryCast(view.FocusedView, GridView)

        If (e.Control AndAlso e.KeyCode = Keys.C) Then
            Clipboard.SetText(gView.GetFocusedRowCellDisplayText(gView.FocusedColumn))
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' Builds one workbook with one sheet per ticked class, listing students against the subjects
    ''' registered in the chosen round. It needs a numeric round and at least one ticked class, and
    ''' stops with a message otherwise.
    ''' </summary>
    Private Sub btnThongKeSinhVienDangKy_Click(sender As Object, e As EventArgs) Handles btnThongKeSinhVienDangKy.Click
        Try
            trvLop.CallReloadChecked()
            If Not IsNumeric(luDot.EditValue) Then
                MessageBox.Show("Bạn chưa chọn đợt", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If trvLop.ID_lop_chon = "0" Or trvLop.ID_lop_chon = "" Then
                MessageBox.Show("Bạn chưa tích chọn những lớp cần in cho biểu mẫu này", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            Dim iLop_hoc As Integer = 0
            Dim iDot As Integer = CInt(luDot.EditValue)
            ' w collects the final sheets and is cleared so that only class sheets remain; wBook
            ' is reused as a loader for each class's exported report.
            Dim w As New Workbook()
            w.Version = ExcelVersion.Version2013
            w.Worksheets.Clear()
            Dim wBook As New Workbook()
            ' ID_lop_chon is a comma list placed directly in the IN clause, giving one row per
            ' ticked class.
            Dim dtlh As DataTable = Connect.SelectTable($"SELECT ID_lop, Ten_lop, Khoa_hoc FROM STU_Lop WHERE ID_lop IN ({trvLop.ID_lop_chon})", False, CacheConnect.CacheExpiryTime.VeryShort)
            For Each u As DataRow In dtlh.Rows
                iLop_hoc = u("ID_lop")
                ' Every student of the class, with empty placeholder columns that are filled or
                ' overwritten below; Du_no_hoc_phi defaults to 0.
                Dim dSinh_vien As DataTable = Connect.SelectTable("SELECT a.ID_sv, a.Ma_sv, dbo.getHODEM(a.Ho_ten) AS Ho_dem, dbo.getName(a.Ho_ten) AS Ten, a.Ho_ten, a.Ngay_sinh, c.Ten_lop, d.Trang_thai, '' Tin_chi_dang_ky, '' Tin_chi_tich_luy,'' TBCTL, '' Ma_mon_khacs, 0 as Du_no_hoc_phi 
FROM dbo.STU_HoSoSinhVien a JOIN 
dbo.STU_DanhSach b ON b.ID_sv = a.ID_sv JOIN 
dbo.STU_Lop c ON c.ID_lop = b.ID_lop LEFT JOIN 
dbo.dmTrangThaiHoc d ON d.ID_tt = b.Trang_thai 
WHERE c.ID_lop IN (" & iLop_hoc & ") 
ORDER BY dbo.getName(a.Ho_ten)", False, CacheConnect.CacheExpiryTime.VeryShort)
                ' Non-cancelled registrations in the round, only for students of this class whose
                ' status is 0.
                Dim dDang_ky_tin_chi As DataTable = Connect.SelectTable(" SELECT a.ID_sv,c.ID_mon, d.Ky_hieu, d.Ten_mon, c.So_tin_chi FROM STU_DanhSachLopTinChi a JOIN 
 PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN 
 PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN 
 dmMonHoc d ON d.ID_mon = c.ID_mon 
 WHERE a.Huy_dang_ky= 0 AND c.Ky_dang_ky = " & iDot & " AND 
 a.ID_sv IN (SELECT ID_sv FROM STU_DanhSach WHERE ID_lop IN (" & iLop_hoc & ") And Trang_thai = 0)", False, CacheConnect.CacheExpiryTime.VeryShort)
                ' Distinct subjects; each becomes a column. The same ID_mon with two different
                ' So_tin_chi values yields two rows here.
                Dim dMon_hoc As DataTable = dDang_ky_tin_chi.DefaultView.ToTable(True, "ID_mon", "Ky_hieu", "Ten_mon", "So_tin_chi")

                Dim dCong_no_hoc_phi As DataTable = Connect.SelectTable($"SELECT a.* FROM dbo.ACC_TongHopCongNoHocPhi a JOIN 
STU_DanhSach b ON b.ID_sv = a.ID_sv
WHERE b.ID_lop IN ({iLop_hoc})", False, CacheConnect.CacheExpiryTime.VeryShort)
                For Each xu As DataRow In dMon_hoc.Rows
                    ' Columns are named "M." plus ID_mon, and the Contains check keeps a repeated
                    ' ID_mon from adding a duplicate column.
                    If Not dSinh_vien.Columns.Contains("M." & xu("ID_mon")) Then
                        dSinh_vien.Columns.Add("M." & xu("ID_mon"))
                    End If
                Next
                For ISV As Integer = 0 To dSinh_vien.Rows.Count - 1
                    Dim dRSV As DataRow = dSinh_vien.Rows(ISV)
                    Dim strID_sv As String = dRSV("ID_sv")
                    Dim iTong_tin_chi As Integer = 0
                    Dim iMaMonKhacs As String = ""
                    ' A subject's credits are filled in and added to the total only when exactly
                    ' one matching registration exists; zero or several matches leave the cell
                    ' empty. For example, single registrations of 3 and 2 credits give
                    ' Tin_chi_dang_ky = 5.
                    For iM As Integer = 0 To dMon_hoc.Rows.Count - 1
                        Dim iMon_hoc As Integer = dMon_hoc.Rows(iM)("ID_mon")
                        Dim dR() As DataRow = dDang_ky_tin_chi.Select("ID_sv = '" & strID_sv & "' AND ID_mon =" & iMon_hoc & "")
                        If dR.Length = 1 Then

                            iTong_tin_chi += dR(0)("So_tin_chi")
                            dRSV("M." & iMon_hoc) = dR(0)("So_tin_chi")

                        End If
                    Next
                    dRSV("Tin_chi_dang_ky") = iTong_tin_chi
                    dRSV("Ma_mon_khacs") = iMaMonKhacs
                    ' The debt is taken from Thieu_thua only when the student has exactly one
                    ' summary row; otherwise the 0 from the query stays.
                    Dim dRMoney As DataRow() = dCong_no_hoc_phi.Select("ID_sv = '" & strID_sv & "'")
                    If dRMoney.Length = 1 Then
                        dRSV("Du_no_hoc_phi") = dRMoney(0)("Thieu_thua")
                    End If
                Next
                Dim strTieu_de As String = "THỐNG KÊ ĐĂNG KÝ HỌC"
                ' The semester number is shown as a Roman numeral via ConvertToRoman.
                Dim strHoc_ky_nam_hoc As String = String.Format("HỌC KỲ {0} NĂM HỌC {1}", ConvertToRoman(CInt(cmbHoc_ky.SelectedValue)), cmbNam_hoc.Text)
                Dim strLop As String = String.Format("KHOÁ {0} - LỚP {1}", u("Khoa_hoc"), u("Ten_lop").ToString.ToUpper)
                ' The report is rendered to XLSX in memory, reloaded with Spire.Xls, and its first
                ' sheet is renamed to the upper-case class name and copied into w.
                Dim r As New rptDanhSachDangKyMonHocTheoLop_PELRINO(dSinh_vien, dMon_hoc, strTieu_de, strHoc_ky_nam_hoc, strLop)
                Dim xlsx_Options = New XlsxExportOptionsEx()
                Dim strm = New MemoryStream()
                r.ExportToXlsx(strm, xlsx_Options)
                wBook.LoadFromStream(strm)
                Dim xSheet As Worksheet = wBook.Worksheets(0)
                xSheet.Name = u("Ten_lop").ToString.ToUpper
                w.Worksheets.AddCopy(xSheet)
                strm.Close()
            Next
            ' The wait form is closed before the save dialog appears; the Finally block closes it
            ' again harmlessly.
            SplashScreenManager.CloseForm(False)
            Dim xDialog As New SaveFileDialog()
            xDialog.Filter = "Excel Files (*.xlsx*)|*.xlsx"
            xDialog.FileName = "Dữ liệu đăng ký"
            If xDialog.ShowDialog() = DialogResult.OK Then
                ' After saving, the file is opened with the program associated with .xlsx.
                w.SaveToFile(xDialog.FileName, ExcelVersion.Version2013)
                'Open excel file 
                System.Diagnostics.Process.Start(xDialog.FileName)

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Two vertically adjacent cells merge only when both their own values and the values in the
    ''' column named by the column's Tag are equal, so a subject cell merges only within the same
    ''' value of the Tag column. Handled is always set, so the grid's default rule is bypassed. If
    ''' Tag is Nothing, ToString throws, the empty Catch swallows it, and the default decision
    ''' applies.
    ''' </summary>
    Private Sub grvDanhSach_CellMerge(sender As Object, e As CellMergeEventArgs) Handles grvDanhSach.CellMerge
        Try
            Dim view = CType(sender, GridView)
            If view Is Nothing Then Return

            ' Columns with merging disabled, and hidden columns, are left to the grid's default
            ' handling.
            If e.Column.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.False Or Not e.Column.Visible Then Return

            ' Kiểm tra giá trị hai giá trị theo cột của mình.
            Dim val1 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle1, e.Column))
            Dim c1 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle1, e.Column.Tag.ToString))
            Dim val2 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle2, e.Column))
            Dim c2 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle2, e.Column.Tag.ToString))

            If c1 = c2 And val1 = val2 Then
                e.Merge = True
                e.Handled = True
            Else
                e.Merge = False
                e.Handled = True
            End If

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Sets Chon only on bound rows whose ID also appears in the grid's currently filtered rows, so
    ''' rows hidden by the filter keep their tick. Rows without a registration all have ID 0 and so
    ''' are matched together.
    ''' </summary>
    Private Sub chkChonTatCa_CheckedChanged(sender As Object, e As EventArgs) Handles chkChonTatCa.CheckedChanged
        Try
            Dim dvGrid As DataView = grvDanhSach.DataSource
            Dim dtFiltered As DataTable = GetFilteredGirdView(grvDanhSach).ToTable
            For i As Integer = 0 To dvGrid.Count - 1
                Dim rows() As DataRow = dtFiltered.Select("ID = " & dvGrid(i)("ID").ToString)
                If rows.Length > 0 Then
                    dvGrid(i)("Chon") = chkChonTatCa.Checked
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnDuyetDangKyChoSinhVien_Click(sender As Object, e As EventArgs) Handles btnDuyetDangKyChoSinhVien.Click
        Try
            Dim dtSource As DataTable = GetChonGirdView(grvDanhSach)
            If dtSource.Rows.Count = 0 Then Exit Sub
            If MessageBox.Show("Xác nhận duyệt đăng ký cho những sinh viên này", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' Updates by the IDs of the rows returned by GetChonGirdView, then mirrors Duyet
                ' into the bound DataView so that the grid updates without a new query.
                Connect.Execute($"UPDATE STU_DanhSachLopTinChi SET Duyet = 1 WHERE ID IN ({GetTableList(dtSource, "ID")})")
                Dim dv As DataView = grvDanhSach.DataSource
                For i As Integer = 0 To dv.Count - 1
                    Dim dr() = dtSource.Select("ID = " & dv(i)("ID"))
                    If dr.Length > 0 Then
                        dv(i)("Duyet") = True
                    End If
                Next
                MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnHuyDuyetDangKyChoSinhVien_Click(sender As Object, e As EventArgs) Handles btnHuyDuyetDangKyChoSinhVien.Click
        Try
            Dim dtSource As DataTable = GetChonGirdView(grvDanhSach)
            If dtSource.Rows.Count = 0 Then Exit Sub
            ' The prompt is prefilled with the current user name; InputBox returns an empty string
            ' on Cancel, so Cancel and a blank reason both stop here.
            Dim strLy_do As String = InputBox("Nhập lý do", "Nhập", $"{gobjUser.UserName} hủy duyệt vì: ...")
            If String.IsNullOrEmpty(strLy_do.Trim) Then
                MessageBox.Show("Bạn phải nhập lý do cho thao tác này", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If MessageBox.Show("Xác nhận sẽ hủy duyệt đăng ký cho những sinh viên này", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' The reason is stored as an N'' literal with its quotes doubled, and then copied
                ' into the grid rows together with Duyet = False.
                Connect.Execute($"UPDATE STU_DanhSachLopTinChi SET Duyet = 0, Ly_do = N'{strLy_do.Replace("'", "''")}' WHERE ID IN ({GetTableList(dtSource, "ID")})")
                Dim dv As DataView = grvDanhSach.DataSource
                For i As Integer = 0 To dv.Count - 1
                    Dim dr() = dtSource.Select("ID = " & dv(i)("ID"))
                    If dr.Length > 0 Then
                        dv(i)("Duyet") = False
                        dv(i)("Ly_do") = strLy_do
                    End If
                Next
                MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Summarises registrations in the chosen round by system, course and the CLC flag, then
    ''' exports the table to Excel. iDot falls back to 0 when no round is selected.
    ''' </summary>
    Private Sub btnThongKeDangKyTheoKhoa_Click(sender As Object, e As EventArgs) Handles btnThongKeDangKyTheoKhoa.Click
        Try
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormCaption("Đang nạp dữ liệu ......")

            Dim iDot As Integer = 0
            If IsNumeric(luDot.EditValue) Then
                iDot = luDot.EditValue
            End If

            ' One row per registration (student and credit class), so the counts below count
            ' registration rows, not distinct students.
            Dim dKhoa_hoc As DataTable = Connect.SelectTable("SELECT f.ID_he, f.Ten_he, e.Khoa_hoc, ISNULL(e.isLop_chat_luong_cao,0) isLop_chat_luong_cao, 
g.ID_chuyen_nganh, g.Khoi_su_pham, a.ID_sv, c.So_tin_chi 
FROM dbo.STU_DanhSachLopTinChi a JOIN 
dbo.PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN 
dbo.PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN 
dbo.STU_DanhSach d ON d.ID_sv = a.ID_sv JOIN 
dbo.STU_Lop e ON e.ID_lop = d.ID_lop JOIN 
dbo.dmHe f ON f.ID_he = e.ID_he JOIN 
dbo.dmChuyenNganh g ON g.ID_chuyen_nganh = e.ID_chuyen_nganh  
WHERE c.Ky_dang_ky = " & iDot & "
ORDER BY f.ID_he, e.isLop_chat_luong_cao, e.Khoa_hoc", False, CacheConnect.CacheExpiryTime.VeryShort)
            ' Distinct system, course and CLC combinations form the rows of the summary.
            Dim dDanh_sach As DataTable = dKhoa_hoc.DefaultView.ToTable(True, "ID_he", "Ten_he", "Khoa_hoc", "isLop_chat_luong_cao")
            dDanh_sach.Columns.Add("So_sv_su_pham_dang_ky")
            dDanh_sach.Columns.Add("So_sv_ngoai_su_pham_dang_ky")
            dDanh_sach.Columns.Add("Tong_sv_dang_ky")
            dDanh_sach.Columns.Add("Tong_so_tin_dang_ky")
            For Each r As DataRow In dDanh_sach.Rows
                ' Groups flagged as CLC get the programme label appended to the system name.
                r("Ten_he") = r("Ten_he").ToString & IIf(r("isLop_chat_luong_cao"), " chương trình CLC", "")
                r("So_sv_su_pham_dang_ky") = dKhoa_hoc.Select(String.Format("ID_he = {0} AND Khoa_hoc = {1} AND isLop_chat_luong_cao = {2} AND Khoi_su_pham = 1", r("ID_he"), r("Khoa_hoc"), IIf(r("isLop_chat_luong_cao"), 1, 0))).Length
                r("So_sv_ngoai_su_pham_dang_ky") = dKhoa_hoc.Select(String.Format("ID_he = {0} AND Khoa_hoc = {1} AND isLop_chat_luong_cao = {2} AND Khoi_su_pham = 0", r("ID_he"), r("Khoa_hoc"), IIf(r("isLop_chat_luong_cao"), 1, 0))).Length
                ' The total is the sum of the two counts; rows whose Khoi_su_pham is neither 0 nor
                ' 1 fall into neither count.
                r("Tong_sv_dang_ky") = CInt(r("So_sv_su_pham_dang_ky")) + CInt(r("So_sv_ngoai_su_pham_dang_ky"))
                ' Credits are summed over every registration row in the group, whatever its
                ' Khoi_su_pham.
                r("Tong_so_tin_dang_ky") = SumColumn(SelectToTable(dKhoa_hoc, $"ID_he = {r("ID_he")} AND Khoa_hoc = {r("Khoa_hoc")} AND isLop_chat_luong_cao = {IIf(r("isLop_chat_luong_cao"), 1, 0)}"), "So_tin_chi")
            Next
            ' The key columns are dropped after use, so the export shows only names, course and
            ' totals.
            dDanh_sach.Columns.Remove("ID_he")
            dDanh_sach.Columns.Remove("isLop_chat_luong_cao")

            SplashScreenManager.CloseForm(False)
            ExportDataTableToExcel(dDanh_sach)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' For the chosen semester and year, compares each system, course and CLC group's student count
    ''' with how many of its students registered and how many credits they took.
    ''' </summary>
    Private Sub btnBELTAREXThongKeDangKyTheoKhoaHoc_Click(sender As Object, e As EventArgs) Handles btnBELTAREXThongKeDangKyTheoKhoaHoc.Click
        Try
            If cmbHoc_ky.Text = "" Or cmbNam_hoc.Text = "" Then Exit Sub
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormCaption("Đang nạp dữ liệu ......")
            Dim strsql As String = ""

            ' All students with status 0 in classes not yet graduated, one row per student and
            ' class.
            strsql = "SELECT a.ID_he, e.Ten_he, a.ID_lop, a.Khoa_hoc, a.isLop_chat_luong_cao, b.ID_khoi_nganh, c.ID_sv 
FROM dbo.STU_Lop a JOIN 
dbo.dmChuyenNganh b ON b.ID_chuyen_nganh = a.ID_chuyen_nganh JOIN 
dbo.STU_DanhSach c ON c.ID_lop = a.ID_lop JOIN 
dbo.STU_HoSoSinhVien d ON d.ID_sv = c.ID_sv JOIN 
dbo.dmHe e ON e.ID_he = a.ID_he
WHERE a.Ra_truong = 0 AND c.Trang_thai IN (0)
ORDER BY a.ID_he, a.isLop_chat_luong_cao, a.Khoa_hoc, b.ID_khoi_nganh"
            Dim dth_sv_full As DataTable = Connect.SelectTable(strsql, False, CacheConnect.CacheExpiryTime.VeryShort)
            ' Non-cancelled registrations in uncancelled credit classes of those students, across
            ' every round of the chosen semester and year, one row per registration.
            strsql = "SELECT a.ID_he, e.Ten_he, a.ID_lop, a.Khoa_hoc, a.isLop_chat_luong_cao, b.ID_khoi_nganh, c.ID_sv, h.So_tin_chi 
FROM dbo.STU_Lop a JOIN 
 dbo.dmChuyenNganh b ON b.ID_chuyen_nganh = a.ID_chuyen_nganh JOIN 
dbo.STU_DanhSach c ON c.ID_lop = a.ID_lop JOIN 
dbo.STU_HoSoSinhVien d ON d.ID_sv = c.ID_sv JOIN 
dbo.dmHe e ON e.ID_he = a.ID_he JOIN 
dbo.STU_DanhSachLopTinChi f ON f.ID_sv = c.ID_sv JOIN 
dbo.PLAN_LopTinChi_TC g ON g.ID_lop_tc = f.ID_lop_tc JOIN 
dbo.PLAN_MonTinChi_TC h ON h.ID_mon_tc = g.ID_mon_tc JOIN 
dbo.PLAN_HocKyDangKy_TC i ON h.Ky_dang_ky = i.Ky_dang_ky 
" & $"WHERE a.Ra_truong = 0 AND c.Trang_thai IN (0) And f.Huy_dang_ky = 0 And g.Huy_lop = 0 And i.Hoc_ky = {cmbHoc_ky.Text} And i.Nam_hoc = '{cmbNam_hoc.Text.Replace("'", "''")}' " & "
ORDER BY a.ID_he, a.Khoa_hoc, b.ID_khoi_nganh, c.ID_sv"
            Dim dth_sv_da_dang_ky_tin_chi As DataTable = Connect.SelectTable(strsql, False, CacheConnect.CacheExpiryTime.VeryShort)

            ' Distinct system, CLC and course groups, taken from the full student list so that
            ' groups with no registrations still appear.
            Dim dLop_dang_hoc As DataTable = dth_sv_full.DefaultView.ToTable(True, "ID_he", "Ten_he", "isLop_chat_luong_cao", "Khoa_hoc")
            Dim dTong_hop As New DataTable
            dTong_hop.Columns.Add("Ten_he")
            dTong_hop.Columns.Add("Tinh_chat")
            dTong_hop.Columns.Add("Khoa_hoc")
            dTong_hop.Columns.Add("Quy_mo_sinh_vien")
            dTong_hop.Columns.Add("So_sinh_vien_dang_ky_tin_chi")
            dTong_hop.Columns.Add("So_sinh_vien_su_pham_dang_ky_tin_chi")
            dTong_hop.Columns.Add("Tin_chi_tong_cong")
            dTong_hop.Columns.Add("Tin_chi_khoi_1")
            dTong_hop.Columns.Add("Tin_chi_khoi_7")
            For Each r As DataRow In dLop_dang_hoc.Rows
                Dim dR_tong_hop As DataRow = dTong_hop.NewRow
                dR_tong_hop("Ten_he") = r("Ten_he")
                ' The flag is converted from its text form; a null flag gives an empty string,
                ' which fails the Boolean conversion and ends the export in the Catch block.
                dR_tong_hop("Tinh_chat") = IIf(r("isLop_chat_luong_cao").ToString, "CLC", "Đại trà")
                dR_tong_hop("Khoa_hoc") = r("Khoa_hoc")
                Dim dQuy_mo As DataTable = SelectToTable(dth_sv_full, String.Format("ID_he = {0} AND Khoa_hoc = {1} AND isLop_chat_luong_cao = {2}", r("ID_he"), r("Khoa_hoc"), IIf(r("isLop_chat_luong_cao").ToString, "1", "0")))
                ' The group's size is its number of student rows in the full list.
                dR_tong_hop("Quy_mo_sinh_vien") = dQuy_mo.Rows.Count

                ' CLC groups count only khoi 2 rows and fill Tin_chi_tong_cong alone; other groups
                ' split into khoi 1 and khoi 3, with khoi 3 written to the Tin_chi_khoi_7 column.
                If r("isLop_chat_luong_cao").ToString Then
                    Dim dd As DataTable = SelectToTable(dth_sv_da_dang_ky_tin_chi, String.Format("ID_he = {0} AND Khoa_hoc = {1} AND isLop_chat_luong_cao = {2} AND ID_khoi_nganh =2", r("ID_he"), r("Khoa_hoc"), IIf(r("isLop_chat_luong_cao").ToString, "1", "0")))
                    ' Distinct ID_sv turns registration rows into a count of students.
                    dR_tong_hop("So_sinh_vien_dang_ky_tin_chi") = dd.DefaultView.ToTable(True, "ID_sv").Rows.Count
                    dR_tong_hop("Tin_chi_tong_cong") = SumColumn(dd, "So_tin_chi")
                Else
                    Dim dd1 As DataTable = SelectToTable(dth_sv_da_dang_ky_tin_chi, String.Format("ID_he = {0} AND Khoa_hoc = {1} AND isLop_chat_luong_cao = {2} AND ID_khoi_nganh =1", r("ID_he"), r("Khoa_hoc"), IIf(r("isLop_chat_luong_cao").ToString, "1", "0")))
                    Dim dd7 As DataTable = SelectToTable(dth_sv_da_dang_ky_tin_chi, String.Format("ID_he = {0} AND Khoa_hoc = {1} AND isLop_chat_luong_cao = {2} AND ID_khoi_nganh =3", r("ID_he"), r("Khoa_hoc"), IIf(r("isLop_chat_luong_cao").ToString, "1", "0")))
                    dR_tong_hop("So_sinh_vien_su_pham_dang_ky_tin_chi") = dd1.DefaultView.ToTable(True, "ID_sv").Rows.Count
                    ' For example, 40 distinct students in khoi 1 and 25 in khoi 3 give 65
                    ' registered students, of whom 40 are reported as teacher-training.
                    dR_tong_hop("So_sinh_vien_dang_ky_tin_chi") = dd7.DefaultView.ToTable(True, "ID_sv").Rows.Count + CInt(dR_tong_hop("So_sinh_vien_su_pham_dang_ky_tin_chi"))
                    dR_tong_hop("Tin_chi_khoi_1") = SumColumn(dd1, "So_tin_chi")
                    dR_tong_hop("Tin_chi_khoi_7") = SumColumn(dd7, "So_tin_chi")
                    dR_tong_hop("Tin_chi_tong_cong") = CInt(dR_tong_hop("Tin_chi_khoi_1")) + CInt(dR_tong_hop("Tin_chi_khoi_7"))
                End If
                dTong_hop.Rows.Add(dR_tong_hop)
            Next
            ' The wait form is still open here; it is closed in the Finally block once the export
            ' returns.
            ExportDataTableToExcel(dTong_hop)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
End Class
