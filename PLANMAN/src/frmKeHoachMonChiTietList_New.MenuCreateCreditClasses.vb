' Creates sections (PLAN_LopTinChi_TC rows) for the class and subject on the focused grid row, and
' generates their events. Control passes through two confirmations and an options dialog, whose
' choices become a CaiDatChiaSuKien configuration. The handler then loads the period's subject
' records and sections, reuses or inserts a subject record, and inserts only the missing theory
' and practice sections, or else just refreshes the dates of an existing one. Each new section
' goes to ThoiKhoaBieu_OISP for normalization, and mdtLop_tin_chi is reloaded. The handler reads
' form state set elsewhere (mKy_dang_ky, mHoc_ky, mNam_hoc, the week range, mdtDuBao,
' mdtQuyDinhTenLopTC, gMa_truong) and rebuilds _khTuan on each run.
Imports ESS.Bussines
Imports ESS.Objects
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports DevExpress.XtraCharts
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraPrinting
Imports System.Data.SqlClient
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Web.Script.Serialization
Imports System.Linq
Imports System.Runtime.InteropServices
Imports DevExpress.XtraSplashScreen
Imports System.Web
Imports DevExpress.XtraGrid.Views.Layout
Imports ESSConnect

Partial Public Class frmKeHoachMonChiTietList_New
    ''' <summary>
    ''' The whole creation runs inside one outer Try. Any exception is shown through Thongbao, and
    ''' the Finally block closes the wait form, so the Exit Sub and Return paths taken after it
    ''' opens never leave it on screen.
    ''' </summary>
    Private Sub btnMnTaoLopTinChiChoLop_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnMnTaoLopTinChiChoLop.ItemClick
        Try
            ' These defaults matter only until the focused row is read; if reading fails, the
            ' inner Try returns before any of them is used.
            Dim id_lops As Integer = 0
            Dim id_mon As Integer = 0
            Dim id_lops_name As String = ""
            Dim ten_lop_ghep As String = ""
            ' so_lop_LT is the number of sections inserted with isThuc_hanh False, and so_top the
            ' number inserted with isThuc_hanh True. Both come from the focused row.
            Dim so_lop_LT As Integer = 0
            Dim so_top As Integer = 0
            Dim co_so As Integer = 0
            ' Held as a string starting as "0". It is passed to GetValueFromSource and
            ' GetDanhSachGiaiDoan and copied onto each theory section.
            Dim ID_kh_mon As String = 0.ToString

            ' Each GetFocusedDataRow(...) call indexes the focused DataRow by column name. With no
            ' focused row, or a null in an Integer field, an exception is raised here; it shows a
            ' notice and ends the handler before anything is written.
            Try
                id_lops = grvDanhSach.GetFocusedDataRow("ID_lop")
                ' ID_lops is kept as text because it may hold a comma-separated list of class IDs
                ' for a combined class. ID_lop is the single class ID used by the lookups below.
                id_lops_name = grvDanhSach.GetFocusedDataRow("ID_lops")
                id_mon = grvDanhSach.GetFocusedDataRow("ID_mon")
                ten_lop_ghep = grvDanhSach.GetFocusedDataRow("Ten_lop_ghep")
                so_lop_LT = grvDanhSach.GetFocusedDataRow("So_lop_LT")
                so_top = grvDanhSach.GetFocusedDataRow("So_top")
                co_so = grvDanhSach.GetFocusedDataRow("ID_co_so")
                ID_kh_mon = grvDanhSach.GetFocusedDataRow("ID_kh_mon")
            Catch ex As Exception
                Thongbao("Bạn click chưa đúng dòng", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End Try

            ' Ten_lop and Ten_mon are read here, outside the inner Try, so a failure at this point
            ' is reported by the outer handler instead.
            If MessageBox.Show("Xác nhận thao tác này sẽ tạo lớp tín chỉ cho lớp: " & grvDanhSach.GetFocusedDataRow("Ten_lop") &
                                   " - môn: " & grvDanhSach.GetFocusedDataRow("Ten_mon"), "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Return

            ' With a zero class or subject ID the handler does nothing further and shows no
            ' message.
            If id_lops > 0 And id_mon > 0 Then
                ' Ensures at least one section is requested. For example, So_top 0 and So_lop_LT 0
                ' give one pass of the theory loop and none of the practice loop.
                If so_top = 0 AndAlso so_lop_LT = 0 Then
                    so_lop_LT = 1
                End If

                ' A Tag of False means the user backed out of the options dialog, so the handler
                ' returns before the wait form opens or any data is touched.
                Dim frm = New lorlaVia_TuyChonTietKhiGenSuKien
                frm.ShowDialog()
                If frm.Tag = False Then
                    frm.Dispose()
                    Return
                End If
                ' The radio choices and multiplier values are copied into cauHinh before the
                ' dialog is disposed. cauHinh is then passed unchanged to every section insert.
                Dim cauHinh = New ESS.Objects.CaiDatChiaSuKien()
                cauHinh.TaoLopTheoTinhChat = frm.rdTaoLopTheoTinhChat.Checked
                cauHinh.ChiaTheoBoiTiet = frm.rdChiaTheoBoiTiet.Checked
                cauHinh.ChiaTheoBoiTietChung = frm.rdChiaTheoBoiTietChung.Checked
                cauHinh.ChiaTheoTongTiet = frm.rdChiaTheoTongTiet.Checked
                cauHinh.ChiaTheoTongTietTungLoai = frm.rdChiaTheoTongTietTungLoai.Checked
                cauHinh.BoiSoTietLyThuyet = frm.nrBoiLyThuyet.Value
                cauHinh.BoiSoTietThucHanh = frm.nrBoiThucHanh.Value
                cauHinh.BoiSoTietChung = frm.nrBoiChung.Value
                frm.Dispose()
                ' The wait form opens before the period check and the second confirmation, so
                ' their exits rely on the Finally block to close it.
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

                Dim listLopTC As New List(Of Integer)
                Dim mon_tinchi As New MonTinChi_Bussines
                ' A registration period must be selected; without one nothing is loaded or
                ' written.
                If mKy_dang_ky = 0 Or luDot.Text = "" Then
                    MessageBox.Show("Vui lòng chọn đợt học tín chỉ")
                    Exit Sub
                End If
                Dim mgs As String = "Đối với MỌI LỚP HỌC,các môn CHƯA tạo lớp tín chỉ  sẽ được hệ thống tự động TẠO MỚI một lớp tín chỉ và phân phạm vi là LỚP đó." & vbCrLf &
                                    "Bạn có muốn tiếp tục ?"
                If DialogResult.No = MessageBox.Show(mgs, "Vui lòng đọc nội dung bên dưới", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                    Exit Sub
                End If
                ' _khTuan is rebuilt from the plan ID and week range on every run. The week, date
                ' and phase helpers below all read it.
                _khTuan = New KeHoachTuan_BLL(mID_kh, mTu_tuan, mDen_tuan)
                ' Subject records for the period, read through a five-minute cache. They decide
                ' whether a record for this subject and campus already exists.
                Dim table_monTC As DataTable = Connect.SelectTable("Select ID_mon_tc,Ky_dang_ky,ID_mon,So_tin_chi,ID_co_so_dao_tao" &
                                                                   " FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky=" & mKy_dang_ky, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                ' Sections of the period joined to their subject records, so each row carries
                ' ID_mon and ID_lops. The period condition sits in the inner join's ON clause,
                ' which filters the same way a WHERE would. This table drives the duplicate
                ' checks, counts, numbering and name counting.
                Dim sql_LopTC As String = "Select mtc.ID_mon_tc,mtc.Ky_dang_ky,mtc.ID_mon,mtc.So_tin_chi,ltc.isThuc_hanh, ltc.STT_lop," &
                                          " ltc.ID_cb, ltc.ID_lop_tc, ltc.ID_lop_lt, ltc.Ten_lop_hp, ltc.ID_dts, ltc.ID_lops, " &
                                          "ltc.Tu_tuan, ltc.Den_tuan, ltc.Tu_ngay, ltc.Den_ngay" &
                                          " FROM PLAN_MonTinChi_TC mtc" &
                                          " JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_mon_tc = mtc.ID_mon_tc" &
                                          " AND mtc.Ky_dang_ky = " & mKy_dang_ky
                Dim table_LopTC As DataTable = Connect.SelectTable(sql_LopTC, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                ' The grid's table is copied before XoaDongKeHoachLop is applied, so the bound
                ' grid data is left as it is. The copy is what the week and phase helpers read.
                Dim mtable As DataTable = CType(grcDanhSach.DataSource, DataTable)
                mtable = XoaDongKeHoachLop(mtable.Copy)
                ' These focused-row values feed the section name and scope. ID_dt becomes each new
                ' section's ID_dts.
                Dim ID_dt As Integer = grvDanhSach.GetFocusedDataRow("ID_dt")
                Dim Ten_lop As String = grvDanhSach.GetFocusedDataRow("Ten_lop")
                Dim So_hoc_trinh As Integer = grvDanhSach.GetFocusedDataRow("So_hoc_trinh")
                Dim Khoa_hoc As Integer = grvDanhSach.GetFocusedDataRow("Khoa_hoc")
                Dim ID_cb As String = grvDanhSach.GetFocusedDataRow("ID_cb")
                Dim ID_cb2 As String = ""
                Dim ID_cb3 As String = ""
                Dim ID_cb4 As String = ""
                Dim ID_cb5 As String = ""
                ' Lecturer columns 2 to 5 are optional in the grid; when a column is absent, its
                ' ID stays an empty string.
                If mtable.Columns.Contains("ID_cb2") Then
                    ID_cb2 = grvDanhSach.GetFocusedDataRow("ID_cb2").ToString
                End If
                If mtable.Columns.Contains("ID_cb3") Then
                    ID_cb3 = grvDanhSach.GetFocusedDataRow("ID_cb3").ToString
                End If
                If mtable.Columns.Contains("ID_cb4") Then
                    ID_cb4 = grvDanhSach.GetFocusedDataRow("ID_cb4").ToString
                End If
                If mtable.Columns.Contains("ID_cb5") Then
                    ID_cb5 = grvDanhSach.GetFocusedDataRow("ID_cb5").ToString
                End If
                Dim ID_phong_hoc As Integer = 0
                ' A null room value converts to an empty string and leaves ID_phong_hoc at 0.
                If mtable.Columns.Contains("ID_phong_hoc") Then
                    If grvDanhSach.GetFocusedDataRow("ID_phong_hoc").ToString <> "" Then
                        ID_phong_hoc = grvDanhSach.GetFocusedDataRow("ID_phong_hoc")
                    End If
                End If
                'kiểm tra nếu có lớp ghép thì đã được gen lớp tín chỉ rồi
                If id_lops_name.Contains(",") Then
                    Dim rd() = table_LopTC.Select("ID_mon = " & id_mon & " AND ID_lops = '" & id_lops_name & "'")
                    If rd.Length > 0 Then
                        MessageBox.Show("Lớp này là lớp ghép đã được gen lớp tín chỉ, không cần phải gen lại", "Thông báo", MessageBoxButtons.OK)
                        Return
                    End If
                End If
                ' Subject records are matched by subject and campus; if several match, the first
                ' one's ID is used.
                Dim rdTC_monTC() = table_monTC.Select("ID_mon='" & id_mon & "' AND ID_co_so_dao_tao = '" & co_so & "'")
                Dim ID_mon_tc As Integer = 0
                Dim validate = True
                ' lopTC_tuan only carries the week bounds that gate inserting a subject record.
                ' For example, weeks 3 to 10 give a product of 30 and allow the insert, while a
                ' bound of 0 gives 0 and does not.
                Dim lopTC_tuan = New ESSLopTinChi()
                lopTC_tuan.Tu_tuan = GetTu_tuan(id_mon, id_lops, mtable, _khTuan)
                lopTC_tuan.Den_tuan = GetDenTuan(id_mon, id_lops, mtable, _khTuan)
                ' An existing subject record for this subject and campus is reused. Otherwise
                ' both week bounds must be nonzero with the same sign. If they are not, no
                ' subject record is inserted and ID_mon_tc stays 0, so the lookups below run
                ' with ID_mon_tc 0.
                If rdTC_monTC.Length > 0 Then
                    ID_mon_tc = rdTC_monTC(0)("ID_mon_tc")
                ElseIf lopTC_tuan.Tu_tuan * lopTC_tuan.Den_tuan > 0 Then
                    Dim monTC = New ESSMonTinChi()
                    monTC.Ky_dang_ky = mKy_dang_ky
                    monTC.Ky_hieu_lop_tc = GetValueFromMon(id_mon, "Ky_hieu")
                    monTC.So_tien = 0
                    monTC.ID_mon = id_mon
                    ' IIf evaluates all its arguments, so GetValueFromSource is called twice per
                    ' field; a non-numeric result stores 0.
                    monTC.So_hoc_trinh = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, id_mon, "So_hoc_trinh")), GetValueFromSource(ID_kh_mon, id_mon, "So_hoc_trinh"), 0)
                    monTC.He_so = 1
                    monTC.Ly_thuyet = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, id_mon, "Ly_thuyet")), GetValueFromSource(ID_kh_mon, id_mon, "Ly_thuyet"), 0)
                    monTC.Thuc_hanh = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, id_mon, "Thuc_hanh")), GetValueFromSource(ID_kh_mon, id_mon, "Thuc_hanh"), 0)
                    monTC.ID_co_so = co_so
                    ' This runs only when table_monTC has no record for this subject and
                    ' campus. The returned ID keys every section created below.
                    ID_mon_tc = mon_tinchi.ThemMoi_ESSMonTinChi(monTC)
                    monTC.ID_mon_tc = ID_mon_tc
                    ImportMonTinChi(monTC, table_monTC)
                End If

                ' Existing sections of this subject record whose ID_lops matches the single class
                ' ID. LIKE without wildcards acts as an equality test on the text, so a combined
                ' scope such as "12,15" is not counted for class 12.
                Dim rd_LopTC() = table_LopTC.Select("ID_mon_tc='" & ID_mon_tc &
                                                                "' AND ID_lops LIKE '" & id_lops & "'")
                ' so_tiet adds So_top and So_lop_lt over all plan rows for this semester, school
                ' year, class and subject, and is 0 when none exist. For example, rows (So_top 1,
                ' So_lop_lt 1) and (2, 0) give 4. Single quotes in the school year are doubled.
                Dim so_tiet As Integer = Connect.SelectTable("SELECT ISNULL((SELECT SUM(So_top) + SUM(So_lop_lt) FROM PLAN_KeHoachMon" &
                                                    " WHERE Hoc_ky = " & mHoc_ky & " AND Nam_hoc = '" & Replace(mNam_hoc, "'", "''") &
                                                    "' AND ID_lop = " & id_lops & " AND ID_mon = " & id_mon &
                                                    "),0)", False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)

                ' Sections are created when fewer exist than the focused row asks for, or fewer
                ' than the plan total. For example, 1 existing section with So_lop_LT 1 and So_top
                ' 1 gives 1 < 2, so creation runs. Otherwise the first existing section only gets
                ' its dates refreshed.
                If rd_LopTC.Length < so_lop_LT + so_top Or rd_LopTC.Length < so_tiet Then
                    Dim ID_lop_tc_tc As Integer = 0
                    Dim ID_lop_tc_th As Integer = 0
                    Dim ID_lop_tc_lt As Integer = 0
                    Dim rdID_lop_tc_th() = table_LopTC.Select("ID_mon_tc='" & ID_mon_tc &
                                                                "' AND ID_lops LIKE '" & id_lops & "' AND isThuc_hanh = 1")
                    Dim rdID_lop_tc_lt() = table_LopTC.Select("ID_mon_tc='" & ID_mon_tc &
                                                               "' AND ID_lops LIKE '" & id_lops & "' AND isThuc_hanh = 0")
                    ' ID_lop_tc_lt starts as the first existing theory section and is overwritten
                    ' by each new theory section. Every new practice section therefore links to
                    ' the last theory section created, or to 0 when there is none.
                    If rdID_lop_tc_lt.Length > 0 Then
                        ID_lop_tc_lt = rdID_lop_tc_lt(0)("ID_lop_tc")
                    End If
                    ' The loop starts at the existing theory count, so only the shortfall is
                    ' inserted. For example, 1 existing section and so_lop_LT 3 give passes 1 and
                    ' 2. VB evaluates the loop bounds once, before the first pass.
                    For so_lop_th = rdID_lop_tc_lt.Length To so_lop_LT - 1
                        Dim lopTC_LT = New ESSLopTinChi()
                        lopTC_LT.isThuc_hanh = False
                        lopTC_LT.Tu_tuan = GetTu_tuan(id_mon, id_lops, mtable, _khTuan)
                        lopTC_LT.Den_tuan = GetDenTuan(id_mon, id_lops, mtable, _khTuan)
                        lopTC_LT.ID_mon_tc = ID_mon_tc
                        lopTC_LT.ID_mon = id_mon
                        lopTC_LT.ID_lop_lt = 0
                        ' Numbering takes the highest STT_lop among sections of this subject
                        ' record plus one, or 1 when there are none; for example, 1, 2 and 4 give
                        ' 5. Setting RowFilter and Sort changes the table's shared DefaultView,
                        ' which does not affect the Rows loop below.
                        Dim dv = table_LopTC.DefaultView
                        dv.RowFilter = "ID_mon_tc=" & ID_mon_tc
                        dv.Sort = "STT_lop"
                        Dim stt_lop As Integer = 1
                        If dv.Count > 0 Then stt_lop = dv(dv.Count - 1)("STT_lop") + 1
                        lopTC_LT.STT_lop = stt_lop

                        ' Capacity comes from the subject's forecast row when both the expected
                        ' student total and the planned section count are positive. For example,
                        ' 50 students over 3 sections give min Math.Round(16.67) = 17 and max
                        ' Math.Round(21.67) = 22. Math.Round rounds halves to even, so 25 over 2
                        ' gives min 12 and max 18. Otherwise the class size from
                        ' GetSoLuongBYID_lop is used, with a max five higher.
                        Dim drdt() = mdtDuBao.Select("ID_mon='" & id_mon & "'")
                        If drdt.Length > 0 Then
                            Dim expect_so_lop As Integer = 0
                            Dim Tong_so_hoc_lai As Integer = IIf(IsNumeric(drdt(0)("Tong_so_hoc_lai")), drdt(0)("Tong_so_hoc_lai"), 0)
                            Dim Tong_so_hoc_ct As Integer = IIf(IsNumeric(drdt(0)("Tong_so_hoc_ct")), drdt(0)("Tong_so_hoc_ct"), 0)
                            expect_so_lop = Tong_so_hoc_lai + Tong_so_hoc_ct
                            Dim So_lop_dukein_mo As Integer = IIf(IsNumeric(drdt(0)("So_lop_dukien_mo")), drdt(0)("So_lop_dukien_mo"), 0)
                            If expect_so_lop > 0 And So_lop_dukein_mo > 0 Then
                                lopTC_LT.So_sv_min = Math.Round(expect_so_lop / So_lop_dukein_mo)
                                lopTC_LT.So_sv_max = Math.Round(expect_so_lop / So_lop_dukein_mo + 5)

                            Else
                                lopTC_LT.So_sv_min = GetSoLuongBYID_lop(id_lops)
                                lopTC_LT.So_sv_max = GetSoLuongBYID_lop(id_lops) + 5

                            End If
                        Else
                            lopTC_LT.So_sv_min = GetSoLuongBYID_lop(id_lops)
                            lopTC_LT.So_sv_max = GetSoLuongBYID_lop(id_lops) + 5
                        End If

                        lopTC_LT.Ca_hoc = -1
                        lopTC_LT.So_tiet_tuan = GetFirstSoTietTuan(id_mon, id_lops, mtable, _khTuan)
                        ' DefaultView.ToTable makes a fresh copy of the naming rule table, so the
                        ' values filled in for this section never reach mdtQuyDinhTenLopTC.
                        Dim tableLTC As DataTable = mdtQuyDinhTenLopTC.DefaultView.ToTable
                        Call mdlCommon.AddValueQuyDinhTenLopTinChi(tableLTC, GetValueFromMon(id_mon, "Ky_hieu"), "Ky_hieu")
                        Call mdlCommon.AddValueQuyDinhTenLopTinChi(tableLTC, GetValueFromMon(id_mon, "Ten_mon"), "Ten_mon")
                        Call mdlCommon.AddValueQuyDinhTenLopTinChi(tableLTC, Ten_lop, "Ten_lop")
                        Call mdlCommon.AddValueQuyDinhTenLopTinChi(tableLTC, So_hoc_trinh, "So_hoc_trinh")
                        Call mdlCommon.AddValueQuyDinhTenLopTinChi(tableLTC, Khoa_hoc, "Khoa_hoc")
                        Call mdlCommon.AddValueQuyDinhTenLopTinChi(tableLTC, mdlCommon.SubRightStringByLength(Khoa_hoc.ToString, 2), "Khoa_hoc2")
                        Call mdlCommon.AddValueQuyDinhTenLopTinChi(tableLTC, mHoc_ky, "Hoc_ky")
                        ' d2 pads the semester to two digits, so 1 becomes "01".
                        Call mdlCommon.AddValueQuyDinhTenLopTinChi(tableLTC, mHoc_ky.ToString("d2"), "Hoc_ky2")
                        Call mdlCommon.AddValueQuyDinhTenLopTinChi(tableLTC, mdlCommon.ConvertNienKhoa2NamHoc(mNam_hoc), "Nam_hoc")
                        Call mdlCommon.AddValueQuyDinhTenLopTinChi(tableLTC, mdlCommon.SubRightStringByLength(mdlCommon.ConvertNienKhoa2NamHoc(mNam_hoc), 2), "Nam_hoc2")
                        ' The literal "count" fills the So_tt slot as a marker in the generated
                        ' name; it is replaced with a number or removed below.
                        Call mdlCommon.AddValueQuyDinhTenLopTinChi(tableLTC, "count", "So_tt")
                        lopTC_LT.Ten_lop_hp = mdlCommon.GetTenLopTinChi(tableLTC)

                        'kiểm tra trong hệ thống đa có tên lớp này chưa, nếu có rồi thì add thêm vào sau cung
                        Dim so_tt_count As Integer = 0
                        ' The base name is the generated name with "_count" removed, or "count"
                        ' when there is no "_count". Existing names are searched for this base
                        ' name.
                        Dim Ten_lop_hp_current As String = lopTC_LT.Ten_lop_hp
                        If lopTC_LT.Ten_lop_hp.ToString.Contains("_count") Then
                            Ten_lop_hp_current = lopTC_LT.Ten_lop_hp.ToString.Replace("_count", "")
                        Else
                            Ten_lop_hp_current = lopTC_LT.Ten_lop_hp.ToString.Replace("count", "")
                        End If
                        ' Counts existing theory sections across the whole period whose name
                        ' contains the base name; Contains is a substring match. A null
                        ' isThuc_hanh turns into an empty string, which CBool cannot convert, so
                        ' the outer handler reports it.
                        For i = 0 To table_LopTC.Rows.Count - 1
                            If CBool(table_LopTC.Rows(i)("isThuc_hanh").ToString) = False Then
                                If table_LopTC.Rows(i)("Ten_lop_hp").ToString.Contains(Ten_lop_hp_current) Then
                                    so_tt_count += 1
                                End If
                            End If
                        Next
                        ' For BRILERIX the first section gets no number, and later ones get count
                        ' + 1. For example, "CS101_count" becomes "CS101", then "CS101_2".
                        ' Every other school always gets a number, so the first section is
                        ' "CS101_1".
                        If "BRILERIX".Split(",").Contains(gMa_truong) Then
                            If so_tt_count >= 1 Then
                                lopTC_LT.Ten_lop_hp = lopTC_LT.Ten_lop_hp.ToString.Replace("count", so_tt_count + 1)
                            Else
                                If lopTC_LT.Ten_lop_hp.ToString.Contains("_count") Then
                                    lopTC_LT.Ten_lop_hp = lopTC_LT.Ten_lop_hp.ToString.Replace("_count", "")
                                Else
                                    lopTC_LT.Ten_lop_hp = lopTC_LT.Ten_lop_hp.ToString.Replace("count", "")
                                End If

                            End If
                        Else
                            lopTC_LT.Ten_lop_hp = lopTC_LT.Ten_lop_hp.ToString.Replace("count", so_tt_count + 1)
                        End If

                        lopTC_LT.Nhom_nganh = ""
                        lopTC_LT.Nhom_chuyen_nganh = ""
                        lopTC_LT.Tu_tuan = GetTu_tuan(id_mon, id_lops, mtable, _khTuan)
                        lopTC_LT.Den_tuan = GetDenTuan(id_mon, id_lops, mtable, _khTuan)
                        ' A section is inserted only when both week bounds are nonzero with the
                        ' same sign and at least one phase is found. Otherwise the pass inserts
                        ' nothing and shows no message, so fewer sections than requested can be
                        ' created.
                        Dim listGiaiDoan = GetDanhSachGiaiDoan(ID_kh_mon, mtable, _khTuan)
                        If lopTC_LT.Tu_tuan * lopTC_LT.Den_tuan > 0 And listGiaiDoan.Count > 0 Then
                            ' Start and end dates are derived from the week bounds through
                            ' _khTuan.
                            lopTC_LT.Tu_ngay = GetTuNgay(lopTC_LT.Tu_tuan, _khTuan)
                            lopTC_LT.Den_ngay = GetDenNgay(lopTC_LT.Den_tuan, _khTuan)
                            lopTC_LT.ID_dts = ID_dt.ToString
                            ' A combined class keeps its comma-separated class list as its
                            ' scope. Only UETHY, BRILERIX and PELRINO take the section name from
                            ' Ten_lop_ghep, and only when it is not blank.
                            If id_lops_name.Trim <> "" Then
                                lopTC_LT.ID_lops = id_lops_name.ToString
                                If "UETHY,BRILERIX".Split(",").Contains(gMa_truong) Then
                                    If ten_lop_ghep.Trim <> "" Then
                                        lopTC_LT.Ten_lop_hp = ten_lop_ghep
                                    End If
                                ElseIf gMa_truong = "PELRINO" Then
                                    If ten_lop_ghep.Trim <> "" Then
                                        lopTC_LT.Ten_lop_hp = GetValueFromMon(id_mon, "Ten_mon") & "_" & ten_lop_ghep
                                    End If
                                End If

                            Else
                                ' When the row has no ID_lops text, the scope is the single class
                                ' ID.
                                lopTC_LT.ID_lops = id_lops.ToString
                            End If
                            ' Theory sections copy all five lecturer IDs and ID_kh_mon, while
                            ' practice sections below copy only ID_cb.
                            lopTC_LT.ID_cb = ID_cb.ToString
                            lopTC_LT.ID_cb2 = ID_cb2.ToString
                            lopTC_LT.ID_cb3 = ID_cb3.ToString
                            lopTC_LT.ID_cb4 = ID_cb4.ToString
                            lopTC_LT.ID_cb5 = ID_cb5.ToString
                            lopTC_LT.ID_kh_mon = ID_kh_mon.ToString
                            lopTC_LT.ID_phong = ID_phong_hoc

                            ' Inserts the section and generates its events from the phases and the
                            ' dialog options. The returned ID is kept for linking practice
                            ' sections, for normalization at the end, and for ImportLopTinChi.
                            Dim result_ID_lop_TC = mon_tinchi.ThemMoi_ESSLopTinChi_SinhSuKienTuDong_ThamSoCapTiet(lopTC_LT, listGiaiDoan, cauHinh)
                            lopTC_LT.ID_lop_tc = result_ID_lop_TC
                            ID_lop_tc_lt = result_ID_lop_TC
                            listLopTC.Add(result_ID_lop_TC)
                            ImportLopTinChi(lopTC_LT, table_LopTC)
                        End If


                    Next
                    ' The practice loop repeats the theory steps for numbering, capacity and
                    ' naming. The name counting reads both theory and practice rows.
                    For so_lop_th = rdID_lop_tc_th.Length To so_top - 1
                        Dim lopTC = New ESSLopTinChi()
                        lopTC.isThuc_hanh = True
                        lopTC.Tu_tuan = GetTu_tuan(id_mon, id_lops, mtable, _khTuan)
                        lopTC.Den_tuan = GetDenTuan(id_mon, id_lops, mtable, _khTuan)
                        lopTC.ID_mon_tc = ID_mon_tc
                        lopTC.ID_mon = id_mon
                        lopTC.ID_lop_lt = 0
                        Dim dv = table_LopTC.DefaultView
                        dv.RowFilter = "ID_mon_tc=" & ID_mon_tc
                        dv.Sort = "STT_lop"
                        Dim stt_lop As Integer = 1
                        If dv.Count > 0 Then stt_lop = dv(dv.Count - 1)("STT_lop") + 1
                        lopTC.STT_lop = stt_lop

                        Dim drdt() = mdtDuBao.Select("ID_mon='" & id_mon & "'")
                        If drdt.Length > 0 Then
                            Dim expect_so_lop As Integer = 0
                            Dim Tong_so_hoc_lai As Integer = IIf(IsNumeric(drdt(0)("Tong_so_hoc_lai")), drdt(0)("Tong_so_hoc_lai"), 0)
                            Dim Tong_so_hoc_ct As Integer = IIf(IsNumeric(drdt(0)("Tong_so_hoc_ct")), drdt(0)("Tong_so_hoc_ct"), 0)
                            expect_so_lop = Tong_so_hoc_lai + Tong_so_hoc_ct
                            Dim So_lop_dukein_mo As Integer = IIf(IsNumeric(drdt(0)("So_lop_dukien_mo")), drdt(0)("So_lop_dukien_mo"), 0)
                            If expect_so_lop > 0 And So_lop_dukein_mo > 0 Then
                                lopTC.So_sv_min = Math.Round(expect_so_lop / So_lop_dukein_mo)
                                lopTC.So_sv_max = Math.Round(expect_so_lop / So_lop_dukein_mo + 5)

                            Else
                                lopTC.So_sv_min = GetSoLuongBYID_lop(id_lops)
                                lopTC.So_sv_max = GetSoLuongBYID_lop(id_lops) + 5

                            End If
                        Else
                            lopTC.So_sv_min = GetSoLuongBYID_lop(id_lops)
                            lopTC.So_sv_max = GetSoLuongBYID_lop(id_lops) + 5
                        End If

                        lopTC.Ca_hoc = -1
                        lopTC.So_tiet_tuan = GetFirstSoTietTuan(id_mon, id_lops, mtable, _khTuan)
                        Dim tableLTC As DataTable = mdtQuyDinhTenLopTC.DefaultView.ToTable
                        Call mdlCommon.AddValueQuyDinhTenLopTinChi(tableLTC, GetValueFromMon(id_mon, "Ky_hieu"), "Ky_hieu")
                        Call mdlCommon.AddValueQuyDinhTenLopTinChi(tableLTC, GetValueFromMon(id_mon, "Ten_mon"), "Ten_mon")
                        Call mdlCommon.AddValueQuyDinhTenLopTinChi(tableLTC, Ten_lop, "Ten_lop")
                        Call mdlCommon.AddValueQuyDinhTenLopTinChi(tableLTC, So_hoc_trinh, "So_hoc_trinh")
                        Call mdlCommon.AddValueQuyDinhTenLopTinChi(tableLTC, Khoa_hoc, "Khoa_hoc")
                        Call mdlCommon.AddValueQuyDinhTenLopTinChi(tableLTC, mdlCommon.SubRightStringByLength(Khoa_hoc.ToString, 2), "Khoa_hoc2")
                        Call mdlCommon.AddValueQuyDinhTenLopTinChi(tableLTC, mHoc_ky, "Hoc_ky")
                        Call mdlCommon.AddValueQuyDinhTenLopTinChi(tableLTC, mHoc_ky.ToString("d2"), "Hoc_ky2")
                        Call mdlCommon.AddValueQuyDinhTenLopTinChi(tableLTC, mdlCommon.ConvertNienKhoa2NamHoc(mNam_hoc), "Nam_hoc")
                        Call mdlCommon.AddValueQuyDinhTenLopTinChi(tableLTC, mdlCommon.SubRightStringByLength(mdlCommon.ConvertNienKhoa2NamHoc(mNam_hoc), 2), "Nam_hoc2")
                        Call mdlCommon.AddValueQuyDinhTenLopTinChi(tableLTC, "count", "So_tt")
                        lopTC.Ten_lop_hp = mdlCommon.GetTenLopTinChi(tableLTC)

                        'kiểm tra trong hệ thống đa có tên lớp này chưa, nếu có rồi thì add thêm vào sau cung
                        Dim so_tt_count As Integer = 0
                        Dim Ten_lop_hp_current As String = lopTC.Ten_lop_hp
                        If lopTC.Ten_lop_hp.ToString.Contains("_count") Then
                            Ten_lop_hp_current = lopTC.Ten_lop_hp.ToString.Replace("_count", "")
                        Else
                            Ten_lop_hp_current = lopTC.Ten_lop_hp.ToString.Replace("count", "")
                        End If
                        For i = 0 To table_LopTC.Rows.Count - 1
                            If table_LopTC.Rows(i)("Ten_lop_hp").ToString.Contains(Ten_lop_hp_current) Then
                                so_tt_count += 1
                            End If
                        Next
                        If "BRILERIX".Split(",").Contains(gMa_truong) Then
                            If so_tt_count >= 1 Then
                                lopTC.Ten_lop_hp = lopTC.Ten_lop_hp.ToString.Replace("count", so_tt_count + 1)
                            Else
                                If lopTC.Ten_lop_hp.ToString.Contains("_count") Then
                                    lopTC.Ten_lop_hp = lopTC.Ten_lop_hp.ToString.Replace("_count", "")
                                Else
                                    lopTC.Ten_lop_hp = lopTC.Ten_lop_hp.ToString.Replace("count", "")
                                End If

                            End If
                        Else
                            lopTC.Ten_lop_hp = lopTC.Ten_lop_hp.ToString.Replace("count", so_tt_count + 1)
                        End If
                        lopTC.Nhom_nganh = ""
                        lopTC.Nhom_chuyen_nganh = ""
                        lopTC.Tu_tuan = GetTu_tuan(id_mon, id_lops, mtable, _khTuan)
                        lopTC.Den_tuan = GetDenTuan(id_mon, id_lops, mtable, _khTuan)
                        Dim listGiaiDoan = GetDanhSachGiaiDoan(ID_kh_mon, mtable, _khTuan)
                        If lopTC.Tu_tuan * lopTC.Den_tuan > 0 And listGiaiDoan.Count > 0 Then
                            lopTC.Tu_ngay = GetTuNgay(lopTC.Tu_tuan, _khTuan)
                            lopTC.Den_ngay = GetDenNgay(lopTC.Den_tuan, _khTuan)
                            lopTC.ID_dts = ID_dt.ToString
                            If id_lops_name.Trim <> "" Then
                                lopTC.ID_lops = id_lops_name.ToString
                                If "UETHY,BRILERIX".Split(",").Contains(gMa_truong) Then
                                    If ten_lop_ghep.Trim <> "" Then
                                        lopTC.Ten_lop_hp = ten_lop_ghep
                                    End If
                                ElseIf gMa_truong = "PELRINO" Then
                                    If ten_lop_ghep.Trim <> "" Then
                                        lopTC.Ten_lop_hp = GetValueFromMon(id_mon, "Ten_mon") & "_" & ten_lop_ghep
                                    End If
                                End If
                            Else
                                lopTC.ID_lops = id_lops.ToString
                            End If
                            ' Only the first lecturer and the room are copied here; ID_kh_mon is
                            ' not set on practice sections.
                            lopTC.ID_cb = ID_cb.ToString
                            lopTC.ID_phong = ID_phong_hoc
                            ' The insert runs while ID_lop_lt is still 0, as set above; the link
                            ' to the theory section is written afterwards.
                            Dim result_ID_lop_TC = mon_tinchi.ThemMoi_ESSLopTinChi_SinhSuKienTuDong_ThamSoCapTiet(lopTC, listGiaiDoan, cauHinh)
                            lopTC.ID_lop_tc = result_ID_lop_TC
                            lopTC.ID_lop_lt = ID_lop_tc_lt
                            ' voi lop TH thi cap nhat lop TC
                            listLopTC.Add(result_ID_lop_TC)
                            ' After the insert, the database row is marked as practice and linked
                            ' to ID_lop_tc_lt. For example, practice section 501 with theory
                            ' section 500 gets isThuc_hanh 1 and ID_lop_lt 500.
                            Connect.Execute("UPDATE PLAN_LopTinChi_TC SET isThuc_hanh = 1, ID_lop_lt = " & ID_lop_tc_lt & " WHERE ID_lop_tc = " & result_ID_lop_TC)
                            ImportLopTinChi(lopTC, table_LopTC)
                        End If

                    Next
                Else
                    ' Nothing is missing, so the first matching section keeps its stored ID_dts
                    ' and ID_lops. Its dates are recomputed only when the current week bounds have
                    ' the same sign. It is not added to listLopTC, so no normalization runs for
                    ' it.
                    Dim lopTC = New ESSLopTinChi()
                    lopTC.ID_lop_tc = rd_LopTC(0)("ID_lop_tc")
                    lopTC.Tu_tuan = GetTu_tuan(id_mon, id_lops, mtable, _khTuan)
                    lopTC.Den_tuan = GetDenTuan(id_mon, id_lops, mtable, _khTuan)
                    If lopTC.Tu_tuan * lopTC.Den_tuan > 0 Then
                        lopTC.Tu_ngay = GetTuNgay(lopTC.Tu_tuan, _khTuan)
                        lopTC.Den_ngay = GetDenNgay(lopTC.Den_tuan, _khTuan)
                        lopTC.ID_dts = rd_LopTC(0)("ID_dts").ToString
                        lopTC.ID_lops = rd_LopTC(0)("ID_lops").ToString
                        Dim result_ID_lop_TC = mon_tinchi.CapNhat_ESSLopTinChi_PhamVi(lopTC, lopTC.ID_lop_tc)
                    End If
                End If
                ' After all inserts, each new section goes through event, subject and
                ' registration-scope normalization, in that order. Progress is shown as the
                ' section's position over the total.
                Dim chuanHoaSuKien = New ThoiKhoaBieu_OISP(mKy_dang_ky, mTu_tuan, mDen_tuan, 0, True)
                For Each ID_lop_tc In listLopTC
                    SplashScreenManager.Default.SetWaitFormDescription($"Chuẩn hóa lại sự kiện: {listLopTC.IndexOf(ID_lop_tc) + 1}/ {listLopTC.Count}")
                    chuanHoaSuKien.ChuanHoaSuKienLopTinChi(ID_lop_tc, mNam_hoc)
                    chuanHoaSuKien.ChuanHoaMonTinChi(ID_lop_tc)
                    chuanHoaSuKien.CapNhatPhamViDangKy(ID_lop_tc, Nothing)
                Next
                ' The wait form is closed here before the success message; the Finally call still
                ' runs afterwards.
                SplashScreenManager.CloseForm(False)
                MessageBox.Show("Tạo tự động hoàn thành.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)

                'reload lại dữ liệu lớp tín chỉ
                Dim sp_var(0) As SqlParameter
                sp_var(0) = New SqlParameter("@Ky_dang_ky", mKy_dang_ky)
                mdtLop_tin_chi = Connect.SelectTableSP("PLAN_LopTinChi_Load_TongHop_ByKy", sp_var, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            End If
        Catch ex As Exception
            ' Any failure after the focused row is read ends here with its message. Inserts
            ' already made by this point are not undone.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)

        End Try
    End Sub


End Class
