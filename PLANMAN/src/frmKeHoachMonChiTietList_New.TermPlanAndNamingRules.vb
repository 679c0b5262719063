' Builds a whole-school term plan workbook in Excel for the selected school year, toggles row
' selection in the subject grid, and refreshes the credit-class naming rules. The export queries
' plan rows and merges up to five teacher names into the Ho_ten column. It then renders one report
' per faculty to xlsx in memory and copies each report's first sheet into a single Spire workbook,
' which is saved where the user chooses. The rule dialog reloads the shared table
' mdtQuyDinhKyHieuLopTC only when it reports a change through its Tag.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraSplashScreen
Imports ESSConnect
Imports ESSUtility

Partial Public Class frmKeHoachMonChiTietList_New
    Inherits System.Windows.Forms.Form

    Private Sub barKeHoachMonTheoKy_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barKeHoachMonTheoKy.ItemClick
        Try
            ' Without a school year the handler exits before any query or wait form.
            If mNam_hoc = "" Then Exit Sub
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

            ' Ho_ten starts as an empty placeholder that is filled after the query. The five LEFT
            ' JOINs keep plan rows whose teacher slots are empty, with null names. The year has
            ' its quotes doubled before being placed in the SQL text.
            Dim sql As String = "SELECT CONCAT(N'Kỳ ',a.Hoc_ky) Hoc_ky, b.ID_lop, b.Ten_lop, c.ID_mon, c.Ky_hieu, c.Ten_mon, a.So_hoc_trinh, b.ID_khoa, k.Ten_khoa, he.Ten_he, cn.Chuyen_nganh, 
a.Ly_thuyet, a.Thuc_hanh, '' Ho_ten, d.Ho_ten AS Ho_ten1, e.Ho_ten AS Ho_ten2, f.Ho_ten AS Ho_ten3, g.Ho_ten AS Ho_ten4, h.Ho_ten AS Ho_ten5
FROM PLAN_KeHoachMon a JOIN 
STU_Lop b ON a.ID_lop = b.ID_lop JOIN 
dmKhoa k ON b.ID_khoa = k.ID_khoa JOIN
dmChuyenNganh cn ON b.ID_chuyen_nganh = cn.ID_chuyen_nganh JOIN
dmHe he ON b.ID_he = he.ID_he JOIN
dmMonHoc c ON a.ID_mon = c.ID_mon LEFT JOIN 
PLAN_GiaoVien d ON a.ID_cb = d.ID_cb LEFT JOIN
PLAN_GiaoVien e ON a.ID_cb2 = e.ID_cb LEFT JOIN
PLAN_GiaoVien f ON a.ID_cb3 = f.ID_cb LEFT JOIN
PLAN_GiaoVien g ON a.ID_cb4 = g.ID_cb LEFT JOIN
PLAN_GiaoVien h ON a.ID_cb5 = h.ID_cb 
WHERE a.Nam_hoc = '" & mNam_hoc.Replace("'", "''") & "'"

            ' A filter is added only when its lookup holds a numeric value, so an empty lookup
            ' leaves that dimension unrestricted. The ORDER BY sorts rows by system, cohort,
            ' major, class, term and subject.
            If IsNumeric(luID_he.EditValue) Then sql &= " AND b.ID_he = " & luID_he.EditValue
            If IsNumeric(luKhoaHoc.EditValue) Then sql &= " AND b.Khoa_hoc = " & luKhoaHoc.EditValue
            If IsNumeric(luID_chuyen_nganh.EditValue) Then sql &= " AND b.ID_chuyen_nganh = " & luID_chuyen_nganh.EditValue
            If IsNumeric(luID_khoa.EditValue) Then sql &= " AND b.ID_khoa = " & luID_khoa.EditValue
            sql += vbCrLf & "ORDER BY he.Ten_he, b.Khoa_hoc, cn.Chuyen_nganh, b.Ten_lop, a.Hoc_ky, c.Ten_mon"


            Dim dt As DataTable = Connect.SelectTable(sql, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            For Each row As DataRow In dt.Rows
                Dim taglist As New List(Of String)
                ' Null names become empty strings through ToString and are skipped, and repeated
                ' names are dropped. For example, names A, B, A, null, null give Ho_ten = "A,B".
                ' If a row has no names, Ho_ten stays empty.
                If String.IsNullOrEmpty(row("Ho_ten1").ToString) = False Then If taglist.Contains(row("Ho_ten1").ToString) = False Then taglist.Add(row("Ho_ten1").ToString)
                If String.IsNullOrEmpty(row("Ho_ten2").ToString) = False Then If taglist.Contains(row("Ho_ten2").ToString) = False Then taglist.Add(row("Ho_ten2").ToString)
                If String.IsNullOrEmpty(row("Ho_ten3").ToString) = False Then If taglist.Contains(row("Ho_ten3").ToString) = False Then taglist.Add(row("Ho_ten3").ToString)
                If String.IsNullOrEmpty(row("Ho_ten4").ToString) = False Then If taglist.Contains(row("Ho_ten4").ToString) = False Then taglist.Add(row("Ho_ten4").ToString)
                If String.IsNullOrEmpty(row("Ho_ten5").ToString) = False Then If taglist.Contains(row("Ho_ten5").ToString) = False Then taglist.Add(row("Ho_ten5").ToString)
                If taglist.Count > 0 Then row("Ho_ten") = String.Join(",", taglist)
            Next

            ' Each distinct pair of ID_khoa and Ten_khoa becomes one sheet. No pairs means the
            ' query returned no rows, so the user is told and nothing is exported.
            Dim dtKhoa As DataTable = dt.DefaultView.ToTable(True, "ID_khoa", "Ten_khoa")
            If dtKhoa.Rows.Count = 0 Then
                Thongbao("Không có dữ liệu phù hợp theo tham số bạn lọc. Hãy kiểm tra lại ./.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Dim mdtList As DataTable
            Dim excel As New Spire.Xls.Workbook
            excel.Version = Spire.Xls.ExcelVersion.Version2010
            ' The default sheets are removed so the output holds only the faculty sheets.
            excel.Worksheets.Clear()
            Dim tempExcel As New Spire.Xls.Workbook
            For index1 As Integer = 0 To dtKhoa.Rows.Count - 1
                mdtList = mdlCommon.SelectToTable(dt, "ID_khoa = " & dtKhoa.Rows(index1)("ID_khoa").ToString)
                Dim frptQuyetDinhChuyenTruong As New rptPELRINO_KeHoachNamTheoLop(mdtList)
                Dim option1 As New DevExpress.XtraPrinting.XlsxExportOptionsEx()
                Dim streamOutput As New System.IO.MemoryStream()
                frptQuyetDinhChuyenTruong.ExportToXlsx(streamOutput, option1)
                ' tempExcel is reloaded on each pass, and only worksheet 0 of the exported report
                ' is copied, under the faculty name.
                tempExcel.LoadFromStream(streamOutput)
                Dim sheet As Spire.Xls.Worksheet = tempExcel.Worksheets(0)
                sheet.Name = dtKhoa.Rows(index1)("Ten_khoa").ToString
                excel.Worksheets.AddCopy(sheet)
                streamOutput.Close()
            Next
            ' The wait form closes before the modal save dialog opens. The Finally block closes it
            ' again on every exit path.
            SplashScreenManager.CloseForm(False)

            Dim mFile = New SaveFileDialog
            mFile.Filter = "Excel Files (*.xlsx*)|*.xlsx"
            mFile.FileName = "Kế hoạch toàn trường"
            If mFile.ShowDialog = Windows.Forms.DialogResult.OK Then
                excel.SaveToFile(mFile.FileName, Spire.Xls.ExcelVersion.Version2010)
                ' After saving, the file opens in the application associated with xlsx files.
                System.Diagnostics.Process.Start(mFile.FileName)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Each row of the grid's underlying view is set to the checkbox state only if a row with the
    ''' same ID_lop and ID_mon survives the current grid filter. Hidden rows keep their Chon value,
    ''' and errors are ignored.
    ''' </summary>
    Private Sub chkChonTatCa_CheckedChanged(sender As Object, e As EventArgs) Handles chkChonTatCa.CheckedChanged
        Try
            Dim mdvMon As DataView = grvDanhSach.DataSource
            Dim mdt As DataTable = GetFilteredGirdView(grvDanhSach).ToTable
            For i = 0 To mdvMon.Count - 1
                Dim rows() As DataRow = mdt.Select(String.Format("ID_lop = '{0}' AND ID_mon = '{1}'", mdvMon.Item(i)("ID_lop").ToString, mdvMon.Item(i)("ID_mon").ToString))
                If rows.Length > 0 Then mdvMon.Item(i)("Chon") = chkChonTatCa.Checked
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnThietLapQuyTacDatTenKyHieuLopTinChi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnThietLapQuyTacDatTenKyHieuLopTinChi.ItemClick
        Try
            Dim frm As New lorlaVia_QuyDinhKyHieuLopTinChi
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            ' The dialog's Tag is read as a Boolean. When it is true, the rules are re-read
            ' without caching, ordered by STT.
            If CBool(frm.Tag) Then
                mdtQuyDinhKyHieuLopTC = Connect.SelectTable("SELECT * FROM PLAN_QuyDinhKyHieuLopTinChi_TC ORDER BY STT", True, CacheConnect.CacheExpiryTime.NoCache)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Delegate Function MyDelegate(Khoa_hoc As String) As Integer
End Class
