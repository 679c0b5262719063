' Drives a form that lists the credit modules of the registration term in mKy_dang_ky. For the
' focused module it shows that module's theory sections, and for the focused section it shows that
' section's practice/discussion groups. The filter combos cascade. The system combo refills the
' intake-year combo, the intake-year (or major) combo refills the faculty combo, and the faculty
' combo refills the specialization combo. Most of these changes end in HienThi_ESSMon_Tin_chi,
' which rebuilds the module grid's RowFilter. Load_TKB creates the shared clsMonTC and plan
' objects that the selection and delete handlers use, and most handlers do nothing while Loader is
' False.
Partial Public Class lorlaVia_LopHocPhanTinChi_DanhSach
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the theory sections of the focused module in the same way as the module
    ''' SelectionChanged handler. It first builds a new Scheduling_TC_Bussines for mKy_dang_ky into
    ''' the shared plan field, so it does not rely on an earlier Load_TKB. It binds the lookup
    ''' editors to the tables themselves rather than to their DefaultViews.
    ''' </summary>
    Private Sub HienThi_ESSData_MonTinChi()
        Try
            If Loader Then
                Dim dtvHemVienData As DataView = grvHocPhanTC.DataSource
                ' A negative FocusedRowHandle means no data row is focused, so the section grid is
                ' unbound instead of being loaded.
                If grvHocPhanTC.FocusedRowHandle >= 0 Then


                    Dim Matrix As DataTable

                    Dim idx_mon_tc As Integer = 0
                    Dim idx_mon As Integer = 0
                    Dim idx_bm As Integer = 0

                    idx_mon_tc = grvHocPhanTC.GetFocusedDataRow("ID_mon_tc")
                    idx_mon = grvHocPhanTC.GetFocusedDataRow("ID_mon")
                    sTen_mon = grvHocPhanTC.GetFocusedDataRow("Ten_mon")

                    Dim gcMonHoc As New ESS.Bussines.MonHoc_Bussines


                    idx_bm = gcMonHoc.GetMonHoc(idx_mon).ID_bm

                    ' Both arguments are 0. The result goes into the shared dtGiangVien, which
                    ' also feeds the teacher lookups of the group grid.
                    dtGiangVien = clsGangVien.HienThi_ESSGiangVien_list(0, 0)

                    plan = New ESS.Bussines.Scheduling_TC_Bussines(mKy_dang_ky)
                    Matrix = plan.DanhSachLopTinChi(idx_mon_tc)

                    grcLopTinChiLT_List.DataSource = Matrix.DefaultView
                    grvLopTinChiLT_List.RefreshData()

                    lueCaID.DataSource = dtCaHoc
                    luePhongHoc.DataSource = dtPhongHoc
                    lueGiaoVien.DataSource = dtGiangVien

                Else
                    grcLopTinChiLT_List.DataSource = Nothing
                End If
            End If
        Catch ex As Exception
            ' Failures are only shown in a message box, so the section grid keeps whatever it was
            ' bound to before.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbID_he_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbID_he.SelectedIndexChanged
        Try
            Dim objDanhMuc As New ESS.Bussines.DanhMuc_Bussines
            Dim SQL As String
            Dim dtTable As DataTable
            ' Tinh_chat=0 is always part of the condition, and the system clause is added only for
            ' a positive selection. For example, a selected value of 3 gives "1=1 AND Tinh_chat=0
            ' And ID_he=3", while 0 lists intake years across all systems.
            SQL = "1=1 AND Tinh_chat=0 "
            If cmbID_he.SelectedValue > 0 Then
                SQL = SQL + " And ID_he=" & CLng(cmbID_he.SelectedValue)
            End If

            ' Khoa_hoc is selected twice, so the returned table has two columns holding the same
            ' values.
            dtTable = objDanhMuc.LoadDanhMuc("Select distinct Khoa_hoc,Khoa_hoc from  STU_Lop where " & SQL)
            FillCombo(cmbKhoa_hoc, dtTable)
            ' Setting the first item can raise cmbKhoa_hoc's SelectedIndexChanged, which then
            ' refills the faculty combo and refilters the modules.
            If cmbKhoa_hoc.Items.Count > 0 Then
                cmbKhoa_hoc.SelectedIndex = 0
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    ''' <summary>
    ''' Shared by the intake-year and major combos. The faculty list comes only from classes
    ''' matching the system and intake year; the major value does not enter this query, but the
    ''' module refilter at the end does use it.
    ''' </summary>
    Private Sub cmbKhoa_hoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbKhoa_hoc.SelectedIndexChanged, cmbID_nganh.SelectedIndexChanged
        Try
            If Loader Then
                Dim objDanhMuc As New ESS.Bussines.DanhMuc_Bussines
                Dim SQL As String
                Dim dtTable As DataTable
                SQL = "1=1"
                If cmbID_he.SelectedValue > 0 Then
                    SQL = SQL + " And l.ID_he=" & CLng(cmbID_he.SelectedValue)
                End If
                If cmbKhoa_hoc.SelectedValue > 0 Then
                    SQL = SQL + " And l.Khoa_hoc=" & CLng(cmbKhoa_hoc.SelectedValue)
                End If
                dtTable = objDanhMuc.LoadDanhMuc("Select distinct l.ID_khoa, Ten_khoa from  STU_Lop l inner join dmKhoa k ON l.ID_khoa=k.ID_khoa where " & SQL)
                FillCombo(cmbID_khoa, dtTable)
                ' A user tied to a faculty has that faculty forced as the selection, replacing
                ' whatever FillCombo left selected. The assignment can raise the faculty handler
                ' and refill the specializations.
                If gobjUser.ID_khoa > 0 Then
                    cmbID_khoa.SelectedValue = gobjUser.ID_khoa
                End If
                Call HienThi_ESSMon_Tin_chi()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Each of system, faculty and intake year narrows the list only when its value is positive.
    ''' With all three at 0 the condition stays "1=1", which lists every specialization linked to
    ''' any class.
    ''' </summary>
    Private Sub cmbID_khoa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbID_khoa.SelectedIndexChanged
        Try
            If Loader Then
                Dim objDanhMuc As New ESS.Bussines.DanhMuc_Bussines
                Dim SQL As String
                Dim dtTable As DataTable
                SQL = "1=1"
                If cmbID_he.SelectedValue > 0 Then
                    SQL = SQL + " And l.ID_he=" & CLng(cmbID_he.SelectedValue)
                End If
                If cmbID_khoa.SelectedValue > 0 Then
                    SQL = SQL + " And l.ID_khoa=" & CLng(cmbID_khoa.SelectedValue)
                End If
                If cmbKhoa_hoc.SelectedValue > 0 Then
                    SQL = SQL + " And l.Khoa_hoc=" & CLng(cmbKhoa_hoc.SelectedValue)
                End If
                dtTable = objDanhMuc.LoadDanhMuc("Select distinct cn.ID_chuyen_nganh,cn.Chuyen_nganh from  STU_Lop l inner join dmChuyenNganh cn On l.ID_chuyen_nganh=cn.ID_chuyen_nganh where " & SQL)
                FillCombo(cmbID_chuyen_nganh, dtTable)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Changing the specialization only refilters modules; it refills no other combo.
    ''' </summary>
    Private Sub cmbID_chuyen_nganh_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbID_chuyen_nganh.SelectedIndexChanged
        Call HienThi_ESSMon_Tin_chi()
    End Sub

    ''' <summary>
    ''' School-wide mode ignores the faculty and specialization combos when filtering. The faculty
    ''' is cleared first because that can raise its handler and refill the specializations; clearing
    ''' the specialization afterwards leaves it empty.
    ''' </summary>
    Private Sub optTruong_CheckedChanged(sender As Object, e As EventArgs) Handles optTruong.CheckedChanged
        cmbID_khoa.SelectedIndex = -1
        cmbID_chuyen_nganh.SelectedIndex = -1
        cmbID_khoa.Enabled = False
        cmbID_chuyen_nganh.Enabled = False
        Call HienThi_ESSMon_Tin_chi()
    End Sub

    ''' <summary>
    ''' Faculty mode re-enables both combos and refills the faculties. A user tied to a faculty then
    ''' gets the faculty combo disabled and fixed to their own faculty.
    ''' </summary>
    Private Sub optKhoa_CheckedChanged(sender As Object, e As EventArgs) Handles optKhoa.CheckedChanged
        cmbID_khoa.Enabled = True

        cmbID_chuyen_nganh.Enabled = True
        Try
            If Loader Then
                ' The intake-year handler ignores sender and e, so it is replayed with Nothing to
                ' rebuild the faculty list for the current system and intake year.
                cmbKhoa_hoc_SelectedIndexChanged(Nothing, Nothing)
                If gobjUser.ID_khoa > 0 Then
                    cmbID_khoa.Enabled = False
                    cmbID_khoa.SelectedValue = gobjUser.ID_khoa
                End If
                Call HienThi_ESSMon_Tin_chi()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' For each module row i, column i of the same view is set read-only when that row's Locked
    ''' value is True and editable otherwise. Any exception ends the loop silently, without a
    ''' message.
    ''' </summary>
    Private Sub KhoaDuLieu()
        Try


            For i As Integer = 0 To grvHocPhanTC.RowCount - 1
                If grvHocPhanTC.GetDataRow(i)("Locked") = True Then
                    grvHocPhanTC.Columns(i).OptionsColumn.ReadOnly = True

                Else
                    grvHocPhanTC.Columns(i).OptionsColumn.ReadOnly = False

                End If

            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Locks every column; passing False unlocks them again.
    ''' </summary>
    Private Sub KhoaDuLieu_LopTH(Locked As Boolean)
        ' Exceptions are swallowed here, so a failure leaves the columns in their earlier state
        ' with no message shown.
        Try
            If Locked Then

                For i As Integer = 0 To grvLopTinChiTH_List.Columns.Count - 1
                    grvLopTinChiTH_List.Columns(i).OptionsColumn.ReadOnly = True

                Next


            Else
                For i As Integer = 0 To grvLopTinChiTH_List.Columns.Count - 1
                    grvLopTinChiTH_List.Columns(i).OptionsColumn.ReadOnly = False
                Next
            End If


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Locks every column; passing False unlocks them again.
    ''' </summary>
    Private Sub KhoaDuLieu_LopLT(Locked As Boolean)
        ' Exceptions are swallowed, as in the group variant, so the theory grid may keep its
        ' earlier lock state.
        Try
            If Locked Then

                For i As Integer = 0 To grvLopTinChiLT_List.Columns.Count - 1
                    grvLopTinChiLT_List.Columns(i).OptionsColumn.ReadOnly = True

                Next


            Else
                For i As Integer = 0 To grvLopTinChiLT_List.Columns.Count - 1
                    grvLopTinChiLT_List.Columns(i).OptionsColumn.ReadOnly = False
                Next
            End If


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the module filter from the current combos, joining one equality clause per selected
    ''' value with AND. It runs only with a positive mKy_dang_ky and Loader set; otherwise the
    ''' module grid is unbound. It returns early while the grid has no source, that is, before
    ''' Load_TKB has bound one.
    ''' </summary>
    Private Sub HienThi_ESSMon_Tin_chi()
        If mKy_dang_ky > 0 And Loader Then
            If grvHocPhanTC.DataSource Is Nothing Then Exit Sub
            Dim dtvHemVienData As DataView = grvHocPhanTC.DataSource
            dtvHemVienData.RowFilter = "1=1"
            ' Trace: system 2, intake year 15, a user tied to faculty 4, and no major or
            ' specialization selected. Faculty mode is forced, and the result is "1=1 AND ID_he=2
            ' AND Khoa_hoc=15 AND ID_khoa=4".
            Dim strFilter As String = "1=1"
            If cmbID_he.SelectedValue IsNot Nothing Then
                strFilter = strFilter & " AND ID_he=" & cmbID_he.SelectedValue.ToString
            End If
            If cmbKhoa_hoc.SelectedValue IsNot Nothing Then
                strFilter = strFilter & " AND Khoa_hoc=" & cmbKhoa_hoc.SelectedValue.ToString
            End If
            ' Truong
            If gobjUser.ID_khoa > 0 Then
                ' Setting these check states raises the option handlers, and optKhoa's handler
                ' calls back into this method. That re-entry happens only while a state actually
                ' changes, so it stops after the first forced switch.
                optTruong.Checked = False
                optKhoa.Checked = True
                optTruong.Enabled = False
            End If
            If optTruong.Checked Then
                ' In school-wide mode the faculty, major and specialization clauses are only range
                ' checks, so every non-negative ID passes whatever the combos hold.
                strFilter += " AND ID_khoa>=0"
                strFilter += " AND ID_nganh>=0"
                strFilter += " AND ID_chuyen_nganh>=0"
            Else
                ' For a user tied to a faculty, the faculty clause takes the user's own ID, not
                ' the combo value, so editing the combo cannot widen the list.
                If gobjUser.ID_khoa > 0 Then
                    strFilter = strFilter & " AND ID_khoa=" & gobjUser.ID_khoa.ToString
                    If cmbID_nganh.SelectedValue IsNot Nothing Then
                        strFilter = strFilter & " AND ID_nganh=" & cmbID_nganh.SelectedValue.ToString
                    End If
                    If cmbID_chuyen_nganh.SelectedValue IsNot Nothing Then
                        strFilter = strFilter & " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh.SelectedValue.ToString
                    End If

                Else

                    If cmbID_khoa.SelectedValue IsNot Nothing Then
                        strFilter = strFilter & " AND ID_khoa=" & cmbID_khoa.SelectedValue.ToString
                    End If
                    If cmbID_nganh.SelectedValue IsNot Nothing Then
                        strFilter = strFilter & " AND ID_nganh=" & cmbID_nganh.SelectedValue.ToString
                    End If
                    If cmbID_chuyen_nganh.SelectedValue IsNot Nothing Then
                        strFilter = strFilter & " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh.SelectedValue.ToString
                    End If
                End If
            End If


            ' The filter is set on the same DataView the grid shows, so the caption count below
            ' covers only the rows that pass it.
            dtvHemVienData.RowFilter = strFilter

            grcHocPhanTC.DataSource = dtvHemVienData
            grvHocPhanTC.ViewCaption = "DANH SÁCH HỌC PHẦN TÍN CHỈ: " + dtvHemVienData.Count.ToString + " HP"
            grvHocPhanTC.RefreshData()
            ' The lock state is applied again because the set of visible rows has just changed.
            Call KhoaDuLieu()

        Else
            grcHocPhanTC.DataSource = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Loads the focused module's theory sections through the shared plan and puts the module name
    ''' in upper case into both section captions. It binds the slot, room and teacher lookups to
    ''' views of the shared tables. If plan was never created, the call raises an exception that the
    ''' Catch turns into a message box.
    ''' </summary>
    Private Sub grvHocPhanTC_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles grvHocPhanTC.SelectionChanged
        Try
            Dim Matrix As DataTable
            If Loader = True Then
                If grvHocPhanTC.GetFocusedDataRow IsNot Nothing Then
                    Dim idx_mon_tc As Integer = 0
                    Dim idx_mon As Integer = 0
                    Dim idx_bm As Integer = 0


                    Dim idx_lop_mh_goc As Integer = 0

                    idx_mon_tc = grvHocPhanTC.GetFocusedDataRow("ID_mon_tc")
                    idx_mon = grvHocPhanTC.GetFocusedDataRow("ID_mon")
                    ' sTen_mon is kept in a shared field; the captions set just below read it.
                    sTen_mon = grvHocPhanTC.GetFocusedDataRow("Ten_mon")

                    Dim dtvHemVienData As DataView = grvHocPhanTC.DataSource

                    grvLopTinChiLT_List.ViewCaption = "DANH SÁCH LỚP TÍN CHỈ LÝ THUYẾT " & "CỦA HỌC PHẦN: " & sTen_mon.ToUpper
                    grvLopTinChiTH_List.ViewCaption = "DANH SÁCH LỚP TÍN CHỈ THỰC HÀNH/THẢO LUẬN/BÀI TẬP " & "CỦA HỌC PHẦN: " & sTen_mon.ToUpper
                    Dim gcMonHoc As New ESS.Bussines.MonHoc_Bussines
                    idx_bm = gcMonHoc.GetMonHoc(idx_mon).ID_bm

                    dtGiangVien = clsGangVien.HienThi_ESSGiangVien_list(0, 0)

                    ' Uses the plan last built by Load_TKB or HienThi_ESSData_MonTinChi, so the
                    ' sections come from the term that was active when it was built.
                    Matrix = plan.DanhSachLopTinChi(idx_mon_tc)

                    grcLopTinChiLT_List.DataSource = Matrix.DefaultView
                    grvLopTinChiLT_List.RefreshData()

                    lueCaID.DataSource = dtCaHoc.DefaultView
                    luePhongHoc.DataSource = dtPhongHoc.DefaultView
                    lueGiaoVien.DataSource = dtGiangVien.DefaultView



                    ' A locked module makes every theory-section column read-only; any other module
                    ' makes them editable again.
                    If grvHocPhanTC.GetFocusedDataRow("Locked") = True Then
                        KhoaDuLieu_LopLT(True)
                    Else
                        KhoaDuLieu_LopLT(False)
                    End If




                Else
                    ' Without a focused module the section grid is unbound and both captions are
                    ' reset, while the group grid keeps its current data source.
                    grcLopTinChiLT_List.DataSource = Nothing
                    grvLopTinChiLT_List.ViewCaption = "DANH SÁCH LỚP TÍN CHỈ"

                    grvLopTinChiTH_List.ViewCaption = "DANH SÁCH LỚP TÍN CHỈ THỰC HÀNH/THẢO LUẬN/BÀI TẬP "
                End If

            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the groups of the focused theory section, keyed by its ID_lop_tc, and binds the group
    ''' lookups to the shared slot, teacher and room tables.
    ''' </summary>
    Private Sub grvLopTinChiLT_DanhSach_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles grvLopTinChiLT_List.SelectionChanged
        Try
            Dim Matrix As DataView
            If Loader = True Then
                If grvLopTinChiLT_List.GetFocusedDataRow IsNot Nothing Then
                    Matrix = grvLopTinChiLT_List.DataSource
                    Dim mLopTinChiTH_List As DataTable
                    mLopTinChiTH_List = plan.DanhSachNhomTinChi(grvLopTinChiLT_List.GetFocusedDataRow("ID_lop_tc"))
                    grcLopTinChiTH_List.DataSource = mLopTinChiTH_List.DefaultView
                    grvLopTinChiTH_List.RefreshData()


                    lueCaHocTH.DataSource = dtCaHoc.DefaultView
                    lueGiaoVienTH.DataSource = dtGiangVien.DefaultView
                    luePhongHocTH.DataSource = dtPhongHoc.DefaultView

                    ' The lock comes from the focused module row, not from the section, so groups
                    ' follow the lock state of their parent module.
                    If grvHocPhanTC.GetFocusedDataRow("Locked") = True Then
                        KhoaDuLieu_LopTH(True)
                    Else
                        KhoaDuLieu_LopTH(False)
                    End If
                Else
                    grcLopTinChiTH_List.DataSource = Nothing
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Builds clsMonTC and plan for the current mKy_dang_ky and binds the full module list without
    ''' any filter. Both objects keep that term until this runs again, so it has to be called after
    ''' the term changes.
    ''' </summary>
    Private Sub Load_TKB()
        clsMonTC = New ESS.Bussines.MonTinChi_Bussines(mKy_dang_ky)
        plan = New ESS.Bussines.Scheduling_TC_Bussines(mKy_dang_ky)
        grcHocPhanTC.DataSource = clsMonTC.DanhSachMonTinChi().DefaultView
        grvHocPhanTC.RefreshData()
    End Sub

    Private Sub cmdAdd_Multi_OBSATEC_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdAdd_Multi_OBSATEC.ItemClick

    End Sub

    Private Sub cmdEdit_OBSATEC_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdEdit_OBSATEC.ItemClick

    End Sub

    ''' <summary>
    ''' After a Yes answer, deletes every section of the focused module, then its registration
    ''' scope, then the module record. The module is then dropped from the in-memory collection and
    ''' the list is reloaded.
    ''' </summary>
    Private Sub cmdXoa_ESSHPTC_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdXoa_ESSHPTC.ItemClick
        Try
            If mKy_dang_ky > 0 Then
                ' The confirmation is asked before the focused row is checked. If no row is
                ' focused, a Yes answer does nothing.
                If Thongbao("Chắc chắn muốn xoá học phần này không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = vbYes Then
                    If grvHocPhanTC.FocusedRowHandle >= 0 Then


                        Dim idx_mon As Integer
                        Dim dtvHemVienData As DataView = grvHocPhanTC.DataSource
                        ' An empty view shows a message instead of deleting anything.
                        If dtvHemVienData.Count > 0 Then
                            idx_mon = grvHocPhanTC.GetFocusedDataRow("idx_mon")
                            If idx_mon >= 0 Then


                                ' The sections to delete come from the in-memory dsLopTinChi of
                                ' the collection item at index idx_mon, not from the section grid.
                                For i As Integer = 0 To clsMonTC.Item(idx_mon).dsLopTinChi.Count - 1
                                    clsMonTC.Xoa_ESSLopTinChi(clsMonTC.Item(idx_mon).dsLopTinChi.Item(i).ID_lop_tc)
                                Next
                                clsMonTC.Xoa_ESSPhamViDangKy(clsMonTC.Item(idx_mon).ID_mon_tc)
                                clsMonTC.Xoa_ESSMonTinChi(clsMonTC.Item(idx_mon).ID_mon_tc)
                                clsMonTC.Remove(idx_mon)
                                grvHocPhanTC.DeleteSelectedRows()
                                grvHocPhanTC.RefreshData()
                                ' Load_TKB binds a fresh unfiltered view built from new objects.
                                ' HienThi_ESSMon_Tin_chi then applies the current combo filter to
                                ' that new view again.
                                Call Load_TKB()
                                HienThi_ESSMon_Tin_chi()
                            End If
                        Else
                            Thongbao("Chưa có thông tin cần xoá !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        End If


                    End If

                End If
            Else
                Thongbao("Hãy chọn kỳ đăng ký !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If


        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdAsign_LTC_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdAsign_LTC.ItemClick

    End Sub

    Private Sub cmdAsign_LHC_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdAsign_LHC.ItemClick

    End Sub

    Private Sub cmdThongKe_PH_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdThongKe_PH.ItemClick

    End Sub

    Private Sub cmdThongKe_GV_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdThongKe_GV.ItemClick

    End Sub

    Private Sub cmdThongKe_LTC_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdThongKe_LTC.ItemClick

    End Sub

    Private Sub cmdViewAPrint_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub cmdAdd_LTC_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdAdd_LTC.ItemClick

    End Sub

    Private Sub cmdAdd_LTH_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdAdd_LTH.ItemClick

    End Sub
End Class
