' Stand-in for DevExpress.XtraEditors.BaseEdit, TextEdit, MemoEdit and ButtonEdit, written from the program's use.
' An editor is a Windows Forms control holding an inner control; its Properties (a RepositoryItem) hold the settings
' and receive the editor's events too.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    Public Enum ImageLocation
        [Default] = 0
        TopCenter = 1
        TopLeft = 2
        TopRight = 3
        MiddleCenter = 4
        MiddleLeft = 5
        MiddleRight = 6
        BottomCenter = 7
        BottomLeft = 8
        BottomRight = 9
    End Enum

    Public Enum ImageAlignToText
        None = 0
        LeftTop = 1
        LeftCenter = 2
        LeftBottom = 3
        RightTop = 4
        RightCenter = 5
        RightBottom = 6
        TopLeft = 7
        TopCenter = 8
        TopRight = 9
        BottomLeft = 10
        BottomCenter = 11
        BottomRight = 12
    End Enum

    Public Enum WaitAnimationOptions
        [Default] = 0
        Indicator = 1
        Panel = 2
    End Enum

    Public Class BaseEdit
        Inherits Control

        Private mProps As RepositoryItem
        Private mEditValue As Object
        Private mInner As Control
        ''' <summary>
        ''' MenuManager and StyleController are only stored in this stub, and nothing here reads
        ''' them. In DevExpress, a StyleController applies its appearance and look-and-feel settings
        ''' to the editor.
        ''' </summary>
        Public Property MenuManager As Object
        Public Property StyleController As Object
        ''' <summary>
        ''' ErrorText is only stored in this stub. DevExpress shows an error icon beside the editor,
        ''' with this text as its hint, whenever the text is not empty.
        ''' </summary>
        Public Property ErrorText As String = ""
        Public Property IsModified As Boolean
        Public Property EnterMoveNextControl As Boolean
        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As ChangingEventHandler
        Public Event CustomDisplayText As CustomDisplayTextEventHandler
        ''' <summary>
        ''' In this stub, Modified is raised after every accepted value change, including values set
        ''' from code (see OnEditValueChanged). DevExpress raises it only on the first change since
        ''' the value was last validated.
        ''' </summary>
        Public Event Modified As EventHandler

        Public Sub New()
            SetStyle(ControlStyles.Selectable, True)
            mProps = CreateProperties()
            HookProperties()
        End Sub

        Protected Overridable Function CreateProperties() As RepositoryItem
            Return New RepositoryItem()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItem
            Get
                Return mProps
            End Get
        End Property

        Public Overridable ReadOnly Property EditorTypeName As String
            Get
                Return mProps.EditorTypeName
            End Get
        End Property

        Private Sub HookProperties()
            mProps.OwnerEdit = Me
            AddHandler mProps.PropertiesChanged, AddressOf PropertiesChangedHandler
            AddHandler mProps.CustomDisplayText, AddressOf ItemCustomDisplayText
        End Sub

        ''' <summary>Makes this editor use a repository item's settings and events (used by RepositoryItem.CreateEditor).</summary>
        Friend Sub AttachProperties(item As RepositoryItem)
            RemoveHandler mProps.PropertiesChanged, AddressOf PropertiesChangedHandler
            RemoveHandler mProps.CustomDisplayText, AddressOf ItemCustomDisplayText
            mProps = item
            HookProperties()
            OnPropertiesChanged()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                RemoveHandler mProps.PropertiesChanged, AddressOf PropertiesChangedHandler
                RemoveHandler mProps.CustomDisplayText, AddressOf ItemCustomDisplayText
                If mProps.OwnerEdit Is Me Then mProps.OwnerEdit = Nothing
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private Sub PropertiesChangedHandler(sender As Object, e As EventArgs)
            OnPropertiesChanged()
        End Sub
        Private Sub ItemCustomDisplayText(sender As Object, e As CustomDisplayTextEventArgs)
            RaiseEvent CustomDisplayText(Me, e)
        End Sub

        ''' <summary>Applies the settings to the inner controls and shows the value again.</summary>
        Protected Overridable Sub OnPropertiesChanged()
            If mInner IsNot Nothing Then
                mProps.Appearance.ApplyTo(mInner)
            End If
            UpdateDisplay()
            PerformLayout()
        End Sub

        ''' <summary>The inner Windows Forms control that takes the focus and the keys.</summary>
        Protected Property InnerControl As Control
            Get
                Return mInner
            End Get
            Set(value As Control)
                mInner = value
                HookInner(value)
            End Set
        End Property

        ''' <summary>Forwards keys and mouse clicks of an inner control to this editor.</summary>
        Protected Sub HookInner(c As Control)
            AddHandler c.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler c.KeyUp, Sub(s, e) OnKeyUp(e)
            AddHandler c.KeyPress, Sub(s, e) OnKeyPress(e)
            AddHandler c.Click, Sub(s, e) OnClick(e)
            AddHandler c.DoubleClick, Sub(s, e) OnDoubleClick(e)
            AddHandler c.MouseDown, Sub(s, e) OnMouseDown(TranslateMouse(c, e))
            AddHandler c.MouseUp, Sub(s, e) OnMouseUp(TranslateMouse(c, e))
        End Sub
        Private Function TranslateMouse(c As Control, e As MouseEventArgs) As MouseEventArgs
            Return New MouseEventArgs(e.Button, e.Clicks, e.X + c.Left, e.Y + c.Top, e.Delta)
        End Function

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            If mInner IsNot Nothing AndAlso mInner.CanFocus Then mInner.Focus()
        End Sub


        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            mProps.RaiseKeyDown(Me, e)
            If Not e.Handled AndAlso EnterMoveNextControl AndAlso e.KeyCode = Keys.Enter Then
                Parent?.SelectNextControl(Me, True, True, True, True)
            End If
        End Sub
        Protected Overrides Sub OnKeyUp(e As KeyEventArgs)
            MyBase.OnKeyUp(e)
            mProps.RaiseKeyUp(Me, e)
        End Sub
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            mProps.RaiseKeyPress(Me, e)
        End Sub
        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            mProps.RaiseClick(Me, e)
        End Sub
        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            mProps.RaiseDoubleClick(Me, e)
        End Sub
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            mProps.RaiseMouseDown(Me, e)
        End Sub
        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            mProps.RaiseMouseUp(Me, e)
        End Sub
        Protected Overrides Sub OnEnter(e As EventArgs)
            MyBase.OnEnter(e)
            mProps.RaiseEnter(Me, e)
        End Sub
        Protected Overrides Sub OnLeave(e As EventArgs)
            MyBase.OnLeave(e)
            mProps.RaiseLeave(Me, e)
        End Sub
        Protected Overrides Sub OnValidating(e As CancelEventArgs)
            MyBase.OnValidating(e)
            mProps.RaiseValidating(Me, e)
        End Sub

        ''' <summary>The value being edited.</summary>
        <Bindable(True)>
        Public Overridable Property EditValue As Object
            Get
                Return mEditValue
            End Get
            Set(value As Object)
                ChangeEditValue(value)
            End Set
        End Property

        Protected Shared Function SameValue(a As Object, b As Object) As Boolean
            If (a Is Nothing OrElse IsDBNull(a)) AndAlso (b Is Nothing OrElse IsDBNull(b)) Then Return (a Is Nothing) = (b Is Nothing)
            Return Object.Equals(a, b)
        End Function

        ''' <summary>Sets the value: EditValueChanging (which may cancel or change it), then EditValueChanged. False when cancelled.</summary>
        Protected Function ChangeEditValue(value As Object) As Boolean
            value = mProps.ConvertEditValue(value)
            If SameValue(mEditValue, value) OrElse mProps.IsLoading Then
                ' a value set while the designer initializes the editor is taken without events
                mEditValue = value
                UpdateDisplay()
                Return True
            End If
            Dim e As New ChangingEventArgs(mEditValue, value)
            OnEditValueChanging(e)
            If e.Cancel Then
                UpdateDisplay()
                Return False
            End If
            mEditValue = e.NewValue
            IsModified = True
            UpdateDisplay()
            OnEditValueChanged()
            Return True
        End Function

        Protected Overridable Sub OnEditValueChanging(e As ChangingEventArgs)
            RaiseEvent EditValueChanging(Me, e)
            mProps.RaiseEditValueChanging(Me, e)
        End Sub
        Protected Overridable Sub OnEditValueChanged()
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            mProps.RaiseEditValueChanged(Me, EventArgs.Empty)
            RaiseEvent Modified(Me, EventArgs.Empty)
            OnTextChanged(EventArgs.Empty)
        End Sub

        ''' <summary>Shows the current value in the inner control.</summary>
        Protected Overridable Sub UpdateDisplay()
        End Sub

        ''' <summary>Text shown for the current value.</summary>
        Public Overridable Function GetDisplayText() As String
            If mProps Is Nothing Then Return "" ' Control's constructor reads Text before ours has run
            Return mProps.GetDisplayText(mEditValue)
        End Function

        Public Overrides Property Text As String
            Get
                Return GetDisplayText()
            End Get
            Set(value As String)
                EditValue = value
            End Set
        End Property

        Public Sub Reset()
            EditValue = Nothing
        End Sub

        ''' <summary>
        ''' Here a plain BaseEdit only takes the focus and selects nothing, while DevExpress selects
        ''' the editor's whole content. TextEdit overrides this to select the text in its text box.
        ''' </summary>
        Public Overridable Sub SelectAll()
            Focus()
        End Sub

        ''' <summary>Commits what was typed to the EditValue; False if the value is not accepted.</summary>
        Public Overridable Function DoValidate() As Boolean
            Dim e As New CancelEventArgs()
            OnValidating(e)
            Return Not e.Cancel
        End Function


        <Browsable(False)>
        Public Property [ReadOnly] As Boolean
            Get
                Return mProps.ReadOnly
            End Get
            Set(value As Boolean)
                mProps.ReadOnly = value
            End Set
        End Property

        Protected Overrides ReadOnly Property DefaultSize As Size
            Get
                Return New Size(100, 20)
            End Get
        End Property
    End Class

    ''' <summary>A text box editor; EditValue is the typed text (or a value shown with the display format).</summary>
    Public Class TextEdit
        Inherits BaseEdit
        Protected ReadOnly Box As TextBox
        Private mSettingText As Boolean
        Private mShowingNull As Boolean

        Public Sub New()
            Box = New TextBox With {.BorderStyle = BorderStyle.FixedSingle}
            Controls.Add(Box)
            InnerControl = Box
            AddHandler Box.TextChanged, AddressOf BoxTextChanged
            AddHandler Box.Enter, Sub() ShowNullText(False)
            AddHandler Box.Leave, Sub() BoxLeave()
            AddHandler Box.KeyPress, AddressOf MaskKeyPress
            OnPropertiesChanged()
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemTextEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemTextEdit)
            End Get
        End Property

        Protected Overrides Sub OnPropertiesChanged()
            If Box Is Nothing Then Return
            Dim p = TryCast(MyBase.Properties, RepositoryItemTextEdit)
            If p IsNot Nothing Then
                Box.PasswordChar = p.PasswordChar
                Box.UseSystemPasswordChar = p.UseSystemPasswordChar
                Box.MaxLength = If(p.MaxLength > 0, p.MaxLength, 32767)
                Box.CharacterCasing = p.CharacterCasing
            End If
            Box.ReadOnly = MyBase.Properties.ReadOnly OrElse IsTextReadOnly()
            Dim ap = MyBase.Properties.Appearance
            If Box.ReadOnly AndAlso Not MyBase.Properties.ReadOnly AndAlso Not ap.Options.UseBackColor Then Box.BackColor = SystemColors.Window
            If ap.Options.UseTextOptions Then
                Box.TextAlign = If(ap.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center, HorizontalAlignment.Center,
                                   If(ap.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far, HorizontalAlignment.Right, HorizontalAlignment.Left))
            End If
            MyBase.OnPropertiesChanged()
        End Sub

        Protected Overridable Function IsTextReadOnly() As Boolean
            Return False
        End Function

        Private Sub BoxTextChanged(sender As Object, e As EventArgs)
            If mSettingText OrElse mShowingNull Then Return
            OnTextTyped(Box.Text)
        End Sub

        ''' <summary>The user changed the text: by default the text becomes the EditValue.</summary>
        Protected Overridable Sub OnTextTyped(text As String)
            ChangeEditValue(text)
        End Sub

        ''' <summary>A Simple mask lets through only the characters that fit; literals are put in as the user types.</summary>
        Private Sub MaskKeyPress(sender As Object, e As KeyPressEventArgs)
            Dim p = TryCast(MyBase.Properties, RepositoryItemTextEdit)
            ' This stub enforces only Simple masks. With any other MaskType, such as Numeric,
            ' DateTime or RegEx, each key passes unchecked, while DevExpress enforces every mask
            ' type.
            If p Is Nothing OrElse p.Mask.MaskType <> DevExpress.XtraEditors.Mask.MaskType.Simple OrElse p.Mask.EditMask = "" OrElse Char.IsControl(e.KeyChar) Then Return
            Dim pos = Box.SelectionStart
            Dim lit = ""
            While p.Mask.IsLiteral(pos + lit.Length) AndAlso Not p.Mask.FitsSimple(pos + lit.Length, e.KeyChar)
                lit &= p.Mask.EditMask(pos + lit.Length)
            End While
            e.Handled = True
            If Not p.Mask.FitsSimple(pos + lit.Length, e.KeyChar) Then Return
            Box.SelectedText = lit & e.KeyChar
        End Sub

        Private Sub BoxLeave()
            OnTextCommit()
            ShowNullText(True)
        End Sub

        ''' <summary>The user leaves the text box (or presses Enter): editors that parse text commit it here.</summary>
        Protected Overridable Sub OnTextCommit()
        End Sub

        Protected ReadOnly Property IsSettingText As Boolean
            Get
                Return mSettingText
            End Get
        End Property

        ''' <summary>Puts a text in the text box without treating it as typed.</summary>
        Protected Sub SetBoxText(t As String)
            If Box Is Nothing Then Return
            mSettingText = True
            Try
                If mShowingNull Then
                    mShowingNull = False : Box.ForeColor = SystemColors.WindowText
                    MyBase.Properties.Appearance.ApplyTo(Box)
                End If
                If Box.Text <> t Then Box.Text = t
            Finally
                mSettingText = False
            End Try
            ShowNullText(Not Box.Focused)
        End Sub

        Private Sub ShowNullText(show As Boolean)
            If Box Is Nothing Then Return
            Dim nt = MyBase.Properties.NullText
            If show AndAlso Box.Text = "" AndAlso nt <> "" AndAlso Not Box.Multiline AndAlso (EditValue Is Nothing OrElse IsDBNull(EditValue)) Then
                mSettingText = True : Box.Text = nt : Box.ForeColor = SystemColors.GrayText : mSettingText = False
                mShowingNull = True
            ElseIf Not show AndAlso mShowingNull Then
                mSettingText = True : Box.Text = "" : Box.ForeColor = SystemColors.WindowText : mSettingText = False
                mShowingNull = False
                MyBase.Properties.Appearance.ApplyTo(Box)
            End If
        End Sub

        Protected Overrides Sub UpdateDisplay()
            If Box Is Nothing Then Return
            ' while the user types, the text box already shows the value
            If Box.Focused AndAlso Not mShowingNull AndAlso IsTypingValue() Then Return
            SetBoxText(GetDisplayText())
        End Sub

        Protected Overridable Function IsTypingValue() As Boolean
            Return TypeOf EditValue Is String AndAlso CStr(EditValue) = Box.Text
        End Function

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                EditValue = value
            End Set
        End Property

        Public Overrides Sub SelectAll()
            Box.SelectAll()
        End Sub
        Public Property SelectionStart As Integer
            Get
                Return Box.SelectionStart
            End Get
            Set(value As Integer)
                Box.SelectionStart = value
            End Set
        End Property
        Public Property SelectionLength As Integer
            Get
                Return Box.SelectionLength
            End Get
            Set(value As Integer)
                Box.SelectionLength = value
            End Set
        End Property
        Public Property SelectedText As String
            Get
                Return Box.SelectedText
            End Get
            Set(value As String)
                Box.SelectedText = value
            End Set
        End Property

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If Not e.Handled AndAlso e.KeyCode = Keys.Enter AndAlso Not Box.Multiline Then OnTextCommit()
        End Sub

        Public Overrides Function DoValidate() As Boolean
            OnTextCommit()
            Return MyBase.DoValidate()
        End Function

        ''' <summary>Width kept free at the right and left of the text box (for buttons).</summary>
        Protected Overridable Function GetButtonArea() As Padding
            Return Padding.Empty
        End Function

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If Box Is Nothing Then Return
            Dim pad = GetButtonArea()
            Box.SetBounds(pad.Left, 0, Math.Max(0, ClientSize.Width - pad.Left - pad.Right), ClientSize.Height)
        End Sub
    End Class

    Public Class MemoEdit
        Inherits TextEdit
        Public Sub New()
            Box.Multiline = True
            Box.ScrollBars = ScrollBars.Vertical
            Box.AcceptsReturn = True
            Box.WordWrap = True
        End Sub
        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemMemoEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemMemoEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemMemoEdit)
            End Get
        End Property
        Protected Overrides Sub OnPropertiesChanged()
            Dim p = TryCast(MyBase.Properties, RepositoryItemMemoEdit)
            If Box IsNot Nothing AndAlso p IsNot Nothing Then
                Box.ScrollBars = p.ScrollBars : Box.WordWrap = p.WordWrap : Box.AcceptsReturn = p.AcceptsReturn : Box.AcceptsTab = p.AcceptsTab
            End If
            MyBase.OnPropertiesChanged()
        End Sub
        Public ReadOnly Property Lines As String()
            Get
                Return Box.Lines
            End Get
        End Property
        Protected Overrides ReadOnly Property DefaultSize As Size
            Get
                Return New Size(100, 96)
            End Get
        End Property
    End Class

    ''' <summary>A text editor with buttons (Properties.Buttons) beside the text; a button click raises ButtonClick.</summary>
    Public Class ButtonEdit
        Inherits TextEdit
        Private ReadOnly mButtonControls As New List(Of Button)
        Private mShown As New List(Of EditorButton)
        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event ButtonPressed As ButtonPressedEventHandler

        Public Sub New()
            AddHandler Box.Click, Sub() OnTextAreaClick()
            OnPropertiesChanged()
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemButtonEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemButtonEdit)
            End Get
        End Property

        Protected Overrides Function IsTextReadOnly() As Boolean
            Dim p = TryCast(MyBase.Properties, RepositoryItemButtonEdit)
            Return p IsNot Nothing AndAlso p.TextEditStyle <> TextEditStyles.Standard
        End Function

        ''' <summary>The buttons to show: the Properties' visible buttons.</summary>
        Protected Overridable Function GetShownButtons() As List(Of EditorButton)
            Dim p = TryCast(MyBase.Properties, RepositoryItemButtonEdit)
            If p Is Nothing Then Return New List(Of EditorButton)
            Return p.Buttons.Where(Function(b) b.Visible).ToList()
        End Function

        Protected Overrides Sub OnPropertiesChanged()
            If Box Is Nothing OrElse mButtonControls Is Nothing Then Return
            Dim p = TryCast(MyBase.Properties, RepositoryItemButtonEdit)
            If p IsNot Nothing Then Box.Visible = p.TextEditStyle <> TextEditStyles.HideTextEditor
            Dim shown = GetShownButtons()
            If Not shown.SequenceEqual(mShown) OrElse shown.Count <> mButtonControls.Count Then
                For Each c In mButtonControls
                    Controls.Remove(c) : c.Dispose()
                Next
                mButtonControls.Clear()
                For Each b In shown
                    Dim eb = b
                    Dim btn As New Button With {.TabStop = False, .FlatStyle = FlatStyle.Flat, .Margin = Padding.Empty, .Padding = Padding.Empty, .Tag = eb}
                    btn.FlatAppearance.BorderColor = SystemColors.ControlDark
                    ' a mouse click on a button is also a click on the editor (Click handlers act on it)
                    AddHandler btn.Click, Sub()
                                              PerformButtonClick(eb)
                                              OnClick(EventArgs.Empty)
                                          End Sub
                    mButtonControls.Add(btn)
                    Controls.Add(btn)
                Next
                mShown = shown
            End If
            For Each btn In mButtonControls
                Dim eb = DirectCast(btn.Tag, EditorButton)
                btn.Enabled = eb.Enabled
                btn.Image = eb.ImageOptions.Image
                btn.Text = If(eb.ImageOptions.Image Is Nothing, eb.GetDisplayCaption(), eb.Caption)
                btn.TextImageRelation = TextImageRelation.ImageBeforeText
            Next
            MyBase.OnPropertiesChanged()
        End Sub

        Private Function ButtonWidth(btn As Button) As Integer
            Dim eb = DirectCast(btn.Tag, EditorButton)
            If eb.Width > 0 Then Return eb.Width
            Dim w = 18
            If eb.ImageOptions.Image IsNot Nothing Then w = Math.Max(w, eb.ImageOptions.Image.Width + 6)
            If eb.Caption <> "" Then w += TextRenderer.MeasureText(eb.Caption, Font).Width
            Return w
        End Function

        Protected Overrides Function GetButtonArea() As Padding
            Dim l = 0, r = 0
            If mButtonControls Is Nothing Then Return Padding.Empty
            For Each btn In mButtonControls
                If DirectCast(btn.Tag, EditorButton).IsLeft Then l += ButtonWidth(btn) Else r += ButtonWidth(btn)
            Next
            Return New Padding(l, 0, r, 0)
        End Function

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If mButtonControls Is Nothing Then Return
            Dim h = ClientSize.Height
            Dim x = 0
            ' with the text box hidden, the buttons share the editor's whole width
            Dim p = TryCast(MyBase.Properties, RepositoryItemButtonEdit)
            If p IsNot Nothing AndAlso p.TextEditStyle = TextEditStyles.HideTextEditor AndAlso mButtonControls.Count > 0 Then
                For Each btn In mButtonControls
                    Dim w = (ClientSize.Width - x) \ (mButtonControls.Count - mButtonControls.IndexOf(btn))
                    btn.SetBounds(x, 0, w, h) : x += w
                Next
                Return
            End If
            For Each btn In mButtonControls.Where(Function(b) DirectCast(b.Tag, EditorButton).IsLeft)
                btn.SetBounds(x, 0, ButtonWidth(btn), h) : x += btn.Width
            Next
            x = ClientSize.Width
            For Each btn In mButtonControls.Where(Function(b) Not DirectCast(b.Tag, EditorButton).IsLeft).Reverse()
                Dim w = ButtonWidth(btn)
                x -= w : btn.SetBounds(x, 0, w, h)
            Next
        End Sub

        ''' <summary>Acts as if the button were clicked: ButtonPressed, then ButtonClick (on the editor and its Properties).</summary>
        Public Sub PerformButtonClick(button As EditorButton)
            If button Is Nothing OrElse Not button.Enabled OrElse Not Enabled Then Return
            Dim e As New ButtonPressedEventArgs(button)
            RaiseEvent ButtonPressed(Me, e)
            Properties.RaiseButtonPressed(Me, e)
            OnButtonClick(e)
        End Sub

        Protected Overridable Sub OnButtonClick(e As ButtonPressedEventArgs)
            RaiseEvent ButtonClick(Me, e)
            Properties.RaiseButtonClick(Me, e)
        End Sub

        Protected Overridable Sub OnTextAreaClick()
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            Dim p = TryCast(MyBase.Properties, RepositoryItemButtonEdit)
            If p Is Nothing Then Return
            For Each b In p.Buttons
                If b.Shortcut IsNot Nothing AndAlso b.Shortcut.IsExist AndAlso b.Shortcut.Key = e.KeyData Then
                    PerformButtonClick(b) : e.Handled = True : Return
                End If
            Next
        End Sub
    End Class

End Namespace
