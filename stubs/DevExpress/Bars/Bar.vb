' Stands in for DevExpress.XtraBars.Bar, LinkPersistInfo and BarItemLink: a toolbar (or status bar) of item
' links that designer files dock on a side of the form. Here a bar is a ToolStrip in the BarDockControl of
' its side; each link is a ToolStrip item made by its BarItem.
Imports System.ComponentModel
Imports System.Collections.ObjectModel

Namespace DevExpress.XtraBars

    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
        Standalone
    End Enum

    <Flags>
    Public Enum BarCanDockStyle
        Floating = 1
        Left = 2
        Top = 4
        Right = 8
        Bottom = 16
        Standalone = 32
        All = 63
    End Enum

    ''' <summary>One link of an item in a bar, submenu or popup menu, with the caption and style it shows.</summary>
    Public Class LinkPersistInfo
        Public Sub New()
        End Sub
        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
        Public Sub New(item As BarItem, beginGroup As Boolean)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub
        Public Sub New(userDefine As BarLinkUserDefines, item As BarItem, paintStyle As BarItemPaintStyle)
            Me.Item = item
            UserDefine = userDefine
            UserPaintStyle = paintStyle
        End Sub
        Public Sub New(userDefine As BarLinkUserDefines, item As BarItem, caption As String)
            Me.Item = item
            UserDefine = userDefine
            UserCaption = caption
        End Sub
        Public Property Item As BarItem
        Public Property BeginGroup As Boolean
        Public Property UserDefine As BarLinkUserDefines
        Public Property UserCaption As String
        Public Property UserPaintStyle As BarItemPaintStyle

        Friend Function MakeLink() As BarItemLink
            Return New BarItemLink(Item, Me)
        End Function
    End Class

    Public Class LinksInfo
        Inherits Collection(Of LinkPersistInfo)
        Public Sub AddRange(links As LinkPersistInfo())
            For Each l In links
                Add(l)
            Next
        End Sub
    End Class

    Public Class BarItemLink
        Private ReadOnly _info As LinkPersistInfo
        Public Sub New(item As BarItem, info As LinkPersistInfo)
            Me.Item = item
            _info = info
        End Sub
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property BeginGroup As Boolean
            Get
                Return _info IsNot Nothing AndAlso _info.BeginGroup
            End Get
        End Property
        Public ReadOnly Property Caption As String
            Get
                If _info IsNot Nothing AndAlso (_info.UserDefine And BarLinkUserDefines.Caption) <> 0 Then Return _info.UserCaption
                Return Item.Caption
            End Get
        End Property
        Public ReadOnly Property PaintStyle As BarItemPaintStyle
            Get
                If _info IsNot Nothing AndAlso (_info.UserDefine And BarLinkUserDefines.PaintStyle) <> 0 Then Return _info.UserPaintStyle
                Return Item.PaintStyle
            End Get
        End Property
    End Class

    Public Class BarOptions
        ''' <summary>
        ''' UseWholeRow and AllowQuickCustomization are only stored: a bar here never stretches
        ''' across its row and shows no customization button, unlike DevExpress, where these
        ''' settings do those things.
        ''' </summary>
        Public Property UseWholeRow As Boolean
        Public Property DrawDragBorder As Boolean = True
        Public Property AllowQuickCustomization As Boolean = True
    End Class

    ''' <summary>The looks of a bar's links in their states (only Normal's font is applied to the ToolStrip).</summary>
    Public Class BarAppearances
        Public ReadOnly Property Normal As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property Hovered As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property Pressed As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property Disabled As New DevExpress.Utils.AppearanceObject()
    End Class

    <DesignTimeVisible(False), ToolboxItem(False)>
    Public Class Bar
        Inherits Component

        Private _strip As ToolStrip
        Private _visible As Boolean = True

        Public Sub New()
            LinksPersistInfo = New LinksInfo()
        End Sub

        Public Property Manager As BarManager
        Public Property BarName As String
        Public Property Text As String
        Public Property DockStyle As BarDockStyle = BarDockStyle.Top
        ''' <summary>
        ''' DockRow and DockCol only set the order in which the manager attaches bars, and each bar
        ''' then takes a row of its own. Bars that share a DockRow therefore stand on separate rows
        ''' here, unlike DevExpress, which puts them side by side.
        ''' </summary>
        Public Property DockRow As Integer
        Public Property DockCol As Integer
        ''' <summary>
        ''' CanDockStyle is only stored: a bar here cannot be dragged to another side or floated,
        ''' unlike DevExpress bars, which the user can move to the sides this value allows.
        ''' </summary>
        Public Property CanDockStyle As BarCanDockStyle = BarCanDockStyle.All
        Public ReadOnly Property OptionsBar As New BarOptions()
        Public ReadOnly Property BarAppearance As New BarAppearances()
        Public ReadOnly Property LinksPersistInfo As LinksInfo

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If _strip IsNot Nothing Then
                    _strip.Visible = value
                    Dim d = TryCast(_strip.Parent, BarDockControl)
                    If d IsNot Nothing Then d.FitToBars()
                End If
            End Set
        End Property

        ''' <summary>The ToolStrip that shows this bar once the manager has placed it.</summary>
        Public ReadOnly Property ToolStrip As ToolStrip
            Get
                Return _strip
            End Get
        End Property

        Friend Sub Attach()
            If Manager Is Nothing Then Return
            Dim dock = Manager.DockControlFor(DockStyle)
            If dock Is Nothing Then Return
            If _strip Is Nothing Then
                ' the status bar too: its items that don't fit stay in reach behind the overflow button (a StatusStrip has none)
                _strip = New ToolStrip()
                _strip.GripStyle = If(OptionsBar.DrawDragBorder, ToolStripGripStyle.Visible, ToolStripGripStyle.Hidden)
                _strip.Dock = If(dock.Dock = Windows.Forms.DockStyle.Left OrElse dock.Dock = Windows.Forms.DockStyle.Right,
                                 Windows.Forms.DockStyle.Left, Windows.Forms.DockStyle.Top)
                _strip.Name = BarName
                _strip.Tag = Me
                If BarAppearance.Normal.Font IsNot Nothing Then _strip.Font = BarAppearance.Normal.Font
                If BarAppearance.Normal.FontStyleDelta <> FontStyle.Regular Then _strip.Font = New Font(_strip.Font, _strip.Font.Style Or BarAppearance.Normal.FontStyleDelta)
                _strip.Text = Text
            End If
            For Each it As ToolStripItem In _strip.Items.Cast(Of ToolStripItem)().ToArray()
                it.Dispose()
            Next
            _strip.Items.Clear()
            PopupMenu.FillItems(LinksPersistInfo, _strip.Items, Manager, False)
            _strip.Visible = _visible
            If _strip.Parent IsNot dock Then
                dock.Controls.Add(_strip)
                _strip.BringToFront()
            End If
            dock.FitToBars()
        End Sub

        Friend Sub Detach()
            If _strip IsNot Nothing Then
                _strip.Dispose()
                _strip = Nothing
            End If
        End Sub
    End Class

End Namespace
