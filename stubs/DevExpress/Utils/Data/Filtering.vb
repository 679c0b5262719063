' Stand-in for DevExpress.Data.Filtering (CriteriaOperator, CriteriaToWhereClauseHelper), written from the program's use:
' a filter criterion is kept as a DataView RowFilter expression.
Namespace DevExpress.Data.Filtering

    Public Class CriteriaOperator
        ''' <summary>The criterion in DataView.RowFilter syntax.</summary>
        Public ReadOnly Property Expression As String
        Public Sub New(expression As String)
            Me.Expression = If(expression, "")
        End Sub
        Public Shared Function Parse(criteria As String) As CriteriaOperator
            If String.IsNullOrWhiteSpace(criteria) Then Return Nothing
            Return New CriteriaOperator(criteria)
        End Function
        Public Shared Overloads Function ToString(op As CriteriaOperator) As String
            Return If(op Is Nothing, "", op.Expression)
        End Function
        Public Overloads Overrides Function ToString() As String
            Return Expression
        End Function
    End Class

    Public NotInheritable Class CriteriaToWhereClauseHelper
        Private Sub New()
        End Sub
        ''' <summary>The criterion as a DataSet/DataView filter expression ("" for none).</summary>
        Public Shared Function GetDataSetWhere(op As CriteriaOperator) As String
            Return If(op Is Nothing, "", op.Expression)
        End Function
    End Class

End Namespace
