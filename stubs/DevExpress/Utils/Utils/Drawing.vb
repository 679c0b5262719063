' Stand-in for DevExpress.Utils.Drawing (GraphicsCache, ObjectInfoArgs, HeaderObjectInfoArgs), written from the program's use.
Imports System.Drawing.Drawing2D

Namespace DevExpress.Utils.Drawing

    ''' <summary>A Graphics with pens and brushes kept for reuse while drawing.</summary>
    Public Class GraphicsCache
        Implements IDisposable
        Public ReadOnly Property Graphics As Graphics
        Private ReadOnly mPens As New Dictionary(Of Tuple(Of Color, Single), Pen)
        Private ReadOnly mBrushes As New Dictionary(Of Color, SolidBrush)
        Private ReadOnly mOther As New List(Of IDisposable)

        Public Sub New(g As Graphics)
            Graphics = g
        End Sub
        Public Sub New(e As PaintEventArgs)
            Me.New(e.Graphics)
        End Sub

        Public Function GetPen(c As Color) As Pen
            Return GetPen(c, 1)
        End Function
        Public Function GetPen(c As Color, width As Single) As Pen
            Dim key = Tuple.Create(c, width)
            Dim p As Pen = Nothing
            If Not mPens.TryGetValue(key, p) Then p = New Pen(c, width) : mPens(key) = p
            Return p
        End Function
        Public Function GetSolidBrush(c As Color) As Brush
            Dim b As SolidBrush = Nothing
            If Not mBrushes.TryGetValue(c, b) Then b = New SolidBrush(c) : mBrushes(c) = b
            Return b
        End Function
        Public Function GetGradientBrush(rect As Rectangle, c1 As Color, c2 As Color, mode As LinearGradientMode) As Brush
            If rect.Width <= 0 OrElse rect.Height <= 0 Then Return GetSolidBrush(c1)
            Dim b As New LinearGradientBrush(rect, c1, c2, mode)
            mOther.Add(b)
            Return b
        End Function
        Public Sub FillRectangle(brush As Brush, r As Rectangle)
            Graphics.FillRectangle(brush, r)
        End Sub
        Public Sub FillRectangle(c As Color, r As Rectangle)
            Graphics.FillRectangle(GetSolidBrush(c), r)
        End Sub
        Public Sub DrawRectangle(pen As Pen, r As Rectangle)
            Graphics.DrawRectangle(pen, r)
        End Sub
        Public Sub DrawString(text As String, font As Font, brush As Brush, r As Rectangle, format As StringFormat)
            Graphics.DrawString(text, font, brush, r, format)
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            For Each p In mPens.Values
                p.Dispose()
            Next
            For Each b In mBrushes.Values
                b.Dispose()
            Next
            For Each o In mOther
                o.Dispose()
            Next
            mPens.Clear() : mBrushes.Clear() : mOther.Clear()
        End Sub
    End Class

    Public Class ObjectInfoArgs
        Public Property Bounds As Rectangle
        Public Property Cache As GraphicsCache
        Public Property State As Integer
    End Class

    ''' <summary>What a column or band header draws: caption, bounds, appearance.</summary>
    Public Class HeaderObjectInfoArgs
        Inherits ObjectInfoArgs
        Public Property Caption As String = ""
        Public Property AllowColoring As Boolean
        Public ReadOnly Property Appearance As New AppearanceObject
    End Class

End Namespace
