' Builds a cascading filter from four combo boxes (training system, department, course year,
' specialisation) and narrows one shared class view, mdvLop, to match. On load, a Lop_BLL instance
' fills the first combo and fetches the class list. Each later choice rebuilds a RowFilter from
' the current combo values, refills the next combo and clears it. Clearing can fire the next
' handler, so one change can run down the chain. The last handler stores the specialisation and
' raises ToolBarSelected_, after which the host reads the ID properties and dvLop.
Imports ESS.Bussines

Public Class ESSToolBar
    Public Event ToolBarSelected_()

    Private mdtLop As DataTable
    ''' <summary>
    ''' Selection fields set by the handlers start at 0 and become -1 whenever their combo has no
    ''' positive value, so 0 means never chosen and -1 means cleared.
    ''' </summary>
    Private mID_he As Integer = 0
    Private mID_khoa As Integer = 0
    Private mID_nganh As Integer = 0
    Private mID_chuyen_nganh As Integer = 0
    Private mKhoa_hoc As Integer = 0
    Private mID_lop_list As String = "0"
    Private mID_dt_list As String = "0"
    ''' <summary>
    ''' Each handler replaces this view's RowFilter rather than adding to it, so the last filter
    ''' applied decides which classes dvLop shows.
    ''' </summary>
    Private mdvLop As DataView = Nothing
    Private clsLop As Lop_BLL
    ''' <summary>
    ''' Stays False until LoadComboBox finishes, so the guarded handlers return at once while the
    ''' combos are first being filled.
    ''' </summary>
    Private loader As Boolean = False

    Public ReadOnly Property ID_he As Integer
        Get
            Return mID_he
        End Get
    End Property

    Public ReadOnly Property ID_khoa As Integer
        Get
            Return mID_khoa
        End Get
    End Property

    Public ReadOnly Property ID_nganh As Integer
        Get
            Return mID_nganh
        End Get
    End Property

    Public ReadOnly Property Khoa_hoc As Integer
        Get
            Return mKhoa_hoc
        End Get
    End Property

    Public ReadOnly Property ID_chuyen_nganh As Integer
        Get
            Return mID_chuyen_nganh
        End Get
    End Property

    Public ReadOnly Property ID_lop_list As String
        Get
            Return mID_lop_list
        End Get
    End Property

    Public ReadOnly Property ID_dt_list As String
        Get
            Return mID_dt_list
        End Get
    End Property

    ''' <summary>
    ''' Hands out the live view, whose RowFilter keeps changing as the user picks, so it is read
    ''' after ToolBarSelected_.
    ''' </summary>
    Public ReadOnly Property dvLop As DataView
        Get
            Return mdvLop
        End Get
    End Property

    Private Sub LoadComboBox()
        Try
            ' Built once and reused by every handler; if anything here throws, loader stays False
            ' and the three guarded handlers do nothing.
            clsLop = New Lop_BLL(gobjUser.dsID_lop, 0, 1, -1)
            Dim dt As New DataTable
            dt = clsLop.He_dao_tao()
            FillCombo(cmbID_he.ComboBox, dt)
            ' Clearing the selection can fire cmbID_he's handler, but loader is still False, so it
            ' returns without work.
            cmbID_he.ComboBox.SelectedIndex = -1
            mdvLop = clsLop.Danh_sach_lop_dang_hoc("0").DefaultView
            loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub ESSToolBar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadComboBox()
        ' Recomputed so that handlers stay disabled whenever mdvLop was never set.
        loader = mdvLop IsNot Nothing
    End Sub


    Private Sub cmbID_he_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbID_he.SelectedIndexChanged
        If Not loader Then Exit Sub

        Dim dv As DataView = clsLop.Khoa().DefaultView
        ' "1=1" lets every clause be appended with " AND ", e.g. programme 2 gives "1=1 AND ID_he=2".
        Dim filter = "1=1"
        If cmbID_he.ComboBox.SelectedValue > 0 Then
            filter += " AND ID_he=" + cmbID_he.ComboBox.SelectedValue.ToString
            mID_he = cmbID_he.ComboBox.SelectedValue
        Else
            mID_he = -1
        End If
        ' The department list is refilled and cleared below, so its old choice adds no clause.
        mID_khoa = -1
        dv.RowFilter = filter
        FillCombo(cmbID_khoa.ComboBox, dv.Table)
        ' Clearing the department can run its handler, which carries the reset down to the
        ' specialisation combo and the ToolBarSelected_ event.
        cmbID_khoa.ComboBox.SelectedIndex = -1
        ' Replaces any narrower class filter with one on ID_he alone.
        mdvLop.RowFilter = filter
    End Sub

    Private Sub cmbID_khoa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbID_khoa.SelectedIndexChanged
        If Not loader Then Exit Sub
        Dim dv As DataView = clsLop.Khoa_hoc_By_He().DefaultView
        Dim filter = "1=1"
        ' Reads the system and course-year combos as they are now; the course-year value is taken
        ' before that combo is refilled and cleared below.
        If cmbID_he.ComboBox.SelectedValue > 0 Then
            filter += " AND ID_he=" + cmbID_he.ComboBox.SelectedValue.ToString
        End If
        If cmbKhoa_hoc.ComboBox.SelectedValue > 0 Then
            filter += " AND Khoa_hoc=" + cmbKhoa_hoc.ComboBox.SelectedValue.ToString
            mKhoa_hoc = cmbKhoa_hoc.ComboBox.SelectedValue
        Else
            mKhoa_hoc = -1
        End If
        dv.RowFilter = filter
        ' Stored before the refill below, whose handlers already tell the host.
        If cmbID_khoa.ComboBox.SelectedValue > 0 Then
            filter += " AND ID_khoa=" + cmbID_khoa.ComboBox.SelectedValue.ToString
            mID_khoa = cmbID_khoa.ComboBox.SelectedValue
        Else
            mID_khoa = -1
        End If
        FillCombo(cmbKhoa_hoc.ComboBox, dv.Table)
        cmbKhoa_hoc.ComboBox.SelectedIndex = -1
        ' Set after clearing the course year, so this filter stays on the class view rather than
        ' the ones that cascade applied. Example: system 2, course year unset, department 5 gives
        ' "1=1 AND ID_he=2 AND ID_khoa=5".
        mdvLop.RowFilter = filter
    End Sub

    Private Sub cmbKhoa_hoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbKhoa_hoc.SelectedIndexChanged
        If Not loader Then Exit Sub
        Dim dv As DataView = clsLop.Chuyen_nganh_dao_tao.DefaultView
        ' Unlike the earlier handlers, this one puts the department clause in both the
        ' specialisation filter and the class filter.
        Dim filter = "1=1"
        If cmbID_he.ComboBox.SelectedValue > 0 Then
            filter += " AND ID_he=" + cmbID_he.ComboBox.SelectedValue.ToString
        End If
        If cmbID_khoa.ComboBox.SelectedValue > 0 Then
            filter += " AND ID_khoa=" + cmbID_khoa.ComboBox.SelectedValue.ToString
        End If

        If cmbKhoa_hoc.ComboBox.SelectedValue > 0 Then
            filter += " AND Khoa_hoc=" + cmbKhoa_hoc.ComboBox.SelectedValue.ToString
            mKhoa_hoc = cmbKhoa_hoc.ComboBox.SelectedValue
        Else
            mKhoa_hoc = -1
        End If
        dv.RowFilter = filter
        FillCombo(cmbID_chuyen_nganh.ComboBox, dv.Table)
        cmbID_chuyen_nganh.ComboBox.SelectedIndex = -1
        mdvLop.RowFilter = filter
    End Sub


    ''' <summary>
    ''' Has no loader check and raises ToolBarSelected_ every time it runs, even when the
    ''' specialisation is cleared.
    ''' </summary>
    Private Sub cmbID_chuyen_nganh_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbID_chuyen_nganh.SelectedIndexChanged
        Dim filter = "1=1"
        If cmbID_he.ComboBox.SelectedValue > 0 Then
            filter += " AND ID_he=" + cmbID_he.ComboBox.SelectedValue.ToString
        End If
        If cmbID_khoa.ComboBox.SelectedValue > 0 Then
            filter += " AND ID_khoa=" + cmbID_khoa.ComboBox.SelectedValue.ToString
        End If
        If cmbKhoa_hoc.ComboBox.SelectedValue > 0 Then
            filter += " AND Khoa_hoc=" + cmbKhoa_hoc.ComboBox.SelectedValue.ToString
        End If

        ' Example: system 2, department 5, course year 3 and specialisation 7 give "1=1 AND
        ' ID_he=2 AND ID_khoa=5 AND Khoa_hoc=3 AND ID_chuyen_nganh=7".
        If cmbID_chuyen_nganh.ComboBox.SelectedValue > 0 Then
            filter += " AND ID_chuyen_nganh=" + cmbID_chuyen_nganh.ComboBox.SelectedValue.ToString
            mID_chuyen_nganh = cmbID_chuyen_nganh.ComboBox.SelectedValue
        Else
            mID_chuyen_nganh = -1
        End If
        mdvLop.RowFilter = filter
        RaiseEvent ToolBarSelected_()
    End Sub

    Private Sub ESSToolBar_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' The Delete key is passed to HandleCombo_Delkey together with the whole toolbar.
            HandleCombo_Delkey(Me)
        End If
    End Sub

End Class
