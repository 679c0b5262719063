' Part of the stand-in for DevExpress.XtraGrid printing (GridControl/ColumnView ShowPrintPreview, Print, ExportToPdf),
' written from the program's use: the view's visible columns and filtered rows laid out as a report of the
' DevExpress.XtraReports stand-in, which previews, prints and exports them.
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI

Namespace DevExpress.XtraGrid.Views.Base

    Friend Class GridPrintDocument
        Private ReadOnly _rep As New XtraReport()

        Public Sub New(v As ColumnView)
            Dim t = v.ExportTable()
            Dim cols = v.GetVisibleColumns()
            _rep.DataSource = t
            ' Unlike DevExpress grid printing, which stays portrait unless told otherwise, this
            ' stub switches to landscape once the visible column widths pass 700. It also scales
            ' the columns to fill the page. For example, widths summing to 1000 give a 900-wide
            ' page and k = 0.9.
            _rep.Landscape = cols.Sum(Function(c) c.Width) > 700
            Dim pageW As Single = If(_rep.Landscape, 900, 650)
            Dim k = pageW / Math.Max(1, cols.Sum(Function(c) c.Width))
            Dim header As New PageHeaderBand()
            Dim detail As New DetailBand()
            header.SizeF = New SizeF(pageW, 30)
            detail.SizeF = New SizeF(pageW, 20)
            If v.ViewCaption <> "" AndAlso v.OptionsView.ShowViewCaption Then
                Dim rh As New ReportHeaderBand()
                rh.SizeF = New SizeF(pageW, 30)
                rh.Controls.Add(New XRLabel() With {.Text = v.ViewCaption, .LocationFloat = New PointFloat(0, 0), .SizeF = New SizeF(pageW, 28),
                                .Font = New Font("Tahoma", 12, FontStyle.Bold), .TextAlignment = TextAlignment.MiddleCenter})
                _rep.Bands.Add(rh)
            End If
            Dim x As Single = 0
            For i = 0 To cols.Count - 1
                Dim w = cols(i).Width * k
                header.Controls.Add(New XRLabel() With {.Text = cols(i).GetCaption(), .LocationFloat = New PointFloat(x, 0), .SizeF = New SizeF(w, 30),
                                    .Borders = BorderSide.All, .Font = New Font("Tahoma", 8, FontStyle.Bold), .TextAlignment = TextAlignment.MiddleCenter, .BackColor = Color.Gainsboro})
                Dim cell As New XRLabel() With {.LocationFloat = New PointFloat(x, 0), .SizeF = New SizeF(w, 20), .Borders = BorderSide.All,
                                                .Font = New Font("Tahoma", 8), .TextAlignment = TextAlignment.MiddleLeft}
                cell.DataBindings.Add("Text", Nothing, t.Columns(i).ColumnName)
                detail.Controls.Add(cell)
                x += w
            Next
            _rep.Bands.Add(header)
            _rep.Bands.Add(detail)
        End Sub

        Public Sub ShowPreview()
            _rep.ShowPreview()
        End Sub

        Public Sub Print()
            _rep.Print()
        End Sub

        Public Sub ExportToPdf(path As String)
            _rep.ExportToPdf(path)
        End Sub
    End Class
End Namespace
