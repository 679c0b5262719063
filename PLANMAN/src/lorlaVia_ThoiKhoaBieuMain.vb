' Schedules the credit classes of one registration term on a single form. Opening a term builds a
' Scheduling_TC_Bussines object in plan, and show_lop binds its class table to the C1FlexGrid fg
' as a DataView with a four-row header and one column per week. The combo handlers narrow that
' view by row filter, and many actions (automatic and manual scheduling, statistics, printing,
' export, event creation) read only the rows left visible in it. plan is the shared state: it
' carries a TKB_change flag checked on close, it is written back by SaveDB, and Reload and cmdLuu
' replace it with a fresh instance for mKy_dang_ky. Several menu actions skip plan, run SQL
' updates directly and then reload.
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI
Imports ESS
Imports ESS.Objects
Imports ESS.EnumNConst_TC
Imports ESS.Bussines
Imports ESS.Utility
Imports ESSUtility
Imports TorvoLor
Imports ESSConnect.Utility
Public Class lorlaVia_ThoiKhoaBieuMain

    ''' <summary>
    ''' Stays 0 until a term is opened through cmdMo. The statistics items and
    ''' cmdLap_KeHoachTuDong_Click refuse to run while it is 0. It is also the key passed to every
    ''' new Scheduling_TC_Bussines and embedded in the term SQL queries.
    ''' </summary>
    Private mKy_dang_ky As Integer = 0
    Dim rowHeight As Integer = 20
    ''' <summary>
    ''' Width given to each week column in show_lop.
    ''' </summary>
    Dim colWidth As Integer = 23
#Region "Bien"
    Dim src As New EnumNConst.my_Cell

    ''' <summary>
    ''' Nothing until a term is opened. The combo handlers read plan.Tu_ngay only after fg has a
    ''' DataSource, which only show_lop sets, and every caller of show_lop already has a plan.
    ''' </summary>
    Dim plan As Scheduling_TC_Bussines
    ''' <summary>
    ''' Set True at the end of Load. Until then the combo and managing-faculty handlers return at
    ''' once, so the fills done during Load trigger neither filtering nor Reload. If Load throws, it
    ''' stays False and those handlers stay inert.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' Symbol table loaded at Load. Set_Style compares every grid cell with its Ky_hieu column and
    ''' takes bgColor and txtColor from the matching row.
    ''' </summary>
    Dim dtKeHoachKhacKyHieu As DataTable
#End Region

    ''' <summary>
    ''' Created when the form is constructed, before Load runs. Its Khoa, Khoa_hoc and
    ''' Chuyen_nganh_dao_tao tables feed the cascading combos.
    ''' </summary>
    Private clsLop As New Lop_BLL(mdlCommon.gobjUser.dsID_lop, 0, 1, -1)
    Private mTu_ngay As Date
    Private mDen_ngay As Date

    ''' <summary>
    ''' Cell last edited by fg_KeyPress, so that a following digit in the same cell is appended
    ''' instead of replacing the value; -1 means no cell is tracked.
    ''' </summary>
    Private _selectedRow As Integer = -1
    Private _selectedCol As Integer = -1

    Private Sub lorlaVia_ThoiKhoaBieuMain_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
    ''' <summary>
    ''' The order matters. Grid setup and styles come first, the toolbar is disabled until a term is
    ''' opened, then the combos and the symbol table are loaded. Only then is Loader set, so the
    ''' combo events raised by the fills are ignored. Any failure is shown and leaves Loader False.
    ''' </summary>
    Private Sub frmTKB_Auto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call Flexgrid_setup(Me.fg)
            Call fonction.Format_fix_region(Me.fg)
            Me.SetControlForm(False)
            Call EnumNConst.Doc_tham_so_he_thong()
            Call LoadComboBox()
            Dim bll As New MonTinChi_Bussines()
            dtKeHoachKhacKyHieu = bll.HienThi_ESStkbKeHoachKyHieu_DanhSach()
            Me.Loader = True
            Call mdlCommon.SetQuyenTruyCap(cmdLuu, Nothing, Nothing, cmdXoa)
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try

    End Sub
    Private Sub frmTKB_Auto_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

    End Sub

    ''' <summary>
    ''' Prompts only when plan exists and its TKB_change flag is set. Yes saves through SaveDB and
    ''' No closes without saving. The close is never cancelled, since e.Cancel is not touched.
    ''' </summary>
    Private Sub frmTKB_Auto_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Not plan Is Nothing Then
            If plan.TKB_change Then
                Select Case Thongbao("Bạn có lưu lại thời khoá biểu của tuần này không?", MsgBoxStyle.Information + MsgBoxStyle.YesNo)
                    Case MsgBoxResult.Yes
                        If plan Is Nothing Then Exit Sub
                        plan.SaveDB()
                        Thongbao("Ghi thành công !!!")
                End Select
            End If
        End If
    End Sub
#Region " Combo "

    ''' <summary>
    ''' First step of the cascade. A change of ID_he refills cmbID_khoa from clsLop.Khoa(), filtered
    ''' by ID_he, or unfiltered when the combo text is empty. It then rebuilds the grid filter.
    ''' </summary>
    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged
        If Not Me.Loader Then Exit Sub
        With clsLop.Khoa().DefaultView
            .RowFilter = IIf(Me.cmbID_he.Text = "", "1=1 ", "ID_he=" & Me.cmbID_he.SelectedValue)
            mdlCommon.FillCombo(Me.cmbID_khoa, .Table)
        End With
        ' The same filter is built in all four handlers: each of the five combos whose value is
        ' above 0 adds an AND clause, so ID_he 2 and Khoa_hoc 15 give "1=1 AND ID_he=2 AND
        ' Khoa_hoc=15". The view is fg's own, taken by show_lop from dt.DefaultView, so show_lop
        ' reuses it with this filter. When a managing faculty is chosen and the filtered view
        ' still has rows, show_lop replaces this filter with an ID_khoa_quan_ly clause.
        Dim dv As DataView = CType(fg.DataSource, DataView)
        If Not dv Is Nothing Then
            Dim flt As String = "1=1"
            If cmbID_he.SelectedValue > 0 Then
                flt = flt & " AND ID_he=" & cmbID_he.SelectedValue.ToString
            End If
            If cmbID_khoa.SelectedValue > 0 Then
                flt = flt & " AND ID_khoa=" & cmbID_khoa.SelectedValue.ToString
            End If
            If cmbID_nganh.SelectedValue > 0 Then
                flt = flt & " AND ID_nganh=" & cmbID_nganh.SelectedValue.ToString
            End If
            If cmbID_chuyen_nganh.SelectedValue > 0 Then
                flt = flt & " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh.SelectedValue.ToString
            End If
            If cmbKhoa_hoc.SelectedValue > 0 Then
                flt = flt & " AND Khoa_hoc=" & cmbKhoa_hoc.SelectedValue.ToString
            End If
            dv.RowFilter = flt
            show_lop(dv.Table, plan.Tu_ngay, plan.Den_ngay)
        End If

    End Sub

    ''' <summary>
    ''' Refills cmbKhoa_hoc from clsLop.Khoa_hoc(), filtered by ID_he alone, then re-filters the
    ''' grid the same way as the ID_he handler.
    ''' </summary>
    Private Sub cmbID_khoa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_khoa.SelectedIndexChanged
        If Not Me.Loader Then Exit Sub
        With clsLop.Khoa_hoc().DefaultView
            .RowFilter = IIf(Me.cmbID_he.Text = "", "1=1 ", "ID_he=" & cmbID_he.SelectedValue)
            mdlCommon.FillCombo(Me.cmbKhoa_hoc, .Table)
        End With
        Dim dv As DataView = CType(fg.DataSource, DataView)
        If Not dv Is Nothing Then
            Dim flt As String = "1=1"
            If cmbID_he.SelectedValue > 0 Then
                flt = flt & " AND ID_he=" & cmbID_he.SelectedValue.ToString
            End If
            If cmbID_khoa.SelectedValue > 0 Then
                flt = flt & " AND ID_khoa=" & cmbID_khoa.SelectedValue.ToString
            End If
            If cmbID_nganh.SelectedValue > 0 Then
                flt = flt & " AND ID_nganh=" & cmbID_nganh.SelectedValue.ToString
            End If
            If cmbID_chuyen_nganh.SelectedValue > 0 Then
                flt = flt & " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh.SelectedValue.ToString
            End If
            If cmbKhoa_hoc.SelectedValue > 0 Then
                flt = flt & " AND Khoa_hoc=" & cmbKhoa_hoc.SelectedValue.ToString
            End If
            dv.RowFilter = flt
            show_lop(dv.Table, plan.Tu_ngay, plan.Den_ngay)
        End If

    End Sub

    ''' <summary>
    ''' Refills cmbID_chuyen_nganh from clsLop.Chuyen_nganh_dao_tao(), filtered by the three upper
    ''' combos. A combo whose SelectedValue is Nothing adds no clause; any other value, 0 included,
    ''' adds one.
    ''' </summary>
    Private Sub cmbKhoa_hoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbKhoa_hoc.SelectedIndexChanged
        If Not Me.Loader Then Exit Sub
        With clsLop.Chuyen_nganh_dao_tao().DefaultView
            .RowFilter = IIf(Me.cmbID_he.Text = "", "1=1 ", "ID_he=" & cmbID_he.SelectedValue) & IIf(IsNothing(Me.cmbID_khoa.SelectedValue), "", " AND ID_khoa=" & cmbID_khoa.SelectedValue) & IIf(IsNothing(Me.cmbKhoa_hoc.SelectedValue), "", " AND Khoa_hoc=" & cmbKhoa_hoc.SelectedValue)
            mdlCommon.FillCombo(Me.cmbID_chuyen_nganh, .Table)
        End With
        Dim dv As DataView = CType(fg.DataSource, DataView)
        If Not dv Is Nothing Then
            Dim flt As String = "1=1"
            If cmbID_he.SelectedValue > 0 Then
                flt = flt & " AND ID_he=" & cmbID_he.SelectedValue.ToString
            End If
            If cmbID_khoa.SelectedValue > 0 Then
                flt = flt & " AND ID_khoa=" & cmbID_khoa.SelectedValue.ToString
            End If
            If cmbID_nganh.SelectedValue > 0 Then
                flt = flt & " AND ID_nganh=" & cmbID_nganh.SelectedValue.ToString
            End If
            If cmbID_chuyen_nganh.SelectedValue > 0 Then
                flt = flt & " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh.SelectedValue.ToString
            End If
            If cmbKhoa_hoc.SelectedValue > 0 Then
                flt = flt & " AND Khoa_hoc=" & cmbKhoa_hoc.SelectedValue.ToString
            End If
            dv.RowFilter = flt
            show_lop(dv.Table, plan.Tu_ngay, plan.Den_ngay)
        End If

    End Sub

    ''' <summary>
    ''' Only re-filters the grid. Reload and Tudong call it with Nothing arguments to reapply the
    ''' combo filters to a freshly bound view.
    ''' </summary>
    Private Sub cmbID_chuyen_nganh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_chuyen_nganh.SelectedIndexChanged
        If Not Me.Loader Then Exit Sub
        Dim dv As DataView = CType(fg.DataSource, DataView)
        If Not dv Is Nothing Then
            Dim flt As String = "1=1"
            If cmbID_he.SelectedValue > 0 Then
                flt = flt & " AND ID_he=" & cmbID_he.SelectedValue.ToString
            End If
            If cmbID_khoa.SelectedValue > 0 Then
                flt = flt & " AND ID_khoa=" & cmbID_khoa.SelectedValue.ToString
            End If
            If cmbID_nganh.SelectedValue > 0 Then
                flt = flt & " AND ID_nganh=" & cmbID_nganh.SelectedValue.ToString
            End If
            If cmbID_chuyen_nganh.SelectedValue > 0 Then
                flt = flt & " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh.SelectedValue.ToString
            End If
            If cmbKhoa_hoc.SelectedValue > 0 Then
                flt = flt & " AND Khoa_hoc=" & cmbKhoa_hoc.SelectedValue.ToString
            End If
            dv.RowFilter = flt
            show_lop(dv.Table, plan.Tu_ngay, plan.Den_ngay)
        End If

    End Sub

#End Region

    Private Sub cmdLichGiaoVien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New lorlaVia_XemThoiKhoaBieuGiaoVien(plan)
        frm.ShowDialog()
    End Sub
    Private Sub cmdLichLop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New lorlaVia_XemThoiKhoaBieuLopTinChi(plan, Nothing, "")
        frm.ShowDialog()
    End Sub
    ''' <summary>
    ''' Builds a flat 13-column table for the "TKB_TRUONG_LOP" report, with one row per row visible
    ''' in the grid's filtered view. The term, the titles and the other-plan notice are repeated on
    ''' every row.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If Not Me.fg.DataSource Is Nothing Then
                With CType(fg.DataSource, DataView)
                    Dim Table As DataTable
                    Dim row As DataRow
                    If .Count > 0 Then
                        Table = New DataTable
                        Table.Columns.Add("Hoc_ky")
                        Table.Columns.Add("Nam_hoc")
                        Table.Columns.Add("TuDen_Ngay")
                        Table.Columns.Add("Ten_mon")
                        Table.Columns.Add("Ten_lop_tc")
                        Table.Columns.Add("So_hoc_trinh")
                        Table.Columns.Add("Giao_vien")
                        Table.Columns.Add("Phong_hoc")
                        Table.Columns.Add("Thoi_gian")
                        Table.Columns.Add("Tieu_de_ten_bo")
                        Table.Columns.Add("Tieu_de_Ten_truong")
                        Table.Columns.Add("Ten_he")
                        Table.Columns.Add("Thong_bao")
                        ' The label is built from the filled combos in a fixed order. With only
                        ' Khoa_hoc "15" and khoa "A" set, it becomes " Khoá 15 - Khoa A", and the
                        ' leading space is trimmed when it is stored in Ten_he.
                        Dim Ten As String = ""
                        If Me.cmbID_he.Text.Trim <> "" Then Ten = cmbID_he.Text
                        If Me.cmbKhoa_hoc.Text.Trim <> "" Then Ten = Ten & " Khoá " & cmbKhoa_hoc.Text
                        If Me.cmbID_khoa.Text.Trim <> "" Then Ten = Ten & " - Khoa " & cmbID_khoa.Text
                        If Me.cmbID_nganh.Text.Trim <> "" Then Ten = Ten & " - Ngành " & cmbID_nganh.Text
                        If Me.cmbID_chuyen_nganh.Text.Trim <> "" Then Ten = Ten & " - Chuyên ngành " & cmbID_chuyen_nganh.Text
                        Dim ThongBaoKH As String = ""
                        Dim bll_kh As New ESS.Bussines.KeHoachKhac_BLL()
                        ' The notice is fetched once for the term's Hoc_ky, Nam_hoc and the chosen
                        ' ID_he, then copied to every row.
                        ThongBaoKH = bll_kh.ThongBaoKeHoachKhac(Me.plan.Hoc_ky, Me.plan.Nam_hoc, Me.cmbID_he.SelectedValue)
                        For i As Integer = 0 To .Count - 1
                            row = Table.NewRow()
                            row("Hoc_ky") = Me.plan.Hoc_ky
                            row("Nam_hoc") = Me.plan.Nam_hoc
                            ' Both dates are formatted by the current culture. A DBNull in either
                            ' column makes CDate throw, and the whole print stops in the Catch.
                            row("TuDen_Ngay") = CDate(.Item(i)("Tu_Ngay")).Date & " - " & CDate(.Item(i)("Den_Ngay")).Date
                            row("Ten_mon") = .Item(i)("Ten_mon")
                            row("Ten_lop_tc") = .Item(i)("Ten_lop_tc")
                            row("So_hoc_trinh") = .Item(i)("So_hoc_trinh")
                            row("Giao_vien") = .Item(i)("Giao_vien")
                            row("Phong_hoc") = .Item(i)("Phong_hoc")
                            row("Thoi_gian") = .Item(i)("Thoi_gian")
                            ' The header object is built again for each row. BaoCaoTieuDe(0)
                            ' expects at least one header row, a count that cmdIn_Click checks
                            ' first.
                            Dim baocaobo As New BaoCaoTieuDe_Bussines(gobjUser.ID_dv, gobjUser.UserID)
                            row("Tieu_de_ten_bo") = baocaobo.BaoCaoTieuDe(0).Tieu_de_ten_bo
                            row("Tieu_de_Ten_truong") = baocaobo.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                            row("Ten_he") = Ten.Trim
                            row("Thong_bao") = ThongBaoKH
                            Table.Rows.Add(row)
                        Next

                        Dim frm As New frmReportView
                        frm.ShowDialog("TKB_TRUONG_LOP", Table)
                    Else
                        Thongbao("Không có dữ liệu !", MsgBoxStyle.Information)
                    End If
                End With
            Else
                Thongbao("Bạn chọn lớp, giáo viên, phòng học để in  !", MsgBoxStyle.Information)
                Exit Sub
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub fg_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Gives every data row height 50 and every non-fixed column width 50, then sets column 0 to
    ''' 70. Any error is ignored.
    ''' </summary>
    Private Sub Set_WidHei(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Try
            Dim wid As Integer = 50 ' Do rong cot
            Dim hei As Integer = 50
            For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                fg.Rows(i).Height = hei
            Next
            For j As Integer = fg.Cols.Fixed To fg.Cols.Count - 1
                fg.Cols(j).Width = wid
            Next
            fg.Cols(0).Width = 70
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Compares every data cell with each symbol row. On a match, a style named "MyCellStyle" plus
    ''' the symbol is given bold Arial 10 and that row's colors. The cost grows with rows × columns
    ''' × symbols.
    ''' </summary>
    Private Sub Set_Style(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Try
            Dim kyhieu As String = ""
            Dim styxxx As C1.Win.C1FlexGrid.CellStyle
            For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                For j As Integer = fg.Cols.Fixed To fg.Cols.Count - 1
                    ' A cell holding Nothing makes ToString throw, which ends the whole pass
                    ' through the Catch with the message shown.
                    kyhieu = fg(i, j).ToString
                    For row As Integer = 0 To dtKeHoachKhacKyHieu.Rows.Count - 1
                        ' The Else runs once for each symbol row that does not match. A cell
                        ' reading "H" therefore gets Hoc_Style again for every such row. If some
                        ' symbol row is also "H", whichever of the two styles is applied last in
                        ' table order decides the result.
                        If dtKeHoachKhacKyHieu.Rows(row)("Ky_hieu") = kyhieu Then
                            styxxx = fg.Styles.Add("MyCellStyle" & dtKeHoachKhacKyHieu.Rows(row)("Ky_hieu"))
                            styxxx.Font = New Font("Arial", 10, FontStyle.Bold)
                            ' Color.FromArgb(Int32) takes alpha from the value's high byte, so a
                            ' stored color is opaque only if it includes that byte.
                            styxxx.BackColor = Color.FromArgb(dtKeHoachKhacKyHieu.Rows(row)("bgColor"))
                            styxxx.ForeColor = Color.FromArgb(dtKeHoachKhacKyHieu.Rows(row)("txtColor"))
                            fg.SetCellStyle(i, j, styxxx)
                        Else
                            If kyhieu = "H" Then
                                fg.SetCellStyle(i, j, fg.Styles("Hoc_Style"))
                            End If
                        End If
                    Next
                Next
            Next

        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Enables merging on the first two rows and columns, centers the first three rows, and centers
    ''' column 0.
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
    ''' Disabled at Load and enabled after cmdMo opens a term. Only these six buttons are switched;
    ''' cmdIn, the statistics menu items and the other actions stay enabled and do their own checks.
    ''' </summary>
    Private Sub SetControlForm(ByVal flag As Boolean)
        Me.cmdXoa.Enabled = flag
        Me.cmdXuat.Enabled = flag
        Me.cmdLuu.Enabled = flag
        Me.cmdXep_TuDong.Enabled = flag
        Me.cmdXep_ThuCong.Enabled = flag
        Me.cmdThongKe.Enabled = flag
    End Sub

    ''' <summary>
    ''' Applies Fixed_Style to the fixed rows across all columns and to the fixed columns across all
    ''' rows, so the corner cells receive it twice.
    ''' </summary>
    Private Sub Format_fix_region(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim i As Integer, j As Integer
        For i = 0 To fg.Rows.Fixed - 1
            For j = 0 To fg.Cols.Count - 1
                fg.SetCellStyle(i, j, fg.Styles("Fixed_Style"))
            Next
        Next

        For i = 0 To fg.Rows.Count - 1
            For j = 0 To fg.Cols.Fixed - 1
                fg.SetCellStyle(i, j, fg.Styles("Fixed_Style"))
            Next
        Next
    End Sub

    ''' <summary>
    ''' Exports only when data is bound, meaning a term was opened. Errors are shown, and the cursor
    ''' is restored after the Catch either way.
    ''' </summary>
    Private Sub Excel_Export()
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not Me.fg.DataSource Is Nothing Then
                Dim objEx As New ESSUtility.ExportCommon
                Dim sPath As String = ""
                objEx.ExportFromC1flexgridToExcel(fg, Nothing, 1, 1, False, "Arial", 8)
            Else
                Thongbao("Bạn phải mở kế hoạch trước khi xuất ra Excel", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' loai 0, 1 and 2 pick Normal_Style, LyThuyet_Style and Chon_Style; any other value leaves the
    ''' cell style unchanged.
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
    ''' Builds a new plan for mKy_dang_ky, which drops any unsaved changes of the previous instance
    ''' without a prompt. It then binds the class table, reapplies the combo filters and colors the
    ''' cells. Errors are rethrown for the caller to show.
    ''' </summary>
    Private Sub Reload()
        Try
            plan = New Scheduling_TC_Bussines(mKy_dang_ky)
            show_lop(Me.plan.Baocao_TKB_Lop(Nothing), Me.plan.Tu_ngay, Me.plan.Den_ngay)
            Call cmbID_chuyen_nganh_SelectedIndexChanged(Nothing, Nothing)
            Call Set_Style(fg)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub Tudong()
        Try
            If plan Is Nothing Then Exit Sub
            Dim frm As New lorlaVia_ThoiKhoaBieuXepTuDong
            frm.ShowDialog()
            If frm.Save Then
                Me.Cursor = Cursors.WaitCursor

                ' Collects idx_lop from the rows visible in the filtered view, so automatic
                ' scheduling covers only the classes the user has filtered to.
                Dim Lop_that_su_ma_xep_lich As New ArrayList
                With CType(fg.DataSource, DataView)
                    For i As Integer = 0 To .Count - 1
                        Lop_that_su_ma_xep_lich.Add(.Item(i)("idx_lop"))
                    Next
                End With

                plan.Thu_xep_TKB = frm.Thu_xep_TKB
                plan.Lop_xep_TKB = Lop_that_su_ma_xep_lich
                ' Theory sessions are placed before practice sessions. The grid is then rebuilt
                ' with filters and colors, and the count of events left unscheduled is reported.
                plan.Xep_tu_dong_ly_thuyet()
                plan.Xep_tu_dong_thuc_hanh()
                Call show_lop(Me.plan.Baocao_TKB_Lop(Nothing), Me.plan.Tu_ngay, Me.plan.Den_ngay)
                Call cmbID_chuyen_nganh_SelectedIndexChanged(Nothing, Nothing)
                Call Set_Style(fg)
                Me.Cursor = Cursors.Default
                Thongbao("Số lượng sự kiện chưa thể xếp lịch là : " & Me.plan.So_su_kien_chua_xep_lich.ToString, MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Binds the table's default view to fg, feeds the search box autocomplete with the distinct
    ''' Ten_mon and Ky_hieu values, then lays out the header. It expects the named columns plus a
    ''' "T" + week number column for each week between the dates. A missing column throws, and the
    ''' message is shown with the layout left partial.
    ''' </summary>
    Private Sub show_lop(ByVal dt As DataTable, ByVal Tu_ngay As Date, ByVal Den_ngay As Date)
        Try
            Dim dv As DataView = dt.DefaultView
            If (dv.Count > 0) Then
                If (cmbID_Khoa_quan_ly.Text <> "") Then
                    dv.RowFilter = "ID_khoa_quan_ly=" & cmbID_Khoa_quan_ly.SelectedValue
                End If
            End If
            fg.DataSource = dv
            ' ToTable(True, column) yields distinct values. Converting a DBNull value to String
            ' throws.
            Dim tableTenMonTc As DataTable = dv.ToTable(True, "Ten_mon")
            Dim tableKyHieuMonTC As DataTable = dv.ToTable(True, "Ky_hieu")
            Dim collection = New AutoCompleteStringCollection()
            For iTen As Integer = 0 To tableTenMonTc.Rows.Count - 1
                Dim strTen As String = CType(tableTenMonTc.Rows(iTen)(0), String)
                collection.Add(strTen)
            Next

            For iKyHieu As Integer = 0 To tableKyHieuMonTC.Rows.Count - 1
                Dim strKyHieu As String = CType(tableKyHieuMonTC.Rows(iKyHieu)(0), String)
                collection.Add(strKyHieu)
            Next
            txtSearch.AutoCompleteCustomSource.Clear()
            txtSearch.AutoCompleteCustomSource = collection


            ' The grid gets four fixed rows: row 0 is hidden and rows 1 to 3 hold merged captions.
            ' Column 0 carries the row number, and columns 1 to 15 are hidden by index, so
            ' whatever the bound table has at those positions is not shown.
            Me.fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly
            fg.Rows.Fixed = 4
            fg.Rows.DefaultSize = 40
            fg.Rows.DefaultSize = 50
            fg.Rows(0).Height = 0
            fg.Rows(1).Height = 20
            fg.Rows(2).Height = 20
            fg.Rows(3).Height = 35
            fg.Rows(1).AllowMerging = True
            fg.Rows(2).AllowMerging = True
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
            fg.Cols(15).Width = 0
            ' Named columns get visible widths. Width 0 hides Ly_thuyet, Thuc_hanh, Bai_tap,
            ' Bai_tap_lon, Ky_hieu_lop_tc and the ID columns while keeping them in the view, where
            ' btnTaoSK and cmdLap_KeHoachTuDong_Click read ID_lop_tc, ID_phong and ID_cb.
            fg.Cols("Ky_hieu").Width = 100
            fg.Cols("Ky_hieu").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols("Ten_mon").Width = 180
            fg.Cols("So_hoc_trinh").Width = 30
            fg.Cols("So_hoc_trinh").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols("Ly_thuyet").Width = 0
            fg.Cols("Ly_thuyet").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols("Thuc_hanh").Width = 0
            fg.Cols("Thuc_hanh").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols("Bai_tap").Width = 0
            fg.Cols("Bai_tap").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols("Bai_tap_lon").Width = 0
            fg.Cols("Bai_tap_lon").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols("Tong_tiet").Width = 50
            fg.Cols("Tong_tiet").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols("Ky_hieu_lop_tc").Width = 0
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
            fg.Cols("ID_phong").Width = 0
            fg.Cols("ID_phong").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols("ID_cb").Width = 0
            fg.Cols("ID_cb").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols("Giai_doan").Width = 0
            fg.Cols("Giai_doan").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            ' With AllowMergingEnum.FixedOnly, merging affects only the fixed header rows. Each
            ' caption, written into rows 1 to 3 of its column, therefore shows as one block.
            For iCol As Integer = 0 To 32
                fg.Cols(iCol).AllowMerging = True
            Next
            ' Captions are placed by column index starting at 16, one per step, from "Mã học phần"
            ' at 16 to "Thời gian" at 32. These indexes must match the column order of the bound
            ' table. fg_KeyPress also uses the fixed indexes 25 and 26, which this layout captions
            ' "Tên lớp tín chỉ" and "Số sv tối thiểu".
            Dim irow As Integer = 15
            irow = irow + 1
            Dim STT As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, 0, 3, 0)
            STT.Data = "STT"

            Dim ID_Ky_Hieu As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, irow, 3, irow)
            ID_Ky_Hieu.Data = "Mã học phần"
            ID_Ky_Hieu.StyleDisplay.WordWrap = True

            irow = irow + 1
            Dim T_Ten_mon As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, irow, 3, irow)
            T_Ten_mon.Data = "Tên học phần"
            irow = irow + 1
            Dim T_So_hoc_trinh As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, irow, 3, irow)
            T_So_hoc_trinh.Data = "Số tín chỉ"
            T_So_hoc_trinh.StyleDisplay.WordWrap = True

            irow = irow + 1
            Dim T_Ly_thuyet As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, irow, 3, irow)
            T_Ly_thuyet.Data = "Lý thuyết"
            irow = irow + 1
            Dim T_Thuc_hanh As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, irow, 3, irow)
            T_Thuc_hanh.Data = "Thực hành"
            irow = irow + 1
            Dim T_Bai_tap As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, irow, 3, irow)
            T_Bai_tap.Data = "Bài tập"

            irow = irow + 1
            Dim T_Bai_tap_lon As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, irow, 3, irow)
            T_Bai_tap_lon.Data = "Thảo luận"
            irow = irow + 1
            Dim T_Tong_tiet As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, irow, 3, irow)
            T_Tong_tiet.Data = "Tổng tiết"
            irow = irow + 1
            Dim Ky_hieu_lop_tc As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, irow, 3, irow)
            Ky_hieu_lop_tc.Data = "Ký hiệu lớp TC"
            irow = irow + 1
            Dim T_Ten_lop_tc As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, irow, 3, irow)
            T_Ten_lop_tc.Data = "Tên lớp tín chỉ"
            irow = irow + 1
            Dim T_So_sv_min As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, irow, 3, irow)
            T_So_sv_min.Data = "Số sv tối thiểu"
            irow = irow + 1
            Dim T_So_sv_max As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, irow, 3, irow)
            T_So_sv_max.Data = "Số sv tối đa"
            irow = irow + 1
            Dim T_So_tiet_tuan As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, irow, 3, irow)
            T_So_tiet_tuan.Data = "Số tiết/tuần"
            irow = irow + 1
            Dim T_Ca_hoc As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, irow, 3, irow)
            T_Ca_hoc.Data = "Ca học"
            irow = irow + 1
            Dim T_Giao_vien As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, irow, 3, irow)
            T_Giao_vien.Data = "Giáo viên"

            irow = irow + 1
            Dim T_Phong_hoc As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, irow, 3, irow)
            T_Phong_hoc.Data = "Phòng học"
            irow = irow + 1
            Dim T_Thoi_gian As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, irow, 3, irow)
            T_Thoi_gian.Data = "Thời gian"
            irow = irow + 1
            ' After the Thoi_gian caption, irow is 35 (32 + 1 + 2) and grows by one for each
            ' labelled week. It only positions the "Lớp sinh hoạt" caption after the week columns.
            irow = irow + 2
            Dim tuan, nam, i, giai_doan As Integer
            Dim pre_date, cur_date As Date
            i = 1
            ' DatePart with default settings starts a week on Sunday, so the week number changes
            ' on each Sunday, which closes the current segment. Each segment writes three values
            ' to column "T" + its week number: the month of its first day, a running index, and
            ' the start and end day numbers. If Tu_ngay falls on a Wednesday, the first column
            ' covers Wednesday to Sunday and later ones cover Monday to Sunday. Days after the
            ' last Sunday before Den_ngay get no header.
            tuan = DatePart(DateInterval.WeekOfYear, Tu_ngay)
            pre_date = Tu_ngay
            cur_date = pre_date.AddDays(1)
            While cur_date <= Den_ngay
                If tuan <> DatePart(DateInterval.WeekOfYear, cur_date) And cur_date.DayOfWeek = DayOfWeek.Sunday Then
                    fg.Item(1, "T" & tuan.ToString) = "Tháng " & pre_date.Month
                    fg.Item(2, "T" & tuan.ToString) = i
                    fg.Item(3, "T" & tuan.ToString) = pre_date.Day.ToString.PadLeft(2, "0") & " " & cur_date.Day.ToString.PadLeft(2, "0")
                    fg.Cols("T" & tuan.ToString).Width = colWidth
                    fg.Cols("T" & tuan.ToString).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    ' Steps to Monday so the next segment starts there. The AddDays at the foot of
                    ' the loop then moves on to Tuesday, and the next Sunday is still ahead.
                    cur_date = cur_date.AddDays(1)
                    pre_date = cur_date
                    tuan = DatePart(DateInterval.WeekOfYear, cur_date)
                    i = i + 1
                    irow = irow + 1
                End If
                cur_date = cur_date.AddDays(1)
            End While

            irow = irow + 1

            Dim Ten_lop_sinh_hoat As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, irow, 3, irow)
            Ten_lop_sinh_hoat.Data = "Lớp sinh hoạt"
            fg.Cols(irow).AllowMerging = True
            fg.Cols("ID_lop_tc").Width = 0
            Dim j As Integer = 1
            ' Numbers the data rows 1, 2, 3 in column 0. SetData writes the number as text, and
            ' Item then overwrites it with the Integer j, which holds the same value.
            For i = fg.Rows.Fixed To fg.Rows.Count - 1
                fg.Rows(i).AllowMerging = True
                fg.Rows(i).AllowMerging = True
                fg.SetData(i, 0, (i + 1 - fg.Rows.Fixed).ToString)
                fg.Item(i, 0) = j
                j = j + 1
                For k As Integer = 15 To 30
                    fg.Cols(k).AllowMerging = True
                Next
            Next
        Catch ex As Exception
            Thongbao(ex.Message)
            Exit Sub
        End Try
     
    End Sub

    ''' <summary>
    ''' Opens the manual scheduling dialog for the ID_mon_tc of the selected row and returns whether
    ''' it changed anything, so the caller redraws only in that case. A missing or empty ID_mon_tc
    ''' makes the conversion throw, and the error is rethrown.
    ''' </summary>
    Private Function Lich_lop() As Boolean
        If plan Is Nothing Then Return False
        Try

            Dim ma_lop As Integer = CType(fg.Item(fg.RowSel, "ID_mon_tc"), Integer)
            Dim frm As New lorlaVia_ThoiKhoaBieuXepThuCong(plan, ma_lop)
            frm.ShowDialog()
            Return frm.Changed
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Forwards to plan.Huy_lich, and does nothing when no term is open.
    ''' </summary>
    Private Sub Huy_lich()
        If plan Is Nothing Then Exit Sub
        Try
            plan.Huy_lich()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

#Region " Toolbar events "

    ''' <summary>
    ''' The dialog reports confirmation through Tag "1". Only then does the term switch, with Reload
    ''' discarding the previous plan.
    ''' </summary>
    Private Sub cmdMo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMo.Click
        Try
            Dim frm As New lorlaVia_MoHocKyDangKy
            frm.ShowDialog()
            If frm.Tag = "1" Then
                Me.mKy_dang_ky = frm.Ky_dang_ky
                Call Reload()
                Call SetControlForm(True)
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' After saving, plan is rebuilt from the database for the same term. The grid keeps the view
    ''' it had bound before the save.
    ''' </summary>
    Private Sub cmdLuu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLuu.Click
        Try
            If plan Is Nothing Then Exit Sub
            plan.SaveDB()
            Thongbao("Đã ghi thành công !!!")
            'Load lại kế hoạch sau khi lưu
            plan = New Scheduling_TC_Bussines(mKy_dang_ky)
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub cmdXoa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdXoa.Click
        Try
            If plan Is Nothing Then Exit Sub
            ' A confirmed deletion goes to plan.DeleteDB, then Reload rebuilds the plan and the
            ' grid from the database.
            If Thongbao("Chắc chắn bạn muốn xoá TKB của tuần này không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                plan.DeleteDB()
                Thongbao("Đã xoá thành công !!!")
                Call Reload()
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub cmdXep_TuDong_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdXep_TuDong.Click
        Try
            Call Tudong()
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' show_lop is rerun only when the dialog reports a change. The combo filters are not reapplied
    ''' here as they are in Reload, so the fresh view shows only the managing-faculty filter, if
    ''' any.
    ''' </summary>
    Private Sub cmdXep_ThuCong_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdXep_ThuCong.Click
        Try
            If Lich_lop() Then
                show_lop(Me.plan.Baocao_TKB_Lop(Nothing), Me.plan.Tu_ngay, Me.plan.Den_ngay)
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ' Cac thay doi phan thong ke

    Private Sub cmdThongKe_PH_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdThongKe_PH.ItemClick
        ' The three statistics views open non-modally as MDI children of lorlaVia_Main and share
        ' this form's plan object, so they work on the same in-memory schedule.
        If mKy_dang_ky > 0 Then
            Dim frm As New lorlaVia_XemThoiKhoaBieuPhongHoc(Me.plan, mKy_dang_ky)
            frm.MdiParent = lorlaVia_Main
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.WindowState = FormWindowState.Maximized
            frm.Show()
        Else
            Thongbao("Bạn chọn mở kỳ đăng ký !", MsgBoxStyle.Information)
        End If
    End Sub
    Private Sub cmdThongKe_GV_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdThongKe_GV.ItemClick
        If mKy_dang_ky > 0 Then
            Dim frm As New lorlaVia_XemThoiKhoaBieuGiaoVien(Me.plan)
            frm.MdiParent = lorlaVia_Main
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.WindowState = FormWindowState.Maximized
            frm.Show()
        Else
            Thongbao("Bạn chọn mở kỳ đăng ký !", MsgBoxStyle.Information)
        End If
    End Sub
    Private Sub cmdThongKe_LTC_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdThongKe_LTC.ItemClick
        If mKy_dang_ky > 0 Then
            Dim dv As DataView = CType(fg.DataSource, DataView)
            ' The credit-class view also receives the grid's current filtered view.
            Dim frm As New lorlaVia_XemThoiKhoaBieuLopTinChi(Me.plan, dv, "")
            frm.MdiParent = lorlaVia_Main
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.WindowState = FormWindowState.Maximized
            frm.Show()
        Else
            Thongbao("Bạn chọn mở kỳ đăng ký !", MsgBoxStyle.Information)
        End If
    End Sub
    Private Sub cmdXuat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdXuat.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Call Excel_Export()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub cmdThoat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThoat.Click
        Me.Close()
    End Sub

    Private Sub cmdIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIn.Click
        Try
            ' dv is read before the check. CType of Nothing gives Nothing, so the check still
            ' works.
            Dim dv As DataView = CType(fg.DataSource, DataView)
            If Me.fg.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu, mời bạn mở kỳ in thời khóa biểu !", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim baocaobo As New BaoCaoTieuDe_Bussines(gobjUser.ID_dv, gobjUser.UserID)
            If baocaobo.Count = 0 Then
                Thongbao("Bạn hãy thiết lập tiêu đề cho báo cáo theo người dùng ở phần Danh mục phân hệ này !", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Two reports are possible. With a managing faculty chosen, the per-faculty report is
            ' used, titled with that faculty's name in upper case; otherwise the whole-school
            ' report is used.
            Dim TieuDe As String = "THỜI KHÓA BIỂU HỌC KỲ " & Me.plan.Hoc_ky & ", NĂM HỌC " & Me.plan.Nam_hoc
            Dim Tieu_de_backper As String = "ĐƠN VỊ: "
            If cmbID_Khoa_quan_ly.Text.Trim <> "" Then
                Tieu_de_backper = Tieu_de_backper & cmbID_Khoa_quan_ly.Text.Trim.ToUpper()
                Dim rptreport = New rptPLAN_ThoiKhoaBieu_MinoLor_TheoKhoa(dv, baocaobo.BaoCaoTieuDe(0).Tieu_de_ten_bo, baocaobo.BaoCaoTieuDe(0).Tieu_de_Ten_truong,
                                                                       baocaobo.BaoCaoTieuDe(0).Tieu_de_chuc_danh1, baocaobo.BaoCaoTieuDe(0).Tieu_de_chuc_danh2, baocaobo.BaoCaoTieuDe(0).Tieu_de_chuc_danh3, baocaobo.BaoCaoTieuDe(0).Tieu_de_chuc_danh4,
                                                                       baocaobo.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1, baocaobo.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2, baocaobo.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3, baocaobo.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4,
                                                                       baocaobo.BaoCaoTieuDe(0).Tieu_de_noi_ky, TieuDe, Tieu_de_backper)
                PrintXtraReport(rptreport)
            Else
                Dim sSQL As String = "SELECT ID_khoa,Ten_khoa FROM dmKhoa"
                Dim objDM As New DanhMuc_Bussines()
                Dim dtkhoa_quan_ly As DataTable = objDM.LoadDanhMuc(sSQL)
                ' For the whole-school report, each visible row gets Ten_khoa_quan_ly by matching
                ' ID_khoa_quan_ly against dmKhoa. The column is added to the underlying table once
                ' and kept, and rows hidden by the filter are left unfilled.
                If dv.Table.Columns.Contains("Ten_khoa_quan_ly") = False Then
                    dv.Table.Columns.Add("Ten_khoa_quan_ly", GetType(String))
                End If
                For i As Integer = 0 To dv.Count - 1
                    For j As Integer = 0 To dtkhoa_quan_ly.Rows.Count - 1
                        If dv(i)("ID_khoa_quan_ly") = dtkhoa_quan_ly.Rows(j)("ID_khoa") Then
                            dv(i)("Ten_khoa_quan_ly") = dtkhoa_quan_ly.Rows(j)("Ten_khoa")
                        End If
                    Next
                Next
                Tieu_de_backper = Tieu_de_backper & "PHÒNG ĐÀO TẠO ĐẠI HỌC - SAU ĐẠI HỌC"
                Dim rptreport = New rptPLAN_ThoiKhoaBieu_MinoLor_ToanTruong(dv, baocaobo.BaoCaoTieuDe(0).Tieu_de_ten_bo, baocaobo.BaoCaoTieuDe(0).Tieu_de_Ten_truong, baocaobo.BaoCaoTieuDe(0).Tieu_de_chuc_danh1, baocaobo.BaoCaoTieuDe(0).Tieu_de_chuc_danh2, baocaobo.BaoCaoTieuDe(0).Tieu_de_chuc_danh3, baocaobo.BaoCaoTieuDe(0).Tieu_de_chuc_danh4, baocaobo.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1, baocaobo.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2, baocaobo.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3, baocaobo.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4, baocaobo.BaoCaoTieuDe(0).Tieu_de_noi_ky, TieuDe, Tieu_de_backper)
                PrintXtraReport(rptreport)
            End If

        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' For each visible class, derives periods per week and the number of teaching weeks from
    ''' Tong_tiet. It writes So_tiet_tuan, Tu_ngay and Den_ngay straight to PLAN_LOPTINCHI_TC, then
    ''' calls Reload, which drops unsaved plan changes.
    ''' </summary>
    Private Sub cmdLap_KeHoachTuDong_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim objDM_BLL As New DanhMuc_Bussines()
            Dim dtFill As New DataTable()
            If mKy_dang_ky = 0 Then
                Thongbao("Mời bạn mở kỳ !", MsgBoxStyle.Information)
                Return
            Else
                Dim sSQL As String = "SELECT * FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky=" & mKy_dang_ky
                dtFill = objDM_BLL.LoadDanhMuc(sSQL)
                ' mTu_ngay and mDen_ngay are filled only here, and Lay_DenNgay and Lay_TuNgay read
                ' them. Rows(0) assumes the term row exists; an empty result raises and the
                ' Catch shows the error.
                mTu_ngay = dtFill.Rows(0)("Tu_ngay")
                mDen_ngay = dtFill.Rows(0)("Den_ngay")

                Dim dv As DataView = CType(fg.DataSource, DataView)
                If dv.Count = 0 Then
                    Exit Sub
                End If
                Dim TuanThu1 As Integer = 0
                Dim tuangiang As Integer = 0
                Dim cur_date As Date
                For i As Integer = 0 To dv.Count - 1
                    Dim ID_lop_tc As Integer = CInt(dv(i)("ID_lop_tc"))
                    ' A class with a blank or zero Tong_tiet has no weeks to plan and is skipped.
                    If dv(i)("Tong_tiet").ToString <> "" AndAlso dv(i)("Tong_tiet") > 0 Then
                        ' Periods per week is Tong_tiet / 15 rounded up, with a minimum of 2;
                        ' weeks is Tong_tiet divided by that, rounded up. 45 gives 3 per week over
                        ' 15 weeks. 31 leaves a remainder of 1, so 2 + 1 = 3 per week, and 31 = 10
                        ' × 3 + 1 gives 11 weeks. 10 gives 1, raised to 2 per week, over 5 weeks.
                        Dim sotuanchan As Integer = CInt(dv(i)("Tong_tiet") Mod 15)
                        Dim TuanThu As Integer = CInt((dv(i)("Tong_tiet") - sotuanchan) / 15)
                        ' sotuanchan / 15 is floating-point division, so any remainder above 0
                        ' adds a period.
                        If sotuanchan / 15 > 0 Then
                            TuanThu = TuanThu + 1
                        End If
                        If TuanThu = 1 Then
                            TuanThu = 2
                        End If
                        ' TuanThu is at least 2 here, as Tong_tiet is above 0.
                        sotuanchan = (dv(i)("Tong_tiet") Mod TuanThu)
                        tuangiang = CInt((dv(i)("Tong_tiet") - sotuanchan) / TuanThu)
                        If sotuanchan > 0 Then
                            tuangiang = tuangiang + 1
                        End If

                        ' The end date is the week end of the tuangiang-th week counted from
                        ' mTu_ngay, while Tu_ngay is written as the term start for every class.
                        cur_date = Lay_DenNgay(tuangiang)
                        ' The date text comes from the current culture, while SQL style 103 reads
                        ' day/month/year, so the two must agree.
                        sSQL = "UPDATE PLAN_LOPTINCHI_TC SET So_tiet_tuan=" & TuanThu & ", Tu_ngay=convert(date,'" & mTu_ngay.Date & "',103), Den_ngay=convert(date,'" & cur_date.Date & "',103) WHERE ID_lop_tc=" & dv(i)("ID_lop_tc")
                        objDM_BLL.Execute(sSQL)
                    End If
                Next
                Reload()
                Thongbao("Xếp kế hoạch lớp  tự động thành công !", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the days from the day after mTu_ngay with the same Sunday-based week count as
    ''' show_lop. On reaching week TuanThu, it returns Lay_NgayCuoiTuan of the current day, so
    ''' TuanThu 1 gives the week end on or after mTu_ngay + 1. A TuanThu past the term, or 0 or
    ''' below, never matches; the walk runs past mDen_ngay and returns the week end after that
    ''' point.
    ''' </summary>
    Public Function Lay_DenNgay(ByVal TuanThu As Integer) As Date
        Dim tuan_hien_tai As Integer = 1
        Dim tuan As Integer = DatePart(DateInterval.WeekOfYear, mTu_ngay)
        Dim pre_date, cur_date As Date
        pre_date = mTu_ngay
        cur_date = pre_date.AddDays(1.0)

        While cur_date <= mDen_ngay

            If tuan_hien_tai = TuanThu Then
                Return Lay_NgayCuoiTuan(cur_date)
            Else

                If tuan <> DatePart(DateInterval.WeekOfYear, cur_date) And cur_date.DayOfWeek = DayOfWeek.Sunday Then
                    cur_date = cur_date.AddDays(1.0)
                    pre_date = cur_date
                    tuan = DatePart(DateInterval.WeekOfYear, cur_date)
                    tuan_hien_tai = tuan_hien_tai + 1
                End If
            End If
            cur_date = cur_date.AddDays(1.0)
        End While
        Return Lay_NgayCuoiTuan(cur_date)

    End Function

    ''' <summary>
    ''' Uses the same walk but returns pre_date, the day the TuanThu-th week starts: mTu_ngay for
    ''' week 1 and the Monday after a Sunday for later weeks. Past the term, it returns the start of
    ''' the last week reached.
    ''' </summary>
    Public Function Lay_TuNgay(ByVal TuanThu As Integer) As Date
        Dim tuan_hien_tai As Integer = 1
        Dim tuan As Integer = DatePart(DateInterval.WeekOfYear, mTu_ngay)
        Dim pre_date, cur_date As Date
        pre_date = mTu_ngay
        cur_date = pre_date.AddDays(1.0)

        While cur_date <= mDen_ngay
            If tuan_hien_tai = TuanThu Then
                Return pre_date
            Else

                If tuan <> DatePart(DateInterval.WeekOfYear, cur_date) And cur_date.DayOfWeek = DayOfWeek.Sunday Then
                    cur_date = cur_date.AddDays(1.0)
                    pre_date = cur_date
                    tuan = DatePart(DateInterval.WeekOfYear, cur_date)
                    tuan_hien_tai = tuan_hien_tai + 1
                End If
            End If
            cur_date = cur_date.AddDays(1.0)
        End While
        Return pre_date
    End Function


    ''' <summary>
    ''' Moves the date forward to the weekday chosen by EnumNConst.Thu_ket_thuc: THU_BAY gives
    ''' Friday, CHU_NHAT gives Saturday and THU_SAU gives Sunday. A date already on that day is
    ''' returned as is, and any other setting returns the date unchanged.
    ''' </summary>
    Public Function Lay_NgayCuoiTuan(ByVal Ngay_thang As Date) As Date
        Select Case EnumNConst.Thu_ket_thuc
            Case EnumNConst.eTHU.THU_BAY
                While Ngay_thang.DayOfWeek <> DayOfWeek.Friday
                    Ngay_thang = Ngay_thang.AddDays(1)
                End While
            Case EnumNConst.eTHU.CHU_NHAT
                While Ngay_thang.DayOfWeek <> DayOfWeek.Saturday
                    Ngay_thang = Ngay_thang.AddDays(1)
                End While
            Case EnumNConst.eTHU.THU_SAU
                While Ngay_thang.DayOfWeek <> DayOfWeek.Sunday
                    Ngay_thang = Ngay_thang.AddDays(1)
                End While
        End Select

        Return Ngay_thang

    End Function

    Private Sub cmbID_nganh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_nganh.SelectedIndexChanged
    End Sub

#End Region
    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtSearch.TextChanged
        Try
            If txtSearch.Text.Trim().Length > 0 Then
                Dim dt As DataTable = CType(fg.DataSource, DataTable)
                Dim dtView As DataView = dt.DefaultView
                dtView.RowFilter = "Ten_hoc_phan LIKE '" + txtSearch.Text.Trim() + "%' OR Ky_hieu LIKE '" + txtSearch.Text.Trim() + "%' "
                Dim tableTenMonTc As DataTable = dtView.ToTable(True, "Ten_hoc_phan")
                Dim tableKyHieuMonTC As DataTable = dtView.ToTable(True, "Ky_hieu")
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Filters by prefix on Ten_mon or Ky_hieu, with quotes doubled so the typed text stays inside
    ''' the filter literal. It replaces the view's current filter, so the combo and managing-faculty
    ''' filters are dropped. An empty box gives LIKE '%', which keeps every row where either field
    ''' is not null.
    ''' </summary>
    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        Try
            Dim dv As DataView = CType(fg.DataSource, DataView)
            Dim tuKhoa As String = txtSearch.Text.Trim().Replace("'", "''")
            dv.RowFilter = "Ten_mon LIKE '" + tuKhoa + "%' OR Ky_hieu LIKE '" + tuKhoa + "%' "
            fg.DataSource = dv
        Catch ex As Exception

        End Try
    End Sub
#Region "Xep lich hoc"
    ''' <summary>
    ''' The dialog receives plan as is, which is Nothing if no term is open. Any error is swallowed.
    ''' </summary>
    Private Sub tbnXepLichHoc_Click(sender As System.Object, e As System.EventArgs) Handles tbnXepLichHoc.Click
        Try
            Dim xepLichHoc As New lorlaVia_XepThoiKhoaBieu(plan)
            xepLichHoc.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "Tao su kien"
    ''' <summary>
    ''' For each visible class, turns So_tiet_tuan into events in PLAN_SuKiensTinChi_TC. Events the
    ''' class already has are adjusted first, then new ones are inserted through plan for whatever
    ''' periods remain.
    ''' </summary>
    Private Sub btnTaoSK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTaoSK.Click
        ' The whole run sits in one Try. The first row that fails, such as on a database error,
        ' stops the run with the error shown, and events already written stay in the database.
        Try
            Dim dv As DataView = CType(fg.DataSource, DataView)
            Dim dt As DataTable = dv.ToTable()
            Dim sSQL As String = ""
            Dim dmBLL As New DanhMuc_Bussines()
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim idLopTC As Integer = CInt(dt.Rows(i)("ID_lop_tc"))
                ' A blank So_tiet_tuan counts as 0.
                Dim soTiet_tuan As Integer = If(dt.Rows(i)("So_tiet_tuan").ToString.Trim <> "", CInt(dt.Rows(i)("So_tiet_tuan")), 0)
                Dim soSK As Integer = 0
                ' Events per week: 1 to 3 periods give 1, 4 to 6 give 2, and 7 or 8 give 3. Any
                ' other value, including a blank, 0 or 9 and up, gives 0, and the class is skipped.
                Select Case soTiet_tuan
                    Case 1, 2, 3
                        soSK = 1
                    Case 4, 5, 6
                        soSK = 2
                    Case 7, 8
                        soSK = 3
                End Select
                sSQL = "SELECT ID, So_tiet FROM PLAN_SuKiensTinChi_TC WHERE ID_lop_tc=" & idLopTC
                Dim dtsk As DataTable = dmBLL.LoadDanhMuc(sSQL)
                Dim passloop As Boolean = False
                ' The loop runs soSK times. When the class already has events, the first pass only
                ' adjusts them and leaves through Continue For, so new events are added only in
                ' later passes and only while soTiet_tuan is still above 0.
                For rowLoop As Integer = 0 To soSK - 1
                    If soTiet_tuan > 0 Then
                        If Not passloop Then
                            ' Adjusts the existing events. The UPDATEs match ID_lop_tc, so each
                            ' one changes every event of the class, not just row j. Once
                            ' soTiet_tuan reaches 0, later rows are deleted by ID. With 2 periods
                            ' and events of 3 and 2, the first sets all events to 2 and uses up
                            ' the count, and the second is deleted. An event whose So_tiet is at
                            ' most soTiet_tuan, outside the two special cases, changes nothing.
                            For j As Integer = 0 To dtsk.Rows.Count - 1
                                If soTiet_tuan = 0 Then
                                    sSQL = "DELETE PLAN_SuKiensTinChi_TC WHERE ID= " & dtsk.Rows(j)("ID")
                                    dmBLL.Execute(sSQL)
                                Else
                                    If soTiet_tuan >= dtsk.Rows(j)("So_tiet") Then
                                        ' Three periods over an event of 2 widen all events to 3
                                        ' and use up the count. Four periods over an event of 3
                                        ' narrow all events to 2 and leave 2 periods for a new
                                        ' event.
                                        If soTiet_tuan = 3 And dtsk.Rows(j)("So_tiet") = 2 Then
                                            sSQL = "UPDATE PLAN_SuKiensTinChi_TC SET So_tiet=" & soTiet_tuan & " WHERE ID_lop_tc= " & idLopTC
                                            dmBLL.Execute(sSQL)
                                            soTiet_tuan = 0
                                        ElseIf soTiet_tuan = 4 And dtsk.Rows(j)("So_tiet") = 3 Then
                                            sSQL = "UPDATE PLAN_SuKiensTinChi_TC SET So_tiet=" & 2 & " WHERE ID_lop_tc= " & idLopTC
                                            dmBLL.Execute(sSQL)
                                            soTiet_tuan = soTiet_tuan - 2
                                        End If
                                    Else

                                        sSQL = "UPDATE PLAN_SuKiensTinChi_TC SET So_tiet=" & soTiet_tuan & " WHERE ID_lop_tc= " & idLopTC
                                        dmBLL.Execute(sSQL)
                                        soTiet_tuan = 0
                                    End If
                                End If
                            Next
                            ' passloop is set only when the class already had events. With none,
                            ' the first pass goes straight on to create an event.
                            If dtsk.Rows.Count > 0 Then
                                passloop = True
                                Continue For
                            End If
                        End If

                        ' New events are split into blocks: 7 gives 3, 2, 2; 8 gives 3, 2, 3; 6
                        ' gives 3, 3; 5 gives 2, 3; and 4 gives 2, 2. Each block is subtracted
                        ' from soTiet_tuan, which sizes the next pass.
                        Dim sk As New ESSSu_kien()
                        sk.ID_lop_tc = dt.Rows(i)("ID_lop_tc")
                        If dt.Rows(i)("ID_phong").ToString.Trim <> "" Then
                            sk.ID_phong = dt.Rows(i)("ID_phong")
                        Else
                            sk.ID_phong = 0
                        End If
                        If dt.Rows(i)("ID_cb").ToString.Trim <> "" Then
                            sk.ID_cb = dt.Rows(i)("ID_cb")
                        Else
                            sk.ID_cb = 0
                        End If

                        ' Each event is inserted with Thu and Tiet at -1, Loai_tiet 0 and
                        ' Da_xep_lich True. A blank room or lecturer becomes 0.
                        sk.Thu = -1
                        sk.Tiet = -1
                        If dt.Rows(i)("So_tiet_tuan").ToString.Trim <> "" Then
                            If soTiet_tuan = 1 Or soTiet_tuan = 2 Or soTiet_tuan = 3 Then
                                sk.So_tiet = soTiet_tuan
                                soTiet_tuan = 0
                            ElseIf soTiet_tuan = 8 Or soTiet_tuan = 7 Or soTiet_tuan = 6 Then
                                sk.So_tiet = 3
                                soTiet_tuan = soTiet_tuan - 3
                            ElseIf soTiet_tuan = 5 Or soTiet_tuan = 4 Then
                                sk.So_tiet = 2
                                soTiet_tuan = soTiet_tuan - 2
                            End If
                        Else
                            sk.So_tiet = 0
                        End If
                        sk.Loai_tiet = 0
                        sk.Da_xep_lich = True
                        ' A blank date falls back to a fixed date string, which is converted under
                        ' the current culture.
                        If dt.Rows(i)("Tu_ngay").ToString.Trim <> "" Then
                            sk.Tu_ngay = dt.Rows(i)("Tu_ngay")
                        Else
                            sk.Tu_ngay = "1/1/2011"
                        End If
                        If dt.Rows(i)("Den_ngay").ToString.Trim <> "" Then
                            sk.Den_ngay = dt.Rows(i)("Den_ngay")
                        Else
                            sk.Den_ngay = "1/1/2011"
                        End If
                        plan.SuKiensTinChi_InsertDB_NienChe(sk)
                    End If
                Next

            Next
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
#End Region
#Region "Load ComboBox"
    ''' <summary>
    ''' Fills the managing-faculty combo from dmKhoa, sorted by name. It runs before Loader is set,
    ''' so the fill does not trigger Reload.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Dim objbll As New DanhMuc_Bussines()
            Dim objDM As New DataTable()
            Dim sSQL As String = "SELECT ID_khoa,Ten_khoa FROM dmKhoa ORDER BY Ten_khoa"
            objDM = objbll.LoadDanhMuc(sSQL)
            FillCombo(cmbID_Khoa_quan_ly, objDM)
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Runs plan.Tu_dong on the whole plan, then Reload replaces plan with a fresh instance.
    ''' Errors, including a missing plan, are swallowed without a message.
    ''' </summary>
    Private Sub XếpThờiKhóaBiểuLớpTínChỉTựĐộngToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles XếpThờiKhóaBiểuLớpTínChỉTựĐộngToolStripMenuItem.Click
        Try
            plan.Tu_dong()
            Reload()
            Thongbao("Xếp tự động hoàn thành", MsgBoxStyle.Information)
        Catch ex As Exception

        End Try
    End Sub

#Region " Thay doi combobox khoa quan ly  "
    ''' <summary>
    ''' Any change of managing faculty reloads from the database and drops unsaved changes. The
    ''' ID_khoa_quan_ly filter then takes over whenever the combo-filtered view still has rows.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbID_Khoa_quan_ly.SelectedIndexChanged
        Try
            If Not Loader Then Exit Sub
            Call Reload()
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "Chinh sua luoi"
    ''' <summary>
    ''' Digit entry applies only to columns 25 and 26. A first digit in a newly selected cell
    ''' replaces its value, and further digits are appended, so typing 1 then 2 gives 1 and then 12.
    ''' Any non-digit key stops tracking, so the next digit starts over. A value too large for
    ''' Integer throws and is ignored.
    ''' </summary>
    Private Sub fg_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles fg.KeyPress
        Try
            Dim r As Integer = fg.RowSel
            Dim c As Integer = fg.ColSel
            If fg.ColSel = 25 Or fg.ColSel = 26 Then
                If Char.IsNumber(e.KeyChar) Then
                    If c <> _selectedCol Or r <> _selectedRow Then
                        fg.SetData(r, c, Integer.Parse(e.KeyChar.ToString))
                    Else
                        Dim dataPresent As String = fg.GetData(r, c)
                        dataPresent = dataPresent & e.KeyChar.ToString
                        fg.SetData(r, c, Integer.Parse(dataPresent))
                    End If
                Else
                    _selectedCol = -1
                    _selectedRow = -1
                    Exit Sub
                End If
                _selectedCol = c
                _selectedRow = r
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "Chuan hoa"
    ''' <summary>
    ''' Covers each credit class whose subject is in the term's registration scope. From the
    ''' subject's first scope row, it lists the STU_LOP classes with ID_he 1, also filtered by
    ''' ID_khoa and by Khoa_hoc when each is above 0. That list and the Khoa_hoc_Ma_khoa symbol are
    ''' written to every class of the subject. Errors are swallowed.
    ''' </summary>
    Private Sub ChuẩnHóaNhómNgànhLớpTCToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ChuẩnHóaNhómNgànhLớpTCToolStripMenuItem.Click
        Try
            Dim sSQL As String = "SELECT ID_lop_tc,ID_mon_tc FROM PLAN_LopTInCHi_TC WHERE ID_mon_tc IN (SELECT a.ID_mon_tc FROM Plan_PhamViDangKy_TC a INNER JOIN PLAN_MonTinChi_TC b ON a.ID_mon_tc=b.ID_mon_tc WHERE Ky_dang_ky=" & mKy_dang_ky & ")"
            Dim objBLL As New DanhMuc_Bussines()
            Dim dtLop As DataTable = objBLL.LoadDanhMuc(sSQL)
            For i As Integer = 0 To dtLop.Rows.Count - 1
                sSQL = "SELECT a.*,convert(nvarchar(5),Khoa_hoc) + '_' + Ma_khoa AS Ky_hieu FROM Plan_PhamViDangKy_TC a INNER JOIN PLAN_MonTinChi_TC b ON a.ID_mon_tc=b.ID_mon_tc INNER JOIN dmKhoa c ON a.ID_khoa=c.ID_khoa WHERE Ky_dang_ky=" & mKy_dang_ky & " AND a.ID_mon_tc=" & dtLop.Rows(i)("ID_mon_tc")

                Dim ptv_chuyennganh_khoahoc As DataTable = objBLL.LoadDanhMuc(sSQL)
                sSQL = "SELECT ID_lop FROM STU_LOP WHERE ID_he=1"
                If ptv_chuyennganh_khoahoc.Rows.Count > 0 Then
                    If ptv_chuyennganh_khoahoc.Rows(0)("ID_khoa") > 0 Then
                        sSQL = sSQL & " AND ID_khoa=" & ptv_chuyennganh_khoahoc.Rows(0)("ID_khoa")
                    End If
                    If ptv_chuyennganh_khoahoc.Rows(0)("Khoa_hoc") > 0 Then
                        sSQL = sSQL & " AND Khoa_hoc=" & ptv_chuyennganh_khoahoc.Rows(0)("Khoa_hoc")
                    End If
                    Dim dtNhomDK As DataTable = objBLL.LoadDanhMuc(sSQL)
                    ' The list starts with "0", so it is never empty: classes 12 and 15 give
                    ' "0,12,15".
                    Dim lop As String = "0"
                    For j As Integer = 0 To dtNhomDK.Rows.Count - 1
                        lop = lop & "," & dtNhomDK.Rows(j)("ID_lop")
                    Next
                    Dim kyHieu As String = ptv_chuyennganh_khoahoc.Rows(0)("Ky_hieu").ToString.Replace("'", "''")
                    ' The WHERE matches ID_mon_tc, so a subject with several classes gets the same
                    ' update once for each class.
                    sSQL = "UPDATE PLAN_LOPTINCHI_TC SET Nhom_dang_ky='" & lop & "',Nhom_nganh='" & kyHieu & "',Nhom_chuyen_nganh='" & kyHieu & "' WHERE ID_mon_tc=" & dtLop.Rows(i)("ID_mon_tc")
                    objBLL.Execute(sSQL)

                End If

            Next

        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Tao nhom"
    ''' <summary>
    ''' Covers each class of the term whose ID_dts is not "0". It builds Nhom_nganh from the
    ''' programmes listed in ID_dts as Khoa_hoc-Ma_chuyen_nganh pairs joined by ", ", such as
    ''' "15-AB, 16-CD", and leaves Nhom_nganh unchanged when no pair is found. ID_dts is pasted into
    ''' IN (...) as is, so it must be a comma-separated list of numbers. There is no Try here, so a
    ''' failing query leaves the handler with the exception.
    ''' </summary>
    Private Sub cmdTaoNhom_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdTaoNhom.Click
        Dim sSQL As String = "SELECT ID_lop_tc,ID_dts FROM PLAN_LopTinChi_TC a INNER JOIN PLAN_MonTinChi_TC b ON a.ID_mon_tc=b.ID_mon_tc WHERE Ky_dang_ky=" & mKy_dang_ky
        Dim bll As New DanhMuc_Bussines()
        Dim dtFill As DataView = bll.LoadDanhMuc(sSQL).DefaultView
        For i As Integer = 0 To dtFill.Count - 1
            If dtFill(i)("ID_dts").ToString <> "0" Then
                sSQL = "SELECT Ma_chuyen_nganh,Khoa_hoc FROM dmChuyenNganh a INNER JOIN PLAN_ChuongTrinhDaoTao b ON a.ID_chuyen_nganh=b.ID_chuyen_nganh WHERE ID_dt in (" & dtFill(i)("ID_dts") & ")"
                Dim svdtsCguar As DataTable = bll.LoadDanhMuc(sSQL)
                Dim strChuyenNganh As String = ""
                For j As Integer = 0 To svdtsCguar.Rows.Count - 1
                    If strChuyenNganh.Trim <> "" Then
                        strChuyenNganh = strChuyenNganh & ", " & svdtsCguar.Rows(j)("Khoa_hoc").ToString & "-" & svdtsCguar.Rows(j)("Ma_chuyen_nganh").ToString
                    Else
                        strChuyenNganh = svdtsCguar.Rows(j)("Khoa_hoc").ToString & "-" & svdtsCguar.Rows(j)("Ma_chuyen_nganh").ToString
                    End If
                Next
                If strChuyenNganh.Trim <> "" Then
                    sSQL = "UPDATE PLAN_LopTinChi_TC SET Nhom_nganh='" & strChuyenNganh.Replace("'", "''") & "' WHERE ID_lop_tc=" & dtFill(i)("ID_lop_tc")
                    bll.Execute(sSQL)
                End If
            End If
        Next


    End Sub
#End Region
End Class
