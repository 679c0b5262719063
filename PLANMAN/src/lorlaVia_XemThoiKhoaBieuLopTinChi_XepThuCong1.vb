' Shows the timetable of credit classes in a C1FlexGrid, built from reports that the scheduling
' business object returns. The constructor picks the scope: one class code, a DataView of subjects
' that also fills the combo box, or everything. Load and the combo's SelectedIndexChanged handler
' use the same three-way choice, and both hand the resulting DataTable to show_lop. show_lop binds
' the table, writes the three header rows and three fixed columns, then applies sizes, cell styles
' and merging in turn. The loader flag stays False until Load finishes, so combo events raised
' while the combo is being filled do nothing.
Imports ESS.Bussines
Public Class lorlaVia_XemThoiKhoaBieuLopTinChi_XepThuCong1
    Private _plan As Scheduling_TC_Bussines
    Dim mdvMon As DataView = Nothing
    Dim mKy_hieu_lop_tc As String = ""
#Region "Load Data"
    ''' <summary>
    ''' Set to True only at the end of Load; if Load throws, later combo changes never refresh the
    ''' grid.
    ''' </summary>
    Private loader As Boolean = False
    Public Changed As Boolean = False
    Public Sub New(ByRef plan As Scheduling_TC_Bussines, Optional ByVal dv As DataView = Nothing, Optional ByVal _Ky_hieu_lop_tc As String = "")
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        _plan = plan
        mdvMon = dv
        mKy_hieu_lop_tc = _Ky_hieu_lop_tc
    End Sub
    Private Sub lorlaVia_Lich_gv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Flexgrid_setup(fgLopTinChi)
            Format_fix_region(fgLopTinChi)

            ' A non-empty class code takes priority over the DataView, and the combo is hidden
            ' because there is nothing to choose.
            If mKy_hieu_lop_tc.Length > 0 Then
                show_lop(_plan.Baocao_TKB_Lop_TinChi(mKy_hieu_lop_tc))
                cmbMonTinChi.Visible = False
            ElseIf Not mdvMon Is Nothing Then
                ' The value member is the class code, which the SelectedIndexChanged handler later
                ' passes back to the report.
                FillCombo(cmbMonTinChi.ComboBox, mdvMon, "Ky_hieu_lop_tc", "Ten_mon")
                show_lop(_plan.Baocao_TKB_Lop_TinChi(mdvMon))
            Else
                show_lop(_plan.Baocao_TKB_Lop_TinChi())
            End If

            loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region
    Private Sub lorlaVia_Lich_gv_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Drawn from the form's current size on each Paint, so the gradient matches the form after
        ' a resize.
        Dim brBgColor As Brush = New System.Drawing.Drawing2D.LinearGradientBrush( _
                                           New Rectangle(0, 0, Width, Height), _
                                           gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(brBgColor, 0, 0, Width, Height)
        brBgColor.Dispose()
    End Sub
    Private Sub show_lop(ByVal dt As DataTable)

        ' Three fixed rows hold the day, the shift and the period number. Three fixed columns hold
        ' the code, a blank and the class name.
        fgLopTinChi.Rows.Fixed = 3
        fgLopTinChi.Cols.Fixed = 3
        fgLopTinChi.DataSource = dt.DefaultView

        fgLopTinChi.Cols("STT").Visible = False
        fgLopTinChi.Cols("Ten_lop_tc").Visible = False
        fgLopTinChi.Cols("Ten_mon").Visible = False
        fgLopTinChi.Cols("Ky_hieu").Visible = False

        ' Grid row r shows view row r - 3, because the bound rows start below the three header
        ' rows.
        For row As Integer = fgLopTinChi.Rows.Fixed To fgLopTinChi.Rows.Count - 1
            fgLopTinChi(row, 0) = dt.DefaultView(row - fgLopTinChi.Rows.Fixed)("Ky_hieu").ToString
            fgLopTinChi(row, 1) = ""
            fgLopTinChi(row, 2) = dt.DefaultView(row - fgLopTinChi.Rows.Fixed)("Ten_lop_tc").ToString
        Next

        ' Data columns from index 4 are named "day.shift", and each sits at grid column col + 3.
        ' For example, data column 4 named "2.0" goes to grid column 7 and shows Get_Thu(2),
        ' Get_Ca_TheoTinChi(0) and 1.
        For col As Integer = 4 To dt.Columns.Count - 1
            Dim Nam_hoc As String() = dt.Columns(col).ColumnName.Split(".")
            fgLopTinChi(0, fgLopTinChi.Cols.Fixed + col) = Get_Thu(CInt(Nam_hoc(0)))
            fgLopTinChi(1, fgLopTinChi.Cols.Fixed + col) = Get_Ca_TheoTinChi(CInt(Nam_hoc(1)))
            fgLopTinChi(2, fgLopTinChi.Cols.Fixed + col) = CInt(Nam_hoc(1)) + 1
        Next

        ' The same caption is written in all three header rows so that merging joins them into one
        ' tall cell.
        fgLopTinChi(0, 0) = "Ký hiệu"
        fgLopTinChi(1, 0) = "Ký hiệu"
        fgLopTinChi(2, 0) = "Ký hiệu"

        fgLopTinChi(0, 1) = "Tên học phần"
        fgLopTinChi(1, 1) = "Tên học phần"
        fgLopTinChi(2, 1) = "Tên học phần"

        fgLopTinChi(0, 2) = "Tên Lớp"
        fgLopTinChi(1, 2) = "Tên Lớp"
        fgLopTinChi(2, 2) = "Tên Lớp"

        Set_WidHei(fgLopTinChi)
        Set_Style(fgLopTinChi)
        Allow_merge(fgLopTinChi)

    End Sub
    Private Sub Set_Style(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        For row As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
            For col As Integer = fg.Cols.Fixed + 2 To fg.Cols.Count - 1
                ' The style comes from the cell's last character. A trailing carriage return is
                ' removed and marks a locked cell with a lock image. A trailing line feed selects
                ' the ThucHanh style, and anything else selects the LyThuyet style.
                If fg(row, col) Is DBNull.Value Then
                    fg.SetCellStyle(row, col, fg.Styles("Normal_Style"))
                Else
                    Dim MH As String = fg(row, col).ToString
                    If MH(MH.Length - 1) = vbCr Then
                        fg(row, col) = MH.TrimEnd(vbCr)
                        fg.SetCellStyle(row, col, fg.Styles("ReadOnly_Style"))
                        fg.SetCellImage(row, col, picLock.Image)
                    ElseIf MH(MH.Length - 1) = vbLf Then
                        fg.SetCellStyle(row, col, fg.Styles("ThucHanh_Style"))
                    Else
                        fg.SetCellStyle(row, col, fg.Styles("LyThuyet_Style"))
                    End If
                End If
            Next
        Next
    End Sub
    Private Sub Set_WidHei(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Try
            Dim colW As Integer = 25
            Dim rowH As Integer = 40
            For row As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                fg.Rows(row).Height = rowH
            Next

            For col As Integer = fg.Cols.Fixed To fg.Cols.Count - 1
                fg.Cols(col).Width = colW
            Next

            ' Columns 0 and 1 get zero width, so only the class name shows in the fixed area.
            fg.Cols(0).Width = 0
            fg.Cols(1).Width = 0
            fg.Cols(2).Width = 130
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Allow_merge(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        fg.Cols(0).AllowMerging = True
        fg.Cols(1).AllowMerging = True
        fg.Cols(2).AllowMerging = True
        fg.Cols(3).AllowMerging = True
        ' Row merging is enabled on every row, including the data rows.
        For index As Integer = 0 To fgLopTinChi.Rows.Count - 1
            fg.Rows(index).AllowMerging = True
        Next

        fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Rows(1).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Rows(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Cols(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
        fg.Cols(1).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
        fg.Cols(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
    End Sub
    Private Sub cmbMonTinChi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbMonTinChi.KeyDown
        ' Clearing the selection raises SelectedIndexChanged, which redraws the grid.
        cmbMonTinChi.ComboBox.SelectedIndex = -1
        cmbMonTinChi.ComboBox.SelectedIndex = -1
    End Sub

    Private Sub cmbMonTinChi_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMonTinChi.SelectedIndexChanged
        If loader = False Then Exit Sub
        If mKy_hieu_lop_tc.Length > 0 Then
            show_lop(_plan.Baocao_TKB_Lop_TinChi(mKy_hieu_lop_tc))
            cmbMonTinChi.Visible = False
        ElseIf Not mdvMon Is Nothing Then

            ' An empty combo text falls back to the whole DataView. Otherwise only the selected
            ' class code is shown.
            If Not cmbMonTinChi.ComboBox.Text = "" Then
                show_lop(_plan.Baocao_TKB_Lop_TinChi(cmbMonTinChi.ComboBox.SelectedValue))
            Else
                show_lop(_plan.Baocao_TKB_Lop_TinChi(mdvMon))
            End If
        Else
            show_lop(_plan.Baocao_TKB_Lop_TinChi())
        End If
    End Sub
End Class
