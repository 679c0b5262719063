' Builds the forecast tables used to decide which credit classes to open, by assembling SQL text
' from the shared fragments Best, Base and Counts and running it with the parameter arrays that Ps
' builds. Core runs the count query twice: once joining subjects through the class's programme,
' and once through the student's second programme. It then merges both runs with the subject
' details into one row per programme subject, or per subject and intake. The public methods either
' add derived columns (so_sv, So_lop_mo) or reshape the early-registration and retake results for
' the screens. The ID_cn, Ky_thu, ID_khoa and ID_nganh filters are switched off in the SQL when
' their value is 0.
Imports System.Data.SqlClient

Namespace ESS.Bussines
    ' Forecast figures for opening credit classes: per subject of the curricula of a level's intakes, how many studying students
    ' have it in their programme (so_sv_ctdt), have reached its term (so_sv_duoc_dk), have a grade (so_sv_co_diem), passed it
    ' (so_sv_dat, best TBCMH >= 4) or passed low (so_sv_caithien, below 5.5); n2 = the same for students taking it in a second
    ' programme (STU_DanhSach.ToChuyenNganh). Grades: MARK_Diem_TC / MARK_DiemThi_TC.
    Public Class ThongKeSoLieuDuBao_Bussines
        ''' <summary>
        ''' Best is a correlated subquery, not a value: it only works inside SQL that defines the
        ''' aliases ds and ct. It yields the student's highest TBCMH over all exam rows of that
        ''' subject, or NULL when there is none. Each use repeats the subquery, so Counts evaluates
        ''' it four times per student-subject row.
        ''' </summary>
        Private Const Best As String = "(SELECT MAX(t.TBCMH) FROM MARK_Diem_TC d JOIN MARK_DiemThi_TC t ON t.ID_diem = d.ID_diem WHERE d.ID_sv = ds.ID_sv AND d.ID_mon = ct.ID_mon)"

        ' Students (ds, class c, programme ct row) of the level's intakes Tu_khoa..Den_khoa; prog = the programme column joined to ct.ID_dt.
        Private Shared Function Base(prog As String) As String
            ' Because the programme join uses the prog text, "c.ID_dt" pairs each student with
            ' every subject of the class's programme and "ds.ToChuyenNganh" with every subject of
            ' the second programme. Students whose prog value is NULL drop out of the inner join.
            ' Only Trang_thai = 0 students are kept, and @ng matches a class through any major
            ' listed under that branch.
            Return "FROM STU_DanhSach ds JOIN STU_Lop c ON c.ID_lop = ds.ID_lop JOIN PLAN_ChuongTrinhDaoTaoChiTiet ct ON ct.ID_dt = " & prog & " " &
                   "WHERE ds.Trang_thai = 0 AND c.ID_he = @he AND c.Khoa_hoc BETWEEN @tu AND @den AND (@cn = 0 OR c.ID_chuyen_nganh = @cn) AND (@ky = 0 OR ct.Ky_thu = @ky) " &
                   "AND (@khoa = 0 OR c.ID_khoa = @khoa) AND (@ng = 0 OR c.ID_chuyen_nganh IN (SELECT ID_chuyen_nganh FROM dmChuyenNganh WHERE ID_nganh = @ng))"
        End Function

        ''' <summary>
        ''' The suffix keeps the two runs' columns apart ("" gives so_sv_ctdt, "_n2" gives
        ''' so_sv_n2_ctdt), which Core relies on when merging. For duoc_dk, intake 2021 counted in
        ''' 2024 gives (2024 - 2021) * 2 + 1 = 7, so terms 1 to 7 count. A best grade of 4.8 counts
        ''' in co_diem, dat and caithien, while 3.5 counts only in co_diem.
        ''' </summary>
        Private Shared Function Counts(suffix As String, prog As String, Optional byKhoa As Boolean = False) As String
            Return "SELECT ct.ID_dt, ct.ID_mon, " & If(byKhoa, "c.Khoa_hoc, ", "") & "COUNT(*) AS so_sv" & suffix & "_ctdt, " &
                "SUM(CASE WHEN ct.Ky_thu <= (YEAR(GETDATE()) - c.Khoa_hoc) * 2 + 1 THEN 1 ELSE 0 END) AS so_sv" & suffix & "_duoc_dk, " &
                "SUM(CASE WHEN " & Best & " IS NOT NULL THEN 1 ELSE 0 END) AS so_sv" & suffix & "_co_diem, " &
                "SUM(CASE WHEN " & Best & " >= 4 THEN 1 ELSE 0 END) AS so_sv" & suffix & "_dat, " &
                "SUM(CASE WHEN " & Best & " >= 4 AND " & Best & " < 5.5 THEN 1 ELSE 0 END) AS so_sv" & suffix & "_caithien " & Base(prog) & " GROUP BY ct.ID_dt, ct.ID_mon" & If(byKhoa, ", c.Khoa_hoc", "")
        End Function

        ''' <summary>
        ''' The parameter names must match the placeholders in Base and DangKySom. A Den_khoa of 0
        ''' becomes 9999, so Tu 2020 with Den 0 covers intakes 2020 to 9999. Tu_khoa gets no such
        ''' default, and Ky_thu is passed as given.
        ''' </summary>
        Private Shared Function Ps(ID_he As Object, Tu_khoa As Object, Den_khoa As Object, Optional ID_cn As Object = 0, Optional Ky_thu As Integer = 0, Optional ID_khoa As Object = 0, Optional ID_nganh As Object = 0) As SqlParameter()
            Return {P("@he", N(ID_he)), P("@tu", N(Tu_khoa)), P("@den", If(N(Den_khoa) = 0, 9999, N(Den_khoa))), P("@cn", N(ID_cn)), P("@ky", Ky_thu), P("@khoa", N(ID_khoa)), P("@ng", N(ID_nganh))}
        End Function

        ' byKhoa: one row per intake (Khoa_hoc) of each programme subject.
        Private Shared Function Core(ps() As SqlParameter, Optional byKhoa As Boolean = False) As DataTable
            ' Each query gets fresh SqlParameter copies, because an SqlParameter can belong to
            ' only one command's parameter collection at a time; handing the same objects to the
            ' second command would throw.
            Dim main As DataTable = Q(Counts("", "c.ID_dt", byKhoa), ps.Select(Function(x) New SqlParameter(x.ParameterName, x.Value)).ToArray)
            Dim n2 As DataTable = Q(Counts("_n2", "ds.ToChuyenNganh", byKhoa), ps.Select(Function(x) New SqlParameter(x.ParameterName, x.Value)).ToArray)
            ' info holds every programme subject, unfiltered, and is searched once per new key
            ' below. Mon_nganh comes back as 'X' or as blank.
            Dim info As DataTable = Q("SELECT ct.ID_dt, ct.ID_mon, dm.Ky_hieu, dm.Ten_mon, ct.So_hoc_trinh AS so_hoc_trinh, ct.Ly_thuyet, ct.Thuc_hanh, ct.Ky_thu, ct.Kien_thuc, " &
                                      "CASE WHEN ct.Mon_nganh = 1 THEN 'X' ELSE '' END AS Mon_nganh FROM PLAN_ChuongTrinhDaoTaoChiTiet ct JOIN dmMonHoc dm ON dm.ID_mon = ct.ID_mon")
            ' res starts with info's columns, and then gains the count columns of both runs as
            ' Integer. With byKhoa this also adds Khoa_hoc, while ID_dt and ID_mon already exist
            ' and are skipped.
            Dim res As DataTable = info.Clone
            For Each c As DataColumn In main.Columns
                If Not res.Columns.Contains(c.ColumnName) Then res.Columns.Add(c.ColumnName, GetType(Integer))
            Next
            For Each c As DataColumn In n2.Columns
                If Not res.Columns.Contains(c.ColumnName) Then res.Columns.Add(c.ColumnName, GetType(Integer))
            Next
            ' The key is "ID_dt_ID_mon", with "_Khoa_hoc" appended when byKhoa, for example
            ' "12_345_2021". A subject returned by both main and n2 therefore fills a single row.
            Dim keys As New Dictionary(Of String, DataRow)
            For Each src In {main, n2}
                For Each r As DataRow In src.Rows
                    Dim k As String = r("ID_dt").ToString & "_" & r("ID_mon").ToString & If(byKhoa, "_" & r("Khoa_hoc").ToString, "")
                    Dim row As DataRow = Nothing
                    ' A new row takes the subject details from the first info match, or stays
                    ' without them if there is none. All of its count columns start at 0, so a
                    ' subject found only in n2 shows 0 main counts instead of DBNull.
                    If Not keys.TryGetValue(k, row) Then
                        row = res.NewRow
                        Dim inf = info.Select("ID_dt = " & N(r("ID_dt")) & " AND ID_mon = " & N(r("ID_mon")))
                        If inf.Length > 0 Then
                            For Each c As DataColumn In info.Columns : row(c.ColumnName) = inf(0)(c) : Next
                        End If
                        For Each c As DataColumn In res.Columns
                            If c.ColumnName.StartsWith("so_sv") Then row(c) = 0
                        Next
                        If byKhoa Then row("Khoa_hoc") = r("Khoa_hoc")
                        res.Rows.Add(row) : keys(k) = row
                    End If
                    ' Only the current source's count columns are written; since the suffixes
                    ' differ, the n2 pass never overwrites the main values.
                    For Each c As DataColumn In src.Columns
                        If c.ColumnName.StartsWith("so_sv") Then row(c.ColumnName) = N(r(c))
                    Next
                Next
            Next
            ' Rows are in order of first appearance: every subject from main, then those found
            ' only in n2.
            Return res
        End Function

        ''' <summary>
        ''' Intakes Tu_khoa to Den_khoa, with one row per programme subject and intake.
        ''' </summary>
        Public Function ThongKeSoLieuDuBao(ID_he As Object, Tu_khoa As Object, Den_khoa As Object) As DataTable
            Return Core(Ps(ID_he, Tu_khoa, Den_khoa), True)
        End Function

        ''' <summary>
        ''' The same, limited to one major when ID_chuyen_nganh is not 0.
        ''' </summary>
        Public Function ThongKeSoLieuDuBao_ChuyenNganh(ID_he As Object, Tu_khoa As Object, Den_khoa As Object, ID_chuyen_nganh As Object) As DataTable
            Return Core(Ps(ID_he, Tu_khoa, Den_khoa, ID_chuyen_nganh), True)
        End Function

        ' Per subject of a programme term Ky_thu for the faculty / branch / major (Khoa_hoc 0 = all intakes): so_sv = students concerned.
        ' With Hoc_ky > 0 the first argument is a registration period and the programme term is worked out from its year and the intake.
        Public Function ThongkeTheoCTDT_Nganh1(Ky_thu As Integer, ID_he As Object, ID_khoa As Object, Khoa_hoc As Object, ID_nganh As Object, ID_chuyen_nganh As Object, Optional Hoc_ky As Integer = 0) As DataTable
            ' Here Ky_thu holds a registration period, and the year is read from the start of that
            ' period's Nam_hoc. For example, year 2023, intake 2021 and Hoc_ky 2 give (2023 -
            ' 2021) * 2 + 2 = 6. A missing year or Khoa_hoc 0 sets the term to 0, which switches
            ' the term filter off.
            If Hoc_ky > 0 Then
                Dim nam As Integer = N(Left(Str(S("SELECT Nam_hoc FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = @k", P("@k", Ky_thu))), 4))
                Ky_thu = If(nam > 0 AndAlso N(Khoa_hoc) > 0, (nam - N(Khoa_hoc)) * 2 + Hoc_ky, 0)
            End If
            ' Khoa_hoc is used as both bounds, so only that intake counts; 0 becomes 0 to 9999,
            ' meaning all intakes. Without byKhoa, intakes are summed into one row per programme
            ' subject.
            Dim dt As DataTable = Core(Ps(ID_he, Khoa_hoc, Khoa_hoc, ID_chuyen_nganh, Ky_thu, ID_khoa, ID_nganh))
            ' The Khoa_hoc column can be added only because Core was called without byKhoa. so_sv
            ' adds the main and second-programme counts, and Khoa_hoc echoes the request, 0
            ' meaning all intakes.
            dt.Columns.Add("so_sv", GetType(Integer)) : dt.Columns.Add("Khoa_hoc", GetType(Integer))
            For Each r As DataRow In dt.Rows
                r("so_sv") = N(r("so_sv_ctdt")) + N(r("so_sv_n2_ctdt")) : r("Khoa_hoc") = N(Khoa_hoc)
            Next
            Return dt
        End Function

        ' The same for a term (Hoc_ky) of an intake year (Nam = intake): the programme term is that year's term number.
        Public Function ThongkeTheoCTDT_Nganh2(Hoc_ky As Integer, Nam_hoc As String, ID_he As Object, ID_khoa As Object, Khoa_hoc As Object, ID_nganh As Object, ID_chuyen_nganh As Object) As DataTable
            ' The term comes from today's year: for example, 2024 with intake 2022 and Hoc_ky 1
            ' gives 5, and Khoa_hoc 0 gives 0 (no term filter). Hoc_ky is left at 0 in the call,
            ' so Nganh1 uses ky directly as the programme term.
            Dim ky As Integer = If(N(Khoa_hoc) > 0, (Year(Date.Today) - N(Khoa_hoc)) * 2 + Hoc_ky, 0)
            Return ThongkeTheoCTDT_Nganh1(ky, ID_he, ID_khoa, Khoa_hoc, ID_nganh, ID_chuyen_nganh)
        End Function

        ' Early registrations: students of the intakes registered to an open class (period with Chon_dang_ky = 1) of each subject.
        Private Shared Function DangKySom(ps() As SqlParameter, byKhoa As Boolean) As DataTable
            ' So_SV and Tong_so are the same distinct-student count. A registration is counted
            ' only when Huy_dang_ky is 0 or NULL, and only in periods with Chon_dang_ky = 1.
            Return Q("SELECT m.ID_mon, dm.Ky_hieu, dm.Ten_mon, m.So_tin_chi AS So_hoc_trinh, " & If(byKhoa, "c.Khoa_hoc, ", "") & "COUNT(DISTINCT d.ID_sv) AS So_SV, COUNT(DISTINCT d.ID_sv) AS Tong_so " &
                "FROM STU_DanhSachLopTinChi d JOIN PLAN_LopTinChi_TC l ON l.ID_lop_tc = d.ID_lop_tc JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc JOIN PLAN_HocKyDangKy_TC k ON k.Ky_dang_ky = m.Ky_dang_ky " &
                "JOIN dmMonHoc dm ON dm.ID_mon = m.ID_mon JOIN STU_DanhSach ds ON ds.ID_sv = d.ID_sv JOIN STU_Lop c ON c.ID_lop = ds.ID_lop " &
                "WHERE k.Chon_dang_ky = 1 AND ISNULL(d.Huy_dang_ky,0) = 0 AND ds.Trang_thai = 0 AND c.ID_he = @he AND c.Khoa_hoc BETWEEN @tu AND @den AND (@cn = 0 OR c.ID_chuyen_nganh = @cn) " &
                "AND (@khoa = 0 OR c.ID_khoa = @khoa) AND (@ng = 0 OR c.ID_chuyen_nganh IN (SELECT ID_chuyen_nganh FROM dmChuyenNganh WHERE ID_nganh = @ng)) " &
                "GROUP BY m.ID_mon, dm.Ky_hieu, dm.Ten_mon, m.So_tin_chi" & If(byKhoa, ", c.Khoa_hoc", "") & " ORDER BY dm.Ten_mon", ps)
        End Function

        ' The early-registration screen's figures: one row per registered student of the intakes, intake and subject, in the chosen
        ' registration period (Ky_dang_ky) or, with none chosen, in the periods with Chon_dang_ky = 1.
        Private Shared Function DangKySomDs(ps() As SqlParameter, Ky_dang_ky As Object) As DataTable
            ' In SQL, AND binds tighter than OR, so a given @dot matches that period whatever its
            ' Chon_dang_ky, and only @dot = 0 falls back to the open periods. DISTINCT collapses a
            ' student registered in several classes of one subject into one row. @dot is appended
            ' to a new array, leaving ps unchanged.
            Return Q("SELECT DISTINCT c.ID_he, c.Khoa_hoc, m.ID_mon, dm.Ky_hieu, dm.Ten_mon, m.So_tin_chi AS So_hoc_trinh, d.ID_sv " &
                "FROM STU_DanhSachLopTinChi d JOIN PLAN_LopTinChi_TC l ON l.ID_lop_tc = d.ID_lop_tc JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc JOIN PLAN_HocKyDangKy_TC k ON k.Ky_dang_ky = m.Ky_dang_ky " &
                "JOIN dmMonHoc dm ON dm.ID_mon = m.ID_mon JOIN STU_DanhSach ds ON ds.ID_sv = d.ID_sv JOIN STU_Lop c ON c.ID_lop = ds.ID_lop " &
                "WHERE (k.Ky_dang_ky = @dot OR @dot = 0 AND k.Chon_dang_ky = 1) AND ISNULL(d.Huy_dang_ky,0) = 0 AND ds.Trang_thai = 0 AND c.ID_he = @he AND c.Khoa_hoc BETWEEN @tu AND @den " &
                "AND (@cn = 0 OR c.ID_chuyen_nganh = @cn) ORDER BY dm.Ten_mon", ps.Concat({P("@dot", N(Ky_dang_ky))}).ToArray)
        End Function

        ' One row per subject, in the screen's column order: ID_dt (all programmes, hidden), STT, the subject, ID_mon (hidden).
        Public Function ThongKeSoLieuDuBao_DangKySom(ID_he As Object, Tu_khoa As Object, Den_khoa As Object, ID_chuyen_nganh As Object, Ky_dang_ky As Object) As DataTable
            ' ToTable with distinct set to True reduces the per-student rows to one per subject.
            ' The new ID_dt and STT columns stay empty. After the inserts the order is ID_dt, STT,
            ' ID_mon, Ky_hieu, Ten_mon, So_hoc_trinh; moving ID_mon to 5 gives ID_dt, STT,
            ' Ky_hieu, Ten_mon, So_hoc_trinh, ID_mon.
            Dim dt As DataTable = DangKySomDs(Ps(ID_he, Tu_khoa, Den_khoa, ID_chuyen_nganh), Ky_dang_ky).DefaultView.ToTable(True, "ID_mon", "Ky_hieu", "Ten_mon", "So_hoc_trinh")
            dt.Columns.Add("ID_dt", GetType(Integer)).SetOrdinal(0)
            dt.Columns.Add("STT", GetType(Integer)).SetOrdinal(1)
            dt.Columns("ID_mon").SetOrdinal(5)
            Return dt
        End Function

        ''' <summary>
        ''' The same rows before reduction, one per student, intake and subject.
        ''' </summary>
        Public Function ThongKeSoLieuDuBao_DangKySom_ChiTiet(ID_he As Object, Tu_khoa As Object, Den_khoa As Object, ID_chuyen_nganh As Object, Ky_dang_ky As Object) As DataTable
            Return DangKySomDs(Ps(ID_he, Tu_khoa, Den_khoa, ID_chuyen_nganh), Ky_dang_ky)
        End Function

        ' The intakes with their studying students (So_SV).
        Public Function ThongKeSoLieuDuBao_DangKySom_KhoaHoc(ID_he As Object, Tu_khoa As Object, Den_khoa As Object, ID_chuyen_nganh As Object) As DataTable
            Return Q("SELECT c.Khoa_hoc, COUNT(*) AS So_SV FROM STU_DanhSach ds JOIN STU_Lop c ON c.ID_lop = ds.ID_lop WHERE ds.Trang_thai = 0 AND c.ID_he = @he " &
                "AND c.Khoa_hoc BETWEEN @tu AND @den AND (@cn = 0 OR c.ID_chuyen_nganh = @cn) GROUP BY c.Khoa_hoc ORDER BY c.Khoa_hoc", Ps(ID_he, Tu_khoa, Den_khoa, ID_chuyen_nganh))
        End Function

        Public Function ThongkeTheoDangKySom_Nganh1(Hoc_ky As Integer, Nam_hoc As String, ID_he As Object, ID_khoa As Object, Khoa_hoc As Object, ID_nganh As Object, ID_chuyen_nganh As Object, Optional extra As Object = Nothing) As DataTable
            ' Khoa_hoc is passed as both bounds (0 means all intakes), and the result is grouped
            ' per subject and intake.
            Return DangKySom(Ps(ID_he, Khoa_hoc, Khoa_hoc, ID_chuyen_nganh, 0, ID_khoa, ID_nganh), True)
        End Function

        Public Function ThongkeTheoDangKySom_Nganh2(Hoc_ky As Integer, Nam_hoc As String, ID_he As Object, ID_khoa As Object, Khoa_hoc As Object, ID_nganh As Object, ID_chuyen_nganh As Object) As DataTable
            Return DangKySom(Ps(ID_he, Khoa_hoc, Khoa_hoc, ID_chuyen_nganh, 0, ID_khoa, ID_nganh), True)
        End Function

        ' Students' best grade (Diem) per subject for the intakes Khoa_hoc1..Khoa_hoc2 of a level (sSQL: the caller's extra condition on ds / c).
        Public Function ThongkeTheoHocLai_HocCaiThien(ID_dv As Object, sSQL As String, Khoa_hoc1 As Object, Khoa_hoc2 As Object, ID_he As Object, Hoc_ky As Integer, Nguong As Double) As DataTable
            ' Rows are grouped per student, class, intake and subject. Hoc_lai flags a best grade
            ' below 4, and Cai_thien flags 4 up to below Nguong. sSQL is placed inside "c.ID_lop
            ' IN (...)", so it must select a single column of class IDs. A Khoa_hoc2 of 0 becomes
            ' 9999.
            Return Q("SELECT ds.ID_sv, c.ID_lop, c.Khoa_hoc, d.ID_mon, MAX(t.TBCMH) AS Diem, CASE WHEN MAX(t.TBCMH) < 4 THEN 1 ELSE 0 END AS Hoc_lai, " &
                     "CASE WHEN MAX(t.TBCMH) >= 4 AND MAX(t.TBCMH) < @ng THEN 1 ELSE 0 END AS Cai_thien FROM STU_DanhSach ds JOIN STU_Lop c ON c.ID_lop = ds.ID_lop " &
                     "JOIN MARK_Diem_TC d ON d.ID_sv = ds.ID_sv JOIN MARK_DiemThi_TC t ON t.ID_diem = d.ID_diem WHERE ds.Trang_thai = 0 AND c.ID_he = @he AND c.Khoa_hoc BETWEEN @a AND @b" &
                     If(String.IsNullOrWhiteSpace(sSQL), "", " AND c.ID_lop IN (" & sSQL & ")") & " GROUP BY ds.ID_sv, c.ID_lop, c.Khoa_hoc, d.ID_mon",
                     P("@ng", Nguong), P("@he", N(ID_he)), P("@a", N(Khoa_hoc1)), P("@b", If(N(Khoa_hoc2) = 0, 9999, N(Khoa_hoc2))))
        End Function

        ' Subjects (with credits and campus) that failed / low-passed students of the intakes need: to retake (HocLai, below 4) or improve (caithiendiem,
        ' below 5.5) in their main (n1) or second programme (n2), Tong_so_sinhvien and So_lop_mo (classes of up to 50).
        Public Function ThongKeSoLieuDuBao_MoLopTinChi(ID_he As Object, Tu_khoa As Integer, Den_khoa As Integer) As DataTable
            ' so builds a SUM that counts a row when it belongs to the given programme and its
            ' best grade meets cond. The outer WHERE already requires Best < 5.5, so ">= 4" here
            ' means 4 up to below 5.5.
            Dim so = Function(prog As String, cond As String) "SUM(CASE WHEN ct.ID_dt = " & prog & " AND " & Best & " " & cond & " THEN 1 ELSE 0 END)"
            ' Joining on both programmes pairs each student with the subjects of either one. A
            ' student with no grade has a NULL Best, which fails "< 5.5" and is not counted. Rows
            ' are split by subject, credits and campus, and the campus id appears twice under two
            ' names.
            Dim dt As DataTable = Q("SELECT ct.ID_mon, dm.Ky_hieu, dm.Ten_mon, ct.So_hoc_trinh AS So_tin_chi, ISNULL(c.ID_co_so_dt,0) AS ID_co_so, ISNULL(c.ID_co_so_dt,0) AS ID_co_so_dt, cs.Ten_co_so, " &
                so("c.ID_dt", "< 4") & " AS so_sv_n1_HocLai, " & so("ds.ToChuyenNganh", "< 4") & " AS so_sv_n2_HocLai, " & so("c.ID_dt", ">= 4") & " AS so_sv_n1_caithiendiem, " &
                so("ds.ToChuyenNganh", ">= 4") & " AS so_sv_n2_caithiendiem, COUNT(*) AS Tong_so_sinhvien " &
                "FROM STU_DanhSach ds JOIN STU_Lop c ON c.ID_lop = ds.ID_lop JOIN PLAN_ChuongTrinhDaoTaoChiTiet ct ON ct.ID_dt IN (c.ID_dt, ds.ToChuyenNganh) JOIN dmMonHoc dm ON dm.ID_mon = ct.ID_mon " &
                "LEFT JOIN dmCoSoDaoTao cs ON cs.ID_co_so = c.ID_co_so_dt " &
                "WHERE ds.Trang_thai = 0 AND c.ID_he = @he AND c.Khoa_hoc BETWEEN @tu AND @den AND " & Best & " < 5.5 GROUP BY ct.ID_mon, dm.Ky_hieu, dm.Ten_mon, ct.So_hoc_trinh, c.ID_co_so_dt, cs.Ten_co_so ORDER BY dm.Ten_mon",
                P("@he", N(ID_he)), P("@tu", Tu_khoa), P("@den", Den_khoa))
            ' Classes are sized at 50: for example, 101 students give Ceiling(2.02) = 3 classes
            ' and 50 give 1. Every group has at least one row, so the result is never 0.
            dt.Columns.Add("So_lop_mo", GetType(Integer))
            For Each r As DataRow In dt.Rows
                r("So_lop_mo") = CInt(Math.Ceiling(N(r("Tong_so_sinhvien")) / 50.0))
            Next
            Return dt
        End Function

        ' Per administrative class: students to retake (n1 = main programme, n2 = second programme) a subject of those credits at that campus.
        Public Function ThongKeSoLieuDuBao_MoLopTinChi_HL1(ID_he As Object, Tu_khoa As Object, Den_khoa As Object, So_tin_chi As Object, ID_co_so As Object, ID_mon As String) As DataTable
            ' Students whose best grade is below 4.
            Return PerLop(ID_he, Tu_khoa, Den_khoa, So_tin_chi, ID_co_so, ID_mon, "< 4", "HocLai")
        End Function

        Public Function ThongKeSoLieuDuBao_MoLopTinChi_CaiThien1(ID_he As Object, Tu_khoa As Object, Den_khoa As Object, So_tin_chi As Object, ID_co_so As Object, ID_mon As String) As DataTable
            ' BETWEEN is inclusive, so this counts best grades from 4 to 5.49.
            Return PerLop(ID_he, Tu_khoa, Den_khoa, So_tin_chi, ID_co_so, ID_mon, "BETWEEN 4 AND 5.49", "caithiendiem")
        End Function

        ''' <summary>
        ''' cond and name are spliced into the SQL text, so name becomes part of the two column
        ''' aliases. The campus is compared through ISNULL(...,0), so an ID_co_so of 0 selects
        ''' classes without a campus, as MoLopTinChi reports them. A non-numeric So_tin_chi is
        ''' matched as 0.
        ''' </summary>
        Private Shared Function PerLop(ID_he As Object, Tu_khoa As Object, Den_khoa As Object, So_tin_chi As Object, ID_co_so As Object, ID_mon As String, cond As String, name As String) As DataTable
            Return Q("SELECT c.ID_lop, c.Ten_lop, ct.ID_mon, ct.So_hoc_trinh AS So_tin_chi, ISNULL(c.ID_co_so_dt,0) AS ID_co_so, " &
                "SUM(CASE WHEN ct.ID_dt = c.ID_dt THEN 1 ELSE 0 END) AS so_sv_n1_" & name & ", SUM(CASE WHEN ct.ID_dt = ds.ToChuyenNganh THEN 1 ELSE 0 END) AS so_sv_n2_" & name & " " &
                "FROM STU_DanhSach ds JOIN STU_Lop c ON c.ID_lop = ds.ID_lop JOIN PLAN_ChuongTrinhDaoTaoChiTiet ct ON ct.ID_dt IN (c.ID_dt, ds.ToChuyenNganh) " &
                "WHERE ds.Trang_thai = 0 AND c.ID_he = @he AND c.Khoa_hoc BETWEEN @tu AND @den AND ct.ID_mon = @m AND ct.So_hoc_trinh = @tc AND ISNULL(c.ID_co_so_dt,0) = @cs AND " & Best & " " & cond & " " &
                "GROUP BY c.ID_lop, c.Ten_lop, ct.ID_mon, ct.So_hoc_trinh, c.ID_co_so_dt ORDER BY c.Ten_lop",
                P("@he", N(ID_he)), P("@tu", N(Tu_khoa)), P("@den", N(Den_khoa)), P("@m", N(ID_mon)), P("@tc", If(IsNumeric(So_tin_chi), CDbl(So_tin_chi), 0)), P("@cs", N(ID_co_so)))
        End Function
    End Class
End Namespace
