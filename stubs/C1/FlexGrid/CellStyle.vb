' Stands in for C1.Win.C1FlexGrid.CellStyle and CellStyleCollection: named looks (font, colours, alignment,
' border, word wrap, image alignment) that the timetable grids add (Styles.Add("LyThuyet_Style")) and give to
' cells with SetCellStyle. A property left unset falls back to the style it was made from (Normal).
Namespace C1.Win.C1FlexGrid

    Public Class CellBorder
        Private ReadOnly _owner As CellStyle
        Private _style As BorderStyleEnum?
        Private _color As Color?
        Private _width As Integer?
        Private _dir As BorderDirEnum?
        Friend Sub New(owner As CellStyle)
            _owner = owner
        End Sub
        Private ReadOnly Property Base As CellBorder
            Get
                Return If(_owner.BaseStyle Is Nothing, Nothing, _owner.BaseStyle.Border)
            End Get
        End Property
        Public Property Style As BorderStyleEnum
            Get
                Return If(_style, If(Base Is Nothing, BorderStyleEnum.Flat, Base.Style))
            End Get
            Set(value As BorderStyleEnum)
                _style = value
            End Set
        End Property
        Public Property Color As Color
            Get
                Return If(_color, If(Base Is Nothing, SystemColors.ControlDark, Base.Color))
            End Get
            Set(value As Color)
                _color = value
            End Set
        End Property
        Public Property Width As Integer
            Get
                Return If(_width, If(Base Is Nothing, 1, Base.Width))
            End Get
            Set(value As Integer)
                _width = value
            End Set
        End Property
        Public Property Direction As BorderDirEnum
            Get
                Return If(_dir, If(Base Is Nothing, BorderDirEnum.Both, Base.Direction))
            End Get
            Set(value As BorderDirEnum)
                _dir = value
            End Set
        End Property
        Friend Sub CopyFrom(b As CellBorder)
            _style = b._style : _color = b._color : _width = b._width : _dir = b._dir
        End Sub
    End Class

    Public Class CellStyle
        Private _back As Color?
        Private _fore As Color?
        Private _font As Font
        Private _align As TextAlignEnum?
        Private _imgAlign As ImageAlignEnum?
        Private _wrap As Boolean?

        Friend Sub New(name As String, baseStyle As CellStyle)
            Me.Name = name
            Me.BaseStyle = baseStyle
            Border = New CellBorder(Me)
        End Sub

        Public ReadOnly Property Name As String
        ''' <summary>The style whose values this one takes where it sets none (Normal for added styles).</summary>
        Public Property BaseStyle As CellStyle
        Public ReadOnly Property Border As CellBorder

        Public Property BackColor As Color
            Get
                Return If(_back, If(BaseStyle Is Nothing, SystemColors.Window, BaseStyle.BackColor))
            End Get
            Set(value As Color)
                _back = value
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return If(_fore, If(BaseStyle Is Nothing, SystemColors.WindowText, BaseStyle.ForeColor))
            End Get
            Set(value As Color)
                _fore = value
            End Set
        End Property
        Public Property Font As Font
            Get
                Return If(_font, If(BaseStyle Is Nothing, Control.DefaultFont, BaseStyle.Font))
            End Get
            Set(value As Font)
                _font = value
            End Set
        End Property
        Public Property TextAlign As TextAlignEnum
            Get
                Return If(_align, If(BaseStyle Is Nothing, TextAlignEnum.GeneralCenter, BaseStyle.TextAlign))
            End Get
            Set(value As TextAlignEnum)
                _align = value
            End Set
        End Property
        Public Property ImageAlign As ImageAlignEnum
            Get
                Return If(_imgAlign, If(BaseStyle Is Nothing, ImageAlignEnum.LeftCenter, BaseStyle.ImageAlign))
            End Get
            Set(value As ImageAlignEnum)
                _imgAlign = value
            End Set
        End Property
        Public Property WordWrap As Boolean
            Get
                Return If(_wrap, BaseStyle IsNot Nothing AndAlso BaseStyle.WordWrap)
            End Get
            Set(value As Boolean)
                _wrap = value
            End Set
        End Property
        ''' <summary>A new style holding this one's own settings laid over another's (used to show a cell).</summary>
        Friend Function Over(lower As CellStyle) As CellStyle
            Dim s As New CellStyle(Name, lower)
            s._back = _back : s._fore = _fore : s._font = _font : s._align = _align : s._imgAlign = _imgAlign
            s._wrap = _wrap
            s.Border.CopyFrom(Border)
            Return s
        End Function

        ''' <summary>Reads "Key:Value;" settings as the designer's style strings write them.</summary>
        Friend Sub ParseSettings(text As String)
            For Each part In text.Split(";"c)
                Dim i = part.IndexOf(":"c)
                If i <= 0 Then Continue For
                Dim key = part.Substring(0, i).Trim(), value = part.Substring(i + 1).Trim()
                Try
                    Select Case key.ToLowerInvariant()
                        Case "backcolor" : BackColor = ParseColor(value)
                        Case "forecolor" : ForeColor = ParseColor(value)
                        Case "font" : Font = CType(New FontConverter().ConvertFromInvariantString(value), Font)
                        Case "textalign" : TextAlign = CType([Enum].Parse(GetType(TextAlignEnum), value, True), TextAlignEnum)
                        Case "imagealign" : ImageAlign = CType([Enum].Parse(GetType(ImageAlignEnum), value, True), ImageAlignEnum)
                        Case "wordwrap" : WordWrap = Boolean.Parse(value)
                        Case "border"
                            Dim bits = value.Split(","c)
                            Border.Style = CType([Enum].Parse(GetType(BorderStyleEnum), bits(0).Trim(), True), BorderStyleEnum)
                            If bits.Length > 1 Then Border.Width = CInt(bits(1).Trim())
                            If bits.Length > 2 Then Border.Color = ParseColor(bits(2).Trim())
                    End Select
                Catch ex As Exception
                    ' a setting that cannot be read keeps the inherited value
                End Try
            Next
        End Sub

        Private Shared Function ParseColor(value As String) As Color
            If value.Contains(",") Then
                Dim n = value.Split(","c).Select(Function(x) CInt(x.Trim())).ToArray()
                If n.Length = 4 Then Return Color.FromArgb(n(0), n(1), n(2), n(3))
                Return Color.FromArgb(n(0), n(1), n(2))
            End If
            Return CType(New ColorConverter().ConvertFromInvariantString(value), Color)
        End Function
    End Class

    Public Class CellStyleCollection
        Private ReadOnly _styles As New Dictionary(Of String, CellStyle)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>
        ''' Only four built-in styles are made here: Normal, Fixed, Highlight and EmptyArea.
        ''' C1FlexGrid's collection also holds others, such as Alternate, Focus, Editor, Search and
        ''' Frozen, so Item gives Nothing for those names in this stub.
        ''' </summary>
        Public Sub New()
            Dim n = AddStyle("Normal", Nothing)
            Dim f = AddStyle("Fixed", n)
            f.BackColor = SystemColors.Control
            f.ForeColor = SystemColors.ControlText
            f.Border.Style = BorderStyleEnum.Raised
            Dim h = AddStyle("Highlight", n)
            h.BackColor = SystemColors.Highlight
            h.ForeColor = SystemColors.HighlightText
            AddStyle("EmptyArea", n).BackColor = SystemColors.AppWorkspace
        End Sub

        ''' <summary>Styles as the designer's resource string gives them: Name{Key:Value;...} entries.</summary>
        Public Sub New(styleInfo As String)
            Me.New()
            ParseInfo(styleInfo)
        End Sub

        Friend Sub ParseInfo(styleInfo As String)
            If String.IsNullOrEmpty(styleInfo) Then Return
            For Each entry In styleInfo.Split(ControlChars.Tab, ControlChars.Cr, ControlChars.Lf)
                Dim i = entry.IndexOf("{"c), j = entry.LastIndexOf("}"c)
                If i <= 0 OrElse j < i Then Continue For
                Dim name = entry.Substring(0, i).Trim()
                Add(name).ParseSettings(entry.Substring(i + 1, j - i - 1))
            Next
        End Sub

        Private Function AddStyle(name As String, baseStyle As CellStyle) As CellStyle
            Dim s As New CellStyle(name, baseStyle)
            _styles(name) = s
            Return s
        End Function

        Public ReadOnly Property Normal As CellStyle
            Get
                Return _styles("Normal")
            End Get
        End Property
        Public ReadOnly Property Fixed As CellStyle
            Get
                Return _styles("Fixed")
            End Get
        End Property
        Friend ReadOnly Property Highlight As CellStyle
            Get
                Return _styles("Highlight")
            End Get
        End Property
        Friend ReadOnly Property EmptyArea As CellStyle
            Get
                Return _styles("EmptyArea")
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As CellStyle
            Get
                Dim s As CellStyle = Nothing
                Return If(_styles.TryGetValue(name, s), s, Nothing)
            End Get
        End Property

        ''' <summary>Adds a style made from Normal; a name already there gives back that style.</summary>
        Public Function Add(name As String) As CellStyle
            Return Add(name, Normal)
        End Function

        Public Function Add(name As String, basedOn As CellStyle) As CellStyle
            Dim s As CellStyle = Nothing
            If _styles.TryGetValue(name, s) Then Return s
            Return AddStyle(name, If(basedOn, Normal))
        End Function

    End Class

End Namespace
