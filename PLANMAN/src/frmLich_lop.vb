' Shows one class's weekly timetable in fg, next to fgSK, which lists the events that class still
' has to schedule, all read from the _us4 object the caller passes in. Pressing a row in fgSK
' stores its STT in _stt. Dragging onto fg highlights the free cells from List_free_cell, and a
' drop passes Able_to_Sched and Kiem_tra_suc_cang before Sched writes the event. Delete
' unschedules the selected cells, and two buttons add or remove the event named by _stt. After
' each change cboLop_SelectedIndexChanged reloads and restyles both grids, and the public Changed
' flag is set to True.
Imports System.Windows.Forms
Imports ESS.DBJetEngine
Imports ESSUtility.Report
Imports DevExpress.XtraReports.UI
Imports System.Drawing
Imports System.Drawing.Printing

Public Class frmLich_lop
    ''' <summary>
    ''' Every data read and schedule edit in this form goes through this object.
    ''' </summary>
    Dim _us4 As ESS.Bussines.Xep_ThoiKhoaBieu_BLL
    ''' <summary>
    ''' Stays False until Load has bound cboLop, because binding DataSource can raise
    ''' SelectedIndexChanged before the form is ready.
    ''' </summary>
    Dim _data_load As Boolean
    ''' <summary>
    ''' _stt is -1 until an event row is pressed; _idx_lop is the class index to preselect, and a
    ''' Long outside Integer range fails the narrowing in the constructor.
    ''' </summary>
    Dim _stt As Integer = -1, _idx_lop As Integer
    ''' <summary>
    ''' Points from List_free_cell, each holding an offset into the grid's data area that SetMask
    ''' turns into grid coordinates.
    ''' </summary>
    Dim _mask As Collections.ArrayList
    ''' <summary>
    ''' Passed unchanged to the report viewer when printing.
    ''' </summary>
    Dim _Tuan_thu As String
    Public Changed As Boolean = False
    Public Sub New(ByRef us4 As ESS.Bussines.Xep_ThoiKhoaBieu_BLL, ByVal idx_lop As Long, ByVal Tuan_thu As String)
        InitializeComponent()
        _us4 = us4
        _idx_lop = idx_lop
        _Tuan_thu = Tuan_thu
    End Sub
#Region "Private 1.Function 2. Sub"
    ''' <summary>
    ''' Point (0,0) maps to row 1, column 2, past the header row and the two fixed columns; points
    ''' beyond the current grid are skipped, and val chooses between Free_Style and Normal_Style.
    ''' </summary>
    Private Sub SetMask(ByVal val As Boolean)
        Dim pt As Point
        Dim i As Integer
        For i = 0 To _mask.Count - 1
            pt = _mask(i)
            If pt.X + 2 >= fg.Cols.Count OrElse pt.Y + 1 >= fg.Rows.Count Then Continue For
            If val Then
                fg.SetCellStyle(pt.Y + 1, pt.X + 2, fg.Styles("Free_Style"))
            Else
                fg.SetCellStyle(pt.Y + 1, pt.X + 2, fg.Styles("Normal_Style"))
            End If
        Next
    End Sub

    ''' <summary>
    ''' A trailing carriage return marks a locked cell. The marker is stripped here, so a second
    ''' call on the same data would style that cell as LyThuyet_Style; it must run right after a
    ''' reload.
    ''' </summary>
    Private Sub Set_Style()
        Dim i, j As Integer
        For i = fg.Rows.Fixed To fg.Rows.Count - 1
            For j = fg.Cols.Fixed To fg.Cols.Count - 1
                If fg(i, j).ToString() = "" Then
                    fg.SetCellStyle(i, j, fg.Styles("Normal_Style"))
                Else
                    Dim _tmp As String = fg(i, j).ToString()
                    If _tmp(_tmp.Length - 1) = vbCr Then
                        fg(i, j) = _tmp.TrimEnd(vbCr)
                        fg.SetCellStyle(i, j, fg.Styles("ReadOnly_Style"))
                        'Add icon
                        fg.SetCellImage(i, j, picLock.Image)
                    Else
                        fg.SetCellStyle(i, j, fg.Styles("LyThuyet_Style"))
                    End If
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Both boxes are parsed before either loop, so non-numeric text in one makes CInt throw and no
    ''' size changes at all.
    ''' </summary>
    Private Sub Set_WidHei()
        Dim wid As Integer
        Dim hei As Integer
        Dim i, j As Integer

        Try
            wid = CInt(txtWid.Text)
            hei = CInt(txtHei.Text)

            For i = fg.Rows.Fixed To fg.Rows.Count - 1
                fg.Rows(i).Height = hei
            Next
            For j = fg.Cols.Fixed To fg.Cols.Count - 1
                fg.Cols(j).Width = wid
            Next
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Grid: Lich lop"
    Private Sub frmLich_lop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The grids are set up before cboLop is bound, so the first reload finds them ready.
            Flexgrid_setup(fg)
            Format_fix_region(fg)
            Format_fix_region(fgSK)
            cboLop.DataSource = _us4.Danhsach_lop()
            cboLop.DisplayMember = "Ten_lop"
            _data_load = True
            ' The handler is called directly because setting SelectedIndex to the index already
            ' selected after binding raises no change event.
            If (cboLop.Items.Count > 0) And (_idx_lop >= 0) Then
                cboLop.SelectedIndex = _idx_lop
                cboLop_SelectedIndexChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads both grids for the selected class; fgSK must have the columns STT, Ten_giaovien,
    ''' Ten_phong, Ten_mon, Ca_hoc and Top, or the catch reports the error.
    ''' </summary>
    Private Sub cboLop_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLop.SelectedIndexChanged
        If (Not _data_load) Then Exit Sub
        Try
            fg.DataSource = _us4.Lich_lop(cboLop.SelectedIndex)
            fgSK.DataSource = _us4.List_sukien_chua_xeplich_lop(cboLop.SelectedIndex)

            fgSK.Cols("STT").Visible = False
            fg.Cols(0).AllowMerging = True
            fg.Rows(0).Height = 40
            fgSK.Rows.DefaultSize = 25

            fgSK.Rows(0).Height = 40
            fgSK.Cols("Ten_giaovien").Width = 60
            fgSK.Cols("Ten_phong").Width = 50
            fgSK.Cols("Ten_mon").Width = 120
            fgSK.Cols("Ca_hoc").Width = 40

            fgSK.Cols("Top").Width = 30
            fgSK.Cols("Top").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

            fgSK.Cols("Ten_giaovien").Caption = "Giáo viên"
            fgSK.Cols("Ten_phong").Caption = "Phòng"
            fgSK.Cols("Ten_mon").Caption = "Môn"
            fgSK.Cols("Ca_hoc").Caption = "Ca"
            fgSK.Cols("Top").Caption = "Nhóm"

            'Gan ca
            Dim i As Integer
            ' Column 0 gets a letter from the row index: with So_tiet_ca_NC = 5, rows 1–5 get "S",
            ' rows 6–10 get "C" and later rows get "T". Column 1 gets Get_Nhom_tiet of the
            ' zero-based period.
            For i = fg.Rows.Fixed To fg.Rows.Count - 1
                If i <= EnumNConst.So_tiet_ca_NC Then
                    fg(i, 0) = "S"
                Else
                    If i > EnumNConst.So_tiet_ca_NC And i <= EnumNConst.So_tiet_ca_NC * 2 Then
                        fg(i, 0) = "C"
                    Else
                        fg(i, 0) = "T"
                    End If
                End If
                fg(i, 1) = Get_Nhom_tiet(i - 1)
            Next
            For j As Integer = fg.Cols.Fixed To fg.Cols.Count - 1
                ' Each day column's name must parse as an integer, since it is the day number
                ' passed to Get_Thu for the header text.
                fg(0, j) = Get_Thu(CInt(fg.Cols(j).Name))
            Next
            ' Sizes come first and Set_Style runs last, so the carriage-return markers are read
            ' from the freshly bound data.
            Set_WidHei()
            Set_Style()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub fgSK_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgSK.MouseDown
        If fgSK.DataSource Is Nothing Then Exit Sub
        ' Row 0 is the header and a negative row is outside the data, so neither starts a drag.
        If fgSK.MouseRow <= 0 Then Exit Sub
        Try
            _stt = CInt(fgSK(fgSK.MouseRow, "STT"))
            ' DoDragDrop blocks until the drag ends, so the line after it runs only after the
            ' drop. The free-cell highlight during the drag comes from fg_DragEnter instead. The
            ' "kk" payload only marks the drag as this grid's; the event is identified by _stt.
            fgSK.DoDragDrop("kk", DragDropEffects.Copy)
            _mask = _us4.List_free_cell(_stt)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub fg_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles fg.DragOver
        ' Only the "kk" payload from the event grid is accepted; the event comes from _stt.
        If e.Data.GetDataPresent(DataFormats.StringFormat) AndAlso CStr(e.Data.GetData(DataFormats.StringFormat)) = "kk" Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' Day and period come from the cell under the mouse: the day from the column name and the
    ''' period from the row minus one.
    ''' </summary>
    Private Sub fg_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles fg.DragDrop
        Dim thu, tiet As Integer
        Dim _err As String
        Try
            ' The highlight is cleared before anything else, so a rejected drop leaves no free
            ' cells marked.
            If Not _mask Is Nothing Then SetMask(False)
            If (fg.MouseCol >= fg.Cols.Count) Or (fg.MouseRow >= fg.Rows.Count) Then Exit Sub
            ' The leading "0" turns an empty column name into 0, which the range check then
            ' rejects; a column named "4" with the mouse on row 3 gives thu 4 and tiet 2.
            thu = CInt("0" & fg.Cols(fg.MouseCol).Name.ToString())
            tiet = fg.MouseRow - 1
            If (thu < EnumNConst.Thu_bat_dau) Or (thu > EnumNConst.Thu_ket_thuc) Or (tiet < 0) Or (tiet > EnumNConst.So_tiet_ngay) Then
                Thongbao("Bạn phải thả vào ô thứ và tiết !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If _us4.Able_to_Sched(_stt, thu, tiet) = True Then
                ' A non-empty string is a warning; answering No cancels, and any other answer
                ' schedules anyway.
                _err = _us4.Kiem_tra_suc_cang(_stt, thu, tiet)
                If _err <> "" Then
                    If Thongbao(_err, MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = vbNo Then Exit Sub
                End If
                _us4.Sched(_stt, thu, tiet)
                ' A reload is needed because the event leaves fgSK and appears in fg.
                cboLop_SelectedIndexChanged(Nothing, Nothing)
                Changed = True
            Else
                Thongbao("Không thể xếp lịch được tại ô này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub fg_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles fg.DragEnter
        ' The free cells are fetched again each time the cursor enters, because an earlier
        ' schedule change may have altered them.
        If _stt < 0 Then Exit Sub
        _mask = _us4.List_free_cell(_stt)
        If Not _mask Is Nothing Then SetMask(True)
    End Sub
    Private Sub fg_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg.DragLeave
        If Not _mask Is Nothing Then SetMask(False)
    End Sub
    ''' <summary>
    ''' Delete unschedules every cell in the selection, limited to row 1 and column 2 onward. For
    ''' columns 2–3 and rows 1–2, UnSched_lop runs four times with (thu, tiet) = (0,0), (0,1),
    ''' (1,0), (1,1).
    ''' </summary>
    Private Sub fg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fg.KeyDown
        If e.KeyCode = Keys.Delete Then
            If fg.RowSel = 0 Then Exit Sub
            If fg.ColSel <= 1 Then Exit Sub
            If Thongbao("Chắc chắn bạn muốn xoá những sự kiện này không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) <> vbYes Then Exit Sub
            Try
                Dim _res As Boolean
                Dim _idx_lop As Integer = cboLop.SelectedIndex
                Dim _errs As String = ""
                Dim thu As Integer = fg.ColSel - 2
                Dim tiet As Integer = fg.RowSel - 1
                Dim j, i As Integer
                For j = Math.Max(fg.Selection.LeftCol, 2) To fg.Selection.RightCol
                    For i = Math.Max(fg.Selection.TopRow, 1) To fg.Selection.BottomRow
                        thu = j - 2
                        tiet = i - 1
                        _res = _us4.UnSched_lop(cboLop.SelectedIndex, thu, tiet)
                        ' Changed is set as soon as any single cell is really removed, even if the
                        ' others fail.
                        If _res Then Changed = True
                    Next
                Next
                cboLop_SelectedIndexChanged(Nothing, Nothing)
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        End If
    End Sub

    Private Sub txtHei_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHei.KeyDown
        ' The new size applies only when Enter is pressed, not while typing.
        If e.KeyCode = Keys.Enter Then Set_WidHei()
    End Sub

    Private Sub txtWid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWid.KeyDown
        If e.KeyCode = Keys.Enter Then Set_WidHei()
    End Sub
    Private Sub frmLich_lop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' The 90-degree angle makes a vertical gradient from gBgColor1 at the top to gBgColor2 at
        ' the bottom; Using disposes the brush after each paint.
        Using ln As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Drawing.Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
            e.Graphics.FillRectangle(ln, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub
    Private Sub btnIn_PLAN__Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' The report uses its own table from Lich_lop_print, not the grid contents, with the class
        ' name and _Tuan_thu as captions.
        Dim _dt As DataTable = _us4.Lich_lop_print(cboLop.SelectedIndex)
        Dim _report As String

        _report = "TKB_TUAN"
        Dim frm As New frmReportView
        frm.ShowDialog(_report, _dt, "Lớp: " & cboLop.Text, _Tuan_thu, "", Nothing, "", Nothing, "", Nothing, Nothing)
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    Private Sub cmdSuKien_LopGhep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSuKien_LopGhep.Click

        ' _stt is the event last pressed in fgSK; it is -1 until one has been pressed.
        If _stt < 0 Then Exit Sub
        ' _stt is left as is here, so pressing the button again adds another event from the same
        ' row.
        _us4.ThemMoi_SuKien(_stt)
        cboLop_SelectedIndexChanged(Nothing, Nothing)
        Changed = True
        Thongbao("Thêm sự kiện thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
    End Sub
    Private Sub cmdXoa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXoa.Click

        If _stt < 0 Then Exit Sub
        ' The reload that follows rebuilds fgSK so that its STT values match the shifted indexes.
        _us4.Xoa_SuKien_LopMon(_stt)
        ' The later events move down one index, so _stt no longer names a pressed event.
        _stt = -1
        cboLop_SelectedIndexChanged(Nothing, Nothing)
        Changed = True
        Thongbao("Xóa sự kiện thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
    End Sub

#End Region

End Class
