' Shows one class's weekly timetable in a C1FlexGrid and lets the user write, change or clear
' notes in its slots. The shared us4 object supplies the class list and each class's schedule
' table, tells whether a slot may be edited (Loai_sk_lop) and stores notes (dat_sk_nk_lop). A grid
' cell at row r and column c maps to tiet = r - 1 and thu = c - 2; row 0 holds the day headers and
' columns 0 and 1 hold the period labels. Each class change rebinds the grid, then reapplies
' labels, sizes and styles in that order. Every stored edit sets Changed.
Imports System.Drawing.Drawing2D

Public Class frmTKB_lop
    ''' <summary>
    ''' Business object passed in by the caller; every handler reads from it and writes to it.
    ''' </summary>
    Private us4 As ESS.Bussines.Xep_ThoiKhoaBieu_BLL
    Dim idx_lop As Integer
    ''' <summary>
    ''' Stays False until the combo box is bound in Load, so SelectedIndexChanged events raised
    ''' during binding return at once.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' Public so the caller can check, after the form closes, whether any slot was written.
    ''' </summary>
    Public Changed As Boolean = False
    Sub New(ByVal us As ESS.Bussines.Xep_ThoiKhoaBieu_BLL, ByVal idx_lop As Integer)
        InitializeComponent()
        us4 = us
        Me.idx_lop = idx_lop
    End Sub

    ''' <summary>
    ''' If either text box holds text that CInt cannot convert, the empty Catch leaves every size
    ''' unchanged, because the conversions run before any height is set.
    ''' </summary>
    Private Sub Set_WidHei()
        Try
            Dim wid As Integer = CInt(txtWid.Text)
            Dim hei As Integer = CInt(txtHei.Text)

            fg.Rows(0).Height = 30
            For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                fg.Rows(i).Height = hei
            Next
            For i As Integer = fg.Cols.Fixed To fg.Cols.Count - 1
                fg.Cols(i).Width = wid
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Empty or DBNull cells get Normal_Style. Text that does not end in a carriage return gets
    ''' ReadOnly_Style and the lock image. Text that ends in one gets LyThuyet_Style and keeps the
    ''' CR. For example, "Toán" is locked, while "Toán" &amp; vbCr is not.
    ''' </summary>
    Private Sub Set_Style()
        For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
            For h As Integer = fg.Cols.Fixed To fg.Cols.Count - 1
                If fg(i, h) Is DBNull.Value Or fg(i, h).ToString = "" Then
                    fg.SetCellStyle(i, h, fg.Styles("Normal_Style"))
                Else
                    Dim temp As String = fg(i, h).ToString
                    If temp.Chars(temp.Length - 1) <> vbCr Then
                        fg(i, h) = temp.TrimEnd(Chr(13))
                        fg.SetCellStyle(i, h, fg.Styles("ReadOnly_Style"))
                        fg.SetCellImage(i, h, picLock.Image)
                    Else
                        fg.SetCellStyle(i, h, fg.Styles("LyThuyet_Style"))
                    End If
                End If
            Next
        Next

    End Sub
    ''' <summary>
    ''' Lets equal neighbouring cells merge in rows 0 and 1 and in column 0, and centres the text of
    ''' the header rows and the label column.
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

    ''' <summary>
    ''' Loader must be set before SelectedIndex. The handler is also called directly because binding
    ''' may already have selected idx_lop, and setting the same index raises no event. An
    ''' out-of-range idx_lop throws here and is reported in the message box.
    ''' </summary>
    Private Sub TKB_giaovien_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            cboLop.DataSource = us4.Danhsach_lop()
            cboLop.DisplayMember = "Ten_lop"
            Loader = True
            If cboLop.Items.Count > 0 Then
                cboLop.SelectedIndex = idx_lop
                cboLop_SelectedIndexChanged(Nothing, Nothing)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub fg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg.DoubleClick
        ' Clicks on the header row or the label columns are ignored.
        If fg.RowSel = 0 Then Return
        If fg.ColSel <= 1 Then Return
        Try
            Dim lop As Integer = Me.cboLop.SelectedIndex

            ' Example: row 3, column 4 gives thu 2 and tiet 2.
            Dim thu As Integer = (fg.ColSel - 2)
            Dim tiet As Integer = fg.RowSel - 1
            Dim ok As Integer = us4.Loai_sk_lop(lop, thu, tiet)
            ' A slot for which Loai_sk_lop returns 0 cannot be edited, so no dialog opens.
            If ok = 0 Then Return
            Dim fr As New frmNote
            fr.Note = fg.Item(fg.RowSel, fg.ColSel).ToString
            fr.ShowDialog()
            If fr.OK_Click Then
                fg.Item(fg.RowSel, fg.ColSel) = fr.Note
                us4.dat_sk_nk_lop(lop, thu, tiet, fr.Note)
                Changed = True
            End If
            ' The cell is restyled by its content even when the dialog was cancelled.
            If fg.Item(fg.RowSel, fg.ColSel).ToString <> "" Then
                fg.SetCellStyle(fg.RowSel, fg.ColSel, fg.Styles("LyThuyet_Style"))
            Else
                fg.SetCellStyle(fg.RowSel, fg.ColSel, fg.Styles("Normal_Style"))
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub fg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fg.KeyDown
        If e.KeyCode = Keys.Delete Then
            If fg.RowSel = 0 Then Return
            If fg.ColSel <= 1 Then Return
            If Thongbao("Chắc chắn bạn muốn xoá những sự kiện này không?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                Try


                    Dim lop As Integer = Me.cboLop.SelectedIndex
                    Dim NoiDung As String = ""
                    Dim thu As Integer = (fg.ColSel - 2)
                    Dim tiet As Integer = fg.RowSel - 1
                    ' Clamping to column 2 and row 1 keeps the loops off the label columns and the
                    ' header row.
                    Dim Col1 As Integer = Math.Max(fg.Selection.LeftCol, 2)
                    Dim Col2 As Integer = fg.Selection.RightCol
                    ' Every data cell in the selection is cleared; the header row and the label
                    ' columns are left out even where the selection starts in them.
                    For j As Integer = Col1 To Col2
                        Dim Row1 As Integer = Math.Max(fg.Selection.TopRow, 1)
                        Dim Row2 As Integer = fg.Selection.BottomRow
                        For i As Integer = Row1 To Row2
                            thu = j - 2
                            tiet = i - 1

                            ' Slots whose type is 0 are skipped and keep their text.
                            Dim ok As Integer = us4.Loai_sk_lop(lop, thu, tiet)
                            If ok = 0 Then Continue For
                            fg.Item(i, j) = NoiDung
                            us4.dat_sk_nk_lop(lop, thu, tiet, NoiDung)
                            ' NoiDung is empty, so each cleared cell ends up with Normal_Style.
                            If fg.Item(i, j).ToString <> "" Then
                                fg.SetCellStyle(i, j, fg.Styles("LyThuyet_Style"))
                            Else
                                fg.SetCellStyle(i, j, fg.Styles("Normal_Style"))
                            End If
                            Changed = True
                        Next
                    Next

                Catch ex As Exception
                    Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End Try
            End If
        End If
    End Sub

    Private Sub frmTKB_lop_Paint(sender As Object, e As Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Fill the form with a gradient.
        Dim gGraphicObject As Brush = New LinearGradientBrush(New Rectangle(0, 0, Width, Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(gGraphicObject, 0, 0, Width, Height)
        gGraphicObject.Dispose()

    End Sub

    Private Sub txtHei_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHei.KeyDown
        ' Pressing Enter in either box applies both width and height.
        If e.KeyCode = Keys.Return Then Call Set_WidHei()
    End Sub

    Private Sub txtWid_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWid.KeyDown
        If e.KeyCode = Keys.Return Then Call Set_WidHei()
    End Sub

    Private Sub cboLop_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboLop.SelectedIndexChanged
        If Me.Loader = False Then Exit Sub
        If cboLop.SelectedIndex < 0 Then Exit Sub
        ' This local shadows the idx_lop field, so the field keeps the index the form was opened
        ' with.
        Dim idx_lop As Integer = cboLop.SelectedIndex

        ' Rebinding resets row labels, header text, sizes and styles, which is why all of them are
        ' rewritten below.
        fg.DataSource = us4.Lich_lop(idx_lop)
        fg.Cols(0).AllowMerging = True
        Flexgrid_setup(Me.fg)
        Format_fix_region(Me.fg)
        For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
            ' With So_tiet_ca_NC = 5, rows 1–5 are labelled "S", rows 6–10 "C" and later rows "T".
            If i <= So_tiet_ca_NC Then
                fg(i, 0) = "S"
            ElseIf i > So_tiet_ca_NC And i <= So_tiet_ca_NC * 2 Then
                fg(i, 0) = "C"
            Else

                fg(i, 0) = "T"
            End If
            ' Row i shows period i - 1, matching the tiet used by the edit handlers.
            fg(i, 1) = Get_Nhom_tiet(i - 1)
        Next
        For i As Integer = fg.Cols.Fixed To (fg.Cols.Count - 1)
            ' The day header is taken from the column's Name, which must be numeric for CInt. A
            ' failure here propagates to the caller, such as Load's Catch.
            fg(0, i) = Get_Thu(CInt(fg.Cols(i).Name))
        Next

        Set_WidHei()
        Set_Style()
    End Sub
    Private Sub btnNhap_sukien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            Dim lop As Integer = Me.cboLop.SelectedIndex
            Dim thu As Integer = (fg.ColSel - 2) 'giá trị thu
            Dim tiet As Integer = fg.RowSel - 1   'giá trị tiết
            ' The selection is captured before the dialog opens, so the note goes to the cells
            ' that were selected when the button was clicked.
            Dim Selection As C1.Win.C1FlexGrid.CellRange = fg.Selection
            Dim ok As frmNote = New frmNote
            ' The dialog starts with the text of the cursor cell only, even when several cells are
            ' selected.
            ok.Note = fg.Item(fg.RowSel, fg.ColSel).ToString
            ok.ShowDialog()
            If ok.OK_Click Then
                Dim Row1 As Integer = Selection.TopRow
                Dim Row2 As Integer = Selection.BottomRow
                For i As Integer = Row1 To Row2
                    Dim Col1 As Integer = Selection.LeftCol
                    Dim Col2 As Integer = Selection.RightCol
                    For j As Integer = Col1 To Col2
                        ' Unlike the Delete handler, the selection is not clamped; header and
                        ' label cells are filtered out here. For example, rows 1–2 and columns 2–3
                        ' give four slots (thu 0–1, tiet 0–1).
                        If i > 0 And j > 1 Then 'neu la chon vao lich thi dieu kien moi dung
                            thu = j - 2
                            tiet = i - 1
                            Dim ok2 As Integer = us4.Loai_sk_lop(lop, thu, tiet)
                            ' Slots whose type is 0 keep their old text but are still restyled by
                            ' their content below.
                            If ok2 <> 0 Then
                                fg.Item(i, j) = ok.Note
                                us4.dat_sk_nk_lop(lop, thu, tiet, ok.Note)
                                Changed = True
                            End If
                            If fg.Item(i, j).ToString <> "" Then
                                fg.SetCellStyle(i, j, fg.Styles("LyThuyet_Style"))
                            Else
                                fg.SetCellStyle(i, j, fg.Styles("Normal_Style"))
                            End If
                        End If
                    Next
                Next
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub btnIn_PLAN__Click(sender As Object, e As EventArgs)
        ' Flattens the grid's table into a single report row, then adds the week's dates and the
        ' class name.
        Dim fg_datasource As DataTable = CType(fg.DataSource, DataTable)

        'tạo nơi chứa dữ liệu, giống như suddatasoure của bảng
        Dim Bang_du_liệu As New DataTable
        '1tạo các côt để chứa dữ liệu
        For k As Integer = 0 To fg_datasource.Rows.Count - 1
            Dim c As Integer = fg_datasource.Columns.Count
            For i As Integer = 1 To c
                ' Column names join the row index and the column index, for example "N12" for row
                ' 1, column 2.
                Bang_du_liệu.Columns.Add("N" + (k).ToString + (i - 1).ToString, GetType(String))
            Next
        Next
        Dim r As DataRow
        r = Bang_du_liệu.NewRow

        '3 vòng lặp đổ dữ liệu vào dòng r
        For k As Integer = 0 To (fg_datasource.Rows.Count - 1)
            For j As Integer = 0 To (fg_datasource.Columns.Count - 1)
                r("N" + (k).ToString + (j).ToString) = fg_datasource.Rows(k)(j)
            Next
        Next

        '4
        Bang_du_liệu.Rows.Add(r)
        Bang_du_liệu.Columns.Add("Tu_ngay")
        Bang_du_liệu.Columns.Add("Den_ngay")
        Bang_du_liệu.Columns.Add("Ten_doi_tuong")
        Dim tu, den As String
        ' The week's start and end values are taken from us4.Tuan_no through tu and den and stored
        ' in row 0.
        Call getNgay_kh_tuan(Me.us4.Tuan_no, tu, den)
        Bang_du_liệu.Rows(0)("Tu_ngay") = tu
        Bang_du_liệu.Rows(0)("Den_ngay") = den
        Bang_du_liệu.Rows(0)("Ten_doi_tuong") = Me.cboLop.Text
        '5 đưa vào report        
        Dim reportname = "TKB_tuan_lop"
        '6
        Dim frm As New frmReportView
        ' Opens the "TKB_tuan_lop" report on the one-row table; the other arguments are left empty
        ' or Nothing.
        frm.ShowDialog(reportname, Bang_du_liệu, "", "", "", Nothing, "", Nothing, "", Nothing, Nothing)
    End Sub

End Class
