' Builds a lecturer editing dialog in code: it lays out one labelled row per field and fills each
' lookup combo from its table. The caller loads a lecturer with setValueToUI, shows the dialog,
' and reads getValueFromUI only when Thoat is False after it closes. The record id and the
' department are kept in fields so they survive the round trip.
Imports ESSConnect
''' <summary>
''' Edits one lecturer (ESS.Objects.GiangVien) for frmGiaoVienList: setValueToUI fills the fields,
''' getValueFromUI reads them back. Thoat is True when the dialog is left without saving. The department
''' (cmbBoMon, lblBoMon) is hidden unless the caller shows it (when adding); its SelectedValue is ID_bm.
''' </summary>
Public Class frmGiaoVien
    Inherits Form

    Public Thoat As Boolean = True
    Public ReadOnly lblBoMon As New Label With {.Text = "Bộ môn", .AutoSize = True, .Visible = False}
    Public ReadOnly cmbBoMon As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Visible = False}
    Private ReadOnly txtMa_cb As New TextBox, txtHo_ten As New TextBox, txtDien_thoai As New TextBox, txtEmail As New TextBox
    Private ReadOnly dtpNgay_sinh As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .ShowCheckBox = True, .Checked = False}
    Private ReadOnly cmbGioi_tinh As New ComboBox, cmbKhoa As New ComboBox, cmbHoc_ham As New ComboBox, cmbHoc_vi As New ComboBox,
                     cmbChuc_danh As New ComboBox, cmbChuc_vu As New ComboBox
    Private ReadOnly chkActive As New CheckBox With {.Text = "Đang làm việc", .Checked = True}, chkThinh_giang As New CheckBox With {.Text = "Thỉnh giảng"}
    ''' <summary>
    ''' The department from setValueToUI, used when the department combo has no selection.
    ''' </summary>
    Private mID_bo_mon As Integer = 0
    ''' <summary>
    ''' The record id from setValueToUI, passed back unchanged; it stays empty unless setValueToUI
    ''' ran.
    ''' </summary>
    Private mID_cb As String = ""
    ''' <summary>
    ''' Top of the next layout row; Them moves it 30 pixels down for each row, and the buttons are
    ''' placed below the last row.
    ''' </summary>
    Private y As Integer = 12

    Public Sub New()
        Text = "Thông tin giảng viên"
        ClientSize = New Size(420, 480)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        Them("Mã cán bộ", txtMa_cb) : Them("Họ tên", txtHo_ten) : Them("Giới tính", cmbGioi_tinh) : Them("Ngày sinh", dtpNgay_sinh)
        Them("Khoa", cmbKhoa) : Them("Học hàm", cmbHoc_ham) : Them("Học vị", cmbHoc_vi) : Them("Chức danh", cmbChuc_danh)
        Them("Chức vụ", cmbChuc_vu) : Them("Điện thoại", txtDien_thoai) : Them("Email", txtEmail) : Them("", chkActive) : Them("", chkThinh_giang)
        ' The department row is added last and passes its public label, so the caller can show or
        ' hide the label and combo together.
        Them(lblBoMon, cmbBoMon)
        Nap(cmbGioi_tinh, "SELECT id_gioi_tinh, gioi_tinh FROM dmGioiTinh")
        Nap(cmbKhoa, "SELECT ID_khoa, Ten_khoa FROM dmKhoa ORDER BY Ten_khoa")
        Nap(cmbHoc_ham, "SELECT ID_hoc_ham, Ma_hoc_ham FROM dmHocHam")
        Nap(cmbHoc_vi, "SELECT ID_hoc_vi, Hoc_vi FROM dmHocVi")
        Nap(cmbChuc_danh, "SELECT ID_chuc_danh, Chuc_danh FROM dmChucDanh")
        Nap(cmbChuc_vu, "SELECT ID_chuc_vu, Chuc_vu FROM dmChucVu")
        Nap(cmbBoMon, "SELECT ID_bm, Bo_mon FROM dmBoMon ORDER BY Bo_mon")
        ' The buttons are created after every Them call because their top comes from the final y;
        ' the 14 rows put them at 12 + 14×30 + 8 = 440.
        Dim btnLuu As New Button With {.Text = "Lưu", .Location = New Point(240, y + 8)}
        Dim btnThoat As New Button With {.Text = "Thoát", .Location = New Point(325, y + 8), .DialogResult = DialogResult.Cancel}
        Controls.AddRange({btnLuu, btnThoat})
        CancelButton = btnThoat
        AddHandler btnLuu.Click, AddressOf btnLuu_Click
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        ' Reset at each load so a form shown again does not report an earlier save.
        Thoat = True
    End Sub

    Private Sub Them(ByVal caption As Object, ByVal ctl As Control)
        ' A Label caption is used as it is, so its visibility stays under the caller's control;
        ' any other caption becomes a new auto-sized label.
        Dim lbl As Label = If(TypeOf caption Is Label, DirectCast(caption, Label), New Label With {.Text = CStr(caption), .AutoSize = True})
        lbl.Location = New Point(12, y + 3)
        ctl.Location = New Point(120, y)
        ctl.Width = 285
        Controls.AddRange({lbl, ctl})
        y += 30
    End Sub

    Private Shared Sub Nap(ByVal cmb As ComboBox, ByVal sql As String)
        ' DropDownList stops the user typing text that has no SelectedValue.
        cmb.DropDownStyle = ComboBoxStyle.DropDownList
        FillCombo(cmb, sql)
    End Sub

    Private Shared Sub Chon(ByVal cmb As ComboBox, ByVal id As Integer)
        ' An id of zero or below means none and clears the selection instead of looking for a
        ' missing value.
        If id > 0 Then cmb.SelectedValue = id Else cmb.SelectedIndex = -1
    End Sub

    Private Shared Function Gia_tri(ByVal cmb As ComboBox) As Integer
        ' No selection, or a non-numeric value, reads as 0, which the save check treats as not
        ' chosen.
        Return If(IsNumeric(cmb.SelectedValue), CInt(cmb.SelectedValue), 0)
    End Function

    Public Sub setValueToUI(ByVal gv As ESS.Objects.GiangVien)
        mID_cb = gv.ID_cb
        mID_bo_mon = gv.ID_bo_mon
        txtMa_cb.Text = gv.Ma_cb
        txtHo_ten.Text = gv.Ho_ten
        txtDien_thoai.Text = gv.Dien_thoai
        txtEmail.Text = gv.Email
        ' A missing or minimum birth date leaves the picker unchecked, and getValueFromUI turns
        ' that back into Date.MinValue.
        dtpNgay_sinh.Checked = IsDate(gv.Ngay_sinh) AndAlso CDate(gv.Ngay_sinh) > Date.MinValue
        If dtpNgay_sinh.Checked Then dtpNgay_sinh.Value = gv.Ngay_sinh
        Chon(cmbGioi_tinh, gv.ID_gioi_tinh) : Chon(cmbKhoa, gv.ID_khoa) : Chon(cmbHoc_ham, gv.ID_hoc_ham)
        Chon(cmbHoc_vi, gv.ID_hoc_vi) : Chon(cmbChuc_danh, gv.ID_chuc_danh) : Chon(cmbChuc_vu, gv.ID_chuc_vu) : Chon(cmbBoMon, gv.ID_bo_mon)
        chkActive.Checked = gv.Active
        chkThinh_giang.Checked = gv.Thinh_giang
    End Sub

    Public Function getValueFromUI() As ESS.Objects.GiangVien
        ' The department combo wins when it has a selection; otherwise the stored department is
        ' kept. For example, an id absent from the combo's list reads as 0 and mID_bo_mon is
        ' returned.
        Return New ESS.Objects.GiangVien With {.ID_cb = mID_cb, .Ma_cb = txtMa_cb.Text.Trim, .Ho_ten = txtHo_ten.Text.Trim,
            .Dien_thoai = txtDien_thoai.Text.Trim, .Email = txtEmail.Text.Trim, .Ngay_sinh = If(dtpNgay_sinh.Checked, dtpNgay_sinh.Value.Date, Date.MinValue),
            .ID_gioi_tinh = Gia_tri(cmbGioi_tinh), .ID_khoa = Gia_tri(cmbKhoa), .ID_hoc_ham = Gia_tri(cmbHoc_ham), .ID_hoc_vi = Gia_tri(cmbHoc_vi),
            .ID_chuc_danh = Gia_tri(cmbChuc_danh), .ID_chuc_vu = Gia_tri(cmbChuc_vu),
            .ID_bo_mon = If(Gia_tri(cmbBoMon) > 0, Gia_tri(cmbBoMon), mID_bo_mon), .Active = chkActive.Checked, .Thinh_giang = chkThinh_giang.Checked}
    End Function

    Private Sub btnLuu_Click(sender As Object, e As EventArgs)
        If txtMa_cb.Text.Trim = "" OrElse txtHo_ten.Text.Trim = "" Then
            Thongbao("Chưa nhập mã cán bộ hoặc họ tên", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        ' The department is required only while the caller has made the combo visible.
        If cmbBoMon.Visible AndAlso Gia_tri(cmbBoMon) = 0 Then
            Thongbao("Chưa chọn bộ môn", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        ' Thoat False is the caller's signal to read getValueFromUI.
        Thoat = False
        Close()
    End Sub
End Class
