' Creates credit-class sections in bulk for the administrative classes and course plans picked in
' a selection dialog, for the chosen registration period. The click handler reads the selected
' rows and caches the period's credit courses and sections from PLAN_MonTinChi_TC and
' PLAN_LopTinChi_TC. It then walks each course and each of its classes. It first creates a missing
' credit course, then creates the missing theory and practice sections, or else updates the scope
' of an existing section. Week ranges, dates, stages and student counts come from helper methods
' on the form that share the _khTuan week plan built here. Each section created is collected, and
' once the loop ends its events, course and registration scope are normalised through one
' ThoiKhoaBieu_OISP instance before the period's section list is reloaded.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSplashScreen
Imports ESS.Bussines
Imports ESS.Objects
Imports ESSConnect
Imports System.Windows.Forms

Partial Public Class frmKeHoachMonChiTietListVALLALIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the UI thread behind a wait form; the Finally block closes that form on every exit,
    ''' including the early Exit Sub returns.
    ''' </summary>
    Private Sub btnTaoLopTinChiChoLopChiDinh_Click(sender As Object, e As EventArgs) Handles btnTaoLopTinChiChoLopChiDinh.Click
        Try

            'chọn đối tượng lớp hành chính - kh môn trước

            Dim dtSource As DataTable = grcDanhSach.DataSource

            ' The dialog gets a copy of the grid's table, so changes it makes to those rows do not
            ' reach grcDanhSach.
            Dim frm As lorlaVia_LuaChonLopMonHanhChinh = New lorlaVia_LuaChonLopMonHanhChinh(dtSource.Copy)

            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()

            ' The dialog's Tag carries the chosen rows as a DataTable, read again further down;
            ' Nothing means no selection was made, and the run stops before the wait form is
            ' shown.
            If frm.Tag Is Nothing Then
                Exit Sub
            End If
            ' The InputBox text is converted to Integer on assignment; an empty answer from Cancel
            ' or a non-numeric entry throws and ends the run in the Catch block. The value is
            ' passed unchanged to every section-creation call.
            Dim _socap_tiet_ct As Integer = InputBox("Nhập số bội tiết dùng để chia, VD: nếu 5 tiết, bạn muốn chia cặp tiết 2-3 thì hãy nhập 3", "Số bội tiết", 3)
            ' The wait form opens before the period check and the confirmation, so those early
            ' exits rely on the Finally block to close it.
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            ' Holds the ID of each section created in this run; only these sections are normalised
            ' after the loop.
            Dim lstMoi As New List(Of Integer)

            Dim nmtc As New MonTinChi_Bussines

            ' A zero Ky_dang_ky or blank period text stops the run; every query below filters on
            ' Ky_dang_ky.
            If Ky_dang_ky = 0 Or luDot.Text = "" Then
                MessageBox.Show("Vui lòng chọn đợt học tín chỉ")
                Exit Sub
            End If

            Dim ms As String = "Đối với MỌI LỚP HỌC,các môn CHƯA tạo lớp tín chỉ  sẽ được hệ thống tự động TẠO MỚI một lớp tín chỉ và phân phạm vi là LỚP đó." & vbNewLine & "Bạn có muốn tiếp tục ?"
            ' Choosing No stops the run before any query or insert.
            If (DialogResult.No = MessageBox.Show(ms, "Vui lòng đọc nội dung bên dưới", MessageBoxButtons.YesNo, MessageBoxIcon.Question)) Then

                Exit Sub
            End If
            ' One week plan for the form's year and week range, shared by all the week, date and
            ' stage helper calls below.
            _khTuan = New KeHoachTuan_BLL(mTu_nam, mDen_nam, Tu_tuan, Den_tuan)
            'lấy danh sách môn tù PLAN_monTinChi -> so sánh xem có môn trong grid hay chưa rồi tạo mới
            'tách theo cung lop khac phòng khac GV
            Dim dtMTC_TCUpdate = Connect.SelectTable("Select ID_mon_tc,Ky_dang_ky,ID_mon,So_tin_chi,ID_co_so_dao_tao FROM PLAN_MonTinChi_TC" &
                                                     " WHERE Ky_dang_ky=" & Ky_dang_ky)
            ' lấy thông tin lớp tín chỉ, tiếp theo là phạm vi của từng lớp tín chỉ
            Dim sql As String = "Select mtc.ID_mon_tc,mtc.Ky_dang_ky,mtc.ID_mon,mtc.So_tin_chi,ltc.isThuc_hanh, ltc.STT_lop, ltc.ID_cb, ltc.ID_lop_tc, ltc.ID_lop_lt, ltc.Ten_lop_hp, ltc.ID_dts, ltc.ID_lops, ltc.Tu_tuan, ltc.Den_tuan, ltc.Tu_ngay, ltc.Den_ngay" &
                    " FROM PLAN_MonTinChi_TC mtc JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_mon_tc = mtc.ID_mon_tc AND mtc.Ky_dang_ky = " & Ky_dang_ky
            ' Both tables are read once and then searched in memory with Select for each class.
            ' The section table holds every section of the period joined to its credit course, so
            ' matches on ID_mon_tc, ID_lops or ID_mon need no further queries.
            Dim dtLTC = Connect.SelectTable(sql)
            'xu ly theo tung lop
            Dim dtLopHanhChinh As DataTable = frm.Tag
            ' Sorting by Ten_lop and copying the view makes later Select results and the distinct
            ' course list follow class-name order.
            Dim dv As DataView = dtLopHanhChinh.DefaultView
            dv.Sort = "Ten_lop"
            dtLopHanhChinh = dv.ToTable

            ' Distinct ID_mon values, each kept once in the order of its first row; the outer loop
            ' runs once per course.
            Dim dtLop = dtLopHanhChinh.DefaultView.ToTable(True, "ID_mon")

            For i As Integer = 0 To dtLop.Rows.Count - 1
                ' The counter shows the zero-based index against the last index, e.g. 0 / 4
                ' through 4 / 4 for five courses.
                SplashScreenManager.Default.SetWaitFormDescription("Tiến trình tạo lớp: " & i & " / " & dtLop.Rows.Count - 1)

                Dim mon_id As Integer = dtLop.Rows(i).Item("ID_mon")
                ' All selected class rows for this course; each row is one administrative class or
                ' combined class to be served.
                Dim rowLops As DataRow() = dtLopHanhChinh.Select("ID_mon='" & mon_id & "'")
                For j As Integer = 0 To rowLops.Length - 1
                    'lấy ra phạm vi của lớp tín chỉ
                    Dim ID_lop As Integer = rowLops(j).Item("ID_lop")
                    Dim ID_lops As String = rowLops(j).Item("ID_lops")
                    Dim Ten_lop_ghep As String = rowLops(j).Item("Ten_lop_ghep")
                    Dim ID_dts As Integer = rowLops(j).Item("ID_dt")
                    Dim Ten_lop As String = rowLops(j).Item("Ten_lop")
                    Dim ID_co_so As String = rowLops(j).Item("ID_co_so")
                    Dim fi As Integer = 0
                    Dim den1 As Integer = 0
                    Dim ID_kh_mon As String = rowLops(j).Item("ID_kh_mon")
                    ' So_lop_LT sets how many theory sections are wanted and So_top how many
                    ' practice sections; when both are 0, one theory section is still made, e.g. 0
                    ' and 0 becomes fi = 1, den1 = 0.
                    fi = rowLops(j).Item("So_lop_LT")
                    den1 = rowLops(j).Item("So_top")
                    If den1 = 0 AndAlso fi = 0 Then fi = 1
                    Dim ID_cb As String = rowLops(j).Item("ID_cb")
                    Dim ID_phong_hoc As Integer = 0
                    ' The room column is optional in the dialog's table; when it is missing or
                    ' blank, ID_phong_hoc stays 0.
                    If dtLopHanhChinh.Columns.Contains("ID_phong_hoc") Then
                        If rowLops(j).Item("ID_phong_hoc").ToString <> "" Then ID_phong_hoc = rowLops(j).Item("ID_phong_hoc")
                    End If
                    'kiểm tra xem môn đã tạo lớp chưa -> Số tiết lý thuyết của môn phải đủ để tạo lớp rồi mới add giảng viên và phòng.. vào
                    If ID_lops.Contains(",") Then 'lớp ghép
                        ' For a combined class (ID_lops holding a comma list), existing sections
                        ' with the same course and exactly the same ID_lops text are counted. If
                        ' they already reach the planned So_top + So_lop_lt, e.g. 2 existing
                        ' against 1 + 1, the class is skipped through NextLop. The same classes
                        ' listed in another order do not match.
                        Dim rowLopGhep = dtLTC.Select("ID_mon = " & mon_id & " AND ID_lops = '" & ID_lops & "'")
                        If rowLopGhep.Length > 0 Then
                            ' ISNULL turns a missing plan row into 0, and with 0 planned any
                            ' existing combined section is enough to skip.
                            Dim CountLop_ghep As Integer = Connect.SelectTable("SELECT ISNULL((SELECT SUM(So_top) + SUM(So_lop_lt) FROM PLAN_KeHoachMon WHERE Hoc_ky = " & mHoc_ky & " AND Nam_hoc = '" & Replace(mNam_hoc, "'", "''") & "' AND ID_lop = " & ID_lop & " AND ID_mon = " & mon_id & "),0)").Rows(0)(0)
                            If rowLopGhep.Length >= CountLop_ghep Then GoTo NextLop
                        End If
                    End If
                    ' The credit course is matched on course and campus together, so the same
                    ' course at another campus gets its own record.
                    Dim rowMTC As DataRow() = dtMTC_TCUpdate.Select("ID_mon='" & mon_id & "' AND ID_co_so_dao_tao = '" & ID_co_so & "'")
                    Dim ID_mon_tc As Integer = 0
                    If rowMTC.Length = 0 Then
                        'môn chưa được thêm thì phải thêm vào
                        Dim _objESSLTCTuan As New ESSLopTinChi
                        _objESSLTCTuan.Tu_tuan = GetTu_tuan(mon_id, ID_lop, dtLopHanhChinh, _khTuan)
                        _objESSLTCTuan.Den_tuan = GetDen_tuan(mon_id, ID_lop, dtLopHanhChinh, _khTuan)
                        _objESSLTCTuan.Tu_nam = GetTu_nam(mon_id, ID_lop, dtLopHanhChinh, _khTuan)
                        _objESSLTCTuan.Den_nam = GetDen_nam(mon_id, ID_lop, dtLopHanhChinh, _khTuan)
                        ' A product of zero or below means either bound is 0 or the bounds differ
                        ' in sign; Continue For then moves to the next class without creating the
                        ' course.
                        If _objESSLTCTuan.Tu_tuan * _objESSLTCTuan.Den_tuan <= 0 Then
                            'nếu theo phạm vi tuần hiện có thì bỏ qua, phạm vi ko đủ để add thêm LTC
                            Continue For
                        End If
                        ' So_tien is 0 and He_so 1 for every course created here; credit, theory
                        ' and practice figures come from the course-plan row via
                        ' GetValueFromSource, falling back to 0 when not numeric.
                        Dim _objESSMonTC As New ESSMonTinChi
                        _objESSMonTC.Ky_dang_ky = Ky_dang_ky
                        _objESSMonTC.Ky_hieu_lop_tc = GetValueFromMon(mon_id, "Ky_hieu")
                        _objESSMonTC.So_tien = 0

                        _objESSMonTC.ID_mon = mon_id
                        ' IIf evaluates both branches, so GetValueFromSource is called twice for
                        ' each of these fields.
                        _objESSMonTC.So_hoc_trinh = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, mon_id, "So_hoc_trinh")), GetValueFromSource(ID_kh_mon, mon_id, "So_hoc_trinh"), 0)
                        _objESSMonTC.He_so = 1
                        _objESSMonTC.Ly_thuyet = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, mon_id, "Ly_thuyet")), GetValueFromSource(ID_kh_mon, mon_id, "Ly_thuyet"), 0)
                        _objESSMonTC.Thuc_hanh = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, mon_id, "Thuc_hanh")), GetValueFromSource(ID_kh_mon, mon_id, "Thuc_hanh"), 0)

                        _objESSMonTC.ID_co_so = ID_co_so
                        ' The insert returns the new ID_mon_tc, which is written back to the
                        ' object before it is handed, with the cached course table that the course
                        ' lookup above searches, to ImportMonTinChi.
                        ID_mon_tc = nmtc.ThemMoi_ESSMonTinChi(_objESSMonTC)
                        _objESSMonTC.ID_mon_tc = ID_mon_tc

                        ImportMonTinChi(_objESSMonTC, dtMTC_TCUpdate)
                    Else

                        ' An existing course reuses its first matching record.
                        ID_mon_tc = rowMTC(0).Item("ID_mon_tc")
                    End If

                    'kiểm tra xem môn học đã đủ sslt sslt hay chưa? chưa thì add vào mà add giảng viên, học phòng vào 
                    ' những lớp chưa được tạo thì phải tạo tiếp
                    Dim rowLTC = dtLTC.Select("ID_mon_tc='" & ID_mon_tc & "' AND ID_lops LIKE '" & ID_lop & "'")
                    ' Summed over every plan row for this semester, school year, class and course,
                    ' with ISNULL giving 0 when none exists; the year text has its quotes doubled
                    ' before going into the SQL string.
                    Dim CountLop As Integer = Connect.SelectTable("SELECT ISNULL((SELECT SUM(So_top) + SUM(So_lop_lt) FROM PLAN_KeHoachMon WHERE Hoc_ky = " & mHoc_ky & " AND Nam_hoc = '" & Replace(mNam_hoc, "'", "''") & "' AND ID_lop = " & ID_lop & " AND ID_mon = " & mon_id & "),0)").Rows(0)(0)
                    ' Creation runs when the existing single-class sections number fewer than
                    ' So_lop_LT + So_top from the row or from the plan table. It then creates only
                    ' the theory and practice sections missing from fi and den1. Otherwise
                    ' only the first existing section has its scope updated.
                    If rowLTC.Length < fi + den1 Or rowLTC.Length < CountLop Then
                        ' ID_lop_lt is the section that new practice sections get linked to. It
                        ' starts at 0, takes the first existing section flagged isThuc_hanh = 0,
                        ' and then takes each theory section created in this pass.
                        Dim ID_lop_lt As Integer = 0
                        Dim ID_lop_th As Integer = 0
                        ' LIKE with no wildcard acts as an exact match, so only sections whose
                        ' ID_lops is exactly this one class are counted. rowLThuyet holds sections
                        ' flagged isThuc_hanh = 1 and rowThuc_hanh those flagged 0. The count
                        ' flagged 0 starts the theory loop and the count flagged 1 starts the
                        ' practice loop.
                        Dim rowLThuyet = dtLTC.Select("ID_mon_tc='" & ID_mon_tc & "' AND ID_lops LIKE '" & ID_lop & "' AND isThuc_hanh = 1")
                        Dim rowThuc_hanh = dtLTC.Select("ID_mon_tc='" & ID_mon_tc & "' AND ID_lops LIKE '" & ID_lop & "' AND isThuc_hanh = 0")
                        If rowThuc_hanh.Length > 0 Then
                            ID_lop_lt = rowThuc_hanh(0)("ID_lop_tc")
                        End If

                        'LỚP LÝ THUYẾT
                        For n As Integer = rowThuc_hanh.Length To fi - 1
                            ' Creates sections from the count already flagged 0 up to fi - 1, e.g.
                            ' fi = 2 with one existing gives one new section; when enough exist
                            ' the body never runs.
                            Dim _objESSLTC As New ESSLopTinChi

                            _objESSLTC.Tu_tuan = GetTu_tuan(mon_id, ID_lop, dtLopHanhChinh, _khTuan)
                            _objESSLTC.Den_tuan = GetDen_tuan(mon_id, ID_lop, dtLopHanhChinh, _khTuan)
                            _objESSLTC.Tu_nam = GetTu_nam(mon_id, ID_lop, dtLopHanhChinh, _khTuan)
                            _objESSLTC.Den_nam = GetDen_nam(mon_id, ID_lop, dtLopHanhChinh, _khTuan)


                            _objESSLTC.ID_mon_tc = ID_mon_tc
                            _objESSLTC.ID_mon = mon_id
                            _objESSLTC.ID_lop_lt = 0

                            ' STT_lop is the highest number among this course's sections plus one,
                            ' e.g. existing 1, 2 and 4 give 5, or 1 when there are none. The
                            ' filter and sort stay on dtLTC's shared DefaultView; DataTable.Select
                            ' calls ignore them.
                            Dim dvSTT_Lop As DataView = dtLTC.DefaultView
                            dvSTT_Lop.RowFilter = "ID_mon_tc=" & ID_mon_tc
                            dvSTT_Lop.Sort = "STT_lop"
                            Dim _STT As Integer = 1
                            If dvSTT_Lop.Count > 0 Then
                                _STT = dvSTT_Lop(dvSTT_Lop.Count - 1)("STT_lop") + 1
                            End If
                            _objESSLTC.STT_lop = _STT
                            'Tính số lượng xét LT dựa trên số SV phải học lại + php84+85 + lop CT còn
                            Dim rowDVLT As DataRow() = dtDuBao.Select("ID_mon='" & mon_id & "'")
                            ' Student limits come from the dtDuBao row for this course when both
                            ' the summed Tong_so_hoc_lai and Tong_so_hoc_ct and So_lop_dukien_mo
                            ' are positive. Min is the total divided by the expected classes and
                            ' max is that plus 5, e.g. 100 + 20 over 3 classes gives 40 and 45.
                            ' Otherwise both come from GetSoLuongBYID_lop for the class.
                            If rowDVLT.Length > 0 Then
                                Dim tong_sv_xet_lt As Integer = 0
                                Dim sv_hoc_lai As Integer = IIf(IsNumeric(rowDVLT(0)("Tong_so_hoc_lai")), rowDVLT(0)("Tong_so_hoc_lai"), 0)
                                Dim sv_hoc_ct As Integer = IIf(IsNumeric(rowDVLT(0)("Tong_so_hoc_ct")), rowDVLT(0)("Tong_so_hoc_ct"), 0)
                                tong_sv_xet_lt = sv_hoc_lai + sv_hoc_ct
                                Dim lop_mo_dukien As Integer = IIf(IsNumeric(rowDVLT(0)("So_lop_dukien_mo")), rowDVLT(0)("So_lop_dukien_mo"), 0)
                                If tong_sv_xet_lt > 0 And lop_mo_dukien > 0 Then
                                    _objESSLTC.So_sv_min = tong_sv_xet_lt / lop_mo_dukien
                                    _objESSLTC.So_sv_max = tong_sv_xet_lt / lop_mo_dukien + 5
                                Else
                                    _objESSLTC.So_sv_min = GetSoLuongBYID_lop(ID_lop)
                                    _objESSLTC.So_sv_max = GetSoLuongBYID_lop(ID_lop) + 5
                                End If
                            Else
                                _objESSLTC.So_sv_min = GetSoLuongBYID_lop(ID_lop)
                                _objESSLTC.So_sv_max = GetSoLuongBYID_lop(ID_lop) + 5
                            End If

                            _objESSLTC.Ca_hoc = -1
                            _objESSLTC.So_tiet_tuan = GetFirstSoTietTuan(mon_id, ID_lop, dtLopHanhChinh, _khTuan)
                            ' PELLEFEN and the default case append the class name; SOLVIVAN keeps
                            ' only the code and underscore before the group number.
                            If gMa_truong = "PELLEFEN" Then
                                _objESSLTC.Ten_lop_hp = GetValueFromMon(mon_id, "Ky_hieu") & "_" & Ten_lop
                            ElseIf gMa_truong = "SOLVIVAN" Then
                                _objESSLTC.Ten_lop_hp = GetValueFromMon(mon_id, "Ky_hieu") & "_"
                            Else
                                _objESSLTC.Ten_lop_hp = GetValueFromMon(mon_id, "Ky_hieu") & "_" & Ten_lop
                            End If
                            ' The group number counts cached sections whose name, split on spaces,
                            ' has a part equal to the base name, then adds one. With base ABC_K1
                            ' and names ABC_K1 1 and ABC_K1 2 present, the new name is ABC_K1 3.
                            ' For SOLVIVAN the base ABC_ gives ABC_ 1, ABC_ 2 and so on.
                            Dim CountNhom As Integer = 0
                            For r = 0 To dtLTC.Rows.Count - 1
                                If dtLTC.Rows(r)("Ten_lop_hp").ToString.Split(" ").Contains(_objESSLTC.Ten_lop_hp) Then
                                    CountNhom += 1
                                End If
                            Next
                            _objESSLTC.Ten_lop_hp += " " & CountNhom + 1

                            _objESSLTC.Nhom_nganh = ""
                            _objESSLTC.Nhom_chuyen_nganh = ""

                            ' The week bounds are read again here; these values feed the range
                            ' check and the dates below.
                            _objESSLTC.Tu_tuan = GetTu_tuan(mon_id, ID_lop, dtLopHanhChinh, _khTuan)
                            _objESSLTC.Den_tuan = GetDen_tuan(mon_id, ID_lop, dtLopHanhChinh, _khTuan)
                            _objESSLTC.Tu_nam = GetTu_nam(mon_id, ID_lop, dtLopHanhChinh, _khTuan)
                            _objESSLTC.Den_nam = GetDen_nam(mon_id, ID_lop, dtLopHanhChinh, _khTuan)


                            ' Stages for the course plan go to the creation call together with the
                            ' value entered in the InputBox.
                            Dim dsgiaidoan As List(Of Giai_doan) = GetDanhSachGiaiDoan(ID_kh_mon, dtLopHanhChinh, _khTuan)

                            ' A section is made only when both week bounds are non-zero with the
                            ' same sign and at least one stage exists; otherwise Continue For
                            ' moves to the next n and that section is not made.
                            If _objESSLTC.Tu_tuan * _objESSLTC.Den_tuan > 0 And dsgiaidoan.Count > 0 Then

                                _objESSLTC.Tu_ngay = GetTuNgay(_objESSLTC.Tu_nam, _objESSLTC.Tu_tuan, _khTuan)
                                _objESSLTC.Den_ngay = GetDenNgay(_objESSLTC.Den_nam, _objESSLTC.Den_tuan, _khTuan)
                                'lấy từ lịch thi
                                _objESSLTC.ID_dts = ID_dts.ToString
                                ' A combined class keeps its full class list as scope. For
                                ' PELLEFEN a non-blank combined name replaces the numbered name.
                                If ID_lops.Trim <> "" Then
                                    _objESSLTC.ID_lops = ID_lops.ToString
                                    If gMa_truong = "PELLEFEN" Then
                                        If Ten_lop_ghep.Trim <> "" Then
                                            _objESSLTC.Ten_lop_hp = Ten_lop_ghep
                                        End If
                                    End If
                                Else
                                    _objESSLTC.ID_lops = ID_lop.ToString
                                End If
                                _objESSLTC.ID_cb = ID_cb.ToString
                                _objESSLTC.ID_phong = ID_phong_hoc
                                ' Creates the section and its events in one call and returns the
                                ' new ID_lop_tc. That ID becomes ID_lop_lt, so practice sections
                                ' created afterwards link to the last theory section made in this
                                ' pass.
                                Dim id_lop_tc As Integer = nmtc.ThemMoi_ESSLopTinChi_SinhSuKienTuDong_ThamSoCapTietVALLALIN(_objESSLTC, dsgiaidoan, _socap_tiet_ct)

                                _objESSLTC.ID_lop_tc = id_lop_tc
                                ID_lop_lt = id_lop_tc

                                lstMoi.Add(id_lop_tc)
                                ' ImportLopTinChi receives the new section together with the
                                ' cached section table that the lookups above search.
                                ImportLopTinChi(_objESSLTC, dtLTC)
                            Else
                                Continue For
                            End If
                        Next

                        'LỚP THỰC HÀNH
                        For n As Integer = rowLThuyet.Length To den1 - 1
                            ' Practice sections run from the count flagged isThuc_hanh = 1 up to
                            ' den1 - 1, e.g. den1 = 1 with none existing gives one. The body
                            ' repeats the theory steps for numbering, student limits, name, weeks
                            ' and scope.
                            Dim _objESSLTC As New ESSLopTinChi

                            _objESSLTC.Tu_tuan = GetTu_tuan(mon_id, ID_lop, dtLopHanhChinh, _khTuan)
                            _objESSLTC.Den_tuan = GetDen_tuan(mon_id, ID_lop, dtLopHanhChinh, _khTuan)
                            _objESSLTC.Tu_nam = GetTu_nam(mon_id, ID_lop, dtLopHanhChinh, _khTuan)
                            _objESSLTC.Den_nam = GetDen_nam(mon_id, ID_lop, dtLopHanhChinh, _khTuan)
                            _objESSLTC.ID_mon_tc = ID_mon_tc
                            _objESSLTC.ID_mon = mon_id
                            _objESSLTC.ID_lop_lt = 0

                            Dim dvSTT_Lop As DataView = dtLTC.DefaultView
                            dvSTT_Lop.RowFilter = "ID_mon_tc=" & ID_mon_tc
                            dvSTT_Lop.Sort = "STT_lop"
                            Dim _STT As Integer = 1
                            If dvSTT_Lop.Count > 0 Then
                                _STT = dvSTT_Lop(dvSTT_Lop.Count - 1)("STT_lop") + 1
                            End If
                            _objESSLTC.STT_lop = _STT

                            'Tính số lượng xét VD dựa trên số SV phải học lại + php84+85 + lop CT còn
                            Dim rowDVLT As DataRow() = dtDuBao.Select("ID_mon='" & mon_id & "'")
                            If rowDVLT.Length > 0 Then
                                Dim tong_sv_xet_vd As Integer = 0
                                Dim sv_hoc_lai As Integer = IIf(IsNumeric(rowDVLT(0)("Tong_so_hoc_lai")), rowDVLT(0)("Tong_so_hoc_lai"), 0)
                                Dim sv_hoc_ct As Integer = IIf(IsNumeric(rowDVLT(0)("Tong_so_hoc_ct")), rowDVLT(0)("Tong_so_hoc_ct"), 0)
                                tong_sv_xet_vd = sv_hoc_lai + sv_hoc_ct
                                Dim lop_mo_dukien As Integer = IIf(IsNumeric(rowDVLT(0)("So_lop_dukien_mo")), rowDVLT(0)("So_lop_dukien_mo"), 0)
                                If tong_sv_xet_vd > 0 And lop_mo_dukien > 0 Then
                                    _objESSLTC.So_sv_min = tong_sv_xet_vd / lop_mo_dukien
                                    _objESSLTC.So_sv_max = tong_sv_xet_vd / lop_mo_dukien + 5
                                Else
                                    _objESSLTC.So_sv_min = GetSoLuongBYID_lop(ID_lop)
                                    _objESSLTC.So_sv_max = GetSoLuongBYID_lop(ID_lop) + 5
                                End If
                            Else
                                _objESSLTC.So_sv_min = GetSoLuongBYID_lop(ID_lop)
                                _objESSLTC.So_sv_max = GetSoLuongBYID_lop(ID_lop) + 5
                            End If

                            _objESSLTC.Ca_hoc = -1
                            _objESSLTC.So_tiet_tuan = GetFirstSoTietTuan(mon_id, ID_lop, dtLopHanhChinh, _khTuan)
                            If gMa_truong = "PELLEFEN" Then
                                _objESSLTC.Ten_lop_hp = GetValueFromMon(mon_id, "Ky_hieu") & "_" & Ten_lop
                            ElseIf gMa_truong = "SOLVIVAN" Then
                                _objESSLTC.Ten_lop_hp = GetValueFromMon(mon_id, "Ky_hieu") & "_"
                            Else
                                _objESSLTC.Ten_lop_hp = GetValueFromMon(mon_id, "Ky_hieu") & "_" & Ten_lop
                            End If
                            Dim CountNhom As Integer = 0
                            For r = 0 To dtLTC.Rows.Count - 1
                                If dtLTC.Rows(r)("Ten_lop_hp").ToString.Split(" ").Contains(_objESSLTC.Ten_lop_hp) Then
                                    CountNhom += 1
                                End If
                            Next
                            _objESSLTC.Ten_lop_hp += " " & CountNhom + 1

                            _objESSLTC.Nhom_nganh = ""
                            _objESSLTC.Nhom_chuyen_nganh = ""

                            _objESSLTC.Tu_tuan = GetTu_tuan(mon_id, ID_lop, dtLopHanhChinh, _khTuan)
                            _objESSLTC.Den_tuan = GetDen_tuan(mon_id, ID_lop, dtLopHanhChinh, _khTuan)
                            _objESSLTC.Tu_nam = GetTu_nam(mon_id, ID_lop, dtLopHanhChinh, _khTuan)
                            _objESSLTC.Den_nam = GetDen_nam(mon_id, ID_lop, dtLopHanhChinh, _khTuan)

                            'lay giai đoan
                            Dim dsgiaidoan As List(Of Giai_doan) = GetDanhSachGiaiDoan(ID_kh_mon, dtLopHanhChinh, _khTuan)

                            If _objESSLTC.Tu_tuan * _objESSLTC.Den_tuan > 0 And dsgiaidoan.Count > 0 Then

                                _objESSLTC.Tu_ngay = GetTuNgay(_objESSLTC.Tu_nam, _objESSLTC.Tu_tuan, _khTuan)
                                _objESSLTC.Den_ngay = GetDenNgay(_objESSLTC.Den_nam, _objESSLTC.Den_tuan, _khTuan)
                                'lấy từ lịch thi
                                _objESSLTC.ID_dts = ID_dts.ToString
                                If ID_lops.Trim <> "" Then
                                    _objESSLTC.ID_lops = ID_lops.ToString
                                    If gMa_truong = "PELLEFEN" Then
                                        If Ten_lop_ghep.Trim <> "" Then
                                            _objESSLTC.Ten_lop_hp = Ten_lop_ghep
                                        End If
                                    End If
                                Else
                                    _objESSLTC.ID_lops = ID_lop.ToString
                                End If
                                _objESSLTC.ID_cb = ID_cb.ToString
                                _objESSLTC.ID_phong = ID_phong_hoc
                                Dim id_lop_tc As Integer = nmtc.ThemMoi_ESSLopTinChi_SinhSuKienTuDong_ThamSoCapTietVALLALIN(_objESSLTC, dsgiaidoan, _socap_tiet_ct)

                                _objESSLTC.ID_lop_tc = id_lop_tc
                                ' Setting the link on the object as well means the copy handed to
                                ' ImportLopTinChi carries the same ID_lop_lt as the database row.
                                _objESSLTC.ID_lop_lt = ID_lop_lt
                                lstMoi.Add(id_lop_tc)
                                ' The section is inserted with ID_lop_lt = 0. This UPDATE then
                                ' writes isThuc_hanh = 1 and the link directly; the link is 0 when
                                ' no theory section was found or created.
                                Connect.Execute("UPDATE PLAN_LopTinChi_TC SET isThuc_hanh = 1, ID_lop_lt = " & ID_lop_lt & " WHERE ID_lop_tc = " & id_lop_tc)
                                ImportLopTinChi(_objESSLTC, dtLTC)

                            Else
                                Continue For
                            End If
                        Next
                    Else

                        ' Enough sections exist, so the first single-class match is updated: week
                        ' bounds and dates are recomputed, while ID_dts and ID_lops are kept from
                        ' its cached row.
                        Dim _objESSLTC As New ESSLopTinChi
                        _objESSLTC.ID_lop_tc = rowLTC(0)("ID_lop_tc")
                        _objESSLTC.Tu_tuan = GetTu_tuan(mon_id, ID_lop, dtLopHanhChinh, _khTuan)
                        _objESSLTC.Den_tuan = GetDen_tuan(mon_id, ID_lop, dtLopHanhChinh, _khTuan)
                        _objESSLTC.Tu_nam = GetTu_nam(mon_id, ID_lop, dtLopHanhChinh, _khTuan)
                        _objESSLTC.Den_nam = GetDen_nam(mon_id, ID_lop, dtLopHanhChinh, _khTuan)
                        ' A zero or mixed-sign week range leaves the section untouched and jumps
                        ' to NextLop.
                        If _objESSLTC.Tu_tuan * _objESSLTC.Den_tuan <= 0 Then
                            'nếu theo phạm vi tuần hiện có thì bỏ qua, phạm vi ko đủ để add thêm LTC
                            GoTo NextLop
                        End If
                        _objESSLTC.Tu_ngay = GetTuNgay(_objESSLTC.Tu_nam, _objESSLTC.Tu_tuan, _khTuan)
                        _objESSLTC.Den_ngay = GetDenNgay(_objESSLTC.Den_nam, _objESSLTC.Den_tuan, _khTuan)
                        'lấy từ lịch thi
                        _objESSLTC.ID_dts = rowLTC(0).Item("ID_dts").ToString
                        _objESSLTC.ID_lops = rowLTC(0).Item("ID_lops").ToString

                        Dim _CapNhat As Integer = nmtc.CapNhat_ESSLopTinChi_PhamVi_VALLALIN(_objESSLTC, _objESSLTC.ID_lop_tc)

                    End If
' Jump target for skipped classes; control falls through to Next for the following class row.
NextLop:
                Next
            Next

            ' One ThoiKhoaBieu_OISP over the period and week range serves every new section;
            ' sections whose scope was only updated are not normalised.
            Dim thoikhoabieu_ch As ThoiKhoaBieu_OISP = New ThoiKhoaBieu_OISP(Ky_dang_ky, Tu_tuan, Den_tuan, 0, True)

            For Each id_lop_tc As Integer In lstMoi
                SplashScreenManager.Default.SetWaitFormDescription("Chuẩn hóa lại sự kiện: " & id_lop_tc)
                ' For each new section the events, then its credit course, then its registration
                ' scope are normalised in that order; the scope call gets Nothing as its second
                ' argument.
                thoikhoabieu_ch.ChuanHoaSuKienLopTinChi(id_lop_tc, mNam_hoc)
                thoikhoabieu_ch.ChuanHoaMonTinChi(id_lop_tc)
                thoikhoabieu_ch.CapNhatPhamViDangKy(id_lop_tc, Nothing)
            Next

            MessageBox.Show("Tạo tự động hoàn thành.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' The period's section summary is reloaded into dtLop_tin_chi only when the run
            ' reaches this point; an exception skips the reload.
            Dim p(0) As SqlClient.SqlParameter
            p(0) = New SqlClient.SqlParameter("@Ky_dang_ky", Ky_dang_ky)
            dtLop_tin_chi = Connect.SelectTableSP("PLAN_LopTinChi_Load_TongHop_ByKy", p)
        Catch ex As Exception
            ' Any failure, including a bad number in the InputBox, is reported with the exception
            ' message only.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        Finally
            ' Runs on every exit, so the wait form is closed even after the early returns for a
            ' missing period or a declined confirmation.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
End Class
