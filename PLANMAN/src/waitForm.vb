''' <summary>
''' The wait form that SplashScreenManager shows while a screen loads or saves: a caption, a
''' description and a running progress bar.
''' </summary>
Public Class waitForm
    Inherits DevExpress.XtraWaitForm.WaitForm

    ''' <summary>
    ''' The three controls are stacked at y 10, 30 and 52 inside the 260 by 78 client area set in
    ''' New, each 236 wide with a 12-pixel margin on both sides (12 + 236 + 12 = 260).
    ''' </summary>
    Private ReadOnly lblCaption As New Label With {.Text = "Vui lòng đợi", .Font = New Font("Tahoma", 9.0!, FontStyle.Bold), .Location = New Point(12, 10), .Size = New Size(236, 18)}
    Private ReadOnly lblDescription As New Label With {.Text = "Đang tải dữ liệu ...", .Location = New Point(12, 30), .Size = New Size(236, 18)}
    Private ReadOnly progress As New ProgressBar With {.Style = ProgressBarStyle.Marquee, .Location = New Point(12, 52), .Size = New Size(236, 14)}

    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.ControlBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(260, 78)
        Me.Controls.AddRange(New Control() {lblCaption, lblDescription, progress})
    End Sub

    Public Overrides Sub SetCaption(ByVal caption As String)
        ' The base class and the label both get the text; the label is what this form shows.
        MyBase.SetCaption(caption)
        lblCaption.Text = caption
    End Sub

    Public Overrides Sub SetDescription(ByVal description As String)
        MyBase.SetDescription(description)
        lblDescription.Text = description
    End Sub
End Class
