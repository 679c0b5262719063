' Builds the whole room dialog in code. The constructor stacks each caption and control down the
' form through Them, then loads the lookup lists from the database through Nap, with buildings
' filtered by the selected campus. setValueToUI turns the room's stored IDs into list selections
' and copies its fields. getValueFromUI turns every selection back into an ID, using 0 when
' nothing is chosen. btnLuu_Click checks the required fields before setting Thoat.
Imports ESSConnect
''' <summary>
''' Edits one room (ESS.Objects.PhongHoc) for frmPhongHocDanhSach: setValueToUI fills the fields,
''' getValueFromUI reads them back. The caller saves when Thoat is True, so Thoat is set by the Lưu button
''' and stays False when the dialog is closed otherwise. Buildings are those of the chosen campus.
''' </summary>
Public Class frmPhongHoc
    Inherits Form

    Public Thoat As Boolean = False
    Private ReadOnly cmbCo_so As New ComboBox, cmbNha As New ComboBox, cmbTang As New ComboBox, cmbLoai_phong As New ComboBox, cmbHinh_thuc As New ComboBox
    Private ReadOnly txtSo_phong As New TextBox, txtThiet_bi As New TextBox, txtGhi_chu As New TextBox, txtMo_ta As New TextBox
    ''' <summary>
    ''' NumericUpDown keeps its default Minimum of 0, so setValueToUI clamps negative counts with
    ''' Math.Max, and any value above 100000 would throw when assigned.
    ''' </summary>
    Private ReadOnly nuSuc_chua As New NumericUpDown With {.Maximum = 100000}, nuSuc_chua_thi As New NumericUpDown With {.Maximum = 100000}, nuSo_sv As New NumericUpDown With {.Maximum = 100000}
    Private ReadOnly chkKhong_thi As New CheckBox With {.Text = "Không tổ chức thi"}, chkKhong_hoc As New CheckBox With {.Text = "Không xếp lịch học"},
                     chkThuc_tap As New CheckBox With {.Text = "Cơ sở thực hành, thực tập"}, chkNgoai_tinh As New CheckBox With {.Text = "Ngoại tỉnh"}
    ''' <summary>
    ''' Holds the edited room's ID from setValueToUI until getValueFromUI, because no control shows
    ''' it; it stays 0 when setValueToUI is never called.
    ''' </summary>
    Private mID_phong As Integer = 0
    ''' <summary>
    ''' Top of the next free row, which Them advances by 30. After the 16 Them calls it reaches 12 +
    ''' 16 × 30 = 492, so the buttons, created afterwards, sit at 500.
    ''' </summary>
    Private y As Integer = 12

    Public Sub New()
        Text = "Thông tin phòng học"
        ClientSize = New Size(420, 560)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        Them("Cơ sở", cmbCo_so) : Them("Tòa nhà", cmbNha) : Them("Tầng", cmbTang) : Them("Số phòng", txtSo_phong)
        Them("Sức chứa", nuSuc_chua) : Them("Sức chứa thi", nuSuc_chua_thi) : Them("Số sinh viên", nuSo_sv)
        Them("Loại phòng", cmbLoai_phong) : Them("Hình thức thi", cmbHinh_thuc) : Them("Thiết bị", txtThiet_bi) : Them("Ghi chú", txtGhi_chu)
        Them("", chkKhong_thi) : Them("", chkKhong_hoc) : Them("", chkThuc_tap) : Them("Mô tả cơ sở thực tập", txtMo_ta) : Them("", chkNgoai_tinh)
        Nap(cmbCo_so, "SELECT ID_co_so, Ten_co_so FROM dmCoSoDaoTao ORDER BY Ten_co_so")
        Nap(cmbTang, "SELECT ID_TANG, Ten_tang FROM dmTang ORDER BY Ten_tang")
        Nap(cmbLoai_phong, "SELECT ID_loai_phong, Ten_loai_phong FROM dmLoaiPhong")
        Nap(cmbHinh_thuc, "SELECT ID_hinh_thuc, Ten_hinh_thuc FROM dmHinhThucThi")
        NapNha()
        ' SelectionChangeCommitted is raised only by user choices, not by Chon setting
        ' SelectedValue, so setValueToUI has to call NapNha itself.
        AddHandler cmbCo_so.SelectionChangeCommitted, Sub() NapNha()
        Dim btnLuu As New Button With {.Text = "Lưu", .Location = New Point(240, y + 8)}
        ' With DialogResult Cancel this button closes the dialog without touching Thoat.
        Dim btnThoat As New Button With {.Text = "Thoát", .Location = New Point(325, y + 8), .DialogResult = DialogResult.Cancel}
        Controls.AddRange({btnLuu, btnThoat})
        CancelButton = btnThoat
        AddHandler btnLuu.Click, AddressOf btnLuu_Click
    End Sub

    Private Sub Them(ByVal caption As String, ByVal ctl As Control)
        ctl.Location = New Point(150, y)
        ctl.Width = 255
        Controls.AddRange({New Label With {.Text = caption, .AutoSize = True, .Location = New Point(12, y + 3)}, ctl})
        y += 30
    End Sub

    ''' <summary>
    ''' DropDownList stops typed text, so Gia_tri only ever reads a loaded row's value or nothing.
    ''' </summary>
    Private Shared Sub Nap(ByVal cmb As ComboBox, ByVal sql As String, ParamArray p As SqlClient.SqlParameter())
        cmb.DropDownStyle = ComboBoxStyle.DropDownList
        FillCombo(cmb, Connect.SelectTable(sql, p))
    End Sub

    Private Sub NapNha()
        ' With no campus selected, Gia_tri gives 0, so the query asks for buildings of campus 0.
        Nap(cmbNha, "SELECT ID_nha, Ten_nha FROM dmToaNha WHERE ID_co_so = @ID_co_so ORDER BY Ten_nha", New SqlClient.SqlParameter("@ID_co_so", Gia_tri(cmbCo_so)))
    End Sub

    Private Shared Sub Chon(ByVal cmb As ComboBox, ByVal id As Integer)
        ' IDs of 0 or below clear the selection rather than being looked up.
        If id > 0 Then cmb.SelectedValue = id Else cmb.SelectedIndex = -1
    End Sub

    Private Shared Function Gia_tri(ByVal cmb As ComboBox) As Integer
        ' Nothing or any non-numeric value reads as 0, which btnLuu_Click treats as not chosen.
        Return If(IsNumeric(cmb.SelectedValue), CInt(cmb.SelectedValue), 0)
    End Function

    Public Sub setValueToUI(ByVal ph As ESS.Objects.PhongHoc)
        mID_phong = ph.ID_phong
        Chon(cmbCo_so, ph.ID_co_so)
        ' Reloads the buildings for the room's campus before cmbNha is set, so the stored ID_nha
        ' can be matched.
        NapNha()
        Chon(cmbNha, ph.ID_nha) : Chon(cmbTang, ph.ID_tang) : Chon(cmbLoai_phong, ph.ID_loai_phong) : Chon(cmbHinh_thuc, ph.ID_hinh_thuc)
        txtSo_phong.Text = ph.So_phong : txtThiet_bi.Text = ph.Thiet_bi : txtGhi_chu.Text = ph.Ghi_chu : txtMo_ta.Text = ph.Mo_ta_co_so_thuc_tap
        nuSuc_chua.Value = Math.Max(0, ph.Suc_chua) : nuSuc_chua_thi.Value = Math.Max(0, ph.Suc_chua_thi) : nuSo_sv.Value = Math.Max(0, ph.So_sv)
        chkKhong_thi.Checked = ph.Khong_ToChucThi : chkKhong_hoc.Checked = ph.Khong_XepLichHoc
        chkThuc_tap.Checked = ph.isCo_so_thuc_hanh_thuc_tap : chkNgoai_tinh.Checked = ph.isNgoai_tinh
    End Sub

    Public Function getValueFromUI() As ESS.Objects.PhongHoc
        ' Only So_phong is trimmed; the other texts keep their spacing. The counts convert
        ' directly because their DecimalPlaces stay at the default 0.
        Return New ESS.Objects.PhongHoc With {.ID_phong = mID_phong, .ID_co_so = Gia_tri(cmbCo_so), .ID_nha = Gia_tri(cmbNha), .ID_tang = Gia_tri(cmbTang),
            .ID_loai_phong = Gia_tri(cmbLoai_phong), .ID_hinh_thuc = Gia_tri(cmbHinh_thuc), .So_phong = txtSo_phong.Text.Trim, .Thiet_bi = txtThiet_bi.Text,
            .Ghi_chu = txtGhi_chu.Text, .Mo_ta_co_so_thuc_tap = txtMo_ta.Text, .Suc_chua = CInt(nuSuc_chua.Value), .Suc_chua_thi = CInt(nuSuc_chua_thi.Value),
            .So_sv = CInt(nuSo_sv.Value), .Khong_ToChucThi = chkKhong_thi.Checked, .Khong_XepLichHoc = chkKhong_hoc.Checked,
            .isCo_so_thuc_hanh_thuc_tap = chkThuc_tap.Checked, .isNgoai_tinh = chkNgoai_tinh.Checked}
    End Function

    Private Sub btnLuu_Click(sender As Object, e As EventArgs)
        ' Room type and exam form may stay 0; only the room number (after trimming) and the
        ' campus, building and floor are required.
        If txtSo_phong.Text.Trim = "" OrElse Gia_tri(cmbCo_so) = 0 OrElse Gia_tri(cmbNha) = 0 OrElse Gia_tri(cmbTang) = 0 Then
            Thongbao("Chưa nhập đủ cơ sở, tòa nhà, tầng và số phòng", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        ' Only reached after the required fields pass the check above, so a True Thoat always
        ' comes with complete required fields.
        Thoat = True
        Close()
    End Sub
End Class
