' A dialog that assigns teachers to scheduled class sessions by dragging teacher rows from
' fgGiaoVien onto session rows in fgLop. ShowDialog stores the scheduling object in _us4 before
' the form opens, and every data handler depends on it. Choosing a department in cmbID_bm reloads
' both grids from _us4, and the grids are re-styled after each load. A drop runs a clash check,
' writes the teacher into the session row and calls Phan_Giaovien. Delete clears assignments, and
' Save pushes every session's STT back through Update_Phan_Giaovien.
Imports ESS.Bussines
Imports C1.Win.C1FlexGrid


Public Class frmPhanGiaoVienTKB
    Private Loader As Boolean = False
    Dim mSave As Boolean = False
    ''' <summary>
    ''' The row and column of the cell pressed in fgGiaoVien. MouseMove compares them with the
    ''' current cell so that a drag starts only once the pointer leaves that cell.
    ''' </summary>
    Dim dndMouseDownRow As Integer
    Dim dndMouseDownCol As Integer
    ''' <summary>
    ''' The teacher captured when a drag starts. fgLop_DragDrop reads these fields rather than the
    ''' dragged data, and Drop is true only while a drag from fgGiaoVien is in progress.
    ''' </summary>
    Dim ID_cb As String = ""
    Dim Ho_ten As String = ""
    Dim Drop As Boolean = False
    Private _us4 As Xep_ThoiKhoaBieu_BLL

    Private Sub LoadComboBox()
        Try
            Dim ObjBLL As New DanhMuc_Bussines
            Dim objClass As New Lop_BLL
            Dim objKehoachlop As New KeHoachLop_BLL
            Dim objTable As New DataTable
            objTable = ObjBLL.DanhMuc_Load("dmBoMon", "ID_bm", "Bo_mon")
            FillCombo(Me.cmbID_bm, objTable)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Hiển thị
    ''' </summary>
    Public Overloads Sub ShowDialog(us4 As Xep_ThoiKhoaBieu_BLL, Lock As Boolean)
        ' Lock only disables the Save button.
        cmdSave.Enabled = Not Lock
        _us4 = us4
        ' This blocks until the form closes. _us4 is assigned first because the Load and combo
        ' handlers call it.
        MyBase.ShowDialog()
    End Sub
    Private Sub frmPhanGiaoVien_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub
    Private Sub frmPhanGiaoVienTKB_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadComboBox()
        Flexgrid_setup(fgLop)
        Format_fix_region(fgLop)
        Flexgrid_setup(fgGiaoVien)
        Format_fix_region(fgGiaoVien)
        FormatFlexGridGiaoVien()
        FormatFlexGridLop
        Loader = True
        ' A user with a department (ID_Bomon > 0) is pinned to it. Setting SelectedValue fires
        ' SelectedIndexChanged, which loads both grids, and the combo is then disabled.
        If gobjUser.ID_Bomon > 0 Then
            Me.cmbID_bm.SelectedValue = gobjUser.ID_Bomon
            Me.cmbID_bm.Enabled = False
        End If
    End Sub
    Private Sub frmPhanGiaoVien_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' A 90-degree angle gives a top-to-bottom gradient between the two global background
        ' colours. A new brush is created and disposed on every paint.
        Dim myBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Width, Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(myBrush, 0, 0, Width, Height)
        myBrush.Dispose()
    End Sub
    Private Sub cmbID_bm_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbID_bm.SelectedIndexChanged
        Dim Column As DataView
        Column = _us4.Danhsach_sukien(cmbID_bm.SelectedValue).DefaultView
        'Sort theo thu trong tuan
        Column.Sort = "Ky_hieu,Ten_mon,Ten_lop,Thu_Int,Ca_hoc"
        fgLop.DataSource = Column
        fgGiaoVien.DataSource = _us4.Danhsach_giaovien(cmbID_bm.SelectedValue).DefaultView
        ' Formatting is reapplied after every rebind because the column set comes from the newly
        ' assigned data source.
        FormatFlexGridGiaoVien()
        FormatFlexGridLop()
    End Sub
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Try
            ' The loop walks the underlying table rather than the sorted view, so every row is
            ' sent whatever the sort order. An exception stops the loop, and rows already sent
            ' stay sent.
            Dim objTable As DataTable = fgLop.DataSource.Table
            Dim STT As Integer
            For i As Integer = 0 To objTable.Rows.Count - 1
                STT = objTable.Rows(i).Item("STT")
                _us4.Update_Phan_Giaovien(STT)
            Next
            Thongbao("Đã lưu thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub Format_fix_region(fg As C1FlexGrid)
        fg.Styles.Fixed.BackColor = Color.PowderBlue
        fg.Styles.Fixed.Font = New Font("Arial", 10, FontStyle.Bold)
        fg.Styles.Fixed.TextAlign = TextAlignEnum.CenterCenter
    End Sub
    Public Sub Flexgrid_setup(fg As C1FlexGrid)
        Dim fList As New Font("Arial", 10, FontStyle.Regular Or FontStyle.Bold, GraphicsUnit.Point)
        ' Registers a named style with a gray background and bold red centered text, which cells
        ' can then use by name.
        Dim cHoc As CellStyle = fg.Styles.Add("Hoc_Style")
        cHoc.BackColor = Color.Gray
        cHoc.Border.Color = Color.Gray
        cHoc.ForeColor = Color.Red
        cHoc.Font = fList
        cHoc.TextAlign = TextAlignEnum.CenterCenter
    End Sub
    Private Sub FormatFlexGridLop()
        Try
            ' Free merging applies only to the three columns flagged below. Adjacent equal values
            ' in those columns collapse into one cell, which relies on the sort set when the data
            ' is loaded.
            fgLop.AllowMerging = AllowMergingEnum.Free
            fgLop.Rows.Fixed = 1
            fgLop.Cols.Fixed = 1
            fgLop.Cols("Ky_hieu").AllowMerging = True
            fgLop.Cols("Ten_mon").AllowMerging = True
            fgLop.Cols("Ten_lop").AllowMerging = True

            fgLop.Cols("Ten_lop").Caption = "Tên lớp"
            fgLop.Cols("Ca_hoc").Caption = "Ca học"
            fgLop.Cols("Ky_hieu").Caption = "Ký hiệu"
            fgLop.Cols("Ten_mon").Caption = "Tên học phần"
            fgLop.Cols("So_tiet").Caption = "Số tiết"
            fgLop.Cols("Ho_ten").Caption = "Giáo viên"
            fgLop.Cols("Thu").Caption = "Thứ"
            fgLop.Cols("Tiet").Caption = "Cặp tiết"
            fgLop.Cols("Loai_tiet").Caption = "Loại tiết"

            fgLop.Rows(0).Height = 40
            ' A zero width hides these key columns while their values stay readable by name. For
            ' example, STT is read on drop and on delete, and ID_cb is written on drop.
            fgLop.Cols("STT").Width = 0
            fgLop.Cols("Thu_Int").Width = 0
            fgLop.Cols("ID_cb").Width = 0

            fgLop.Cols("Ten_lop").Width = 100
            fgLop.Cols("Ky_hieu").Width = 50
            fgLop.Cols("Ten_mon").Width = 160
            fgLop.Cols("So_tiet").Width = 50
            fgLop.Cols("Ho_ten").Width = 150
            fgLop.Cols("Ca_hoc").Width = 50
            fgLop.Cols("Thu").Width = 70
            fgLop.Cols("Tiet").Width = 70
            fgLop.Cols("Loai_tiet").Width = 80
            'Fomat caption in midle
            fgLop.Cols("Ten_lop").TextAlign = TextAlignEnum.CenterCenter
            fgLop.Cols("Ca_hoc").TextAlign = TextAlignEnum.CenterCenter
            fgLop.Cols("So_tiet").TextAlign = TextAlignEnum.CenterCenter
            fgLop.Cols("Thu").TextAlign = TextAlignEnum.CenterCenter
            fgLop.Cols("Tiet").TextAlign = TextAlignEnum.CenterCenter
            fgLop.Cols("Loai_tiet").TextAlign = TextAlignEnum.CenterCenter
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub FormatFlexGridGiaoVien()
        Try
            fgGiaoVien.Rows.Fixed = 1
            fgGiaoVien.Cols.Fixed = 1
            fgGiaoVien.Cols("Ma_cb").Caption = "Mã cán bộ"
            fgGiaoVien.Cols("Ho_ten").Caption = "Họ và tên"
            fgGiaoVien.Rows(0).Height = 40
            fgGiaoVien.Cols("STT").Width = 0
            fgGiaoVien.Cols("ID_cb").Width = 0
            fgGiaoVien.Cols("Ma_cb").Width = 80
            fgGiaoVien.Cols("Ho_ten").Width = 150

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub fgGiaoVien_MouseDown(sender As Object, e As MouseEventArgs) Handles fgGiaoVien.MouseDown
        Try
            ' HitTest returns -1 for the row or column when the press lands outside the cells.
            Dim hti As HitTestInfo = fgGiaoVien.HitTest(e.X, e.Y)
            dndMouseDownRow = hti.Row
            dndMouseDownCol = hti.Column
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub fgGiaoVien_MouseMove(sender As Object, e As MouseEventArgs) Handles fgGiaoVien.MouseMove
        Try
            Dim hti As HitTestInfo = fgGiaoVien.HitTest(e.X, e.Y)
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' A press outside any cell records -1, which blocks the drag, and a press on the
                ' header row 0 blocks it too.
                If dndMouseDownRow > 0 AndAlso dndMouseDownCol <> -1 Then
                    ' While the pointer is still inside the pressed cell, no drag begins.
                    If hti.Row = dndMouseDownRow AndAlso hti.Column = dndMouseDownCol Then
                        Return
                    End If
                    ID_cb = fgGiaoVien.Item(dndMouseDownRow, "ID_cb")
                    Ho_ten = fgGiaoVien.Item(dndMouseDownRow, "Ho_ten")
                    Drop = True
                    ' DoDragDrop blocks until the drop ends and carries the text "ID_cb-Ho_ten".
                    ' If no target accepted it, Drop is reset here. fgLop_DragDrop resets Drop
                    ' itself in every case.
                    If Me.DoDragDrop(ID_cb.ToString & "-" & Ho_ten.ToString(), DragDropEffects.Copy) = DragDropEffects.None Then Drop = False
                Else
                    Return
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub fgLop_DragDrop(sender As Object, e As DragEventArgs) Handles fgLop.DragDrop
        Dim ID_Lop As Integer
        Dim point As System.Drawing.Point = New System.Drawing.Point(e.X, e.Y)
        ' The drag event gives screen coordinates, so they are converted to fgLop client
        ' coordinates before the hit test.
        Dim hti As HitTestInfo = fgLop.HitTest(fgLop.PointToClient(point).X, fgLop.PointToClient(point).Y)
        ' Row > 0 rejects the header row and misses (-1). Drop rejects drags that did not start in
        ' fgGiaoVien.
        If hti.Row > 0 And Drop Then
            ID_Lop = fgLop.Item(hti.Row, "STT")
            ' KiemtraTrung_Giaovien returns true when the teacher's schedule clashes. The grid row
            ' and _us4 are updated only when it returns false; otherwise a message is shown.
            If Not _us4.KiemtraTrung_Giaovien(ID_cb, ID_Lop) Then
                fgLop.Item(hti.Row, "ID_cb") = ID_cb
                fgLop.Item(hti.Row, "Ho_ten") = Ho_ten
                _us4.Phan_Giaovien(ID_cb, Ho_ten, ID_Lop)
            Else
                Thongbao("Trùng lịch giáo viên không thể xếp được", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        End If
        ' Drop is cleared so that a later drag from elsewhere cannot reuse the stale teacher
        ' fields.
        Drop = False
    End Sub
    Private Sub fgLop_DragOver(sender As Object, e As DragEventArgs) Handles fgLop.DragOver
        ' Every drag over fgLop is accepted as a copy. Filtering happens in fgLop_DragDrop.
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub fgLop_KeyDown(ByVal sender As Object, e As KeyEventArgs) Handles fgLop.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Delete acts only when the selection's right edge is column index 12. Each row from
            ' TopRow to BottomRow gets ID_cb 0, an empty Ho_ten and a Huy_Phan_Giaovien call with
            ' its STT. For example, selecting rows 3 to 5 makes three calls.
            If fgLop.Selection.RightCol = 12 Then
                Dim STT As Integer
                Dim Tdong As Integer = fgLop.Selection.TopRow
                Dim Bdong As Integer = fgLop.Selection.BottomRow
                For i As Integer = Tdong To Bdong
                    STT = fgLop.Item(i, "STT")
                    fgLop.Item(i, "ID_cb") = 0
                    fgLop.Item(i, "Ho_ten") = ""
                    _us4.Huy_Phan_Giaovien(STT)
                Next
            End If
        End If
    End Sub
End Class
