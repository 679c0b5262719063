' Stand-in for the DevExpress report preview window: the pages of a report one below the other, with
' print, export (PDF, Excel), zoom and page buttons.
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Localization

Namespace DevExpress.XtraReports.UI
    Public Class ReportPreviewForm
        Inherits Form
        Private ReadOnly report As XtraReport
        Private ReadOnly canvas As New PageCanvas()
        Private ReadOnly host As New Panel With {.Dock = DockStyle.Fill, .AutoScroll = True, .BackColor = Color.Gray}
        Private ReadOnly pageLabel As New ToolStripLabel()

        Public Sub New(report As XtraReport)
            Me.report = report
            Dim loc = PreviewLocalizer.Active
            Text = loc.GetLocalizedString(PreviewStringId.PreviewForm_Caption) & If(String.IsNullOrEmpty(report.DisplayName), "", " - " & report.DisplayName)
            Size = New Size(1000, 760)
            StartPosition = FormStartPosition.CenterScreen
            KeyPreview = True
            canvas.Report = report
            host.Controls.Add(canvas)
            Dim bar As New ToolStrip()
            ' This bar has only print, PDF and XLSX export, page stepping, zoom and close. The
            ' DevExpress preview also offers search, page setup, watermark and export to further
            ' formats such as DOCX, RTF, HTML, CSV and images.
            bar.Items.Add(loc.GetLocalizedString(PreviewStringId.MenuItem_Print), Nothing, Sub() PrintReport())
            bar.Items.Add(loc.GetLocalizedString(PreviewStringId.MenuItem_PdfDocument), Nothing, Sub() Export("pdf"))
            bar.Items.Add(loc.GetLocalizedString(PreviewStringId.MenuItem_XlsxDocument), Nothing, Sub() Export("xlsx"))
            bar.Items.Add(New ToolStripSeparator())
            bar.Items.Add(loc.GetLocalizedString(PreviewStringId.TB_TTip_PreviousPage), Nothing, Sub() GoPage(-1))
            bar.Items.Add(loc.GetLocalizedString(PreviewStringId.TB_TTip_NextPage), Nothing, Sub() GoPage(1))
            bar.Items.Add(pageLabel)
            bar.Items.Add(New ToolStripSeparator())
            bar.Items.Add(loc.GetLocalizedString(PreviewStringId.TB_TTip_ZoomIn), Nothing, Sub() SetZoom(canvas.Zoom * 1.25F))
            bar.Items.Add(loc.GetLocalizedString(PreviewStringId.TB_TTip_ZoomOut), Nothing, Sub() SetZoom(canvas.Zoom / 1.25F))
            bar.Items.Add(loc.GetLocalizedString(PreviewStringId.MenuItem_Exit), Nothing, Sub() Close())
            Controls.Add(host)
            Controls.Add(bar)
            AddHandler host.Scroll, Sub() UpdatePageLabel()
            AddHandler host.MouseWheel, Sub() UpdatePageLabel()
            SetZoom(1)
        End Sub

        Public ReadOnly Property PageCount As Integer
            Get
                Return report.Pages.Count
            End Get
        End Property
        Public ReadOnly Property CurrentPage As Integer
            Get
                Return canvas.PageAt(-host.AutoScrollPosition.Y + 1)
            End Get
        End Property

        Public Sub SetZoom(z As Single)
            canvas.Zoom = Math.Max(0.2F, Math.Min(5, z))
            canvas.Size = canvas.Layout()
            host.PerformLayout()
            canvas.Invalidate()
            UpdatePageLabel()
        End Sub

        Public Sub GoPage(delta As Integer)
            Dim target = Math.Max(0, Math.Min(PageCount - 1, CurrentPage + delta))
            If PageCount = 0 Then Return
            host.AutoScrollPosition = New Point(0, CInt(canvas.PageTop(target)))
            UpdatePageLabel()
        End Sub

        Private Sub UpdatePageLabel()
            pageLabel.Text = If(PageCount = 0, "0 / 0", (CurrentPage + 1) & " / " & PageCount)
        End Sub

        Private Sub PrintReport()
            Try
                report.PrintDialog()
            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End Sub

        Private Sub Export(kind As String)
            Using dlg As New SaveFileDialog()
                dlg.Filter = If(kind = "pdf", "PDF (*.pdf)|*.pdf", "Excel (*.xlsx)|*.xlsx")
                dlg.FileName = report.GetType().Name & "." & kind
                If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
                If kind = "pdf" Then report.ExportToPdf(dlg.FileName) Else report.ExportToXlsx(dlg.FileName)
            End Using
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Select Case e.KeyCode
                Case Keys.Escape : Close()
                Case Keys.PageDown : GoPage(1)
                Case Keys.PageUp : GoPage(-1)
            End Select
        End Sub
    End Class

    ''' <summary>Draws a report's pages one below the other at a zoom (1 = 96 pixels per inch).</summary>
    Friend Class PageCanvas
        Inherits Control
        Public Report As XtraReport
        Public Zoom As Single = 1
        Private Const Gap As Integer = 16

        Public Sub New()
            DoubleBuffered = True
            BackColor = Color.Gray
        End Sub

        Private Function Scale(p As Page) As Single
            Return 96.0F * Zoom / p.Dpi
        End Function
        Public Function PageTop(i As Integer) As Single
            Dim y As Single = Gap
            For k = 0 To i - 1
                y += Report.Pages(k).PageSize.Height * Scale(Report.Pages(k)) + Gap
            Next
            Return y
        End Function
        Public Function PageAt(y As Single) As Integer
            For k = Report.Pages.Count - 1 To 0 Step -1
                If PageTop(k) - Gap <= y Then Return k
            Next
            Return 0
        End Function
        Public Shadows Function Layout() As Size
            Dim w As Single = 0
            For Each p In Report.Pages
                w = Math.Max(w, p.PageSize.Width * Scale(p))
            Next
            Return New Size(CInt(w) + 2 * Gap, CInt(PageTop(Report.Pages.Count)))
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            g.PageUnit = GraphicsUnit.Pixel
            Dim y As Single = Gap
            For i = 0 To Report.Pages.Count - 1
                Dim p = Report.Pages(i)
                Dim s = Scale(p)
                Dim r As New RectangleF((Width - p.PageSize.Width * s) / 2, y, p.PageSize.Width * s, p.PageSize.Height * s)
                If r.IntersectsWith(e.ClipRectangle) Then
                    g.FillRectangle(Brushes.White, r)
                    g.DrawRectangle(Pens.Black, r.X, r.Y, r.Width, r.Height)
                    Dim nums = Report.PageNumbers(i)
                    PagePainter.DrawPage(g, p, nums(0), nums(1), s, r.Location)
                End If
                y += r.Height + Gap
            Next
        End Sub
    End Class
End Namespace
