''' <summary>
''' Asks for a range of weeks (week 1 in position 0) for saving, deleting or scheduling several
''' weeks of the timetable at once. OK_click tells whether the user confirmed.
''' </summary>
Public Class frmTKB_save_as
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public so callers can read the chosen weeks after the dialog closes; for example, "Tuần 5"
    ''' sits at index 4.
    ''' </summary>
    Public WithEvents cmbTu_tuan As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(100, 20), .Width = 150}
    Public WithEvents cmbDen_tuan As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(100, 55), .Width = 150}
    ''' <summary>
    ''' Protected so derived dialogs such as frmTKB_SaoLop_Ghep and frmTKB_sapxep_auto can relabel
    ''' it.
    ''' </summary>
    Protected WithEvents cmdOK As New Button With {.Text = "Ghi", .Location = New Point(60, 95), .Width = 80}
    Protected WithEvents cmdExit As New Button With {.Text = "Thoát", .Location = New Point(150, 95), .Width = 80}
    ''' <summary>
    ''' Starts False, so closing with the title bar's X reports no confirmation.
    ''' </summary>
    Private mOK_click As Boolean = False

    Public Sub New()
        Text = "Ghi thời khóa biểu cho các tuần"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(290, 135)
        ' Both lists must be filled before SelectedIndex = 0 is set, since selecting an index in
        ' an empty list would throw.
        For i As Integer = 1 To 52
            cmbTu_tuan.Items.Add("Tuần " & i)
            cmbDen_tuan.Items.Add("Tuần " & i)
        Next
        cmbTu_tuan.SelectedIndex = 0
        cmbDen_tuan.SelectedIndex = 0
        Controls.AddRange(New Control() {New Label With {.Text = "Từ tuần", .Location = New Point(20, 23), .AutoSize = True},
                                         New Label With {.Text = "Đến tuần", .Location = New Point(20, 58), .AutoSize = True},
                                         cmbTu_tuan, cmbDen_tuan, cmdOK, cmdExit})
        ' Enter and Esc go through the same Click handlers as the buttons, so they set mOK_click
        ' the same way.
        AcceptButton = cmdOK
        CancelButton = cmdExit
    End Sub

    Public ReadOnly Property OK_click As Boolean
        Get
            Return mOK_click
        End Get
    End Property

    ''' <summary>Turns the dialog into the one that deletes the chosen weeks.</summary>
    Public Sub Giao_dien_xoa()
        Text = "Xóa thời khóa biểu của các tuần"
        cmdOK.Text = "Xóa"
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        ' Set before Close so it is already in place when ShowDialog returns to the caller.
        mOK_click = True
        Close()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click
        mOK_click = False
        Close()
    End Sub
End Class
