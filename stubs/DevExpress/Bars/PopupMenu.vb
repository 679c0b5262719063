' Stands in for DevExpress.XtraBars.PopupMenu: a context menu of item links that the program shows at the mouse
' (ShowPopup(BarManager1, New Point(MousePosition.X, MousePosition.Y))) or as a drop-down button's menu.
' Here it is a ContextMenuStrip built from its links each time it opens.
Imports System.ComponentModel

Namespace DevExpress.XtraBars

    Public Class PopupMenu
        Inherits Component
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub


        Private _menu As ContextMenuStrip

        Public Sub New()
            LinksPersistInfo = New LinksInfo()
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property Name As String
        Public Property Manager As BarManager
        Public ReadOnly Property LinksPersistInfo As LinksInfo

        Public Event BeforePopup As CancelEventHandler
        Public Event CloseUp As EventHandler

        Public ReadOnly Property Visible As Boolean
            Get
                Return _menu IsNot Nothing AndAlso _menu.Visible
            End Get
        End Property

        Public Sub ShowPopup(pt As Point)
            ShowPopup(Manager, pt)
        End Sub

        ''' <summary>Shows the menu with its links at a screen point.</summary>
        Public Sub ShowPopup(manager As BarManager, pt As Point)
            If manager IsNot Nothing Then Me.Manager = manager
            Dim ce As New CancelEventArgs()
            RaiseEvent BeforePopup(Me, ce)
            If ce.Cancel Then Return
            HidePopup()
            _menu = New ContextMenuStrip()
            FillMenu(_menu.Items)
            Dim m = _menu
            AddHandler m.Closed, Sub()
                                     RaiseEvent CloseUp(Me, EventArgs.Empty)
                                 End Sub
            m.Show(pt)
        End Sub

        ''' <summary>Shows the menu under a control, as a drop-down button does.</summary>
        Public Sub ShowPopup(control As Control, pt As Point)
            ShowPopup(Manager, control.PointToScreen(pt))
        End Sub

        Public Sub HidePopup()
            If _menu IsNot Nothing Then
                _menu.Close()
                _menu.Dispose()
                _menu = Nothing
            End If
        End Sub

        Friend Sub FillMenu(target As ToolStripItemCollection)
            FillItems(LinksPersistInfo, target, Manager)
        End Sub

        ''' <summary>Adds a ToolStrip item for each shown link, with a separator before a link that begins a group.</summary>
        Friend Shared Sub FillItems(links As IEnumerable(Of LinkPersistInfo), target As ToolStripItemCollection, manager As BarManager, Optional inMenu As Boolean = True)
            For Each info In links
                If info Is Nothing OrElse info.Item Is Nothing Then Continue For
                If info.Item.Manager Is Nothing Then info.Item.Manager = manager
                If info.BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator())
                target.Add(info.Item.CreateView(info.MakeLink(), inMenu))
            Next
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then HidePopup()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
