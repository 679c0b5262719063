' Imports a timetable from a file into credit classes for the current registration term
' (_Ky_dang_ky). The import button's handler reads each row, finds the subject, registers it for
' the term, and then either creates the credit class (with its week range, student classes and
' registration scope) or reuses a matching one. It then writes one schedule event per day-slot and
' week range. Week numbers in the file count from TuanDau, starting in NgayDau's week. getTuNgay
' and getDenNgay turn them into dates, which are then matched against the term week table mdtTuan
' to get term week numbers. GetNhip separately groups one class's planned weeks into runs of
' consecutive weeks.
Imports DevExpress.XtraGrid.Views.Grid
Imports ESS.Bussines
Imports ESS.DataAccess
Imports ESS.Objects
Imports ESS.Utility
Imports ESSConnect
Imports TorvoLor.rptChuongTrinhDaoTao
Partial Public Class lorlaVia_ThemLopTinChiVALLALIN
    Inherits Form

    ''' <summary>
    ''' Runs only when the import dialog sets a truthy Tag, then processes the imported rows in
    ''' order and shows one success message at the end. Any exception stops the loop at that row and
    ''' is shown as a message instead.
    ''' </summary>
    Private Sub btnImportTkbBELTAREX_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnImportTkbBELTAREX.ItemClick
        Try
            Dim importFrm As frmImport = New frmImport()
            importFrm.StartPosition = FormStartPosition.CenterScreen
            importFrm.ShowDialog()
            If importFrm.Tag Then
                Dim dtImport As DataTable = importFrm.dt
                ' Lookup tables are read once before the loop, so rows, rooms, teachers or classes
                ' added during this import are not seen by later lookups in the same run.
                Dim dtPhong = Connect.SelectTable("SELECT ID_phong, So_phong FROM dbo.dmPhongHoc", False, 5 * 60)
                Dim dtKhoa = Connect.SelectTable("SELECT ID_khoa, Ma_khoa FROM dbo.dmKhoa", False, 5 * 60)
                Dim dtLop = Connect.SelectTable("SELECT ID_lop, ID_he, ID_chuyen_nganh, Ten_lop FROM dbo.STU_Lop", False, 5 * 60)
                Dim dtGV = Connect.SelectTable("SELECT ID_cb, Ma_cb FROM dbo.PLAN_GiaoVien", False, 5 * 60)
                Dim dtMon = Connect.SelectTable("SELECT ID_mon, Ky_hieu, Ten_mon, So_hoc_trinh, Ly_thuyet, Thuc_hanh FROM dbo.dmMonHoc", False, 5 * 60)
                Dim dtMonTC = Connect.SelectTable("SELECT ID_mon_tc, ID_mon, So_tin_chi, Ly_thuyet, Thuc_hanh, ID_co_so_dao_tao FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky = " & _Ky_dang_ky, False, 5 * 60)
                ' Only non-cancelled classes of this term with ID_lop_lt = 0 can be matched and
                ' reused below.
                Dim dtLopTC = Connect.SelectTable("SELECT a.ID_lop_tc, a.STT_lop, a.Ten_lop_hp, b.ID_mon, b.ID_mon_tc, b.So_tin_chi " &
                                                  "FROM PLAN_LopTinChi_TC a " &
                                                  "JOIN PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc WHERE Huy_lop = 0 AND b.Ky_dang_ky = " & _Ky_dang_ky & " AND a.ID_lop_lt = 0",
                                                  False, 5 * 60)
                Dim monBUS As New MonTinChi_Bussines
                Dim monDA As New MonTinChi_DataAccess
                Dim suKienOISPBUS As New SuKien_TinChi_OISP
                For i As Integer = 0 To dtImport.Rows.Count - 1
                    Dim rowImport As DataRow = dtImport.Rows(i)
                    Dim NgayDau As Date = rowImport("NgayDau").ToString
                    Dim TuanDau As Integer = rowImport("TuanDau")
                    Dim MaHP As String = rowImport("MaHP")
                    ' Single quotes are doubled because the code is placed inside a
                    ' DataTable.Select literal; a row whose code matches no subject is skipped
                    ' without any message.
                    Dim dr_HP As DataRow() = dtMon.Select("Ky_hieu = '" & MaHP.Replace("'", "''") & "'")
                    If dr_HP.Length = 0 Then
                        Continue For
                    End If
                    Dim ID_mon_tc As Integer = 0
                    Dim ID_mon As Integer = dr_HP(0)("ID_mon")
                    ' The subject's So_hoc_trinh is used as the credit count, both for the new
                    ' term subject and for matching existing classes below.
                    Dim So_tin_chi As Double = dr_HP(0)("So_hoc_trinh")
                    Dim dr_MonTC As DataRow() = dtMonTC.Select("ID_mon = '" & ID_mon & "' AND So_tin_chi = '" & So_tin_chi & "'")
                    Dim mon As New ESSMonTinChi
                    Dim isAddNew As Boolean = False
                    mon.Ky_dang_ky = _Ky_dang_ky
                    mon.Ky_hieu_lop_tc = rowImport("MalopHP")
                    mon.So_tien = 0
                    mon.ID_mon = ID_mon
                    mon.So_hoc_trinh = So_tin_chi
                    mon.He_so = 1
                    mon.Ly_thuyet = dr_HP(0)("Ly_thuyet")
                    mon.Thuc_hanh = dr_HP(0)("Thuc_hanh")
                    mon.ID_co_so = 0

                    ' The ID returned here becomes the class's ID_mon_tc and the key of the
                    ' registration scope row, so it must be obtained before either is written.
                    ID_mon_tc = monBUS.ThemMoi_ESSMonTinChi_CoSo(mon)
                    ImportMonTc(mon, dtMonTC)

                    ' A class is reused only if subject, credits, class name and group all match;
                    ' an empty NhomTKB is compared as "0", and STT_lop is converted to text so
                    ' that "1" matches 1.
                    Dim dr_LopTC As DataRow() = dtLopTC.Select("ID_mon = '" & ID_mon & "' AND So_tin_chi = '" & So_tin_chi & "' AND Ten_lop_hp = '" & rowImport("TenLopHP").ToString.Replace("'", "''") & "' AND Convert(STT_lop, 'System.String') = '" & IIf(String.IsNullOrEmpty(rowImport("NhomTKB").ToString), 0, rowImport("NhomTKB").ToString) & "'")
                    Dim ID_lop_tc As Integer = 0
                    Dim lopTinChi As New ESSLopTinChi
                    If dr_LopTC.Length = 0 Then
                        Dim tu_tuan As Integer
                        Dim den_tuan As Integer
                        Dim tu_ngay As Date
                        Dim den_ngay As Date
                        ' TuanHoc is a list of week numbers or ranges separated by commas or
                        ' semicolons; the first entry seeds the bounds and later entries widen
                        ' them. For example, "3-5;8;1-2" gives tu_tuan = 1 and den_tuan = 8.
                        If Not String.IsNullOrEmpty(rowImport("TuanHoc").ToString) Then
                            rowImport("TuanHoc") = rowImport("TuanHoc").ToString.Replace("'", "")
                            rowImport("TuanHoc") = rowImport("TuanHoc").ToString.Replace(",", ";")
                            Dim Series = rowImport("TuanHoc").ToString.Split(";")
                            For series_index = 0 To Series.Count - 1
                                If (Series(series_index).Contains("-")) Then
                                    If series_index = 0 Then
                                        tu_tuan = Series(series_index).Split("-")(0)
                                        den_tuan = Series(series_index).Split("-")(1)
                                    End If
                                    If CInt(Series(series_index).Split("-")(0)) < tu_tuan Then tu_tuan = Series(series_index).Split("-")(0)
                                    If CInt(Series(series_index).Split("-")(1)) > den_tuan Then den_tuan = Series(series_index).Split("-")(1)
                                Else
                                    If series_index = 0 Then
                                        tu_tuan = Series(series_index).Split("-")(0)
                                        den_tuan = Series(series_index).Split("-")(0)
                                    End If
                                    If CInt(Series(series_index).Split("-")(0)) < tu_tuan Then tu_tuan = Series(series_index).Split("-")(0)
                                    If CInt(Series(series_index).Split("-")(0)) > den_tuan Then den_tuan = Series(series_index).Split("-")(0)
                                End If
                            Next
                            ' The file's week numbers are turned into dates and then into term
                            ' week numbers; if no row of mdtTuan contains a date, the week number
                            ' parsed from the file is kept.
                            tu_ngay = getTuNgay(NgayDau, TuanDau, tu_tuan)
                            den_ngay = getDenNgay(NgayDau, TuanDau, den_tuan)

                            For Each t As DataRow In mdtTuan.Rows
                                If CDate(t("Tu_ngay").ToString) <= tu_ngay And tu_ngay <= CDate(t("Den_ngay").ToString) Then
                                    tu_tuan = t("Tuan_thu")
                                End If

                                If CDate(t("Tu_ngay").ToString) <= den_ngay And den_ngay <= CDate(t("Den_ngay").ToString) Then
                                    den_tuan = t("Tuan_thu")
                                End If
                            Next

                        Else
                            ' With no week list, the class spans the whole term from mdtTuan.
                            tu_tuan = getMinFilter(mdtTuan, "Tuan_thu")
                            den_tuan = getMaxFilter(mdtTuan, "Tuan_thu")
                            tu_ngay = getMinFilter(mdtTuan, "Tu_ngay")
                            den_ngay = getMaxFilter(mdtTuan, "Tu_ngay")
                        End If
                        Dim ID_lops = "0"
                        Dim ID_he = 0
                        Dim ID_chuyen_nganh = 0
                        Dim Khoa = 0
                        Dim Khoa_hoc = 0
                        ' Student class names are comma-separated; only names matching exactly one
                        ' class count, and repeated IDs are added once.
                        If Not String.IsNullOrEmpty(rowImport("Ten_lops").ToString) Then
                            Dim dsLop As New List(Of Integer)
                            Dim dsHe As New List(Of Integer)
                            Dim dsChuyenNganh As New List(Of Integer)
                            Dim lops = rowImport("Ten_lops").ToString.Split(",")
                            For j = 0 To lops.Length - 1
                                Dim dr_Lop As DataRow() = dtLop.Select("Ten_lop = '" & lops(j).Replace("'", "''") & "'")
                                If dr_Lop.Length = 1 Then
                                    If Not dsLop.Contains(dr_Lop(0)("ID_lop")) Then dsLop.Add(dr_Lop(0)("ID_lop"))
                                    If Not dsHe.Contains(dr_Lop(0)("ID_he")) Then dsHe.Add(dr_Lop(0)("ID_he"))
                                    If Not dsChuyenNganh.Contains(dr_Lop(0)("ID_chuyen_nganh")) Then dsChuyenNganh.Add(dr_Lop(0)("ID_chuyen_nganh"))
                                End If
                            Next
                            ' ID_lops stays "0" when no name matched, and ID_he and
                            ' ID_chuyen_nganh stay 0 unless every matched class shares one value.
                            If dsLop.Count > 0 Then ID_lops = String.Join(",", dsLop)
                            If dsHe.Count = 1 Then ID_he = dsHe(0)
                            If dsChuyenNganh.Count = 1 Then ID_chuyen_nganh = dsChuyenNganh(0)
                        End If
                        ' The faculty is set only when its code matches exactly one row; otherwise
                        ' Khoa stays 0 in the scope row.
                        If Not String.IsNullOrEmpty(rowImport("Khoa").ToString) Then
                            Dim dr_Khoa = dtKhoa.Select("Ma_khoa = '" & rowImport("Khoa").ToString.Replace("'", "''") & "'")
                            If dr_Khoa.Length = 1 Then
                                Khoa = dr_Khoa(0)("ID_khoa")
                            End If
                        End If
                        If Not String.IsNullOrEmpty(rowImport("KhoaHoc").ToString) Then
                            Khoa_hoc = rowImport("KhoaHoc").ToString
                        End If
                        lopTinChi.Tu_tuan = tu_tuan
                        lopTinChi.Den_tuan = den_tuan
                        ' If no week list was given, the dates are the earliest and latest week
                        ' start dates of the term.
                        Try
                            lopTinChi.Tu_ngay = tu_ngay
                            lopTinChi.Den_ngay = den_ngay
                        Catch ex As Exception
                            lopTinChi.Tu_ngay = getMinFilter(mdtTuan, "Tu_ngay")
                            lopTinChi.Den_ngay = getMaxFilter(mdtTuan, "Tu_ngay")
                        End Try
                        lopTinChi.ID_mon_tc = ID_mon_tc
                        lopTinChi.ID_lop_lt = 0
                        ' A non-numeric group leaves STT_lop unset, although the class lookup
                        ' above compares against the raw NhomTKB text.
                        If Not String.IsNullOrEmpty(rowImport("NhomTKB").ToString) Then
                            If IsNumeric(rowImport("NhomTKB").ToString) Then
                                lopTinChi.STT_lop = IIf(String.IsNullOrEmpty(rowImport("NhomTKB").ToString), 0, rowImport("NhomTKB").ToString)
                            End If
                        End If
                        ' Capacity is the file's SL as the minimum and SL + 5 as the maximum, for
                        ' example 40 gives 40 to 45.
                        lopTinChi.So_sv_min = rowImport("SL")
                        lopTinChi.So_sv_max = rowImport("SL") + 5
                        lopTinChi.Ca_hoc = -1
                        lopTinChi.So_tiet_tuan = 5
                        lopTinChi.Ten_lop_hp = rowImport("TenLopHP")
                        lopTinChi.Nhom_nganh = ""
                        lopTinChi.Nhom_chuyen_nganh = ""
                        lopTinChi.ID_dts = String.Empty
                        lopTinChi.ID_lops = ID_lops
                        lopTinChi.ID_cb = 0
                        lopTinChi.ID_phong = 0
                        lopTinChi.isThuc_hanh = False
                        ' The insert returns the new class ID, which is stored on the object
                        ' before ImportLopTc is called and is then used for the events.
                        lopTinChi.ID_lop_tc = monDA.ThemMoi_ESSLopTinChiThucHanh(lopTinChi)
                        ImportLopTc(lopTinChi, dtLopTC)
                        ID_lop_tc = lopTinChi.ID_lop_tc
                        'Add pham vi dang ky
                        Try
                            ' IF NOT EXISTS keeps a re-import from adding the same scope twice.
                            ' ID_nganh is always 0 here, and a failed insert stops the import and
                            ' is reported.
                            Connect.Execute($"IF NOT EXISTS(SELECT * FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc = {ID_mon_tc} AND ID_he = {ID_he} AND ID_khoa = {Khoa} AND Khoa_hoc = {Khoa_hoc} AND ID_nganh = {0} AND ID_chuyen_nganh = {ID_chuyen_nganh}) 
BEGIN 
    INSERT INTO PLAN_PhamViDangKy_TC(ID_mon_tc, ID_he,ID_khoa,Khoa_hoc,ID_nganh,ID_chuyen_nganh) VALUES ({ID_mon_tc},{ID_he},{Khoa},{Khoa_hoc},{0},{ID_chuyen_nganh}) 
END")
                        Catch ex As Exception
                            Throw
                        End Try
                    Else
                        ' An existing class keeps its settings; only its ID is used, and events
                        ' are still added for it below.
                        ID_lop_tc = dr_LopTC(0)("ID_lop_tc")
                    End If
                    ' Events are written only when the row has a week list, whether the class is
                    ' new or reused.
                    If Not String.IsNullOrEmpty(rowImport("TuanHoc").ToString) Then
                        Dim dsSuKien As New List(Of _Sk_BELTAREX)
                        If Not String.IsNullOrEmpty(rowImport("TKB").ToString) Then
                            ' TKB holds one entry per weekday separated by semicolons, and the
                            ' position of an entry becomes Thu. Each entry is "from-to,room", with
                            ' periods converted to zero-based.
                            Dim Thus() = rowImport("TKB").ToString.Split(";")
                            For j = 0 To Thus.Length - 1
                                If Not String.IsNullOrEmpty(Thus(j)) Then
                                    Try
                                        Dim sk As New _Sk_BELTAREX
                                        Dim arr() = Thus(j).Split(",")
                                        ' For example, the entry "2-4,A101" at position 3 gives
                                        ' Thu 3, TuTiet 1, DenTiet 3 and room A101; an entry that
                                        ' fails to parse is skipped silently.
                                        sk.Thu = j
                                        sk.TuTiet = arr(0).Split("-")(0) - 1
                                        sk.DenTiet = arr(0).Split("-")(1) - 1
                                        sk.SoPhong = arr(1)
                                        If Not dsSuKien.Contains(sk) Then dsSuKien.Add(sk)
                                    Catch ex As Exception

                                    End Try
                                End If
                            Next
                        End If
                        ' The week list is normalised the same way as above, but each entry here
                        ' becomes its own date range instead of being merged.
                        Dim Series = rowImport("TuanHoc").ToString.Replace("'", "").Replace(",", ";").Split(";")
                        For series_index = 0 To Series.Count - 1
                            ' One event is inserted for each week entry and each day slot, so two
                            ' ranges and three slots give six events.
                            For Each item As _Sk_BELTAREX In dsSuKien
                                Dim su_kien As New ESS.Bussines.Su_kienModel
                                su_kien.ID_lop_tc = ID_lop_tc
                                su_kien.ID_phong_th = 0
                                su_kien.isXep = False
                                su_kien.So_phong = String.Empty
                                su_kien.So_phong_th = String.Empty
                                ' Both ends are inclusive: periods 1 to 3 give 3 periods.
                                su_kien.So_tiet = item.DenTiet - item.TuTiet + 1
                                su_kien.Thu = item.Thu
                                su_kien.Tiet = item.TuTiet
                                ' Room and teacher are set only on a single exact match; otherwise
                                ' those fields are left as the model sets them.
                                If item.SoPhong <> "" Then
                                    Dim dr_Phong As DataRow() = dtPhong.Select("So_phong = '" & item.SoPhong.ToString.Replace("'", "''") & "'")
                                    If dr_Phong.Length = 1 Then
                                        su_kien.ID_phong = dr_Phong(0)("ID_phong")
                                    End If
                                End If
                                If Not String.IsNullOrEmpty(rowImport("MaGV").ToString) Then
                                    Dim dr_GV = dtGV.Select("Ma_cb = '" & rowImport("MaGV").ToString.Replace("'", "''") & "'")
                                    If dr_GV.Length = 1 Then
                                        su_kien.ID_cb = dr_GV(0)("ID_cb")
                                    End If
                                End If
                                'Nếu có - thì Tu-Den
                                If Series(series_index).Contains("-") Then
                                    ' A range "a-b" spans from the Monday of week a to the Sunday
                                    ' of week b, and a single week n spans the Monday to the
                                    ' Sunday of week n.
                                    su_kien.Tu_ngay = getTuNgay(NgayDau, TuanDau, Series(series_index).Split("-")(0))
                                    su_kien.Den_ngay = getDenNgay(NgayDau, TuanDau, Series(series_index).Split("-")(1))
                                Else
                                    su_kien.Tu_ngay = getTuNgay(NgayDau, TuanDau, Series(series_index).Split("-")(0))
                                    su_kien.Den_ngay = getDenNgay(NgayDau, TuanDau, Series(series_index).Split("-")(0))
                                End If

                                ' Finds the term week and year containing each end date; if
                                ' several weeks contain a date, the last one in table order wins.
                                For Each t As DataRow In mdtTuan.Rows
                                    If CDate(t("Tu_ngay").ToString) <= su_kien.Tu_ngay And su_kien.Tu_ngay <= CDate(t("Den_ngay").ToString) Then
                                        su_kien.Tu_tuan = t("Tuan_thu")
                                        su_kien.Tu_nam = t("Nam")
                                    End If

                                    If CDate(t("Tu_ngay").ToString) <= su_kien.Den_ngay And su_kien.Den_ngay <= CDate(t("Den_ngay").ToString) Then
                                        su_kien.Den_tuan = t("Tuan_thu")
                                        su_kien.Den_nam = t("Nam")
                                    End If
                                Next
                                ' A start date outside every term week falls back to week 1 of
                                ' that date's calendar year.
                                If su_kien.Tu_tuan = 0 Then
                                    su_kien.Tu_tuan = 1
                                    su_kien.Tu_nam = su_kien.Tu_ngay.Year
                                End If
                                ' The ID returned by the insert is stored on the model.
                                su_kien.ID = suKienOISPBUS.InsertVALLALIN(su_kien)
                            Next
                        Next
                    End If
                Next

                Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' The exception text is shown with the information icon, the same as the success
            ' message.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Moves from the Monday of NgayDau's week by whole weeks; for example, TuanDau 2 and TuanThu 5
    ''' add 21 days, while TuanThu 1 subtracts 7.
    ''' </summary>
    Private Function getTuNgay(NgayDau As Date, TuanDau As Integer, TuanThu As Integer) As Date
        'Tìm ngày đầu tuần (thứ 2)
        Dim output As Date = MondayOfWeek(NgayDau)
        'Tăng thêm tuần, mỗi tuần 7 ngày
        output = output.AddDays((TuanThu - TuanDau) * 7)
        Return output
    End Function

    ''' <summary>
    ''' Same week arithmetic as getTuNgay, but anchored on the Sunday of NgayDau's week, so it gives
    ''' the last day of week TuanThu.
    ''' </summary>
    Private Function getDenNgay(NgayDau As Date, TuanDau As Integer, TuanThu As Integer) As Date
        'Tìm ngày cuối tuần (chủ nhật)
        Dim output As Date = SundayOfWeek(NgayDau)
        'Tăng thêm tuần, mỗi tuần 7 ngày
        output = output.AddDays((TuanThu - TuanDau) * 7)
        Return output
    End Function

    ''' <summary>
    ''' Counts, in table order, the week rows that start on or after Tu_ngay and returns the
    ''' So_tuan-th of them. So_tuan 1 gives the first such row, while 0, a negative value or too few
    ''' rows give Nothing.
    ''' </summary>
    Private Function getDen_tuan(Tu_ngay As Date, So_tuan As Integer) As DataRow
        Dim i = 0
        For Each t As DataRow In mdtTuan.Rows
            If CDate(t("Tu_ngay").ToString) >= Tu_ngay Then
                If i <= So_tuan Then
                    i += 1
                    If i = So_tuan Then
                        Return t
                    End If
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns one row per run of consecutive weeks for the class, numbered from 1 in TT, with
    ''' start and end week, date, year and length. All columns are untyped, so their values are
    ''' stored as text.
    ''' </summary>
    Private Function GetNhip(dtKeHoachLop As DataTable, ID_lop As Integer) As DataTable
        ' The filter and sort are set on the table's shared DefaultView, so they stay on the
        ' caller's table after this returns.
        Dim dv = dtKeHoachLop.DefaultView
        dv.RowFilter = "ID_lop=" & ID_lop
        dv.Sort = "Tuan_thu"
        Dim dtCurrent = dv.ToTable
        Dim min = 0
        Dim max = 0
        Dim dtNhip As New DataTable
        dtNhip.Columns.Add("TT")
        dtNhip.Columns.Add("Tu_tuan")
        dtNhip.Columns.Add("Den_tuan")
        dtNhip.Columns.Add("Tu_ngay")
        dtNhip.Columns.Add("Den_ngay")
        dtNhip.Columns.Add("Tu_nam")
        dtNhip.Columns.Add("Den_nam")
        dtNhip.Columns.Add("So_tuan")
        If dtCurrent.Rows.Count > 0 Then
            min = dtCurrent.Rows(0)("Tuan_thu")
            max = dtCurrent.Rows(dtCurrent.Rows.Count - 1)("Tuan_thu")
        End If
        Dim tu_tuan = 0
        Dim tu_ngay = Date.MinValue
        Dim tu_nam = 0
        ' tu_tuan = 0 means no run is open; the first row of each run records its start week, date
        ' and year.
        For j = 0 To dtCurrent.Rows.Count - 1
            Dim Tuan_thu As Integer = dtCurrent.Rows(j)("Tuan_thu")
            If tu_tuan = 0 Then
                tu_tuan = Tuan_thu
                tu_ngay = dtCurrent.Rows(j)("Tu_ngay")
                tu_nam = dtCurrent.Rows(j)("Nam")
            End If
            ' A run closes at the last row or when the next week is not exactly one higher. For
            ' example, weeks 1, 2, 3, 6, 7 give 1 to 3 and 6 to 7, and a repeated week also ends a
            ' run.
            If j = dtCurrent.Rows.Count - 1 Or (dtCurrent.Rows.Count - 1 >= j + 1 AndAlso Not Tuan_thu + 1 = dtCurrent.Rows(j + 1)("Tuan_thu")) Then
                Dim drNhip = dtNhip.NewRow
                drNhip("TT") = dtNhip.Rows.Count + 1
                drNhip("Tu_tuan") = tu_tuan
                drNhip("Den_tuan") = Tuan_thu
                drNhip("Tu_ngay") = tu_ngay
                drNhip("Den_ngay") = dtCurrent.Rows(j)("Den_ngay")
                drNhip("Tu_nam") = tu_nam
                drNhip("Den_nam") = dtCurrent.Rows(j)("Nam")
                ' Length counts both ends, so weeks 6 to 7 give 2.
                drNhip("So_tuan") = CInt(drNhip("Den_tuan").ToString) - CInt(drNhip("Tu_tuan").ToString) + 1
                dtNhip.Rows.Add(drNhip)
                tu_tuan = 0
            End If
        Next
        Return dtNhip
    End Function

End Class
