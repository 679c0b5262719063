' Shows the credit classes of one registration period in a C1FlexGrid, lets the user narrow them
' with four cascading combo boxes, and turns the visible rows into tables for report viewers or an
' Excel export. Load prepares the grid, fills the first combo, builds a Scheduling_TC_Bussines
' object for the period through Reload and binds its class list; only then is Loader set, and each
' combo handler does nothing until it is. The grid's DataView is shared state: the combo handlers
' and three of the print handlers overwrite its RowFilter before reading it, so printing also
' changes what the grid shows. The plan object supplies the semester and year, plus the save,
' delete and change-tracking calls used by the buttons and the closing prompt.
Imports ESS.Objects
Imports ESS.Bussines
Imports TorvoLor
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraBars.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Data

Public Class lorlaVia_XemThoiKhoaBieu
    ''' <summary>
    ''' Period key handed to every new Scheduling_TC_Bussines; set by the constructor and replaced
    ''' only when the open dialog confirms with a Tag of "1".
    ''' </summary>
    Private mKy_dang_ky As Integer = 0
    ''' <summary>
    ''' The period must be stored here, before Load runs, because Load calls Reload, which builds
    ''' the plan object from it.
    ''' </summary>
    Public Sub New(ByVal _Ky_dang_ky As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        mKy_dang_ky = _Ky_dang_ky
    End Sub
    ''' <summary>
    ''' When the form receives the Delete key, it hands the whole form to HandleCombo_Delkey.
    ''' </summary>
    Private Sub lorlaVia_ThoiKhoaBieuMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            Call HandleCombo_Delkey(Me)
        End If
    End Sub
    Private rowHeight As Integer = 20
    Private colWidth As Integer = 23
    Private src As New my_Cell
    ''' <summary>
    ''' Nothing until Reload first succeeds; rebuilt by Reload and after each save, and read by the
    ''' filter, save, delete and print handlers for Tu_ngay, Den_ngay, Hoc_ky and Nam_hoc.
    ''' </summary>
    Private plan As Scheduling_TC_Bussines
    ''' <summary>
    ''' Stays False through the whole of Load, so SelectedIndexChanged events raised while combos
    ''' are filled, and the handler call made inside Reload, return at once instead of filtering a
    ''' grid that is still being built.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' Lookup rows with Ky_hieu, bgColor and txtColor columns that Set_Style compares with each
    ''' cell's text.
    ''' </summary>
    Private dtKeHoachKhacKyHieu As DataTable
    ''' <summary>
    ''' Supplies the combo data tables: He_dao_tao for the first combo, then Khoa, Khoa_hoc_By_He
    ''' and Chuyen_nganh_dao_tao down the cascade.
    ''' </summary>
    Private clsLop As New Lop_BLL
    ''' <summary>
    ''' The order is required: the grid is formatted before data is bound, the first combo is filled
    ''' before Reload binds the class list, and Loader becomes True near the end. Any exception
    ''' stops the sequence and is shown by Thongbao; if it comes from Reload, Loader stays False and
    ''' the combo handlers stay inert.
    ''' </summary>
    Private Sub frmTKB_Auto_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call Flexgrid_setup(fg)
            ' This is the routine reached through fonction, not the private Format_fix_region
            ' declared further down in this form.
            Call fonction.Format_fix_region(fg)
            Call Doc_tham_so_he_thong()
            Call LoadComboBox()
            Call Reload()
            ' Set after Reload, so the filter call that Reload makes is skipped on first load and
            ' the grid starts by showing every class until a combo changes.
            Loader = True
            SetQuyenTruyCap()
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the whole form with a linear gradient at 90 degrees, so gBgColor1 runs down into
    ''' gBgColor2; a brush is made and disposed on every paint.
    ''' </summary>
    Private Sub frmTKB_Auto_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim myBrush As New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(myBrush, 0, 0, Me.Width, Me.Height)
        myBrush.Dispose()
    End Sub
    ''' <summary>
    ''' Asks only when a plan exists and its TKB_change flag is set. Yes saves and confirms; No
    ''' closes without saving. e.Cancel is never set, so the form closes in either case.
    ''' </summary>
    Private Sub frmTKB_Auto_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Not plan Is Nothing AndAlso plan.TKB_change Then
            If Thongbao("Bạn có lưu lại thời khoá biểu của tuần này không?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                If plan Is Nothing Then Exit Sub
                plan.SaveDB()
                Thongbao("Ghi thành công !!!")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs only after Load. It reloads cmbID_khoa from clsLop.Khoa(), then rebuilds the grid
    ''' filter from all four combos and rebinds; if the reload changes the cmbID_khoa selection,
    ''' that combo's own handler runs next and filters again.
    ''' </summary>
    Private Sub cmbID_he_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbID_he.SelectedIndexChanged
        If Loader Then
            Dim dv As DataView = clsLop.Khoa().DefaultView
            dv.RowFilter = IIf(cmbID_he.Text = "", "1=1 ", "ID_he=" & cmbID_he.ComboBox.SelectedValue).ToString
            FillCombo(cmbID_khoa.ComboBox, dv.Table)

            ' Nothing before show_lop has bound anything; afterwards it is the DefaultView of the
            ' bound table.
            Dim dv_fg As DataView = fg.DataSource
            If dv_fg IsNot Nothing Then
                ' Each combo adds a clause only when its SelectedValue is greater than zero, so
                ' with none chosen the filter stays "1=1" and every row shows. With ID_he 2 and
                ' ID_khoa 5 chosen, the result is "1=1 AND ID_he=2 AND ID_khoa=5".
                Dim FILTER As String = "1=1"
                If cmbID_he.ComboBox.SelectedValue > 0 Then
                    FILTER = FILTER & " AND ID_he=" & cmbID_he.ComboBox.SelectedValue.ToString
                End If
                If cmbID_khoa.ComboBox.SelectedValue > 0 Then
                    FILTER = FILTER & " AND ID_khoa=" & cmbID_khoa.ComboBox.SelectedValue.ToString
                End If
                If cmbKhoa_hoc.ComboBox.SelectedValue > 0 Then
                    FILTER = FILTER & " AND Khoa_hoc=" & cmbKhoa_hoc.ComboBox.SelectedValue.ToString
                End If
                If cmbID_chuyen_nganh.ComboBox.SelectedValue > 0 Then
                    FILTER = FILTER & " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh.ComboBox.SelectedValue.ToString
                End If
                dv_fg.RowFilter = FILTER
                ' dv_fg.Table.DefaultView is the same view that was just filtered, so rebinding
                ' keeps the filter while show_lop reapplies headers and widths and renumbers the
                ' STT column for the visible rows only.
                show_lop(dv_fg.Table, plan.Tu_ngay, plan.Den_ngay)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Second step of the cascade: reloads cmbKhoa_hoc from clsLop.Khoa_hoc_By_He, then applies the
    ''' same four-combo grid filter as the other handlers. Only the clause order differs, which does
    ''' not change which rows are kept.
    ''' </summary>
    Private Sub cmbID_khoa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbID_khoa.SelectedIndexChanged
        If Loader Then
            Dim dv As DataView = clsLop.Khoa_hoc_By_He.DefaultView
            dv.RowFilter = IIf(cmbID_he.Text = "", "1=1 ", "ID_he=" & cmbID_he.ComboBox.SelectedValue).ToString
            FillCombo(cmbKhoa_hoc.ComboBox, dv.Table)

            Dim dv_fg As DataView = fg.DataSource
            If dv_fg IsNot Nothing Then
                ' Same rule as in the ID_he handler: a combo contributes a clause only with a
                ' value above zero.
                Dim FILTER As String = "1=1"
                If cmbID_he.ComboBox.SelectedValue > 0 Then
                    FILTER = FILTER & " AND ID_he=" & cmbID_he.ComboBox.SelectedValue.ToString
                End If
                If cmbID_khoa.ComboBox.SelectedValue > 0 Then
                    FILTER = FILTER & " AND ID_khoa=" & cmbID_khoa.ComboBox.SelectedValue.ToString
                End If
                If cmbID_chuyen_nganh.ComboBox.SelectedValue > 0 Then
                    FILTER = FILTER & " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh.ComboBox.SelectedValue.ToString
                End If
                If cmbKhoa_hoc.ComboBox.SelectedValue > 0 Then
                    FILTER = FILTER & " AND Khoa_hoc=" & cmbKhoa_hoc.ComboBox.SelectedValue.ToString
                End If
                dv_fg.RowFilter = FILTER
                show_lop(dv_fg.Table, plan.Tu_ngay, plan.Den_ngay)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Third step of the cascade: reloads cmbID_chuyen_nganh from clsLop.Chuyen_nganh_dao_tao(),
    ''' then filters and rebinds the grid.
    ''' </summary>
    Private Sub cmbKhoa_hoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbKhoa_hoc.SelectedIndexChanged
        If Loader Then
            Dim dv As DataView = clsLop.Chuyen_nganh_dao_tao().DefaultView
            ' This view filter adds the ID_he clause only when the first combo shows text, and
            ' adds the ID_khoa and Khoa_hoc clauses whenever their SelectedValue is not Nothing,
            ' unlike the "greater than zero" test used for the grid filter below.
            dv.RowFilter = IIf(cmbID_he.Text = "", "1=1 ", "ID_he=" & cmbID_he.ComboBox.SelectedValue) & IIf(IsNothing(cmbID_khoa.ComboBox.SelectedValue), "", " AND ID_khoa=" & cmbID_khoa.ComboBox.SelectedValue) & IIf(IsNothing(cmbKhoa_hoc.ComboBox.SelectedValue), "", " AND Khoa_hoc=" & cmbKhoa_hoc.ComboBox.SelectedValue)
            FillCombo(cmbID_chuyen_nganh.ComboBox, dv.Table)

            Dim dv_fg As DataView = fg.DataSource
            If dv_fg IsNot Nothing Then
                Dim FILTER As String = "1=1"
                If cmbID_he.ComboBox.SelectedValue > 0 Then
                    FILTER = FILTER & " AND ID_he=" & cmbID_he.ComboBox.SelectedValue.ToString
                End If
                If cmbID_khoa.ComboBox.SelectedValue > 0 Then
                    FILTER = FILTER & " AND ID_khoa=" & cmbID_khoa.ComboBox.SelectedValue.ToString
                End If
                If cmbID_chuyen_nganh.ComboBox.SelectedValue > 0 Then
                    FILTER = FILTER & " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh.ComboBox.SelectedValue.ToString
                End If
                If cmbKhoa_hoc.ComboBox.SelectedValue > 0 Then
                    FILTER = FILTER & " AND Khoa_hoc=" & cmbKhoa_hoc.ComboBox.SelectedValue.ToString
                End If
                dv_fg.RowFilter = FILTER
                show_lop(dv_fg.Table, plan.Tu_ngay, plan.Den_ngay)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Last step of the cascade: there is no combo left to reload, so it only filters and rebinds
    ''' the grid. Reload also calls it directly with Nothing arguments to reapply the current
    ''' selections after the plan is rebuilt.
    ''' </summary>
    Private Sub cmbID_chuyen_nganh_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbID_chuyen_nganh.SelectedIndexChanged
        If Loader Then
            Dim dv_fg As DataView = fg.DataSource
            If dv_fg IsNot Nothing Then
                Dim FILTER As String = "1=1"
                If cmbID_he.ComboBox.SelectedValue > 0 Then
                    FILTER = FILTER & " AND ID_he=" & cmbID_he.ComboBox.SelectedValue.ToString
                End If
                If cmbID_khoa.ComboBox.SelectedValue > 0 Then
                    FILTER = FILTER & " AND ID_khoa=" & cmbID_khoa.ComboBox.SelectedValue.ToString
                End If
                If cmbID_chuyen_nganh.ComboBox.SelectedValue > 0 Then
                    FILTER = FILTER & " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh.ComboBox.SelectedValue.ToString
                End If
                If cmbKhoa_hoc.ComboBox.SelectedValue > 0 Then
                    FILTER = FILTER & " AND Khoa_hoc=" & cmbKhoa_hoc.ComboBox.SelectedValue.ToString
                End If
                dv_fg.RowFilter = FILTER
                show_lop(dv_fg.Table, plan.Tu_ngay, plan.Den_ngay)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the period dialog modally. Only a Tag of "1" counts as confirmation: the period key is
    ''' replaced, plan and grid are rebuilt, the export, print and statistics buttons are enabled,
    ''' and the dialog's ID_he is selected last, which fires the cascade from the top. Any other Tag
    ''' leaves the form unchanged.
    ''' </summary>
    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim frm As New lorlaVia_MoHocKyDangKy
            frm.ShowDialog()
            If frm.Tag = "1" Then
                mKy_dang_ky = frm.Ky_dang_ky
                Reload()
                SetControlForm(True)
                cmbID_he.ComboBox.SelectedValue = frm.ID_he
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If plan Is Nothing Then Exit Sub
            plan.SaveDB()
            Thongbao("Đã ghi thành công !!!")
            ' A fresh object for the same period replaces the saved one; the grid is not rebound
            ' and keeps the rows it already shows.
            plan = New Scheduling_TC_Bussines(mKy_dang_ky)
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Does nothing without a plan. After confirmation, the period's data is deleted through plan,
    ''' and Reload rebuilds both plan and grid; errors from either step, including those Reload
    ''' rethrows, end up in Thongbao.
    ''' </summary>
    Private Sub cmdXoa_ESSClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If plan Is Nothing Then Exit Sub
            If Thongbao("Chắc chắn bạn muốn xoá TKB của tuần này không?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical) = MsgBoxResult.Yes Then
                plan.DeleteDB()
                Thongbao("Đã xoá thành công !!!")
                Call Reload()
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub cmdSchedulingAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Call Tudong()
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub cmdSchedulingManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The grid is rebound to plan.Baocao_TKB_Lop only when Lich_lop returns True;
            ' otherwise it keeps its current content.
            If Lich_lop() Then
                Call show_lop(plan.Baocao_TKB_Lop, plan.Tu_ngay, plan.Den_ngay)
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Excel_Export switches the cursor itself and never lets an exception out, so the cursor lines
    ''' here only bracket that call.
    ''' </summary>
    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Cursor = Cursors.WaitCursor
            Excel_Export()
            Cursor = Cursors.Default
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Closing goes through frmTKB_Auto_Closing, which may offer to save unsaved changes first.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub fg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Sets every scrollable row to a height of 50 and every scrollable column to a width of 50,
    ''' then widens column 0 to 70. Any exception is swallowed without a message.
    ''' </summary>
    Private Sub Set_WidHei(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Try
            Dim ColNo As Integer = 50
            Dim RowNo As Integer = 50
            For row As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                fg.Rows(row).Height = RowNo
            Next
            For col As Integer = fg.Cols.Fixed To fg.Cols.Count - 1
                fg.Cols(col).Width = ColNo
            Next
            fg.Cols(0).Width = 70
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' For each scrollable cell, the text is compared with every row of dtKeHoachKhacKyHieu. A
    ''' match adds a style named "MyCellStyle" plus the symbol, in bold Arial 10 with that row's
    ''' colours; a non-match on a cell whose text is "H" applies Hoc_Style instead. The last lookup
    ''' row decides the result, so an "H" cell gets Hoc_Style unless the final lookup row itself has
    ''' Ky_hieu "H".
    ''' </summary>
    Private Sub Set_Style(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Try
            Dim ky_hieu As String = ""
            ' Set format for data.
            Dim s As C1.Win.C1FlexGrid.CellStyle
            For row As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                For col As Integer = fg.Cols.Fixed To fg.Cols.Count - 1
                    ' Each scrollable cell must hold a value, because ToString on an empty cell
                    ' raises an exception that ends the whole pass in the Catch below.
                    ky_hieu = fg(row, col).ToString
                    For i As Integer = 0 To dtKeHoachKhacKyHieu.Rows.Count - 1
                        If dtKeHoachKhacKyHieu.Rows(i).Item("Ky_hieu") = ky_hieu Then
                            s = fg.Styles.Add("MyCellStyle" & dtKeHoachKhacKyHieu.Rows(i).Item("Ky_hieu"))
                            s.Font = New Font("Arial", 10, FontStyle.Bold)
                            ' bgColor and txtColor are read as packed 32-bit ARGB integers, so the
                            ' alpha channel also comes from the stored value.
                            s.BackColor = Color.FromArgb(dtKeHoachKhacKyHieu.Rows(i).Item("bgColor"))
                            s.ForeColor = Color.FromArgb(dtKeHoachKhacKyHieu.Rows(i).Item("txtColor"))
                            fg.SetCellStyle(row, col, s)
                        Else
                            If ky_hieu = "H" Then
                                fg.SetCellStyle(row, col, fg.Styles("Hoc_Style"))
                            End If
                        End If
                    Next

                Next
            Next
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Turns on merging for header rows 0 and 1 and for columns 0 and 1, and centres rows 0 to 2
    ''' and column 0.
    ''' </summary>
    Private Sub Allow_merge(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        fg.Rows(0).AllowMerging = True
        fg.Rows(1).AllowMerging = True
        fg.Cols(0).AllowMerging = True
        fg.Cols(1).AllowMerging = True
        fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Rows(1).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Rows(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Cols(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
    End Sub
    ''' <summary>
    ''' Enables or disables the export, print and statistics buttons together.
    ''' </summary>
    Private Sub SetControlForm(ByVal flag As Boolean)
        cmdExport.Enabled = flag
        cmdPrint.Enabled = flag
        cmdThongKe.Enabled = flag
    End Sub
    ''' <summary>
    ''' Applies Fixed_Style to every cell of the fixed rows across all columns, then to every cell
    ''' of the fixed columns down all rows, so the corner cells are styled by both loops.
    ''' </summary>
    Private Sub Format_fix_region(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        For Row As Integer = 0 To fg.Rows.Fixed - 1
            For Col As Integer = 0 To fg.Cols.Count - 1
                fg.SetCellStyle(Row, Col, fg.Styles("Fixed_Style"))
            Next
        Next
        For Row As Integer = 0 To fg.Rows.Count - 1
            For Col As Integer = 0 To fg.Cols.Fixed - 1
                fg.SetCellStyle(Row, Col, fg.Styles("Fixed_Style"))
            Next
        Next
    End Sub
    ''' <summary>
    ''' Only the first combo is filled at load; the others are filled by the cascade handlers. An
    ''' error is shown here and not rethrown, so Load goes on to Reload.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Dim dt As New DataTable
            dt = clsLop.He_dao_tao
            FillCombo(cmbID_he.ComboBox, dt)
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Exports only when the grid is bound; otherwise the user is told to open a plan first. The
    ''' cursor is restored after the Try block, so it resets whether or not the export fails.
    ''' </summary>
    Private Sub Excel_Export()
        Cursor = Cursors.WaitCursor
        Try
            If Not fg.DataSource Is Nothing Then
                ' The local named Exception is an ExportCommon instance, not an exception object;
                ' its call receives the grid fg.
                Dim Exception As New ESSUtility.ExportCommon
                Dim A As String = ""
                Exception.ExportFromC1flexgridToExcel(Me.fg, Nothing, 1, 1, False, "Arial", 8)
            Else
                Thongbao("Bạn phải mở kế hoạch trước khi xuất ra Excel")
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Maps loai 0, 1 and 2 to Normal_Style, LyThuyet_Style and Chon_Style; any other value leaves
    ''' the cell's style as it was.
    ''' </summary>
    Private Sub Set_Cell(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal row As Integer, ByVal col As Integer, ByVal loai As Integer)
        Select Case loai
            Case 0
                fg.SetCellStyle(row, col, fg.Styles("Normal_Style"))
            Case 1
                fg.SetCellStyle(row, col, fg.Styles("LyThuyet_Style"))
            Case 2
                fg.SetCellStyle(row, col, fg.Styles("Chon_Style"))
        End Select
    End Sub
    ''' <summary>
    ''' Replaces plan for the current period, binds its class list and reapplies the combo filter
    ''' through the last handler of the cascade. Exceptions are rethrown for the caller to show;
    ''' Load, the delete button and the open button all catch them.
    ''' </summary>
    Private Sub Reload()
        Try
            plan = New Scheduling_TC_Bussines(mKy_dang_ky)
            show_lop(plan.DanhSachLopTinChi_TC(), plan.Tu_ngay, plan.Den_ngay)
            cmbID_chuyen_nganh_SelectedIndexChanged(Nothing, Nothing)

        Catch ex As Exception
            Throw ex

        End Try
    End Sub
    Private Sub Tudong()

    End Sub
    ''' <summary>
    ''' Binds dt's DefaultView and lays the grid out. Widths, alignment and hidden columns are set
    ''' by name or by index, so the bound grid must reach column 32 and dt must contain every named
    ''' column (Ky_hieu, Ten_mon and the rest). A missing one raises an exception that is shown, and
    ''' the layout stops at that point.
    ''' </summary>
    Private Sub show_lop(ByVal dt As DataTable, ByVal Tu_ngay As Date, ByVal Den_ngay As Date)
        Try
            Dim r1 As C1.Win.C1FlexGrid.CellRange
            Dim r2 As C1.Win.C1FlexGrid.CellRange
            Dim r3 As C1.Win.C1FlexGrid.CellRange
            Dim r4 As C1.Win.C1FlexGrid.CellRange
            Dim r5 As C1.Win.C1FlexGrid.CellRange
            Dim r6 As C1.Win.C1FlexGrid.CellRange
            Dim r7 As C1.Win.C1FlexGrid.CellRange
            Dim r8 As C1.Win.C1FlexGrid.CellRange
            Dim r9 As C1.Win.C1FlexGrid.CellRange
            Dim r10 As C1.Win.C1FlexGrid.CellRange
            Dim r11 As C1.Win.C1FlexGrid.CellRange
            Dim r12 As C1.Win.C1FlexGrid.CellRange
            Dim r13 As C1.Win.C1FlexGrid.CellRange
            Dim r14 As C1.Win.C1FlexGrid.CellRange
            Dim r15 As C1.Win.C1FlexGrid.CellRange
            Dim r16 As C1.Win.C1FlexGrid.CellRange
            Dim r17 As C1.Win.C1FlexGrid.CellRange
            Dim r18 As C1.Win.C1FlexGrid.CellRange
            Dim STT As Integer
            fg.DataSource = dt.DefaultView
            fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Custom
            ' Four fixed rows: row 0 is hidden with a height of 0, rows 1 and 2 are 20 high and
            ' row 3 is 35, which leaves rows 1 to 3 as the visible header band.
            fg.Rows.Fixed = 4
            ' The second assignment wins, so data rows default to a height of 50.
            fg.Rows.DefaultSize = 40
            fg.Rows.DefaultSize = 50
            fg.Rows(0).Height = 0
            fg.Rows(1).Height = 20
            fg.Rows(2).Height = 20
            fg.Rows(3).Height = 35

            fg.Rows(1).AllowMerging = True
            fg.Rows(2).AllowMerging = True
            ' A single fixed column holds the STT numbers. Grid columns 1 to 14 get width 0, which
            ' hides them on screen while their values stay in the DataView that the filters and
            ' print handlers read.
            fg.Cols.Fixed = 1
            fg.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns
            fg.Cols(0).Width = 30
            fg.Cols(1).Width = 0
            fg.Cols(2).Width = 0
            fg.Cols(3).Width = 0
            fg.Cols(4).Width = 0
            fg.Cols(5).Width = 0
            fg.Cols(6).Width = 0
            fg.Cols(7).Width = 0
            fg.Cols(8).Width = 0
            fg.Cols(9).Width = 0
            fg.Cols(10).Width = 0
            fg.Cols(11).Width = 0
            fg.Cols(12).Width = 0
            fg.Cols(13).Width = 0
            fg.Cols(14).Width = 0
            fg.Cols("Ky_hieu").Width = 100
            fg.Cols("Ky_hieu").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols("Ten_mon").Width = 180
            fg.Cols("So_hoc_trinh").Width = 30
            fg.Cols("So_hoc_trinh").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols("Ly_thuyet").Width = 50
            fg.Cols("Ly_thuyet").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols("Thuc_hanh").Width = 50
            fg.Cols("Thuc_hanh").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols("Bai_tap").Width = 50
            fg.Cols("Bai_tap").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols("Bai_tap_lon").Width = 50
            fg.Cols("Bai_tap_lon").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols("Tong_tiet").Width = 50
            fg.Cols("Tong_tiet").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols("Ky_hieu_lop_tc").Width = 120
            fg.Cols("Ten_lop_tc").Width = 150
            fg.Cols("So_sv_min").Width = 50
            fg.Cols("So_sv_min").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols("So_sv_max").Width = 50
            fg.Cols("So_sv_max").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols("So_tiet_tuan").Width = 50
            fg.Cols("So_tiet_tuan").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols("Ca_hoc").Width = 50
            fg.Cols("Ca_hoc").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols("Giao_vien").Width = 120
            fg.Cols("Phong_hoc").Width = 120
            fg.Cols("Phong_hoc").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols("Thoi_gian").Width = 100
            fg.Cols("Thoi_gian").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

            ' Merge flags cover grid columns 0 to 32, the same span that receives header labels
            ' below.
            For i As Integer = 0 To 32
                fg.Cols(i).AllowMerging = True
            Next
            ' Each label is written into rows 1 to 3 of one column, by position: grid columns 15
            ' to 32 get the labels in order, while the widths above are set by column name. The
            ' two line up only when dt's columns come in the expected order.
            r1 = fg.GetCellRange(1, 0, 3, 0)
            r1.Data = "STT"
            r2 = fg.GetCellRange(1, 15, 3, 15)
            r2.Data = "Mã học phần"
            r2.StyleDisplay.WordWrap = True
            r3 = fg.GetCellRange(1, 16, 3, 16)
            r3.Data = "Tên học phần"
            r4 = fg.GetCellRange(1, 17, 3, 17)
            r4.Data = "Số tín chỉ"
            r4.StyleDisplay.WordWrap = True
            r5 = fg.GetCellRange(1, 18, 3, 18)
            r5.Data = "Lý thuyết"
            r6 = fg.GetCellRange(1, 19, 3, 19)
            r6.Data = "Thực hành"
            r7 = fg.GetCellRange(1, 20, 3, 20)
            r7.Data = "Bài tập"
            r8 = fg.GetCellRange(1, 21, 3, 21)
            r8.Data = "Thảo luận"
            r9 = fg.GetCellRange(1, 22, 3, 22)
            r9.Data = "Tổng tiết"
            r10 = fg.GetCellRange(1, 23, 3, 23)

            r10.Data = "Ký hiệu lớp TC"
            r11 = fg.GetCellRange(1, 24, 3, 24)
            r11.Data = "Tên lớp tín chỉ"
            r12 = fg.GetCellRange(1, 25, 3, 25)
            r12.Data = "Số sv tối thiểu"
            r13 = fg.GetCellRange(1, 26, 3, 26)
            r13.Data = "Số sv tối đa"
            r14 = fg.GetCellRange(1, 27, 3, 27)
            r14.Data = "Số tiết/tuần"
            r15 = fg.GetCellRange(1, 28, 3, 28)
            r15.Data = "Ca học"
            r16 = fg.GetCellRange(1, 29, 3, 29)
            r16.Data = "Giáo viên"
            r17 = fg.GetCellRange(1, 30, 3, 30)
            r17.Data = "Phòng học"
            r18 = fg.GetCellRange(1, 31, 3, 31)
            r18.Data = "Thời gian"
            Dim r19 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, 32, 3, 32)
            r19.Data = "Giai đoạn"
            ' Numbers data rows from 1 in display order; with four fixed rows, grid row 4 gets 1.
            ' Because Rows.Count follows the filtered view, the numbers run from 1 to the visible
            ' row count.
            STT = 1
            For row As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                fg(row, 0) = STT
                STT = STT + 1
            Next
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
    End Sub
    Private Function Lich_lop() As Boolean
    End Function
    ''' <summary>
    ''' Does nothing when no plan exists; otherwise it forwards to plan.Huy_lich and rethrows any
    ''' error to the caller.
    ''' </summary>
    Private Sub Huy_lich()
        If plan Is Nothing Then Exit Sub
        Try
            plan.Huy_lich()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub mnuThongKeGiaoVien_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub cmdPrint_MonChung_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub cmdPrint_KhoaChuyenNganh_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Prints the rows for the selected ID_he and ID_khoa, narrowed by Khoa_hoc when that combo has
    ''' a value. Both of the first two must have a selected value.
    ''' </summary>
    Private Sub cmdInTungKhoa_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If fg.DataSource IsNot Nothing Then
                Dim dv As DataView = fg.DataSource
                ' The count is checked under the filter already on the view, before the filter
                ' below replaces it, so the report can still open with no rows.
                If dv.Count > 0 Then
                    ' Or evaluates both sides, and each side is only tested for Nothing, so a
                    ' selected value of 0 still passes.
                    If cmbID_he.ComboBox.SelectedValue Is Nothing Or cmbID_khoa.ComboBox.SelectedValue Is Nothing Then
                        Call Thongbao("Bạn hãy chọn khoa học cần in thời khóa biểu")
                        Exit Sub
                    End If
                    ' Columns added by name alone are String columns, so every value copied below
                    ' is stored as text.
                    Dim v_Table As New DataTable
                    v_Table.Columns.Add("Hoc_ky")
                    v_Table.Columns.Add("Nam_hoc")
                    v_Table.Columns.Add("ID_he")
                    v_Table.Columns.Add("Ten_he")
                    v_Table.Columns.Add("ID_khoa")
                    v_Table.Columns.Add("Ten_khoa")
                    v_Table.Columns.Add("Khoa_hoc")
                    v_Table.Columns.Add("ID_nganh")
                    v_Table.Columns.Add("Ten_nganh")
                    v_Table.Columns.Add("ID_chuyen_nganh")
                    v_Table.Columns.Add("Chuyen_nganh")
                    v_Table.Columns.Add("ID_bm")
                    v_Table.Columns.Add("TuDen_Ngay")
                    v_Table.Columns.Add("Ten_mon")
                    v_Table.Columns.Add("Ten_lop_tc")
                    v_Table.Columns.Add("So_tin_chi")
                    v_Table.Columns.Add("Ly_thuyet")
                    v_Table.Columns.Add("Thuc_hanh")
                    v_Table.Columns.Add("Bai_tap")
                    v_Table.Columns.Add("Bai_tap_lon")
                    v_Table.Columns.Add("So_sv_min")
                    v_Table.Columns.Add("So_sv_max")
                    v_Table.Columns.Add("So_tiet_tuan")
                    v_Table.Columns.Add("Ca_hoc")
                    v_Table.Columns.Add("Giao_vien")
                    v_Table.Columns.Add("Phong_hoc")
                    v_Table.Columns.Add("Thoi_gian")
                    v_Table.Columns.Add("Tieu_de_ten_bo")
                    v_Table.Columns.Add("Tieu_de_Ten_truong")
                    v_Table.Columns.Add("Title")
                    v_Table.Columns.Add("Thong_bao")
                    Dim v_Row As DataRow
                    Dim v_ten_ky As String = ""
                    ' The leading space is removed by the Trim applied when each row's Title is
                    ' filled.
                    v_ten_ky = " HỌC KỲ " + plan.Hoc_ky.ToString + " NĂM HỌC " + plan.Nam_hoc
                    Dim FILTER As String = "1=1"
                    FILTER = FILTER & " AND ID_he=" & cmbID_he.ComboBox.SelectedValue.ToString
                    FILTER = FILTER & " AND ID_khoa=" & cmbID_khoa.ComboBox.SelectedValue.ToString
                    If Not cmbKhoa_hoc.ComboBox.SelectedValue Is Nothing Then
                        FILTER = FILTER & " AND Khoa_hoc=" & cmbKhoa_hoc.ComboBox.SelectedValue.ToString
                    End If

                    ' This overwrites the grid view's RowFilter, so after printing the grid shows
                    ' exactly these rows, and any cmbID_chuyen_nganh filter is dropped until a
                    ' combo changes.
                    dv.RowFilter = FILTER
                    Dim ThongBaoKeHoachKhac As String = ""
                    Dim objKeHoachKhac As New ESS.Bussines.KeHoachKhac_BLL
                    ' Fetched once and copied into every row's Thong_bao.
                    ThongBaoKeHoachKhac = objKeHoachKhac.ThongBaoKeHoachKhac(plan.Hoc_ky, plan.Nam_hoc, cmbID_he.ComboBox.SelectedValue)
                    For i As Integer = 0 To dv.Count - 1
                        v_Row = v_Table.NewRow
                        v_Row("Hoc_ky") = plan.Hoc_ky
                        v_Row("Nam_hoc") = plan.Nam_hoc
                        v_Row("ID_he") = dv(i)("ID_he")
                        v_Row("Ten_he") = dv(i)("Ten_he")
                        v_Row("Khoa_hoc") = dv(i)("Khoa_hoc")
                        v_Row("ID_khoa") = dv(i)("ID_khoa")
                        v_Row("Ten_khoa") = dv(i)("Ten_khoa")
                        v_Row("ID_nganh") = dv(i)("ID_nganh")
                        v_Row("Ten_nganh") = dv(i)("Ten_nganh")
                        v_Row("ID_chuyen_nganh") = dv(i)("ID_chuyen_nganh")
                        v_Row("Chuyen_nganh") = dv(i)("Chuyen_nganh")
                        v_Row("ID_bm") = dv(i)("ID_bm")
                        ' Start and end dates are joined with " - " on one line. A DBNull date
                        ' makes CDate throw, and the message is shown with no report opened.
                        v_Row("TuDen_Ngay") = CDate(dv(i)("Tu_Ngay")).Date & " - " & CDate(dv(i)("Den_Ngay")).Date
                        v_Row("Ten_mon") = dv(i)("Ten_mon")
                        v_Row("Ten_lop_tc") = dv(i)("Ten_lop_tc")
                        v_Row("So_tin_chi") = dv(i)("So_hoc_trinh")
                        v_Row("Ly_thuyet") = dv(i)("Ly_thuyet")
                        v_Row("Thuc_hanh") = dv(i)("Thuc_hanh")
                        v_Row("Bai_tap") = dv(i)("Bai_tap")
                        v_Row("Bai_tap_lon") = dv(i)("Bai_tap_lon")
                        v_Row("So_sv_min") = dv(i)("So_sv_min")
                        v_Row("So_sv_max") = dv(i)("So_sv_max")
                        v_Row("So_tiet_tuan") = dv(i)("So_tiet_tuan")
                        v_Row("Ca_hoc") = dv(i)("Ca_hoc")
                        v_Row("Giao_vien") = dv(i)("Giao_vien")
                        v_Row("Phong_hoc") = dv(i)("Phong_hoc")
                        v_Row("Thoi_gian") = dv(i)("Thoi_gian")
                        ' A new BaoCaoTieuDe_Bussines is created for each row, and both header
                        ' fields come from the first entry of its BaoCaoTieuDe list.
                        Dim objBaoCaoTieuDe As New BaoCaoTieuDe_Bussines(gobjUser.ID_dv, gobjUser.UserID)
                        v_Row("Tieu_de_ten_bo") = objBaoCaoTieuDe.BaoCaoTieuDe(0).Tieu_de_ten_bo
                        v_Row("Tieu_de_Ten_truong") = objBaoCaoTieuDe.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                        v_Row("Title") = v_ten_ky.Trim
                        v_Row("Thong_bao") = ThongBaoKeHoachKhac
                        v_Table.Rows.Add(v_Row)
                    Next
                    Dim frm = New frmReportView
                    ' The first argument names the report; the same table shape goes to
                    ' TKB_TRUONG_MONCHUNG and TKB_TRUONG_TUNGKHOA from the other two print
                    ' handlers.
                    frm.ShowDialog("TKB_TRUONG_TUNGKHOA_RIENG", v_Table, "", "", "", Nothing, "", Nothing, "", Nothing, Nothing)
                Else
                    Call Thongbao("Không có dữ liệu !")

                End If
            Else
                Call Thongbao("Bạn chọn lớp, giáo viên, phòng học để in  !")
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the whole-school teaching schedule, one row per scheduled event of each credit class.
    ''' Any exception is passed on to the caller.
    ''' </summary>
    Public Function InBaoCao_TKB_TinChi(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As DataTable
        Try
            Dim v_Table As New DataTable
            v_Table.Columns.Add("Hoc_ky")
            v_Table.Columns.Add("Nam_hoc")
            v_Table.Columns.Add("TuDen_Ngay")
            v_Table.Columns.Add("Bo_mon")
            v_Table.Columns.Add("Ten_mon")
            v_Table.Columns.Add("Ten_lop_tc")
            v_Table.Columns.Add("So_tin_chi")
            v_Table.Columns.Add("Giao_vien")
            v_Table.Columns.Add("Phong_hoc")
            v_Table.Columns.Add("Thoi_gian")
            v_Table.Columns.Add("Ten_he")
            v_Table.Columns.Add("Thong_bao")
            ' Heading built from the non-empty combo texts, in the order ID_he, Khoa_hoc, ID_khoa,
            ' ID_chuyen_nganh. With the texts "A", "5" and "B" and an empty cmbID_chuyen_nganh,
            ' the result is "A Khoá 5 - Khoa B"; after Trim it goes into Ten_he of every row.
            Dim Tieu_de As String = ""
            If cmbID_he.Text.Trim <> "" Then
                Tieu_de = cmbID_he.Text
            End If
            If cmbKhoa_hoc.Text.Trim <> "" Then
                Tieu_de = Tieu_de & " Khoá " & cmbKhoa_hoc.Text
            End If
            If cmbID_khoa.Text.Trim <> "" Then
                Tieu_de = Tieu_de & " - Khoa " & cmbID_khoa.Text
            End If
            If cmbID_chuyen_nganh.Text.Trim <> "" Then
                Tieu_de = Tieu_de & " - Chuyên ngành " & cmbID_chuyen_nganh.Text
            End If
            ' Takes semester and year from plan and the system from cmbID_he, not from the Hoc_ky
            ' and Nam_hoc parameters; the two agree when the call comes from cmdPrint_All.
            Dim ThongBaoKeHoachKhac As String = ""
            Dim objKeHoachKhac As New ESS.Bussines.KeHoachKhac_BLL
            ThongBaoKeHoachKhac = objKeHoachKhac.ThongBaoKeHoachKhac(plan.Hoc_ky, plan.Nam_hoc, cmbID_he.ComboBox.SelectedValue)
            ' Returns one row per distinct subject and ID_he for the semester and year. Single
            ' quotes in Nam_hoc are doubled so the value stays inside its SQL literal, and the ''
            ' columns only hold places. Rows come ordered by Ten_he, then Ten_mon. An ID_mon_tc
            ' that joins to two ID_he values in PLAN_PhamViDangKy_TC appears twice, and its
            ' classes are then listed once for each.
            Dim strSQL As String = "SELECT DISTINCT Hoc_ky,Nam_hoc,c.ID_mon_tc,'' AS TuDen_Ngay,Bo_mon,Ten_mon,'' AS Ten_lop_tc,So_tin_chi ,'' AS Giao_vien,'' AS Phong_hoc,Ten_he ,'' AS Thoi_gian,'' AS Thong_bao FROM PLAN_SukiensTinChi_TC a INNER JOIN PLAN_LopTinChi_TC b ON a.ID_lop_tc=b.ID_lop_tc INNER JOIN PLAN_MonTinChi_TC c ON b.ID_mon_tc=c.ID_mon_tc INNER JOIN PLAN_HocKyDangKy_TC d ON c.Ky_dang_ky=d.Ky_dang_ky INNER JOIN dmMonHoc e ON c.ID_mon=e.ID_mon INNER JOIN PLAN_PhamViDangKy_TC f ON c.ID_mon_tc=f.ID_mon_tc INNER JOIN dmHe g ON f.ID_he=g.ID_he LEFT JOIN dmBoMon bm ON e.ID_bm=bm.ID_bm WHERE Hoc_ky=" & Hoc_ky & " AND Nam_hoc='" & Replace(Nam_hoc, "'", "''") & "' ORDER By Ten_he,Ten_mon"
            Dim objDanhMuc As New ESS.Bussines.DanhMuc_Bussines
            Dim dtMon As DataTable = objDanhMuc.LoadDanhMuc(strSQL)
            For i As Integer = 0 To dtMon.Rows.Count - 1
                ' Each subject gets a further query listing its classes, named by Ky_hieu_lop_tc
                ' followed by "(N" and STT_lop, so "ABC" with STT_lop 2 gives "ABC(N2)". One query
                ' runs per subject and one more per class, so the number of database calls grows
                ' with the class count.
                strSQL = "SELECT ID_lop_tc,Ky_hieu_lop_tc + '(N'+ convert(nvarchar(3),STT_lop)+')' AS Ten_lop_tc  FROM PLAN_MonTinChi_TC a INNER JOIN PLAN_LopTinChi_TC b ON a.ID_mon_tc=b.ID_mon_tc WHERE a.ID_mon_tc=" & dtMon.Rows(i)("ID_mon_tc")
                Dim dtLop As DataTable = objDanhMuc.LoadDanhMuc(strSQL)
                For j As Integer = 0 To dtLop.Rows.Count - 1
                    ' Thu and Tiet are stored zero-based. Thu 0 prints as "Thứ 2". A slot with Thu
                    ' 2, Tiet 2 and So_tiet 3 covers periods 3 to 5 and prints as "Thứ 4(3-5)". A
                    ' negative Thu or Tiet becomes the marker '-1', and a date whose year is 1990
                    ' or earlier is replaced by NULL.
                    strSQL = "SELECT CASE WHEN Thu>=0 THEN Thu+2 ELSE '-1' END AS Thu, CASE WHEN Tiet>=0 THEN Tiet+1 ELSE '-1' END AS Tu_tiet, CASE WHEN Tiet>=0 THEN Tiet+So_tiet ELSE '-1' END AS Den_tiet, CASE WHEN YEAR(Tu_ngay)>1990 THEN Tu_ngay ELSE NULL END AS Tu_ngay, CASE WHEN YEAR(Den_ngay)>1990 THEN Den_ngay ELSE NULL END AS Den_ngay,Ho_ten,So_phong FROM PLAN_SukiensTinChi_TC a LEFT JOIN PLAN_GiaoVien b ON a.ID_cb=b.ID_cb LEFT JOIN dmPhongHoc c ON a.ID_phong=c.ID_phong WHERE ID_lop_tc=" & dtLop.Rows(j)("ID_lop_tc")
                    Dim dtSuKien As DataTable = objDanhMuc.LoadDanhMuc(strSQL)
                    For k As Integer = 0 To dtSuKien.Rows.Count - 1
                        Dim v_Row As DataRow = v_Table.NewRow
                        v_Row("Hoc_ky") = Hoc_ky
                        v_Row("Nam_hoc") = Nam_hoc
                        ' Both dates go through CDate (a NULL date stays blank) and are joined by a
                        ' line break, so each cell shows the start date above the end date in the
                        ' current culture's date format.
                        v_Row("TuDen_Ngay") = If(IsDBNull(dtSuKien.Rows(k)("Tu_Ngay")), "", CStr(CDate(dtSuKien.Rows(k)("Tu_Ngay")).Date)) & vbCrLf & If(IsDBNull(dtSuKien.Rows(k)("Den_Ngay")), "", CStr(CDate(dtSuKien.Rows(k)("Den_Ngay")).Date))
                        v_Row("Bo_mon") = dtMon.Rows(i)("Bo_mon")
                        v_Row("Ten_mon") = dtMon.Rows(i)("Ten_mon")
                        v_Row("Ten_lop_tc") = dtLop.Rows(j)("Ten_lop_tc")
                        v_Row("So_tin_chi") = dtMon.Rows(i)("So_tin_chi")
                        v_Row("Giao_vien") = dtSuKien.Rows(k)("Ho_ten").ToString
                        v_Row("Phong_hoc") = dtSuKien.Rows(k)("So_phong").ToString
                        ' A day of "-1" leaves Thoi_gian empty. A known day with an unknown period
                        ' leaves just the day number, for example 4; only when both period ends
                        ' are known does the text take the "Thứ 4(3-5)" form.
                        If dtSuKien.Rows(k)("Thu").ToString <> "-1" Then
                            v_Row("Thoi_gian") = dtSuKien.Rows(k)("Thu")
                            If dtSuKien.Rows(k)("Tu_tiet").ToString <> "-1" And dtSuKien.Rows(k)("Den_tiet").ToString <> "-1" Then
                                v_Row("Thoi_gian") = "Thứ " & dtSuKien.Rows(k)("Thu").ToString & "(" & dtSuKien.Rows(k)("Tu_tiet").ToString & "-" & dtSuKien.Rows(k)("Den_tiet").ToString & ")"
                            End If
                        End If
                        v_Row("Ten_he") = Tieu_de.Trim
                        v_Row("Thong_bao") = ThongBaoKeHoachKhac
                        v_Table.Rows.Add(v_Row)
                    Next
                Next
            Next
            ' Rows are appended subject by subject, then class by class, then event by event
            ' within each class.
            Return v_Table
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Prints the whole schedule from InBaoCao_TKB_TinChi for plan's semester and year.
    ''' </summary>
    Private Sub cmdPrint_All_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdPrint_All.ItemClick
        Try
            ' An empty table opens no report. An exception raised by the builder is shown by
            ' Thongbao.
            Dim dt As DataTable = InBaoCao_TKB_TinChi(plan.Hoc_ky, plan.Nam_hoc)
            If dt.Rows.Count > 0 Then
                ' Sorting the DefaultView replaces the query's Ten_he, Ten_mon order with Bo_mon,
                ' Ten_mon for the report; the title takes semester and year from the first row.
                dt.DefaultView.Sort = "Bo_mon,Ten_mon"
                Dim frm As New TorvoLor.lorlaVia_ReportView(gobjUser, "rptPLAN_ThoiKhoaBieu", dt.DefaultView, "LỊCH GIẢNG DẠY HỌC KỲ " & dt.Rows(0)("Hoc_ky") & " NĂM HỌC " & dt.Rows(0)("Nam_hoc"), "", "", "", "", "", "")
                frm.ShowDialog_TKB_TC()
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Prints the classes whose ID_khoa, ID_nganh and ID_chuyen_nganh are all 0, narrowed by ID_he
    ''' and Khoa_hoc when those combos have a value. With ID_he 2 and no Khoa_hoc, the filter reads
    ''' "1=1 AND ID_he=2 AND ID_khoa=0 AND ID_nganh=0 AND ID_chuyen_nganh=0".
    ''' </summary>
    Private Sub cmdPrint_Common_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdPrint_Common.ItemClick
        Try
            If fg.DataSource IsNot Nothing Then
                Dim dv As DataView = fg.DataSource
                If dv.Count > 0 Then
                    Dim v_Table As New DataTable
                    v_Table.Columns.Add("Hoc_ky")
                    v_Table.Columns.Add("Nam_hoc")
                    v_Table.Columns.Add("ID_he")
                    v_Table.Columns.Add("Ten_he")
                    v_Table.Columns.Add("ID_khoa")
                    v_Table.Columns.Add("Ten_khoa")
                    v_Table.Columns.Add("Khoa_hoc")
                    v_Table.Columns.Add("ID_nganh")
                    v_Table.Columns.Add("Ten_nganh")
                    v_Table.Columns.Add("ID_chuyen_nganh")
                    v_Table.Columns.Add("Chuyen_nganh")
                    v_Table.Columns.Add("ID_bm")
                    v_Table.Columns.Add("TuDen_Ngay")
                    v_Table.Columns.Add("Ten_mon")
                    v_Table.Columns.Add("Ten_lop_tc")
                    v_Table.Columns.Add("So_tin_chi")
                    v_Table.Columns.Add("Ly_thuyet")
                    v_Table.Columns.Add("Thuc_hanh")
                    v_Table.Columns.Add("Bai_tap")
                    v_Table.Columns.Add("Bai_tap_lon")
                    v_Table.Columns.Add("So_sv_min")
                    v_Table.Columns.Add("So_sv_max")
                    v_Table.Columns.Add("So_tiet_tuan")
                    v_Table.Columns.Add("Ca_hoc")
                    v_Table.Columns.Add("Giao_vien")
                    v_Table.Columns.Add("Phong_hoc")
                    v_Table.Columns.Add("Thoi_gian")
                    v_Table.Columns.Add("Tieu_de_ten_bo")
                    v_Table.Columns.Add("Tieu_de_Ten_truong")
                    v_Table.Columns.Add("Title")
                    v_Table.Columns.Add("Thong_bao")
                    Dim v_Row As DataRow
                    Dim v_ten_ky As String = ""
                    v_ten_ky = " HỌC KỲ " + plan.Hoc_ky.ToString + " NĂM HỌC " + plan.Nam_hoc
                    Dim FILTER As String = "1=1"
                    If Not cmbID_he.ComboBox.SelectedValue Is Nothing Then
                        FILTER = FILTER & " AND ID_he=" & cmbID_he.ComboBox.SelectedValue.ToString
                    End If
                    If Not cmbKhoa_hoc.ComboBox.SelectedValue Is Nothing Then
                        FILTER = FILTER & " AND Khoa_hoc=" & cmbKhoa_hoc.ComboBox.SelectedValue.ToString
                    End If
                    FILTER &= " AND ID_khoa=0"
                    FILTER &= " AND ID_nganh=0"
                    FILTER &= " AND ID_chuyen_nganh=0"
                    ' As in the other print handlers, this replaces the grid's own filter, so the
                    ' grid keeps showing these rows afterwards.
                    dv.RowFilter = FILTER
                    Dim ThongBaoKeHoachKhac As String = ""
                    Dim objKeHoachKhac As New ESS.Bussines.KeHoachKhac_BLL
                    ThongBaoKeHoachKhac = objKeHoachKhac.ThongBaoKeHoachKhac(plan.Hoc_ky, plan.Nam_hoc, cmbID_he.ComboBox.SelectedValue)
                    For i As Integer = 0 To dv.Count - 1
                        v_Row = v_Table.NewRow
                        v_Row("Hoc_ky") = plan.Hoc_ky
                        v_Row("Nam_hoc") = plan.Nam_hoc
                        v_Row("ID_he") = dv(i)("ID_he")
                        v_Row("Ten_he") = dv(i)("Ten_he")
                        v_Row("Khoa_hoc") = dv(i)("Khoa_hoc")
                        v_Row("ID_khoa") = dv(i)("ID_khoa")
                        v_Row("Ten_khoa") = dv(i)("Ten_khoa")
                        v_Row("ID_nganh") = dv(i)("ID_nganh")
                        v_Row("Ten_nganh") = dv(i)("Ten_nganh")
                        v_Row("ID_chuyen_nganh") = dv(i)("ID_chuyen_nganh")
                        v_Row("Chuyen_nganh") = dv(i)("Chuyen_nganh")
                        v_Row("ID_bm") = dv(i)("ID_bm")
                        ' Uses the same " - " date form as the print for one ID_khoa; a DBNull
                        ' date raises an exception that Thongbao shows.
                        v_Row("TuDen_Ngay") = CDate(dv(i)("Tu_Ngay")).Date & " - " & CDate(dv(i)("Den_Ngay")).Date
                        v_Row("Ten_mon") = dv(i)("Ten_mon")
                        v_Row("Ten_lop_tc") = dv(i)("Ten_lop_tc")
                        v_Row("So_tin_chi") = dv(i)("So_hoc_trinh")
                        v_Row("Ly_thuyet") = dv(i)("Ly_thuyet")
                        v_Row("Thuc_hanh") = dv(i)("Thuc_hanh")
                        v_Row("Bai_tap") = dv(i)("Bai_tap")
                        v_Row("Bai_tap_lon") = dv(i)("Bai_tap_lon")
                        v_Row("So_sv_min") = dv(i)("So_sv_min")
                        v_Row("So_sv_max") = dv(i)("So_sv_max")
                        v_Row("So_tiet_tuan") = dv(i)("So_tiet_tuan")
                        v_Row("Ca_hoc") = dv(i)("Ca_hoc")
                        v_Row("Giao_vien") = dv(i)("Giao_vien")
                        v_Row("Phong_hoc") = dv(i)("Phong_hoc")
                        v_Row("Thoi_gian") = dv(i)("Thoi_gian")
                        Dim objBaoCaoTieuDe As New BaoCaoTieuDe_Bussines(gobjUser.ID_dv, gobjUser.UserID)
                        v_Row("Tieu_de_ten_bo") = objBaoCaoTieuDe.BaoCaoTieuDe(0).Tieu_de_ten_bo
                        v_Row("Tieu_de_Ten_truong") = objBaoCaoTieuDe.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                        v_Row("Title") = v_ten_ky.Trim
                        v_Row("Thong_bao") = ThongBaoKeHoachKhac
                        v_Table.Rows.Add(v_Row)
                    Next
                    Dim frm = New frmReportView
                    frm.ShowDialog("TKB_TRUONG_MONCHUNG", v_Table, "", "", "", Nothing, "", Nothing, "", Nothing, Nothing)
                Else
                    Call Thongbao("Không có dữ liệu !")
                End If
            Else
                Call Thongbao("Bạn chọn lớp, giáo viên, phòng học để in  !")
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Counterpart of the common print: keeps rows where at least one of ID_khoa, ID_nganh or
    ''' ID_chuyen_nganh is above zero. A row with all three at 0 goes only to the common print, and
    ''' a row with none above zero but one negative goes to neither.
    ''' </summary>
    Private Sub cmdPrint_Alone_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdPrint_Alone.ItemClick
        Try
            If fg.DataSource IsNot Nothing Then
                Dim dv As DataView = fg.DataSource
                If dv.Count > 0 Then
                    Dim v_Table As New DataTable
                    v_Table.Columns.Add("Hoc_ky")
                    v_Table.Columns.Add("Nam_hoc")
                    v_Table.Columns.Add("ID_he")
                    v_Table.Columns.Add("Ten_he")
                    v_Table.Columns.Add("ID_khoa")
                    v_Table.Columns.Add("Ten_khoa")
                    v_Table.Columns.Add("Khoa_hoc")
                    v_Table.Columns.Add("ID_nganh")
                    v_Table.Columns.Add("Ten_nganh")
                    v_Table.Columns.Add("ID_chuyen_nganh")
                    v_Table.Columns.Add("Chuyen_nganh")
                    v_Table.Columns.Add("ID_bm")
                    v_Table.Columns.Add("TuDen_Ngay")
                    v_Table.Columns.Add("Ten_mon")
                    v_Table.Columns.Add("Ten_lop_tc")
                    v_Table.Columns.Add("So_tin_chi")
                    v_Table.Columns.Add("Ly_thuyet")
                    v_Table.Columns.Add("Thuc_hanh")
                    v_Table.Columns.Add("Bai_tap")
                    v_Table.Columns.Add("Bai_tap_lon")
                    v_Table.Columns.Add("So_sv_min")
                    v_Table.Columns.Add("So_sv_max")
                    v_Table.Columns.Add("So_tiet_tuan")
                    v_Table.Columns.Add("Ca_hoc")
                    v_Table.Columns.Add("Giao_vien")
                    v_Table.Columns.Add("Phong_hoc")
                    v_Table.Columns.Add("Thoi_gian")
                    v_Table.Columns.Add("Tieu_de_ten_bo")
                    v_Table.Columns.Add("Tieu_de_Ten_truong")
                    v_Table.Columns.Add("Title")
                    v_Table.Columns.Add("Thong_bao")
                    Dim v_Row As DataRow
                    Dim v_ten_ky As String = ""
                    v_ten_ky = " HỌC KỲ " + plan.Hoc_ky.ToString + " NĂM HỌC " + plan.Nam_hoc
                    Dim FILTER As String = "1=1"
                    If Not cmbID_he.ComboBox.SelectedValue Is Nothing Then
                        FILTER = FILTER & " AND ID_he=" & cmbID_he.ComboBox.SelectedValue.ToString
                    End If
                    If Not cmbKhoa_hoc.ComboBox.SelectedValue Is Nothing Then
                        FILTER = FILTER & " AND Khoa_hoc=" & cmbKhoa_hoc.ComboBox.SelectedValue.ToString
                    End If
                    ' The parentheses keep the OR group under the ID_he and Khoa_hoc clauses.
                    ' Without them, "AND Khoa_hoc=5 AND ID_khoa>0 OR ID_nganh>0" would let rows
                    ' from any system through the OR.
                    FILTER &= " AND (ID_khoa>0"
                    FILTER &= " OR ID_nganh>0"
                    FILTER &= " OR ID_chuyen_nganh>0)"
                    dv.RowFilter = FILTER
                    Dim ThongBaoKeHoachKhac As String = ""
                    Dim objKeHoachKhac As New ESS.Bussines.KeHoachKhac_BLL
                    ThongBaoKeHoachKhac = objKeHoachKhac.ThongBaoKeHoachKhac(plan.Hoc_ky, plan.Nam_hoc, cmbID_he.ComboBox.SelectedValue)
                    For i As Integer = 0 To dv.Count - 1
                        v_Row = v_Table.NewRow
                        v_Row("Hoc_ky") = plan.Hoc_ky
                        v_Row("Nam_hoc") = plan.Nam_hoc
                        v_Row("ID_he") = dv(i)("ID_he")
                        v_Row("Ten_he") = dv(i)("Ten_he")
                        v_Row("Khoa_hoc") = dv(i)("Khoa_hoc")
                        v_Row("ID_khoa") = dv(i)("ID_khoa")
                        v_Row("Ten_khoa") = dv(i)("Ten_khoa")
                        v_Row("ID_nganh") = dv(i)("ID_nganh")
                        v_Row("Ten_nganh") = dv(i)("Ten_nganh")
                        v_Row("ID_chuyen_nganh") = dv(i)("ID_chuyen_nganh")
                        v_Row("Chuyen_nganh") = dv(i)("Chuyen_nganh")
                        v_Row("ID_bm") = dv(i)("ID_bm")
                        ' Dates are split by a line break instead of " - ", so the report shows
                        ' them stacked.
                        v_Row("TuDen_Ngay") = CDate(dv(i)("Tu_Ngay")).Date & vbCrLf & CDate(dv(i)("Den_Ngay")).Date
                        v_Row("Ten_mon") = dv(i)("Ten_mon")
                        v_Row("Ten_lop_tc") = dv(i)("Ten_lop_tc")
                        v_Row("So_tin_chi") = dv(i)("So_hoc_trinh")
                        v_Row("Ly_thuyet") = dv(i)("Ly_thuyet")
                        v_Row("Thuc_hanh") = dv(i)("Thuc_hanh")
                        v_Row("Bai_tap") = dv(i)("Bai_tap")
                        v_Row("Bai_tap_lon") = dv(i)("Bai_tap_lon")
                        v_Row("So_sv_min") = dv(i)("So_sv_min")
                        v_Row("So_sv_max") = dv(i)("So_sv_max")
                        v_Row("So_tiet_tuan") = dv(i)("So_tiet_tuan")
                        v_Row("Ca_hoc") = dv(i)("Ca_hoc")
                        v_Row("Giao_vien") = dv(i)("Giao_vien")
                        v_Row("Phong_hoc") = dv(i)("Phong_hoc")
                        v_Row("Thoi_gian") = dv(i)("Thoi_gian")
                        Dim objBaoCaoTieuDe As New BaoCaoTieuDe_Bussines(gobjUser.ID_dv, gobjUser.UserID)
                        v_Row("Tieu_de_ten_bo") = objBaoCaoTieuDe.BaoCaoTieuDe(0).Tieu_de_ten_bo
                        v_Row("Tieu_de_Ten_truong") = objBaoCaoTieuDe.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                        v_Row("Title") = v_ten_ky.Trim
                        v_Row("Thong_bao") = ThongBaoKeHoachKhac
                        v_Table.Rows.Add(v_Row)
                    Next
                    Dim frm = New frmReportView
                    frm.ShowDialog("TKB_TRUONG_TUNGKHOA", v_Table, "", "", "", Nothing, "", Nothing, "", Nothing, Nothing)
                Else
                    Call Thongbao("Không có dữ liệu !")
                End If
            Else
                Call Thongbao("Bạn chọn lớp, giáo viên, phòng học để in  !")
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Wired to cmdExport and does the same as cmdExportExcel_Click: a wait cursor around
    ''' Excel_Export.
    ''' </summary>
    Private Sub cmdExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        Try
            Cursor = Cursors.WaitCursor
            Excel_Export()
            Cursor = Cursors.Default
        Catch ex As Exception
            Call Thongbao(ex.Message)
        End Try
    End Sub
End Class
