' Creates credit-class sections for the classes a user picks from the grid, driven by one toolbar
' handler in this part of the form. The handler passes a copy of the grid's table to a
' class-selection dialog and then to an options dialog whose choices control how schedule events
' are split. For each chosen subject and class row, it finds or inserts the subject record for the
' registration period. It then inserts the missing theory and practice sections, or updates the
' dates and scope of an existing one. Two in-memory tables loaded once at the start stand in for
' the database throughout the run, so rows made earlier in the loop are seen by later rows. Every
' inserted section then has its events, subject and registration scope normalized, and the
' period's section summary is reloaded into mdtLop_tin_chi.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraSplashScreen
Imports Skybound.VisualStyles
Imports ESS.Bussines
Imports ESS.Objects
Imports ESSConnect
Imports DevExpress.XtraLayout
Imports System.Windows.Forms
Imports ESSUtility
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Partial Public Class frmKeHoachMonChiTietList_New
    Inherits System.Windows.Forms.Form

#Region "BarManager"
    ''' <summary>
    ''' Runs the whole batch in one Try, so any exception stops all remaining rows and is shown as a
    ''' message. Sections already inserted stay in the database, but the event normalization at the
    ''' end does not run for them.
    ''' </summary>
    Private Sub barTaoLopTcChiDinh_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barTaoLopTcChiDinh.ItemClick
        Try
            ' The grid is expected to be bound to a DataTable. A copy goes through
            ' XoaDongKeHoachLop, so the grid's own table is not the one handed to the selection
            ' dialog.
            Dim dtDanhSachLop As DataTable = grcDanhSach.DataSource
            Dim frmLuaChonLop = New lorlaVia_LuaChonLopMonHanhChinh(XoaDongKeHoachLop(dtDanhSachLop.Copy))
            frmLuaChonLop.StartPosition = FormStartPosition.CenterScreen
            frmLuaChonLop.ShowDialog()

            ' The selection dialog returns its chosen rows as a DataTable in Tag. Nothing there
            ' means no selection, and the handler ends before any prompt or database work.
            If frmLuaChonLop.Tag Is Nothing Then
                Exit Sub
            End If

            Dim winForm = New PLANMAN.lorlaVia_TuyChonTietKhiGenSuKien()
            winForm.ShowDialog()
            ' Unless the options dialog leaves True in Tag, the handler returns here, before the
            ' wait form is shown.
            If winForm.Tag = False Then Return

            ' Copies the options dialog's radio choices and period multiples into one settings
            ' object. Every section-insert call below receives this object, so all sections in a
            ' run are split the same way.
            Dim obj = New ESS.Objects.CaiDatChiaSuKien
            obj.TaoLopTheoTinhChat = winForm.rdTaoLopTheoTinhChat.Checked
            obj.ChiaTheoBoiTiet = winForm.rdChiaTheoBoiTiet.Checked
            obj.ChiaTheoBoiTietChung = winForm.rdChiaTheoBoiTietChung.Checked
            obj.ChiaTheoTongTiet = winForm.rdChiaTheoTongTiet.Checked
            obj.ChiaTheoTongTietTungLoai = winForm.rdChiaTheoTongTietTungLoai.Checked
            obj.BoiSoTietLyThuyet = winForm.nrBoiLyThuyet.Value
            obj.BoiSoTietThucHanh = winForm.nrBoiThucHanh.Value
            obj.BoiSoTietChung = winForm.nrBoiChung.Value

            ' Shows the wait form before the period check and the confirmation below. The Finally
            ' block closes it on every exit path, including those early Returns.
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")


            ' Collects the ID of every section inserted in this run. Only these sections are
            ' normalized after the main loop; sections that were only updated are not included.
            Dim lst_Phat_Sinh_SK As Generic.List(Of Integer) = New Generic.List(Of Integer)
            Dim objMonBLL As New ESS.Bussines.MonTinChi_Bussines()

            ' Both a period ID and a visible period name are required. When either is missing, the
            ' user is told and nothing is written.
            If mKy_dang_ky = 0 Or luDot.Text = "" Then MessageBox.Show("Vui lòng chọn đợt học tín chỉ") : Return

            Dim mes As String = "Đối với MỌI LỚP HỌC,các môn CHƯA tạo lớp tín chỉ  sẽ được hệ thống tự động TẠO MỚI một lớp tín chỉ và phân phạm vi là LỚP đó." & vbCrLf & "Bạn có muốn tiếp tục ?"
            If DialogResult.No = MessageBox.Show(mes, "Vui lòng đọc nội dung bên dưới", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then Return
            ' Builds the week plan for mID_kh between mTu_tuan and mDen_tuan. GetTu_tuan,
            ' GetDenTuan, GetTuNgay, GetDenNgay, GetFirstSoTietTuan and GetDanhSachGiaiDoan all
            ' read it to turn a class row into weeks, dates and phases.
            _khTuan = New ESS.Bussines.KeHoachTuan_BLL(mID_kh, mTu_tuan, mDen_tuan)

            ' Loads all subject records of the period once. Lookups inside the loop use this table
            ' rather than the database, so each new record is also pushed into it through
            ' ImportMonTinChi.
            Dim dtMon_TC As DataTable = ESSConnect.Connect.SelectTable("Select ID_mon_tc,Ky_dang_ky,ID_mon,So_tin_chi,ID_co_so_dao_tao,Ky_hieu_lop_tc  FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky=" & mKy_dang_ky, False, ESSConnect.CacheConnect.CacheExpiryTime.Mid)
            ' Joins each period subject to its sections, giving one row per section with its
            ' ID_lops scope and practice flag. Like dtMon_TC, this table is kept current in memory
            ' through ImportLopTinChi.
            Dim strSQLLopTC As String = "Select mtc.ID_mon_tc,mtc.Ky_hieu_lop_tc,mtc.Ky_dang_ky,mtc.ID_mon,mtc.So_tin_chi,ltc.isThuc_hanh, ltc.STT_lop, ltc.ID_cb, ltc.ID_lop_tc, ltc.ID_lop_lt, ltc.Ten_lop_hp, ltc.ID_dts, ltc.ID_lops, ltc.Tu_tuan, ltc.Den_tuan, ltc.Tu_ngay, ltc.Den_ngay FROM PLAN_MonTinChi_TC mtc JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_mon_tc = mtc.ID_mon_tc AND mtc.Ky_dang_ky = " & mKy_dang_ky
            Dim dtLopTC As DataTable = ESSConnect.Connect.SelectTable(strSQLLopTC, False, ESSConnect.CacheConnect.CacheExpiryTime.Mid)
            ' Sorts the chosen rows by class name and takes the distinct subject IDs. The outer
            ' loop then runs once per subject, and the inner loop runs over that subject's rows in
            ' class-name order.
            Dim dtGrid As DataTable = frmLuaChonLop.Tag
            Dim dv As DataView = dtGrid.DefaultView
            dv.Sort = "Ten_lop"
            dtGrid = dv.ToTable
            Dim dtMonPhanLop As DataTable = dtGrid.DefaultView.ToTable(True, "ID_mon")
            Dim A, idMon As Integer
            Dim rowsMonTC As DataRow()
            For A = 0 To dtMonPhanLop.Rows.Count - 1
                ' Both progress numbers are zero-based. With 5 subjects the text runs from "0 / 4"
                ' to "4 / 4".
                SplashScreenManager.Default.SetWaitFormDescription("Tiến trình tạo lớp: " + A.ToString + " / " + (dtMonPhanLop.Rows.Count - 1).ToString)
                idMon = dtMonPhanLop.Rows(A)("ID_mon")
                rowsMonTC = dtGrid.Select("ID_mon='" & idMon & "'")
                Dim i As Integer
                For i = 0 To rowsMonTC.Length - 1

                    ' These columns are read with direct conversions and no DBNull check, so the
                    ' selection dialog's table has to fill them for every row.
                    Dim idLop As Integer = rowsMonTC(i)("ID_lop")
                    Dim idLops As String = rowsMonTC(i)("ID_lops")
                    Dim ten_lop_ghep As String = rowsMonTC(i)("Ten_lop_ghep")
                    Dim ID_dt As Integer = rowsMonTC(i)("ID_dt")
                    Dim ten_lop As String = rowsMonTC(i)("Ten_lop")
                    Dim So_hoc_trinh As Integer = rowsMonTC(i)("So_hoc_trinh")
                    Dim Khoa_hoc As Integer = rowsMonTC(i)("Khoa_hoc")
                    Dim ID_co_so As String = rowsMonTC(i)("ID_co_so")
                    Dim So_Lop_Thuc_te_LT As Integer = 0
                    Dim So_Top_Thuc_te_LT As Integer = 0
                    Dim ID_kh_mon As String = rowsMonTC(i)("ID_kh_mon")
                    ' So_lop_LT is the number of theory sections the row asks for, and So_top is
                    ' the number of practice sections. A row asking for neither is treated as one
                    ' theory section and no practice sections.
                    So_Lop_Thuc_te_LT = rowsMonTC(i)("So_lop_LT")
                    So_Top_Thuc_te_LT = rowsMonTC(i)("So_top")
                    If So_Top_Thuc_te_LT = 0 AndAlso So_Lop_Thuc_te_LT = 0 Then
                        So_Lop_Thuc_te_LT = 1
                    End If
                    Dim ID_cb As String = rowsMonTC(i)("ID_cb")

                    Dim ID_cb2 As String = ""
                    Dim ID_cb3 As String = ""
                    Dim ID_cb4 As String = ""
                    Dim ID_cb5 As String = ""
                    ' The extra lecturer columns are optional. When one is absent, or holds
                    ' DBNull, ToString leaves an empty string.
                    If dtGrid.Columns.Contains("ID_cb2") Then
                        ID_cb2 = rowsMonTC(i)("ID_cb2").ToString
                    End If
                    If dtGrid.Columns.Contains("ID_cb3") Then
                        ID_cb3 = rowsMonTC(i)("ID_cb3").ToString
                    End If
                    If dtGrid.Columns.Contains("ID_cb4") Then
                        ID_cb4 = rowsMonTC(i)("ID_cb4").ToString
                    End If
                    If dtGrid.Columns.Contains("ID_cb5") Then
                        ID_cb5 = rowsMonTC(i)("ID_cb5").ToString
                    End If

                    Dim idPhongHoc As Integer = 0
                    ' The room is optional as well: a missing column or a blank value keeps 0.
                    If dtGrid.Columns.Contains("ID_phong_hoc") Then
                        If Not rowsMonTC(i)("ID_phong_hoc").ToString = "" Then idPhongHoc = rowsMonTC(i)("ID_phong_hoc")
                    End If

                    ' A comma in ID_lops marks a merged group of classes sharing sections. Such a
                    ' row is skipped when sections with exactly this scope already exist and their
                    ' count reaches the plan's So_top + So_lop_lt for this class and subject. For
                    ' example, a plan of 1 theory + 2 practice gives 3, and 3 existing sections
                    ' skip the row.
                    If idLops.Contains(",") Then
                        ' Kiểm tra lại nếu có đủ số lớp tin chỉ rồi thì bỏ qua
                        Dim rows As Data.DataRow() = dtLopTC.Select("ID_mon = " & idMon & " AND ID_lops = '" & idLops & "'")
                        If rows.Length > 0 Then
                            Dim soLopKeHoachNN As Integer = ESSConnect.Connect.SelectTable("SELECT ISNULL((SELECT SUM(So_top) + SUM(So_lop_lt) FROM PLAN_KeHoachMon WHERE Hoc_ky = " & mHoc_ky & " AND Nam_hoc = '" & Replace(mNam_hoc, "'", "''") & "' AND ID_lop = " & idLop & " AND ID_mon = " & idMon & "),0)", False, ESSConnect.CacheConnect.CacheExpiryTime.Mid).Rows(0)(0)
                            If rows.Length >= soLopKeHoachNN Then
                                Continue For
                            End If
                        End If
                    End If

                    ' The subject record is matched on both subject and campus. The same subject
                    ' at another campus therefore gets its own record.
                    Dim rowsMonCo_SoKeHoach As DataRow() = dtMon_TC.Select("ID_mon='" & idMon & "' AND ID_co_so_dao_tao = '" & ID_co_so & "'")
                    Dim idMonTCNew As Integer = 0
                    Dim stopTao As Boolean = True

                    Dim lopTC As New ESSLopTinChi()
                    lopTC.Tu_tuan = GetTu_tuan(idMon, idLop, dtGrid, _khTuan)
                    lopTC.Den_tuan = GetDenTuan(idMon, idLop, dtGrid, _khTuan)
                    ' Skips the row when either week is zero or the two have opposite signs. For
                    ' example, Tu_tuan 0 and Den_tuan 15 give a product of 0, so no record or
                    ' section is made.
                    If lopTC.Tu_tuan * lopTC.Den_tuan <= 0 Then Continue For

                    Dim objMonTC As New ESSMonTinChi
                    ' Fills the period's class-symbol template with the subject code, cohort year,
                    ' term and school year, each in a full and a short form. "count" is the value
                    ' for the sequence slot.
                    Dim dtQDKH As DataTable = mdtQuyDinhKyHieuLopTC.DefaultView.ToTable
                    AddValueQuyDinhKyHieuLopTinChi(dtQDKH, GetValueFromMon(idMon, "Ky_hieu"), "Ky_hieu")
                    AddValueQuyDinhKyHieuLopTinChi(dtQDKH, Khoa_hoc.ToString, "Khoa_hoc")
                    AddValueQuyDinhKyHieuLopTinChi(dtQDKH, SubRightStringByLength(Khoa_hoc.ToString, 2), "Khoa_hoc2")
                    AddValueQuyDinhKyHieuLopTinChi(dtQDKH, mHoc_ky, "Hoc_ky")
                    AddValueQuyDinhKyHieuLopTinChi(dtQDKH, mHoc_ky.ToString("d2"), "Hoc_ky2")
                    AddValueQuyDinhKyHieuLopTinChi(dtQDKH, ConvertNienKhoa2NamHoc(mNam_hoc), "Nam_hoc")
                    AddValueQuyDinhKyHieuLopTinChi(dtQDKH, SubRightStringByLength(ConvertNienKhoa2NamHoc(mNam_hoc), 2), "Nam_hoc2")
                    AddValueQuyDinhKyHieuLopTinChi(dtQDKH, "count", "So_tt")
                    objMonTC.Ky_hieu_lop_tc = GetKyHieuLopTinChi(dtQDKH)

                    Dim So_Lop As Integer = 0
                    Dim strCheck As String = objMonTC.Ky_hieu_lop_tc
                    If objMonTC.Ky_hieu_lop_tc.ToString.Contains("_count") Then
                        strCheck = objMonTC.Ky_hieu_lop_tc.ToString.Replace("_count", "")
                    Else
                        strCheck = objMonTC.Ky_hieu_lop_tc.ToString.Replace("count", "")
                    End If
                    For K = 0 To dtMon_TC.Rows.Count - 1
                        If dtMon_TC.Rows(K)("Ky_hieu_lop_tc").ToString.Contains(strCheck) Then
                            So_Lop += 1
                        End If
                    Next
                    ' Strips the sequence placeholder from the symbol. "_count" is removed
                    ' together with its underscore, so a subject-in-period symbol never carries a
                    ' number.
                    If objMonTC.Ky_hieu_lop_tc.ToString.Contains("_count") Then
                        objMonTC.Ky_hieu_lop_tc = objMonTC.Ky_hieu_lop_tc.ToString.Replace("_count", "")
                    Else
                        objMonTC.Ky_hieu_lop_tc = objMonTC.Ky_hieu_lop_tc.ToString.Replace("count", "")
                    End If
                    objMonTC.Ky_dang_ky = mKy_dang_ky
                    objMonTC.So_tien = 0
                    objMonTC.ID_mon = idMon
                    ' IIf evaluates both of its arguments, so GetValueFromSource is called twice
                    ' for each field. Any value that is not numeric is stored as 0.
                    objMonTC.So_hoc_trinh = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, idMon, "So_hoc_trinh")), GetValueFromSource(ID_kh_mon, idMon, "So_hoc_trinh"), 0)
                    objMonTC.He_so = 1
                    objMonTC.ID_co_so = ID_co_so
                    objMonTC.Ly_thuyet = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, idMon, "Ly_thuyet")), GetValueFromSource(ID_kh_mon, idMon, "Ly_thuyet"), 0)
                    objMonTC.Thuc_hanh = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, idMon, "Thuc_hanh")), GetValueFromSource(ID_kh_mon, idMon, "Thuc_hanh"), 0)
                    objMonTC.Bai_tap = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, idMon, "Bai_tap")), GetValueFromSource(ID_kh_mon, idMon, "Bai_tap"), 0)
                    objMonTC.Bai_tap_lon = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, idMon, "Bai_tap_lon")), GetValueFromSource(ID_kh_mon, idMon, "Bai_tap_lon"), 0)
                    objMonTC.Thuc_tap = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, idMon, "Thuc_tap")), GetValueFromSource(ID_kh_mon, idMon, "Thuc_tap"), 0)
                    objMonTC.Tu_chon = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, idMon, "Tu_chon")), GetValueFromSource(ID_kh_mon, idMon, "Tu_chon"), 0)
                    objMonTC.Tu_hoc = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, idMon, "Tu_hoc")), GetValueFromSource(ID_kh_mon, idMon, "Tu_hoc"), 0)
                    objMonTC.Thao_luan = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, idMon, "Thao_luan")), GetValueFromSource(ID_kh_mon, idMon, "Thao_luan"), 0)
                    objMonTC.Thi_nghiem = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, idMon, "Thi_nghiem")), GetValueFromSource(ID_kh_mon, idMon, "Thi_nghiem"), 0)
                    objMonTC.Tich_hop = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, idMon, "Tich_hop")), GetValueFromSource(ID_kh_mon, idMon, "Tich_hop"), 0)
                    objMonTC.Kiem_tra = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, idMon, "Kiem_tra")), GetValueFromSource(ID_kh_mon, idMon, "Kiem_tra"), 0)

                    ' The period's existing subject record, else the returned ID of a new one, is
                    ' the subject-in-term that every section below is filed under.
                    If rowsMonCo_SoKeHoach.Length > 0 Then
                        idMonTCNew = rowsMonCo_SoKeHoach(0)("ID_mon_tc")
                    Else
                    idMonTCNew = objMonBLL.ThemMoi_ESSMonTinChi_CoSo(objMonTC)
                    ImportMonTinChi(objMonTC, dtMon_TC)
                    End If

                    ' Build Lop TC
                    Dim rowsLT As DataRow() = dtLopTC.Select("ID_mon_tc='" & idMonTCNew & "' AND ID_lops LIKE '" & idLop & "'")

                    ' Planned total of practice and theory sections for this class and subject in
                    ' this term. ISNULL turns the absence of plan rows into 0.
                    Dim soLopKeHoachTruong As Integer = ESSConnect.Connect.SelectTable("SELECT ISNULL((SELECT SUM(So_top) + SUM(So_lop_lt) FROM PLAN_KeHoachMon WHERE Hoc_ky = " & mHoc_ky & " AND Nam_hoc = '" & Replace(mNam_hoc, "'", "''") & "' AND ID_lop = " & idLop & " AND ID_mon = " & idMon & "),0)", False, ESSConnect.CacheConnect.CacheExpiryTime.Mid).Rows(0)(0)

                    ' New sections are made when the existing count is below either the row's
                    ' request or the plan total; otherwise the first existing section is only
                    ' updated. For example, So_lop_LT 2 and So_top 1 with 1 existing section gives
                    ' 1 < 3, so sections are created.
                    If rowsLT.Length < So_Lop_Thuc_te_LT + So_Top_Thuc_te_LT Or rowsLT.Length < soLopKeHoachTruong Then

                        Dim ID_lop_tc_lt As Integer = 0
                        Dim ID_lop_thuc_hanh As Integer = 0

                        Dim ID_lop_tc_lt_old As Integer = 0

                        ' Existing sections are split by the practice flag. The first theory
                        ' section's ID is kept so that practice sections can be linked to it even
                        ' when no new theory section is made.
                        Dim rows As DataRow() = dtLopTC.Select("ID_mon_tc='" & idMonTCNew & "' AND ID_lops LIKE '" & idLop & "' AND isThuc_hanh = 1")
                        Dim rowsLopLyThuyet As DataRow() = dtLopTC.Select("ID_mon_tc='" & idMonTCNew & "' AND ID_lops LIKE '" & idLop & "' AND isThuc_hanh = 0")
                        If rowsLopLyThuyet.Length > 0 Then
                            ID_lop_tc_lt_old = rowsLopLyThuyet(0)("ID_lop_tc")
                        End If
                        ' Starts at the count of existing theory sections, so only the missing
                        ' ones are made. With 1 existing and 3 requested, A1 takes 1 and 2, giving
                        ' two new sections.
                        For A1 = rowsLopLyThuyet.Length To So_Lop_Thuc_te_LT - 1
                            Dim lopTC_LT As New ESSLopTinChi()
                            lopTC_LT.isThuc_hanh = False
                            lopTC_LT.Tu_tuan = GetTu_tuan(idMon, idLop, dtGrid, _khTuan)
                            lopTC_LT.Den_tuan = GetDenTuan(idMon, idLop, dtGrid, _khTuan)
                            lopTC_LT.ID_mon_tc = idMonTCNew
                            lopTC_LT.ID_mon = idMon

                            lopTC_LT.ID_lop_lt = 0
                            ' The next sequence number is one past the highest STT_lop among this
                            ' subject's sections, including those added earlier in the run.
                            ' Setting RowFilter changes dtLopTC's shared default view; Select and
                            ' the Rows loops below ignore it.
                            Dim dv_LopTC As DataView = dtLopTC.DefaultView
                            dv_LopTC.RowFilter = "ID_mon_tc=" & idMonTCNew
                            dv_LopTC.Sort = "STT_lop"
                            Dim STT_lop As Integer = 1
                            If dv_LopTC.Count > 0 Then
                                STT_lop = dv_LopTC(dv_LopTC.Count - 1)("STT_lop") + 1
                            End If

                            lopTC_LT.STT_lop = STT_lop
                            ' Capacity comes from the forecast when there is one: retake plus
                            ' other forecast students, divided by the number of classes expected
                            ' to open, with max 5 above min. For example, 40 + 20 = 60 over 3
                            ' classes gives min 20 and max 25.
                            Dim rowsDuBao As DataRow() = mdtDuBao.Select("ID_mon='" & idMon & "'")
                            If rowsDuBao.Length > 0 Then
                                Dim so_sv_du_bao As Integer = 0
                                Dim So_sv_hoc_lai As Integer = IIf(IsNumeric(rowsDuBao(0)("Tong_so_hoc_lai")), rowsDuBao(0)("Tong_so_hoc_lai"), 0)
                                Dim So_sv_chinh_tri As Integer = IIf(IsNumeric(rowsDuBao(0)("Tong_so_hoc_ct")), rowsDuBao(0)("Tong_so_hoc_ct"), 0)
                                so_sv_du_bao = So_sv_hoc_lai + So_sv_chinh_tri
                                Dim So_lop_du_kien_mo As Integer = IIf(IsNumeric(rowsDuBao(0)("So_lop_dukien_mo")), rowsDuBao(0)("So_lop_dukien_mo"), 0)
                                If so_sv_du_bao > 0 And So_lop_du_kien_mo > 0 Then
                                    lopTC_LT.So_sv_min = so_sv_du_bao / So_lop_du_kien_mo
                                    lopTC_LT.So_sv_max = (so_sv_du_bao / So_lop_du_kien_mo) + 5
                                Else
                                    ' With no usable forecast, the size of the class itself is the
                                    ' minimum, and max again adds 5.
                                    lopTC_LT.So_sv_min = GetSoLuongBYID_lop(idLop)
                                    lopTC_LT.So_sv_max = GetSoLuongBYID_lop(idLop) + 5
                                End If
                            Else
                                lopTC_LT.So_sv_min = GetSoLuongBYID_lop(idLop)
                                lopTC_LT.So_sv_max = GetSoLuongBYID_lop(idLop) + 5
                            End If
                            lopTC_LT.Ca_hoc = -1
                            lopTC_LT.So_tiet_tuan = GetFirstSoTietTuan(idMon, idLop, dtGrid, _khTuan)
                            ' Builds the section name from the name template with the same
                            ' placeholders as the symbol, plus subject name, class name and credit
                            ' count.
                            Dim dtQDTLTC As DataTable = mdtQuyDinhTenLopTC.DefaultView.ToTable
                            AddValueQuyDinhTenLopTinChi(dtQDTLTC, GetValueFromMon(idMon, "Ky_hieu"), "Ky_hieu")
                            AddValueQuyDinhTenLopTinChi(dtQDTLTC, GetValueFromMon(idMon, "Ten_mon"), "Ten_mon")
                            AddValueQuyDinhTenLopTinChi(dtQDTLTC, ten_lop, "Ten_lop")
                            AddValueQuyDinhTenLopTinChi(dtQDTLTC, So_hoc_trinh, "So_hoc_trinh")
                            AddValueQuyDinhTenLopTinChi(dtQDTLTC, Khoa_hoc, "Khoa_hoc")
                            AddValueQuyDinhTenLopTinChi(dtQDTLTC, SubRightStringByLength(Khoa_hoc.ToString, 2), "Khoa_hoc2")
                            AddValueQuyDinhTenLopTinChi(dtQDTLTC, mHoc_ky, "Hoc_ky")
                            AddValueQuyDinhTenLopTinChi(dtQDTLTC, mHoc_ky.ToString("d2"), "Hoc_ky2")
                            AddValueQuyDinhTenLopTinChi(dtQDTLTC, ConvertNienKhoa2NamHoc(mNam_hoc), "Nam_hoc")
                            AddValueQuyDinhTenLopTinChi(dtQDTLTC, SubRightStringByLength(ConvertNienKhoa2NamHoc(mNam_hoc), 2), "Nam_hoc2")
                            AddValueQuyDinhTenLopTinChi(dtQDTLTC, "count", "So_tt")
                            lopTC_LT.Ten_lop_hp = GetTenLopTinChi(dtQDTLTC)
                            ' Counts theory sections anywhere in the period whose name contains
                            ' the name without its placeholder. The comparison of the flag text
                            ' with False matches rows whose flag reads "False".
                            Dim So_Lop_LT As Integer = 0
                            Dim strCheck_LT As String = lopTC_LT.Ten_lop_hp
                            If lopTC_LT.Ten_lop_hp.ToString.Contains("_count") Then
                                strCheck_LT = lopTC_LT.Ten_lop_hp.ToString.Replace("_count", "")
                            Else
                                strCheck_LT = lopTC_LT.Ten_lop_hp.ToString.Replace("count", "")
                            End If
                            For K = 0 To dtLopTC.Rows.Count - 1
                                If dtLopTC.Rows(K)("isThuc_hanh").ToString = False And dtLopTC.Rows(K)("Ten_lop_hp").ToString.Contains(strCheck_LT) Then
                                    So_Lop_LT += 1
                                End If
                            Next
                            ' For the school code BRILERIX, the first such section has its
                            ' placeholder removed, and later ones are numbered from 2. Every other
                            ' school always gets a number: with 2 matches, "X_count" becomes
                            ' "X_3", and with none it becomes "X_1".
                            If "BRILERIX".Split(",").Contains(gMa_truong) Then
                                If So_Lop_LT >= 1 Then
                                    lopTC_LT.Ten_lop_hp = lopTC_LT.Ten_lop_hp.ToString.Replace("count", So_Lop_LT + 1)
                                Else
                                    If lopTC_LT.Ten_lop_hp.ToString.Contains("_count") Then
                                        lopTC_LT.Ten_lop_hp = lopTC_LT.Ten_lop_hp.ToString.Replace("_count", "")
                                    Else
                                        lopTC_LT.Ten_lop_hp = lopTC_LT.Ten_lop_hp.ToString.Replace("count", "")
                                    End If
                                End If
                            Else
                                lopTC_LT.Ten_lop_hp = lopTC_LT.Ten_lop_hp.ToString.Replace("count", So_Lop_LT + 1)
                            End If

                            lopTC_LT.Nhom_nganh = ""
                            lopTC_LT.Nhom_chuyen_nganh = ""

                            lopTC_LT.Tu_tuan = GetTu_tuan(idMon, idLop, dtGrid, _khTuan)
                            lopTC_LT.Den_tuan = GetDenTuan(idMon, idLop, dtGrid, _khTuan)

                            ' Inserts only when both weeks are valid and the plan yields at least
                            ' one phase. Otherwise this iteration makes nothing, so a later run
                            ' still sees the section as missing.
                            Dim lstGiaiDoan As List(Of Giai_doan) = GetDanhSachGiaiDoan(ID_kh_mon, dtGrid, _khTuan)
                            If lopTC_LT.Tu_tuan * lopTC_LT.Den_tuan > 0 And lstGiaiDoan.Count > 0 Then
                                lopTC_LT.Tu_ngay = GetTuNgay(lopTC_LT.Tu_tuan, _khTuan)
                                lopTC_LT.Den_ngay = GetDenNgay(lopTC_LT.Den_tuan, _khTuan)
                                lopTC_LT.ID_dts = ID_dt.ToString
                                ' A merged group keeps its full comma list as scope. For UETHY and
                                ' BRILERIX the group's name replaces the generated name, and for
                                ' PELRINO it is prefixed with the subject name. A single class
                                ' gets its own ID as scope.
                                If Not idLops.Trim = "" Then
                                    lopTC_LT.ID_lops = idLops.ToString

                                    If "UETHY,BRILERIX".Split(",").Contains(gMa_truong) Then
                                        If Not ten_lop_ghep.Trim = "" Then
                                            lopTC_LT.Ten_lop_hp = ten_lop_ghep
                                        End If
                                    ElseIf gMa_truong = "PELRINO" Then
                                        If Not ten_lop_ghep.Trim = "" Then
                                            lopTC_LT.Ten_lop_hp = GetValueFromMon(idMon, "Ten_mon") & "_" & ten_lop_ghep
                                        End If
                                    End If
                                Else
                                    lopTC_LT.ID_lops = idLop.ToString
                                End If
                                lopTC_LT.ID_cb = ID_cb.ToString
                                lopTC_LT.ID_cb2 = ID_cb2.ToString
                                lopTC_LT.ID_cb3 = ID_cb3.ToString
                                lopTC_LT.ID_cb4 = ID_cb4.ToString
                                lopTC_LT.ID_cb5 = ID_cb5.ToString
                                lopTC_LT.ID_kh_mon = ID_kh_mon.ToString

                                ' Phong hoc
                                lopTC_LT.ID_phong = idPhongHoc

                                ' Inserts the section and generates its schedule events from the
                                ' phases and the split settings. The new ID is recorded for the
                                ' normalization pass and becomes the theory section that practice
                                ' sections link to.
                                ID_lop_tc_lt = objMonBLL.ThemMoi_ESSLopTinChi_SinhSuKienTuDong_ThamSoCapTiet(lopTC_LT, lstGiaiDoan, obj)
                                lopTC_LT.ID_lop_tc = ID_lop_tc_lt
                                ID_lop_tc_lt_old = ID_lop_tc_lt
                                lst_Phat_Sinh_SK.Add(ID_lop_tc_lt)
                                ' Adds the new section to dtLopTC, so the sequence number and name
                                ' count for the next section include it.
                                ImportLopTinChi(lopTC_LT, dtLopTC)
                            End If

                        Next

                        ' Practice sections follow the same steps as theory sections, starting
                        ' from the count of existing practice sections for this exact class scope.
                        For A2 = rows.Length To So_Top_Thuc_te_LT - 1
                            Dim lopTC_TH As New ESSLopTinChi()
                            lopTC_TH.isThuc_hanh = True
                            lopTC_TH.Tu_tuan = GetTu_tuan(idMon, idLop, dtGrid, _khTuan)
                            lopTC_TH.Den_tuan = GetDenTuan(idMon, idLop, dtGrid, _khTuan)
                            lopTC_TH.ID_mon_tc = idMonTCNew
                            lopTC_TH.ID_mon = idMon

                            lopTC_TH.ID_lop_lt = 0
                            Dim dv_LopTC As DataView = dtLopTC.DefaultView
                            dv_LopTC.RowFilter = "ID_mon_tc=" & idMonTCNew
                            dv_LopTC.Sort = "STT_lop"
                            Dim STT_lop As Integer = 1
                            If dv_LopTC.Count > 0 Then
                                STT_lop = dv_LopTC(dv_LopTC.Count - 1)("STT_lop") + 1
                            End If

                            lopTC_TH.STT_lop = STT_lop
                            Dim rowsDuBao As DataRow() = mdtDuBao.Select("ID_mon='" & idMon & "'")

                            If rowsDuBao.Length > 0 Then
                                Dim so_sv_du_bao As Integer = 0
                                Dim So_sv_hoc_lai As Integer = IIf(IsNumeric(rowsDuBao(0)("Tong_so_hoc_lai")), rowsDuBao(0)("Tong_so_hoc_lai"), 0)
                                Dim So_sv_chinh_tri As Integer = IIf(IsNumeric(rowsDuBao(0)("Tong_so_hoc_ct")), rowsDuBao(0)("Tong_so_hoc_ct"), 0)
                                so_sv_du_bao = So_sv_hoc_lai + So_sv_chinh_tri
                                Dim So_lop_du_kien_mo As Integer = IIf(IsNumeric(rowsDuBao(0)("So_lop_dukien_mo")), rowsDuBao(0)("So_lop_dukien_mo"), 0)
                                If so_sv_du_bao > 0 And So_lop_du_kien_mo > 0 Then
                                    lopTC_TH.So_sv_min = so_sv_du_bao / So_lop_du_kien_mo
                                    lopTC_TH.So_sv_max = (so_sv_du_bao / So_lop_du_kien_mo) + 5
                                Else
                                    lopTC_TH.So_sv_min = GetSoLuongBYID_lop(idLop)
                                    lopTC_TH.So_sv_max = GetSoLuongBYID_lop(idLop) + 5
                                End If
                            Else
                                lopTC_TH.So_sv_min = GetSoLuongBYID_lop(idLop)
                                lopTC_TH.So_sv_max = GetSoLuongBYID_lop(idLop) + 5
                            End If
                            lopTC_TH.Ca_hoc = -1
                            lopTC_TH.So_tiet_tuan = GetFirstSoTietTuan(idMon, idLop, dtGrid, _khTuan)

                            Dim dtQDTLTC As DataTable = mdtQuyDinhTenLopTC.DefaultView.ToTable
                            AddValueQuyDinhTenLopTinChi(dtQDTLTC, GetValueFromMon(idMon, "Ky_hieu"), "Ky_hieu")
                            AddValueQuyDinhTenLopTinChi(dtQDTLTC, GetValueFromMon(idMon, "Ten_mon"), "Ten_mon")
                            AddValueQuyDinhTenLopTinChi(dtQDTLTC, ten_lop, "Ten_lop")
                            AddValueQuyDinhTenLopTinChi(dtQDTLTC, So_hoc_trinh, "So_hoc_trinh")
                            AddValueQuyDinhTenLopTinChi(dtQDTLTC, Khoa_hoc, "Khoa_hoc")
                            AddValueQuyDinhTenLopTinChi(dtQDTLTC, SubRightStringByLength(Khoa_hoc.ToString, 2), "Khoa_hoc2")
                            AddValueQuyDinhTenLopTinChi(dtQDTLTC, mHoc_ky, "Hoc_ky")
                            AddValueQuyDinhTenLopTinChi(dtQDTLTC, mHoc_ky.ToString("d2"), "Hoc_ky2")
                            AddValueQuyDinhTenLopTinChi(dtQDTLTC, ConvertNienKhoa2NamHoc(mNam_hoc), "Nam_hoc")
                            AddValueQuyDinhTenLopTinChi(dtQDTLTC, SubRightStringByLength(ConvertNienKhoa2NamHoc(mNam_hoc), 2), "Nam_hoc2")
                            AddValueQuyDinhTenLopTinChi(dtQDTLTC, "count", "So_tt")
                            lopTC_TH.Ten_lop_hp = GetTenLopTinChi(dtQDTLTC)

                            Dim So_Lop_TH As Integer = 0
                            Dim strCheck_TH As String = lopTC_TH.Ten_lop_hp
                            If lopTC_TH.Ten_lop_hp.ToString.Contains("_count") Then
                                strCheck_TH = lopTC_TH.Ten_lop_hp.ToString.Replace("_count", "")
                            Else
                                strCheck_TH = lopTC_TH.Ten_lop_hp.ToString.Replace("count", "")
                            End If
                            ' Unlike the theory count, this one takes every section whose name
                            ' contains the stripped name, whether theory or practice.
                            For K = 0 To dtLopTC.Rows.Count - 1
                                If dtLopTC.Rows(K)("Ten_lop_hp").ToString.Contains(strCheck_TH) Then
                                    So_Lop_TH += 1
                                End If
                            Next
                            If "BRILERIX".Split(",").Contains(gMa_truong) Then
                                If So_Lop_TH >= 1 Then
                                    lopTC_TH.Ten_lop_hp = lopTC_TH.Ten_lop_hp.ToString.Replace("count", So_Lop_TH + 1)
                                Else
                                    If lopTC_TH.Ten_lop_hp.ToString.Contains("_count") Then
                                        lopTC_TH.Ten_lop_hp = lopTC_TH.Ten_lop_hp.ToString.Replace("_count", "")
                                    Else
                                        lopTC_TH.Ten_lop_hp = lopTC_TH.Ten_lop_hp.ToString.Replace("count", "")
                                    End If
                                End If
                            Else
                                lopTC_TH.Ten_lop_hp = lopTC_TH.Ten_lop_hp.ToString.Replace("count", So_Lop_TH + 1)
                            End If

                            lopTC_TH.Nhom_nganh = ""
                            lopTC_TH.Nhom_chuyen_nganh = ""

                            lopTC_TH.Tu_tuan = GetTu_tuan(idMon, idLop, dtGrid, _khTuan)
                            lopTC_TH.Den_tuan = GetDenTuan(idMon, idLop, dtGrid, _khTuan)

                            Dim lstGiaiDoan As List(Of Giai_doan) = GetDanhSachGiaiDoan(ID_kh_mon, dtGrid, _khTuan)
                            If lopTC_TH.Tu_tuan * lopTC_TH.Den_tuan > 0 And lstGiaiDoan.Count > 0 Then
                                lopTC_TH.Tu_ngay = GetTuNgay(lopTC_TH.Tu_tuan, _khTuan)
                                lopTC_TH.Den_ngay = GetDenNgay(lopTC_TH.Den_tuan, _khTuan)
                                lopTC_TH.ID_dts = ID_dt.ToString
                                If Not idLops.Trim = "" Then
                                    lopTC_TH.ID_lops = idLops.ToString
                                    If "UETHY,BRILERIX".Split(",").Contains(gMa_truong) Then
                                        If Not ten_lop_ghep.Trim = "" Then
                                            lopTC_TH.Ten_lop_hp = ten_lop_ghep
                                        End If
                                    ElseIf gMa_truong = "PELRINO" Then
                                        If Not ten_lop_ghep.Trim = "" Then
                                            lopTC_TH.Ten_lop_hp = GetValueFromMon(idMon, "Ten_mon") & "_" & ten_lop_ghep
                                        End If
                                    End If
                                Else
                                    lopTC_TH.ID_lops = idLop.ToString
                                End If
                                lopTC_TH.ID_cb = ID_cb.ToString
                                lopTC_TH.ID_cb2 = ID_cb2.ToString
                                lopTC_TH.ID_cb3 = ID_cb3.ToString
                                lopTC_TH.ID_cb4 = ID_cb4.ToString
                                lopTC_TH.ID_cb5 = ID_cb5.ToString
                                lopTC_TH.ID_kh_mon = ID_kh_mon.ToString

                                ' Phong hoc
                                lopTC_TH.ID_phong = idPhongHoc

                                Dim ID_lop_tc_th As Integer = 0
                                ID_lop_tc_th = objMonBLL.ThemMoi_ESSLopTinChi_SinhSuKienTuDong_ThamSoCapTiet(lopTC_TH, lstGiaiDoan, obj)
                                lopTC_TH.ID_lop_tc = ID_lop_tc_th
                                ' Each practice section is linked to the latest theory section of
                                ' this row, or to the first existing one when none was made; with
                                ' neither, the link is 0. The UPDATE writes the practice flag and
                                ' that link to the database after the insert.
                                lopTC_TH.ID_lop_lt = ID_lop_tc_lt_old
                                lst_Phat_Sinh_SK.Add(ID_lop_tc_th)
                                Connect.Execute("UPDATE PLAN_LopTinChi_TC SET isThuc_hanh = 1, ID_lop_lt = " & ID_lop_tc_lt_old & " WHERE ID_lop_tc = " & ID_lop_tc_th)
                                ImportLopTinChi(lopTC_TH, dtLopTC)
                            End If
                        Next
                    Else
                        ' When enough sections exist, only the first one found is touched: its
                        ' weeks, dates and scope are rewritten from the current row and its stored
                        ' ID_dts and ID_lops. No events are generated, and its ID is not added to
                        ' the normalization list.
                        Dim lopTC_CapNhat As New ESSLopTinChi()
                        lopTC_CapNhat.ID_lop_tc = rowsLT(0)("ID_lop_tc")
                        lopTC_CapNhat.Tu_tuan = GetTu_tuan(idMon, idLop, dtGrid, _khTuan)
                        lopTC_CapNhat.Den_tuan = GetDenTuan(idMon, idLop, dtGrid, _khTuan)
                        If lopTC_CapNhat.Tu_tuan * lopTC_CapNhat.Den_tuan > 0 Then
                            lopTC_CapNhat.Tu_ngay = GetTuNgay(lopTC_CapNhat.Tu_tuan, _khTuan)
                            lopTC_CapNhat.Den_ngay = GetDenNgay(lopTC_CapNhat.Den_tuan, _khTuan)
                            lopTC_CapNhat.ID_dts = rowsLT(0)("ID_dts").ToString
                            lopTC_CapNhat.ID_lops = rowsLT(0)("ID_lops").ToString
                            objMonBLL.CapNhat_ESSLopTinChi_PhamVi(lopTC_CapNhat, lopTC_CapNhat.ID_lop_tc)
                        End If

                    End If

                Next


            Next
            ' For each inserted section in insertion order, its events are normalized first, then
            ' its subject, then its registration scope. IndexOf gives the position shown on the
            ' wait form.
            Dim thoiKhoaBieu_OISP_BLL As New ThoiKhoaBieu_OISP(mKy_dang_ky, mTu_tuan, mDen_tuan, 0, True)
            For Each ss In lst_Phat_Sinh_SK
                SplashScreenManager.Default.SetWaitFormDescription(String.Format("Chuẩn hóa lại sự kiện: {0}/ {1}", lst_Phat_Sinh_SK.IndexOf(ss) + 1, lst_Phat_Sinh_SK.Count))
                thoiKhoaBieu_OISP_BLL.ChuanHoaSuKienLopTinChi(ss, mNam_hoc)
                thoiKhoaBieu_OISP_BLL.ChuanHoaMonTinChi(ss)
                thoiKhoaBieu_OISP_BLL.CapNhatPhamViDangKy(ss, Nothing)
            Next
            ' TBao
            SplashScreenManager.CloseForm(False)
            MessageBox.Show("Tạo tự động hoàn thành.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Reloads the section summary for the period through the stored procedure, so
            ' mdtLop_tin_chi includes the sections just made.
            Dim sp(0) As SqlClient.SqlParameter
            sp(0) = New SqlClient.SqlParameter("@Ky_dang_ky", mKy_dang_ky)
            mdtLop_tin_chi = ESSConnect.Connect.SelectTableSP("PLAN_LopTinChi_Load_TongHop_ByKy", sp, False, ESSConnect.CacheConnect.CacheExpiryTime.Mid)
        Catch ex As Exception
            ' Any exception from the dialogs, queries or inserts ends the run here, with only its
            ' message shown to the user.
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
#End Region

End Class
