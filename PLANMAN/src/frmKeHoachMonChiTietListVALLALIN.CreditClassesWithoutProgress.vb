' Generates credit-class sections for a registration term directly from chosen administrative
' classes and subject plans, without needing a teaching-progress schedule. The create handler
' passes the grid's rows to a selection dialog. For each chosen class row, grouped by subject, it
' finds or inserts the credit subject for that subject and campus, compares existing sections with
' the planned theory and practice counts, and inserts only the missing sections; when none are
' missing it refreshes the week range of an existing section. Two cached tables, holding the
' term's credit subjects and sections, serve every lookup and are handed to the import helpers
' after each insert. Each new section is then normalized and given its registration scope, and the
' term's section summary is reloaded into dtLop_tin_chi, which the administrators' normalize
' handler walks one section at a time.
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraSplashScreen
Imports ESS.Bussines
Imports ESS.Objects
Imports ESSConnect
Imports ESSUtility
Partial Public Class frmKeHoachMonChiTietListVALLALIN
    Inherits System.Windows.Forms.Form

#Region "Ke hoach mon"
#End Region
    ''' <summary>
    ''' The grid's table is copied before it goes to the selection dialog, so the dialog works on
    ''' its own rows. A non-Nothing Tag on the dialog carries the chosen rows back as a DataTable,
    ''' and Nothing means the user backed out.
    ''' </summary>
    Private Sub btnTaoLopTinChiKhongCanTienDo_Click(sender As Object, e As EventArgs) Handles btnTaoLopTinChiKhongCanTienDo.Click
        Try


            Dim dtSelected As DataTable = grcDanhSach.DataSource
            Dim frmNew As New lorlaVia_LuaChonLopMonHanhChinh(dtSelected.Copy)
            frmNew.StartPosition = FormStartPosition.CenterScreen
            frmNew.ShowDialog()

            If frmNew.Tag Is Nothing Then Return

            ' The wait form opens before the term check and the confirmation prompt. Any Return
            ' from here on still reaches the Finally block, which closes it.
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

            Dim lstNewClass As New List(Of Integer)
            Dim objMon_TC As New MonTinChi_Bussines


            ' Both a term number and a visible batch text are required. Ky_dang_ky is concatenated
            ' straight into both SELECTs below, so a zero would load empty caches.
            If Ky_dang_ky = 0 Or luDot.Text = "" Then
                MessageBox.Show("Vui lòng chọn đợt học tín chỉ")
                Return
            End If
            Dim strMessage = "Đối với MỌI LỚP HỌC,các môn CHƯA tạo lớp tín chỉ  sẽ được hệ thống tự động TẠO MỚI một lớp tín chỉ và phân phạm vi là LỚP đó." & vbNewLine & "Bạn có muốn tiếp tục ?"
            Dim result As DialogResult = MessageBox.Show(strMessage, "Vui lòng đọc nội dung bên dưới", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = DialogResult.No Then Return

            ' _khTuan spans the form's year and week range and is the shared source for every
            ' week, year and date lookup below.
            _khTuan = New KeHoachTuan_BLL(mTu_nam, mDen_nam, Tu_tuan, Den_tuan)

            ' Cache of the term's credit subjects, searched by subject and campus so each pair
            ' maps to one ID_mon_tc during the run.
            Dim dtMon_Tin_Chi As DataTable = ESSConnect.Connect.SelectTable("Select ID_mon_tc,Ky_dang_ky,ID_mon,So_tin_chi,ID_co_so_dao_tao FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky=" & Ky_dang_ky)
            ' Cache of the term's existing sections joined to their credit subject. Numbering,
            ' duplicate-group checks and section counts below read only this table, not the
            ' database.
            Dim getLopTinChi As String = "Select mtc.ID_mon_tc,mtc.Ky_dang_ky,mtc.ID_mon,mtc.So_tin_chi,ltc.isThuc_hanh, ltc.STT_lop, ltc.ID_cb, ltc.ID_lop_tc, ltc.ID_lop_lt, ltc.Ten_lop_hp, ltc.ID_dts, ltc.ID_lops, ltc.Tu_tuan, ltc.Den_tuan, ltc.Tu_ngay, ltc.Den_ngay FROM PLAN_MonTinChi_TC mtc JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_mon_tc = mtc.ID_mon_tc AND mtc.Ky_dang_ky = " & Ky_dang_ky
            Dim dtLopTinChi As DataTable = ESSConnect.Connect.SelectTable(getLopTinChi)

            Dim dtAll As DataTable = CType(frmNew.Tag, DataTable)
            ' Sorting by class name and materializing with ToTable fixes the order in which rows
            ' of one subject are handled, and that order decides which section receives which
            ' STT_lop and name suffix.
            Dim dv As DataView = dtAll.DefaultView
            dv.Sort = "Ten_lop"
            dtAll = dv.ToTable()

            ' Distinct ID_mon values give one outer pass per subject. The inner pass then handles
            ' every chosen class row for that subject.
            Dim dt As DataTable = dtAll.DefaultView.ToTable(True, "ID_mon")
            For i As Integer = 0 To dt.Rows.Count - 1
                ' The counter is zero-based on both sides, so five subjects show 0 / 4 through 4 /
                ' 4.
                SplashScreenManager.Default.SetWaitFormDescription("Tiến trình tạo lớp: " & i & " / " & dt.Rows.Count - 1)

                Dim ID_mon As Integer = CType(dt.Rows(i)("ID_mon"), Integer)
                Dim lstLopInMon() = dtAll.Select("ID_mon='" & ID_mon & "'")
                For j As Integer = 0 To lstLopInMon.Length - 1

                    Dim ID_lop As Integer = CType(lstLopInMon(j)("ID_lop"), Integer)
                    Dim ID_lops As String = CType(lstLopInMon(j)("ID_lops"), String)
                    Dim Ten_lop_ghep As String = CType(lstLopInMon(j)("Ten_lop_ghep"), String)
                    Dim ID_dts As Integer = CType(lstLopInMon(j)("ID_dt"), Integer)
                    Dim Ten_lop As String = CType(lstLopInMon(j)("Ten_lop"), String)
                    Dim ID_co_so As String = CType(lstLopInMon(j)("ID_co_so"), String)
                    Dim ID_kh_mon As Integer = CType(lstLopInMon(j)("ID_kh_mon"), Integer)
                    Dim So_lop_LT As Integer = 0
                    Dim So_top As Integer = 0

                    So_lop_LT = CType(lstLopInMon(j)("So_lop_LT"), Integer)
                    So_top = CType(lstLopInMon(j)("So_top"), Integer)

                    ' A row with no planned theory and no planned practice sections is still given
                    ' one theory section, so every chosen class ends up with at least one section.
                    If (So_top = 0 AndAlso So_lop_LT = 0) Then
                        So_lop_LT = 1
                    End If
                    Dim ID_CB As String = CType(lstLopInMon(j)("ID_cb"), String)
                    Dim ID_phong As Integer = 0
                    ' The room column is optional in the dialog's output. A missing column or a
                    ' blank cell leaves ID_phong at 0.
                    If dtAll.Columns.Contains("ID_phong_hoc") Then
                        If lstLopInMon(j)("ID_phong_hoc").ToString <> "" Then
                            ID_phong = CType(lstLopInMon(j)("ID_phong_hoc"), Integer)
                        End If
                    End If
                    ' For a merged group (a comma list of class ids), the whole row is skipped
                    ' when a section of this subject already carries exactly the same list, so
                    ' rerunning does not duplicate merged sections.
                    If ID_lops.Contains(",") Then
                        Dim dtNew = dtLopTinChi.Select("ID_mon = " & ID_mon & " AND ID_lops = '" & ID_lops & "'")
                        If dtNew.Length > 0 Then
                            Continue For
                        End If
                    End If
                    Dim lstMonTinChi = dtMon_Tin_Chi.Select("ID_mon='" & ID_mon & "' AND ID_co_so_dao_tao = '" & ID_co_so & "'")
                    Dim ID_mon_tc As Integer = 0

                    ' With no credit subject for this subject and campus, one is inserted. Each
                    ' numeric field from GetValueFromSource falls back to 0 when the value is not
                    ' numeric.
                    If lstMonTinChi.Length = 0 Then
                        Dim objMonTinChi As New ESSLopTinChi
                        With objMonTinChi
                            .Tu_tuan = 0
                            .Den_tuan = 0
                            .Tu_nam = mTu_nam
                            .Den_nam = mDen_nam
                        End With

                        Dim canThem As Boolean = True
                        Dim ESSMonTinChi = New ESSMonTinChi
                        ESSMonTinChi.Ky_dang_ky = Ky_dang_ky
                        ESSMonTinChi.Ky_hieu_lop_tc = GetValueFromMon(ID_mon, "Ky_hieu")
                        ESSMonTinChi.So_tien = 0
                        ESSMonTinChi.ID_mon = ID_mon
                        ESSMonTinChi.So_hoc_trinh = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "So_hoc_trinh")), GetValueFromSource(ID_kh_mon, ID_mon, "So_hoc_trinh"), 0)
                        ESSMonTinChi.He_so = 1
                        ESSMonTinChi.Ly_thuyet = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Ly_thuyet")), GetValueFromSource(ID_kh_mon, ID_mon, "Ly_thuyet"), 0)
                        ESSMonTinChi.Thuc_hanh = IIf(IsNumeric(GetValueFromSource(ID_kh_mon, ID_mon, "Thuc_hanh")), GetValueFromSource(ID_kh_mon, ID_mon, "Thuc_hanh"), 0)
                        ESSMonTinChi.ID_co_so = ID_co_so

                        ID_mon_tc = objMon_TC.ThemMoi_ESSMonTinChi(ESSMonTinChi)
                        ESSMonTinChi.ID_mon_tc = ID_mon_tc
                        ' ImportMonTinChi receives the new record with the cache. The lookup above
                        ' reads only that cache, so a later row for the same subject and campus
                        ' finds this record only if it lands there.
                        ImportMonTinChi(ESSMonTinChi, dtMon_Tin_Chi)
                    Else
                        ID_mon_tc = CType(lstMonTinChi(0)("ID_mon_tc"), Integer)
                    End If

                    ' With no wildcard in the pattern, LIKE behaves as equality here. Only
                    ' sections scoped to this single class are counted, not merged groups that
                    ' include it.
                    Dim dtLopTinChiNew = dtLopTinChi.Select("ID_mon_tc='" & ID_mon_tc & "' AND ID_lops LIKE '" & ID_lop & "'")

                    ' Despite its name, this value is the planned section total, SUM(So_top) +
                    ' SUM(So_lop_lt), for this class and subject in the current semester and year,
                    ' or 0 when no plan rows exist.
                    Dim ID_lop_tc_new As Integer = ESSConnect.Connect.SelectTable("SELECT ISNULL((SELECT SUM(So_top) + SUM(So_lop_lt) FROM PLAN_KeHoachMon WHERE Hoc_ky = " & mHoc_ky & " AND Nam_hoc = '" & Replace(mNam_hoc, "'", "''") & "' AND ID_lop = " & ID_lop & " AND ID_mon = " & ID_mon & "),0)").Rows(0)(0)
                    ' New sections are made when the existing ones are fewer than the row's
                    ' planned count or the plan total. For example, So_lop_LT 1, So_top 2 and one
                    ' existing section gives 1 < 3, so this branch runs.
                    If dtLopTinChiNew.Length < So_lop_LT + So_top Or dtLopTinChiNew.Length < ID_lop_tc_new Then
                        Dim ID_lop_tc As Integer = 0
                        Dim ID_lop_lt As Integer = 0
                        Dim ID_lop_th As Integer = 0

                        ' The loops start at the count of sections already present, so only the
                        ' shortfall is created. With one existing theory section and So_lop_LT 1
                        ' the theory loop does nothing, while no practice sections and So_top 2
                        ' runs k = 0 and 1. If only the plan total triggered this branch, both
                        ' loops can run zero times.
                        Dim dtThucHanh = dtLopTinChi.Select("ID_mon_tc='" & ID_mon_tc & "' AND ID_lops LIKE '" & ID_lop & "' AND isThuc_hanh = 1")
                        Dim dtLyThuyet = dtLopTinChi.Select("ID_mon_tc='" & ID_mon_tc & "' AND ID_lops LIKE '" & ID_lop & "' AND isThuc_hanh = 0")
                        ' ID_lop_lt starts as the first existing theory section. Each theory
                        ' section created below replaces it, and practice sections are then linked
                        ' to the resulting value, which stays 0 if no theory section exists.
                        If dtLyThuyet.Length > 0 Then ID_lop_lt = dtLyThuyet(0)("ID_lop_tc")
                        For k As Integer = dtLyThuyet.Length To So_lop_LT - 1
                            Dim objLopTinChi As New ESSLopTinChi

                            objLopTinChi.Tu_tuan = GetTu_tuan(ID_mon, ID_lop, dtAll, _khTuan)
                            objLopTinChi.Den_tuan = GetDen_tuan(ID_mon, ID_lop, dtAll, _khTuan)
                            objLopTinChi.Tu_nam = GetTu_nam(ID_mon, ID_lop, dtAll, _khTuan)
                            objLopTinChi.Den_nam = GetDen_nam(ID_mon, ID_lop, dtAll, _khTuan)

                            objLopTinChi.ID_mon_tc = ID_mon_tc
                            objLopTinChi.ID_mon = ID_mon
                            objLopTinChi.ID_lop_lt = 0

                            ' STT_lop is one past the highest number in the cache for this credit
                            ' subject. With 1 and 2 present, the new section gets 3. The default
                            ' view's filter and sort stay set after this, but the Rows loops below
                            ' ignore the view.
                            Dim dvLopTinChi As DataView = dtLopTinChi.DefaultView
                            dvLopTinChi.RowFilter = "ID_mon_tc=" & ID_mon_tc
                            dvLopTinChi.Sort = "STT_lop"
                            Dim STT_lop As Integer = 1
                            If dvLopTinChi.Count > 0 Then
                                STT_lop = dvLopTinChi(dvLopTinChi.Count - 1)("STT_lop") + 1
                            End If
                            objLopTinChi.STT_lop = STT_lop

                            ' When the forecast table has a row for the subject, retake and
                            ' improvement students are summed and split across the expected
                            ' section count. For example, 30 plus 10 students over 2 sections
                            ' gives a minimum of 20 and a maximum of 25.
                            Dim dr() = dtDuBao.Select("ID_mon='" & ID_mon & "'")
                            If dr.Length > 0 Then
                                Dim sum_student_hocLai As Integer = 0
                                sum_student_hocLai = CType(IIf(IsNumeric(dr(0)("Tong_so_hoc_lai")), dr(0)("Tong_so_hoc_lai"), 0), Integer)
                                Dim sum_student_hocCai_thien As Integer = CType(IIf(IsNumeric(dr(0)("Tong_so_hoc_ct")), dr(0)("Tong_so_hoc_ct"), 0), Integer)
                                Dim sum_student_HocMoi As Integer = sum_student_hocLai + sum_student_hocCai_thien
                                Dim sum_class_CoThe_mo As Integer = CType(IIf(IsNumeric(dr(0)("So_lop_dukien_mo")), dr(0)("So_lop_dukien_mo"), 0), Integer)
                                'tạo lớp mới nếu là năm nhất
                                If (sum_student_HocMoi > 0 And sum_class_CoThe_mo > 0) Then
                                    objLopTinChi.So_sv_min = sum_student_HocMoi / sum_class_CoThe_mo
                                    objLopTinChi.So_sv_max = (sum_student_HocMoi / sum_class_CoThe_mo) + 5

                                Else
                                    ' With no usable forecast, the class's own headcount is the
                                    ' minimum and five more is the maximum.
                                    objLopTinChi.So_sv_min = GetSoLuongByID_lop(ID_lop)
                                    objLopTinChi.So_sv_max = GetSoLuongByID_lop(ID_lop) + 5
                                End If

                            Else
                                objLopTinChi.So_sv_min = GetSoLuongByID_lop(ID_lop)
                                objLopTinChi.So_sv_max = GetSoLuongByID_lop(ID_lop) + 5
                            End If

                            ' A session of -1 leaves the section unscheduled. Weekly periods come
                            ' from the first matching plan entry.
                            objLopTinChi.Ca_hoc = -1
                            objLopTinChi.So_tiet_tuan = GetFirstSoTietTuan(ID_mon, ID_lop, dtAll, _khTuan)

                            ' PELLEFEN and all other codes name the section symbol_class. SOLVIVAN
                            ' leaves out the class name.
                            If gMa_truong = "PELLEFEN" Then
                                objLopTinChi.Ten_lop_hp = GetValueFromMon(ID_mon, "Ky_hieu") & "_" & Ten_lop
                            ElseIf gMa_truong = "SOLVIVAN" Then
                                objLopTinChi.Ten_lop_hp = GetValueFromMon(ID_mon, "Ky_hieu") & "_"
                            Else
                                objLopTinChi.Ten_lop_hp = GetValueFromMon(ID_mon, "Ky_hieu") & "_" & Ten_lop
                            End If

                            ' Counts cached sections whose name, split at spaces, contains this
                            ' prefix as a whole word, then appends that count plus one. With
                            ' "ABC_K1 1" and "ABC_K1 2" cached, the new name is "ABC_K1 3". In the
                            ' concatenation, + binds tighter than &, so the number is added before
                            ' it is joined.
                            Dim count As Integer = 0
                            For index = 0 To dtLopTinChi.Rows.Count - 1
                                If dtLopTinChi.Rows(index)("Ten_lop_hp").ToString.Split(" ").Contains(objLopTinChi.Ten_lop_hp) Then
                                    count += 1
                                End If
                            Next
                            objLopTinChi.Ten_lop_hp &= " " & count + 1
                            objLopTinChi.Nhom_nganh = ""
                            objLopTinChi.Nhom_chuyen_nganh = ""

                            objLopTinChi.Tu_tuan = GetTu_tuan(ID_mon, ID_lop, dtAll, _khTuan)
                            objLopTinChi.Den_tuan = GetDen_tuan(ID_mon, ID_lop, dtAll, _khTuan)

                            objLopTinChi.Tu_nam = GetTu_nam(ID_mon, ID_lop, dtAll, _khTuan)
                            objLopTinChi.Den_nam = GetDen_nam(ID_mon, ID_lop, dtAll, _khTuan)

                            ' Theory sections take the current moment as both start and end dates.
                            ' The practice loop below computes them from its years and weeks.
                            objLopTinChi.Tu_ngay = Date.Now
                            objLopTinChi.Den_ngay = Date.Now

                            objLopTinChi.ID_dts = ID_dts.ToString
                            ' For a merged group the section keeps the whole comma list as its
                            ' scope. Under PELLEFEN it takes the group name instead, without a
                            ' number suffix.
                            If ID_lops.Trim <> "" Then
                                objLopTinChi.ID_lops = ID_lops.ToString
                                If gMa_truong = "PELLEFEN" Then
                                    If Ten_lop_ghep.Trim <> "" Then
                                        objLopTinChi.Ten_lop_hp = Ten_lop_ghep
                                    End If
                                End If
                            Else
                                objLopTinChi.ID_lops = ID_lop.ToString
                            End If
                            objLopTinChi.ID_cb = ID_CB.ToString
                            objLopTinChi.ID_phong = ID_phong

                            ' The insert returns the new ID_lop_tc. The section is recorded as the
                            ' current theory section for linking and queued for normalization.
                            Dim lopHoc = objMon_TC.ThemMoi_ESSLopTinChi(objLopTinChi)
                            objLopTinChi.ID_lop_tc = lopHoc

                            ID_lop_lt = lopHoc
                            lstNewClass.Add(lopHoc)
                            ImportLopTinChi(objLopTinChi, dtLopTinChi)

                        Next

                        ' Practice sections are built the same way as theory sections. The
                        ' inserted object still carries ID_lop_lt 0, so the practice flag and the
                        ' link to the theory section are written by the UPDATE after the insert.
                        For k As Integer = dtThucHanh.Length To So_top - 1
                            Dim objLopTinChi As New ESSLopTinChi

                            objLopTinChi.Tu_tuan = GetTu_tuan(ID_mon, ID_lop, dtAll, _khTuan)
                            objLopTinChi.Den_tuan = GetDen_tuan(ID_mon, ID_lop, dtAll, _khTuan)
                            objLopTinChi.Tu_nam = GetTu_nam(ID_mon, ID_lop, dtAll, _khTuan)
                            objLopTinChi.Den_nam = GetDen_nam(ID_mon, ID_lop, dtAll, _khTuan)

                            objLopTinChi.ID_mon_tc = ID_mon_tc
                            objLopTinChi.ID_mon = ID_mon
                            objLopTinChi.ID_lop_lt = 0

                            Dim dvLopTinChi As DataView = dtLopTinChi.DefaultView
                            dvLopTinChi.RowFilter = "ID_mon_tc=" & ID_mon_tc
                            dvLopTinChi.Sort = "STT_lop"
                            Dim STT_lop As Integer = 1
                            If dvLopTinChi.Count > 0 Then
                                STT_lop = dvLopTinChi(dvLopTinChi.Count - 1)("STT_lop") + 1
                            End If
                            objLopTinChi.STT_lop = STT_lop

                            Dim dr() = dtDuBao.Select("ID_mon='" & ID_mon & "'")
                            If dr.Length > 0 Then
                                Dim sum_student_hocLai As Integer = 0
                                sum_student_hocLai = CType(IIf(IsNumeric(dr(0)("Tong_so_hoc_lai")), dr(0)("Tong_so_hoc_lai"), 0), Integer)
                                Dim sum_student_hocCai_thien As Integer = CType(IIf(IsNumeric(dr(0)("Tong_so_hoc_ct")), dr(0)("Tong_so_hoc_ct"), 0), Integer)
                                Dim sum_student_HocMoi As Integer = sum_student_hocLai + sum_student_hocCai_thien
                                Dim sum_class_CoThe_mo As Integer = CType(IIf(IsNumeric(dr(0)("So_lop_dukien_mo")), dr(0)("So_lop_dukien_mo"), 0), Integer)
                                'tạo lớp mới nếu là năm nhất
                                If (sum_student_HocMoi > 0 And sum_class_CoThe_mo > 0) Then
                                    objLopTinChi.So_sv_min = sum_student_HocMoi / sum_class_CoThe_mo
                                    objLopTinChi.So_sv_max = (sum_student_HocMoi / sum_class_CoThe_mo) + 5

                                Else
                                    objLopTinChi.So_sv_min = GetSoLuongByID_lop(ID_lop)
                                    objLopTinChi.So_sv_max = GetSoLuongByID_lop(ID_lop) + 5
                                End If

                            Else
                                objLopTinChi.So_sv_min = GetSoLuongByID_lop(ID_lop)
                                objLopTinChi.So_sv_max = GetSoLuongByID_lop(ID_lop) + 5
                            End If

                            objLopTinChi.Ca_hoc = -1
                            objLopTinChi.So_tiet_tuan = GetFirstSoTietTuan(ID_mon, ID_lop, dtAll, _khTuan)
                            If gMa_truong = "PELLEFEN" Then
                                objLopTinChi.Ten_lop_hp = GetValueFromMon(ID_mon, "Ky_hieu") & "_" & Ten_lop
                            ElseIf gMa_truong = "SOLVIVAN" Then
                                objLopTinChi.Ten_lop_hp = GetValueFromMon(ID_mon, "Ky_hieu") & "_"
                            Else
                                objLopTinChi.Ten_lop_hp = GetValueFromMon(ID_mon, "Ky_hieu") & "_" & Ten_lop
                            End If

                            Dim count As Integer = 0
                            For index = 0 To dtLopTinChi.Rows.Count - 1
                                If dtLopTinChi.Rows(index)("Ten_lop_hp").ToString.Split(" ").Contains(objLopTinChi.Ten_lop_hp) Then
                                    count += 1
                                End If
                            Next
                            objLopTinChi.Ten_lop_hp &= " " & count + 1
                            objLopTinChi.Nhom_nganh = ""
                            objLopTinChi.Nhom_chuyen_nganh = ""
                            objLopTinChi.Tu_tuan = GetTu_tuan(ID_mon, ID_lop, dtAll, _khTuan)
                            objLopTinChi.Den_tuan = GetDen_tuan(ID_mon, ID_lop, dtAll, _khTuan)
                            objLopTinChi.Tu_nam = GetTu_nam(ID_mon, ID_lop, dtAll, _khTuan)
                            objLopTinChi.Den_nam = GetDen_nam(ID_mon, ID_lop, dtAll, _khTuan)
                            objLopTinChi.Tu_ngay = GetTuNgay(objLopTinChi.Tu_nam, objLopTinChi.Tu_tuan, _khTuan)
                            objLopTinChi.Den_ngay = GetDenNgay(objLopTinChi.Den_nam, objLopTinChi.Den_tuan, _khTuan)
                            objLopTinChi.ID_dts = ID_dts.ToString
                            If ID_lops.Trim <> "" Then
                                objLopTinChi.ID_lops = ID_lops.ToString
                                If gMa_truong = "PELLEFEN" Then
                                    If Ten_lop_ghep.Trim <> "" Then
                                        objLopTinChi.Ten_lop_hp = Ten_lop_ghep
                                    End If
                                End If
                            Else
                                objLopTinChi.ID_lops = ID_lop.ToString
                            End If
                            objLopTinChi.ID_cb = ID_CB.ToString
                            objLopTinChi.ID_phong = ID_phong

                            Dim lopHoc = objMon_TC.ThemMoi_ESSLopTinChi(objLopTinChi)
                            objLopTinChi.ID_lop_tc = lopHoc
                            ' Setting the link on the object after the insert makes the copy
                            ' passed to ImportLopTinChi carry the theory section id as well.
                            objLopTinChi.ID_lop_lt = ID_lop_lt
                            lstNewClass.Add(lopHoc)
                            ESSConnect.Connect.Execute("UPDATE PLAN_LopTinChi_TC SET isThuc_hanh = 1, ID_lop_lt = " & ID_lop_lt & " WHERE ID_lop_tc = " & lopHoc)
                            ImportLopTinChi(objLopTinChi, dtLopTinChi)

                        Next



                    Else
                        ' Enough sections already exist, so none are created. The first matching
                        ' section gets fresh week and year values.
                        Dim objLopTinChi As New ESSLopTinChi
                        objLopTinChi.ID_lop_tc = dtLopTinChiNew(0)("ID_lop_tc")

                        objLopTinChi.Tu_tuan = GetTu_tuan(ID_mon, ID_lop, dtAll, _khTuan)
                        objLopTinChi.Den_tuan = GetDen_tuan(ID_mon, ID_lop, dtAll, _khTuan)
                        objLopTinChi.Tu_nam = GetTu_nam(ID_mon, ID_lop, dtAll, _khTuan)
                        objLopTinChi.Den_nam = GetDen_nam(ID_mon, ID_lop, dtAll, _khTuan)
                        ' Dates and scope are recomputed and saved only when both weeks are
                        ' non-zero with the same sign. Otherwise the existing section is left
                        ' unchanged in the database.
                        If objLopTinChi.Tu_tuan * objLopTinChi.Den_tuan > 0 Then
                            objLopTinChi.Tu_ngay = GetTuNgay(objLopTinChi.Tu_nam, objLopTinChi.Tu_tuan, _khTuan)
                            objLopTinChi.Den_ngay = GetDenNgay(objLopTinChi.Den_nam, objLopTinChi.Den_tuan, _khTuan)
                            ' The existing section's own target list and class scope are reused,
                            ' so only its time range changes.
                            objLopTinChi.ID_dts = dtLopTinChiNew(0)("ID_dts").ToString
                            objLopTinChi.ID_lops = dtLopTinChiNew(0)("ID_lops").ToString
                            Dim result_cn = objMon_TC.CapNhat_ESSLopTinChi_PhamVi_VALLALIN(objLopTinChi, objLopTinChi.ID_lop_tc)

                        End If
                    End If

                Next
            Next

            ' Only sections created in this run are normalized and rescoped. Sections refreshed in
            ' the branch above are not in lstNewClass.
            Dim objKeHoachTuan As New ThoiKhoaBieu_OISP(Ky_dang_ky, Tu_tuan, Den_tuan, 0, True)
            For Each ID_lop_tc In lstNewClass
                SplashScreenManager.Default.SetWaitFormDescription("Chuẩn hóa lại sự kiện: " & ID_lop_tc)
                objKeHoachTuan.ChuanHoaMonTinChi(ID_lop_tc)
                objKeHoachTuan.CapNhatPhamViDangKy(ID_lop_tc, Nothing)
            Next
            MessageBox.Show("Tạo tự động hoàn thành.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' Reloads the term's section summary into dtLop_tin_chi, the table the normalize
            ' handler below walks.
            Dim params(0) As SqlClient.SqlParameter
            params(0) = New SqlClient.SqlParameter("@Ky_dang_ky", Ky_dang_ky)
            dtLop_tin_chi = ESSConnect.Connect.SelectTableSP("PLAN_LopTinChi_Load_TongHop_ByKy", params)
        Catch ex As Exception
            ' Any failure part-way leaves the sections already inserted in place and shows only
            ' the message. Finally closes the wait form on every path.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    ''' <summary>
    ''' Runs ChuanHoaMonTinChi_New over every section in dtLop_tin_chi, which the create handler
    ''' reloads when it finishes.
    ''' </summary>
    Private Sub btnChuanHoaMonTinChi_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnChuanHoaMonTinChi.ItemClick
        Try
            ' Access is limited to a fixed list of lower-case user names, and the current user
            ' name is lower-cased before the check.
            Dim ListUser = "quaverex,admin,admindnu".Split(",")
            If ListUser.Contains(gobjUser.UserName.ToLower) Then
                ' With no term selected, nothing happens and no message is shown.
                If Ky_dang_ky > 0 Then
                    Dim objKeHoachTuan As New ThoiKhoaBieu_OISP(Ky_dang_ky, Tu_tuan, Den_tuan, 0, True)
                    Dim ID_lop_tc
                    SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                    ' Progress here is one-based, unlike the create handler, so 10 sections show 1
                    ' / 10 through 10 / 10.
                    For i As Integer = 0 To dtLop_tin_chi.Rows.Count - 1
                        SplashScreenManager.Default.SetWaitFormDescription("Chuẩn hóa: " & i + 1 & " / " & dtLop_tin_chi.Rows.Count)
                        ID_lop_tc = dtLop_tin_chi.Rows(i)("ID_lop_tc")
                        objKeHoachTuan.ChuanHoaMonTinChi_New(ID_lop_tc)
                    Next
                End If

            Else
                Thongbao("Chức năng này chỉ dùng cho quản trị", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
        Finally
            ' An exception stops the loop at the current section without a message. The wait form
            ' is still closed here.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
End Class
