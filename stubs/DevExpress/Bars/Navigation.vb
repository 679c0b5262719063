' Stands in for DevExpress.XtraBars.Navigation.TabPane and TabNavigationPage: a set of pages with a row of
' tab headers, as the timetable screens use it (designer Pages.AddRange, SelectedPage, SelectedPageIndex,
' Click and SelectedPageChanged to load the page's content). Headers are drawn by the pane itself; a click on
' one shows its page, raises SelectedPageChanged and then the pane's Click.
Imports System.ComponentModel
Imports System.Collections.ObjectModel

Namespace DevExpress.XtraBars.Navigation

    Public Enum ItemShowMode
        [Default]
        Image
        Text
        ImageAndText
    End Enum

    Public Class NavigationPageProperties
        Public Property ShowMode As ItemShowMode
    End Class

    Public Class NavigationPageBase
        Inherits Panel
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Private _caption As String = ""
        Private _pageVisible As Boolean = True

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "")
                OwnerChanged()
            End Set
        End Property

        Public Property PageVisible As Boolean
            Get
                Return _pageVisible
            End Get
            Set(value As Boolean)
                _pageVisible = value
                OwnerChanged()
            End Set
        End Property


        Private Sub OwnerChanged()
            Dim p = TryCast(Parent, TabPane)
            If p IsNot Nothing Then p.PagesChanged()
        End Sub
    End Class

    Public Class TabNavigationPage
        Inherits NavigationPageBase
    End Class

    Public Class SelectedPageChangedEventArgs
        Inherits EventArgs
        Public Sub New(oldPage As NavigationPageBase, page As NavigationPageBase)
            Me.OldPage = oldPage
            Me.Page = page
        End Sub
        Public ReadOnly Property OldPage As NavigationPageBase
        Public ReadOnly Property Page As NavigationPageBase
    End Class

    Public Delegate Sub SelectedPageChangedEventHandler(sender As Object, e As SelectedPageChangedEventArgs)

    Public Class NavigationPageCollection
        Inherits Collection(Of NavigationPageBase)
        Private ReadOnly _owner As TabPane
        Friend Sub New(owner As TabPane)
            _owner = owner
        End Sub
        Public Sub AddRange(pages As NavigationPageBase())
            For Each p In pages
                Add(p)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As NavigationPageBase)
            ' a page added to the pane's Controls first takes its place in the order that Pages.AddRange gives
            If Contains(item) Then MyBase.RemoveItem(IndexOf(item)) : index = Math.Min(index, Count)
            MyBase.InsertItem(index, item)
            If item.Parent IsNot _owner Then _owner.Controls.Add(item)
            _owner.PagesChanged()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Dim p = Me(index)
            MyBase.RemoveItem(index)
            _owner.Controls.Remove(p)
            _owner.PagesChanged()
        End Sub
    End Class

    Public Class TabPane
        Inherits Control
        Implements ISupportInitialize

        Private _selected As NavigationPageBase
        Private ReadOnly _headers As New List(Of KeyValuePair(Of NavigationPageBase, Rectangle))
        Private Const HeaderHeight As Integer = 26

        Public Sub New()
            Pages = New NavigationPageCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            Padding = New Padding(1, HeaderHeight, 1, 1)
        End Sub

        Public ReadOnly Property Pages As NavigationPageCollection

        ''' <summary>The headers keep their strip at the top: the selected page fills the pane below it.</summary>
        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Return New Rectangle(Padding.Left, Padding.Top, Math.Max(0, Width - Padding.Horizontal), Math.Max(0, Height - Padding.Vertical))
            End Get
        End Property

        Public Property RegularSize As Size
        ''' <summary>
        ''' ShowMode is stored but never read, because OnPaint always draws each header as its
        ''' caption text only. In DevExpress, the same setting chooses whether tab headers show an
        ''' image, text or both.
        ''' </summary>
        Public ReadOnly Property PageProperties As New NavigationPageProperties()

        Public Event SelectedPageChanged As SelectedPageChangedEventHandler

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            PagesChanged()
        End Sub

        Public Property SelectedPage As NavigationPageBase
            Get
                Return _selected
            End Get
            Set(value As NavigationPageBase)
                If value Is _selected Then Return
                Dim old = _selected
                _selected = value
                ShowSelected()
                RaiseEvent SelectedPageChanged(Me, New SelectedPageChangedEventArgs(old, value))
            End Set
        End Property

        Public Property SelectedPageIndex As Integer
            Get
                Return If(_selected Is Nothing, -1, Pages.IndexOf(_selected))
            End Get
            Set(value As Integer)
                SelectedPage = If(value >= 0 AndAlso value < Pages.Count, Pages(value), Nothing)
            End Set
        End Property

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim p = TryCast(e.Control, NavigationPageBase)
            If p IsNot Nothing Then
                p.Dock = DockStyle.Fill
                If Not Pages.Contains(p) Then Pages.Add(p) Else PagesChanged()
            End If
        End Sub

        Friend Sub PagesChanged()
            If _selected IsNot Nothing AndAlso (Not Pages.Contains(_selected) OrElse Not _selected.PageVisible) Then _selected = Nothing
            If _selected Is Nothing Then _selected = Pages.FirstOrDefault(Function(p) p.PageVisible)
            ShowSelected()
        End Sub

        Private Sub ShowSelected()
            For Each p In Pages
                p.Visible = p Is _selected
            Next
            If _selected IsNot Nothing Then _selected.BringToFront()
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            g.Clear(SystemColors.Control)
            _headers.Clear()
            Dim x = 2
            For Each p In Pages
                If Not p.PageVisible Then Continue For
                Dim w = TextRenderer.MeasureText(g, p.Caption, Font).Width + 20
                Dim rc As New Rectangle(x, 2, w, HeaderHeight - 2)
                _headers.Add(New KeyValuePair(Of NavigationPageBase, Rectangle)(p, rc))
                If p Is _selected Then
                    g.FillRectangle(SystemBrushes.Window, rc)
                    g.DrawRectangle(SystemPens.Highlight, rc.X, rc.Y, rc.Width - 1, rc.Height)
                End If
                TextRenderer.DrawText(g, p.Caption, Font, rc, SystemColors.ControlText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPrefix)
                x += w + 2
            Next
            g.DrawRectangle(SystemPens.ControlDark, 0, HeaderHeight, Width - 1, Height - HeaderHeight - 1)
            MyBase.OnPaint(e)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            For Each h In _headers
                If h.Value.Contains(e.Location) Then
                    SelectedPage = h.Key
                    Exit For
                End If
            Next
            MyBase.OnMouseDown(e)
        End Sub
    End Class

End Namespace
