' A form that picks a training system, year, term, Khoa_hoc and faculty/branch filters, then fills
' grcHocPhan with forecast registration counts from ThongKeSoLieuDuBao_Bussines and can export
' that grid to Excel. Load fills the base combos first and only then sets Loader. The
' SelectedIndexChanged handlers exit while Loader is False, so the cascade of dependent combos
' (registration period, Khoa, Khoa_hoc, Nganh, chuyen nganh) runs only on user changes after
' loading. Both statistics buttons call CheckValidate before querying. The first button also
' merges per-subject grade counts into the result table before binding it.
Imports ESS.Objects
Imports ESS.Bussines
Imports DevExpress.XtraEditors

Public Class lorlaVia_ThongKeDangKy_SoLieuDuBao
    ''' <summary>
    ''' Stays False until LoadComboBox has finished, so combo fills made during loading do not
    ''' trigger the cascading handlers.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' Filled from the focused grid row by CheckSelectedGridView and cmdCreateLopTC_Click.
    ''' </summary>
    Private mID_mon As Integer = 0, mSo_hoc_trinh As Integer = 0, mLy_thuyet As Integer = 0, mThuc_hanh As Integer = 0, mHe_so As Integer = 0, mSo_tien_tin_chi As Integer = 0, mSo_sv_min As Integer = 0, mSo_sv_max As Integer = 0
    ''' <summary>
    ''' Registration-period key computed in cmdThongKe1_Click by Ky2to10. It keeps its last value if
    ''' no class row is found for the chosen He and Khoa_hoc.
    ''' </summary>
    Private mKy_dang_ky As Integer = 0

    ''' <summary>
    ''' Fills the training-system, school-year and term combos. Any exception is shown as a message
    ''' rather than thrown out of Load.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Dim [Class] As New Lop_BLL(gobjUser.dsID_lop, 0, 1, -1)
            Dim dt As New DataTable
            dt = [Class].He_dao_tao()
            FillCombo(cmbID_he, dt)
            FillComboNamhoc(cmbNam_hoc)
            FillComboHocky(cmbHoc_ky)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Checks the selections in a fixed order and stops at the first missing one, focusing that
    ''' control so the user can fix it. It returns True only when all checks pass.
    ''' </summary>
    Private Function CheckValidate() As Boolean
        ' The term is checked by selected index, while the year is checked by its text.
        If cmbHoc_ky.SelectedIndex < 0 Then
            Thongbao("Bạn phải chọn Học kỳ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            cmbHoc_ky.Focus()
            Return False
        End If
        If cmbNam_hoc.Text = "" Then
            Thongbao("Bạn phải chọn Năm học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            cmbNam_hoc.Focus()
            Return False
        End If
        ' A SelectedValue of 0 counts as "nothing chosen" for the He and Khoa_hoc combos.
        If cmbID_he.SelectedValue = 0 Then
            Thongbao("Bạn phải chọn Hệ đào tạo", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            cmbID_he.Focus()
            Return False
        End If
        If cmbKhoa_hoc1.SelectedValue = 0 Then
            Thongbao("Bạn phải chọn khóa học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            cmbKhoa_hoc1.Focus()
            Return False
        End If
        ' The faculty is required only when the optKhoa option is selected.
        If optKhoa.Checked Then
            If cmbID_khoa.Text = "" Then
                Thongbao("Bạn phải chọn khoa đào tạo", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                cmbID_khoa.Focus()
                Return False
            End If
        End If

        Return True
    End Function


    ''' <summary>
    ''' Runs LoadComboBox before setting Loader, so the SelectedIndexChanged events raised while
    ''' filling return early.
    ''' </summary>
    Private Sub lorlaVia_ThongKeSoLieuDuBao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadComboBox()
        Loader = True
    End Sub

    Private Sub lorlaVia_ThongKeSoLieuDuBao_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        ' A vertical (90 degree) gradient from gBgColor1 to gBgColor2 covers the whole client
        ' area. The brush is created and disposed on every paint.
        Dim br As Brush = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        br.Dispose()
    End Sub

    Private Sub lorlaVia_ThongKeSoLieuDuBao_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub

    ''' <summary>
    ''' Shared by the He, term and year combos. Any of the three rebuilds the registration-period,
    ''' Khoa and Khoa_hoc lists and updates the global term and year.
    ''' </summary>
    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged, cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        Try
            If Loader = False Then Exit Sub
            Dim objBL_Lua_chon As New DanhMuc_Bussines
            Dim dt_Ky_dang_ky As New DataTable

            Dim sSQL As String
            ' When all three have text, only periods with subjects in registration scope for that
            ' He, term and year are listed. Otherwise every period is listed, with its term and
            ' year written into the label.
            If cmbID_he.Text.Trim <> "" And cmbHoc_ky.Text.Trim <> "" And cmbNam_hoc.Text.Trim <> "" Then
                sSQL = "SELECT DISTINCT a.Ky_dang_ky, N'Đợt '+convert(nvarchar,Dot) AS Ten_dot_dk FROM PLAN_HocKyDangKy_TC a " & _
                        "INNER JOIN PLAN_MonTinChi_TC b ON a.Ky_dang_ky=b.Ky_dang_ky INNER JOIN PLAN_PhamViDangKy_TC c ON b.ID_mon_tc=c.ID_mon_tc " & _
                        "WHERE ID_he=" & cmbID_he.SelectedValue & " AND Hoc_ky=" & cmbHoc_ky.Text.Trim & " AND Nam_hoc='" & cmbNam_hoc.Text.Trim.Replace("'", "''") & "'"
            Else
                sSQL = "SELECT Ky_dang_ky, N'Đợt '+convert(nvarchar,Dot)+N' (Học kỳ '+ convert(nvarchar,Hoc_ky)+N' năm học ' +Nam_hoc+')' FROM PLAN_HocKyDangKy_TC"
            End If
            dt_Ky_dang_ky = objBL_Lua_chon.DanhMuc_Load(sSQL)
            FillCombo(cmbKy_dang_ky, dt_Ky_dang_ky)

            ' The "1=1" seed lets each optional condition be appended with " and " without
            ' tracking whether it is the first one.
            Dim dvKhoa As DataView
            Dim objKhoa As New Lop_BLL(gobjUser.dsID_lop, 0, 1, -1)
            dvKhoa = objKhoa.Khoa.DefaultView
            Dim sLoc As String = "1=1"
            If cmbID_he.SelectedValue > 0 Then sLoc += " and ID_he=" & cmbID_he.SelectedValue
            dvKhoa.RowFilter = sLoc
            FillCombo(cmbID_khoa, dvKhoa)

            Dim objBL_Lua_chon1 As New DanhMuc_Bussines
            ' Khoa_hoc is selected twice, giving a two-column table whose columns both hold
            ' Khoa_hoc.
            Dim dvKhoa_hoc As DataView = objBL_Lua_chon1.LoadDanhMuc("Select distinct Khoa_hoc,Khoa_hoc from  STU_Lop").DefaultView
            FillCombo(cmbKhoa_hoc1, dvKhoa_hoc)

            sLoc = "1=1"
            If cmbID_he.SelectedValue > 0 Then sLoc += " and ID_he=" & cmbID_he.SelectedValue
            If cmbID_khoa.SelectedValue > 0 Then sLoc += " and ID_khoa=" & cmbID_khoa.SelectedValue
            If cmbKhoa_hoc1.SelectedValue > 0 Then sLoc += " and Khoa_hoc=" & cmbKhoa_hoc1.SelectedValue
            If cmbID_nganh.SelectedValue > 0 Then sLoc += " and ID_nganh=" & cmbID_nganh.SelectedValue

            ' Publishes the chosen term and year through globals so other code can read them.
            getGlobalHocKy = cmbHoc_ky.SelectedValue
            getGlobalNamHoc = cmbNam_hoc.SelectedValue

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub mnuThongKeNganh1_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opens the class-creation dialog for the focused subject in the chosen registration period,
    ''' passing its ID_mon and So_hoc_trinh. It returns early with a message when the period value
    ''' is below 0.
    ''' </summary>
    Private Sub cmdCreateLopTC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If cmbKy_dang_ky.SelectedValue < 0 Then
                Thongbao("Bạn chưa chọn kỳ đăng ký!", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            If grvHocPhan.GetFocusedDataRow Is Nothing = False Then
                Dim objBL_Lop_TC As New MonTinChi_Bussines(cmbKy_dang_ky.SelectedValue)
                mID_mon = grvHocPhan.GetFocusedDataRow.Item("ID_mon")
                mSo_hoc_trinh = grvHocPhan.GetFocusedDataRow.Item("So_hoc_trinh")
                Dim frm As New lorlaVia_LopHocPhanTinChi_TaoLop
                frm.ShowDialog(objBL_Lop_TC, mID_mon, mSo_hoc_trinh, cmbID_he.SelectedValue, 0, 0, 0, 0)
            Else
                Thongbao("Bạn chưa chọn học phần!", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the focused grid row's subject fields into the form fields and returns True. When no
    ''' row is focused, it shows a message and returns False.
    ''' </summary>
    Private Function CheckSelectedGridView() As Boolean
        Dim dr As DataRow = grvHocPhan.GetFocusedDataRow
        If Not dr Is Nothing Then
            mID_mon = dr.Item("ID_mon")
            mSo_hoc_trinh = dr.Item("So_hoc_trinh")
            mLy_thuyet = dr.Item("Ly_thuet")
            mThuc_hanh = dr.Item("Thuc_hanh")
            mHe_so = dr.Item("He_so")

            mSo_sv_min = dr.Item("So_sv_min")
            mSo_sv_max = dr.Item("So_sv_max")
            Return True
        Else
            Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If

    End Function
    ''' <summary>
    ''' Rebuilds the chuyen nganh list. Each of He, Khoa, Khoa_hoc and Nganh narrows the filter only
    ''' when its value is above 0.
    ''' </summary>
    Private Sub cmbID_nganh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_nganh.SelectedIndexChanged
        Try
            If Loader = False Then Exit Sub
            Dim dvChuyen_nganh As DataView
            Dim [Class] As New Lop_BLL(gobjUser.dsID_lop, 0, 1, -1)
            dvChuyen_nganh = [Class].Chuyen_nganh_dao_tao.DefaultView
            Dim sLoc As String = "1=1"
            If cmbID_he.SelectedValue > 0 Then sLoc += " and ID_he=" & cmbID_he.SelectedValue
            If cmbID_khoa.SelectedValue > 0 Then sLoc += " and ID_khoa=" & cmbID_khoa.SelectedValue
            If cmbKhoa_hoc1.SelectedValue > 0 Then sLoc += " and Khoa_hoc=" & cmbKhoa_hoc1.SelectedValue
            If cmbID_nganh.SelectedValue > 0 Then sLoc += " and ID_nganh=" & cmbID_nganh.SelectedValue
            dvChuyen_nganh.RowFilter = sLoc
            FillCombo(cmbID_chuyen_nganh, dvChuyen_nganh)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the Nganh list filtered by He and, when chosen, Khoa.
    ''' </summary>
    Private Sub cmbID_khoa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_khoa.SelectedIndexChanged
        Try
            ' Selected Khoa
            If Loader = False Then Exit Sub
            Dim objKhoa As New Lop_BLL(gobjUser.dsID_lop, 0, 1, -1)
            Dim dvNganh As DataView
            Dim sLoc As String = "1=1"
            If cmbID_he.SelectedValue > 0 Then sLoc += " and ID_he=" & cmbID_he.SelectedValue
            If cmbID_khoa.SelectedValue > 0 Then sLoc += " and ID_khoa=" & cmbID_khoa.SelectedValue
            dvNganh = objKhoa.Nganh_dao_tao.DefaultView
            dvNganh.RowFilter = sLoc
            FillCombo(cmbID_nganh, dvNganh)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the inputs, then runs either the CTDT or the early-registration statistic. For
    ''' every subject row it adds Hoc_lai, Hoc_vuot and Tong columns, counted from the grade table,
    ''' before binding the result to the grid.
    ''' </summary>
    Private Sub cmdThongKe1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThongKe1.Click

        Try
            If CheckValidate() Then
                Dim objTK As New ThongKeSoLieuDuBao_Bussines
                Cursor = Cursors.WaitCursor
                'Kiem tra ID_lop
                Dim sSQL As String
                ' This SQL text is not executed here. It is passed to
                ' ThongkeTheoHocLai_HocCaiThien as the set of class IDs for the chosen He,
                ' narrowed by chuyen nganh when one is shown.
                sSQL = "SELECT ID_LOP from  STU_Lop WHERE ID_he=" & cmbID_he.SelectedValue
                If Not cmbID_chuyen_nganh.Text.Trim = "" Then
                    sSQL = sSQL + " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh.SelectedValue
                End If
                Dim Kien_thuc As Integer = 0
                Dim nienkhoa As String = ""
                Dim ObjLop_BLL As New Lop_BLL(0, 1, -1)
                ' The first matching class's Nien_khoa, together with the term and year texts, is
                ' turned into the period key by Ky2to10.
                Dim dt As DataTable = ObjLop_BLL.Danh_sach_lop_he_khoa_hoc(CInt(cmbID_he.SelectedValue), cmbKhoa_hoc1.SelectedValue)
                If dt.Rows.Count > 0 Then
                    nienkhoa = dt.Rows(0)("Nien_khoa")
                    mKy_dang_ky = Ky2to10(cmbHoc_ky.Text, cmbNam_hoc.Text, nienkhoa)
                End If
                ' Kien_thuc is 1 for optTruong and 0 otherwise. It is applied only as the row
                ' filter of the CTDT result.
                If optTruong.Checked Then
                    Kien_thuc = 1
                Else
                    Kien_thuc = 0
                End If
                ' Both queries receive the term argument as the string "0".
                Dim hoc_ky As String = "0"
                If optCTDT.Checked Then
                    Dim dtCT As DataTable = objTK.ThongkeTheoCTDT_Nganh1(mKy_dang_ky, cmbID_he.SelectedValue, cmbID_khoa.SelectedValue, cmbKhoa_hoc1.SelectedValue, cmbID_nganh.SelectedValue, cmbID_chuyen_nganh.SelectedValue, hoc_ky)
                    ' 5.5 is passed as the grade threshold, matching the upper bound used in the
                    ' Hoc_vuot filter below.
                    Dim dtDiemHV As DataTable = objTK.ThongkeTheoHocLai_HocCaiThien(gobjUser.ID_dv, sSQL, cmbKhoa_hoc1.SelectedValue, cmbKhoa_hoc2.SelectedValue, cmbID_he.SelectedValue, hoc_ky, 5.5)
                    ' The three count columns are added to the returned table so they can be
                    ' filled per row and shown in the grid.
                    dtCT.Columns.Add("Hoc_lai", GetType(Int32))
                    dtCT.Columns.Add("Hoc_vuot", GetType(Int32))
                    dtCT.Columns.Add("Tong", GetType(Int32))
                    'tu dong don diem hoc vuot, hoc lai
                    For i As Integer = 0 To dtCT.Rows.Count - 1
                        dtDiemHV.DefaultView.RowFilter = "1=1"
                        dtDiemHV.DefaultView.RowFilter = "ID_mon=" & dtCT.Rows(i).Item("ID_mon") & " AND Diem>=4 AND DIEM<5.5"
                        dtCT.Rows(i).Item("Hoc_vuot") = dtDiemHV.DefaultView.Count
                        dtDiemHV.DefaultView.RowFilter = "1=1"
                        dtDiemHV.DefaultView.RowFilter = "ID_mon=" & dtCT.Rows(i).Item("ID_mon") & " AND DIEM<4"
                        dtCT.Rows(i).Item("Hoc_lai") = dtDiemHV.DefaultView.Count
                        dtCT.Rows(i).Item("Tong") = dtCT.Rows(i).Item("so_sv") + dtCT.Rows(i).Item("Hoc_lai") + dtCT.Rows(i).Item("Hoc_vuot")
                    Next

                    ' Only rows whose Kien_thuc matches the chosen option are shown. The other
                    ' branch below binds all rows.
                    dtCT.DefaultView.RowFilter = " 1=1 AND Kien_thuc=" & Kien_thuc.ToString
                    grcHocPhan.DataSource = dtCT.DefaultView
                Else
                    ' The term is passed as SelectedIndex + 1, so the first combo item becomes 1
                    ' and the second 2. The CTDT branch uses the computed mKy_dang_ky instead.
                    Dim dt_data As DataTable = objTK.ThongkeTheoDangKySom_Nganh1(cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, cmbID_he.SelectedValue, cmbID_khoa.SelectedValue, cmbKhoa_hoc1.SelectedValue, cmbID_nganh.SelectedValue, cmbID_chuyen_nganh.SelectedValue, hoc_ky)
                    Dim dtDiemHV As DataTable = objTK.ThongkeTheoHocLai_HocCaiThien(gobjUser.ID_dv, sSQL, cmbKhoa_hoc1.SelectedValue, cmbKhoa_hoc2.SelectedValue, cmbID_he.SelectedValue, hoc_ky, 5.5)
                    dt_data.Columns.Add("Hoc_lai", GetType(Int32))
                    dt_data.Columns.Add("Hoc_vuot", GetType(Int32))
                    dt_data.Columns.Add("Tong", GetType(Int32))
                    'tu dong don diem hoc vuot, hoc lai
                    For i As Integer = 0 To dt_data.Rows.Count - 1
                        dtDiemHV.DefaultView.RowFilter = "1=1"
                        dtDiemHV.DefaultView.RowFilter = "ID_mon=" & dt_data.Rows(i).Item("ID_mon") & " AND Diem>=4 AND DIEM<5.5"
                        dt_data.Rows(i).Item("Hoc_vuot") = dtDiemHV.DefaultView.Count
                        dtDiemHV.DefaultView.RowFilter = "1=1"
                        dtDiemHV.DefaultView.RowFilter = "ID_mon=" & dt_data.Rows(i).Item("ID_mon") & " AND DIEM<4"
                        dt_data.Rows(i).Item("Hoc_lai") = dtDiemHV.DefaultView.Count
                        dt_data.Rows(i).Item("Tong") = dt_data.Rows(i).Item("so_sv") + dt_data.Rows(i).Item("Hoc_lai") + dt_data.Rows(i).Item("Hoc_vuot")
                    Next

                    grcHocPhan.DataSource = dt_data.DefaultView
                End If
                ' The cursor is restored here on success and in Catch on failure. When validation
                ' fails, the cursor was never changed.
                Cursor = Cursors.Default
                Thongbao("Đã thống kê xong số liệu", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the second pair of statistics with the same filters and binds the returned data
    ''' directly, without adding count columns.
    ''' </summary>
    Private Sub cmdThongKe2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThongKe2.Click
        Try
            If CheckValidate() Then
                Dim objTK As New ThongKeSoLieuDuBao_Bussines
                Cursor = Cursors.WaitCursor
                ' The term is again passed as SelectedIndex + 1.
                If optCTDT.Checked = True Then
                    grcHocPhan.DataSource = objTK.ThongkeTheoCTDT_Nganh2(cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, cmbID_he.SelectedValue, cmbID_khoa.SelectedValue, cmbKhoa_hoc1.SelectedValue, cmbID_nganh.SelectedValue, cmbID_chuyen_nganh.SelectedValue)
                Else
                    grcHocPhan.DataSource = objTK.ThongkeTheoDangKySom_Nganh2(cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, cmbID_he.SelectedValue, cmbID_khoa.SelectedValue, cmbKhoa_hoc1.SelectedValue, cmbID_nganh.SelectedValue, cmbID_chuyen_nganh.SelectedValue)
                End If
                Cursor = Cursors.Default
                Thongbao("Đã thống kê xong số liệu", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the grid to Excel with a title in B1:F1 and a scope line in B3:F3.
    ''' </summary>
    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Without a data source, nothing is exported and a message is shown.
            If grvHocPhan.DataSource IsNot Nothing Then
                Dim utilExcel As New ESSUtility.ExportCommon
                Dim arrXlsCommon As New ArrayList

                Dim sMaBM As String = "THỐNG KÊ SỐ LIỆU DỰ BÁO SINH VIÊN ĐĂNG KÝ"
                Dim oXlsCommon As New ESSUtility.XlsCommon("B1", "F1", sMaBM, New Font("Arial", 14, FontStyle.Regular), Color.Black)
                arrXlsCommon.Add(oXlsCommon)

                Dim strHiuThng As String = ""
                ' optTruong produces a fixed whole-school line. Otherwise each of He, Khoa, Nganh
                ' and chuyen nganh is added in upper case only when its combo has text. With only
                ' He set to "X", the line is "THEO CÁC học phần CỦA HỆ: X".
                If optTruong.Checked = True Then
                    strHiuThng = "THEO học phần CHUNG TOÀN TRƯỜNG"
                Else
                    strHiuThng = "THEO CÁC học phần CỦA " & IIf(cmbID_he.Text <> "", "HỆ: " & cmbID_he.Text.ToUpper, "") & IIf(cmbID_khoa.Text <> "", ", ESSKhoa: " & cmbID_khoa.Text.ToUpper, "") & IIf(cmbID_nganh.Text <> "", ", NGÀNH: " & cmbID_nganh.Text.ToUpper, "") & IIf(cmbID_chuyen_nganh.Text <> "", ", CHUYÊN NGÀNH: " & cmbID_chuyen_nganh.Text.ToUpper, "")
                End If
                Dim oXlsCommon1 As New ESSUtility.XlsCommon("B3", "F3", strHiuThng, New Font("Arial", 12, FontStyle.Regular), Color.Black)
                arrXlsCommon.Add(oXlsCommon1)

                utilExcel.ExportFromDevGridViewToExcel(grvHocPhan, arrXlsCommon, 4, 1, "Arial", 10)
            Else
                Thongbao("Bạn phải mở kế hoạch trước khi xuất ra Excel", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

        ' Placed after the Try block, so the cursor is reset whether the export succeeded, was
        ' skipped or failed.
        Me.Cursor = Cursors.Default
    End Sub

End Class
