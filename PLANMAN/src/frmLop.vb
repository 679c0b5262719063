' Holds a Windows form for adding or editing an ESSLop record. Load fills the lookup combos first,
' then copies a passed-in object into the controls when there is one. Save validates the inputs
' and builds a fresh ESSLop from the controls. It then either updates the passed object's record
' by its ID_lop or inserts a new one after a name check. The Loader flag keeps the two
' combo-change handlers idle until loading has reached them, so the order of steps in Load and
' Fill_Data decides which cascades run.
Imports ESS
Imports ESS.Bussines
Imports ESS.Utility

Public Class frmLop
    ''' <summary>
    ''' Stays False while Fill_Combo runs, so filling the combos does not trigger the start-year or
    ''' ngành handlers; Load sets it True before Fill_Data when editing.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' Nothing means add mode; when set, Save updates using its ID_lop instead of inserting.
    ''' </summary>
    Dim mLop As ESS.Objects.ESSLop = Nothing
    ''' <summary>
    ''' Starts as "0" and each insert appends a comma and Insert_Lop's return value, so two inserts
    ''' returning 15 and 16 leave "0,15,16" for the caller to read after the form closes.
    ''' </summary>
    Public mID_lop As String = "0"

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Edit mode: the passed object itself is kept in mLop, and Load later fills the controls from
    ''' it.
    ''' </summary>
    Public Sub New(ByVal obj As Objects.ESSLop)
        MyBase.New()
        mLop = New Objects.ESSLop
        mLop = obj
        InitializeComponent()
    End Sub
#Region "FORM EVENTS"

    '***************************************************************************
    'Description:   Form load event
    'Arguments:     None
    'Return Value:  None
    '***************************************************************************
    Private Sub frmLop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must run before Fill_Data, because setting SelectedValue only selects something once the
        ' combo's items are loaded.
        Call Fill_Combo()
        If mLop IsNot Nothing Then
            Loader = True
            Call Fill_Data()
        End If
        '-----------------------------------------------------------
        mdlCommon.SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)

        Loader = True
    End Sub

    '***************************************************************************
    'Description:   Paint form event
    'Arguments:     sender-object -- e-PaintEventArgs
    'Return Value:  None
    '***************************************************************************
    Private Sub frmLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Set background color for client area
        Dim brBrush As Brush
        ' The gradient runs at 90 degrees from gBgColor1 to gBgColor2 across the whole form; a new
        ' brush is made on every paint, so it is disposed right after use.
        brBrush = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), _
            gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(brBrush, 0, 0, Me.Width, Me.Height)
        brBrush.Dispose()
    End Sub

#End Region
#Region "TEXTBOX EVENTS"

    '***************************************************************************
    'Description:   Private Sub KeyPress Event
    'Arguments:     None
    'Return Value:  None
    'Created:       02/01/2006 4:35 PM
    'Modifed:       02/01/2006 4:35 PM
    '***************************************************************************
    Private Sub txtKhoa_hoc_KeyPress(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txtKhoa_hoc.KeyPress, txtSo_SV.KeyPress
        ' Setting Handled to True drops the keystroke, so HandleNumberKey decides which characters
        ' both txtKhoa_hoc and txtSo_SV accept.
        e.Handled = HandleNumberKey(e.KeyChar, "")
    End Sub

#End Region
#Region "COMMAND EVENTS"

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Nothing is written unless every check passes.
            If CheckInputData() = False Then Exit Sub
            Dim lBll As New Lop_BLL
            Dim obj As New Objects.ESSLop

            obj.ID_he = cmbID_he.SelectedValue
            obj.ID_khoa = cmbID_khoa.SelectedValue
            obj.ID_co_so = cmbID_co_so.SelectedValue
            obj.Khoa_hoc = txtKhoa_hoc.Text

            ' When the box is empty, So_sv keeps the new object's default value.
            If txtSo_SV.Text <> "" Then obj.So_sv = txtSo_SV.Text
            obj.ID_nganh = cmbID_nganh.SelectedValue
            obj.ID_chuyen_nganh = cmbID_chuyen_nganh.SelectedValue
            ' Stores start and end year as one string, e.g. 2020 and 2024 become "2020-2024";
            ' Fill_Data splits on "-" to restore both combos.
            obj.Nien_khoa = cmbNien_khoa.SelectedValue & "-" & cmbNien_khoa1.SelectedValue

            obj.Ten_lop = txtTen_lop.Text

            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            If mLop IsNot Nothing Then
                ' The new object carries no ID, so the edited record is located by the original
                ' mLop.ID_lop; the duplicate-name check applies only to inserts.
                lBll.Update_Lop(obj, mLop.ID_lop)
                ThongBao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                If lBll.Check_Exits(obj.Ten_lop) = False Then
                    Me.mID_lop &= "," & lBll.Insert_Lop(obj)
                    ' After an insert the current user is reloaded by name and gobjUser is
                    ' replaced only when the lookup returns at least one user.
                    Dim objUser As New Users_Bussines(13, gobjUser.UserName)
                    If objUser.Count > 0 Then gobjUser = objUser.Users(0)
                    '=============================================
                    txtKhoa_hoc.Text = ""
                    txtTen_lop.Text = ""
                    txtSo_SV.Text = ""
                    cmbID_he.SelectedValue = -1
                    cmbID_khoa.SelectedValue = -1
                    cmbID_nganh.SelectedValue = -1
                    cmbID_chuyen_nganh.SelectedValue = -1
                    ThongBao("Bạn đã thêm thành công một lớp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    ThongBao("Tên lớp đã tồn tại bạn không thể thêm mới !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
            lBll = Nothing
            obj = Nothing

        Catch ex As Exception
            ' Any exception from the business layer is only shown; the form stays open with its
            ' inputs intact.
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
#End Region

    Private Sub cmbNien_khoa_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbNien_khoa.SelectedIndexChanged
        If Loader = False Then Exit Sub
        ' Keeps the end year four entries after the start, e.g. start index 3 gives end index 7;
        ' the end list must hold at least four more entries than the start index.
        cmbNien_khoa1.SelectedIndex = cmbNien_khoa.SelectedIndex + 4
    End Sub

    Private Sub Fill_Data()
        Try
            txtKhoa_hoc.Text = mLop.Khoa_hoc
            cmbID_he.SelectedValue = mLop.ID_he
            cmbID_khoa.SelectedValue = mLop.ID_khoa
            cmbID_nganh.SelectedValue = mLop.ID_nganh
            cmbID_co_so.SelectedValue = mLop.ID_co_so
            cmbID_chuyen_nganh.SelectedValue = mLop.ID_chuyen_nganh
            Dim niank As String()
            ' Expects the "start-end" form; with no "-" the niank(1) access throws, the message is
            ' shown and Ten_lop and So_sv are left unfilled.
            niank = mLop.Nien_khoa.Split("-")
            cmbNien_khoa.Text = niank(0).ToString
            cmbNien_khoa1.Text = niank(1).ToString

            txtTen_lop.Text = mLop.Ten_lop
            txtSo_SV.Text = mLop.So_sv
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub Fill_Combo()
        ' Fills every combo except cmbID_chuyen_nganh, which is filled only when a ngành is
        ' selected after Loader becomes True.
        Dim bll As New Bussines.DanhMuc_Bussines()
        Dim dt As New DataTable
        dt = bll.LoadDanhMuc("Select ID_he,Ten_he from dmHe")
        mdlCommon.FillCombo(cmbID_he, dt)
        dt = bll.LoadDanhMuc("Select ID_khoa,Ten_khoa from dmKhoa")
        mdlCommon.FillCombo(cmbID_khoa, dt)
        dt = bll.LoadDanhMuc("Select ID_nganh,Ten_nganh from dmNganh")
        mdlCommon.FillCombo(cmbID_nganh, dt)
        mdlCommon.Add_Nam(cmbNien_khoa)
        mdlCommon.Add_Nam_NienKhoa(cmbNien_khoa1)
        ' With no start year selected the index is -1, so the end combo starts at index 3.
        cmbNien_khoa1.SelectedIndex = cmbNien_khoa.SelectedIndex + 4
        Dim dtnso As DataTable = bll.LoadDanhMuc("SELECT ID_co_so,Ten_co_so FROM dmCoSoDaoTao ORDER BY Ten_co_so")
        mdlCommon.FillCombo(cmbID_co_so, dtnso)
    End Sub

    'Description:   Check input data
    'Arguments:     None
    'Return Value:  None
    'Created:       02/01/2006
    'Modifed:       02/01/2006
    '***************************************************************************
    Private Function CheckInputData() As Boolean
        ' Holds the first failing control so it alone gets focus, while every failing control
        ' still gets an error mark.
        Dim objControl As Control = Nothing
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()

        '-----------------------------------------------------------
        ' He dao tao
        If cmbID_he.SelectedValue Is Nothing Then
            ' Each combo check treats both Nothing and a negative value as unselected, so the -1
            ' set after an insert fails here.
            SetErrPro(cmbID_he, ErrorProvider1, "Bạn hãy chọn hệ đào tạo !", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = cmbID_he
        ElseIf cmbID_he.SelectedValue < 0 Then
            SetErrPro(cmbID_he, ErrorProvider1, "Bạn hãy chọn hệ đào tạo !", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = cmbID_he
        End If

        If cmbID_khoa.SelectedValue Is Nothing Then
            SetErrPro(cmbID_khoa, ErrorProvider1, "Bạn hãy chọn khoa !", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = cmbID_khoa
        ElseIf cmbID_khoa.SelectedValue < 0 Then
            SetErrPro(cmbID_khoa, ErrorProvider1, "Bạn hãy chọn khoa !", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = cmbID_khoa
        End If

        If cmbID_nganh.SelectedValue Is Nothing Then
            SetErrPro(cmbID_nganh, ErrorProvider1, "Bạn hãy chọn ngành đào tạo !", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = cmbID_nganh
        ElseIf cmbID_nganh.SelectedValue < 0 Then
            SetErrPro(cmbID_nganh, ErrorProvider1, "Bạn hãy chọn ngành đào tạo !", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = cmbID_nganh
        End If

        If cmbID_chuyen_nganh.SelectedValue Is Nothing Then
            SetErrPro(cmbID_chuyen_nganh, ErrorProvider1, "Bạn hãy chọn chuyên ngành đào tạo !", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = cmbID_chuyen_nganh
        ElseIf cmbID_chuyen_nganh.SelectedValue < 0 Then
            SetErrPro(cmbID_chuyen_nganh, ErrorProvider1, "Bạn hãy chọn chuyên ngành đào tạo !", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = cmbID_chuyen_nganh
        End If

        ' Niên khoa
        If cmbNien_khoa.SelectedValue Is Nothing Then
            SetErrPro(cmbNien_khoa, ErrorProvider1, "Bạn hãy chọn năm đầu niên khóa !", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = cmbNien_khoa
        ElseIf cmbNien_khoa.SelectedValue < 0 Then
            SetErrPro(cmbNien_khoa, ErrorProvider1, "Bạn hãy chọn năm đầu niên khóa !", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = cmbNien_khoa
        End If
        ' Niên khoa
        If cmbNien_khoa1.SelectedValue Is Nothing Then
            SetErrPro(cmbNien_khoa1, ErrorProvider1, "Bạn hãy chọn năm đầu niên khóa !", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = cmbNien_khoa1
        ElseIf cmbNien_khoa1.SelectedValue < 0 Then
            SetErrPro(cmbNien_khoa1, ErrorProvider1, "Bạn hãy chọn năm đầu niên khóa !", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = cmbNien_khoa1
        End If

        If txtTen_lop.Text = "" Then
            ' Only an empty string fails; a name of spaces passes.
            SetErrPro(txtTen_lop, ErrorProvider1, "Bạn hãy nhập tên lớp !", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = txtTen_lop
        End If

        '-----------------------------------------------------------
        ' Khoa hoc
        If txtKhoa_hoc.Text = "" Then
            SetErrPro(txtKhoa_hoc, ErrorProvider1, "Bạn hãy nhập khóa học !", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = txtKhoa_hoc
        ElseIf Not IsNumeric(txtKhoa_hoc.Text.Trim) Then
            ' Khoa_hoc must be numeric after trimming, e.g. " 45 " passes but "K45" fails;
            ' txtSo_SV is not checked at all.
            SetErrPro(txtKhoa_hoc, ErrorProvider1, "Bạn hãy nhập khóa học dạng số !", ErrorIconAlignment.MiddleLeft)
            If objControl Is Nothing Then objControl = txtKhoa_hoc
        End If

        If objControl Is Nothing Then
            Return True
        Else
            ' Reached when at least one check failed: one beep and one message, then focus moves
            ' to the first failing control.
            Beep()
            ThongBao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", _
                MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            objControl.Focus()
            Return False
        End If
    End Function

    Private Sub cmbID_nganh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_nganh.SelectedIndexChanged
        Try
            ' Skips the reload while Fill_Combo is populating cmbID_nganh during load.
            If Loader Then
                Dim bll As New Bussines.DanhMuc_Bussines
                Dim dt As New DataTable
                ' Reloads the chuyên ngành list with only the rows whose ID_nganh is the selected
                ' ngành. On an error the list is emptied and the message is shown.
                dt = bll.DanhMuc_Load("dmChuyenNganh", "ID_chuyen_nganh", "Chuyen_nganh", "ID_nganh", cmbID_nganh.SelectedValue)
                mdlCommon.FillCombo(cmbID_chuyen_nganh, dt)
            End If
        Catch ex As Exception
            cmbID_chuyen_nganh.DataSource = Nothing
            cmbID_chuyen_nganh.Items.Clear()
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
