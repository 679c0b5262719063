' Shows a room timetable in a C1FlexGrid. On load it fills the building combo, prepares the grid
' and shows the room table from the scheduling object passed to the constructor. Choosing a
' building or a room creates a new scheduling object for the stored registration period and
' reloads the grid with that building's or room's table. show_phong binds a table, builds the
' three header rows from the column names, then sizes, colours and merges the cells. The Loader
' flag keeps the combo handlers from reloading the grid until loading has finished.
Imports System.Data
Imports System.Data.SqlClient
Imports ESS.Bussines.DanhMuc_Bussines
Imports System.Drawing.Drawing2D

Public Class lorlaVia_XemThoiKhoaBieuPhongHoc

    Private _plan As ESS.Bussines.Scheduling_TC_Bussines
    Private clsPhong As New ESS.Bussines.PhongHoc_Bussines
    ''' <summary>
    ''' Becomes True only at the end of a successful Load, so combo changes made while filling the
    ''' form do not trigger reloads.
    ''' </summary>
    Private Loader As Boolean = False
    Public Changed As Boolean = False

    ''' <summary>
    ''' Registration period from the constructor (0 when omitted), reused each time a filter builds
    ''' a new scheduling object.
    ''' </summary>
    Private mKy_dang_ky As Integer = 0
    Sub New(ByRef plan As ESS.Bussines.Scheduling_TC_Bussines, Optional Ky_dang_ky As Integer = 0)
        MyBase.New()
        Me.InitializeComponent()
        _plan = plan
        mKy_dang_ky = Ky_dang_ky

    End Sub

    Private Sub lorlaVia_Lich_gv_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Fill_Combobox()
            Flexgrid_setup(fgPhong)
            Format_fix_region(fgPhong)
            ' The grid is set up before any data is bound, so show_phong works on the prepared
            ' grid.
            show_phong(_plan.Baocao_TKB_phong)

            ' If any earlier step throws, Loader stays False and both combo handlers do nothing.
            Loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub Fill_Combobox()
        Dim mdm As New ESS.Bussines.DanhMuc_Bussines
        Dim dt As DataTable
        ' Buildings come from dmToaNha, using the ID_nha and Ten_nha columns.
        dt = mdm.DanhMuc_Load("dmToaNha", "ID_nha", "Ten_nha")
        FillCombo(cmbToaNha.ComboBox, dt)
    End Sub

    Private Sub lorlaVia_Lich_gv_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' A vertical (90 degree) gradient from gBgColor1 to gBgColor2 covers the whole form, and
        ' the brush is disposed after each paint.
        Dim brush As Brush = New LinearGradientBrush(New Rectangle(0, 0, Width, Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(brush, 0, 0, Width, Height)
        brush.Dispose()

    End Sub

    Private Sub show_phong(dt As DataTable)
        '--- flexgrid setup
        fgPhong.Rows.Fixed = 3
        ' Three fixed header rows (day, session, period number) and one fixed column that holds
        ' the room name.
        fgPhong.Cols.Fixed = 1
        fgPhong.DataSource = dt

        ' STT and Ten_phong stay bound but hidden, because the room name is copied into fixed
        ' column 0 below.
        fgPhong.Cols("STT").Visible = False
        fgPhong.Cols("Ten_phong").Visible = False
        '----- set tên phòng lên trên
        For i As Integer = fgPhong.Rows.Fixed To fgPhong.Rows.Count - 1
            ' Data rows start after the three header rows, so grid row 3 reads data row 0.
            fgPhong(i, 0) = dt.Rows(i - fgPhong.Rows.Fixed)("Ten_phong").ToString()
        Next
        '-------------------------------------------
        Dim tmp() As String
        ' Columns from index 2 are named "day.period", and a bound data column i appears at grid
        ' column i + 1. For example, "2.0" shows Get_Thu(2) in row 0, Get_Ca(0) in row 1 and 1 in
        ' row 2.
        For i As Integer = 2 To dt.Columns.Count - 1
            tmp = dt.Columns(i).ColumnName.Split(".")
            fgPhong(0, fgPhong.Cols.Fixed + i) = Get_Thu(CInt(tmp(0)))
            fgPhong(1, fgPhong.Cols.Fixed + i) = Get_Ca(CInt(tmp(1)))
            fgPhong(2, fgPhong.Cols.Fixed + i) = CInt(tmp(1)) + 1
        Next
        ''------ trộn tiêu đề cột và hàng
        fgPhong(0, 0) = "Phòng"
        fgPhong(1, 0) = "Phòng"
        fgPhong(2, 0) = "Phòng"
        Set_WidHei(fgPhong)
        Set_Style(fgPhong)
        Allow_merge(fgPhong)
    End Sub
    'Sub set kiểu màu thông tin cho lịch của phòng
    Private Sub Set_Style(fg As C1.Win.C1FlexGrid.C1FlexGrid)
        ' Columns start at Cols.Fixed + 2 to skip the hidden STT and Ten_phong columns.
        For f_r As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
            For f_c As Integer = fg.Cols.Fixed + 2 To fg.Cols.Count - 1
                If fg(f_r, f_c) Is DBNull.Value Then
                    fg.SetCellStyle(f_r, f_c, fg.Styles("Normal_Style"))
                Else
                    Dim txt As String = fg(f_r, f_c).ToString
                    ' The cell's last character sets its style: CR is stripped and the cell is
                    ' shown read-only with the lock image, LF means ThucHanh_Style, any other
                    ' character means LyThuyet_Style, and an empty cell gets Normal_Style.
                    If txt(txt.Length - 1) = vbCr Then
                        fg(f_r, f_c) = txt.TrimEnd(vbCr)
                        fg.SetCellStyle(f_r, f_c, fg.Styles("ReadOnly_Style"))
                        Call fg.SetCellImage(f_r, f_c, Me.picLock.Image) ' truong hop da tinh toan xong
                    ElseIf txt(txt.Length - 1) = ControlChars.Lf Then
                        fg.SetCellStyle(f_r, f_c, fg.Styles("ThucHanh_Style"))
                    Else
                        fg.SetCellStyle(f_r, f_c, fg.Styles("LyThuyet_Style"))
                    End If
                End If
            Next
        Next
    End Sub
    'FORMAT CHO TƯNG Ô CỦA EXCEL CÓ WIDTH 25 HEIGHT 40
    Private Sub Set_WidHei(fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Try
            ' Every non-fixed row is 40 high and every non-fixed column is 25 wide, and the room
            ' column is then widened to 120.
            Dim printWidth As Integer = 25
            Dim printHeight As Integer = 40
            For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                fg.Rows(i).Height = printHeight
            Next
            For i As Integer = fg.Cols.Fixed To fg.Cols.Count - 1
                fg.Cols(i).Width = printWidth
            Next
            fg.Cols(0).Width = 120
        Catch ex As Exception
        End Try
    End Sub
    'Sub cho phép trộn các ô theo hàng và cột
    Private Sub Allow_merge(fg As C1.Win.C1FlexGrid.C1FlexGrid)
        ' Rows and the first two columns allow merging, so repeated header labels such as the
        ' three "Phòng" cells can merge.
        fg.Cols(0).AllowMerging = True
        fg.Cols(1).AllowMerging = True
        For i As Integer = 0 To fgPhong.Rows.Count - 1
            fg.Rows(i).AllowMerging = True
        Next

        fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Rows(1).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Rows(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Cols(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter

    End Sub
    Private Sub cmbToaNha_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbToaNha.SelectedIndexChanged
        If Loader = False Then Exit Sub
        ' The room list is refilled for the selected building on every change.
        FillCombo(cmbPhong.ComboBox, clsPhong.DanhSachPhanPhongHoc(cmbToaNha.ComboBox.SelectedValue, 0))
        If Not cmbToaNha.ComboBox.Text = "" Then
            ' Replaces the scheduling object passed in, so later fallbacks use this new one.
            _plan = New ESS.Bussines.Scheduling_TC_Bussines(mKy_dang_ky)
            show_phong(_plan.Baocao_TKB_Nha(cmbToaNha.ComboBox.SelectedValue))
        Else
            show_phong(_plan.Baocao_TKB_phong)
        End If
    End Sub

    Private Sub cmbPhong_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPhong.SelectedIndexChanged
        If Loader = False Then Exit Sub
        ' An empty room selection leaves the grid as it is.
        If Not cmbPhong.ComboBox.Text = "" Then
            _plan = New ESS.Bussines.Scheduling_TC_Bussines(mKy_dang_ky)
            show_phong(_plan.Baocao_TKB_TheoPhong(cmbPhong.ComboBox.SelectedValue))
        End If
    End Sub

    Private Sub lorlaVia_ThoiKhoaBieuPhongHoc_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    Private Sub cmbToaNha_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbToaNha.KeyDown
        If e.KeyCode <> Keys.Delete Then Exit Sub
        ' Setting -1 raises SelectedIndexChanged, whose handler then shows the room table without
        ' a building filter.
        Me.cmbToaNha.ComboBox.SelectedIndex = -1
        Me.cmbToaNha.ComboBox.SelectedIndex = -1
    End Sub

    Private Sub cmbPhong_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbPhong.KeyDown
        If e.KeyCode <> Keys.Delete Then Exit Sub
        Me.cmbPhong.ComboBox.SelectedIndex = -1
        Me.cmbPhong.ComboBox.SelectedIndex = -1

        ' After the room is cleared, the building handler runs again to restore the building-wide
        ' or full timetable.
        Call cmbToaNha_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub cmdExport_Click(sender As Object, e As EventArgs) Handles cmdExport.Click
        Cursor = Cursors.WaitCursor

        Try
            ' A null DataSource means no timetable has been bound yet.
            If Not Me.fgPhong.DataSource Is Nothing Then
                Dim clsEx As New ESSUtility.ExportCommon
                Dim dname As String = ""
                Call clsEx.ExportFromC1flexgridToExcel(fgPhong, Nothing, 1, 1, False, "Arial", 8)
            Else
                Thongbao("Bạn phải mở kế hoạch trước khi xuất ra Excel", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        ' Runs on both branches because exceptions are caught above, so the cursor is always
        ' restored.
        Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click1(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class
