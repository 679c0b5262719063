' Turns the plan rows picked in a dialog into rows in PLAN_MonTinChi_TC (courses below) and
' PLAN_LopTinChi_TC (sections) for the selected registration period. It then normalizes each new
' section and reloads the period's section summary. The handler reads the grid's table, gets the
' chosen rows back through the dialog's Tag, and loads the period's courses and existing sections
' once up front. For each distinct subject and each of its chosen rows, it finds or inserts the
' course for that subject and campus. It then inserts the So_lop_LT sections before the So_top
' sections, so each So_top section can point at one of them through ID_lop_lt. Form fields such as
' mKy_dang_ky, mHoc_ky, mNam_hoc, mdtDuBao and the two naming-rule tables feed every step, and the
' IDs of inserted sections are collected for the final normalization pass.
Imports ESS.Bussines
Imports ESS.CauHinh_Bussines
Imports ESS.Objects
Imports ESS.Utilities
Imports ESSUtility
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports C1.Win.C1FlexGrid
Imports DevExpress.XtraBars
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Columns
Imports TorvoLor
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Newtonsoft.Json
Imports ESSConnect
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraGrid
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraLayout
Imports C1.Win.C1Report


Partial Public Class frmKeHoachMonChiTietList_New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Work happens only when the dialog returns a table. Every exit, including the early Exit Sub
    ''' returns after the wait form is shown, passes through Finally, which closes the wait form.
    ''' </summary>
    Private Sub barTaoLopTcChiDinhKhongTienDo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barTaoLopTcChiDinhKhongTienDo.ItemClick
        Try
            ' The grid's source must be a DataTable. XoaDongKeHoachLop is given a Copy of it, so
            ' the table bound to the grid is not the one handed to the dialog.
            Dim dtb_grcDanhSach As DataTable = grcDanhSach.DataSource
            Dim frm_Luachonlop = New lorlaVia_LuaChonLopMonHanhChinh(XoaDongKeHoachLop(dtb_grcDanhSach.Copy))
            frm_Luachonlop.StartPosition = FormStartPosition.CenterScreen
            frm_Luachonlop.ShowDialog()
            ' The dialog signals a selection by leaving a DataTable in Tag. Nothing means it
            ' closed without one, and nothing is created.
            If Not frm_Luachonlop.Tag Is Nothing Then
                ' Shown with fade-in and fade-out; the last False keeps ShowForm from throwing if
                ' a wait form is already open.
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                Dim arrNewData_IDs As New List(Of Integer)
                Dim mon_tin_chi_bll As New MonTinChi_Bussines
                ' A period of 0 or a blank period box stops the run here, before anything is
                ' written. Or evaluates both tests.
                If mKy_dang_ky = 0 Or luDot.Text = "" Then
                    MessageBox.Show("Vui lòng chọn đợt học tín chỉ")
                    Exit Sub
                End If

                Dim thongbao As String = "Đối với MỌI LỚP HỌC,các môn CHƯA tạo lớp tín chỉ  sẽ được hệ thống tự động TẠO MỚI một lớp tín chỉ và phân phạm vi là LỚP đó." & Environment.NewLine &
                                        "Bạn có muốn tiếp tục ?"
                ' Answering No leaves the database untouched; only Yes reaches the creation loop.
                If Windows.Forms.DialogResult.No = Windows.Forms.MessageBox.Show(thongbao, "Vui lòng đọc nội dung bên dưới", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                    Exit Sub
                End If
                ' Kept in a field and passed to GetTu_tuan, GetDenTuan, GetFirstSoTietTuan,
                ' GetTuNgay and GetDenNgay, so every section below takes its weeks and dates from
                ' this plan and week range.
                _khTuan = New KeHoachTuan_BLL(mID_kh, mTu_tuan, mDen_tuan)
                ' All courses of the period, loaded once. Rows are looked up here by subject and
                ' campus, so an existing course is reused instead of inserting another.
                Dim dtMonTinChi As DataTable = Connect.SelectTable("Select ID_mon_tc,Ky_dang_ky,ID_mon,So_tin_chi,ID_co_so_dao_tao,Ky_hieu_lop_tc FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky=" & mKy_dang_ky)

                ' Existing sections of the period joined to their courses. This one table serves
                ' four purposes: skipping merged classes already created, counting a class's
                ' existing sections, picking the next STT_lop, and numbering generated names.
                Dim str_DsMonLopTCDaTao As String = "Select mtc.ID_mon_tc,mtc.Ky_hieu_lop_tc,mtc.Ky_dang_ky,mtc.ID_mon,mtc.So_tin_chi,ltc.isThuc_hanh, ltc.STT_lop, ltc.ID_cb, ltc.ID_lop_tc, ltc.ID_lop_lt, ltc.Ten_lop_hp, ltc.ID_dts, ltc.ID_lops, ltc.Tu_tuan, ltc.Den_tuan, ltc.Tu_ngay, ltc.Den_ngay" &
                                                    " FROM PLAN_MonTinChi_TC mtc JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_mon_tc = mtc.ID_mon_tc AND mtc.Ky_dang_ky = " & mKy_dang_ky
                Dim dtt_DsMonLopTCDaTao As DataTable = Connect.SelectTable(str_DsMonLopTCDaTao)

                ' Rows chosen in the dialog. Each carries the subject, class, merged-class list,
                ' campus, lecturers and requested section counts read below.
                Dim dtb_New_LHP_keHoach As DataTable = frm_Luachonlop.Tag
                'Tạo dict tạo lớp
                Dim dv As DataView = dtb_New_LHP_keHoach.DefaultView
                ' Sorted by Ten_lop and rebuilt as a new table, so later steps work on the rows in
                ' class-name order.
                dv.Sort = "Ten_lop"
                dtb_New_LHP_keHoach = dv.ToTable
                'Lý do: VD chọn 2 lớp CTI06, CTI07 môn Kế toán -> Khi FILTER lớp CTI06 rồi tạo tự động
                'Sau đó FILTER CTI07 mà lại chọn tiếp tự động thì: Tạo thêm 1 top mà lại tín môn Kế toán, lớp CTI06
                'Nên đổi như sau: FILTER CTI07 chọn tiếp tự dộng thì: +1 top môn Kế toán lớp CTI07 -> Như vậy mỗi lớp chỉ tạo được 1 lần/ lần tạo tự động
                Dim dtDictID_MonTinChi_CTMon As DataTable = dtb_New_LHP_keHoach.DefaultView.ToTable(True, "ID_mon")
                'thực hiện duyệt các môn trong table
                Dim idx As Integer
                ' One pass per distinct ID_mon; a subject chosen for several classes is handled in
                ' a single pass, row by row.
                For idx = 0 To dtDictID_MonTinChi_CTMon.Rows.Count - 1
                    ' The counter runs from 0 to Count - 1, so three subjects show 0 / 2, 1 / 2
                    ' and 2 / 2.
                    SplashScreenManager.Default.SetWaitFormDescription("Tiến trình tạo lớp: " & idx & " / " & dtDictID_MonTinChi_CTMon.Rows.Count - 1)
                    Dim id_Mon As Integer = dtDictID_MonTinChi_CTMon.Rows(idx)("ID_mon")
                    ' All chosen rows for this subject: one per class or merged-class group.
                    Dim drr_List As DataRow() = dtb_New_LHP_keHoach.Select("ID_mon='" & id_Mon & "'")
                    For i As Integer = 0 To drr_List.Length - 1
                        ' These direct casts throw on DBNull. The Catch below then reports the
                        ' message and stops the run, leaving anything already inserted in place.
                        Dim id_lop As Integer = drr_List(i)("ID_lop")
                        Dim mon_id_lops As String = drr_List(i)("ID_lops")
                        Dim mon_Ten_lop_ghep As String = drr_List(i)("Ten_lop_ghep")
                        Dim mon_id_dts As Integer = drr_List(i)("ID_dt")
                        Dim mon_ten_lop As String = drr_List(i)("Ten_lop")
                        Dim so_hoc_trinh As Integer = drr_List(i)("So_hoc_trinh")
                        Dim khoa_hoc As Integer = drr_List(i)("Khoa_hoc")
                        Dim so_co_so As String = drr_List(i)("ID_co_so")
                        Dim ID_kh_mon As Integer = drr_List(i)("ID_kh_mon")
                        'Tạo thêm các ID kế hoạch của lớp
                        Dim mon_so_lop_lt As Integer = 0
                        Dim mon_so_lop As Integer = 0
                        ' So_lop_LT sets how many times the first section loop runs and So_top how
                        ' many times the second runs.
                        mon_so_lop_lt = drr_List(i)("So_lop_LT")
                        mon_so_lop = drr_List(i)("So_top")
                        ' When both counts are zero, one So_lop_LT section is still requested: 0
                        ' and 0 become 1 and 0.
                        If mon_so_lop = 0 AndAlso mon_so_lop_lt = 0 Then
                            mon_so_lop_lt = 1
                        End If
                        Dim mon_ID_cb As String = drr_List(i)("ID_cb")
                        Dim mon_ID_cb2 As String = ""
                        Dim mon_ID_cb3 As String = ""
                        Dim mon_ID_cb4 As String = ""
                        Dim mon_ID_cb5 As String = ""
                        ' The extra lecturer columns are optional in the dialog's table; a missing
                        ' column leaves the value as an empty string.
                        If dtb_New_LHP_keHoach.Columns.Contains("ID_cb2") Then mon_ID_cb2 = drr_List(i)("ID_cb2").ToString
                        If dtb_New_LHP_keHoach.Columns.Contains("ID_cb3") Then mon_ID_cb3 = drr_List(i)("ID_cb3").ToString
                        If dtb_New_LHP_keHoach.Columns.Contains("ID_cb4") Then mon_ID_cb4 = drr_List(i)("ID_cb4").ToString
                        If dtb_New_LHP_keHoach.Columns.Contains("ID_cb5") Then mon_ID_cb5 = drr_List(i)("ID_cb5").ToString

                        Dim mon_ID_phong_hoc As Integer = 0
                        ' The room stays 0 when the column is absent or its cell is blank.
                        If dtb_New_LHP_keHoach.Columns.Contains("ID_phong_hoc") Then
                            If drr_List(i)("ID_phong_hoc").ToString <> "" Then
                                mon_ID_phong_hoc = drr_List(i)("ID_phong_hoc")
                            End If
                        End If

                        'Bỏ qua nếu là lớp ghép và đã tạo rồi
                        If mon_id_lops.Contains(",") Then
                            ' A merged-class row (its ID_lops holds a comma) is skipped when the
                            ' period already has a section for this subject with exactly the same
                            ' ID_lops text. "3,5" and "5,3" count as different lists.
                            Dim ddrr As DataRow() = dtt_DsMonLopTCDaTao.Select("ID_mon = " & id_Mon & " AND ID_lops = '" & mon_id_lops & "'")
                            If ddrr.Length > 0 Then
                                Continue For
                            End If
                        End If
                        'kiểm tra xem môn đang được thêm chưa
                        Dim drtmp() As DataRow = dtMonTinChi.Select("ID_mon='" & id_Mon & "' AND ID_co_so_dao_tao = '" & so_co_so & "'")

                        ' id_monTC is the course the new sections belong to. It is set further
                        ' down, either from an existing course or from the insert.
                        Dim id_monTC As Integer = 0
                        Dim adding As Boolean = True
                        Dim objLopTinChi As New ESSLopTinChi()
                        objLopTinChi.Tu_tuan = 0
                        objLopTinChi.Den_tuan = 0
                        'Set cờ phân phạm vi
                        Dim isAssignRange As Boolean = True
                        Dim objMonTinChiCoSo As New ESSMonTinChi()

                        ''THêm mới vào hệ thống mon tin chi tc
                        Dim dtt_KyHieuLopTC_ID_mon As DataTable = mdtQuyDinhKyHieuLopTC.DefaultView.ToTable
                        ' Each row fills its own copy of the symbol rule table, made by ToTable.
                        ' So_tt gets the literal text count as a placeholder, which is removed
                        ' again below.
                        Call mdlCommon.AddValueQuyDinhKyHieuLopTinChi(dtt_KyHieuLopTC_ID_mon, GetValueFromMon(id_Mon, "Ky_hieu"), "Ky_hieu")
                        Call mdlCommon.AddValueQuyDinhKyHieuLopTinChi(dtt_KyHieuLopTC_ID_mon, khoa_hoc.ToString, "Khoa_hoc")
                        Call mdlCommon.AddValueQuyDinhKyHieuLopTinChi(dtt_KyHieuLopTC_ID_mon, mdlCommon.SubRightStringByLength(khoa_hoc.ToString, 2), "Khoa_hoc2")
                        Call mdlCommon.AddValueQuyDinhKyHieuLopTinChi(dtt_KyHieuLopTC_ID_mon, mHoc_ky, "Hoc_ky")
                        Call mdlCommon.AddValueQuyDinhKyHieuLopTinChi(dtt_KyHieuLopTC_ID_mon, mHoc_ky.ToString("d2"), "Hoc_ky2")
                        Call mdlCommon.AddValueQuyDinhKyHieuLopTinChi(dtt_KyHieuLopTC_ID_mon, mdlCommon.ConvertNienKhoa2NamHoc(mNam_hoc), "Nam_hoc")
                        Call mdlCommon.AddValueQuyDinhKyHieuLopTinChi(dtt_KyHieuLopTC_ID_mon, mdlCommon.SubRightStringByLength(mdlCommon.ConvertNienKhoa2NamHoc(mNam_hoc), 2), "Nam_hoc2")
                        Call mdlCommon.AddValueQuyDinhKyHieuLopTinChi(dtt_KyHieuLopTC_ID_mon, "count", "So_tt")
                        objMonTinChiCoSo.Ky_hieu_lop_tc = mdlCommon.GetKyHieuLopTinChi(dtt_KyHieuLopTC_ID_mon)
                        Dim count_ky_hieu_lop = 0
                        Dim tmp_lop = objMonTinChiCoSo.Ky_hieu_lop_tc
                        If objMonTinChiCoSo.Ky_hieu_lop_tc.ToString().Contains("_count") Then
                            tmp_lop = objMonTinChiCoSo.Ky_hieu_lop_tc.ToString().Replace("_count", "")
                        Else
                            tmp_lop = objMonTinChiCoSo.Ky_hieu_lop_tc.ToString().Replace("count", "")
                        End If
                        For j As Integer = 0 To dtMonTinChi.Rows.Count - 1
                            If dtMonTinChi.Rows(j)("Ky_hieu_lop_tc").ToString().Contains(tmp_lop) Then
                                count_ky_hieu_lop = count_ky_hieu_lop + 1
                            End If
                        Next
                        ' The placeholder is removed together with its underscore when present, so
                        ' CS101_count becomes CS101. A symbol with a bare count loses just that
                        ' word.
                        If objMonTinChiCoSo.Ky_hieu_lop_tc.ToString().Contains("_count") Then
                            objMonTinChiCoSo.Ky_hieu_lop_tc = objMonTinChiCoSo.Ky_hieu_lop_tc.ToString().Replace("_count", "")
                        Else
                            objMonTinChiCoSo.Ky_hieu_lop_tc = objMonTinChiCoSo.Ky_hieu_lop_tc.ToString().Replace("count", "")
                        End If
                        objMonTinChiCoSo.Ky_dang_ky = mKy_dang_ky
                        objMonTinChiCoSo.So_tien = 0
                        objMonTinChiCoSo.ID_mon = id_Mon
                        ' Each hour field comes from GetValueFromSource for this plan row and
                        ' subject, with 0 when the value is not numeric. IIf evaluates both
                        ' branches, so the source is read twice per field.
                        objMonTinChiCoSo.So_hoc_trinh = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, id_Mon, "So_hoc_trinh")), GetValueFromSource(ID_kh_mon, id_Mon, "So_hoc_trinh"), 0)
                        objMonTinChiCoSo.He_so = 1
                        objMonTinChiCoSo.ID_co_so = so_co_so
                        objMonTinChiCoSo.Ly_thuyet = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, id_Mon, "Ly_thuyet")), GetValueFromSource(ID_kh_mon, id_Mon, "Ly_thuyet"), 0)
                        objMonTinChiCoSo.Thuc_hanh = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, id_Mon, "Thuc_hanh")), GetValueFromSource(ID_kh_mon, id_Mon, "Thuc_hanh"), 0)
                        objMonTinChiCoSo.Bai_tap = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, id_Mon, "Bai_tap")), GetValueFromSource(ID_kh_mon, id_Mon, "Bai_tap"), 0)
                        objMonTinChiCoSo.Bai_tap_lon = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, id_Mon, "Bai_tap_lon")), GetValueFromSource(ID_kh_mon, id_Mon, "Bai_tap_lon"), 0)
                        objMonTinChiCoSo.Thuc_tap = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, id_Mon, "Thuc_tap")), GetValueFromSource(ID_kh_mon, id_Mon, "Thuc_tap"), 0)
                        objMonTinChiCoSo.Tu_chon = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, id_Mon, "Tu_chon")), GetValueFromSource(ID_kh_mon, id_Mon, "Tu_chon"), 0)
                        objMonTinChiCoSo.Tu_hoc = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, id_Mon, "Tu_hoc")), GetValueFromSource(ID_kh_mon, id_Mon, "Tu_hoc"), 0)
                        objMonTinChiCoSo.Thao_luan = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, id_Mon, "Thao_luan")), GetValueFromSource(ID_kh_mon, id_Mon, "Thao_luan"), 0)
                        objMonTinChiCoSo.Thi_nghiem = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, id_Mon, "Thi_nghiem")), GetValueFromSource(ID_kh_mon, id_Mon, "Thi_nghiem"), 0)
                        objMonTinChiCoSo.Tich_hop = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, id_Mon, "Tich_hop")), GetValueFromSource(ID_kh_mon, id_Mon, "Tich_hop"), 0)
                        objMonTinChiCoSo.Kiem_tra = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, id_Mon, "Kiem_tra")), GetValueFromSource(ID_kh_mon, id_Mon, "Kiem_tra"), 0)
                        ' The ID is matched against ID_mon_tc on existing sections below: the
                        ' period's existing course row, else the returned ID of a new one.
                        If drtmp.Length > 0 Then
                            ' Reusing the first matching course keeps new sections for this
                            ' subject and campus on the course the period already has.
                            id_monTC = drtmp(0)("ID_mon_tc")
                        Else
                        id_monTC = mon_tin_chi_bll.ThemMoi_ESSMonTinChi_CoSo(objMonTinChiCoSo)

                        ' The new course is passed with dtMonTinChi to ImportMonTinChi; later rows
                        ' look up courses in dtMonTinChi at the drtmp step, not in the database.
                        Call ImportMonTinChi(objMonTinChiCoSo, dtMonTinChi)
                        End If

                        ' LIKE with no wildcard matches ID_lops equal to id_lop only, so sections
                        ' of a merged list such as 4,9 do not count for class 4.
                        Dim drr_list_monLopTC As DataRow() = dtt_DsMonLopTCDaTao.Select("ID_mon_tc='" & id_monTC & "' AND ID_lops LIKE '" & id_lop & "'")
                        ' The planned section total for this class and subject in the semester and
                        ' year, from PLAN_KeHoachMon. ISNULL turns a missing plan into 0, and
                        ' apostrophes in the year are doubled before the value goes into the SQL.
                        Dim numSql As Integer = Connect.SelectTable("SELECT ISNULL((SELECT SUM(So_top) + SUM(So_lop_lt) FROM PLAN_KeHoachMon WHERE Hoc_ky = " & mHoc_ky & " AND Nam_hoc = '" & Replace(mNam_hoc, "'", "''") & "' AND ID_lop = " & id_lop & " AND ID_mon = " & id_Mon & "),0)").Rows(0)(0)
                        ' Sections are created when the class has fewer than the row asks for, or
                        ' fewer than the plan total. Example: So_lop_LT 1, So_top 2 and one
                        ' existing section give 1 < 3, so the loops run and add 1 and 2 sections.
                        ' Otherwise only the first existing section has its range refreshed.
                        If drr_list_monLopTC.Length < mon_so_lop + mon_so_lop_lt Or drr_list_monLopTC.Length < numSql Then
                            Dim numOfLT As Integer = 0
                            Dim numOfTH As Integer = 0
                            Dim id_lop_lt As Integer = 0
                            Dim drLT() As DataRow = dtt_DsMonLopTCDaTao.Select("ID_mon_tc='" & id_monTC & "' AND ID_lops LIKE '" & id_lop & "' AND isThuc_hanh = 1")
                            Dim drTH() As DataRow = dtt_DsMonLopTCDaTao.Select("ID_mon_tc='" & id_monTC & "' AND ID_lops LIKE '" & id_lop & "' AND isThuc_hanh = 0")
                            ' drTH holds existing sections with isThuc_hanh = 0. The first one is
                            ' the default ID_lop_lt for So_top sections, and each So_lop_LT
                            ' section inserted in this pass replaces it.
                            If drTH.Length > 0 Then
                                id_lop_lt = drTH(0)("ID_lop_tc")
                            End If
                            ' The So_lop_LT sections are inserted first, so id_lop_lt already
                            ' holds one of their IDs when the So_top loop runs.
                            For j As Integer = 0 To mon_so_lop_lt - 1
                                Dim objMonTinChi As New ESSLopTinChi

                                objMonTinChi.Tu_tuan = GetTu_tuan(id_Mon, id_lop, dtb_New_LHP_keHoach, _khTuan)
                                objMonTinChi.Den_tuan = GetDenTuan(id_Mon, id_lop, dtb_New_LHP_keHoach, _khTuan)
                                objMonTinChi.ID_mon_tc = id_monTC
                                objMonTinChi.ID_mon = id_Mon
                                objMonTinChi.ID_lop_lt = 0
                                ' The next STT_lop is one past the highest among the course's
                                ' sections in dtt_DsMonLopTCDaTao, or 1 if there are none: numbers
                                ' 1, 2 and 4 give 5. The RowFilter stays on the table's
                                ' DefaultView after this step.
                                Dim _dv As DataView = dtt_DsMonLopTCDaTao.DefaultView()
                                _dv.RowFilter = "ID_mon_tc=" & id_monTC
                                _dv.Sort = "STT_lop"
                                Dim stt_lop As Integer = 1
                                If _dv.Count > 0 Then
                                    stt_lop = _dv(_dv.Count - 1)("STT_lop") + 1
                                End If
                                objMonTinChi.STT_lop = stt_lop
                                ' Capacity comes from the subject's mdtDuBao row when it has
                                ' students and an expected class count. For example, 45 plus 15
                                ' students over 3 classes gives a minimum of 20 and a maximum of
                                ' 25. Otherwise it uses GetSoLuongBYID_lop for the class, plus 5
                                ' for the maximum.
                                Dim drd As DataRow() = mdtDuBao.Select("ID_mon='" & id_Mon & "'")
                                If drd.Length > 0 Then
                                    Dim tong_SV_Hoc_Lai As Integer = 0
                                    Dim SV_Hoc_Lai As Integer = IIf(IsNumeric(drd(0)("Tong_so_hoc_lai")), drd(0)("Tong_so_hoc_lai"), 0)
                                    Dim SV_Hoc_CT As Integer = IIf(IsNumeric(drd(0)("Tong_so_hoc_ct")), drd(0)("Tong_so_hoc_ct"), 0)
                                    tong_SV_Hoc_Lai = SV_Hoc_Lai + SV_Hoc_CT
                                    Dim so_lop_du_kien_mo As Integer = IIf(IsNumeric(drd(0)("So_lop_dukien_mo")), drd(0)("So_lop_dukien_mo"), 0)
                                    If tong_SV_Hoc_Lai > 0 And so_lop_du_kien_mo > 0 Then
                                        objMonTinChi.So_sv_min = tong_SV_Hoc_Lai / so_lop_du_kien_mo
                                        objMonTinChi.So_sv_max = (tong_SV_Hoc_Lai / so_lop_du_kien_mo) + 5
                                    Else
                                        objMonTinChi.So_sv_min = GetSoLuongBYID_lop(id_lop)
                                        objMonTinChi.So_sv_max = GetSoLuongBYID_lop(id_lop) + 5
                                    End If
                                Else
                                    objMonTinChi.So_sv_min = GetSoLuongBYID_lop(id_lop)
                                    objMonTinChi.So_sv_max = GetSoLuongBYID_lop(id_lop) + 5
                                End If
                                objMonTinChi.Ca_hoc = -1
                                objMonTinChi.So_tiet_tuan = GetFirstSoTietTuan(id_Mon, id_lop, dtb_New_LHP_keHoach, _khTuan)
                                'Thêm tên lớp tín chỉ mới
                                Dim dtt_TenLopTC_id_Mon As DataTable = mdtQuyDinhTenLopTC.DefaultView.ToTable
                                ' The name rule table gets the subject's Ky_hieu and Ten_mon, the
                                ' class name, So_hoc_trinh, Khoa_hoc, and the semester and year
                                ' tokens, with count again as the So_tt placeholder.
                                Call mdlCommon.AddValueQuyDinhTenLopTinChi(dtt_TenLopTC_id_Mon, GetValueFromMon(id_Mon, "Ky_hieu"), "Ky_hieu")
                                Call mdlCommon.AddValueQuyDinhTenLopTinChi(dtt_TenLopTC_id_Mon, GetValueFromMon(id_Mon, "Ten_mon"), "Ten_mon")
                                Call mdlCommon.AddValueQuyDinhTenLopTinChi(dtt_TenLopTC_id_Mon, mon_ten_lop, "Ten_lop")
                                Call mdlCommon.AddValueQuyDinhTenLopTinChi(dtt_TenLopTC_id_Mon, so_hoc_trinh, "So_hoc_trinh")
                                Call mdlCommon.AddValueQuyDinhTenLopTinChi(dtt_TenLopTC_id_Mon, khoa_hoc, "Khoa_hoc")
                                Call mdlCommon.AddValueQuyDinhTenLopTinChi(dtt_TenLopTC_id_Mon, mdlCommon.SubRightStringByLength(khoa_hoc.ToString, 2), "Khoa_hoc2")
                                Call mdlCommon.AddValueQuyDinhTenLopTinChi(dtt_TenLopTC_id_Mon, mHoc_ky, "Hoc_ky")
                                Call mdlCommon.AddValueQuyDinhTenLopTinChi(dtt_TenLopTC_id_Mon, mHoc_ky.ToString("d2"), "Hoc_ky2")
                                Call mdlCommon.AddValueQuyDinhTenLopTinChi(dtt_TenLopTC_id_Mon, mdlCommon.ConvertNienKhoa2NamHoc(mNam_hoc), "Nam_hoc")
                                Call mdlCommon.AddValueQuyDinhTenLopTinChi(dtt_TenLopTC_id_Mon, mdlCommon.SubRightStringByLength(mdlCommon.ConvertNienKhoa2NamHoc(mNam_hoc), 2), "Nam_hoc2")
                                Call mdlCommon.AddValueQuyDinhTenLopTinChi(dtt_TenLopTC_id_Mon, "count", "So_tt")
                                objMonTinChi.Ten_lop_hp = mdlCommon.GetTenLopTinChi(dtt_TenLopTC_id_Mon)
                                Dim count_ten_lop = 0
                                ' The name without its placeholder is the prefix used to count
                                ' existing sections that already carry it.
                                Dim tmp_lop_TC = objMonTinChi.Ten_lop_hp
                                If objMonTinChi.Ten_lop_hp.ToString().Contains("_count") Then
                                    tmp_lop_TC = objMonTinChi.Ten_lop_hp.ToString().Replace("_count", "")
                                Else
                                    tmp_lop_TC = objMonTinChi.Ten_lop_hp.ToString().Replace("count", "")
                                End If
                                ' Only rows whose isThuc_hanh reads as False are counted, so
                                ' sections flagged 1 never raise the number.
                                For k As Integer = 0 To dtt_DsMonLopTCDaTao.Rows.Count - 1
                                    If dtt_DsMonLopTCDaTao.Rows(k)("isThuc_hanh").ToString() = False And dtt_DsMonLopTCDaTao.Rows(k)("Ten_lop_hp").ToString().Contains(tmp_lop_TC) Then
                                        count_ten_lop = count_ten_lop + 1
                                    End If
                                Next
                                ' With matches, count is replaced by matches + 1 and any
                                ' underscore stays: ACC_CTI06_count with two matching sections
                                ' becomes ACC_CTI06_3. With none, the placeholder is dropped,
                                ' giving ACC_CTI06.
                                If count_ten_lop >= 1 Then
                                    objMonTinChi.Ten_lop_hp = objMonTinChi.Ten_lop_hp.ToString().Replace("count", count_ten_lop + 1)
                                Else
                                    If objMonTinChi.Ten_lop_hp.ToString().Contains("_count") Then
                                        objMonTinChi.Ten_lop_hp = objMonTinChi.Ten_lop_hp.ToString().Replace("_count", "")
                                    Else
                                        objMonTinChi.Ten_lop_hp = objMonTinChi.Ten_lop_hp.ToString().Replace("count", "")
                                    End If
                                End If
                                objMonTinChi.Nhom_nganh = ""
                                objMonTinChi.Nhom_chuyen_nganh = ""
                                objMonTinChi.Tu_tuan = GetTu_tuan(id_Mon, id_lop, dtb_New_LHP_keHoach, _khTuan)
                                objMonTinChi.Den_tuan = GetDenTuan(id_Mon, id_lop, dtb_New_LHP_keHoach, _khTuan)
                                ' These sections take the current time as both dates, whereas
                                ' So_top sections get dates derived from their weeks.
                                objMonTinChi.Tu_ngay = DateTime.Now
                                objMonTinChi.Den_ngay = DateTime.Now
                                objMonTinChi.ID_dts = mon_id_dts.ToString()
                                ' With a merged-class list, the section takes that list. For
                                ' PELLEFEN and BRILERIX, a non-blank merged name replaces the
                                ' generated name. For PELRINO, the name becomes subject name,
                                ' "_", merged name. Without a list, the section covers only
                                ' id_lop.
                                If (mon_id_lops.Trim <> "") Then
                                    objMonTinChi.ID_lops = mon_id_lops.ToString()
                                    ' Split yields PELLEFEN and BRILERIX, and Contains compares
                                    ' gMa_truong against each of them exactly.
                                    If "PELLEFEN,BRILERIX".Split(",").Contains(mdlCommon.gMa_truong) Then
                                        If (mon_Ten_lop_ghep.Trim <> "") Then
                                            objMonTinChi.Ten_lop_hp = mon_Ten_lop_ghep
                                        End If
                                    ElseIf mdlCommon.gMa_truong = "PELRINO" Then
                                        If (mon_Ten_lop_ghep.Trim <> "") Then
                                            objMonTinChi.Ten_lop_hp = GetValueFromMon(id_Mon, "Ten_mon") & "_" & mon_Ten_lop_ghep
                                        End If
                                    End If
                                Else
                                    objMonTinChi.ID_lops = id_lop.ToString()
                                End If
                                ' All five lecturer slots, the plan row ID and the room are copied
                                ' from the chosen row as read above.
                                objMonTinChi.ID_cb = mon_ID_cb.ToString

                                objMonTinChi.ID_cb2 = mon_ID_cb2.ToString
                                objMonTinChi.ID_cb3 = mon_ID_cb3.ToString
                                objMonTinChi.ID_cb4 = mon_ID_cb4.ToString
                                objMonTinChi.ID_cb5 = mon_ID_cb5.ToString
                                objMonTinChi.ID_kh_mon = ID_kh_mon.ToString
                                objMonTinChi.ID_phong = mon_ID_phong_hoc
                                ' The insert returns the new ID. It becomes id_lop_lt for the
                                ' So_top sections created next and is queued in arrNewData_IDs for
                                ' normalization.
                                Dim newID As Integer = mon_tin_chi_bll.ThemMoi_ESSLopTinChi(objMonTinChi)
                                objMonTinChi.ID_lop_tc = newID
                                id_lop_lt = newID
                                arrNewData_IDs.Add(newID)
                                ' The saved section is passed with dtt_DsMonLopTCDaTao to
                                ' ImportLopTinChi. The STT_lop and name counts for the next
                                ' section read that table.
                                Call ImportLopTinChi(objMonTinChi, dtt_DsMonLopTCDaTao)
                            Next

                            ' The So_top sections repeat the steps above but differ in three ways:
                            ' how the name is numbered, dates taken from weeks, and the
                            ' isThuc_hanh flag and parent link written after insertion.
                            For h As Integer = 0 To mon_so_lop - 1
                                Dim objMonTinChi As New ESSLopTinChi

                                objMonTinChi.Tu_tuan = GetTu_tuan(id_Mon, id_lop, dtb_New_LHP_keHoach, _khTuan)
                                objMonTinChi.Den_tuan = GetDenTuan(id_Mon, id_lop, dtb_New_LHP_keHoach, _khTuan)
                                objMonTinChi.ID_mon_tc = id_monTC
                                objMonTinChi.ID_mon = id_Mon
                                objMonTinChi.ID_lop_lt = 0
                                Dim _dv As DataView = dtt_DsMonLopTCDaTao.DefaultView()
                                _dv.RowFilter = "ID_mon_tc=" & id_monTC
                                _dv.Sort = "STT_lop"
                                Dim stt_lop As Integer = 1
                                If _dv.Count > 0 Then
                                    stt_lop = _dv(_dv.Count - 1)("STT_lop") + 1
                                End If
                                objMonTinChi.STT_lop = stt_lop
                                Dim drd As DataRow() = mdtDuBao.Select("ID_mon='" & id_Mon & "'")
                                If drd.Length > 0 Then
                                    Dim tong_SV_Hoc_Lai As Integer = 0
                                    Dim SV_Hoc_Lai As Integer = IIf(IsNumeric(drd(0)("Tong_so_hoc_lai")), drd(0)("Tong_so_hoc_lai"), 0)
                                    Dim SV_Hoc_CT As Integer = IIf(IsNumeric(drd(0)("Tong_so_hoc_ct")), drd(0)("Tong_so_hoc_ct"), 0)
                                    tong_SV_Hoc_Lai = SV_Hoc_Lai + SV_Hoc_CT
                                    Dim so_lop_du_kien_mo As Integer = IIf(IsNumeric(drd(0)("So_lop_dukien_mo")), drd(0)("So_lop_dukien_mo"), 0)
                                    If tong_SV_Hoc_Lai > 0 And so_lop_du_kien_mo > 0 Then
                                        objMonTinChi.So_sv_min = tong_SV_Hoc_Lai / so_lop_du_kien_mo
                                        objMonTinChi.So_sv_max = (tong_SV_Hoc_Lai / so_lop_du_kien_mo) + 5
                                    Else
                                        objMonTinChi.So_sv_min = GetSoLuongBYID_lop(id_lop)
                                        objMonTinChi.So_sv_max = GetSoLuongBYID_lop(id_lop) + 5
                                    End If
                                Else
                                    objMonTinChi.So_sv_min = GetSoLuongBYID_lop(id_lop)
                                    objMonTinChi.So_sv_max = GetSoLuongBYID_lop(id_lop) + 5
                                End If
                                objMonTinChi.Ca_hoc = -1
                                objMonTinChi.So_tiet_tuan = GetFirstSoTietTuan(id_Mon, id_lop, dtb_New_LHP_keHoach, _khTuan)
                                'Thêm tên lớp tín chỉ mới
                                Dim dtt_TenLopTC_id_Mon As DataTable = mdtQuyDinhTenLopTC.DefaultView.ToTable
                                Call mdlCommon.AddValueQuyDinhTenLopTinChi(dtt_TenLopTC_id_Mon, GetValueFromMon(id_Mon, "Ky_hieu"), "Ky_hieu")
                                Call mdlCommon.AddValueQuyDinhTenLopTinChi(dtt_TenLopTC_id_Mon, GetValueFromMon(id_Mon, "Ten_mon"), "Ten_mon")
                                Call mdlCommon.AddValueQuyDinhTenLopTinChi(dtt_TenLopTC_id_Mon, mon_ten_lop, "Ten_lop")
                                Call mdlCommon.AddValueQuyDinhTenLopTinChi(dtt_TenLopTC_id_Mon, so_hoc_trinh, "So_hoc_trinh")
                                Call mdlCommon.AddValueQuyDinhTenLopTinChi(dtt_TenLopTC_id_Mon, khoa_hoc, "Khoa_hoc")
                                Call mdlCommon.AddValueQuyDinhTenLopTinChi(dtt_TenLopTC_id_Mon, mdlCommon.SubRightStringByLength(khoa_hoc.ToString, 2), "Khoa_hoc2")
                                Call mdlCommon.AddValueQuyDinhTenLopTinChi(dtt_TenLopTC_id_Mon, mHoc_ky, "Hoc_ky")
                                Call mdlCommon.AddValueQuyDinhTenLopTinChi(dtt_TenLopTC_id_Mon, mHoc_ky.ToString("d2"), "Hoc_ky2")
                                Call mdlCommon.AddValueQuyDinhTenLopTinChi(dtt_TenLopTC_id_Mon, mdlCommon.ConvertNienKhoa2NamHoc(mNam_hoc), "Nam_hoc")
                                Call mdlCommon.AddValueQuyDinhTenLopTinChi(dtt_TenLopTC_id_Mon, mdlCommon.SubRightStringByLength(mdlCommon.ConvertNienKhoa2NamHoc(mNam_hoc), 2), "Nam_hoc2")
                                Call mdlCommon.AddValueQuyDinhTenLopTinChi(dtt_TenLopTC_id_Mon, "count", "So_tt")
                                objMonTinChi.Ten_lop_hp = mdlCommon.GetTenLopTinChi(dtt_TenLopTC_id_Mon)
                                Dim count_ten_lop = 0
                                Dim tmp_lop_TC = objMonTinChi.Ten_lop_hp
                                If objMonTinChi.Ten_lop_hp.ToString().Contains("_count") Then
                                    tmp_lop_TC = objMonTinChi.Ten_lop_hp.ToString().Replace("_count", "")
                                Else
                                    tmp_lop_TC = objMonTinChi.Ten_lop_hp.ToString().Replace("count", "")
                                End If
                                For k As Integer = 0 To dtt_DsMonLopTCDaTao.Rows.Count - 1
                                    If dtt_DsMonLopTCDaTao.Rows(k)("isThuc_hanh").ToString() = False And dtt_DsMonLopTCDaTao.Rows(k)("Ten_lop_hp").ToString().Contains(tmp_lop_TC) Then
                                        count_ten_lop = count_ten_lop + 1
                                    End If
                                Next
                                ' Only BRILERIX drops the placeholder when nothing matches. Every
                                ' other gMa_truong value always numbers the name with matches + 1,
                                ' so with no matches ACC_CTI06_count becomes ACC_CTI06_1.
                                If "BRILERIX".Split(",").Contains(mdlCommon.gMa_truong) Then
                                    If count_ten_lop >= 1 Then
                                        objMonTinChi.Ten_lop_hp = objMonTinChi.Ten_lop_hp.ToString().Replace("count", count_ten_lop + 1)
                                    Else
                                        If objMonTinChi.Ten_lop_hp.ToString().Contains("_count") Then
                                            objMonTinChi.Ten_lop_hp = objMonTinChi.Ten_lop_hp.ToString().Replace("_count", "")
                                        Else
                                            objMonTinChi.Ten_lop_hp = objMonTinChi.Ten_lop_hp.ToString().Replace("count", "")
                                        End If
                                    End If
                                Else
                                    objMonTinChi.Ten_lop_hp = objMonTinChi.Ten_lop_hp.ToString().Replace("count", count_ten_lop + 1)
                                End If

                                objMonTinChi.Nhom_nganh = ""
                                objMonTinChi.Nhom_chuyen_nganh = ""
                                objMonTinChi.Tu_tuan = GetTu_tuan(id_Mon, id_lop, dtb_New_LHP_keHoach, _khTuan)
                                objMonTinChi.Den_tuan = GetDenTuan(id_Mon, id_lop, dtb_New_LHP_keHoach, _khTuan)
                                ' Dates are derived from the section's own weeks through _khTuan.
                                objMonTinChi.Tu_ngay = GetTuNgay(objMonTinChi.Tu_tuan, _khTuan)
                                objMonTinChi.Den_ngay = GetDenNgay(objMonTinChi.Den_tuan, _khTuan)
                                objMonTinChi.ID_dts = mon_id_dts.ToString()
                                If (mon_id_lops.Trim <> "") Then
                                    objMonTinChi.ID_lops = mon_id_lops.ToString()
                                    If "PELLEFEN,BRILERIX".Split(",").Contains(mdlCommon.gMa_truong) Then
                                        If (mon_Ten_lop_ghep.Trim <> "") Then
                                            objMonTinChi.Ten_lop_hp = mon_Ten_lop_ghep
                                        End If
                                    ElseIf mdlCommon.gMa_truong = "PELRINO" Then
                                        If (mon_Ten_lop_ghep.Trim <> "") Then
                                            objMonTinChi.Ten_lop_hp = GetValueFromMon(id_Mon, "Ten_mon") & "_" & mon_Ten_lop_ghep
                                        End If
                                    End If
                                Else
                                    objMonTinChi.ID_lops = id_lop.ToString()
                                End If
                                objMonTinChi.ID_cb = mon_ID_cb.ToString
                                objMonTinChi.ID_phong = mon_ID_phong_hoc
                                objMonTinChi.ID_cb2 = mon_ID_cb2.ToString
                                objMonTinChi.ID_cb3 = mon_ID_cb3.ToString
                                objMonTinChi.ID_cb4 = mon_ID_cb4.ToString
                                objMonTinChi.ID_cb5 = mon_ID_cb5.ToString
                                objMonTinChi.ID_kh_mon = ID_kh_mon.ToString
                                ' After the insert, a separate UPDATE sets isThuc_hanh = 1 and
                                ' ID_lop_lt on the row. ID_lop_lt is the last So_lop_LT section
                                ' made in this pass, else the first existing drTH section, else 0.
                                Dim newID As Integer = mon_tin_chi_bll.ThemMoi_ESSLopTinChi(objMonTinChi)
                                objMonTinChi.ID_lop_tc = newID
                                objMonTinChi.ID_lop_lt = id_lop_lt
                                arrNewData_IDs.Add(newID)
                                Connect.Execute("UPDATE PLAN_LopTinChi_TC SET isThuc_hanh = 1, ID_lop_lt = " & id_lop_lt & " WHERE ID_lop_tc = " & newID)
                                Call ImportLopTinChi(objMonTinChi, dtt_DsMonLopTCDaTao)
                            Next
                        Else
                            'Update thời gian phân phạm vi
                            Dim objMonTinChi As New ESSLopTinChi
                            ' Only the first existing section found for the class is touched.
                            objMonTinChi.ID_lop_tc = drr_list_monLopTC(0)("ID_lop_tc")
                            objMonTinChi.Tu_tuan = GetTu_tuan(id_Mon, id_lop, dtb_New_LHP_keHoach, _khTuan)
                            objMonTinChi.Den_tuan = GetDenTuan(id_Mon, id_lop, dtb_New_LHP_keHoach, _khTuan)
                            ' The range is rewritten only when the product is positive, meaning
                            ' both weeks are nonzero and of the same sign. Weeks 1 and 15 give 15
                            ' and update the section; a week of 0 gives 0 and leaves it as it was.
                            If (objMonTinChi.Tu_tuan * objMonTinChi.Den_tuan) > 0 Then
                                objMonTinChi.Tu_ngay = GetTuNgay(objMonTinChi.Tu_tuan, _khTuan)
                                objMonTinChi.Den_ngay = GetDenNgay(objMonTinChi.Den_tuan, _khTuan)
                                objMonTinChi.ID_dts = drr_list_monLopTC(0)("ID_dts").ToString()
                                objMonTinChi.ID_lops = drr_list_monLopTC(0)("ID_lops").ToString()
                                ' The update is given the section's stored ID_dts and ID_lops
                                ' together with the newly computed weeks and dates.
                                Dim n As Integer = mon_tin_chi_bll.CapNhat_ESSLopTinChi_PhamVi(objMonTinChi, objMonTinChi.ID_lop_tc)
                            End If
                        End If
                    Next
                Next
                'Chuẩn hóa lại tin_chi_coso
                Dim khoaHoach As New ThoiKhoaBieu_OISP(mKy_dang_ky, mTu_tuan, mDen_tuan, 0, True)
                ' Only sections inserted in this run are processed. Each goes through
                ' ChuanHoaMonTinChi and then CapNhatPhamViDangKy, in that order.
                For Each id_new As Integer In arrNewData_IDs
                    ' IndexOf + 1 gives the 1-based position for the progress text, scanning the
                    ' list on each pass.
                    SplashScreenManager.Default.SetWaitFormDescription(String.Format("Chuẩn hóa lại sự kiện: {0}/ {1}", arrNewData_IDs.IndexOf(id_new) + 1, arrNewData_IDs.Count))
                    khoaHoach.ChuanHoaMonTinChi(id_new)
                    khoaHoach.CapNhatPhamViDangKy(id_new, Nothing)
                Next
                ' Closed before the message box; the False argument keeps the second close in
                ' Finally from throwing.
                SplashScreenManager.CloseForm(False)
                MessageBox.Show("Tạo tự động hoàn thành.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' After the run, the period's section summary is reloaded into mdtLop_tin_chi
                ' through the stored procedure, keyed by @Ky_dang_ky.
                Dim pr(0) As SqlClient.SqlParameter
                pr(0) = New SqlClient.SqlParameter("@Ky_dang_ky", mKy_dang_ky)
                mdtLop_tin_chi = Connect.SelectTableSP("PLAN_LopTinChi_Load_TongHop_ByKy", pr)
            End If
        Catch ex As Exception
            ' Any failure is only reported. Sections inserted before it remain, and the
            ' normalization pass does not run for them.
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Runs on every path, including the early returns. The False argument stops CloseForm
            ' from throwing when no wait form is open.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
End Class
