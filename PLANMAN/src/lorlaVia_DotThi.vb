' A dialog that creates or edits one exam-period record. Built with a DataRow, it copies that
' row's non-empty columns into the controls on Load, and Save calls TCT_DotThi_Update with the
' row's ID_dot_thi. Built without a row, Save calls TCT_DotThi_Insert. Tag is set False on Load
' and becomes True only after a save that does not throw, so the caller can read Tag after the
' form closes to learn whether anything was written. The data-source combo is filled from a
' two-row table built in code, not from the database.
Imports System.Data.SqlClient
Imports ESSConnect

Public Class lorlaVia_DotThi
    ''' <summary>
    ''' Row being edited. Nothing means insert mode. Whether it is set decides both the prefill in
    ''' Load and which stored procedure Save calls.
    ''' </summary>
    Dim mdr As DataRow
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Edit-mode constructor. The row must contain every column read in Load and ID_dot_thi, or
    ''' indexing it by name throws.
    ''' </summary>
    Sub New(dr As DataRow)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        mdr = dr
    End Sub

    Private Sub lorlaVia_DotThi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Starts as "nothing saved". Only a successful save sets it to True, so closing by any
        ' other path leaves it False.
        Tag = False
        ' Fixed choices for the data source. IDs 0 and 1 are what Load assigns to SelectedValue
        ' from ID_nguon_du_lieu and what Save sends as @ID_nguon_du_lieu, so stored values are
        ' expected to be one of these two.
        Dim dt = New DataTable()
        dt.Columns.Add("ID", GetType(Integer))
        dt.Columns.Add("Nguon_du_lieu")
        dt.Rows.Add(0, "Nguồn lớp tín chỉ")
        dt.Rows.Add(1, "Nguồn tổng hợp/ đăng ký")

        FillCombo(cmbID_nguon_du_lieu, dt)
        mdlCommon.Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)

        ' Each column is applied only when its text is non-empty. A DBNull value gives "" from
        ' ToString and so leaves the control at its default. The string conversions throw on text
        ' they cannot parse, and Load has no handler for that.
        If mdr IsNot Nothing Then
            If mdr("Hoc_ky").ToString <> "" Then
                cmbHoc_ky.Text = mdr("Hoc_ky").ToString
            End If

            If mdr("Nam_hoc").ToString <> "" Then
                cmbNam_hoc.Text = mdr("Nam_hoc").ToString
            End If

            If mdr("Ten_dot").ToString <> "" Then
                ' The period number is stored as text and converted, for example "3" becomes 3 for
                ' the control's Value.
                nrDotThi.Value = CInt(mdr("Ten_dot").ToString)
            End If

            If mdr("Lan_thi").ToString <> "" Then
                nrLanThi.Value = CInt(mdr("Lan_thi").ToString)
            End If

            If mdr("Mo_ta").ToString <> "" Then
                txtMo_ta.Text = mdr("Mo_ta").ToString
            End If

            If mdr("Tu_ngay").ToString <> "" Then
                dtTu_ngay.Value = CDate(mdr("Tu_ngay").ToString)
            End If

            If mdr("Den_ngay").ToString <> "" Then
                dtDen_ngay.Value = CDate(mdr("Den_ngay").ToString)
            End If


            ' String.IsNullOrEmpty on ToString behaves the same as the <> "" checks above for
            ' these columns.
            If Not String.IsNullOrEmpty(mdr("ID_nguon_du_lieu").ToString) Then
                cmbID_nguon_du_lieu.SelectedValue = CInt(mdr("ID_nguon_du_lieu").ToString)
            End If

            If Not String.IsNullOrEmpty(mdr("Gan_cb_tu_ngay").ToString) Then
                dtGan_cb_tu_ngay.Value = CDate(mdr("Gan_cb_tu_ngay").ToString)
            End If

            If Not String.IsNullOrEmpty(mdr("Gan_cb_den_ngay").ToString) Then
                dtGan_cb_den_ngay.Value = CDate(mdr("Gan_cb_den_ngay").ToString)
            End If

            If Not String.IsNullOrEmpty(mdr("Cho_phep_gan_cb").ToString) Then
                ' CBool parses the column text, for example "True" to True and "False" to False,
                ' before it goes into the toggle's EditValue.
                tgCho_phep_gan_cb.EditValue = CBool(mdr("Cho_phep_gan_cb").ToString)
            End If

            If Not String.IsNullOrEmpty(mdr("Dang_ky_thi_tu_ngay").ToString) Then
                dtDang_ky_thi_tu_ngay.Value = CDate(mdr("Dang_ky_thi_tu_ngay").ToString)
            End If

            If Not String.IsNullOrEmpty(mdr("Dang_ky_thi_den_ngay").ToString) Then
                dtDang_ky_thi_den_ngay.Value = CDate(mdr("Dang_ky_thi_den_ngay").ToString)
            End If

            If Not String.IsNullOrEmpty(mdr("Cho_phep_dang_ky_thi").ToString) Then
                tgCho_phep_dang_ky_thi.EditValue = CBool(mdr("Cho_phep_dang_ky_thi").ToString)
            End If

            If Not String.IsNullOrEmpty(mdr("Dang_ky_phuc_khao_tu_ngay").ToString) Then
                dtDang_ky_phuc_khao_tu_ngay.Value = CDate(mdr("Dang_ky_phuc_khao_tu_ngay").ToString)
            End If

            If Not String.IsNullOrEmpty(mdr("Dang_ky_phuc_khao_den_ngay").ToString) Then
                dtDang_ky_phuc_khao_den_ngay.Value = CDate(mdr("Dang_ky_phuc_khao_den_ngay").ToString)
            End If

            If Not String.IsNullOrEmpty(mdr("Cho_phep_dang_ky_phuc_khao").ToString) Then
                tgCho_phep_dang_ky_phuc_khao.EditValue = CBool(mdr("Cho_phep_dang_ky_phuc_khao").ToString)
            End If

            If Not String.IsNullOrEmpty(mdr("Nhap_ket_qua_thi_tu_ngay").ToString) Then
                dtNhap_ket_qua_thi_tu_ngay.Value = CDate(mdr("Nhap_ket_qua_thi_tu_ngay").ToString)
            End If

            If Not String.IsNullOrEmpty(mdr("Nhap_ket_qua_thi_den_ngay").ToString) Then
                dtNhap_ket_qua_thi_den_ngay.Value = CDate(mdr("Nhap_ket_qua_thi_den_ngay").ToString)
            End If

            If Not String.IsNullOrEmpty(mdr("Cho_phep_nhap_ket_qua_thi").ToString) Then
                tgCho_phep_nhap_ket_qua_thi.EditValue = CBool(mdr("Cho_phep_nhap_ket_qua_thi").ToString)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure, which shows a message and returns before
    ''' any database call. So Tag stays unchanged and the form stays open.
    ''' </summary>
    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            If cmbHoc_ky.Text = "" Then
                Thongbao("Học kỳ không được bỏ trống", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If

            If cmbNam_hoc.Text = "" Then
                Thongbao("Năm học không được bỏ trống", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If

            If cmbID_nguon_du_lieu.Text = "" Then
                Thongbao("Nguồn dữ liệu không được bỏ trống", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If

            ' Zero or negative period numbers are rejected. The same rule follows for the attempt
            ' number.
            If nrDotThi.Value <= 0 Then

                Thongbao("Đợt thi phải lớn hơn 0", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            If nrLanThi.Value <= 0 Then

                Thongbao("Lần thi phải lớn hơn 0", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If

            ' Edit mode if a row was supplied, otherwise insert.
            If mdr IsNot Nothing Then
                ' CInt on the semester text throws if the text is not numeric. That exception is
                ' caught below and shown as a message. The current user's ID is passed for both
                ' @ID_cb_tao and @ID_cb_pham_vi. This list matches the insert call's list plus
                ' @ID_dot_thi taken from the original row.
                Connect.ExecuteSP("TCT_DotThi_Update",
                                    New SqlParameter("@Hoc_ky", CInt(cmbHoc_ky.Text)),
                                    New SqlParameter("@Nam_hoc", cmbNam_hoc.Text),
                                    New SqlParameter("@Ten_dot", nrDotThi.Value),
                                    New SqlParameter("@Lan_thi", nrLanThi.Value),
                                    New SqlParameter("@Tu_ngay", dtTu_ngay.Value),
                                    New SqlParameter("@Den_ngay", dtDen_ngay.Value),
                                    New SqlParameter("@Mo_ta", txtMo_ta.Text),
                                    New SqlParameter("@ID_cb_tao", gobjUser.UserID),
                                    New SqlParameter("@ID_cb_pham_vi", gobjUser.UserID),
                                    New SqlParameter("@Gan_cb_tu_ngay", dtGan_cb_tu_ngay.Value),
                                    New SqlParameter("@Gan_cb_den_ngay", dtGan_cb_den_ngay.Value),
                                    New SqlParameter("@Cho_phep_gan_cb", tgCho_phep_gan_cb.EditValue),
                                    New SqlParameter("@Dang_ky_thi_tu_ngay", dtDang_ky_thi_tu_ngay.Value),
                                    New SqlParameter("@Dang_ky_thi_den_ngay", dtDang_ky_thi_den_ngay.Value),
                                    New SqlParameter("@Cho_phep_dang_ky_thi", tgCho_phep_dang_ky_thi.EditValue),
                                    New SqlParameter("@Dang_ky_phuc_khao_tu_ngay", dtDang_ky_phuc_khao_tu_ngay.Value),
                                    New SqlParameter("@Dang_ky_phuc_khao_den_ngay", dtDang_ky_phuc_khao_den_ngay.Value),
                                    New SqlParameter("@Cho_phep_dang_ky_phuc_khao", tgCho_phep_dang_ky_phuc_khao.EditValue),
                                    New SqlParameter("@Nhap_ket_qua_thi_tu_ngay", dtNhap_ket_qua_thi_tu_ngay.Value),
                                    New SqlParameter("@Nhap_ket_qua_thi_den_ngay", dtNhap_ket_qua_thi_den_ngay.Value),
                                    New SqlParameter("@Cho_phep_nhap_ket_qua_thi", tgCho_phep_nhap_ket_qua_thi.EditValue),
                                    New SqlParameter("@ID_nguon_du_lieu", cmbID_nguon_du_lieu.SelectedValue),
                                    New SqlParameter("@ID_dot_thi", mdr("ID_dot_thi"))
                                  )
            Else
                ' Same parameters as the update call without @ID_dot_thi. A field added to one
                ' call has to be added to the other as well.
                Connect.ExecuteSP("TCT_DotThi_Insert",
                                    New SqlParameter("@Hoc_ky", CInt(cmbHoc_ky.Text)),
                                    New SqlParameter("@Nam_hoc", cmbNam_hoc.Text),
                                    New SqlParameter("@Ten_dot", nrDotThi.Value),
                                    New SqlParameter("@Lan_thi", nrLanThi.Value),
                                    New SqlParameter("@Tu_ngay", dtTu_ngay.Value),
                                    New SqlParameter("@Den_ngay", dtDen_ngay.Value),
                                    New SqlParameter("@Mo_ta", txtMo_ta.Text),
                                    New SqlParameter("@ID_cb_tao", gobjUser.UserID),
                                    New SqlParameter("@ID_cb_pham_vi", gobjUser.UserID),
                                    New SqlParameter("@Gan_cb_tu_ngay", dtGan_cb_tu_ngay.Value),
                                    New SqlParameter("@Gan_cb_den_ngay", dtGan_cb_den_ngay.Value),
                                    New SqlParameter("@Cho_phep_gan_cb", tgCho_phep_gan_cb.EditValue),
                                    New SqlParameter("@Dang_ky_thi_tu_ngay", dtDang_ky_thi_tu_ngay.Value),
                                    New SqlParameter("@Dang_ky_thi_den_ngay", dtDang_ky_thi_den_ngay.Value),
                                    New SqlParameter("@Cho_phep_dang_ky_thi", tgCho_phep_dang_ky_thi.EditValue),
                                    New SqlParameter("@Dang_ky_phuc_khao_tu_ngay", dtDang_ky_phuc_khao_tu_ngay.Value),
                                    New SqlParameter("@Dang_ky_phuc_khao_den_ngay", dtDang_ky_phuc_khao_den_ngay.Value),
                                    New SqlParameter("@Cho_phep_dang_ky_phuc_khao", tgCho_phep_dang_ky_phuc_khao.EditValue),
                                    New SqlParameter("@Nhap_ket_qua_thi_tu_ngay", dtNhap_ket_qua_thi_tu_ngay.Value),
                                    New SqlParameter("@Nhap_ket_qua_thi_den_ngay", dtNhap_ket_qua_thi_den_ngay.Value),
                                    New SqlParameter("@Cho_phep_nhap_ket_qua_thi", tgCho_phep_nhap_ket_qua_thi.EditValue),
                                    New SqlParameter("@ID_nguon_du_lieu", cmbID_nguon_du_lieu.SelectedValue)
                                  )
            End If

            ' Reached only when ExecuteSP returned without throwing, so True here means the
            ' procedure ran.
            Tag = True

            ' The success message is shown before closing, so the user sees it while the form is
            ' still open.
            Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Me.Close()
        Catch ex As Exception
            ' Any failure from validation conversions or from the database ends here. The form
            ' stays open with its input intact so the user can correct it and save again.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Closing here skips the save and leaves Tag as set on Load, so the caller sees nothing was
    ''' saved.
    ''' </summary>
    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub
End Class
