' Stand-in for DevExpress.XtraLayout (LayoutControl, LayoutControlGroup, LayoutControlItem, EmptySpaceItem, SplitterItem,
' BaseLayoutItem, SizeConstraintsType), written from the program's use. Items keep their designed bounds inside the Root
' group; the LayoutControl stretches them to its size and places each item's control beside the item's caption.
Imports System.ComponentModel
Imports DevExpress.Utils

Namespace DevExpress.XtraLayout

    Public Enum SizeConstraintsType
        [Default] = 0
        SupportHorzAlignment = 1
        Custom = 2
    End Enum

    Public MustInherit Class BaseLayoutItem
        Inherits Component
        Implements ISupportInitialize
        Public Property Name As String = ""
        Public Property Location As Point
        Public Property Size As Size
        Public Property Text As String = ""
        Public Property TextVisible As Boolean = True
        Public Property TextSize As Size
        Public Property TextLocation As Locations
        Public Property CustomizationFormText As String = ""
        Public Property AllowHotTrack As Boolean = True
        Public Property Visibility As Integer
        Public Property Tag As Object
        Public Property Parent As LayoutControlGroup
        Public ReadOnly Property AppearanceItemCaption As New AppearanceObject
        Public Property Bounds As Rectangle
            Get
                Return New Rectangle(Location, Size)
            End Get
            Set(value As Rectangle)
                Location = value.Location : Size = value.Size
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class LayoutControlItem
        Inherits BaseLayoutItem
        Public Property Control As Control
        Public Property SizeConstraintsType As SizeConstraintsType
        Public Property MinSize As Size
        Public Property MaxSize As Size
        Public Property ControlAlignment As ContentAlignment
        Public Property TextAlignMode As Integer
        Public Property Padding As Padding
    End Class

    Public Class EmptySpaceItem
        Inherits BaseLayoutItem
        Public Sub New()
            TextVisible = False
        End Sub
    End Class

    Public Class SplitterItem
        Inherits BaseLayoutItem
        Public Sub New()
            TextVisible = False
        End Sub
    End Class

    Public Class LayoutItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseLayoutItem)
        Friend Owner As LayoutControlGroup
        Public Sub AddRange(newItems As BaseLayoutItem())
            For Each i In newItems
                Add(i)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As BaseLayoutItem)
            MyBase.InsertItem(index, item)
            item.Parent = Owner
        End Sub
    End Class

    Public Class LayoutControlGroup
        Inherits BaseLayoutItem
        Public ReadOnly Property Items As New LayoutItemCollection
        Public Property GroupBordersVisible As Boolean = True
        Public Property EnableIndentsWithoutBorders As DefaultBoolean
        Public Property ExpandButtonVisible As Boolean
        Public Property Expanded As Boolean = True
        Public Property Padding As Padding
        Public Sub New()
            Items.Owner = Me
        End Sub
        Public Function AddItem(text As String, control As Control) As LayoutControlItem
            Dim it As New LayoutControlItem With {.Text = text, .Control = control}
            Items.Add(it)
            Return it
        End Function
        ''' <summary>Offset of the items from the group's corner: a caption and border when shown, else the indent.</summary>
        Friend Function ContentOffset(captionHeight As Integer) As Point
            If GroupBordersVisible Then Return New Point(6, If(TextVisible, captionHeight + 6, 6))
            Return If(Parent Is Nothing, New Point(10, 10), Point.Empty)
        End Function
    End Class

    Public Class OptionsCustomizationForm
        Public Property DesignTimeCustomizationFormPositionAndSize As Rectangle
        Public Property ShowPropertyGrid As Boolean
        Public Property AllowHandleDeleteKey As Boolean
    End Class

    Public Class LayoutControl
        Inherits ContainerControl
        Implements ISupportInitialize
        Private mRoot As LayoutControlGroup
        Private mInit As Integer
        Public ReadOnly Property OptionsCustomizationForm As New OptionsCustomizationForm
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property AllowCustomization As Boolean
        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Public Property Root As LayoutControlGroup
            Get
                Return mRoot
            End Get
            Set(value As LayoutControlGroup)
                mRoot = value : PerformLayout() : Invalidate()
            End Set
        End Property

        Private ReadOnly Property CaptionHeight As Integer
            Get
                Return Font.Height + 4
            End Get
        End Property

        ''' <summary>Screen bounds (in this control) of each item, the Root's design size stretched to the client size.</summary>
        Private Iterator Function ItemBounds(group As LayoutControlGroup, origin As Point, sx As Double, sy As Double) As IEnumerable(Of KeyValuePair(Of BaseLayoutItem, Rectangle))
            Dim off = group.ContentOffset(CaptionHeight)
            For Each it In group.Items
                Dim r As New Rectangle(origin.X + off.X + CInt(it.Location.X * sx), origin.Y + off.Y + CInt(it.Location.Y * sy),
                                       CInt(it.Size.Width * sx), CInt(it.Size.Height * sy))
                Yield New KeyValuePair(Of BaseLayoutItem, Rectangle)(it, r)
                Dim g = TryCast(it, LayoutControlGroup)
                If g IsNot Nothing Then
                    For Each kv In ItemBounds(g, r.Location, sx, sy)
                        Yield kv
                    Next
                End If
            Next
        End Function

        Private Function Scales() As Tuple(Of Double, Double)
            Dim w = Math.Max(1, mRoot.Size.Width), h = Math.Max(1, mRoot.Size.Height)
            Dim off = mRoot.ContentOffset(CaptionHeight)
            Dim sx = Math.Max(0.1, (ClientSize.Width - 2 * off.X) / Math.Max(1, w - 2 * off.X))
            Dim sy = Math.Max(0.1, (ClientSize.Height - 2 * off.Y) / Math.Max(1, h - 2 * off.Y))
            Return Tuple.Create(sx, sy)
        End Function

        Private Function TextWidth(it As BaseLayoutItem) As Integer
            If Not it.TextVisible OrElse TypeOf it Is LayoutControlGroup OrElse it.TextSize.Width <= 0 Then Return 0
            Return it.TextSize.Width + 5
        End Function

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If mRoot Is Nothing OrElse mInit > 0 Then Return
            Dim s = Scales()
            For Each kv In ItemBounds(mRoot, Point.Empty, s.Item1, s.Item2)
                Dim it = TryCast(kv.Key, LayoutControlItem)
                If it Is Nothing OrElse it.Control Is Nothing Then Continue For
                Dim r = Rectangle.Inflate(kv.Value, -2, -2)
                Dim tw = TextWidth(it)
                If it.TextLocation = Locations.Top AndAlso tw > 0 Then
                    r = New Rectangle(r.X, r.Y + it.TextSize.Height + 2, r.Width, r.Height - it.TextSize.Height - 2)
                Else
                    r = New Rectangle(r.X + tw, r.Y, r.Width - tw, r.Height)
                End If
                ' single-line editors keep their height
                Dim h = If(TypeOf it.Control Is DevExpress.XtraEditors.TextEdit AndAlso Not TypeOf it.Control Is DevExpress.XtraEditors.MemoEdit, Math.Min(r.Height, it.Control.Height), r.Height)
                If it.Control.Parent IsNot Me Then Controls.Add(it.Control)
                it.Control.SetBounds(r.X, r.Y, Math.Max(0, r.Width), Math.Max(0, h))
            Next
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If mRoot Is Nothing Then Return
            Dim s = Scales()
            For Each kv In ItemBounds(mRoot, Point.Empty, s.Item1, s.Item2)
                Dim it = kv.Key, r = kv.Value
                Dim g = TryCast(it, LayoutControlGroup)
                If g IsNot Nothing Then
                    If g.GroupBordersVisible Then
                        e.Graphics.DrawRectangle(SystemPens.ControlDark, New Rectangle(r.X, r.Y, r.Width - 1, r.Height - 1))
                        If g.TextVisible Then TextRenderer.DrawText(e.Graphics, g.Text, New Font(Font, FontStyle.Bold), New Point(r.X + 6, r.Y + 3), ForeColor)
                    End If
                    Continue For
                End If
                Dim tw = TextWidth(it)
                If tw = 0 Then Continue For
                Dim tr = If(it.TextLocation = Locations.Top, New Rectangle(r.X + 2, r.Y + 2, r.Width - 4, it.TextSize.Height),
                            New Rectangle(r.X + 2, r.Y + 2, tw - 2, r.Height - 4))
                TextRenderer.DrawText(e.Graphics, it.Text, it.AppearanceItemCaption.GetFont(Font), tr, it.AppearanceItemCaption.GetForeColor(ForeColor),
                                      TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis Or TextFormatFlags.SingleLine)
            Next
        End Sub

        Public Function GetItemByControl(c As Control) As LayoutControlItem
            If mRoot Is Nothing Then Return Nothing
            Return ItemBounds(mRoot, Point.Empty, 1, 1).Select(Function(kv) TryCast(kv.Key, LayoutControlItem)).FirstOrDefault(Function(i) i IsNot Nothing AndAlso i.Control Is c)
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInit += 1
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If mInit > 0 Then mInit -= 1
            If mInit = 0 Then PerformLayout() : Invalidate()
        End Sub
        Public Sub BeginUpdate()
            BeginInit()
        End Sub
        Public Sub EndUpdate()
            EndInit()
        End Sub
    End Class

End Namespace
