' Keeps screen-side planning state and stores it with parameterised SQL.
' PLAN_KeHoachMonChuyenNganh_BLL loads a year's subject plans (optionally one term) and their
' per-week periods once, in its constructor. SetValue and ClearValue edit those weeks in memory,
' and Save rewrites only the plans marked changed. KeHoachLamSang_BLL queues placements to add and
' delete, shows them in its weekly grid and overlap check before they are stored, and writes them
' in LuuKeHoach with deletes first. The remaining classes read and write shared elective groups
' and practice-room allocations directly.
Imports System.Data.SqlClient
Imports ESS.Objects

Namespace ESS
    ' The weekly spread of the term's subject plans for the specialisation screen: PLAN_KeHoachMon (ID_kh_mon = PLAN_KeHoachMonChuyenNganh_ID)
    ' with PLAN_KehoachMonChiTiet per week (ID_kh_tuan); edits are kept until Save.
    Public Class PLAN_KeHoachMonChuyenNganh_BLL
        Private ReadOnly mNam_hoc As String, mHoc_ky As Integer
        ''' <summary>
        ''' Keyed by ID_kh_mon. SetValue, ClearValue, Save and DataKeHoach all work on these model
        ''' objects, not on mData.
        ''' </summary>
        Private ReadOnly mList As New Dictionary(Of Integer, PLAN_KeHoachMonChuyenNganh_Model)
        ''' <summary>
        ''' IDs of plans edited since the last Save. Being a set, a plan edited twice is rewritten
        ''' once.
        ''' </summary>
        Private ReadOnly mChanged As New HashSet(Of Integer)
        ''' <summary>
        ''' The grid's base rows as loaded. DataKeHoach copies it, so repeated calls start from the
        ''' same columns.
        ''' </summary>
        Private mData As DataTable

        Public Sub New(Nam_hoc As String, Hoc_ky As Integer)
            mNam_hoc = If(Nam_hoc, "") : mHoc_ky = Hoc_ky
            ' Hoc_ky 0 takes every term of the year. TC repeats So_hoc_trinh for the grid, and
            ' NULL lecture and practice counts become 0.
            mData = Bussines.Q("SELECT km.ID_kh_mon AS PLAN_KeHoachMonChuyenNganh_ID, km.Hoc_ky, cn.Chuyen_nganh, l.Khoa_hoc, l.Ten_lop, dm.Ten_mon, km.So_hoc_trinh, km.So_hoc_trinh AS TC, " &
                "ISNULL(km.Ly_thuyet,0) AS Ly_thuyet, ISNULL(km.Thuc_hanh,0) AS Thuc_hanh FROM PLAN_KeHoachMon km JOIN STU_Lop l ON l.ID_lop = km.ID_lop JOIN dmMonHoc dm ON dm.ID_mon = km.ID_mon " &
                "LEFT JOIN dmChuyenNganh cn ON cn.ID_chuyen_nganh = l.ID_chuyen_nganh WHERE km.Nam_hoc = @nh AND (@hk = 0 OR km.Hoc_ky = @hk) ORDER BY cn.Chuyen_nganh, l.Khoa_hoc, dm.Ten_mon",
                Bussines.P("@nh", mNam_hoc), Bussines.P("@hk", Hoc_ky))
            For Each r As DataRow In mData.Rows
                Dim id As Integer = Bussines.N(r("PLAN_KeHoachMonChuyenNganh_ID"))
                mList(id) = New PLAN_KeHoachMonChuyenNganh_Model With {.PLAN_KeHoachMonChuyenNganh_ID = id, .Hoc_ky = Bussines.N(r("Hoc_ky")), .Ly_thuyet = Bussines.N(r("Ly_thuyet")), .Thuc_hanh = Bussines.N(r("Thuc_hanh"))}
            Next
            ' Returning here when no plan was loaded also avoids an empty IN list below.
            If mList.Count = 0 Then Return
            Dim ps As New List(Of SqlParameter)
            ' LT falls back to So_tiet when So_tiet_ly_thuyet is NULL, so rows holding only a
            ' total count as lecture periods. The IN list holds only loaded IDs, so the lookup
            ' below finds a loaded plan.
            For Each r As DataRow In Bussines.Q("SELECT ID_kh_mon, ID_kh_tuan, ISNULL(So_tiet_ly_thuyet, So_tiet) AS LT, ISNULL(So_tiet_thuc_hanh,0) AS TH FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon IN (" &
                                                Bussines.InList("km", String.Join(",", mList.Keys), ps) & ")", ps.ToArray).Rows
                mList(Bussines.N(r("ID_kh_mon"))).ChiTiet.Add(New PLAN_KeHoachMonChuyenNganh_ChiTiet_Model With {.Tuan_thu = Bussines.N(r("ID_kh_tuan")), .So_tiet_ly_thuyet = Bussines.N(r("LT")), .So_tiet_thuc_hanh = Bussines.N(r("TH"))})
            Next
        End Sub

        ' One row per plan: names, credits, K1/K2 (periods placed, by term), Con_lai and T_<ID_kh_tuan> per planned week (lecture and practice periods
        ' together: the screen's group rows add them up and its cells show them apart).
        Public Function DataKeHoach() As DataTable
            ' A copy, so the columns added here never reach mData.
            Dim dt As DataTable = mData.Copy
            For Each c In {"Hoc_ky_1", "Hoc_ky_2", "Con_lai"} : dt.Columns.Add(c, GetType(String)) : Next
            For Each r As DataRow In dt.Rows
                Dim k = mList(Bussines.N(r("PLAN_KeHoachMonChuyenNganh_ID")))
                ' Periods placed = Ly_thuyet + Thuc_hanh - Con_lai, shown only in the plan's own
                ' term column. For example, 30 + 15 - 5 on term 1 gives Hoc_ky_1 "40" and Hoc_ky_2
                ' "". Con_lai shows only when above 0.
                r("Hoc_ky_1") = If(k.Hoc_ky = 1, CStr(k.Ly_thuyet + k.Thuc_hanh - k.Con_lai), "") : r("Hoc_ky_2") = If(k.Hoc_ky = 2, CStr(k.Ly_thuyet + k.Thuc_hanh - k.Con_lai), "") : r("Con_lai") = If(k.Con_lai > 0, k.Con_lai.ToString, "")
                For Each c In k.ChiTiet
                    ' Week columns are created on first use, so only weeks that some plan has
                    ' appear. Other plans' cells in those columns stay DBNull.
                    If Not dt.Columns.Contains("T_" & c.Tuan_thu) Then dt.Columns.Add("T_" & c.Tuan_thu, GetType(String))
                    r("T_" & c.Tuan_thu) = c.So_tiet_ly_thuyet + c.So_tiet_thuc_hanh
                Next
            Next
            Return dt
        End Function

        Public Function SelectKeHoach(ID As Integer) As PLAN_KeHoachMonChuyenNganh_Model
            Dim k As PLAN_KeHoachMonChuyenNganh_Model = Nothing
            ' Nothing for an ID that was not loaded by the constructor.
            Return If(mList.TryGetValue(ID, k), k, Nothing)
        End Function

        Public Sub SetValue(k As PLAN_KeHoachMonChuyenNganh_Model, ID_kh_tuan As Integer, So_tiet_ly_thuyet As Integer, So_tiet_thuc_hanh As Integer)
            ' Removing first keeps at most one entry per week, so a second SetValue for the same
            ' week replaces the first.
            k.ChiTiet.RemoveAll(Function(c) c.Tuan_thu = ID_kh_tuan)
            k.ChiTiet.Add(New PLAN_KeHoachMonChuyenNganh_ChiTiet_Model With {.Tuan_thu = ID_kh_tuan, .So_tiet_ly_thuyet = So_tiet_ly_thuyet, .So_tiet_thuc_hanh = So_tiet_thuc_hanh})
            mChanged.Add(k.PLAN_KeHoachMonChuyenNganh_ID)
        End Sub

        Public Sub ClearValue(k As PLAN_KeHoachMonChuyenNganh_Model, ID_kh_tuan As Integer)
            k.ChiTiet.RemoveAll(Function(c) c.Tuan_thu = ID_kh_tuan)
            ' Marked changed even when no entry existed, so Save rewrites the plan's weeks anyway.
            mChanged.Add(k.PLAN_KeHoachMonChuyenNganh_ID)
        End Sub

        ' Rewrites the weekly rows of the changed plans; True when done.
        Public Function Save() As Boolean
            For Each id In mChanged
                ' All weekly rows of the plan are deleted first and the kept entries are then
                ' inserted, so weeks cleared in memory disappear from the table.
                Bussines.X("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = @m", Bussines.P("@m", id))
                ' Entries whose two counts add to 0 are not written, so SetValue(k, w, 0, 0) ends
                ' like ClearValue. So_tiet stores the sum: 2 lecture and 1 practice period give 3.
                For Each c In mList(id).ChiTiet.Where(Function(x) x.So_tiet_ly_thuyet + x.So_tiet_thuc_hanh > 0)
                    Bussines.X("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, So_tiet, So_tiet_ly_thuyet, So_tiet_thuc_hanh) VALUES (@m, @t, @s, @lt, @th)",
                               Bussines.P("@m", id), Bussines.P("@t", c.Tuan_thu), Bussines.P("@s", c.So_tiet_ly_thuyet + c.So_tiet_thuc_hanh), Bussines.P("@lt", c.So_tiet_ly_thuyet), Bussines.P("@th", c.So_tiet_thuc_hanh))
                Next
            Next
            ' Reached only when every write succeeded. A failing write leaves through its
            ' exception with mChanged intact, so a retry rewrites the same plans.
            mChanged.Clear()
            Return True
        End Function
    End Class
End Namespace

Namespace ESS.Bussines
    ' The shared elective groups of a curriculum (PLAN_ChuongTrinhDaoTaoNhomTuChonChung, PLAN_ChuongTrinhDaoTaoChiTiet.Nhom_tu_chon_chung).
    Public Class ChuongTrinhDaoTaoNhomTuChon_Bussines
        ''' <summary>
        ''' Used by ThemMoi_ESSNhomTuChonChung when the object carries no ID_dt.
        ''' </summary>
        Private ReadOnly mID_dt As Integer

        Public Sub New(ID_dt As Integer)
            mID_dt = ID_dt
        End Sub

        Private Shared Function Mon(ID_dt As Integer, cond As String, nhom As Integer) As DataTable
            ' Only electives (Tu_chon = 1) of the curriculum are listed. cond is SQL text from the
            ' two callers, and @n is always sent even when cond doesn't use it.
            Return Q("SELECT CAST(0 AS BIT) AS Chon, ct.ID_dt_mon, ct.ID_mon, dm.Ky_hieu, dm.Ten_mon, ct.So_hoc_trinh, ct.Ky_thu, ct.Nhom_tu_chon, ct.Nhom_tu_chon_chung FROM PLAN_ChuongTrinhDaoTaoChiTiet ct " &
                     "JOIN dmMonHoc dm ON dm.ID_mon = ct.ID_mon WHERE ct.ID_dt = @d AND ct.Tu_chon = 1 AND " & cond & " ORDER BY ct.Ky_thu, dm.Ten_mon", P("@d", ID_dt), P("@n", nhom))
        End Function

        ' Elective subjects in group Nhom (0 = in any group).
        Public Function HienThi_ESSChuongTrinhDaoTaoNhomTuChonChung_DanhSachDaNhom(ID_dt As Integer, Nhom As Integer) As DataTable
            ' Example: Nhom 0 lists the subjects of every group above 0, while Nhom 3 lists group
            ' 3 only.
            Return Mon(ID_dt, "((@n = 0 AND ISNULL(ct.Nhom_tu_chon_chung,0) > 0) OR (@n > 0 AND ct.Nhom_tu_chon_chung = @n))", Nhom)
        End Function

        ' Elective subjects in no shared group.
        Public Function HienThi_ESSChuongTrinhDaoTaoNhomTuChonChung_DanhSachChuaNhom(ID_dt As Integer, Nhom As Integer) As DataTable
            Return Mon(ID_dt, "ISNULL(ct.Nhom_tu_chon_chung,0) = 0", Nhom)
        End Function

        ' Removes the group's record (how many of its subjects are chosen); the subjects keep their group, as saving rewrites the record through it.
        Public Sub Xoa_ESSNhomTuChonChung(ID_dt As Integer, Nhom As Integer)
            X("DELETE FROM PLAN_ChuongTrinhDaoTaoNhomTuChonChung WHERE ID_dt = @d AND Nhom_tu_chon_chung = @n", P("@d", ID_dt), P("@n", Nhom))
        End Sub

        Public Sub ThemMoi_ESSNhomTuChonChung(o As ESSChuongTrinhDaoTaoNhomTuChonChung)
            ' o.ID_dt is used when above 0; otherwise the curriculum given to the constructor is
            ' used.
            X("INSERT INTO PLAN_ChuongTrinhDaoTaoNhomTuChonChung (ID_dt, Nhom_tu_chon_chung, So_nhom_tu_chon, So_nhom_tu_chon_dang_ky) VALUES (@d, @n, @s, @sd)",
              P("@d", If(o.ID_dt > 0, o.ID_dt, mID_dt)), P("@n", o.Nhom_tu_chon_chung), P("@s", o.So_nhom_tu_chon), P("@sd", o.So_nhom_tu_chon_dang_ky))
        End Sub
    End Class

    ' Clinical / practical placements of a term (PLAN_KeHoachLamSang): a department's group of classes does a subject's practice weeks.
    Public Class KeHoachLamSang_BLL
        ''' <summary>
        ''' Term and year are used by Check_TrungKeHoach's database query. mCa_hoc below 0 shows
        ''' every session; the parameterless constructor leaves it 0, which shows session 0 only.
        ''' </summary>
        Private ReadOnly mHoc_ky As Integer, mNam_hoc As String = "", mCa_hoc As Integer
        ''' <summary>
        ''' Placements queued by XepKeHoachLamSang; mDel below holds the ID_kh_ls values queued by
        ''' XoaKeHoach. LuuKeHoach writes and clears both.
        ''' </summary>
        Private ReadOnly mAdd As New List(Of KeHoachLamSang)
        Private ReadOnly mDel As New List(Of Integer)

        Public Sub New()
        End Sub

        Public Sub New(Hoc_ky As Integer, Nam_hoc As String, Ca_hoc As Integer)
            mHoc_ky = Hoc_ky : mNam_hoc = If(Nam_hoc, "") : mCa_hoc = Ca_hoc
        End Sub

        ' The term's subject plans of a department that have practice weeks (Thuc_tap), with their class and placement (weeks as text:
        ' the placement dialog blanks them when it deletes one).
        Public Function Load_MonHocLamSang(Hoc_ky As Integer, Nam_hoc As String, ID_bm As Integer) As DataTable
            ' Only plans with practice weeks, of subjects belonging to department ID_bm. The LEFT
            ' JOIN lists a plan once per placement, with NULL placement columns when it has none.
            Return Q("SELECT CAST(0 AS BIT) AS Chon, km.ID_kh_mon, km.ID_lop, l.Ten_lop, dm.ID_bm, dm.Ten_mon, km.Thuc_tap, ls.ID_kh_ls, CONVERT(NVARCHAR(10), ls.Tu_tuan) AS Tu_tuan, CONVERT(NVARCHAR(10), ls.Den_tuan) AS Den_tuan, ls.Nhom FROM PLAN_KeHoachMon km " &
                     "JOIN STU_Lop l ON l.ID_lop = km.ID_lop JOIN dmMonHoc dm ON dm.ID_mon = km.ID_mon LEFT JOIN PLAN_KeHoachLamSang ls ON ls.ID_kh_mon = km.ID_kh_mon " &
                     "WHERE km.Hoc_ky = @hk AND km.Nam_hoc = @nh AND dm.ID_bm = @bm AND ISNULL(km.Thuc_tap,0) > 0 ORDER BY l.Ten_lop", P("@hk", Hoc_ky), P("@nh", If(Nam_hoc, "")), P("@bm", ID_bm))
        End Function

        ' Rows = department and group, columns T.<ID_kh_tuan> = the classes placed there that week.
        Public Function Load_KeHoachLamSang(ID_kh As Integer, Hoc_ky As Integer, Nam_hoc As String) As DataTable
            ' The week list supplies one column per ID_kh_tuan and the week number Tuan_thu used
            ' to place each range.
            Dim weeks As DataTable = New KeHoachTuan_BLL().Load_KeHoachTuan_List(ID_kh.ToString)
            Dim dt As New DataTable
            dt.Columns.Add("Bo_mon", GetType(String)) : dt.Columns.Add("Nhom", GetType(Integer)) : dt.Columns.Add("ID_bm", GetType(Integer))
            For Each w As DataRow In weeks.Rows
                If Not dt.Columns.Contains("T." & w("ID_kh_tuan").ToString) Then dt.Columns.Add("T." & w("ID_kh_tuan").ToString, GetType(String))
            Next
            ' Each department with practice weeks in the term's subject plans has its first group's row, placed or not.
            For Each r As DataRow In Q("SELECT DISTINCT dm.ID_bm, bm.Bo_mon FROM PLAN_KeHoachMon km JOIN dmMonHoc dm ON dm.ID_mon = km.ID_mon JOIN dmBoMon bm ON bm.ID_bm = dm.ID_bm " &
                                       "WHERE km.Hoc_ky = @hk AND km.Nam_hoc = @nh AND ISNULL(km.Thuc_tap,0) > 0 ORDER BY bm.Bo_mon", P("@hk", Hoc_ky), P("@nh", If(Nam_hoc, ""))).Rows
                dt.Rows.Add(Str(r("Bo_mon")), 1, N(r("ID_bm")))
            Next
            ' Filtered by the session given at construction. Bo_mon is NULL when the department is
            ' not found.
            Dim ls As DataTable = Q("SELECT ls.ID_kh_ls, ls.ID_bm, bm.Bo_mon, ls.Nhom, ls.Tu_tuan, ls.Den_tuan, l.Ten_lop FROM PLAN_KeHoachLamSang ls JOIN PLAN_KeHoachMon km ON km.ID_kh_mon = ls.ID_kh_mon " &
                "JOIN STU_Lop l ON l.ID_lop = km.ID_lop LEFT JOIN dmBoMon bm ON bm.ID_bm = ls.ID_bm WHERE km.Hoc_ky = @hk AND km.Nam_hoc = @nh AND (@ca < 0 OR ls.Ca_hoc = @ca) ORDER BY bm.Bo_mon, ls.Nhom",
                P("@hk", Hoc_ky), P("@nh", If(Nam_hoc, "")), P("@ca", mCa_hoc))
            ' The placements made and deleted since the last save show as they will be saved.
            For Each k In mAdd.Where(Function(x) mCa_hoc < 0 OrElse x.Ca_hoc = mCa_hoc)
                ' Queued placements get ID_kh_ls 0 and no department name. The loop below places
                ' them by ID_bm and Nhom like stored ones.
                ls.Rows.Add(0, k.ID_bm, DBNull.Value, k.Nhom, k.Tu_tuan, k.Den_tuan, k.Ten_lop)
            Next
            For Each r As DataRow In ls.Rows
                ' Placements queued for deletion are already hidden, before any save.
                If mDel.Contains(N(r("ID_kh_ls"))) Then Continue For
                ' A department and group not yet in the grid, such as group 2, gets a new row.
                Dim row As DataRow = dt.Select("ID_bm = " & N(r("ID_bm")) & " AND Nhom = " & N(r("Nhom"))).FirstOrDefault
                If row Is Nothing Then row = dt.Rows.Add(Str(r("Bo_mon")), N(r("Nhom")), N(r("ID_bm")))
                For Each w As DataRow In weeks.Rows
                    ' The range is inclusive, so weeks 3 to 5 fill three columns. When two classes
                    ' share a week, the cell lists both, as "A, B".
                    If N(w("Tuan_thu")) < N(r("Tu_tuan")) OrElse N(w("Tuan_thu")) > N(r("Den_tuan")) Then Continue For
                    Dim col As String = "T." & w("ID_kh_tuan").ToString
                    row(col) = If(Str(row(col)) = "", "", Str(row(col)) & ", ") & Str(r("Ten_lop"))
                Next
            Next
            Return dt
        End Function

        ' True when the department's group already has a placement overlapping weeks Tu_tuan .. Tu_tuan + So_tuan - 1.
        Public Function Check_TrungKeHoach(ID_bm As Integer, Nhom As Integer, Tu_tuan As Integer, So_tuan As Integer) As Boolean
            ' Last week of the requested range; So_tuan of 0 or below counts as one week. For
            ' example, Tu_tuan 4 with 3 weeks gives weeks 4 to 6, and with 0 weeks gives week 4
            ' only.
            Dim den As Integer = Tu_tuan + Math.Max(So_tuan, 1) - 1
            ' Two ranges overlap when each starts no later than the other ends. Queued placements
            ' are checked first, then the stored ones of this term and year.
            If mAdd.Any(Function(k) k.ID_bm = ID_bm AndAlso k.Nhom = Nhom AndAlso k.Tu_tuan <= den AndAlso Tu_tuan <= k.Den_tuan) Then Return True
            Return N(S("SELECT COUNT(*) FROM PLAN_KeHoachLamSang ls JOIN PLAN_KeHoachMon km ON km.ID_kh_mon = ls.ID_kh_mon WHERE ls.ID_bm = @bm AND ls.Nhom = @n AND km.Hoc_ky = @hk AND km.Nam_hoc = @nh " &
                       "AND ls.Tu_tuan <= @den AND ls.Den_tuan >= @tu", P("@bm", ID_bm), P("@n", Nhom), P("@hk", mHoc_ky), P("@nh", mNam_hoc), P("@den", den), P("@tu", Tu_tuan))) > 0
        End Function

        Public Sub XepKeHoachLamSang(k As KeHoachLamSang)
            mAdd.Add(k)
        End Sub

        Public Sub XoaKeHoach(ID_kh_ls As Integer)
            mDel.Add(ID_kh_ls)
        End Sub

        Public Sub LuuKeHoach()
            ' Deletes run before inserts, and both queues are emptied only after every statement
            ' has run. A failing statement leaves both queues filled.
            For Each id In mDel
                X("DELETE FROM PLAN_KeHoachLamSang WHERE ID_kh_ls = @id", P("@id", id))
            Next
            For Each k In mAdd
                X("INSERT INTO PLAN_KeHoachLamSang (ID_kh_mon, ID_bm, Nhom, Tu_tuan, Den_tuan, Ca_hoc) VALUES (@m, @bm, @n, @tu, @den, @ca)",
                  P("@m", k.ID_kh_mon), P("@bm", k.ID_bm), P("@n", k.Nhom), P("@tu", k.Tu_tuan), P("@den", k.Den_tuan), P("@ca", k.Ca_hoc))
            Next
            mDel.Clear() : mAdd.Clear()
        End Sub
    End Class

    ' Practice rooms of the practice groups (Top_thu) of subject plans (PLAN_PhanPhongThucHanh); the load lists the saved ones.
    Public Class PhanPhongThucHanh_BLL
        Public Function Load_PhanPhongThucHanh(Hoc_ky As Integer, Nam_hoc As String, ID_khoa As Integer) As DataTable
            ' Only plans with practice hours (Thuc_hanh above 0) are listed. ID_khoa 0 takes every
            ' faculty's classes.
            Return Q("SELECT pp.ID_phan_bo, km.ID_kh_mon, l.Ten_lop, dm.Ten_mon, km.So_top, pp.Top_thu, pp.ID_phong, p.So_phong AS Ten_phong, pp.ID_cb, gv.Ho_ten FROM PLAN_KeHoachMon km " &
                     "JOIN STU_Lop l ON l.ID_lop = km.ID_lop JOIN dmMonHoc dm ON dm.ID_mon = km.ID_mon JOIN PLAN_PhanPhongThucHanh pp ON pp.ID_kh_mon = km.ID_kh_mon " &
                     "LEFT JOIN dmPhongHoc p ON p.ID_phong = pp.ID_phong LEFT JOIN PLAN_GiaoVien gv ON gv.ID_cb = pp.ID_cb " &
                     "WHERE km.Hoc_ky = @hk AND km.Nam_hoc = @nh AND ISNULL(km.Thuc_hanh,0) > 0 AND (@k = 0 OR l.ID_khoa = @k) ORDER BY l.Ten_lop, dm.Ten_mon, pp.Top_thu",
                     P("@hk", Hoc_ky), P("@nh", If(Nam_hoc, "")), P("@k", ID_khoa))
        End Function

        Public Function CheckExist_PhanPhongThucHanh(ID_kh_mon As Integer, Top_thu As Integer) As Boolean
            ' Looks for an allocation of the same plan and practice group (Top_thu).
            Return N(S("SELECT COUNT(*) FROM PLAN_PhanPhongThucHanh WHERE ID_kh_mon = @m AND Top_thu = @t", P("@m", ID_kh_mon), P("@t", Top_thu))) > 0
        End Function

        Public Sub Insert_PhanPhongThucHanh(ID_kh_mon As Integer, Top_thu As Integer, ID_phong As Object, ID_cb As Object)
            ' A room ID that is not above 0 is stored as NULL, and so is an empty lecturer ID.
            X("INSERT INTO PLAN_PhanPhongThucHanh (ID_kh_mon, Top_thu, ID_phong, ID_cb) VALUES (@m, @t, @p, @c)", P("@m", ID_kh_mon), P("@t", Top_thu),
              P("@p", If(N(ID_phong) > 0, CType(N(ID_phong), Object), DBNull.Value)), P("@c", If(Str(ID_cb) = "", DBNull.Value, CType(Str(ID_cb), Object))))
        End Sub

        Public Sub Update_PhanPhongThucHanh(ID_kh_mon As Integer, Top_thu As Integer, ID_phong As Object, ID_phan_bo As Integer, ID_cb As Object)
            ' ID_phan_bo picks the row, so the allocation can also be moved to another plan or
            ' practice group.
            X("UPDATE PLAN_PhanPhongThucHanh SET ID_kh_mon = @m, Top_thu = @t, ID_phong = @p, ID_cb = @c WHERE ID_phan_bo = @id", P("@m", ID_kh_mon), P("@t", Top_thu),
              P("@p", If(N(ID_phong) > 0, CType(N(ID_phong), Object), DBNull.Value)), P("@c", If(Str(ID_cb) = "", DBNull.Value, CType(Str(ID_cb), Object))), P("@id", ID_phan_bo))
        End Sub

        Public Sub Delete_PhanPhongThucHanh(ID_phan_bo As Integer)
            X("DELETE FROM PLAN_PhanPhongThucHanh WHERE ID_phan_bo = @id", P("@id", ID_phan_bo))
        End Sub
    End Class

    ' Departments (the screen only creates it).
    Public Class BoMon_BLL
    End Class
End Namespace
