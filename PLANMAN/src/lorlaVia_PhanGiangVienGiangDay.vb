' Lets the user assign up to three lecturers to each credit class by dragging names from a
' lecturer grid (fgGiaoVien) onto the class grid (fgLop), and remove them with the Delete key. The
' class rows come from the DataTable handed to ShowDialog, and the lecturer list is loaded from
' PLAN_GiaoVien through clsDM. Every assignment or removal changes the bound grid cells and also
' runs an UPDATE on PLAN_LOPTINCHI_TC for that ID_LOP_TC. Edits are allowed only on rows whose
' ID_khoa_quan_ly matches the user's ID_khoa, or for any row when the user's ID_khoa is 1. The
' faculty combo chooses both lists, and cmbID_khoa_khac can point the lecturer list at another
' faculty.
Imports ESS.Bussines

Public Class lorlaVia_PhanGiangVienGiangDay
    ''' <summary>
    ''' Stays False until Load has finished, so cmbID_khoa selection changes made while the form is
    ''' being built do not reload the grids.
    ''' </summary>
    Dim Loader As Boolean = False
    Dim mSave As Boolean = False
    ''' <summary>
    ''' Cell pressed in fgGiaoVien, saved by MouseDown and compared in MouseMove to decide whether
    ''' the pointer has left that cell and a drag should start.
    ''' </summary>
    Dim dndMouseDownRow As Integer
    Dim dndMouseDownCol As Integer
    ''' <summary>
    ''' Lecturer carried by the current drag: MouseMove fills these and fgLop_DragDrop reads them,
    ''' rather than the string placed in the drag data.
    ''' </summary>
    Dim ID_cb As String = ""
    Dim Ho_ten As String = ""
    Dim ID_cb2 As Integer = 0
    Dim Ho_ten2 As String = ""
    Dim ID_cb3 As Integer = 0
    Dim Ho_ten3 As String = ""
    ''' <summary>
    ''' True only from the start of a drag until the drop is handled, so fgLop ignores drops that
    ''' did not begin in fgGiaoVien.
    ''' </summary>
    Dim Drop As Boolean = False
    ''' <summary>
    ''' Shared query buffer; each method overwrites it just before running it.
    ''' </summary>
    Dim SQL As String = ""
    Dim mID_khoa As Integer = 0
    ''' <summary>
    ''' Class table supplied through ShowDialog; show_lop filters its DefaultView and binds fgLop to
    ''' it.
    ''' </summary>
    Dim mdt As DataTable
    Dim clsDM As New DanhMuc_Bussines

    Private Sub LoadComboBox()
        Try
            Dim clsDanhMuc As New DanhMuc_Bussines
            Dim dt As New DataTable
            SQL = "SELECT ID_khoa,Ten_khoa FROM dmKhoa ORDER BY Ten_khoa"

            ' The same faculty list feeds both cmbID_khoa and cmbID_khoa_khac.
            dt = clsDanhMuc.LoadDanhMuc(SQL)

            FillCombo(cmbID_khoa, dt)

            ' The second combo gets its own copy, so the two combos are not bound to one
            ' DataTable.
            Dim dt1 As DataTable = dt.Copy
            FillCombo(cmbID_khoa_khac, dt1)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Shadows the base ShowDialog so mdt is set before Load runs. If the form is opened any other
    ''' way, mdt is Nothing, and show_lop's Try reports the resulting error as a message.
    ''' </summary>
    Sub ShowDialog(ByVal dt As DataTable)
        mdt = dt
        MyBase.ShowDialog()
    End Sub
    Private Sub frmPhanGiaoVien_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    Private Sub frmPhanGiaoVienTKB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Order matters: the combos need data and both grids need their styles before
        ' HienThi_TheoKhoa binds the grids and show_lop applies lockStyle.
        LoadComboBox()
        Flexgrid_setup(fgLop)
        Format_fix_region(fgLop)
        Flexgrid_setup(fgGiaoVien)
        Format_fix_region(fgGiaoVien)
        Call HienThi_TheoKhoa()
        Loader = True

        ' A user with a subject group is tied to their own faculty. Because Loader is already True
        ' here, a change of value fires cmbID_khoa_SelectedIndexChanged and reloads both grids.
        ' The combo is then disabled so the faculty cannot be changed.
        If gobjUser.ID_Bomon > 0 Then
            cmbID_khoa.SelectedValue = gobjUser.ID_khoa
            cmbID_khoa.Enabled = False
        End If


    End Sub
    Private Sub frmPhanGiaoVien_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim BackBrush As Brush
        ' An angle of 90 runs the gradient from gBgColor1 at the top to gBgColor2 at the bottom.
        ' The brush is created on every paint, so it is disposed straight away.
        BackBrush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(BackBrush, 0, 0, Me.Width, Me.Height)
        BackBrush.Dispose()
    End Sub

    Private Sub cmbID_bm_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_khoa.SelectedIndexChanged
        If Not Loader Then Exit Sub
        ' Clearing the combo text leaves both grids showing what they last loaded.
        If cmbID_khoa.Text.Trim = "" Then Exit Sub
        HienThi_TheoKhoa()
    End Sub
    Private Sub HienThi_TheoKhoa()
        ' The lecturer query follows cmbID_khoa_khac when it has text, and otherwise cmbID_khoa;
        ' with both empty, every lecturer is listed. show_lop always filters classes by cmbID_khoa
        ' alone. For example, faculty A in cmbID_khoa and faculty B in cmbID_khoa_khac lists B's
        ' lecturers beside A's classes.
        If cmbID_khoa_khac.Text = "" And cmbID_khoa.Text = "" Then
            SQL = "SELECT ID_CB,Ma_cb,Ho_ten FROM PLAN_GiaoVien a INNER JOIN dmBoMon b ON a.ID_bm=b.ID_bm"
        ElseIf cmbID_khoa_khac.Text = "" And cmbID_khoa.Text <> "" Then
            SQL = "SELECT ID_CB,Ma_cb,Ho_ten FROM PLAN_GiaoVien a INNER JOIN dmBoMon b ON a.ID_bm=b.ID_bm WHERE b.ID_khoa =" & CInt(cmbID_khoa.SelectedValue)
        Else
            SQL = "SELECT ID_CB,Ma_cb,Ho_ten FROM PLAN_GiaoVien a INNER JOIN dmBoMon b ON a.ID_bm=b.ID_bm WHERE b.ID_khoa =" & CInt(cmbID_khoa_khac.SelectedValue)
        End If

        Dim dt As DataTable = clsDM.LoadDanhMuc(SQL)

        fgGiaoVien.DataSource = dt.DefaultView
        Call FormatFlexGridGiaoVien()
        Call show_lop()
    End Sub

    ''' <summary>
    ''' Refreshes only the lecturer grid, following cmbID_khoa_khac alone, and leaves fgLop and its
    ''' filter as they are.
    ''' </summary>
    Private Sub HienThi_GiangVienTheoBoMon()
        If cmbID_khoa_khac.Text = "" Then
            SQL = "SELECT ID_CB,Ma_cb,Ho_ten FROM PLAN_GiaoVien a INNER JOIN dmBoMon b ON a.ID_bm=b.ID_bm"
        ElseIf cmbID_khoa_khac.Text <> "" Then
            SQL = "SELECT ID_CB,Ma_cb,Ho_ten FROM PLAN_GiaoVien a INNER JOIN dmBoMon b ON a.ID_bm=b.ID_bm WHERE b.ID_khoa =" & CInt(cmbID_khoa_khac.SelectedValue)
        End If

        Dim dt As DataTable = clsDM.LoadDanhMuc(SQL)

        fgGiaoVien.DataSource = dt.DefaultView
        Call FormatFlexGridGiaoVien()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Header look for a grid's fixed rows and columns: bold, centred text on a pale blue
    ''' background.
    ''' </summary>
    Private Sub Format_fix_region(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        With fg.Styles.Fixed
            .BackColor = Color.PowderBlue
            .Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
            .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        End With
    End Sub
    ''' <summary>
    ''' Adds the named styles to a grid; Load calls it once for each grid.
    ''' </summary>
    Sub Flexgrid_setup(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim Font As New System.Drawing.Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point)
        Dim csHien As C1.Win.C1FlexGrid.CellStyle

        csHien = fg.Styles.Add("Hoc_Style")
        With csHien
            .BackColor = Color.Gray
            .Border.Color = Color.Gray
            .ForeColor = Color.Red
            .Font = Font
            .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        End With

        Dim csLoadLock As C1.Win.C1FlexGrid.CellStyle
        ' lockStyle only sets image alignment, so a lock picture set on a cell appears in its
        ' top-right corner without changing the cell's colours.
        csLoadLock = fg.Styles.Add("lockStyle")
        csLoadLock.ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.RightTop
    End Sub
    Private Sub show_lop()
        Try
            ' DefaultView is the table's own shared view, so the RowFilter set here stays on mdt
            ' between calls.
            Dim dv As DataView = mdt.DefaultView

            If cmbID_khoa.Text.Trim = "" Then
                ' "1=1" is true for every row, which clears the faculty filter.
                dv.RowFilter = "1=1"
            Else
                dv.RowFilter = "ID_khoa_quan_ly=" & cmbID_khoa.SelectedValue
            End If

            fgLop.DataSource = dv
            ' ToTable(True, ...) returns the distinct values of that column; the loop below adds
            ' each distinct course name to Lst_Moi.
            Dim objTable As DataTable = dv.ToTable(True, "Ten_mon")
            Dim objSymbol As DataTable = dv.ToTable(True, "Ky_hieu")

            Dim Lst_Moi As New AutoCompleteStringCollection
            For i As Integer = 0 To objTable.Rows.Count - 1
                Dim iKey As String = objTable.Rows(i)(0)
                Lst_Moi.Add(iKey)
            Next

            'tập hợp row và col
            fgLop.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Custom
            ' Four fixed rows: row 0 is hidden and rows 1 to 3 are merged into one tall header per
            ' column.
            fgLop.Rows.Fixed = 4
            fgLop.Rows.DefaultSize = 40
            fgLop.Rows.DefaultSize = 50

            ' Height 0 hides the row that carries the bound column names, so only the captions
            ' written below are seen.
            fgLop.Rows(0).Height = 0
            fgLop.Rows(1).Height = 20
            fgLop.Rows(2).Height = 20
            fgLop.Rows(3).Height = 35
            ' With Custom merging, only header rows 1 and 2 and the columns set below may merge,
            ' so data cells stay separate.
            fgLop.Rows(1).AllowMerging = True
            fgLop.Rows(2).AllowMerging = True
            fgLop.Cols.Fixed = 1

            ''sắp lại độ rộng cột

            fgLop.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns

            fgLop.Cols(0).Width = 30
            ' Columns 1 to 15 hold data that is not shown, so their width is set to 0.
            fgLop.Cols(1).Width = 0
            fgLop.Cols(2).Width = 0
            fgLop.Cols(3).Width = 0
            fgLop.Cols(4).Width = 0
            fgLop.Cols(5).Width = 0
            fgLop.Cols(6).Width = 0
            fgLop.Cols(7).Width = 0
            fgLop.Cols(8).Width = 0
            fgLop.Cols(9).Width = 0
            fgLop.Cols(10).Width = 0
            fgLop.Cols(11).Width = 0
            fgLop.Cols(12).Width = 0
            fgLop.Cols(13).Width = 0
            fgLop.Cols(14).Width = 0
            fgLop.Cols(15).Width = 0

            Dim j As Integer

            fgLop.Cols("Ky_hieu").Width = 80
            With CType(fgLop.Cols("Ky_hieu"), C1.Win.C1FlexGrid.Column)
                .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            End With
            fgLop.Cols("Ten_mon").Width = 160
            fgLop.Cols("So_hoc_trinh").Width = 30
            With CType(fgLop.Cols("So_hoc_trinh"), C1.Win.C1FlexGrid.Column)
                .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            End With
            fgLop.Cols("Ly_thuyet").Width = 0
            With CType(fgLop.Cols("Ly_thuyet"), C1.Win.C1FlexGrid.Column)
                .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            End With
            fgLop.Cols("Thuc_hanh").Width = 0
            With CType(fgLop.Cols("Thuc_hanh"), C1.Win.C1FlexGrid.Column)
                .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            End With
            fgLop.Cols("Bai_tap").Width = 0
            With CType(fgLop.Cols("Bai_tap"), C1.Win.C1FlexGrid.Column)
                .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            End With
            fgLop.Cols("Bai_tap_lon").Width = 0
            With CType(fgLop.Cols("Bai_tap_lon"), C1.Win.C1FlexGrid.Column)
                .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            End With
            fgLop.Cols("Tong_tiet").Width = 50
            With CType(fgLop.Cols("Tong_tiet"), C1.Win.C1FlexGrid.Column)
                .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            End With

            fgLop.Cols("Ky_hieu_lop_tc").Width = 0
            fgLop.Cols("Ten_lop_tc").Width = 100
            fgLop.Cols("So_sv_min").Width = 40
            With CType(fgLop.Cols("So_sv_min"), C1.Win.C1FlexGrid.Column)
                .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            End With
            fgLop.Cols("So_sv_max").Width = 0
            With CType(fgLop.Cols("So_sv_max"), C1.Win.C1FlexGrid.Column)
                .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            End With
            fgLop.Cols("So_tiet_tuan").Width = 0
            With CType(fgLop.Cols("So_tiet_tuan"), C1.Win.C1FlexGrid.Column)
                .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            End With
            fgLop.Cols("Ca_hoc").Width = 0
            With CType(fgLop.Cols("Ca_hoc"), C1.Win.C1FlexGrid.Column)
                .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            End With

            fgLop.Cols("Giao_vien").Width = 110
            fgLop.Cols("Giao_vien2").Width = 110
            fgLop.Cols("Giao_vien3").Width = 110
            fgLop.Cols("Phong_hoc").Width = 0
            With CType(fgLop.Cols("Phong_hoc"), C1.Win.C1FlexGrid.Column)
                .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            End With

            fgLop.Cols("Giai_doan").Width = 150
            With CType(fgLop.Cols("Giai_doan"), C1.Win.C1FlexGrid.Column)
                .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            End With

            ' Each of columns 0 to 33 may merge. Together with the row flags, this turns the three
            ' identical header cells written below into one cell per column.
            For k As Integer = 0 To 33
                With CType(fgLop.Cols(k), C1.Win.C1FlexGrid.Column)
                    .AllowMerging = True
                End With
            Next

            ' The headers start at column 16 after the increment. Worked through: 16 is "Mã học
            ' phần", 17 "Tên học phần", and so on, so "Giáo viên" lands on 29, "Giảng viên 2" on
            ' 30, "Giảng viên 3" on 31, "Phòng học" on 32 and "Thời gian" on 33.
            j = 15

            Dim r As C1.Win.C1FlexGrid.CellRange
            j = j + 1

            ' Writing the same text into rows 1 to 3 of a column lets the grid merge them into a
            ' single header.
            r = fgLop.GetCellRange(1, 0, 3, 0)
            r.Data = "STT"

            r = fgLop.GetCellRange(1, j, 3, j)
            r.Data = "Mã học phần"
            r.StyleDisplay.WordWrap = True
            j = j + 1

            r = fgLop.GetCellRange(1, j, 3, j)
            r.Data = "Tên học phần"
            j = j + 1

            r = fgLop.GetCellRange(1, j, 3, j)
            r.Data = "Số tín chỉ"
            r.StyleDisplay.WordWrap = True
            j = j + 1

            r = fgLop.GetCellRange(1, j, 3, j)
            r.Data = "Lý thuyết"
            j = j + 1

            r = fgLop.GetCellRange(1, j, 3, j)
            r.Data = "Thực hành"
            j = j + 1

            r = fgLop.GetCellRange(1, j, 3, j)
            r.Data = "Bài tập"
            j = j + 1

            r = fgLop.GetCellRange(1, j, 3, j)
            r.Data = "Thảo luận"
            j = j + 1

            r = fgLop.GetCellRange(1, j, 3, j)
            r.Data = "Tổng tiết"
            j = j + 1

            r = fgLop.GetCellRange(1, j, 3, j)
            r.Data = "Ký hiệu lớp TC"
            j = j + 1

            r = fgLop.GetCellRange(1, j, 3, j)
            r.Data = "Tên lớp tín chỉ"
            j = j + 1

            r = fgLop.GetCellRange(1, j, 3, j)
            r.Data = "Số sv dự kiến"
            j = j + 1

            r = fgLop.GetCellRange(1, j, 3, j)
            r.Data = "Số sv tối đa"
            j = j + 1

            r = fgLop.GetCellRange(1, j, 3, j)
            r.Data = "Số tiết/tuần"
            j = j + 1

            r = fgLop.GetCellRange(1, j, 3, j)
            ' Column 29, the first lecturer slot; the drop, Delete and lock code all use this
            ' index.
            r.Data = "Giáo viên"
            j = j + 1

            r = fgLop.GetCellRange(1, j, 3, j)
            r.Data = "Giảng viên 2"
            j = j + 1
            r = fgLop.GetCellRange(1, j, 3, j)
            r.Data = "Giảng viên 3"
            j = j + 1


            r = fgLop.GetCellRange(1, j, 3, j)
            r.Data = "Phòng học"
            j = j + 1

            r = fgLop.GetCellRange(1, j, 3, j)
            r.Data = "Thời gian"
            j = j + 1

            '========Ẩn dữ liệu ==========
            fgLop.Cols("Thoi_gian").Width = 0
            ' These columns are hidden but still read by name: ID_khoa_quan_ly for permissions,
            ' and the ID_cb columns for assignments.
            fgLop.Cols("ID_khoa_quan_ly").Width = 0
            fgLop.Cols("ID_cb").Width = 0
            fgLop.Cols("ID_cb2").Width = 0
            fgLop.Cols("ID_cb3").Width = 0

            fgLop.Cols("Ca_hoc").Width = 0


            'Thiết lập lock

            Dim STTRow As Integer = 1
            With fgLop
                ' Numbers the data rows from 1 in column 0. For example, with four fixed rows,
                ' grid row 4 gets 1.
                For RowIdx As Integer = .Rows.Fixed To .Rows.Count - 1
                    .Item(RowIdx, 0) = STTRow
                    STTRow = STTRow + 1

                    ' On the three lecturer columns, rows from a faculty other than the user's get
                    ' the lock image. This check compares only ID_khoa and does not look at the
                    ' ID_khoa = 1 rule used when editing.
                    For ColIdx As Integer = 29 To 31


                        If fgLop.GetData(RowIdx, "ID_khoa_quan_ly") <> gobjUser.ID_khoa Then
                            fgLop.SetCellStyle(RowIdx, ColIdx, fgLop.Styles("lockStyle"))
                            fgLop.SetCellImage(RowIdx, ColIdx, picLock.Image)
                        End If
                    Next
                Next
            End With

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Called right after each DataSource assignment to fgGiaoVien, so captions and widths apply to
    ''' the newly bound columns. Only Ma_cb and Ho_ten stay visible.
    ''' </summary>
    Private Sub FormatFlexGridGiaoVien()
        Dim i As Integer
        Try
            With fgGiaoVien

                .Rows.Fixed = 1
                .Cols.Fixed = 1
                .Cols("Ma_cb").Caption = "Mã cán bộ"
                .Cols("Ho_ten").Caption = "Họ và tên"
                .Rows(0).Height = 40
                'ẩn cột và sắp xếp toàn bộ cột chỉ hiện mã CB và Họ và tên
                .Cols("ID_cb").Width = 0
                .Cols("Ma_cb").Width = 80
                .Cols("Ho_ten").Width = 150

            End With

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#Region "Gán giáo viên vào lớp chuyên ngành"
    ''Drag drog giáo viên
    Private Sub fgGiaoVien_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgGiaoVien.MouseDown
        Try
            ' Lưu vị trí click
            Dim ht As C1.Win.C1FlexGrid.HitTestInfo = fgGiaoVien.HitTest(e.X, e.Y)
            ' HitTest gives -1 for the row or column when the press is not on a cell; MouseMove
            ' uses that to refuse a drag.
            dndMouseDownRow = ht.Row
            dndMouseDownCol = ht.Column

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub fgGiaoVien_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgGiaoVien.MouseMove
        Try
            Dim ht As C1.Win.C1FlexGrid.HitTestInfo = fgGiaoVien.HitTest(e.X, e.Y)
            ' A drag starts only while the left button is held and the pointer has moved off the
            ' cell that was pressed, so a plain click never starts one.
            If e.Button = Windows.Forms.MouseButtons.Left Then
                If (dndMouseDownRow <> -1) AndAlso (dndMouseDownCol <> -1) Then
                    If (ht.Row = dndMouseDownRow) AndAlso (ht.Column = dndMouseDownCol) Then Exit Sub
                    'Lấy dữ liệu ID_cb
                    ID_cb = fgGiaoVien.Item(dndMouseDownRow, "ID_cb")
                    Ho_ten = fgGiaoVien.Item(dndMouseDownRow, "Ho_ten")
                    Drop = True
                    ' DoDragDrop blocks until the drop ends. If no target accepted it, Drop is
                    ' cleared so a later drop cannot reuse this lecturer.
                    If Me.DoDragDrop(ID_cb.ToString + "-" + Ho_ten.ToString, DragDropEffects.Copy) = DragDropEffects.None Then Drop = False


                End If

            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    ''Thả giáo viên
    Private Sub fgLop_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles fgLop.DragDrop
        Dim p As Point = New Point(e.X, e.Y)
        ' DragEventArgs gives screen coordinates, so they are converted to fgLop client
        ' coordinates before the hit test.
        Dim ht As C1.Win.C1FlexGrid.HitTestInfo = Me.fgLop.HitTest(Me.fgLop.PointToClient(p).X, Me.fgLop.PointToClient(p).Y)

        If ht.Row > 0 And Drop = True Then
            Dim fgrColl As DataView = CType(Me.fgLop.DataSource, DataView)
            Dim dt As DataTable = fgrColl.ToTable
            Dim colname As String = dt.Columns(ht.Column).ColumnName


            ' The permission rule is the same as in CoQuyenQuanLyLop: the row's faculty equals the
            ' user's ID_khoa, or the user's ID_khoa is 1.
            If fgLop.GetData(ht.Row, "ID_khoa_quan_ly") = gobjUser.ID_khoa Or gobjUser.ID_khoa = 1 Then
                'GAN GIAO VIEN
                If ht.Column = 29 Then
                    fgLop.Item(ht.Row, "ID_CB") = ID_cb
                    fgLop.Item(ht.Row, "Giao_vien") = Ho_ten
                    SQL = "UPDATE PLAN_LOPTINCHI_TC SET ID_CB=N'" & ID_cb & "' WHERE ID_LOP_TC=" & CInt(fgLop.Item(ht.Row, "ID_LOP_TC"))

                ElseIf ht.Column = 30 Then
                    fgLop.Item(ht.Row, "ID_CB2") = ID_cb
                    fgLop.Item(ht.Row, "Giao_vien2") = Ho_ten
                    SQL = "UPDATE PLAN_LOPTINCHI_TC SET ID_CB2=N'" & ID_cb & "' WHERE ID_LOP_TC=" & CInt(fgLop.Item(ht.Row, "ID_LOP_TC"))
                ElseIf ht.Column = 31 Then
                    fgLop.Item(ht.Row, "ID_CB3") = ID_cb
                    fgLop.Item(ht.Row, "Giao_vien3") = Ho_ten
                    SQL = "UPDATE PLAN_LOPTINCHI_TC SET ID_CB3=N'" & ID_cb & "' WHERE ID_LOP_TC=" & CInt(fgLop.Item(ht.Row, "ID_LOP_TC"))
                End If
                ' SQL is run only for a lecturer column, so a drop on any other column changes
                ' nothing and does not run the previous query again.
                If ht.Column >= 29 And ht.Column <= 31 Then clsDM.Execute(SQL)
            Else
                Thongbao("Bạn chưa có quyền quản lý học phần khoa này !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        End If
        ' Cleared on every path, whether the drop was accepted, refused or hit a header, so each
        ' drop needs a fresh drag.
        Drop = False
    End Sub

    Private Sub fgLop_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles fgLop.DragOver
        ' Accepts a copy anywhere over fgLop; the target column and the permission are checked
        ' only in DragDrop.
        e.Effect = DragDropEffects.Copy
    End Sub
    ''gỡ giáo viên khỏi lớp chuyên ngành
    Private Function CoQuyenQuanLyLop(ByVal RowIdx As Integer) As Boolean
        ' Row-level edit rule shared by the Delete handler. Or evaluates both sides, so the row's
        ' ID_khoa_quan_ly is always read.
        Return fgLop.GetData(RowIdx, "ID_khoa_quan_ly") = gobjUser.ID_khoa Or gobjUser.ID_khoa = 1
    End Function

    Private Sub fgLop_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgLop.KeyDown
        Dim i As Integer
        Dim KhongCoQuyen As Boolean = False
        If e.KeyCode = Keys.Delete Then
            With fgLop
                ' The lecturer slot is chosen by the selection's right-most column. For example,
                ' selecting columns 27 to 30 clears the second lecturer on every selected row.
                If .Selection.RightCol = 29 Then
                    For i = .Selection.TopRow To .Selection.BottomRow
                        ' Rows without permission are skipped while the rest are still cleared.
                        ' Each allowed row gets ID 0, an empty name, and its own UPDATE.
                        If Not CoQuyenQuanLyLop(i) Then
                            KhongCoQuyen = True
                            Continue For
                        End If
                        .Item(i, "ID_cb") = 0
                        .Item(i, "Giao_vien") = ""
                        SQL = "UPDATE PLAN_LOPTINCHI_TC SET ID_CB=0 WHERE ID_LOP_TC=" & CInt(.Item(i, "ID_LOP_TC"))
                        clsDM.Execute(SQL)
                    Next
                ElseIf .Selection.RightCol = 30 Then
                    For i = .Selection.TopRow To .Selection.BottomRow
                        If Not CoQuyenQuanLyLop(i) Then
                            KhongCoQuyen = True
                            Continue For
                        End If
                        .Item(i, "ID_cb2") = 0
                        .Item(i, "Giao_vien2") = ""
                        SQL = "UPDATE PLAN_LOPTINCHI_TC SET ID_CB2=0 WHERE ID_LOP_TC=" & CInt(.Item(i, "ID_LOP_TC"))
                        clsDM.Execute(SQL)
                    Next
                ElseIf .Selection.RightCol = 31 Then
                    For i = .Selection.TopRow To .Selection.BottomRow
                        If Not CoQuyenQuanLyLop(i) Then
                            KhongCoQuyen = True
                            Continue For
                        End If
                        .Item(i, "ID_cb3") = 0
                        .Item(i, "Giao_vien3") = ""
                        SQL = "UPDATE PLAN_LOPTINCHI_TC SET ID_CB3=0 WHERE ID_LOP_TC=" & CInt(.Item(i, "ID_LOP_TC"))
                        clsDM.Execute(SQL)
                    Next
                End If

            End With

            ' The warning is shown once after the loop, however many rows were skipped.
            If KhongCoQuyen Then
                Thongbao("Bạn chưa có quyền quản lý học phần khoa này !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Changing the other-faculty combo reloads only the lecturer list; this handler does not check
    ''' Loader.
    ''' </summary>
    Private Sub cmbID_khoa_khac_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbID_khoa_khac.SelectedIndexChanged
        HienThi_GiangVienTheoBoMon()
    End Sub
End Class
