' Shows a modal picker whose combo is filled from the KeHoachLop_BLL symbol list, then returns the
' chosen ID and code through properties plus an OK flag. Callers must open it through the
' ShowDialog overload that takes the BLL, because Load reads the list from it. After the dialog
' closes, they should check OK before reading ID_ky_hieu and Ky_hieu.
Imports ESSUtility
Imports ESS.Bussines
Public Class frmLapKeHoachNamAdd
    Dim mID_ky_hieu As Integer = 0
    Dim mKy_hieu As String = ""
    Dim mOK As Boolean = False
    Dim mkhLop As KeHoachLop_BLL

    ''' <summary>
    ''' The BLL is stored before MyBase.ShowDialog because Load fires while the form is being shown
    ''' and reads it.
    ''' </summary>
    Overloads Sub ShowDialog(ByVal khLop As KeHoachLop_BLL)
        mkhLop = khLop
        MyBase.ShowDialog()
    End Sub

    Private Sub frmLapKeHoachNamAdd_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim dt As DataTable = mkhLop.DanhmucKyHieu()
            mdlCommon.FillCombo(cmbNghi, dt, "ID_ky_hieu", "Ten_ky_hieu")
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub frmLapKeHoachNamAdd_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        ' An angle of 90 degrees runs the gradient from gBgColor1 at the top to gBgColor2 at the
        ' bottom.
        Dim linearGradientBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), mdlCommon.gBgColor1, mdlCommon.gBgColor2, 90.0F)
        e.Graphics.FillRectangle(linearGradientBrush, 0, 0, Me.Width, Me.Height)
        linearGradientBrush.Dispose()
    End Sub

    Property Ky_hieu As String
        Get
            Return mKy_hieu
        End Get
        Set(value As String)
            mKy_hieu = value
        End Set
    End Property
    Property ID_ky_hieu As Integer
        Get
            Return mID_ky_hieu
        End Get
        Set(value As Integer)
            mID_ky_hieu = value
        End Set
    End Property

    Property OK As Boolean
        Get
            Return mOK
        End Get
        Set(value As Boolean)
            mOK = value
        End Set
    End Property
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' With nothing selected, the dialog stays open and OK keeps its value.
        If cmbNghi.SelectedItem Is Nothing Then Return
        ID_ky_hieu = CInt(cmbNghi.SelectedValue)
        ' This column is not one of the two bound in FillCombo, so the table must also carry
        ' Ky_hieu.
        Ky_hieu = CStr(cmbNghi.SelectedItem("Ky_hieu"))
        OK = True
        Me.Close()
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        OK = False
        Me.Close()
    End Sub

    Private Sub cmdThemNgayNghi_Click(sender As Object, e As EventArgs) Handles cmdThemNgayNghi.Click
        Dim frm As New lorlaVia_DMKeHoach_KyHieu
        frm.ShowDialog()
        frm.Dispose()
        ' Reloaded after the child form closes so that its edits to the list appear.
        Dim dt As DataTable = mkhLop.DanhmucKyHieu()
        mdlCommon.FillCombo(cmbNghi, dt, "ID_ky_hieu", "Ten_ky_hieu")
    End Sub
End Class
