''' <summary>
''' Shows one teacher's weekly timetable in a C1FlexGrid and lets the user edit notes on its cells.
''' Choosing a teacher in the combo reloads the grid from the shared business object through
''' Lich_giaovien, then labels the session and period columns, sizes the cells and styles them.
''' Double-click, the Add button and the Delete key all write notes only to cells where Loai_sk_gv
''' is nonzero, updating both the grid and the business object through dat_sk_nk_gv and raising
''' Changed. Every handler maps a grid cell to a day and period the same way, with thu = column − 2
''' and tiet = row − 1. The print routine flattens the grid table into one report row.
''' </summary>
Public Class frmTKB_giaovien
    ''' <summary>
    ''' Business object passed in by the caller; every read and write of timetable data goes through
    ''' it.
    ''' </summary>
    Dim us4 As ESS.Bussines.Xep_ThoiKhoaBieu_BLL
    ''' <summary>
    ''' Index of the teacher to select when the form first loads.
    ''' </summary>
    Dim idx_gv As Integer
    ''' <summary>
    ''' Stays False while the combo is being bound, so the change handler skips the grid reload
    ''' until Load has finished binding.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' Set to True after any note is stored through dat_sk_nk_gv, so the caller can check whether
    ''' data was edited.
    ''' </summary>
    Public Changed As Boolean = False
    Public Sub New(ByVal us As ESS.Bussines.Xep_ThoiKhoaBieu_BLL, ByVal idx_gv As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        us4 = us
        Me.idx_gv = idx_gv

    End Sub
    ''' <summary>
    ''' Applies the sizes typed in txtWid and txtHei to every non-fixed row and column, and keeps
    ''' header row 0 at 30. Non-numeric text makes CInt throw, and the empty Catch then leaves the
    ''' remaining sizes unchanged.
    ''' </summary>
    Private Sub Set_WidHei()
        Try
            Dim wid As Integer = CInt(txtWid.Text)
            Dim hei As Integer = CInt(txtHei.Text)
            fg.Rows(0).Height = 30
            Dim i As Integer

            For i = fg.Rows.Fixed To fg.Rows.Count - 1
                fg.Rows(i).Height = hei
            Next

            For j As Integer = fg.Cols.Fixed To fg.Cols.Count - 1
                fg.Cols(j).Width = wid
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Styles each data cell by its content. Empty or DBNull cells get Normal_Style. Text ending in
    ''' a carriage return gets LyThuyet_Style. Any other text gets ReadOnly_Style plus the lock
    ''' image.
    ''' </summary>
    Private Sub Set_Style()
        Dim i As Integer = fg.Rows.Fixed
        Do While i <= fg.Rows.Count - 1
            For j As Integer = fg.Cols.Fixed To fg.Cols.Count - 1
                If fg(i, j) Is DBNull.Value Or fg(i, j).ToString() = "" Then
                    fg.SetCellStyle(i, j, fg.Styles("Normal_Style"))
                Else
                    Dim str As String = fg(i, j).ToString()
                    ' Empty strings were handled in the first branch, so indexing the last
                    ' character cannot fail here.
                    If str(str.Length - 1) <> vbCr Then
                        fg(i, j) = str.TrimEnd(Chr(13))
                        fg.SetCellStyle(i, j, fg.Styles("ReadOnly_Style"))
                        fg.SetCellImage(i, j, picLock.Image)
                    Else
                        fg.SetCellStyle(i, j, fg.Styles("LyThuyet_Style"))
                    End If
                End If
            Next
            i += 1
        Loop
    End Sub
    ''' <summary>
    ''' Lets the two header rows and the session column merge equal neighbouring cells, and centres
    ''' their text.
    ''' </summary>
    Private Sub Allow_merge()
        fg.Rows(0).AllowMerging = True
        fg.Rows(1).AllowMerging = True
        fg.Cols(0).AllowMerging = True

        fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Rows(1).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Rows(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg.Cols(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
    End Sub

    Private Sub TKB_giaovien_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Binding the data source can raise SelectedIndexChanged, but Loader is still False at
            ' that point, so no grid load happens yet.
            cboGiao_vien.DataSource = us4.Danhsach_giaovien()
            cboGiao_vien.DisplayMember = "Ten_giaovien"

            Loader = True
            If cboGiao_vien.Items.Count > 0 Then
                cboGiao_vien.SelectedIndex = idx_gv
                ' Setting SelectedIndex to the value it already has raises no change event, so the
                ' handler is called directly to make sure the grid loads.
                cboGiao_vien_SelectedIndexChanged(Nothing, Nothing)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnThoat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Returns True only for rows 3 through the last row and columns 1 through the last column.
    ''' </summary>
    Private Function In_range(ByVal row As Integer, ByVal col As Integer) As Boolean
        If row <= 2 Or row > fg.Rows.Count - 1 Then
            Return False
        ElseIf col <= 0 Or col > fg.Cols.Count - 1 Then
            Return False
        Else
            Return True
        End If
    End Function
    Private Sub fg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg.DoubleClick
        ' Row 0 holds the day headers and columns 0–1 hold the labels, so clicks there do nothing.
        If fg.RowSel = 0 Then Exit Sub
        If fg.ColSel <= 1 Then Exit Sub
        Try
            Dim idx_gv As Object = cboGiao_vien.SelectedIndex
            ' Example: a double-click on row 4, column 3 gives thu = 1 and tiet = 3.
            Dim thu As Integer = fg.ColSel - 2
            Dim tiet As Integer = fg.RowSel - 1

            ' Only cells whose event type is nonzero can be edited; the others are left as they
            ' are.
            If us4.Loai_sk_gv(idx_gv, thu, tiet) <> 0 Then
                Dim f As New frmNote
                f.Note = fg(fg.RowSel, fg.ColSel).ToString
                f.ShowDialog()
                If f.OK_Click Then
                    fg(fg.RowSel, fg.ColSel) = f.Note
                    ' The grid and the business object are updated together so the two stay in
                    ' step.
                    us4.dat_sk_nk_gv(idx_gv, thu, tiet, f.Note)
                    Changed = True
                End If

                ' The cell is restyled even after Cancel, based on whatever text it now holds.
                If fg(fg.RowSel, fg.ColSel).ToString <> "" Then
                    fg.SetCellStyle(fg.RowSel, fg.ColSel, fg.Styles("LyThuyet_Style"))
                Else
                    fg.SetCellStyle(fg.RowSel, fg.ColSel, fg.Styles("Normal_Style"))
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub fg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fg.KeyDown
        If e.KeyCode = Keys.Delete Then
            If fg.RowSel = 0 Then Exit Sub
            If fg.ColSel <= 1 Then Exit Sub
            If Thongbao("Chắc chắn bạn muốn xoá những sự kiện này không?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                Try
                    Dim idx_gv As Object = cboGiao_vien.SelectedIndex
                    Dim str As Object = ""
                    Dim thu As Integer = fg.ColSel - 2
                    Dim tiet As Integer = fg.RowSel - 1
                    ' The selection is clamped so that label column 0–1 and header row 0 are never
                    ' cleared. A selection from column 0 starts at column 2.
                    Dim left_col As Integer = Math.Max(fg.Selection.LeftCol, 2)
                    Dim right_col As Integer = fg.Selection.RightCol
                    Dim topMost As Integer = Math.Max(fg.Selection.TopRow, 1)
                    Dim bottomMost As Integer = fg.Selection.BottomRow
                    Dim row As Integer
                    Dim col As Integer
                    For col = left_col To right_col
                        For row = topMost To bottomMost
                            ' Đặt lại giá trị ô     
                            thu = col - 2
                            tiet = row - 1
                            ' Cells whose event type is zero are skipped, so locked cells inside
                            ' the selection keep their text.
                            If us4.Loai_sk_gv(idx_gv, thu, tiet) <> 0 Then
                                fg(row, col) = str
                                us4.dat_sk_nk_gv(idx_gv, thu, tiet, str)
                                If fg(row, col).ToString <> "" Then
                                    fg.SetCellStyle(row, col, fg.Styles("LyThuyet_Style"))
                                Else
                                    fg.SetCellStyle(row, col, fg.Styles("Normal_Style"))
                                End If

                                Changed = True
                            End If
                        Next
                    Next
                Catch ex As Exception
                    Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End Try
            End If
        End If
    End Sub

    Private Sub frmTKB_giaovien_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Fills the whole form with a vertical gradient (90 degrees) from gBgColor1 to gBgColor2.
        ' The brush is disposed right after painting.
        Dim brs As New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(brs, 0, 0, Me.Width, Me.Height)
        brs.Dispose()
    End Sub

    ''' <summary>
    ''' Pressing Enter in either size box applies both sizes at once.
    ''' </summary>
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

    Private Sub cboGiao_vien_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGiao_vien.SelectedIndexChanged
        ' Skips the reload during binding (Loader False) and when nothing is selected (index −1).
        If Loader And cboGiao_vien.SelectedIndex >= 0 Then
            fg.DataSource = us4.Lich_giaovien(cboGiao_vien.SelectedIndex)

            fg.Cols(0).AllowMerging = True
            Flexgrid_setup(fg)
            Format_fix_region(fg)

            ' Rows up to So_tiet_ca_NC are labelled S, rows up to twice that are labelled C, and
            ' the rest T. Example: with 5 periods per session, rows 1–5 are S, 6–10 are C and 11
            ' onward are T.
            For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                If i <= So_tiet_ca_NC Then
                    fg(i, 0) = "S"
                ElseIf i > So_tiet_ca_NC And i <= So_tiet_ca_NC * 2 Then
                    fg(i, 0) = "C"
                Else
                    fg(i, 0) = "T"
                End If
                ' Column 1 shows the period group for tiet = row − 1, the same mapping the edit
                ' handlers use.
                fg(i, 1) = Get_Nhom_tiet(i - 1)
            Next

            For j As Integer = fg.Cols.Fixed To fg.Cols.Count - 1
                ' Header row 0 gets the day name derived from each column's name.
                fg(0, j) = Get_Thu(fg.Cols(j).Name)
            Next
            ' Sizes are applied before styling, after the new data source has rebuilt the rows and
            ' columns.
            Set_WidHei()
            Set_Style()
        End If
    End Sub

    Private Sub btnNhap_sukien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            Dim idx_gv As Integer = cboGiao_vien.SelectedIndex
            Dim thu As Integer = fg.ColSel - 2
            Dim tiet As Integer = fg.RowSel - 1

            ' The selection is captured before the dialog opens, so the note applies to the range
            ' that was selected when the button was clicked.
            Dim r As C1.Win.C1FlexGrid.CellRange = fg.Selection
            Dim f As New frmNote
            f.Note = fg(fg.RowSel, fg.ColSel).ToString
            f.ShowDialog()
            If f.OK_Click Then
                Dim topMost As Integer = r.TopRow
                Dim bottomMost As Integer = r.BottomRow

                For r1 As Integer = topMost To bottomMost
                    Dim left_col As Integer = r.LeftCol
                    Dim right_col As Integer = r.RightCol

                    For c1 As Integer = left_col To right_col
                        ' Header row 0 and label columns 0–1 inside the selection are skipped.
                        If r1 > 0 And c1 > 1 Then
                            thu = c1 - 2
                            tiet = r1 - 1
                            If us4.Loai_sk_gv(idx_gv, thu, tiet) <> 0 Then
                                fg(r1, c1) = f.Note
                                us4.dat_sk_nk_gv(idx_gv, thu, tiet, f.Note)
                                Changed = True
                            End If
                            ' Every data cell in the selection is restyled from its current text,
                            ' including cells that were not writable.
                            If fg(r1, c1).ToString <> "" Then
                                fg.SetCellStyle(r1, c1, fg.Styles("LyThuyet_Style"))
                            Else
                                fg.SetCellStyle(r1, c1, fg.Styles("Normal_Style"))
                            End If
                        End If
                    Next
                Next
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub


#Region "IN_APP"
    Private Sub btnIn_PLAN__Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Turns the grid table into one DataRow whose columns are named "N" + row index + column
        ' index. For example, row 2, column 3 becomes N23.
        Dim _DT As DataTable = fg.DataSource
        Dim p_dt As New DataTable

        Dim i As Integer
        Dim [set] As Integer
        For i = 0 To _DT.Rows.Count - 1
            [set] = _DT.Columns.Count
            ' One column is added per table column for each table row, so there are rows × columns
            ' report fields in total.
            For j As Integer = 1 To [set]
                p_dt.Columns.Add("N" + i.ToString() + (j - 1).ToString(), GetType(String))
            Next
        Next
        Dim row As DataRow
        row = p_dt.NewRow()
        For i = 0 To _DT.Rows.Count - 1
            For j As Integer = 0 To _DT.Columns.Count - 1
                row("N" + i.ToString() + j.ToString()) = _DT.Rows(i)(j)
            Next
        Next
        p_dt.Rows.Add(row)
        p_dt.Columns.Add("Tu_ngay")
        p_dt.Columns.Add("Den_ngay")
        p_dt.Columns.Add("Ten_doi_tuong")
        Dim tu_ngay As String = "", den_ngay As String = ""
        ' Gets the start and end dates of the business object's week (Tuan_no), which become
        ' report fields next to the teacher name.
        getNgay_kh_tuan(us4.Tuan_no, tu_ngay, den_ngay)
        p_dt.Rows(0)("Tu_ngay") = tu_ngay
        p_dt.Rows(0)("Den_ngay") = den_ngay
        p_dt.Rows(0)("Ten_doi_tuong") = cboGiao_vien.Text
        Dim rpt As String = "TKB_tuan_giao_vien"
        Dim frm As New frmReportView
        ' Opens the TKB_tuan_giao_vien report as a modal dialog, with the one-row table as its
        ' data.
        frm.ShowDialog(rpt, p_dt, "", "", "", Nothing, "", Nothing, "", Nothing, Nothing)
    End Sub


#End Region


End Class
