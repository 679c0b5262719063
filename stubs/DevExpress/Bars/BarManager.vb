' Stands in for DevExpress.XtraBars.BarManager and BarDockControl: the component that designer files give the
' form's bar items, bars, popup menus and the four dock controls. Here a bar becomes a ToolStrip inside the dock
' control on its side, and a click on any item reaches the item's ItemClick and the manager's ItemClick.
Imports System.ComponentModel
Imports System.Collections.ObjectModel

Namespace DevExpress.XtraBars

    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize

        Private _form As Control
        Private _initializing As Boolean
        Private _built As Boolean

        Public Sub New()
            Items = New BarItems(Me)
            Bars = New Bars(Me)
            DockControls = New BarDockControls(Me)
            Categories = New BarManagerCategoryCollection()
            RepositoryItems = New List(Of DevExpress.XtraEditors.Repository.RepositoryItem)()
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public ReadOnly Property Items As BarItems
        Public ReadOnly Property Bars As Bars
        Public ReadOnly Property DockControls As BarDockControls
        Public ReadOnly Property Categories As BarManagerCategoryCollection
        ''' <summary>Editors' repository items that BarEditItems use; kept as the designer gives them.</summary>
        Public ReadOnly Property RepositoryItems As List(Of DevExpress.XtraEditors.Repository.RepositoryItem)
        ''' <summary>
        ''' MaxItemId is only kept as the designer gives it; nothing here reads it or checks item
        ''' ids against it.
        ''' </summary>
        Public Property MaxItemId As Integer
        ''' <summary>An ImageList (or image collection) from which ImageIndex takes item images.</summary>
        Public Property Images As Object
        Public Property DockWindowTabFont As Font
        ''' <summary>
        ''' StatusBar is only stored: the bar named here gets no status-bar treatment and is docked
        ''' by its own DockStyle like any other bar, while DevExpress gives its status bar its own
        ''' look and keeps it at the bottom.
        ''' </summary>
        Public Property StatusBar As Bar

        ''' <summary>Raised after an item's own ItemClick for every item that this manager holds.</summary>
        Public Event ItemClick As ItemClickEventHandler

        Public Property Form As Control
            Get
                Return _form
            End Get
            Set(value As Control)
                _form = value
                If Not _initializing Then Build()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            Build()
        End Sub

        Friend Sub RaiseItemClick(e As ItemClickEventArgs)
            RaiseEvent ItemClick(Me, e)
        End Sub

        ''' <summary>Puts each bar's ToolStrip into the dock control of its side.</summary>
        Friend Sub Build()
            If _initializing Then Return
            For Each b In Bars.OrderBy(Function(x) x.DockRow).ThenBy(Function(x) x.DockCol).ToList()
                b.Attach()
            Next
            _built = True
        End Sub

        Friend ReadOnly Property IsInitializing As Boolean
            Get
                Return _initializing
            End Get
        End Property

        Friend Function DockControlFor(style As BarDockStyle) As BarDockControl
            Dim want As DockStyle
            Select Case style
                Case BarDockStyle.Bottom : want = DockStyle.Bottom
                Case BarDockStyle.Left : want = DockStyle.Left
                Case BarDockStyle.Right : want = DockStyle.Right
                Case Else : want = DockStyle.Top
            End Select
            For Each d As BarDockControl In DockControls
                If d.Dock = want Then Return d
            Next
            If _form Is Nothing Then Return Nothing
            Dim nd As New BarDockControl() With {.Dock = want, .Manager = Me}
            DockControls.Add(nd)
            _form.Controls.Add(nd)
            Return nd
        End Function

        Friend Function ImageAt(index As Integer) As Image
            If index < 0 OrElse Images Is Nothing Then Return Nothing
            Dim il = TryCast(Images, ImageList)
            If il IsNot Nothing Then Return If(index < il.Images.Count, il.Images(index), Nothing)
            Try
                Return CType(Images.Images(index), Image)
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                For Each b As Bar In Bars
                    b.Detach()
                Next
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class BarItems
        Inherits Collection(Of BarItem)
        Private ReadOnly _manager As BarManager
        Friend Sub New(manager As BarManager)
            _manager = manager
        End Sub
        Public Sub AddRange(items As BarItem())
            For Each i In items
                Add(i)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As BarItem)
            MyBase.InsertItem(index, item)
            item.Manager = _manager
        End Sub
        Default Public Overloads ReadOnly Property Item(name As String) As BarItem
            Get
                Return Me.FirstOrDefault(Function(i) i.Name = name)
            End Get
        End Property
    End Class

    Public Class Bars
        Inherits Collection(Of Bar)
        Private ReadOnly _manager As BarManager
        Friend Sub New(manager As BarManager)
            _manager = manager
        End Sub
        Public Sub AddRange(bars As Bar())
            For Each b In bars
                Add(b)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As Bar)
            MyBase.InsertItem(index, item)
            item.Manager = _manager
            If Not _manager.IsInitializing Then _manager.Build()
        End Sub
    End Class

    Public Class BarDockControls
        Inherits Collection(Of BarDockControl)
        Private ReadOnly _manager As BarManager
        Friend Sub New(manager As BarManager)
            _manager = manager
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As BarDockControl)
            MyBase.InsertItem(index, item)
            If item.Manager Is Nothing Then item.Manager = _manager
        End Sub
    End Class

    Public Class BarManagerCategory
        Public Sub New()
        End Sub
        Public Sub New(name As String, guid As Guid)
            Me.Name = name
            Me.Guid = guid
        End Sub
        Public Property Name As String
        Public Property Guid As Guid
    End Class

    Public Class BarManagerCategoryCollection
        Inherits List(Of BarManagerCategory)
        Public Overloads Sub AddRange(items As BarManagerCategory())
            MyBase.AddRange(items)
        End Sub
    End Class

    ''' <summary>The strip along one side of the form where the manager's bars sit; it sizes itself to them.</summary>
    Public Class BarDockControl
        Inherits Panel

        Public Sub New()
            CausesValidation = False
        End Sub

        Public Property Manager As BarManager

        Friend Sub FitToBars()
            Dim total As Integer = 0
            For Each c As Control In Controls
                Dim b = TryCast(c.Tag, Bar)
                If b IsNot Nothing AndAlso Not b.Visible Then Continue For
                total += If(Dock = DockStyle.Left OrElse Dock = DockStyle.Right, c.PreferredSize.Width, c.PreferredSize.Height)
            Next
            If Dock = DockStyle.Left OrElse Dock = DockStyle.Right Then Width = total Else Height = total
        End Sub
    End Class

End Namespace
