''' <summary>
''' Edits or creates one row of ML_XepTKB_Lan from a DataRow passed to the constructor. Load copies
''' the row's TT and Mo_ta into the two text boxes. Luu writes them back as an UPDATE when the row
''' has a positive ID_xep_tkb, or otherwise as an INSERT. It then sets Tag to True and closes the
''' form.
''' </summary>
Public Class lorlaVia_DotXep
    'Khai bao bien 
    Dim mdr As DataRow
    ''' <summary>
    ''' Keeps the row for both Load and Luu; a Nothing row leaves the boxes empty and makes Luu do
    ''' nothing.
    ''' </summary>
    Public Sub New(dr As DataRow)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        mdr = dr
    End Sub

    Private Sub lorlaVia_DotThi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not mdr Is Nothing Then
            If mdr("TT").ToString <> "" Then
                txtTen_dot.Text = mdr("TT").ToString
            End If
            If mdr("Mo_ta").ToString <> "" Then
                txtMo_ta.Text = mdr("Mo_ta").ToString
            End If
        End If
    End Sub
    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            ' TT must parse as a number, so "2" passes and "Dot 2" only shows the message.
            If Not IsNumeric(txtTen_dot.Text.Trim) Then
                Thongbao("Đợt thể hiện bằng số", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Dim strsql As String = ""
                If Not mdr Is Nothing Then
                    ' An ID of 0 or below takes the INSERT branch, which files the batch under the
                    ' row's Ky_dang_ky and the current user.
                    If mdr("ID_xep_tkb") > 0 Then
                        strsql = "UPDATE ML_XepTKB_Lan SET Mo_ta = N'" & txtMo_ta.Text.Trim.Replace("'", "''") & "', TT = N'" & txtTen_dot.Text.Trim.Replace("'", "''") & "' WHERE ID_xep_tkb = " & mdr("ID_xep_tkb")
                    Else
                        strsql = "INSERT INTO ML_XepTKB_Lan(Ky_dang_ky,TT,Mo_ta,ID_cb_tao) VALUES (" & mdr("Ky_dang_ky") & ",N'" & txtTen_dot.Text.Replace("'", "''") & "',N'" & txtMo_ta.Text.Replace("'", "''") & "','" & gobjUser.UserID & "')"
                    End If
                    ESSConnect.Connect.Execute(strsql)
                    ' Tag set to True lets the opener tell a saved close from Thoat, which leaves
                    ' Tag unset.
                    Me.Tag = True
                    Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            ' Any failure, including a database error, is shown as a message and the form stays
            ' open.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub
End Class
