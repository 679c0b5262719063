' Dialog for manually placing one scheduled event. The caller binds room and teacher tables
' through Data_phong and Data_giaovien, then sets idx_sk, which reads that event from the
' scheduling object's event list and preselects its class, subject, teacher, room and shift. The
' tables must be bound before idx_sk is set, or SelectedValue finds no matching item. After the
' form closes, the caller reads OK_click to see whether the user confirmed; the form itself does
' not write any choice back to the event.
Imports ESS
Imports ESS.Business
Imports ESS.Bussines
Imports ESS.Objects
Imports ESS.DBManager
Imports ESS.DBInterface
Imports System.Data.SqlClient

Public Class frmTKB_manual
    ''' <summary>
    ''' Scheduling object passed in by the constructor; idx_sk looks events up through its
    ''' ds_sukiens list.
    ''' </summary>
    Dim _us4 As Xep_ThoiKhoaBieu_BLL
    Dim _stt As Integer
    ''' <summary>
    ''' Stays False unless Save passes validation, so closing the window any other way reports no
    ''' confirmation.
    ''' </summary>
    Dim _OK_click As Boolean = False
    '====================================
    Public Sub New(ByVal us4 As Xep_ThoiKhoaBieu_BLL)
        '
        ' Required for windows form designer
        '
        InitializeComponent()
        _us4 = us4
    End Sub
    '=========================
    Private Sub frmTKB_manual_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
    '=========================
    Private Sub frmTKB_manual_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub frmTKB_manual_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
                                   Handles Me.Paint
        ' The gradient runs vertically (90 degrees) over the whole form, and the brush is disposed
        ' right after the fill.
        Dim br = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        br.Dispose()
    End Sub
    '=========================

    Public WriteOnly Property Data_phong() As DataTable
        Set(ByVal Value As DataTable)
            cboPhong_hoc.DataSource = Value
            cboPhong_hoc.ValueMember = "ID_phong"
            cboPhong_hoc.DisplayMember = "Ten_phong"
        End Set
    End Property

    Public WriteOnly Property Data_giaovien() As DataTable
        Set(ByVal Value As DataTable)
            cboGiao_vien.DataSource = Value
            cboGiao_vien.ValueMember = "ID_canbo"
            cboGiao_vien.DisplayMember = "Ten_giaovien"
        End Set
    End Property


    Public ReadOnly Property OK_click() As Boolean
        Get
            OK_click = _OK_click
        End Get
    End Property

    Public WriteOnly Property idx_sk() As Integer
        Set(ByVal Value As Integer)
            _stt = Value
            Dim r As Su_kien = _us4.ds_sukiens.get_Sukien(_stt)
            lblLop.Text = r.Ten_lop
            lblMon_hoc.Text = r.Ten_mon
            cboGiao_vien.SelectedValue = r.ID_cb
            cboPhong_hoc.SelectedValue = r.ID_phong
            ' Ca_hoc is used directly as a list position, so 0 selects the first shift and the
            ' value must lie within the list's range.
            cboCa_hoc.SelectedIndex = r.Ca_hoc
        End Set
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Only room and shift are required; the teacher may be left unselected.
            If cboPhong_hoc.SelectedIndex = -1 Then
                Thongbao("Bạn phải chọn phòng cần xếp lịch", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                cboPhong_hoc.Focus()
                Exit Sub
            End If

            If cboCa_hoc.SelectedIndex = -1 Then
                Thongbao("Bạn phải chọn ca học cần xếp lịch", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                cboCa_hoc.Focus()
                Exit Sub
            End If

            _OK_click = True
            Me.Close()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    '==========================================
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        _OK_click = False
        Me.Close()
    End Sub
End Class
