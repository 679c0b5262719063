' Loads the subject plans of one term for a set of classes and writes plans, lecturer counts,
' lecturer and room assignments, and weekly period spreads. The term and year are fixed at
' construction and scope every query that does not take them as arguments. Insert_KeHoachMon
' appends the new plan to the loaded list. Delete_KeHoachMon only marks the plan's ID, so
' Tim_mon_hoc skips it while index walks stay valid. The lecturer, practice-room and notice tables
' all start from the shared PlanRows query. ShiftCode turns the shift number into a letter for the
' two assignment screens.
Imports System.Data.SqlClient
Imports ESS.Objects

Namespace ESS.Bussines
    ' Subject plans of a term (PLAN_KeHoachMon): the loaded list, the class curriculum to choose from, and their writes.
    Public Class KeHoachMon_BLL
        ''' <summary>
        ''' This list holds plans in load order (class, then STT_mon), followed by any inserted this
        ''' session. Deleted plans stay in it.
        ''' </summary>
        Private ReadOnly mList As New List(Of KeHoachMon)
        ''' <summary>
        ''' These are the IDs deleted this session. Only Tim_mon_hoc consults them, so Count and
        ''' get_KeHoachMon still include those plans.
        ''' </summary>
        Private ReadOnly mDeleted As New HashSet(Of Integer)
        ''' <summary>
        ''' With the parameterless constructor the term stays 0 and the year stays "", so the
        ''' term-scoped queries match only rows with those values.
        ''' </summary>
        Private ReadOnly mHoc_ky As Integer
        Private ReadOnly mNam_hoc As String = ""

        Public Sub New()
        End Sub

        Public Sub New(Hoc_ky As Integer, Nam_hoc As String, dsID_lops As String)
            ' A null year becomes "", so the year parameter is never null.
            mHoc_ky = Hoc_ky : mNam_hoc = If(Nam_hoc, "")
            Dim ps As New List(Of SqlParameter) From {P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", mNam_hoc)}
            Dim sql As String = "SELECT * FROM PLAN_KeHoachMon WHERE Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc"
            Dim lops As String = If(dsID_lops, "").Trim
            ' An empty list or "0" means no class filter. Otherwise the comma list becomes an IN
            ' clause whose parameters are appended to ps.
            If lops <> "" AndAlso lops <> "0" Then sql &= " AND ID_lop IN (" & InList("lop", lops, ps) & ")"
            For Each r As DataRow In Q(sql & " ORDER BY ID_lop, STT_mon", ps.ToArray).Rows
                mList.Add(FromRow(r))
            Next
        End Sub

        Private Shared Function FromRow(r As DataRow) As KeHoachMon
            ' The lambda reads a column only when the row's table has it and passes Nothing on
            ' otherwise, so the mapping runs on select results of any shape.
            Dim g = Function(c As String) If(r.Table.Columns.Contains(c), r(c), Nothing)
            ' So_hoc_trinh is kept as a Double, so fractional credits survive. A non-numeric
            ' value, including a null, becomes 0.
            Return New KeHoachMon With {.ID_kh_mon = N(g("ID_kh_mon")), .ID_lop = N(g("ID_lop")), .ID_mon = N(g("ID_mon")), .Hoc_ky = N(g("Hoc_ky")), .Nam_hoc = Str(g("Nam_hoc")),
                .STT_mon = N(g("STT_mon")), .So_hoc_trinh = If(IsNumeric(g("So_hoc_trinh")), CDbl(g("So_hoc_trinh")), 0), .Ly_thuyet = N(g("Ly_thuyet")), .Thuc_hanh = N(g("Thuc_hanh")),
                .Bai_tap = N(g("Bai_tap")), .Bai_tap_lon = N(g("Bai_tap_lon")), .Thuc_tap = N(g("Thuc_tap")), .So_top = N(g("So_top")), .So_lop_LT = N(g("So_lop_lt")),
                .ID_cb = Str(g("ID_cb")), .ID_phong_hoc = N(g("ID_phong_hoc")), .ID_lop_ghep = N(g("ID_lop_ghep"))}
        End Function

        Public Function Count() As Integer
            ' The count includes plans deleted this session.
            Return mList.Count
        End Function

        Public Function get_KeHoachMon(i As Integer) As KeHoachMon
            Return mList(i)
        End Function

        ' Index in the loaded list of the plan of subject ID_mon for class ID_lop, or -1.
        Public Function Tim_mon_hoc(ID_mon As Integer, ID_lop As Integer) As Integer
            ' FindIndex returns the first live match, or -1 when there is none. A plan deleted
            ' this session is skipped even though it is still in the list.
            Return mList.FindIndex(Function(k) k.ID_mon = ID_mon AndAlso k.ID_lop = ID_lop AndAlso Not mDeleted.Contains(k.ID_kh_mon))
        End Function

        ' The curriculum subjects of the class (its ID_dt), with the term they belong to; the curriculum sets no group count (So_top).
        ' Same columns, in the same order, as KeHoachMonTrongKyDaChon: the subject-choice dialog moves rows between the two by ItemArray.
        Public Function ChuongtrinhDaotaoLop(ID_lop As Integer) As DataTable
            ' A null ID_kh_mon marks a curriculum row that has not been planned yet, and the
            ' unchecked Chon leaves the selection to the dialog.
            Return Q("SELECT CAST(0 AS BIT) AS Chon, CAST(NULL AS INT) AS ID_kh_mon, l.ID_lop, ct.ID_mon, m.Ky_hieu, m.Ten_mon, ct.STT_mon, ct.So_hoc_trinh, ct.Ly_thuyet, ct.Thuc_hanh, " &
                     "ct.Bai_tap, ct.Bai_tap_lon, ct.Thuc_tap, CAST(NULL AS INT) AS So_lop_LT, CAST(NULL AS INT) AS So_top, ct.Tu_chon, ct.Tu_hoc, ct.Thao_luan, ct.Thi_nghiem, ct.Tich_hop, ct.Kiem_tra, " &
                     "ct.Ky_thu, ct.Kien_thuc, m.ID_bm FROM STU_Lop l JOIN PLAN_ChuongTrinhDaoTaoChiTiet ct ON ct.ID_dt = l.ID_dt " &
                     "JOIN dmMonHoc m ON m.ID_mon = ct.ID_mon WHERE l.ID_lop = @l ORDER BY ct.Ky_thu, ct.STT_mon, m.Ten_mon", P("@l", ID_lop))
        End Function

        ' The subjects already planned for the class in this term.
        Public Function KeHoachMonTrongKyDaChon(ID_lop As Integer) As DataTable
            ' The nulls fill the curriculum-only columns so both tables have the same ItemArray
            ' length. The term comes from the constructor, not from a parameter.
            Return Q("SELECT CAST(0 AS BIT) AS Chon, km.ID_kh_mon, km.ID_lop, km.ID_mon, m.Ky_hieu, m.Ten_mon, km.STT_mon, km.So_hoc_trinh, km.Ly_thuyet, km.Thuc_hanh, " &
                     "km.Bai_tap, km.Bai_tap_lon, km.Thuc_tap, km.So_lop_lt AS So_lop_LT, km.So_top, CAST(NULL AS BIT) AS Tu_chon, CAST(NULL AS FLOAT) AS Tu_hoc, CAST(NULL AS FLOAT) AS Thao_luan, " &
                     "CAST(NULL AS FLOAT) AS Thi_nghiem, CAST(NULL AS FLOAT) AS Tich_hop, CAST(NULL AS FLOAT) AS Kiem_tra, CAST(NULL AS INT) AS Ky_thu, CAST(NULL AS INT) AS Kien_thuc, m.ID_bm " &
                     "FROM PLAN_KeHoachMon km JOIN dmMonHoc m ON m.ID_mon = km.ID_mon " &
                     "WHERE km.ID_lop = @l AND km.Hoc_ky = @Hoc_ky AND km.Nam_hoc = @Nam_hoc ORDER BY km.STT_mon, m.Ten_mon", P("@l", ID_lop), P("@Hoc_ky", mHoc_ky), P("@Nam_hoc", mNam_hoc))
        End Function

        Private Shared Function Params(o As KeHoachMon) As List(Of SqlParameter)
            ' Tong_so_tiet is theory plus practice only. For example, LT 30, TH 15 and BT 10 store
            ' 45, and exercise and other periods are left out.
            Return New List(Of SqlParameter) From {P("@ID_lop", o.ID_lop), P("@ID_mon", o.ID_mon), P("@Hoc_ky", o.Hoc_ky), P("@Nam_hoc", o.Nam_hoc), P("@STT_mon", o.STT_mon),
                P("@So_hoc_trinh", o.So_hoc_trinh), P("@Ly_thuyet", o.Ly_thuyet), P("@Thuc_hanh", o.Thuc_hanh), P("@Bai_tap", o.Bai_tap), P("@Bai_tap_lon", o.Bai_tap_lon),
                P("@Thuc_tap", o.Thuc_tap), P("@So_top", o.So_top), P("@So_lop_lt", o.So_lop_LT), P("@Tong_so_tiet", o.Ly_thuyet + o.Thuc_hanh)}
        End Function

        ' Adds the plan, puts it in the loaded list and gives back its ID_kh_mon.
        Public Function Insert_KeHoachMon(o As KeHoachMon) As Integer
            ' SCOPE_IDENTITY returns the identity created by this batch's insert. It is written
            ' back into o before o joins the list.
            o.ID_kh_mon = N(S("INSERT INTO PLAN_KeHoachMon (ID_lop, ID_mon, Hoc_ky, Nam_hoc, STT_mon, So_hoc_trinh, Ly_thuyet, Thuc_hanh, Bai_tap, Bai_tap_lon, Thuc_tap, So_top, So_lop_lt, Tong_so_tiet) " &
                "VALUES (@ID_lop, @ID_mon, @Hoc_ky, @Nam_hoc, @STT_mon, @So_hoc_trinh, @Ly_thuyet, @Thuc_hanh, @Bai_tap, @Bai_tap_lon, @Thuc_tap, @So_top, @So_lop_lt, @Tong_so_tiet); SELECT SCOPE_IDENTITY()",
                Params(o).ToArray))
            ' The new plan goes to the end, so the list is no longer ordered by class and STT_mon.
            mList.Add(o)
            Return o.ID_kh_mon
        End Function

        Public Sub Update_KeHoachMon(o As KeHoachMon, ID_kh_mon As Integer)
            Dim ps = Params(o) : ps.Add(P("@ID_kh_mon", ID_kh_mon))
            ' ID_cb and ID_phong_hoc are not in the SET list, so an edit keeps the assigned
            ' lecturer and room. Tong_so_tiet is recomputed, and the loaded list is left
            ' unchanged.
            X("UPDATE PLAN_KeHoachMon SET ID_lop = @ID_lop, ID_mon = @ID_mon, Hoc_ky = @Hoc_ky, Nam_hoc = @Nam_hoc, STT_mon = @STT_mon, So_hoc_trinh = @So_hoc_trinh, " &
              "Ly_thuyet = @Ly_thuyet, Thuc_hanh = @Thuc_hanh, Bai_tap = @Bai_tap, Bai_tap_lon = @Bai_tap_lon, Thuc_tap = @Thuc_tap, So_top = @So_top, So_lop_lt = @So_lop_lt, " &
              "Tong_so_tiet = @Tong_so_tiet WHERE ID_kh_mon = @ID_kh_mon", ps.ToArray)
        End Sub

        ' ---- lecturers needed per subject in the term (PLAN_MonGiaoVien) ----
        Public Function DanhSachHocPhan() As DataTable
            ' DISTINCT runs over the credit count too, so a subject planned with two different
            ' credit counts appears twice.
            Return Q("SELECT DISTINCT km.ID_mon, m.Ky_hieu, m.Ten_mon, km.So_hoc_trinh FROM PLAN_KeHoachMon km JOIN dmMonHoc m ON m.ID_mon = km.ID_mon " &
                     "WHERE km.Hoc_ky = @hk AND km.Nam_hoc = @nh ORDER BY km.ID_mon", P("@hk", mHoc_ky), P("@nh", mNam_hoc))
        End Function

        Public Function Load_MonGiaoVien(Hoc_ky As Integer, Nam_hoc As String) As DataTable
            ' Unlike the other lecturer-count methods, this one takes its term and year as
            ' arguments instead of using the constructor's.
            Return Q("SELECT ID_mon, So_giao_vien AS So_luong FROM PLAN_MonGiaoVien WHERE Hoc_ky = @hk AND Nam_hoc = @nh", P("@hk", Hoc_ky), P("@nh", If(Nam_hoc, "")))
        End Function

        Public Function CheckExist_MonGiaoVien(ID_mon As Integer) As Boolean
            ' Callers can use this to choose between Insert_MonGiaoVien and Update_MonGiaoVien,
            ' since nothing here prevents a second row for the same subject and term.
            Return N(S("SELECT COUNT(*) FROM PLAN_MonGiaoVien WHERE ID_mon = @m AND Hoc_ky = @hk AND Nam_hoc = @nh", P("@m", ID_mon), P("@hk", mHoc_ky), P("@nh", mNam_hoc))) > 0
        End Function

        Public Sub Insert_MonGiaoVien(ID_mon As Integer, So_giao_vien As Integer)
            X("INSERT INTO PLAN_MonGiaoVien (ID_mon, Hoc_ky, Nam_hoc, So_giao_vien) VALUES (@m, @hk, @nh, @n)", P("@m", ID_mon), P("@hk", mHoc_ky), P("@nh", mNam_hoc), P("@n", So_giao_vien))
        End Sub

        Public Sub Update_MonGiaoVien(ID_mon As Integer, So_giao_vien As Integer)
            X("UPDATE PLAN_MonGiaoVien SET So_giao_vien = @n WHERE ID_mon = @m AND Hoc_ky = @hk AND Nam_hoc = @nh", P("@n", So_giao_vien), P("@m", ID_mon), P("@hk", mHoc_ky), P("@nh", mNam_hoc))
        End Sub

        ''' <summary>
        ''' The left joins keep plans that have no lecturer or room yet; their ID_cb reads '' and
        ''' their ID_phong_hoc reads 0. The trailing space lets callers append AND or ORDER BY
        ''' directly.
        ''' </summary>
        Private Const PlanRows As String = "SELECT km.ID_kh_mon, km.ID_lop, l.Ten_lop, l.Khoa_hoc, l.ID_he, l.ID_khoa, l.So_sv, l.Ca_hoc, km.ID_mon, m.Ten_mon, m.ID_bm, km.So_top, km.Ly_thuyet AS LT, " &
            "km.Thuc_hanh AS TH, km.Bai_tap AS BT, km.Bai_tap_lon AS BTL, km.Thuc_tap, km.Tong_so_tiet AS So_tiet, ISNULL(km.ID_cb, '') AS ID_cb, gv.Ma_cb, gv.Ho_ten, ISNULL(km.ID_phong_hoc, 0) AS ID_phong_hoc, p.So_phong AS Ten_phong, p.Suc_chua " &
            "FROM PLAN_KeHoachMon km JOIN STU_Lop l ON l.ID_lop = km.ID_lop JOIN dmMonHoc m ON m.ID_mon = km.ID_mon LEFT JOIN PLAN_GiaoVien gv ON gv.ID_cb = km.ID_cb " &
            "LEFT JOIN dmPhongHoc p ON p.ID_phong = km.ID_phong_hoc WHERE km.Hoc_ky = @hk AND km.Nam_hoc = @nh "

        ' The plan rows with Ca_hoc as the shift's eCA_HOC name (S, C, T), which the assignment screens filter on.
        Private Shared Function ShiftCode(sql As String) As String
            ' The replacement depends on the exact text "l.Ca_hoc," in PlanRows; if that text
            ' changes, the shift stays numeric. A shift outside 0 to 2 becomes NULL.
            Return sql.Replace("l.Ca_hoc,", "CASE l.Ca_hoc WHEN 0 THEN 'S' WHEN 1 THEN 'C' WHEN 2 THEN 'T' END AS Ca_hoc,")
        End Function

        ' The term's plans with their lecturer and room, for assigning them; only the columns the lecturer screen names, in its
        ' order: its grid's Delete clears lecturers at column 11, Ho_ten.
        Public Function PhanBoGiaoVien() As DataTable
            ' ToTable(False, ...) keeps only the named columns in the given order and does not
            ' remove duplicate rows.
            Return Q(ShiftCode(PlanRows) & "ORDER BY l.Ten_lop, m.Ten_mon", P("@hk", mHoc_ky), P("@nh", mNam_hoc)).DefaultView.ToTable(False,
                "ID_kh_mon", "ID_he", "ID_khoa", "Khoa_hoc", "ID_cb", "ID_bm", "Ten_lop", "Ca_hoc", "Ten_mon", "So_tiet", "Ho_ten", "ID_phong_hoc")
        End Function

        Public Sub Update_KeHoachMon_GiaoVien(ID_kh_mon As Integer, ID_cb As String, ID_phong_hoc As Integer)
            ' An empty or "0" lecturer and a non-positive room are stored as NULL, so clearing a
            ' cell unassigns it. Both branches of each If are typed as Object so one can hold
            ' DBNull.
            X("UPDATE PLAN_KeHoachMon SET ID_cb = @c, ID_phong_hoc = @p WHERE ID_kh_mon = @id", P("@c", If(String.IsNullOrEmpty(ID_cb) OrElse ID_cb = "0", DBNull.Value, CType(ID_cb, Object))),
              P("@p", If(ID_phong_hoc > 0, CType(ID_phong_hoc, Object), DBNull.Value)), P("@id", ID_kh_mon))
        End Sub

        ' One row per practice group (Top_thu 1 .. So_top) of the term's plans with practice, with its room (PLAN_PhanPhongThucHanh);
        ' only the columns the practice-room screen names, in its order: its grid's Delete clears rooms at column 12, Ten_phong.
        Public Function PhanBoPhongThucHanh() As DataTable
            ' Only plans with practice periods take part.
            Dim plans As DataTable = Q(ShiftCode(PlanRows) & "AND ISNULL(km.Thuc_hanh,0) > 0 ORDER BY l.Ten_lop, m.Ten_mon", P("@hk", mHoc_ky), P("@nh", mNam_hoc))
            ' Clone copies the columns but no rows, and the three extra group columns follow the
            ' plan columns.
            Dim dt As DataTable = plans.Clone
            dt.Columns.Add("Top_thu", GetType(Integer)) : dt.Columns.Add("ID_phong", GetType(Integer)) : dt.Columns.Add("ID_phan_bo", GetType(Integer))
            ' The room name is overwritten per group below, so the column must be writable.
            dt.Columns("Ten_phong").ReadOnly = False
            ' All room assignments of the term are read once and then searched in memory for each
            ' group.
            Dim pp As DataTable = Q("SELECT pp.ID_phan_bo, pp.ID_kh_mon, pp.Top_thu, pp.ID_phong, p.So_phong FROM PLAN_PhanPhongThucHanh pp JOIN PLAN_KeHoachMon km ON km.ID_kh_mon = pp.ID_kh_mon " &
                                    "LEFT JOIN dmPhongHoc p ON p.ID_phong = pp.ID_phong WHERE km.Hoc_ky = @hk AND km.Nam_hoc = @nh", P("@hk", mHoc_ky), P("@nh", mNam_hoc))
            For Each r As DataRow In plans.Rows
                ' Every plan gets at least one group, even when So_top is 0 or null. For example,
                ' So_top 3 gives rows with Top_thu 1, 2 and 3.
                For t As Integer = 1 To Math.Max(N(r("So_top")), 1)
                    Dim nr As DataRow = dt.Rows.Add(r.ItemArray)
                    ' ID_phong 0 means no room yet. ID_phan_bo stays null until an assignment is
                    ' found.
                    nr("Top_thu") = t : nr("ID_phong") = 0
                    Dim hit = pp.Select("ID_kh_mon = " & N(r("ID_kh_mon")) & " AND Top_thu = " & t)
                    ' The colons keep all three assignments inside the single-line If, so they run
                    ' only on a match. If there are several matches, the first one wins.
                    If hit.Length > 0 Then nr("ID_phong") = N(hit(0)("ID_phong")) : nr("Ten_phong") = Str(hit(0)("So_phong")) : nr("ID_phan_bo") = N(hit(0)("ID_phan_bo"))
                Next
            Next
            Return dt.DefaultView.ToTable(False, "ID_phan_bo", "ID_kh_mon", "Khoa_hoc", "ID_he", "ID_khoa", "ID_phong", "Ten_mon", "Ten_lop", "So_sv", "Ca_hoc", "Top_thu", "Ten_phong", "ID_cb", "Ho_ten")
        End Function

        ' Teaching notices by department: each lecturer's plans of the term with their periods.
        ' The teaching notice: per plan with a lecturer, actual and converted periods in the columns (and order) the screen lays
        ' out. Theory and exercise periods are converted by the year's class-size coefficient (TGQuyDoiHeSo, else 1), practice
        ' periods by the number of groups; Thoi_gian is the span of the plan's weeks.
        Public Function GiayBaoKeHoachGiangDayBoMon() As DataTable
            ' ShiftCode is not applied here, so Ca_hoc stays numeric to fit the Integer column
            ' below. Only plans that have a lecturer are listed.
            Dim src As DataTable = Q(PlanRows & "AND km.ID_cb IS NOT NULL ORDER BY m.ID_bm, gv.Ho_ten, l.Ten_lop", P("@hk", mHoc_ky), P("@nh", mNam_hoc))
            Dim hs As DataTable = Q("SELECT Tu_sinh_vien, Den_sinh_vien, He_so FROM TGQuyDoiHeSo WHERE Nam_hoc = @nh", P("@nh", mNam_hoc))
            ' The span comes from the plan's weekly rows, so a plan without weekly rows gets an
            ' empty Thoi_gian.
            Dim span As DataTable = Q("SELECT c.ID_kh_mon, MIN(w.Tu_ngay) AS Tu, MAX(w.Den_ngay) AS Den FROM PLAN_KehoachMonChiTiet c JOIN PLAN_KeHoachTuan w ON w.ID_kh_tuan = c.ID_kh_tuan " &
                                      "JOIN PLAN_KeHoachMon km ON km.ID_kh_mon = c.ID_kh_mon WHERE km.Hoc_ky = @hk AND km.Nam_hoc = @nh GROUP BY c.ID_kh_mon", P("@hk", mHoc_ky), P("@nh", mNam_hoc))
            Dim dt As New DataTable
            ' The column order must match the value order in the Rows.Add below; moving or adding
            ' a column means changing both.
            For Each c In "ID_he,ID_khoa,Khoa_hoc,ID_bm".Split(","c) : dt.Columns.Add(c, GetType(Integer)) : Next
            dt.Columns.Add("Ten_mon", GetType(String)) : dt.Columns.Add("Ten_lop", GetType(String)) : dt.Columns.Add("So_sv", GetType(Integer))
            For Each c In "So_tiet,LT,LT_quy_doi,TH,So_top,TH_quy_doi,BT,BT_quy_doi,BTL,BTL_quy_doi,Phu_dao,Thi_quy_doi,Tong_so_tiet_quy_doi".Split(","c) : dt.Columns.Add(c, GetType(Double)) : Next
            dt.Columns.Add("Thoi_gian", GetType(String)) : dt.Columns.Add("Thuc_tap", GetType(Double)) : dt.Columns.Add("Ca_hoc", GetType(Integer))
            For Each r As DataRow In src.Rows
                ' k stays 1 when no class-size band of the year contains so_sv.
                Dim so_sv As Integer = N(r("So_sv")), k As Double = 1
                For Each h As DataRow In hs.Rows
                    ' Both band bounds are inclusive and the first matching band wins. A
                    ' non-numeric He_so is passed over.
                    If so_sv >= N(h("Tu_sinh_vien")) AndAlso so_sv <= N(h("Den_sinh_vien")) AndAlso IsNumeric(h("He_so")) Then k = CDbl(h("He_so")) : Exit For
                Next
                ' top is at least 1, so practice periods are never multiplied by zero groups.
                Dim lt As Double = Num(r("LT")), th As Double = Num(r("TH")), bt As Double = Num(r("BT")), btl As Double = Num(r("BTL")), top As Integer = Math.Max(N(r("So_top")), 1)
                Dim w = span.Select("ID_kh_mon = " & N(r("ID_kh_mon")))
                ' Tu and Den come from the same grouped rows, so checking Tu alone is enough to
                ' use both.
                Dim thoi_gian As String = If(w.Length > 0 AndAlso IsDate(w(0)("Tu")), CDate(w(0)("Tu")).ToString("dd/MM/yyyy") & " - " & CDate(w(0)("Den")).ToString("dd/MM/yyyy"), "")
                ' For example, LT 30, TH 20, BT 10, BTL 5, 2 groups and k 1.2 give So_tiet 65,
                ' LT_quy_doi 36, TH_quy_doi 40, BT_quy_doi 12 and BTL_quy_doi 5 (copied
                ' unconverted). Phu_dao and Thi_quy_doi are 0, so the total is 93.
                dt.Rows.Add(N(r("ID_he")), N(r("ID_khoa")), N(r("Khoa_hoc")), N(r("ID_bm")), Str(r("Ten_mon")), Str(r("Ten_lop")), so_sv, lt + th + bt + btl,
                            lt, lt * k, th, top, th * top, bt, bt * k, btl, btl, 0, 0, lt * k + th * top + bt * k + btl, thoi_gian, Num(r("Thuc_tap")), N(r("Ca_hoc")))
            Next
            Return dt
        End Function

        Private Shared Function Num(v As Object) As Double
            ' Any non-numeric value, including a null, counts as 0.
            Return If(IsNumeric(v), CDbl(v), 0)
        End Function

        ' Spreads each plan of the classes (comma list; "0" = all) without weekly rows evenly over weeks Tu_tuan..Den_tuan of the year.
        Public Sub TaoKehoachChiTietMon(Hoc_ky As Integer, Nam_hoc As String, dsID_lops As String, Tu_tuan As Integer, Den_tuan As Integer)
            ' The weeks come from every plan whose Nam_hoc matches. Hoc_ky does not limit them; it
            ' only selects which plans are spread.
            Dim weeks As List(Of Integer) = Q("SELECT w.ID_kh_tuan FROM PLAN_KeHoachTuan w JOIN PLAN_KeHoachNam n ON n.ID_kh = w.ID_kh WHERE n.Nam_hoc = @nh AND w.Tuan_thu BETWEEN @tu AND @den ORDER BY w.Tuan_thu",
                                              P("@nh", If(Nam_hoc, "")), P("@tu", Tu_tuan), P("@den", Den_tuan)).Rows.Cast(Of DataRow).Select(Function(r) N(r(0))).ToList
            ' With no weeks there is nothing to spread, and this return also avoids dividing by
            ' zero below.
            If weeks.Count = 0 Then Return
            Dim ps As New List(Of SqlParameter) From {P("@hk", Hoc_ky), P("@nh", If(Nam_hoc, ""))}
            ' NOT EXISTS skips plans that already have weekly rows, so running this again never
            ' doubles a spread.
            Dim sql As String = "SELECT km.ID_kh_mon, ISNULL(km.Ly_thuyet,0) AS LT, ISNULL(km.Thuc_hanh,0) AS TH FROM PLAN_KeHoachMon km WHERE km.Hoc_ky = @hk AND km.Nam_hoc = @nh " &
                "AND NOT EXISTS (SELECT 1 FROM PLAN_KehoachMonChiTiet c WHERE c.ID_kh_mon = km.ID_kh_mon)"
            If If(dsID_lops, "").Trim <> "" AndAlso dsID_lops.Trim <> "0" Then sql &= " AND km.ID_lop IN (" & InList("lop", dsID_lops, ps) & ")"
            For Each r As DataRow In Q(sql, ps.ToArray).Rows
                Dim lt As Integer = N(r("LT")), th As Integer = N(r("TH"))
                For i As Integer = 0 To weeks.Count - 1
                    ' Each week gets the quotient, and the first weeks also get one period of the
                    ' remainder. For example, LT 10 over 4 weeks gives 3, 3, 2, 2, and TH 3 gives
                    ' 1, 1, 1, 0.
                    Dim a As Integer = lt \ weeks.Count + If(i < lt Mod weeks.Count, 1, 0), b As Integer = th \ weeks.Count + If(i < th Mod weeks.Count, 1, 0)
                    ' Weeks that would get no periods of either kind get no row.
                    If a + b = 0 Then Continue For
                    X("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, So_tiet, So_tiet_ly_thuyet, So_tiet_thuc_hanh) VALUES (@m, @t, @s, @a, @b)",
                      P("@m", N(r("ID_kh_mon"))), P("@t", weeks(i)), P("@s", a + b), P("@a", a), P("@b", b))
                Next
            Next
        End Sub

        ' Removes the plan with its weekly spread.
        Public Sub Delete_KeHoachMon(ID_kh_mon As Integer)
            ' The weekly rows go before the plan row, so none is left pointing at a missing plan.
            X("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = @id", P("@id", ID_kh_mon))
            X("DELETE FROM PLAN_KeHoachMon WHERE ID_kh_mon = @id", P("@id", ID_kh_mon))
            mDeleted.Add(ID_kh_mon) ' kept in the list: the callers delete while walking it by index
        End Sub
    End Class
End Namespace
