' Stand-in for DevExpress.XtraGrid.Views.Card (CardView, CardHitInfo, CardCaptionCustomDrawEventArgs),
' Views.Layout (LayoutView) and Views.Tile (TileView), written from the program's use. They show their rows
' the way a GridView does.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid.Views.Card

    Public Class CardView
        Inherits ColumnView

        Public Sub New()
        End Sub

        Public Sub New(grid As GridControl)
            MyBase.New(grid)
        End Sub

        Public Property CardCaptionFormat As String = "Record N {0}"
        Public Property MaximumCardRows As Integer = -1
        Public Property FocusedCardTopFieldIndex As Integer

        Public Event CustomDrawCardCaption As CardCaptionCustomDrawEventHandler

        ''' The caption of a card: CardCaptionFormat with {0} = row number and {1}.. = visible column values.
        Public Function GetCardCaption(rowHandle As Integer) As String
            Dim args As New List(Of Object) From {rowHandle + 1}
            For Each c In GetVisibleColumns()
                args.Add(GetRowCellDisplayText(rowHandle, c))
            Next
            Try
                Return String.Format(CardCaptionFormat, args.ToArray())
            Catch
                Return CardCaptionFormat
            End Try
        End Function

        ''' <summary>
        ''' The hit info here carries only the point, the row handle and the column, found as for a
        ''' plain grid, with no HitTest value such as a card caption; the DevExpress CardHitInfo
        ''' also tells which part of a card was hit.
        ''' </summary>
        Public Shadows Function CalcHitInfo(pt As Point) As ViewInfo.CardHitInfo
            Dim g = MyBase.CalcHitInfo(pt)
            Return New ViewInfo.CardHitInfo() With {.HitPoint = pt, .RowHandle = g.RowHandle, .Column = g.Column}
        End Function

        Public Shadows Function CalcHitInfo(x As Integer, y As Integer) As ViewInfo.CardHitInfo
            Return CalcHitInfo(New Point(x, y))
        End Function

        Friend Sub OnCustomDrawCardCaption(e As CardCaptionCustomDrawEventArgs)
            RaiseEvent CustomDrawCardCaption(Me, e)
        End Sub
    End Class

    Public Class CardCaptionCustomDrawEventArgs
        Inherits EventArgs

        Public Sub New(g As Graphics, bounds As Rectangle, rowHandle As Integer, appearance As AppearanceObject, caption As String)
            Me.Graphics = g
            Me.Bounds = bounds
            Me.RowHandle = rowHandle
            Me.Appearance = appearance
            CardCaption = caption
            Cache = New DevExpress.Utils.Drawing.GraphicsCache(g)
        End Sub

        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property Cache As DevExpress.Utils.Drawing.GraphicsCache
        Public ReadOnly Property Bounds As Rectangle
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Appearance As AppearanceObject
        Public Property CardCaption As String
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub CardCaptionCustomDrawEventHandler(sender As Object, e As CardCaptionCustomDrawEventArgs)
End Namespace

Namespace DevExpress.XtraGrid.Views.Card.ViewInfo
    Public Class CardHitInfo
        Public Property HitPoint As Point
        Public Property RowHandle As Integer = GridControl.InvalidRowHandle
        Public Property Column As DevExpress.XtraGrid.Columns.GridColumn

    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Layout
    Public Class LayoutView
        Inherits ColumnView

        Public Sub New()
        End Sub

        Public Sub New(grid As GridControl)
            MyBase.New(grid)
        End Sub

    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Tile
    Public Class TileView
        Inherits ColumnView

        Public Sub New()
        End Sub

        Public Sub New(grid As GridControl)
            MyBase.New(grid)
        End Sub
    End Class
End Namespace
