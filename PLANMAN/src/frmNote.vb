''' <summary>
''' Lets a caller edit a note: it sets Note before showing the form, then reads Note and OK_Click
''' once the form closes. OK_Click tells whether btnDongY or another way closed it.
''' </summary>
Public Class frmNote

#Region "Variables Declaration Section"
    ''' <summary>
    ''' Stays False unless btnDongY is clicked or the OK_Click setter changes it.
    ''' </summary>
    Private _OK_click As Boolean = False
#End Region


#Region "Properties Section"
    Public Property Note() As String
        Get
            Return txtNote.Text
        End Get
        Set(ByVal Value As String)
            txtNote.Text = Value
        End Set
    End Property
    Public Property OK_Click() As Boolean
        Get
            Return _OK_click
        End Get
        Set(ByVal Value As Boolean)
            _OK_click = Value
        End Set
    End Property
#End Region

    Private Sub btnDongY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDongY.Click
        ' Set before Close so that the caller sees True once the form has closed.
        _OK_click = True

        Me.Close()
    End Sub

    Private Sub btnThoat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub frmNote_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frmNote_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Each repaint fills the whole form with a vertical gradient from gBgColor1 to gBgColor2.
        Dim b As System.Drawing.Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()
    End Sub
End Class
