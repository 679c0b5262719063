''' <summary>
''' Me.Tag is 0 on load and becomes 1 only when the approve button closes the form.
''' </summary>
Public Class lorlaVia_LuaChonPhuongAnUpdateLich


    Private Sub lorlaVia_LuaChonPhuongAnUpdateLich_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Tag = 0
    End Sub

    Private Sub btnDuyet_Click(sender As Object, e As EventArgs) Handles btnDuyet.Click
        Me.Tag = 1
        Me.Close()
    End Sub
End Class
