''' <summary>
''' A dialog for choosing between the by-room and by-quantity bagging modes and entering start
''' numbers before confirming. Load may preselect the quantity mode, and AnControl then shows the
''' fields that mode needs. Switching mode or ticking the checkbox adjusts which fields are visible.
''' Save runs CheckValidate and only on success sets Tag to 1 and closes, so Tag stays unset on a
''' plain close.
''' </summary>
Public Class lorlaVia_ToChucThiDongTui_ChonLoai

#Region "Load"

    Private Sub lorlaVia_ToChucThiDongTui_ChonLoai_Load(sender As Object, e As EventArgs) _
        Handles MyBase.Load
        ' Only this school code starts in quantity mode; every other code keeps the by-room
        ' default.
        If gMa_truong = "BRILERIX" Then
            otpDongTuiTheoSoLuong.Checked = True
        End If
        ' Called explicitly because the by-room option starts checked, so CheckedChanged does not
        ' fire at load unless the BRILERIX branch switches mode.
        AnControl()
    End Sub

#End Region

#Region "Control"

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) _
        Handles cmdSave.Click
        If (CheckValidate()) Then
            Me.Tag = 1
            Me.Close()
        End If
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) _
        Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' AnControl reads the quantity option's state, so this one handler covers a switch in either
    ''' direction.
    ''' </summary>
    Private Sub otpDongTuiTheoPhong_CheckedChanged(sender As Object, e As EventArgs) _
        Handles otpDongTuiTheoPhong.CheckedChanged
        AnControl()
    End Sub

#End Region

#Region "Method"

    Private Sub AnControl()
        If otpDongTuiTheoSoLuong.Checked = True Then
            lblSoSV.Visible = True
            lblCatSv.Visible = True
            txtSo_sv_cat.Visible = True
            txtSo_sinhvien_Max.Visible = True
            chkNhatNgauNhien.Visible = False
        Else
            lblSoSV.Visible = False
            lblCatSv.Visible = False
            txtSo_sv_cat.Visible = False
            txtSo_sinhvien_Max.Visible = False
            chkNhatNgauNhien.Visible =  True
        End If
    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure, showing one message, and the function
    ''' returns True only when all pass.
    ''' </summary>
    Private Function CheckValidate() As Boolean
        ' The start number only has to be non-blank, while the bag start must be numeric, and only
        ' this first check moves focus.
        If txtSophach_tu.Text.Trim = "" Then
            Thongbao("Hãy nhập số số phách bắt đầu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            txtSophach_tu.Focus()
        ElseIf IsNumeric(txtTui_so_tu.Text.Trim) = False Then
            Thongbao("Hãy nhập số túi bắt đầu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        ElseIf IsNumeric(txtSo_sinhvien_Max.Text) = False And otpDongTuiTheoSoLuong.Checked = True Then
            Thongbao("Hãy nhập số SINH VIÊN / túi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Else
            Return True
        End If
        Return False
    End Function

#End Region

    Private Sub chkNhatNgauNhien_CheckedChanged(sender As Object, e As EventArgs) Handles chkNhatNgauNhien.CheckedChanged
        ' This can also run in by-room mode, where AnControl already hides these controls.
        lblCatSv.Visible = Not chkNhatNgauNhien.Checked
        txtSo_sv_cat.Visible = Not chkNhatNgauNhien.Checked
    End Sub
End Class
