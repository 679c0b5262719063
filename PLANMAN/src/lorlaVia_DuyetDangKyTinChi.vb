' A form for approving, or withdrawing approval of, credit-course registrations in bulk for one
' registration period. On load, the combos are filled once, guarded by the LoaderCombobox flag.
' Changing the system, semester or school-year combo reloads the period list from
' PLAN_HocKyDangKy_TC. Both bulk buttons validate the form and read the system, course year,
' faculty and period, using 0 for an empty course year or faculty. They then call the business
' layer and write a log entry. The save button and the per-class button first check that a tuition
' rate is configured for the period; the remove button does not.
Imports System.Drawing.Drawing2D
Imports ESS.Bussines

Public Class lorlaVia_DuyetDangKyTinChi

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            'Sẽ thực hiện duyệt với giả thiết là đợt nào cũng phải duyệt theo nhiều ngành, nhiều lớp
            If Me.ValidForm Then
                Dim obj As New ESS.Bussines.DanhSachLopTinChi_Bussines
                Dim ID_he, ID_khoa, Khoa_hoc As Integer
                ' Both variables hold the same selected period. DotPhuThuoc is used only for the
                ' tuition-rate check, and Ky_dang_ky is what gets sent to the approval call.
                Dim Ky_dang_ky As Integer = Me.cmbKy_dang_ky.SelectedValue
                Dim DotPhuThuoc As Integer = Me.cmbKy_dang_ky.SelectedValue

                '-----Bổ sung kiểm tra cấu hình mức học phí theo kỳ đang ký---
                If DotPhuThuoc <= 0 Then
                    mdlMsg.Thongbao("Vui lòng chọn đợt", vbOKOnly + vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                Else
                    ' The period is an Integer, so only its number is added to the query text.
                    Dim strquery As String = "Select * FROM dmMucHocPhiTinChi WHERE Ky_dang_ky=" & DotPhuThuoc
                    Dim dtMucHoc As DataTable = ESSConnect.Connect.SelectTable(strquery, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                    ' No matching rate row means tuition is not configured for the period. The
                    ' user can still answer Yes and continue, while No stops before anything is
                    ' written.
                    If dtMucHoc.Rows.Count = 0 Then
                        Dim _mess As DialogResult = MessageBox.Show("Mức học phí chưa được định nghĩa trong kỳ này. Vui lòng liên hệ phòng tài chính - kế toán. Bạn vẫn muốn tiếp tục ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)

                        If _mess = Windows.Forms.DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                End If
                '---------------------------------------
                ID_he = Me.cmbID_he.SelectedValue

                If cmbKhoa_hoc.Text <> "" Then
                    ' The course year is taken from the combo's text, not its value. Text that is
                    ' not numeric fails the implicit Integer conversion and ends in the Catch
                    ' message.
                    Khoa_hoc = Me.cmbKhoa_hoc.Text
                Else
                    Khoa_hoc = 0
                End If
                If Me.cmbID_khoa.Text <> "" Then
                    ID_khoa = Me.cmbID_khoa.SelectedValue
                Else
                    ID_khoa = 0
                End If

                ' The arguments go in the order system, course year, faculty, period, with 0 for
                ' any empty course year or faculty. The remove button uses the same order.
                obj.CapNhat_ESSDuyetDK_ChoNhieu(ID_he, Khoa_hoc, ID_khoa, Ky_dang_ky)
                mdlMsg.Thongbao("Đã duyệt thành công !", vbOKOnly + vbInformation, "Thông báo", ContentAlignment.MiddleCenter)

                'Lưu log
                Dim LogTable As String = "Duyệt đăng ký cho Hệ: " & Me.cmbID_he.Text
                If Me.cmbKhoa_hoc.Text <> "" Then
                    LogTable &= " Khóa học " & Me.cmbKhoa_hoc.Text
                End If
                If Me.cmbID_khoa.Text <> "" Then
                    LogTable &= " Khoa " & Me.cmbID_khoa.Text
                End If
                LogTable &= " Hoc_ky " & Me.cmbHoc_ky.Text & " Năm học " & Me.cmbNam_hoc.Text & " Đợt " & Me.cmbKy_dang_ky.Text
                ' The log text repeats the display text of every filter, so that entry shows what
                ' was approved. It is written only after the call above returns without an
                ' exception.
                mdlCommon.SaveLog(LoaiSuKien.Sua, LogTable)

            Else
            End If

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, vbOKOnly + vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub lorlaVia__Load(sender As Object, e As EventArgs) Handles Me.Load
        LoadCombox()
        ' Access settings are applied to the buttons right after the combos are filled.
        mdlCommon.SetQuyenTruyCap(cmdSave, Nothing, Nothing, cmdRemove)
        mdlCommon.SetQuyenTruyCap(cmdDuyet_One, Nothing, Nothing, Nothing)
    End Sub

    Private Sub lorlaVia_ThietLapDangKyTinChi_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim brush As System.Drawing.Brush
        ' With a 90-degree angle, the gradient runs from gBgColor1 at the top to gBgColor2 at the
        ' bottom, across the whole form.
        brush = New LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), mdlCommon.gBgColor1, mdlCommon.gBgColor2, 90.0F)
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        ' A new brush is created on every paint, so it is disposed each time to free its GDI
        ' resources.
        brush.Dispose()
    End Sub

    ''' <summary>
    ''' The flag stays False until LoadCombox finishes. This makes later LoadCombox calls do
    ''' nothing, and the combo-change handler ignores the selection events raised while the combos
    ''' are first being filled.
    ''' </summary>
    Dim LoaderCombobox As Boolean = False

    ''' <summary>
    ''' Builds a QuyDinhSoTinChi from the four key combos. If a conversion fails, the error is shown
    ''' and the partly filled object is still returned.
    ''' </summary>
    Function getValueFromUI() As ESS.Objects.QuyDinhSoTinChi

        Dim objQuyDinhSoTinChi As New ESS.Objects.QuyDinhSoTinChi
        Try


            objQuyDinhSoTinChi.Ky_dang_ky = cmbKy_dang_ky.SelectedValue
            objQuyDinhSoTinChi.ID_he = cmbID_he.SelectedValue
            objQuyDinhSoTinChi.ID_khoa = cmbID_khoa.SelectedValue
            ' The course year is stored as the string form of the combo's selected value.
            objQuyDinhSoTinChi.Khoa_hoc = CStr(cmbKhoa_hoc.SelectedValue)


        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, vbOKOnly + vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

        Return objQuyDinhSoTinChi
    End Function

    ''' <summary>
    ''' Makes sure the combos are loaded, since LoadCombox does nothing once the flag is set. It
    ''' then locks the four key combos so the shown record's key cannot be edited, and selects the
    ''' object's values in them.
    ''' </summary>
    Sub setValueToUI(ByVal objQuyDinhSoTinChi As ESS.Objects.QuyDinhSoTinChi)
        Try
            LoadCombox()
            cmbKy_dang_ky.Enabled = False
            cmbID_he.Enabled = False
            cmbID_khoa.Enabled = False
            cmbKhoa_hoc.Enabled = False

            cmbKy_dang_ky.SelectedValue = objQuyDinhSoTinChi.Ky_dang_ky
            cmbID_he.SelectedValue = objQuyDinhSoTinChi.ID_he
            cmbID_khoa.SelectedValue = objQuyDinhSoTinChi.ID_khoa
            cmbKhoa_hoc.SelectedValue = objQuyDinhSoTinChi.Khoa_hoc
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, vbOKOnly + vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Sub LoadCombox()
        If LoaderCombobox Then Exit Sub
        Dim obj As New Lop_BLL(gobjUser.dsID_lop, 0, 1, -1)
        Dim khoahoc As DataTable = obj.He_dao_tao()
        ' cmbID_he is filled here and filled again below from the system list. The period combo is
        ' filled once, but it is refilled whenever the system, semester or school-year selection
        ' changes after loading.
        FillCombo(cmbID_he, khoahoc)
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)
        Dim obj_HocKyDangKy As New ESS.Bussines.HocKyDangKy_Bussines
        FillCombo(Me.cmbKy_dang_ky, obj_HocKyDangKy.DanhMucHocKyDangKy())
        Dim obj_double As New ESS.Bussines.He_BLL ' danh mục hệ
        FillCombo(cmbID_he, obj_double.DanhMucHe())
        Dim obj_Khoa As New ESS.Bussines.Khoa_BLL
        FillCombo(cmbID_khoa, obj_Khoa.DanhMucKhoa()) ' Load combobox khoa

        FillCombo(Me.cmbKhoa_hoc, obj.DanhMucKhoaHoc())

        ' Set last, so the change handler stays inactive during every fill above.
        LoaderCombobox = True


    End Sub

    ''' <summary>
    ''' Both checks always run, so both combos can show an error at once. When both fail, focus ends
    ''' on the system combo, because it is checked second.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim str As String = ""
        Dim kq As Boolean = True
        Me.ErrorProvider1.Dispose()
        If Me.cmbKy_dang_ky.SelectedValue = 0 Then
            Me.ErrorProvider1.SetError(Me.cmbKy_dang_ky, "Không được để trống!")
            cmbKy_dang_ky.Focus()
            kq = False
        End If
        If Me.cmbID_he.Text = "" Then
            Me.ErrorProvider1.SetError(Me.cmbID_he, "Không được để trống!")
            cmbID_he.Focus()
            kq = False
        End If
        Return kq
    End Function

    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged, cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        Try
            If LoaderCombobox Then
                Dim obj As New DanhMuc_Bussines
                Dim dtsource As New DataTable
                Dim strquery As String
                ' Single quotes in the semester and year text are doubled before being placed in
                ' the quoted literals. For example, semester text 1 gives Hoc_ky='1'. Each row
                ' pairs Ky_dang_ky with a display label built from period, semester and year.
                If cmbID_he.Text.Trim <> "" And cmbHoc_ky.Text.Trim <> "" And cmbNam_hoc.Text.Trim <> "" Then
                    strquery = "SELECT Ky_dang_ky, N'Đợt '+convert(nvarchar,Dot)+N' (Học kỳ '+ convert(nvarchar,Hoc_ky)+N' năm học ' +Nam_hoc+')' FROM PLAN_HocKyDangKy_TC WHERE " & _
                                " Hoc_ky='" & cmbHoc_ky.Text.Trim.Replace("'", "''") & "' AND Nam_hoc='" & cmbNam_hoc.Text.Trim.Replace("'", "''") & "'"
                Else
                    strquery = "SELECT Ky_dang_ky, N'Đợt '+convert(nvarchar,Dot)+N' (Học kỳ '+ convert(nvarchar,Hoc_ky)+N' năm học ' +Nam_hoc+')' FROM PLAN_HocKyDangKy_TC WHERE " & _
                                " Hoc_ky='" & cmbHoc_ky.Text.Trim.Replace("'", "''") & "' AND Nam_hoc='" & cmbNam_hoc.Text.Trim.Replace("'", "''") & "'"
                End If

                dtsource = obj.DanhMuc_Load(strquery)
                FillCombo(Me.cmbKy_dang_ky, dtsource)

                ' The chosen semester and school year are also stored in shared module values in
                ' mdlCommon.
                mdlCommon.getGlobalHocKy = Me.cmbHoc_ky.SelectedValue
                mdlCommon.getGlobalNamHoc = Me.cmbNam_hoc.SelectedValue
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, vbOKOnly + vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbID_khoa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbID_khoa.SelectedIndexChanged

    End Sub

    Private Sub Label11_Click(sender As Object, e As EventArgs) Handles Label11.Click

    End Sub

    ''' <summary>
    ''' Withdraws approval with the same validation and filters as the save button. It skips the
    ''' tuition-rate check.
    ''' </summary>
    Private Sub cmdRemove_Click(sender As Object, e As EventArgs) Handles cmdRemove.Click
        Try
            'Sẽ thực hiện duyệt với giả thiết là đợt nào cũng phải duyệt theo nhiều ngành, nhiều lớp
            If Me.ValidForm Then
                Dim obj As New ESS.Bussines.DanhSachLopTinChi_Bussines
                Dim ID_he, ID_khoa, Khoa_hoc As Integer
                Dim Ky_dang_ky As Integer = Me.cmbKy_dang_ky.SelectedValue
                ID_he = Me.cmbID_he.SelectedValue

                If cmbKhoa_hoc.Text <> "" Then
                    Khoa_hoc = Me.cmbKhoa_hoc.Text
                Else
                    Khoa_hoc = 0
                End If
                If Me.cmbID_khoa.Text <> "" Then
                    ID_khoa = Me.cmbID_khoa.SelectedValue
                Else
                    ID_khoa = 0
                End If

                obj.CapNhat_ESSHuyDuyetDK_ChoNhieu(ID_he, Khoa_hoc, ID_khoa, Ky_dang_ky)
                mdlMsg.Thongbao("Đã hủy duyệt thành công !", vbOKOnly + vbInformation, "Thông báo", ContentAlignment.MiddleCenter)

                'Lưu log
                Dim LogTable As String = "Hủy duyệt đăng ký cho Hệ: " & Me.cmbID_he.Text
                If Me.cmbKhoa_hoc.Text <> "" Then
                    LogTable &= " Khóa học " & Me.cmbKhoa_hoc.Text
                End If
                If Me.cmbID_khoa.Text <> "" Then
                    LogTable &= " Khoa " & Me.cmbID_khoa.Text
                End If
                LogTable &= " Hoc_ky " & Me.cmbHoc_ky.Text & " Năm học " & Me.cmbNam_hoc.Text & " Đợt " & Me.cmbKy_dang_ky.Text
                mdlCommon.SaveLog(LoaiSuKien.Sua, LogTable)

            Else
            End If

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, vbOKOnly + vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Runs the same tuition-rate check as the save button but no ValidForm. It then opens the
    ''' per-class approval form modally and disposes it once it closes.
    ''' </summary>
    Private Sub cmdDuyet_One_Click(sender As Object, e As EventArgs) Handles cmdDuyet_One.Click
        'Kiểm tra cấu hình mức học phí theo kỳ 
        Dim DotPhuThuoc As Integer = cmbKy_dang_ky.SelectedValue
        If DotPhuThuoc <= 0 Then
            mdlMsg.Thongbao("Vui lòng chọn đợt", vbOKOnly + vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        Else
            Dim strquery As String = "Select * FROM dmMucHocPhiTinChi WHERE Ky_dang_ky=" & DotPhuThuoc
            Dim dtMucHoc As DataTable = ESSConnect.Connect.SelectTable(strquery, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            If dtMucHoc.Rows.Count = 0 Then
                Dim _mess As DialogResult = MessageBox.Show("Mức học phí chưa được định nghĩa trong kỳ này. Vui lòng liên hệ phòng tài chính - kế toán. Bạn vẫn muốn tiếp tục ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)

                If _mess = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If
        '---------------------------------------
        Dim frm As New lorlaVia_DuyetDangKyTinChiChoLop
        frm.ShowDialog()
        frm.Dispose()
    End Sub


End Class
