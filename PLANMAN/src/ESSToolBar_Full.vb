' Drives a cascade of five combo boxes, cmbID_he, cmbID_khoa, cmbKhoa_hoc, cmbID_nganh and
' cmbID_chuyen_nganh, that narrows a shared class list. Each SelectedIndexChanged handler builds a
' DataView row filter from the positive values of the combos above it. It then refills the next
' combo and applies the same filter to the class view mdvLop. The chosen IDs are cached in fields
' that the read-only properties expose. The host learns of a change through ToolBarSelected_,
' which the last two handlers raise after the filter is in place.
Imports ESS.Bussines

Public Class ESSToolBar_Full
    ''' <summary>
    ''' Raised only once mdvLop already carries the new filter, so a handler can read dvLop and the
    ''' ID properties straight away.
    ''' </summary>
    Public Event ToolBarSelected_()
    Private mdtLop As DataTable
    ''' <summary>
    ''' The cached IDs start at 0 and become -1 when a handler finds no positive SelectedValue in
    ''' their combo, so 0 means that combo's handler has not run yet.
    ''' </summary>
    Private mID_he As Integer = 0
    Private mID_khoa As Integer = 0
    Private mID_nganh As Integer = 0
    Private mID_chuyen_nganh As Integer = 0
    Private mKhoa_hoc As Integer = 0
    Private mID_lop_list As String = "0"
    Private mID_dt_list As String = "0"
    ''' <summary>
    ''' Every handler overwrites this view's RowFilter with the full filter for its own level, so
    ''' the last combo changed decides which classes show.
    ''' </summary>
    Private mdvLop As DataView = Nothing
    Private clsLop As Lop_BLL
    ''' <summary>
    ''' Holds back the first three handlers so that filling combos during loading does not run them
    ''' before clsLop and mdvLop exist.
    ''' </summary>
    Private loader As Boolean = False

    Public ReadOnly Property ID_he() As Integer
        Get
            Return mID_he
        End Get
    End Property
    Public ReadOnly Property ID_khoa() As Integer
        Get
            Return mID_khoa
        End Get
    End Property
    Public ReadOnly Property ID_nganh() As Integer
        Get
            Return mID_nganh
        End Get
    End Property
    Public ReadOnly Property Khoa_hoc() As Integer
        Get
            Return mKhoa_hoc
        End Get
    End Property
    Public ReadOnly Property ID_chuyen_nganh() As Integer
        Get
            Return mID_chuyen_nganh
        End Get
    End Property
    Public ReadOnly Property ID_lop_list() As String
        Get
            Return mID_lop_list
        End Get
    End Property
    Public ReadOnly Property ID_dt_list() As String
        Get
            Return mID_dt_list
        End Get
    End Property
    ''' <summary>
    ''' Hands out the same DataView the handlers keep filtering, so a caller holding it sees each
    ''' later filter as well.
    ''' </summary>
    Public ReadOnly Property dvLop() As DataView
        Get
            Return mdvLop
        End Get
    End Property
    ''' <summary>
    ''' Builds the data source, fills cmbID_he with nothing selected and loads the class view. If
    ''' any step throws, the message is shown and loader keeps its initial False, so the cascade
    ''' handlers stay idle.
    ''' </summary>
    Private Sub LoadComboBox()
        Try

            clsLop = New Lop_BLL(gobjUser.dsID_lop, 0, 1, -1)
            Dim dt As New DataTable
            dt = clsLop.He_dao_tao
            FillCombo(cmbID_he.ComboBox, dt)
            ' loader is still False on first load, so clearing this selection does not start the
            ' cascade.
            cmbID_he.ComboBox.SelectedIndex = -1
            mdvLop = clsLop.Danh_sach_lop_dang_hoc("0").DefaultView
            loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub ESSToolBar_Load(ByVal sender As System.Object, ByVal e As EventArgs) Handles Me.Load
        LoadComboBox()
        ' Set again from the view itself, so the handlers only run when the class list was
        ' actually obtained.
        loader = (mdvLop IsNot Nothing)
    End Sub
    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged
        If loader = True Then
            Dim dvKhoa As DataView = clsLop.Khoa.DefaultView
            ' The "1=1" seed lets every clause be appended as " AND ...". With HỆ=2 the
            ' filter is "1=1 AND ID_he=2".
            Dim strRowfil As String = "1=1"
            If cmbID_he.ComboBox.SelectedValue > 0 Then
                strRowfil = strRowfil & " AND ID_he=" & cmbID_he.ComboBox.SelectedValue.ToString
                mID_he = cmbID_he.ComboBox.SelectedValue
            Else
                ' No positive value counts as no choice, so no ID_he clause is added and -1 is
                ' cached.
                mID_he = -1
            End If
            ' The faculty list is refilled and cleared below, so its old choice adds no clause.
            mID_khoa = -1
            dvKhoa.RowFilter = strRowfil
            FillCombo(cmbID_khoa.ComboBox, dvKhoa.Table)
            ' Setting SelectedIndex to -1 can raise cmbID_khoa's own SelectedIndexChanged, which
            ' clears the next combo in turn, so one change here can run the chain down to
            ' ToolBarSelected_.
            cmbID_khoa.ComboBox.SelectedIndex = -1
            ' Only the ID_he clause filters the classes here, because the lower choices are being
            ' reset.
            mdvLop.RowFilter = strRowfil

        End If
    End Sub
    Private Sub cmbID_khoa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_khoa.SelectedIndexChanged
        If loader = True Then
            Dim dvKhoa_hoc As DataView = clsLop.Khoa_hoc_By_He.DefaultView
            Dim strRowfil As String = "1=1"
            If cmbID_he.ComboBox.SelectedValue > 0 Then
                strRowfil = strRowfil & " AND ID_he=" & cmbID_he.ComboBox.SelectedValue.ToString
            End If
            If cmbKhoa_hoc.ComboBox.SelectedValue > 0 Then
                strRowfil = strRowfil & " AND Khoa_hoc=" & cmbKhoa_hoc.ComboBox.SelectedValue.ToString
                mKhoa_hoc = cmbKhoa_hoc.ComboBox.SelectedValue
            Else
                mKhoa_hoc = -1
            End If
            ' This view is filtered before the ID_khoa clause is added. With ID_he 2 and ID_khoa 5
            ' chosen and no Khoa_hoc, this view gets "1=1 AND ID_he=2" while mdvLop below gets
            ' "1=1 AND ID_he=2 AND ID_khoa=5".
            dvKhoa_hoc.RowFilter = strRowfil
            ' Stored before the refill below, whose handlers already tell the host.
            If cmbID_khoa.ComboBox.SelectedValue > 0 Then
                strRowfil = strRowfil & " AND ID_khoa=" & cmbID_khoa.ComboBox.SelectedValue.ToString
                mID_khoa = cmbID_khoa.ComboBox.SelectedValue
            Else
                mID_khoa = -1
            End If
            FillCombo(cmbKhoa_hoc.ComboBox, dvKhoa_hoc.Table)
            cmbKhoa_hoc.ComboBox.SelectedIndex = -1
            mdvLop.RowFilter = strRowfil
        End If
    End Sub

    ''' <summary>
    ''' Only the Khoa_hoc choice is cached here; the ID_he and ID_khoa clauses are rebuilt from the
    ''' combos, not from the fields.
    ''' </summary>
    Private Sub cmbKhoa_hoc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbKhoa_hoc.SelectedIndexChanged
        If loader = True Then
            Dim dvNganh As DataView = clsLop.Nganh_dao_tao.DefaultView
            Dim strRowfil As String = "1=1"
            If cmbID_he.ComboBox.SelectedValue > 0 Then
                strRowfil = strRowfil & " AND ID_he=" & cmbID_he.ComboBox.SelectedValue.ToString
            End If
            If cmbID_khoa.ComboBox.SelectedValue > 0 Then
                strRowfil = strRowfil & " AND ID_khoa=" & cmbID_khoa.ComboBox.SelectedValue.ToString
            End If
            If cmbKhoa_hoc.ComboBox.SelectedValue > 0 Then
                strRowfil = strRowfil & " AND Khoa_hoc=" & cmbKhoa_hoc.ComboBox.SelectedValue.ToString
                mKhoa_hoc = cmbKhoa_hoc.ComboBox.SelectedValue
            Else
                mKhoa_hoc = -1
            End If
            dvNganh.RowFilter = strRowfil
            FillCombo(cmbID_nganh.ComboBox, dvNganh.Table)
            cmbID_nganh.ComboBox.SelectedIndex = -1
            mdvLop.RowFilter = strRowfil
        End If
    End Sub
    ''' <summary>
    ''' Relies on clsLop and mdvLop already being set, as it has no loader check. It refills
    ''' cmbID_chuyen_nganh without resetting its selection and always ends by notifying the host.
    ''' </summary>
    Private Sub cmbID_nganh_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_nganh.SelectedIndexChanged
        Dim dvChuyen_nganh As DataView = clsLop.Chuyen_nganh_dao_tao.DefaultView
        Dim strRowfil As String = "1=1"
        If cmbID_he.ComboBox.SelectedValue > 0 Then
            strRowfil = strRowfil & " AND ID_he=" & cmbID_he.ComboBox.SelectedValue.ToString
        End If
        If cmbID_khoa.ComboBox.SelectedValue > 0 Then
            strRowfil = strRowfil & " AND ID_khoa=" & cmbID_khoa.ComboBox.SelectedValue.ToString
        End If
        If cmbKhoa_hoc.ComboBox.SelectedValue > 0 Then
            strRowfil = strRowfil & " AND Khoa_hoc=" & cmbKhoa_hoc.ComboBox.SelectedValue.ToString
        End If
        If cmbID_nganh.ComboBox.SelectedValue > 0 Then
            strRowfil = strRowfil & " AND ID_nganh=" & cmbID_nganh.ComboBox.SelectedValue.ToString
            mID_nganh = cmbID_nganh.ComboBox.SelectedValue
        Else
            mID_nganh = -1
        End If
        dvChuyen_nganh.RowFilter = strRowfil
        FillCombo(cmbID_chuyen_nganh.ComboBox, dvChuyen_nganh.Table)
        mdvLop.RowFilter = strRowfil
        RaiseEvent ToolBarSelected_()
    End Sub

    ''' <summary>
    ''' Builds the most specific filter, one clause per combo holding a positive value. With only
    ''' ID_he 2 and ID_nganh 7 chosen, the filter is "1=1 AND ID_he=2 AND ID_nganh=7". Nothing is
    ''' refilled, so the cascade stops here.
    ''' </summary>
    Private Sub cmbID_chuyen_nganh_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_chuyen_nganh.SelectedIndexChanged

        Dim strRowfil As String = "1=1"
        If cmbID_he.ComboBox.SelectedValue > 0 Then
            strRowfil = strRowfil & " AND ID_he=" & cmbID_he.ComboBox.SelectedValue.ToString
        End If
        If cmbID_khoa.ComboBox.SelectedValue > 0 Then
            strRowfil = strRowfil & " AND ID_khoa=" & cmbID_khoa.ComboBox.SelectedValue.ToString
        End If
        If cmbKhoa_hoc.ComboBox.SelectedValue > 0 Then
            strRowfil = strRowfil & " AND Khoa_hoc=" & cmbKhoa_hoc.ComboBox.SelectedValue.ToString
        End If
        If cmbID_nganh.ComboBox.SelectedValue > 0 Then
            strRowfil = strRowfil & " AND ID_nganh=" & cmbID_nganh.ComboBox.SelectedValue.ToString
        End If
        If cmbID_chuyen_nganh.ComboBox.SelectedValue > 0 Then
            strRowfil = strRowfil & " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh.ComboBox.SelectedValue.ToString
            mID_chuyen_nganh = cmbID_chuyen_nganh.ComboBox.SelectedValue
        Else
            mID_chuyen_nganh = -1
        End If
        mdvLop.RowFilter = strRowfil
        RaiseEvent ToolBarSelected_()
    End Sub

    Private Sub ESSToolBar_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Only Delete is acted on, and the whole toolbar is handed to HandleCombo_Delkey; other
        ' keys pass through untouched.
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

End Class
