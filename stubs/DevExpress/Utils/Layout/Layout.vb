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
        ''' <summary>
        ''' Visibility is a plain number that the layout never reads, so every item is placed and
        ''' painted; in DevExpress it is a LayoutVisibility value that can hide the item.
        ''' </summary>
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
        ''' <summary>
        ''' SizeConstraintsType, MinSize and Padding are only stored and the layout ignores them,
        ''' while DevExpress applies minimum and maximum sizes when the constraints type is Custom.
        ''' </summary>
        Public Property SizeConstraintsType As SizeConstraintsType
        Public Property MinSize As Size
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
        ''' <summary>
        ''' The splitter is an inert item here: it cannot be dragged to resize its neighbours as a
        ''' DevExpress SplitterItem can.
        ''' </summary>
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
        ''' <summary>
        ''' Expanded and ExpandButtonVisible are only stored: no expand button is drawn and a
        ''' collapsed group still shows its items, unlike DevExpress.
        ''' </summary>
        Public Property Expanded As Boolean = True
        Public Property Padding As Padding
        Public Sub New()
            Items.Owner = Me
        End Sub
        ''' <summary>Offset of the items from the group's corner: a caption and border when shown, else the indent.</summary>
        Friend Function ContentOffset(captionHeight As Integer) As Point
            If GroupBordersVisible Then Return New Point(6, If(TextVisible, captionHeight + 6, 6))
            Return If(Parent Is Nothing, New Point(10, 10), Point.Empty)
        End Function
    End Class

    Public Class OptionsCustomizationForm
        Public Property DesignTimeCustomizationFormPositionAndSize As Rectangle
    End Class

    Public Class LayoutControl
        Inherits ContainerControl
        Implements ISupportInitialize
        Private mRoot As LayoutControlGroup
        Private mInit As Integer
        Public ReadOnly Property OptionsCustomizationForm As New OptionsCustomizationForm
        Public ReadOnly Property Appearance As New AppearanceObject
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

        ''' <summary>Design bounds of each item, nested groups included, in the Root's coordinates.</summary>
        Private Iterator Function ItemBounds(group As LayoutControlGroup, origin As Point) As IEnumerable(Of KeyValuePair(Of BaseLayoutItem, Rectangle))
            Dim off = group.ContentOffset(CaptionHeight)
            For Each it In group.Items
                Dim r As New Rectangle(origin.X + off.X + it.Location.X, origin.Y + off.Y + it.Location.Y, it.Size.Width, it.Size.Height)
                Yield New KeyValuePair(Of BaseLayoutItem, Rectangle)(it, r)
                Dim g = TryCast(it, LayoutControlGroup)
                If g IsNot Nothing Then
                    For Each kv In ItemBounds(g, r.Location)
                        Yield kv
                    Next
                End If
            Next
        End Function

        ''' <summary>Bounds of each item for the present size: widths stretch with the control; the extra height goes to
        ''' the rows of the tall items (grids, memos), items above keep their place and items below move down.</summary>
        Private Function Arrange() As List(Of KeyValuePair(Of BaseLayoutItem, Rectangle))
            Dim items = ItemBounds(mRoot, Point.Empty).ToList()
            Dim off = mRoot.ContentOffset(CaptionHeight)
            Dim sx = Math.Max(0.1, (ClientSize.Width - 2 * off.X) / Math.Max(1, mRoot.Size.Width - 2 * off.X))
            Dim dy = ClientSize.Height - Math.Max(1, mRoot.Size.Height)
            Dim tall = items.Where(Function(kv) TypeOf kv.Key Is LayoutControlItem AndAlso kv.Value.Height >= 50).Select(Function(kv) kv.Value).ToList()
            Dim y0 = 0, y1 = 0
            If tall.Count > 0 Then y0 = tall.Min(Function(r) r.Top) : y1 = tall.Max(Function(r) r.Bottom) Else dy = 0
            Dim k = Math.Max(0.1, (y1 - y0 + dy) / Math.Max(1, y1 - y0))
            Dim mapY = Function(y As Integer) If(y <= y0, y, If(y >= y1, y0 + CInt((y1 - y0) * k) + (y - y1), y0 + CInt((y - y0) * k)))
            Dim mapX = Function(x As Integer) off.X + CInt((x - off.X) * sx)
            Return items.Select(Function(kv) New KeyValuePair(Of BaseLayoutItem, Rectangle)(kv.Key,
                                Rectangle.FromLTRB(mapX(kv.Value.Left), mapY(kv.Value.Top), mapX(kv.Value.Right), mapY(kv.Value.Bottom)))).ToList()
        End Function

        Private Function TextWidth(it As BaseLayoutItem) As Integer
            If Not it.TextVisible OrElse TypeOf it Is LayoutControlGroup OrElse it.TextSize.Width <= 0 Then Return 0
            Return it.TextSize.Width + 5
        End Function

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If mRoot Is Nothing OrElse mInit > 0 Then Return
            For Each kv In Arrange()
                Dim it = TryCast(kv.Key, LayoutControlItem)
                If it Is Nothing OrElse it.Control Is Nothing Then Continue For
                Dim r = Rectangle.Inflate(kv.Value, -2, -2)
                Dim tw = TextWidth(it)
                ' Only Top gets its own placement: Default, Left, Bottom and Right captions all go
                ' to the left of the control, whereas DevExpress puts Bottom and Right captions
                ' below or to the right of it.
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
            For Each kv In Arrange()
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
