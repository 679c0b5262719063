' Handles toolbar actions on the bgrvDanhSach grid of credit classes for the period mKy_dang_ky.
' These actions set the two visibility flags, switch isThuc_hanh between 0 and 1, move classes
' onto another subject's PLAN_MonTinChi_TC record, list enrolled students with no matching receipt
' detail, and set or clear Hoc_lai on enrollments. Selection comes from the Boolean Chon column,
' read either from a filtered copy of the grid's DataView or through GetChonGirdView. The Hoc_lai
' actions instead use the focused row. The visibility and isThuc_hanh actions check
' GetLockKyDangKy first. All edits go out as one Connect.Execute statement per class, with no
' enclosing transaction in this code.
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraSplashScreen
Imports ESS.Bussines
Imports ESS.DBManager
Imports ESS.Objects
Imports ESSConnect
Imports TorvoLor.rep030
Imports ESSUtility

Partial Public Class frmMoLopVaPhanPhong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets isHien_thi_tren_cong = 1 on each checked class. The lock check comes first, so a locked
    ''' period leaves every row untouched. After the updates, btnReload_Click reloads the grid from
    ''' the database instead of patching rows in place.
    ''' </summary>
    Private Sub btnHienThiCacLopLenCong_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles btnHienThiCacLopLenCong.ItemClick
        Try
            If GetLockKyDangKy(mKy_dang_ky) Then
                Thongbao("Dữ liệu đang được khóa, bạn không thể chỉnh sửa", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' ToTable copies the rows currently exposed by the DataView, so the removals below
            ' trim only this copy and never the grid's own data.
            Dim objDanhSachTam As DataTable = CType(bgrvDanhSach.DataSource, DataView).ToTable()

            ' The loop runs backwards because Remove shifts later indexes. For example, with rows
            ' 0 and 1 unchecked out of 3, stepping 2, 1, 0 removes 1 and then 0. A forward loop
            ' would skip the row that slides into a removed slot.
            For intcount As Integer = objDanhSachTam.Rows.Count - 1 To 0 Step -1
                If Not objDanhSachTam.Rows(intcount).Item("Chon") Then
                    objDanhSachTam.Rows.Remove(objDanhSachTam.Rows(intcount))
                End If
            Next

            ' An empty selection shows a message and never reaches the confirmation prompt.
            If objDanhSachTam.Rows.Count > 0 Then
                If (DialogResult.Yes = MessageBox.Show("Xác nhận thao tác này ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)) Then
                    For i As Integer = 0 To objDanhSachTam.Rows.Count - 1
                        Dim id_lop_tc As Integer = objDanhSachTam.Rows(i)("ID_lop_tc")
                        ' Each class is updated separately. If one statement throws, the classes
                        ' already updated keep the flag and the catch reports the error.
                        Connect.Execute("UPDATE PLAN_LopTinChi_TC SET isHien_thi_tren_cong = 1 WHERE ID_lop_tc = " & id_lop_tc)
                    Next
                    Call btnReload_Click(Nothing, Nothing)
                    Call Thongbao("Thành công", MsgBoxStyle.Information)
                End If
            Else
                Call Thongbao("Bạn chưa chọn lớp nào", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            ' Any exception, including a failed DataView cast or a non-Boolean Chon value, ends
            ' here as a message.
            Call Thongbao(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the previous handler but for isHien_thi_tren_cong_sv. Setting one flag leaves
    ''' the other unchanged.
    ''' </summary>
    Private Sub btnHienThiCacLopLenCongSV_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles btnHienThiCacLopLenCongSV.ItemClick
        Try
            If GetLockKyDangKy(mKy_dang_ky) Then
                Thongbao("Dữ liệu đang được khóa, bạn không thể chỉnh sửa", MsgBoxStyle.Information)
                Exit Sub
            End If

            Dim objDanhSachTam As DataTable = CType(bgrvDanhSach.DataSource, DataView).ToTable()

            For intcount As Integer = objDanhSachTam.Rows.Count - 1 To 0 Step -1
                If Not objDanhSachTam.Rows(intcount).Item("Chon") Then
                    objDanhSachTam.Rows.Remove(objDanhSachTam.Rows(intcount))
                End If
            Next

            If objDanhSachTam.Rows.Count > 0 Then
                If (DialogResult.Yes = MessageBox.Show("Xác nhận thao tác này ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)) Then
                    For i As Integer = 0 To objDanhSachTam.Rows.Count - 1
                        Dim id_lop_tc As Integer = objDanhSachTam.Rows(i)("ID_lop_tc")
                        Connect.Execute("UPDATE PLAN_LopTinChi_TC SET isHien_thi_tren_cong_sv = 1 WHERE ID_lop_tc = " & id_lop_tc)
                    Next
                    Call btnReload_Click(Nothing, Nothing)
                    Call Thongbao("Thành công", MsgBoxStyle.Information)
                End If
            Else
                Call Thongbao("Bạn chưa chọn lớp nào", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Makes the selected classes theory classes by setting isThuc_hanh = 0 and resetting ID_lop_lt
    ''' to 0. It then writes Tinh_chat into the bound rows so the grid changes without a reload.
    ''' </summary>
    Private Sub btnChuyenTinhChatLopSangLT_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnChuyenTinhChatLopSangLT.ItemClick
        Try
            If GetLockKyDangKy(mKy_dang_ky) Then
                MessageBox.Show("Dữ liệu đợt học này đang được khóa, bạn không thể tiến hành thực hiện thao tác này", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Its result acts as the chosen set: the row count drives the empty check and the
            ' prompt, and its ID_lop_tc values are matched below.
            Dim dt As DataTable = PLANMAN.mdlCommon.GetChonGirdView(bgrvDanhSach)
            If dt.Rows.Count = 0 Then
                MessageBox.Show("Bạn chưa chọn lớp tín chỉ nào ./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If MessageBox.Show("Bạn muốn chuyển tính chất " & dt.Rows.Count & " lớp đang chọn sang lớp lý thuyết", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
            ' The loop walks the live DataView, not dt, so Tinh_chat can be written back to the
            ' bound rows. dt.Select only tests whether each visible row was chosen, which means
            ' one Select per visible row.
            Dim dv As DataView = bgrvDanhSach.DataSource
            For i As Integer = 0 To dv.Count - 1
                ' The ID goes into the filter unquoted, so ID_lop_tc must be numeric. For example,
                ' ID 15 gives "ID_lop_tc = 15".
                Dim rows() As DataRow = dt.Select(String.Format("ID_lop_tc = {0}", dv(i).Item("ID_lop_tc")))
                If rows.Length > 0 Then
                    With dv(i)
                        Connect.Execute("UPDATE PLAN_LopTinChi_TC SET isThuc_hanh = 0, ID_lop_lt = 0 WHERE ID_lop_tc =" & .Item("ID_lop_tc"))
                        .Item("Tinh_chat") = "L.Thuyết"
                    End With
                End If
            Next
            ' The message mentions reloading because only the Tinh_chat cell is refreshed locally.
            Thongbao("Thành công, nếu trong trường hợp chưa thấy thay đổi, có thể ấn tải lại để kiểm tra")
        Catch ex As Exception
            ' Error details are discarded here. Classes updated before the failure stay updated.
            MessageBox.Show("Có lỗi, xin kiểm tra lại và thử lại sau", "Thông báo", MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' Makes the selected classes practice classes. Each one gets isThuc_hanh = 1 and an ID_lop_lt
    ''' that points to a theory class (isThuc_hanh = 0) with the same ID_mon_tc and exactly the same
    ''' ID_lops string, or 0 if there is none.
    ''' </summary>
    Private Sub btnChuyenTinhChatLopSangTH_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnChuyenTinhChatLopSangTH.ItemClick
        Try
            If GetLockKyDangKy(mKy_dang_ky) Then
                MessageBox.Show("Dữ liệu đợt học này đang được khóa, bạn không thể tiến hành thực hiện thao tác này", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Dim dt As DataTable = PLANMAN.mdlCommon.GetChonGirdView(bgrvDanhSach)
            If dt.Rows.Count = 0 Then
                MessageBox.Show("Bạn chưa chọn lớp tín chỉ nào ./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If MessageBox.Show("Bạn muốn chuyển tính chất " & dt.Rows.Count & " lớp đang chọn sang lớp thực hành", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
            Dim dv As DataView = bgrvDanhSach.DataSource
            For i As Integer = 0 To dv.Count - 1
                Dim rows() As DataRow = dt.Select(String.Format("ID_lop_tc = {0}", dv(i).Item("ID_lop_tc")))
                If rows.Length > 0 Then
                    With dv(i)
                        ' Rows with ID_lop_tc of 0 or less are skipped silently: they are neither
                        ' updated nor relabelled.
                        If .Item("ID_lop_tc") > 0 Then
                            Dim ID_lop_lt As Integer = 0
                            ' DBNull.ToString gives an empty string, so a null or empty ID_lops
                            ' skips the lookup and ID_lop_tc stays 0.
                            If Not .Item("ID_lops").ToString = "" Then
                                ' ISNULL around the TOP 1 subquery yields 0 when nothing matches,
                                ' so Rows(0) always exists. With several matches, TOP 1 has no
                                ' ORDER BY and may return any one of them. For example, ID_lops
                                ' "12,13" under ID_mon_tc 40 matches only a theory row with
                                ' exactly "12,13". Single quotes are doubled so the literal stays
                                ' intact.
                                ID_lop_lt = Connect.SelectTable("SELECT ISNULL((SELECT TOP 1 ID_lop_tc FROM PLAN_LopTinChi_TC WHERE ID_mon_tc = " & .Item("ID_mon_tc") & " AND ID_lops = '" & .Item("ID_lops").ToString.Replace("'", "''") & "' AND isThuc_hanh = 0),0)").Rows(0).Item(0)
                            End If
                            Connect.Execute("UPDATE PLAN_LopTinChi_TC SET isThuc_hanh = 1, ID_lop_lt = " + ID_lop_lt.ToString + " WHERE ID_lop_tc =" & .Item("ID_lop_tc"))
                            .Item("Tinh_chat") = "T.hành"
                        End If
                    End With
                End If
            Next
            Thongbao("Thành công, nếu trong trường hợp chưa thấy thay đổi, có thể ấn tải lại để kiểm tra")
        Catch ex As Exception
            MessageBox.Show("Có lỗi, xin kiểm tra lại và thử lại sau", "Thông báo", MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' The export is left entirely to mdlCommon.ExportGirdControlToFile. Any failure is shown
    ''' through Thongbao.
    ''' </summary>
    Private Sub btnXuatExcel_Click(sender As Object, e As EventArgs) Handles btnXuatExcel.Click
        Try
            PLANMAN.mdlCommon.ExportGirdControlToFile(grcDanhSach)
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information)

        End Try
    End Sub

    ''' <summary>
    ''' Moves each checked class to another subject. It asks for a subject code and hour counts,
    ''' then finds or creates the PLAN_MonTinChi_TC record for that subject and the class's ID_co_so
    ''' in mKy_dang_ky. It repoints the class and finally exports a status row for every class.
    ''' </summary>
    Private Sub btnChuyenCacLopTinChiSangMonKhac_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnChuyenCacLopTinChiSangMonKhac.ItemClick
        Try
            Dim objDanhSachTam As DataTable = CType(bgrvDanhSach.DataSource, DataView).ToTable()

            For intcount As Integer = objDanhSachTam.Rows.Count - 1 To 0 Step -1
                If Not objDanhSachTam.Rows(intcount).Item("Chon") Then
                    objDanhSachTam.Rows.Remove(objDanhSachTam.Rows(intcount))
                End If
            Next

            If objDanhSachTam.Rows.Count > 0 Then
                ' The selection check runs before the permission check. Only these lower-cased
                ' user names pass; anyone else gets the refusal message.
                If "supportuser,admin,adminschool".Split(",").Contains(PLANMAN.mdlCommon.gobjUser.UserName.ToLower) Then
                    Dim strMon_TC As String = InputBox("Nhập mã môn mới", "Nhập")
                    ' InputBox returns a string, and assigning it to Integer converts it. A
                    ' non-numeric or cancelled (empty) entry therefore throws into the catch
                    ' before any database change.
                    Dim So_lt As Integer = InputBox("Nhập số tiết lý thuyết", "Nhập", 0)
                    Dim So_th As Integer = InputBox("Nhập số tiết thực hành", "Nhập", 0)

                    ' An unknown code stops the action before the wait form opens. When the code
                    ' matches, only the first dmMonHoc row is used.
                    Dim dtMon As DataTable = Connect.SelectTable("SELECT * FROM dmMonHoc WHERE Ky_hieu = '" & strMon_TC.Replace("'", "''") & "'")
                    If dtMon.Rows.Count = 0 Then
                        MessageBox.Show("Mã môn này không tồn tại trong danh mục", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    Dim ID_mon As Integer = dtMon.Rows(0).Item("ID_mon")
                    Dim So_hoc_trinh As Double = dtMon.Rows(0).Item("So_hoc_trinh")

                    SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)

                    ' Trang_thai holds each class's outcome in the exported copy. A class whose
                    ' new ID comes back as 0 or less keeps it empty.
                    objDanhSachTam.Columns.Add("Trang_thai")

                    ' A single ThoiKhoaBieu_OISP serves the whole loop and is called once for each
                    ' class that is moved.
                    Dim okdbis As New ESS.Bussines.ThoiKhoaBieu_OISP(mKy_dang_ky, mTu_tuan, mDen_tuan, 0, True)

                    ' Loaded once as an in-memory cache of the period's subject records. For
                    ' example, if two checked classes share an ID_co_so and the target subject has
                    ' no record yet, the first class creates it and ImportMonTinChi appends it
                    ' here, so the second finds it through Select and does not create a duplicate.
                    Dim dtMonTinChi As DataTable = Connect.SelectTable("Select ID_mon_tc,Ky_dang_ky,ID_mon,So_tin_chi,ID_co_so_dao_tao FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky=" & mKy_dang_ky)

                    For i As Integer = 0 To objDanhSachTam.Rows.Count - 1
                        SplashScreenManager.Default.SetWaitFormCaption("Lớp: " & i + 1 & " / " & objDanhSachTam.Rows.Count)

                        Dim rowTC As DataRow = objDanhSachTam.Rows(i)

                        Dim ID_lop_tc As Object = rowTC("ID_lop_tc")
                        Dim ID_mon_tc As Object = rowTC("ID_mon_tc")

                        Dim checkBanGhi = rowTC("ID_mon")

                        ' A class already on the target ID_mon is skipped with a status note.
                        If checkBanGhi = ID_mon Then
                            rowTC("Trang_thai") = "Môn này đang cùng môn với môn học của lớp tín chỉ, không cần chuyển"
                            Continue For
                        End If

                        Dim objMonTin As New ESS.Bussines.MonTinChi_Bussines()
                        Dim ID_co_so As String = rowTC("ID_co_so")
                        ' Any receipt detail for this ID_mon_tc belonging to a student enrolled in
                        ' the class blocks the move for that class only. The loop then continues
                        ' with the next class.
                        Dim dtThuTien As DataTable = Connect.SelectTable(" SELECT c.* FROM STU_DanhSachLopTinChi a JOIN " +
                               " ACC_BienLaiThu b ON b.ID_sv = a.ID_sv JOIN " +
                               " ACC_BienLaiThuChiTiet c ON c.ID_bien_lai = b.ID_bien_lai " +
                               " WHERE a.ID_lop_tc = " & ID_lop_tc & " AND c.ID_mon_tc = " & ID_mon_tc)

                        If dtThuTien.Rows.Count > 0 Then
                            rowTC("Trang_thai") = "Trong lớp tín chỉ " & rowTC("Ten_lop_tc") & " đã có sinh viên đóng tiền, bạn không thể thực hiện thao tác này nữa"
                        Else
                            Dim rowMTC() As DataRow = dtMonTinChi.Select("ID_mon='" & ID_mon & "' AND ID_co_so_dao_tao = '" & ID_co_so & "'")

                            Dim idMonTinChi As Integer = 0

                            If rowMTC.Length = 0 Then
                                'Tạo môn tín chỉ mới
                                Dim objLopTinChi As New ESS.Objects.ESSLopTinChi()
                                objLopTinChi.Tu_tuan = mTu_tuan
                                objLopTinChi.Den_tuan = mDen_tuan

                                Dim objMonTinChi As New ESS.Objects.ESSMonTinChi()
                                objMonTinChi.Ky_dang_ky = mKy_dang_ky
                                objMonTinChi.Ky_hieu_lop_tc = strMon_TC
                                objMonTinChi.So_tien = 0
                                objMonTinChi.ID_mon = ID_mon
                                objMonTinChi.So_hoc_trinh = So_hoc_trinh
                                objMonTinChi.He_so = 1
                                objMonTinChi.Ly_thuyet = So_lt
                                objMonTinChi.Thuc_hanh = So_th
                                objMonTinChi.ID_co_so = ID_co_so

                                ' The returned value becomes the new record's ID. A value of 0 or
                                ' less skips the class update below.
                                idMonTinChi = objMonTin.ThemMoi_ESSMonTinChi(objMonTinChi)

                                objMonTinChi.ID_mon_tc = idMonTinChi
                                ' Appends the new record to dtMonTinChi so later iterations see
                                ' it.
                                ImportMonTinChi(objMonTinChi, dtMonTinChi)
                            Else
                                idMonTinChi = rowMTC(0).Item("ID_mon_tc")
                            End If

                            If idMonTinChi > 0 Then
                                Connect.Execute("UPDATE PLAN_LopTinChi_TC SET ID_mon_tc = " & idMonTinChi & " WHERE ID_lop_tc = " & ID_lop_tc)

                                ' Runs only after the class has been repointed, passing the
                                ' class's own ID.
                                okdbis.CapNhatPhamViDangKy(ID_lop_tc)

                                rowTC("Trang_thai") = "Thành công"
                            End If

                            ' Logged for every class that passed the payment check, whether or not
                            ' the update above ran.
                            Call SaveLog(70103, LoaiSuKien.Sua, gobjUser.UserName & " chạy chức năng đổi môn học cho lớp tín chỉ cho " & objDanhSachTam.Rows(i).Item("Ten_lop_tc") & " ID_lop_tc: " & ID_lop_tc)
                        End If
                    Next

                    ' Exports the whole copy, skipped classes included, so every class shows its
                    ' Trang_thai.
                    Call ExportDataTableToExcel(objDanhSachTam)
                Else
                    Thongbao("Chức năng này chỉ cho quản trị", MsgBoxStyle.Information)
                End If
            Else
                Call Thongbao("Bạn chưa chọn lớp tín chỉ nào")
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information)
        Finally
            ' Closes the wait form on every path, including errors thrown after it was shown.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one row built from objMonTC to the cache table and accepts changes so the row is not
    ''' left pending. ID_co_so_dao_tao is written only when that column exists, so tables without it
    ''' still accept the row.
    ''' </summary>
    Private Sub ImportMonTinChi(ByVal objMonTC As ESSMonTinChi, ByVal dt As DataTable)
        Dim rowMTC As DataRow = dt.NewRow()
        rowMTC("ID_mon_tc") = objMonTC.ID_mon_tc
        rowMTC("Ky_dang_ky") = objMonTC.Ky_dang_ky
        rowMTC("ID_mon") = objMonTC.ID_mon
        rowMTC("So_tin_chi") = objMonTC.So_tin_chi
        If dt.Columns.Contains("ID_co_so_dao_tao") Then rowMTC("ID_co_so_dao_tao") = objMonTC.ID_co_so
        dt.Rows.Add(rowMTC)
        dt.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Admin-only listing of active enrollments (Huy_dang_ky = 0) in active classes (Huy_lop = 0)
    ''' of mKy_dang_ky. A row is kept only when the student has no receipt detail for that class's
    ''' ID_mon_tc. Results are ordered by subject, class and student code, with Chon starting as bit
    ''' 0.
    ''' </summary>
    Private Sub btnQuetSinhVienChuaDongHocPhiTheoDot_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnQuetSinhVienChuaDongHocPhiTheoDot.ItemClick
        Try
            If Not "supportuser,admin,adminschool".Split(",").Contains(PLANMAN.mdlCommon.gobjUser.UserName.ToLower) Then
                Thongbao("Chức năng này chỉ cho quản trị", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim dt As DataTable = Connect.SelectTable(" SELECT d.ID, CONVERT(BIT,0) AS Chon, h.Ky_hieu, h.Ten_mon, a.Ten_lop_hp, e.Ma_sv, e.Ho_ten,e.Ngay_sinh,g.Ten_lop " +
                    " FROM PLAN_LopTinChi_TC a JOIN " +
                    " PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc JOIN " +
                    " PLAN_HocKyDangKy_TC c ON c.Ky_dang_ky = b.Ky_dang_ky JOIN " +
                    " STU_DanhSachLopTinChi d ON d.ID_lop_tc = a.ID_lop_tc JOIN " +
                    " STU_HoSoSinhVien e ON e.ID_sv = d.ID_sv JOIN " +
                    " STU_DanhSach f ON f.ID_sv = e.ID_sv JOIN " +
                    " STU_Lop g ON g.ID_lop = f.ID_lop JOIN " +
                    " dmMonHoc h ON h.ID_mon = b.ID_mon " +
                    " WHERE d.Huy_dang_ky = 0 AND a.Huy_lop = 0 AND b.Ky_dang_ky = " & mKy_dang_ky & " AND" +
                    " NOT EXISTS " +
                    " ( " +
                    "     SELECT x.ID_bien_lai FROM ACC_BienLaiThu x JOIN " +
                    "     ACC_BienLaiThuChiTiet y ON y.ID_bien_lai = x.ID_bien_lai AND y.ID_mon_tc = b.ID_mon_tc AND x.ID_sv = d.ID_sv " +
                    " ) " +
                    " ORDER BY b.ID_mon, a.ID_lop_tc, e.Ma_sv")
            ' Receives the table and luDot's text in upper case, and is shown modally.
            With New lorlaVia_ThongKeChuaNopHocPhiTheoDot(dt, luDot.Text.ToString.ToUpper)
                .StartPosition = FormStartPosition.CenterScreen
                .ShowDialog()
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Acts on the focused row, not on the Chon selection. It sets Hoc_lai = 1 on every enrollment
    ''' row of that class.
    ''' </summary>
    Private Sub btnChuyenTinhChatLopHocLai_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnChuyenTinhChatLopHocLai.ItemClick
        Try
            Dim row As DataRow = bgrvDanhSach.GetFocusedDataRow
            ' A class ID of 0 or less does nothing and shows no message.
            If row.Item("ID_lop_tc") > 0 Then
                If MessageBox.Show("Bạn muốn chuyển tính chất lớp " & row.Item("Ten_lop_tc") & " sang lớp học lại", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Connect.Execute("UPDATE STU_DanhSachLopTinChi SET Hoc_lai = 1 WHERE ID_lop_tc =" & row.Item("ID_lop_tc"))
                    Thongbao("Thành công", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Có lỗi, xin kiểm tra lại và thử lại sau", "Thông báo", MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' The reverse of the previous handler: it sets Hoc_lai = 0 on every enrollment of the focused
    ''' class, after the same ID check and confirmation.
    ''' </summary>
    Private Sub btnXoaTinhChatLopHocLai_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnXoaTinhChatLopHocLai.ItemClick
        Try
            Dim row As DataRow = bgrvDanhSach.GetFocusedDataRow
            If row.Item("ID_lop_tc") > 0 Then
                If MessageBox.Show("Bạn muốn xóa tính chất lớp " & row.Item("Ten_lop_tc") & " sang lớp học lại", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Connect.Execute("UPDATE STU_DanhSachLopTinChi SET Hoc_lai = 0 WHERE ID_lop_tc =" & row.Item("ID_lop_tc"))
                    Thongbao("Thành công", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Có lỗi, xin kiểm tra lại và thử lại sau", "Thông báo", MessageBoxButtons.OK)
        End Try
    End Sub
End Class
