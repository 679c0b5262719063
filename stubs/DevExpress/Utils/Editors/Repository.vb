' Stand-in for DevExpress.XtraEditors.Repository.RepositoryItem and the RepositoryItem* settings of the editors,
' written from the program's use. An editor's Properties is a RepositoryItem; a grid column's ColumnEdit holds one and
' makes its editor with CreateEditor() and its cell text with GetDisplayText(value).
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors.Repository

    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Private mInit As Integer
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property AutoHeight As Boolean = True
        Public Property BorderStyle As BorderStyles
        Public Property Padding As Padding
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public ReadOnly Property AppearanceFocused As New AppearanceObject
        Public ReadOnly Property AppearanceReadOnly As New AppearanceObject
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo
        ''' <summary>The editor that uses these settings as its Properties (last one made), if any.</summary>
        Public Property OwnerEdit As BaseEdit

        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As ChangingEventHandler
        Public Event CustomDisplayText As CustomDisplayTextEventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event KeyUp As KeyEventHandler
        Public Event KeyPress As KeyPressEventHandler
        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler
        Public Event MouseDown As MouseEventHandler
        Public Event MouseUp As MouseEventHandler
        Public Event Enter As EventHandler
        Public Event Leave As EventHandler
        Public Event Validating As CancelEventHandler
        ''' <summary>Raised when a setting that changes how the editor looks or what it lists is changed.</summary>
        Public Event PropertiesChanged As EventHandler

        Public Sub New()
            AddHandler Appearance.Changed, AddressOf OnAppearanceChanged
        End Sub

        Private Sub OnAppearanceChanged(sender As Object, e As EventArgs)
            OnPropertiesChanged()
        End Sub

        Private mNullText As String = ""
        Public Property NullText As String
            Get
                Return mNullText
            End Get
            Set(value As String)
                mNullText = If(value, "") : OnPropertiesChanged()
            End Set
        End Property

        Private mReadOnly As Boolean
        Public Property [ReadOnly] As Boolean
            Get
                Return mReadOnly
            End Get
            Set(value As Boolean)
                mReadOnly = value : OnPropertiesChanged()
            End Set
        End Property

        Public Overridable ReadOnly Property EditorTypeName As String
            Get
                Return "TextEdit"
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInit += 1
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If mInit > 0 Then mInit -= 1
            If mInit = 0 Then OnPropertiesChanged()
        End Sub
        Public Sub BeginUpdate()
            BeginInit()
        End Sub
        Public Sub EndUpdate()
            EndInit()
        End Sub
        ''' <summary>True between BeginInit and EndInit (the designer's InitializeComponent): editors raise no value events then.</summary>
        Public ReadOnly Property IsLoading As Boolean
            Get
                Return mInit > 0
            End Get
        End Property

        Protected Sub OnPropertiesChanged()
            If mInit = 0 Then RaiseEvent PropertiesChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Makes a new editor of this item's kind that uses this item as its Properties (same settings and events).</summary>
        Public Overridable Function CreateEditor() As BaseEdit
            Dim ed As BaseEdit = CreateEditorCore()
            ed.AttachProperties(Me)
            Return ed
        End Function
        Protected Overridable Function CreateEditorCore() As BaseEdit
            Return New TextEdit()
        End Function

        ''' <summary>Text shown for a value: its display format, then the CustomDisplayText handlers.</summary>
        Public Overridable Function GetDisplayText(editValue As Object) As String
            Return RaiseCustomDisplayText(editValue, GetDisplayTextCore(editValue))
        End Function
        Public Function GetDisplayText(format As FormatInfo, editValue As Object) As String
            Return RaiseCustomDisplayText(editValue, If(format, DisplayFormat).GetDisplayText(editValue))
        End Function
        Protected Overridable Function GetDisplayTextCore(editValue As Object) As String
            If editValue Is Nothing OrElse IsDBNull(editValue) Then Return ""
            Return DisplayFormat.GetDisplayText(editValue)
        End Function
        Protected Function RaiseCustomDisplayText(value As Object, text As String) As String
            Dim e As New CustomDisplayTextEventArgs(value, text)
            RaiseEvent CustomDisplayText(If(CObj(OwnerEdit), Me), e)
            Return e.DisplayText
        End Function

        ''' <summary>Turns a value of any kind into the value this editor keeps (e.g. a Boolean for a check box).</summary>
        Public Overridable Function ConvertEditValue(value As Object) As Object
            Return value
        End Function

        ''' <summary>
        ''' Copies only the settings named below, and no handlers of the item's events. DevExpress
        ''' Assign copies the item's settings as a whole, so Padding, UseSystemPasswordChar,
        ''' ButtonsStyle, the popup sizes, combo box Items, ShowFooter, DropDownRows and the like
        ''' are not carried over in this stub.
        ''' </summary>
        Public Overridable Sub Assign(item As RepositoryItem)
            If item Is Nothing Then Return
            Name = item.Name : Tag = item.Tag : AutoHeight = item.AutoHeight : BorderStyle = item.BorderStyle
            mNullText = item.mNullText : mReadOnly = item.mReadOnly
            Appearance.Assign(item.Appearance) : AppearanceDisabled.Assign(item.AppearanceDisabled)
            AppearanceFocused.Assign(item.AppearanceFocused) : AppearanceReadOnly.Assign(item.AppearanceReadOnly)
            DisplayFormat.FormatType = item.DisplayFormat.FormatType : DisplayFormat.FormatString = item.DisplayFormat.FormatString
            EditFormat.FormatType = item.EditFormat.FormatType : EditFormat.FormatString = item.EditFormat.FormatString
            OnPropertiesChanged()
        End Sub

        ' The editor raises the item's events with itself as sender.
        Friend Sub RaiseEditValueChanged(sender As Object, e As EventArgs)
            RaiseEvent EditValueChanged(sender, e)
        End Sub
        Friend Sub RaiseEditValueChanging(sender As Object, e As ChangingEventArgs)
            RaiseEvent EditValueChanging(sender, e)
        End Sub
        Friend Sub RaiseKeyDown(sender As Object, e As KeyEventArgs)
            RaiseEvent KeyDown(sender, e)
        End Sub
        Friend Sub RaiseKeyUp(sender As Object, e As KeyEventArgs)
            RaiseEvent KeyUp(sender, e)
        End Sub
        Friend Sub RaiseKeyPress(sender As Object, e As KeyPressEventArgs)
            RaiseEvent KeyPress(sender, e)
        End Sub
        Friend Sub RaiseClick(sender As Object, e As EventArgs)
            RaiseEvent Click(sender, e)
        End Sub
        Friend Sub RaiseDoubleClick(sender As Object, e As EventArgs)
            RaiseEvent DoubleClick(sender, e)
        End Sub
        Friend Sub RaiseMouseDown(sender As Object, e As MouseEventArgs)
            RaiseEvent MouseDown(sender, e)
        End Sub
        Friend Sub RaiseMouseUp(sender As Object, e As MouseEventArgs)
            RaiseEvent MouseUp(sender, e)
        End Sub
        Friend Sub RaiseEnter(sender As Object, e As EventArgs)
            RaiseEvent Enter(sender, e)
        End Sub
        Friend Sub RaiseLeave(sender As Object, e As EventArgs)
            RaiseEvent Leave(sender, e)
        End Sub
        Friend Sub RaiseValidating(sender As Object, e As CancelEventArgs)
            RaiseEvent Validating(sender, e)
        End Sub
    End Class

    ''' <summary>The repository items of a grid or bar manager.</summary>
    Public Class RepositoryItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of RepositoryItem)
        Public Sub New()
        End Sub
        Public Sub AddRange(newItems As RepositoryItem())
            For Each i In newItems
                Add(i)
            Next
        End Sub
        Default Public Overloads ReadOnly Property Item(name As String) As RepositoryItem
            Get
                Return Me.FirstOrDefault(Function(i) i.Name = name)
            End Get
        End Property
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Public ReadOnly Property Mask As New DevExpress.XtraEditors.Mask.MaskProperties
        Public Property PasswordChar As Char
        Public Property UseSystemPasswordChar As Boolean
        Public Property MaxLength As Integer
        Public Property CharacterCasing As CharacterCasing
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New TextEdit()
        End Function
        Protected Overrides Function GetDisplayTextCore(editValue As Object) As String
            If Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric AndAlso Mask.EditMask <> "" AndAlso TypeOf editValue Is IFormattable AndAlso IsNumeric(editValue) Then
                Return CType(editValue, IFormattable).ToString(Mask.EditMask, Nothing)
            End If
            Return MyBase.GetDisplayTextCore(editValue)
        End Function
        Public Overrides Sub Assign(item As RepositoryItem)
            MyBase.Assign(item)
            Dim t = TryCast(item, RepositoryItemTextEdit)
            If t Is Nothing Then Return
            PasswordChar = t.PasswordChar : MaxLength = t.MaxLength : CharacterCasing = t.CharacterCasing
            Mask.MaskType = t.Mask.MaskType : Mask.EditMask = t.Mask.EditMask
        End Sub
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit
        Public Property ScrollBars As ScrollBars = ScrollBars.Vertical
        Public Property WordWrap As Boolean = True
        Public Property AcceptsReturn As Boolean = True
        Public Property AcceptsTab As Boolean
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "MemoEdit"
            End Get
        End Property
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New MemoEdit()
        End Function
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Public ReadOnly Property Buttons As New EditorButtonCollection
        Public Property ButtonsStyle As BorderStyles
        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event ButtonPressed As ButtonPressedEventHandler

        Public Sub New()
            AddHandler Buttons.CollectionChanged, Sub() OnPropertiesChanged()
        End Sub

        Private mTextEditStyle As TextEditStyles
        Public Property TextEditStyle As TextEditStyles
            Get
                Return mTextEditStyle
            End Get
            Set(value As TextEditStyles)
                mTextEditStyle = value : OnPropertiesChanged()
            End Set
        End Property

        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "ButtonEdit"
            End Get
        End Property
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New ButtonEdit()
        End Function
        Friend Sub RaiseButtonPressed(sender As Object, e As ButtonPressedEventArgs)
            RaiseEvent ButtonPressed(sender, e)
        End Sub
        Friend Sub RaiseButtonClick(sender As Object, e As ButtonPressedEventArgs)
            RaiseEvent ButtonClick(sender, e)
        End Sub
        Public Overrides Sub Assign(item As RepositoryItem)
            MyBase.Assign(item)
            Dim b = TryCast(item, RepositoryItemButtonEdit)
            If b Is Nothing Then Return
            Buttons.Assign(b.Buttons) : mTextEditStyle = b.TextEditStyle
        End Sub
    End Class

    ''' <summary>Settings of editors that open a drop-down window.</summary>
    Public Class RepositoryItemPopupBase
        Inherits RepositoryItemButtonEdit
        Public Property PopupFormMinSize As Size
        Public Property PopupFormSize As Size
        Public Property PopupSizeable As Boolean = True
        Public Property ImmediatePopup As Boolean
        Public Property ShowDropDown As Integer
        Public Event Popup As EventHandler
        Public Event QueryPopUp As CancelEventHandler
        Public Event CloseUp As EventHandler
        Friend Sub RaisePopup(sender As Object)
            RaiseEvent Popup(sender, EventArgs.Empty)
        End Sub
        Friend Sub RaiseQueryPopUp(sender As Object, e As CancelEventArgs)
            RaiseEvent QueryPopUp(sender, e)
        End Sub
        Friend Sub RaiseCloseUp(sender As Object)
            RaiseEvent CloseUp(sender, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>Settings of a LookUpEdit-like editor: a DataSource whose ValueMember field is the edit value and whose
    ''' DisplayMember field is shown.</summary>
    Public Class RepositoryItemLookUpEditBase
        Inherits RepositoryItemPopupBase
        Private mDataSource As Object
        Private mDisplayMember As String = ""
        Private mValueMember As String = ""
        Public Property BestFitMode As BestFitMode
        Public Property SearchMode As SearchMode
        Public Property DropDownRows As Integer = 7
        Public Property PopupWidth As Integer
        Public Property AutoSearchColumnIndex As Integer

        Public Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(value As Object)
                mDataSource = value : OnDataSourceChanged()
            End Set
        End Property
        Public Property DisplayMember As String
            Get
                Return mDisplayMember
            End Get
            Set(value As String)
                mDisplayMember = If(value, "") : OnPropertiesChanged()
            End Set
        End Property
        Public Property ValueMember As String
            Get
                Return mValueMember
            End Get
            Set(value As String)
                mValueMember = If(value, "") : OnPropertiesChanged()
            End Set
        End Property

        Protected Overridable Sub OnDataSourceChanged()
            OnPropertiesChanged()
        End Sub

        ''' <summary>The rows of the data source (DataRowView for a DataTable or DataView).</summary>
        Public Function GetRows() As IList
            If mDataSource Is Nothing Then Return New Object() {}
            Dim l As IList = TryCast(ListBindingHelper.GetList(mDataSource), IList)
            If l IsNot Nothing Then Return l
            Dim en = TryCast(mDataSource, IEnumerable)
            If en IsNot Nothing Then Return en.Cast(Of Object)().ToList()
            Return New Object() {}
        End Function

        Public Function GetFieldProperties() As PropertyDescriptorCollection
            If mDataSource Is Nothing Then Return PropertyDescriptorCollection.Empty
            Return ListBindingHelper.GetListItemProperties(mDataSource)
        End Function

        ''' <summary>Value of a field of a row (the row itself when the field is empty or unknown and the row is a scalar).</summary>
        Public Function GetRowFieldValue(row As Object, fieldName As String) As Object
            If row Is Nothing Then Return Nothing
            Dim drv = TryCast(row, DataRowView)
            If drv IsNot Nothing Then
                If String.IsNullOrEmpty(fieldName) OrElse Not drv.Row.Table.Columns.Contains(fieldName) Then Return Nothing
                Return drv(fieldName)
            End If
            Dim dr = TryCast(row, DataRow)
            If dr IsNot Nothing Then Return If(dr.Table.Columns.Contains(fieldName), dr(fieldName), Nothing)
            If String.IsNullOrEmpty(fieldName) Then Return row
            Dim pd = TypeDescriptor.GetProperties(row).Find(fieldName, True)
            If pd Is Nothing Then Return If(TypeOf row Is String OrElse row.GetType().IsPrimitive, row, Nothing)
            Return pd.GetValue(row)
        End Function

        ''' <summary>Whether two key values are the same (numbers by value, text without regard to case, Guid as text).</summary>
        Public Shared Function KeysEqual(a As Object, b As Object) As Boolean
            If a Is Nothing OrElse IsDBNull(a) Then Return b Is Nothing OrElse IsDBNull(b)
            If b Is Nothing OrElse IsDBNull(b) Then Return False
            If a.Equals(b) Then Return True
            If IsNumericValue(a) AndAlso IsNumericValue(b) Then Return Convert.ToDecimal(a) = Convert.ToDecimal(b)
            If (IsNumericValue(a) AndAlso TypeOf b Is String) OrElse (IsNumericValue(b) AndAlso TypeOf a Is String) Then
                Dim d As Decimal
                Dim s As String = If(TypeOf a Is String, CStr(a), CStr(b)), n As Object = If(TypeOf a Is String, b, a)
                Return Decimal.TryParse(s.Trim(), Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, d) AndAlso d = Convert.ToDecimal(n)
            End If
            Return String.Equals(Convert.ToString(a).Trim(), Convert.ToString(b).Trim(), StringComparison.OrdinalIgnoreCase)
        End Function
        Private Shared Function IsNumericValue(v As Object) As Boolean
            Select Case Type.GetTypeCode(v.GetType())
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32, TypeCode.Int64, TypeCode.UInt64, TypeCode.Decimal, TypeCode.Double, TypeCode.Single
                    Return True
            End Select
            Return False
        End Function

        Public Function GetRowIndexByKeyValue(keyValue As Object) As Integer
            If keyValue Is Nothing OrElse IsDBNull(keyValue) Then Return -1
            Dim rows = GetRows()
            For i = 0 To rows.Count - 1
                If KeysEqual(GetRowFieldValue(rows(i), mValueMember), keyValue) Then Return i
            Next
            Return -1
        End Function

        ''' <summary>The data source row whose ValueMember field equals the key, or Nothing.</summary>
        Public Function GetDataSourceRowByKeyValue(keyValue As Object) As Object
            Dim i = GetRowIndexByKeyValue(keyValue)
            Return If(i < 0, Nothing, GetRows()(i))
        End Function
        Public Function GetDataSourceRowByDisplayValue(displayValue As Object) As Object
            For Each r In GetRows()
                If KeysEqual(GetRowFieldValue(r, mDisplayMember), displayValue) Then Return r
            Next
            Return Nothing
        End Function
        Public Function GetDataSourceValue(fieldName As String, rowIndex As Integer) As Object
            Dim rows = GetRows()
            If rowIndex < 0 OrElse rowIndex >= rows.Count Then Return Nothing
            Return GetRowFieldValue(rows(rowIndex), fieldName)
        End Function
        Public Function GetKeyValue(rowIndex As Integer) As Object
            Return GetDataSourceValue(mValueMember, rowIndex)
        End Function

        Protected Overrides Function GetDisplayTextCore(editValue As Object) As String
            If editValue Is Nothing OrElse IsDBNull(editValue) Then Return ""
            Dim r = GetDataSourceRowByKeyValue(editValue)
            If r Is Nothing Then Return If(mDataSource Is Nothing, Convert.ToString(editValue), "")
            Dim v = GetRowFieldValue(r, If(mDisplayMember = "", mValueMember, mDisplayMember))
            Return DisplayFormat.GetDisplayText(v)
        End Function

        Public Overrides Sub Assign(item As RepositoryItem)
            MyBase.Assign(item)
            Dim l = TryCast(item, RepositoryItemLookUpEditBase)
            If l Is Nothing Then Return
            mDataSource = l.mDataSource : mDisplayMember = l.mDisplayMember : mValueMember = l.mValueMember
            SearchMode = l.SearchMode : BestFitMode = l.BestFitMode
        End Sub
    End Class

    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemLookUpEditBase
        Public ReadOnly Property Columns As New LookUpColumnInfoCollection
        Public Property ShowHeader As Boolean = True
        Public Property ShowFooter As Boolean = True
        Public Property ShowLines As Boolean = True
        Public Property HotTrackItems As Boolean = True
        Public ReadOnly Property AppearanceDropDown As New AppearanceObject
        Public ReadOnly Property AppearanceDropDownHeader As New AppearanceObject
        Public Event CustomColumnDisplayText As CustomDisplayTextEventHandler
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "LookUpEdit"
            End Get
        End Property
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New LookUpEdit()
        End Function
        ''' <summary>Makes a column for each field of the data source.</summary>
        Public Sub PopulateColumns()
            Columns.Clear()
            For Each pd As PropertyDescriptor In GetFieldProperties()
                Columns.Add(New LookUpColumnInfo(pd.Name, pd.DisplayName))
            Next
        End Sub
        ''' <summary>Widens each column to its longest text (caption or value) in the data source.</summary>
        Public Sub BestFit()
            If Columns.Count = 0 Then PopulateColumns()
            Dim rows = GetRows()
            For Each c In Columns
                Dim n = If(c.Caption, "").Length
                For Each r In rows
                    n = Math.Max(n, c.FormatValue(GetRowFieldValue(r, c.FieldName)).Length)
                Next
                ' Width comes from a fixed 7 pixels per character plus 10, capped at 400, rather
                ' than from measuring the text in the column's font as DevExpress does. For
                ' example, a longest text of 12 characters gives 12 * 7 + 10 = 94.
                c.Width = Math.Min(400, n * 7 + 10)
            Next
            OnPropertiesChanged()
        End Sub
        ''' <summary>
        ''' This only raises PropertiesChanged, and does nothing while BeginInit is pending. It does
        ''' not finish a pending initialization as the DevExpress method does.
        ''' </summary>
        Public Sub ForceInitialize()
            OnPropertiesChanged()
        End Sub
        ''' <summary>Text of a cell of the drop-down list.</summary>
        Friend Function GetColumnDisplayText(sender As Object, col As LookUpColumnInfo, row As Object) As String
            Dim v = GetRowFieldValue(row, col.FieldName)
            Dim e As New CustomDisplayTextEventArgs(v, col.FormatValue(v))
            RaiseEvent CustomColumnDisplayText(sender, e)
            Return e.DisplayText
        End Function
        Public Overrides Sub Assign(item As RepositoryItem)
            MyBase.Assign(item)
            Dim l = TryCast(item, RepositoryItemLookUpEdit)
            If l Is Nothing Then Return
            Columns.Clear()
            For Each c In l.Columns
                Columns.Add(c)
            Next
            ShowHeader = l.ShowHeader
        End Sub
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemPopupBase
        Public ReadOnly Property Items As New ComboBoxItemCollection
        Public Property DropDownRows As Integer = 7
        Public Property Sorted As Boolean
        Public Event SelectedIndexChanged As EventHandler
        Public Event SelectedValueChanged As EventHandler
        Public Sub New()
            AddHandler Items.CollectionChanged, Sub() OnPropertiesChanged()
        End Sub
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "ComboBoxEdit"
            End Get
        End Property
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New ComboBoxEdit()
        End Function
        Friend Sub RaiseSelectedIndexChanged(sender As Object)
            RaiseEvent SelectedIndexChanged(sender, EventArgs.Empty)
            RaiseEvent SelectedValueChanged(sender, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>Settings of a CheckedComboBoxEdit: items (or a data source) to check; the edit value is the checked
    ''' values joined by SeparatorChar.</summary>
    Public Class RepositoryItemCheckedComboBoxEdit
        Inherits RepositoryItemPopupBase
        Private mDataSource As Object
        Private mDisplayMember As String = ""
        Private mValueMember As String = ""
        Public ReadOnly Property Items As New CheckedListBoxItemCollection
        Public Property SeparatorChar As Char = ","c
        Public Property SelectAllItemVisible As Boolean = True
        Public Property SelectAllItemCaption As String = "(Select All)"
        Public Property DropDownRows As Integer = 7
        Public Property AllowMultiSelect As Boolean = True
        Public Event ItemCheck As ItemCheckEventHandler
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "CheckedComboBoxEdit"
            End Get
        End Property
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New CheckedComboBoxEdit()
        End Function

        Public Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(value As Object)
                mDataSource = value : RebuildItems()
            End Set
        End Property
        Public Property DisplayMember As String
            Get
                Return mDisplayMember
            End Get
            Set(value As String)
                mDisplayMember = If(value, "") : RebuildItems()
            End Set
        End Property
        Public Property ValueMember As String
            Get
                Return mValueMember
            End Get
            Set(value As String)
                mValueMember = If(value, "") : RebuildItems()
            End Set
        End Property

        ''' <summary>Items made from the data source's rows (value = ValueMember field, text = DisplayMember field).</summary>
        Private Sub RebuildItems()
            If mDataSource Is Nothing Then
                OnPropertiesChanged() : Return
            End If
            Dim lk As New RepositoryItemLookUpEditBase With {.DataSource = mDataSource}
            Items.Clear()
            For Each r In lk.GetRows()
                Dim v = lk.GetRowFieldValue(r, mValueMember)
                Dim d = lk.GetRowFieldValue(r, If(mDisplayMember = "", mValueMember, mDisplayMember))
                Items.Add(New CheckedListBoxItem(v, Convert.ToString(d)))
            Next
            OnPropertiesChanged()
        End Sub

        Public Function GetItems() As CheckedListBoxItemCollection
            Return Items
        End Function

        Friend Function JoinValues(values As IEnumerable(Of Object)) As String
            Return String.Join(SeparatorChar & " ", values.Select(Function(v) Convert.ToString(v)))
        End Function
        Friend Function SplitValue(editValue As Object) As List(Of String)
            If editValue Is Nothing OrElse IsDBNull(editValue) Then Return New List(Of String)
            Return Convert.ToString(editValue).Split(SeparatorChar).Select(Function(s) s.Trim()).Where(Function(s) s <> "").ToList()
        End Function
        ''' <summary>Checks the items whose values are in the edit value and unchecks the rest.</summary>
        Friend Sub CheckByValue(editValue As Object)
            Dim parts = SplitValue(editValue)
            For Each it In Items
                it.Checked = parts.Any(Function(p) RepositoryItemLookUpEditBase.KeysEqual(it.Value, p))
            Next
        End Sub
        Protected Overrides Function GetDisplayTextCore(editValue As Object) As String
            Dim parts = SplitValue(editValue)
            Dim texts As New List(Of String)
            For Each p In parts
                Dim it = Items.FirstOrDefault(Function(i) RepositoryItemLookUpEditBase.KeysEqual(i.Value, p))
                texts.Add(If(it Is Nothing, p, it.ToString()))
            Next
            Return String.Join(SeparatorChar & " ", texts)
        End Function
        Friend Sub RaiseItemCheck(sender As Object, e As ItemCheckEventArgs)
            RaiseEvent ItemCheck(sender, e)
        End Sub
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Private mCaption As String = ""
        Public Property ValueChecked As Object = True
        Public Property ValueUnchecked As Object = False
        Public Property GlyphAlignment As HorzAlignment
        Public Event CheckedChanged As EventHandler
        Public Event CheckStateChanged As EventHandler
        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(value As String)
                mCaption = If(value, "") : OnPropertiesChanged()
            End Set
        End Property
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "CheckEdit"
            End Get
        End Property
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New CheckEdit()
        End Function
        ''' <summary>Whether a value counts as checked.</summary>
        Public Function IsChecked(value As Object) As Boolean
            If value Is Nothing OrElse IsDBNull(value) Then Return False
            If RepositoryItemLookUpEditBase.KeysEqual(value, ValueChecked) Then Return True
            If TypeOf value Is Boolean Then Return CBool(value)
            Dim b As Boolean
            If Boolean.TryParse(Convert.ToString(value), b) Then Return b
            If IsNumeric(value) Then Return Convert.ToDecimal(value) <> 0
            Return False
        End Function
        Protected Overrides Function GetDisplayTextCore(editValue As Object) As String
            Return ""
        End Function
        Friend Sub RaiseCheckedChanged(sender As Object)
            RaiseEvent CheckedChanged(sender, EventArgs.Empty)
            RaiseEvent CheckStateChanged(sender, EventArgs.Empty)
        End Sub
        Public Overrides Sub Assign(item As RepositoryItem)
            MyBase.Assign(item)
            Dim c = TryCast(item, RepositoryItemCheckEdit)
            If c Is Nothing Then Return
            mCaption = c.mCaption : ValueChecked = c.ValueChecked : ValueUnchecked = c.ValueUnchecked
        End Sub
    End Class

    Public Class RepositoryItemToggleSwitch
        Inherits RepositoryItemCheckEdit
        Public Property OnText As String = "On"
        Public Property OffText As String = "Off"
        Public Property ShowText As Boolean = True
        Public Property AllowThumbAnimation As Boolean = True
        Public Event Toggled As EventHandler
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "ToggleSwitch"
            End Get
        End Property
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New ToggleSwitch()
        End Function
        Protected Overrides Function GetDisplayTextCore(editValue As Object) As String
            Return If(IsChecked(editValue), OnText, OffText)
        End Function
        Friend Sub RaiseToggled(sender As Object)
            RaiseEvent Toggled(sender, EventArgs.Empty)
        End Sub
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit
        Public Sub New()
            Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        End Sub
        Public Property IsFloatValue As Boolean = True
        Public Property MinValue As Decimal
        Public Property MaxValue As Decimal
        Public Property Increment As Decimal = 1D
        Public Property AllowMouseWheel As Boolean = True
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "SpinEdit"
            End Get
        End Property
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New SpinEdit()
        End Function
        ''' <summary>The value as a Decimal within MinValue..MaxValue (no bounds when both are 0), whole when not IsFloatValue.</summary>
        Public Function CheckValue(value As Decimal) As Decimal
            If Not IsFloatValue Then value = Math.Round(value)
            If MinValue <> 0 OrElse MaxValue <> 0 Then value = Math.Min(Math.Max(value, MinValue), MaxValue)
            Return value
        End Function
        Public Overrides Function ConvertEditValue(value As Object) As Object
            If value Is Nothing OrElse IsDBNull(value) Then Return 0D
            Dim d As Decimal
            If TypeOf value Is String Then
                If Not Decimal.TryParse(CStr(value), d) Then d = 0D
            Else
                d = Convert.ToDecimal(value)
            End If
            Return CheckValue(d)
        End Function
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemPopupBase
        Public Property MinValue As Date
        Public Property MaxValue As Date
        Public ReadOnly Property CalendarTimeProperties As New RepositoryItemTimeEdit
        Public Sub New()
            DisplayFormat.FormatType = FormatType.DateTime : DisplayFormat.FormatString = "d"
            EditFormat.FormatType = FormatType.DateTime : EditFormat.FormatString = "d"
        End Sub
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "DateEdit"
            End Get
        End Property
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New DateEdit()
        End Function
        Public Overrides Function ConvertEditValue(value As Object) As Object
            If value Is Nothing OrElse IsDBNull(value) Then Return Nothing
            If TypeOf value Is Date Then Return value
            Dim d As Date
            If Date.TryParse(Convert.ToString(value), d) Then Return d
            Return Nothing
        End Function
    End Class

    Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemButtonEdit
        Public Sub New()
            DisplayFormat.FormatType = FormatType.DateTime : DisplayFormat.FormatString = "T"
            EditFormat.FormatType = FormatType.DateTime : EditFormat.FormatString = "T"
        End Sub
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "TimeEdit"
            End Get
        End Property
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New TimeEdit()
        End Function
        Public Overrides Function ConvertEditValue(value As Object) As Object
            If value Is Nothing OrElse IsDBNull(value) Then Return Nothing
            If TypeOf value Is Date Then Return value
            If TypeOf value Is TimeSpan Then Return Date.Today.Add(CType(value, TimeSpan))
            Dim d As Date
            If Date.TryParse(Convert.ToString(value), d) Then Return d
            Return Nothing
        End Function
    End Class

    Public Class RepositoryItemMemoExEdit
        Inherits RepositoryItemPopupBase
        Public Property ShowIcon As Boolean = True
        Public Property ScrollBars As ScrollBars = ScrollBars.Vertical
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "MemoExEdit"
            End Get
        End Property
        ''' <summary>
        ''' This makes a plain MemoEdit rather than the popup MemoExEdit that DevExpress creates for
        ''' this item, even though EditorTypeName reports "MemoExEdit".
        ''' </summary>
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New MemoEdit()
        End Function
    End Class

    ''' <summary>
    ''' EditorTypeName is not overridden here, so this item reports the base value "TextEdit". In
    ''' DevExpress, a radio group item reports "RadioGroup".
    ''' </summary>
    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem
        Public ReadOnly Property Items As New RadioGroupItemCollection
        Public Property Columns As Integer
        Public Property GlyphAlignment As HorzAlignment
        Public Event SelectedIndexChanged As EventHandler
        Public Sub New()
            AddHandler Items.CollectionChanged, Sub() OnPropertiesChanged()
        End Sub
        Protected Overrides Function CreateEditorCore() As BaseEdit
            Return New RadioGroup()
        End Function
        Protected Overrides Function GetDisplayTextCore(editValue As Object) As String
            Dim it = Items.FirstOrDefault(Function(i) RepositoryItemLookUpEditBase.KeysEqual(i.Value, editValue))
            Return If(it Is Nothing, "", it.Description)
        End Function
        Friend Sub RaiseSelectedIndexChanged(sender As Object)
            RaiseEvent SelectedIndexChanged(sender, EventArgs.Empty)
        End Sub
    End Class

End Namespace
