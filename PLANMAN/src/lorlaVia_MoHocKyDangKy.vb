' A modal dialog for choosing a registration round to open. Load fills the system list and
' preselects the ID passed to ShowDialog, then fills semester and school-year lists. Changing the
' semester or year reloads the rounds that match both. Picking a round sets the Ky_phu checkbox
' from the database. Closing sets Tag to "1" for a chosen round or "0" for cancel, and the caller
' then reads the read-only properties.
Imports ESS.Bussines
Public Class lorlaVia_MoHocKyDangKy
    Dim Loader As Boolean = False
    ''' <summary>
    ''' Stays -1 unless the ShowDialog overload sets it before Load runs, and Load then uses it as
    ''' the selected value of cmbID_he.
    ''' </summary>
    Private mID_he As Integer = -1
    Private Sub LoadComboBox()
        Try
            Dim Bus As New DanhMuc_Bussines
            Dim dt As New DataTable
            ' The semester number is the list position plus one, so the second item gives
            ' Hoc_ky=2. Single quotes in the year text are doubled. The second column builds the
            ' display label from Dot, Hoc_ky and Nam_hoc.
            Dim SQLstring As String = "SELECT Ky_dang_ky, N'Đợt '+convert(nvarchar,Dot)+N' (Học kỳ '+ convert(nvarchar,Hoc_ky)+N' năm học ' +Nam_hoc+')' FROM PLAN_HocKyDangKy_TC WHERE Hoc_ky=" & (cmbHoc_ky.SelectedIndex + 1).ToString + " AND Nam_hoc='" & cmbNam_hoc.Text.Replace("'", "''") & "'"
            dt = Bus.DanhMuc_Load(SQLstring)
            FillCombo(cmbKy_dang_ky, dt)
            ' The first round is selected only when rows came back, so an empty result leaves
            ' cmbKy_dang_ky with nothing selected.
            If dt.Rows.Count > 0 Then
                cmbKy_dang_ky.SelectedIndex = 0
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub lorlaVia_HocKyDangKyOpen_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Dim Bus As New DanhMuc_Bussines
            Dim dt As New DataTable
            Dim SQLstring As String = "SELECT ID_he,Ten_he from  dmHe ORDER BY ID_he"
            dt = Bus.DanhMuc_Load(SQLstring)
            FillCombo(cmbID_he, dt)
            cmbID_he.SelectedValue = mID_he
            Add_Hocky(cmbHoc_ky)
            Add_Namhoc(cmbNam_hoc)
            If cmbNam_hoc.Items.Count > 0 Then

                ' This looks for the item made of the current year and the next year joined by a
                ' hyphen.
                cmbNam_hoc.SelectedItem = Today.Year.ToString & "-" & (Today.Year + 1).ToString
            End If
            Loader = True
            ' Selection changes made during Load were ignored while Loader was False, so the
            ' handler is called once here to set the checkbox for the round now selected.
            cmbKy_dang_ky_SelectedIndexChanged(cmbKy_dang_ky, EventArgs.Empty)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Public Overloads Sub ShowDialog(ByVal ID_he As Integer)
        ' The ID has to be stored before MyBase.ShowDialog, because Load runs inside that call and
        ' reads mID_he.
        mID_he = ID_he
        MyBase.ShowDialog()
    End Sub
    Private Sub lorlaVia_HocKyDangKyOpen_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' At 90 degrees the gradient runs vertically over the whole form, from gBgColor1 to
        ' gBgColor2. The brush is disposed after each paint.
        Dim mybrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush( _
                            New System.Drawing.Rectangle(0, 0, Me.Width, Me.Height), _
                            gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(mybrush, 0, 0, Me.Width, Me.Height)
        mybrush.Dispose()
    End Sub
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Me.Tag = "0"
        Me.Close()
    End Sub
    Private Sub cmdOpen_Click(sender As Object, e As EventArgs) Handles cmdOpen.Click
        Try
            ' An empty selection or a non-positive round ID shows the prompt and keeps the dialog
            ' open.
            If cmbKy_dang_ky.SelectedValue > 0 Then
                Me.Tag = "1"
                Me.Close()
            Else
                Thongbao("Bạn hãy chọn học kỳ cần mở ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Public ReadOnly Property Ky_dang_ky As Integer
        Get
            Ky_dang_ky = cmbKy_dang_ky.SelectedValue
        End Get
    End Property
    Public ReadOnly Property Hoc_ky As Integer
        Get
            Hoc_ky = cmbHoc_ky.SelectedValue
        End Get
    End Property
    Public ReadOnly Property Nam_hoc As String
        Get
            Nam_hoc = cmbNam_hoc.Text
        End Get
    End Property
    Public ReadOnly Property Ky_phu As Integer
        Get
            ' In VB, CInt(True) is -1, so this returns -1 when the box is checked and 0 when it is
            ' not.
            Ky_phu = CInt(chkKy_phu.Checked)
        End Get
    End Property
    Public ReadOnly Property ID_he As Integer
        Get
            ID_he = cmbID_he.SelectedValue
        End Get
    End Property
    Public ReadOnly Property He_Ky_mo As String
        Get
            He_Ky_mo = cmbID_he.Text & " " & cmbKy_dang_ky.Text
        End Get
    End Property
    ''' <summary>
    ''' This runs when the semester or school year changes, not cmbID_he. It reloads the rounds
    ''' first, then copies both selections into the globals.
    ''' </summary>
    Private Sub cmbID_he_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        LoadComboBox()

        getGlobalHocKy = cmbHoc_ky.SelectedValue
        getGlobalNamHoc = cmbNam_hoc.SelectedValue

    End Sub

    Private Sub cmbKy_dang_ky_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbKy_dang_ky.SelectedIndexChanged
        ' Loader turns True only at the end of Load, so a round selected while the form is loading
        ' has its Ky_phu flag looked up once Load finishes.
        If Loader = True Then
            If cmbKy_dang_ky.SelectedValue > 0 Then
                Dim Bus As New DanhMuc_Bussines
                Dim dt As DataTable
                Dim SQLstring As String = "SELECT Ky_phu FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky=" & cmbKy_dang_ky.SelectedValue
                dt = Bus.DanhMuc_Load(SQLstring)
                If dt.Rows.Count > 0 Then
                    ' The Ky_phu column is evaluated as a Boolean. A missing row or no positive
                    ' selection clears the box.
                    If dt.Rows(0).Item(0) Then
                        chkKy_phu.Checked = True
                    Else
                        chkKy_phu.Checked = False
                    End If
                Else
                    chkKy_phu.Checked = False
                End If
            Else
                chkKy_phu.Checked = False
            End If

        End If
    End Sub
End Class
