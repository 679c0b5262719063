' Stand-in for DevExpress.XtraEditors.SimpleButton, DropDownButton and LabelControl, written from the program's use.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors

    Public Enum DropDownArrowStyle
        [Default] = 0
        Hide = 1
        Show = 2
        SplitButton = 3
    End Enum

    ''' <summary>Image settings of a button; a change is shown at once.</summary>
    Public Class SimpleButtonImageOptions
        Private ReadOnly mOwner As SimpleButton
        Private mImage As Image
        Private mImageList As Object
        Private mImageIndex As Integer = -1
        Public Property SvgImage As Svg.SvgImage
        Public Property Location As ImageLocation
        Public Property ImageToTextAlignment As ImageAlignToText
        Friend Sub New(owner As SimpleButton)
            mOwner = owner
        End Sub
        Public Property Image As Image
            Get
                Return mImage
            End Get
            Set(value As Image)
                mImage = value : mOwner.ApplyImage()
            End Set
        End Property
        Public Property ImageList As Object
            Get
                Return mImageList
            End Get
            Set(value As Object)
                mImageList = value : mOwner.ApplyImage()
            End Set
        End Property
        Public Property ImageIndex As Integer
            Get
                Return mImageIndex
            End Get
            Set(value As Integer)
                mImageIndex = value : mOwner.ApplyImage()
            End Set
        End Property
        ''' <summary>The image to show: Image, or the ImageList's image at ImageIndex (an ImageList or ImageCollection).</summary>
        Friend Function GetImage() As Image
            If mImage IsNot Nothing Then Return mImage
            If mImageIndex < 0 Then Return Nothing
            Dim il = TryCast(mImageList, ImageList)
            If il IsNot Nothing Then Return If(mImageIndex < il.Images.Count, il.Images(mImageIndex), Nothing)
            Dim ic = TryCast(mImageList, ImageCollection)
            If ic IsNot Nothing Then Return ic.Images(mImageIndex)
            Return Nothing
        End Function
    End Class

    ''' <summary>
    ''' Derives from the WinForms Button in this stub, unlike DevExpress, whose SimpleButton has its
    ''' own base classes, so Button members such as FlatStyle and TextImageRelation can be used
    ''' here.
    ''' </summary>
    Public Class SimpleButton
        Inherits Button
        Public ReadOnly Property Appearance As New AppearanceObject
        ''' <summary>
        ''' Never applied in this stub, so a disabled button keeps its normal look; DevExpress uses
        ''' these settings while Enabled is False.
        ''' </summary>
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public ReadOnly Property ImageOptions As SimpleButtonImageOptions
        Public Property ToolTip As String = ""
        Public Property ButtonStyle As BorderStyles
        ''' <summary>
        ''' Only stored here; DevExpress takes appearance settings from the style controller, while
        ''' this stub ignores it.
        ''' </summary>
        Public Property StyleController As Object
        Public Property AllowFocus As Boolean = True
        Private mTip As ToolTip

        Public Sub New()
            ImageOptions = New SimpleButtonImageOptions(Me)
            AddHandler Appearance.Changed, Sub() ApplyAppearance()
            TextImageRelation = TextImageRelation.ImageBeforeText
        End Sub

        Public Shadows Property Image As Image
            Get
                Return ImageOptions.Image
            End Get
            Set(value As Image)
                ImageOptions.Image = value
            End Set
        End Property
        Public Shadows Property ImageList As Object
            Get
                Return ImageOptions.ImageList
            End Get
            Set(value As Object)
                ImageOptions.ImageList = value
            End Set
        End Property
        Public Shadows Property ImageIndex As Integer
            Get
                Return ImageOptions.ImageIndex
            End Get
            Set(value As Integer)
                ImageOptions.ImageIndex = value
            End Set
        End Property

        Friend Sub ApplyImage()
            If ImageOptions Is Nothing Then Return
            MyBase.Image = ImageOptions.GetImage()
        End Sub

        Private Sub ApplyAppearance()
            Appearance.ApplyTo(Me)
            If Appearance.Options.UseTextOptions Then TextAlign = Appearance.TextOptions.ToContentAlignment()
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            ApplyAppearance()
            ApplyImage()
            If ButtonStyle = BorderStyles.NoBorder Then FlatStyle = FlatStyle.Flat : FlatAppearance.BorderSize = 0
            ' ToolTip, ButtonStyle and AllowFocus are read only here, when the control is first
            ' created, so changing them later has no effect in this stub, unlike DevExpress.
            If ToolTip <> "" Then
                mTip = New ToolTip() : mTip.SetToolTip(Me, ToolTip)
            End If
            If Not AllowFocus Then SetStyle(ControlStyles.Selectable, False)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then mTip?.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A button with an arrow part (its right 16 pixels): a click there (or anywhere when ActAsDropDown) opens the
    ''' DropDownControl (a popup menu) under the button; elsewhere it is a plain click.</summary>
    Public Class DropDownButton
        Inherits SimpleButton
        Public Property DropDownControl As Object
        Public Property DropDownArrowStyle As DropDownArrowStyle
        Public Property ActAsDropDown As Boolean
        Public Property MenuManager As Object
        Public Event ShowDropDownControl As EventHandler
        Private Const ArrowWidth As Integer = 16

        Public Sub New()
            Padding = New Padding(0, 0, ArrowWidth, 0)
        End Sub

        Private ReadOnly Property ShowsArrow As Boolean
            Get
                Return DropDownArrowStyle <> DropDownArrowStyle.Hide
            End Get
        End Property

        ''' <summary>Opens the drop-down control under the button.</summary>
        Public Sub ShowDropDown()
            If DropDownControl Is Nothing Then Return
            RaiseEvent ShowDropDownControl(Me, EventArgs.Empty)
            Dim pt As New Point(0, Height)
            Dim cms = TryCast(DropDownControl, ContextMenuStrip)
            If cms IsNot Nothing Then
                cms.Show(Me, pt)
            Else
                CallByName(DropDownControl, "ShowPopup", CallType.Method, Me, pt)
            End If
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            Dim p = PointToClient(Control.MousePosition)
            If DropDownControl IsNot Nothing AndAlso (ActAsDropDown OrElse (ShowsArrow AndAlso p.X >= Width - ArrowWidth AndAlso p.X <= Width)) Then
                ShowDropDown()
            Else
                MyBase.OnClick(e)
            End If
        End Sub

        Protected Overrides Sub OnPaint(pevent As PaintEventArgs)
            MyBase.OnPaint(pevent)
            If Not ShowsArrow Then Return
            Dim x = Width - ArrowWidth, cy = Height \ 2
            pevent.Graphics.DrawLine(SystemPens.ControlDark, x, 4, x, Height - 5)
            Dim tri = {New Point(x + 4, cy - 2), New Point(x + 12, cy - 2), New Point(x + 8, cy + 2)}
            pevent.Graphics.FillPolygon(If(Enabled, SystemBrushes.ControlText, SystemBrushes.GrayText), tri)
        End Sub
    End Class

    Public Enum LabelAutoSizeMode
        [Default] = 0
        None = 1
        Horizontal = 2
        Vertical = 3
    End Enum

    Public Class LabelControl
        Inherits Label
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property AutoSizeMode As LabelAutoSizeMode
        Public Property StyleController As Object
        Public Sub New()
            AddHandler Appearance.Changed, Sub() ApplyAppearance()
        End Sub
        Private Sub ApplyAppearance()
            Appearance.ApplyTo(Me)
            If Appearance.Options.UseTextOptions Then TextAlign = Appearance.TextOptions.ToContentAlignment()
        End Sub
        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            ApplyAppearance()
            ' Vertical leaves AutoSize unchanged in this stub, so text is not wrapped into a
            ' taller label as DevExpress does in that mode.
            If AutoSizeMode = LabelAutoSizeMode.Default OrElse AutoSizeMode = LabelAutoSizeMode.Horizontal Then AutoSize = True
        End Sub
    End Class

End Namespace
