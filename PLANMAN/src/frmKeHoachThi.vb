' Collects exam details in a fixed dialog, then on Lưu checks them and writes one detail row and
' one group link for each class listed in the grid. The caller opens it through the ShowDialog
' overload, which stores its three arguments in fields before showing the modal form, and then
' reads Tag, which stays 0 unless the save loop finished. The field y is a layout cursor shared by
' the constructor and Them, so every labelled control must be added before the grid is placed
' below them. Saving checks the date tick, the period count, the group ID, a non-empty grid and
' schedule clashes, in that order, and writes nothing until all of these pass.
Imports ESSConnect
Imports System.Data.SqlClient
''' <summary>
''' Exam details of a subject plan for frmKeHoachThi_MILAREX: date, period pair, duration, periods, exam
''' form, group, number of rooms and students, sitting, and the classes sitting together (grdDanhSachLop,
''' filled by the caller). Lưu, unless a listed class has another exam on that date and period pair, writes
''' them to PLAN_KeHoachMonChiTiet_Thi for each listed class (keyed as the caller reads them back: ID_kh_mon
''' given, ID_lop = the row's ID_kh_mon), links the classes to the exam group in
''' PLAN_KeHoachThi_NhomThi_LopTinChi and sets Tag = 1.
''' </summary>
Public Class frmKeHoachThi
    Inherits Form

    ''' <summary>
    ''' Starts unchecked, so Lưu refuses to save until the user ticks a date.
    ''' </summary>
    Public ReadOnly dtpNgay_thi As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .ShowCheckBox = True, .Checked = False}
    Public ReadOnly cmbCap_tiet As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
    Public ReadOnly cmbNhom_thi_so As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
    Public ReadOnly cmbHinhThuc As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
    Public ReadOnly cmbLan_thi As New ComboBox
    ''' <summary>
    ''' Only txtSo_tiet is validated on save; the other boxes become DBNull through So when they are
    ''' not numeric.
    ''' </summary>
    Public ReadOnly txtThoi_gian As New TextBox, txtSo_tiet As New TextBox With {.Text = "2"}, txtSo_phong_thi As New TextBox, txtSo_sinh_vien As New TextBox
    Public ReadOnly grdDanhSachLop As New DataGridView With {.AllowUserToAddRows = False, .ReadOnly = True, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    ''' <summary>
    ''' mID_nhom_thi of zero or less means "new group"; Lưu replaces it with a fresh ID and keeps
    ''' it, so a retry after a failed save reuses the same number.
    ''' </summary>
    Private mID_kh_mon As Integer, mID_nhom_thi As Integer, mID_bo_mon As Object
    ''' <summary>
    ''' Each Them call adds 30, so after the nine rows y is 12 + 9 × 30 = 282 and the grid gets a
    ''' height of 500 − 282 = 218.
    ''' </summary>
    Private y As Integer = 12

    Public Sub New()
        Text = "Kế hoạch thi"
        ClientSize = New Size(560, 560)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        Tag = 0
        ' Cap_tiet_thi is saved as the SelectedIndex, so "Tiết 1-2" is stored as 0 and "Tiết
        ' 11-12" as 5.
        cmbCap_tiet.Items.AddRange({"Tiết 1-2", "Tiết 3-4", "Tiết 5-6", "Tiết 7-8", "Tiết 9-10", "Tiết 11-12"})
        cmbCap_tiet.SelectedIndex = 0
        ' Nhom_thi_so is saved as the SelectedIndex, so the item shown as "1" is stored as 0.
        For i As Integer = 0 To 9 : cmbNhom_thi_so.Items.Add((i + 1).ToString()) : Next
        cmbNhom_thi_so.SelectedIndex = 0
        cmbLan_thi.Items.AddRange({"1", "2"})
        ' This combo keeps the default editable style, so the user can type any text; So stores
        ' non-numeric text as DBNull.
        cmbLan_thi.Text = "1"
        Them("Ngày thi", dtpNgay_thi) : Them("Cặp tiết", cmbCap_tiet) : Them("Thời gian thi", txtThoi_gian) : Them("Số tiết thi", txtSo_tiet)
        Them("Nhóm thi số", cmbNhom_thi_so) : Them("Hình thức thi", cmbHinhThuc) : Them("Số phòng thi", txtSo_phong_thi)
        Them("Số sinh viên", txtSo_sinh_vien) : Them("Lần thi", cmbLan_thi)
        grdDanhSachLop.Location = New Point(12, y)
        grdDanhSachLop.Size = New Size(536, 500 - y)
        Controls.Add(grdDanhSachLop)
        Dim btnLuu As New Button With {.Text = "Lưu", .Location = New Point(380, 520)}
        Dim btnThoat As New Button With {.Text = "Thoát", .Location = New Point(465, 520), .DialogResult = DialogResult.Cancel}
        Controls.AddRange({btnLuu, btnThoat})
        CancelButton = btnThoat
        AddHandler btnLuu.Click, AddressOf btnLuu_Click
    End Sub

    ''' <summary>
    ''' Places the label at x = 12 and the control at x = 130 on the current row, then moves y down
    ''' one row.
    ''' </summary>
    Private Sub Them(ByVal caption As String, ByVal ctl As Control)
        ctl.Location = New Point(130, y)
        ctl.Width = 250
        Controls.AddRange({New Label With {.Text = caption, .AutoSize = True, .Location = New Point(12, y + 3)}, ctl})
        y += 30
    End Sub

    Public Overloads Sub ShowDialog(ByVal ID_kh_mon As Integer, ByVal ID_nhom_thi As Integer, ByVal ID_bo_mon As Object)
        mID_kh_mon = ID_kh_mon
        mID_nhom_thi = ID_nhom_thi
        mID_bo_mon = ID_bo_mon
        MyBase.ShowDialog()
    End Sub

    ''' <summary>
    ''' IsNumeric("2") is True, so this returns 2, while "" gives DBNull. Text that passes IsNumeric
    ''' but does not fit an Integer makes CInt throw, and the Catch in btnLuu_Click shows that
    ''' error.
    ''' </summary>
    Private Shared Function So(ByVal s As String) As Object
        Return If(IsNumeric(s), CObj(CInt(s)), DBNull.Value)
    End Function

    Private Sub btnLuu_Click(sender As Object, e As EventArgs)
        Try
            If Not dtpNgay_thi.Checked Then
                Thongbao("Chưa chọn ngày thi", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If Not IsNumeric(txtSo_tiet.Text) Then
                Thongbao("Số tiết thi phải là số", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The new ID is MAX + 1 over all existing rows, so an empty table gives 1.
            If mID_nhom_thi <= 0 Then mID_nhom_thi = CInt(Connect.ExecuteScalar("SELECT ISNULL(MAX(ID_nhom_thi), 0) + 1 FROM PLAN_KeHoachMonChiTiet_Thi"))
            Dim dv As DataView = TryCast(grdDanhSachLop.DataSource, DataView)
            If dv Is Nothing OrElse dv.Count = 0 Then
                Thongbao("Không có lớp nào trong danh sách thi", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim kt As New ESS.Bussines.KehoachMonChiTiet_BLL
            ' Every row is checked before any write, so a clash in a single class aborts the save
            ' for all of them.
            If dv.Cast(Of DataRowView)().Any(Function(r) Not kt.isOK(CInt(r("ID_kh_mon")), dtpNgay_thi.Value, cmbCap_tiet.SelectedIndex, mID_kh_mon)) Then
                Thongbao("Trùng lịch thi", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            For Each r As DataRowView In dv
                Dim id As Integer = CInt(r("ID_kh_mon"))
                Dim p = {New SqlParameter("@ID_kh_mon", mID_kh_mon), New SqlParameter("@ID_lop", id), New SqlParameter("@ID_nhom_thi", mID_nhom_thi),
                         New SqlParameter("@Ngay_thi", dtpNgay_thi.Value.Date), New SqlParameter("@Cap_tiet_thi", cmbCap_tiet.SelectedIndex),
                         New SqlParameter("@Thoi_gian_thi", txtThoi_gian.Text), New SqlParameter("@So_tiet_thi", So(txtSo_tiet.Text)),
                         New SqlParameter("@Nhom_thi_so", cmbNhom_thi_so.SelectedIndex), New SqlParameter("@ID_hinh_thuc_thi", If(cmbHinhThuc.SelectedValue, DBNull.Value)),
                         New SqlParameter("@Tong_so_phong_thi", So(txtSo_phong_thi.Text)), New SqlParameter("@So_sinh_vien", So(txtSo_sinh_vien.Text)),
                         New SqlParameter("@Lan_thi", So(cmbLan_thi.Text))}
                ' Ensures the (ID_kh_mon, ID_lop) row exists, so the UPDATE below always has a row
                ' to fill. The row's own ID_kh_mon is used as ID_lop.
                If CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_KeHoachMonChiTiet_Thi WHERE ID_kh_mon = @ID_kh_mon AND ID_lop = @ID_lop", p(0), p(1))) = 0 Then
                    ' CloneP gives each command new parameter objects instead of the ones already
                    ' passed to the COUNT query, since an ADO.NET parameter can belong to only one
                    ' parameter collection at a time.
                    Connect.Execute("INSERT INTO PLAN_KeHoachMonChiTiet_Thi (ID_kh_mon, ID_lop) VALUES (@ID_kh_mon, @ID_lop)", CloneP(p(0)), CloneP(p(1)))
                End If
                Connect.Execute("UPDATE PLAN_KeHoachMonChiTiet_Thi SET ID_nhom_thi = @ID_nhom_thi, Ngay_thi = @Ngay_thi, Cap_tiet_thi = @Cap_tiet_thi, Thoi_gian_thi = @Thoi_gian_thi, " &
                                "So_tiet_thi = @So_tiet_thi, Nhom_thi_so = @Nhom_thi_so, ID_hinh_thuc_thi = @ID_hinh_thuc_thi, Tong_so_phong_thi = @Tong_so_phong_thi, " &
                                "So_sinh_vien = @So_sinh_vien, Lan_thi = @Lan_thi WHERE ID_kh_mon = @ID_kh_mon AND ID_lop = @ID_lop", p.Select(AddressOf CloneP).ToArray())
                ' Deleting before inserting keeps a single link per class and group when the same
                ' group is saved again. This link takes ID_lop from the row's ID_lop column, not
                ' from its ID_kh_mon.
                Connect.Execute("DELETE FROM PLAN_KeHoachThi_NhomThi_LopTinChi WHERE ID_lop = @ID_lop AND ID_nhom_thi = @ID_nhom_thi; " &
                                "INSERT INTO PLAN_KeHoachThi_NhomThi_LopTinChi (ID_nhom_thi, ID_lop, ID_kh_mon) VALUES (@ID_nhom_thi, @ID_lop, @ID_kh_mon)",
                                New SqlParameter("@ID_nhom_thi", mID_nhom_thi), New SqlParameter("@ID_lop", r("ID_lop")), New SqlParameter("@ID_kh_mon", id))
            Next
            Tag = 1
            Close()
        Catch ex As Exception
            ' Classes written before an error stay written, because the loop runs its commands
            ' separately with no transaction around them.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Copies only the name and the value, which is all the commands here set.
    ''' </summary>
    Private Shared Function CloneP(ByVal p As SqlParameter) As SqlParameter
        Return New SqlParameter(p.ParameterName, p.Value)
    End Function
End Class
