' Reads a term's subject plans and spreads their periods over the weeks of the term, one stored
' row per plan and week in PLAN_KehoachMonChiTiet. The constructors fill the mKeHoachMon cache
' through KeHoachMonTable, and also load the two period-counting settings tables.
' XepKeHoachThuCong and XepKeHoachTuDong only fill mPending, which LuuKeHoach later writes through
' WriteWeek. Grid and XuatBaocao_KehoachMon_TKB_Chitiet show those pending weeks over the stored
' ones. The _New, LopGhep, Xoa and SaoChep methods write through WriteWeek at once. The report
' methods turn the stored rows into grids with one "T.<ID_kh_tuan>" column per week, or into a
' long list for printing.
Imports System.Data.SqlClient
Imports ESS.Objects
Imports ESSConnect

Namespace ESS.Bussines
    ' The settings of how a subject's periods are counted: by total (Plan_KeHoachMonLuaChonTongTiet) or by component (..ThanhPhanMon).
    Public Class KehoachMonChiTiet_DAL
        ''' <summary>
        ''' Returns the rows in ID order. Baocao_KehoachMon_Chitiet_new2 reads Loai_tiet as a column
        ''' name of the grid and He_so as its weight.
        ''' </summary>
        Public Function Load_Plan_KeHoachMonLuaChonTongTiet() As DataTable
            Return Q("SELECT ID, Loai_tiet, Ten_loai_tiet, He_so FROM Plan_KeHoachMonLuaChonTongTiet ORDER BY ID")
        End Function

        ''' <summary>
        ''' Returns the same columns as the total-period settings, from the component table, in ID
        ''' order.
        ''' </summary>
        Public Function Load_Plan_KeHoachMonLuaThanhPhanMon() As DataTable
            Return Q("SELECT ID, Loai_tiet, Ten_loai_tiet, He_so FROM Plan_KeHoachMonLuaChonThanhPhanMon ORDER BY ID")
        End Function
    End Class

    ' The weekly spread of each subject plan (PLAN_KeHoachMon) over the weeks of the year (PLAN_KehoachMonChiTiet.So_tiet).
    ' Grids show one row per subject plan and one column "T.<ID_kh_tuan>" per week.
    Partial Public Class KehoachMonChiTiet_BLL
        ''' <summary>
        ''' Filled only by the filtered constructors. SaoChep uses mHoc_ky and mNam_hoc to limit the
        ''' source plans, and there 0 and "" mean no limit.
        ''' </summary>
        Private mHoc_ky As Integer
        Private mNam_hoc As String = ""
        Private mdsID_lops As String = "0"
        ''' <summary>
        ''' Cache of plans keyed by ID_kh_mon. Load fills it, getKeHoachMon adds to it on a miss,
        ''' and SetKeHoachMon replaces entries.
        ''' </summary>
        Private ReadOnly mKeHoachMon As New Dictionary(Of Integer, KeHoachMon)
        ' Changes waiting for LuuKeHoach: (ID_kh_mon, ID_kh_tuan) -> periods (0 removes the week).
        Private ReadOnly mPending As New Dictionary(Of Tuple(Of Integer, Integer), Integer)
        Public Property isXepTongTiet As Boolean
        Public Property dtThietLapTongTiet As DataTable
        Public Property dtThietLapThanhPhanMon As DataTable

        ''' <summary>
        ''' The text ends with a space so that a WHERE clause can be appended directly. The
        ''' curriculum join picks the lowest ID_dt_mon, so each plan gets at most one curriculum
        ''' row. Chon is a fixed false column for grid check boxes. isCheckGen is true once credit
        ''' classes exist for the plan.
        ''' </summary>
        Private Const SelectMon As String =
            "SELECT km.ID_kh_mon, ISNULL(lg.ID_kh_mons, '') AS ID_kh_mons, km.ID_lop, ISNULL(lg.ID_lops, '') AS ID_lops, l.Ten_lop, km.ID_mon, m.Ky_hieu, m.Ten_mon, km.STT_mon, " &
            "km.So_hoc_trinh, km.Ly_thuyet, km.Thuc_hanh, km.Bai_tap, km.Bai_tap_lon, km.Thuc_tap, km.So_top, km.So_lop_lt AS So_lop_LT, km.Tong_so_tiet, km.Hoc_ky, km.Nam_hoc, " &
            "ISNULL(km.ID_cb, '') AS ID_cb, gv.Ma_cb, gv.Ho_ten, km.ID_cb2, km.ID_cb3, ISNULL(km.ID_phong_hoc, 0) AS ID_phong_hoc, ph.So_phong, ISNULL(km.ID_lop_ghep, 0) AS ID_lop_ghep, ISNULL(lg.Ten_lop_ghep, '') AS Ten_lop_ghep, l.ID_he, h.Ten_he, l.Khoa_hoc, l.Nien_khoa, l.ID_khoa, l.ID_chuyen_nganh, cn.Chuyen_nganh, " &
            "m.ID_bm AS ID_bo_mon, bm.Bo_mon, l.ID_dt, ISNULL(l.ID_co_so_dt, 0) AS ID_co_so, l.So_sv AS Si_so, CAST(0 AS BIT) AS Chon, cn.ID_nganh, bm.ID_khoa AS ID_khoa_mon, " &
            "ct.Tu_chon, ct.Tu_hoc, ct.Thao_luan, ct.Thi_nghiem, ct.Tich_hop, ct.Kiem_tra, " &
            "CAST(CASE WHEN EXISTS (SELECT 1 FROM PLAN_LopTinChi_TC t WHERE t.ID_kh_mon = km.ID_kh_mon) THEN 1 ELSE 0 END AS BIT) AS isCheckGen " &
            "FROM PLAN_KeHoachMon km JOIN STU_Lop l ON l.ID_lop = km.ID_lop JOIN dmMonHoc m ON m.ID_mon = km.ID_mon " &
            "LEFT JOIN PLAN_GiaoVien gv ON gv.ID_cb = km.ID_cb LEFT JOIN dmPhongHoc ph ON ph.ID_phong = km.ID_phong_hoc " &
            "LEFT JOIN PLAN_LopGhep lg ON lg.ID_lop_ghep = km.ID_lop_ghep LEFT JOIN dmHe h ON h.ID_he = l.ID_he " &
            "LEFT JOIN dmChuyenNganh cn ON cn.ID_chuyen_nganh = l.ID_chuyen_nganh LEFT JOIN dmBoMon bm ON bm.ID_bm = m.ID_bm " &
            "LEFT JOIN PLAN_ChuongTrinhDaoTaoChiTiet ct ON ct.ID_dt_mon = (SELECT MIN(x.ID_dt_mon) FROM PLAN_ChuongTrinhDaoTaoChiTiet x WHERE x.ID_dt = l.ID_dt AND x.ID_mon = km.ID_mon) "

        Public Sub New()
        End Sub

        ''' <summary>
        ''' A null Nam_hoc becomes "" and a null class list becomes "0", which KeHoachMonTable reads
        ''' as all classes.
        ''' </summary>
        Public Sub New(Hoc_ky As Integer, Nam_hoc As String, dsID_lops As String)
            mHoc_ky = Hoc_ky : mNam_hoc = If(Nam_hoc, "") : mdsID_lops = If(dsID_lops, "0")
            Load(KeHoachMonTable(Hoc_ky, Nam_hoc, dsID_lops, 0, 0, ""))
        End Sub

        ' Plans of the classes of one level/intake; Nganh_chuyen_nganh and Khoa are 0 for all.
        Public Sub New(Hoc_ky As Integer, Nam_hoc As String, ID_he As Integer, Khoa_hoc As Integer, ID_chuyen_nganh As Integer, ID_khoa As Integer)
            ' mdsID_lops keeps its default "0" here. The major and faculty ids go into the SQL as
            ' literal text, and only when they are positive.
            mHoc_ky = Hoc_ky : mNam_hoc = If(Nam_hoc, "")
            Dim extra As String = ""
            If ID_chuyen_nganh > 0 Then extra &= " AND l.ID_chuyen_nganh = " & ID_chuyen_nganh
            If ID_khoa > 0 Then extra &= " AND l.ID_khoa = " & ID_khoa
            Load(KeHoachMonTable(Hoc_ky, Nam_hoc, "0", ID_he, Khoa_hoc, extra))
        End Sub

        ''' <summary>
        ''' Clears the cache first, so only the plans of the last query stay. If the query returns
        ''' the same ID_kh_mon twice, the later row wins.
        ''' </summary>
        Private Sub Load(dt As DataTable)
            mKeHoachMon.Clear()
            For Each r As DataRow In dt.Rows
                mKeHoachMon(N(r("ID_kh_mon"))) = ToKeHoachMon(r)
            Next
            Dim dal As New KehoachMonChiTiet_DAL
            dtThietLapTongTiet = dal.Load_Plan_KeHoachMonLuaChonTongTiet()
            dtThietLapThanhPhanMon = dal.Load_Plan_KeHoachMonLuaThanhPhanMon()
        End Sub

        ''' <summary>
        ''' A So_hoc_trinh that is not numeric, such as NULL, becomes 0.
        ''' </summary>
        Private Shared Function ToKeHoachMon(r As DataRow) As KeHoachMon
            Return New KeHoachMon With {.ID_kh_mon = N(r("ID_kh_mon")), .ID_kh_mons = Str(r("ID_kh_mons")), .ID_lop = N(r("ID_lop")), .ID_lops = Str(r("ID_lops")),
                .ID_mon = N(r("ID_mon")), .STT_mon = N(r("STT_mon")), .So_hoc_trinh = If(IsNumeric(r("So_hoc_trinh")), CDbl(r("So_hoc_trinh")), 0),
                .Ly_thuyet = N(r("Ly_thuyet")), .Thuc_hanh = N(r("Thuc_hanh")), .Bai_tap = N(r("Bai_tap")), .Bai_tap_lon = N(r("Bai_tap_lon")),
                .Thuc_tap = N(r("Thuc_tap")), .So_top = N(r("So_top")), .So_lop_LT = N(r("So_lop_LT")), .Hoc_ky = N(r("Hoc_ky")), .Nam_hoc = Str(r("Nam_hoc")),
                .ID_cb = Str(r("ID_cb")), .Ma_cb = Str(r("Ma_cb")), .Ho_ten = Str(r("Ho_ten")), .ID_phong_hoc = N(r("ID_phong_hoc")), .So_phong = Str(r("So_phong")),
                .ID_lop_ghep = N(r("ID_lop_ghep")), .Lop_Ghep = Str(r("Ten_lop_ghep"))}
        End Function

        ' Subject plans of a term for a class list ("0" or "" = all classes).
        Private Function KeHoachMonTable(Hoc_ky As Integer, Nam_hoc As String, dsID_lops As String, ID_he As Integer, Khoa_hoc As Integer, extra As String) As DataTable
            ' Hoc_ky and Nam_hoc always filter; the class, level and intake filters are added only
            ' when given.
            Dim ps As New List(Of SqlParameter) From {P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", If(Nam_hoc, ""))}
            Dim sql As String = SelectMon & "WHERE km.Hoc_ky = @Hoc_ky AND km.Nam_hoc = @Nam_hoc"
            Dim lops As String = If(dsID_lops, "").Trim
            ' A blank list or "0" leaves out the class filter, so every class of the term is
            ' returned.
            If lops <> "" AndAlso lops <> "0" Then sql &= " AND km.ID_lop IN (" & InList("lop", lops, ps) & ")"
            If ID_he > 0 Then sql &= " AND l.ID_he = @ID_he" : ps.Add(P("@ID_he", ID_he))
            If Khoa_hoc > 0 Then sql &= " AND l.Khoa_hoc = @Khoa_hoc" : ps.Add(P("@Khoa_hoc", Khoa_hoc))
            ' extra is appended as raw text after the parameterised conditions and before ORDER
            ' BY, so it must begin with " AND".
            Return Q(sql & extra & " ORDER BY l.Ten_lop, km.STT_mon, m.Ten_mon", ps.ToArray)
        End Function

        ' Week range of a term (PLAN_KeHoachKy).
        Public Sub Load_PLAN_KeHoachKy(Hoc_ky As Integer, Nam_hoc As String, ByRef Tu_tuan As Integer, ByRef Den_tuan As Integer)
            ' Only the first matching row is read.
            Dim dt As DataTable = Q("SELECT Tu_tuan, Den_tuan FROM PLAN_KeHoachKy WHERE Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc", P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", If(Nam_hoc, "")))
            ' When the term has no row, Tu_tuan and Den_tuan keep whatever values the caller
            ' passed in.
            If dt.Rows.Count > 0 Then
                Tu_tuan = N(dt.Rows(0)("Tu_tuan")) : Den_tuan = N(dt.Rows(0)("Den_tuan"))
            End If
        End Sub

        Public Function getKeHoachMon(ID As Integer) As KeHoachMon
            Dim k As KeHoachMon = Nothing
            ' A cached plan is returned as it is, without going back to the database.
            If mKeHoachMon.TryGetValue(ID, k) Then Return k
            Dim dt As DataTable = Q(SelectMon & "WHERE km.ID_kh_mon = @ID", P("@ID", ID))
            ' An unknown ID gets a new plan holding only its ID. It is not cached, so each later
            ' call builds a fresh one and edits made to it are lost.
            If dt.Rows.Count = 0 Then Return New KeHoachMon With {.ID_kh_mon = ID}
            k = ToKeHoachMon(dt.Rows(0))
            mKeHoachMon(ID) = k
            Return k
        End Function

        Public Sub SetKeHoachMon(ID As Integer, khMon As KeHoachMon)
            mKeHoachMon(ID) = khMon
        End Sub

        ' Subject plans picked for spreading: periods to place a week (So_tiet_ly_thuyet, So_tiet_thuc_hanh; 0 till a caller or the dialog sets them) and in all (Tong_*).
        Public Function ThongTinKeHoachMon(ID_lop As Integer, ID_kh_mons As IEnumerable) As DataTable
            Dim ps As New List(Of SqlParameter)
            ' Each item is turned into text with ToString and the items are joined by commas, so
            ' the sequence should hold only plan ids.
            Dim ids As String = String.Join(",", ID_kh_mons.Cast(Of Object).Select(Function(o) o.ToString))
            Dim dt As DataTable = Q(SelectMon & "WHERE km.ID_kh_mon IN (" & InList("km", ids, ps) & ") ORDER BY km.STT_mon", ps.ToArray)
            dt.Columns.Add("So_tiet_ly_thuyet", GetType(Integer))
            dt.Columns.Add("So_tiet_thuc_hanh", GetType(Integer))
            dt.Columns.Add("Tong_tiet", GetType(Integer))
            dt.Columns.Add("Tong_so_ly_thuyet", GetType(Integer))
            dt.Columns.Add("Tong_so_thuc_hanh", GetType(Integer))
            dt.Columns.Add("Tong_so", GetType(Integer))
            For Each r As DataRow In dt.Rows
                ' The periods per week start at 0. XepKeHoachThuCong places nothing until they are
                ' filled in.
                r("So_tiet_ly_thuyet") = 0 : r("So_tiet_thuc_hanh") = 0
                ' Tong_tiet is the amount XepKeHoachTuDong spreads, for example 30 theory plus 15
                ' practice gives 45.
                r("Tong_tiet") = N(r("Ly_thuyet")) + N(r("Thuc_hanh"))
                r("Tong_so_ly_thuyet") = N(r("Ly_thuyet")) : r("Tong_so_thuc_hanh") = N(r("Thuc_hanh")) : r("Tong_so") = r("Tong_tiet")
            Next
            Return dt
        End Function

        Private Sub SetField(ID_kh_mon As Integer, field As String, value As Object)
            ' The column name is put straight into the SQL text, so callers pass fixed column
            ' names. A value of Nothing or an empty string is stored as NULL.
            X("UPDATE PLAN_KeHoachMon SET " & field & " = @v WHERE ID_kh_mon = @ID", P("@v", If(value Is Nothing OrElse value.ToString = "", DBNull.Value, value)), P("@ID", ID_kh_mon))
        End Sub

        Public Sub SetGiaoVien(ID_kh_mon As Integer, ID_cb As String, Ho_ten As String)
            ' The database column and the cached plan are both updated; getKeHoachMon loads the
            ' plan first on a cache miss.
            SetField(ID_kh_mon, "ID_cb", ID_cb)
            Dim k = getKeHoachMon(ID_kh_mon) : k.ID_cb = ID_cb : k.Ho_ten = Ho_ten
        End Sub

        Public Sub SetGiaoVien2(ID_kh_mon As Integer, ID_cb As String, Ho_ten As String)
            ' Only the database column changes; the cached KeHoachMon stays as it is. SetGiaoVien3
            ' behaves the same way for ID_cb3.
            SetField(ID_kh_mon, "ID_cb2", ID_cb)
        End Sub

        Public Sub SetGiaoVien3(ID_kh_mon As Integer, ID_cb As String, Ho_ten As String)
            SetField(ID_kh_mon, "ID_cb3", ID_cb)
        End Sub

        Public Sub SetPhongHoc(ID_kh_mon As Integer, ID_phong_hoc As Integer, So_phong As String)
            ' A room id of 0 or less is stored as NULL, while the cached plan keeps the number
            ' that was passed in.
            SetField(ID_kh_mon, "ID_phong_hoc", If(ID_phong_hoc > 0, CType(ID_phong_hoc, Object), Nothing))
            Dim k = getKeHoachMon(ID_kh_mon) : k.ID_phong_hoc = ID_phong_hoc : k.So_phong = So_phong
        End Sub

        ' Weeks of the plan of the term, in order, from the week whose ID_kh_tuan is c1 to the one whose ID_kh_tuan is c2.
        Private Function WeeksBetween(c1 As Integer, c2 As Integer) As List(Of Integer)
            ' Both ends must exist as weeks. The range is taken by Tuan_thu within c1's week plan
            ' (ID_kh), not by ID, so a c2 whose Tuan_thu is below c1's gives an empty list.
            Dim dt As DataTable = Q("SELECT w.ID_kh_tuan FROM PLAN_KeHoachTuan w JOIN PLAN_KeHoachTuan a ON a.ID_kh_tuan = @c1 JOIN PLAN_KeHoachTuan b ON b.ID_kh_tuan = @c2 " &
                                    "WHERE w.ID_kh = a.ID_kh AND w.Tuan_thu BETWEEN a.Tuan_thu AND b.Tuan_thu ORDER BY w.Tuan_thu", P("@c1", c1), P("@c2", c2))
            Return dt.Rows.Cast(Of DataRow).Select(Function(r) N(r(0))).ToList
        End Function

        ' Places each row's periods a week, So_tiet_ly_thuyet (+ So_tiet_thuc_hanh), in every week c1..c2; kept until LuuKeHoach.
        Public Sub XepKeHoachThuCong(dtb As DataTable, c1 As Integer, c2 As Integer)
            Dim weeks = WeeksBetween(c1, c2)
            For Each r As DataRow In dtb.Rows
                ' Practice periods are added only when the table has that column. The sum is
                ' stored as theory by LuuKeHoach.
                Dim total As Integer = N(r("So_tiet_ly_thuyet")) + If(dtb.Columns.Contains("So_tiet_thuc_hanh"), N(r("So_tiet_thuc_hanh")), 0)
                For Each w As Integer In weeks
                    ' The same plan and week set again replaces the earlier pending value.
                    mPending(Tuple.Create(N(r("ID_kh_mon")), w)) = total
                Next
            Next
        End Sub

        ' Spreads by a repeating per-week pattern ("2-3": 2, 3, 2, 3 ...) capped at MaxTiet a week, until each row's periods (Tong_tiet) are placed.
        Public Sub XepKeHoachTuDong(dtb As DataTable, Pattern As String, MaxTiet As Integer, c1 As Integer, c2 As Integer)
            Dim weeks = WeeksBetween(c1, c2)
            ' Parts that are not numbers are dropped, so "2-x-3" acts as "2-3".
            Dim steps = If(Pattern, "").Split("-"c).Where(Function(x) IsNumeric(x)).Select(Function(x) CInt(x)).ToList
            ' With no weeks in range or no usable steps, nothing is placed.
            If weeks.Count = 0 OrElse steps.Count = 0 Then Return
            For Each r As DataRow In dtb.Rows
                Dim left As Integer = N(r("Tong_tiet"))
                For i As Integer = 0 To weeks.Count - 1
                    ' Example: pattern "2-3", MaxTiet 2 and Tong_tiet 7 over five weeks gives 2,
                    ' 2, 2, 1, 0. A period count larger than the weeks can hold stays unplaced.
                    Dim v As Integer = Math.Min(Math.Min(steps(i Mod steps.Count), MaxTiet), left)
                    ' Weeks that get 0 are still recorded. LuuKeHoach turns them into deletions,
                    ' which clears older stored values in those weeks.
                    mPending(Tuple.Create(N(r("ID_kh_mon")), weeks(i))) = v
                    left -= v
                Next
            Next
        End Sub

        ' Writes the pending spread to PLAN_KehoachMonChiTiet.
        Public Sub LuuKeHoach()
            For Each kv In mPending
                ' WriteWeek is called with its default practice count of 0, so every pending week
                ' is stored wholly as theory.
                WriteWeek(kv.Key.Item1, kv.Key.Item2, kv.Value)
            Next
            ' The pending list is cleared only after every write has run. If a write throws, the
            ' list is kept, and a later call writes every entry again.
            mPending.Clear()
        End Sub

        Private Sub WriteWeek(ID_kh_mon As Integer, ID_kh_tuan As Integer, So_tiet As Integer, Optional Thuc_hanh As Integer = 0)
            ' Deleting first keeps at most one row per plan and week from this code, and a count
            ' of 0 or less leaves the week empty.
            X("DELETE FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = @m AND ID_kh_tuan = @t", P("@m", ID_kh_mon), P("@t", ID_kh_tuan))
            If So_tiet > 0 Then
                ' Theory is the total less practice. For example, 5 periods with 2 practice are
                ' stored as 3 theory and 2 practice.
                X("INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_mon, ID_kh_tuan, So_tiet, So_tiet_ly_thuyet, So_tiet_thuc_hanh) VALUES (@m, @t, @s, @lt, @th)",
                  P("@m", ID_kh_mon), P("@t", ID_kh_tuan), P("@s", So_tiet), P("@lt", So_tiet - Thuc_hanh), P("@th", Thuc_hanh))
            End If
        End Sub

        ' Sets one week cell from a result row's periods a week (So_tiet_ly_thuyet + So_tiet_thuc_hanh; none clears it) and stores it, theory and practice apart.
        Public Sub XepKeHoachThuCong_New(dtSource As DataTable, rResult As DataRow, ID_kh_tuan As Integer)
            Dim ID_kh_mon As Integer = N(rResult("ID_kh_mon"))
            Dim t As DataTable = rResult.Table
            ' A missing column counts as 0, so a result table without practice stores all periods
            ' as theory.
            Dim th As Integer = If(t.Columns.Contains("So_tiet_thuc_hanh"), N(rResult("So_tiet_thuc_hanh")), 0)
            Dim v As Integer = If(t.Columns.Contains("So_tiet_ly_thuyet"), N(rResult("So_tiet_ly_thuyet")), 0) + th
            WriteWeek(ID_kh_mon, ID_kh_tuan, v, th)
            ' Only the grid row of the plan changes; mPending is not touched.
            SetCell(dtSource, ID_kh_mon, ID_kh_tuan, If(v > 0, CType(v, Object), DBNull.Value))
        End Sub

        Private Shared Sub SetCell(dt As DataTable, ID_kh_mon As Integer, ID_kh_tuan As Integer, v As Object)
            ' Grid names its week columns "T.<ID_kh_tuan>". A table without that column, or no
            ' table at all, is left alone.
            Dim col As String = "T." & ID_kh_tuan
            If dt Is Nothing OrElse Not dt.Columns.Contains(col) Then Return
            For Each r As DataRow In dt.Select("ID_kh_mon = " & ID_kh_mon)
                ' Grid creates its week columns as String, so the number is converted to text
                ' there, while DBNull is kept as DBNull.
                r(col) = If(dt.Columns(col).DataType Is GetType(String), If(IsDBNull(v), v, v.ToString), v)
            Next
        End Sub

        ' A merged class takes the weekly spread of the sample row.
        Public Sub XepKeHoachThuCongLopGhep(dtSource As DataTable, rTarget As DataRow, rSample As DataRow)
            Dim ID_kh_mon As Integer = N(rTarget("ID_kh_mon"))
            For Each c As DataColumn In rSample.Table.Columns
                ' Only columns named "T." followed by a number are weeks. Other columns of the
                ' sample row are skipped.
                If Not c.ColumnName.StartsWith("T.") OrElse Not IsNumeric(c.ColumnName.Substring(2)) Then Continue For
                ' Every week column of the sample is written to the target plan, so a week whose
                ' value comes out as 0 is deleted from the target.
                WriteWeek(ID_kh_mon, CInt(c.ColumnName.Substring(2)), N(rSample(c)))
                ' The grid cell is copied only when the grid has that week column; the database
                ' write happens either way.
                If dtSource.Columns.Contains(c.ColumnName) Then rTarget(c.ColumnName) = rSample(c)
            Next
        End Sub

        Public Sub XoaKeHoach(ID_kh_mon As Integer, ID_kh_tuan As Integer)
            ' The week is dropped from mPending too, so a later LuuKeHoach does not bring it back.
            mPending.Remove(Tuple.Create(ID_kh_mon, ID_kh_tuan))
            WriteWeek(ID_kh_mon, ID_kh_tuan, 0)
        End Sub

        Public Sub XoaKeHoach_New(dtSource As DataTable, ID_kh_mon As Integer, ID_kh_tuan As Integer)
            ' Unlike XoaKeHoach, this leaves mPending as it is and clears the grid cell instead.
            WriteWeek(ID_kh_mon, ID_kh_tuan, 0)
            SetCell(dtSource, ID_kh_mon, ID_kh_tuan, DBNull.Value)
        End Sub

        ' Copies the spread of every subject of class ID_lop1 in weeks from..to onto the same subjects of class ID_lop2.
        Public Sub SaoChepKeHoachMon(ID_kh_tuan1 As Integer, ID_kh_tuan2 As Integer, ID_lop1 As Integer, ID_lop2 As Integer)
            SaoChep(ID_kh_tuan1, ID_kh_tuan2, ID_lop1, ID_lop2, 0)
        End Sub

        Public Sub SaoChepKeHoachLopMon(ID_kh_tuan1 As Integer, ID_kh_tuan2 As Integer, ID_lop1 As Integer, ID_lop2 As Integer, ID_mon As Integer)
            SaoChep(ID_kh_tuan1, ID_kh_tuan2, ID_lop1, ID_lop2, ID_mon)
        End Sub

        Private Sub SaoChep(t1 As Integer, t2 As Integer, lop1 As Integer, lop2 As Integer, ID_mon As Integer)
            ' If the weeks in ID order give no Tuan_thu range, the reversed order is tried. When
            ' still no weeks are found, the filter below lets every stored week through.
            Dim weeks = WeeksBetween(Math.Min(t1, t2), Math.Max(t1, t2))
            If weeks.Count = 0 Then weeks = WeeksBetween(t2, t1)
            Dim ps As New List(Of SqlParameter) From {P("@lop1", lop1), P("@lop2", lop2), P("@Hoc_ky", mHoc_ky), P("@Nam_hoc", mNam_hoc), P("@ID_mon", ID_mon)}
            ' Source and target plans are paired by subject, term and year. A source week stored
            ' with only theory and practice counts is copied as their sum, with its practice part
            ' kept.
            Dim src As DataTable = Q("SELECT b.ID_kh_mon AS ID_dich, c.ID_kh_tuan, ISNULL(c.So_tiet, ISNULL(c.So_tiet_ly_thuyet, 0) + ISNULL(c.So_tiet_thuc_hanh, 0)) AS So_tiet, ISNULL(c.So_tiet_thuc_hanh, 0) AS So_tiet_thuc_hanh FROM PLAN_KeHoachMon a JOIN PLAN_KeHoachMon b ON b.ID_mon = a.ID_mon AND b.Hoc_ky = a.Hoc_ky AND b.Nam_hoc = a.Nam_hoc " &
                "JOIN PLAN_KehoachMonChiTiet c ON c.ID_kh_mon = a.ID_kh_mon WHERE a.ID_lop = @lop1 AND b.ID_lop = @lop2 AND (@ID_mon = 0 OR a.ID_mon = @ID_mon) " &
                "AND (@Hoc_ky = 0 OR a.Hoc_ky = @Hoc_ky) AND (@Nam_hoc = '' OR a.Nam_hoc = @Nam_hoc)", ps.ToArray)
            For Each r As DataRow In src.Rows
                ' Only weeks inside the range are copied; the target's other weeks are left
                ' untouched.
                If weeks.Count > 0 AndAlso Not weeks.Contains(N(r("ID_kh_tuan"))) Then Continue For
                WriteWeek(N(r("ID_dich")), N(r("ID_kh_tuan")), N(r("So_tiet")), N(r("So_tiet_thuc_hanh")))
            Next
        End Sub

        ' The grid: one row per subject plan, one column T.<ID_kh_tuan> per week holding the periods of that week.
        Public Function Baocao_KehoachMon_Chitiet(ID_khs As String, Hoc_ky As Integer, Nam_hoc As String, dsID_lops As String, Tu_tuan As Integer, Den_tuan As Integer,
                                                  LichThi As Boolean, ID_he As Integer, Khoa_hoc As Integer, Optional HienThiKeHoachLop As Boolean = False) As DataTable
            ' The week list comes from the selected week plans, limited by Tu_tuan and Den_tuan.
            ' Its ID_kh_tuan values become the grid columns.
            Dim weeks As DataTable = New KeHoachTuan_BLL().Load_KeHoachTuan_List(ID_khs, Tu_tuan, Den_tuan)
            Return Grid(weeks, Hoc_ky, Nam_hoc, dsID_lops, ID_he, Khoa_hoc, HienThiKeHoachLop, "")
        End Function

        Public Function Baocao_KehoachMon_Chitiet_new2(ID_khs As String, Hoc_ky As Integer, Nam_hoc As String, dsID_lops As String, Tu_tuan As Integer, Den_tuan As Integer,
                                                       LichThi As Boolean, ID_he As Integer, Khoa_hoc As Integer, HienThiKeHoachLop As Boolean) As DataTable
            ' The screen's Kế hoạch / Còn lại bands: Tong_tiet counts the kinds of period chosen in Plan_KeHoachMonLuaChonTongTiet by their He_so (each kind
            ' once when none is chosen); <kind>_con_lai and Tong_tiet_con_lai are the plan's periods less those already placed in its weeks.
            Dim dt As DataTable = Baocao_KehoachMon_Chitiet(ID_khs, Hoc_ky, Nam_hoc, dsID_lops, Tu_tuan, Den_tuan, LichThi, ID_he, Khoa_hoc, HienThiKeHoachLop)
            ' These names are both columns of the grid and the Loai_tiet values that the settings
            ' rows are matched against.
            Dim loai = {"Ly_thuyet", "Thuc_hanh", "Bai_tap", "Bai_tap_lon", "Thao_luan", "Thi_nghiem", "Thuc_tap", "Kiem_tra", "Tu_hoc", "Tich_hop"}
            Dim tl As DataTable = New KehoachMonChiTiet_DAL().Load_Plan_KeHoachMonLuaChonTongTiet()
            ' This adds ten <kind>_con_lai columns plus Tong_tiet and Tong_tiet_con_lai.
            For Each c In loai.Select(Function(l) l & "_con_lai").Concat({"Tong_tiet", "Tong_tiet_con_lai"}) : dt.Columns.Add(c, GetType(Integer)) : Next
            Dim ps As New List(Of SqlParameter)
            ' Theory falls back to So_tiet when So_tiet_ly_thuyet is NULL. Weeks still waiting in
            ' mPending are not counted here.
            Dim placed As DataTable = Q("SELECT ID_kh_mon, SUM(ISNULL(So_tiet_ly_thuyet, So_tiet)) AS Ly_thuyet, SUM(So_tiet_thuc_hanh) AS Thuc_hanh, SUM(ISNULL(So_tiet, ISNULL(So_tiet_ly_thuyet, 0) + ISNULL(So_tiet_thuc_hanh, 0))) AS Tong_tiet " &
                "FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon IN (" & InList("km", String.Join(",", dt.Rows.Cast(Of DataRow).Select(Function(r) r("ID_kh_mon").ToString)), ps) & ") GROUP BY ID_kh_mon", ps.ToArray)
            For Each r As DataRow In dt.Rows
                Dim p As DataRow = placed.Select("ID_kh_mon = " & N(r("ID_kh_mon"))).FirstOrDefault
                ' Settings rows whose Loai_tiet is not one of the ten kinds are ignored, and a
                ' He_so that is not numeric weighs 1. Example: Ly_thuyet 30 at 1 and Thuc_hanh 20
                ' at 0.5 gives 40. Math.Round rounds halves to the even number, so 40.5 becomes
                ' 40.
                r("Tong_tiet") = If(tl.Rows.Count = 0, loai.Sum(Function(l) N(r(l))), CInt(Math.Round(tl.Rows.Cast(Of DataRow).Where(Function(t) loai.Contains(Str(t("Loai_tiet")))).Sum(Function(t) N(r(Str(t("Loai_tiet")))) * If(IsNumeric(t("He_so")), CDbl(t("He_so")), 1)))))
                ' The placed table has only Ly_thuyet and Thuc_hanh among these kinds, so the
                ' other eight remaining values equal the planned ones.
                For Each l In loai : r(l & "_con_lai") = N(r(l)) - If(p IsNot Nothing AndAlso placed.Columns.Contains(l), N(p(l)), 0) : Next
                r("Tong_tiet_con_lai") = N(r("Tong_tiet")) - If(p Is Nothing, 0, N(p("Tong_tiet")))
            Next
            Return dt
        End Function

        Public Function Baocao_KehoachMon_Chitiet_new3(Tu_nam As Integer, Den_nam As Integer, Hoc_ky As Integer, Nam_hoc As String, dsID_lops As String, Tu_tuan As Integer, Den_tuan As Integer,
                                                       LichThi As Boolean, ID_he As Integer, Khoa_hoc As Integer) As DataTable
            ' The week list is taken by a range of years instead of by week plan ids. Class
            ' symbols are never added.
            Dim weeks As DataTable = New KeHoachTuan_BLL().Load_KeHoachTuan_List(Tu_nam, Den_nam, Tu_tuan, Den_tuan)
            Return Grid(weeks, Hoc_ky, Nam_hoc, dsID_lops, ID_he, Khoa_hoc, False, "")
        End Function

        Public Function Baocao_KehoachMon_Chitiet_KeHoachThi(ID_khs As String, Hoc_ky As Integer, Nam_hoc As String, dsID_lops As String, Tu_tuan As Integer, Den_tuan As Integer,
                                                             LichThi As Boolean, ID_he As Integer, Khoa_hoc As Integer, HienThiKeHoachLop As Boolean) As DataTable
            ' Returns the same grid as Baocao_KehoachMon_Chitiet for the same arguments.
            Return Baocao_KehoachMon_Chitiet(ID_khs, Hoc_ky, Nam_hoc, dsID_lops, Tu_tuan, Den_tuan, LichThi, ID_he, Khoa_hoc, HienThiKeHoachLop)
        End Function

        Public Function HienThi_KehoachMon_Chitiet_KeHoachThi(ID_khs As String, Hoc_ky As Integer, Nam_hoc As String, dsID_lops As String, Tu_tuan As Integer, Den_tuan As Integer,
                                                              LichThi As Boolean, ID_he As Integer, Khoa_hoc As Integer, HienThiKeHoachLop As Boolean) As DataTable
            ' Returns the same grid as Baocao_KehoachMon_Chitiet for the same arguments.
            Return Baocao_KehoachMon_Chitiet(ID_khs, Hoc_ky, Nam_hoc, dsID_lops, Tu_tuan, Den_tuan, LichThi, ID_he, Khoa_hoc, HienThiKeHoachLop)
        End Function

        Public Function HienThi_KehoachMon_Chitiet_Theo_BoMon_MonHoc(ID_khs As String, Hoc_ky As Integer, Nam_hoc As String, dsID_lops As String, Tu_tuan As Integer, Den_tuan As Integer,
                                                                     LichThi As Boolean, ID_he As Integer, Khoa_hoc As Integer, ID_bm As Object, ID_mon As Object) As DataTable
            Dim extra As String = ""
            ' The department and subject filters are added only when they are numbers above 0, and
            ' they are passed as extra conditions to KeHoachMonTable.
            If IsNumeric(ID_bm) AndAlso CInt(ID_bm) > 0 Then extra &= " AND m.ID_bm = " & CInt(ID_bm)
            If IsNumeric(ID_mon) AndAlso CInt(ID_mon) > 0 Then extra &= " AND km.ID_mon = " & CInt(ID_mon)
            Dim weeks As DataTable = New KeHoachTuan_BLL().Load_KeHoachTuan_List(ID_khs, Tu_tuan, Den_tuan)
            Return Grid(weeks, Hoc_ky, Nam_hoc, dsID_lops, ID_he, Khoa_hoc, False, extra)
        End Function

        Public Function XuatBaocao_KehoachMon_TKB_Chitiet(ID_khs As String, Hoc_ky As Integer, Nam_hoc As String, dsID_lops As String, Tu_tuan As Integer, Den_tuan As Integer,
                                                          LichThi As Boolean, ID_he As Integer, Khoa_hoc As Integer) As DataTable
            ' The export's grid and report read the department, lecturer and room under these names, and the periods not yet placed in a week.
            Dim dt As DataTable = Baocao_KehoachMon_Chitiet(ID_khs, Hoc_ky, Nam_hoc, dsID_lops, Tu_tuan, Den_tuan, LichThi, ID_he, Khoa_hoc, False)
            For Each c In {"Ten_bo_mon", "Ten_giang_vien", "Phong_hoc", "Ly_thuyet_con_lai", "Thuc_hanh_con_lai"} : dt.Columns.Add(c, GetType(String)) : Next
            For Each r As DataRow In dt.Rows
                ' A week placed and not yet saved (LuuKeHoach writes it as theory) counts instead of the stored one.
                Dim m As Integer = N(r("ID_kh_mon"))
                ' Theory falls back to So_tiet when So_tiet_ly_thuyet is NULL. This runs one query
                ' per plan row.
                Dim kept = Q("SELECT ID_kh_tuan, ISNULL(So_tiet_ly_thuyet, So_tiet) AS LT, So_tiet_thuc_hanh AS TH FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon = @m", P("@m", m)).Rows.Cast(Of DataRow).Where(Function(w) Not mPending.ContainsKey(Tuple.Create(m, N(w("ID_kh_tuan"))))).ToList
                r("Ten_bo_mon") = Str(r("Bo_mon")) : r("Ten_giang_vien") = Str(r("Ho_ten")) : r("Phong_hoc") = Str(r("So_phong"))
                ' Example: Ly_thuyet 45, stored weeks 1 to 3 at 3 each, and pending weeks 3 and 4
                ' at 4 each. Stored week 3 drops out, so the result is 45 - 6 - 8 = 31.
                r("Ly_thuyet_con_lai") = N(r("Ly_thuyet")) - kept.Sum(Function(w) N(w("LT"))) - mPending.Where(Function(kv) kv.Key.Item1 = m).Sum(Function(kv) kv.Value)
                ' Pending weeks do not reduce practice, because LuuKeHoach stores them with no
                ' practice.
                r("Thuc_hanh_con_lai") = N(r("Thuc_hanh")) - kept.Sum(Function(w) N(w("TH")))
            Next
            Return dt
        End Function

        ' Long form for printing: one row per subject plan and week (ID_kh_tuan, Tuan_thu, Tu_ngay, Den_ngay, So_tiet).
        Public Function Baocao_KehoachMon_Chitiet_Report(ID_khs As String, Hoc_ky As Integer, Nam_hoc As String, dsID_lops As String, Tu_tuan As Integer, Den_tuan As Integer,
                                                         ID_he As Integer, Khoa_hoc As Integer) As DataTable
            Dim ps As New List(Of SqlParameter) From {P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", If(Nam_hoc, ""))}
            ' The inner joins keep only weeks that have a stored detail row. Weeks still in
            ' mPending do not appear.
            Dim sql As String = "SELECT km.ID_kh_mon, km.ID_lop, l.Ten_lop, km.ID_mon, m.Ky_hieu, m.Ten_mon, km.Ly_thuyet, km.Thuc_hanh, l.ID_he, l.Khoa_hoc, " &
                "c.ID_kh_tuan, w.Tuan_thu, w.Tu_ngay, w.Den_ngay, ISNULL(c.So_tiet, ISNULL(c.So_tiet_ly_thuyet, 0) + ISNULL(c.So_tiet_thuc_hanh, 0)) AS So_tiet, c.Ghi_chu, c.Phan_doan FROM PLAN_KeHoachMon km JOIN STU_Lop l ON l.ID_lop = km.ID_lop " &
                "JOIN dmMonHoc m ON m.ID_mon = km.ID_mon JOIN PLAN_KehoachMonChiTiet c ON c.ID_kh_mon = km.ID_kh_mon JOIN PLAN_KeHoachTuan w ON w.ID_kh_tuan = c.ID_kh_tuan " &
                "WHERE km.Hoc_ky = @Hoc_ky AND km.Nam_hoc = @Nam_hoc AND w.ID_kh IN (" & InList("kh", ID_khs, ps) & ")"
            ' A Tu_tuan or Den_tuan of 0 leaves that end of the range open.
            If Tu_tuan > 0 Then sql &= " AND w.Tuan_thu >= " & Tu_tuan
            If Den_tuan > 0 Then sql &= " AND w.Tuan_thu <= " & Den_tuan
            Dim lops As String = If(dsID_lops, "").Trim
            If lops <> "" AndAlso lops <> "0" Then sql &= " AND km.ID_lop IN (" & InList("lop", lops, ps) & ")"
            If ID_he > 0 Then sql &= " AND l.ID_he = " & ID_he
            If Khoa_hoc > 0 Then sql &= " AND l.Khoa_hoc = " & Khoa_hoc
            Return Q(sql & " ORDER BY l.Ten_lop, km.STT_mon, w.Tuan_thu", ps.ToArray)
        End Function

        Private Function Grid(weeks As DataTable, Hoc_ky As Integer, Nam_hoc As String, dsID_lops As String, ID_he As Integer, Khoa_hoc As Integer, KyHieuLop As Boolean, extra As String) As DataTable
            ' The ID_kh_mon list below is read from this table, so every week cell shown belongs
            ' to a plan the filters selected.
            Dim dt As DataTable = KeHoachMonTable(Hoc_ky, Nam_hoc, dsID_lops, ID_he, Khoa_hoc, extra)
            Dim ids As New List(Of Integer)
            For Each w As DataRow In weeks.Rows
                Dim id As Integer = N(w("ID_kh_tuan"))
                ' A week listed twice gets only one column.
                If ids.Contains(id) Then Continue For
                ids.Add(id)
                dt.Columns.Add("T." & id, GetType(String))
            Next
            ' The week columns are added even when returning early, so callers always get the same
            ' layout.
            If dt.Rows.Count = 0 OrElse ids.Count = 0 Then Return dt
            Dim ps As New List(Of SqlParameter)
            Dim kms As String = String.Join(",", dt.Rows.Cast(Of DataRow).Select(Function(r) r("ID_kh_mon").ToString))
            ' A week stored with its theory / practice periods only (as the year copy stores it) holds their sum.
            Dim det As DataTable = Q("SELECT ID_kh_mon, ID_kh_tuan, ISNULL(So_tiet, ISNULL(So_tiet_ly_thuyet, 0) + ISNULL(So_tiet_thuc_hanh, 0)) AS So_tiet, Phan_doan FROM PLAN_KehoachMonChiTiet WHERE ID_kh_mon IN (" & InList("km", kms, ps) & ")", ps.ToArray)
            ' If the plan query returns a plan twice, only its first row receives the week values.
            Dim byMon = dt.Rows.Cast(Of DataRow).GroupBy(Function(r) N(r("ID_kh_mon"))).ToDictionary(Function(g) g.Key, Function(g) g.First)
            For Each c As DataRow In det.Rows
                Dim col As String = "T." & N(c("ID_kh_tuan"))
                Dim r As DataRow = Nothing
                If dt.Columns.Contains(col) AndAlso byMon.TryGetValue(N(c("ID_kh_mon")), r) Then
                    ' A week that has Phan_doan text shows that text instead of its number of
                    ' periods.
                    r(col) = If(Str(c("Phan_doan")) <> "", Str(c("Phan_doan")), Str(c("So_tiet")))
                End If
            Next
            ' The weeks placed and not yet saved (mPending) show over the stored ones.
            For Each kv In mPending
                Dim r As DataRow = Nothing
                ' A pending 0 clears the cell, just as LuuKeHoach will remove that week.
                If dt.Columns.Contains("T." & kv.Key.Item2) AndAlso byMon.TryGetValue(kv.Key.Item1, r) Then r("T." & kv.Key.Item2) = If(kv.Value > 0, CObj(kv.Value.ToString), DBNull.Value)
            Next
            If KyHieuLop Then
                Dim ps2 As New List(Of SqlParameter)
                Dim lops As String = String.Join(",", dt.Rows.Cast(Of DataRow).Select(Function(r) r("ID_lop").ToString).Distinct)
                Dim kh As DataTable = Q("SELECT a.ID_lop, a.ID_kh_tuan, b.Ky_hieu FROM PLAN_KeHoachLop a JOIN dmKeHoachKyHieu b ON b.ID_ky_hieu = a.ID_ky_hieu WHERE a.ID_lop IN (" & InList("lop", lops, ps2) & ")", ps2.ToArray)
                For Each c As DataRow In kh.Rows
                    Dim col As String = "T." & N(c("ID_kh_tuan"))
                    If Not dt.Columns.Contains(col) Then Continue For
                    For Each r As DataRow In dt.Select("ID_lop = " & N(c("ID_lop")))
                        ' Runs after the periods and the pending weeks are filled in, so a class
                        ' plan symbol fills only cells that are still blank.
                        If Str(r(col)) = "" Then r(col) = Str(c("Ky_hieu"))
                    Next
                Next
            End If
            Return dt
        End Function

        ' Periods done before week ID_kh_tuan by the subjects of a department: "Class - Subject - done/total" lines.
        Public Function Get_SoTiet_BoMon(Hoc_ky As Integer, Nam_hoc As String, ID_kh_tuan As Integer, ID_bm As Integer) As String
            ' Da_hoc counts only weeks of the same week plan as ID_kh_tuan with a strictly lower
            ' Tuan_thu, so the given week itself is not counted. Tong is theory plus practice.
            Dim dt As DataTable = Q("SELECT l.Ten_lop, m.Ten_mon, ISNULL(km.Ly_thuyet,0) + ISNULL(km.Thuc_hanh,0) AS Tong, " &
                "(SELECT ISNULL(SUM(ISNULL(c.So_tiet, ISNULL(c.So_tiet_ly_thuyet, 0) + ISNULL(c.So_tiet_thuc_hanh, 0))),0) FROM PLAN_KehoachMonChiTiet c JOIN PLAN_KeHoachTuan w ON w.ID_kh_tuan = c.ID_kh_tuan JOIN PLAN_KeHoachTuan t ON t.ID_kh_tuan = @tuan " &
                "WHERE c.ID_kh_mon = km.ID_kh_mon AND w.ID_kh = t.ID_kh AND w.Tuan_thu < t.Tuan_thu) AS Da_hoc " &
                "FROM PLAN_KeHoachMon km JOIN STU_Lop l ON l.ID_lop = km.ID_lop JOIN dmMonHoc m ON m.ID_mon = km.ID_mon " &
                "WHERE km.Hoc_ky = @Hoc_ky AND km.Nam_hoc = @Nam_hoc AND m.ID_bm = @ID_bm ORDER BY l.Ten_lop, m.Ten_mon",
                P("@tuan", ID_kh_tuan), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", If(Nam_hoc, "")), P("@ID_bm", ID_bm))
            ' Gives one line per plan, such as "K1 - Math - 12/45". There is no line break after
            ' the last line, and the result is an empty string when the department has no plans.
            Return String.Join(vbCrLf, dt.Rows.Cast(Of DataRow).Select(Function(r) r("Ten_lop").ToString & " - " & r("Ten_mon").ToString & " - " & r("Da_hoc").ToString & "/" & r("Tong").ToString))
        End Function

        ' Subjects of the curricula of the chosen classes for a registration period, with the plan row when it exists.
        Public Function HienThi_KeHoachMonTheoCTDT(Ky_dang_ky As Integer, Hoc_ky As Integer, Nam_hoc As String, ID_co_so As Object, ID_he As Object, ID_khoa As Object, Khoa_hoc As Object, ID_chuyen_nganh As Object) As DataTable
            ' Si_so counts the class's students with Trang_thai 0. So_lop_tc counts credit classes
            ' of the subject in the registration period.
            Dim sql As String = "SELECT l.ID_lop, l.Ten_lop, ct.ID_mon, m.Ky_hieu, m.Ten_mon, ct.So_hoc_trinh, ct.Ly_thuyet, ct.Thuc_hanh, ct.Ky_thu, km.ID_kh_mon, l.ID_he, l.Khoa_hoc, l.ID_chuyen_nganh, " &
                "(SELECT COUNT(*) FROM STU_DanhSach ds WHERE ds.ID_lop = l.ID_lop AND ds.Trang_thai = 0) AS Si_so, " &
                "(SELECT COUNT(*) FROM PLAN_MonTinChi_TC mt JOIN PLAN_LopTinChi_TC lt ON lt.ID_mon_tc = mt.ID_mon_tc WHERE mt.Ky_dang_ky = @Ky AND mt.ID_mon = ct.ID_mon) AS So_lop_tc " &
                "FROM STU_Lop l JOIN PLAN_ChuongTrinhDaoTaoChiTiet ct ON ct.ID_dt = l.ID_dt JOIN dmMonHoc m ON m.ID_mon = ct.ID_mon " &
                "LEFT JOIN PLAN_KeHoachMon km ON km.ID_lop = l.ID_lop AND km.ID_mon = ct.ID_mon AND km.Hoc_ky = @Hoc_ky AND km.Nam_hoc = @Nam_hoc " &
                "WHERE l.Ra_truong = 0 AND (km.ID_kh_mon IS NOT NULL OR ct.Ky_thu = (CAST(LEFT(@Nam_hoc,4) AS INT) - l.Khoa_hoc) * 2 + @Hoc_ky)"
            Dim ps As New List(Of SqlParameter) From {P("@Ky", Ky_dang_ky), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", If(Nam_hoc, ""))}
            For Each f In {Tuple.Create("l.ID_co_so_dt", ID_co_so), Tuple.Create("l.ID_he", ID_he), Tuple.Create("l.ID_khoa", ID_khoa), Tuple.Create("l.Khoa_hoc", Khoa_hoc), Tuple.Create("l.ID_chuyen_nganh", ID_chuyen_nganh)}
                ' Only numeric values above 0 filter.
                If IsNumeric(f.Item2) AndAlso CInt(f.Item2) > 0 Then
                    ' Parameter names come from the growing list size, starting at @f3 after the
                    ' three fixed parameters. For example, ID_he and Khoa_hoc given become @f3 and
                    ' @f4.
                    sql &= " AND " & f.Item1 & " = @f" & ps.Count : ps.Add(P("@f" & ps.Count, CInt(f.Item2)))
                End If
            Next
            Return Q(sql & " ORDER BY l.Ten_lop, m.Ten_mon", ps.ToArray)
        End Function
    End Class
End Namespace
