' Stand-in for DevExpress.XtraEditors.TokenEdit, TokenEditToken and RepositoryItemTokenEdit, written from the program's use:
' the tokens (from Properties.Tokens or the DataSource) are chosen in a checked drop-down list; EditValue is the chosen
' tokens' values joined by Properties.EditValueSeparatorChar.
Imports System.Collections.ObjectModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    Public Class TokenEditToken
        Public Property Value As Object
        Public Property Description As String
        Public Sub New()
        End Sub
        Public Sub New(value As Object, description As String)
            Me.Value = value : Me.Description = description
        End Sub
        Public Overrides Function ToString() As String
            Return If(Description, Convert.ToString(Value))
        End Function
    End Class

    Public Class TokenEditTokenCollection
        Inherits Collection(Of TokenEditToken)
        Public Overloads Sub Add(value As Object, description As String)
            Add(New TokenEditToken(value, description))
        End Sub
    End Class

    Public Class TokenEdit
        Inherits PopupBaseEdit

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemTokenEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemTokenEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemTokenEdit)
            End Get
        End Property
        ''' <summary>
        ''' The text cannot be typed: tokens are chosen only by checking them in the drop-down list,
        ''' whereas the DevExpress TokenEdit also takes tokens typed into its box.
        ''' </summary>
        Protected Overrides Function IsTextReadOnly() As Boolean
            Return True
        End Function
        Protected Overrides Sub OnTextAreaClick()
            If Not IsPopupOpen Then ShowPopup()
        End Sub

        ''' <summary>The tokens whose values are in the EditValue.</summary>
        Public Function GetTokenList() As List(Of TokenEditToken)
            Dim parts = Properties.SplitValue(EditValue)
            Return Properties.Tokens.Where(Function(t) parts.Any(Function(p) RepositoryItemLookUpEditBase.KeysEqual(t.Value, p))).ToList()
        End Function

        Protected Overrides Function CreatePopupContent() As Control
            Dim chosen = GetTokenList()
            Dim l As New CheckedListBox With {.CheckOnClick = True, .IntegralHeight = False, .BorderStyle = BorderStyle.FixedSingle}
            For Each t In Properties.Tokens
                l.Items.Add(t, chosen.Contains(t))
            Next
            Dim n = Math.Max(1, Math.Min(Properties.DropDownRowCount, l.Items.Count))
            l.Size = New Size(Math.Max(Width, 150), n * (l.ItemHeight + 2) + 6)
            Return l
        End Function

        Protected Overrides Sub OnPopupClosing(content As Control)
            Dim l = TryCast(content, CheckedListBox)
            If l Is Nothing Then Return
            ChangeEditValue(Properties.JoinValues(l.CheckedItems.Cast(Of TokenEditToken)().Select(Function(t) t.Value)))
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    Public Class RepositoryItemTokenEdit
        Inherits RepositoryItemPopupBase
        Private mDataSource As Object
        Private mDisplayMember As String = ""
        Private mValueMember As String = ""
        Public ReadOnly Property Tokens As New TokenEditTokenCollection
        Public ReadOnly Property Separators As New List(Of String)
        Public Property EditValueSeparatorChar As Char = ","c
        Public Property DropDownRowCount As Integer = 7
        ''' <summary>
        ''' ShowDropDown is never read here: a click on the text area opens the list even when it is
        ''' False, while in DevExpress False keeps the drop-down from showing.
        ''' </summary>
        Public Property ShowDropDown As Boolean = True
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New TokenEdit()
        End Function

        Public Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(value As Object)
                mDataSource = value : RebuildTokens()
            End Set
        End Property
        Public Property DisplayMember As String
            Get
                Return mDisplayMember
            End Get
            Set(value As String)
                mDisplayMember = If(value, "") : RebuildTokens()
            End Set
        End Property
        Public Property ValueMember As String
            Get
                Return mValueMember
            End Get
            Set(value As String)
                mValueMember = If(value, "") : RebuildTokens()
            End Set
        End Property

        ''' <summary>Tokens made from the data source rows (value = ValueMember field, description = DisplayMember field).</summary>
        Private Sub RebuildTokens()
            If mDataSource Is Nothing Then Return
            Dim lk As New RepositoryItemLookUpEditBase With {.DataSource = mDataSource}
            Tokens.Clear()
            For Each r In lk.GetRows()
                Tokens.Add(lk.GetRowFieldValue(r, mValueMember), Convert.ToString(lk.GetRowFieldValue(r, If(mDisplayMember = "", mValueMember, mDisplayMember))))
            Next
            OnPropertiesChanged()
        End Sub

        Friend Function JoinValues(values As IEnumerable(Of Object)) As String
            Return String.Join(EditValueSeparatorChar & " ", values.Select(Function(v) Convert.ToString(v)))
        End Function
        Friend Function SplitValue(editValue As Object) As List(Of String)
            If editValue Is Nothing OrElse IsDBNull(editValue) Then Return New List(Of String)
            Dim seps = Separators.Where(Function(s) s <> "").Select(Function(s) s(0)).Concat({EditValueSeparatorChar}).Distinct().ToArray()
            Return Convert.ToString(editValue).Split(seps).Select(Function(s) s.Trim()).Where(Function(s) s <> "").ToList()
        End Function
        Protected Overrides Function GetDisplayTextCore(editValue As Object) As String
            Dim texts As New List(Of String)
            For Each p In SplitValue(editValue)
                Dim t = Tokens.FirstOrDefault(Function(x) RepositoryItemLookUpEditBase.KeysEqual(x.Value, p))
                texts.Add(If(t Is Nothing, p, t.ToString()))
            Next
            Return String.Join(EditValueSeparatorChar & " ", texts)
        End Function
    End Class

End Namespace
