' Handlers and helpers for a credit-class planning form. They delete credit classes, append single
' rows to data tables, toggle a split panel, normalize all classes of the term, open an import
' dialog and export the list grid to Excel. FormatGridView builds the banded week layout from a
' KeHoachTuan_BLL stored in _khTuan. grvDanhSach_CustomSummaryCalculate reads that same _khTuan to
' map each "T.<ID_kh_tuan>" column to a slot in arrSum, so summaries only work once the layout has
' been built. The deletion and normalization handlers both finish by reloading dtLop_tin_chi
' through PLAN_LopTinChi_Load_TongHop_ByKy for the current Ky_dang_ky.
Imports System.IO
Imports DevExpress.Data
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraSplashScreen
Imports DevExpress.Utils
Imports ESS.Bussines
Imports System.Data.SqlClient
Imports ESS.Objects
Imports ESSConnect
Imports DevExpress.Printing.Core.Native
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Layout

Partial Public Class frmKeHoachMonChiTietListVALLALIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the focused credit class only after the user confirms and only if no student is
    ''' registered in it. It then logs the deletion, reloads the term's class table and refreshes
    ''' the dependent views. Any exception, including one from having no focused row, ends in the
    ''' catch and is shown to the user.
    ''' </summary>
    Private Sub btnXoaLopTinChi_Click(sender As Object, e As EventArgs) Handles btnXoaLopTinChi.Click
        Try
            If DialogResult.Yes = MessageBox.Show("Bạn có chắc chắn muốn xóa lớp tín chỉ này ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then
                Dim id_lop_tc As Integer = grvLopTinChi.GetFocusedDataRow.Item("ID_lop_tc")
                ' COUNT without GROUP BY always yields one row, so SL is 0 for a class with no
                ' registrations and deletion goes ahead.
                Dim sql_select As String = "Select COUNT(ID_sv) AS SL FROM STU_DanhSachLopTinChi WHERE ID_lop_tc=" & id_lop_tc
                Dim dtData As DataTable = Connect.SelectTable(sql_select)
                If dtData.Rows.Count > 0 Then
                    If IsNumeric(dtData.Rows(0).Item("SL")) Then
                        ' One or more registered students stops the deletion here, before anything
                        ' is changed.
                        If dtData.Rows(0).Item("SL") > 0 Then
                            Thongbao("Lớp này đã có sinh viên đăng ký, bạn hãy hủy lớp thay vì xóa")
                            Return
                        End If
                    End If
                End If
                Dim motc_b As New MonTinChi_Bussines
                Call motc_b.Xoa_ESSLopTinChi(id_lop_tc)
                SaveLog(733, LoaiSuKien.Xoa, gobjUser.UserName & " xóa lớp tín chỉ " & grvLopTinChi.GetFocusedDataRow.Item("Ten_lop_tc") & " ID_lop_tc " & id_lop_tc)
                Dim arrParams(0) As SqlParameter
                arrParams(0) = New SqlParameter("@Ky_dang_ky", Ky_dang_ky)
                dtLop_tin_chi = Connect.SelectTableSP("PLAN_LopTinChi_Load_TongHop_ByKy", arrParams)
                ' The focus-changed handler is called with Nothing for both sender and e, so it is
                ' used here purely to refresh what depends on the focused row.
                grvDanhSach_FocusedRowChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' Returns So_uong from the first _dtDanhSach row whose ID_lop matches, or 0 when none does.
    ''' The id is compared as a quoted literal, e.g. 15 gives the filter ID_lop='15'. With duplicate
    ''' matches the first row wins.
    ''' </summary>
    Private Function GetSoLuongBYID_lop(ID_lop As Integer) As Integer
        Dim arrD As DataRow() = _dtDanhSach.Select("ID_lop='" & ID_lop & "'")
        If arrD.Length > 0 Then
            Return arrD(0).Item("So_uong")
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Appends one subject row built from the object, then calls AcceptChanges so the row is
    ''' Unchanged rather than Added. Every column except the campus ID must exist in dt, or Item
    ''' throws.
    ''' </summary>
    Private Sub ImportMonTinChi(objMonTC As ESSMonTinChi, dt As DataTable)
        Dim newRow As DataRow = dt.NewRow
        newRow.Item("ID_mon_tc") = objMonTC.ID_mon_tc
        newRow.Item("Ky_dang_ky") = objMonTC.Ky_dang_ky
        newRow.Item("ID_mon") = objMonTC.ID_mon
        newRow.Item("So_tin_chi") = objMonTC.So_tin_chi

        ' The campus ID is copied only when the target table has that column, so tables without it
        ' still accept the row.
        If dt.Columns.Contains("ID_co_so_dao_tao") Then newRow("ID_co_so_dao_tao") = objMonTC.ID_co_so

        dt.Rows.Add(newRow)
        dt.AcceptChanges()
    End Sub
    ''' <summary>
    ''' Appends one class row and accepts it like ImportMonTinChi. Note that the term comes from the
    ''' form's Ky_dang_ky, not from obj.
    ''' </summary>
    Private Sub ImportLopTinChi(obj As ESSLopTinChi, dt As DataTable)
        Dim newRow As DataRow = dt.NewRow
        newRow.Item("ID_mon_tc") = obj.ID_mon_tc
        newRow.Item("Ky_dang_ky") = Ky_dang_ky
        newRow.Item("ID_mon") = obj.ID_mon
        newRow.Item("STT_lop") = obj.STT_lop
        newRow.Item("ID_cb") = obj.ID_cb
        newRow.Item("ID_lop_tc") = obj.ID_lop_tc
        newRow.Item("ID_dts") = obj.ID_dts
        newRow.Item("ID_lops") = obj.ID_lops
        newRow.Item("Tu_tuan") = obj.Tu_tuan
        newRow.Item("Den_tuan") = obj.Den_tuan
        newRow.Item("Tu_ngay") = obj.Tu_ngay
        newRow.Item("Den_ngay") = obj.Den_ngay
        newRow.Item("Ten_lop_hp") = obj.Ten_lop_hp
        dt.Rows.Add(newRow)
        dt.AcceptChanges()
    End Sub

    Private Sub btnFull_Click(sender As Object, e As EventArgs) Handles btnFull.Click
        ' Showing only Panel1 hides the second panel so the first fills the splitter; btnSmall
        ' restores both.
        Me.SplitContainerControl1.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel1

    End Sub

    Private Sub btnSmall_Click(sender As Object, e As EventArgs) Handles btnSmall.Click
        Me.SplitContainerControl1.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Both
    End Sub

    ''' <summary>
    ''' Rebinds dt to the grid and rebuilds the columns only when the week layout no longer matches
    ''' the week range. The top row and focused row are saved before unbinding and restored after
    ''' rebinding, so the user's position survives a refresh.
    ''' </summary>
    Private Sub FormatGridView(dt As DataTable)
        Dim rowIndex As Integer = grvDanhSach.TopRowIndex
        Dim _currentRow As Integer = grvDanhSach.FocusedRowHandle
        grcDanhSach.DataSource = Nothing

        ' The new week plan replaces _khTuan, which the custom summary handler also uses for its
        ' slot offsets.
        _khTuan = New KeHoachTuan_BLL(mTu_nam, mDen_nam, Tu_tuan, Den_tuan)

        Dim renew = False
        ' Each week of the range must already have a column named "T.<ID_kh_tuan>". One missing
        ' column, e.g. T.103 among weeks 101 to 104, sets renew and forces a full rebuild.
        For i As Integer = 0 To _khTuan.Count - 1
            Dim band As New BandedGridColumn
            band = grvDanhSach.Columns.ColumnByFieldName("T." & _khTuan.KeHoachTuan(i).ID_kh_tuan)
            If band Is Nothing Then
                renew = True
                Exit For
            End If
        Next

        ' When every week already has a column, the existing bands and columns are kept untouched
        ' and only the data source changes.
        If renew Then
            grvDanhSach.Bands.Clear()
            grvDanhSach.Columns.Clear()
            grvDanhSach.ColumnPanelRowHeight = 40




            ' Group footers are always visible, so each class group shows its own per-week totals.
            grvDanhSach.OptionsView.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleAlways
            grvDanhSach.BestFitColumns()

            Dim bHP As GridBand = CreatGridBand("Học phần", 2)
            grvDanhSach.Bands.Add(bHP)
            Dim locked As BandedGridColumn = CreateGridColumn("Khóa", "Lock", grvDanhSach, bHP, 1, False)
            Dim cs As BandedGridColumn = CreateGridColumn("Cơ sở", "Ten_co_so", grvDanhSach, bHP, 1, False)
            Dim tenlop As BandedGridColumn = CreateGridColumn("Tên lớp", "Ten_lop", grvDanhSach, bHP, 1, False)
            Dim buoi_hoc As BandedGridColumn = CreateGridColumn("Buổi học", "Buoi_hoc", grvDanhSach, bHP, 1, False)
            ' Grouping by class name puts each class's rows under one group row.
            tenlop.GroupIndex = 0
            Dim siso As BandedGridColumn = CreateGridColumn("Sĩ số", "Si_so", grvDanhSach, bHP, 1, False)
            Dim TenBM As BandedGridColumn = CreateGridColumn("Bộ môn", "Ten_bo_mon", grvDanhSach, bHP, 1, False)
            Dim ky_hieu As BandedGridColumn = CreateGridColumn("Ký hiệu", "Ky_hieu", grvDanhSach, bHP, 1, False)
            Dim tenmon As BandedGridColumn = CreateGridColumn("Tên môn", "Ten_mon", grvDanhSach, bHP, 1, False)
            Dim isCheckGen As BandedGridColumn = CreateGridColumn("Đã tạo lớp tín chỉ", "isCheckGen", grvDanhSach, bHP, 1, False)
            Dim sotc As BandedGridColumn = CreateGridColumn("Số tc", "So_hoc_trinh", grvDanhSach, bHP, 1, 0)
            Dim lop_ghep As BandedGridColumn = CreateGridColumn("Lớp ghép", "Ten_lop_ghep", grvDanhSach, bHP, 1, 0)
            Dim ma_cb As BandedGridColumn = CreateGridColumn("Mã cán bộ", "Ma_cb", grvDanhSach, bHP, 1, False)
            Dim ho_ten As BandedGridColumn = CreateGridColumn("Họ tên", "Ho_ten", grvDanhSach, bHP, 1, False)
            Dim phong_hoc As BandedGridColumn = CreateGridColumn("Số phòng", "So_phong", grvDanhSach, bHP, 1, False)

            'Số tiết/ tuần từ kế hoạch môn


            Dim bkh As GridBand = CreatGridBand("Kế hoạch", 2)
            grvDanhSach.Bands.Add(bkh)
            Dim Ly_thuyet As BandedGridColumn = CreateGridColumn("Lý thuyết", "Ly_thuyet", grvDanhSach, bkh, 2, True)
            Dim Thuc_hanh As BandedGridColumn = CreateGridColumn("Thực hành/ TT", "Thuc_hanh", grvDanhSach, bkh, 2, True)


            Dim bkh_con_lai As GridBand = CreatGridBand("Còn lại", 2)
            grvDanhSach.Bands.Add(bkh_con_lai)
            Dim Ly_thuyet_con_lai As BandedGridColumn = CreateGridColumn("Lý thuyết còn lại", "Ly_thuyet_con_lai", grvDanhSach, bkh_con_lai, 2, True)
            Dim Thuc_hanh_con_lai As BandedGridColumn = CreateGridColumn("Thực hành còn lại", "Thuc_hanh_con_lai", grvDanhSach, bkh_con_lai, 2, True)

            ' These two columns join the first band, although they are created after the plan and
            ' remaining bands.
            Dim Lop_ly_thuyet As BandedGridColumn = CreateGridColumn("Số lớp LT", "So_lop_LT", grvDanhSach, bHP, 1, False)
            Dim Lop_thuc_hanh As BandedGridColumn = CreateGridColumn("Số lớp TH", "So_top", grvDanhSach, bHP, 1, False)

            ' key collects comma-separated "ID_kh_Year_Month" strings, seeded with "0", so only
            ' one month band is created per plan and month. For example, ID_kh 5 in month 9 gives
            ' "5_<year>_9".
            Dim key As String = "0"
            For i As Integer = 0 To _khTuan.Count - 1
                'Nhóm tuần
                Dim bTuan As GridBand = CreatGridBand(_khTuan.KeHoachTuan(i).Tuan_thu_trong_dot, 1)


                ' The week header shows the start and end day as two digits on two lines, e.g.
                ' days 3 and 9 give "03" over "09".
                Dim text_tieu_de_tuan As String = _khTuan.KeHoachTuan(i).Tu_ngay.Day.ToString.PadLeft(2, "0") & vbNewLine & _khTuan.KeHoachTuan(i).Den_ngay.Day.ToString.PadLeft(2, "0")

                ' The "T." prefix plus the week ID is the field name that the summary handler
                ' parses back into a slot index.
                Dim tuan_con As BandedGridColumn = CreateGridColumn(text_tieu_de_tuan, "T." & _khTuan.KeHoachTuan(i).ID_kh_tuan, grvDanhSach, bTuan, 2, True)
                tuan_con.BestFit()
                Dim add_key As String = _khTuan.KeHoachTuan(i).ID_kh & "_" & _khTuan.KeHoachTuan(i).Tu_ngay.Year.ToString & "_" & _khTuan.KeHoachTuan(i).Tu_ngay.Month.ToString
                ' The first week of a month creates and names the month band. Later weeks of that
                ' month find the band by that name and nest under it.
                If Not key.Contains(add_key) Then
                    key = key & "," & add_key
                    Dim bThangCon As GridBand = CreatGridBand("Tháng " & _khTuan.KeHoachTuan(i).Tu_ngay.Month.ToString, 1)
                    bThangCon.Name = add_key
                    grvDanhSach.Bands.Add(bThangCon)
                    bThangCon.Children.Add(bTuan)
                Else
                    For Each b As GridBand In grvDanhSach.Bands
                        If b.Name = add_key Then
                            b.Children.Add(bTuan)
                        End If
                    Next
                End If

            Next

        End If
        ' Rebinding happens after the layout is complete, so the grid maps its columns onto the
        ' finished bands.
        grcDanhSach.DataSource = dt
        grvDanhSach.TopRowIndex = rowIndex
        grvDanhSach.FocusedRowHandle = _currentRow
    End Sub

    ''' <summary>
    ''' Computes per-week totals in three passes over arrSum. Start (0) clears the slot, Calculate
    ''' (1) adds each row's value and Finalize (2) returns the slot as the total. The slot index is
    ''' the week ID minus the first week's ID, e.g. first week 101 and T.104 give slot 3.
    ''' </summary>
    Private Sub grvDanhSach_CustomSummaryCalculate(sender As Object, e As CustomSummaryEventArgs) Handles grvDanhSach.CustomSummaryCalculate
        Try
            ' With no week plan built yet, the summaries stay empty.
            If IsNothing(_khTuan) OrElse _khTuan.Count = 0 Then Return
            Dim _khTuan_Start = _khTuan.KeHoachTuan(0).ID_kh_tuan
            Dim fieldName As String = CType(e.Item, GridSummaryItem).FieldName
            ' The field name must have the form "T.<number>"; anything else throws, and the
            ' exception is shown to the user by the catch.
            Dim id_kh_tuan As Integer = Convert.ToInt32(fieldName.Replace("T.", String.Empty))
            Dim gridView As GridView = CType(sender, GridView)
            Dim _dv As DataView = gridView.DataSource
            ' Weeks with an ID below the first week of the current plan are ignored rather than
            ' indexed negatively.
            If id_kh_tuan < _khTuan_Start Then
                Return
            End If
            If (e.SummaryProcess = 0) Then
                arrSum(id_kh_tuan - _khTuan_Start) = 0
            End If

            If (e.SummaryProcess = 1) Then
                If (_dv.Table.Columns.Contains(fieldName)) Then
                    ' A cell such as "3/2" adds 5. Non-numeric parts count as 0, and a value with
                    ' three or more parts adds nothing.
                    Dim arrCellData As String() = gridView.GetRowCellValue(e.RowHandle, fieldName).ToString.Split("/")
                    Dim sum As Integer = 0
                    If arrCellData.Length <= 2 Then
                        If arrCellData.Length > 0 Then sum += IIf(IsNumeric(arrCellData(0)), arrCellData(0), 0)
                        If arrCellData.Length > 1 Then sum += IIf(IsNumeric(arrCellData(1)), arrCellData(1), 0)
                    End If

                    arrSum(id_kh_tuan - _khTuan_Start) += sum
                End If
            End If
            If (e.SummaryProcess = 2) Then
                e.TotalValue = arrSum(id_kh_tuan - _khTuan_Start)
            End If

        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub btnXoaMonVaLopTC_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Builds a timetable object for the term and week range, collects every class ID first, then
    ''' runs three steps per class in this order: event normalization with the school year, subject
    ''' normalization and registration-scope update. No exception is caught here, so a failure stops
    ''' the loop and leaves the earlier classes already processed.
    ''' </summary>
    Private Sub btnChuanhoa_Click(sender As Object, e As EventArgs) Handles btnChuanhoa.Click
        Dim bllOISP_TKB As New ThoiKhoaBieu_OISP(Ky_dang_ky, Tu_tuan, Den_tuan)
        Dim listIDLopTinChi As New List(Of Integer)
        For Each item In bllOISP_TKB.bllLopTinChi.GetListLopTinChi
            listIDLopTinChi.Add(item.ID_lop_tc)
        Next
        For Each IdLopTinChi As Integer In listIDLopTinChi
            bllOISP_TKB.ChuanHoaSuKienLopTinChi(IdLopTinChi, mNam_hoc)
            bllOISP_TKB.ChuanHoaMonTinChi(IdLopTinChi)
            bllOISP_TKB.CapNhatPhamViDangKy(IdLopTinChi)
        Next
        MessageBox.Show("Tạo tự động hoàn thành.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Dim arrParams(0) As SqlParameter
        arrParams(0) = New SqlParameter("@Ky_dang_ky", Ky_dang_ky)
        ' dtLop_tin_chi is reloaded only after every class has been processed.
        dtLop_tin_chi = Connect.SelectTableSP("PLAN_LopTinChi_Load_TongHop_ByKy", arrParams)
    End Sub

    Private Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click
        Dim importTKB As New frmImportTKB
        ' The dialog is modal, and nothing on this form is reloaded after it closes.
        importTKB.ShowDialog()
    End Sub

    ''' <summary>
    ''' Builds a workbook with two sheets. The first, "Giao diện xem", is the grid's own xlsx export
    ''' as the user sees it. The second, "Giao diện thô", holds the raw rows limited to the visible
    ''' columns. The file is then saved and opened, and the wait form is closed in Finally on every
    ''' path.
    ''' </summary>
    Private Sub btnExportExcel_Click(sender As Object, e As EventArgs) Handles btnExportExcel.Click
        Try
            SaveFileDialog1.Filter = "Excel Files (*.xlsx*)|*.xlsx"
            If SaveFileDialog1.ShowDialog = DialogResult.OK Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                Dim newBook As New Spire.Xls.Workbook
                newBook.Version = Spire.Xls.ExcelVersion.Version2016
                newBook.Worksheets.Clear()

                Dim xls As New Spire.Xls.Workbook

                For i As Int32 = 0 To 1
                    If i = 0 Then


                        ' The temporary file lives in the startup folder and is named to the
                        ' minute. It is deleted as soon as Spire has loaded it.
                        Dim sTempFileName As String = Application.StartupPath & "\temp" & DateTime.Now.ToString("ddMMyyyyHHmm") & ".xlsx"
                        grcDanhSach.ExportToXlsx(sTempFileName)
                        xls.LoadFromFile(sTempFileName)
                        File.Delete(sTempFileName)

                        Dim sheet As Spire.Xls.Worksheet = xls.Worksheets(0)
                        sheet.Name = "Giao diện xem"
                        newBook.Worksheets.AddCopy(sheet)

                    Else
                        Dim export As New Spire.DataExport.XLS.CellExport
                        Dim worksheet As New Spire.DataExport.XLS.WorkSheet
                        worksheet.DataSource = Spire.DataExport.Common.ExportSource.DataTable

                        ' ToTable copies the rows the DataView currently exposes, which makes the
                        ' raw sheet independent of the grid's grouping and bands.
                        Dim _dt = (CType(grvDanhSach.DataSource, DataView)).ToTable()
                        Dim listCol As New List(Of String)
                        For Each _col As DevExpress.XtraGrid.Columns.GridColumn In grvDanhSach.Columns
                            If _col.Visible Then
                                listCol.Add(_col.FieldName)
                            End If
                        Next
                        ' Enumerating a copy of the columns lets columns be removed from _dt
                        ' without changing the collection being looped over.
                        For Each col As DataColumn In _dt.Copy.Columns
                            If Not listCol.Contains(col.ColumnName) Then
                                _dt.Columns.Remove(col.ColumnName)
                            End If
                        Next
                        ' Ma_cb and So_phong are always present in the raw sheet; they are added
                        ' as empty columns when hidden in the grid.
                        If _dt.Columns.Contains("Ma_cb") = False Then
                            _dt.Columns.Add("Ma_cb")
                        End If
                        If _dt.Columns.Contains("So_phong") = False Then
                            _dt.Columns.Add("So_phong")
                        End If
                        worksheet.DataTable = _dt

                        worksheet.StartDataCol = 0
                        export.Sheets.Add(worksheet)
                        Dim stream As New MemoryStream
                        export.SaveToStream(stream)
                        xls.LoadFromStream(stream)

                        ' Every sheet loaded from the stream is copied into the output under the
                        ' raw-sheet name.
                        For Each sheet1 As Spire.Xls.Worksheet In xls.Worksheets
                            sheet1.Name = "Giao diện thô"
                            newBook.Worksheets.AddCopy(sheet1)
                        Next
                    End If


                Next
                newBook.SaveToFile(SaveFileDialog1.FileName, Spire.Xls.ExcelVersion.Version2016)
                ' Process.Start opens the saved file with whatever application is associated with
                ' .xlsx.
                System.Diagnostics.Process.Start(SaveFileDialog1.FileName)
            End If
        Catch ex As Exception
            Thongbao(ex.Message)

        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub


End Class
