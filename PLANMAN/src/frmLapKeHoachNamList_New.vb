' Shows one yearly plan as a banded grid, with one row per class and one column per planned week,
' and lets the user mark or clear a symbol in selected week cells, filter the rows, import from
' Excel, export and print. btnMoKeHoach_Click stores the plan id, school year and class list, then
' rebuilds khLop and mkhTuan for that plan. HienThiKeHoach then loads the class rows,
' FormatGridView builds the week headers, and the symbol table is loaded into mdtKyHieu. Every
' week column is named "T." plus the week id. XepKeHoach, XoaKeHoach, the import, cell styling and
' the per-system Excel sheet all build or split that name. mdtKyHieu is shared by the legend grid,
' the grid cell colours and the Excel cell colours.
Imports System.IO
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Imports DevExpress.XtraSplashScreen
Imports Spire.Xls.Core.Spreadsheet
Imports Spire.Xls
Imports Spire.Xls.Core
Imports Spire.DataExport.XLS
Imports Spire.DataExport.Common
Imports OfficeOpenXml
Imports DevExpress.XtraGrid.Columns

Public Class frmLapKeHoachNamList_New
    Private Wid As Integer = 25
    Private Hei As Integer = 30
    ''' <summary>
    ''' Id of the plan that is currently open. It is 0 until a plan is opened, and it is passed to
    ''' the class report query and to every week-list load.
    ''' </summary>
    Private mID_kh As Integer = 0
    Private mNam_hoc As String = ""
    ''' <summary>
    ''' Class id list as a string, taken from the open dialog. It starts as "0" and is passed
    ''' unchanged to Baocao_KeHoachLop.
    ''' </summary>
    Private mdsID_lops As String = "0"
    ''' <summary>
    ''' Week-level business object. btnMoKeHoach_Click replaces it with an instance built for the
    ''' opened plan, and FormatGridView reads its week list.
    ''' </summary>
    Private mkhTuan As New ESS.Bussines.KeHoachTuan_BLL
    ''' <summary>
    ''' Class-plan business object used for assigning, removing and saving entries. It is replaced
    ''' on open and again after every save.
    ''' </summary>
    Private khLop As New ESS.Bussines.KeHoachLop_BLL
    ''' <summary>
    ''' Symbol list read for the legend and for colouring. The code reads its columns Ky_hieu,
    ''' Ten_ky_hieu, bgColor and txtColor.
    ''' </summary>
    Private mdtKyHieu As DataTable
    Private loader As Boolean = False
    Private loader1 As Boolean = False

#Region "Form Event And Util Function"
    Private Sub frmLapKeHoachNamList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
    Private Sub frmLapKeHoachNam_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Editing, export and print controls start disabled because no plan is open yet.
        ' btnMoKeHoach_Click turns them on with SetControlForm(True).
        SetControlForm(False)
        FillLuCoSo(luID_co_so)
        FillLuHe(luID_he)
        FillLuChuyenNganh(luID_chuyen_nganh, 0, 0, 0)
        FillLuKhoahoc(luKhoaHoc, 0, 0)
        FillLuNienKhoa(luNienKhoa, 0, 0)
        loader = True
        SetQuyenTruyCap(btnTaoMoi, btnCapNhat, cmdKeHoach, cmdDelete)
    End Sub

    Private Sub frmLapKeHoachNam_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Fills the whole form with a vertical gradient from gBgColor1 to gBgColor2; the 90 degree
        ' angle runs the blend from top to bottom.
        Dim ibrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(ibrush, 0, 0, Me.Width, Me.Height)
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        XoaKeHoach()
    End Sub
    Private Sub cmdKeHoach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeHoach.Click
        ' XepKeHoach catches its own exceptions, so the cursor is always reset to the default
        ' here.
        Me.Cursor = Cursors.WaitCursor
        XepKeHoach()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Lays the symbol legend out as a wide table. Each symbol takes a pair of columns (code,
    ''' name). Pairs are filled left to right and wrap to a new row once the screen-width number of
    ''' pairs is used.
    ''' </summary>
    Private Sub FormatGridViewKyHieu(ByVal dtKyHieu As DataTable)
        Try
            grcKyHieu.DataSource = Nothing
            grvKyHieu.Columns.Clear()
            Dim wid As Integer = 30
            Dim colWid As Integer = 190
            Dim totalWid As Integer = Screen.PrimaryScreen.WorkingArea.Width
            ' Number of code/name pairs that fit the screen. For example, a working area 1920 wide
            ' gives 1920 / 220 = 8.73, and the Integer assignment rounds this to 9 pairs, which is
            ' 18 columns.
            Dim col As Integer = totalWid / (wid + colWid)
            Dim dtOutPut As New DataTable
            ' Table columns and grid columns are created in step, so the position c of a table
            ' column matches the grid column bound to the same field.
            For i = 0 To col - 1
                dtOutPut.Columns.Add("Ky_hieu_" & i)
                dtOutPut.Columns.Add("Ten_ky_hieu_" & i)
                Dim col_kyhieu As DevExpress.XtraGrid.Columns.GridColumn = CreateGridColumn("", "Ky_hieu_" & i, grvKyHieu, DevExpress.Utils.HorzAlignment.Center, True)
                col_kyhieu.Width = wid
                Dim col_tenkyhieu As DevExpress.XtraGrid.Columns.GridColumn = CreateGridColumn("", "Ten_ky_hieu_" & i, grvKyHieu, DevExpress.Utils.HorzAlignment.Near, True)
                col_tenkyhieu.Width = colWid
                grvKyHieu.Columns.Add(col_kyhieu)
                grvKyHieu.Columns.Add(col_tenkyhieu)
            Next

            Dim row As Integer = 0
            Dim c As Integer = 0
            For Each _row As DataRow In dtKyHieu.Rows
                ' c counts table columns. Once it reaches col * 2 the row is full, so filling
                ' restarts at column 0 of the next row. With 9 pairs, the 10th symbol lands in row
                ' 1, column 0.
                If c >= col * 2 Then
                    c = 0
                    row = row + 1
                End If
                ' Rows are added only when needed, so a short symbol list leaves no empty rows.
                If row >= dtOutPut.Rows.Count Then
                    dtOutPut.Rows.Add()
                End If
                dtOutPut.Rows(row)(c) = _row("Ky_hieu")
                dtOutPut.Rows(row)(c + 1) = _row("Ten_ky_hieu")

                c = c + 2
            Next
            grcKyHieu.DataSource = dtOutPut
            ' Turning off auto width keeps the fixed widths of 30 and 190 instead of squeezing
            ' every column into the grid width.
            grvKyHieu.OptionsView.ColumnAutoWidth = False
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the main grid and the legend for the open plan behind a wait form. It is called
    ''' after a plan is opened and after copying a plan between classes.
    ''' </summary>
    Private Sub HienThiKeHoach()
        Try
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            Dim dt As DataTable = khLop.Baocao_KeHoachLop(mID_kh, mdsID_lops, 0, 0, mNam_hoc)
            ' The grid binds through the table's DefaultView, so this sort puts rows in order by
            ' course, then major, then specialization.
            dt.DefaultView.Sort = "Khoa_hoc,ID_nganh,ID_chuyen_nganh"
            FormatGridView(dt)

            ' The symbol list is reloaded each time the plan is shown, so the legend and the cell
            ' colours reflect the current list.
            mdtKyHieu = khLop.DanhmucKyHieu()
            FormatGridViewKyHieu(mdtKyHieu)

            grvDanhSach.BestFitColumns()

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        Finally
            ' Closing the wait form in Finally ensures it disappears even when loading throws.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Asks khLop to persist its entries, then replaces khLop with a new instance built for mID_kh.
    ''' If the save throws, the message is shown and the old khLop is kept.
    ''' </summary>
    Private Sub LuuKeHoach()
        Try
            khLop.LuuKeHoach()
            khLop = New ESS.Bussines.KeHoachLop_BLL(mID_kh)
            MessageBox.Show("Lưu kế hoạch thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
    ''' <summary>
    ''' Assigns one symbol to every selected week cell. Nothing happens until cells are selected and
    ''' the dialog returns OK with a symbol id and code.
    ''' </summary>
    Private Sub XepKeHoach()
        Try
            If grvDanhSach.GetSelectedCells.Count > 0 Then
                Dim frm As New frmLapKeHoachNamAdd
                Call frm.ShowDialog(khLop)
                If frm.OK Then
                    Dim ID_lop, ID_kh_tuan As Integer
                    ' Each selected row handle gives the class id from its data row. Only selected
                    ' cells in that row whose field name contains "T." are treated as week cells.
                    For Each i As Integer In grvDanhSach.GetSelectedRows()
                        ID_lop = grvDanhSach.GetRow(i)("ID_lop")
                        For Each col As GridColumn In grvDanhSach.GetSelectedCells(i)
                            If col.FieldName.Contains("T.") Then
                                ' The week id is the part after the dot. For example, field "T.57"
                                ' splits into "T" and "57", so the entry is recorded for week 57.
                                ID_kh_tuan = col.FieldName.Split(".")(1)
                                khLop.XepKeHoach(ID_kh_tuan, ID_lop, frm.ID_ky_hieu)
                                ' Writing the code into the cell makes RowCellStyle colour it
                                ' straight away, without reloading the plan.
                                grvDanhSach.SetRowCellValue(i, col, frm.Ky_hieu)
                            End If
                        Next
                    Next
                    grvDanhSach.RefreshData()
                End If
            Else
                MessageBox.Show("Bạn chưa bôi phạm vi cần xếp!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
    ''' <summary>
    ''' Removes the entries behind the selected week cells after a Yes confirmation. If nothing is
    ''' selected it returns silently.
    ''' </summary>
    Private Sub XoaKeHoach()
        Try
            If grvDanhSach.GetSelectedCells.Count > 0 Then
                If MessageBox.Show("Chắc chắn bạn muốn xóa kế hoạch không?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                    Dim ID_lop, ID_kh_tuan As Integer
                    For Each i As Integer In grvDanhSach.GetSelectedRows()
                        ID_lop = grvDanhSach.GetRow(i)("ID_lop")
                        For Each col As GridColumn In grvDanhSach.GetSelectedCells(i)
                            If col.FieldName.Contains("T.") Then
                                ID_kh_tuan = col.FieldName.Split(".")(1)
                                khLop.XoaKeHoach(ID_lop, ID_kh_tuan)
                                ' Clearing the cell to an empty string also clears its colour,
                                ' because RowCellStyle skips empty values.
                                grvDanhSach.SetRowCellValue(i, col, String.Empty)
                            End If
                        Next
                    Next
                    grvDanhSach.RefreshData()
                    ' The log entry is written once for the whole selection, not once per cell.
                    SaveLog(731, LoaiSuKien.Xoa, "Xóa kế hoạch năm " & mNam_hoc)
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub

    Private Sub Excel_Export()
        Try
            ' Any error from ExportGirdControlToFile is shown as a message instead of propagating.
            ExportGirdControlToFile(grcDanhSach)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the bands and columns of the banded grid and then binds dt. The left side holds
    ''' fixed bands for the check box, the course and the class name. The right side holds one band
    ''' per semester group, then month, then from-day and to-day, with one week column at the
    ''' bottom.
    ''' </summary>
    Private Sub FormatGridView(ByVal dt As DataTable)
        Try
            ' The data source is removed and all bands and columns are cleared first, so reopening
            ' a plan does not mix old week columns with the new ones.
            grcDanhSach.DataSource = Nothing
            grvDanhSach.Bands.Clear()
            grvDanhSach.Columns.Clear()

            Dim bandChon As DevExpress.XtraGrid.Views.BandedGrid.GridBand = CreatGridBand("Chọn", 1)
            bandChon.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
            grvDanhSach.Bands.Add(bandChon)
            Dim colChon As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridBandColumn("Chọn", "Chon", grvDanhSach, bandChon, DevExpress.Utils.HorzAlignment.Center)

            Dim bandKhoaHoc As DevExpress.XtraGrid.Views.BandedGrid.GridBand = CreatGridBand("Khoá học", 1)
            bandKhoaHoc.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
            grvDanhSach.Bands.Add(bandKhoaHoc)
            Dim colKhoaHoc As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridBandColumn("Khoá", "Khoa_hoc", grvDanhSach, bandKhoaHoc, DevExpress.Utils.HorzAlignment.Center)

            ' The class name column sits under four nested fixed bands (semester, month, from day,
            ' to day). This gives it the same header depth as the week columns, so its caption
            ' lines up at the bottom.
            Dim bandHocKỳ As DevExpress.XtraGrid.Views.BandedGrid.GridBand = CreatGridBand("Học kỳ", 1)
            bandHocKỳ.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
            grvDanhSach.Bands.Add(bandHocKỳ)
            Dim bandThang As DevExpress.XtraGrid.Views.BandedGrid.GridBand = CreatGridBand("Tháng", 1)
            bandThang.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
            bandHocKỳ.Children.AddRange({bandThang})
            Dim bandTuNgay As DevExpress.XtraGrid.Views.BandedGrid.GridBand = CreatGridBand("Từ ngày", 1)
            bandTuNgay.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
            bandThang.Children.AddRange({bandTuNgay})
            Dim bandDenNgay As DevExpress.XtraGrid.Views.BandedGrid.GridBand = CreatGridBand("Đến ngày", 1)
            bandDenNgay.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
            bandTuNgay.Children.AddRange({bandDenNgay})
            Dim colTenLop As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridBandColumn("Lớp / Tuần", "Ten_lop", grvDanhSach, bandDenNgay, DevExpress.Utils.HorzAlignment.Center)
            ' CreateGridBandColumn always centres cells, so the class name is switched back to
            ' left alignment here.
            colTenLop.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near

            Dim dtKeHoachTuan As DataTable = mkhTuan.Load_KeHoachTuan_List(mID_kh)
            ' One row per distinct week, with the date fields only. The source list can repeat a
            ' week once for each semester it belongs to.
            Dim dtKyHieuTuan As DataTable = dtKeHoachTuan.DefaultView.ToTable(True, "ID_kh_tuan", "Nam", "Thang", "Tuan_thu", "Tu_ngay", "Den_ngay")
            Add(dtKyHieuTuan, "Hoc_ky", GetType(String), "")
            For Each _row As DataRow In dtKyHieuTuan.Rows
                ' Collects every semester a week belongs to as a comma list. For example, week 12
                ' listed under semester 1 and semester 2 gets "1,2", and the grid then groups it
                ' under its own combined band.
                Dim _rows() As DataRow = (From x In dtKeHoachTuan Where x("ID_kh_tuan") = _row("ID_kh_tuan")).ToArray
                _row("Hoc_ky") = String.Join(",", (From x In _rows Select Hoc_ky = x("Hoc_ky").ToString).Distinct.ToList)
            Next

            Dim lstKyHieuTuan As Object = SplitTableByColumn(dtKyHieuTuan, "Hoc_ky")
            ' Each returned table is handled as one semester group, and its key is taken from the
            ' first row's Hoc_ky.
            For Each dtTuan As DataTable In lstKyHieuTuan
                Dim hoc_ky As String = dtTuan.Rows(0)("Hoc_ky")
                Dim columnName As String = ""
                ' Key "0" gets the undetermined caption. Any other key adds each value through
                ' ConvertToRoman followed by a comma.
                If hoc_ky = "0" Then
                    columnName = "Chưa xác định"
                Else
                    columnName = "Học kỳ "
                    For Each _value In hoc_ky.Split(",").ToList
                        columnName &= ConvertToRoman(_value) & ","
                    Next
                    ' Split always returns at least one element, so this check always passes and
                    ' the trailing comma is always cut off.
                    If hoc_ky.Split(",").ToList.Count() > 0 Then
                        columnName = columnName.Substring(0, columnName.Length - 1)
                    End If
                End If

                Dim BandHocky As DevExpress.XtraGrid.Views.BandedGrid.GridBand = CreatGridBand(columnName)
                BandHocky.Width = 400
                grvDanhSach.Bands.Add(BandHocky)

                ' Distinct year and month pairs within this semester group. Each pair becomes a
                ' month band about 50 wide.
                Dim dt_loadThang As DataTable = SelectToTable(dtTuan, String.Format("Hoc_ky = '{0}'", hoc_ky)).DefaultView.ToTable(True, "Nam", "Thang")
                For Each _row As DataRow In dt_loadThang.Rows
                    Dim BandThangHK As DevExpress.XtraGrid.Views.BandedGrid.GridBand = CreatGridBand(String.Format("Tháng {0}", _row("Thang")), 1)
                    BandThangHK.Width = 50
                    BandHocky.Children.Add(BandThangHK)

                    ' Weeks of one month in this group. Year and month are compared as numbers,
                    ' and the semester key is compared as quoted text.
                    Dim dt_full As DataTable = SelectToTable(dtTuan, String.Format("Nam = {0} AND Hoc_ky = '{1}' AND Thang = {2}", _row("Nam"), hoc_ky, _row("Thang")))
                    For Each _row1 As DataRow In dt_full.Rows
                        ' The from-day band shows only the day of the month. The to-day band is
                        ' nested under it, so each week reads as month, start day, end day and
                        ' week number from top to bottom.
                        Dim BandTuNgayTuan As DevExpress.XtraGrid.Views.BandedGrid.GridBand = CreatGridBand(String.Format("{0}", CDate(_row1("Tu_ngay")).Day), 1)
                        BandThangHK.Children.Add(BandTuNgayTuan)

                        Dim den_ngay As Date = CDate(_row1("Den_ngay"))
                        ' When gMa_truong matches an entry of the literal list, the displayed end
                        ' day is shifted back one day. Only the caption changes; the stored date
                        ' does not.
                        If "PRITELIX".Split(",").Contains(gMa_truong) Then
                            '' đến ngày = 31, nhưng thực tế vẫn tính đến hết ngày 30
                            den_ngay = den_ngay.AddDays(-1)
                        End If
                        Dim BandDenNgayTuan As DevExpress.XtraGrid.Views.BandedGrid.GridBand = CreatGridBand(String.Format("{0}", den_ngay.Day), 1)
                        BandTuNgayTuan.Children.Add(BandDenNgayTuan)


                        ' The field name "T." plus the week id must match the column names in the
                        ' class report table, or the column shows no data.
                        Dim ColTuan As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridBandColumn(_row1("Tuan_thu"), "T." & _row1("ID_kh_tuan"), grvDanhSach, BandDenNgayTuan, DevExpress.Utils.HorzAlignment.Center)
                    Next
                Next
            Next



            ' Binding happens after all columns exist. Auto width is off so the many week columns
            ' keep their own widths and the grid scrolls sideways.
            grcDanhSach.DataSource = dt
            grvDanhSach.OptionsView.ColumnAutoWidth = False
            colKhoaHoc.BestFit()
            colTenLop.BestFit()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
    ''' <summary>
    ''' Creates a band with a centred, word-wrapped header. It attaches the band to parentBand only
    ''' when one is passed; every call in this file passes none and attaches the band itself.
    ''' </summary>
    Private Function CreatGridBand(ByVal Caption As String, Optional ByVal rowCount As Integer = 1, Optional ByVal parentBand As DevExpress.XtraGrid.Views.BandedGrid.GridBand = Nothing) As DevExpress.XtraGrid.Views.BandedGrid.GridBand
        Dim band As New DevExpress.XtraGrid.Views.BandedGrid.GridBand
        band.Caption = Caption
        band.AppearanceHeader.Options.UseTextOptions = True
        band.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        band.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        If Not IsNothing(parentBand) Then
            parentBand.Children.Add(band)
        End If
        Return band
    End Function
    ''' <summary>
    ''' Creates a visible banded column and adds it to ownerBand's column list, with cells and
    ''' header centred and the header word-wrapped.
    ''' </summary>
    Private Function CreateGridBandColumn(ByVal Caption As String, ByVal FieldName As String, ByVal gridView As DevExpress.XtraGrid.Views.Grid.GridView, ByVal ownerBand As DevExpress.XtraGrid.Views.BandedGrid.GridBand, Optional ByVal hAligment As DevExpress.Utils.HorzAlignment = DevExpress.Utils.HorzAlignment.Center, Optional ByVal creatSum As Boolean = True) As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Dim col = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        col.Caption = Caption
        col.FieldName = FieldName
        ownerBand.Columns.Add(col)

        col.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        col.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        col.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        col.Visible = True

        Return col
    End Function

    ''' <summary>
    ''' Creates a visible column whose cell text uses the given alignment. It is not added to any
    ''' view here; the caller adds it to the grid.
    ''' </summary>
    Private Function CreateGridColumn(ByVal Caption As String, ByVal FieldName As String, ByVal gridView As DevExpress.XtraGrid.Views.Grid.GridView, Optional ByVal hAligment As DevExpress.Utils.HorzAlignment = DevExpress.Utils.HorzAlignment.Center, Optional ByVal creatSum As Boolean = True) As DevExpress.XtraGrid.Columns.GridColumn
        Dim col = New DevExpress.XtraGrid.Columns.GridColumn
        col.Caption = Caption
        col.FieldName = FieldName

        col.AppearanceCell.Options.UseTextOptions = True
        col.AppearanceCell.TextOptions.HAlignment = hAligment
        col.Visible = True

        Return col
    End Function
    ''' <summary>
    ''' Enables or disables the editing, saving, import/export and print controls as one group.
    ''' </summary>
    Private Sub SetControlForm(ByVal flag As Boolean)
        popChucNangKhac.Enabled = flag
        btnCapNhat.Enabled = flag
        cmdDelete.Enabled = flag
        cmdSave.Enabled = flag
        cmdKeHoach.Enabled = flag
        Importexport.Enabled = flag
        popIn.Enabled = flag
    End Sub
    Private Sub luID_co_so_EditValueChanged(sender As Object, e As EventArgs) Handles luID_co_so.EditValueChanged
        Fillter()
    End Sub
    Private Sub luID_he_EditValueChanged(sender As Object, e As EventArgs) Handles luID_he.EditValueChanged
        Fillter()
    End Sub
    Private Sub luKhoaHoc_EditValueChanged(sender As Object, e As EventArgs) Handles luKhoaHoc.EditValueChanged
        Fillter()
    End Sub
    Private Sub luID_chuyen_nganh_EditValueChanged(sender As Object, e As EventArgs) Handles luID_chuyen_nganh.EditValueChanged
        Fillter()
    End Sub
    Private Sub luNienKhoa_EditValueChanged(sender As Object, e As EventArgs) Handles luNienKhoa.EditValueChanged
        Fillter()
    End Sub
    ''' <summary>
    ''' Rebuilds the grid's row filter from the five lookups. For example, site 2 and course 15 give
    ''' "1=1 AND ID_co_so = 2 AND Khoa_hoc = 15". Before a plan is opened the grid has no data
    ''' source, so the assignment throws and the empty Catch ignores it.
    ''' </summary>
    Private Sub Fillter()
        Try
            ' The "1=1" seed lets every condition be added with a leading AND, whichever lookups
            ' are set.
            Dim str_fillter As String = "1=1"
            If IsNumeric(luID_co_so.EditValue) Then
                str_fillter &= String.Format(" AND ID_co_so = {0}", luID_co_so.EditValue)
            End If
            If IsNumeric(luID_he.EditValue) Then
                str_fillter &= String.Format(" AND ID_he = {0}", luID_he.EditValue)
            End If
            If IsNumeric(luKhoaHoc.EditValue) Then
                str_fillter &= String.Format(" AND Khoa_hoc = {0}", luKhoaHoc.EditValue)
            End If
            If IsNumeric(luID_chuyen_nganh.EditValue) Then
                str_fillter &= String.Format(" AND ID_chuyen_nganh = {0}", luID_chuyen_nganh.EditValue)
            End If
            ' The school-year lookup is tested only for Nothing and its value is quoted as text.
            ' The other four are added only when numeric.
            If Not IsNothing(luNienKhoa.EditValue) Then
                str_fillter &= String.Format(" AND Nien_khoa = '{0}'", luNienKhoa.EditValue)
            End If
            Dim dv As DataView = grvDanhSach.DataSource
            dv.RowFilter = str_fillter
        Catch ex As Exception

        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Opens the copy dialog for the focused class and the current year, then reloads the whole
    ''' plan whatever the dialog did. Errors are swallowed.
    ''' </summary>
    Private Sub cmdCoppy_KeHoach_Lop_Click(sender As Object, e As EventArgs) Handles cmdCoppy_KeHoach_Lop.Click
        Try
            Dim frm As New frmKeHoachNam_SaoChepTheoLop
            frm.ShowDialog(grvDanhSach.GetFocusedDataRow("ID_lop"), mNam_hoc)
            HienThiKeHoach()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Writes the grid's underlying table to a chosen .xlsx file, without the internal id and sort
    ''' columns. Spire.DataExport writes to a memory stream, Spire.Xls reloads that stream, and the
    ''' sheet is copied into a 2016-format workbook that is saved and opened.
    ''' </summary>
    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        Try
            Dim sfd As New SaveFileDialog
            sfd.Filter = "Excel Files (*.xlsx*)|*.xlsx"
            If sfd.ShowDialog = DialogResult.OK Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                Dim workbookoutput As New Workbook()
                workbookoutput.Version = ExcelVersion.Version2016
                workbookoutput.Worksheets.Clear()

                Dim workbook As New Workbook()
                Dim exporter As New CellExport()
                Dim workSheet As New Spire.DataExport.XLS.WorkSheet()
                workSheet.DataSource = ExportSource.DataTable
                ' Table gives every row of the bound table, including rows hidden by the filter.
                ' Copy lets columns be removed without touching the grid's table.
                Dim dt As DataTable = CType(grvDanhSach.DataSource, DataView).Table.Copy()
                If dt.Columns.Contains("ID_he") Then
                    dt.Columns.Remove("ID_he")
                End If
                If dt.Columns.Contains("ID_lop") Then
                    dt.Columns.Remove("ID_lop")
                End If
                If dt.Columns.Contains("Ten_he") Then
                    dt.Columns.Remove("Ten_he")
                End If
                If dt.Columns.Contains("Khoa_hoc") Then
                    dt.Columns.Remove("Khoa_hoc")
                End If
                If dt.Columns.Contains("Nien_khoa") Then
                    dt.Columns.Remove("Nien_khoa")
                End If
                If dt.Columns.Contains("Sort") Then
                    dt.Columns.Remove("Sort")
                End If
                If dt.Columns.Contains("ID_nganh") Then
                    dt.Columns.Remove("ID_nganh")
                End If
                If dt.Columns.Contains("ID_chuyen_nganh") Then
                    dt.Columns.Remove("ID_chuyen_nganh")
                End If


                ' Week columns keep their raw names such as "T.57" in the file, which is the
                ' column form the import expects.
                workSheet.DataTable = dt
                workSheet.StartDataCol = 0
                exporter.Sheets.Add(workSheet)
                Dim stream As New MemoryStream()
                exporter.SaveToStream(stream)
                workbook.LoadFromStream(stream)
                For Each sheet As Spire.Xls.Worksheet In workbook.Worksheets
                    ' Exactly one sheet is added to the exporter, so only one sheet receives this
                    ' name.
                    sheet.Name = "Giao diện thô"
                    workbookoutput.Worksheets.AddCopy(sheet)
                Next

                workbookoutput.SaveToFile(sfd.FileName, ExcelVersion.Version2016)

                ' Opens the saved file with the program the shell associates with .xlsx.
                Process.Start(sfd.FileName)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        Finally
            SplashScreenManager.CloseForm(False)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the plan entries of the classes listed in an imported sheet. For each class row it
    ''' deletes that class's entries for the typed school year, then inserts one entry per non-empty
    ''' week cell. Any row that throws is collected and written to an error workbook.
    ''' </summary>
    Private Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click
        Try
            If MessageBox.Show("Thao tác này sẽ xóa dữ liệu tiến độ đã xếp rồi của lớp có trong file excel. Bạn hãy xác nhận thao tác này! Nhấn Yes để xác nhận", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Return
            End If
            Dim nam_hoc = InputBox("Nhập năm học", "Thông báo", "2020-2021")
            ' The year is only checked for a hyphen. It is later compared as text with Nam_hoc in
            ' the delete query.
            If Not nam_hoc.Contains("-") Then
                Thongbao("Năm học không hợp lệ", MsgBoxStyle.Information, "Thông báo")
                Return
            End If
            Dim frm = New frmImport
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            ' The import dialog reports success through Tag and hands the sheet over in its dt
            ' property.
            If CBool(frm.Tag) Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True)
                SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu ...")
                Dim dt As DataTable = CType(frm.dt, DataTable)
                ' Symbol and class lookups are read once before the loop, not once for each cell.
                Dim dt_kyhieu = ESSConnect.Connect.SelectTable("SELECT ID_ky_hieu, Ky_hieu FROM dmKeHoachKyHieu")
                Dim dt_lop = ESSConnect.Connect.SelectTable("SELECT ID_lop, Ten_lop FROM STU_Lop")
                If Not dt.Columns.Contains("Ma_loi_Import") Then
                    dt.Columns.Add("Ma_loi_Import")
                End If
                ' Cloned after the error column is added, so rows that failed keep the same
                ' columns in the error file.
                Dim dt_Erro As DataTable = dt.Clone()
                Dim numberRecordSuccess As Integer = 0
                For i As Integer = 0 To dt.Rows.Count - 1
                    Try
                        If dt.Rows(i)("Ten_lop").ToString <> "" Then
                            ' The delete runs before any insert for the row. If a later cell
                            ' throws, the row's old entries are already gone and the row goes to
                            ' the error file.
                            ESSConnect.Connect.Execute(" DELETE PLAN_KeHoachLop WHERE ID_kh_lop IN " & " ( " & " SELECT c.ID_kh_lop FROM PLAN_KeHoachNam a JOIN " & " PLAN_KeHoachTuan b ON b.ID_kh = a.ID_kh JOIN " & " PLAN_KeHoachLop c ON c.ID_kh_tuan = b.ID_kh_tuan JOIN " & " STU_Lop d ON d.ID_lop = c.ID_lop " & " WHERE a.Nam_hoc = '" & nam_hoc.Replace("'", "''") & "' AND d.Ten_lop = N'" & dt.Rows(i)("Ten_lop").ToString.Replace("'", "''") & "' " & " )")
                            For k As Integer = 0 To dt.Columns.Count - 1
                                Dim columsNameArr As String = dt.Columns(k).ColumnName
                                ' Columns whose name contains a dot are treated as week columns.
                                ' "T.57" gives week 57, while "Ten_lop" has no dot and is skipped.
                                ' A non-numeric part after the dot throws and sends the row to the
                                ' error file.
                                If columsNameArr.Split(".").Length > 1 Then
                                    If dt.Rows(i)(dt.Columns(k).ColumnName).ToString <> "" Then
                                        SplashScreenManager.Default.SetWaitFormDescription("Quét: " & i & " / " & dt.Rows.Count & " dòng, Sự kiện thành công: " & numberRecordSuccess)
                                        Dim ky_hieu = dt.Rows(i)(dt.Columns(k).ColumnName).ToString
                                        Dim _row As DataRow()
                                        Dim ID_ky_hieu = 0
                                        Dim ID_lop = 0
                                        Dim ID_kh_tuan As Integer = columsNameArr.Split(".")(1)

                                        _row = dt_lop.Select("Ten_lop = '" & dt.Rows(i)("Ten_lop").ToString.Replace("'", "''") & "'")
                                        If _row.Length > 0 Then
                                            ID_lop = _row(0)("ID_lop")

                                            ' A code missing from the symbol list inserts nothing
                                            ' for that cell.
                                            _row = dt_kyhieu.Select("Ky_hieu = '" & ky_hieu & "'")
                                            If _row.Length > 0 Then
                                                ID_ky_hieu = _row(0)("ID_ky_hieu")
                                                ESSConnect.Connect.Execute("INSERT INTO PLAN_KeHoachLop(ID_kh_tuan, ID_lop, ID_ky_hieu) VALUES (" & ID_kh_tuan & ", " & ID_lop & ", " & ID_ky_hieu & ")")
                                            End If
                                        End If
                                        ' The counter goes up for every non-empty week cell
                                        ' scanned, whether or not an insert happened. It is only
                                        ' used in the progress text.
                                        numberRecordSuccess = numberRecordSuccess + 1
                                    End If
                                End If
                            Next
                        End If
                    Catch ex As Exception
                        dt_Erro.ImportRow(dt.Rows(i))
                        Continue For
                    End Try
                Next
                If dt_Erro.Rows.Count > 0 Then
                    ' export file erro
                    Dim cellExport As New CellExport()
                    Dim workSheet As New Spire.DataExport.XLS.WorkSheet()
                    workSheet.DataSource = ExportSource.DataTable
                    workSheet.DataTable = dt_Erro
                    workSheet.SheetName = "Erro - Loi"
                    workSheet.StartDataCol = 0
                    cellExport.Sheets.Add(workSheet)
                    cellExport.ActionAfterExport = ActionType.OpenView
                    ' The error file is named after the minute of the run (day, month, year, hour,
                    ' minute) and saved next to the program. It is opened after export.
                    cellExport.SaveToFile(Application.StartupPath & "\Erro" & DateTime.Now.ToString("ddMMyyyyHHmm") & ".xls")
                Else
                    Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo")
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    Private Sub cmdXoa_Click(sender As Object, e As EventArgs) Handles cmdXoa.Click
        XoaKeHoach()
    End Sub

    ''' <summary>
    ''' In the grid, Delete removes entries and Enter assigns a symbol to the selected cells.
    ''' </summary>
    Private Sub grvDanhSach_KeyDown(sender As Object, e As KeyEventArgs) Handles grvDanhSach.KeyDown
        If e.KeyCode = Keys.Delete Then
            XoaKeHoach()
        ElseIf e.KeyCode = Keys.Enter Then
            XepKeHoach()
        End If
    End Sub

    ''' <summary>
    ''' Delete clears the lookup. The value change then triggers Fillter, which drops that
    ''' condition; the other four lookups below work the same way.
    ''' </summary>
    Private Sub luID_co_so_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_co_so.KeyDown
        If e.KeyCode = Keys.Delete Then
            luID_co_so.EditValue = Nothing
        End If
    End Sub

    Private Sub luID_he_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_he.KeyDown
        If e.KeyCode = Keys.Delete Then
            luID_he.EditValue = Nothing
        End If
    End Sub

    Private Sub luKhoaHoc_KeyDown(sender As Object, e As KeyEventArgs) Handles luKhoaHoc.KeyDown
        If e.KeyCode = Keys.Delete Then
            luKhoaHoc.EditValue = Nothing
        End If
    End Sub

    Private Sub luID_chuyen_nganh_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_chuyen_nganh.KeyDown
        If e.KeyCode = Keys.Delete Then
            luID_chuyen_nganh.EditValue = Nothing
        End If
    End Sub

    Private Sub luNienKhoa_KeyDown(sender As Object, e As KeyEventArgs) Handles luNienKhoa.KeyDown
        If e.KeyCode = Keys.Delete Then
            luNienKhoa.EditValue = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Opens a plan chosen in the dialog. It copies the plan id, year and class list, rebuilds both
    ''' business objects for that plan, shows the plan and enables editing. SetQuyenTruyCap runs
    ''' last, so its settings for those four buttons are applied after SetControlForm.
    ''' </summary>
    Private Sub btnMoKeHoach_Click(sender As Object, e As EventArgs) Handles btnMoKeHoach.Click
        Dim frm As New frmKeHoachNamOpen_New
        Call frm.ShowDialog(khLop, 0, "", 0, 0, 0, 0, 0)
        If frm.OK Then
            mdsID_lops = frm.dsID_lops
            mID_kh = frm.ID_kh
            mNam_hoc = frm.Nam_hoc
            khLop = New ESS.Bussines.KeHoachLop_BLL(mID_kh)
            mkhTuan = New ESS.Bussines.KeHoachTuan_BLL(mID_kh)
            ' The grid caption carries the school year of the opened plan.
            grvDanhSach.ViewCaption = $"KẾ HOẠCH TOÀN TRƯỜNG NĂM HỌC {mNam_hoc}"
            HienThiKeHoach()
            SetControlForm(True)
        End If

        SetQuyenTruyCap(btnTaoMoi, btnCapNhat, cmdKeHoach, cmdDelete)
    End Sub

    ''' <summary>
    ''' mID_kh and mNam_hoc are not changed here; khLop, mkhTuan and the grid still belong to the
    ''' previous plan until Mở kế hoạch is used.
    ''' </summary>
    Private Sub btnTaoMoi_Click(sender As Object, e As EventArgs) Handles btnTaoMoi.Click
        Dim frm As New frmLapKeHoachNamCreate
        Call frm.ShowDialog(khLop)
        If frm.OK Then
            ' The log uses the new plan's year from the dialog, not mNam_hoc.
            SaveLog(731, LoaiSuKien.Them, "Tạo kế hoạch năm " & frm.Nam_hoc)
            Thongbao("Kế hoạch đã được tạo, Bạn bấm nút Mở kế hoạch", MsgBoxStyle.Information, "Thông báo")
        End If
    End Sub

    Private Sub btnCapNhat_Click(sender As Object, e As EventArgs) Handles btnCapNhat.Click
        Me.Cursor = Cursors.WaitCursor
        ' LuuKeHoach catches its own errors, so the update log entry below is written whether or
        ' not the save succeeded.
        LuuKeHoach()
        SaveLog(731, LoaiSuKien.Sua, "Cập nhật lại kế hoạch năm " & mNam_hoc)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnXuatExcel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnXuatExcel.ItemClick
        ExportGirdControlToFile(grcDanhSach)
    End Sub

    Private Sub btnXuatPdf_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnXuatPdf.ItemClick
        Dim sfd As New SaveFileDialog()
        sfd.Filter = "Pdf|*.pdf"
        If sfd.ShowDialog() = DialogResult.OK Then
            Dim fileName As String = sfd.FileName
            ' Exports the grid control as it is laid out to PDF, then opens the file.
            grcDanhSach.ExportToPdf(fileName)
            Process.Start(fileName)
        End If
    End Sub

    Private Sub btnInKeHoachTheoNganh_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnInKeHoachTheoNganh.ItemClick
        ' Prints rows from GetChonGirdView when it returns any. Otherwise it prints the grid's
        ' bound view, which copies only the rows and order visible through the current filter.
        Dim dt As DataTable = GetChonGirdView(grvDanhSach)
        Dim dtOutPut As New DataTable
        dtOutPut.TableName = "NoiDungKeHoach"
        If dt.Rows.Count > 0 Then
            dtOutPut = dt
        Else
            dtOutPut = CType(grvDanhSach.DataSource, DataView).ToTable
        End If
        Dim rpt As New rptKeHoach(mNam_hoc, dtOutPut.DefaultView, mID_kh)
        PrintXtraReport(rpt)
    End Sub

    ''' <summary>
    ''' Builds a DataSet named "DataSource" with three tables: the class rows, the plan's weeks as
    ''' "KeHoachTuan", and a title table holding the year line. This DataSet feeds the by-class
    ''' report.
    ''' </summary>
    Private Sub btnInKeHoachTheoLop_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnInKeHoachTheoLop.ItemClick
        Try
            Dim dt As DataTable = GetChonGirdView(grvDanhSach)
            Dim dtOutPut As New DataTable
            dtOutPut.TableName = "NoiDungKeHoach"
            If dt.Rows.Count > 0 Then
                dtOutPut = dt
            Else
                dtOutPut = CType(grvDanhSach.DataSource, DataView).ToTable
            End If

            ' This local instance hides the field. It is built without a plan id and loads weeks
            ' explicitly for mID_kh.
            Dim mkhTuan As New ESS.Bussines.KeHoachTuan_BLL
            Dim dtKeHoach As DataTable = mkhTuan.Load_KeHoachTuan_List(mID_kh)
            dtKeHoach.TableName = "KeHoachTuan"

            Dim dtTieuDe As New DataTable
            AddTieuDe(dtTieuDe, "Tieu_de_bao_cao")
            AddTieuDe(dtTieuDe, "Nam_hoc", "NĂM HỌC " & mNam_hoc)

            Dim ds As New DataSet("DataSource")
            ds.Tables.Add(dtOutPut)
            ds.Tables.Add(dtKeHoach)
            ds.Tables.Add(dtTieuDe)

            Dim rpt As New rptKeHoachNam(ds)
            PrintXtraReport(rpt)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
    Private Sub btnInKeHoachToanTruong_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnInKeHoachToanTruong.ItemClick
        Try
            Dim dt As DataTable = GetChonGirdView(grvDanhSach)
            Dim dtOutPut As New DataTable
            dtOutPut.TableName = "NoiDungKeHoach"
            If dt.Rows.Count > 0 Then
                dtOutPut = dt
            Else
                dtOutPut = CType(grvDanhSach.DataSource, DataView).ToTable
            End If
            ' Rows are sorted by system, course and class name before the DataSet is built, so the
            ' whole-school report receives them in that order.
            Dim dv As New DataView(dtOutPut)
            dv.Sort = "ID_he,Khoa_hoc,Ten_lop"
            dtOutPut = dv.ToTable()

            Dim mkhTuan As New ESS.Bussines.KeHoachTuan_BLL
            Dim dtKeHoach As DataTable = mkhTuan.Load_KeHoachTuan_List(mID_kh)
            dtKeHoach.TableName = "KeHoachTuan"

            Dim dtTieuDe As New DataTable
            AddTieuDe(dtTieuDe, "Tieu_de_bao_cao")
            AddTieuDe(dtTieuDe, "Nam_hoc", "KẾ HOẠCH THỜI GIAN NĂM HỌC " & mNam_hoc)

            Dim ds As New DataSet("DataSource")
            ds.Tables.Add(dtOutPut)
            ds.Tables.Add(dtKeHoach)
            ds.Tables.Add(dtTieuDe)

            Dim rpt As New rptKeHoachNamHoc(ds)
            PrintXtraReport(rpt)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
    ''' <summary>
    ''' Opens the symbol manager. Tag true means the list changed, so the legend and the colour
    ''' source are reloaded.
    ''' </summary>
    Private Sub btnQuanLyKyHieu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnQuanLyKyHieu.ItemClick
        Dim frm As New lorlaVia_DMKeHoach_KyHieu
        frm.ShowDialog()
        If CBool(frm.Tag) Then ''->Thay đổi thì load lại ký hiệu
            mdtKyHieu = khLop.DanhmucKyHieu()
            FormatGridViewKyHieu(mdtKyHieu)
        End If
    End Sub
    ''' <summary>
    ''' Colours week cells by their symbol. The cell text is looked up in mdtKyHieu, and that row's
    ''' bgColor and txtColor strings are parsed with ColorTranslator.FromHtml, for example "#FF0000"
    ''' for red. Cells with no match keep the default look.
    ''' </summary>
    Private Sub grvDanhSach_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles grvDanhSach.RowCellStyle
        If e.Column.FieldName.Contains("T.") Then
            Dim value As Object = grvDanhSach.GetRowCellValue(e.RowHandle, e.Column)
            If Not IsNothing(value) Then
                If Not String.IsNullOrEmpty(value.ToString) Then
                    Dim _row As DataRow() = mdtKyHieu.Select(String.Format("Ky_hieu = '{0}'", value.ToString))
                    If _row.Length > 0 Then
                        e.Appearance.BackColor = ColorTranslator.FromHtml(_row(0)("bgColor").ToString)
                        e.Appearance.ForeColor = ColorTranslator.FromHtml(_row(0)("txtColor").ToString)
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub grvKyHieu_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles grvKyHieu.RowCellStyle
        ' Contains matches both the code columns and the name columns of the legend. A name cell
        ' is coloured only if its text equals some symbol code.
        If e.Column.FieldName.Contains("Ky_hieu") Then
            Dim value As Object = grvKyHieu.GetRowCellValue(e.RowHandle, e.Column)
            If Not IsNothing(value) Then
                Dim _row As DataRow() = mdtKyHieu.Select(String.Format("Ky_hieu = '{0}'", value.ToString))
                If _row.Length > 0 Then
                    e.Appearance.BackColor = ColorTranslator.FromHtml(_row(0)("bgColor").ToString)
                    e.Appearance.ForeColor = ColorTranslator.FromHtml(_row(0)("txtColor").ToString)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds one Excel sheet per system with EPPlus. Row 1 holds the merged title and rows 3 to 6
    ''' hold the header. Four fixed columns (year of study, number, class, student count) are
    ''' followed by one column per week. Class rows are grouped by year of study, each group ending
    ''' with a subtotal row, and a grand total row comes last.
    ''' </summary>
    Private Sub btnInKeHoachTheoHe_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnInKeHoachTheoHe.ItemClick
        Try
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            Dim mkhTuan As New ESS.Bussines.KeHoachTuan_BLL
            ' Rows come from GetChonGirdView when it returns any. Otherwise they come from the
            ' rows visible through the grid's current filter.
            Dim dt As DataTable = GetChonGirdView(grvDanhSach)
            Dim dt_load As New DataTable
            If dt.Rows.Count > 0 Then
                dt_load = dt
            Else
                dt_load = CType(grvDanhSach.DataSource, DataView).ToTable
            End If

            Dim dt_ky_hieu_tuan As DataTable = mkhTuan.Load_KeHoachTuan_List(mID_kh).DefaultView.ToTable(True, "ID_kh_tuan", "Nam", "Thang", "Tuan_thu", "Tu_ngay", "Den_ngay")

            If IsNumeric(luID_he.EditValue) Then
                dt_load = SelectToTable(dt_load, "ID_he = " & luID_he.EditValue)
            End If
            If Not dt_load.Columns.Contains("Nam_thu") Then
                dt_load.Columns.Add("Nam_thu", GetType(Integer))
            End If
            If Not dt_load.Columns.Contains("Nam_thu_text") Then
                dt_load.Columns.Add("Nam_thu_text")
            End If
            For Each _row As DataRow In dt_load.Rows
                ' getNamThu derives the year of study from the current school year and the class's
                ' Nien_khoa, and the text form adds ConvertToRoman of that number.
                _row("Nam_thu") = getNamThu(mNam_hoc, _row("Nien_khoa"))
                _row("Nam_thu_text") = "NĂM " & ConvertToRoman(_row("Nam_thu").ToString)
            Next
            Dim dv As New DataView(dt_load)
            ' Sorting puts later years of study first within each system, then course and class
            ' name. The sheets and groups below follow this order.
            dv.Sort = "ID_he ASC, Nam_thu DESC, Khoa_hoc ASC, Ten_lop ASC"
            dt_load = dv.ToTable

            Dim dt_he As DataTable = dt_load.DefaultView.ToTable(True, "ID_he", "Ten_he")
            Dim export As New ExcelPackage
            For Each _row_he As DataRow In dt_he.Rows
                Dim worksheet As ExcelWorksheet = export.Workbook.Worksheets.Add(_row_he("Ten_he"))
                worksheet.Cells.Style.Font.Name = "Times New Roman"
                worksheet.Cells.Style.Font.Size = "12"
                worksheet.Cells.Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                worksheet.Cells.Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                Dim dt_table = SelectToTable(dt_load, "ID_he = " & _row_he("ID_he"))

                Dim fromRow As Integer = 1
                Dim fromCol As Integer = 1
                ' The last column is the week count plus the four fixed columns. For example, 40
                ' weeks give a title merged across columns 1 to 44.
                worksheet.Cells(fromRow, fromCol, fromRow, dt_ky_hieu_tuan.Rows.Count + 4).Merge = True
                worksheet.Cells(fromRow, fromCol, fromRow, dt_ky_hieu_tuan.Rows.Count + 4).Value = "KẾ HOẠCH DẠY HỌC " & _row_he("Ten_he").ToString.ToUpper & " NĂM HỌC " & mNam_hoc
                worksheet.Cells(fromRow, fromCol, fromRow, dt_ky_hieu_tuan.Rows.Count + 4).Style.Font.Size = 14
                worksheet.Cells(fromRow, fromCol, fromRow, dt_ky_hieu_tuan.Rows.Count + 4).Style.Font.Bold = True

                ' Row 2 stays blank, and the four header rows start at row 3.
                fromRow = fromRow + 2

                ' Each fixed header column is merged down four rows, so it spans the month,
                ' number, from-day and to-day rows of the week columns.
                worksheet.Cells(fromRow, fromCol, fromRow + 3, fromCol).Merge = True
                worksheet.Cells(fromRow, fromCol, fromRow + 3, fromCol).Value = "NĂM"
                worksheet.Cells(fromRow, fromCol, fromRow + 3, fromCol).Style.Font.Bold = True

                fromCol = fromCol + 1
                worksheet.Cells(fromRow, fromCol, fromRow + 3, fromCol).Merge = True
                worksheet.Cells(fromRow, fromCol, fromRow + 3, fromCol).Value = "TT"
                worksheet.Cells(fromRow, fromCol, fromRow + 3, fromCol).Style.Font.Bold = True

                fromCol = fromCol + 1
                worksheet.Cells(fromRow, fromCol, fromRow + 3, fromCol).Merge = True
                worksheet.Cells(fromRow, fromCol, fromRow + 3, fromCol).Value = "LỚP"
                worksheet.Cells(fromRow, fromCol, fromRow + 3, fromCol).Style.Font.Bold = True

                fromCol = fromCol + 1
                worksheet.Cells(fromRow, fromCol, fromRow + 3, fromCol).Merge = True
                worksheet.Cells(fromRow, fromCol, fromRow + 3, fromCol).Value = "SĨ SỐ"
                worksheet.Cells(fromRow, fromCol, fromRow + 3, fromCol).Style.Font.Bold = True
                fromCol = fromCol + 1

                For num As Integer = 0 To dt_ky_hieu_tuan.Rows.Count - 1
                    Dim _row_tuan = dt_ky_hieu_tuan.Rows(num)
                    worksheet.Cells(fromRow, fromCol, fromRow, fromCol).Value = _row_tuan("Thang").ToString & "/" & _row_tuan("Nam").ToString
                    ' The second header row numbers the weeks 1, 2, 3 in list order rather than
                    ' using Tuan_thu.
                    worksheet.Cells(fromRow + 1, fromCol, fromRow + 1, fromCol).Value = num + 1
                    ' Dates are converted from their text form and written as a two-digit day.
                    worksheet.Cells(fromRow + 2, fromCol, fromRow + 2, fromCol).Value = CDate(_row_tuan("Tu_ngay").ToString).ToString("dd")
                    worksheet.Cells(fromRow + 3, fromCol, fromRow + 3, fromCol).Value = CDate(_row_tuan("Den_ngay").ToString).ToString("dd")
                    fromCol = fromCol + 1
                Next

                fromRow = fromRow + 4
                ' Distinct years of study among this system's rows. Each one becomes a group of
                ' class rows followed by a "Cộng" subtotal row.
                Dim dt_nam_thu As DataTable = dt_table.DefaultView.ToTable(True, "Nam_thu")
                Dim Tong_so_sv As Integer = 0
                For Each _row_nam_thu As DataRow In dt_nam_thu.Rows
                    Dim dt_data_nam_thu As DataTable = SelectToTable(dt_table, "Nam_thu = " & _row_nam_thu("Nam_thu"))
                    Dim sum_nam As Integer = 0
                    Dim start_row As Integer = fromRow
                    ' The group's last row is fixed before writing. After the loop, column 1 is
                    ' merged over start_row to end_row, so the year-of-study text appears once per
                    ' group.
                    Dim end_row As Integer = fromRow + dt_data_nam_thu.Rows.Count - 1

                    For i As Integer = 0 To dt_data_nam_thu.Rows.Count - 1
                        fromCol = 1
                        Dim _row_lop = dt_data_nam_thu.Rows(i)
                        worksheet.Cells(fromRow, fromCol).Value = _row_lop("Nam_thu_text").ToString
                        fromCol = fromCol + 1
                        worksheet.Cells(fromRow, fromCol).Value = i + 1
                        fromCol = fromCol + 1
                        worksheet.Cells(fromRow, fromCol).Value = _row_lop("Ten_lop").ToString
                        worksheet.Cells(fromRow, fromCol).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
                        worksheet.Cells(fromRow, fromCol).Style.Indent = 1
                        fromCol = fromCol + 1
                        worksheet.Cells(fromRow, fromCol).Value = _row_lop("So_sv").ToString
                        fromCol = fromCol + 1
                        ' So_sv is added to both the group sum and the sheet total. An empty or
                        ' non-numeric value makes CInt throw, and the export stops with a message.
                        sum_nam = sum_nam + CInt(_row_lop("So_sv").ToString)
                        Tong_so_sv = Tong_so_sv + CInt(_row_lop("So_sv").ToString)
                        For k As Integer = 0 To dt_ky_hieu_tuan.Rows.Count - 1
                            Dim _row_tuan = dt_ky_hieu_tuan.Rows(k)
                            ' Writes the week's symbol code into the cell and then colours it from
                            ' mdtKyHieu, the same way the grid does.
                            worksheet.Cells(fromRow, fromCol, fromRow, fromCol).Value = _row_lop("T." & _row_tuan("ID_kh_tuan")).ToString
                            If Not String.IsNullOrEmpty(_row_lop("T." & _row_tuan("ID_kh_tuan")).ToString) Then
                                Dim _row_ky_hieu As DataRow() = mdtKyHieu.Select(String.Format("Ky_hieu = '{0}'", _row_lop("T." & _row_tuan("ID_kh_tuan")).ToString))
                                If _row_ky_hieu.Length > 0 Then
                                    worksheet.Cells(fromRow, fromCol, fromRow, fromCol).Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                                    worksheet.Cells(fromRow, fromCol, fromRow, fromCol).Style.Font.Color.SetColor(ColorTranslator.FromHtml(_row_ky_hieu(0)("txtColor").ToString))
                                    worksheet.Cells(fromRow, fromCol, fromRow, fromCol).Style.Fill.BackgroundColor.SetColor(ColorTranslator.FromHtml(_row_ky_hieu(0)("bgColor").ToString))
                                End If
                            End If

                            fromCol = fromCol + 1
                        Next
                        fromRow = fromRow + 1
                    Next

                    ' The subtotal row merges columns 1 to 3 for the label and puts the group's
                    ' student sum in column 4.
                    worksheet.Cells(fromRow, 1, fromRow, 3).Merge = True
                    worksheet.Cells(fromRow, 1, fromRow, 3).Value = "Cộng"
                    worksheet.Cells(fromRow, 1, fromRow, 3).Style.Font.Bold = True
                    worksheet.Cells(fromRow, 4).Value = sum_nam
                    worksheet.Cells(start_row, 1, end_row, 1).Merge = True
                    worksheet.Cells(start_row, 1, end_row, 1).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
                    fromRow = fromRow + 1
                Next

                ' After all groups, one more row carries the system's total student count in
                ' column 4.
                worksheet.Cells(fromRow, 1, fromRow, 3).Merge = True
                worksheet.Cells(fromRow, 1, fromRow, 3).Value = "Cộng"
                worksheet.Cells(fromRow, 1, fromRow, 3).Style.Font.Bold = True
                worksheet.Cells(fromRow, 4).Value = Tong_so_sv


                ' Each row from the title to the grand total is passed to MergeRowCellsSameValue
                ' with the last column index.
                For i As Integer = 1 To fromRow
                    MergeRowCellsSameValue(worksheet, i, dt_ky_hieu_tuan.Rows.Count + 4)
                Next
                worksheet.Column(1).AutoFit()
                worksheet.Column(3).AutoFit()

                ' Every column after the four fixed ones is set to width 3, so the week columns
                ' stay narrow.
                For i As Integer = 1 To worksheet.Dimension.End.Column
                    If i > 4 Then
                        worksheet.Column(i).Width = 3
                    End If
                Next

                ' Thin borders run from the first header row to the grand total row, across all
                ' columns.
                With worksheet.Cells(3, 1, fromRow, dt_ky_hieu_tuan.Rows.Count + 4)
                    .Style.Border.Top.Style = OfficeOpenXml.Style.ExcelBorderStyle.Thin
                    .Style.Border.Left.Style = OfficeOpenXml.Style.ExcelBorderStyle.Thin
                    .Style.Border.Bottom.Style = OfficeOpenXml.Style.ExcelBorderStyle.Thin
                    .Style.Border.Right.Style = OfficeOpenXml.Style.ExcelBorderStyle.Thin
                End With

            Next
            ' The wait form is closed before the save dialog is shown; Finally calls CloseForm
            ' again.
            SplashScreenManager.CloseForm(False)
            Dim sfd As New SaveFileDialog
            sfd.Filter = "Excel Files (*.xlsx*)|*.xlsx"
            sfd.FileName = "Kế hoạch toàn trường"
            If sfd.ShowDialog = DialogResult.OK Then
                export.SaveAs(New System.IO.FileInfo(sfd.FileName))
                Process.Start(sfd.FileName)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    ''' <summary>
    ''' Requires at least one class from GetChonGirdView. The plan id and the ID_lop list of those
    ''' classes are passed to the week-shift dialog.
    ''' </summary>
    Private Sub btnChuanHoaDichChuyenTuan_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnChuanHoaDichChuyenTuan.ItemClick
        Try
            Dim dt As DataTable = GetChonGirdView(grvDanhSach)
            If dt.Rows.Count = 0 Then
                MessageBox.Show("Bạn cần chọn các lớp cần kiểm tra cho chức năng này./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim frm As New lorlaVia_DichChuyenTuanTheoKeHoachNam(mID_kh, GetTableList(dt, "ID_lop"))
            frm.StartPosition = FormStartPosition.CenterScreen
            ShowDialogAutoWidth(frm)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub
    ''' <summary>
    ''' A click in the check-box column flips the focused row's Chon value.
    ''' </summary>
    Private Sub grvDanhSach_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles grvDanhSach.RowCellClick
        If e.Column.FieldName = "Chon" Then
            grvDanhSach.SetFocusedRowCellValue(e.Column, IIf(e.CellValue, False, True))
        End If
    End Sub
    ''' <summary>
    ''' Applies the check-all value to Chon on each bound-view row whose ID_lop appears among the
    ''' rows the grid currently shows after its own filtering. For example, if the grid shows
    ''' classes 5 and 8 out of 20, only those two rows are changed.
    ''' </summary>
    Private Sub chkCheckAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkCheckAll.CheckedChanged
        Dim str_column_key As String = "ID_lop"
        Dim dt_where As DataTable = GetFilteredGirdView(grvDanhSach).ToTable
        Dim dv As DataView = CType(grvDanhSach.DataSource, DataView)
        For i As Integer = 0 To dv.Count - 1
            Dim _row As DataRow() = dt_where.Select(str_column_key & " = " & dv(i)(str_column_key))
            If _row.Length > 0 Then
                dv(i)("Chon") = chkCheckAll.EditValue
            End If
        Next
    End Sub
End Class
