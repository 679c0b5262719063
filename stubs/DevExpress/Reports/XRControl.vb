' Stand-in for DevExpress.XtraReports.UI.XRControl and its collections, XRBinding/DataBindings,
' ExpressionBinding/ExpressionBindings, XRSummary, StylePriority and FormattingRule, written from the program's reports.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting

Namespace DevExpress.XtraReports
    Public Enum ScriptLanguage
        CSharp
        VisualBasic
        JScript
    End Enum
End Namespace

Namespace DevExpress.XtraReports.UI
    Public Enum SummaryFunc
        Sum
        Avg
        Count
        Min
        Max
        RecordNumber
        RunningSum
        Percentage
        DCount
        DSum
        DAvg
    End Enum
    Public Enum SummaryRunning
        None
        Group
        Page
        Report
    End Enum
    Public Enum ProcessDuplicatesMode
        Leave
        Merge
        Suppress
        SuppressAndShrink
    End Enum
    Public Enum ProcessDuplicatesTarget
        Value
        Tag
    End Enum
    Public Enum XRColumnSortOrder
        None
        Ascending
        Descending
    End Enum
    Public Enum LineDirection
        Horizontal
        Vertical
        Slant
        BackSlant
    End Enum

    ''' <summary>Which of a control's own style values win over an inherited style; stored for the designers.</summary>
    Public Class StylePriority
        Public Property UseFont As Boolean = True
        Public Property UseTextAlignment As Boolean = True
        Public Property UseBorders As Boolean = True
        Public Property UseBorderWidth As Boolean = True
        Public Property UseBorderColor As Boolean = True
        Public Property UseBorderDashStyle As Boolean = True
        Public Property UsePadding As Boolean = True
        Public Property UseBackColor As Boolean = True
        Public Property UseForeColor As Boolean = True
    End Class

    ''' <summary>A list of report items that knows its owner, so an added item learns its parent.</summary>
    Public Class XRItemCollection(Of T As XRControl)
        Inherits System.Collections.ObjectModel.Collection(Of T)
        Protected ReadOnly Owner As XRControl
        Public Sub New(owner As XRControl)
            Me.Owner = owner
        End Sub
        Public Sub AddRange(items As T())
            For Each it In items
                Add(it)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            If item IsNot Nothing Then item.SetParent(Owner)
            MyBase.InsertItem(index, item)
        End Sub
        Protected Overrides Sub SetItem(index As Integer, item As T)
            If item IsNot Nothing Then item.SetParent(Owner)
            MyBase.SetItem(index, item)
        End Sub
        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                Return Me.FirstOrDefault(Function(c) String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    Public Class XRControlCollection
        Inherits XRItemCollection(Of XRControl)
        Public Sub New(owner As XRControl)
            MyBase.New(owner)
        End Sub
    End Class

    ''' <summary>A binding of a control property to a data column ("Table.Column" or "Column").</summary>
    Public Class XRBinding
        Public Property PropertyName As String
        Public Property DataSource As Object
        Public Property DataMember As String
        Public Property FormatString As String
        Public Sub New(propertyName As String, dataSource As Object, dataMember As String)
            Me.New(propertyName, dataSource, dataMember, "")
        End Sub
        Public Sub New(propertyName As String, dataSource As Object, dataMember As String, formatString As String)
            Me.PropertyName = propertyName
            Me.DataSource = dataSource
            Me.DataMember = dataMember
            Me.FormatString = formatString
        End Sub
        ''' <summary>The column name without a leading table name.</summary>
        Public ReadOnly Property FieldName As String
            Get
                Return If(DataMember, "")
            End Get
        End Property
    End Class

    Public Class XRBindingCollection
        Inherits System.Collections.ObjectModel.Collection(Of XRBinding)
        Public Overloads Function Add(propertyName As String, dataSource As Object, dataMember As String) As XRBinding
            Return Add(New XRBinding(propertyName, dataSource, dataMember))
        End Function
        Public Overloads Function Add(propertyName As String, dataSource As Object, dataMember As String, formatString As String) As XRBinding
            Return Add(New XRBinding(propertyName, dataSource, dataMember, formatString))
        End Function
        Public Overloads Function Add(binding As XRBinding) As XRBinding
            ' A property has one binding; a new one replaces the old.
            For i = Count - 1 To 0 Step -1
                If String.Equals(Me(i).PropertyName, binding.PropertyName, StringComparison.OrdinalIgnoreCase) Then RemoveAt(i)
            Next
            MyBase.Add(binding)
            Return binding
        End Function
        Public Sub AddRange(bindings As XRBinding())
            For Each b In bindings
                Add(b)
            Next
        End Sub
        Default Public Overloads ReadOnly Property Item(propertyName As String) As XRBinding
            Get
                Return Me.FirstOrDefault(Function(b) String.Equals(b.PropertyName, propertyName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    ''' <summary>A property set from an expression ([Field], sumSum([Field]), ...) when the event (BeforePrint) comes.</summary>
    Public Class ExpressionBinding
        Public Property EventName As String = "BeforePrint"
        Public Property PropertyName As String = "Text"
        Public Property Expression As String = ""
        Public Sub New()
        End Sub
        Public Sub New(propertyName As String, expression As String)
            Me.PropertyName = propertyName
            Me.Expression = expression
        End Sub
        Public Sub New(eventName As String, propertyName As String, expression As String)
            Me.EventName = eventName
            Me.PropertyName = propertyName
            Me.Expression = expression
        End Sub
    End Class

    Public Class ExpressionBindingCollection
        Inherits System.Collections.ObjectModel.Collection(Of ExpressionBinding)
        Public Sub AddRange(items As ExpressionBinding())
            For Each it In items
                Add(it)
            Next
        End Sub
    End Class

    ''' <summary>Makes a bound control show an aggregate of its field over a range (group, page, report).</summary>
    Public Class XRSummary
        Public Property Func As SummaryFunc = SummaryFunc.Sum
        Public Property Running As SummaryRunning = SummaryRunning.None
        Public Property FormatString As String = ""
        Public Sub New()
        End Sub
        Public Sub New(running As SummaryRunning)
            Me.Running = running
        End Sub
        Public Sub New(running As SummaryRunning, func As SummaryFunc, formatString As String)
            Me.Running = running
            Me.Func = func
            Me.FormatString = formatString
        End Sub
    End Class

    ''' <summary>Values that a formatting rule applies to a control when its Condition holds.</summary>
    Public Class Formatting
        Public Property Visible As Boolean?
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property Font As Font
        Public Property Borders As BorderSide?
        Public Property TextAlignment As TextAlignment?
    End Class

    Public Class FormattingRule
        Inherits Component
        Public Property Name As String
        Public Property Condition As String = ""
        Public Property DataSource As Object
        Public Property DataMember As String = ""
        Public ReadOnly Property Formatting As New Formatting()
    End Class

    Public Class FormattingRuleCollection
        Inherits System.Collections.ObjectModel.Collection(Of FormattingRule)
        Public Sub AddRange(items As FormattingRule())
            For Each it In items
                Add(it)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' The base of every report element. Layout is in report units (Dpi per inch); Font, colours, borders,
    ''' padding and alignment that are not set come from the parent.
    ''' </summary>
    <DesignerCategory("Code")>
    Public Class XRControl
        Inherits Component
        Implements ISupportInitialize

        Private _parent As XRControl
        Private _font As Font
        Private _borders As BorderSide?
        Private _align As TextAlignment?
        Private _padding As PaddingInfo?
        Private _foreColor As Color = Color.Empty
        Private _backColor As Color = Color.Empty
        Private _borderColor As Color = Color.Empty
        Private _borderWidth As Single?
        Private _controls As XRControlCollection

        Public Event BeforePrint As System.Drawing.Printing.PrintEventHandler
        Public Event AfterPrint As EventHandler

        Public Property Name As String = ""
        Public Overridable Property Text As String = ""
        Public Property Tag As Object
        Public Property Visible As Boolean = True
        Public Property Dpi As Single = 100.0F
        Public Property LocationFloat As PointFloat
        Protected _size As SizeF = New SizeF(100, 23)
        Public Overridable Property SizeF As SizeF
            Get
                Return _size
            End Get
            Set(value As SizeF)
                _size = value
            End Set
        End Property
        Public Property Multiline As Boolean
        Public Property WordWrap As Boolean = True
        Public Property CanGrow As Boolean = True
        Public Property CanShrink As Boolean
        Public Property KeepTogether As Boolean
        Public Property NullValueText As String = ""
        Public Property TextFormatString As String = ""
        Public Property Angle As Single
        Public Property NavigateUrl As String = ""
        Public Property SnapLineMargin As PaddingInfo
        Public Property BorderDashStyle As BorderDashStyle = BorderDashStyle.Solid
        Public Property ProcessDuplicatesMode As ProcessDuplicatesMode = ProcessDuplicatesMode.Leave
        Public Property ProcessDuplicatesTarget As ProcessDuplicatesTarget = ProcessDuplicatesTarget.Value
        Public Property Summary As XRSummary = New XRSummary()
        Public ReadOnly Property StylePriority As New StylePriority()
        Public ReadOnly Property DataBindings As New XRBindingCollection()
        Public ReadOnly Property ExpressionBindings As New ExpressionBindingCollection()
        Public ReadOnly Property FormattingRules As New FormattingRuleCollection()

        Public Overridable ReadOnly Property Controls As XRControlCollection
            Get
                If _controls Is Nothing Then _controls = New XRControlCollection(Me)
                Return _controls
            End Get
        End Property

        Friend Sub SetParent(p As XRControl)
            _parent = p
        End Sub
        Public ReadOnly Property Parent As XRControl
            Get
                Return _parent
            End Get
        End Property
        ''' <summary>The band that holds this control (a band is its own band).</summary>
        Public ReadOnly Property Band As Band
            Get
                Dim c As XRControl = Me
                While c IsNot Nothing AndAlso Not TypeOf c Is Band
                    c = c._parent
                End While
                Return CType(c, Band)
            End Get
        End Property
        Public Overridable ReadOnly Property RootReport As XtraReport
            Get
                Dim c As XRControl = Me
                While c IsNot Nothing
                    If TypeOf c Is XtraReport Then Return CType(c, XtraReport)
                    c = c._parent
                End While
                Return Nothing
            End Get
        End Property
        Public ReadOnly Property Report As XtraReportBase
            Get
                Dim c As XRControl = Me._parent
                While c IsNot Nothing AndAlso Not TypeOf c Is XtraReportBase
                    c = c._parent
                End While
                Return CType(c, XtraReportBase)
            End Get
        End Property
        ''' <summary>Units per inch of the report that holds this control (100, or 254 for tenths of a millimetre).</summary>
        Friend ReadOnly Property RootDpi As Single
            Get
                Dim c As XRControl = Me
                While c IsNot Nothing
                    If TypeOf c Is XtraReport Then Return CType(c, XtraReport).UnitDpi
                    c = c._parent
                End While
                Return Dpi
            End Get
        End Property
        Public ReadOnly Property ControlType As String
            Get
                Return Me.GetType().Name
            End Get
        End Property

        Public Property Font As Font
            Get
                If _font IsNot Nothing Then Return _font
                If _parent IsNot Nothing Then Return _parent.Font
                Return New Font("Times New Roman", 9.75F)
            End Get
            Set(value As Font)
                _font = value
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                If Not _foreColor.IsEmpty Then Return _foreColor
                If _parent IsNot Nothing Then Return _parent.ForeColor
                Return Color.Black
            End Get
            Set(value As Color)
                _foreColor = value
            End Set
        End Property
        Public Property BackColor As Color
            Get
                If Not _backColor.IsEmpty Then Return _backColor
                If _parent IsNot Nothing AndAlso Not TypeOf _parent Is Band Then Return _parent.BackColor
                Return Color.Transparent
            End Get
            Set(value As Color)
                _backColor = value
            End Set
        End Property
        Public Property BorderColor As Color
            Get
                If Not _borderColor.IsEmpty Then Return _borderColor
                If _parent IsNot Nothing Then Return _parent.BorderColor
                Return Color.Black
            End Get
            Set(value As Color)
                _borderColor = value
            End Set
        End Property
        Public Property BorderWidth As Single
            Get
                If _borderWidth.HasValue Then Return _borderWidth.Value
                If _parent IsNot Nothing Then Return _parent.BorderWidth
                Return 1
            End Get
            Set(value As Single)
                _borderWidth = value
            End Set
        End Property
        Public Property Borders As BorderSide
            Get
                If _borders.HasValue Then Return _borders.Value
                If _parent IsNot Nothing AndAlso Not TypeOf _parent Is Band Then Return _parent.Borders
                Return BorderSide.None
            End Get
            Set(value As BorderSide)
                _borders = value
            End Set
        End Property
        Public Property TextAlignment As TextAlignment
            Get
                If _align.HasValue Then Return _align.Value
                If _parent IsNot Nothing Then Return _parent.TextAlignment
                Return TextAlignment.TopLeft
            End Get
            Set(value As TextAlignment)
                _align = value
            End Set
        End Property
        Public Property Padding As PaddingInfo
            Get
                If _padding.HasValue Then Return _padding.Value
                If _parent IsNot Nothing AndAlso Not TypeOf _parent Is XtraReportBase Then Return _parent.Padding
                Return New PaddingInfo(0, 0, 0, 0, Dpi)
            End Get
            Set(value As PaddingInfo)
                _padding = value
            End Set
        End Property

        Public Property LocationF As PointF
            Get
                Return New PointF(LocationFloat.X, LocationFloat.Y)
            End Get
            Set(value As PointF)
                LocationFloat = New PointFloat(value.X, value.Y)
            End Set
        End Property
        Public Overridable Property WidthF As Single
            Get
                Return _size.Width
            End Get
            Set(value As Single)
                _size = New SizeF(value, _size.Height)
            End Set
        End Property
        Public Overridable Property HeightF As Single
            Get
                Return _size.Height
            End Get
            Set(value As Single)
                _size = New SizeF(_size.Width, value)
            End Set
        End Property
        Public Property LeftF As Single
            Get
                Return LocationFloat.X
            End Get
            Set(value As Single)
                LocationFloat = New PointFloat(value, LocationFloat.Y)
            End Set
        End Property
        Public Property TopF As Single
            Get
                Return LocationFloat.Y
            End Get
            Set(value As Single)
                LocationFloat = New PointFloat(LocationFloat.X, value)
            End Set
        End Property
        Public ReadOnly Property RightF As Single
            Get
                Return LeftF + WidthF
            End Get
        End Property
        Public ReadOnly Property BottomF As Single
            Get
                Return TopF + HeightF
            End Get
        End Property
        Public Property Width As Integer
            Get
                Return CInt(Math.Round(WidthF))
            End Get
            Set(value As Integer)
                WidthF = value
            End Set
        End Property
        Public Property Height As Integer
            Get
                Return CInt(Math.Round(HeightF))
            End Get
            Set(value As Integer)
                HeightF = value
            End Set
        End Property
        Public Property BoundsF As RectangleF
            Get
                Return New RectangleF(LeftF, TopF, WidthF, HeightF)
            End Get
            Set(value As RectangleF)
                LocationFloat = New PointFloat(value.X, value.Y)
                SizeF = value.Size
            End Set
        End Property

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Raises BeforePrint; returns False when a handler cancels printing of the control.</summary>
        Protected Friend Overridable Function RaiseBeforePrint() As Boolean
            Dim e As New System.Drawing.Printing.PrintEventArgs()
            OnBeforePrint(e)
            Return Not e.Cancel
        End Function
        Protected Overridable Sub OnBeforePrint(e As System.Drawing.Printing.PrintEventArgs)
            RaiseEvent BeforePrint(Me, e)
        End Sub
        Protected Friend Overridable Sub RaiseAfterPrint()
            RaiseEvent AfterPrint(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Every control below this one, depth first.</summary>
        Public Function AllControls() As List(Of XRControl)
            Dim res As New List(Of XRControl)
            For Each c In ChildItems()
                res.Add(c)
                res.AddRange(c.AllControls())
            Next
            Return res
        End Function
        Friend Overridable Function ChildItems() As IEnumerable(Of XRControl)
            Return If(_controls, CType(New List(Of XRControl), IEnumerable(Of XRControl)))
        End Function
    End Class
End Namespace
