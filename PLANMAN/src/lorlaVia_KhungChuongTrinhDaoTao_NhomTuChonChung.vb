' Lets a user manage shared elective groups for one training programme, whose ID comes in through
' the ShowDialog overload. Load fills two grids with courses outside and inside a group, and fills
' the group combo from the programme's detail rows. Picking a group reloads both grids for that
' group and proposes a group count. Add validates the inputs, then replaces the stored record for
' the selected group by deleting it and inserting a new one. Remove deletes that record. Both then
' re-read the grids through a fresh business object.
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraBars
Imports ESS.Objects
Imports ESS.Bussines
Imports ESS.DBManager
Public Class lorlaVia_KhungChuongTrinhDaoTao_NhomTuChonChung
#Region "Declare"
    ''' <summary>
    ''' Programme ID captured by ShowDialog; every query and save in the form is keyed on it.
    ''' </summary>
    Private mID_dt As Integer
    ''' <summary>
    ''' Stays False until Load finishes, so selection changes raised while the combo is being filled
    ''' run no queries.
    ''' </summary>
    Private flg As Boolean = False
    Dim mcls As ChuongTrinhDaoTaoNhomTuChon_Bussines
#End Region

#Region "Public sub"
    ''' <summary>
    ''' The ID must be stored before the base ShowDialog runs, because Load reads mID_dt to build
    ''' the business object and the queries.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal ID_dt As Integer)
        mID_dt = ID_dt
        MyBase.ShowDialog()
    End Sub
#End Region

#Region "Private sub"
    Private Sub lorlaVia_ChuongTrinhDaoTaoMonChon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '====================================
        '=======Khai bao doi tuong ==========
        '====================================
        mcls = New ChuongTrinhDaoTaoNhomTuChon_Bussines(mID_dt)

        ' At load the group argument is 0, so the grids start from the no-group listing rather
        ' than from a chosen group.
        grcHocPhan.DataSource = mcls.HienThi_ESSChuongTrinhDaoTaoNhomTuChonChung_DanhSachChuaNhom(mID_dt, 0)
        grcHocPhanChon.DataSource = mcls.HienThi_ESSChuongTrinhDaoTaoNhomTuChonChung_DanhSachDaNhom(mID_dt, 0)

        Dim mdm_cls As DanhMuc_Bussines = New DanhMuc_Bussines()
        Dim tbl_DM As DataTable = New DataTable()
        ' Returns each distinct positive group number among elective rows. The column is repeated
        ' under an alias, so the same number feeds both column names passed to FillCombo.
        tbl_DM = mdm_cls.LoadDanhMuc("SELECT distinct Nhom_tu_chon_chung,Nhom_tu_chon_chung  Nhom_tu_chon_chung1 FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt=" + mID_dt.ToString + " AND Nhom_tu_chon_chung >0 AND Tu_chon=1")
        FillCombo(cmbNhom_tu_chon_chung, tbl_DM, "Nhom_tu_chon_chung", "Nhom_tu_chon_chung1")
        flg = True
        SetQuyenTruyCap(Nothing, cmdAdd, Nothing, cmdRemove)
    End Sub
    Private Sub lorlaVia_ChuongTrinhDaoTaoMonChon_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Paints a vertical (90 degree) gradient over the whole client area between the two shared
        ' background colours. The brush is disposed right after use.
        Dim b As Brush = New LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()
    End Sub

    Private Sub cmbNhom_tu_chon_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNhom_tu_chon_chung.SelectedIndexChanged
        Try
            If flg = True Then
                ' CInt on a cleared selection gives 0, which matches the group value used at load.
                Dim mtb_hoc_phan As System.Data.DataTable = mcls.HienThi_ESSChuongTrinhDaoTaoNhomTuChonChung_DanhSachChuaNhom(mID_dt, CInt(cmbNhom_tu_chon_chung.SelectedValue))
                grcHocPhan.DataSource = mtb_hoc_phan.DefaultView
                Dim mtb_hoc_phan_Chon As System.Data.DataTable = mcls.HienThi_ESSChuongTrinhDaoTaoNhomTuChonChung_DanhSachDaNhom(mID_dt, CInt(cmbNhom_tu_chon_chung.SelectedValue))
                grcHocPhanChon.DataSource = mtb_hoc_phan_Chon.DefaultView
                ' Proposes the larger of the two row counts as the total number of groups, e.g. 3
                ' ungrouped and 5 grouped rows gives 5. The user can still edit it.
                txtSo_nhom_tu_chon_chung.Text = CStr(IIf(mtb_hoc_phan.DefaultView.Count >= mtb_hoc_phan_Chon.DefaultView.Count, mtb_hoc_phan.DefaultView.Count, mtb_hoc_phan_Chon.DefaultView.Count))
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Function CheckData() As Boolean
        Dim m_ctrl As Control = Nothing
        ' Drops error icons from an earlier check before the fields are validated again.
        If Not ErrorProvider1 Is Nothing Then ErrorProvider1.Dispose()

        If cmbNhom_tu_chon_chung.Text.Trim = "" Then
            SetErrPro(cmbNhom_tu_chon_chung, ErrorProvider1, "Bạn hãy chọn nhóm tự chọn chung!", ErrorIconAlignment.MiddleLeft)
            If m_ctrl Is Nothing Then
                m_ctrl = cmbNhom_tu_chon_chung
            End If
        End If
        If txtSo_nhom_tu_chon_dang_ky.Text.Trim = "" Then
            SetErrPro(txtSo_nhom_tu_chon_dang_ky, ErrorProvider1, "Bạn hãy nhập chọn mấy nhóm trong tổng số nhóm tự chọn này !", ErrorIconAlignment.MiddleLeft)
            If m_ctrl Is Nothing Then
                m_ctrl = txtSo_nhom_tu_chon_dang_ky
            End If
        ElseIf IsNumeric(txtSo_nhom_tu_chon_dang_ky.Text.Trim) = False Then
            SetErrPro(txtSo_nhom_tu_chon_dang_ky, ErrorProvider1, "Bạn hãy nhận số nhóm chọn dạng số nguyên !", ErrorIconAlignment.MiddleLeft)
            If m_ctrl Is Nothing Then
                m_ctrl = txtSo_nhom_tu_chon_dang_ky
            End If
        ElseIf IsNumeric(txtSo_nhom_tu_chon_chung.Text.Trim) AndAlso CInt(txtSo_nhom_tu_chon_dang_ky.Text.Trim) > CInt(txtSo_nhom_tu_chon_chung.Text.Trim) Then
            SetErrPro(txtSo_nhom_tu_chon_dang_ky, ErrorProvider1, "Bạn hãy nhập số số nhóm chọn phải <= tổng số số nhóm tự chọn !", ErrorIconAlignment.MiddleLeft)
            If m_ctrl Is Nothing Then
                m_ctrl = txtSo_nhom_tu_chon_dang_ky
            End If
        End If



        ' On success this returns True at once. Otherwise both statements after Else run, and the
        ' lines below return False and focus the first invalid control.
        If m_ctrl Is Nothing Then Return True Else Beep() : Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        CheckData = False
        m_ctrl.Focus()
    End Function

    ''' <summary>
    ''' Shared by both count boxes. When HandleNumberKey returns True the key is swallowed, which
    ''' limits what can be typed.
    ''' </summary>
    Private Sub txtSo_mon_dang_ky_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSo_nhom_tu_chon_dang_ky.KeyPress, txtSo_nhom_tu_chon_chung.KeyPress
        e.Handled = HandleNumberKey(e.KeyChar, "")
    End Sub
    Private Sub mnuPrint_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
    End Sub
    Private Sub BarButtonItem2_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Close()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            If Me.CheckData() = True Then
                Dim m_ESSChuongTrinhDaoTaoNhomTuChon As New ESS.Objects.ESSChuongTrinhDaoTaoNhomTuChonChung()
                m_ESSChuongTrinhDaoTaoNhomTuChon.ID_dt = mID_dt
                m_ESSChuongTrinhDaoTaoNhomTuChon.Nhom_tu_chon_chung = CInt(cmbNhom_tu_chon_chung.SelectedValue)
                m_ESSChuongTrinhDaoTaoNhomTuChon.So_nhom_tu_chon = CInt(txtSo_nhom_tu_chon_chung.Text)
                m_ESSChuongTrinhDaoTaoNhomTuChon.So_nhom_tu_chon_dang_ky = CInt(txtSo_nhom_tu_chon_dang_ky.Text)
                ' Deleting before inserting makes Add act as a replace, so saving a group twice
                ' leaves one record for it.
                mcls.Xoa_ESSNhomTuChonChung(mID_dt, CInt(cmbNhom_tu_chon_chung.SelectedValue))
                mcls.ThemMoi_ESSNhomTuChonChung(m_ESSChuongTrinhDaoTaoNhomTuChon)
                ' The grids are reloaded through a new business object built from the same
                ' programme ID, so they show the state after the save.
                mcls = New ChuongTrinhDaoTaoNhomTuChon_Bussines(mID_dt)
                Dim mtb_hoc_phan As System.Data.DataTable = mcls.HienThi_ESSChuongTrinhDaoTaoNhomTuChonChung_DanhSachChuaNhom(mID_dt, CInt(cmbNhom_tu_chon_chung.SelectedValue))
                grcHocPhan.DataSource = mtb_hoc_phan.DefaultView
                Dim mtb_hoc_phan_Chon As System.Data.DataTable = mcls.HienThi_ESSChuongTrinhDaoTaoNhomTuChonChung_DanhSachDaNhom(mID_dt, CInt(cmbNhom_tu_chon_chung.SelectedValue))

                grcHocPhanChon.DataSource = mtb_hoc_phan_Chon.DefaultView
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        Try
            ' Only the group selection is checked here. The count fields play no part in a delete.
            If cmbNhom_tu_chon_chung.Text.Trim = "" Then
                Thongbao("Hãy chọn nhóm Học phần chọn cần xoá !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim m_ESSChuongTrinhDaoTaoNhomTuChon As New ESS.Objects.ESSChuongTrinhDaoTaoNhomTuChonChung()
            m_ESSChuongTrinhDaoTaoNhomTuChon.ID_dt = mID_dt
            m_ESSChuongTrinhDaoTaoNhomTuChon.Nhom_tu_chon_chung = CInt(cmbNhom_tu_chon_chung.SelectedValue)
            ' Removes the stored record for the selected group; the grids are then refreshed the
            ' same way as after Add.
            mcls.Xoa_ESSNhomTuChonChung(mID_dt, CInt(cmbNhom_tu_chon_chung.SelectedValue))
            mcls = New ChuongTrinhDaoTaoNhomTuChon_Bussines(mID_dt)
            Dim mtb_hoc_phan As System.Data.DataTable = mcls.HienThi_ESSChuongTrinhDaoTaoNhomTuChonChung_DanhSachChuaNhom(mID_dt, CInt(cmbNhom_tu_chon_chung.SelectedValue))
            grcHocPhan.DataSource = mtb_hoc_phan.DefaultView
            Dim mtb_hoc_phan_Chon As System.Data.DataTable = mcls.HienThi_ESSChuongTrinhDaoTaoNhomTuChonChung_DanhSachDaNhom(mID_dt, CInt(cmbNhom_tu_chon_chung.SelectedValue))

            grcHocPhanChon.DataSource = mtb_hoc_phan_Chon.DefaultView

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub

    Private Sub cmbNhom_tu_chon_chung_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbNhom_tu_chon_chung.KeyDown
        ' Delete clears the selection, which raises SelectedIndexChanged and reloads the grids for
        ' group 0. It also empties the combo text, so Add and Remove then refuse to act.
        If e.KeyCode = Keys.Delete Then
            Me.cmbNhom_tu_chon_chung.SelectedIndex = -1
        End If
    End Sub

#End Region
End Class
