' Stand-in for DevExpress.Utils appearance types (AppearanceObject, SerializableAppearanceObject, AppearanceOptions,
' TextOptions, FormatInfo) and the enums DefaultBoolean, HorzAlignment, VertAlignment, WordWrap, Trimming, FormatType,
' written from the program's use.
Imports System.Drawing.Drawing2D

Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [True] = 0
        [False] = 1
        [Default] = 2
    End Enum

    Public Enum HorzAlignment
        [Default] = 0
        Near = 1
        Center = 2
        Far = 3
    End Enum

    Public Enum VertAlignment
        [Default] = 0
        Top = 1
        Center = 2
        Bottom = 3
    End Enum

    Public Enum WordWrap
        [Default] = 0
        Wrap = 1
        NoWrap = 2
    End Enum

    Public Enum Trimming
        [Default] = 0
        None = 1
        Character = 2
        Word = 3
        EllipsisCharacter = 4
        EllipsisWord = 5
        EllipsisPath = 6
    End Enum

    Public Enum FormatType
        None = 0
        Numeric = 1
        DateTime = 2
        Custom = 3
    End Enum

    Public Enum Locations
        [Default] = 0
        Top = 1
        Bottom = 2
        Left = 3
        Right = 4
    End Enum

    ''' <summary>Which of an appearance's values are applied.</summary>
    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseBorderColor As Boolean
        Public Property UseTextOptions As Boolean
        Public Property UseImage As Boolean

        Public Sub Assign(o As AppearanceOptions)
            UseFont = o.UseFont : UseForeColor = o.UseForeColor : UseBackColor = o.UseBackColor
            UseBorderColor = o.UseBorderColor : UseTextOptions = o.UseTextOptions : UseImage = o.UseImage
        End Sub
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property VAlignment As VertAlignment
        Public Property WordWrap As WordWrap
        Public Property Trimming As Trimming

        Public Sub Assign(o As TextOptions)
            HAlignment = o.HAlignment : VAlignment = o.VAlignment : WordWrap = o.WordWrap : Trimming = o.Trimming
        End Sub

        ''' <summary>Text flags for drawing text within a cell under these options.</summary>
        Public Function GetTextFormatFlags() As TextFormatFlags
            Dim f As TextFormatFlags = TextFormatFlags.NoPrefix
            Select Case HAlignment
                Case HorzAlignment.Center : f = f Or TextFormatFlags.HorizontalCenter
                Case HorzAlignment.Far : f = f Or TextFormatFlags.Right
                Case Else : f = f Or TextFormatFlags.Left
            End Select
            Select Case VAlignment
                Case VertAlignment.Top : f = f Or TextFormatFlags.Top
                Case VertAlignment.Bottom : f = f Or TextFormatFlags.Bottom
                Case Else : f = f Or TextFormatFlags.VerticalCenter
            End Select
            ' Trimming is never read: text that does not wrap always ends in an ellipsis, while in
            ' DevExpress the Trimming option chooses how such text is cut.
            If WordWrap = WordWrap.Wrap Then f = f Or TextFormatFlags.WordBreak Else f = f Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis
            Return f
        End Function

        ''' <summary>ContentAlignment matching the alignment, for Windows Forms controls.</summary>
        Public Function ToContentAlignment() As ContentAlignment
            Dim row As Integer = If(VAlignment = VertAlignment.Top, 0, If(VAlignment = VertAlignment.Bottom, 2, 1))
            Dim col As Integer = If(HAlignment = HorzAlignment.Center, 1, If(HAlignment = HorzAlignment.Far, 2, 0))
            Return CType(1 << (row * 4 + col), ContentAlignment)
        End Function
    End Class

    ''' <summary>Colours, font and text layout of a visual element.</summary>
    Public Class AppearanceObject
        Private mFont As Font
        Private mForeColor As Color = Color.Empty
        Private mBackColor As Color = Color.Empty
        Private mBackColor2 As Color = Color.Empty
        Private mBorderColor As Color = Color.Empty
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
        Public Property GradientMode As LinearGradientMode
        Public Property FontStyleDelta As FontStyle
        Public Property FontSizeDelta As Integer
        Public Property Image As Image
        Public Event Changed As EventHandler

        Public Sub New()
        End Sub

        Public Property Font As Font
            Get
                Return mFont
            End Get
            Set(value As Font)
                mFont = value : Options.UseFont = value IsNot Nothing : OnChanged()
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return mForeColor
            End Get
            Set(value As Color)
                mForeColor = value : Options.UseForeColor = Not value.IsEmpty : OnChanged()
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return mBackColor
            End Get
            Set(value As Color)
                mBackColor = value : Options.UseBackColor = Not value.IsEmpty : OnChanged()
            End Set
        End Property

        Public Property BackColor2 As Color
            Get
                Return mBackColor2
            End Get
            Set(value As Color)
                mBackColor2 = value : OnChanged()
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return mBorderColor
            End Get
            Set(value As Color)
                mBorderColor = value : Options.UseBorderColor = Not value.IsEmpty : OnChanged()
            End Set
        End Property

        Protected Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Sub Assign(source As AppearanceObject)
            If source Is Nothing Then Return
            mFont = source.mFont : mForeColor = source.mForeColor : mBackColor = source.mBackColor
            mBackColor2 = source.mBackColor2 : mBorderColor = source.mBorderColor
            GradientMode = source.GradientMode : FontStyleDelta = source.FontStyleDelta : FontSizeDelta = source.FontSizeDelta
            Image = source.Image
            Options.Assign(source.Options) : TextOptions.Assign(source.TextOptions)
            OnChanged()
        End Sub

        Public Sub Reset()
            Assign(New AppearanceObject())
            Options.Assign(New AppearanceOptions())
        End Sub

        ''' <summary>The font to draw with: own font (if used) or the given default, with the style and size deltas applied.</summary>
        Public Function GetFont(defaultFont As Font) As Font
            Dim f As Font = If(Options.UseFont AndAlso mFont IsNot Nothing, mFont, defaultFont)
            If f Is Nothing Then f = Control.DefaultFont
            If FontStyleDelta = FontStyle.Regular AndAlso FontSizeDelta = 0 Then Return f
            ' the derived font is kept while its base and deltas stay the same
            If mDerivedFrom IsNot f OrElse mDerived Is Nothing OrElse mDerived.Style <> (f.Style Or FontStyleDelta) OrElse mDerived.Size <> Math.Max(1.0F, f.Size + FontSizeDelta) Then
                mDerived = New Font(f.FontFamily, Math.Max(1.0F, f.Size + FontSizeDelta), f.Style Or FontStyleDelta)
                mDerivedFrom = f
            End If
            Return mDerived
        End Function
        Private mDerived As Font
        Private mDerivedFrom As Font

        Public Function GetForeColor(defaultColor As Color) As Color
            Return If(Options.UseForeColor AndAlso Not mForeColor.IsEmpty, mForeColor, defaultColor)
        End Function

        Public Function GetBackColor(defaultColor As Color) As Color
            Return If(Options.UseBackColor AndAlso Not mBackColor.IsEmpty, mBackColor, defaultColor)
        End Function

        ''' <summary>Gives a Windows Forms control this appearance's font and colours where they are set.</summary>
        Public Sub ApplyTo(c As Control)
            If c Is Nothing Then Return
            If Options.UseFont AndAlso mFont IsNot Nothing OrElse FontStyleDelta <> FontStyle.Regular OrElse FontSizeDelta <> 0 Then c.Font = GetFont(c.Font)
            If Options.UseForeColor AndAlso Not mForeColor.IsEmpty Then c.ForeColor = mForeColor
            If Options.UseBackColor AndAlso Not mBackColor.IsEmpty Then c.BackColor = mBackColor
        End Sub

        ''' <summary>Draws a text in a rectangle with this appearance's font, colour and text options.</summary>
        Public Sub DrawString(cache As DevExpress.Utils.Drawing.GraphicsCache, text As String, bounds As Rectangle)
            DrawString(cache, text, bounds, GetForeColor(SystemColors.ControlText))
        End Sub
        Public Sub DrawString(cache As DevExpress.Utils.Drawing.GraphicsCache, text As String, bounds As Rectangle, foreColor As Color)
            TextRenderer.DrawText(cache.Graphics, text, GetFont(Control.DefaultFont), bounds, foreColor, TextOptions.GetTextFormatFlags())
        End Sub
        Public Sub DrawString(cache As DevExpress.Utils.Drawing.GraphicsCache, text As String, bounds As Rectangle, brush As Brush)
            Dim sb = TryCast(brush, SolidBrush)
            If sb IsNot Nothing Then
                DrawString(cache, text, bounds, sb.Color)
            Else
                Using sf As New StringFormat()
                    sf.Alignment = If(TextOptions.HAlignment = HorzAlignment.Center, StringAlignment.Center, If(TextOptions.HAlignment = HorzAlignment.Far, StringAlignment.Far, StringAlignment.Near))
                    sf.LineAlignment = If(TextOptions.VAlignment = VertAlignment.Top, StringAlignment.Near, If(TextOptions.VAlignment = VertAlignment.Bottom, StringAlignment.Far, StringAlignment.Center))
                    cache.Graphics.DrawString(text, GetFont(Control.DefaultFont), brush, bounds, sf)
                End Using
            End If
        End Sub

        ''' <summary>Fills a rectangle with the back colour (a gradient to BackColor2 when that is set).</summary>
        Public Sub FillRectangle(cache As DevExpress.Utils.Drawing.GraphicsCache, bounds As Rectangle)
            If mBackColor.IsEmpty Then Return
            If mBackColor2.IsEmpty Then
                cache.Graphics.FillRectangle(cache.GetSolidBrush(mBackColor), bounds)
            Else
                cache.Graphics.FillRectangle(cache.GetGradientBrush(bounds, mBackColor, mBackColor2, GradientMode), bounds)
            End If
        End Sub
    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

    ''' <summary>Display format of a value: a .NET format string of the given kind.</summary>
    Public Class FormatInfo
        Public Property FormatType As FormatType
        Public Property FormatString As String = ""
        Public Property Format As IFormatProvider

        Public Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If String.IsNullOrEmpty(FormatString) OrElse FormatType = FormatType.None Then Return Convert.ToString(value)
            Dim f As IFormattable = TryCast(value, IFormattable)
            If f Is Nothing Then Return Convert.ToString(value)
            Try
                If FormatString.Contains("{") Then Return String.Format(FormatString, value)
                Return f.ToString(FormatString, Format)
            Catch ex As FormatException
                Return Convert.ToString(value)
            End Try
        End Function
    End Class

End Namespace
