' Dialog for choosing weekdays: saving appends one zero-based index per ticked checkbox, sets Save
' and closes, while closing empties the list and clears Save, so callers read Thu_xep_TKB and Save
' after it closes.
Imports System.Drawing.Drawing2D
Public Class lorlaVia_ThoiKhoaBieuXepTuDong
    Private _thu_xep_tkb As New ArrayList
    Private _Save As Boolean = False
    Private Sub lorlaVia_ThoiKhoaBieuXepTuDong_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' The 90-degree angle runs the gradient top to bottom, from gBgColor1 to gBgColor2.
        Using b As Brush = New LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' Indices follow checkbox order, chkThu2 as 0 through chkThu7 as 5; ticking chkThu3 and
        ' chkThu5 gives the list 1, 3.
        If chkThu2.Checked = True Then
            _thu_xep_tkb.Add(0)
        End If
        If chkThu3.Checked = True Then
            _thu_xep_tkb.Add(1)
        End If
        If chkThu4.Checked = True Then
            _thu_xep_tkb.Add(2)
        End If
        If chkThu5.Checked = True Then
            _thu_xep_tkb.Add(3)
        End If
        If chkThu6.Checked = True Then
            _thu_xep_tkb.Add(4)
        End If
        If chkThu7.Checked = True Then
            _thu_xep_tkb.Add(5)
        End If
        Me.Save = True
        Me.Close()
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        ' A cancelled dialog hands back an empty list with Save False.
        _thu_xep_tkb.Clear()
        Me.Save = False
        Me.Close()
    End Sub

    Public Property Thu_xep_TKB As ArrayList
        Get
            Return _thu_xep_tkb
        End Get
        Set(value As ArrayList)
            _thu_xep_tkb = value
        End Set
    End Property

    Public Property Save As Boolean
        Get
            Return _Save
        End Get
        Set(value As Boolean)
            _Save = value
        End Set
    End Property
End Class
