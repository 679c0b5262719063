' Prints the training programme of a specialization year by year: the programme's subjects (the caller's view)
' grouped by year of study (terms 1-2 are year 1, 3-4 year 2, ...), under the programme's heading.
Public Class lorlaVia_InChuongTrinhNamHoc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The grid is read-only and sizes its columns to their content; the print handler reads its
    ''' rows and visible columns straight from this grid.
    ''' </summary>
    Private ReadOnly grdChuongTrinh As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}
    Private ReadOnly lblTieuDe As New Label With {.Dock = DockStyle.Top, .Height = 48, .TextAlign = ContentAlignment.MiddleCenter,
        .Font = New Font("Times New Roman", 12, FontStyle.Bold)}
    Private ReadOnly cmdIn As New Button With {.Text = "In", .Dock = DockStyle.Bottom, .Height = 30}

    Public Sub New()
        Text = "In chương trình đào tạo theo năm học"
        Size = New System.Drawing.Size(900, 600)
        StartPosition = FormStartPosition.CenterParent
        Controls.Add(grdChuongTrinh)
        Controls.Add(lblTieuDe)
        Controls.Add(cmdIn)
        AddHandler cmdIn.Click, AddressOf cmdIn_Click
    End Sub

    ''' <summary>
    ''' Sets the heading, binds a sorted copy of the caller's rows, then shows the form modally. The
    ''' narrow specialization is added in parentheses only when it is non-empty.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal dv As DataView, ByVal Ten_he As String, ByVal Ten_chuyen_nganh As String,
                                    ByVal Chuyen_nganh_hep As String, ByVal Khoa_hoc As Object)
        lblTieuDe.Text = "CHƯƠNG TRÌNH ĐÀO TẠO " & Ten_he.ToUpper() & " - CHUYÊN NGÀNH " & Ten_chuyen_nganh.ToUpper() &
            If(String.IsNullOrEmpty(Chuyen_nganh_hep), "", " (" & Chuyen_nganh_hep & ")") & vbCrLf & "KHÓA " & Khoa_hoc.ToString()
        ' ToTable copies the view's visible rows into a new table, so the computed column below is
        ' never added to the caller's table.
        Dim dt As DataTable = dv.ToTable()
        If dt.Columns.Contains("Ky_thu") Then
            ' Maps each term to its year of study: term 3 gives 4/2 - 0 = 2, and term 4 gives 5/2
            ' - 1/2 = 2, so terms 3 and 4 share year 2.
            dt.Columns.Add("Nam_thu", GetType(Integer), "(Ky_thu + 1) / 2 - ((Ky_thu + 1) % 2) / 2")
            ' The sort goes on DefaultView because that is what the grid binds to. Without a
            ' Ky_thu column the rows keep their copied order and have no year column.
            dt.DefaultView.Sort = "Nam_thu, Ky_thu"
        End If
        grdChuongTrinh.DataSource = dt.DefaultView
        MyBase.ShowDialog()
    End Sub

    ''' <summary>Prints the grid's rows page by page, the heading on the first page.</summary>
    Private Sub cmdIn_Click(sender As Object, e As EventArgs)
        ' Only visible columns are printed, in collection order.
        Dim cols = grdChuongTrinh.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).ToList()
        Dim rowIdx As Integer = 0
        Using doc As New Drawing.Printing.PrintDocument()
            ' Resets the row counter at the start of each print run, so a print started from the
            ' preview begins again at the first row.
            AddHandler doc.BeginPrint, Sub(s, pe) rowIdx = 0
            AddHandler doc.PrintPage,
                Sub(s, pe)
                    Dim f As New Font("Times New Roman", 9)
                    Dim y As Single = pe.MarginBounds.Top
                    ' A row counter of 0 means this is the first page, the only one that gets the
                    ' heading.
                    If rowIdx = 0 Then
                        pe.Graphics.DrawString(lblTieuDe.Text, lblTieuDe.Font, Brushes.Black, pe.MarginBounds.Left, y)
                        y += 50
                    End If
                    ' Columns share the margin width equally. Math.Max keeps the divisor at 1 when
                    ' no column is visible.
                    Dim w As Single = pe.MarginBounds.Width / Math.Max(cols.Count, 1)
                    For j As Integer = 0 To cols.Count - 1
                        pe.Graphics.DrawString(cols(j).HeaderText, f, Brushes.Black, pe.MarginBounds.Left + j * w, y)
                    Next
                    y += 20
                    ' Rows are drawn until the top of the next row passes the bottom margin, so
                    ' the last row on a page can overhang by up to 18 units.
                    While rowIdx < grdChuongTrinh.Rows.Count AndAlso y < pe.MarginBounds.Bottom
                        For j As Integer = 0 To cols.Count - 1
                            ' The cell is found by the column's Index, so hidden columns are
                            ' skipped. Text is clipped to a box of width w and height 18.
                            pe.Graphics.DrawString(Convert.ToString(grdChuongTrinh.Rows(rowIdx).Cells(cols(j).Index).Value), f, Brushes.Black,
                                                   New RectangleF(pe.MarginBounds.Left + j * w, y, w, 18))
                        Next
                        y += 18
                        rowIdx += 1
                    End While
                    ' Another page is requested while any grid row is still undrawn.
                    pe.HasMorePages = rowIdx < grdChuongTrinh.Rows.Count
                End Sub
            Using dlg As New PrintPreviewDialog With {.Document = doc}
                dlg.ShowDialog(Me)
            End Using
        End Using
    End Sub
End Class
