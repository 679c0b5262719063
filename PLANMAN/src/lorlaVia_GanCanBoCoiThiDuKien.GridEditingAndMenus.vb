' Maintains the expected number of invigilators per unit in grvDanhSach, where each "DK.<unit id>"
' column holds a count. Edits to the row with ID_gan_cb -1 go to a per-round quota table, while
' edits to rows with a positive ID_gan_cb go to the session's unit table, whose placeholder detail
' rows are kept equal to the count. After such edits the detail and summary grids are rebuilt
' through LoadDataChiTietDuKien and LoadDataTongHop. previousCellValue, captured when an editor
' opens, and the isUpdatingCellValue flag are the state that ShowingEditor and CellValueChanged
' share. Other handlers export the three grids to one workbook, print a planned-invigilator report
' filtered by dialog choices, and keep per-user captions and visibility in the table named by
' mTableFileName.
Imports System.IO
Imports ESS.Utility
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports Spire.Xls
Imports DevExpress.XtraSplashScreen
Imports ESSConnect

Partial Public Class lorlaVia_GanCanBoCoiThiDuKien
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Also called from FocusedRowChanged with Nothing arguments, so the teacher list follows the
    ''' focused row. When the box is unchecked or the row has no ID_khoa, the full list is shown.
    ''' </summary>
    Private Sub chkHienThiGvKhoa_CheckedChanged(sender As Object, e As EventArgs) Handles chkHienThiGvKhoa.CheckedChanged
        Try
            Dim drData As DataRow = grvDanhSachKhaiBao.GetFocusedDataRow
            If drData Is Nothing Then Exit Sub

            ' The filter is applied to a copy, so mdtGiaoVien keeps every teacher for later
            ' refilters.
            Dim dtDataView As DataTable = mdtGiaoVien.Copy
            If chkHienThiGvKhoa.Checked Then
                If Not IsDBNull(drData("ID_khoa")) Then
                    dtDataView.DefaultView.RowFilter = "ID_khoa = " & drData("ID_khoa")
                    ' ToTable copies out only the rows that pass the filter, so the grid is bound
                    ' to those rows alone.
                    dtDataView = dtDataView.DefaultView.ToTable
                End If
            End If

            grcGiaoVien.DataSource = dtDataView

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each grid is exported by DevExpress to xlsx in memory and reloaded with Spire. Its first
    ''' sheet is renamed and copied into exBook, giving the sheets Số lượng, Chi tiết and Tổng hợp
    ''' in that order.
    ''' </summary>
    Private Sub btnXuatExcel_Click(sender As Object, e As EventArgs) Handles btnXuatExcel.Click
        Try
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

            Dim exBook As New Workbook
            exBook.Version = ExcelVersion.Version2010
            ' Removes the default sheets so the saved file holds only the three copies.
            exBook.Worksheets.Clear()
            Dim mWorksheet As Worksheet

            Dim exDataBook As New Workbook
            Dim options As New DevExpress.XtraPrinting.XlsxExportOptionsEx()
            ' One stream serves all three exports. SetLength(0) before each later export drops the
            ' bytes of a longer earlier export, and Position = 0 rewinds before loading.
            Dim MyStream As New MemoryStream

            'Sử dụng phương thức ExportToXlsx để xuất dữ liệu của grid view ra mảng byte
            grvDanhSach.ExportToXlsx(MyStream, options)

            'Xử dụng thư viện Spire.Xls, load dữ liệu từ MyStream
            MyStream.Position = 0
            exDataBook.LoadFromStream(MyStream)
            mWorksheet = exDataBook.Worksheets(0)
            mWorksheet.Name = "Số lượng"

            ' AddCopy takes the sheet before the next LoadFromStream replaces exDataBook's
            ' content.
            exBook.Worksheets.AddCopy(mWorksheet)

            'Sử dụng phương thức ExportToXlsx để xuất dữ liệu của grid view ra mảng byte
            MyStream.SetLength(0)
            grvDanhSachKhaiBao.ExportToXlsx(MyStream, options)

            'Xử dụng thư viện Spire.Xls, load dữ liệu từ MyStream
            MyStream.Position = 0
            exDataBook.LoadFromStream(MyStream)
            mWorksheet = exDataBook.Worksheets(0)
            mWorksheet.Name = "Chi tiết"

            exBook.Worksheets.AddCopy(mWorksheet)

            'Sử dụng phương thức ExportToXlsx để xuất dữ liệu của grid view ra mảng byte
            MyStream.SetLength(0)
            grvTongHopGanCanBo.ExportToXlsx(MyStream, options)

            'Xử dụng thư viện Spire.Xls, load dữ liệu từ MyStream
            MyStream.Position = 0
            exDataBook.LoadFromStream(MyStream)
            mWorksheet = exDataBook.Worksheets(0)
            mWorksheet.Name = "Tổng hợp"

            exBook.Worksheets.AddCopy(mWorksheet)

            MyStream.Close()

            ' Closed before the save dialog so the wait form does not cover it. Finally closes it
            ' again when an exception skips this line.
            SplashScreenManager.CloseForm(False)

            Dim saveFile As New SaveFileDialog
            saveFile.Filter = "Excel Files (*.xlsx*)|*.xlsx"
            saveFile.FileName = "Danh sách"

            If saveFile.ShowDialog = Windows.Forms.DialogResult.OK Then

                exBook.SaveToFile(saveFile.FileName, ExcelVersion.Version2010)


                ' Opens the saved file with the application Windows associates with .xlsx.
                System.Diagnostics.Process.Start(saveFile.FileName)

            End If


        Catch ex As Exception
            mdlMsg.Thongbao("Lỗi: " & ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub grvDanhSachKhaiBao_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles grvDanhSachKhaiBao.FocusedRowChanged
        Try
            chkHienThiGvKhoa_CheckedChanged(Nothing, Nothing)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds a column with the same alignment for cells and header and adds it to gridView. With
    ''' creatSum it also adds a group summary shown in that column's group footer and a column
    ''' footer summary. Fields containing "DK." or "Tong" are summed (for example "DK.12"), and any
    ''' other field gets the Custom type, so the grid computes no value for it by itself.
    ''' </summary>
    Private Function CreateGridColumn(Caption As String, FieldName As String, gridView As DevExpress.XtraGrid.Views.Grid.GridView, Optional hAligment As HorzAlignment = HorzAlignment.Center, Optional Visible As Boolean = True, Optional creatSum As Boolean = False) As GridColumn
        Dim fGridColumn As New GridColumn

        fGridColumn.Caption = Caption
        fGridColumn.FieldName = FieldName

        fGridColumn.AppearanceCell.Options.UseTextOptions = True
        fGridColumn.AppearanceCell.TextOptions.HAlignment = hAligment

        fGridColumn.AppearanceHeader.Options.UseTextOptions = True
        fGridColumn.AppearanceHeader.TextOptions.HAlignment = hAligment

        fGridColumn.Visible = Visible

        If creatSum Then
            Dim fGridGroupSummaryItem As New DevExpress.XtraGrid.GridGroupSummaryItem
            fGridGroupSummaryItem.FieldName = FieldName
            fGridGroupSummaryItem.Tag = FieldName
            If FieldName.Contains("DK.") Or FieldName.Contains("Tong") Then
                fGridGroupSummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            Else
                fGridGroupSummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Custom
            End If

            fGridGroupSummaryItem.ShowInGroupColumnFooter = fGridColumn
            gridView.GroupSummary.Add(fGridGroupSummaryItem)

            Dim fGroupFooterSumColumn As DevExpress.XtraGrid.GridColumnSummaryItem
            fGroupFooterSumColumn = fGridColumn.Summary.Add()
            If FieldName.Contains("DK.") Or FieldName.Contains("Tong") Then
                fGroupFooterSumColumn.FieldName = FieldName
                fGroupFooterSumColumn.SummaryType = DevExpress.Data.SummaryItemType.Sum
                fGroupFooterSumColumn.DisplayFormat = "{0}"
            Else
                fGroupFooterSumColumn.SummaryType = DevExpress.Data.SummaryItemType.Custom
            End If

            fGridColumn.BestFit()
        Else
        End If

        gridView.Columns.Add(fGridColumn)

        Return fGridColumn
    End Function

    ''' <summary>
    ''' Stores the value as it was before editing, so CellValueChanged can put it back when the new
    ''' entry is not numeric.
    ''' </summary>
    Private Sub grvDanhSach_ShowingEditor(sender As Object, e As CancelEventArgs) Handles grvDanhSach.ShowingEditor
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        previousCellValue = view.GetFocusedValue()
    End Sub

    ''' <summary>
    ''' Saves a change to a "DK.&lt;unit id&gt;" count at once. Empty or 0 deletes the unit's
    ''' record, a number upserts it, and anything else restores the old value. Every path that saves
    ''' also recomputes the row's Tong with SumRow.
    ''' </summary>
    Private Sub grvDanhSach_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles grvDanhSach.CellValueChanged
        Try
            Dim drData As DataRow = grvDanhSach.GetFocusedDataRow

            Dim irow = e.RowHandle
            Dim colFieldName As String = e.Column.FieldName
            ' SetRowCellValue inside this method raises CellValueChanged again, so the flag turns
            ' those nested calls into no-ops. Columns without "DK." are ignored.
            If colFieldName.Contains("DK.") AndAlso Not isUpdatingCellValue Then
                Dim soluongDuKien As Object = grvDanhSach.GetRowCellValue(e.RowHandle, colFieldName)
                ' Empty or "0" means the unit no longer takes part, so its record is removed
                ' instead of being stored as 0.
                If String.IsNullOrEmpty(soluongDuKien) OrElse soluongDuKien.ToString = "0" Then
                    ' The unit ID is the text after the dot: "DK.12" gives "12".
                    Dim IdDonvi As String = colFieldName.Split(".")(1)
                    ' The -1 row is the round-wide quota keyed by ID_dot_thi. Positive values are
                    ' real session IDs.
                    If drData("ID_gan_cb") = -1 Then
                        Dim sSqlScript As String = String.Format("DELETE TCT_DotThi_CanBoCoiThiDuKienDonVi_DinhMuc WHERE ID_dot_thi = {0} AND ID_dv = {1}", luDot.EditValue, IdDonvi)
                        ESSConnect.Connect.Execute(sSqlScript)
                        grvDanhSach.SetRowCellValue(irow, "Tong", SumRow(drData))
                        Exit Sub
                    ElseIf drData("ID_gan_cb") > 0 Then
                        Dim sSqlScript As String = String.Format("DELETE TCT_DotThi_CanBoCoiThiDuKienDonVi WHERE ID_gan_cb = {0} AND ID_dv = {1}", drData("ID_gan_cb"), IdDonvi)
                        ESSConnect.Connect.Execute(sSqlScript)
                        ' Session rows own detail rows, so the detail and summary grids are
                        ' reloaded. The quota path above does not reload them.
                        LoadDataChiTietDuKien()
                        LoadDataTongHop()
                        grvDanhSach.SetRowCellValue(irow, "Tong", SumRow(drData))
                        Exit Sub
                    End If
                End If

                If IsNumeric(soluongDuKien) Then
                    Dim IdDonvi As String = colFieldName.Split(".")(1)
                    Dim sSqlScript As String = ""
                    ' The quota row is upserted by round and unit, and it has no detail rows to
                    ' keep in step.
                    If drData("ID_gan_cb") = -1 Then
                        sSqlScript = String.Format("IF EXISTS(SELECT * FROM TCT_DotThi_CanBoCoiThiDuKienDonVi_DinhMuc WHERE ID_dot_thi = {0} AND ID_dv = {1} ) 
    BEGIN 
        UPDATE TCT_DotThi_CanBoCoiThiDuKienDonVi_DinhMuc SET So_luong = {2} WHERE ID_dot_thi = {0} AND ID_dv = {1} 
    END 
ELSE 
    BEGIN 
        INSERT INTO TCT_DotThi_CanBoCoiThiDuKienDonVi_DinhMuc(ID_dot_thi,ID_dv,So_luong) VALUES({0},{1},{2}) 
    END", luDot.EditValue, IdDonvi, soluongDuKien)
                        ESSConnect.Connect.Execute(sSqlScript)
                    ElseIf drData("ID_gan_cb") > 0 Then
                        ' One batch upserts the unit row, then its trailing SELECT returns
                        ' ID_gan_du_kien as the scalar even when the row already existed.
                        sSqlScript = String.Format("IF EXISTS(SELECT * FROM TCT_DotThi_CanBoCoiThiDuKienDonVi WHERE ID_gan_cb = {0} AND ID_dv = {1} ) 
    BEGIN 
        UPDATE TCT_DotThi_CanBoCoiThiDuKienDonVi SET So_luong = {2} WHERE ID_gan_cb = {0} AND ID_dv = {1} 
    END 
ELSE 
    BEGIN 
        INSERT INTO TCT_DotThi_CanBoCoiThiDuKienDonVi(ID_gan_cb,ID_dv,So_luong) VALUES({0},{1},{2}) 
    END
SELECT TOP 1 ID_gan_du_kien FROM TCT_DotThi_CanBoCoiThiDuKienDonVi WHERE ID_gan_cb = {0} AND ID_dv = {1}", drData("ID_gan_cb"), IdDonvi, soluongDuKien)
                        Dim ID_gan_du_kien As Integer = ESSConnect.Connect.ExecuteScalar(sSqlScript)

                        Dim dtChiTiet As DataTable = ESSConnect.Connect.SelectTable(String.Format("SELECT * FROM dbo.TCT_DotThi_CanBoCoiThiDuKienChiTiet WHERE ID_gan_du_kien = {0} ", ID_gan_du_kien), False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                        ' Brings the placeholder count up to the new value. With 2 rows and 5
                        ' entered, the loop runs for index 0 to 2 and inserts 3 rows with an empty
                        ' ID_cb.
                        If dtChiTiet.Rows.Count < soluongDuKien Then
                            For index As Integer = 0 To (soluongDuKien - dtChiTiet.Rows.Count - 1)
                                Dim sSql_update As String = String.Format("INSERT INTO TCT_DotThi_CanBoCoiThiDuKienChiTiet(ID_gan_du_kien, ID_cb) VALUES({0},'')", ID_gan_du_kien)
                                ESSConnect.Connect.Execute(sSql_update)
                            Next

                            LoadDataChiTietDuKien()
                            LoadDataTongHop()

                        ElseIf dtChiTiet.Rows.Count > soluongDuKien Then
                            Dim result As DialogResult = MessageBox.Show("Số lượng hiện tại lớn hơn số lượng bạn nhập, xác nhận tiếp tục, số lượng thừa sẽ được xóa khỏi hệ thống?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                            If result = DialogResult.Yes Then
                                ' With the user's consent, rows are deleted from the last one back
                                ' until the count is reached. With 5 rows and 3 entered, indexes 4
                                ' and 3 go. Because RemoveAt shrinks dtChiTiet, the Rows.Count
                                ' check sees each deletion.
                                For index = dtChiTiet.Rows.Count - 1 To 0 Step -1
                                    If dtChiTiet.Rows.Count = soluongDuKien Then
                                        Exit For
                                    End If

                                    Dim sSql_update As String = String.Format("DELETE TCT_DotThi_CanBoCoiThiDuKienChiTiet WHERE ID_gan_cb_ct = {0}", dtChiTiet.Rows(index)("ID_gan_cb_ct"))
                                    ESSConnect.Connect.Execute(sSql_update)

                                    dtChiTiet.Rows.RemoveAt(index)
                                Next
                                LoadDataChiTietDuKien()
                                LoadDataTongHop()
                            Else
                                ' On No, the stored count is reset to the number of existing rows
                                ' and the cell shows that number again. With 5 rows and 3 entered,
                                ' both go back to 5.
                                ESSConnect.Connect.Execute(String.Format("UPDATE TCT_DotThi_CanBoCoiThiDuKienDonVi SET So_luong = {2} WHERE ID_gan_cb = {0} AND ID_dv = {1}", drData("ID_gan_cb"), IdDonvi, dtChiTiet.Rows.Count))
                                isUpdatingCellValue = True
                                grvDanhSach.SetRowCellValue(irow, colFieldName, dtChiTiet.Rows.Count)
                                isUpdatingCellValue = False

                            End If

                        End If

                    End If
                    grvDanhSach.SetRowCellValue(irow, "Tong", SumRow(drData))
                Else
                    ' The restore runs under the flag, so it does not save previousCellValue
                    ' again.
                    isUpdatingCellValue = True
                    grvDanhSach.SetRowCellValue(irow, colFieldName, previousCellValue)
                    isUpdatingCellValue = False
                End If
            Else
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the count, detail and summary data in that order, after KiemTraDungDanDuLieu has
    ''' run.
    ''' </summary>
    Private Sub btnRenewCaThi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnRenewCaThi.ItemClick
        Try
            SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu...")

            KiemTraDungDanDuLieu()

            LoadDataSoLuongDuKien()

            LoadDataChiTietDuKien()

            LoadDataTongHop()

        Catch ex As Exception
            mdlMsg.Thongbao("Lỗi: " & ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        Finally
            SplashScreenManager.CloseForm(False)

        End Try
    End Sub

    Private Sub btnDanhSachCanBoCoiThiDuKien_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDanhSachCanBoCoiThiDuKien.ItemClick
        Try
            ' Without a chosen round there is nothing to list.
            If luDot.Text = "" Then Exit Sub

            Dim dtTimeThi As DataTable = ESSConnect.Connect.SelectTable(String.Format("SELECT DISTINCT Ngay_thi FROM TCT_DotThi_Phong WHERE ID_dot_thi = {0} AND Ngay_thi IS NOT NULL ORDER BY Ngay_thi", luDot.EditValue), False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

            ' The dialog is given the round's distinct exam dates. A Tag of True means it was
            ' confirmed, and Ngay_this, Cas and Tiets then hold comma-separated choices.
            Dim f As New frmTuyChonInTCT(dtTimeThi)
            f.ShowDialog()
            If f.Tag Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu...")

                ' Builds one row per room and session, with a week label and a weekday name in
                ' which DATEPART value 1 is Sunday, as under SQL Server's default DATEFIRST. The
                ' inner joins drop sessions outside every week plan and rooms with no candidates,
                ' and Si_so_da_chia counts candidates. The WHERE clause is left open so the
                ' filters below can be appended before GROUP BY.
                Dim sSql As String = String.Format("SELECT DISTINCT CONCAT(N'Tuần ', kht.Tuan_thu, ' (', DAY(kht.Tu_ngay),' - ', CONVERT(NVARCHAR(10),kht.Den_ngay,103),')') AS Tuan, a.Ngay_thi, 
CASE 
   WHEN DATEPART(dw, a.Ngay_thi) = 1 THEN N'Chủ nhật'
   WHEN DATEPART(dw, a.Ngay_thi) = 2 THEN N'Thứ hai'
   WHEN DATEPART(dw, a.Ngay_thi) = 3 THEN N'Thứ ba'
   WHEN DATEPART(dw, a.Ngay_thi) = 4 THEN N'Thứ tư'
   WHEN DATEPART(dw, a.Ngay_thi) = 5 THEN N'Thứ năm'
   WHEN DATEPART(dw, a.Ngay_thi) = 6 THEN N'Thứ sáu'
   WHEN DATEPART(dw, a.Ngay_thi) = 7 THEN N'Thứ bảy'
END AS Thu, tg.Ca, a.Tu_tiet, tg.Gio_bat_dau, e.Ky_hieu, e.Ten_mon, a.Si_so, c.So_phong, c.ID_loai_phong, 
count(ts.ID_sv) AS Si_so_da_chia, gv1.Ho_ten AS Giao_vien1, bm1.Bo_mon AS Bo_mon1, gv2.Ho_ten AS Giao_vien2, bm2.Bo_mon AS Bo_mon2, '' AS Bo_mon,
k1.Ten_khoa AS Ten_khoa1, k2.Ten_khoa AS Ten_khoa2, '' AS Ten_khoa 
FROM dbo.TCT_DotThi_Phong a LEFT JOIN 
dbo.dmPhongHoc c On c.ID_phong = a.ID_phong LEFT JOIN 
dbo.dmHinhThucThi d On d.ID_hinh_thuc = c.ID_hinh_thuc LEFT JOIN 
dbo.dmMonHoc e on a.ID_mons = e.ID_mon LEFT JOIN 
dbo.dmGioThi tg ON tg.Tiet = a.Tu_tiet JOIN 
dbo.PLAN_KeHoachTuan kht ON a.Ngay_thi BETWEEN kht.Tu_ngay And kht.Den_ngay JOIN 
dbo.TCT_DotThi_ThiSinh ts ON ts.ID_dot_thi_phong = a.ID_dot_thi_phong LEFT JOIN 
dbo.PLAN_GiaoVien gv1 ON gv1.ID_cb = a.ID_cb_coi_thi1 LEFT JOIN 
dbo.dmBoMon bm1 ON bm1.ID_bm = gv1.ID_bm LEFT JOIN 
dbo.dmKhoa k1 ON k1.ID_khoa = bm1.ID_khoa LEFT JOIN 
dbo.PLAN_GiaoVien gv2 ON gv2.ID_cb = a.ID_cb_coi_thi2 LEFT JOIN 
dbo.dmBoMon bm2 ON bm2.ID_bm = gv2.ID_bm LEFT JOIN 
dbo.dmKhoa k2 ON k2.ID_khoa = bm2.ID_khoa 
WHERE a.Tu_tiet >=0 AND a.ID_dot_thi = {0}", luDot.EditValue)

                If Not String.IsNullOrEmpty(f.Ngay_this) Then
                    ' The value ", " counts as no selection, so no date filter is added.
                    If f.Ngay_this = ", " Then

                    Else
                        Dim listNgayChon As List(Of String) = f.Ngay_this.Split(",").ToList
                        Dim listNgayChonString As New List(Of String)
                        For Each item In listNgayChon
                            ' Each chosen date is parsed with CDate and written as a quoted
                            ' yyyy-MM-dd literal, which SQL Server reads the same way in any
                            ' language setting.
                            listNgayChonString.Add("'" & CDate(item).ToString("yyyy-MM-dd") & "'")
                        Next
                        sSql &= String.Format(" AND a.Ngay_thi IN ({0})", String.Join(",", listNgayChonString))
                    End If

                End If

                If Not String.IsNullOrEmpty(f.Cas) Then
                    If f.Cas = ", " Then

                    Else
                        ' Shifts and periods are inserted as given, so they must be
                        ' comma-separated numbers.
                        sSql &= String.Format(" AND tg.Ca IN ({0})", f.Cas)
                    End If
                End If

                If Not String.IsNullOrEmpty(f.Tiets) Then
                    If f.Tiets = ", " Then

                    Else
                        sSql &= String.Format(" AND tg.Tiet IN ({0})", f.Tiets)
                    End If
                End If

                ' GROUP BY and ORDER BY are appended last, because every filter above belongs to
                ' the WHERE clause.
                sSql &= "
GROUP BY kht.Tuan_thu, tg.Ca, c.ID_loai_phong, kht.Tu_ngay, kht.Den_ngay, a.Ngay_thi, a.Tu_tiet, tg.Gio_bat_dau, e.Ky_hieu, e.Ten_mon, a.Si_so, c.So_phong, gv1.Ho_ten, bm1.Bo_mon, gv2.Ho_ten, bm2.Bo_mon, k1.Ten_khoa, k2.Ten_khoa 
ORDER BY a.Ngay_thi, tg.Ca, c.ID_loai_phong, a.Tu_tiet, c.So_phong"

                Dim dtData As DataTable = ESSConnect.Connect.SelectTable(sSql, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

                ' Leaving here still runs Finally, which closes the wait form.
                If dtData.Rows.Count = 0 Then
                    MessageBox.Show("Không có dữ liệu cho báo cáo", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                Call AddTieuDe(dtData, "")
                Call AddTieuDe(dtData, "Tieu_de1", String.Format("BẢNG PHÂN CÔNG CBCT KỲ THI KTHP. HỌC KỲ {0} NĂM HỌC {1}", ConvertToRoman(luHocKy.EditValue), luNamHoc.Text))
                ' The second title is built from the selected round's Dot_thi through
                ' ConvertToRoman and from its Tu_ngay and Den_ngay as dd/MM.
                Call AddTieuDe(dtData, "Tieu_de2", String.Format("(ĐỢT {0}: TỪ {1} ĐẾN {2})", ConvertToRoman(luDot.GetSelectedDataRow("Dot_thi")), CDate(luDot.GetSelectedDataRow("Tu_ngay")).ToString("dd/MM"), CDate(luDot.GetSelectedDataRow("Den_ngay")).ToString("dd/MM")))

                Dim rpt As New rptVELVORIA_DanhSachCanBoCoiThiDuKien(dtData)

                PrintXtraReport(rpt)
            Else

            End If

        Catch ex As Exception
            mdlMsg.Thongbao("Lỗi: " & ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Before the settings form opens, every grvDanhSach column without a row for the current user
    ''' gets one: TT 0, isEdit 1, and isActive taken from the column's current visibility. The grid
    ''' is reapplied only when the form returns a Tag of True.
    ''' </summary>
    Private Sub btnThietLapTruongHienThi_ItemClick(sender As Object, e As EventArgs) Handles btnThietLapTruongHienThi.ItemClick
        Try
            Dim dtFieldName As DataTable = ESSConnect.Connect.SelectTable(String.Format("SELECT * FROM {0} WHERE UserID = '{1}'", mTableFileName, Replace(CStr(mdlCommon.gobjUser.UserID), "'", "''")), False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

            For Each column As DevExpress.XtraGrid.Columns.GridColumn In grvDanhSach.Columns
                Dim dr() As DataRow = dtFieldName.Select("FieldName = '" & column.FieldName & "'")

                If dr.Length = 0 Then
                    Dim isActive As Integer = 1
                    Dim isEdit As Integer = 1

                    If Not column.Visible Then isActive = 0
                    Dim Sql As String = String.Format("INSERT INTO {4}(FieldName,Caption,TT,isActive,isEdit,UserID) VALUES (N'{0}',N'{1}',0,{2},{3},'{5}')", Replace(column.FieldName, "'", "''"), Replace(column.Caption, "'", "''"), isActive, isEdit, mTableFileName, Replace(CStr(mdlCommon.gobjUser.UserID), "'", "''"))
                    ESSConnect.Connect.Execute(Sql)
                End If
            Next

            ''''''''''mở form thiết lập field name
            Dim f As New frmThietLapThongTinFieldName(mTableFileName)
            f.StartPosition = FormStartPosition.CenterScreen
            f.ShowDialog()

            If f.Tag = True Then
                SetColInGridView()
            Else
                '' f.Tag = False nghĩa là là ấn nút đóng giá trị không đổi thì không reload
            End If
        Catch ex As Exception
            mdlMsg.Thongbao("Lỗi: " & ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' First deletes the user's setting rows whose FieldName no longer matches a column, then
    ''' applies caption and visibility from the rows that remain. Columns without a row keep their
    ''' current settings.
    ''' </summary>
    Private Sub SetColInGridView()
        Try
            Dim dtFieldName As DataTable = ESSConnect.Connect.SelectTable(String.Format("SELECT * FROM {0} WHERE UserID = '{1}'", mTableFileName, Replace(CStr(mdlCommon.gobjUser.UserID), "'", "''")), False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

            For Each dr As DataRow In dtFieldName.Rows
                If grvDanhSach.Columns(dr("FieldName").ToString) Is Nothing Then
                    Dim Sql As String = String.Format("DELETE {0} WHERE FieldName = N'{1}' AND UserID = '{2}'", mTableFileName, Replace(dr("FieldName").ToString, "'", "''"), Replace(CStr(mdlCommon.gobjUser.UserID), "'", "''"))
                    ESSConnect.Connect.Execute(Sql)
                End If
            Next

            For Each column As DevExpress.XtraGrid.Columns.GridColumn In grvDanhSach.Columns
                Dim dr() As DataRow = dtFieldName.Select("FieldName = '" & column.FieldName & "'")
                If dr.Length > 0 Then
                    'set tên caption của các field trên filed name
                    column.Caption = dr(0)("Caption").ToString

                    'set hide field
                    column.Visible = dr(0)("isActive")
                End If
            Next
        Catch ex As Exception
            mdlMsg.Thongbao("Lỗi: " & ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
