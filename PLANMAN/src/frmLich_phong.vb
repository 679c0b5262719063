' Shows a schedule grid (fg) for the item picked in cboPhong, plus a list of sessions not yet
' placed (fgSK), both filled from the Xep_ThoiKhoaBieu_BLL object passed in. Picking a cboPhong
' entry reloads both grids, then sets labels, sizes and cell styles. Dragging a fgSK row onto fg
' calls Sched for the drop cell, and Delete calls UnSched_phong over the selected cells; each
' success reloads through cboPhong_SelectedIndexChanged and sets Changed. _stt and _mask carry the
' dragged session and its highlighted cells between the drag handlers.
Imports System.ComponentModel
Imports C1.Win.C1FlexGrid
Imports ESS_Trans
Imports ESS
Imports ESS.Bussines
Imports ESSUtility
Imports EnumNConst
Imports ESSConnect
Imports ESS.Reports
Imports ESS.DBManager
Imports ESS.Objects

Public Class frmLich_phong
    Inherits System.Windows.Forms.Form
    Dim _us4 As Xep_ThoiKhoaBieu_BLL
    ''' <summary>
    ''' Stays False until cboPhong is bound in Load, so SelectedIndexChanged events raised while
    ''' binding the DataSource are ignored.
    ''' </summary>
    Dim _data_load As Boolean
    Dim _stt, _idx_phong As Integer, _Tuan_thu As String
    ''' <summary>
    ''' Holds Points from List_free_cell, where X is a column offset and Y is a row offset into fg.
    ''' It is replaced on every drag start and drag end.
    ''' </summary>
    Dim _mask As ArrayList
    ''' <summary>
    ''' Set only after a successful Sched, or after UnSched_phong returns True. Nothing in this form
    ''' sets it back to False.
    ''' </summary>
    Public Changed As Boolean = False
    ''' <summary>
    ''' A negative idx_phong means Load selects nothing, so the grids stay empty until the user
    ''' picks an entry.
    ''' </summary>
    Public Sub New(ByRef us4 As Xep_ThoiKhoaBieu_BLL, ByVal idx_phong As Integer, ByVal Tuan_thu As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        _us4 = us4
        _idx_phong = idx_phong
        _Tuan_thu = Tuan_thu
    End Sub

    ''' <summary>
    ''' Offsets each Point past fg's header row and two label columns, so Point(3, 0) styles row 1,
    ''' column 5. True applies Free_Style and False applies Normal_Style.
    ''' </summary>
    Private Sub SetMask(ByVal val As Boolean)
        Dim i As Integer
        Dim pos As Point
        For i = 0 To _mask.Count - 1
            pos = _mask.Item(i)
            If val = True Then
                fg.SetCellStyle(pos.Y + 1, pos.X + 2, fg.Styles("Free_Style"))
            Else
                fg.SetCellStyle(pos.Y + 1, pos.X + 2, fg.Styles("Normal_Style"))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Styles each non-fixed cell by its text. Empty cells get Normal_Style. Text ending in vbCr is
    ''' treated as a lock marker: the vbCr is trimmed and the cell gets ReadOnly_Style and the lock
    ''' image. Any other text gets LyThuyet_Style.
    ''' </summary>
    Private Sub Set_Style()
        Dim coli, rowi As Integer
        Dim o As Object
        Dim str As String

        For rowi = fg.Rows.Fixed To fg.Rows.Count - 1
            For coli = fg.Cols.Fixed To fg.Cols.Count - 1
                If fg.Item(rowi, coli).ToString = "" Then
                    fg.SetCellStyle(rowi, coli, fg.Styles("Normal_Style"))
                Else
                    o = fg.Item(rowi, coli).ToString

                    str = o.ToString

                    If str(str.Length - 1) = vbCr Then
                        fg.Item(rowi, coli) = str.TrimEnd(vbCr)

                        fg.SetCellStyle(rowi, coli, fg.Styles("ReadOnly_Style"))

                        fg.SetCellImage(rowi, coli, picLock.Image)
                    Else
                        fg.SetCellStyle(rowi, coli, fg.Styles("LyThuyet_Style"))
                    End If
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' If either text box does not hold a number, CInt throws before any loop runs. The catch then
    ''' leaves every size unchanged.
    ''' </summary>
    Private Sub Set_WidHei()
        Try
            Dim _wid As Integer = CInt(txtWid.Text)
            Dim _hei As Integer = CInt(txtHei.Text)

            Dim i As Integer
            For i = fg.Rows.Fixed To fg.Rows.Count - 1
                fg.Rows(i).Height = _hei
            Next

            For i = fg.Cols.Fixed To fg.Cols.Count - 1
                fg.Cols(i).Width = _wid
            Next
        Catch ex As Exception

        End Try
    End Sub
    Private Sub frmLich_phong_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call Flexgrid_setup(fg)
            Call Format_fix_region(fg)
            Call Format_fix_region(fgSK)

            cboPhong.DataSource = _us4.Danhsach_phong()
            cboPhong.DisplayMember = "Ten_phong"

            ' The flag is set only after DataSource and DisplayMember are assigned, so the binding
            ' cannot trigger a grid load early. The explicit call below then loads the grids even
            ' when setting SelectedIndex raises no event. An out-of-range _idx_phong throws and is
            ' reported by the catch.
            _data_load = True

            If cboPhong.Items.Count > 0 And _idx_phong >= 0 Then
                cboPhong.SelectedIndex = _idx_phong
                cboPhong_SelectedIndexChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub cboPhong_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPhong.SelectedIndexChanged
        If _data_load = False Then
            Exit Sub
        End If

        Try
            ' Both grids are rebound from the selected index, so every label, size and style set
            ' below must be reapplied on each reload.
            fg.DataSource = _us4.Lich_phong(cboPhong.SelectedIndex)
            fgSK.DataSource = _us4.List_sukien_chua_xeplich_phong(cboPhong.SelectedIndex)
            fgSK.Cols("STT").Visible = False

            ' Lets equal S/C/T labels in column 0 merge, as far as the grid's merge setting
            ' allows.
            fg.Cols(0).AllowMerging = True
            fg.Rows(0).Height = 40

            fgSK.Rows.DefaultSize = 25
            fgSK.Rows(0).Height = 40
            fgSK.Cols("Ten_lop").Width = 80
            fgSK.Cols("Ten_giaovien").Width = 50
            fgSK.Cols("Ten_mon").Width = 120
            fgSK.Cols("Ca_hoc").Width = 40

            fgSK.Cols("Ten_lop").Caption = "Lớp"
            fgSK.Cols("Ten_giaovien").Caption = "Giáo viên"
            fgSK.Cols("Ten_mon").Caption = "Môn"
            fgSK.Cols("Ca_hoc").Caption = "Ca"

            Dim rowi, coli As Integer
            For rowi = fg.Rows.Fixed To fg.Rows.Count - 1
                ' Rows are grouped in blocks of So_tiet_ca_NC. With 5, rows 1–5 get "S", rows 6–10
                ' get "C" and rows 11 and up get "T". Column 1 gets the label for row index minus
                ' one.
                If (rowi <= So_tiet_ca_NC) Then
                    fg.Item(rowi, 0) = "S"
                Else
                    If rowi > So_tiet_ca_NC And rowi <= So_tiet_ca_NC * 2 Then
                        fg.Item(rowi, 0) = "C"
                    Else
                        fg.Item(rowi, 0) = "T"
                    End If
                End If
                fg.Item(rowi, 1) = Get_Nhom_tiet(rowi - 1)
            Next

            For coli = fg.Cols.Fixed To fg.Cols.Count - 1
                ' Each data column's Name must parse as an integer, because the header text comes
                ' from Get_Thu of that number. A non-numeric name throws, and the catch reports
                ' it.
                fg.Item(0, coli) = Get_Thu(CInt(fg.Cols(coli).Name))
            Next

            Call Set_WidHei()
            Call Set_Style()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub fgSK_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgSK.MouseDown
        If fgSK.DataSource Is Nothing Then
            Exit Sub
        End If

        If fgSK.MouseRow = 0 Then
            Exit Sub
        End If

        Try
            ' _stt is held for the whole drag and read by fg_DragEnter and fg_DragDrop. The "kk"
            ' payload only marks the drag as this grid's.
            _stt = fgSK.Item(fgSK.MouseRow, "STT")

            ' DoDragDrop blocks until the drop or cancel completes, so the lines below run only
            ' after the drag ends. They clear the Free_Style highlight that fg_DragEnter applied.
            fgSK.DoDragDrop("kk", DragDropEffects.Copy)

            _mask = _us4.List_free_cell(_stt)
            If _mask Is Nothing = False Then
                SetMask(False)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub fg_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles fg.DragOver
        ' Only the "kk" payload from the session grid is accepted; the session comes from _stt.
        If e.Data.GetDataPresent(DataFormats.StringFormat) AndAlso CStr(e.Data.GetData(DataFormats.StringFormat)) = "kk" Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub fg_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles fg.DragDrop
        Try
            ' The drop column's Name becomes _ngay_hoc and the row minus the header becomes
            ' _ca_hoc. For example, a drop on row 3 of a column named "4" gives (4, 2).
            Dim _ngay_hoc As Integer = fg.Cols(fg.MouseCol).Name
            Dim _ca_hoc As Integer = fg.MouseRow - 1

            ' Scheduling goes ahead only when Able_to_Sched returns -1. A non-empty result from
            ' Kiem_tra_suc_cang is shown as a Yes/No warning, and No abandons the drop without
            ' calling Sched.
            If _us4.Able_to_Sched(_stt, _ngay_hoc, _ca_hoc) = -1 Then
                Dim _sc As String = _us4.Kiem_tra_suc_cang(_stt, _ngay_hoc, _ca_hoc)
                If _sc <> "" Then
                    If Thongbao(_sc, MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If

                _us4.Sched(_stt, _ngay_hoc, _ca_hoc)
                Call cboPhong_SelectedIndexChanged(Nothing, Nothing)
                Changed = True
            Else
                Thongbao("Không thể xếp lịch được tại ô này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub fg_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles fg.DragEnter
        ' Highlights the cells List_free_cell returns for the dragged session as the drag enters
        ' fg. fg_DragLeave and the end of fgSK_MouseDown undo the highlight.
        _mask = _us4.List_free_cell(_stt)
        If _mask Is Nothing = False Then
            SetMask(True)
        End If
    End Sub

    Private Sub fg_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg.DragLeave
        If _mask Is Nothing = False Then
            SetMask(False)
        End If
    End Sub

    Private Sub fg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fg.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' These early exits check only RowSel and ColSel, the active end of the selection. The
            ' loops below also clamp the range itself, so the header row and the two label columns
            ' are never passed to UnSched_phong.
            If fg.RowSel = 0 Then
                Exit Sub
            End If
            If fg.ColSel <= 1 Then
                Exit Sub
            End If

            If Thongbao("Chắc chắn bạn muốn xoá những sự kiện này không?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                Try
                    Dim _phong As Object = cboPhong.SelectedIndex
                    Dim _ngay_hoc As Object = ""
                    Dim _ca_hoc As Integer = fg.ColSel - 2
                    Dim _tiet_bd As Integer = fg.RowSel - 1

                    Dim col1 As Integer = Math.Max(fg.Selection.LeftCol, 2)
                    Dim col2 As Integer = fg.Selection.RightCol
                    Dim col, row As Integer

                    ' Calls UnSched_phong once per selected cell. A selection of rows 1–3 and
                    ' columns 2–4 makes nine calls, with _ca_hoc 0–2 and _tiet_bd 0–2. Changed is
                    ' set if any call returns True, and the grids are reloaded once after the
                    ' loop.
                    For col = col1 To col2
                        For row = Math.Max(fg.Selection.TopRow, 1) To fg.Selection.BottomRow
                            _ca_hoc = col - 2
                            _tiet_bd = row - 1
                            If _us4.UnSched_phong(_phong, _ca_hoc, _tiet_bd) = True Then
                                Changed = True
                            End If
                        Next
                    Next

                    Call cboPhong_SelectedIndexChanged(Nothing, Nothing)
                Catch ex As Exception
                    Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter in either size box reapplies both sizes to all non-fixed rows and columns.
    ''' </summary>
    Private Sub txtHei_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHei.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call Set_WidHei()
        End If
    End Sub

    Private Sub txtWid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWid.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call Set_WidHei()
        End If
    End Sub

    Private Sub frmLich_phong_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Fills the whole form with a vertical (90°) gradient from gBgColor1 to gBgColor2. The
        ' brush is disposed after each paint.
        Dim brush As System.Drawing.Brush = New  _
            System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, _
            gBgColor2, 90)
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        brush.Dispose()
    End Sub

    Private Sub btnIn_PLAN__Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Dim dt As DataTable
        ' The report data comes from Lich_phong_print for the same selected index shown on screen.
        ' The header uses cboPhong's text and the _Tuan_thu string passed to the constructor.
        dt = _us4.Lich_phong_print(cboPhong.SelectedIndex)

        Dim report_name As String = "TKB_TUAN"
        Dim frm As New frmReportView
        frm.ShowDialog(report_name, dt, "Phòng: " & cboPhong.Text, _Tuan_thu, "", Nothing, "", Nothing, "", Nothing, Nothing)
    End Sub

    Private Sub cmdExit_Click(sender As System.Object, e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
End Class
