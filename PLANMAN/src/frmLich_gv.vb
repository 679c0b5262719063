' Shows the schedule grid fg for the entry picked in cboGiaovien, beside the grid fgSK of lessons
' not yet placed. Lessons are placed by dragging from fgSK to fg and removed with Delete. All
' reads and writes go through the shared _us4 object. After each change, the combo's
' SelectedIndexChanged handler is called directly to rebind both grids, relabel the fixed columns
' and reapply sizes and styles. fgSK_MouseDown records the lesson in _stt, which the drag handlers
' on fg then use.
Imports C1.Win.C1FlexGrid
Imports System.Windows.Forms.DockStyle
Imports ESS.Bussines

Public Class frmLich_gv

    ''' <summary>
    ''' Keeps the shared schedule object, the combo index to show first (negative shows nothing at
    ''' load) and the week label used by the printed report.
    ''' </summary>
    Sub New(ByRef us4 As Xep_ThoiKhoaBieu_BLL, ByVal idx_gv As Integer, Tuan_thu As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _us4 = us4
        _idx_gv = idx_gv
        _Tuan_thu = Tuan_thu

    End Sub
    Private _us4 As Xep_ThoiKhoaBieu_BLL
    ''' <summary>
    ''' Stays False until the combo is bound in Load, so SelectedIndexChanged events raised by
    ''' binding are ignored.
    ''' </summary>
    Private _data_load As Boolean
    ''' <summary>
    ''' STT of the lesson last pressed in fgSK; the drag payload itself is only the marker "kk".
    ''' </summary>
    Private _stt As Integer
    Private _idx_gv As Integer
    Private _Tuan_thu As String
    ''' <summary>
    ''' Points from List_free_cell, kept so the same cells can be reset later.
    ''' </summary>
    Private _mask As ArrayList
    ''' <summary>
    ''' Set True after a successful drop or delete, so code holding the form can tell the schedule
    ''' was modified.
    ''' </summary>
    Public Changed As Boolean = False
    ''' <summary>
    ''' Styles each non-fixed cell from its text. It must run right after binding, because it strips
    ''' the trailing Chr(13) lock marker, which the next rebind restores from the data.
    ''' </summary>
    Private Sub Set_Style()
        For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
            For j As Integer = fg.Cols.Fixed To fg.Cols.Count - 1
                If fg(i, j).ToString = "" Then
                    fg.SetCellStyle(i, j, fg.Styles("Normal_Style"))
                Else
                    Dim val As String = fg(i, j).ToString
                    ' Empty text took the first branch, so the last character exists; "ABC" & vbCr
                    ' is shown as "ABC" with the read-only style and lock image.
                    If val(val.Length - 1) = vbCr Then
                        fg(i, j) = val.TrimEnd(Chr(13))
                        fg.SetCellStyle(i, j, fg.Styles("ReadOnly_Style"))
                        fg.SetCellImage(i, j, picLock.Image)
                    Else
                        fg.SetCellStyle(i, j, fg.Styles("LyThuyet_Style"))
                    End If
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Each Point is offset by the header row and the two label columns: Point(1, 3) styles row 4,
    ''' column 3.
    ''' </summary>
    Private Sub SetMask(ByVal val As Boolean)
        For i As Integer = 0 To _mask.Count - 1
            Dim p As Point
            p = _mask(i)
            If val Then
                fg.SetCellStyle(p.Y + 1, p.X + 2, fg.Styles("Free_Style"))
            Else
                fg.SetCellStyle(p.Y + 1, p.X + 2, fg.Styles("Normal_Style"))
            End If
        Next
    End Sub
    Private Sub Set_WidHei()
        Try
            ' Implicit conversion throws on non-numeric text; the empty Catch then leaves the
            ' current sizes unchanged.
            Dim w As Integer = txtWid.Text
            Dim h As Integer = txtHei.Text
            For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                fg.Rows(i).Height = h
            Next
            For j As Integer = fg.Cols.Fixed To fg.Cols.Count - 1
                fg.Cols(j).Width = w
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Reloads and reformats both grids for the selected index; the drop and delete handlers call
    ''' it with Nothing arguments as a refresh.
    ''' </summary>
    Private Sub cboGiaovien_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGiaovien.SelectedIndexChanged
        If _data_load = False Then Exit Sub

        Try
            fg.DataSource = _us4.Lich_giaovien(cboGiaovien.SelectedIndex)
            fgSK.DataSource = _us4.List_sukien_chua_xeplich_giaovien(cboGiaovien.SelectedIndex)

            fgSK.Cols("STT").Visible = False
            fg.Cols(0).AllowMerging = True                      'Allow merging in fixed col.0 in eventhough it sets disable-at form load

            fg.Rows(0).Height = 40
            fgSK.Rows.DefaultSize = 25
            fgSK.Rows(0).Height = 40

            fgSK.Cols("Ten_lop").Width = 80
            fgSK.Cols("Ten_phong").Width = 50
            fgSK.Cols("Ten_mon").Width = 120
            fgSK.Cols("Ca_hoc").Width = 40

            fgSK.Cols("Ten_lop").Caption = "Lớp"
            fgSK.Cols("Ten_phong").Caption = "Phòng"
            fgSK.Cols("Ten_mon").Caption = "Môn"
            fgSK.Cols("Ca_hoc").Caption = "Ca"

            'Set giá trị mặc định ban đầu cho Cột cố định Buổi học (Sáng, Chiều, Tối) và Tiết
            For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                ' Rows form blocks of So_tiet_ca_NC: with 5, rows 1-5 get "S", 6-10 "C", 11 onward
                ' "T", letting column 0 merge repeats.
                If i <= So_tiet_ca_NC Then
                    fg(i, 0) = "S"
                ElseIf i > So_tiet_ca_NC And i <= So_tiet_ca_NC * 2 Then
                    fg(i, 0) = "C"
                Else
                    fg(i, 0) = "T"
                End If
                ' Receives the zero-based row index, matching ca = row - 1 used elsewhere.
                fg(i, 1) = Get_Nhom_tiet(i - 1)
            Next

            'Đặt tên các Thứ trong dòng Tiêu đề (dòng số 0)
            For j As Integer = fg.Cols.Fixed To fg.Cols.Count - 1
                ' Column names must be integers; CInt throws otherwise and the Catch reports it.
                fg(0, j) = Get_Thu(CInt(fg.Cols(j).Name))
            Next

            Set_WidHei()
            ' Runs last so it sees freshly bound text, including lock markers.
            Set_Style()

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub frmLich_gv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Flexgrid_setup(fg)
            Format_fix_region(fg)
            Format_fix_region(fgSK)

            ' Binding raises SelectedIndexChanged, which is ignored because _data_load is still
            ' False.
            cboGiaovien.DataSource = _us4.Danhsach_giaovien()
            cboGiaovien.DisplayMember = "Ten_giaovien"

            _data_load = True

            ' The explicit call is needed because assigning the index binding already selected,
            ' such as 0, raises no event.
            If cboGiaovien.Items.Count > 0 And _idx_gv >= 0 Then
                cboGiaovien.SelectedIndex = _idx_gv
                cboGiaovien_SelectedIndexChanged(Nothing, Nothing)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub fgSK_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgSK.MouseDown
        If fgSK.DataSource Is Nothing Then Exit Sub
        If fgSK.MouseRow = 0 Then Exit Sub

        Try
            If e.Button = MouseButtons.Left Then
                _stt = fgSK.Item(fgSK.MouseRow, "STT")
                ' Blocks until the drop on fg finishes or is cancelled.
                fgSK.DoDragDrop("kk", DragDropEffects.Copy)
            ElseIf e.Button = MouseButtons.Right Then
                ' This uses the lesson in the row under the mouse.
                _stt = fgSK.Item(fgSK.MouseRow, "STT")
                ' A right press only previews free cells; the highlight stays until a drag leaves
                ' or drops on fg or the grid is restyled.
                _mask = _us4.List_free_cell(_stt)
                If _mask Is Nothing Then Exit Sub
                SetMask(True)
            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub fg_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles fg.DragOver
        ' Only the "kk" payload from the lesson grid is accepted; whether the slot is valid is decided
        ' in DragDrop.
        If e.Data.GetDataPresent(DataFormats.StringFormat) AndAlso CStr(e.Data.GetData(DataFormats.StringFormat)) = "kk" Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    Private Sub fg_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles fg.DragDrop
        Dim i As Integer
        Dim thu As Integer
        Dim ca As Integer

        Try
            ' Cleared first, so the highlight disappears whether or not the drop succeeds.
            If Not _mask Is Nothing Then SetMask(False)
            ' thu comes from the column's numeric name, ca from the row minus the header: a drop
            ' on row 3 gives ca = 2.
            thu = fg.Cols(fg.MouseCol).Name
            ca = fg.MouseRow - 1

            i = _us4.Able_to_Sched(_stt, thu, ca)

            ' -1 means the lesson can be placed; any other value shows the refusal message.
            If i = -1 Then

                Dim mgs As String
                mgs = _us4.Kiem_tra_suc_cang(_stt, thu, ca)  'xếp lịch mà tạo số sự kiện quá lớn -> hỏi ý kiến?
                ' A non-empty message asks for confirmation; No leaves the schedule untouched.
                If mgs <> "" Then
                    If Thongbao(mgs, MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then Exit Sub
                End If

                _us4.Sched(_stt, thu, ca)
                cboGiaovien_SelectedIndexChanged(Nothing, Nothing)
                Changed = True

            Else
                Thongbao("Không thể xếp lịch được tại ô này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub fg_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles fg.DragEnter
        ' Recomputed on each entry from _stt, so the highlight matches the lesson being dragged.
        _mask = _us4.List_free_cell(_stt)
        If _mask Is Nothing Then Exit Sub
        SetMask(True)
    End Sub
    Private Sub fg_DragLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fg.DragLeave
        If _mask Is Nothing Then Exit Sub
        SetMask(False)
    End Sub
    Private Sub fg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fg.KeyDown
        Dim thu As Integer
        Dim ca As Integer

        If e.KeyCode <> Keys.Delete Then Exit Sub

        ' Ignores a selection whose active cell is in the header row or a label column.
        If fg.RowSel = 0 Then Exit Sub
        If fg.ColSel <= 1 Then Exit Sub
        If Thongbao("Chắc chắn bạn muốn xoá những sự kiện này không?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        Try
            Dim idx_gv As Object
            Dim ma_su_kien As Object
            idx_gv = cboGiaovien.SelectedIndex
            ma_su_kien = ""
            thu = fg.ColSel - 2
            ca = fg.RowSel - 1

            ' Clamps the selection to data cells: columns 2-3, rows 1-2 make four UnSched_gv
            ' calls, (thu, ca) = (0,0), (0,1), (1,0), (1,1).
            For i As Integer = Math.Max(fg.Selection.LeftCol, 2) To fg.Selection.RightCol
                For j As Integer = Math.Max(fg.Selection.TopRow, 1) To fg.Selection.BottomRow
                    thu = i - 2
                    ca = j - 1
                    ' Changed is set only when a call returns True; one refresh follows the whole
                    ' loop.
                    If _us4.UnSched_gv(idx_gv, thu, ca) = True Then
                        Changed = True
                    End If
                Next
            Next
            cboGiaovien_SelectedIndexChanged(Nothing, Nothing)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub txtHei_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHei.KeyDown
        If e.KeyCode = Keys.Enter Then Set_WidHei()
    End Sub
    Private Sub txtWid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWid.KeyDown
        If e.KeyCode = Keys.Enter Then Set_WidHei()
    End Sub

    Private Sub frmLich_gv_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Angle 90 runs the gradient from gBgColor1 at the top to gBgColor2 at the bottom; Using
        ' disposes the brush after each paint.
        Using brush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New System.Drawing.Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
            e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub
    Private Sub btnIn_PLAN__Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        ' Prints the selected entry with the TKB_TUAN report, titled from the combo text and the
        ' constructor's week label.
        Dim dt As DataTable = _us4.Lich_giaovien_print(cboGiaovien.SelectedIndex)
        Dim reportname As String = "TKB_TUAN"

        Dim v As New frmReportView
        v.ShowDialog(reportname, dt, "Giáo viên: " & cboGiaovien.Text, _Tuan_thu, "", Nothing, "", Nothing, "", Nothing, Nothing)
    End Sub
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
End Class
