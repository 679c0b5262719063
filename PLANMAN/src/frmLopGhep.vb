''' <summary>
''' Edits one merged class (ESS.Objects.LopGhep) handed in by the caller, then saves it through
''' LopGhep_BLL. The ShowDialog overload stores the plan ID, semester, object and add-new flag
''' before opening the window, so Load can use them. Load fills the combos first and then copies the
''' object into the controls, because the SelectedValue assignments only take effect once the lists
''' are filled. When the start week or periods per week change, the end week is chosen
''' automatically. After the dialog closes, the caller reads Save to learn whether the object was
''' stored.
''' </summary>
Public Class frmLopGhep
    ' trạng thái sử dụng form
    Dim mID_KH As Integer = 0
    Dim mHoc_ky As Integer = 0
    Dim mobjLopGhep As New ESS.Objects.LopGhep
    Dim mAdd_new As Boolean = False
    Private mSave As Boolean = False
    ''' <summary>
    ''' False while the form is still loading, so handlers that check it do nothing until the
    ''' controls hold the object's data.
    ''' </summary>
    Dim Loader As Boolean = False

    ''' <summary>
    ''' Passed to the semester plan load and then to the week-list query, so both week combos see
    ''' the same values.
    ''' </summary>
    Dim Tu_tuan As Integer
    Dim Den_tuan As Integer
    ''' <summary>
    ''' If the semester plan load throws, the message is shown and the dialog still opens with
    ''' whatever state was set before the error.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal ID_kh As Integer, Hoc_ky As Integer, Nam_hoc As String, ByVal objLopGhep As ESS.Objects.LopGhep, ByVal Add_new As Boolean)
        Try
            mID_KH = ID_kh
            mHoc_ky = Hoc_ky

            mobjLopGhep = objLopGhep
            mAdd_new = Add_new

            Dim objKeHoachMonCT = New ESS.Bussines.KehoachMonChiTiet_BLL()
            objKeHoachMonCT.Load_PLAN_KeHoachKy(mHoc_ky, Nam_hoc, Tu_tuan, Den_tuan)

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.ShowDialog()

    End Sub
    ''' <summary>
    ''' Each block catches nothing on its own, so the first failing list skips every combo after it.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Dim dtb As New DataTable

            Dim ClsGV As New ESS.Bussines.GiangVien_BLL(True)
            dtb = ClsGV.DanhSachPhanGiaoVien()
            FillCombo(cmbID_cb, dtb, "ID_cb", "Ho_ten")

            Dim clsPhHoc As New ESS.Bussines.PhongHoc_BLL
            ' Rooms are limited to the user's own department here. optBo_mon later reloads this
            ' same combo.
            dtb = clsPhHoc.DanhSachPhanPhongHocLyThuyet(gobjUser.ID_khoa)
            FillCombo(cmbID_phong, dtb, "ID_phong", "Ten_phong")

            Dim Cls As New ESS.Bussines.KeHoachTuan_BLL()
            ' Both week combos list the same weeks in the same order, keyed by ID_kh_tuan. The
            ' end-week auto-pick relies on this, because it maps a start-week index directly onto
            ' the end-week combo.
            dtb = Cls.Load_KeHoachTuanChiTiet_List(mID_KH, mHoc_ky, Tu_tuan, Den_tuan)
            FillCombo(cmbTu_tuan, dtb, "ID_kh_tuan", "Ten_tuan")

            dtb = Cls.Load_KeHoachTuanChiTiet_List(mID_KH, mHoc_ky, Tu_tuan, Den_tuan)
            FillCombo(cmbDen_tuan, dtb, "ID_kh_tuan", "Ten_tuan")

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub Load_LopGhep()
        txtTen_lop_ghep.Text = mobjLopGhep.Ten_lop_ghep
        txtTen_mon.Text = mobjLopGhep.Ten_mon
        ' Ca_hoc is used as a position in cmbCa_hoc's items, not as a value; cmdSave_Click writes
        ' SelectedIndex back the same way.
        cmbCa_hoc.SelectedIndex = mobjLopGhep.Ca_hoc
        txtSo_tiet.Text = mobjLopGhep.So_tiet.ToString
        txtSo_tiet_tuan.Text = mobjLopGhep.So_tiet_tuan.ToString
        txtSo_sv.Text = mobjLopGhep.So_sv.ToString
        cmbID_cb.SelectedValue = mobjLopGhep.ID_cb
        cmbID_phong.SelectedValue = mobjLopGhep.ID_phong
        cmbTu_tuan.SelectedValue = mobjLopGhep.Tu_tuan
        cmbDen_tuan.SelectedValue = mobjLopGhep.Den_tuan

        'grid
        Dim Table As New DataTable()
        Dim Row As DataRow

        Table.Columns.Add("ID_lop", GetType(Integer))
        Table.Columns.Add("Ten_lop", GetType(String))
        Table.Columns.Add("So_sv", GetType(String))

        ' The detail lines are copied into a fresh table, so edits in the grid never reach
        ' mobjLopGhep.
        For i As Integer = 0 To mobjLopGhep.LopGhepChiTiet.Count - 1
            Dim LopGhep As ESS.Objects.LopGhepChiTiet = mobjLopGhep.LopGhepChiTiet.LopGhepChiTiet(i)
            Row = Table.NewRow
            Row("ID_lop") = LopGhep.ID_lop
            Row("Ten_lop") = LopGhep.Ten_lop
            Row("So_sv") = LopGhep.So_sv
            Table.Rows.Add(Row)
        Next
        ' Bound as a DataView so that a RowFilter can later be set on grdViewLop.DataSource.
        grdViewLop.DataSource = Table.DefaultView

    End Sub
    Private Sub frmLopGhep_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
    ''' <summary>
    ''' LoadComboBox must run before Load_LopGhep, or the stored IDs would find no items to select.
    ''' </summary>
    Private Sub frmLopGhep_Load(sender As Object, e As EventArgs) Handles Me.Load
        SetUpDataGridView(grdViewLop)

        LoadComboBox()
        Load_LopGhep()

        Loader = True
    End Sub

    Private Sub frmLopGhep_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim br As Brush = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        br.Dispose()
    End Sub

    ''' <summary>
    ''' Only the count and periods-per-week fields are checked up front. A non-numeric periods value
    ''' fails in CInt, the error is shown, and the form stays open.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Try
            If txtSo_lop_HocPhan.Text.Trim() = "" Then
                mdlMsg.Thongbao("Bạn nhập số lớp học phần tạo ra!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If

            ' IsNumeric accepts decimals, so "2.5" passes here and CInt later rounds it to 2.
            If Not IsNumeric(txtSo_lop_HocPhan.Text.Trim()) Then
                mdlMsg.Thongbao("Bạn nhập số lớp học phần tạo ra dạng số!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If

            If txtSo_tiet_tuan.Text.Trim() = "" Then
                mdlMsg.Thongbao("Bạn nhập số tiết!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If

            Dim ClsLopGhep As New ESS.Bussines.LopGhep_BLL

            mobjLopGhep.Ten_lop_ghep = txtTen_lop_ghep.Text
            mobjLopGhep.Ca_hoc = cmbCa_hoc.SelectedIndex
            mobjLopGhep.So_tiet_tuan = CInt(txtSo_tiet_tuan.Text)
            mobjLopGhep.ID_cb = CStr(cmbID_cb.SelectedValue)
            mobjLopGhep.ID_phong = CInt(cmbID_phong.SelectedValue)
            mobjLopGhep.Tu_tuan = CInt(cmbTu_tuan.SelectedValue)
            mobjLopGhep.Den_tuan = CInt(cmbDen_tuan.SelectedValue)
            mobjLopGhep.So_lop_HocPhan = CInt(txtSo_lop_HocPhan.Text.Trim())

            ' The add-new flag from ShowDialog is passed through unchanged. Save is set only after
            ' this call returns without throwing.
            ClsLopGhep.Luu_LopGhep(mAdd_new, mobjLopGhep)
            mdlMsg.Thongbao("Đã lưu lớp gép thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' Set before Close so the caller sees True once ShowDialog returns.
            Save = True
            Me.Close()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Save = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' The filter "1=1" matches every row, which clears any earlier filter on the grid view.
    ''' </summary>
    Private Sub cmbKhoa_hoc_SelectedIndexChanged(sender As Object, e As EventArgs)
        If Not Loader Then Return

        Dim strFilter As String = "1=1"
        Dim dtv As DataView = CType(grdViewLop.DataSource, DataView)
        dtv.RowFilter = strFilter
    End Sub

    ''' <summary>
    ''' The end week is the start index plus the number of weeks minus one. For example, 45 periods
    ''' at 3 per week gives 45/3-1=14, so start index 2 selects end index 16, or the last item if
    ''' the list is shorter. CInt rounds: 10/3-1≈2.33 gives 2.
    ''' </summary>
    Private Sub cmbTu_tuan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTu_tuan.SelectedIndexChanged
        If txtSo_tiet_tuan.Text <> "" AndAlso IsNumeric(txtSo_tiet_tuan.Text) Then
            If txtSo_tiet.Text <> "" AndAlso IsNumeric(txtSo_tiet.Text) Then
                Dim So_tuan As Integer = 0
                If CDbl(txtSo_tiet_tuan.Text) > 0 Then
                    So_tuan = CInt((CDbl(txtSo_tiet.Text) / CDbl(txtSo_tiet_tuan.Text)) - 1)
                    If So_tuan >= 0 Then
                        If cmbTu_tuan.SelectedIndex + So_tuan < cmbDen_tuan.Items.Count Then
                            cmbDen_tuan.SelectedIndex = cmbTu_tuan.SelectedIndex + So_tuan
                        Else
                            cmbDen_tuan.SelectedIndex = cmbDen_tuan.Items.Count - 1
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Repeats the start-week calculation so that changing periods per week also moves the end
    ''' week. A zero or negative rate leaves the end week unchanged.
    ''' </summary>
    Private Sub txtSo_tiet_tuan_TextChanged(sender As Object, e As EventArgs) Handles txtSo_tiet_tuan.TextChanged
        'so tuan hoc moon de tu dong chon den ngay
        ' so_tuan thuc te rang
        If txtSo_tiet_tuan.Text <> "" AndAlso IsNumeric(txtSo_tiet_tuan.Text) Then
            If txtSo_tiet.Text <> "" AndAlso IsNumeric(txtSo_tiet.Text) Then
                Dim So_tuan As Integer = 0
                If CDbl(txtSo_tiet_tuan.Text) > 0 Then
                    So_tuan = CInt((CDbl(txtSo_tiet.Text) / CDbl(txtSo_tiet_tuan.Text)) - 1)
                    If So_tuan >= 0 Then
                        If cmbTu_tuan.SelectedIndex + So_tuan < cmbDen_tuan.Items.Count Then
                            cmbDen_tuan.SelectedIndex = cmbTu_tuan.SelectedIndex + So_tuan
                        Else
                            cmbDen_tuan.SelectedIndex = cmbDen_tuan.Items.Count - 1
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Caller-visible result: True only after a successful save, False after Close.
    ''' </summary>
    Public Property Save() As Boolean
        Get
            Return mSave
        End Get
        Set(ByVal value As Boolean)
            mSave = value
        End Set
    End Property

    Private Sub optBo_mon_CheckedChanged(sender As Object, e As EventArgs) Handles optBo_mon.CheckedChanged
        Try
            Dim clsPH As New ESS.Bussines.PhongHoc_BLL
            ' Checked shows only the user's department rooms; unchecked passes 0 to the same room
            ' query.
            Dim dtb As DataTable = clsPH.DanhSachPhanPhongHocLyThuyet(CInt(IIf(optBo_mon.Checked, gobjUser.ID_khoa, 0)))
            FillCombo(cmbID_phong, dtb, "ID_phong", "Ten_phong")
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
    End Sub
End Class
