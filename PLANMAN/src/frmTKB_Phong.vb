' Shows one room's weekly timetable in a grid and lets the user edit, clear, resize and print the
' event notes stored in its cells. The constructor keeps the business object and the starting room
' index. Load binds the room list and then runs the room-change handler, which fills the grid from
' Lich_phong, writes the row labels and day headers, and applies sizes and styles. Double-click,
' the Add button and the Delete key all map a grid cell to a day index (column minus 2) and a slot
' index (row minus 1). They write through dat_sk_nk_phong only where Loai_sk_phong is nonzero, and
' they raise Changed.
Imports System.ComponentModel

Partial Public Class frmTKB_Phong

    ''' <summary>
    ''' Only stores its arguments; no data is read until Load runs, so idx_phong must be a valid
    ''' position in the room list that Load binds.
    ''' </summary>
    Public Sub New(ByVal us As ESS.Bussines.Xep_ThoiKhoaBieu_BLL, ByVal idx_phong As Integer)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        us4 = us
        Me.idx_phong = idx_phong
    End Sub

    Private us4 As ESS.Bussines.Xep_ThoiKhoaBieu_BLL
    Private idx_phong As Integer
    ''' <summary>
    ''' Reads both sizes before touching the grid, so text that CInt cannot convert throws into the
    ''' empty Catch and leaves every size as it was. The header row always gets height 30; all other
    ''' rows and columns from Fixed onward get the typed values.
    ''' </summary>
    Private Sub Set_WidHei()
        Try
            Dim Wid As Integer = CInt(Me.txtWid.Text)
            Dim Hei As Integer = CInt(Me.txtHei.Text)
            Me.fg.Rows(0).Height = 30
            Dim r1 As Integer
            For r1 = Me.fg.Rows.Fixed To Me.fg.Rows.Count - 1
                Me.fg.Rows(r1).Height = Hei
            Next
            Dim col1 As Integer
            For col1 = Me.fg.Cols.Fixed To Me.fg.Cols.Count - 1
                Me.fg.Cols(col1).Width = Wid
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Sorts every data cell into one of three looks: empty or DBNull cells get Normal_Style. Text
    ''' ending in a carriage return gets LyThuyet_Style. Any other text gets ReadOnly_Style plus the
    ''' lock image.
    ''' </summary>
    Private Sub Set_Style()
        Dim r1 As Integer
        For r1 = Me.fg.Rows.Fixed To Me.fg.Rows.Count - 1
            Dim col1 As Integer
            For col1 = Me.fg.Cols.Fixed To Me.fg.Cols.Count - 1
                If fg(r1, col1) Is DBNull.Value Or fg(r1, col1).ToString = "" Then
                    fg.SetCellStyle(r1, col1, fg.Styles("Normal_Style"))
                Else
                    Dim tmp As String = Me.fg(r1, col1).ToString
                    ' tmp is non-empty at this point, so indexing its last character cannot fall
                    ' outside the string.
                    If Not (CStr(tmp.Chars(tmp.Length - 1)) = vbCr) Then
                        fg(r1, col1) = tmp.TrimEnd(ControlChars.Cr)
                        fg.SetCellStyle(r1, col1, fg.Styles("ReadOnly_Style"))
                        fg.SetCellImage(r1, col1, picLock.Image)
                    Else
                        fg.SetCellStyle(r1, col1, fg.Styles("LyThuyet_Style"))

                    End If

                End If
            Next col1
        Next r1
    End Sub
    Private Sub Allow_merge()
        Me.fg.Rows(0).AllowMerging = True
        Me.fg.Rows(1).AllowMerging = True

        Me.fg.Cols(0).AllowMerging = True

        Me.fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        Me.fg.Rows(1).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        Me.fg.Rows(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        Me.fg.Cols(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
    End Sub
    ''' <summary>
    ''' Stays False while the combo is being bound, so the SelectedIndexChanged events raised by
    ''' setting DataSource return at once instead of loading the grid.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' Public so the opener can read it after the form closes; it is set once any note is written
    ''' back through dat_sk_nk_phong.
    ''' </summary>
    Public Changed As Boolean = False
    Private Sub TKB_giaovien_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.cboPhong.DataSource = us4.Danhsach_phong()
            Me.cboPhong.DisplayMember = "Ten_phong"
            Loader = True
            If cboPhong.Items.Count > 0 Then
                ' The handler is also called directly, because setting SelectedIndex to the index
                ' the combo already holds raises no event, and the grid would otherwise stay
                ' empty.
                Me.cboPhong.SelectedIndex = idx_phong
                cboPhong_SelectedIndexChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub fg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg.DoubleClick
        ' Row 0 holds the day headers, and columns 0 and 1 hold the session and period labels, so
        ' these cells carry no event.
        If fg.RowSel = 0 Then Exit Sub
        If fg.ColSel <= 1 Then Exit Sub
        Try
            Dim idx_phong As Integer = cboPhong.SelectedIndex
            ' Example: clicking grid cell (3, 4) gives day index 2 and slot index 2.
            Dim idx_thu As Integer = fg.ColSel - 2
            Dim idx_ca As Integer = fg.RowSel - 1
            If us4.Loai_sk_phong(idx_phong, idx_thu, idx_ca) <> 0 Then ' Chỉ đổi mỗi sự kiện trong lich mới
                Dim frm5 As New frmNote
                frm5.Note = fg(fg.RowSel, fg.ColSel).ToString
                frm5.ShowDialog()
                If frm5.OK_Click Then
                    fg(fg.RowSel, fg.ColSel) = frm5.Note
                    Call us4.dat_sk_nk_phong(idx_phong, idx_thu, idx_ca, frm5.Note)
                    Changed = True
                End If
                ' The style is re-derived from the cell text whether or not the dialog was
                ' confirmed, so a note cleared to empty turns the cell back to Normal_Style.
                If Not (Me.fg(fg.RowSel, fg.ColSel).ToString = "") Then
                    Me.fg.SetCellStyle(fg.RowSel, fg.ColSel, fg.Styles("LyThuyet_Style"))
                Else
                    Me.fg.SetCellStyle(Me.fg.RowSel, Me.fg.ColSel, Me.fg.Styles("Normal_Style"))
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmTKB_Phong_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Angle 90 runs the gradient vertically from gBgColor1 to gBgColor2 across the whole form;
        ' a new brush is made and disposed on each paint.
        Dim B As Brush = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(B, 0, 0, Me.Width, Me.Height)
        B.Dispose()
    End Sub

    ''' <summary>
    ''' Enter in either size box applies both width and height together.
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
    Private Sub cboPhong_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPhong.SelectedIndexChanged
        ' Exits during binding (Loader False) and when no room is selected (index -1).
        If Not (Loader And cboPhong.SelectedIndex >= 0) Then Exit Sub
        ' The combo position is passed as the room index, so the combo's order must match the
        ' order the business layer uses for rooms.
        Me.fg.DataSource = us4.Lich_phong(cboPhong.SelectedIndex)

        Me.fg.Cols(0).AllowMerging = True
        Call fonction.Flexgrid_setup(fg)
        Call fonction.Format_fix_region(fg)
        Dim r1 As Integer
        For r1 = Me.fg.Rows.Fixed To Me.fg.Rows.Count - 1
            ' Rows 1 to So_tiet_ca_NC are marked S, the next So_tiet_ca_NC rows C, and the rest T.
            ' For example, if the constant were 5, row 5 would be S, row 6 C and row 11 T.
            If r1 <= EnumNConst.So_tiet_ca_NC Then
                Me.fg(r1, 0) = "S"
            ElseIf r1 > EnumNConst.So_tiet_ca_NC And r1 <= EnumNConst.So_tiet_ca_NC * 2 Then
                Me.fg(r1, 0) = "C"
            Else
                Me.fg(r1, 0) = "T"
            End If
            ' Get_Nhom_tiet receives a zero-based slot, matching the row-minus-1 mapping used when
            ' editing.
            Me.fg(r1, 1) = fonction.Get_Nhom_tiet(r1 - 1)
        Next
        ' tên cột
        Dim col1 As Integer
        For col1 = Me.fg.Cols.Fixed To Me.fg.Cols.Count - 1
            ' Each data column's Name is converted with CInt, so the table returned by Lich_phong
            ' must use numeric column names for the day headers.
            Me.fg(0, col1) = fonction.Get_Thu(CInt(Me.fg.Cols(col1).Name))
        Next

        ' Sizes and styles are applied after every reload so the newly bound rows and columns pick
        ' them up.
        Call Set_WidHei()
        Call Set_Style()

    End Sub
    ''' <summary>
    ''' Opens the note dialog prefilled from the cursor cell. On OK, it writes that one note to
    ''' every permitted data cell in the selected range. The style step runs for every data cell in
    ''' the range, whether or not it was written.
    ''' </summary>
    Private Sub btnNhap_sukien_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            Dim idx_phong As Integer = cboPhong.SelectedIndex
            Dim idx_thu As Integer = fg.ColSel - 2
            Dim idx_ca As Integer = fg.RowSel - 1
            Dim sele As C1.Win.C1FlexGrid.CellRange = fg.Selection
            Dim frm5 As New frmNote
            frm5.Note = fg(fg.RowSel, fg.ColSel).ToString
            frm5.ShowDialog()
            If frm5.OK_Click Then
                For r As Integer = sele.TopRow To sele.BottomRow
                    For c As Integer = sele.LeftCol To sele.RightCol
                        ' Skips the header row and the two label columns when the selection spans
                        ' them.
                        If r > 0 And c > 1 Then
                            idx_thu = c - 2
                            idx_ca = r - 1
                            If us4.Loai_sk_phong(idx_phong, idx_thu, idx_ca) <> 0 Then ' Chỉ đổi mỗi sự kiện trong lich mới
                                Me.fg(r, c) = frm5.Note
                                Call us4.dat_sk_nk_phong(idx_phong, idx_thu, idx_ca, frm5.Note)
                                Changed = True
                            End If
                            If Not (Me.fg(r, c).ToString = "") Then
                                Me.fg.SetCellStyle(r, c, fg.Styles("LyThuyet_Style"))
                            Else
                                Me.fg.SetCellStyle(r, c, Me.fg.Styles("Normal_Style"))

                            End If
                        End If
                    Next c
                Next r
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Flattens the grid's DataTable into a one-row table for the report. Each source cell becomes
    ''' a string column named N plus its row and column; for example, row 1, column 3 becomes N13.
    ''' Week start and end dates come from getNgay_kh_tuan for Tuan_no, and the room name comes from
    ''' the combo text.
    ''' </summary>
    Private Sub btnIn_PLAN__Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim dt As DataTable = CType(Me.fg.DataSource, DataTable)
        Dim dt2 As New DataTable
        For r As Integer = 0 To dt.Rows.Count - 1
            Dim c_ As Integer = dt.Columns.Count
            Dim c As Integer = 1
            Do While c <= c_
                dt2.Columns.Add("N" + r.ToString + (c - 1).ToString, GetType(String))
                c += 1
            Loop
        Next

        Dim dr2 As DataRow = dt2.NewRow
        For r As Integer = 0 To dt.Rows.Count - 1
            Dim c_ As Integer = dt.Columns.Count
            Dim c As Integer = 0
            Do While c <= c_ - 1
                dr2("N" + r.ToString + c.ToString) = dt.Rows(r)(c)
                c += 1
            Loop

        Next
        dt2.Rows.Add(dr2)
        dt2.Columns.Add("Tu_ngay")
        dt2.Columns.Add("Den_ngay")
        dt2.Columns.Add("Ten_doi_tuong")
        Dim tu_ngay As String = ""
        Dim den_ngay As String = ""
        fonction.getNgay_kh_tuan(us4.Tuan_no, tu_ngay, den_ngay)
        dt2.Rows(0)("Tu_ngay") = tu_ngay
        dt2.Rows(0)("Den_ngay") = den_ngay
        dt2.Rows(0)("Ten_doi_tuong") = cboPhong.Text
        Dim rpName As String = "TKB_tuan_phong_hoc"
        Dim dlg As New frmReportView
        dlg.ShowDialog(rpName, dt2, "", "", "", Nothing, "", Nothing, "", Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Delete asks for confirmation, then blanks every permitted data cell in the selection by
    ''' writing an empty note through dat_sk_nk_phong. Because the note is empty, the style check
    ''' always picks Normal_Style.
    ''' </summary>
    Private Sub fg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fg.KeyDown
        If e.KeyCode = Keys.Delete Then
            If fg.RowSel = 0 Then Exit Sub
            If fg.ColSel <= 1 Then Exit Sub
            If Thongbao("Chắc chắn bạn muốn xoá những sự kiện này không?", Microsoft.VisualBasic.MsgBoxStyle.Critical Or Microsoft.VisualBasic.MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = Microsoft.VisualBasic.MsgBoxResult.Yes Then
                Try
                    Dim idx_phong As Object = cboPhong.SelectedIndex
                    Dim Noi_dung As Object = ""
                    Dim idx_thu As Integer = fg.ColSel - 2
                    Dim idx_ca As Integer = fg.RowSel - 1

                    Dim col1 As Integer
                    ' Math.Max clamps a selection that starts in the header row or the label
                    ' columns, so only data cells are cleared.
                    For col1 = Math.Max(fg.Selection.LeftCol, 2) To fg.Selection.RightCol
                        'row
                        Dim r1 As Integer
                        For r1 = Math.Max(fg.Selection.TopRow, 1) To fg.Selection.BottomRow
                            idx_thu = col1 - 2
                            idx_ca = r1 - 1
                            If us4.Loai_sk_phong(idx_phong, idx_thu, idx_ca) <> 0 Then ' Chỉ đổi mỗi sự kiện trong lich mới
                                fg(r1, col1) = Noi_dung
                                Call us4.dat_sk_nk_phong(idx_phong, idx_thu, idx_ca, Noi_dung)
                                If Not (Me.fg(r1, col1).ToString = "") Then
                                    Me.fg.SetCellStyle(r1, col1, fg.Styles("LyThuyet_Style"))
                                Else
                                    Me.fg.SetCellStyle(r1, col1, Me.fg.Styles("Normal_Style"))
                                End If
                                Changed = True
                            End If

                        Next r1
                    Next col1
                Catch ex As Exception
                    Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End Try
            End If
        End If
    End Sub
End Class
