' Stand-in for DevExpress.XtraEditors.PopupBaseEdit, LookUpEditBase, LookUpEdit, ComboBoxEdit, CheckedComboBoxEdit,
' DateEdit and TimeEdit, written from the program's use. The drop-down is a borderless window under the editor.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    ''' <summary>The borderless window that holds an editor's drop-down content.</summary>
    Friend Class PopupWindow
        Inherits Form
        Public Sub New(content As Control)
            FormBorderStyle = FormBorderStyle.None
            ShowInTaskbar = False
            StartPosition = FormStartPosition.Manual
            KeyPreview = True
            ClientSize = content.Size
            content.Dock = DockStyle.Fill
            Controls.Add(content)
        End Sub
        Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
            Get
                Return True
            End Get
        End Property
    End Class

    Public Class PopupBaseEdit
        Inherits ButtonEdit
        Implements IMessageFilter
        Private mPopup As PopupWindow
        Public Event Popup As EventHandler
        Public Event QueryPopUp As CancelEventHandler
        Public Event CloseUp As EventHandler
        Public Event Closed As EventHandler

        Public Sub New()
            AddHandler Box.KeyDown, AddressOf PopupKeys
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemPopupBase()
        End Function

        ''' <summary>A drop-down button is shown when the Properties list none.</summary>
        Protected Overrides Function GetShownButtons() As List(Of EditorButton)
            Dim l = MyBase.GetShownButtons()
            Dim p = TryCast(MyBase.Properties, RepositoryItemButtonEdit)
            If p IsNot Nothing AndAlso p.Buttons.Count = 0 Then
                If mDropButton Is Nothing Then mDropButton = New EditorButton(ButtonPredefines.Combo)
                l.Add(mDropButton)
            End If
            Return l
        End Function
        Private mDropButton As EditorButton

        Public ReadOnly Property IsPopupOpen As Boolean
            Get
                Return mPopup IsNot Nothing AndAlso mPopup.Visible
            End Get
        End Property

        ''' <summary>The control shown in the drop-down; Nothing for no drop-down.</summary>
        Protected Overridable Function CreatePopupContent() As Control
            Return Nothing
        End Function

        Public Overridable Sub ShowPopup()
            If IsPopupOpen OrElse Not Enabled OrElse Properties.ReadOnly OrElse Not IsHandleCreated Then Return
            Dim q As New CancelEventArgs()
            RaiseEvent QueryPopUp(Me, q)
            DirectCast(MyBase.Properties, RepositoryItemPopupBase).RaiseQueryPopUp(Me, q)
            If q.Cancel Then Return
            Dim content = CreatePopupContent()
            If content Is Nothing Then Return
            Dim p = DirectCast(MyBase.Properties, RepositoryItemPopupBase)
            If p.PopupFormMinSize.Width > content.Width Then content.Width = p.PopupFormMinSize.Width
            If p.PopupFormMinSize.Height > content.Height Then content.Height = p.PopupFormMinSize.Height
            mPopup = New PopupWindow(content)
            Dim pt = PointToScreen(New Point(0, Height))
            Dim scr = Screen.FromControl(Me).WorkingArea
            If pt.Y + mPopup.Height > scr.Bottom Then pt.Y = Math.Max(scr.Top, PointToScreen(Point.Empty).Y - mPopup.Height)
            If pt.X + mPopup.Width > scr.Right Then pt.X = Math.Max(scr.Left, scr.Right - mPopup.Width)
            mPopup.Location = pt
            AddHandler mPopup.Deactivate, Sub() ClosePopupLater()
            AddHandler mPopup.KeyDown, AddressOf PopupKeys
            mPopup.Show(TryCast(TopLevelControl, Form))
            Application.AddMessageFilter(Me)
            RaiseEvent Popup(Me, EventArgs.Empty)
            p.RaisePopup(Me)
        End Sub

        ''' <summary>The drop-down lost activation: close it unless the editor's own form took it back with the editor focused.</summary>
        Private Sub ClosePopupLater()
            If Not IsHandleCreated Then ClosePopup() : Return
            BeginInvoke(New MethodInvoker(Sub()
                                              If Form.ActiveForm Is TopLevelControl AndAlso ContainsFocus Then Return
                                              ClosePopup()
                                          End Sub))
        End Sub

        Public Sub ClosePopup()
            If mPopup Is Nothing Then Return
            Application.RemoveMessageFilter(Me)
            Dim w = mPopup
            mPopup = Nothing
            OnPopupClosing(w.Controls(0))
            w.Close() : w.Dispose()
            ' CloseUp is raised with empty EventArgs after OnPopupClosing has already committed
            ' the choice. DevExpress raises it with CloseUpEventArgs, whose Value and AcceptValue
            ' let handlers change or reject the value before it is applied.
            RaiseEvent CloseUp(Me, EventArgs.Empty)
            DirectCast(MyBase.Properties, RepositoryItemPopupBase).RaiseCloseUp(Me)
            RaiseEvent Closed(Me, EventArgs.Empty)
        End Sub

        ''' <summary>A mouse button pressed outside the open drop-down and the editor closes the drop-down, keeping its choice.</summary>
        Private Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            Dim c = Control.FromChildHandle(m.HWnd)
            If {&H201, &H204, &HA1, &HA4}.Contains(m.Msg) AndAlso Not (c Is Me OrElse Contains(c) OrElse c Is mPopup OrElse mPopup.Contains(c)) Then ClosePopup()
            Return False
        End Function

        ''' <summary>Called with the drop-down content before the drop-down closes (editors commit their choice here).</summary>
        Protected Overridable Sub OnPopupClosing(content As Control)
        End Sub

        Protected Overrides Sub OnButtonClick(e As ButtonPressedEventArgs)
            Select Case e.Button.Kind
                Case ButtonPredefines.Combo, ButtonPredefines.DropDown, ButtonPredefines.Down
                    If IsPopupOpen Then ClosePopup() Else ShowPopup()
            End Select
            MyBase.OnButtonClick(e)
        End Sub

        Protected Overrides Sub OnTextAreaClick()
            If Properties.TextEditStyle <> TextEditStyles.Standard AndAlso Not IsPopupOpen Then ShowPopup()
        End Sub

        Private Sub PopupKeys(sender As Object, e As KeyEventArgs)
            If e.Handled Then Return
            If e.KeyCode = Keys.F4 OrElse (e.Alt AndAlso e.KeyCode = Keys.Down) Then
                If IsPopupOpen Then ClosePopup() Else ShowPopup()
                e.Handled = True
            ElseIf e.KeyCode = Keys.Escape AndAlso IsPopupOpen Then
                ' Escape closes through ClosePopup, so OnPopupClosing still runs and
                ' CheckedComboBoxEdit keeps the checks made in the drop-down. In DevExpress,
                ' Escape cancels the popup and discards such changes.
                ClosePopup() : e.Handled = True
            ElseIf IsPopupOpen Then
                OnPopupKey(e)
            End If
        End Sub

        ''' <summary>A key pressed while the drop-down is open (arrows, Enter).</summary>
        Protected Overridable Sub OnPopupKey(e As KeyEventArgs)
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            MyBase.OnLeave(e)
            If mPopup IsNot Nothing AndAlso Not mPopup.ContainsFocus Then ClosePopup()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso mPopup IsNot Nothing Then Application.RemoveMessageFilter(Me) : mPopup.Dispose() : mPopup = Nothing
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>Base of the lookup editors: EditValue is the ValueMember field of the chosen data source row; the
    ''' DisplayMember field is shown.</summary>
    Public Class LookUpEditBase
        Inherits PopupBaseEdit
        Protected SearchText As String

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemLookUpEditBase()
        End Function

        Private ReadOnly Property LookupProperties As RepositoryItemLookUpEditBase
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemLookUpEditBase)
            End Get
        End Property

        ''' <summary>The data source row of the current EditValue (a DataRowView for a DataTable), or Nothing.</summary>
        Public Function GetSelectedDataRow() As Object
            Return LookupProperties.GetDataSourceRowByKeyValue(EditValue)
        End Function

        ''' <summary>A field of the row of the current EditValue.</summary>
        Public Function GetColumnValue(fieldName As String) As Object
            Return LookupProperties.GetRowFieldValue(GetSelectedDataRow(), fieldName)
        End Function

        ''' <summary>Index of the current row in the data source (-1: none); setting it chooses that row.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property ItemIndex As Integer
            Get
                Return LookupProperties.GetRowIndexByKeyValue(EditValue)
            End Get
            Set(value As Integer)
                Dim rows = LookupProperties.GetRows()
                EditValue = If(value >= 0 AndAlso value < rows.Count, LookupProperties.GetKeyValue(value), Nothing)
            End Set
        End Property

        ''' <summary>The shown text; setting it chooses the row whose display field has that text (none: no row).</summary>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                ChooseRow(If(String.IsNullOrEmpty(value), Nothing, LookupProperties.GetDataSourceRowByDisplayValue(value)))
            End Set
        End Property

        Protected Overrides Sub OnTextTyped(text As String)
            SearchText = text
            If Not IsPopupOpen Then ShowPopup() Else RefreshPopup()
        End Sub

        ''' <summary>Shows the rows that fit the typed text again.</summary>
        Protected Overridable Sub RefreshPopup()
        End Sub

        ''' <summary>Whether a row fits the typed text (search in the display field, or any shown field in AutoFilter mode).</summary>
        Protected Function RowFitsSearch(row As Object, fields As IEnumerable(Of String)) As Boolean
            If String.IsNullOrEmpty(SearchText) Then Return True
            Dim p = LookupProperties
            If p.SearchMode = SearchMode.AutoFilter Then
                Return fields.Any(Function(f) Convert.ToString(p.GetRowFieldValue(row, f)).IndexOf(SearchText, StringComparison.CurrentCultureIgnoreCase) >= 0)
            End If
            Dim d = Convert.ToString(p.GetRowFieldValue(row, If(p.DisplayMember = "", p.ValueMember, p.DisplayMember)))
            Return d.StartsWith(SearchText, StringComparison.CurrentCultureIgnoreCase)
        End Function

        ''' <summary>Chooses a row: its ValueMember becomes the EditValue.</summary>
        Protected Sub ChooseRow(row As Object)
            SearchText = Nothing
            If row Is Nothing Then
                ChangeEditValue(Nothing)
            Else
                ChangeEditValue(LookupProperties.GetRowFieldValue(row, LookupProperties.ValueMember))
            End If
            UpdateDisplay()
        End Sub

        ''' <summary>The row marked in the open drop-down, if any.</summary>
        Protected Overridable Function GetPopupMarkedRow() As Object
            Return Nothing
        End Function

        Protected Overrides Sub OnTextCommit()
            If SearchText Is Nothing Then Return
            Dim marked = If(IsPopupOpen, GetPopupMarkedRow(), Nothing)
            If SearchText = "" Then
                ChooseRow(Nothing)
            ElseIf marked IsNot Nothing Then
                ChooseRow(marked)
            Else
                Dim fields = {If(LookupProperties.DisplayMember = "", LookupProperties.ValueMember, LookupProperties.DisplayMember)}
                Dim match = LookupProperties.GetRows().Cast(Of Object)().FirstOrDefault(Function(r) RowFitsSearch(r, fields))
                If match IsNot Nothing Then ChooseRow(match) Else SearchText = Nothing : UpdateDisplay()
            End If
            ClosePopup()
        End Sub

        Protected Overrides Function IsTypingValue() As Boolean
            Return SearchText IsNot Nothing
        End Function

        ''' <summary>Up and Down choose the previous or next row while the drop-down is closed.</summary>
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled OrElse IsPopupOpen OrElse Properties.ReadOnly OrElse e.Modifiers <> Keys.None Then Return
            If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
                Dim n = LookupProperties.GetRows().Count
                If n = 0 Then Return
                Dim i = ItemIndex + If(e.KeyCode = Keys.Down, 1, -1)
                If i >= 0 AndAlso i < n Then ItemIndex = i
                e.Handled = True
            End If
        End Sub
    End Class

    ''' <summary>A lookup editor whose drop-down lists the data source rows with the Properties' Columns.</summary>
    Public Class LookUpEdit
        Inherits LookUpEditBase
        Private mList As ListView
        Private mListRows As List(Of Object)

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemLookUpEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemLookUpEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemLookUpEdit)
            End Get
        End Property

        ''' <summary>The columns shown: the visible Columns, or the display field when there are none.</summary>
        Private Function ShownColumns() As List(Of LookUpColumnInfo)
            Dim cols = Properties.Columns.Where(Function(c) c.Visible).ToList()
            If cols.Count = 0 Then
                Dim f = If(Properties.DisplayMember = "", Properties.ValueMember, Properties.DisplayMember)
                cols.Add(New LookUpColumnInfo(f, f))
            End If
            Return cols
        End Function

        Protected Overrides Function CreatePopupContent() As Control
            Dim cols = ShownColumns()
            mList = New ListView With {.View = View.Details, .FullRowSelect = True, .HideSelection = False, .MultiSelect = False,
                                       .GridLines = Properties.ShowLines, .BorderStyle = BorderStyle.FixedSingle}
            mList.HeaderStyle = If(Properties.ShowHeader, ColumnHeaderStyle.Nonclickable, ColumnHeaderStyle.None)
            Properties.AppearanceDropDown.ApplyTo(mList)
            ' column widths are proportions; BestFitResizePopup measures the texts and widens the drop-down to them
            Dim widths = cols.Select(Function(c) CDbl(Math.Max(c.Width, 20))).ToArray()
            Dim total As Integer = Math.Max(Width, Properties.PopupWidth)
            If Properties.BestFitMode <> BestFitMode.None Then
                Dim dataRows = Properties.GetRows().Cast(Of Object)().Take(500).ToList()
                For i = 0 To cols.Count - 1
                    Dim w = TextRenderer.MeasureText(cols(i).Caption, mList.Font).Width
                    For Each r In dataRows
                        w = Math.Max(w, TextRenderer.MeasureText(Properties.GetColumnDisplayText(Me, cols(i), r), mList.Font).Width)
                    Next
                    widths(i) = w + 12
                Next
                If Properties.BestFitMode = BestFitMode.BestFitResizePopup Then total = Math.Max(total, CInt(widths.Sum()))
            End If
            Dim sum = widths.Sum()
            For i = 0 To cols.Count - 1
                Dim c = cols(i)
                Dim align = If(c.Alignment = DevExpress.Utils.HorzAlignment.Far, HorizontalAlignment.Right, If(c.Alignment = DevExpress.Utils.HorzAlignment.Center, HorizontalAlignment.Center, HorizontalAlignment.Left))
                mList.Columns.Add(c.Caption, CInt(total * widths(i) / sum), align)
            Next
            FillList()
            AddHandler mList.MouseClick, Sub() PickListRow()
            AddHandler mList.KeyDown, Sub(s, e)
                                          If e.KeyCode = Keys.Enter Then PickListRow() : e.Handled = True
                                      End Sub
            Dim rowH = 18
            Dim rows = Math.Max(1, Math.Min(If(Properties.DropDownRows > 0, Properties.DropDownRows, 7), Math.Max(1, mListRows.Count)))
            mList.Size = New Size(total + If(mListRows.Count > rows, SystemInformation.VerticalScrollBarWidth, 0) + 4, rows * rowH + If(Properties.ShowHeader, 24, 4))
            Return mList
        End Function

        Private Sub FillList()
            If mList Is Nothing Then Return
            Dim cols = ShownColumns()
            Dim fields = cols.Select(Function(c) c.FieldName).ToList()
            mListRows = New List(Of Object)
            mList.BeginUpdate()
            mList.Items.Clear()
            Dim current = GetSelectedDataRow()
            For Each r In Properties.GetRows()
                If Not RowFitsSearch(r, fields) Then Continue For
                Dim texts = cols.Select(Function(c) Properties.GetColumnDisplayText(Me, c, r)).ToArray()
                Dim it As New ListViewItem(texts) With {.Tag = r}
                mList.Items.Add(it)
                mListRows.Add(r)
                If SearchText Is Nothing AndAlso current IsNot Nothing AndAlso Object.Equals(r, current) Then it.Selected = True
            Next
            If mList.SelectedItems.Count = 0 AndAlso mList.Items.Count > 0 AndAlso Not String.IsNullOrEmpty(SearchText) Then mList.Items(0).Selected = True
            If mList.SelectedItems.Count > 0 Then mList.SelectedItems(0).EnsureVisible()
            mList.EndUpdate()
        End Sub

        Protected Overrides Sub RefreshPopup()
            FillList()
        End Sub

        Protected Overrides Function GetPopupMarkedRow() As Object
            Return If(mList IsNot Nothing AndAlso mList.SelectedItems.Count > 0, mList.SelectedItems(0).Tag, Nothing)
        End Function

        Private Sub PickListRow()
            If mList Is Nothing OrElse mList.SelectedItems.Count = 0 Then Return
            Dim row = mList.SelectedItems(0).Tag
            ClosePopup()
            ChooseRow(row)
            Box.Focus()
            Box.SelectAll()
        End Sub

        Protected Overrides Sub OnPopupKey(e As KeyEventArgs)
            If mList Is Nothing Then Return
            Dim i = If(mList.SelectedIndices.Count > 0, mList.SelectedIndices(0), -1)
            Select Case e.KeyCode
                Case Keys.Down : i = Math.Min(mList.Items.Count - 1, i + 1)
                Case Keys.Up : i = Math.Max(0, i - 1)
                Case Keys.PageDown : i = Math.Min(mList.Items.Count - 1, i + 7)
                Case Keys.PageUp : i = Math.Max(0, i - 7)
                Case Keys.Enter
                    PickListRow() : e.Handled = True : e.SuppressKeyPress = True : Return
                Case Else : Return
            End Select
            If i >= 0 AndAlso i < mList.Items.Count Then
                mList.Items(i).Selected = True : mList.Items(i).EnsureVisible()
            End If
            e.Handled = True
        End Sub

        Protected Overrides Sub OnPopupClosing(content As Control)
            mList = Nothing
        End Sub
    End Class

    ''' <summary>A text editor with a drop-down list of Properties.Items; EditValue is the chosen item (or the typed text).</summary>
    Public Class ComboBoxEdit
        Inherits PopupBaseEdit
        Private mList As ListBox

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemComboBox()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemComboBox
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemComboBox)
            End Get
        End Property

        Public Property SelectedIndex As Integer
            Get
                Return Properties.Items.IndexOf(EditValue)
            End Get
            Set(value As Integer)
                EditValue = If(value >= 0 AndAlso value < Properties.Items.Count, Properties.Items(value), Nothing)
            End Set
        End Property
        Public Property SelectedItem As Object
            Get
                Return If(SelectedIndex >= 0, EditValue, Nothing)
            End Get
            Set(value As Object)
                EditValue = value
            End Set
        End Property
        Public Event SelectedIndexChanged As EventHandler

        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
            Properties.RaiseSelectedIndexChanged(Me)
        End Sub

        Protected Overrides Function CreatePopupContent() As Control
            mList = New ListBox With {.IntegralHeight = False, .BorderStyle = BorderStyle.FixedSingle}
            For Each it In Properties.Items
                mList.Items.Add(it)
            Next
            mList.SelectedIndex = SelectedIndex
            mList.Size = New Size(Width, Math.Max(1, Math.Min(Properties.DropDownRows, Properties.Items.Count)) * mList.ItemHeight + 4)
            AddHandler mList.MouseClick, Sub() Pick()
            Return mList
        End Function
        Private Sub Pick()
            If mList Is Nothing OrElse mList.SelectedIndex < 0 Then Return
            Dim i = mList.SelectedIndex
            ClosePopup()
            SelectedIndex = i
            Box.Focus()
        End Sub
        Protected Overrides Sub OnPopupKey(e As KeyEventArgs)
            If mList Is Nothing Then Return
            Select Case e.KeyCode
                Case Keys.Down : If mList.SelectedIndex < mList.Items.Count - 1 Then mList.SelectedIndex += 1
                Case Keys.Up : If mList.SelectedIndex > 0 Then mList.SelectedIndex -= 1
                Case Keys.Enter : Pick() : e.SuppressKeyPress = True
                Case Else : Return
            End Select
            e.Handled = True
        End Sub
        Protected Overrides Sub OnPopupClosing(content As Control)
            mList = Nothing
        End Sub
    End Class

    ''' <summary>A drop-down of check boxes; EditValue is the checked items' values joined by Properties.SeparatorChar.</summary>
    Public Class CheckedComboBoxEdit
        Inherits PopupBaseEdit
        Private mList As CheckedListBox

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemCheckedComboBoxEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemCheckedComboBoxEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemCheckedComboBoxEdit)
            End Get
        End Property

        Protected Overrides Function IsTextReadOnly() As Boolean
            Return True
        End Function
        Protected Overrides Sub OnTextAreaClick()
            If Not IsPopupOpen Then ShowPopup()
        End Sub

        ''' <summary>Sets the EditValue and checks the items it names.</summary>
        Public Sub SetEditValue(value As Object)
            EditValue = value
        End Sub

        Protected Overrides Sub OnEditValueChanging(e As ChangingEventArgs)
            MyBase.OnEditValueChanging(e)
            If Not e.Cancel Then Properties.CheckByValue(e.NewValue)
        End Sub

        Private Sub RefreshEditValue()
            ChangeEditValue(Properties.JoinValues(Properties.Items.GetCheckedValues()))
        End Sub

        Protected Overrides Function CreatePopupContent() As Control
            Properties.CheckByValue(EditValue)
            mList = New CheckedListBox With {.CheckOnClick = True, .IntegralHeight = False, .BorderStyle = BorderStyle.FixedSingle}
            Dim all = Properties.SelectAllItemVisible AndAlso Properties.Items.Count > 1
            If all Then mList.Items.Add(Properties.SelectAllItemCaption, Properties.Items.All(Function(i) i.Checked))
            For Each it In Properties.Items
                mList.Items.Add(it, it.CheckState)
            Next
            AddHandler mList.ItemCheck, Sub(s, e)
                                            If all AndAlso e.Index = 0 Then
                                                For i = 1 To mList.Items.Count - 1
                                                    mList.SetItemChecked(i, e.NewValue = CheckState.Checked)
                                                Next
                                            ElseIf e.Index >= 0 Then
                                                Properties.RaiseItemCheck(Me, e)
                                            End If
                                        End Sub
            Dim n = Math.Max(1, Math.Min(Properties.DropDownRows, mList.Items.Count))
            mList.Size = New Size(Math.Max(Width, 150), n * (mList.ItemHeight + 2) + 6)
            Return mList
        End Function

        Protected Overrides Sub OnPopupClosing(content As Control)
            Dim l = TryCast(content, CheckedListBox)
            If l Is Nothing Then Return
            For i = 0 To l.Items.Count - 1
                Dim it = TryCast(l.Items(i), CheckedListBoxItem)
                If it IsNot Nothing Then it.CheckState = l.GetItemCheckState(i)
            Next
            mList = Nothing
            RefreshEditValue()
        End Sub
    End Class

    ''' <summary>A date editor: EditValue is a Date (or Nothing); the drop-down is a month calendar.</summary>
    Public Class DateEdit
        Inherits PopupBaseEdit
        Private mTyped As String

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemDateEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemDateEdit)
            End Get
        End Property

        Public Property DateTime As Date
            Get
                Return If(TypeOf EditValue Is Date, CDate(EditValue), Date.MinValue)
            End Get
            Set(value As Date)
                EditValue = value
            End Set
        End Property
        Public Event DateTimeChanged As EventHandler
        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            RaiseEvent DateTimeChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnTextTyped(text As String)
            mTyped = text
        End Sub
        Protected Overrides Function IsTypingValue() As Boolean
            Return mTyped IsNot Nothing
        End Function
        Protected Overrides Sub OnTextCommit()
            If mTyped Is Nothing Then Return
            Dim t = mTyped.Trim()
            mTyped = Nothing
            Dim d As Date
            If t = "" Then
                ChangeEditValue(Nothing)
            ElseIf Date.TryParse(t, d) Then
                ChangeEditValue(d)
            End If
            UpdateDisplay()
        End Sub

        Protected Overrides Function CreatePopupContent() As Control
            Dim cal As New MonthCalendar With {.MaxSelectionCount = 1}
            If TypeOf EditValue Is Date Then cal.SetDate(CDate(EditValue))
            AddHandler cal.DateSelected, Sub(s, e)
                                             ClosePopup()
                                             Dim keep = If(TypeOf EditValue Is Date, CDate(EditValue).TimeOfDay, TimeSpan.Zero)
                                             ChangeEditValue(e.Start.Date.Add(keep))
                                         End Sub
            cal.Size = cal.PreferredSize
            Return cal
        End Function
    End Class

    ''' <summary>A time editor: EditValue is a Date whose time of day is typed (or changed with the spin buttons).</summary>
    Public Class TimeEdit
        Inherits ButtonEdit
        Private mTyped As String
        Private ReadOnly mSpin As New List(Of EditorButton) From {New EditorButton(ButtonPredefines.SpinUp), New EditorButton(ButtonPredefines.SpinDown)}

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemTimeEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemTimeEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemTimeEdit)
            End Get
        End Property
        Public Property Time As Date
            Get
                Return If(TypeOf EditValue Is Date, CDate(EditValue), Date.MinValue)
            End Get
            Set(value As Date)
                EditValue = value
            End Set
        End Property
        Protected Overrides Function GetShownButtons() As List(Of EditorButton)
            Return If(mSpin, New List(Of EditorButton))
        End Function
        Protected Overrides Sub OnButtonClick(e As ButtonPressedEventArgs)
            OnTextCommit()
            Dim t = If(TypeOf EditValue Is Date, CDate(EditValue), Date.Today)
            ' Each spin button press always steps one minute. DevExpress TimeEdit steps the part
            ' of the time under the caret (hours, minutes or seconds).
            If e.Button.Kind = ButtonPredefines.SpinUp Then EditValue = t.AddMinutes(1)
            If e.Button.Kind = ButtonPredefines.SpinDown Then EditValue = t.AddMinutes(-1)
            MyBase.OnButtonClick(e)
        End Sub
        Protected Overrides Sub OnTextTyped(text As String)
            mTyped = text
        End Sub
        Protected Overrides Function IsTypingValue() As Boolean
            Return mTyped IsNot Nothing
        End Function
        Protected Overrides Sub OnTextCommit()
            If mTyped Is Nothing Then Return
            Dim t = mTyped.Trim()
            mTyped = Nothing
            Dim d As Date
            If t = "" Then
                ChangeEditValue(Nothing)
            ElseIf Date.TryParse(t, d) Then
                Dim baseDate = If(TypeOf EditValue Is Date, CDate(EditValue).Date, Date.Today)
                ChangeEditValue(baseDate.Add(d.TimeOfDay))
            End If
            UpdateDisplay()
        End Sub
    End Class

End Namespace
