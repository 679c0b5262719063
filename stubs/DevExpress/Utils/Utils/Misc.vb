' Stand-in for DevExpress.Utils KeyShortcut, ToolTipAnchor, ImageCollection, ImageCollectionStreamer, DXMouseEventArgs
' and DevExpress.Utils.Svg.SvgImage, written from the program's use.
Imports System.ComponentModel

Namespace DevExpress.Utils

    Public Enum ToolTipAnchor
        [Default] = 0
        [Object] = 1
        Cursor = 2
    End Enum

    Public Class KeyShortcut
        Public ReadOnly Property Key As Keys
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
        Public Shared ReadOnly Property Empty As New KeyShortcut(Keys.None)
        Public ReadOnly Property IsExist As Boolean
            Get
                Return Key <> Keys.None
            End Get
        End Property
        Public Overrides Function ToString() As String
            Return If(IsExist, New KeysConverter().ConvertToString(Key), "")
        End Function
    End Class

    ''' <summary>Serialized images of an ImageCollection as a designer stores them: a list of images.</summary>
    <Serializable>
    Public Class ImageCollectionStreamer
        Public ReadOnly Property Images As New List(Of Image)
    End Class

    ''' <summary>A list of images that buttons and editors take by index.</summary>
    Public Class ImageCollection
        Inherits Component
        Implements ISupportInitialize
        Public ReadOnly Property Images As New ImageCollectionImages
        Public Property ImageSize As Size = New Size(16, 16)

        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property ImageStream As ImageCollectionStreamer
            Get
                Dim s As New ImageCollectionStreamer
                s.Images.AddRange(Images.List)
                Return s
            End Get
            Set(value As ImageCollectionStreamer)
                Images.List.Clear()
                If value IsNot Nothing Then Images.List.AddRange(value.Images)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

    ''' <summary>The images of an ImageCollection.</summary>
    Public Class ImageCollectionImages
        Implements IEnumerable
        Friend ReadOnly List As New List(Of Image)
        Default Public ReadOnly Property Item(index As Integer) As Image
            Get
                Return If(index >= 0 AndAlso index < List.Count, List(index), Nothing)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
        Public Sub Add(img As Image)
            List.Add(img)
        End Sub
        ''' <summary>
        ''' The body is empty, so the name is ignored and images can't be found by name in this
        ''' stub; in DevExpress this gives the image at that index a key by which it can be fetched.
        ''' </summary>
        Public Sub SetKeyName(index As Integer, name As String)
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    ''' <summary>Mouse arguments that carry a Handled flag.</summary>
    Public Class DXMouseEventArgs
        Inherits MouseEventArgs
        Public Property Handled As Boolean
        Public Sub New(button As MouseButtons, clicks As Integer, x As Integer, y As Integer, delta As Integer)
            MyBase.New(button, clicks, x, y, delta)
        End Sub
        Public Shared Function GetMouseArgs(e As MouseEventArgs) As DXMouseEventArgs
            Dim d As DXMouseEventArgs = TryCast(e, DXMouseEventArgs)
            If d IsNot Nothing Then Return d
            Return New DXMouseEventArgs(e.Button, e.Clicks, e.X, e.Y, e.Delta)
        End Function
        Public Shared Function GetMouseArgs(e As EventArgs) As DXMouseEventArgs
            Dim m As MouseEventArgs = TryCast(e, MouseEventArgs)
            If m IsNot Nothing Then Return GetMouseArgs(m)
            Dim p As Point = Control.MousePosition
            Return New DXMouseEventArgs(Control.MouseButtons, 1, p.X, p.Y, 0)
        End Function
    End Class

End Namespace

Namespace DevExpress.Utils.Svg
    ''' <summary>A vector image; kept as its source text and drawn as a plain bitmap where a raster image is needed.</summary>
    Public Class SvgImage
        Public Property Source As String
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Only the raw text is read and kept; DevExpress's SvgImage parses the document into its
        ''' elements when loading, which this stub never does.
        ''' </summary>
        Public Sub New(stream As IO.Stream)
            Using r As New IO.StreamReader(stream)
                Source = r.ReadToEnd()
            End Using
        End Sub
        Public Shared Function FromFile(path As String) As SvgImage
            Using s = IO.File.OpenRead(path)
                Return New SvgImage(s)
            End Using
        End Function
    End Class
End Namespace
