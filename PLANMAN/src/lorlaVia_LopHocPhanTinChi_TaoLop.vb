' Drives a dialog that turns a credit subject chosen from a term's subject list into stored
' credit-subject records, and can also edit the name, coefficient and registration scope of an
' existing one. Each ShowDialog overload stores its arguments in the module fields, and the Load
' handler uses them to set up combos, date limits and the add or edit controls. The Loader flag
' and mEdit decide what the selection handlers do: they either requery the subject grid and refill
' the next combo down the training-system, faculty, intake, major and specialisation chain, or
' show the row being edited. Add inserts the subject, one scope row, the theory classes, their
' optional groups and one unscheduled teaching slot per weekly session of each class.
Imports ESS.Objects
Imports ESS.Bussines
Imports ESS.EnumNConst_TC
Public Class lorlaVia_LopHocPhanTinChi_TaoLop
    ''' <summary>
    ''' True only when the dialog was opened through the four-argument edit overload; it turns every
    ''' selection handler into a redisplay of mdtMonTCInfor and swaps the Add button for Save.
    ''' </summary>
    Dim mEdit As Boolean = False
    ''' <summary>
    ''' Registration-scope rows of the subject being edited; only its first row is read, in Load, to
    ''' preselect the five scope combos.
    ''' </summary>
    Dim mdtPhamVi As DataTable
    Dim mdtMonTCInfor As DataTable
    ''' <summary>
    ''' Business object for the registration term: it supplies the allowed date range, the term
    ''' number and every query and insert this form makes, so each ShowDialog overload sets it.
    ''' </summary>
    Dim mclsMonTC As MonTinChi_Bussines
    ''' <summary>
    ''' Subject, credit, theory and practice values of the focused grid row, copied there by the
    ''' grid handlers; cmdAdd_Click writes them into the new records, and mID_mon of 0 fails
    ''' validation.
    ''' </summary>
    Dim mID_mon As Integer = 0
    Dim mSo_hoc_trinh As Double = 0
    Dim mLy_thuyet As Integer = 0
    Dim mThuc_hanh As Integer = 0
    Dim mHe_so As Integer = 0
    Dim mSo_tien_tin_chi As Integer = 0
    Dim mSo_sv_min As Integer = 0
    Dim mSo_sv_max As Integer = 0
    Dim mTen_lop_tc As String = ""
    Dim mID_he As Integer = 0
    Dim mID_khoa As Integer = 0
    Dim mKhoa_hoc As Integer = 0
    Dim mID_nganh As Integer = 0
    Dim mID_chuyen_nganh As Integer = 0
    ''' <summary>
    ''' Set only by the overload that receives a subject id; with a nonzero system, subject and
    ''' credit count it narrows every grid reload to that one subject.
    ''' </summary>
    Dim mLoc_mon As Boolean = False
    ''' <summary>
    ''' Guards the selection handlers. It stays False while Load fills and presets the combos, so
    ''' those changes do not query the grid, and handlers that refill a dependent combo clear it for
    ''' the refill so the dependent combo's own handler does nothing.
    ''' </summary>
    Dim Loader As Boolean = False
    Dim clsLop As New Lop_BLL
    ''' <summary>
    ''' Add mode with no preset subject or scope; the grid stays empty until a knowledge, term or
    ''' elective filter changes.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal clsMonTC As MonTinChi_Bussines)
        mclsMonTC = clsMonTC
        MyBase.ShowDialog()
    End Sub
    ''' <summary>
    ''' Fills every lookup combo. The shift table is loaded a second time so each of the two shift
    ''' combos gets its own table; both then start on their second entry. Any exception is only
    ''' shown, so Load goes on with whatever combos were already filled.
    ''' </summary>
    Private Sub LoadComboBox()
        Dim dtAll As DataTable
        Try
            Dim dm As New DanhMuc_Bussines
            Dim dt As New DataTable
            dt = clsLop.He_dao_tao()
            FillCombo(cmbID_he, dt)
            dt = clsLop.Khoa()
            FillCombo(cmbID_khoa, dt)
            dt = Khoa_hocs()
            FillCombo(cmbKhoa_hoc, dt)
            dt = clsLop.Nganh_dao_tao()
            FillCombo(cmbID_nganh, dt)
            dt = clsLop.Chuyen_nganh_dao_tao
            FillCombo(cmbID_chuyen_nganh, dt)
            dtAll = dm.DanhMuc_Load("PLAN_ChuongTrinhDaoTaoKienThuc", "ID_kien_thuc", "Ten_kien_thuc")
            FillCombo(cmbKien_thuc, dtAll)
            dtAll = dm.DanhMuc_Load("dmCaHoc", "Ca", "Ten_ca")
            FillCombo(cmbCa_hoc, dtAll)
            cmbCa_hoc.SelectedIndex = 1
            dtAll = dm.DanhMuc_Load("dmCaHoc", "Ca", "Ten_ca")
            FillCombo(cmbCa_hoc1, dtAll)
            cmbCa_hoc1.SelectedIndex = 1
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub DocThamSoHeThong()
        Dim clsTS As New ThamSoHeThong_Bussines
        ' Read once per form load. The student limits are the defaults copied into the student
        ' limit boxes whenever a course row gets focus, and the fee of one credit is stored with
        ' each new credit subject. A non-numeric parameter throws here, during Load.
        mSo_sv_min = CInt(clsTS.Doc_tham_so("So_sv_min"))
        mSo_sv_max = CInt(clsTS.Doc_tham_so("So_sv_max"))
        mSo_tien_tin_chi = CInt(clsTS.Doc_tham_so("So_tien_tin_chi"))
    End Sub
    ''' <summary>
    ''' Checks the inputs in a fixed order and stops at the first failure, showing its message,
    ''' focusing that control and returning False. An empty coefficient is also reset to 1 before
    ''' returning. Each of the four date pickers must lie within the term's range; Load sets only
    ''' the lower bound on the start pickers and only the upper bound on the end pickers, so the
    ''' rest is enforced here.
    ''' </summary>
    Private Function CheckValidate() As Boolean
        If mID_mon = 0 Then
            Thongbao("Bạn phải chọn học phần cần tạo lớp tín chỉ!")
            grvHocPhanTC.Focus()
            Return False
        ElseIf txtTen_lop_tin_chi.Text = "" Then
            Thongbao("Bạn phải nhập tên lớp tín chỉ!")
            txtTen_lop_tin_chi.Focus()
            Return False
        ElseIf txtSo_sv_min.Text = "" Then
            Thongbao("Bạn phải nhập số sinh viên tối thiểu!")
            txtSo_sv_min.Focus()
            Return False
        ElseIf txtSo_sv_max.Text = "" Then
            Thongbao("Bạn phải nhập số sinh viên tối đa!")
            txtSo_sv_max.Focus()
            Return False
        ElseIf txtHe_so.Text = "" Then
            Thongbao("Bạn phải nhập hệ số Học phần!")
            txtHe_so.Text = 1
            txtHe_so.Focus()
            Return False
        ElseIf Not IsNumeric(txtHe_so.Text) Then
            Thongbao("Bạn phải nhập hệ số Học phần phải là số!")
            txtHe_so.Focus()
            Return False
        ElseIf CDbl(txtHe_so.Text) <= 0 Then
            Thongbao("Bạn phải nhập hệ số Học phần phải lớn hơn 0!")
            txtHe_so.Focus()
            Return False
        ElseIf txtSo_lop_tc.Text = "" Then
            Thongbao("Bạn phải nhập số lớp học lý thuyết!")
            txtSo_lop_tc.Focus()
            Return False
        ElseIf txtSo_tiet_ca.Text = "" Then
            Thongbao("Bạn phải nhập số tiết học / ca!")
            txtSo_tiet_ca.Focus()
            Return False
        ElseIf Not IsNumeric(txtSo_tiet_ca.Text.Trim) Then
            Thongbao("Bạn phải nhập số tiết/ca học phải là số!")
            txtSo_tiet_ca.Focus()
            Return False
        ElseIf txtSo_ca_tuan.Text = "" Then
            Thongbao("Bạn phải nhập số ca học / tuần!")
            txtSo_ca_tuan.Focus()
            Return False
        ElseIf Not IsNumeric(txtSo_ca_tuan.Text.Trim) Then
            Thongbao("Bạn phải nhập số ca học phải là số!")
            txtSo_ca_tuan.Focus()
            Return False
        ElseIf cmbID_he.SelectedValue = 0 Then
            Thongbao("Bạn phải chọn hệ đào tạo")
            cmbID_he.Focus()
            Return False
        ElseIf dtpTu_ngay.Value < mclsMonTC.Tu_ngay Or dtpTu_ngay.Value > mclsMonTC.Den_ngay Then
            Thongbao("Bạn phải nhập ngày bắt đầu trong phạm vi của đợt học")
            dtpTu_ngay.Focus()
            Return False
        ElseIf dtpDen_ngay.Value < mclsMonTC.Tu_ngay Or dtpDen_ngay.Value > mclsMonTC.Den_ngay Then
            Thongbao("Bạn phải nhập ngày kết thúc trong phạm vi của đợt học")
            dtpDen_ngay.Focus()
            Return False
        ElseIf dtpTu_ngay1.Value < mclsMonTC.Tu_ngay Or dtpTu_ngay1.Value > mclsMonTC.Den_ngay Then
            Thongbao("Bạn phải nhập ngày bắt đầu trong phạm vi của đợt học")
            dtpTu_ngay1.Focus()
            Return False
        ElseIf dtpDen_ngay1.Value < mclsMonTC.Tu_ngay Or dtpDen_ngay1.Value > mclsMonTC.Den_ngay Then
            Thongbao("Bạn phải nhập ngày kết thúc trong phạm vi của đợt học")
            dtpDen_ngay1.Focus()
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Edit mode: dtMonTCInfor holds the subject row or rows to show, and dtPhamVi holds its saved
    ''' scope.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal dtMonTCInfor As DataTable, ByVal Edit As Boolean, ByVal clsMonTC As MonTinChi_Bussines, ByVal dtPhamVi As DataTable)
        mEdit = Edit
        mdtMonTCInfor = dtMonTCInfor
        mclsMonTC = clsMonTC
        mdtPhamVi = dtPhamVi
        MyBase.ShowDialog()
    End Sub
    ''' <summary>
    ''' Add mode for one known subject. Nonzero scope arguments preselect the combos in Load; a
    ''' nonzero system id also locks the system combo and triggers the first grid load. The integer
    ''' credit count is stored in a Double field.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal clsMonTC As MonTinChi_Bussines, ByVal ID_mon As Integer, ByVal So_hoc_trinh As Integer, Optional ByVal ID_he As Integer = 0, Optional ByVal ID_khoa As Integer = 0, Optional ByVal khoa_hoc As Integer = 0, Optional ByVal ID_nganh As Integer = 0, Optional ByVal id_chuyen_nganh As Integer = 0)
        mclsMonTC = clsMonTC
        mID_mon = ID_mon
        mSo_hoc_trinh = So_hoc_trinh
        mID_he = ID_he
        mID_khoa = ID_khoa
        mKhoa_hoc = khoa_hoc
        mID_nganh = ID_nganh
        mID_chuyen_nganh = id_chuyen_nganh
        mLoc_mon = True
        MyBase.ShowDialog()
    End Sub
    ''' <summary>
    ''' Opens for a registration term given by number, building a new business object for it; a
    ''' nonzero system id is preselected and locked as in the other overload.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal dtMonTCInfor As DataTable, ByVal Id_he As Integer, ByVal Ky_dang_ky As Integer)
        mdtMonTCInfor = dtMonTCInfor
        mclsMonTC = New MonTinChi_Bussines(Ky_dang_ky)
        mID_he = Id_he
        MyBase.ShowDialog()
    End Sub
    ''' <summary>
    ''' Order matters here: the combos are filled and preset while Loader is still False, then the
    ''' system parameters are read, and only then is Loader set. The single direct call to the
    ''' filter handler then loads the grid once for the preset scope.
    ''' </summary>
    Private Sub lorlaVia_LopTinChiNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadComboBox()
        ' Without a business object no date limits or preset scope values are applied.
        If Not IsNothing(mclsMonTC) Then
            dtpTu_ngay.MinDate = mclsMonTC.Tu_ngay
            dtpTu_ngay.Value = mclsMonTC.Tu_ngay
            dtpDen_ngay.MaxDate = mclsMonTC.Den_ngay
            dtpDen_ngay.Value = mclsMonTC.Den_ngay
            dtpTu_ngay1.MinDate = mclsMonTC.Tu_ngay
            dtpTu_ngay1.Value = mclsMonTC.Tu_ngay
            dtpDen_ngay1.MaxDate = mclsMonTC.Den_ngay
            dtpDen_ngay1.Value = mclsMonTC.Den_ngay
            If mID_he <> 0 Then
                cmbID_he.SelectedValue = mID_he
                cmbID_he.Enabled = False
            End If
            If mID_khoa <> 0 Then
                cmbID_khoa.SelectedValue = mID_khoa
            End If
            If mKhoa_hoc <> 0 Then
                cmbKhoa_hoc.SelectedValue = mKhoa_hoc
            End If
            If mID_nganh <> 0 Then
                cmbID_nganh.SelectedValue = mID_nganh
            End If
            If mID_chuyen_nganh <> 0 Then
                cmbID_chuyen_nganh.SelectedValue = mID_chuyen_nganh
            End If
        End If
        DocThamSoHeThong()
        Loader = True

        ' Calls the filter handler directly. Presetting the combos while Loader was False did not
        ' load the grid.
        If mID_he <> 0 Then
            ComboBox_SelectedIndexChanged(sender, e)
        End If
        ' In edit mode Loader is already True, so each scope combo set below fires its handler. In
        ' edit mode those handlers bind mdtMonTCInfor to the grid and copy its first row's name
        ' and coefficient into the text boxes.
        If mEdit Then
            If mdtPhamVi.Rows.Count > 0 Then
                cmbID_he.SelectedValue = mdtPhamVi.Rows(0)("ID_he")
                cmbID_khoa.SelectedValue = mdtPhamVi.Rows(0)("ID_khoa")
                cmbKhoa_hoc.SelectedValue = mdtPhamVi.Rows(0)("Khoa_hoc")
                cmbID_nganh.SelectedValue = mdtPhamVi.Rows(0)("ID_nganh")
                cmbID_chuyen_nganh.SelectedValue = mdtPhamVi.Rows(0)("ID_chuyen_nganh")
            End If
            cmdAdd.Visible = False
            cmbKien_thuc.Enabled = False
            cmbKy_thu.Enabled = False
            txtSo_lop_tc.ReadOnly = False
            txtSo_nhom.ReadOnly = False
            txtSo_tiet_ca.ReadOnly = False
            txtSo_tiet_ca1.ReadOnly = False
            dtpDen_ngay.Enabled = True
            dtpDen_ngay1.Enabled = True
            dtpTu_ngay.Enabled = True
            dtpTu_ngay1.Enabled = True
            cmbCa_hoc.Enabled = True
            cmbCa_hoc1.Enabled = True
            cmdSaveUpdate.Visible = True
            txtSo_sv_max.ReadOnly = False
            txtSo_sv_min.ReadOnly = False
            ' The student limits are cleared because in edit mode the grid handler that would fill
            ' them from the system parameters does nothing.
            txtSo_sv_max.Text = ""
            txtSo_sv_min.Text = ""
        Else
            cmdAdd.Visible = True
            cmdSaveUpdate.Visible = False
        End If
        ' Access rights are applied to the Add button after the mode has set its visibility.
        SetQuyenTruyCap(cmdAdd)
    End Sub

    ''' <summary>
    ''' Fills the whole client area with a vertical gradient (90 degrees) between the two shared
    ''' background colours; the brush is disposed after each paint.
    ''' </summary>
    Private Sub lorlaVia_LopTinChiNew_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim br As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New System.Drawing.Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        br.Dispose()
    End Sub
    Private Sub lorlaVia_LopTinChiNew_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    ''' <summary>
    ''' Reloads the subject grid when the knowledge block, term number or compulsory and elective
    ''' boxes change; the first grid load after Load is also a direct call to this handler. Unlike
    ''' the scope combo handlers, it refills no other combo.
    ''' </summary>
    Private Sub ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbKien_thuc.SelectedIndexChanged, cmbKy_thu.SelectedIndexChanged, chkBat_buoc.CheckedChanged, chkTu_chon.CheckedChanged
        Try
            If Not mEdit Then
                If Loader Then
                    Dim ID_kien_thuc As Integer = CInt(cmbKien_thuc.SelectedValue)
                    ' The term combo's index is shifted so its first entry is term 1; with nothing
                    ' selected the index of -1 gives 0.
                    Dim Ky_thu As Integer = cmbKy_thu.SelectedIndex + 1
                    Dim Bat_buoc As Integer, Tu_chon As Integer
                    ' Both flags stay 0 unless their box is ticked, so an unticked box passes 0
                    ' rather than leaving the field out.
                    If chkBat_buoc.Checked = True Then
                        Bat_buoc = 1
                    End If
                    If chkTu_chon.Checked = True Then
                        Tu_chon = 1
                    End If
                    Dim ID_he As Integer = cmbID_he.SelectedValue
                    Dim ID_khoa As Integer = cmbID_khoa.SelectedValue
                    Dim ID_nganh As Integer = cmbID_nganh.SelectedValue
                    Dim ID_chuyen_nganh As Integer = cmbID_chuyen_nganh.SelectedValue
                    Dim Khoa_hoc As Integer = cmbKhoa_hoc.SelectedValue
                    Dim dtMonHoc As DataTable
                    dtMonHoc = (mclsMonTC.HienThi_ESSDanhSachMonTinChi(ID_kien_thuc, Ky_thu, Bat_buoc, Tu_chon, ID_he, ID_khoa, ID_nganh, ID_chuyen_nganh, Khoa_hoc))
                    ' With a preset subject the view is narrowed to it. For subject 12 with 3
                    ' credits the filter is "ID_mon =12 AND so_hoc_trinh=3", so only that
                    ' subject's rows remain.
                    If mLoc_mon And mID_he <> 0 And mID_mon <> 0 And mSo_hoc_trinh <> 0 Then

                        Dim dv As DataView = dtMonHoc.DefaultView
                        dv.RowFilter = "ID_mon =" & mID_mon & " AND so_hoc_trinh=" & mSo_hoc_trinh
                        grcHocPhanTC.DataSource = dv
                    Else
                        grcHocPhanTC.DataSource = dtMonHoc.DefaultView
                    End If

                End If
            Else
                ' Edit mode shows only the subject passed in, and takes the class name and
                ' coefficient from its first visible row.
                If mdtMonTCInfor.DefaultView.Count > 0 Then
                    grcHocPhanTC.DataSource = mdtMonTCInfor.DefaultView
                    txtTen_lop_tin_chi.Text = mdtMonTCInfor.DefaultView(0)("Ky_hieu_lop_tc").ToString
                    txtHe_so.Text = mdtMonTCInfor.DefaultView(0)("He_so").ToString
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same row-to-field copy as the grid's SelectionChanged handler, and it also moves the end
    ''' date by the number of weeks derived from the theory periods. With 45 theory periods and 3
    ''' credits, 15 weeks push the end 105 days past the start. The move happens only if the new
    ''' date is before the picker's maximum.
    ''' </summary>
    Private Sub grdViewHocPhan_CellClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Not mEdit Then
                If Loader Then
                    Dim So_lop_tc As Integer = 0
                    If grvHocPhanTC.GetFocusedDataRow IsNot Nothing Then
                        mID_mon = grvHocPhanTC.GetFocusedDataRow("ID_mon")
                        mLy_thuyet = grvHocPhanTC.GetFocusedDataRow("Ly_thuyet")
                        mThuc_hanh = grvHocPhanTC.GetFocusedDataRow("Thuc_hanh")
                        mSo_hoc_trinh = grvHocPhanTC.GetFocusedDataRow("So_hoc_trinh")
                        mTen_lop_tc = grvHocPhanTC.GetFocusedDataRow("Ky_hieu")
                        txtHe_so.Text = grvHocPhanTC.GetFocusedDataRow("He_so")
                        txtSo_sv_min.Text = mSo_sv_min
                        txtSo_sv_max.Text = mSo_sv_max
                        txtTen_lop_tin_chi.Text = mTen_lop_tc
                        txtSo_tiet_ca.Text = mSo_hoc_trinh
                        If Not mSo_hoc_trinh = 0 Then
                            ' The Double quotient is rounded into an Integer, half to even, so 45
                            ' / 2 = 22.5 gives 22 weeks.
                            So_lop_tc = mLy_thuyet / mSo_hoc_trinh
                        End If
                        If So_lop_tc > 0 Then
                            Dim abc As Date = dtpTu_ngay.Value.AddDays(So_lop_tc * 7)
                            If abc < dtpDen_ngay.MaxDate Then
                                dtpDen_ngay.Value = abc
                            End If

                        End If


                    Else
                        ' With no focused row the subject fields are zeroed, so CheckValidate
                        ' rejects Add until a row is chosen again.
                        mID_mon = 0
                        mSo_hoc_trinh = 0
                        mLy_thuyet = 0
                        mThuc_hanh = 0
                        mTen_lop_tc = ""
                        txtTen_lop_tin_chi.Text = ""
                    End If
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only after CheckValidate passes. A subject already created in this term with the same
    ''' id and credits needs a Yes to go on, while a class name already used in the term stops the
    ''' add. No exception handler wraps the inserts, so a failure partway leaves the rows already
    ''' inserted in place.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        If CheckValidate() Then
            If mclsMonTC.KiemTra_MonTinChi(mclsMonTC.Ky_dang_ky, mID_mon, mSo_hoc_trinh) Then
                If Thongbao("Học phần này đã tạo rồi, có tạo tiếp không?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Thông báo") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            If Not mclsMonTC.KiemTra_MonTinChi_Ten(mclsMonTC.Ky_dang_ky, txtTen_lop_tin_chi.Text) Then
                ' The subject row is inserted first because its new id links the scope row, every
                ' class and, through the class ids, every teaching slot.
                Dim LopTinChi As New ESSMonTinChi
                Dim ID_mon_tc As Integer = 0
                LopTinChi.Ky_dang_ky = mclsMonTC.Ky_dang_ky
                LopTinChi.Ky_hieu_lop_tc = txtTen_lop_tin_chi.Text
                ' Each new subject stores the fee of one credit as it was read from the system
                ' parameters when the form loaded.
                LopTinChi.So_tien = mSo_tien_tin_chi
                LopTinChi.ID_mon = mID_mon
                LopTinChi.So_hoc_trinh = CDbl(mSo_hoc_trinh)
                LopTinChi.He_so = CDbl(txtHe_so.Text)
                LopTinChi.Ly_thuyet = CDbl(mLy_thuyet)
                LopTinChi.Thuc_hanh = CDbl(mThuc_hanh)
                ID_mon_tc = mclsMonTC.ThemMoi_ESSMonTinChi(LopTinChi)

                Dim clsPhamVi As New ESSPhamViDangKy
                clsPhamVi.ID_mon_tc = ID_mon_tc
                clsPhamVi.ID_he = cmbID_he.SelectedValue
                clsPhamVi.ID_khoa = cmbID_khoa.SelectedValue
                clsPhamVi.ID_nganh = cmbID_nganh.SelectedValue
                clsPhamVi.ID_chuyen_nganh = cmbID_chuyen_nganh.SelectedValue
                clsPhamVi.Khoa_hoc = cmbKhoa_hoc.SelectedValue
                mclsMonTC.ThemMoi_ESSPhamViDangKy(clsPhamVi)
                LopTinChi.dsPhamViDangKy.Add(clsPhamVi)

                Dim clsLopTinChiTL As ESSLopTinChi
                Dim ID_lop_lt As Integer
                Dim clsScheduling As New Scheduling_TC_Bussines

                ' The theory class count text converts implicitly to the loop bound. Each theory
                ' class has ID_lop_lt 0 and a sequence number starting at 1.
                For i As Integer = 1 To txtSo_lop_tc.Text.Trim
                    clsLopTinChiTL = New ESSLopTinChi
                    clsLopTinChiTL.ID_mon_tc = ID_mon_tc
                    clsLopTinChiTL.ID_lop_lt = 0
                    clsLopTinChiTL.STT_lop = i
                    clsLopTinChiTL.So_sv_min = txtSo_sv_min.Text
                    clsLopTinChiTL.So_sv_max = txtSo_sv_max.Text
                    clsLopTinChiTL.Tu_ngay = dtpTu_ngay.Value
                    clsLopTinChiTL.Den_ngay = dtpDen_ngay.Value
                    clsLopTinChiTL.Ca_hoc = cmbCa_hoc.SelectedValue
                    ' Weekly periods are periods per session times sessions per week: 3 × 2 gives
                    ' 6.
                    clsLopTinChiTL.So_tiet_tuan = CInt(txtSo_tiet_ca.Text.Trim) * CInt(txtSo_ca_tuan.Text.Trim)
                    clsLopTinChiTL.Nhom_dang_ky = clsPhamVi.ID_he & "." & clsPhamVi.ID_khoa & "." & clsPhamVi.ID_nganh & "." & clsPhamVi.ID_chuyen_nganh

                    ' The returned id of this theory class is used both by its teaching slots and
                    ' as the parent of its groups.
                    ID_lop_lt = mclsMonTC.ThemMoi_ESSLopTinChi(clsLopTinChiTL)

                    LopTinChi.dsLopTinChi.Add(clsLopTinChiTL)
                    ' Inserts one slot per weekly session. Each slot has no room, no lecturer, day
                    ' -1, period -1 and is marked unscheduled, so only the shift, the period count
                    ' and the date range are fixed at this stage.
                    For x As Integer = 1 To CInt(txtSo_ca_tuan.Text.Trim)
                        ''CỐ ĐỊNH VÀO MỤC GIẢNG DẠY
                        Dim clsSuKienTC As New ESSSu_kien
                        '' LOẠI 0 : MỤC GIẢNG DẠY
                        clsSuKienTC.ID_lop_tc = ID_lop_lt
                        clsSuKienTC.ID_phong = 0
                        clsSuKienTC.ID_cb = 0
                        clsSuKienTC.Ca_hoc = CType(cmbCa_hoc.SelectedValue, eCA_HOC)
                        clsSuKienTC.Thu = CType(-1, eTHU)
                        clsSuKienTC.Tiet = -1
                        clsSuKienTC.So_tiet = txtSo_tiet_ca.Text
                        clsSuKienTC.Loai_tiet = eLOAI_TIET.Muc_giang_day
                        clsSuKienTC.Da_xep_lich = False
                        clsSuKienTC.Tu_ngay = dtpTu_ngay.Value
                        clsSuKienTC.Den_ngay = dtpDen_ngay.Value
                        clsScheduling.SuKiensTinChi_SuKienTaoLop_InsertDB(clsSuKienTC)
                    Next
                    ' Groups are created only when the group count is a positive number; any other
                    ' text skips them without a message.
                    If txtSo_nhom.Text <> "" Then
                        If IsNumeric(txtSo_nhom.Text.Trim) Then
                            If CInt(txtSo_nhom.Text.Trim) > 0 Then
                                ' Every theory class gets the full set of groups, numbered from 1
                                ' again. For example, 2 theory classes with 3 groups each give 6
                                ' group rows, each linked to its parent through ID_lop_lt.
                                For j As Integer = 1 To CInt(txtSo_nhom.Text.Trim)
                                    clsLopTinChiTL = New ESSLopTinChi
                                    clsLopTinChiTL.ID_mon_tc = ID_mon_tc
                                    clsLopTinChiTL.ID_lop_lt = ID_lop_lt
                                    clsLopTinChiTL.STT_lop = j
                                    ' The minimum is split evenly in Double arithmetic, so 30
                                    ' students over 4 groups give 7.5 before the property
                                    ' assignment.
                                    clsLopTinChiTL.So_sv_min = CDbl(txtSo_sv_min.Text) / CDbl(txtSo_nhom.Text)
                                    ' Rounds the per-group maximum up with Math.Ceiling.
                                    ' With 100 students and 3 groups, 33.33 gives 34. With 90
                                    ' students and 3 groups, 30 stays 30.
                                    clsLopTinChiTL.So_sv_max = CInt(Math.Ceiling(CDbl(txtSo_sv_max.Text) / CDbl(txtSo_nhom.Text)))
                                    ' Groups take their dates, shift and periods from the second
                                    ' set of controls, which CheckValidate date-checks but does
                                    ' not test for empty or numeric period fields.
                                    clsLopTinChiTL.Tu_ngay = dtpTu_ngay1.Value
                                    clsLopTinChiTL.Den_ngay = dtpDen_ngay1.Value
                                    clsLopTinChiTL.Ca_hoc = cmbCa_hoc1.SelectedValue
                                    clsLopTinChiTL.So_tiet_tuan = CInt(txtSo_tiet_ca1.Text.Trim) * CInt(txtSo_ca_tuan1.Text.Trim)
                                    clsLopTinChiTL.Nhom_dang_ky = clsPhamVi.ID_he & "." & clsPhamVi.ID_khoa & "." & clsPhamVi.ID_nganh & "." & clsPhamVi.ID_chuyen_nganh
                                    Dim ID_lop_tc As Integer = mclsMonTC.ThemMoi_ESSLopTinChi(clsLopTinChiTL)
                                    LopTinChi.dsLopTinChi.Add(clsLopTinChiTL)
                                    ' As for the theory class, one unscheduled teaching slot is
                                    ' inserted per weekly session of the group, using the group's
                                    ' own shift and dates.
                                    For z As Integer = 1 To CInt(txtSo_ca_tuan1.Text.Trim)
                                        ''CỐ ĐỊNH VÀO MỤC GIẢNG DẠY
                                        Dim clsSuKienTC As New ESSSu_kien
                                        '' LOẠI 0 : MỤC GIẢNG DẠY
                                        clsSuKienTC.ID_lop_tc = ID_lop_tc
                                        clsSuKienTC.ID_phong = 0
                                        clsSuKienTC.ID_cb = 0
                                        clsSuKienTC.Ca_hoc = CType(cmbCa_hoc1.SelectedValue, eCA_HOC)
                                        clsSuKienTC.Thu = CType(-1, eTHU)
                                        clsSuKienTC.Tiet = -1
                                        clsSuKienTC.So_tiet = txtSo_tiet_ca1.Text
                                        clsSuKienTC.Loai_tiet = eLOAI_TIET.Muc_giang_day
                                        clsSuKienTC.Da_xep_lich = False
                                        clsSuKienTC.Tu_ngay = dtpTu_ngay1.Value
                                        clsSuKienTC.Den_ngay = dtpDen_ngay1.Value
                                        clsScheduling.SuKiensTinChi_SuKienTaoLop_InsertDB(clsSuKienTC)
                                    Next

                                Next

                            End If
                        End If
                    End If
                Next

                Thongbao("Đã tạo lớp thành công ")
                ' The credit-class list that opened this form reloads its registration term when Tag is "1".
                Me.Tag = "1"

            Else
                Thongbao("Tên lớp này đã được đặt cho học kỳ này rồi, hãy đặt tên khác")
            End If

        End If


    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Saves an edited subject. The focused grid row gives the subject id, and the name check gets
    ''' that id as well as the term and the new name. The subject's record and its scope are then
    ''' rewritten from the name, coefficient and combo values. An empty grid does nothing, and any
    ''' failure, including no matching subject in the term, is only shown.
    ''' </summary>
    Private Sub cmdSaveCapNhat_ESSClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveUpdate.Click
        Try
            ' The grid's data source is always a DataView here, because every handler binds a
            ' view.
            Dim dv As DataView = grvHocPhanTC.DataSource
            If dv.Count > 0 Then
                Dim ID_mon_tc As Integer = grvHocPhanTC.GetFocusedDataRow("ID_mon_tc")
                If Not mclsMonTC.KiemTra_MonTinChi_TenUpdate(ID_mon_tc, mclsMonTC.Ky_dang_ky, txtTen_lop_tin_chi.Text) Then
                    ' The update writes every column of the subject, so it starts from the subject as
                    ' the term holds it; its period, subject, credits and fee are written back unchanged.
                    Dim LopTinChi As ESSMonTinChi = Enumerable.Range(0, mclsMonTC.Count).Select(Function(i) mclsMonTC.Item(i)).First(Function(m) m.ID_mon_tc = ID_mon_tc)
                    LopTinChi.Ky_hieu_lop_tc = txtTen_lop_tin_chi.Text

                    LopTinChi.He_so = CDbl(txtHe_so.Text)
                    mclsMonTC.CapNhat_ESSMonTinChi(LopTinChi, ID_mon_tc)
                    Dim clsPhamVi As New ESSPhamViDangKy

                    clsPhamVi.ID_mon_tc = ID_mon_tc
                    clsPhamVi.ID_he = cmbID_he.SelectedValue
                    clsPhamVi.ID_khoa = cmbID_khoa.SelectedValue
                    clsPhamVi.ID_nganh = cmbID_nganh.SelectedValue
                    clsPhamVi.ID_chuyen_nganh = cmbID_chuyen_nganh.SelectedValue
                    clsPhamVi.Khoa_hoc = cmbKhoa_hoc.SelectedValue

                    ' The scope is replaced by a new object built from the combos, so a scope
                    ' field changed elsewhere is not kept.
                    mclsMonTC.CapNhat_ESSPhamViDangKy(clsPhamVi, ID_mon_tc)
                    Thongbao("Cập nhật thành công thông tin học phần tín chỉ !")
                Else
                    Thongbao("Tên lớp này đã được đặt cho học kỳ này rồi, hãy đặt tên khác")
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the grid for the new system and then refills the faculty combo filtered to that
    ''' system, or unfiltered when the system text is empty. Loader is False during the refill so
    ''' the faculty handler does not requery, and the catch block sets it back so the form does not
    ''' lock up after an error.
    ''' </summary>
    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged
        Try
            If Not mEdit Then
                If Loader Then
                    Dim ID_kien_thuc As Integer = CInt(cmbKien_thuc.SelectedValue)
                    Dim Ky_thu As Integer = cmbKy_thu.SelectedIndex + 1
                    Dim Bat_buoc As Integer, Tu_chon As Integer
                    If chkBat_buoc.Checked = True Then
                        Bat_buoc = 1
                    End If
                    If chkTu_chon.Checked = True Then
                        Tu_chon = 1
                    End If
                    Dim ID_he As Integer = cmbID_he.SelectedValue
                    Dim ID_khoa As Integer = cmbID_khoa.SelectedValue
                    Dim ID_nganh As Integer = cmbID_nganh.SelectedValue
                    Dim ID_chuyen_nganh As Integer = cmbID_chuyen_nganh.SelectedValue
                    Dim Khoa_hoc As Integer = cmbKhoa_hoc.SelectedValue
                    Dim dtMonHoc As DataTable
                    dtMonHoc = (mclsMonTC.HienThi_ESSDanhSachMonTinChi(ID_kien_thuc, Ky_thu, Bat_buoc, Tu_chon, ID_he, ID_khoa, ID_nganh, ID_chuyen_nganh, Khoa_hoc))
                    If mLoc_mon And mID_he <> 0 And mID_mon <> 0 And mSo_hoc_trinh <> 0 Then
                        Dim dv As DataView = dtMonHoc.DefaultView
                        dv.RowFilter = "ID_mon =" & mID_mon & " AND so_hoc_trinh=" & mSo_hoc_trinh
                        grcHocPhanTC.DataSource = dv
                    Else
                        grcHocPhanTC.DataSource = dtMonHoc.DefaultView
                    End If

                    Loader = False


                    ' The filter is set on the table's default view, and the table itself is what
                    ' FillCombo receives.
                    Dim dv1 As DataView = clsLop.Khoa.DefaultView
                    dv1.RowFilter = IIf(cmbID_he.Text = "", "1=1 ", "ID_he=" & cmbID_he.SelectedValue)
                    FillCombo(cmbID_khoa, dv1.Table)
                    Loader = True
                End If
            Else
                If mdtMonTCInfor.DefaultView.Count > 0 Then
                    grcHocPhanTC.DataSource = mdtMonTCInfor.DefaultView
                    txtTen_lop_tin_chi.Text = mdtMonTCInfor.DefaultView(0)("Ky_hieu_lop_tc").ToString
                    txtHe_so.Text = mdtMonTCInfor.DefaultView(0)("He_so").ToString
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
            Loader = True
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the grid for the new faculty and then refills the intake combo, restricted to the
    ''' selected system only when its id is positive; the faculty itself is not part of this filter.
    ''' </summary>
    Private Sub cmbID_khoa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_khoa.SelectedIndexChanged
        Try
            If Not mEdit Then
                If Loader Then
                    Dim ID_kien_thuc As Integer = CInt(cmbKien_thuc.SelectedValue)
                    Dim Ky_thu As Integer = cmbKy_thu.SelectedIndex + 1
                    Dim Bat_buoc As Integer, Tu_chon As Integer
                    If chkBat_buoc.Checked = True Then
                        Bat_buoc = 1
                    End If
                    If chkTu_chon.Checked = True Then
                        Tu_chon = 1
                    End If
                    Dim ID_he As Integer = cmbID_he.SelectedValue
                    Dim ID_khoa As Integer = cmbID_khoa.SelectedValue
                    Dim ID_nganh As Integer = cmbID_nganh.SelectedValue
                    Dim ID_chuyen_nganh As Integer = cmbID_chuyen_nganh.SelectedValue
                    Dim Khoa_hoc As Integer = cmbKhoa_hoc.SelectedValue
                    Dim dtMonHoc As DataTable
                    dtMonHoc = (mclsMonTC.HienThi_ESSDanhSachMonTinChi(ID_kien_thuc, Ky_thu, Bat_buoc, Tu_chon, ID_he, ID_khoa, ID_nganh, ID_chuyen_nganh, Khoa_hoc))
                    If mLoc_mon And mID_he <> 0 And mID_mon <> 0 And mSo_hoc_trinh <> 0 Then
                        Dim dv As DataView = dtMonHoc.DefaultView
                        dv.RowFilter = "ID_mon =" & mID_mon & " AND so_hoc_trinh=" & mSo_hoc_trinh
                        grcHocPhanTC.DataSource = dv
                    Else
                        grcHocPhanTC.DataSource = dtMonHoc.DefaultView
                    End If

                    Loader = False
                    Dim dv1 As DataView = clsLop.Khoa_hoc_By_He.DefaultView
                    ' Starts from an always-true condition so the system clause can simply be
                    ' appended, giving for example "1=1 and ID_he=3".
                    Dim RowFilter As String = "1=1"
                    If cmbID_he.SelectedValue > 0 Then
                        RowFilter += " and ID_he=" & cmbID_he.SelectedValue
                    End If

                    dv1.RowFilter = RowFilter
                    FillCombo(cmbKhoa_hoc, dv1.Table)
                    Loader = True
                End If
            Else
                If mdtMonTCInfor.DefaultView.Count > 0 Then
                    grcHocPhanTC.DataSource = mdtMonTCInfor.DefaultView
                    txtTen_lop_tin_chi.Text = mdtMonTCInfor.DefaultView(0)("Ky_hieu_lop_tc").ToString
                    txtHe_so.Text = mdtMonTCInfor.DefaultView(0)("He_so").ToString
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
            Loader = True
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the grid and then refills the major combo with the distinct majors of student
    ''' classes matching the chosen system, faculty and intake. Each clause is added only when its
    ''' combo shows text, and every value goes through CInt before it is put into the query.
    ''' </summary>
    Private Sub cmbKhoa_hoc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbKhoa_hoc.SelectedIndexChanged
        Try
            If Not mEdit Then
                If Loader Then
                    Dim ID_kien_thuc As Integer = CInt(cmbKien_thuc.SelectedValue)
                    Dim Ky_thu As Integer = cmbKy_thu.SelectedIndex + 1
                    Dim Bat_buoc As Integer, Tu_chon As Integer
                    If chkBat_buoc.Checked = True Then
                        Bat_buoc = 1
                    End If
                    If chkTu_chon.Checked = True Then
                        Tu_chon = 1
                    End If
                    Dim ID_he As Integer = cmbID_he.SelectedValue
                    Dim ID_khoa As Integer = cmbID_khoa.SelectedValue
                    Dim ID_nganh As Integer = cmbID_nganh.SelectedValue
                    Dim ID_chuyen_nganh As Integer = cmbID_chuyen_nganh.SelectedValue
                    Dim Khoa_hoc As Integer = cmbKhoa_hoc.SelectedValue
                    Dim dtMonHoc As DataTable
                    dtMonHoc = (mclsMonTC.HienThi_ESSDanhSachMonTinChi(ID_kien_thuc, Ky_thu, Bat_buoc, Tu_chon, ID_he, ID_khoa, ID_nganh, ID_chuyen_nganh, Khoa_hoc))
                    If mLoc_mon And mID_he <> 0 And mID_mon <> 0 And mSo_hoc_trinh <> 0 Then
                        Dim dv As DataView = dtMonHoc.DefaultView
                        dv.RowFilter = "ID_mon =" & mID_mon & " AND so_hoc_trinh=" & mSo_hoc_trinh
                        grcHocPhanTC.DataSource = dv
                    Else
                        grcHocPhanTC.DataSource = dtMonHoc.DefaultView
                    End If
                    Loader = False
                    Dim eStrSQl As String = " WHERE 1=1"
                    If cmbID_he.Text <> "" Then
                        eStrSQl &= " AND ID_he=" & CInt(cmbID_he.SelectedValue)
                    End If
                    If cmbID_khoa.Text <> "" Then
                        eStrSQl &= " AND ID_khoa=" & CInt(cmbID_khoa.SelectedValue)
                    End If
                    If cmbKhoa_hoc.Text <> "" Then
                        ' The intake clause uses the combo's displayed text, not its value, so
                        ' that text must be a whole number or CInt throws and the catch shows it.
                        eStrSQl &= " AND Khoa_hoc=" & CInt(cmbKhoa_hoc.Text)
                    End If
                    Dim clsDT As New DanhMuc_Bussines
                    Dim dt As DataTable = clsDT.LoadDanhMuc("SELECT DISTINCT c.ID_Nganh,Ten_nganh FROM STU_LOP a INNER JOIN dmChuyenNganh b ON a.ID_Chuyen_nganh=b.ID_Chuyen_nganh INNER JOIN dmNganh c ON b.ID_nganh=c.ID_nganh " & eStrSQl)
                    mdlCommon.FillCombo(cmbID_nganh, dt)
                    Loader = True
                End If
            Else
                If mdtMonTCInfor.DefaultView.Count > 0 Then
                    grcHocPhanTC.DataSource = mdtMonTCInfor.DefaultView
                    txtTen_lop_tin_chi.Text = mdtMonTCInfor.DefaultView(0)("Ky_hieu_lop_tc").ToString
                    txtHe_so.Text = mdtMonTCInfor.DefaultView(0)("He_so").ToString
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
            Loader = True
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the grid and then refills the specialisation combo, filtered by whichever of system,
    ''' faculty, intake and major are set. The system clause is tested on the combo's text, and the
    ''' other three on whether a value is selected.
    ''' </summary>
    Private Sub cmbID_nganh_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_nganh.SelectedIndexChanged
        Try
            If Not mEdit Then
                If Loader Then
                    Dim ID_kien_thuc As Integer = CInt(cmbKien_thuc.SelectedValue)
                    Dim Ky_thu As Integer = cmbKy_thu.SelectedIndex + 1
                    Dim Bat_buoc As Integer, Tu_chon As Integer
                    If chkBat_buoc.Checked = True Then
                        Bat_buoc = 1
                    End If
                    If chkTu_chon.Checked = True Then
                        Tu_chon = 1
                    End If
                    Dim ID_he As Integer = cmbID_he.SelectedValue
                    Dim ID_khoa As Integer = cmbID_khoa.SelectedValue
                    Dim ID_nganh As Integer = cmbID_nganh.SelectedValue
                    Dim ID_chuyen_nganh As Integer = cmbID_chuyen_nganh.SelectedValue
                    Dim Khoa_hoc As Integer = cmbKhoa_hoc.SelectedValue
                    Dim dtMonHoc As DataTable
                    dtMonHoc = (mclsMonTC.HienThi_ESSDanhSachMonTinChi(ID_kien_thuc, Ky_thu, Bat_buoc, Tu_chon, ID_he, ID_khoa, ID_nganh, ID_chuyen_nganh, Khoa_hoc))
                    If mLoc_mon And mID_he <> 0 And mID_mon <> 0 And mSo_hoc_trinh <> 0 Then

                        Dim dv As DataView = dtMonHoc.DefaultView
                        dv.RowFilter = "ID_mon =" & mID_mon & " AND so_hoc_trinh=" & mSo_hoc_trinh
                        grcHocPhanTC.DataSource = dv
                    Else
                        grcHocPhanTC.DataSource = dtMonHoc.DefaultView
                    End If

                    Loader = False
                    Dim dvAll As DataView = clsLop.Chuyen_nganh_dao_tao.DefaultView
                    dvAll.RowFilter = IIf(cmbID_he.Text = "", "1=1 ", "ID_he=" & cmbID_he.SelectedValue) & _
                    IIf(IsNothing(cmbID_khoa.SelectedValue), "", " AND ID_khoa=" & cmbID_khoa.SelectedValue) & _
                    IIf(IsNothing(cmbKhoa_hoc.SelectedValue), "", " AND Khoa_hoc=" & cmbKhoa_hoc.SelectedValue) & _
                    IIf(IsNothing(cmbID_nganh.SelectedValue), "", " AND ID_nganh=" & cmbID_nganh.SelectedValue)
                    FillCombo(cmbID_chuyen_nganh, dvAll.Table)
                    Loader = True
                End If
            Else
                If mdtMonTCInfor.DefaultView.Count > 0 Then
                    grcHocPhanTC.DataSource = mdtMonTCInfor.DefaultView
                    txtTen_lop_tin_chi.Text = mdtMonTCInfor.DefaultView(0)("Ky_hieu_lop_tc").ToString
                    txtHe_so.Text = mdtMonTCInfor.DefaultView(0)("He_so").ToString
                End If

            End If
        Catch ex As Exception
            Thongbao(ex.Message)
            Loader = True
        End Try
    End Sub


    ''' <summary>
    ''' Copies the focused subject row into the module fields that cmdAdd_Click stores. It also
    ''' resets the class name, coefficient, student limits and periods per session, the last to the
    ''' subject's credit count. With no focused row the fields and the name and period boxes are
    ''' cleared, so validation rejects Add.
    ''' </summary>
    Private Sub grvHocPhanTC_SelectionChanged(ByVal sender As Object, ByVal e As DevExpress.Data.SelectionChangedEventArgs) Handles grvHocPhanTC.SelectionChanged
        Try
            If Not mEdit Then
                If Loader Then
                    Dim So_lop_tc As Integer = 0
                    Dim ngay_0 As Date = Date.MinValue
                    If grvHocPhanTC.GetFocusedDataRow IsNot Nothing Then
                        mID_mon = grvHocPhanTC.GetFocusedDataRow("ID_mon")
                        mLy_thuyet = grvHocPhanTC.GetFocusedDataRow("Ly_thuyet")
                        mThuc_hanh = grvHocPhanTC.GetFocusedDataRow("Thuc_hanh")
                        mSo_hoc_trinh = grvHocPhanTC.GetFocusedDataRow("So_hoc_trinh")
                        mTen_lop_tc = grvHocPhanTC.GetFocusedDataRow("Ky_hieu")
                        txtHe_so.Text = grvHocPhanTC.GetFocusedDataRow("He_so")
                        txtSo_sv_min.Text = mSo_sv_min
                        txtSo_sv_max.Text = mSo_sv_max
                        txtTen_lop_tin_chi.Text = mTen_lop_tc
                        txtSo_tiet_ca.Text = mSo_hoc_trinh
                        If Not mSo_hoc_trinh = 0 Then
                            So_lop_tc = mLy_thuyet / mSo_hoc_trinh
                        End If

                    Else
                        mID_mon = 0
                        mSo_hoc_trinh = 0
                        mLy_thuyet = 0
                        mThuc_hanh = 0
                        mTen_lop_tc = ""
                        txtTen_lop_tin_chi.Text = ""
                        txtSo_tiet_ca.Text = ""
                    End If
                End If

            End If

        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
End Class
