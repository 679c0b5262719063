' Stands in for DevExpress.XtraBars.BarItem and its kinds (BarButtonItem, BarSubItem, BarCheckItem,
' BarToggleSwitchItem, BarEditItem, BarLinkContainerItem, BarListItem, BarToolbarsListItem): the commands that
' designer files put on a form's bars and popup menus. Each item makes ToolStrip items for the places it is
' linked to and keeps them in step with Caption, Visibility, Enabled and image; a click raises ItemClick.
Imports System.ComponentModel

Namespace DevExpress.XtraBars

    Public Enum BarItemVisibility
        Always
        Never
        OnlyInCustomizing
        OnlyInRuntime
    End Enum

    Public Enum BarItemPaintStyle
        [Standard]
        Caption
        CaptionInMenu
        CaptionGlyph
    End Enum

    Public Enum BarLinkUserDefines
        None = 0
        Caption = 1
        PaintStyle = 2
        Width = 4
    End Enum

    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public Sub New(item As BarItem, link As BarItemLink)
            Me.Item = item
            Me.Link = link
        End Sub
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As BarItemLink
    End Class

    ''' <summary>Image settings of an item: an Image, a large image, an SVG image, or an index into the manager's Images.</summary>
    Public Class BarItemImageOptions
        Private ReadOnly _owner As BarItem
        Private _image As Image
        Friend Sub New(owner As BarItem)
            _owner = owner
        End Sub
        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                _owner.Refresh()
            End Set
        End Property
        Public Property LargeImage As Image
        Public Property SvgImage As Object
        Public Property ImageList As Object
        Public Property ImageIndex As Integer = -1
        Public Property LargeImageIndex As Integer = -1
        Public ReadOnly Property ImageUri As New BarImageUri()
    End Class

    ''' <summary>Name of a built-in image the item asks for; there is no image gallery here, so it is only kept.</summary>
    Public Class BarImageUri
        Public Property Uri As String
    End Class

    <DesignTimeVisible(False), ToolboxItem(False)>
    Public MustInherit Class BarItem
        Inherits Component
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub


        Private _caption As String = ""
        Private _visibility As BarItemVisibility = BarItemVisibility.Always
        Private _enabled As Boolean = True
        Private ReadOnly _views As New List(Of ToolStripItem)

        Protected Sub New()
            ImageOptions = New BarItemImageOptions(Me)
        End Sub

        Public Property Name As String = ""
        Public Property Id As Integer
        Public Property Tag As Object
        Public Property Hint As String
        Public Property CausesValidation As Boolean
        Public Property PaintStyle As BarItemPaintStyle
        Public Property Manager As BarManager
        Public ReadOnly Property ImageOptions As BarItemImageOptions

        Public ReadOnly Property ImageUri As BarImageUri
            Get
                Return ImageOptions.ImageUri
            End Get
        End Property

        Public Property ImageIndex As Integer
            Get
                Return ImageOptions.ImageIndex
            End Get
            Set(value As Integer)
                ImageOptions.ImageIndex = value
                Refresh()
            End Set
        End Property

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "")
                Refresh()
            End Set
        End Property

        Public Property Visibility As BarItemVisibility
            Get
                Return _visibility
            End Get
            Set(value As BarItemVisibility)
                _visibility = value
                Refresh()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                Refresh()
            End Set
        End Property

        Public Event ItemClick As ItemClickEventHandler

        ''' <summary>Runs the item as if the user had clicked it.</summary>
        Public Sub PerformClick()
            OnClick(New BarItemLink(Me, Nothing))
        End Sub

        Friend Overridable Sub OnClick(link As BarItemLink)
            If Not _enabled Then Return
            Dim e As New ItemClickEventArgs(Me, link)
            RaiseEvent ItemClick(Me, e)
            If Manager IsNot Nothing Then Manager.RaiseItemClick(e)
        End Sub

        Friend ReadOnly Property IsShown As Boolean
            Get
                Return _visibility = BarItemVisibility.Always OrElse _visibility = BarItemVisibility.OnlyInRuntime
            End Get
        End Property

        Friend Function CurrentImage() As Image
            If ImageOptions.Image IsNot Nothing Then Return ImageOptions.Image
            If ImageOptions.LargeImage IsNot Nothing Then Return ImageOptions.LargeImage
            Dim il = TryCast(ImageOptions.ImageList, ImageList)
            If il IsNot Nothing AndAlso ImageIndex >= 0 AndAlso ImageIndex < il.Images.Count Then Return il.Images(ImageIndex)
            If Manager IsNot Nothing Then Return Manager.ImageAt(ImageIndex)
            Return Nothing
        End Function

        ''' <summary>Makes the ToolStrip item that shows this item's link on a bar (inMenu False) or in a menu.</summary>
        Friend Function CreateView(link As BarItemLink, inMenu As Boolean) As ToolStripItem
            Dim v = MakeView(link, inMenu)
            v.Tag = link
            _views.Add(v)
            ApplyTo(v)
            AddHandler v.Disposed, Sub() _views.Remove(v)
            Return v
        End Function

        Protected Overridable Function MakeView(link As BarItemLink, inMenu As Boolean) As ToolStripItem
            Dim v As ToolStripItem
            If inMenu Then v = New ToolStripMenuItem() Else v = New ToolStripButton()
            AddHandler v.Click, Sub() OnClick(link)
            Return v
        End Function

        Protected Overridable Sub ApplyTo(v As ToolStripItem)
            Dim link = TryCast(v.Tag, BarItemLink)
            v.Text = If(link IsNot Nothing, link.Caption, _caption)
            v.Name = Name
            v.Enabled = _enabled
            v.Visible = IsShown
            v.ToolTipText = Hint
            Dim img = CurrentImage()
            v.Image = img
            Dim style = If(link IsNot Nothing, link.PaintStyle, PaintStyle)
            If TypeOf v Is ToolStripButton OrElse TypeOf v Is ToolStripDropDownItem AndAlso Not TypeOf v Is ToolStripMenuItem Then
                ' on a bar: text alone without an image, image alone unless the style asks for the caption too
                If img Is Nothing Then
                    v.DisplayStyle = ToolStripItemDisplayStyle.Text
                ElseIf style = BarItemPaintStyle.CaptionGlyph OrElse style = BarItemPaintStyle.Caption Then
                    v.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
                Else
                    v.DisplayStyle = ToolStripItemDisplayStyle.Image
                End If
            End If
        End Sub

        ''' <summary>Brings every ToolStrip item that shows this item up to date.</summary>
        Friend Sub Refresh()
            For Each v In _views.ToArray()
                ApplyTo(v)
                If v.Owner IsNot Nothing AndAlso TypeOf v.Owner.Parent Is BarDockControl Then
                    DirectCast(v.Owner.Parent, BarDockControl).FitToBars()
                End If
            Next
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    ''' <summary>A check item: a click flips Checked, then raises CheckedChanged and ItemClick.</summary>
    Public Class BarCheckItem
        Inherits BarItem
        Private _checked As Boolean
        Public Event CheckedChanged As ItemClickEventHandler

        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                If _checked = value Then Return
                _checked = value
                Refresh()
                RaiseEvent CheckedChanged(Me, New ItemClickEventArgs(Me, Nothing))
            End Set
        End Property

        Public Property BindableChecked As Boolean
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                Checked = value
            End Set
        End Property

        Friend Overrides Sub OnClick(link As BarItemLink)
            If Not Enabled Then Return
            Checked = Not Checked
            MyBase.OnClick(link)
        End Sub

        Protected Overrides Sub ApplyTo(v As ToolStripItem)
            MyBase.ApplyTo(v)
            If TypeOf v Is ToolStripButton Then DirectCast(v, ToolStripButton).Checked = _checked
            If TypeOf v Is ToolStripMenuItem Then DirectCast(v, ToolStripMenuItem).Checked = _checked
        End Sub
    End Class

    ''' <summary>An on/off switch; on a bar it shows as a checked button whose text tells the state.</summary>
    Public Class BarToggleSwitchItem
        Inherits BarCheckItem
        Public Property EditValue As Object
            Get
                Return Checked
            End Get
            Set(value As Object)
                Checked = CBool(If(value, False))
            End Set
        End Property
    End Class

    ''' <summary>A submenu: on a bar a drop-down button, in a menu a menu item, holding its own links.</summary>
    Public Class BarSubItem
        Inherits BarItem
        Public Sub New()
            LinksPersistInfo = New LinksInfo()
        End Sub
        Public ReadOnly Property LinksPersistInfo As LinksInfo

        Protected Overrides Function MakeView(link As BarItemLink, inMenu As Boolean) As ToolStripItem
            Dim v As ToolStripDropDownItem
            If inMenu Then v = New ToolStripMenuItem() Else v = New ToolStripDropDownButton()
            Dim fill = Sub()
                           For Each old As ToolStripItem In v.DropDownItems.Cast(Of ToolStripItem)().ToArray()
                               old.Dispose()
                           Next
                           v.DropDownItems.Clear()
                           PopupMenu.FillItems(LinksPersistInfo, v.DropDownItems, Manager)
                       End Sub
            fill()
            AddHandler v.DropDownOpening, Sub() fill()
            AddHandler v.Click, Sub() OnClick(link)
            Return v
        End Function
    End Class

    ''' <summary>A group of links shown in place of the container item.</summary>
    Public Class BarLinkContainerItem
        Inherits BarSubItem
    End Class

    ''' <summary>A list item; the program gives it no strings, so it is an empty submenu.</summary>
    Public Class BarListItem
        Inherits BarSubItem
    End Class

    ''' <summary>A submenu listing the manager's bars; a click shows or hides that bar.</summary>
    Public Class BarToolbarsListItem
        Inherits BarItem
        Protected Overrides Function MakeView(link As BarItemLink, inMenu As Boolean) As ToolStripItem
            Dim v As ToolStripDropDownItem
            If inMenu Then v = New ToolStripMenuItem() Else v = New ToolStripDropDownButton()
            AddHandler v.DropDownOpening, Sub()
                                              v.DropDownItems.Clear()
                                              If Manager Is Nothing Then Return
                                              For Each b As Bar In Manager.Bars
                                                  Dim bb = b
                                                  Dim mi As New ToolStripMenuItem(If(b.Text, b.BarName)) With {.Checked = b.Visible}
                                                  AddHandler mi.Click, Sub() bb.Visible = Not bb.Visible
                                                  v.DropDownItems.Add(mi)
                                              Next
                                          End Sub
            v.DropDownItems.Add(New ToolStripSeparator())
            Return v
        End Function
    End Class


End Namespace
