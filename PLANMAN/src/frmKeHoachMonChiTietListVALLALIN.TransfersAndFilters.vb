' Event handlers for a DevExpress grid form that move rows of PLAN_LopTinChi_TC from one ID_mon to
' another and refresh the grid's filters. Each data action first requires the shared Ky_dang_ky to
' be above zero, then reads the grid grvDanhSach, opens selection dialogs whose Tag carries the
' chosen rows back as a DataTable, and writes SQL through Connect. The single-row move and the
' batch move follow the same path: find the PLAN_MonTinChi_TC record for the new ID_mon and
' ID_co_so (creating it if absent), point the matched PLAN_LopTinChi_TC rows at it, and refresh
' each one through ThoiKhoaBieu_OISP.CapNhatPhamViDangKy. The lookup editors each call Filter, and
' the Delete key clears them.
Imports ESS.Objects
Imports ESSConnect
Imports DevExpress.XtraSplashScreen

Partial Public Class frmKeHoachMonChiTietListVALLALIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the PLAN_LopTinChi_TC rows of the focused grid row's ID_lop and ID_mon to another
    ''' ID_mon that the same ID_lop already has in the grid. Nothing is written until every check
    ''' has passed and the user has picked exactly one target row.
    ''' </summary>
    Private Sub btnChuyenLopTinChiSangMonKhac_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnChuyenLopTinChiSangMonKhac.ItemClick
        Try
            If Ky_dang_ky > 0 Then
                Dim _BS As New ESS.Bussines.MonTinChi_Bussines
                ' With no focused row this is Nothing, and the column reads below raise an
                ' exception that ends in the Catch message.
                Dim _rowFocus As DataRow = grvDanhSach.GetFocusedDataRow
                Dim ID_lop As Integer = _rowFocus("ID_lop")
                Dim ID_mon As Integer = _rowFocus("ID_mon")
                Dim ID_kh_mon As Integer = _rowFocus("ID_kh_mon")
                Dim ID_lops As String = _rowFocus("ID_lops")
                Dim ID_cb As String = _rowFocus("ID_cb")
                Dim ID_co_so As String = _rowFocus("ID_co_so")

                ' Every PLAN_MonTinChi_TC record of the term. It is used below to find an existing
                ' record for the target ID_mon and ID_co_so, and it is passed to ImportMonTinChi
                ' when a new record is created.
                Dim _dtMon_lop_tc As DataTable = Connect.SelectTable("Select ID_mon_tc,Ky_dang_ky,ID_mon,So_tin_chi,ID_co_so_dao_tao FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky=" & Ky_dang_ky)

                ' The term condition sits in the ON clause of an inner join, so it filters exactly
                ' as a WHERE would.
                Dim _sql_lop_tc As String = " Select mtc.ID_mon_tc," _
                                            & "mtc.Ky_dang_ky," _
                                            & "mtc.ID_mon," _
                                            & "mtc.So_tin_chi," _
                                            & "ltc.isThuc_hanh, " _
                                            & " ltc.STT_lop, ltc.ID_cb, ltc.ID_phong, ltc.ID_lop_tc, ltc.ID_lop_lt, ltc.Ten_lop_hp, ltc.ID_dts, ltc.ID_lops, " _
                                            & " ltc.Tu_tuan, ltc.Den_tuan, " _
                                            & " ltc.Tu_ngay, ltc.Den_ngay " _
                                            & " FROM PLAN_MonTinChi_TC mtc " _
                                            & " JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_mon_tc = mtc.ID_mon_tc " _
                                            & " AND mtc.Ky_dang_ky = " & Ky_dang_ky

                Dim _dtData As DataTable = Connect.SelectTable(_sql_lop_tc)
                Dim _ltc() As DataRow
                ' DataTable.Select's Like without a wildcard matches whole values only. A row
                ' matches when its ID_lops text equals the lone ID_lop or the focused row's full
                ' ID_lops. For example, with ID_lop 12 and ID_lops "12,15", rows whose ID_lops is
                ' "12" or "12,15" match, but "15" does not.
                If ID_lops <> "" Then
                    _ltc = _dtData.Select("ID_mon = " & ID_mon & " AND (ID_lops Like '" & ID_lop & "' OR ID_lops Like '" & ID_lops & "')")
                Else
                    _ltc = _dtData.Select("ID_mon = " & ID_mon & " AND (ID_lops Like '" & ID_lop & "')")
                End If

                ' With no matching rows there is nothing to move, so the handler stops before
                ' opening any dialog.
                If _ltc.Length = 0 Then
                    mdlMsg.Thongbao("Môn này của lớp này chưa có lớp tín chỉ, không cần phải sử dụng chưc năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If

                ' Every matched row is checked before any update, so one row with payment details
                ' blocks the whole move and nothing is half-moved.
                For i = 0 To _ltc.Count - 1
                    Dim ID_mon_tc As Integer = _ltc(i)("ID_mon_tc")
                    Dim ID_lop_tc As Integer = _ltc(i)("ID_lop_tc")
                    ' Looks for receipt detail rows tied to this ID_mon_tc for any student listed
                    ' in this ID_lop_tc. One such row is enough to stop.
                    Dim _dtData_DongTM As DataTable = Connect.SelectTable(" SELECT c.* FROM STU_DanhSachLopTinChi a " _
                                                                          & "JOIN  ACC_BienLaiThu b ON b.ID_sv = a.ID_sv " _
                                                                          & "JOIN  ACC_BienLaiThuChiTiet c ON c.ID_bien_lai = b.ID_bien_lai " _
                                                                          & " WHERE a.ID_lop_tc = " & ID_lop_tc _
                                                                          & " AND c.ID_mon_tc = " & ID_mon_tc)
                    If _dtData_DongTM.Rows.Count > 0 Then
                        mdlMsg.Thongbao("Trong lớp tín chỉ " & _ltc(i)("Ten_lop_hp") & " đã có sinh viên đóng tiền, bạn không thể thực hiện thao tác này nữa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                Next

                ' The loop runs backwards so that removing a row does not shift the indexes still
                ' to be visited. Only rows with the same ID_lop and a different ID_mon survive.
                ' For example, with a focused row of (ID_lop 5, ID_mon 7), a row (5, 9) is kept,
                ' while (5, 7) and (6, 9) are removed.
                Dim _tblHanhChinh As DataTable = grvDanhSach.DataSource.ToTable
                For i = _tblHanhChinh.Rows.Count - 1 To 0 Step -1
                    If _tblHanhChinh.Rows(i)("ID_lop") <> ID_lop Or (_tblHanhChinh.Rows(i)("ID_lop") = ID_lop AndAlso _tblHanhChinh.Rows(i)("ID_mon") = ID_mon) Then
                        _tblHanhChinh.Rows.Remove(_tblHanhChinh.Rows(i))
                    End If
                Next
                Dim _FrmLuaChonMonDaiHan As New lorlaVia_LuaChonLopMonHanhChinh(_tblHanhChinh)
                _FrmLuaChonMonDaiHan.StartPosition = FormStartPosition.CenterScreen
                _FrmLuaChonMonDaiHan.ShowDialog()
                ' A Tag left as Nothing means the dialog closed without a choice.
                If _FrmLuaChonMonDaiHan.Tag Is Nothing Then
                    Exit Sub
                Else
                    Dim _dt As DataTable = _FrmLuaChonMonDaiHan.Tag
                    ' Exactly one target row is allowed. An empty table would reach Rows(0) and
                    ' end in the Catch message.
                    If _dt.Rows.Count > 1 Then
                        mdlMsg.Thongbao("Bạn chỉ lựa chọn được 1 môn học trong kế hoạch môn", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                    Dim ID_mon_moi As Integer = _dt.Rows(0)("ID_mon")
                    ' The target ID_mon reuses an existing PLAN_MonTinChi_TC record only when that
                    ' record belongs to the same ID_co_so as the focused row.
                    Dim _monDaiHan() = _dtMon_lop_tc.Select("ID_mon='" & ID_mon_moi & "' AND ID_co_so_dao_tao = '" & ID_co_so & "'")
                    Dim _idMonTC_Moi As Integer = 0
                    If _monDaiHan.Length = 0 Then
                        Dim _ESSLTC As New ESSLopTinChi
                        _ESSLTC.Tu_tuan = 0
                        _ESSLTC.Den_tuan = 0
                        _ESSLTC.Tu_nam = mTu_nam
                        _ESSLTC.Den_nam = mDen_nam
                        Dim _isMonTMDThuocDaiHan As Boolean = True
                        Dim _ESS As New ESSMonTinChi
                        _ESS.Ky_dang_ky = Ky_dang_ky
                        _ESS.Ky_hieu_lop_tc = GetValueFromMon(ID_mon_moi, "Ky_hieu")
                        _ESS.So_tien = 0
                        _ESS.ID_mon = ID_mon_moi
                        ' Non-numeric values from GetValueFromMon fall back to 0. GetValueFromMon
                        ' is called twice for each field, once for the test and once for the
                        ' value.
                        _ESS.So_hoc_trinh = IIf(IsNumeric(GetValueFromMon(ID_mon_moi, "So_hoc_trinh")), GetValueFromMon(ID_mon_moi, "So_hoc_trinh"), 0)
                        _ESS.He_so = 1
                        _ESS.Ly_thuyet = IIf(IsNumeric(GetValueFromMon(ID_mon_moi, "Ly_thuyet")), GetValueFromMon(ID_mon_moi, "Ly_thuyet"), 0)
                        _ESS.Thuc_hanh = IIf(IsNumeric(GetValueFromMon(ID_mon_moi, "Thuc_hanh")), GetValueFromMon(ID_mon_moi, "Thuc_hanh"), 0)
                        _ESS.ID_co_so = ID_co_so
                        ' The id returned by ThemMoi_ESSMonTinChi is stored back on the object
                        ' before it goes to ImportMonTinChi together with the term table.
                        _idMonTC_Moi = _BS.ThemMoi_ESSMonTinChi(_ESS)
                        _ESS.ID_mon_tc = _idMonTC_Moi
                        ImportMonTinChi(_ESS, _dtMon_lop_tc)
                    Else
                        _idMonTC_Moi = _monDaiHan(0)("ID_mon_tc")
                    End If
                    ' If no valid id came back, nothing is updated and no message is shown.
                    If _idMonTC_Moi > 0 Then
                        ' Built once with the term and the shared week range. It is then reused
                        ' for each moved ID_lop_tc right after that row's ID_mon_tc changes.
                        Dim _thoigian As New ESS.Bussines.ThoiKhoaBieu_OISP(Ky_dang_ky, Tu_tuan, Den_tuan, 0, True)
                        For j = 0 To _ltc.Count - 1
                            Dim ID_lop_tc As Integer = _ltc(j)("ID_lop_tc")
                            ' Only ID_mon_tc changes, so the other columns of the row, such as the
                            ' weeks, dates and ID_cb, stay as they were.
                            Connect.Execute("UPDATE PLAN_LopTinChi_TC SET ID_mon_tc = " & _idMonTC_Moi & " WHERE ID_lop_tc = " & _ltc(j)("ID_lop_tc"))
                            _thoigian.CapNhatPhamViDangKy(ID_lop_tc, Nothing)
                        Next
                        mdlMsg.Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                End If
            Else
                mdlMsg.Thongbao("Chưa chọn đợt học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Passes the rows chosen in the first dialog on to a second dialog. Nothing is written here;
    ''' GetTableList builds text from the ID_lop and Ten_lop columns of the chosen rows.
    ''' </summary>
    Private Sub btnDichChuyenTuanChoDot_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDichChuyenTuanChoDot.ItemClick
        Try
            If Ky_dang_ky > 0 Then
                Dim FrmLop As New lorlaVia_LuaChonLopHanhChinh(mNam_hoc)
                FrmLop.StartPosition = FormStartPosition.CenterScreen
                FrmLop.ShowDialog()

                ' Cancelling the first dialog leaves Tag as Nothing, and the second dialog is then
                ' not opened.
                If Not FrmLop.Tag Is Nothing Then
                    Dim _dt As DataTable = FrmLop.Tag

                    Dim _ID_lop As String = GetTableList(_dt, "ID_lop")
                    Dim _Ten_lop As String = GetTableList(_dt, "Ten_lop")
                    Dim FrmDichChuyen As New lorlaVia_DichChuyenTuan(Ky_dang_ky, _ID_lop, _Ten_lop)
                    FrmDichChuyen.StartPosition = FormStartPosition.CenterScreen
                    FrmDichChuyen.ShowDialog()
                End If
            Else
                mdlMsg.Thongbao("Chưa chọn kỳ đăng ký", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Batch replacement of one dmMonHoc subject by another for each row picked in the dialog. In
    ''' order, it changes the curriculum detail, PLAN_KeHoachMon, MARK_Diem_TC and then
    ''' PLAN_LopTinChi_TC. A failure in one step records the reason in that row's Trang_thai and
    ''' skips to the next row. Steps already done for that row stay done.
    ''' </summary>
    Private Sub btnChuyenMonHocCacLopHanhChinh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnChuyenMonHocCacLopHanhChinh.ItemClick
        Try
            If Ky_dang_ky > 0 Then
                ' The user name is lower-cased before the comparison, so only these three names
                ' may proceed, whatever their capitalisation.
                Dim acc() As String = {"supportuser", "admin", "adminsite"}
                If acc.Contains(mdlCommon.gobjUser.UserName.ToLower) = False Then
                    MessageBox.Show("Tài khoản của bạn không có quyền sử dụng chức năng này", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                If MessageBox.Show("Chức năng này sẽ quyét môn học trong những chương trình đào tạo và kế hoạch môn của các lớp, nếu đủ điều kiện sẽ tiến hành thêm môn vào ctđt và đổi môn ở kế hoạch", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.No Then
                    Exit Sub
                End If
                Dim Ma_mon_old As String = InputBox("Nhập mã môn cũ", "Nhập mã môn")
                Dim Ma_mon_new As String = InputBox("Nhập mã môn mới", "Nhập mã môn")
                ' Quotes are doubled so that the typed code stays inside the N'' literal. If the
                ' code is not unique, only the first returned row is used.
                Dim _datamon_old As DataTable = Connect.SelectTable("SELECT * FROM dmMonHoc WHERE Ky_hieu = N'" & Replace(Ma_mon_old, "'", "''") & "'")
                Dim _datamon_new As DataTable = Connect.SelectTable("SELECT * FROM dmMonHoc WHERE Ky_hieu = N'" & Replace(Ma_mon_new, "'", "''") & "'")
                If _datamon_old.Rows.Count = 0 Or _datamon_new.Rows.Count = 0 Then
                    MessageBox.Show("Mã môn không tồn tại danh mục môn, kiểm tra lại", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                Dim ID_mon_old As Integer = _datamon_old.Rows(0)("ID_mon")
                Dim ID_mon_new As Integer = _datamon_new.Rows(0)("ID_mon")
                ' The new subject's So_hoc_trinh is needed later for any PLAN_MonTinChi_TC record
                ' that gets created, so a value of 0 stops the run before any change.
                Dim So_hoc_trinh_mon_new As Integer = _datamon_new.Rows(0)("So_hoc_trinh")
                If So_hoc_trinh_mon_new = 0 Then
                    MessageBox.Show("Số học trình môn: " & Ma_mon_new & " bằng 0", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                Dim FrmLop As New lorlaVia_LuaChonLopHanhChinh(mNam_hoc)
                FrmLop.StartPosition = FormStartPosition.CenterScreen
                FrmLop.ShowDialog()

                If Not FrmLop.Tag Is Nothing Then
                    Dim _dt As DataTable = FrmLop.Tag
                    ' Trang_thai collects one result text per row. The whole table is exported
                    ' after the loop.
                    If _dt.Columns.Contains("Trang_thai") = False Then _dt.Columns.Add("Trang_thai")
                    ' The grid table is read once before the loop. Its ID_mon values therefore
                    ' still show the old subject when the lookup further down runs, even after
                    ' PLAN_KeHoachMon has been updated in the database.
                    Dim _dtKeHoachMon As DataTable = grvDanhSach.DataSource.ToTable
                    Dim _thoigian As New ESS.Bussines.ThoiKhoaBieu_OISP(Ky_dang_ky, Tu_tuan, Den_tuan, 0, True)
                    Dim _BS As New ESS.Bussines.MonTinChi_Bussines

                    For j = 0 To _dt.Rows.Count - 1
                        ' The wait form is shown on each pass. The last argument stops an
                        ' exception when it is already open, and the Finally block closes it.
                        SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                        SplashScreenManager.Default.SetWaitFormDescription("Tiến độ: " & j + 1 & " / " & _dt.Rows.Count)
                        Dim _row As DataRow = _dt.Rows(j)
                        Dim ID_lop As Integer = _row("ID_lop")
                        Dim ID_dt As Integer = _row("ID_dt")

                        'Chuyển ID_mon hệ thống cũ sang ID_mon hệ thống mới ở Ctdt
                        If ID_dt <= 0 Then
                            _row("Trang_thai") = "Lớp này chưa gán chương trình đào tạo nào"
                            Continue For
                        End If
                        Dim _dt_mon_tmp As DataTable = Connect.SelectTable(" SELECT * FROM PLAN_ChuongTrinhDaoTaoChiTiet " _
                                                                            & " WHERE " _
                                                                            & " ID_dt = " & ID_dt _
                                                                            & " And " _
                                                                            & " ID_mon = " & ID_mon_old)
                        If _dt_mon_tmp.Rows.Count > 0 Then
                            Try
                                ' Only the first curriculum detail row found is switched, and only
                                ' when this ID_dt does not already hold the new ID_mon. When it
                                ' does, the statement changes nothing and the run goes on without
                                ' a status.
                                Connect.Execute(" IF NOT EXISTS(SELECT * FROM PLAN_ChuongTrinhDaoTaoChiTiet " &
                                        "WHERE ID_dt = " & ID_dt & " AND ID_mon = " & ID_mon_new & " )  " &
                                        "BEGIN " &
                                        "     UPDATE PLAN_ChuongTrinhDaoTaoChiTiet SET ID_mon = " & ID_mon_new & " WHERE ID_dt_mon = " & _dt_mon_tmp.Rows(0)("ID_dt_mon") &
                                        " END")
                            Catch ex As Exception
                                _row("Trang_thai") = "Lỗi quá trình chuyển ctđt: " & ex.Message
                                Continue For
                            End Try
                        End If


                        'Chuyển đổi ID_mon của kế hoạch môn cũ sang ID_mon của kế hoạch môn mới
                        Try
                            ' The update is limited to this row's ID_lop, so other rows in
                            ' PLAN_KeHoachMon with the old ID_mon keep it.
                            Connect.Execute(" IF EXISTS(SELECT * FROM PLAN_KeHoachMon WHERE ID_lop = " & ID_lop & " And ID_mon = " & ID_mon_old & ") " _
                                & " BEGIN " _
                                & "     UPDATE PLAN_KeHoachMon SET ID_mon = " & ID_mon_new & " WHERE ID_lop = " & ID_lop & " And ID_mon = " & ID_mon_old _
                                & "  END")
                        Catch ex As Exception
                            _row("Trang_thai") = "Lỗi quá trình chuyển kế hoạch môn: " & ex.Message
                            Continue For
                        End Try

                        'Chuyển đổi điểm của môn cũ sang môn mới
                        Try
                            ' Grades are matched by curriculum (ID_dt) and by the students of this
                            ' class, so classes sharing the curriculum but not selected keep their
                            ' grades on the old subject, as their plans do.
                            Connect.Execute(" UPDATE a SET a.ID_mon = " & ID_mon_new & " " _
                            & " FROM MARK_Diem_TC a" _
                            & " WHERE ID_dt = " & ID_dt & " And ID_mon = " & ID_mon_old _
                            & " AND a.ID_sv IN (SELECT ID_sv FROM STU_DanhSach WHERE ID_lop = @ID_lop)", New SqlClient.SqlParameter("@ID_lop", ID_lop) _
                            )
                        Catch ex As Exception
                            _row("Trang_thai") = "Lỗi quá trình chuyển điểm: " & ex.Message
                            Continue For
                        End Try

                        'Chuyển môn học từ lớp tín chỉ cũ sang lớp tín chỉ mới
                        Dim _dr_monOld() = _dtKeHoachMon.Select("ID_lop = " & ID_lop & " And ID_mon = " & ID_mon_old)
                        If _dr_monOld.Length > 0 Then
                            Dim ID_lops As String = _dr_monOld(0)("ID_lops")
                            Dim ID_cb As String = _dr_monOld(0)("ID_cb")
                            Dim ID_co_so As String = _dr_monOld(0)("ID_co_so")

                            ' Both tables are reloaded on every pass. A PLAN_MonTinChi_TC record
                            ' created for an earlier row is then found for later rows with the
                            ' same ID_co_so instead of being created again.
                            Dim _dtMon_lop_tc As DataTable = Connect.SelectTable("Select ID_mon_tc, Ky_dang_ky, ID_mon, So_tin_chi, ID_co_so_dao_tao FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky=" & Ky_dang_ky)

                            Dim _sql_lop_tc As String = " Select mtc.ID_mon_tc, mtc.Ky_dang_ky, mtc.ID_mon, mtc.So_tin_chi, ltc.isThuc_hanh, " _
                                                        & " ltc.STT_lop, ltc.ID_cb, ltc.ID_phong, ltc.ID_lop_tc, ltc.ID_lop_lt, ltc.Ten_lop_hp, ltc.ID_dts, ltc.ID_lops, " _
                                                        & " ltc.Tu_tuan, ltc.Den_tuan, " _
                                                        & " ltc.Tu_ngay, ltc.Den_ngay " _
                                                        & " FROM PLAN_MonTinChi_TC mtc " _
                                                        & " JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_mon_tc = mtc.ID_mon_tc " _
                                                        & " And mtc.Ky_dang_ky = " & Ky_dang_ky

                            Dim _dtData As DataTable = Connect.SelectTable(_sql_lop_tc)

                            Dim _ltc() As DataRow
                            If ID_lops <> "" Then
                                ' This uses the same whole-value ID_lops matching as the
                                ' single-row move, here keyed on the old ID_mon.
                                _ltc = _dtData.Select("ID_mon = " & ID_mon_old & " And (ID_lops Like '" & ID_lop & "' OR ID_lops Like '" & ID_lops & "')")
                            Else
                                _ltc = _dtData.Select("ID_mon = " & ID_mon_old & " AND (ID_lops Like '" & ID_lop & "')")
                            End If
                            If _ltc.Length = 0 Then
                                _row("Trang_thai") = "Môn: " & Ma_mon_old & " của lớp này chưa có lớp tín chỉ, không cần tìm lớp tc và chuyển"
                                Continue For
                            Else
                                'Tìm kiếm lớp tín chỉ mới có Ma_lop_tc theo mã mới
                                Dim _monDaiHan() = _dtMon_lop_tc.Select("ID_mon='" & ID_mon_new & "' AND ID_co_so_dao_tao = '" & ID_co_so & "'")
                                Dim _idMonTC_Moi As Integer = 0
                                If _monDaiHan.Length = 0 Then
                                    Dim _ESSLTC As New ESSLopTinChi
                                    _ESSLTC.Tu_tuan = 0
                                    _ESSLTC.Den_tuan = 0
                                    _ESSLTC.Tu_tuan = mTu_nam
                                    _ESSLTC.Den_nam = mDen_nam
                                    Dim _isMonTMDThuocDaiHan As Boolean = True
                                    Dim _ESS As New ESSMonTinChi
                                    _ESS.Ky_dang_ky = Ky_dang_ky
                                    _ESS.Ky_hieu_lop_tc = GetValueFromMon(ID_mon_new, "Ky_hieu")
                                    _ESS.So_tien = 0
                                    _ESS.ID_mon = ID_mon_new
                                    ' Unlike the single-row move, So_hoc_trinh comes from the
                                    ' dmMonHoc row read at the start, and Ly_thuyet and Thuc_hanh
                                    ' are set to 0.
                                    _ESS.So_hoc_trinh = So_hoc_trinh_mon_new
                                    _ESS.He_so = 1
                                    _ESS.Ly_thuyet = 0
                                    _ESS.Thuc_hanh = 0
                                    _ESS.ID_co_so = ID_co_so
                                    _idMonTC_Moi = _BS.ThemMoi_ESSMonTinChi(_ESS)
                                    _ESS.ID_mon_tc = _idMonTC_Moi
                                    ImportMonTinChi(_ESS, _dtMon_lop_tc)
                                Else
                                    _idMonTC_Moi = _monDaiHan(0)("ID_mon_tc")
                                End If

                                ' When no valid id is obtained, the row's Trang_thai stays empty.
                                If _idMonTC_Moi > 0 Then
                                    For i = 0 To _ltc.Count - 1
                                        Dim ID_lop_tc As Integer = _ltc(i)("ID_lop_tc")
                                        Connect.Execute("UPDATE PLAN_LopTinChi_TC SET ID_mon_tc = " & _idMonTC_Moi & " WHERE ID_lop_tc = " & _ltc(i)("ID_lop_tc"))
                                        _thoigian.CapNhatPhamViDangKy(ID_lop_tc, Nothing)
                                    Next
                                    ' This is the only place that sets the success status, so rows
                                    ' that ended elsewhere show the reason they stopped.
                                    _row("Trang_thai") = "Thành công"
                                End If
                            End If
                        Else
                            _row("Trang_thai") = "Môn: " & Ma_mon_old & " không có trong kế hoạch môn của lớp"
                            Continue For
                        End If
                    Next
                    ' The export runs only when the dialog returned rows. It includes the rows
                    ' that were skipped, each with its Trang_thai.
                    ExportDataTableToExcel(_dt)
                End If
            Else
                mdlMsg.Thongbao("Chưa chọn đợt học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' Runs on every exit path, including the early Exit Sub lines, so the wait form never
            ' stays open.
            SplashScreenManager.CloseForm(False)
        End Try

    End Sub

    ''' <summary>
    ''' Every lookup editor below sends a changed value to the same Filter call.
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

    ''' <summary>
    ''' Delete clears the editor. The cleared value raises EditValueChanged, which calls Filter
    ''' again without this filter.
    ''' </summary>
    Private Sub luID_co_so_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_co_so.KeyDown
        If e.KeyCode = Keys.Delete Then luID_co_so.EditValue = Nothing
    End Sub

    Private Sub luID_he_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_he.KeyDown
        If e.KeyCode = Keys.Delete Then luID_he.EditValue = Nothing
    End Sub

    Private Sub luKhoaHoc_KeyDown(sender As Object, e As KeyEventArgs) Handles luKhoaHoc.KeyDown
        If e.KeyCode = Keys.Delete Then luKhoaHoc.EditValue = Nothing
    End Sub

    Private Sub luID_chuyen_nganh_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_chuyen_nganh.KeyDown
        If e.KeyCode = Keys.Delete Then luID_chuyen_nganh.EditValue = Nothing
    End Sub

    Private Sub luID_bm_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_bm.KeyDown
        If e.KeyCode = Keys.Delete Then luID_bm.EditValue = Nothing
    End Sub

    Private Sub luID_mon_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_mon.KeyDown
        If e.KeyCode = Keys.Delete Then luID_mon.EditValue = Nothing
    End Sub


End Class
