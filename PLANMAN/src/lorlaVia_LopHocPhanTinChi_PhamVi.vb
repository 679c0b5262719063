' Lets the user pick a training system, faculty, cohort, major and specialization as the
' registration scope of a credit subject, and saves that scope through a MonTinChi_Bussines
' object. Callers open it through one of the ShowDialog overloads, which store fields before
' MyBase.ShowDialog raises Load. Load fills the training-system combo, applies any preset system,
' reads system parameters and then turns on cascading through Loader. In edit mode it preselects
' the scope from the first row of mdtPhamVi. Each SelectedIndexChanged handler refills the next
' combo from a clsLop lookup table, filtered by every selection above it.
Imports ESS.Objects
Imports ESS.Bussines
Public Class lorlaVia_LopHocPhanTinChi_PhamVi

    ''' <summary>
    ''' Decides whether Load preselects the scope from mdtPhamVi and shows the save button.
    ''' </summary>
    Dim mEdit As Boolean = False
    Dim mdtPhamVi As DataTable
    Dim mdtMonTCInfor As DataTable
    ''' <summary>
    ''' Sent twice on save: as the object's ID_mon_tc and as the second argument of
    ''' CapNhat_ESSPhamViDangKy.
    ''' </summary>
    Dim mID_mon_tc As Integer = 0
    Dim mclsMonTC As MonTinChi_Bussines
    Dim mID_mon As Integer = 0
    Dim mSo_hoc_trinh As Integer = 0
    Dim mLy_thuyet As Integer = 0
    Dim mThuc_hanh As Integer = 0
    Dim mHe_so As Integer = 0
    ''' <summary>
    ''' Filled together with the two fields below by DocThamSoHeThong during Load.
    ''' </summary>
    Dim mSo_tien_tin_chi As Integer = 0
    Dim mSo_sv_min As Integer = 0
    Dim mSo_sv_max As Integer = 0
    Dim mTen_lop_tc As String = ""
    Dim mID_he As Integer = 0

    ''' <summary>
    ''' Leaves mEdit False and mID_he at 0, so Load neither locks the training system nor preselects
    ''' a scope.
    ''' </summary>
    Public Sub ShowDialog(ByVal clsMonTC As MonTinChi_Bussines)
        mclsMonTC = clsMonTC
        MyBase.ShowDialog()
    End Sub
    ''' <summary>
    ''' Fills only the training-system combo; the lower combos are filled later by the cascade. An
    ''' error becomes a message box instead of stopping Load.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Dim dtbl As New DataTable
            dtbl = clsLop.He_dao_tao()
            FillCombo(Me.cmbID_he, dtbl)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the three named parameters through a new ThamSoHeThong_Bussines. Load calls this
    ''' before Loader is set.
    ''' </summary>
    Private Sub DocThamSoHeThong()
        Dim clsTSHT As New ThamSoHeThong_Bussines
        mSo_sv_min = clsTSHT.Doc_tham_so("So_sv_min")
        mSo_sv_max = clsTSHT.Doc_tham_so("So_sv_max")
        mSo_tien_tin_chi = clsTSHT.Doc_tham_so("So_tien_tin_chi")
    End Sub
    ''' <summary>
    ''' A SelectedValue of 0 counts as no training system chosen. The method then shows the message,
    ''' focuses the combo and returns False.
    ''' </summary>
    Private Function CheckValidate() As Boolean
        If Me.cmbID_he.SelectedValue = 0 Then
            Thongbao("Bạn phải chọn hệ đào tạo", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Me.cmbID_he.Focus()
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Only this overload and the next set mEdit; in edit mode the next takes the subject's ID from
    ''' its row. Edit mode reads mdtPhamVi.Rows during Load, so dtPhamVi must not be Nothing when
    ''' Edit is True.
    ''' </summary>
    Public Sub ShowDialog(ByVal ID_mon_tc As Integer, ByVal Edit As Boolean, ByVal clsMonTC As MonTinChi_Bussines, ByVal dtPhamVi As DataTable)
        mEdit = Edit
        mID_mon_tc = ID_mon_tc
        mclsMonTC = clsMonTC
        mdtPhamVi = dtPhamVi
        MyBase.ShowDialog()
    End Sub
    ''' <summary>
    ''' dtMonTCInfor is read only when Edit is True, so it may be Nothing for a new scope. An edit
    ''' table with no rows leaves mID_mon_tc unchanged.
    ''' </summary>
    Public Sub ShowDialog(ByVal dtMonTCInfor As DataTable, ByVal Edit As Boolean, ByVal clsMonTC As MonTinChi_Bussines, ByVal dtPhamVi As DataTable)
        mEdit = Edit
        mdtMonTCInfor = dtMonTCInfor
        If Edit AndAlso dtMonTCInfor.Rows.Count > 0 Then mID_mon_tc = dtMonTCInfor.Rows(0).Item("ID_mon_tc")
        mclsMonTC = clsMonTC
        mdtPhamVi = dtPhamVi
        MyBase.ShowDialog()
    End Sub
    ''' <summary>
    ''' Of the optional filters, only ID_he is stored. A nonzero value is preselected and locked in
    ''' Load.
    ''' </summary>
    Public Sub ShowDialog(ByVal clsMonTC As MonTinChi_Bussines, ByVal ID_mon As Integer, ByVal So_hoc_trinh As Integer, Optional ByVal ID_he As Integer = 0, Optional ByVal ID_khoa As Integer = 0, Optional ByVal khoa_hoc As Integer = 0, Optional ByVal ID_nganh As Integer = 0, Optional ByVal id_chuyen_nganh As Integer = 0)
        mclsMonTC = clsMonTC
        mID_mon = ID_mon
        mSo_hoc_trinh = So_hoc_trinh
        mID_he = ID_he
        MyBase.ShowDialog()
    End Sub
    ''' <summary>
    ''' Builds its own MonTinChi_Bussines for Ky_dang_ky instead of taking one from the caller.
    ''' mEdit stays False.
    ''' </summary>
    Public Sub ShowDialog(ByVal dtMonTCInfor As DataTable, ByVal Id_he As Integer, ByVal Ky_dang_ky As Integer)
        mdtMonTCInfor = dtMonTCInfor
        mclsMonTC = New MonTinChi_Bussines(Ky_dang_ky)
        mID_he = Id_he
        MyBase.ShowDialog()
    End Sub
    ''' <summary>
    ''' Until Load sets this, the training-system and faculty handlers exit early. Filling cmbID_he
    ''' therefore does not cascade; a preset mID_he is cascaded by Load once this is set. The cohort and major handlers do not check
    ''' it.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' Created when the form is constructed, before Load runs. It supplies every lookup table the
    ''' combos use.
    ''' </summary>
    Dim clsLop As New Lop_BLL(gobjUser.dsID_lop, 0, 1, -1)
    Private Sub lorlaVia_LopTinChiNew_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadComboBox()
        If Not IsNothing(mclsMonTC) Then
            If mID_he <> 0 Then
                ' The change event this raises is ignored because Loader is still False. The call
                ' below replays it once cascading is on.
                Me.cmbID_he.SelectedValue = mID_he
                Me.cmbID_he.Enabled = False
            End If
        End If
        DocThamSoHeThong()
        Loader = True
        ' Calls the handler directly so the faculty list is filtered by the preset system.
        If mID_he <> 0 Then cmbID_he_SelectedIndexChanged(Me.cmbID_he, System.EventArgs.Empty)
        If mEdit Then
            ' Values are set from top to bottom because each assignment's change handler refills
            ' the next combo first. Setting a lower combo earlier would match its value against a
            ' list filtered by stale parents.
            If mdtPhamVi.Rows.Count > 0 Then
                Me.cmbID_he.SelectedValue = mdtPhamVi.Rows(0).Item("ID_he")
                Me.cmbID_khoa.SelectedValue = mdtPhamVi.Rows(0).Item("ID_khoa")
                Me.cmbKhoa_hoc.SelectedValue = mdtPhamVi.Rows(0).Item("Khoa_hoc")
                Me.cmbID_nganh.SelectedValue = mdtPhamVi.Rows(0).Item("ID_nganh")
                Me.cmbID_chuyen_nganh.SelectedValue = mdtPhamVi.Rows(0).Item("ID_chuyen_nganh")
            End If
            cmdSaveUpdate.Visible = True
        Else
            cmdSaveUpdate.Visible = False
        End If
        ' Runs after visibility is set, so the access-rights rules apply to the button in its
        ' final state.
        Call SetQuyenTruyCap(cmdSaveUpdate, Nothing, Nothing, Nothing)
    End Sub
    Private Sub lorlaVia_LopTinChiNew_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles MyBase.Paint
        ' Angle 90 gives a vertical gradient over the whole client area. The brush is created and
        ' disposed on every paint.
        Dim Brush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(Brush, 0, 0, Me.Width, Me.Height)
        Brush.Dispose()
    End Sub
    Private Sub lorlaVia_LopTinChiNew_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The dialog closes only after a successful update. On an exception the message is shown and
    ''' the dialog stays open so the user can retry.
    ''' </summary>
    Private Sub cmdSaveCapNhat_ESSClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveUpdate.Click
        Try
            Dim obj As New ESSPhamViDangKy
            obj.ID_mon_tc = mID_mon_tc
            obj.ID_he = Me.cmbID_he.SelectedValue
            obj.ID_khoa = Me.cmbID_khoa.SelectedValue
            obj.ID_nganh = Me.cmbID_nganh.SelectedValue
            obj.ID_chuyen_nganh = Me.cmbID_chuyen_nganh.SelectedValue
            obj.Khoa_hoc = Me.cmbKhoa_hoc.SelectedValue
            ' mID_mon_tc is set by the ShowDialog(ID_mon_tc, ...) overload, and from the subject's
            ' row by the edit overload that takes its table. Every other entry point leaves it at 0.
            mclsMonTC.CapNhat_ESSPhamViDangKy(obj, mID_mon_tc)
            Thongbao("Cập nhật thành công thông tin học phần tín chỉ !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Me.Close()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged
        Try
            If Loader = False Then
                Exit Sub
            End If
            ' Filtering a DefaultView narrows the rows shown without removing them from the
            ' underlying table.
            Dim dv As DataView = clsLop.Khoa().DefaultView
            ' Seeding the filter with "1=1" lets every clause start with " and ". For example, a
            ' system of 3 gives "1=1 and ID_he=3", while 0 leaves "1=1" and lists all faculties.
            Dim strfilter As String = "1=1"
            If Me.cmbID_he.SelectedValue > 0 Then
                strfilter += " and ID_he=" & Me.cmbID_he.SelectedValue
            End If
            dv.RowFilter = strfilter

            FillCombo(Me.cmbID_khoa, dv)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbID_khoa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_khoa.SelectedIndexChanged
        Try
            If Loader = False Then
                Exit Sub
            End If
            ' Cohorts are filtered by system and faculty. For example, a system of 2 and a faculty
            ' of 0 give "1=1 and ID_he=2".
            Dim dv As DataView = clsLop.Khoa_hoc1().DefaultView
            Dim strfilter As String = "1=1"
            If Me.cmbID_he.SelectedValue > 0 Then
                strfilter += " and ID_he=" & Me.cmbID_he.SelectedValue
            End If
            If Me.cmbID_khoa.SelectedValue > 0 Then
                strfilter += " and ID_khoa=" & Me.cmbID_khoa.SelectedValue
            End If
            dv.RowFilter = strfilter

            FillCombo(Me.cmbKhoa_hoc, dv)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbKhoa_hoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbKhoa_hoc.SelectedIndexChanged
        Try
            ' Runs even before Loader is set. Any combo whose value is 0 or less adds no clause,
            ' so the majors stay unfiltered at that level.
            Dim dv As DataView = clsLop.Nganh_dao_tao().DefaultView
            Dim strfilter As String = "1=1"
            If Me.cmbID_he.SelectedValue > 0 Then
                strfilter += " and ID_he=" & Me.cmbID_he.SelectedValue
            End If
            If Me.cmbID_khoa.SelectedValue > 0 Then
                strfilter += " and ID_khoa=" & Me.cmbID_khoa.SelectedValue
            End If
            ' For example, system 2, faculty 5 and cohort 0 give "1=1 and ID_he=2 and ID_khoa=5".
            If Me.cmbKhoa_hoc.SelectedValue > 0 Then
                strfilter += " and Khoa_hoc=" & Me.cmbKhoa_hoc.SelectedValue
            End If
            dv.RowFilter = strfilter

            FillCombo(Me.cmbID_nganh, dv)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbID_nganh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_nganh.SelectedIndexChanged
        Try
            ' Specialization is the last level: it is filtered by all four selections above it and
            ' triggers no further refill here.
            Dim dv As DataView = clsLop.Chuyen_nganh_dao_tao().DefaultView
            Dim strfilter As String = "1=1"
            If Me.cmbID_he.SelectedValue > 0 Then
                strfilter += " and ID_he=" & Me.cmbID_he.SelectedValue
            End If
            If Me.cmbID_khoa.SelectedValue > 0 Then
                strfilter += " and ID_khoa=" & Me.cmbID_khoa.SelectedValue
            End If
            If Me.cmbKhoa_hoc.SelectedValue > 0 Then
                strfilter += " and Khoa_hoc=" & Me.cmbKhoa_hoc.SelectedValue
            End If
            If Me.cmbID_nganh.SelectedValue > 0 Then
                strfilter += " and ID_nganh=" & Me.cmbID_nganh.SelectedValue
            End If
            dv.RowFilter = strfilter

            FillCombo(Me.cmbID_chuyen_nganh, dv)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
