' Creates credit-class sections for the subject and class in the focused plan-grid row, after
' confirmations and an options dialog whose choices are passed on with every insert. It first
' makes sure a credit-subject record exists for the registration period and campus, reusing one
' from PLAN_MonTinChi_TC or inserting a new one. Then it either inserts theory and practice
' sections or, when enough sections already cover the class, widens the scope of the first
' existing one. The tables tblMonTC and tbLopTC are read once and passed to the Import helpers
' after each insert, and the STT and name logic read tbLopTC. Each newly inserted section id then
' goes through event, subject and registration-scope normalization, and the form's section table
' is reloaded.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSplashScreen
Imports ESS.Bussines
Imports ESS.Objects
Imports Newtonsoft.Json
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports DevExpress.Utils.Menu
Imports DevExpress.Data.Utils
Imports DevExpress.XtraGrid.Columns
Partial Public Class frmKeHoachMonChiTietList_New
    ''' <summary>
    ''' Every exit path, including the early Exit Sub calls after the wait form is shown, runs the
    ''' outer Finally, which closes the wait form.
    ''' </summary>
    Private Sub btnTaoLopTinChi_Click(sender As Object, e As EventArgs) Handles btnTaoLopTinChi.Click
        Try
            Dim id_lop As Integer = 0
            Dim id_mon As Integer = 0
            Dim id_lops As String = ""
            Dim Ten_lop_ghep As String = ""
            Dim So_lop_LT As Integer = 0
            Dim So_top As Integer = 0
            Dim id_co_so As Integer = 0
            Dim id_kh_mon As Integer = 0
            Try
                ' Any missing column, DBNull value that cannot be cast to Integer or String, or a
                ' grid with no focused row throws here, and the handler stops with a wrong-row
                ' message.
                id_lop = grvDanhSach.GetFocusedDataRow.Item("ID_lop")
                id_lops = grvDanhSach.GetFocusedDataRow.Item("ID_lops")
                id_mon = grvDanhSach.GetFocusedDataRow.Item("ID_mon")
                Ten_lop_ghep = grvDanhSach.GetFocusedDataRow.Item("Ten_lop_ghep")
                So_lop_LT = grvDanhSach.GetFocusedDataRow.Item("So_lop_LT")
                So_top = grvDanhSach.GetFocusedDataRow.Item("So_top")
                id_co_so = grvDanhSach.GetFocusedDataRow.Item("ID_co_so")
                id_kh_mon = grvDanhSach.GetFocusedDataRow.Item("ID_kh_mon")
            Catch ex As Exception
                Thongbao("Bạn click chưa đúng dòng", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End Try
            ' The prompt names the class and subject read from the focused row; answering No ends
            ' the handler before anything is written.
            If MessageBox.Show("Xác nhận thao tác này sẽ tạo lớp tín chỉ cho lớp: " & grvDanhSach.GetFocusedDataRow.Item("Ten_lop") & " - môn: " & grvDanhSach.GetFocusedDataRow.Item("Ten_mon"), "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
            ' When either id is 0 nothing further happens and no message is shown.
            If id_lop > 0 And id_mon > 0 Then
                ' A row planning no practice and no theory sections still gets one theory section,
                ' so at least one section is attempted.
                If So_top = 0 AndAlso So_lop_LT = 0 Then So_lop_LT = 1

                Dim xm As New lorlaVia_TuyChonTietKhiGenSuKien
                xm.ShowDialog()
                ' If the options dialog leaves Tag False, the handler disposes it and stops; the
                ' settings are copied below only when it continues.
                If xm.Tag = False Then
                    xm.Dispose()
                    Exit Sub
                End If
                ' These grouping choices and period multiples from the dialog go into CaiDat,
                ' which reaches each section insert together with the stage rows.
                Dim CaiDat As New CaiDatChiaSuKien
                CaiDat.TaoLopTheoTinhChat = xm.rdTaoLopTheoTinhChat.Checked
                CaiDat.ChiaTheoBoiTiet = xm.rdChiaTheoBoiTiet.Checked
                CaiDat.ChiaTheoBoiTietChung = xm.rdChiaTheoBoiTietChung.Checked
                CaiDat.ChiaTheoTongTiet = xm.rdChiaTheoTongTiet.Checked
                CaiDat.ChiaTheoTongTietTungLoai = xm.rdChiaTheoTongTietTungLoai.Checked
                CaiDat.BoiSoTietLyThuyet = xm.nrBoiLyThuyet.Value
                CaiDat.BoiSoTietThucHanh = xm.nrBoiThucHanh.Value
                CaiDat.BoiSoTietChung = xm.nrBoiChung.Value
                xm.Dispose()
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

                Dim arrLopId As New List(Of Integer)
                Dim objBus As New MonTinChi_Bussines
                ' This check runs after the wait form is shown; the Exit Sub still reaches the
                ' Finally block, which closes it.
                If mKy_dang_ky = 0 Or luDot.Text = "" Then
                    MessageBox.Show("Vui lòng chọn đợt học tín chỉ")
                    Exit Sub
                End If
                Dim result1 = "Đối với MỌI LỚP HỌC,các môn CHƯA tạo lớp tín chỉ  sẽ được hệ thống tự động TẠO MỚI một lớp tín chỉ và phân phạm vi là LỚP đó." & vbCrLf & "Bạn có muốn tiếp tục ?"
                If DialogResult.No = MessageBox.Show(result1, "Vui lòng đọc nội dung bên dưới", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then Exit Sub
                ' _khTuan is built from the plan id and week range, and all the week and date
                ' helpers below are given it.
                _khTuan = New KeHoachTuan_BLL(mID_kh, mTu_tuan, mDen_tuan)

                ' tblMonTC holds the credit-subject records of the current registration period;
                ' tbLopTC below joins those subjects to their existing sections. Both are selected
                ' with a five-minute cache expiry argument.
                Dim tblMonTC = ESSConnect.Connect.SelectTable("Select ID_mon_tc,Ky_dang_ky,ID_mon,So_tin_chi,ID_co_so_dao_tao FROM " & "PLAN_MonTinChi_TC" & " WHERE Ky_dang_ky=" & mKy_dang_ky, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                Dim QueryKHMon = "Select mtc.ID_mon_tc,mtc.Ky_dang_ky,mtc.ID_mon,mtc.So_tin_chi,ltc.isThuc_hanh, ltc.STT_lop, ltc.ID_cb, ltc.ID_lop_tc, ltc.ID_lop_lt, ltc.Ten_lop_hp, ltc.ID_dts, ltc.ID_lops, ltc.Tu_tuan, ltc.Den_tuan, ltc.Tu_ngay, ltc.Den_ngay FROM PLAN_MonTinChi_TC mtc JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_mon_tc = mtc.ID_mon_tc AND mtc.Ky_dang_ky = " & mKy_dang_ky
                Dim tbLopTC As DataTable = ESSConnect.Connect.SelectTable(QueryKHMon, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                Dim tbGV As DataTable = grcDanhSach.DataSource
                ' XoaDongKeHoachLop receives a copy, so the grid's own DataTable is never the one
                ' passed to it.
                tbGV = XoaDongKeHoachLop(tbGV.Copy)
                Dim id_dts As Integer = grvDanhSach.GetFocusedDataRow.Item("ID_dt")
                Dim Ten_lop As String = grvDanhSach.GetFocusedDataRow.Item("Ten_lop")
                Dim So_hoc_trinh As Integer = grvDanhSach.GetFocusedDataRow.Item("So_hoc_trinh")
                Dim Khoa_hoc As Integer = grvDanhSach.GetFocusedDataRow.Item("Khoa_hoc")
                ' ToString turns a DBNull lecturer into an empty string instead of throwing.
                Dim ID_cb = grvDanhSach.GetFocusedDataRow.Item("ID_cb").ToString
                Dim ID_cb2 = ""
                Dim ID_cb3 = ""
                Dim ID_cb4 = ""
                Dim ID_cb5 = ""
                ' The extra lecturer columns are read only when the table has them, otherwise they
                ' stay empty strings.
                If tbGV.Columns.Contains("ID_cb2") Then ID_cb2 = grvDanhSach.GetFocusedDataRow.Item("ID_cb2").ToString
                If tbGV.Columns.Contains("ID_cb3") Then ID_cb3 = grvDanhSach.GetFocusedDataRow.Item("ID_cb3").ToString
                If tbGV.Columns.Contains("ID_cb4") Then ID_cb4 = grvDanhSach.GetFocusedDataRow.Item("ID_cb4").ToString
                If tbGV.Columns.Contains("ID_cb5") Then ID_cb5 = grvDanhSach.GetFocusedDataRow.Item("ID_cb5").ToString
                Dim ID_phong_hoc = 0
                If tbGV.Columns.Contains("ID_phong_hoc") Then
                    ' An empty room value leaves ID_phong_hoc at 0 instead of casting an empty
                    ' value.
                    If grvDanhSach.GetFocusedDataRow.Item("ID_phong_hoc").ToString <> "" Then ID_phong_hoc = grvDanhSach.GetFocusedDataRow.Item("ID_phong_hoc")
                End If
                ''1. Kiem tra xem lop nay la lop ghep
                If id_lops.Contains(",") Then
                    ' Merged-class lists must match as exact strings, so an existing "5,3" does
                    ' not match a focused "3,5".
                    Dim drLoops = tbLopTC.Select("ID_mon = " & id_mon & " AND ID_lops = '" & id_lops & "'")
                    If drLoops.Length > 0 Then
                        ' ISNULL makes the planned count 0 when no plan row exists. Example: a
                        ' plan of 1 theory plus 1 practice gives 2, and two existing merged
                        ' sections stop the handler.
                        Dim So_lop_da_tao As Integer = ESSConnect.Connect.SelectTable("SELECT ISNULL((SELECT SUM(So_top) + SUM(So_lop_lt) FROM " & "PLAN_KeHoachMon" & " WHERE Hoc_ky = " & mHoc_ky & " AND Nam_hoc = '" & Replace(mNam_hoc, "'", "''") & "' AND ID_lop = " & id_lop & " AND ID_mon = " & id_mon & "),0)", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)
                        If drLoops.Length >= So_lop_da_tao Then
                            MessageBox.Show("Lớp này là lớp ghép đã được gen lớp tín chỉ, không cần phải gen lại", "Thông báo", MessageBoxButtons.OK)
                            Exit Sub
                        End If
                    End If
                End If
                ' Only a subject record for the same subject and campus is reused; a record for
                ' another campus leads to a new insert.
                Dim dtrMonTC = tblMonTC.Select("ID_mon='" & id_mon & "' AND ID_co_so_dao_tao = '" & id_co_so & "'")
                ' id holds the existing subject id, or the new one only when the week check below
                ' passes. Otherwise it stays 0 for every later lookup and insert.
                Dim id As Integer = 0
                '2. Kiem tra nêu mon đó chưa tồn tại thi tạo ra môn học này và cả lớp tín chỉ luôn
                Dim cachChiaLT_TH As Boolean = True
                ' An existing subject record for the period is reused; otherwise a new one is
                ' inserted.
                If dtrMonTC.Length > 0 Then
                    id = dtrMonTC(0)("ID_mon_tc")
                Else
                    '' Tinh so luong tin chi o cap mon
                    Dim objMonTC As New ESSLopTinChi
                    objMonTC.Tu_tuan = GetTu_tuan(id_mon, id_lop, tbGV, _khTuan)
                    objMonTC.Den_tuan = GetDenTuan(id_mon, id_lop, tbGV, _khTuan)
                    ' The product is positive only when both weeks are non-zero with the same
                    ' sign, so a missing start or end week skips the insert.
                    If objMonTC.Tu_tuan * objMonTC.Den_tuan > 0 Then
                        Dim objMonTCMoi As New ESSMonTinChi
                        objMonTCMoi.Ky_dang_ky = mKy_dang_ky
                        objMonTCMoi.Ky_hieu_lop_tc = GetValueFromMon(id_mon, "Ky_hieu")
                        objMonTCMoi.So_tien = 0
                        objMonTCMoi.ID_mon = id_mon
                        ''Fix Ra ben ngoai tu khi add form
                        objMonTCMoi.So_hoc_trinh = IIf(IsNumeric(GetValueFromSource(id_kh_mon, id_mon, "So_hoc_trinh")), GetValueFromSource(id_kh_mon, id_mon, "So_hoc_trinh"), 0)
                        objMonTCMoi.He_so = 1
                        objMonTCMoi.Ly_thuyet = IIf(IsNumeric(GetValueFromSource(id_kh_mon, id_mon, "Ly_thuyet")), GetValueFromSource(id_kh_mon, id_mon, "Ly_thuyet"), 0)
                        objMonTCMoi.Thuc_hanh = IIf(IsNumeric(GetValueFromSource(id_kh_mon, id_mon, "Thuc_hanh")), GetValueFromSource(id_kh_mon, id_mon, "Thuc_hanh"), 0)
                        objMonTCMoi.ID_co_so = id_co_so
                        ' The new id is kept in id and then written onto the object before
                        ' ImportMonTinChi receives it along with tblMonTC.
                        id = objBus.ThemMoi_ESSMonTinChi(objMonTCMoi)
                        objMonTCMoi.ID_mon_tc = id
                        ImportMonTinChi(objMonTCMoi, tblMonTC)
                    End If
                End If

                '3. Kiem tra xem lop ghep da ton tai hay chua
                Dim drLops = tbLopTC.Select("ID_mon_tc='" & id & "' AND (',' + ID_lops + ',') LIKE '%," & id_lop & ",%'")
                Dim So_lop_da_tao_mon As Integer = ESSConnect.Connect.SelectTable("SELECT ISNULL((SELECT SUM(So_top) + SUM(So_lop_lt) FROM " & "PLAN_KeHoachMon" & " WHERE Hoc_ky = " & mHoc_ky & " AND Nam_hoc = '" & Replace(mNam_hoc, "'", "''") & "' AND ID_lop = " & id_lop & " AND ID_mon = " & id_mon & "),0)", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)
                ' Sections are inserted when the existing ones number fewer than this row's
                ' planned total or the plan table's sum. Example: one existing section with 1
                ' theory and 1 practice planned gives 1 < 2. The loops then insert the full
                ' planned counts, not only the difference.
                If drLops.Length < (So_lop_LT + So_top) Or drLops.Length < So_lop_da_tao_mon Then
                    Dim indexLT As Integer = 0
                    Dim indexTH As Integer = 0

                    Dim IDLT As Integer = 0
                    ' ID_lops LIKE with no wildcard only matches when the whole list equals this
                    ' class id, so rows for merged classes are not matched.
                    Dim drSelectLT = tbLopTC.Select("ID_mon_tc='" & id & "' AND ID_lops LIKE '" & id_lop & "' AND isThuc_hanh = 1")
                    Dim drSelectTH = tbLopTC.Select("ID_mon_tc='" & id & "' AND ID_lops LIKE '" & id_lop & "' AND isThuc_hanh = 0")
                    If drSelectTH.Length > 0 Then
                        ' IDLT starts as the first matching row with isThuc_hanh = 0, which
                        ' practice sections link to if no theory section is inserted below.
                        IDLT = drSelectTH(0)("ID_lop_tc")
                    End If

                    ' Runs So_lop_LT times; each pass builds and, when weeks and stages allow,
                    ' inserts one theory section.
                    For j As Integer = 0 To So_lop_LT - 1
                        ''Lopws ly thuyeets
                        Dim objLopTC As New ESSLopTinChi
                        objLopTC.isThuc_hanh = False
                        objLopTC.Tu_tuan = GetTu_tuan(id_mon, id_lop, tbGV, _khTuan)
                        objLopTC.Den_tuan = GetDenTuan(id_mon, id_lop, tbGV, _khTuan)
                        objLopTC.ID_mon_tc = id
                        objLopTC.ID_mon = id_mon
                        objLopTC.ID_lop_lt = 0
                        Dim drv_Lop As DataView = tbLopTC.DefaultView
                        ' Setting RowFilter changes tbLopTC's shared DefaultView; the
                        ' name-counting loops below read tbLopTC.Rows, which the filter does not
                        ' limit.
                        drv_Lop.RowFilter = "ID_mon_tc=" & id
                        drv_Lop.Sort = "STT_lop"
                        Dim STT_lop = 1
                        If drv_Lop.Count > 0 Then
                            ' The next number is one past the highest STT_lop of this subject.
                            ' Example: existing 1, 2 and 4 give 5.
                            STT_lop = drv_Lop(drv_Lop.Count - 1)("STT_lop") + 1
                        End If
                        objLopTC.STT_lop = STT_lop
                        ' Capacity comes from the forecast row for the subject when it has
                        ' students and planned classes; otherwise the class head count is used.
                        Dim drMOnTinChi = mdtDuBao.Select("ID_mon='" & id_mon & "'")
                        If drMOnTinChi.Length > 0 Then
                            Dim Tong_So_SV = 0
                            'So sinh vien hoc lai
                            Dim So_hoc_lai As Integer = IIf(IsNumeric(drMOnTinChi(0)("Tong_so_hoc_lai")), drMOnTinChi(0)("Tong_so_hoc_lai"), 0)
                            Dim So_sv As Integer = IIf(IsNumeric(drMOnTinChi(0)("Tong_so_hoc_ct")), drMOnTinChi(0)("Tong_so_hoc_ct"), 0)
                            Tong_So_SV = So_hoc_lai + So_sv
                            Dim So_lop_Mo As Integer = IIf(IsNumeric(drMOnTinChi(0)("So_lop_dukien_mo")), drMOnTinChi(0)("So_lop_dukien_mo"), 0)
                            If Tong_So_SV > 0 And So_lop_Mo > 0 Then
                                ' "/" is floating division. Example: 60 re-takers plus 35 regular
                                ' students over 2 planned classes give 47.5 for the minimum and
                                ' 52.5 for the maximum before they are stored.
                                objLopTC.So_sv_min = Tong_So_SV / So_lop_Mo
                                objLopTC.So_sv_max = Tong_So_SV / So_lop_Mo + 5
                            Else
                                objLopTC.So_sv_min = GetSoLuongBYID_lop(id_lop)
                                objLopTC.So_sv_max = GetSoLuongBYID_lop(id_lop) + 5
                            End If
                        Else
                            objLopTC.So_sv_min = GetSoLuongBYID_lop(id_lop)
                            objLopTC.So_sv_max = GetSoLuongBYID_lop(id_lop) + 5
                        End If
                        objLopTC.Ca_hoc = -1
                        objLopTC.So_tiet_tuan = GetFirstSoTietTuan(id_mon, id_lop, tbGV, _khTuan)

                        ' A fresh copy of the naming-rule table is taken each pass so the tokens
                        ' filled in below do not carry over between sections.
                        Dim tblQuyDinh = mdtQuyDinhTenLopTC.DefaultView.ToTable
                        AddValueQuyDinhTenLopTinChi(tblQuyDinh, GetValueFromMon(id_mon, "Ky_hieu"), "Ky_hieu")
                        AddValueQuyDinhTenLopTinChi(tblQuyDinh, GetValueFromMon(id_mon, "Ten_mon"), "Ten_mon")
                        AddValueQuyDinhTenLopTinChi(tblQuyDinh, Ten_lop, "Ten_lop")
                        AddValueQuyDinhTenLopTinChi(tblQuyDinh, So_hoc_trinh, "So_hoc_trinh")
                        AddValueQuyDinhTenLopTinChi(tblQuyDinh, Khoa_hoc, "Khoa_hoc")
                        AddValueQuyDinhTenLopTinChi(tblQuyDinh, SubRightStringByLength(Khoa_hoc.ToString(), 2), "Khoa_hoc2")
                        AddValueQuyDinhTenLopTinChi(tblQuyDinh, mHoc_ky, "Hoc_ky")
                        AddValueQuyDinhTenLopTinChi(tblQuyDinh, mHoc_ky.ToString("d2"), "Hoc_ky2")
                        AddValueQuyDinhTenLopTinChi(tblQuyDinh, ConvertNienKhoa2NamHoc(mNam_hoc), "Nam_hoc")
                        AddValueQuyDinhTenLopTinChi(tblQuyDinh, SubRightStringByLength(ConvertNienKhoa2NamHoc(mNam_hoc), 2), "Nam_hoc2")
                        ' The literal "count" stands in the name for the section number, which is
                        ' filled in below.
                        AddValueQuyDinhTenLopTinChi(tblQuyDinh, "count", "So_tt")
                        objLopTC.Ten_lop_hp = GetTenLopTinChi(tblQuyDinh)
                        Dim index = 0
                        Dim ten_nhom_mon = objLopTC.Ten_lop_hp
                        ' Removing the placeholder, with its underscore when present, gives the
                        ' base name that existing section names are matched against.
                        If objLopTC.Ten_lop_hp.ToString().Contains("_count") Then
                            ten_nhom_mon = objLopTC.Ten_lop_hp.ToString().Replace("_count", "")
                        Else
                            ten_nhom_mon = objLopTC.Ten_lop_hp.ToString().Replace("count", "")
                        End If

                        ' This counts non-practice rows anywhere in tbLopTC whose name contains
                        ' the base name. The practice loop counts every row with the base name, so
                        ' practice names take the next number after all sections.
                        For ind As Integer = 0 To tbLopTC.Rows.Count - 1
                            If Not CBool(tbLopTC.Rows(ind)("isThuc_hanh").ToString) And tbLopTC.Rows(ind)("Ten_lop_hp").ToString.Contains(ten_nhom_mon) Then
                                index += 1
                            End If
                        Next

                        ' Split on this single code gives a one-element array, so only an exact
                        ' school-code match takes this branch.
                        If "BRILERIX".Split(",").Contains(gMa_truong) Then
                            If index >= 1 Then
                                ' With the base name "ABC" and two matching theory rows,
                                ' "ABC_count" becomes "ABC_3"; with none, the placeholder is
                                ' dropped and the name is "ABC".
                                objLopTC.Ten_lop_hp = objLopTC.Ten_lop_hp.ToString.Replace("count", index + 1)
                            Else
                                If objLopTC.Ten_lop_hp.ToString().Contains("_count") Then
                                    objLopTC.Ten_lop_hp = objLopTC.Ten_lop_hp.ToString().Replace("_count", "")
                                Else
                                    objLopTC.Ten_lop_hp = objLopTC.Ten_lop_hp.ToString().Replace("count", "")
                                End If
                            End If
                        Else
                            ' Other schools always get a number. Example: no matching rows turns
                            ' "ABC_count" into "ABC_1".
                            objLopTC.Ten_lop_hp = objLopTC.Ten_lop_hp.ToString.Replace("count", index + 1)
                        End If
                        objLopTC.Nhom_nganh = ""
                        objLopTC.Nhom_chuyen_nganh = ""
                        objLopTC.Tu_tuan = GetTu_tuan(id_mon, id_lop, tbGV, _khTuan)
                        objLopTC.Den_tuan = GetDenTuan(id_mon, id_lop, tbGV, _khTuan)
                        ' A section is inserted only when both weeks are set and
                        ' GetDanhSachGiaiDoan returns at least one stage row; otherwise this pass
                        ' adds nothing.
                        Dim dtr = GetDanhSachGiaiDoan(id_kh_mon, tbGV, _khTuan)
                        If objLopTC.Tu_tuan * objLopTC.Den_tuan > 0 And dtr.Count > 0 Then
                            objLopTC.Tu_ngay = GetTuNgay(objLopTC.Tu_tuan, _khTuan)
                            objLopTC.Den_ngay = GetDenNgay(objLopTC.Den_tuan, _khTuan)
                            objLopTC.ID_dts = id_dts.ToString
                            ' A merged-class row keeps its whole class list as scope; a single
                            ' class uses its own id.
                            If id_lops.Trim <> "" Then
                                objLopTC.ID_lops = id_lops.ToString
                                ' For these school codes a non-empty merged-class name replaces
                                ' the generated name, and PELRINO prefixes it with the subject
                                ' name.
                                If "PELLEFEN,BRILERIX".Split(",").Contains(gMa_truong) Then
                                    If Ten_lop_ghep.Trim <> "" Then
                                        objLopTC.Ten_lop_hp = Ten_lop_ghep
                                    End If
                                ElseIf gMa_truong = "PELRINO" Then
                                    If Ten_lop_ghep.Trim <> "" Then
                                        objLopTC.Ten_lop_hp = GetValueFromMon(id_mon, "Ten_mon") & "_" & Ten_lop_ghep
                                    End If
                                End If

                            Else
                                objLopTC.ID_lops = id_lop.ToString
                            End If
                            objLopTC.ID_cb = ID_cb.ToString
                            objLopTC.ID_cb2 = ID_cb2.ToString
                            objLopTC.ID_cb3 = ID_cb3.ToString
                            objLopTC.ID_cb4 = ID_cb4.ToString
                            objLopTC.ID_cb5 = ID_cb5.ToString
                            objLopTC.ID_kh_mon = id_kh_mon.ToString
                            objLopTC.ID_phong = ID_phong_hoc
                            ' The returned id is the new section's key; the stage rows and dialog
                            ' settings are passed to this insert.
                            Dim id_ltc = objBus.ThemMoi_ESSLopTinChi_SinhSuKienTuDong_ThamSoCapTiet(objLopTC, dtr, CaiDat)
                            objLopTC.ID_lop_tc = id_ltc

                            ' IDLT ends up as the last theory section inserted here, and every
                            ' practice section below links to it.
                            IDLT = id_ltc

                            ' arrLopId collects only inserted sections, so the normalization loop
                            ' at the end does nothing on the scope-update path.
                            arrLopId.Add(id_ltc)
                            ' Later STT_lop values and name counts read tbLopTC, the table passed
                            ' here.
                            ImportLopTinChi(objLopTC, tbLopTC)
                        End If
                    Next
                    ' Practice sections repeat the theory steps, but they count every row sharing
                    ' the base name and set only the first lecturer.
                    For k As Integer = 0 To So_top - 1
                        ''Lop thuc hanh
                        Dim objLopTC As New ESSLopTinChi
                        objLopTC.isThuc_hanh = True
                        objLopTC.Tu_tuan = GetTu_tuan(id_mon, id_lop, tbGV, _khTuan)
                        objLopTC.Den_tuan = GetDenTuan(id_mon, id_lop, tbGV, _khTuan)
                        objLopTC.ID_mon_tc = id
                        objLopTC.ID_mon = id_mon
                        ' The link to the theory section is written to the database after the
                        ' insert, with the UPDATE below.
                        objLopTC.ID_lop_lt = 0
                        Dim drv_Lop As DataView = tbLopTC.DefaultView
                        drv_Lop.RowFilter = "ID_mon_tc=" & id
                        drv_Lop.Sort = "STT_lop"
                        Dim STT_lop = 1
                        If drv_Lop.Count > 0 Then
                            STT_lop = drv_Lop(drv_Lop.Count - 1)("STT_lop") + 1
                        End If
                        objLopTC.STT_lop = STT_lop
                        Dim drMOnTinChi = mdtDuBao.Select("ID_mon='" & id_mon & "'")
                        If drMOnTinChi.Length > 0 Then
                            Dim Tong_So_SV = 0
                            'So sinh vien hoc lai
                            Dim So_hoc_lai As Integer = IIf(IsNumeric(drMOnTinChi(0)("Tong_so_hoc_lai")), drMOnTinChi(0)("Tong_so_hoc_lai"), 0)
                            Dim So_sv As Integer = IIf(IsNumeric(drMOnTinChi(0)("Tong_so_hoc_ct")), drMOnTinChi(0)("Tong_so_hoc_ct"), 0)
                            Tong_So_SV = So_hoc_lai + So_sv
                            Dim So_lop_Mo As Integer = IIf(IsNumeric(drMOnTinChi(0)("So_lop_dukien_mo")), drMOnTinChi(0)("So_lop_dukien_mo"), 0)
                            If Tong_So_SV > 0 And So_lop_Mo > 0 Then
                                objLopTC.So_sv_min = Tong_So_SV / So_lop_Mo
                                objLopTC.So_sv_max = Tong_So_SV / So_lop_Mo + 5
                            Else
                                objLopTC.So_sv_min = GetSoLuongBYID_lop(id_lop)
                                objLopTC.So_sv_max = GetSoLuongBYID_lop(id_lop) + 5
                            End If
                        Else
                            objLopTC.So_sv_min = GetSoLuongBYID_lop(id_lop)
                            objLopTC.So_sv_max = GetSoLuongBYID_lop(id_lop) + 5
                        End If
                        objLopTC.Ca_hoc = -1
                        objLopTC.So_tiet_tuan = GetFirstSoTietTuan(id_mon, id_lop, tbGV, _khTuan)

                        Dim tblQuyDinh = mdtQuyDinhTenLopTC.DefaultView.ToTable
                        AddValueQuyDinhTenLopTinChi(tblQuyDinh, GetValueFromMon(id_mon, "Ky_hieu"), "Ky_hieu")
                        AddValueQuyDinhTenLopTinChi(tblQuyDinh, GetValueFromMon(id_mon, "Ten_mon"), "Ten_mon")
                        AddValueQuyDinhTenLopTinChi(tblQuyDinh, Ten_lop, "Ten_lop")
                        AddValueQuyDinhTenLopTinChi(tblQuyDinh, So_hoc_trinh, "So_hoc_trinh")
                        AddValueQuyDinhTenLopTinChi(tblQuyDinh, Khoa_hoc, "Khoa_hoc")
                        AddValueQuyDinhTenLopTinChi(tblQuyDinh, SubRightStringByLength(Khoa_hoc.ToString(), 2), "Khoa_hoc2")
                        AddValueQuyDinhTenLopTinChi(tblQuyDinh, mHoc_ky, "Hoc_ky")
                        AddValueQuyDinhTenLopTinChi(tblQuyDinh, mHoc_ky.ToString("d2"), "Hoc_ky2")
                        AddValueQuyDinhTenLopTinChi(tblQuyDinh, ConvertNienKhoa2NamHoc(mNam_hoc), "Nam_hoc")
                        AddValueQuyDinhTenLopTinChi(tblQuyDinh, SubRightStringByLength(ConvertNienKhoa2NamHoc(mNam_hoc), 2), "Nam_hoc2")
                        AddValueQuyDinhTenLopTinChi(tblQuyDinh, "count", "So_tt")
                        objLopTC.Ten_lop_hp = GetTenLopTinChi(tblQuyDinh)
                        Dim index = 0
                        Dim ten_nhom_mon = objLopTC.Ten_lop_hp
                        If objLopTC.Ten_lop_hp.ToString().Contains("_count") Then
                            ten_nhom_mon = objLopTC.Ten_lop_hp.ToString().Replace("_count", "")
                        Else
                            ten_nhom_mon = objLopTC.Ten_lop_hp.ToString().Replace("count", "")
                        End If

                        ' All rows count here, theory included. Example: with "ABC_1" existing and
                        ' "ABC_2" just inserted as theory, the practice section becomes "ABC_3".
                        For ind As Integer = 0 To tbLopTC.Rows.Count - 1
                            If tbLopTC.Rows(ind)("Ten_lop_hp").ToString.Contains(ten_nhom_mon) Then
                                index += 1
                            End If
                        Next

                        If "BRILERIX".Split(",").Contains(gMa_truong) Then
                            If index >= 1 Then
                                objLopTC.Ten_lop_hp = objLopTC.Ten_lop_hp.ToString.Replace("count", index + 1)
                            Else
                                If objLopTC.Ten_lop_hp.ToString().Contains("_count") Then
                                    objLopTC.Ten_lop_hp = objLopTC.Ten_lop_hp.ToString().Replace("_count", "")
                                Else
                                    objLopTC.Ten_lop_hp = objLopTC.Ten_lop_hp.ToString().Replace("count", "")
                                End If
                            End If
                        Else
                            objLopTC.Ten_lop_hp = objLopTC.Ten_lop_hp.ToString.Replace("count", index + 1)
                        End If
                        objLopTC.Nhom_nganh = ""
                        objLopTC.Nhom_chuyen_nganh = ""
                        objLopTC.Tu_tuan = GetTu_tuan(id_mon, id_lop, tbGV, _khTuan)
                        objLopTC.Den_tuan = GetDenTuan(id_mon, id_lop, tbGV, _khTuan)
                        Dim dtr = GetDanhSachGiaiDoan(id_kh_mon, tbGV, _khTuan)
                        If objLopTC.Tu_tuan * objLopTC.Den_tuan > 0 And dtr.Count > 0 Then
                            objLopTC.Tu_ngay = GetTuNgay(objLopTC.Tu_tuan, _khTuan)
                            objLopTC.Den_ngay = GetDenNgay(objLopTC.Den_tuan, _khTuan)
                            objLopTC.ID_dts = id_dts.ToString
                            If id_lops.Trim <> "" Then
                                objLopTC.ID_lops = id_lops.ToString
                                If "PELLEFEN,BRILERIX".Split(",").Contains(gMa_truong) Then
                                    If Ten_lop_ghep.Trim <> "" Then
                                        objLopTC.Ten_lop_hp = Ten_lop_ghep
                                    End If
                                ElseIf gMa_truong = "PELRINO" Then
                                    If Ten_lop_ghep.Trim <> "" Then
                                        objLopTC.Ten_lop_hp = GetValueFromMon(id_mon, "Ten_mon") & "_" & Ten_lop_ghep
                                    End If
                                End If
                            Else
                                objLopTC.ID_lops = id_lop.ToString
                            End If
                            objLopTC.ID_cb = ID_cb.ToString
                            objLopTC.ID_phong = ID_phong_hoc
                            Dim id_ltc = objBus.ThemMoi_ESSLopTinChi_SinhSuKienTuDong_ThamSoCapTiet(objLopTC, dtr, CaiDat)
                            objLopTC.ID_lop_tc = id_ltc
                            ' The link is set on the object after the insert and is also written
                            ' by the UPDATE below, together with isThuc_hanh = 1.
                            objLopTC.ID_lop_lt = IDLT

                            arrLopId.Add(id_ltc)
                            ' If no theory section was found or inserted, IDLT is still 0 and the
                            ' practice section is stored with that link.
                            ESSConnect.Connect.Execute("UPDATE PLAN_LopTinChi_TC SET isThuc_hanh = 1, ID_lop_lt = " & IDLT & " WHERE ID_lop_tc = " & id_ltc)
                            ImportLopTinChi(objLopTC, tbLopTC)
                        End If
                    Next
                Else
                    '4. Cap nhat lai phamj vi
                    Dim objLopTC As New ESSLopTinChi
                    ' When enough sections already exist, only the first matching one is updated,
                    ' keeping its own class list and taking the current weeks and dates.
                    objLopTC.ID_lop_tc = drLops(0).Item("ID_lop_tc")
                    objLopTC.Tu_tuan = GetTu_tuan(id_mon, id_lop, tbGV, _khTuan)
                    objLopTC.Den_tuan = GetDenTuan(id_mon, id_lop, tbGV, _khTuan)
                    ' Without both weeks the existing section is left unchanged.
                    If objLopTC.Tu_tuan * objLopTC.Den_tuan > 0 Then
                        objLopTC.Tu_ngay = GetTuNgay(objLopTC.Tu_tuan, _khTuan)
                        objLopTC.Den_ngay = GetDenNgay(objLopTC.Den_tuan, _khTuan)
                        objLopTC.ID_dts = drLops(0).Item("ID_dts").ToString
                        objLopTC.ID_lops = drLops(0).Item("ID_lops").ToString
                        Dim Ket_qua = objBus.CapNhat_ESSLopTinChi_PhamVi(objLopTC, objLopTC.ID_lop_tc)
                    End If
                End If
                ' One ThoiKhoaBieu_OISP instance for the period and week range normalizes all the
                ' sections inserted above.
                Dim sk As New ThoiKhoaBieu_OISP(mKy_dang_ky, mTu_tuan, mDen_tuan, 0, True)
                For Each item In arrLopId
                    ' The progress text shows the position of each id in the list against the
                    ' total.
                    SplashScreenManager.Default.SetWaitFormDescription(String.Format("Chuẩn hóa lại sự kiện: {0}/ {1}", arrLopId.IndexOf(item) + 1, arrLopId.Count))
                    ' For each new section, events are normalized first, then the subject, then
                    ' the registration scope.
                    sk.ChuanHoaSuKienLopTinChi(item, mNam_hoc)
                    sk.ChuanHoaMonTinChi(item)
                    sk.CapNhatPhamViDangKy(item, Nothing)
                Next
                SplashScreenManager.CloseForm(False)
                MessageBox.Show("Tạo tự động hoàn thành.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The stored procedure reloads the section summary for the period into
                ' mdtLop_tin_chi after the inserts.
                Dim sParam(0) As SqlClient.SqlParameter
                sParam(0) = New SqlClient.SqlParameter("@Ky_dang_ky", mKy_dang_ky)
                mdtLop_tin_chi = ESSConnect.Connect.SelectTableSP("PLAN_LopTinChi_Load_TongHop_ByKy", sParam, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

            End If
        Catch ex As Exception
            ' Any error after the row was read, including a failed insert or query, ends here with
            ' only its message shown; rows inserted before it stay in place.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub


End Class
