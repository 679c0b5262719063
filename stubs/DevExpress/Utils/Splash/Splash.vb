' Stand-in for DevExpress.XtraWaitForm (WaitForm, ProgressPanel) and DevExpress.XtraSplashScreen.SplashScreenManager,
' written from the program's use: ShowForm shows a wait form (modeless, over its parent, on the parent's UI thread even
' when a worker thread calls it) while the caller works; SetWaitForm* update it at once; CloseForm closes it from any thread.
Imports System.ComponentModel

Namespace DevExpress.XtraWaitForm

    ''' <summary>A small window telling the user to wait; SetCaption/SetDescription change its texts.</summary>
    Public Class WaitForm
        Inherits Form
        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            ShowInTaskbar = False
            StartPosition = FormStartPosition.Manual
            ControlBox = False
        End Sub
        Public Overridable Sub SetCaption(caption As String)
            Text = caption
        End Sub
        Public Overridable Sub SetDescription(description As String)
        End Sub
        Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
            Get
                Return True
            End Get
        End Property
    End Class

    ''' <summary>A caption above a description, beside a busy mark.</summary>
    Public Class ProgressPanel
        Inherits Control
        Private mCaption As String = "Please Wait"
        Private mDescription As String = "Loading ..."
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceCaption As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceDescription As New DevExpress.Utils.AppearanceObject
        Public Property ShowCaption As Boolean = True
        Public Property ShowDescription As Boolean = True
        Public Property ContentAlignment As HorizontalAlignment
        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
            BackColor = Color.Transparent
        End Sub
        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(value As String)
                mCaption = value : Invalidate() : Update()
            End Set
        End Property
        Public Property Description As String
            Get
                Return mDescription
            End Get
            Set(value As String)
                mDescription = value : Invalidate() : Update()
            End Set
        End Property
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            Dim d = Math.Min(24, Height - 4)
            Dim r As New Rectangle(4, (Height - d) \ 2, d, d)
            Using p As New Pen(SystemColors.Highlight, 3)
                ' The busy mark is a fixed three-quarter arc that never turns, unlike the animated
                ' indicator of the DevExpress ProgressPanel.
                g.DrawArc(p, r, 0, 270)
            End Using
            Dim x = r.Right + 10
            Dim capFont = AppearanceCaption.GetFont(New Font(Font.FontFamily, Font.Size + 2, FontStyle.Bold))
            Dim y = 2
            If ShowCaption Then
                TextRenderer.DrawText(g, mCaption, capFont, New Point(x, y), AppearanceCaption.GetForeColor(ForeColor))
                y += capFont.Height + 2
            End If
            If ShowDescription Then TextRenderer.DrawText(g, mDescription, AppearanceDescription.GetFont(Font), New Point(x, y), AppearanceDescription.GetForeColor(ForeColor))
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraSplashScreen

    Public Enum SplashFormStartPosition
        [Default] = 0
        Manual = 1
    End Enum

    ''' <summary>Shows and closes a wait (or splash) form of a given type over a parent form.</summary>
    Public Class SplashScreenManager
        Inherits Component
        Private Shared ReadOnly sDefault As New SplashScreenManager()
        Private Shared sActive As SplashScreenManager
        Private mForm As Form
        Private ReadOnly mParent As Control
        Private ReadOnly mFormType As Type
        Public Property ClosingDelay As Integer
        Public Property SplashFormStartPosition As SplashFormStartPosition
        Public Property SplashFormLocation As Point

        Public Sub New()
        End Sub
        Public Sub New(parentForm As Form, formType As Type, useFadeIn As Boolean, useFadeOut As Boolean)
            ' useFadeIn and useFadeOut are ignored: the form appears and goes at once, while
            ' DevExpress can fade it in and out.
            mParent = parentForm : mFormType = formType
        End Sub
        Public Sub New(parentForm As Form, formType As Type, useFadeIn As Boolean, useFadeOut As Boolean, throwExceptionIfAlreadyOpened As Boolean)
            Me.New(parentForm, formType, useFadeIn, useFadeOut)
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub

        ''' <summary>The manager of the form now shown (a manager with no form when none is shown: its calls do nothing).</summary>
        Public Shared ReadOnly Property [Default] As SplashScreenManager
            Get
                ' With no form shown this gives an idle manager whose calls do nothing, rather
                ' than Nothing as DevExpress gives, so a caller's check of Default against Nothing
                ' never finds it missing.
                Return If(sActive, sDefault)
            End Get
        End Property

        Public Shared ReadOnly Property IsSplashFormVisible As Boolean
            Get
                Return sActive IsNot Nothing AndAlso sActive.IsSplashFormVisibleCore
            End Get
        End Property

        Public ReadOnly Property IsSplashFormVisibleCore As Boolean
            Get
                Return mForm IsNot Nothing AndAlso Not mForm.IsDisposed AndAlso mForm.Visible
            End Get
        End Property


        Public Shared Sub ShowForm(formType As Type)
            ShowForm(Nothing, formType, False, False, False)
        End Sub
        Public Shared Sub ShowForm(parentForm As Form, formType As Type)
            ShowForm(parentForm, formType, False, False, False)
        End Sub
        Public Shared Sub ShowForm(parentForm As Form, formType As Type, useFadeIn As Boolean, useFadeOut As Boolean)
            ShowForm(parentForm, formType, useFadeIn, useFadeOut, False)
        End Sub
        ''' <summary>Shows a new form of the type over the parent (closing one already shown, or failing if asked to).</summary>
        Public Shared Sub ShowForm(parentForm As Form, formType As Type, useFadeIn As Boolean, useFadeOut As Boolean, throwExceptionIfAlreadyOpened As Boolean)
            If IsSplashFormVisible Then
                If throwExceptionIfAlreadyOpened Then Throw New InvalidOperationException("Splash Form has already been opened.")
                CloseForm(False)
            End If
            Dim m As New SplashScreenManager(parentForm, formType, useFadeIn, useFadeOut)
            m.ShowWaitForm()
        End Sub

        Public Shared Sub CloseForm()
            CloseForm(False)
        End Sub
        Public Shared Sub CloseForm(throwExceptionIfAlreadyClosed As Boolean)
            If sActive Is Nothing Then
                If throwExceptionIfAlreadyClosed Then Throw New InvalidOperationException("Splash Form is not opened.")
                Return
            End If
            sActive.CloseWaitForm()
        End Sub
        Public Shared Sub CloseForm(throwExceptionIfAlreadyClosed As Boolean, closingDelay As Integer, parentForm As Form)
            ' closingDelay and parentForm are ignored and the form closes at once, whereas
            ' DevExpress waits the given milliseconds before closing it.
            CloseForm(throwExceptionIfAlreadyClosed)
        End Sub

        ''' <summary>Shows this manager's form without blocking the caller.</summary>
        Public Sub ShowWaitForm()
            ' A thread that made no control (a worker) pumps no messages: the form is shown on the parent's thread. (Mono can run a
            ' form's Load before it records its handle's thread, so InvokeRequired alone misses a worker that Load starts.)
            Dim ui = If(mParent, TryCast(Form.ActiveForm, Control))
            ' DevExpress runs the wait form on a thread of its own so it keeps drawing while the
            ' UI thread is busy; here it lives on the parent's thread and is repainted only by
            ' PaintNow when shown or updated.
            If ui IsNot Nothing AndAlso ui.IsHandleCreated AndAlso (ui.InvokeRequired OrElse Not TypeOf Threading.SynchronizationContext.Current Is WindowsFormsSynchronizationContext) Then
                ui.EndInvoke(ui.BeginInvoke(New MethodInvoker(AddressOf ShowHere)))
            Else
                ShowHere()
            End If
        End Sub

        Private Sub ShowHere()
            If IsSplashFormVisibleCore Then Return
            If sActive IsNot Nothing AndAlso sActive IsNot Me Then sActive.CloseWaitForm()
            Dim t = If(mFormType, GetType(DevExpress.XtraWaitForm.WaitForm))
            mForm = DirectCast(Activator.CreateInstance(t), Form)
            mForm.StartPosition = FormStartPosition.Manual
            mForm.ShowInTaskbar = False
            Dim owner = If(mParent, TryCast(Form.ActiveForm, Control))
            Dim area As Rectangle
            If owner IsNot Nothing AndAlso owner.IsHandleCreated AndAlso owner.Visible Then
                area = owner.RectangleToScreen(owner.ClientRectangle)
            Else
                area = Screen.PrimaryScreen.WorkingArea
            End If
            mForm.Location = If(SplashFormStartPosition = SplashFormStartPosition.Manual, SplashFormLocation,
                                New Point(area.Left + (area.Width - mForm.Width) \ 2, area.Top + (area.Height - mForm.Height) \ 2))
            Dim ownerForm = If(owner Is Nothing, Nothing, TryCast(owner.TopLevelControl, Form))
            If ownerForm IsNot Nothing AndAlso ownerForm.IsHandleCreated AndAlso Not ownerForm.InvokeRequired Then
                mForm.Show(ownerForm)
            Else
                mForm.TopMost = True
                mForm.Show()
            End If
            PaintNow(mForm)
            sActive = Me
        End Sub

        Public Sub CloseWaitForm()
            Dim f = mForm
            mForm = Nothing
            If sActive Is Me Then sActive = Nothing
            If f Is Nothing OrElse f.IsDisposed Then Return
            If f.InvokeRequired Then
                f.BeginInvoke(New MethodInvoker(Sub() f.Close()))
            Else
                f.Close() : f.Dispose()
            End If
        End Sub

        Private Sub OnForm(action As Action(Of DevExpress.XtraWaitForm.WaitForm))
            Dim w = TryCast(mForm, DevExpress.XtraWaitForm.WaitForm)
            If w Is Nothing OrElse w.IsDisposed Then Return
            If w.InvokeRequired Then
                w.BeginInvoke(New MethodInvoker(Sub()
                                                    action(w) : PaintNow(w)
                                                End Sub))
            Else
                action(w) : PaintNow(w)
            End If
        End Sub

        ''' <summary>Paints a control and its children at once: the caller goes on working on this thread without pumping messages.</summary>
        Private Shared Sub PaintNow(c As Control)
            c.Invalidate()
            c.Update()
            For Each child As Control In c.Controls
                PaintNow(child)
            Next
        End Sub

        Public Sub SetWaitFormCaption(caption As String)
            OnForm(Sub(w) w.SetCaption(caption))
        End Sub
        Public Sub SetWaitFormDescription(description As String)
            OnForm(Sub(w) w.SetDescription(description))
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then CloseWaitForm()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
