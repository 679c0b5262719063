' Stand-in for DevExpress.XtraEditors.CheckEdit, ToggleSwitch, SpinEdit and RadioGroup, written from the program's use.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    ''' <summary>A check box; EditValue is Properties.ValueChecked or ValueUnchecked.</summary>
    Public Class CheckEdit
        Inherits BaseEdit
        ''' <summary>
        ''' CheckState here only maps Checked and Unchecked, so Indeterminate reads back as
        ''' Unchecked and setting it unchecks the box. DevExpress CheckEdit keeps a grayed third
        ''' state (Properties.AllowGrayed, ValueGrayed).
        ''' </summary>
        Protected ReadOnly Check As CheckBox
        Private mSetting As Boolean
        Public Event CheckedChanged As EventHandler
        Public Event CheckStateChanged As EventHandler

        Public Sub New()
            Check = New CheckBox With {.Dock = DockStyle.Fill, .AutoEllipsis = True}
            Controls.Add(Check)
            InnerControl = Check
            AddHandler Check.CheckedChanged, Sub()
                                                 If Not mSetting Then EditValue = If(Check.Checked, Properties.ValueChecked, Properties.ValueUnchecked)
                                             End Sub
            MyBase.EditValue = False
            OnPropertiesChanged()
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemCheckEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemCheckEdit)
            End Get
        End Property

        Public Property Checked As Boolean
            Get
                Return Properties.IsChecked(EditValue)
            End Get
            Set(value As Boolean)
                EditValue = If(value, Properties.ValueChecked, Properties.ValueUnchecked)
            End Set
        End Property
        Public Property CheckState As CheckState
            Get
                Return If(Checked, CheckState.Checked, CheckState.Unchecked)
            End Get
            Set(value As CheckState)
                Checked = value = CheckState.Checked
            End Set
        End Property

        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            RaiseEvent CheckedChanged(Me, EventArgs.Empty)
            RaiseEvent CheckStateChanged(Me, EventArgs.Empty)
            Properties.RaiseCheckedChanged(Me)
        End Sub

        Protected Overrides Sub OnPropertiesChanged()
            If Check Is Nothing Then Return
            Check.Text = Properties.Caption
            Check.AutoCheck = Not Properties.ReadOnly
            Check.CheckAlign = If(Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far, ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft)
            MyBase.OnPropertiesChanged()
        End Sub

        Protected Overrides Sub UpdateDisplay()
            If Check Is Nothing Then Return
            mSetting = True
            Check.Checked = Checked
            mSetting = False
        End Sub

        ''' <summary>The caption (Properties.Caption).</summary>
        Public Overrides Property Text As String
            Get
                Return If(MyBase.Properties Is Nothing, "", Properties.Caption)
            End Get
            Set(value As String)
                Properties.Caption = value
            End Set
        End Property
    End Class

    ''' <summary>An on/off switch; EditValue is True or False (IsOn), with the On/Off text beside it.</summary>
    Public Class ToggleSwitch
        Inherits CheckEdit
        Public Event Toggled As EventHandler

        Public Sub New()
            ' The switch is drawn as an ordinary check box with the On/Off text as its caption,
            ' unlike DevExpress ToggleSwitch, which draws a sliding switch.
            Check.Appearance = Appearance.Normal
        End Sub
        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemToggleSwitch()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemToggleSwitch
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemToggleSwitch)
            End Get
        End Property
        Public Property IsOn As Boolean
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                Checked = value
            End Set
        End Property
        Public Sub Toggle()
            IsOn = Not IsOn
        End Sub
        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            RaiseEvent Toggled(Me, EventArgs.Empty)
            Properties.RaiseToggled(Me)
        End Sub
        Protected Overrides Sub UpdateDisplay()
            MyBase.UpdateDisplay()
            If Check IsNot Nothing AndAlso Properties.ShowText Then Check.Text = If(Checked, Properties.OnText, Properties.OffText)
        End Sub
        Protected Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            UpdateDisplay()
        End Sub
    End Class

    ''' <summary>A number editor with up/down buttons; EditValue and Value are a Decimal.</summary>
    Public Class SpinEdit
        Inherits ButtonEdit
        Private mTyped As String
        Private ReadOnly mSpin As New List(Of EditorButton) From {New EditorButton(ButtonPredefines.SpinUp), New EditorButton(ButtonPredefines.SpinDown)}

        Public Sub New()
            MyBase.EditValue = 0D
            AddHandler Box.MouseWheel, Sub(s, e)
                                           If Properties.AllowMouseWheel AndAlso Box.Focused Then Spin(Math.Sign(e.Delta))
                                       End Sub
            OnPropertiesChanged()
        End Sub
        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemSpinEdit()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemSpinEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemSpinEdit)
            End Get
        End Property
        Protected Overrides Function GetShownButtons() As List(Of EditorButton)
            Return If(mSpin, New List(Of EditorButton))
        End Function

        Public Property Value As Decimal
            Get
                OnTextCommit()
                Return CDec(Properties.ConvertEditValue(EditValue))
            End Get
            Set(v As Decimal)
                EditValue = v
            End Set
        End Property

        Private Sub Spin(direction As Integer)
            If Properties.ReadOnly Then Return
            EditValue = Value + direction * Properties.Increment
        End Sub
        Protected Overrides Sub OnButtonClick(e As ButtonPressedEventArgs)
            If e.Button.Kind = ButtonPredefines.SpinUp Then Spin(1)
            If e.Button.Kind = ButtonPredefines.SpinDown Then Spin(-1)
            MyBase.OnButtonClick(e)
        End Sub
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            If e.KeyCode = Keys.Up Then Spin(1) : e.Handled = True
            If e.KeyCode = Keys.Down Then Spin(-1) : e.Handled = True
        End Sub
        Protected Overrides Sub OnTextTyped(text As String)
            mTyped = text
        End Sub
        Protected Overrides Function IsTypingValue() As Boolean
            Return mTyped IsNot Nothing
        End Function
        Protected Overrides Sub OnTextCommit()
            If mTyped Is Nothing Then Return
            Dim t = mTyped
            mTyped = Nothing
            Dim d As Decimal
            If Decimal.TryParse(t.Trim(), d) Then ChangeEditValue(d)
            UpdateDisplay()
        End Sub
    End Class

    ''' <summary>A group of radio buttons from Properties.Items; EditValue is the chosen item's Value.</summary>
    Public Class RadioGroup
        Inherits BaseEdit
        Private ReadOnly mButtons As New List(Of RadioButton)
        Private mSetting As Boolean
        Public Event SelectedIndexChanged As EventHandler

        Public Sub New()
            OnPropertiesChanged()
        End Sub
        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemRadioGroup()
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemRadioGroup
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemRadioGroup)
            End Get
        End Property

        Public Property SelectedIndex As Integer
            Get
                For i = 0 To Properties.Items.Count - 1
                    If RepositoryItemLookUpEditBase.KeysEqual(Properties.Items(i).Value, EditValue) Then Return i
                Next
                Return -1
            End Get
            Set(value As Integer)
                EditValue = If(value >= 0 AndAlso value < Properties.Items.Count, Properties.Items(value).Value, Nothing)
            End Set
        End Property

        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
            Properties.RaiseSelectedIndexChanged(Me)
        End Sub

        Protected Overrides Sub OnPropertiesChanged()
            If mButtons Is Nothing Then Return
            If mButtons.Count <> Properties.Items.Count OrElse mButtons.Where(Function(b, i) b.Tag IsNot Properties.Items(i)).Any() Then
                For Each b In mButtons
                    Controls.Remove(b) : b.Dispose()
                Next
                mButtons.Clear()
                For Each it In Properties.Items
                    Dim item = it
                    Dim rb As New RadioButton With {.Text = item.Description, .Tag = item, .Enabled = item.Enabled, .AutoEllipsis = True}
                    AddHandler rb.CheckedChanged, Sub()
                                                      If Not mSetting AndAlso rb.Checked Then EditValue = item.Value
                                                  End Sub
                    HookInner(rb)
                    mButtons.Add(rb)
                    Controls.Add(rb)
                Next
            End If
            MyBase.OnPropertiesChanged()
        End Sub

        Protected Overrides Sub UpdateDisplay()
            If mButtons Is Nothing Then Return
            mSetting = True
            Dim sel = SelectedIndex
            For i = 0 To mButtons.Count - 1
                mButtons(i).Checked = (i = sel)
            Next
            mSetting = False
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If mButtons Is Nothing OrElse mButtons.Count = 0 Then Return
            Dim cols = If(Properties.Columns > 0, Properties.Columns, mButtons.Count)
            Dim rows = CInt(Math.Ceiling(mButtons.Count / cols))
            Dim w = ClientSize.Width \ cols, h = Math.Max(20, ClientSize.Height \ rows)
            For i = 0 To mButtons.Count - 1
                mButtons(i).SetBounds((i Mod cols) * w + 2, (i \ cols) * h, w - 4, h)
            Next
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            Dim sel = SelectedIndex
            If sel >= 0 AndAlso sel < mButtons.Count Then mButtons(sel).Focus() Else MyBase.OnGotFocus(e)
        End Sub
    End Class

End Namespace
