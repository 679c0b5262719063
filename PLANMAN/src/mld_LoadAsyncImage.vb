' Shows thumbnails in the grid's "Display Image" column, where each row's cell value is a file
' path. A data source change cancels the bulk pass and every per-cell load, disposes the cached
' images, allocates one Image slot per table row and starts a background pass that loads each
' file, or a stock picture, scaled to 80 pixels high. Drawing a cell fits the cached thumbnail
' into the cell and centers it. If no thumbnail is cached yet, drawing starts a per-cell load that
' stores its image on the UI thread and asks the grid to redraw. Both loaders fill a slot only
' while it is still empty, and the image that loses is disposed.
Imports System.Threading.Tasks
Imports System.Threading
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Module mld_LoadAsyncImage

    ''' <summary>
    ''' Indexed by data source row index and shared by the bulk pass, the per-cell loads and
    ''' drawing.
    ''' </summary>
    Private imageArr() As Image
    Private Const THUMBNAIL_IMG_HEIGHT As Integer = 80 'Or whatever
    ''' <summary>
    ''' Set by the data source handler and used by drawing and per-cell loads, so that handler must
    ''' run first.
    ''' </summary>
    Dim myView As GridView
    Private cancelTaskSourceGridView As New CancellationTokenSource
    ''' <summary>
    ''' Touched from the drawing path and from the data source handler, so every use takes a lock on
    ''' it.
    ''' </summary>
    Private listCancelTaskSourceVisibleRow As New List(Of System.Threading.CancellationTokenSource)

    Public Sub GridControl_DataSourceChanged(sender As Object, e As EventArgs)
        Dim src = TryCast(sender, DevExpress.XtraGrid.GridControl)
        myView = TryCast(src.FocusedView, GridView)
        Dim dtb As DataTable = TryCast(src.DataSource, DataTable)
        cancelTaskSourceGridView.Cancel() 'in case this is being loaded in the background
        ' Per-cell loads check their token on the UI thread before storing, so none writes into
        ' the array allocated below.
        SyncLock listCancelTaskSourceVisibleRow
            For Each c As CancellationTokenSource In listCancelTaskSourceVisibleRow
                c.Cancel()
            Next
        End SyncLock
        ' Disposes every cached image and clears the array, so drawing skips the column until the
        ' new array exists.
        DisposeImageArr() 'in case this is being changed
        If dtb Is Nothing Then Exit Sub
        ReDim imageArr(dtb.Rows.Count - 1)
        Dim cts As New CancellationTokenSource
        cancelTaskSourceGridView = cts
        Dim arr() As Image = imageArr
        Task.Factory.StartNew(Sub() AsyncLoadImage(cts, dtb, arr), cts.Token)
    End Sub

    Private Sub AsyncLoadImage(cancelSource As CancellationTokenSource, dtb As DataTable, imgArr() As Image)
        ' Uses the table and array this pass was started with, so a later data source change,
        ' which replaces imageArr, doesn't redirect these writes.
        For i As Integer = 0 To dtb.Rows.Count - 1
            If Not cancelSource.Token.IsCancellationRequested Then
                Dim strImageSource As String = dtb.Rows(i).Item("Display Image")
                Dim img As Image
                If System.IO.File.Exists(strImageSource) Then
                    Using fs As New System.IO.FileStream(strImageSource, IO.FileMode.Open, IO.FileAccess.Read)
                        ' A 400x200 file gives a 160x80 thumbnail, and the full-size image is
                        ' disposed inside ResizeImage.
                        img = ResizeImage(Image.FromStream(fs), THUMBNAIL_IMG_HEIGHT, True)
                        fs.Close()
                    End Using
                Else
                    ' Stock picture for a missing file; each access returns a new bitmap, so ResizeImage disposes it.
                    img = ResizeImage(My.Resources.Close, THUMBNAIL_IMG_HEIGHT, True)
                End If
                ' If a per-cell load already filled this slot, its image is kept and this one is
                ' disposed.
                If Interlocked.CompareExchange(imgArr(i), img, Nothing) IsNot Nothing Then img.Dispose()
            Else
                Exit For
            End If
        Next

    End Sub

    Public Sub BandedGridView1_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs)
        If e.Column.FieldName = "Display Image" Then
            If imageArr IsNot Nothing Then
                Dim listIndex As Integer = myView.GetDataSourceRowIndex(e.RowHandle)

                If listIndex > -1 AndAlso imageArr(listIndex) IsNot Nothing Then
                    Dim img = imageArr(listIndex)
                    Dim r = e.Bounds
                    ' Scales to fit both sides: a 100x40 cell and a 160x80 image give a scale of
                    ' 0.5 and an 80x40 rectangle, which is shifted right by 10 and down by 0.
                    Dim scale = Math.Min(r.Width / img.Width, r.Height / img.Height)
                    r.Width = Convert.ToInt32(img.Width * scale)
                    r.Height = Convert.ToInt32(img.Height * scale)
                    r.X += Convert.ToInt32(((e.Bounds.Width - r.Width) / 2))
                    r.Y += Convert.ToInt32(((e.Bounds.Height - r.Height) / 2))
                    e.Graphics.DrawImage(img, r)
                Else
                    ' At most 20 row loads are tracked and the oldest is cancelled first.
                    ' Cancellation is checked when the load starts and again before its image is stored.
                    Dim cancel_check As New CancellationTokenSource
                    SyncLock listCancelTaskSourceVisibleRow
                        listCancelTaskSourceVisibleRow.Add(cancel_check)
                        ' Trims the list to 20 entries, so only the newest requests stay able to
                        ' finish.
                        If listCancelTaskSourceVisibleRow.Count > 20 Then
                            listCancelTaskSourceVisibleRow(0).Cancel()
                            listCancelTaskSourceVisibleRow.RemoveAt(0)
                        End If
                    End SyncLock
                    Task.Factory.StartNew(Sub() AsyncLoadImageDrawCell(e, cancel_check), cancel_check)
                End If
            End If
            ' Suppresses the grid's default drawing, so the path text is never shown, even while
            ' loading.
            e.Handled = True
        End If
    End Sub

    Private Sub AsyncLoadImageDrawCell(e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs, cancelSource As CancellationTokenSource)
        If cancelSource.Token.IsCancellationRequested Then
            Exit Sub
        End If
        Dim img As Image
        If System.IO.File.Exists(CStr(e.CellValue)) Then
            ' The loaded file image is disposed after resizing, because disposeOriginal defaults
            ' to True.
            img = ResizeImage(Image.FromFile(CStr(e.CellValue)), THUMBNAIL_IMG_HEIGHT)
        Else
            img = ResizeImage(My.Resources.Close, THUMBNAIL_IMG_HEIGHT, True)
        End If
        ' Stores the image on the UI thread, where a data source change cancels this load first.
        ' Writes the same value back on the UI thread to make the grid redraw the cell, which then
        ' finds the cached image.
        myView.GridControl.BeginInvoke(Sub()
                                           If cancelSource.Token.IsCancellationRequested Then
                                               img.Dispose()
                                               Exit Sub
                                           End If
                                           ' Maps the handle again at store time, because rows may
                                           ' have moved since the load started; a negative index
                                           ' discards the image.
                                           Dim listIndex As Integer = myView.GetDataSourceRowIndex(e.RowHandle)
                                           If listIndex < 0 Then
                                               img.Dispose()
                                               Exit Sub
                                           End If
                                           ' A slot that is already filled, by the bulk pass or by
                                           ' an earlier draw, keeps its image.
                                           If Interlocked.CompareExchange(imageArr(listIndex), img, Nothing) IsNot Nothing Then img.Dispose()
                                           myView.SetRowCellValue(e.RowHandle, "Display Image", myView.GetRowCellValue(e.RowHandle, "Display Image"))
                                       End Sub)
    End Sub

    Private Sub DisposeImageArr()
        If imageArr Is Nothing Then Exit Sub
        For i As Integer = 0 To imageArr.Length - 1
            If imageArr(i) Is Nothing Then Continue For
            ' Disposing here makes any reference still held to an old image unusable, so the array
            ' is cleared right after.
            imageArr(i).Dispose()
        Next
        imageArr = Nothing
    End Sub

    Function ResizeImage(ByVal b As Image, ByVal width As Integer, ByVal height As Integer, Optional ByVal disposeOriginal As Boolean = True) As Image
        ' Draws the whole source stretched onto a new bitmap of the requested size.
        Dim newImage As Image = New Bitmap(width, height)
        Using g As Graphics = Graphics.FromImage(newImage)
            g.DrawImage(b, 0, 0, width, height)
            If disposeOriginal Then
                b.Dispose()
                b = Nothing
            End If
        End Using
        Return newImage
    End Function

    Function ResizeImage(ByVal b As Image, ByVal height As Integer, Optional ByVal disposeOriginal As Boolean = True) As Image
        ' Keeps the aspect ratio: a height of 80 and a 300x120 image give a width of 200.
        Dim width = Convert.ToInt32(CDbl(height) / b.Height * b.Width)
        Return ResizeImage(b, width, height, disposeOriginal)
    End Function

End Module
