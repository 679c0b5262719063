' Toolbar and lookup handlers for a subject-plan grid. They move the credit classes of a plan row
' to another subject, open the week-shift dialog for chosen classes, and swap an old subject code
' for a new one across many classes' curricula, plans, marks and credit classes, exporting a
' status table. They also fill empty plan rooms from each class's room and re-run the grid filter.
' The handlers share the form's registration period, week range, school year and the grid's
' DataView; the period must be chosen first. Both credit-class moves create a credit subject, run
' ImportMonTinChi, repoint the credit classes, then refresh their registration range.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraSplashScreen
Imports ESS.Business
Imports ESS.Bussines
Imports ESS.Objects
Imports ESS.Utility
Imports ESSConnect

Partial Public Class frmKeHoachMonChiTietList_New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves every credit class of the focused plan row's class and subject to a credit subject for
    ''' another subject picked by the user, within the current registration period. It stops before
    ''' any write if no credit class matches, if a student already has a receipt line for one of
    ''' them, or if more than one target subject is picked.
    ''' </summary>
    Private Sub btnChuyenLopTinChiSangMonKhac_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles _
        btnChuyenLopTinChiSangMonKhac.ItemClick
        Try
            ' A period of 0 or less means none is chosen, so nothing is read or written.
            If mKy_dang_ky > 0 Then
                Dim objBus As New MonTinChi_Bussines()
                ' With no focused data row, dr is Nothing and the next field read throws; the
                ' outer Catch turns that into a message.
                Dim dr As DataRow = grvDanhSach.GetFocusedDataRow()

                Dim id_lop As Integer = CInt(dr("ID_lop"))
                Dim id_mon As Integer = CInt(dr("ID_mon"))
                Dim id_kh_mon As Integer = CInt(dr("ID_kh_mon"))
                ' CStr on a DBNull field throws, so ID_lops, ID_cb and ID_co_so must be filled on
                ' the plan row.
                Dim id_lops As String = CStr(dr("ID_lops"))
                Dim id_cb As String = CStr(dr("ID_cb"))
                Dim id_co_so As String = CStr(dr("ID_co_so"))

                Dim tbMTC As DataTable = Connect.SelectTable("Select ID_mon_tc,Ky_dang_ky,ID_mon,So_tin_chi,ID_co_so_dao_tao FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky=" & mKy_dang_ky, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                ' The period condition sits in the JOIN's ON clause. It restricts the credit
                ' subjects, and only credit classes tied to them come back.
                Dim strQuery As String = " Select mtc.ID_mon_tc,mtc.Ky_dang_ky,mtc.ID_mon,mtc.So_tin_chi,ltc.isThuc_hanh, " &
                    " ltc.STT_lop, ltc.ID_cb, ltc.ID_phong, ltc.ID_lop_tc, ltc.ID_lop_lt, ltc.Ten_lop_hp, ltc.ID_dts, ltc.ID_lops, " &
                    " ltc.Tu_tuan, ltc.Den_tuan,  ltc.Tu_ngay, ltc.Den_ngay  FROM PLAN_MonTinChi_TC mtc " &
                    " JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_mon_tc = mtc.ID_mon_tc  AND mtc.Ky_dang_ky = " & mKy_dang_ky
                Dim tbMTCTC As DataTable = Connect.SelectTable(strQuery, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                Dim rows() As DataRow


                ' With no wildcard, Like here is an exact text match. For class 12, subject 40 and
                ' ID_lops "12,15", the filter keeps credit classes of subject 40 whose ID_lops is
                ' exactly "12" or exactly "12,15".
                If id_lops <> "" Then
                    rows = tbMTCTC.Select("ID_mon = " & id_mon & " AND (ID_lops Like '" & id_lop & "' OR ID_lops Like '" & id_lops & "')")
                Else
                    rows = tbMTCTC.Select("ID_mon = " & id_mon & " AND (ID_lops Like '" & id_lop & "')")
                End If


                If rows.Length = 0 Then
                    Thongbao("Môn này của lớp này chưa có lớp tín chỉ, không cần phải sử dụng chưc năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If

                ' A credit class counts as paid if any of its students has a receipt detail row
                ' for that credit subject. One such class blocks the whole move, so no class is
                ' moved while others stay behind.
                For i As Integer = 0 To rows.Length - 1
                    Dim ID_mon_tc As Integer = CInt(rows(i)("ID_mon_tc"))
                    Dim ID_lop_tc As Integer = CInt(rows(i)("ID_lop_tc"))
                    Dim tbDK As DataTable = Connect.SelectTable(" SELECT c.* FROM STU_DanhSachLopTinChi a JOIN " & _
                        " ACC_BienLaiThu b ON b.ID_sv = a.ID_sv JOIN " & _
                        " ACC_BienLaiThuChiTiet c ON c.ID_bien_lai = b.ID_bien_lai " & _
                        " WHERE a.ID_lop_tc = " & ID_lop_tc & " AND c.ID_mon_tc = " & ID_mon_tc, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                    If tbDK.Rows.Count > 0 Then
                        Thongbao("Trong lớp tín chỉ " & rows(i)("Ten_lop_hp") & " đã có sinh viên đóng tiền, bạn không thể thực hiện thao tác này nữa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                Next

                ' ToTable returns a copy, so removing rows below leaves the grid's data untouched.
                Dim tb As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable
                ' The loop walks backwards so removing a row does not shift rows not yet visited.
                ' For focused class 12 and subject 40, row (12, 41) stays, while (12, 40) and (13,
                ' 41) go, leaving the class's other planned subjects as choices.
                For i As Integer = tb.Rows.Count - 1 To 0 Step -1
                    If (tb.Rows(i)("ID_lop") <> id_lop Or (tb.Rows(i)("ID_lop") = id_lop AndAlso tb.Rows(i)("ID_mon") = id_mon)) Then tb.Rows.Remove(tb.Rows(i))
                Next

                Dim frm As lorlaVia_LuaChonLopMonHanhChinh = New lorlaVia_LuaChonLopMonHanhChinh(tb)
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.ShowDialog()
                ' The picker returns its choice through Tag; Tag stays Nothing when the user picks
                ' nothing, and then nothing is changed.
                If frm.Tag IsNot Nothing Then
                    Dim tbResult As DataTable = CType(frm.Tag, DataTable)
                    If tbResult.Rows.Count > 1 Then
                        Thongbao("Bạn chỉ lựa chọn được 1 môn học trong kế hoạch môn", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If

                    ' Rows(0) needs at least one picked row. An empty result throws here and ends
                    ' in the Catch message.
                    Dim ID_mon_muon_chuyen As Integer = CInt(tbResult.Rows(0)("ID_mon"))

                    Dim rowsMTC() As DataRow = tbMTC.Select("ID_mon='" & ID_mon_muon_chuyen & "' AND ID_co_so_dao_tao = '" & id_co_so & "'")
                    Dim IDMonTinChiMoi As Integer = 0

                    Dim flag As Boolean = True
                    Dim ltc As New ESSLopTinChi()
                    ltc.Tu_tuan = 0
                    ltc.Den_tuan = 0

                    Dim isFindLopTinChi As Boolean = True


                    'Add môn vào bảng môn tín chỉ
                    Dim objTC As ESSMonTinChi = New ESSMonTinChi()
                    objTC.Ky_dang_ky = mKy_dang_ky
                    objTC.Ky_hieu_lop_tc = GetValueFromMon(ID_mon_muon_chuyen, "Ky_hieu")
                    objTC.So_tien = 0

                    objTC.ID_mon = ID_mon_muon_chuyen
                    ' Hours come from the target subject through GetValueFromMon. A non-numeric
                    ' value becomes 0 rather than failing CDbl.
                    objTC.So_hoc_trinh = CDbl(IIf((IsNumeric(GetValueFromMon(ID_mon_muon_chuyen, "So_hoc_trinh"))), GetValueFromMon(ID_mon_muon_chuyen, "So_hoc_trinh"), 0))
                    objTC.He_so = 1
                    objTC.Ly_thuyet = CDbl(IIf((IsNumeric(GetValueFromMon(ID_mon_muon_chuyen, "Ly_thuyet"))), GetValueFromMon(ID_mon_muon_chuyen, "Ly_thuyet"), 0))
                    objTC.Thuc_hanh = CDbl(IIf((IsNumeric(GetValueFromMon(ID_mon_muon_chuyen, "Thuc_hanh"))), GetValueFromMon(ID_mon_muon_chuyen, "Thuc_hanh"), 0))
                    objTC.ID_co_so = CInt(id_co_so)

                    ' The new credit subject must exist before any credit class points at it. A
                    ' result of 0 or less stops here, before the loop that repoints classes.
                    IDMonTinChiMoi = objBus.ThemMoi_ESSMonTinChi(objTC)
                    If IDMonTinChiMoi <= 0 Then
                        Thongbao("Không thêm được môn tín chỉ mới, chưa chuyển lớp tín chỉ nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                    objTC.ID_mon_tc = IDMonTinChiMoi
                    ' ImportMonTinChi receives the new ID_mon_tc together with the period's
                    ' credit-subject table read above.
                    ImportMonTinChi(objTC, tbMTC)
                    'End import

                    If IDMonTinChiMoi > 0 Then
                        'Đồng bộ thời khóa biểu

                        Dim queryTKB As New ThoiKhoaBieu_OISP(mKy_dang_ky, mTu_tuan, mDen_tuan, 0, True)

                        ' Each credit class is repointed on its own, then CapNhatPhamViDangKy
                        ' refreshes that class's registration range for the new credit subject.
                        For i As Integer = 0 To rows.Length - 1
                            Dim ID_lop_tc As Integer = CInt(rows(i)("ID_lop_tc"))


                            Connect.Execute("UPDATE PLAN_LopTinChi_TC SET ID_mon_tc = " & IDMonTinChiMoi & " WHERE ID_lop_tc = " & rows(i)("ID_lop_tc"))
                            queryTKB.CapNhatPhamViDangKy(ID_lop_tc, Nothing)
                        Next
                        Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If

                End If
            Else
                Thongbao("Chưa chọn đợt học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If


        Catch ex As Exception
            ' Every failure, including bad casts from the grid row, ends here as a message.
            ' Updates already run are not undone.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick classes for the form's school year, then opens the week-shift dialog for
    ''' those classes in the current registration period.
    ''' </summary>
    Private Sub btnDichChuyenTuanChoDot_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDichChuyenTuanChoDot.ItemClick
        Try
            If mKy_dang_ky > 0 Then
                Dim frm As lorlaVia_LuaChonLopHanhChinh = New lorlaVia_LuaChonLopHanhChinh(mNam_hoc)
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.ShowDialog()
                If frm.Tag IsNot Nothing Then
                    Dim tbResult As DataTable = CType(frm.Tag, DataTable)

                    ' Builds the class-id and class-name strings for the week-shift dialog from
                    ' the picked rows' ID_lop and Ten_lop columns.
                    Dim ID_lops As String = GetTableList(tbResult, "ID_lop")
                    Dim ID_lops_name As String = GetTableList(tbResult, "Ten_lop")

                    Dim frmDichChuyenTuan As New lorlaVia_DichChuyenTuan(mKy_dang_ky, ID_lops, ID_lops_name)
                    frmDichChuyenTuan.StartPosition = FormStartPosition.CenterScreen
                    frmDichChuyenTuan.ShowDialog()
                End If
            Else
                Thongbao("Chưa chọn kỳ đăng ký", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    ''' <summary>
    ''' Replaces an old subject code with a new one for each picked class: curriculum detail,
    ''' subject plan, marks, and then credit classes under a new credit subject. One outcome per
    ''' class is written to Trang_thai and exported.
    ''' </summary>
    Private Sub btnChuyenMonHocCacLopHanhChinh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnChuyenMonHocCacLopHanhChinh.ItemClick
        Try
            If mKy_dang_ky > 0 Then
                ' Only these three user names, compared in lower case, may run the swap.
                If Not ("supportuser,admin,adminuser".Split(",")).Contains(gobjUser.UserName.ToLower()) Then
                    MessageBox.Show("Tài khoản của bạn không có quyền sử dụng chức năng này", "Thông báo",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Error)
                    Exit Sub
                End If

                If MessageBox.Show("Chức năng này sẽ quyét môn học trong những chương trình đào tạo và kế hoạch môn của các lớp, nếu đủ điều kiện sẽ tiến hành thêm môn vào ctđt và đổi môn ở kế hoạch", "Thông báo",
                                    MessageBoxButtons.YesNo,
                                    MessageBoxIcon.Information) = DialogResult.No Then
                    Exit Sub
                End If

                ' Codes are matched against Ky_hieu exactly. Quotes are doubled before they go
                ' into the SQL text.
                Dim maMonCu As String = InputBox("Nhập mã môn cũ", "Nhập mã môn")
                Dim maMonMoi As String = InputBox("Nhập mã môn mới", "Nhập mã môn")

                Dim tbMonHocCu As DataTable = Connect.SelectTable("SELECT * FROM dmMonHoc WHERE Ky_hieu = N'" & maMonCu.Replace("'", "''") & "'", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                Dim tbMonHocMoi As DataTable = Connect.SelectTable("SELECT * FROM dmMonHoc WHERE Ky_hieu = N'" & maMonMoi.Replace("'", "''") & "'", False, CacheConnect.CacheExpiryTime.FiveMinutes)

                ' Both codes must exist in the subject catalogue, and the first matching row of
                ' each is used.
                If tbMonHocCu.Rows.Count = 0 Or tbMonHocMoi.Rows.Count = 0 Then
                    MessageBox.Show("Mã môn không tồn tại danh mục môn, kiểm tra lại", "Thông báo",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Error)
                    Exit Sub
                End If

                Dim id_mon_cu As Integer = CInt(tbMonHocCu.Rows(0)("ID_mon"))
                Dim id_mon_moi As Integer = CInt(tbMonHocMoi.Rows(0)("ID_mon"))
                ' The new subject's credit count is copied to the new credit subject below, so a
                ' zero count stops the run before any class is touched.
                Dim so_hoc_trinh As Integer = CInt(tbMonHocMoi.Rows(0)("So_hoc_trinh"))

                If (so_hoc_trinh = 0) Then
                    MessageBox.Show("Số học trình môn: " & maMonMoi & " bằng 0", "Thông báo",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Error)
                    Exit Sub
                End If

                Dim frm As lorlaVia_LuaChonLopHanhChinh = New lorlaVia_LuaChonLopHanhChinh(mNam_hoc)
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.ShowDialog()
                If frm.Tag IsNot Nothing Then
                    Dim tbResult As DataTable = CType(frm.Tag, DataTable)
                    ' Trang_thai records one outcome per class and is exported to Excel at the
                    ' end. A class whose subject-credit insert returns 0 or less gets an error
                    ' status.
                    If Not tbResult.Columns.Contains("Trang_thai") Then
                        tbResult.Columns.Add("Trang_thai")
                    End If
                    ' This is the DataView's underlying table, not a copy, so it holds rows the
                    ' current filter hides.
                    Dim tbSource As DataTable = CType(grvDanhSach.DataSource, DataView).Table
                    Dim queryKeHoach As New ThoiKhoaBieu_OISP(mKy_dang_ky, mTu_tuan, mDen_tuan, 0, True)
                    Dim MTCBus As MonTinChi_Bussines = New MonTinChi_Bussines()


                    For i As Integer = 0 To tbResult.Rows.Count - 1
                        ' ShowForm runs on every pass. The last argument False keeps it from
                        ' raising when the wait form is already open, and the description shows
                        ' progress as i+1 of the total.
                        SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                        SplashScreenManager.Default.SetWaitFormDescription("Tiến độ: " & i + 1 & " / " & tbResult.Rows.Count)
                        Dim dr As DataRow = tbResult.Rows(i)
                        Dim id_lop As Integer = CInt(dr("ID_lop"))
                        Dim id_dt As Integer = CInt(dr("ID_dt"))
                        ' A class with no curriculum gets a status and is skipped before any
                        ' update.
                        If id_dt <= 0 Then
                            dr("Trang_thai") = "Lớp này chưa gán chương trình đào tạo nào"
                            Continue For
                        End If
                        'Kiểm tra môn học trong chương trình đào tạo, nếu có thì tiến hành chuyển
                        Dim tbCTDTChiTiet As DataTable = Connect.SelectTable(" SELECT * FROM PLAN_ChuongTrinhDaoTaoChiTiet " & _
                                                                              " WHERE  ID_dt = " & id_dt & " And  ID_mon = " & id_mon_cu, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                        ' Only the first curriculum row for the old subject is switched. If the
                        ' curriculum already lists the new subject, the IF NOT EXISTS guard leaves
                        ' the old row as it is.
                        If tbCTDTChiTiet.Rows.Count > 0 Then
                            Try
                                Connect.Execute(" IF NOT EXISTS(SELECT * FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_dt = " & id_dt & " AND ID_mon = " & id_mon_moi & " ) " & _
                                " BEGIN" & _
                                "      UPDATE PLAN_ChuongTrinhDaoTaoChiTiet SET ID_mon = " & id_mon_moi & " WHERE ID_dt_mon = " & tbCTDTChiTiet.Rows(0)("ID_dt_mon") & _
                                " END")
                            Catch ex As Exception
                                dr("Trang_thai") = "Lỗi quá trình chuyển ctđt: " & ex.Message
                                Continue For
                            End Try
                        End If
                        Try
                            ' Steps run one after another without being undone. A failure in a
                            ' later step keeps the changes from the earlier steps for this class,
                            ' and only its status reports the error.
                            Connect.Execute(" IF EXISTS(SELECT * FROM PLAN_KeHoachMon WHERE ID_lop = " & id_lop & " And ID_mon = " & id_mon_cu & ") " & _
                            " BEGIN" & _
                            "      UPDATE PLAN_KeHoachMon SET ID_mon = " & id_mon_moi & " WHERE ID_lop = " & id_lop & " And ID_mon = " & id_mon_cu & " " & _
                            " END")
                        Catch ex As Exception
                            dr("Trang_thai") = "Lỗi quá trình chuyển kế hoạch môn: " & ex.Message
                            Continue For
                        End Try

                        ' A marks failure keeps the curriculum and plan changes already made for
                        ' this class.
                        Try
                            ' The marks update filters by curriculum and by the students of this
                            ' class, so classes sharing the curriculum but not selected keep
                            ' their marks on the old subject, as their plans do.
                            Connect.Execute(" UPDATE a SET a.ID_mon = " & id_mon_moi & " " & _
                            " FROM MARK_Diem_TC a WHERE ID_dt = " & id_dt & " And ID_mon = " & id_mon_cu & _
                            " AND a.ID_sv IN (SELECT ID_sv FROM STU_DanhSach WHERE ID_lop = @ID_lop)", New SqlClient.SqlParameter("@ID_lop", id_lop))
                        Catch ex As Exception
                            dr("Trang_thai") = "Lỗi quá trình chuyển điểm: " & ex.Message
                            Continue For
                        End Try

                        ' tbSource was read from the grid before the loop, so it still shows the
                        ' old subject after the plan update above. It is the view's whole table,
                        ' so a class hidden by the filters is still found here.
                        Dim ketquaFind_KeHoachMon() As DataRow = tbSource.Select("ID_lop = " & id_lop & " And ID_mon = " & id_mon_cu)
                        ' No matching row means the grid never showed this class with the old
                        ' subject, and only the not-in-plan status is written.
                        If ketquaFind_KeHoachMon.Length > 0 Then
                            Dim id_lops As String = CStr(ketquaFind_KeHoachMon(0)("ID_lops"))
                            Dim id_cb As String = CStr(ketquaFind_KeHoachMon(0)("ID_cb"))
                            Dim id_co_so As String = CStr(ketquaFind_KeHoachMon(0)("ID_co_so"))

                            ' Both tables are read again on each pass, so credit subjects added
                            ' for earlier classes in this loop are present.
                            Dim tbMTC As DataTable = Connect.SelectTable("Select ID_mon_tc, Ky_dang_ky, ID_mon, So_tin_chi, ID_co_so_dao_tao FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky=" & mKy_dang_ky, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                            Dim strQuery As String = " Select mtc.ID_mon_tc, mtc.Ky_dang_ky, mtc.ID_mon, mtc.So_tin_chi, ltc.isThuc_hanh, " & _
                                " ltc.STT_lop, ltc.ID_cb, ltc.ID_phong, ltc.ID_lop_tc, ltc.ID_lop_lt, ltc.Ten_lop_hp, ltc.ID_dts, ltc.ID_lops, " & _
                                " ltc.Tu_tuan, ltc.Den_tuan,  ltc.Tu_ngay, ltc.Den_ngay  FROM PLAN_MonTinChi_TC mtc " & _
                                " JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_mon_tc = mtc.ID_mon_tc  And mtc.Ky_dang_ky = " & mKy_dang_ky
                            Dim tbMTCTC As DataTable = Connect.SelectTable(strQuery, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                            Dim rows() As DataRow
                            ' Same exact-text match as the single-class move, but on the old
                            ' subject. For class 12 with ID_lops "12,15", credit classes whose
                            ' ID_lops is "12" or "12,15" are taken.
                            If id_lops <> "" Then
                                rows = tbMTCTC.Select("ID_mon = " & id_mon_cu & " And (ID_lops Like '" & id_lop & "' OR ID_lops Like '" & id_lops & "')")
                            Else
                                rows = tbMTCTC.Select("ID_mon = " & id_mon_cu & " AND (ID_lops Like '" & id_lop & "')")
                            End If
                            ' Curriculum, plan and marks have already been switched by this point.
                            ' Only the credit-class step is skipped.
                            If rows.Length = 0 Then
                                dr("Trang_thai") = "Môn: " & maMonCu & " của lớp này chưa có lớp tín chỉ, không cần tìm lớp tc và chuyển"
                                Continue For
                            End If
                            Dim rowsMTC() As DataRow = tbMTC.Select("ID_mon='" & id_mon_moi & "' AND ID_co_so_dao_tao = '" & id_co_so & "'")
                            Dim IDMonTinChiMoi As Integer = 0

                            Dim flag As Boolean = True
                            Dim ltc As New ESSLopTinChi()
                            ltc.Tu_tuan = 0
                            ltc.Den_tuan = 0

                            Dim isFindLopTinChi As Boolean = True


                            'Add môn vào bảng môn tín chỉ
                            Dim objTC As ESSMonTinChi = New ESSMonTinChi()
                            objTC.Ky_dang_ky = mKy_dang_ky
                            objTC.Ky_hieu_lop_tc = GetValueFromMon(id_mon_moi, "Ky_hieu")
                            objTC.So_tien = 0

                            objTC.ID_mon = id_mon_moi
                            ' Unlike the single-class move, theory and practice hours are set to
                            ' 0, and the credit count comes from the catalogue row read at the
                            ' start.
                            objTC.So_hoc_trinh = so_hoc_trinh
                            objTC.He_so = 1
                            objTC.Ly_thuyet = 0
                            objTC.Thuc_hanh = 0
                            objTC.ID_co_so = CInt(id_co_so)

                            ' A failed insert leaves this class's credit classes on the old credit
                            ' subject, while its plan already shows the new subject.
                            IDMonTinChiMoi = MTCBus.ThemMoi_ESSMonTinChi(objTC)
                            If IDMonTinChiMoi <= 0 Then
                                dr("Trang_thai") = "Lỗi quá trình thêm môn tín chỉ mới"
                                Continue For
                            End If
                            objTC.ID_mon_tc = IDMonTinChiMoi
                            ' ImportMonTinChi is called with the period table read on this pass,
                            ' before any credit class is repointed.
                            ImportMonTinChi(objTC, tbMTC)
                            'End import

                            If IDMonTinChiMoi > 0 Then
                                'Đồng bộ thời khóa biểu

                                For j As Integer = 0 To rows.Length - 1
                                    Dim ID_lop_tc As Integer = CInt(rows(j)("ID_lop_tc"))

                                    ' Each credit class is repointed, and its registration range
                                    ' is refreshed through the shared ThoiKhoaBieu_OISP object
                                    ' built before the loop.
                                    Connect.Execute("UPDATE PLAN_LopTinChi_TC SET ID_mon_tc = " & IDMonTinChiMoi & " WHERE ID_lop_tc = " & rows(j)("ID_lop_tc"))
                                    queryKeHoach.CapNhatPhamViDangKy(ID_lop_tc, Nothing)
                                Next
                                ' Success is recorded only after every matching credit class has
                                ' been repointed.
                                dr("Trang_thai") = "Thành công"
                            End If
                        Else
                            dr("Trang_thai") = "Môn: " & maMonCu & " không có trong kế hoạch môn của lớp"
                        End If

                    Next
                    ' The status table is exported only when classes were picked. Cancelling the
                    ' picker exports nothing.
                    SplashScreenManager.CloseForm(False)
                    ExportDataTableToExcel(tbResult)
                End If
            Else
                ' Closing here is harmless when no wait form was shown; the Finally closes it
                ' again in every case.
                SplashScreenManager.CloseForm(False)
                Thongbao("Chưa chọn đợt học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            ' Errors outside the per-class Try blocks end the whole run. Statuses gathered so far
            ' are not exported.
            MessageBox.Show(ex.Message)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' For each row the DataView currently exposes, copies the class's own room into the plan row
    ''' when the plan has no room yet. Rows hidden by the filter are not visited.
    ''' </summary>
    Private Sub btnTuDongLayPhong_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnTuDongLayPhong.ItemClick
        Try
            Dim dv As DataView = CType(grvDanhSach.DataSource, DataView)
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)

            For i As Integer = 0 To dv.Count - 1
                SplashScreenManager.Default.SetWaitFormDescription("Tiến độ: " & i + 1 & " / " & dv.Count)
                ' A room counts as set only when it is numeric and above 0. For example, "7" is
                ' skipped, while "0" or an empty value is filled from STU_Lop.
                If IsNumeric(dv(i)("ID_phong_hoc").ToString) Then
                    If CInt(dv(i)("ID_phong_hoc").ToString) > 0 Then
                        Continue For
                    End If
                End If
                Dim ID_kh_mon As Integer = CInt(dv(i)("ID_kh_mon"))
                ' The room is looked up in SQL through the plan's class, so the grid's own values
                ' are not changed by this loop.
                Connect.Execute(" UPDATE a SET a.ID_phong_hoc = b.ID_phong " & _
                               " FROM PLAN_KeHoachMon a JOIN " & _
                               " STU_Lop b ON b.ID_lop = a.ID_lop " & _
                               " WHERE a.ID_kh_mon = " & ID_kh_mon)
            Next
            SplashScreenManager.CloseForm(False)
            Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' The Finally also closes the wait form after an error, because the Catch only shows
            ' the message.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub


    ''' <summary>
    ''' Each of the six lookups reruns Filter when its value changes, so the grid follows whatever
    ''' the lookups currently hold.
    ''' </summary>
    Private Sub luID_co_so_EditValueChanged(sender As Object, e As EventArgs) Handles luID_co_so.EditValueChanged
        Filter()
    End Sub

    Private Sub luID_he_EditValueChanged(sender As Object, e As EventArgs) Handles luID_he.EditValueChanged
        Filter()
    End Sub

    Private Sub luKhoaHoc_EditValueChanged(sender As Object, e As EventArgs) Handles luKhoaHoc.EditValueChanged
        Filter()
    End Sub

    Private Sub luID_chuyen_nganh_EditValueChanged(sender As Object, e As EventArgs) Handles luID_chuyen_nganh.EditValueChanged
        Filter()
    End Sub

    Private Sub luID_bm_EditValueChanged(sender As Object, e As EventArgs) Handles luID_bm.EditValueChanged
        Filter()
    End Sub

    Private Sub luID_mon_EditValueChanged(sender As Object, e As EventArgs) Handles luID_mon.EditValueChanged
        Filter()
    End Sub


End Class
