' Stand-in for DevExpress.XtraGrid.GridControl, GridLevelNode/GridLevelTree and the view collection, written from the
' program's use. The control hosts a Windows Forms DataGridView (GridHost) that shows its MainView.
Imports System.ComponentModel
Imports System.IO
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid

    ''' <summary>
    ''' Stands in for the DevExpress grid control as a UserControl that docks a DataGridView host to
    ''' fill it, a find box and caption above it and a footer panel below it, and passes most work
    ''' to the main view. Setting DataSource, DataMember or MainView binds the data to the main view
    ''' only. MainView detaches the old view from the host before the new view attaches. Export,
    ''' print and refresh calls reach the main view only when it is a ColumnView.
    ''' </summary>
    Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize

        Public Const InvalidRowHandle As Integer = -2147483648
        Public Const NewItemRowHandle As Integer = -2147483647
        Public Const AutoFilterRowHandle As Integer = -2147483646

        Friend ReadOnly Host As GridHost
        Private _dataSource As Object
        Private _dataMember As String = ""
        Private _mainView As BaseView
        Private ReadOnly _views As New ViewRepository(Me)
        Private ReadOnly _levelTree As New GridLevelTree()
        Private ReadOnly _repository As New DevExpress.XtraEditors.Repository.RepositoryItemCollection()
        Private ReadOnly _navigator As New ControlNavigator()

        Private ReadOnly _caption As New Label() With {.Dock = DockStyle.Top, .Visible = False, .TextAlign = ContentAlignment.MiddleCenter, .Height = 22}
        Private ReadOnly _footer As New Panel() With {.Dock = DockStyle.Bottom, .Visible = False, .Height = 22}
        Private ReadOnly _find As New TextBox() With {.Dock = DockStyle.Top, .Visible = False}

        Public Sub New()
            Host = New GridHost(Me)
            Host.Dock = DockStyle.Fill
            Controls.Add(Host)
            Controls.Add(_find)
            Controls.Add(_caption)
            Controls.Add(_footer)
            AddHandler _footer.Paint, AddressOf PaintFooter
            AddHandler _find.TextChanged, Sub() If TypeOf _mainView Is ColumnView Then DirectCast(_mainView, ColumnView).ApplyFindFilter(_find.Text)
        End Sub

        ''' Caption, find box and footer of the main view.
        Friend Sub UpdateChrome(v As ColumnView)
            If v Is Nothing Then
                _caption.Visible = False
                _footer.Visible = False
                _find.Visible = False
                Return
            End If
            _caption.Visible = v.OptionsView.ShowViewCaption
            _caption.Text = v.ViewCaption
            _caption.Height = If(v.ViewCaptionHeight > 0, v.ViewCaptionHeight, 22)
            v.Appearance.ViewCaption.ApplyTo(_caption)
            _footer.Visible = v.OptionsView.ShowFooter
            _find.Visible = v.OptionsFind.AlwaysVisible
            UpdateFooter()
        End Sub

        Friend Sub UpdateFooter()
            If _footer.Visible Then _footer.Invalidate()
        End Sub

        Private Sub PaintFooter(sender As Object, e As PaintEventArgs)
            Dim v = TryCast(_mainView, ColumnView)
            If v Is Nothing Then Return
            e.Graphics.Clear(v.Appearance.FooterPanel.GetBackColor(SystemColors.Control))
            For i = 0 To Host.ColumnCount - 1
                Dim gc = TryCast(Host.Columns(i).Tag, DevExpress.XtraGrid.Columns.GridColumn)
                If gc Is Nothing OrElse gc.Summary.Count = 0 Then Continue For
                Dim r = Host.GetColumnDisplayRectangle(i, False)
                If r.Width <= 0 Then Continue For
                Dim fr = New Rectangle(r.X + 2, 2, r.Width - 4, _footer.Height - 4)
                e.Graphics.DrawRectangle(SystemPens.ControlDark, fr)
                TextRenderer.DrawText(e.Graphics, v.ColumnSummaryText(gc), Font, fr, v.Appearance.FooterPanel.GetForeColor(SystemColors.ControlText), TextFormatFlags.Right Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            Next
        End Sub

        <DefaultValue(CStr(Nothing))>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                ' A list loaded off the UI thread is bound on the grid's own thread: the grid's window shows it.
                If IsHandleCreated AndAlso InvokeRequired Then
                    Invoke(New MethodInvoker(Sub() DataSource = value))
                    Return
                End If
                _dataSource = value
                BindViews()
            End Set
        End Property

        Public Property DataMember As String
            Get
                Return _dataMember
            End Get
            Set(value As String)
                _dataMember = If(value, "")
                BindViews()
            End Set
        End Property

        Public Property MainView As BaseView
            Get
                Return _mainView
            End Get
            Set(value As BaseView)
                If _mainView Is value Then Return
                If _mainView IsNot Nothing Then _mainView.DetachHost()
                _mainView = value
                If value IsNot Nothing Then
                    If Not _views.Contains(value) Then _views.Add(value)
                    value.SetGridControl(Me)
                    BindViews()
                    value.AttachHost(Host)
                End If
            End Set
        End Property

        Public ReadOnly Property DefaultView As BaseView
            Get
                Return _mainView
            End Get
        End Property

        ''' <summary>
        ''' This is always the main view here, while in DevExpress the focused view can be a detail
        ''' view of a master-detail grid.
        ''' </summary>
        Public ReadOnly Property FocusedView As BaseView
            Get
                Return _mainView
            End Get
        End Property

        Public ReadOnly Property ViewCollection As ViewRepository
            Get
                Return _views
            End Get
        End Property

        Public ReadOnly Property Views As ViewRepository
            Get
                Return _views
            End Get
        End Property

        Public ReadOnly Property LevelTree As GridLevelTree
            Get
                Return _levelTree
            End Get
        End Property

        Public ReadOnly Property RepositoryItems As DevExpress.XtraEditors.Repository.RepositoryItemCollection
            Get
                Return _repository
            End Get
        End Property

        Public ReadOnly Property EmbeddedNavigator As ControlNavigator
            Get
                Return _navigator
            End Get
        End Property

        ''' <summary>
        ''' The value is stored here and never read, while DevExpress uses the menu manager for the
        ''' grid's menus.
        ''' </summary>
        Public Property MenuManager As Object

        Public ReadOnly Property LookAndFeel As DevExpress.LookAndFeel.UserLookAndFeel
            Get
                If _lookAndFeel Is Nothing Then _lookAndFeel = New DevExpress.LookAndFeel.UserLookAndFeel(Me)
                Return _lookAndFeel
            End Get
        End Property
        Private _lookAndFeel As DevExpress.LookAndFeel.UserLookAndFeel

        Public Overrides Property AllowDrop As Boolean
            Get
                Return MyBase.AllowDrop
            End Get
            Set(value As Boolean)
                MyBase.AllowDrop = value
                Host.AllowDrop = value
            End Set
        End Property

        Public Overrides Property ContextMenuStrip As ContextMenuStrip
            Get
                Return MyBase.ContextMenuStrip
            End Get
            Set(value As ContextMenuStrip)
                MyBase.ContextMenuStrip = value
                Host.ContextMenuStrip = value
            End Set
        End Property

        Private Sub BindViews()
            For Each v As BaseView In _views
                Dim cv = TryCast(v, ColumnView)
                If cv IsNot Nothing AndAlso v Is _mainView Then cv.SetDataSource(_dataSource, _dataMember)
            Next
        End Sub

        ''' Re-reads the data source (rows added or removed outside the grid).
        Public Sub RefreshDataSource()
            Dim cv = TryCast(_mainView, ColumnView)
            If cv IsNot Nothing Then cv.RefreshData()
        End Sub

        Public Sub BeginUpdate()
            Host.SuspendLayout()
        End Sub

        Public Sub EndUpdate()
            Host.ResumeLayout()
            RefreshDataSource()
        End Sub

        Public Sub ForceInitialize()
            Dim cv = TryCast(_mainView, ColumnView)
            If cv IsNot Nothing Then cv.EnsureRows()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' ---- export and print (the main view's visible rows and columns) ----
        Public Sub ExportToXlsx(filePath As String)
            Dim cv = TryCast(_mainView, ColumnView)
            If cv IsNot Nothing Then cv.ExportToXlsx(filePath)
        End Sub

        ''' <summary>
        ''' This stub ignores the options argument of this overload and of every other export
        ''' overload that takes one, while DevExpress applies those export options.
        ''' </summary>
        Public Sub ExportToXlsx(filePath As String, options As Object)
            ExportToXlsx(filePath)
        End Sub

        Public Sub ExportToXlsx(stream As Stream)
            Dim cv = TryCast(_mainView, ColumnView)
            If cv IsNot Nothing Then cv.ExportToXlsx(stream)
        End Sub

        Public Sub ExportToXlsx(stream As Stream, options As Object)
            ExportToXlsx(stream)
        End Sub

        ''' <summary>
        ''' Every ExportToXls overload here writes the XLSX format through ExportToXlsx, while
        ''' DevExpress writes the older binary XLS format.
        ''' </summary>
        Public Sub ExportToXls(filePath As String)
            ExportToXlsx(filePath)
        End Sub

        Public Sub ExportToXls(filePath As String, options As Object)
            ExportToXlsx(filePath)
        End Sub

        Public Sub ExportToXls(stream As Stream)
            ExportToXlsx(stream)
        End Sub

        Public Sub ExportToXls(stream As Stream, options As Object)
            ExportToXlsx(stream)
        End Sub

        Public Sub ExportToPdf(filePath As String)
            Dim cv = TryCast(_mainView, ColumnView)
            If cv IsNot Nothing Then cv.ExportToPdf(filePath)
        End Sub

        Public Sub ShowPrintPreview()
            Dim cv = TryCast(_mainView, ColumnView)
            If cv IsNot Nothing Then cv.ShowPrintPreview()
        End Sub

        ''' <summary>
        ''' This shows the same preview as ShowPrintPreview, while DevExpress opens a preview window
        ''' that has a ribbon toolbar.
        ''' </summary>
        Public Sub ShowRibbonPrintPreview()
            ShowPrintPreview()
        End Sub

        Public Sub Print()
            Dim cv = TryCast(_mainView, ColumnView)
            If cv IsNot Nothing Then cv.Print()
        End Sub


        ' Events of the inner DataGridView are raised as the grid control's own, in the control's coordinates.
        Friend Sub RaiseMouse(kind As Integer, a As MouseEventArgs)
            Select Case kind
                Case 0 : OnMouseDown(a)
                Case 1 : OnMouseMove(a)
                Case 2 : OnMouseUp(a)
                Case 3 : OnMouseWheel(a)
            End Select
        End Sub

        Friend Sub RaiseKey(kind As Integer, e As EventArgs)
            Select Case kind
                Case 0 : OnKeyDown(DirectCast(e, KeyEventArgs))
                Case 1 : OnKeyUp(DirectCast(e, KeyEventArgs))
                Case 2 : OnKeyPress(DirectCast(e, KeyPressEventArgs))
            End Select
        End Sub

        Friend Sub RaiseOther(kind As Integer, e As EventArgs)
            Select Case kind
                Case 0 : OnClick(e)
                Case 1 : OnDoubleClick(e)
                Case 2 : OnDragOver(DirectCast(e, DragEventArgs))
                Case 3 : OnDragDrop(DirectCast(e, DragEventArgs))
                Case 4 : OnDragEnter(DirectCast(e, DragEventArgs))
                Case 5 : OnDragLeave(e)
                Case 6 : OnGiveFeedback(DirectCast(e, GiveFeedbackEventArgs))
            End Select
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                For Each v As BaseView In _views.ToArray()
                    Dim cv = TryCast(v, ColumnView)
                    If cv Is Nothing Then Continue For
                    If cv.IsLookUpView Then cv.DetachHost() Else cv.ReleaseData()
                Next
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' The grid control's views (designer: ViewCollection.AddRange).
    Public Class ViewRepository
        Inherits System.Collections.ObjectModel.Collection(Of BaseView)

        Private ReadOnly _owner As GridControl

        Friend Sub New(owner As GridControl)
            _owner = owner
        End Sub

        Public Sub AddRange(views As BaseView())
            For Each v In views
                If Not Contains(v) Then Add(v)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BaseView)
            MyBase.InsertItem(index, item)
            If item IsNot Nothing Then item.SetGridControl(_owner)
        End Sub
    End Class

    ''' Master-detail levels; the stand-in shows the master level only.
    Public Class GridLevelNode
        Public Property RelationName As String = ""
        Public ReadOnly Property Nodes As New GridLevelNodeCollection()
    End Class

    Public Class GridLevelNodeCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridLevelNode)

        Public Sub AddRange(nodes As GridLevelNode())
            For Each n In nodes
                Add(n)
            Next
        End Sub
    End Class

    Public Class GridLevelTree
        Inherits GridLevelNode
    End Class

    ''' The navigator bar under the grid; its settings are kept.
    Public Class ControlNavigator
        Public Property Buttons As Object
        Public Property Visible As Boolean
        Public Property Margin As Padding
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject()
    End Class

    Public Enum ColumnSortMode
        [Default]
        Value
        DisplayText
        Custom
    End Enum
End Namespace
