' Stand-in for DevExpress.Utils.PointFloat: a control's location in report units, written from the report designers' use.
' Its converter reads "X, Y" (invariant culture), the form a report's .resx gives to ApplyResources.
Imports System.ComponentModel
Imports System.Globalization

Namespace DevExpress.Utils
    <TypeConverter(GetType(PointFloatConverter))>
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

    Public Class PointFloatConverter
        Inherits TypeConverter
        Public Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As Type) As Boolean
            Return sourceType Is GetType(String) OrElse MyBase.CanConvertFrom(context, sourceType)
        End Function
        Public Overrides Function ConvertFrom(context As ITypeDescriptorContext, culture As CultureInfo, value As Object) As Object
            If TypeOf value Is String Then
                Dim parts = CStr(value).Split(","c)
                Return New PointFloat(Single.Parse(parts(0), CultureInfo.InvariantCulture), Single.Parse(parts(1), CultureInfo.InvariantCulture))
            End If
            Return MyBase.ConvertFrom(context, culture, value)
        End Function
    End Class
End Namespace
