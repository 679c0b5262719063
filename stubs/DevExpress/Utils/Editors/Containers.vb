' Stand-in for DevExpress.XtraEditors.XtraForm, XtraUserControl, GroupControl, PanelControl, SplitContainerControl,
' SplitGroupPanel, SeparatorControl, XtraScrollableControl and SidePanel, written from the program's use.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors

    Public Enum SplitPanelVisibility
        Both = 0
        Panel1 = 1
        Panel2 = 2
    End Enum

    Public Enum SplitFixedPanel
        None = 0
        Panel1 = 1
        Panel2 = 2
    End Enum

    Public Class XtraForm
        Inherits Form
        Public ReadOnly Property Appearance As New AppearanceObject
        ''' <summary>
        ''' Created but never read in this stub, so skins and styles set on it change nothing,
        ''' unlike DevExpress.
        ''' </summary>
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel(Me)
        Protected Overrides Sub OnLoad(e As EventArgs)
            ' Appearance is applied once, on load, so later changes to it are not shown in this
            ' stub, while DevExpress repaints when it changes.
            Appearance.ApplyTo(Me)
            MyBase.OnLoad(e)
        End Sub
    End Class

    Public Class XtraUserControl
        Inherits UserControl
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel(Me)
        Protected Overrides Sub OnLoad(e As EventArgs)
            Appearance.ApplyTo(Me)
            MyBase.OnLoad(e)
        End Sub
    End Class

    ''' <summary>A panel with a border (BorderStyle) whose Appearance sets its colours and font.</summary>
    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel(Me)
        Private mBorder As BorderStyles
        Public Sub New()
            AddHandler Appearance.Changed, Sub() Appearance.ApplyTo(Me)
            BorderStyle = BorderStyles.Default
        End Sub
        Public Shadows Property BorderStyle As BorderStyles
            Get
                Return mBorder
            End Get
            Set(value As BorderStyles)
                mBorder = value
                MyBase.BorderStyle = If(value = BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, If(value = BorderStyles.Style3D, System.Windows.Forms.BorderStyle.Fixed3D, System.Windows.Forms.BorderStyle.FixedSingle))
            End Set
        End Property
        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            Appearance.ApplyTo(Me)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            SuspendLayout()
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ResumeLayout()
        End Sub
    End Class

    ''' <summary>A panel with a caption bar (Text) drawn above its content.</summary>
    Public Class GroupControl
        Inherits PanelControl
        Public ReadOnly Property AppearanceCaption As New AppearanceObject
        ''' <summary>
        ''' Setting ShowCaption after construction does not reset Padding here, so the caption bar's
        ''' space stays until the font or AppearanceCaption changes; DevExpress lays the control out
        ''' again at once.
        ''' </summary>
        Public Property ShowCaption As Boolean = True
        Public Sub New()
            MyBase.BorderStyle = BorderStyles.Simple
            AddHandler AppearanceCaption.Changed, Sub() UpdateCaptionHeight()
            UpdateCaptionHeight()
            SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub
        Private ReadOnly Property CaptionFont As Font
            Get
                Return AppearanceCaption.GetFont(Font)
            End Get
        End Property
        Private Sub UpdateCaptionHeight()
            Padding = New Padding(2, If(ShowCaption, CaptionFont.Height + 6, 2), 2, 2)
            Invalidate()
        End Sub
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value : Invalidate()
            End Set
        End Property
        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e) : UpdateCaptionHeight()
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Not ShowCaption Then Return
            Dim r As New Rectangle(0, 0, ClientSize.Width, Padding.Top - 2)
            Using b As New SolidBrush(AppearanceCaption.GetBackColor(SystemColors.ControlLight))
                e.Graphics.FillRectangle(b, r)
            End Using
            TextRenderer.DrawText(e.Graphics, Text, CaptionFont, Rectangle.Inflate(r, -4, 0), AppearanceCaption.GetForeColor(SystemColors.ControlText),
                                  AppearanceCaption.TextOptions.GetTextFormatFlags() And Not TextFormatFlags.VerticalCenter Or TextFormatFlags.VerticalCenter)
        End Sub
    End Class

    Public Class SidePanel
        Inherits PanelControl
        Public Sub New()
            BorderStyle = BorderStyles.NoBorder
        End Sub
    End Class

    Public Class XtraScrollableControl
        Inherits ScrollableControl
        Implements ISupportInitialize
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel(Me)
        Public Sub New()
            AutoScroll = True
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A horizontal (or vertical) separator line.</summary>
    Public Class SeparatorControl
        Inherits Control
        Implements ISupportInitialize
        Public Property LineColor As Color = SystemColors.ControlDark
        Public Property LineThickness As Integer = 1
        Public Property LineOrientation As Orientation = Orientation.Horizontal
        Public Property LineStyle As Drawing2D.DashStyle
        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            SetStyle(ControlStyles.Selectable, False)
            TabStop = False
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Using p As New Pen(LineColor, LineThickness) With {.DashStyle = LineStyle}
                If LineOrientation = Orientation.Horizontal Then
                    e.Graphics.DrawLine(p, Padding.Left, Height \ 2, Width - Padding.Right, Height \ 2)
                Else
                    e.Graphics.DrawLine(p, Width \ 2, Padding.Top, Width \ 2, Height - Padding.Bottom)
                End If
            End Using
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SplitGroupPanel
        Inherits PanelControl
        ''' <summary>
        ''' Only stored: this stub draws no caption on a split panel, while DevExpress shows one
        ''' when this is True.
        ''' </summary>
        Public Property ShowCaption As Boolean
    End Class

    ''' <summary>Two panels beside each other (Horizontal) or above each other, with a splitter between them.</summary>
    Public Class SplitContainerControl
        Inherits Control
        Implements ISupportInitialize
        Public ReadOnly Property Panel1 As New SplitGroupPanel With {.BorderStyle = BorderStyles.NoBorder}
        Public ReadOnly Property Panel2 As New SplitGroupPanel With {.BorderStyle = BorderStyles.NoBorder}
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel(Me)
        ''' <summary>
        ''' Ignored in this stub, which also leaves the gap between the panels unpainted; DevExpress
        ''' draws the splitter and its glyph.
        ''' </summary>
        Public Property ShowSplitGlyph As DefaultBoolean
        Public Property IsSplitterFixed As Boolean
        Public Property SplitterWidth As Integer = 5
        Public Event SplitterPositionChanged As EventHandler
        Private mHorizontal As Boolean = True
        Private mPos As Integer = 100
        Private mVisibility As SplitPanelVisibility
        Private mFixed As SplitFixedPanel = SplitFixedPanel.Panel1
        Private mDragging As Boolean
        Private mDragStart As Integer
        Private mInit As Integer

        Public Sub New()
            Controls.Add(Panel1)
            Controls.Add(Panel2)
            SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property Horizontal As Boolean
            Get
                Return mHorizontal
            End Get
            Set(value As Boolean)
                mHorizontal = value : Cursor = If(value, Cursors.VSplit, Cursors.HSplit) : PerformLayout()
            End Set
        End Property

        ''' <summary>Size of the fixed panel (Panel1, or Panel2 when FixedPanel is Panel2).</summary>
        Public Property SplitterPosition As Integer
            Get
                Return mPos
            End Get
            Set(value As Integer)
                value = Math.Max(0, value)
                If value = mPos Then Return
                mPos = value : PerformLayout()
                RaiseEvent SplitterPositionChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property FixedPanel As SplitFixedPanel
            Get
                Return mFixed
            End Get
            Set(value As SplitFixedPanel)
                mFixed = value : PerformLayout()
            End Set
        End Property

        Public Property PanelVisibility As SplitPanelVisibility
            Get
                Return mVisibility
            End Get
            Set(value As SplitPanelVisibility)
                mVisibility = value : PerformLayout()
            End Set
        End Property


        Private ReadOnly Property Length As Integer
            Get
                Return If(mHorizontal, ClientSize.Width, ClientSize.Height)
            End Get
        End Property

        ''' <summary>Position (from the start) of the splitter.</summary>
        Private Function SplitAt() As Integer
            Dim p = If(mFixed = SplitFixedPanel.Panel2, Length - SplitterWidth - mPos, mPos)
            Return Math.Max(0, Math.Min(p, Length - SplitterWidth))
        End Function

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If mInit = 0 Then LayoutPanels()
        End Sub

        Private Sub LayoutPanels()
            If Panel1 Is Nothing Then Return
            Dim w = ClientSize.Width, h = ClientSize.Height
            Panel1.Visible = mVisibility <> SplitPanelVisibility.Panel2
            Panel2.Visible = mVisibility <> SplitPanelVisibility.Panel1
            If mVisibility = SplitPanelVisibility.Panel1 Then
                Panel1.SetBounds(0, 0, w, h) : Return
            ElseIf mVisibility = SplitPanelVisibility.Panel2 Then
                Panel2.SetBounds(0, 0, w, h) : Return
            End If
            Dim s = SplitAt()
            If mHorizontal Then
                Panel1.SetBounds(0, 0, s, h)
                Panel2.SetBounds(s + SplitterWidth, 0, Math.Max(0, w - s - SplitterWidth), h)
            Else
                Panel1.SetBounds(0, 0, w, s)
                Panel2.SetBounds(0, s + SplitterWidth, w, Math.Max(0, h - s - SplitterWidth))
            End If
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button = MouseButtons.Left AndAlso Not IsSplitterFixed AndAlso mVisibility = SplitPanelVisibility.Both Then
                mDragging = True : mDragStart = If(mHorizontal, e.X, e.Y) - SplitAt() : Capture = True
            End If
        End Sub
        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If Not mDragging Then Return
            Dim at = Math.Max(0, Math.Min(Length - SplitterWidth, If(mHorizontal, e.X, e.Y) - mDragStart))
            SplitterPosition = If(mFixed = SplitFixedPanel.Panel2, Length - SplitterWidth - at, at)
        End Sub
        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            mDragging = False : Capture = False
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            Cursor = If(mHorizontal, Cursors.VSplit, Cursors.HSplit)
            Panel1.Cursor = Cursors.Default : Panel2.Cursor = Cursors.Default
        End Sub

        ''' <summary>The panels hold their children's layout until the designer has set the size and splitter; then they
        ''' take their size and, as ResumeLayout(False) does, their anchored children keep their distances to its edges;
        ''' then their docked children fill them.</summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInit += 1
            Panel1.SuspendLayout() : Panel2.SuspendLayout()
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If mInit > 0 Then mInit -= 1
            If mInit = 0 Then LayoutPanels()
            Panel1.ResumeLayout(False) : Panel2.ResumeLayout(False)
            Panel1.PerformLayout() : Panel2.PerformLayout()
        End Sub

        Protected Overrides ReadOnly Property DefaultSize As Size
            Get
                Return New Size(400, 200)
            End Get
        End Property
    End Class

End Namespace
