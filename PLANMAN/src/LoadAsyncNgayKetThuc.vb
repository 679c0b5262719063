' Shows a per-row value in the grid's "Ngay_ket_thuc" column that is fetched in the background.
' When the grid's data source changes, the previous pass is cancelled, a string array with one
' slot per table row is allocated, and a background task fills it by running a database query for
' each row with a numeric ID_lop_tc. Cell drawing shows the stored text once its slot is filled
' and "Loading..." until then. The array, the view and the cancellation source are shared module
' state, and the data source handler must run before any drawing so that myView is set.
Imports System.Threading.Tasks
Imports System.Threading
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Module LoadAsyncNgayKetThuc

    ''' <summary>
    ''' Indexed by data source row index, not by row handle; a slot stays Nothing until its query
    ''' finishes.
    ''' </summary>
    Private NgayKetThucArr() As String
    Private Const THUMBNAIL_IMG_HEIGHT As Integer = 80 'Or whatever
    Dim myView As GridView
    Private cancelTaskSourceGridView As New CancellationTokenSource
    Private listCancelTaskSourceVisibleRow As New List(Of System.Threading.CancellationTokenSource)

    Public Sub GridControl_DataSourceChanged(sender As Object, e As EventArgs)
        Dim src = TryCast(sender, DevExpress.XtraGrid.GridControl)
        myView = TryCast(src.FocusedView, GridView)
        Dim dtb As DataTable = TryCast(src.DataSource, DataTable)
        ' The old pass checks its token before each row, so it stops within one query and only
        ' ever writes to its own array.
        cancelTaskSourceGridView.Cancel() 'in case this is being loaded in the background
        DisposeImageArr() 'in case this is being changed
        If dtb Is Nothing Then Exit Sub
        ' An empty table gives a zero-length array, so the background loop does no work.
        ReDim NgayKetThucArr(dtb.Rows.Count - 1)
        Dim cts As New CancellationTokenSource
        cancelTaskSourceGridView = cts
        Dim arr() As String = NgayKetThucArr
        Task.Factory.StartNew(Sub() AsyncLoadNgayKetThuc(cts, dtb, arr), cts.Token)
    End Sub

    Private Sub AsyncLoadNgayKetThuc(cancelSource As CancellationTokenSource, dtb As DataTable, imgArr() As String)
        ' Uses the table and array this pass was started with, so a data source change doesn't
        ' redirect these writes.
        For i As Integer = 0 To dtb.Rows.Count - 1
            If Not cancelSource.Token.IsCancellationRequested Then
                ' A non-numeric ID leaves its slot Nothing, so that cell keeps showing
                ' "Loading...".
                If IsNumeric(dtb.Rows(i).Item("ID_lop_tc")) Then
                    Dim Sql As String = "SELECT dbo.getNgayKetThucLopTinChi(" & dtb.Rows(i).Item("ID_lop_tc") & ")"
                    ' Takes the first cell of the result as text and requests a five-minute cache
                    ' expiry from ESSConnect.
                    Dim valueNgayKT As String = ESSConnect.Connect.SelectTable(Sql, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0).ToString
                    imgArr(i) = valueNgayKT
                End If

            Else
                Exit For
            End If
        Next

    End Sub

    Public Sub BandedGridView1_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs)
        If e.Column.FieldName = "Ngay_ket_thuc" Then
            If NgayKetThucArr IsNot Nothing Then
                ' Maps the drawn row handle to its table row; the result is negative when the row
                ' has no data source row.
                Dim listIndex As Integer = myView.GetDataSourceRowIndex(e.RowHandle)
                If listIndex > -1 AndAlso NgayKetThucArr(listIndex) IsNot Nothing Then
                    e.DisplayText = NgayKetThucArr(listIndex)
                Else
                    e.DisplayText = "Loading..."
                End If
            End If

            ' Leaves drawing to the grid, which then shows the replaced DisplayText.
            e.Handled = False
        End If
    End Sub

    Private Sub DisposeImageArr()
        If NgayKetThucArr Is Nothing Then Exit Sub
        For i As Integer = 0 To NgayKetThucArr.Length - 1
            If NgayKetThucArr(i) Is Nothing Then Continue For

        Next
        NgayKetThucArr = Nothing
    End Sub

    Function ResizeImage(ByVal b As Image, ByVal width As Integer, ByVal height As Integer, Optional ByVal disposeOriginal As Boolean = True) As Image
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
        ' Keeps the aspect ratio: a height of 80 and a 200x100 image give a width of 160.
        Dim width = Convert.ToInt32(CDbl(height) / b.Height * b.Width)
        Return ResizeImage(b, width, height, disposeOriginal)
    End Function

End Module
