' Stand-in for DevExpress.Utils.PointFloat: a control's location in report units, written from the report designers' use.
Namespace DevExpress.Utils
    Public Structure PointFloat
        Public Property X As Single
        Public Property Y As Single
        Public Sub New(x As Single, y As Single)
            Me.X = x
            Me.Y = y
        End Sub
        Public Function ToPointF() As PointF
            Return New PointF(X, Y)
        End Function
        Public Overrides Function ToString() As String
            Return String.Format("{0}, {1}", X, Y)
        End Function
    End Structure
End Namespace
