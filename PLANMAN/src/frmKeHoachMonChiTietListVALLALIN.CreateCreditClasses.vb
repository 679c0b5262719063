Imports ESSConnect
Imports ESS.Objects
Imports ESS.Bussines
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSplashScreen
Partial Public Class frmKeHoachMonChiTietListVALLALIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Relies on form state set elsewhere: Ky_dang_ky, luDot, mHoc_ky, mNam_hoc, the year and week
    ''' range, dtDuBao and gMa_truong. The grid row must carry every column read below.
    ''' </summary>
    Private Sub btnTaoLopTinChi_Click(sender As Object, e As EventArgs) Handles btnTaoLopTinChi.Click
        ' All IDs and counts start at zero, so a row whose ID_lop or ID_mon stays zero is skipped
        ' by the check after the confirmation.
        Dim ID_lop As Integer = 0
        Dim ID_mon As Integer = 0
        Dim Ten_lop_ghep As String = ""
        Dim ID_lops As String = ""
        Dim So_lop_LT As Integer = 0
        Dim So_top As Integer = 0
        Dim ID_co_so As Integer = 0
        Dim ID_kh_mon As Integer = 0
        Try
            Try
                ' A missing column, a DBNull value or no focused row (GetFocusedDataRow returns
                ' Nothing) throws here and is reported as a wrong-row click.
                ID_lop = grvDanhSach.GetFocusedDataRow()("ID_lop")
                ID_lops = grvDanhSach.GetFocusedDataRow()("ID_lops")
                ID_mon = grvDanhSach.GetFocusedDataRow()("ID_mon")
                Ten_lop_ghep = grvDanhSach.GetFocusedDataRow()("Ten_lop_ghep")
                So_lop_LT = grvDanhSach.GetFocusedDataRow()("So_lop_LT")
                So_top = grvDanhSach.GetFocusedDataRow()("So_top")
                ID_co_so = grvDanhSach.GetFocusedDataRow()("ID_co_so")
                ID_kh_mon = grvDanhSach.GetFocusedDataRow()("ID_kh_mon")
            Catch ex As Exception
                Thongbao("Bạn click chưa đúng dòng", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End Try
            ' Ten_lop and Ten_mon are read outside the inner Try, so a missing column here goes to
            ' the outer handler instead.
            If MessageBox.Show("Xác nhận thao tác này sẽ tạo lớp tín chỉ cho lớp: " & grvDanhSach.GetFocusedDataRow()("Ten_lop") & " - môn: " & grvDanhSach.GetFocusedDataRow()("Ten_mon"), "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            If ID_lop > 0 And ID_mon > 0 Then

                ' A row with no lecture and no practice count is treated as one lecture section.
                ' For example, So_top = 0 and So_lop_LT = 0 gives one lecture section and no
                ' practice section.
                If So_top = 0 AndAlso So_lop_LT = 0 Then
                    So_lop_LT = 1
                End If
                ' The multiple is passed to every section insert below. Cancel returns an empty
                ' string, which, like non-numeric text, fails the implicit Integer conversion and
                ' ends in the outer handler.
                Dim so_boi_tiet As Integer = InputBox("Nhập số bội tiết dùng để chia, VD: nếu 5 tiết, bạn muốn chia cặp tiết 2-3 thì hãy nhập 3", "Số bội tiết", "3", -1, -1)
                ' The wait form opens before the term check. The Finally block closes it on every
                ' exit, including the Exit Sub calls further down.
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                ' Collects only the IDs of sections created in this run. The scope-update branch
                ' adds nothing, so the normalisation loop then does no work.
                Dim lstLopTc As New List(Of Integer)
                'Tạo lớp tín chỉ của Môn tín chỉ, chỉ gen một lần 
                Dim mtc_bus As New MonTinChi_Bussines
                If Ky_dang_ky = 0 Or luDot.Text = "" Then
                    MessageBox.Show("Vui lòng chọn đợt học tín chỉ")
                    Exit Sub
                End If
                Dim noiDungXacNhan As String = "Đối với MỌI LỚP HỌC,các môn CHƯA tạo lớp tín chỉ  sẽ được hệ thống tự động TẠO MỚI một lớp tín chỉ và phân phạm vi là LỚP đó." & vbNewLine & "Bạn có muốn tiếp tục ?"
                If DialogResult.No = MessageBox.Show(noiDungXacNhan, "Vui lòng đọc nội dung bên dưới", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                    Exit Sub
                End If
                ' Rebuilt on each click from the form's year and week range. Every week, date and
                ' phase helper below receives it.
                _khTuan = New ESS.Bussines.KeHoachTuan_BLL(mTu_nam, mDen_nam, Tu_tuan, Den_tuan)

                ' Loads all credit subjects of the term once; later lookups filter this table in
                ' memory instead of querying again.
                Dim dtMonTongHop As DataTable = Connect.SelectTable("Select ID_mon_tc,Ky_dang_ky,ID_mon,So_tin_chi,ID_co_so_dao_tao " &
                                                                    "FROM PLAN_MonTinChi_TC " &
                                                                    "WHERE Ky_dang_ky=" & Ky_dang_ky, False, CacheConnect.CacheExpiryTime.FiveMinutes)

                ' Every section of every credit subject in the term, with its scope fields. The
                ' term filter sits in the ON clause of an inner join, so it limits rows the same
                ' way a WHERE would.
                Dim sqlTongHop As String = "Select mtc.ID_mon_tc,mtc.Ky_dang_ky,mtc.ID_mon,mtc.So_tin_chi,ltc.isThuc_hanh, ltc.STT_lop, ltc.ID_cb, ltc.ID_lop_tc, " &
                                         "ltc.ID_lop_lt, ltc.Ten_lop_hp, ltc.ID_dts, ltc.ID_lops, ltc.Tu_tuan, ltc.Den_tuan, ltc.Tu_ngay, ltc.Den_ngay " &
                                         "FROM PLAN_MonTinChi_TC mtc " &
                                         "JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_mon_tc = mtc.ID_mon_tc " &
                                         "AND mtc.Ky_dang_ky = " & Ky_dang_ky

                Dim dtLopTinChiTongHop As DataTable = Connect.SelectTable(sqlTongHop, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                ' The grid's own table is passed to the helpers that derive weeks, years and
                ' periods per week.
                Dim dsTKB As DataTable = grcDanhSach.DataSource
                Dim ID_dt As Integer = grvDanhSach.GetFocusedDataRow()("ID_dt")
                Dim Ten_lop_hp As String = grvDanhSach.GetFocusedDataRow()("Ten_lop")
                Dim ID_cb As String = grvDanhSach.GetFocusedDataRow()("ID_cb")
                Dim ID_phong_hoc As Integer = 0
                ' The room is optional. Without the column, or with an empty value, the room stays
                ' 0.
                If dsTKB.Columns.Contains("ID_phong_hoc") Then
                    If grvDanhSach.GetFocusedDataRow()("ID_phong_hoc").ToString <> "" Then
                        ID_phong_hoc = grvDanhSach.GetFocusedDataRow()("ID_phong_hoc")
                    End If
                End If
                'check trường hợp là do lớp ghép đã gen lớp tín chỉ thì đừng gen lại
                If ID_lops.Contains(",") Then
                    ' For a merged class (a comma list of class IDs), sections matching this exact
                    ' ID_lops string are counted. IDs listed in a different order do not match.
                    Dim rowTKB_mons = dtLopTinChiTongHop.Select("ID_mon = " & ID_mon & " AND ID_lops = '" & ID_lops & "'")
                    If rowTKB_mons.Length > 0 Then
                        ' ISNULL yields 0 when the class has no plan rows for this term and
                        ' subject. For example, with ID_lops "12,15", two existing sections and a
                        ' plan total of 2, the handler stops here.
                        Dim So_top_lop As Integer = Connect.SelectTable("SELECT ISNULL((SELECT SUM(So_top) + SUM(So_lop_lt) FROM PLAN_KeHoachMon WHERE Hoc_ky = " & mHoc_ky & " AND Nam_hoc = '" & Replace(mNam_hoc, "'", "''") & "' AND ID_lop = " & ID_lop & " AND ID_mon = " & ID_mon & "),0)", False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)
                        If rowTKB_mons.Length >= So_top_lop Then
                            MessageBox.Show("Lớp này là lớp ghép đã được gen lớp tín chỉ, không cần phải gen lại", "Thông báo", MessageBoxButtons.OK)
                            Exit Sub
                        End If
                    End If
                End If

                ' Subject and campus are quoted in the filter. The DataTable expression compares
                ' them against the numeric columns.
                Dim rowMonTinChi = dtMonTongHop.Select("ID_mon='" & ID_mon & "' AND ID_co_so_dao_tao = '" & ID_co_so & "'")
                Dim ID_mon_tc As Integer = 0
                If rowMonTinChi.Length = 0 Then ''Chưa có môn tín chỉ
                    Dim objTC As New ESSLopTinChi

                    objTC.Tu_tuan = GetTu_tuan(ID_mon, ID_lop, dsTKB, _khTuan)
                    objTC.Den_tuan = GetDen_tuan(ID_mon, ID_lop, dsTKB, _khTuan)
                    objTC.Tu_nam = GetTu_nam(ID_mon, ID_lop, dsTKB, _khTuan)
                    objTC.Den_nam = GetDen_nam(ID_mon, ID_lop, dsTKB, _khTuan)
                    ' A positive product needs both week numbers non-zero. If either is 0, no
                    ' credit subject is created, ID_mon_tc stays 0, and the later filters run with
                    ' 0.
                    If objTC.Tu_tuan * objTC.Den_tuan > 0 Then 'Có tuần trong kế hoạch năm
                        Dim mtc = New ESSMonTinChi
                        mtc.Ky_dang_ky = Ky_dang_ky
                        mtc.Ky_hieu_lop_tc = GetValueFromMon(ID_mon, "Ky_hieu")
                        mtc.So_tien = 0
                        mtc.ID_mon = ID_mon
                        ' Each numeric field is fetched twice from GetValueFromSource; a
                        ' non-numeric value becomes 0.
                        mtc.So_hoc_trinh = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "So_hoc_trinh")), GetValueFromSource(ID_kh_mon, ID_mon, "So_hoc_trinh"), 0)
                        mtc.He_so = 1
                        mtc.Ly_thuyet = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Ly_thuyet")), GetValueFromSource(ID_kh_mon, ID_mon, "Ly_thuyet"), 0)
                        mtc.Thuc_hanh = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Thuc_hanh")), GetValueFromSource(ID_kh_mon, ID_mon, "Thuc_hanh"), 0)
                        mtc.ID_co_so = ID_co_so
                        ' The insert returns the new key, which is set on the object before it is
                        ' handed to ImportMonTinChi with the subject table.
                        ID_mon_tc = mtc_bus.ThemMoi_ESSMonTinChi(mtc)
                        mtc.ID_mon_tc = ID_mon_tc
                        ImportMonTinChi(mtc, dtMonTongHop)
                    End If
                Else ''Đã tồn tại môn tín chỉ
                    ' If several credit subjects match, the first row's ID is used.
                    ID_mon_tc = rowMonTinChi(0)("ID_mon_tc")
                End If

                ' Commas are put around ID_lops so ID_lop must match a whole list item, not a
                ' substring. The count here decides between creating sections and only updating the
                ' scope of the first match.
                Dim rowLopTC_TongHop = dtLopTinChiTongHop.Select("ID_mon_tc='" & ID_mon_tc & "' AND (',' + ID_lops + ',') LIKE '%," & ID_lop & ",%'")
                ' Same plan total as the merged-class check, now for every class, used as a second
                ' target for the section count.
                Dim So_top_lop_thuc_te As Integer = Connect.SelectTable("SELECT ISNULL((SELECT SUM(So_top) + SUM(So_lop_lt) FROM PLAN_KeHoachMon WHERE Hoc_ky = " & mHoc_ky & " AND Nam_hoc = '" & Replace(mNam_hoc, "'", "''") & "' AND ID_lop = " & ID_lop & " AND ID_mon = " & ID_mon & "),0)", False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)
                ' New sections are created if there are fewer than the row's lecture-plus-practice
                ' count, or fewer than the plan total for this class and subject in the term; only
                ' the lecture and practice sections still missing are created.
                ' Otherwise only the first matching section's scope is updated.
                If rowLopTC_TongHop.Length < (So_lop_LT + So_top) Or rowLopTC_TongHop.Length < So_top_lop_thuc_te Then

                    ' Example: So_lop_LT = 1 and So_top = 2 with a plan total of 3. Two matched
                    ' sections lead here; three lead to the scope update.
                    Dim objSumIDlop As Integer = 0
                    Dim objSumIDlopTH As Integer = 0
                    ' Link target for practice sections. It starts as the first existing lecture
                    ' section and is overwritten by each lecture section created below, so new
                    ' practice sections point to the last one created.
                    Dim ID_lop_tc_TH As Integer = 0
                    ' LIKE without wildcards is an exact match on ID_lops, unlike the list-item
                    ' match above.
                    Dim rowLopTCDaTaoTH = dtLopTinChiTongHop.Select("ID_mon_tc='" & ID_mon_tc & "' AND ID_lops LIKE '" & If(ID_lops.Trim <> "", ID_lops, ID_lop.ToString) & "' AND isThuc_hanh = 1")
                    ' Existing lecture (isThuc_hanh = 0) and practice sections are counted by
                    ' exact ID_lops, or by ID_lop alone when the row has no list, so each loop
                    ' creates only the shortfall.
                    Dim rowLopTCDaTaoLT = dtLopTinChiTongHop.Select("ID_mon_tc='" & ID_mon_tc & "' AND ID_lops LIKE '" & If(ID_lops.Trim <> "", ID_lops, ID_lop.ToString) & "' AND isThuc_hanh = 0")
                    If rowLopTCDaTaoLT.Length > 0 Then
                        ID_lop_tc_TH = rowLopTCDaTaoLT(0)("ID_lop_tc")
                    End If

                    ' Starts at the number already present. Example: So_lop_LT = 2 with one
                    ' existing lecture section runs once (i = 1); if enough exist, the loop body
                    ' never runs.
                    For i = rowLopTCDaTaoLT.Length To So_lop_LT - 1
                        Dim ltc_LT = New ESSLopTinChi
                        ltc_LT.Tu_tuan = GetTu_tuan(ID_mon, ID_lop, dsTKB, _khTuan)
                        ltc_LT.Den_tuan = GetDen_tuan(ID_mon, ID_lop, dsTKB, _khTuan)
                        ltc_LT.Tu_nam = GetTu_nam(ID_mon, ID_lop, dsTKB, _khTuan)
                        ltc_LT.Den_nam = GetDen_nam(ID_mon, ID_lop, dsTKB, _khTuan)

                        ltc_LT.ID_mon_tc = ID_mon_tc
                        ltc_LT.ID_mon = ID_mon
                        ltc_LT.ID_lop_lt = 0

                        ' The table's shared DefaultView is refiltered and sorted on each pass.
                        ' The next number is the highest STT_lop for this credit subject plus 1,
                        ' or 1 when none exist; for existing 1, 2, 3 the new section gets 4.
                        Dim dv = dtLopTinChiTongHop.DefaultView
                        dv.RowFilter = "ID_mon_tc=" & ID_mon_tc
                        dv.Sort = "STT_lop"
                        Dim next_STT As Integer = 1
                        If dv.Count > 0 Then next_STT = dv(dv.Count - 1)("STT_lop") + 1
                        ltc_LT.STT_lop = next_STT

                        'lấy dự báo sĩ số
                        Dim rowDuBao = dtDuBao.Select("ID_mon='" & ID_mon & "'")
                        ' Size comes from the first forecast row for the subject: minimum =
                        ' (retakes + programme students) / expected classes, maximum = that plus
                        ' 5. For example, 40 + 80 students over 3 classes gives 40 and 45. With no
                        ' forecast row, or a zero total or class count, the class headcount and
                        ' headcount + 5 are used.
                        If rowDuBao.Length > 0 Then
                            Dim tong_so_hoc_co_tinhto_duyet As Integer = 0
                            Dim so_hoc_lai As Integer = IIf(IsNumeric(rowDuBao(0)("Tong_so_hoc_lai")), rowDuBao(0)("Tong_so_hoc_lai"), 0)
                            Dim so_hoc_ct As Integer = IIf(IsNumeric(rowDuBao(0)("Tong_so_hoc_ct")), rowDuBao(0)("Tong_so_hoc_ct"), 0)
                            tong_so_hoc_co_tinhto_duyet = so_hoc_lai + so_hoc_ct
                            Dim so_lop_dukien As Integer = IIf(IsNumeric(rowDuBao(0)("So_lop_dukien_mo")), rowDuBao(0)("So_lop_dukien_mo"), 0)
                            If tong_so_hoc_co_tinhto_duyet > 0 And so_lop_dukien > 0 Then
                                ltc_LT.So_sv_min = tong_so_hoc_co_tinhto_duyet / so_lop_dukien
                                ltc_LT.So_sv_max = tong_so_hoc_co_tinhto_duyet / so_lop_dukien + 5
                            Else
                                ltc_LT.So_sv_min = GetSoLuongBYID_lop(ID_lop)
                                ltc_LT.So_sv_max = GetSoLuongBYID_lop(ID_lop) + 5
                            End If
                        Else
                            ltc_LT.So_sv_min = GetSoLuongBYID_lop(ID_lop)
                            ltc_LT.So_sv_max = GetSoLuongBYID_lop(ID_lop) + 5
                        End If


                        ' Session is left at -1 on creation.
                        ltc_LT.Ca_hoc = -1
                        ltc_LT.So_tiet_tuan = GetFirstSoTietTuan(ID_mon, ID_lop, dsTKB, _khTuan)

                        'Lấy dữ liệu tên lớp học phần phù hợp theo từng trường
                        If gMa_truong = "UETHY" Then
                            ' The base name is the subject symbol, an underscore and the class
                            ' name. For HVU it is only the symbol and the underscore.
                            ltc_LT.Ten_lop_hp = GetValueFromMon(ID_mon, "Ky_hieu") & "_" & Ten_lop_hp
                        ElseIf gMa_truong = "HVU" Then
                            ltc_LT.Ten_lop_hp = GetValueFromMon(ID_mon, "Ky_hieu") & "_"
                        Else
                            ltc_LT.Ten_lop_hp = GetValueFromMon(ID_mon, "Ky_hieu") & "_" & Ten_lop_hp
                        End If
                        ' Counts existing sections whose name, split on spaces, has a token equal
                        ' to the base name, then appends count + 1. With "ABC_K1 1" and "ABC_K1 2"
                        ' present, the new name is "ABC_K1 3".
                        Dim dem_ten As Integer = 0
                        For idx As Integer = 0 To dtLopTinChiTongHop.Rows.Count - 1
                            Dim temp As String = dtLopTinChiTongHop.Rows(idx)("Ten_lop_hp").ToString()
                            Dim list = temp.Split(New String() {" "}, StringSplitOptions.None)

                            If list.Contains(ltc_LT.Ten_lop_hp) Then
                                dem_ten = dem_ten + 1
                            End If
                        Next
                        ltc_LT.Ten_lop_hp = ltc_LT.Ten_lop_hp & " " & (dem_ten + 1)

                        ltc_LT.Nhom_nganh = ""
                        ltc_LT.Nhom_chuyen_nganh = ""
                        ' A section is inserted only when the week range is valid and the plan has
                        ' at least one phase. Otherwise the iteration ends without an insert and
                        ' nothing is added to lstLopTc.
                        Dim dsGiaiDoan As List(Of Giai_doan) = GetDanhSachGiaiDoan(ID_kh_mon, dsTKB, _khTuan)
                        If ltc_LT.Tu_tuan * ltc_LT.Den_tuan > 0 And dsGiaiDoan.Count > 0 Then  'Có tuần trong kế hoạch năm
                            ltc_LT.Tu_ngay = GetTuNgay(ltc_LT.Tu_nam, ltc_LT.Tu_tuan, _khTuan)
                            ltc_LT.Den_ngay = GetDenNgay(ltc_LT.Den_nam, ltc_LT.Den_tuan, _khTuan)

                            ltc_LT.ID_dts = ID_dt.ToString
                            ' Merged rows keep their class list as scope, and UETHY then replaces
                            ' the numbered name with the merged-class name when one is given.
                            ' Other rows get the single class ID.
                            If ID_lops.Trim <> "" Then
                                ltc_LT.ID_lops = ID_lops.ToString
                                If gMa_truong = "UETHY" Then
                                    If Ten_lop_ghep.Trim <> "" Then
                                        ltc_LT.Ten_lop_hp = Ten_lop_ghep
                                    End If
                                End If
                            Else
                                ltc_LT.ID_lops = ID_lop.ToString
                            End If
                            ltc_LT.ID_cb = ID_cb.ToString
                            ltc_LT.ID_phong = ID_phong_hoc

                            Dim lstGiaiDoan = dsGiaiDoan

                            ' Inserts the section and generates its events from the phases and the
                            ' period multiple, returning the new section ID.
                            Dim ID_lop_tc_LT As Integer = mtc_bus.ThemMoi_ESSLopTinChi_SinhSuKienTuDong_ThamSoCapTietVALLALIN(ltc_LT, lstGiaiDoan, so_boi_tiet)
                            ltc_LT.ID_lop_tc = ID_lop_tc_LT
                            ' The newly created lecture section becomes the link target for
                            ' practice sections created after this loop.
                            ID_lop_tc_TH = ID_lop_tc_LT
                            lstLopTc.Add(ID_lop_tc_LT)
                            ImportLopTinChi(ltc_LT, dtLopTinChiTongHop)
                        End If
                    Next

                    ' Same steps as the lecture loop for practice sections, starting from the
                    ' number of practice sections already present for the same ID_lops.
                    For i = rowLopTCDaTaoTH.Length To So_top - 1
                        Dim ltc_TH = New ESSLopTinChi
                        ltc_TH.Tu_tuan = GetTu_tuan(ID_mon, ID_lop, dsTKB, _khTuan)
                        ltc_TH.Den_tuan = GetDen_tuan(ID_mon, ID_lop, dsTKB, _khTuan)
                        ltc_TH.Tu_nam = GetTu_nam(ID_mon, ID_lop, dsTKB, _khTuan)
                        ltc_TH.Den_nam = GetDen_nam(ID_mon, ID_lop, dsTKB, _khTuan)
                        ltc_TH.ID_mon_tc = ID_mon_tc
                        ltc_TH.ID_mon = ID_mon
                        ltc_TH.ID_lop_lt = 0

                        Dim dv = dtLopTinChiTongHop.DefaultView
                        dv.RowFilter = "ID_mon_tc=" & ID_mon_tc
                        dv.Sort = "STT_lop"
                        Dim next_STT As Integer = 1
                        If dv.Count > 0 Then next_STT = dv(dv.Count - 1)("STT_lop") + 1
                        ltc_TH.STT_lop = next_STT

                        'lấy dự báo sĩ số
                        Dim rowDuBao = dtDuBao.Select("ID_mon='" & ID_mon & "'")
                        If rowDuBao.Length > 0 Then
                            Dim tong_so_hoc_co_tinhto_duyet As Integer = 0
                            Dim so_hoc_lai As Integer = IIf(IsNumeric(rowDuBao(0)("Tong_so_hoc_lai")), rowDuBao(0)("Tong_so_hoc_lai"), 0)
                            Dim so_hoc_ct As Integer = IIf(IsNumeric(rowDuBao(0)("Tong_so_hoc_ct")), rowDuBao(0)("Tong_so_hoc_ct"), 0)
                            tong_so_hoc_co_tinhto_duyet = so_hoc_lai + so_hoc_ct
                            Dim so_lop_dukien As Integer = IIf(IsNumeric(rowDuBao(0)("So_lop_dukien_mo")), rowDuBao(0)("So_lop_dukien_mo"), 0)
                            If tong_so_hoc_co_tinhto_duyet > 0 And so_lop_dukien > 0 Then
                                ltc_TH.So_sv_min = tong_so_hoc_co_tinhto_duyet / so_lop_dukien
                                ltc_TH.So_sv_max = tong_so_hoc_co_tinhto_duyet / so_lop_dukien + 5
                            Else
                                ltc_TH.So_sv_min = GetSoLuongBYID_lop(ID_lop)
                                ltc_TH.So_sv_max = GetSoLuongBYID_lop(ID_lop) + 5
                            End If
                        Else
                            ltc_TH.So_sv_min = GetSoLuongBYID_lop(ID_lop)
                            ltc_TH.So_sv_max = GetSoLuongBYID_lop(ID_lop) + 5
                        End If

                        ltc_TH.Ca_hoc = -1
                        ltc_TH.So_tiet_tuan = GetFirstSoTietTuan(ID_mon, ID_lop, dsTKB, _khTuan)

                        'Lấy dữ liệu tên lớp học phần phù hợp theo từng trường
                        If gMa_truong = "UETHY" Then
                            ltc_TH.Ten_lop_hp = GetValueFromMon(ID_mon, "Ky_hieu") & "_" & Ten_lop_hp
                        ElseIf gMa_truong = "HVU" Then
                            ltc_TH.Ten_lop_hp = GetValueFromMon(ID_mon, "Ky_hieu") & "_"
                        Else
                            ltc_TH.Ten_lop_hp = GetValueFromMon(ID_mon, "Ky_hieu") & "_" & Ten_lop_hp
                        End If
                        Dim dem_ten = 0
                        For idx As Integer = 0 To dtLopTinChiTongHop.Rows.Count - 1
                            Dim temp As String = dtLopTinChiTongHop.Rows(idx)("Ten_lop_hp").ToString()
                            Dim list = temp.Split(New String() {" "}, StringSplitOptions.None)

                            If list.Contains(ltc_TH.Ten_lop_hp) Then
                                dem_ten = dem_ten + 1
                            End If
                        Next
                        ltc_TH.Ten_lop_hp = ltc_TH.Ten_lop_hp & " " & (dem_ten + 1)

                        ltc_TH.Nhom_nganh = ""
                        ltc_TH.Nhom_chuyen_nganh = ""
                        Dim dsGiaiDoan As List(Of Giai_doan) = GetDanhSachGiaiDoan(ID_kh_mon, dsTKB, _khTuan)
                        If ltc_TH.Tu_tuan * ltc_TH.Den_tuan > 0 And dsGiaiDoan.Count > 0 Then  'Có tuần trong kế hoạch năm
                            ltc_TH.Tu_ngay = GetTuNgay(ltc_TH.Tu_nam, ltc_TH.Tu_tuan, _khTuan)
                            ltc_TH.Den_ngay = GetDenNgay(ltc_TH.Den_nam, ltc_TH.Den_tuan, _khTuan)

                            ltc_TH.ID_dts = ID_dt.ToString
                            If ID_lops.Trim <> "" Then
                                ltc_TH.ID_lops = ID_lops.ToString
                                If gMa_truong = "UETHY" Then
                                    If Ten_lop_ghep.Trim <> "" Then
                                        ltc_TH.Ten_lop_hp = Ten_lop_ghep
                                    End If
                                End If
                            Else
                                ltc_TH.ID_lops = ID_lop.ToString
                            End If
                            ltc_TH.ID_cb = ID_cb.ToString
                            ltc_TH.ID_phong = ID_phong_hoc

                            Dim lstGiaiDoan = dsGiaiDoan

                            Dim ID_lop_tc As Integer = mtc_bus.ThemMoi_ESSLopTinChi_SinhSuKienTuDong_ThamSoCapTietVALLALIN(ltc_TH, lstGiaiDoan, so_boi_tiet)
                            ltc_TH.ID_lop_tc = ID_lop_tc
                            ' The section is inserted with ID_lop_lt = 0. The UPDATE below then
                            ' marks it as practice and links it to the lecture section in the
                            ' database. With no lecture section found or created, the link stays
                            ' 0.
                            ltc_TH.ID_lop_lt = ID_lop_tc_TH

                            lstLopTc.Add(ID_lop_tc)
                            Connect.Execute("UPDATE PLAN_LopTinChi_TC SET isThuc_hanh = 1, ID_lop_lt = " & ID_lop_tc_TH & " WHERE ID_lop_tc = " & ID_lop_tc)
                            ImportLopTinChi(ltc_TH, dtLopTinChiTongHop)
                        End If
                    Next
                Else
                    ' The section count is already reached, so only the first section whose list
                    ' contains ID_lop is changed. Nothing happens when the week range is invalid.
                    Dim ltc_CN = New ESSLopTinChi
                    ltc_CN.ID_lop_tc = rowLopTC_TongHop(0)("ID_lop_tc")
                    ltc_CN.Tu_tuan = GetTu_tuan(ID_mon, ID_lop, dsTKB, _khTuan)
                    ltc_CN.Den_tuan = GetDen_tuan(ID_mon, ID_lop, dsTKB, _khTuan)
                    ltc_CN.Tu_nam = GetTu_nam(ID_mon, ID_lop, dsTKB, _khTuan)
                    ltc_CN.Den_nam = GetDen_nam(ID_mon, ID_lop, dsTKB, _khTuan)
                    If ltc_CN.Tu_tuan * ltc_CN.Den_tuan > 0 Then 'Có tuần trong kế hoạch năm
                        ltc_CN.Tu_ngay = GetTuNgay(ltc_CN.Tu_nam, ltc_CN.Tu_tuan, _khTuan)
                        ltc_CN.Den_ngay = GetDenNgay(ltc_CN.Den_nam, ltc_CN.Den_tuan, _khTuan)

                        ' Class scope comes from the existing section row; only its weeks and
                        ' dates are recomputed from the plan.
                        ltc_CN.ID_dts = rowLopTC_TongHop(0)("ID_dts").ToString
                        ltc_CN.ID_lops = rowLopTC_TongHop(0)("ID_lops").ToString
                        Dim lst = mtc_bus.CapNhat_ESSLopTinChi_PhamVi_VALLALIN(ltc_CN, ltc_CN.ID_lop_tc) 'Chỉ cập nhật phạm vi
                    End If
                End If

                ' Events, then the credit subject, then the registration scope are normalised for
                ' each new section, in that order.
                Dim thoikhoabieu_bus = New ThoiKhoaBieu_OISP(Ky_dang_ky, Tu_tuan, Den_tuan, 0, True)
                For Each itm In lstLopTc
                    SplashScreenManager.Default.SetWaitFormDescription("Chuẩn hóa lại sự kiện: " & itm)
                    thoikhoabieu_bus.ChuanHoaSuKienLopTinChi(itm, mNam_hoc)
                    thoikhoabieu_bus.ChuanHoaMonTinChi(itm)
                    thoikhoabieu_bus.CapNhatPhamViDangKy(itm, Nothing)
                Next
                MessageBox.Show("Tạo tự động hoàn thành.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Dim p(0) As SqlClient.SqlParameter
                p(0) = New SqlClient.SqlParameter("@Ky_dang_ky", Ky_dang_ky)
                ' Reloads the term's section summary with a parameterised stored procedure so the
                ' form sees the new sections.
                dtLop_tin_chi = Connect.SelectTableSP("PLAN_LopTinChi_Load_TongHop_ByKy", p, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            End If
        Catch ex As Exception
            ' Any failure after the row read lands here and shows its message. Sections and
            ' subjects inserted before the failure are not undone in this handler.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

End Class
