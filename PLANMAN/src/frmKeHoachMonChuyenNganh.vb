' Builds and edits a grid that plans how many teaching periods each specialization subject gets in
' each week of a school year. Load reads the year and term, fetches the plan table from the
' business object, and FormatGridView rebuilds every band and column: a fixed subject band grouped
' by specialization and course, a plan band with totals, and one column per week nested under
' year-month bands. Typing a digit over selected week cells spreads periods across those weeks
' through XepKeHoachThuCong, which edits the models held by _BLL and mirrors the results into the
' grid. The display-text handler renders those cells from the same models, and Save persists _BLL.
' _BLL, _dtSource, _Nam_hoc and _Hoc_ky are set only by Load, so the key, display, sync and save
' handlers all depend on a prior Load.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid

Public Class frmKeHoachMonChuyenNganh
    ''' <summary>
    ''' False while FillComboboxs runs and true once the combos are filled.
    ''' </summary>
    Private _isLoaded As Boolean
    ''' <summary>
    ''' Created anew on each Load; the key-press, display-text and save handlers all read and edit
    ''' the plan models it holds.
    ''' </summary>
    Private _BLL As ESS.PLAN_KeHoachMonChuyenNganh_BLL
    ''' <summary>
    ''' Term filter taken at Load; 0 means every term's weeks are shown.
    ''' </summary>
    Private _Hoc_ky As Integer
    Private _Nam_hoc As String
    ''' <summary>
    ''' Table bound to the grid; the display-text handler reads plan IDs from its default view.
    ''' </summary>
    Private _dtSource As DataTable
    ''' <summary>
    ''' Week plans for the loaded year; each becomes one "T_" column.
    ''' </summary>
    Private _khTuan As ESS.Bussines.KeHoachTuan_BLL

#Region "LoadDuLieu"
    Private Sub frmKeHoachMonChuyenNganh_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _isLoaded = False
        FillComboboxs()
        _isLoaded = True
    End Sub
    Private Sub FillComboboxs()
        Add_Hocky(cmbHocKy)
        Add_Namhoc(cmbNamHoc)
        FillChuyenNganh(cmbChuyenNganh, 0, 0, 0)
        FillKhoa(cmbKhoa, 0, 0)
        FillKhoahoc(cmbKhoaHoc, 0, 0)
    End Sub

    Private Sub btnLoad_Click(sender As Object, e As EventArgs) Handles btnLoad.Click
        _Nam_hoc = cmbNamHoc.Text
        ' A blank or non-numeric term gives 0, which FormatGridView treats as "show all terms"; a
        ' number such as "2" converts to the Integer 2.
        _Hoc_ky = IIf(IsNumeric(cmbHocKy.Text), cmbHocKy.Text, 0)
        _BLL = New ESS.PLAN_KeHoachMonChuyenNganh_BLL(_Nam_hoc, _Hoc_ky)
        _dtSource = _BLL.DataKeHoach()
        FormatGridView()
    End Sub

    Private Sub FormatGridView()
        'giữ lại	vị trí grid cuối cùng.
        Dim TopRowIndex As Integer = grvDanhSach.TopRowIndex
        Dim FocusedRowHandle As Integer = grvDanhSach.FocusedRowHandle
        grvDanhSach.OptionsView.ColumnAutoWidth = False
        ' Unbinds the data before bands and columns are cleared, so the new layout is built empty
        ' and populated by the rebind at the end.
        grcDanhSach.DataSource = Nothing
        grvDanhSach.Bands.Clear()
        grvDanhSach.Columns.Clear()

        grvDanhSach.ColumnPanelRowHeight = 40
        grvDanhSach.OptionsView.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleAlways
        grvDanhSach.BestFitColumns()

        'tạo band thông tin cố định
        Dim band As GridBand = CreatGridBand("Học phần", 2)
        grvDanhSach.Bands.Add(band)
        'Cố định chuyên ngành và khóa học để làm group
        Dim colChuyen_nganh As BandedGridColumn = CreateGridColumn("Chuyên ngành", "Chuyen_nganh", grvDanhSach, band, HorzAlignment.Near, False)
        ' Rows are grouped first by specialization, then by course; both columns are hidden
        ' because their values appear in the group rows instead.
        colChuyen_nganh.GroupIndex = 0
        colChuyen_nganh.Visible = False

        Dim colKhoa_hoc As BandedGridColumn = CreateGridColumn("Khóa học", "Khoa_hoc", grvDanhSach, band, HorzAlignment.Near, False)
        colKhoa_hoc.GroupIndex = 1
        colKhoa_hoc.Visible = False

        Dim colTen_mon As BandedGridColumn = CreateGridColumn("Tên môn", "Ten_mon", grvDanhSach, band, HorzAlignment.Near, False)
        colTen_mon.Width = 200
        colTen_mon.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
        ' Fixing the subject band on the left keeps the subject name in view while scrolling
        ' across the week columns.
        band.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left

        'Tạo band kế hoạch
        Dim bandKeHoach As GridBand = CreatGridBand("Kế hoạch", 2)
        grvDanhSach.Bands.Add(bandKeHoach)
        ' These four columns use the default summary, so each group footer shows their sums.
        Dim colSo_hoc_trinh As BandedGridColumn = CreateGridColumn("TC", "So_hoc_trinh", grvDanhSach, bandKeHoach)
        Dim colHoc_ky_1 As BandedGridColumn = CreateGridColumn("K1", "Hoc_ky_1", grvDanhSach, bandKeHoach)
        Dim colHoc_ky_2 As BandedGridColumn = CreateGridColumn("K2", "Hoc_ky_2", grvDanhSach, bandKeHoach)
        Dim colCon_lai As BandedGridColumn = CreateGridColumn("Còn", "Con_lai", grvDanhSach, bandKeHoach)

        'thêm các band tương ứng số tuần trong danh sách kế hoạch
        _khTuan = New ESS.Bussines.KeHoachTuan_BLL(_Nam_hoc)
        ' Comma-separated list of the "year_month" keys that already have a month band, seeded
        ' with "0".
        Dim month As String = "0"
        For index = 0 To _khTuan.Count - 1
            ' A week is shown when no term was chosen or when its term matches the loaded one.
            If _Hoc_ky = 0 Or _khTuan.KeHoachTuan(index).Hoc_ky = _Hoc_ky Then
                'Thêm band tuần
                Dim bandTuan As GridBand = CreatGridBand(_khTuan.KeHoachTuan(index).Tuan_thu_trong_dot)
                'Thêm từng cột
                Dim Caption As String = _khTuan.KeHoachTuan(index).Tu_ngay.Day.ToString.PadLeft(2, "0") & vbNewLine & _khTuan.KeHoachTuan(index).Den_ngay.Day.ToString.PadLeft(2, "0")
                ' The field name "T_" plus the week plan ID binds the cell to the table column of
                ' that name; XepKeHoachThuCong later reads the number after "T_" back out of this
                ' name.
                Dim col As BandedGridColumn = CreateGridColumn(Caption, "T_" & _khTuan.KeHoachTuan(index).ID_kh_tuan, grvDanhSach, bandTuan)
                col.BestFit()
                'Nếu năm và tháng của từng tuần không tồn tại thì tạo band mới
                Dim indexMonth As String = _khTuan.KeHoachTuan(index).Tu_ngay.Year.ToString & "_" & _khTuan.KeHoachTuan(index).Tu_ngay.Month.ToString
                ' Weeks whose start dates fall in the same month share one band: for weeks
                ' starting on the 2nd and the 9th of a September, the first creates band "Tháng
                ' 9", named by its "year_month" key, and the second finds it by that name.
                If Not month.Contains(indexMonth) Then
                    month &= "," & indexMonth
                    Dim BandMonth As GridBand = CreatGridBand("Tháng " & _khTuan.KeHoachTuan(index).Tu_ngay.Month.ToString)
                    BandMonth.Name = indexMonth
                    grvDanhSach.Bands.Add(BandMonth)
                    'Add band tuần vào band tháng
                    BandMonth.Children.Add(bandTuan)
                Else 'Nếu tồn tại thì tìm band tháng và đưa band tuần vào đó
                    ' Month bands are always added at the top level, so searching only the
                    ' top-level bands is enough to find them.
                    For Each bandTemp As GridBand In grvDanhSach.Bands
                        If bandTemp.Name = indexMonth Then
                            bandTemp.Children.Add(bandTuan)
                        End If
                    Next
                End If
            End If
        Next
        'đẩy dữ liệu ra grid
        grcDanhSach.DataSource = _dtSource
        'set lại vị trí grid
        grvDanhSach.TopRowIndex = TopRowIndex
        grvDanhSach.FocusedRowHandle = FocusedRowHandle
        ' Runs after the rebind so that widths fit the loaded values.
        grvDanhSach.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Builds a band with a centred header; when a parent is given, the new band is also placed
    ''' inside it.
    ''' </summary>
    Private Function CreatGridBand(ByVal Caption As String, Optional ByVal rowCount As Integer = 1, Optional parentBand As GridBand = Nothing) As GridBand
        Dim band As New GridBand
        band.Caption = Caption
        band.RowCount = rowCount
        band.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
        If Not IsNothing(parentBand) Then
            parentBand.Children.Add(band)
        End If
        Return band
    End Function

    ''' <summary>
    ''' Adds a banded column with a centred, wrapping header to the view under the given band.
    ''' Unless creatSum is False, it also adds a group summary on the same field.
    ''' </summary>
    Private Function CreateGridColumn(ByVal Caption As String, ByVal FieldName As String, ByVal gridView As DevExpress.XtraGrid.Views.Grid.GridView, ByVal ownerBand As GridBand, Optional hAligment As HorzAlignment = HorzAlignment.Center, Optional creatSum As Boolean = True) As BandedGridColumn
        Dim col As New BandedGridColumn
        col.Caption = Caption
        col.FieldName = FieldName
        gridView.Columns.Add(col)
        col.OwnerBand = ownerBand
        col.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
        col.AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
        col.Visible = True

        If creatSum Then
            Dim gridSummary As DevExpress.XtraGrid.GridGroupSummaryItem = New DevExpress.XtraGrid.GridGroupSummaryItem
            gridSummary.FieldName = FieldName
            gridSummary.Tag = FieldName
            ' Fields containing "T." get a custom summary; every other field, including the "T_"
            ' week columns built here, is summed.
            If FieldName.Contains("T.") Then
                gridSummary.SummaryType = DevExpress.Data.SummaryItemType.Custom
            Else
                gridSummary.SummaryType = DevExpress.Data.SummaryItemType.Sum
            End If
            ' Puts the total under this column in the group footer, which FormatGridView sets to
            ' always show.
            gridSummary.ShowInGroupColumnFooter = col
            gridView.GroupSummary.Add(gridSummary)
            col.BestFit()
        End If

        Return col
    End Function
#End Region

    Private Sub btnDongBo_Click(sender As Object, e As EventArgs) Handles btnDongBo.Click
        Try
            ' Asks for confirmation, then runs a stored procedure that builds the subject list for
            ' the year and term captured by the last Load, not for the current combo text.
            Dim MsgText As String = "Tự động lên danh sách môn học cho từng chuyên ngành dựa theo chương trình đào tạo trong năm học" & vbNewLine & _
                "Các nội dung lấy từ chương trình đào tạo: Danh sách môn học, số học trình, số tiết lý thuyết, thực hành" & vbNewLine & _
                "(Bạn vẫn có thể tiếp tục sửa thủ công)"

            If System.Windows.Forms.DialogResult.No = MessageBox.Show(MsgText, "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                Exit Sub
            End If

            Dim prm(1) As System.Data.SqlClient.SqlParameter
            prm(0) = New System.Data.SqlClient.SqlParameter("@Nam_hoc", _Nam_hoc)
            prm(1) = New System.Data.SqlClient.SqlParameter("@Hoc_ky", _Hoc_ky)

            ESSConnect.Connect.ExecuteSP("PLAN_KeHoachMonChuyenNganh_InsertAuto", prm)

            ' Neither the grid nor _BLL is refreshed here, so the new rows appear only after Load
            ' is clicked again.
            MessageBox.Show("Hoàn thành. Vui lòng tải lại dữ liệu", "Thành công", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Window, in milliseconds, within which a digit counts as following the previous one.
    ''' </summary>
    Private _minisecondsPressUp As Integer = 2000
    ''' <summary>
    ''' Time of the last digit key press, updated on every digit.
    ''' </summary>
    Private _timePreePressUp As DateTime = DateTime.Now
    Private Sub grvDanhSach_KeyPress(sender As Object, e As KeyPressEventArgs) Handles grvDanhSach.KeyPress
        Try
            ' Only digit keys act; any other key is ignored.
            If IsNumeric(e.KeyChar) Then
                Dim IsPressTwice As Boolean = False
                If (DateTime.Now - _timePreePressUp).TotalMilliseconds > _minisecondsPressUp Then
                    _timePreePressUp = DateTime.Now
                Else
                    IsPressTwice = True
                    _timePreePressUp = DateTime.Now
                End If
                Dim RowSelected As Integer() = grvDanhSach.GetSelectedRows
                Dim listKeHoach As New List(Of ESS.PLAN_KeHoachMonChuyenNganh_Model)
                Dim HasThucHanh As Boolean = False
                For I As Integer = 0 To RowSelected.Length - 1
                    ' A row without an ID, such as a group row, gives 0 here; if SelectKeHoach
                    ' returns Nothing, the row is skipped.
                    Dim KeHoachID As Integer = grvDanhSach.GetRowCellValue(RowSelected(I), "PLAN_KeHoachMonChuyenNganh_ID")
                    Dim currKeHoach = _BLL.SelectKeHoach(KeHoachID)
                    If Not IsNothing(currKeHoach) Then
                        If currKeHoach.Thuc_hanh > 0 Then HasThucHanh = True
                        listKeHoach.Add(currKeHoach)
                    End If
                Next
                'Nếu có thực hành thì hiển thị form nhập số lý thuyết, thực hành
                If HasThucHanh Then
                    ' When any selected subject has practice periods, the typed digit is not used;
                    ' instead, a dialog collects lecture and practice periods per week for each
                    ' subject, and the Using block disposes it afterwards.
                    Using frm As New frmKeHoachMonChuyenNganh_NhapSoTiet(listKeHoach)
                    frm.ShowDialog()
                    If frm.isOK Then
                        For Each dr In frm._source
                            ' Passing the ID limits placement to that subject's row, so each
                            ' subject gets its own per-week figures.
                            XepKeHoachThuCong(dr.So_tiet_ly_thuyet_tuan_temp, dr.So_tiet_thuc_hanh_tuan_temp, dr.ID)
                        Next
                    End If
                    End Using
                    'nếu không
                Else
                    ' Without practice periods, the digit itself becomes the number of lecture
                    ' periods per week, applied to every selected row (ID 0 means no filter).
                    XepKeHoachThuCong(Convert.ToInt32(e.KeyChar.ToString), 0, 0)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' For each selected row, or only the row whose ID matches a nonzero
    ''' _PLAN_KeHoachMonChuyenNganh_ID, clears the selected week cells, then fills them in order
    ''' with at most the requested periods per week. It writes each result through _BLL and copies
    ''' the week, term and remaining values into the grid.
    ''' </summary>
    Private Sub XepKeHoachThuCong(So_tiet_ly_thuyet As Integer, So_tiet_thuc_hanh As Integer, Optional _PLAN_KeHoachMonChuyenNganh_ID As Integer = 0)
        Dim RowSelected As Integer() = grvDanhSach.GetSelectedRows
        For I = 0 To RowSelected.Length - 1
            Dim KeHoachID As Integer = grvDanhSach.GetRowCellValue(RowSelected(I), "PLAN_KeHoachMonChuyenNganh_ID")
            If _PLAN_KeHoachMonChuyenNganh_ID > 0 And _PLAN_KeHoachMonChuyenNganh_ID <> KeHoachID Then Continue For

            Dim currKeHoach As ESS.PLAN_KeHoachMonChuyenNganh_Model = _BLL.SelectKeHoach(KeHoachID)
            If IsNothing(currKeHoach) Then Continue For
            'Xóa giá trị cũ trước khi set mới, xép cho đến khi dư giờ
            Dim cellSeletedRowArr As DevExpress.XtraGrid.Columns.GridColumn() = grvDanhSach.GetSelectedCells(RowSelected(I))
            Dim maxIndexAA As Integer = cellSeletedRowArr.Count - 1
            For ind = 0 To maxIndexAA
                Dim fieldName As String = cellSeletedRowArr(ind).FieldName
                ' Week cells are named "T_<id>", so what remains after removing "T_" is numeric;
                ' other selected columns such as "Hoc_ky_1" give 0 and are skipped.
                Dim TuanThu As Integer = IIf(IsNumeric(fieldName.Replace("T_", "")), fieldName.Replace("T_", ""), 0)
                If TuanThu > 0 Then _BLL.ClearValue(currKeHoach, TuanThu)
            Next
            'Xếp lịch
            Dim maxIndex As Integer = cellSeletedRowArr.Count - 1
            For Index = 0 To maxIndex
                Dim fieldName As String = cellSeletedRowArr(Index).FieldName
                Dim TuanThu As Integer = IIf(IsNumeric(fieldName.Replace("T_", "")), fieldName.Replace("T_", ""), 0)
                If TuanThu > 0 Then
                    ' Stops at the first week after both the lecture and practice remainders have
                    ' run out, leaving later selected weeks empty.
                    If currKeHoach.Ly_thuyet_con_lai <= 0 And currKeHoach.Thuc_hanh_con_lai <= 0 Then Exit For
                    ' Takes the smaller of the remainder and the request; for example, with 10
                    ' lecture periods left and 4 requested, and if SetValue lowers the remainder,
                    ' three selected weeks receive 4, 4 and 2.
                    Dim soTiet_LT As Integer = IIf(currKeHoach.Ly_thuyet_con_lai >= So_tiet_ly_thuyet, So_tiet_ly_thuyet, currKeHoach.Ly_thuyet_con_lai)
                    Dim soTiet_TH As Integer = IIf(currKeHoach.Thuc_hanh_con_lai >= So_tiet_thuc_hanh, So_tiet_thuc_hanh, currKeHoach.Thuc_hanh_con_lai)
                    _BLL.SetValue(currKeHoach, TuanThu, soTiet_LT, soTiet_TH)
                    grvDanhSach.SetRowCellValue(RowSelected(I), cellSeletedRowArr(Index).FieldName, soTiet_LT + soTiet_TH)
                    ' Only the column of the subject's own term shows the periods placed (lecture
                    ' plus practice minus the remainder); the other term column is blanked.
                    grvDanhSach.SetRowCellValue(RowSelected(I), "Hoc_ky_1", IIf(currKeHoach.Hoc_ky = 1, currKeHoach.Ly_thuyet + currKeHoach.Thuc_hanh - currKeHoach.Con_lai, String.Empty))
                    grvDanhSach.SetRowCellValue(RowSelected(I), "Hoc_ky_2", IIf(currKeHoach.Hoc_ky = 2, currKeHoach.Ly_thuyet + currKeHoach.Thuc_hanh - currKeHoach.Con_lai, String.Empty))
                    grvDanhSach.SetRowCellValue(RowSelected(I), "Con_lai", IIf(currKeHoach.Con_lai > 0, currKeHoach.Con_lai, String.Empty))
                End If
            Next
        Next
    End Sub

    ' A week's cell and the term's (K1/K2) hold the periods placed, which the group rows sum; they show them as lecture + practice ("7+3TH").
    Private Sub grvDanhSach_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles grvDanhSach.CustomColumnDisplayText
        ' Leaves group rows (negative list index), empty or non-numeric values, and columns other
        ' than week and term columns with their default text.
        If e.ListSourceRowIndex < 0 OrElse Not IsNumeric(e.Value) OrElse Not (e.Column.FieldName.StartsWith("T_") OrElse e.Column.FieldName.StartsWith("Hoc_ky_")) Then Exit Sub
        Dim keHoach = _BLL.SelectKeHoach(_dtSource.DefaultView(e.ListSourceRowIndex)("PLAN_KeHoachMonChuyenNganh_ID"))
        ' For a week column, the text after "T_" is the key passed to SelectKeHoachChiTiet; a term
        ' column shows the text of the whole plan.
        e.DisplayText = If(e.Column.FieldName.StartsWith("T_"), keHoach.SelectKeHoachChiTiet(CInt(e.Column.FieldName.Substring(2))).Noi_dung, keHoach.Noi_dung)
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            ' The success message appears only when Save returns True; any exception is shown
            ' through Thongbao instead.
            If _BLL.Save() Then
                MessageBox.Show("Hoàn thành. Vui lòng tải lại dữ liệu", "Thành công", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
