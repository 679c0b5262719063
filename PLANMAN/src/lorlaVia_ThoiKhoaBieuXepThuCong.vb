' Lets a user place a credit course's unscheduled class events onto a weekly timetable by hand, or
' pass a checked set of classes to the plan's automatic scheduler. All schedule state lives in the
' Scheduling_TC_Bussines given to the constructor; the form reads grids from it and calls Sched,
' UnSched_lop and the auto-scheduling methods on it. Choosing a course fills fgSK with its events
' and fg with its timetable. Checking events in fgSK and dragging onto an fg cell schedules them
' there, and after every change the course view is rebuilt through
' cmbHocPhan_SelectedIndexChanged.
Imports ESS.Bussines
Imports ESS.Utility
Imports C1.Win.C1FlexGrid
Public Class lorlaVia_ThoiKhoaBieuXepThuCong
    Dim _plan As Scheduling_TC_Bussines
    ''' <summary>
    ''' Stays False while the course combo is being bound, so SelectedIndexChanged raised by the
    ''' DataSource assignment in Load is ignored until ValueMember and DisplayMember are set.
    ''' </summary>
    Dim _data_load As Boolean
    ''' <summary>
    ''' _stt is a row number in fgSK and _idx_sk is that row's STT value, used as the event index
    ''' for the plan; after a loop over several checked rows both hold the last row's values.
    ''' </summary>
    Dim _stt, _idx_sk, _ID_mon_tc As Integer
    ''' <summary>
    ''' Points returned by List_free_cell for the event in _idx_sk; SetMask maps each to an fg cell
    ''' to show where it can go.
    ''' </summary>
    Dim _mask As ArrayList
    ''' <summary>
    ''' Set to True whenever a call here alters the plan, so the caller can tell whether anything
    ''' changed after the form closes.
    ''' </summary>
    Public Changed As Boolean = False
    Public Sub New(ByRef plan As Scheduling_TC_Bussines, ByVal ID_mon_tc As Long)
        MyBase.New()
        InitializeComponent()
        _plan = plan
        _ID_mon_tc = CInt(ID_mon_tc)
    End Sub
    Private Sub lorlaVia_Lich_lop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Flexgrid_setup(fg)
            Format_fix_region(fg)
            Format_fix_region(fgSK)
            Dim MTC As New MonTinChi_Bussines(_plan.Ky_dang_ky)
            cmbHocPhan.DataSource = MTC.DanhSachMonTinChiTKB()
            cmbHocPhan.ValueMember = "ID_mon_tc"
            cmbHocPhan.DisplayMember = "Ten_mon"
            ' Set only after binding is complete. The handler is then called directly so both
            ' grids load for the preselected course even if assigning SelectedValue raises no
            ' event.
            _data_load = True
            ' A negative ID means no course is preselected and the grids stay empty until the user
            ' picks one.
            If cmbHocPhan.Items.Count > 0 And _ID_mon_tc >= 0 Then
                cmbHocPhan.SelectedValue = _ID_mon_tc
                cmbHocPhan_SelectedIndexChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub lorlaVia_Lich_lop_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim bg As Brush = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(bg, 0, 0, Me.Width, Me.Height)
        ' The brush is created on every paint, so it is disposed here to release its GDI
        ' resources.
        bg.Dispose()
    End Sub
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub cmdXepTuDong_Click(sender As Object, e As EventArgs) Handles cmdXepTuDong.Click
        Tudong()
        ' Reloads the course view so events placed by the automatic run show in both grids.
        cmbHocPhan_SelectedIndexChanged(Nothing, Nothing)
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim co_xoa As Boolean = False
        If Thongbao("Chắc chắn bạn muốn xoá những sự kiện này không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
            Try
                ' Each checked row is unscheduled at every day and period in the
                ' Thu_bat_dau..Thu_ket_thuc by 0..So_tiet_ngay-1 range rather than only at its
                ' shown slot. Changed becomes True if any UnSched_lop call reports that it removed
                ' something.
                For i As Integer = fgSK.Rows.Fixed To fgSK.Rows.Count - 1
                    If CBool(fgSK(i, "chon")) = True Then
                        Dim idx_lop As Integer = CInt(fgSK(i, "idx_lop"))
                        ' Clearing thu and tiet makes the row count as unplaced again, which
                        ' Chon_lo requires before the row can be dragged.
                        fgSK(i, "thu") = ""
                        fgSK(i, "tiet") = ""
                        For thu As Integer = Thu_bat_dau To Thu_ket_thuc
                            For tiet As Integer = 0 To So_tiet_ngay - 1
                                If _plan.UnSched_lop(idx_lop, thu, tiet) Then
                                    Changed = True
                                End If
                            Next
                        Next
                        co_xoa = True
                    End If
                Next
                ' co_xoa is set for every checked row whether or not the plan held anything for
                ' it. The message therefore appears only when no row was checked.
                If co_xoa Then
                    cmbHocPhan_SelectedIndexChanged(Nothing, Nothing)
                Else
                    Thongbao("Bạn hãy chọn lớp tín chỉ để xoá !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        End If
    End Sub
    Private Sub fgSK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgSK.Click
        ' Returns early when the grid is unbound or the selection is in the header row, since
        ' there is no idx_lop to read there.
        If fgSK.DataSource Is Nothing OrElse fgSK.RowSel < fgSK.Rows.Fixed Then Exit Sub
        Dim idx As Integer = CInt(fgSK(fgSK.RowSel, "idx_lop"))
        fg.DataSource = _plan.Lich_lop(idx)
        For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
            ' Row labels group periods by session. With So_tiet_ca_TC = 5, rows 1 to 5 are "Sáng",
            ' 6 to 10 "Chiều", and 11 onward "Tối". Column 1 shows Get_tiet(row - 1) because row 0
            ' is the header.
            If i <= So_tiet_ca_TC Then
                fg(i, 0) = "Sáng"
            Else
                If i > So_tiet_ca_TC And i <= So_tiet_ca_TC * 2 Then
                    fg(i, 0) = "Chiều"
                Else
                    fg(i, 0) = "Tối"
                End If
            End If
            fg(i, 1) = fonction.Get_tiet(i - 1)
        Next
        For i As Integer = fg.Cols.Fixed To fg.Cols.Count - 1
            ' Data column names hold the day number, which Get_Thu turns into the header text.
            fg(0, i) = fonction.Get_Thu(CInt(fg.Cols(i).Name))
        Next
        Set_WidHei()
        Set_Style()
    End Sub
    Private Sub fgSK_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgSK.MouseDown
        If fgSK.DataSource Is Nothing Then
            Exit Sub
        End If
        ' Shows the clicked class's own timetable in fg before the drag starts, so the free-cell
        ' mask is drawn against that class's grid.
        fgSK_Click(Nothing, Nothing)
        If fgSK.MouseRow > 0 Then
            Try
                Dim array_arg As String()
                Dim array_result As ArrayList = Chon_lo()
                If array_result.Count > 0 Then
                    For i As Integer = 0 To array_result.Count - 1
                        array_arg = Split(CStr(array_result(i)), ",")
                        _stt = CInt(array_arg(0))
                        _idx_sk = CInt(array_arg(1))
                        ' Only the free cells of the last checked, still unplaced event are kept
                        ' for the drag highlight.
                        _mask = _plan.List_free_cell(_idx_sk)
                    Next
                    ' The payload string is never read. fg_DragDrop works from the checked rows in
                    ' fgSK, not from the dragged data.
                    fgSK.DoDragDrop("kk", DragDropEffects.Copy)
                End If
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        End If
    End Sub
    Private Sub fg_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles fg.DragOver
        ' Every position over fg accepts the drop; validity is checked only in fg_DragDrop.
        e.Effect = DragDropEffects.Copy
    End Sub
    Private Sub fg_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles fg.DragDrop
        Try
            If fg.MouseCol < fg.Cols.Count And fg.MouseRow < fg.Rows.Count Then
                Dim Can_xep As Boolean
                ' Prefixing "0" turns an empty column name into 0 instead of an exception, and "3"
                ' becomes "03", which is 3. Row 0 is the header, so tiet = MouseRow - 1.
                Dim thu As Integer = CInt("0" & fg.Cols(fg.MouseCol).Name.ToString)
                Dim tiet As Integer = fg.MouseRow - 1
                Dim array_arg As String()
                Dim array_result As ArrayList = Chon_lo()
                ' Drops outside the day range or the period range are refused before anything is
                ' scheduled.
                If thu < Thu_bat_dau Or thu > Thu_ket_thuc Or tiet < 0 Or tiet > So_tiet_ngay Then
                    Thongbao("Bạn phải thả vào ô thứ và tiết !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                If array_result.Count > 0 Then
                    For i As Integer = 0 To array_result.Count - 1
                        array_arg = Split(CStr(array_result(i)), ",")
                        _stt = CInt(array_arg(0))
                        _idx_sk = CInt(array_arg(1))
                        Can_xep = True
                        ' Each period the event would occupy is tested. For tiet = 2 and So_tiet =
                        ' 3, d takes the values 2, 3 and 4. Any result of 0 or more from
                        ' Able_to_Sched blocks placement; only negative results for all periods
                        ' allow it.
                        For d As Integer = tiet To CInt(tiet + fgSK(_stt, "So_tiet") - 1)
                            If _plan.Able_to_Sched(_idx_sk, thu, d) >= 0 Then
                                Can_xep = False
                            End If
                        Next
                        If Can_xep Then
                            ' Every checked event is tried at the same day and start period and
                            ' placed independently. One that does not fit is skipped silently,
                            ' while the others may still be placed.
                            _plan.Sched(_idx_sk, thu, tiet)
                            Changed = True
                        End If
                    Next
                Else
                    Thongbao("Bạn phải tích chọn vào sự kiện cấn xếp lịch !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
                cmbHocPhan_SelectedIndexChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub fg_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles fg.DragEnter
        Try
            Dim array_arg As String()
            Dim array_result As ArrayList = Chon_lo()
            If array_result.Count > 0 Then
                For i As Integer = 0 To array_result.Count - 1
                    array_arg = Split(CStr(array_result(i)), ",")
                    _stt = CInt(array_arg(0))
                    _idx_sk = CInt(array_arg(1))
                    _mask = _plan.List_free_cell(_idx_sk)
                Next
                ' Colours the cells of _mask with Free_Style; fg_DragLeave restores them to
                ' Normal_Style.
                If Not _mask Is Nothing Then SetMask(True)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub fg_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg.DragLeave
        Try
            If Not _mask Is Nothing Then SetMask(False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            For r As Integer = fgSK.Rows.Fixed To fgSK.Rows.Count - 1
                fgSK(r, "Chon") = chkAll.Checked
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmbHocPhan_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHocPhan.SelectedIndexChanged
        If Not _data_load Then
            Exit Sub
        End If
        Try
            Dim ID_mon_tc As Integer = CInt(cmbHocPhan.SelectedValue)
            'Gọi lấy DS sự kiện và lịch học
            fgSK.DataSource = _plan.List_sukien_chua_xeplich_lop(ID_mon_tc)
            fg.DataSource = _plan.Lich_mon(ID_mon_tc)
            ' idx_lop and STT stay in the table for code to read but are hidden from the user.
            fgSK.Cols("idx_lop").Visible = False
            fgSK.Cols("STT").Visible = False
            ' The session column can merge, so runs of identical "Sáng", "Chiều" or "Tối" labels
            ' show as one cell.
            fg.Cols(0).AllowMerging = True
            fg.Cols(0).Width = 40
            fg.Cols(1).Width = 40
            fg.Cols(0).Caption = "Ca"
            fg.Cols(1).Caption = "Tiết"
            fgSK.Cols(0).Width = 10
            fgSK.Cols("Chon").Width = 40
            fgSK.Cols("Ten_giaovien").Width = 80
            fgSK.Cols("Ten_phong").Width = 50
            fgSK.Cols("Ten_lop").Width = 100
            fgSK.Cols("So_tiet").Width = 50
            fgSK.Cols("Loai_tiet").Width = 0
            fgSK.Cols("thu").Width = 40
            fgSK.Cols("tiet").Width = 40
            fgSK.Cols("Chon").Caption = "Chọn"
            fgSK.Cols("Ten_giaovien").Caption = "Giáo viên"
            fgSK.Cols("Ten_phong").Caption = "Phòng"
            fgSK.Cols("Ten_lop").Caption = "Lớp tín chỉ"
            fgSK.Cols("So_tiet").Caption = "S.tiết"
            fgSK.Cols("Loai_tiet").Caption = "Loại tiết"
            fgSK.Cols("thu").Caption = "Thứ"
            fgSK.Cols("tiet").Caption = "Tiết"
            fgSK.Cols("So_tiet").TextAlign = TextAlignEnum.CenterCenter
            fgSK.Cols("thu").TextAlign = TextAlignEnum.CenterCenter
            fgSK.Cols("tiet").TextAlign = TextAlignEnum.CenterCenter
            For r As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                If r <= So_tiet_ca_TC Then
                    fg(r, 0) = "Sáng"
                Else
                    If r > So_tiet_ca_TC And r <= So_tiet_ca_TC * 2 Then
                        fg(r, 0) = "Chiều"
                    Else
                        fg(r, 0) = "Tối"
                    End If
                End If
                fg(r, 1) = fonction.Get_tiet(r - 1)
            Next
            For c As Integer = fg.Cols.Fixed To fg.Cols.Count - 1
                fg(0, c) = fonction.Get_Thu(CInt(fg.Cols(c).Name))
            Next
            Set_WidHei()
            Set_Style()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub txtHei_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHei.KeyDown
        If e.KeyCode = Keys.Enter Then
            Set_WidHei()
        End If
    End Sub
    Private Sub txtWid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWid.KeyDown
        If e.KeyCode = Keys.Enter Then
            Set_WidHei()
        End If
    End Sub

#Region "Private Function"
    Private Function Chon_lo() As ArrayList
        Dim lst As New ArrayList
        For t As Integer = fgSK.Rows.Fixed To fgSK.Rows.Count - 1
            ' A row qualifies only when it is checked and still has empty thu and tiet, so events
            ' already placed are never dragged again. Each entry is "row,STT", for example "3,17",
            ' and callers split it on the comma.
            If fgSK(t, "Chon") = True And fgSK(t, "thu").ToString = "" And _
                fgSK(t, "tiet").ToString = "" Then
                lst.Add(t.ToString & "," & fgSK(t, "STT").ToString)
            End If
        Next
        Return lst
    End Function
    Private Sub SetMask(ByVal val As Boolean)
        Dim py As Point
        For i As Integer = 0 To _mask.Count - 1
            py = DirectCast(_mask(i), Point)
            ' Point.Y is the period and maps to row Y + 1 past the header. X maps to column X + 2,
            ' past the two label columns Ca and Tiết.
            If (val) Then fg.SetCellStyle(py.Y + 1, py.X + 2, fg.Styles("Free_Style")) Else fg.SetCellStyle(py.Y + 1, py.X + 2, fg.Styles("Normal_Style"))
        Next
    End Sub
    Private Sub Set_Style()
        For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
            For k As Integer = fg.Cols.Fixed To fg.Cols.Count - 1
                ' An empty cell is a free slot. Text ending in a carriage return marks a locked
                ' entry: the marker is stripped, and the cell gets the read-only style and lock
                ' image. Any other text gets LyThuyet_Style.
                If fg(i, k).ToString() = "" Then
                    fg.SetCellStyle(i, k, fg.Styles("Normal_Style"))
                Else
                    Dim strS As String = fg(i, k).ToString()
                    If strS(strS.Length - 1) = vbCr Then
                        fg(i, k) = strS.TrimEnd(vbCr)
                        fg.SetCellStyle(i, k, fg.Styles("ReadOnly_Style"))
                        fg.SetCellImage(i, k, picLock.Image)
                    Else
                        fg.SetCellStyle(i, k, fg.Styles("LyThuyet_Style"))
                    End If
                End If
            Next
        Next
    End Sub
    Private Sub Set_WidHei()
        Try
            ' Both values are parsed before any resizing, so non-numeric input throws into the
            ' empty Catch and leaves the grid unchanged.
            Dim wid As Integer = CInt(txtWid.Text)
            Dim hei As Integer = CInt(txtHei.Text)
            For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                fg.Rows(i).Height = hei
            Next
            For i As Integer = fg.Cols.Fixed To fg.Cols.Count - 1
                fg.Cols(i).Width = wid
                ' Data columns are made mergeable so adjacent cells with the same text show as one
                ' block.
                fg.Cols(i).AllowMerging = True
            Next
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Tudong()
        Try
            If _plan Is Nothing Then Exit Sub
            Using frm As New lorlaVia_ThoiKhoaBieuXepTuDong
                frm.ShowDialog()
                ' Nothing runs if the dialog is closed without saving.
                If frm.Save = True Then
                    Cursor = Cursors.WaitCursor
                    Dim lst_lop As New ArrayList
                    Dim dt_lop As DataTable = CType(fgSK.DataSource, DataTable)
                    ' Only classes checked in fgSK are passed to the scheduler, by their idx_lop.
                    ' The day setting chosen in the dialog is copied onto the plan before the
                    ' runs.
                    For i As Integer = 0 To dt_lop.Rows.Count - 1
                        If CBool(dt_lop.Rows(i)("Chon")) Then
                            lst_lop.Add(dt_lop.Rows(i)("idx_lop"))
                        End If
                    Next
                    _plan.Thu_xep_TKB = frm.Thu_xep_TKB
                    _plan.Lop_xep_TKB = lst_lop
                    ' Theory events are scheduled first, then practice events, both into the same
                    ' shared plan.
                    _plan.Xep_tu_dong_ly_thuyet()
                    _plan.Xep_tu_dong_thuc_hanh()
                    Changed = True
                    Cursor = Cursors.Default
                    Thongbao("Số lượng sự kiện chưa thể xếp lịch là : " & _plan.So_su_kien_chua_xep_lich.ToString, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End Using
        Catch ex As Exception
            ' The cursor is reset here as well, so a failure during auto-scheduling does not leave
            ' the wait cursor showing.
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

End Class
