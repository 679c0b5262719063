' Stand-in for the DevExpress.XtraReports.UI bands (Band, TopMarginBand, BottomMarginBand, ReportHeaderBand,
' ReportFooterBand, PageHeaderBand, PageFooterBand, GroupHeaderBand, GroupFooterBand, DetailBand, DetailReportBand,
' SubBand), GroupField, CalculatedField and DevExpress.XtraReports.Parameters, written from the program's reports.
Imports System.ComponentModel

Namespace DevExpress.XtraReports.UI
    Public Enum PrintOnPages
        AllPages
        NotWithReportHeader
        NotWithReportFooter
        NotWithReportHeaderAndReportFooter
    End Enum
    Public Enum GroupUnion
        None
        WholePage
        WithFirstDetail
    End Enum
    Public Enum GroupFooterUnion
        None
        WithLastDetail
    End Enum
    Public Enum MultiColumnMode
        None
        UseColumnCount
        UseColumnWidth
    End Enum
    Public Enum ColumnDirection
        DownThenAcross
        AcrossThenDown
    End Enum
    Public Enum ReportUnit
        HundredthsOfAnInch
        TenthsOfAMillimeter
        Pixels
    End Enum
    Public Enum BandKind
        TopMargin
        ReportHeader
        PageHeader
        GroupHeader
        Detail
        DetailReport
        GroupFooter
        ReportFooter
        PageFooter
        BottomMargin
        SubBand
    End Enum

    Public Class MultiColumn
        Public Property Mode As MultiColumnMode = MultiColumnMode.None
        Public Property ColumnCount As Integer = 1
        Public Property ColumnWidth As Single
        Public Property ColumnSpacing As Single
        Public Property Layout As ColumnDirection = ColumnDirection.DownThenAcross
    End Class

    Public Class BandCollection
        Inherits XRItemCollection(Of Band)
        Public Sub New(owner As XRControl)
            MyBase.New(owner)
        End Sub
        Default Public Overloads ReadOnly Property Item(kind As BandKind) As Band
            Get
                Return Me.FirstOrDefault(Function(b) b.BandKind = kind)
            End Get
        End Property
        Public Function GetBandByType(t As Type) As Band
            Return Me.FirstOrDefault(Function(b) t.IsInstanceOfType(b))
        End Function
    End Class

    ''' <summary>A horizontal strip of a report, printed at its place in the document (per row, group, page...).</summary>
    Public Class Band
        Inherits XRControl
        Public Property PageBreak As PageBreak = PageBreak.None
        Public ReadOnly Property SubBands As New List(Of SubBand)
        Public Sub New()
            _size = New SizeF(0, 100)
        End Sub
        Public Overridable ReadOnly Property BandKind As BandKind
            Get
                Return BandKind.Detail
            End Get
        End Property
    End Class
    Public Enum PageBreak
        None
        BeforeBand
        AfterBand
        BeforeBandExceptFirstEntry
        AfterBandExceptLastEntry
    End Enum

    Public Class TopMarginBand
        Inherits Band
        Public Overrides ReadOnly Property BandKind As BandKind
            Get
                Return BandKind.TopMargin
            End Get
        End Property
    End Class
    Public Class BottomMarginBand
        Inherits Band
        Public Overrides ReadOnly Property BandKind As BandKind
            Get
                Return BandKind.BottomMargin
            End Get
        End Property
    End Class
    Public Class ReportHeaderBand
        Inherits Band
        Public Overrides ReadOnly Property BandKind As BandKind
            Get
                Return BandKind.ReportHeader
            End Get
        End Property
    End Class
    Public Class ReportFooterBand
        Inherits Band
        Public Overrides ReadOnly Property BandKind As BandKind
            Get
                Return BandKind.ReportFooter
            End Get
        End Property
    End Class
    Public Class PageHeaderBand
        Inherits Band
        Public Property PrintOn As PrintOnPages = PrintOnPages.AllPages
        Public Overrides ReadOnly Property BandKind As BandKind
            Get
                Return BandKind.PageHeader
            End Get
        End Property
    End Class
    Public Class PageFooterBand
        Inherits Band
        Public Property PrintOn As PrintOnPages = PrintOnPages.AllPages
        Public Overrides ReadOnly Property BandKind As BandKind
            Get
                Return BandKind.PageFooter
            End Get
        End Property
    End Class
    Public Class SubBand
        Inherits Band
        Public Overrides ReadOnly Property BandKind As BandKind
            Get
                Return BandKind.SubBand
            End Get
        End Property
    End Class

    Public Class GroupField
        Public Property FieldName As String
        Public Property SortOrder As XRColumnSortOrder = XRColumnSortOrder.Ascending
        Public Sub New()
        End Sub
        Public Sub New(fieldName As String)
            Me.FieldName = fieldName
        End Sub
        Public Sub New(fieldName As String, sortOrder As XRColumnSortOrder)
            Me.FieldName = fieldName
            Me.SortOrder = sortOrder
        End Sub
    End Class
    Public Class GroupFieldCollection
        Inherits System.Collections.ObjectModel.Collection(Of GroupField)
        Public Sub AddRange(items As GroupField())
            For Each it In items
                Add(it)
            Next
        End Sub
    End Class

    ''' <summary>Printed before each group of rows that share the GroupFields' values; Level 0 is the innermost group.</summary>
    Public Class GroupHeaderBand
        Inherits Band
        Public ReadOnly Property GroupFields As New GroupFieldCollection()
        Public Property GroupUnion As GroupUnion = GroupUnion.None
        Public Property Level As Integer
        Public Property RepeatEveryPage As Boolean
        Public Overrides ReadOnly Property BandKind As BandKind
            Get
                Return BandKind.GroupHeader
            End Get
        End Property
    End Class
    Public Class GroupFooterBand
        Inherits Band
        Public Property GroupUnion As GroupFooterUnion = GroupFooterUnion.None
        Public Property Level As Integer
        Public Overrides ReadOnly Property BandKind As BandKind
            Get
                Return BandKind.GroupFooter
            End Get
        End Property
    End Class
    Public Class DetailBand
        Inherits Band
        Public ReadOnly Property MultiColumn As New MultiColumn()
        Public ReadOnly Property SortFields As New GroupFieldCollection()
        Public Overrides ReadOnly Property BandKind As BandKind
            Get
                Return BandKind.Detail
            End Get
        End Property
    End Class

    Public Class CalculatedField
        Inherits Component
        Public Property Name As String = ""
        Public Property Expression As String = ""
        Public Property DataMember As String = ""
        Public Property DataSource As Object
        Public Property DisplayName As String = ""
        Public Property FieldType As FieldType = FieldType.None
        Public Sub New()
        End Sub
        Public Sub New(dataSource As Object, dataMember As String)
            Me.DataSource = dataSource
            Me.DataMember = dataMember
        End Sub
    End Class
    Public Enum FieldType
        None
        [String]
        DateTime
        TimeSpan
        [Byte]
        Int16
        Int32
        Float
        [Double]
        [Decimal]
        [Boolean]
        Guid
    End Enum
    Public Class CalculatedFieldCollection
        Inherits System.Collections.ObjectModel.Collection(Of CalculatedField)
        Public Sub AddRange(items As CalculatedField())
            For Each it In items
                Add(it)
            Next
        End Sub
        Default Public Overloads ReadOnly Property Item(name As String) As CalculatedField
            Get
                Return Me.FirstOrDefault(Function(f) String.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    ''' <summary>A report or a detail report band: bands printed for each row of DataSource/DataMember.</summary>
    Public Class XtraReportBase
        Inherits Band
        Private _bands As BandCollection
        Friend CurrentRun As ReportRun
        Public Property DataSource As Object
        Public Property DataMember As String = ""
        Public Property FilterString As String = ""
        Public ReadOnly Property CalculatedFields As New CalculatedFieldCollection()
        Public ReadOnly Property Bands As BandCollection
            Get
                If _bands Is Nothing Then _bands = New BandCollection(Me)
                Return _bands
            End Get
        End Property
        Friend Overrides Function ChildItems() As IEnumerable(Of XRControl)
            Return Bands.Cast(Of XRControl)()
        End Function
        ''' <summary>The value of a column in the row being printed.</summary>
        Public Function GetCurrentColumnValue(fieldName As String) As Object
            If CurrentRun Is Nothing Then Return Nothing
            Return CurrentRun.FieldValue(CurrentRun.CurrentRow, fieldName)
        End Function
        Public Function GetCurrentColumnValue(Of T)(fieldName As String) As T
            Dim v = GetCurrentColumnValue(fieldName)
            If v Is Nothing OrElse IsDBNull(v) Then Return Nothing
            Return CType(Convert.ChangeType(v, GetType(T)), T)
        End Function
        Public Function GetNextColumnValue(fieldName As String) As Object
            If CurrentRun Is Nothing OrElse CurrentRun.Index + 1 >= CurrentRun.Rows.Count Then Return Nothing
            Return CurrentRun.FieldValue(CurrentRun.Rows(CurrentRun.Index + 1), fieldName)
        End Function
        Public Function GetPreviousColumnValue(fieldName As String) As Object
            If CurrentRun Is Nothing OrElse CurrentRun.Index < 1 Then Return Nothing
            Return CurrentRun.FieldValue(CurrentRun.Rows(CurrentRun.Index - 1), fieldName)
        End Function
    End Class

    Public Class DetailReportBand
        Inherits XtraReportBase
        Public Property Level As Integer
        Public Overrides ReadOnly Property BandKind As BandKind
            Get
                Return BandKind.DetailReport
            End Get
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraReports.Parameters
    Public Class Parameter
        Inherits Component
        Public Property Name As String = ""
        Public Property Value As Object
        Public Property Type As Type = GetType(String)
        Public Property Visible As Boolean = True
    End Class
    Public Class ParameterCollection
        Inherits System.Collections.ObjectModel.Collection(Of Parameter)
        Public Sub AddRange(items As Parameter())
            For Each it In items
                Add(it)
            Next
        End Sub
        Default Public Overloads ReadOnly Property Item(name As String) As Parameter
            Get
                Return Me.FirstOrDefault(Function(p) String.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class
End Namespace
