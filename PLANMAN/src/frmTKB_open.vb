' Lets the user pick a NAM_HOC value from a list filled from PLAN_KeHoachNam, plus a term, then
' closes itself. On load the list gets the distinct NAM_HOC values, newest first. The open button
' looks up that value's ID_KH and sets the OK flag before closing, while exit clears the flag. A
' caller reads OK_Click, ID_KH and Hoc_ky after the form closes, and ID_KH is 0 when no plan row
' matches.
Imports System.Drawing.Drawing2D
Imports ESSConnect.Connect
Public Class frmTKB_open
    Private mID_KH As Integer
    Private mOK_click As Boolean = False
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub btnMo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        Try
            ' With nothing selected, SelectedValue would be Nothing, so the lookup is skipped and
            ' the form stays open.
            If lstNamhoc.SelectedIndex < 0 Then
                Call Thongbao("Bạn hãy chọn đầy đủ các thông tin về Năm học!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            ' Single quotes are doubled so that a value such as 2020'21 stays inside the SQL
            ' string literal.
            Dim sSQL = " SELECT ID_KH FROM PLAN_KeHoachNam  WHERE nam_hoc= '" & Replace(lstNamhoc.SelectedValue.ToString, "'", "''") & "'"
            Dim dt = SelectTable(sSQL, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            If dt.Rows.Count > 0 Then
                ' If several plan rows share the value, only the first returned row's ID_KH is
                ' kept.
                mID_KH = dt.Rows(0)(0)
            Else
                mID_KH = 0
            End If
            ' Set before Close so that a caller checking OK_Click after the form shuts sees the
            ' confirmed choice.
            mOK_click = True
            Me.Close()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnThoat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        mOK_click = False
        Me.Close()
    End Sub

    Private Sub frmTKB_open_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Dim sSQL As String
            ' The column is selected twice so one copy can serve as the display member and the
            ' other as the value member.
            sSQL = "SELECT DISTINCT NAM_HOC, NAM_HOC as NAM_HOC1 FROM PLAN_KeHoachNam ORDER BY Nam_hoc DESC"

            Dim SelectdtModule = SelectTable(sSQL, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            lstNamHoc.DataSource = SelectdtModule
            lstNamhoc.DisplayMember = "NAM_HOC1"
            lstNamhoc.ValueMember = "NAM_HOC"
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmTKB_open_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' An angle of 90 runs the gradient from gBgColor1 at the top to gBgColor2 at the bottom.
        Dim oBrush As Brush = New LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(oBrush, 0, 0, Me.Width, Me.Height)
        oBrush.Dispose()
    End Sub

    Public ReadOnly Property ID_KH() As Integer
        Get
            Return mID_KH
        End Get
    End Property
    ''' <summary>
    ''' Any state other than radky1 being checked yields 2.
    ''' </summary>
    Public ReadOnly Property Hoc_ky() As Integer
        Get
            If radky1.Checked = True Then
                Return 1
            Else
                Return 2
            End If
        End Get
    End Property
    Public ReadOnly Property OK_Click() As Boolean
        Get
            Return mOK_click
        End Get
    End Property

    Private Sub grpKy_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles grpKy.Paint

    End Sub

End Class
