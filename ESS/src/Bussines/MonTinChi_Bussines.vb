' Holds one registration period's subjects in memory and runs the SQL that maintains its credit
' subjects, credit classes, registration scopes and timetable sessions. The constructor reads the
' period row, then the subjects, then each subject's classes and programme scopes, and attaches
' these to their subject through a dictionary keyed on ID_mon_tc. Inserting a subject appends it
' to the same list, but most other methods work directly on the database and do not refresh the
' list. Adding a class also writes its administrative-class scope. The session helpers insert the
' class first, so its new ID_lop_tc is set before SinhSuKien creates unplaced sessions for each
' stage.
Imports System.Data.SqlClient
Imports ESS.Objects

Namespace ESS.Bussines
    ' The subjects (PLAN_MonTinChi_TC) and credit classes (PLAN_LopTinChi_TC) of a registration period, who may register
    ' (PLAN_PhamViDangKy_TC by programme, PLAN_PhamViDangKyLop_TC by administrative class) and the sessions made for a new class.
    Public Class MonTinChi_Bussines
        ''' <summary>
        ''' Subjects in ID_mon_tc order as read by the constructor, plus those added by
        ''' ThemMoi_ESSMonTinChi. Item, Count, Remove and the idx_mon column all index into this
        ''' list.
        ''' </summary>
        Private ReadOnly mList As New List(Of ESSMonTinChi)
        ''' <summary>
        ''' The period fields are read-only from outside and set once, through their backing fields,
        ''' in the constructor. With the parameterless constructor they keep 0, "" and today's date,
        ''' and methods that query by Ky_dang_ky then look up period 0.
        ''' </summary>
        Public ReadOnly Property Ky_dang_ky As Integer
        Public ReadOnly Property Dot As Integer
        Public ReadOnly Property Hoc_ky As Integer
        Public ReadOnly Property Nam_hoc As String = ""
        Public ReadOnly Property Tu_ngay As Date = Date.Today
        Public ReadOnly Property Den_ngay As Date = Date.Today
        Public ReadOnly Property Ky_phu As Boolean

        Public Sub New()
        End Sub

        Public Sub New(Ky_dang_ky As Integer)
            _Ky_dang_ky = Ky_dang_ky
            Dim dot As DataTable = Q("SELECT * FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = @k", P("@k", Ky_dang_ky))
            ' When no period row matches, Dot, Hoc_ky, Nam_hoc and Ky_phu keep their defaults and
            ' both dates stay today; the subject queries still run.
            If dot.Rows.Count > 0 Then
                Dim r As DataRow = dot.Rows(0)
                ' Ky_phu is true for any non-zero value. A date column that is null or not a date
                ' leaves the default in place.
                _Dot = N(r("Dot")) : _Hoc_ky = N(r("Hoc_ky")) : _Nam_hoc = Str(r("Nam_hoc")) : _Ky_phu = N(r("Ky_phu")) <> 0
                If IsDate(r("Tu_ngay")) Then _Tu_ngay = CDate(r("Tu_ngay"))
                If IsDate(r("Den_ngay")) Then _Den_ngay = CDate(r("Den_ngay"))
            End If
            For Each r As DataRow In Q("SELECT * FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky = @k ORDER BY ID_mon_tc", P("@k", Ky_dang_ky)).Rows
                mList.Add(ToMon(r))
            Next
            ' Built after all subjects are read, so classes and scopes can each be attached in one
            ' pass without searching mList. ToDictionary needs every ID_mon_tc to appear only
            ' once.
            Dim byId = mList.ToDictionary(Function(m) m.ID_mon_tc)
            ' Ordered by subject and STT_lop, so each subject's dsLopTinChi ends up in
            ' class-number order.
            For Each r As DataRow In Q("SELECT l.* FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc WHERE m.Ky_dang_ky = @k ORDER BY l.ID_mon_tc, l.STT_lop", P("@k", Ky_dang_ky)).Rows
                Dim m As ESSMonTinChi = Nothing
                If byId.TryGetValue(N(r("ID_mon_tc")), m) Then m.dsLopTinChi.Add(ToLop(r))
            Next
            For Each r As DataRow In Q("SELECT p.* FROM PLAN_PhamViDangKy_TC p JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = p.ID_mon_tc WHERE m.Ky_dang_ky = @k", P("@k", Ky_dang_ky)).Rows
                Dim m As ESSMonTinChi = Nothing
                ' Only the six scope fields are copied; the subject id is taken from the matched
                ' subject object.
                If byId.TryGetValue(N(r("ID_mon_tc")), m) Then m.dsPhamViDangKy.Add(New ESSPhamViDangKy With {.ID_mon_tc = m.ID_mon_tc, .ID_he = N(r("ID_he")), .ID_khoa = N(r("ID_khoa")),
                    .ID_nganh = N(r("ID_nganh")), .ID_chuyen_nganh = N(r("ID_chuyen_nganh")), .Khoa_hoc = N(r("Khoa_hoc"))})
            Next
        End Sub

        Private Shared Function ToMon(r As DataRow) As ESSMonTinChi
            ' Each reader gives 0 for a column the row lacks, so the same mapping works for rows
            ' of any shape. So_tin_chi fills both So_tin_chi and So_hoc_trinh, and the _lt and _th
            ' credit columns go to So_hoc_trinh_lt and So_hoc_trinh_th.
            Dim dbl = Function(c As String) If(r.Table.Columns.Contains(c) AndAlso IsNumeric(r(c)), CDbl(r(c)), 0.0)
            Dim int = Function(c As String) If(r.Table.Columns.Contains(c), N(r(c)), 0)
            Return New ESSMonTinChi With {.ID_mon_tc = int("ID_mon_tc"), .Ky_dang_ky = int("Ky_dang_ky"), .ID_mon = int("ID_mon"), .So_tin_chi = dbl("So_tin_chi"), .So_hoc_trinh = dbl("So_tin_chi"),
                .So_hoc_trinh_lt = dbl("So_tin_chi_lt"), .So_hoc_trinh_th = dbl("So_tin_chi_th"), .Ly_thuyet = int("Ly_thuyet"), .Thuc_hanh = int("Thuc_hanh"), .Bai_tap = int("Bai_tap"),
                .Bai_tap_lon = int("Bai_tap_lon"), .Thuc_tap = int("Thuc_tap"), .Tu_hoc = int("Tu_hoc"), .Thao_luan = int("Thao_luan"), .Thi_nghiem = int("Thi_nghiem"),
                .Tich_hop = int("Tich_hop"), .Kiem_tra = int("Kiem_tra"), .Tu_chon = int("Tu_chon") <> 0, .He_so = dbl("He_so"), .So_tien = dbl("So_tien"),
                .ID_co_so = int("ID_co_so_dao_tao"), .Ky_hieu_lop_tc = If(r.Table.Columns.Contains("Ky_hieu_lop_tc"), Str(r("Ky_hieu_lop_tc")), "")}
        End Function

        Private Shared Function ToLop(r As DataRow) As ESSLopTinChi
            ' g yields Nothing for a column the row lacks, and that value is passed on to N, Str
            ' or D. He_so_ngoai_gio becomes 0 unless it is numeric; isThuc_hanh and Is_MienHoc are
            ' true for any non-zero value.
            Dim g = Function(c As String) If(r.Table.Columns.Contains(c), r(c), Nothing)
            Return New ESSLopTinChi With {.ID_lop_tc = N(g("ID_lop_tc")), .ID_mon_tc = N(g("ID_mon_tc")), .Ten_lop_hp = Str(g("Ten_lop_hp")), .STT_lop = N(g("STT_lop")),
                .ID_lops = Str(g("ID_lops")), .ID_dts = Str(g("ID_dts")), .ID_lop_lt = N(g("ID_lop_lt")), .isThuc_hanh = N(g("isThuc_hanh")) <> 0, .So_sv_min = N(g("So_sv_min")),
                .So_sv_max = N(g("So_sv_max")), .Tu_tuan = N(g("Tu_tuan")), .Den_tuan = N(g("Den_tuan")), .Tu_ngay = D(g("Tu_ngay")), .Den_ngay = D(g("Den_ngay")),
                .Ca_hoc = N(g("Ca_hoc")), .So_tiet_tuan = N(g("So_tiet_tuan")), .ID_cb = Str(g("ID_cb")), .ID_cb2 = Str(g("ID_cb2")), .ID_cb3 = Str(g("ID_cb3")),
                .ID_cb4 = Str(g("ID_cb4")), .ID_cb5 = Str(g("ID_cb5")), .ID_phong = N(g("ID_phong")), .ID_kh_mon = N(g("ID_kh_mon")), .Nhom_nganh = Str(g("Nhom_nganh")),
                .Nhom_chuyen_nganh = Str(g("Nhom_chuyen_nganh")), .Nhom_dang_ky = Str(g("Nhom_dang_ky")), .Loai_lop = N(g("Loai_lop")), .ID_lop_con = N(g("ID_lop_con")),
                .He_so_ngoai_gio = If(IsNumeric(g("He_so_ngoai_gio")), CDbl(g("He_so_ngoai_gio")), 0), .Is_MienHoc = N(g("is_MienHoc")) <> 0}
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        ''' <summary>
        ''' Item and get_ESSMonTinChi return the same element; an index outside 0..Count-1 throws
        ''' from the list.
        ''' </summary>
        Public Function Item(i As Integer) As ESSMonTinChi
            Return mList(i)
        End Function

        Public Function get_ESSMonTinChi(i As Integer) As ESSMonTinChi
            Return mList(i)
        End Function

        Public Sub Remove(i As Integer)
            ' Removes the subject from the in-memory list only. Its database rows stay, and
            ' idx_mon of every later subject shifts down by one.
            mList.RemoveAt(i)
        End Sub

        ''' <summary>
        ''' LoadDanhMuc and Execute run the SQL text exactly as given, through ESSConnect.Connect
        ''' and without parameters.
        ''' </summary>
        Public Function LoadDanhMuc(sql As String) As DataTable
            Return ESSConnect.Connect.SelectTable(sql)
        End Function

        Public Function Execute(sql As String) As Integer
            Return ESSConnect.Connect.Execute(sql)
        End Function

        ' ---- subjects ----
        Private Shared Function MonParams(o As ESSMonTinChi) As List(Of SqlParameter)
            ' @So_tin_chi falls back to So_hoc_trinh when So_tin_chi is 0 or less, so So_tin_chi 0
            ' with So_hoc_trinh 3 stores 3. Parameter names must be the MonCols names with an @
            ' prefix, because the insert and update build their SQL from MonCols.
            Return New List(Of SqlParameter) From {P("@Ky_dang_ky", o.Ky_dang_ky), P("@ID_mon", o.ID_mon), P("@So_tin_chi", If(o.So_tin_chi > 0, o.So_tin_chi, o.So_hoc_trinh)),
                P("@So_tin_chi_lt", o.So_hoc_trinh_lt), P("@So_tin_chi_th", o.So_hoc_trinh_th), P("@Ly_thuyet", o.Ly_thuyet), P("@Thuc_hanh", o.Thuc_hanh), P("@Bai_tap", o.Bai_tap),
                P("@Bai_tap_lon", o.Bai_tap_lon), P("@Thuc_tap", o.Thuc_tap), P("@Tu_hoc", o.Tu_hoc), P("@Thao_luan", o.Thao_luan), P("@Thi_nghiem", o.Thi_nghiem),
                P("@Tich_hop", o.Tich_hop), P("@Kiem_tra", o.Kiem_tra), P("@Tu_chon", o.Tu_chon), P("@He_so", o.He_so), P("@So_tien", o.So_tien),
                P("@ID_co_so_dao_tao", o.ID_co_so), P("@Ky_hieu_lop_tc", o.Ky_hieu_lop_tc)}
        End Function

        ''' <summary>
        ''' One list drives both the INSERT column and value lists and the UPDATE SET clause; a
        ''' column added here needs a parameter of the same name in MonParams.
        ''' </summary>
        Private Const MonCols As String = "Ky_dang_ky, ID_mon, So_tin_chi, So_tin_chi_lt, So_tin_chi_th, Ly_thuyet, Thuc_hanh, Bai_tap, Bai_tap_lon, Thuc_tap, Tu_hoc, Thao_luan, Thi_nghiem, Tich_hop, Kiem_tra, Tu_chon, He_so, So_tien, ID_co_so_dao_tao, Ky_hieu_lop_tc"

        ' Adds the subject to the period and gives back its ID_mon_tc.
        Public Function ThemMoi_ESSMonTinChi(o As ESSMonTinChi) As Integer
            ' The value list is made by putting @ before each name: "Ky_dang_ky, ID_mon, ..."
            ' becomes "@Ky_dang_ky, @ID_mon, ...". The new id is written into o before o joins
            ' mList, which lets DanhSachMonTinChi find its index.
            o.ID_mon_tc = N(S("INSERT INTO PLAN_MonTinChi_TC (" & MonCols & ") VALUES (@" & MonCols.Replace(", ", ", @") & "); SELECT SCOPE_IDENTITY()", MonParams(o).ToArray))
            mList.Add(o)
            Return o.ID_mon_tc
        End Function

        ' The subject of the period at the campus if it exists (same period, subject, credits and campus), else a new one.
        Public Function ThemMoi_ESSMonTinChi_CoSo(o As ESSMonTinChi) As Integer
            ' Matches on period, subject, credits and campus, with a null campus counted as 0;
            ' when several match, the smallest id is used. MonParams supplies more parameters than
            ' this query names.
            Dim id As Integer = N(S("SELECT MIN(ID_mon_tc) FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky = @Ky_dang_ky AND ID_mon = @ID_mon AND So_tin_chi = @So_tin_chi AND ISNULL(ID_co_so_dao_tao,0) = @ID_co_so_dao_tao", MonParams(o).ToArray))
            ' A subject found here is not added to mList again; only a new one goes through
            ' ThemMoi_ESSMonTinChi and is appended.
            If id > 0 Then o.ID_mon_tc = id : Return id
            Return ThemMoi_ESSMonTinChi(o)
        End Function

        Public Sub CapNhat_ESSMonTinChi(o As ESSMonTinChi, Optional ID_mon_tc As Integer = 0)
            ' An explicit ID_mon_tc above 0 takes precedence over o.ID_mon_tc, so one object's
            ' values can be written onto another row.
            Dim ps = MonParams(o) : ps.Add(P("@ID_mon_tc", If(ID_mon_tc > 0, ID_mon_tc, o.ID_mon_tc)))
            ' The SET clause pairs each MonCols name with its parameter, as in "Ky_dang_ky =
            ' @Ky_dang_ky, ID_mon = @ID_mon". Every column is overwritten, and mList is left as it
            ' is.
            X("UPDATE PLAN_MonTinChi_TC SET " & String.Join(", ", MonCols.Split(","c).Select(Function(c) c.Trim & " = @" & c.Trim)) & " WHERE ID_mon_tc = @ID_mon_tc", ps.ToArray)
        End Sub

        ' Removes the subject with its classes, their sessions and registration scopes.
        Public Sub Xoa_ESSMonTinChi(ID_mon_tc As Integer)
            ' Dependants are removed first: each class with its sessions, scope and registrations,
            ' then the programme scope, and the subject row last, so no row is left pointing at a
            ' removed subject. The subject stays in mList.
            For Each r As DataRow In Q("SELECT ID_lop_tc FROM PLAN_LopTinChi_TC WHERE ID_mon_tc = @m", P("@m", ID_mon_tc)).Rows
                Xoa_ESSLopTinChi(N(r(0)))
            Next
            Xoa_ESSPhamViDangKy(ID_mon_tc)
            X("DELETE FROM PLAN_MonTinChi_TC WHERE ID_mon_tc = @m", P("@m", ID_mon_tc))
        End Sub

        ' True when the period already has this subject with these credits.
        Public Function KiemTra_MonTinChi(Ky_dang_ky As Integer, ID_mon As Integer, So_tin_chi As Double) As Boolean
            Return N(S("SELECT COUNT(*) FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky = @k AND ID_mon = @m AND So_tin_chi = @s", P("@k", Ky_dang_ky), P("@m", ID_mon), P("@s", So_tin_chi))) > 0
        End Function

        ' True when a class of the period already carries that name (the callers then refuse it).
        Public Function KiemTra_MonTinChi_Ten(Ky_dang_ky As Integer, Ten_lop_hp As String) As Boolean
            ' The name is trimmed before comparing, so " A1 " finds a class stored as "A1";
            ' Nothing counts as an empty name.
            Return N(S("SELECT COUNT(*) FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc WHERE m.Ky_dang_ky = @k AND l.Ten_lop_hp = @t",
                       P("@k", Ky_dang_ky), P("@t", If(Ten_lop_hp, "").Trim))) > 0
        End Function

        ' The same, ignoring the classes of subject ID_mon_tc.
        Public Function KiemTra_MonTinChi_TenUpdate(ID_mon_tc As Integer, Ky_dang_ky As Integer, Ten_lop_hp As String) As Boolean
            ' For renaming within one subject: the subject's own classes do not count as clashes.
            Return N(S("SELECT COUNT(*) FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc WHERE m.Ky_dang_ky = @k AND l.Ten_lop_hp = @t AND l.ID_mon_tc <> @m",
                       P("@k", Ky_dang_ky), P("@t", If(Ten_lop_hp, "").Trim), P("@m", ID_mon_tc))) > 0
        End Function

        ' Subjects of the period with their name and class count.
        ' One row per subject and scope (ID_he, Khoa_hoc, ID_khoa, ID_nganh, ID_chuyen_nganh the screens filter on); idx_mon = its place in this list.
        Public Function DanhSachMonTinChi() As DataTable
            ' The scope table is LEFT JOINed, so a subject with three scope lines appears three
            ' times, and one with none appears once with null scope columns. Locked defaults to 0,
            ' and Chon is a 0 column for the screen's tick box.
            Dim dt As DataTable = Q("SELECT m.ID_mon_tc, m.ID_mon, dm.Ky_hieu, dm.Ten_mon, m.So_tin_chi, m.Ly_thuyet, m.Thuc_hanh, m.Ky_hieu_lop_tc, m.ID_co_so_dao_tao, ISNULL(m.Locked, 0) AS Locked, 0 AS Chon, " &
                     "p.ID_he, p.Khoa_hoc, p.ID_khoa, p.ID_nganh, p.ID_chuyen_nganh, (SELECT COUNT(*) FROM PLAN_LopTinChi_TC l WHERE l.ID_mon_tc = m.ID_mon_tc) AS So_lop " &
                     "FROM PLAN_MonTinChi_TC m JOIN dmMonHoc dm ON dm.ID_mon = m.ID_mon LEFT JOIN PLAN_PhamViDangKy_TC p ON p.ID_mon_tc = m.ID_mon_tc " &
                     "WHERE m.Ky_dang_ky = @k ORDER BY dm.Ten_mon", P("@k", Ky_dang_ky))
            dt.Columns.Add("idx_mon", GetType(Integer))
            For Each r As DataRow In dt.Rows
                ' FindIndex gives -1 for a subject that is not in mList, such as one removed with
                ' Remove.
                r("idx_mon") = mList.FindIndex(Function(m) m.ID_mon_tc = N(r("ID_mon_tc")))
            Next
            Return dt
        End Function

        ' Classes of the period with their sessions (the timetable of the period).
        Public Function DanhSachMonTinChiTKB() As DataTable
            ' Sessions are LEFT JOINed, so a class with no sessions still gives one row, with null
            ' session, room and lecturer fields. Rows run by subject name, class number, day and
            ' period.
            Return Q("SELECT l.ID_lop_tc, l.Ten_lop_hp, l.STT_lop, l.ID_lops, m.ID_mon_tc, dm.Ky_hieu, dm.Ten_mon, m.So_tin_chi, s.ID, s.Thu, s.Tiet, s.So_tiet, s.Tu_tuan, s.Den_tuan, s.Tu_ngay, s.Den_ngay, " &
                     "s.ID_phong, p.So_phong, s.ID_cb, gv.Ho_ten FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc JOIN dmMonHoc dm ON dm.ID_mon = m.ID_mon " &
                     "LEFT JOIN PLAN_SukiensTinChi_TC s ON s.ID_lop_tc = l.ID_lop_tc LEFT JOIN dmPhongHoc p ON p.ID_phong = s.ID_phong LEFT JOIN PLAN_GiaoVien gv ON gv.ID_cb = s.ID_cb " &
                     "WHERE m.Ky_dang_ky = @k ORDER BY dm.Ten_mon, l.STT_lop, s.Thu, s.Tiet", P("@k", Ky_dang_ky))
        End Function

        ' Programme subjects to open as credit classes, filtered by knowledge block, term, compulsory/elective and programme (0 = any).
        Public Function HienThi_ESSDanhSachMonTinChi(ID_kien_thuc As Integer, Ky_thu As Integer, Bat_buoc As Boolean, Tu_chon As Boolean, ID_he As Integer, ID_khoa As Integer,
                                                     ID_nganh As Integer, ID_chuyen_nganh As Integer, Khoa_hoc As Integer) As DataTable
            ' The compulsory/elective pair works like this: Bat_buoc alone keeps Tu_chon null or
            ' 0, Tu_chon alone keeps Tu_chon 1, both keep either, and neither applies no filter.
            ' The major is matched through the programme's specialisation, so a programme without
            ' a specialisation drops out whenever ID_nganh is not 0. DISTINCT merges a subject
            ' that has the same values in several programmes.
            Return Q("SELECT DISTINCT ct.ID_mon, dm.Ky_hieu, dm.Ten_mon, ct.So_hoc_trinh, ct.Ly_thuyet, ct.Thuc_hanh, ct.Bai_tap, ct.Bai_tap_lon, ct.Ky_thu, ct.Tu_chon, ct.Kien_thuc, ct.He_so, CAST(0 AS BIT) AS Chon " &
                "FROM PLAN_ChuongTrinhDaoTaoChiTiet ct JOIN PLAN_ChuongTrinhDaoTao d ON d.ID_dt = ct.ID_dt JOIN dmMonHoc dm ON dm.ID_mon = ct.ID_mon " &
                "LEFT JOIN dmChuyenNganh cn ON cn.ID_chuyen_nganh = d.ID_chuyen_nganh " &
                "WHERE (@kt = 0 OR ct.Kien_thuc = @kt) AND (@ky = 0 OR ct.Ky_thu = @ky) AND ((@bb = 1 AND ISNULL(ct.Tu_chon,0) = 0) OR (@tc = 1 AND ct.Tu_chon = 1) OR (@bb = 0 AND @tc = 0)) " &
                "AND (@he = 0 OR d.ID_he = @he) AND (@khoa = 0 OR d.ID_khoa = @khoa) AND (@ng = 0 OR cn.ID_nganh = @ng) AND (@cn = 0 OR d.ID_chuyen_nganh = @cn) AND (@kh = 0 OR d.Khoa_hoc = @kh) " &
                "ORDER BY dm.Ten_mon", P("@kt", ID_kien_thuc), P("@ky", Ky_thu), P("@bb", If(Bat_buoc, 1, 0)), P("@tc", If(Tu_chon, 1, 0)), P("@he", ID_he), P("@khoa", ID_khoa),
                P("@ng", ID_nganh), P("@cn", ID_chuyen_nganh), P("@kh", Khoa_hoc))
        End Function

        Public Function HienThi_ESStkbKeHoachKyHieu_DanhSach() As DataTable
            Return New KeHoachLop_BLL().DanhmucKyHieu()
        End Function

        ' ---- classes ----
        Private Shared Function LopParams(o As ESSLopTinChi) As List(Of SqlParameter)
            ' Turns empty values into NULL: Date.MinValue dates, lecturer ids that are empty or
            ' "0", empty text, and room or plan ids of 0 or less. ID_lop_lt and ID_lop_con are
            ' written as given, so 0 is stored as 0.
            Dim dt = Function(d As Date) If(d = Date.MinValue, DBNull.Value, CType(d, Object))
            Dim cb = Function(s As String) If(String.IsNullOrEmpty(s) OrElse s = "0", DBNull.Value, CType(s, Object))
            Dim txt = Function(s As String) If(String.IsNullOrEmpty(s), DBNull.Value, CType(s, Object))
            Return New List(Of SqlParameter) From {P("@ID_mon_tc", o.ID_mon_tc), P("@Ten_lop_hp", o.Ten_lop_hp), P("@STT_lop", o.STT_lop), P("@ID_lops", txt(o.ID_lops)), P("@ID_dts", txt(o.ID_dts)),
                P("@ID_lop_lt", o.ID_lop_lt), P("@isThuc_hanh", o.isThuc_hanh), P("@So_sv_min", o.So_sv_min), P("@So_sv_max", o.So_sv_max), P("@Tu_tuan", o.Tu_tuan), P("@Den_tuan", o.Den_tuan),
                P("@Tu_ngay", dt(o.Tu_ngay)), P("@Den_ngay", dt(o.Den_ngay)), P("@Ca_hoc", o.Ca_hoc), P("@So_tiet_tuan", o.So_tiet_tuan), P("@ID_cb", cb(o.ID_cb)), P("@ID_cb2", cb(o.ID_cb2)),
                P("@ID_cb3", cb(o.ID_cb3)), P("@ID_cb4", cb(o.ID_cb4)), P("@ID_cb5", cb(o.ID_cb5)), P("@ID_phong", If(o.ID_phong > 0, CType(o.ID_phong, Object), DBNull.Value)),
                P("@ID_kh_mon", If(o.ID_kh_mon > 0, CType(o.ID_kh_mon, Object), DBNull.Value)), P("@Nhom_nganh", txt(o.Nhom_nganh)), P("@Nhom_chuyen_nganh", txt(o.Nhom_chuyen_nganh)),
                P("@Nhom_dang_ky", txt(o.Nhom_dang_ky)), P("@Loai_lop", o.Loai_lop), P("@ID_lop_con", o.ID_lop_con), P("@He_so_ngoai_gio", o.He_so_ngoai_gio), P("@is_MienHoc", o.Is_MienHoc)}
        End Function

        ''' <summary>
        ''' Shared by the insert and the full update, in the same way as MonCols; each name needs a
        ''' matching parameter in LopParams.
        ''' </summary>
        Private Const LopCols As String = "ID_mon_tc, Ten_lop_hp, STT_lop, ID_lops, ID_dts, ID_lop_lt, isThuc_hanh, So_sv_min, So_sv_max, Tu_tuan, Den_tuan, Tu_ngay, Den_ngay, Ca_hoc, So_tiet_tuan, " &
            "ID_cb, ID_cb2, ID_cb3, ID_cb4, ID_cb5, ID_phong, ID_kh_mon, Nhom_nganh, Nhom_chuyen_nganh, Nhom_dang_ky, Loai_lop, ID_lop_con, He_so_ngoai_gio, is_MienHoc"

        ' Adds the class (the next STT_lop of its subject when none is given), with the administrative classes of ID_lops as its registration scope.
        ' A class linked to a lecture class (ID_lop_lt) is one of its practice groups, named after it when no name is given.
        Public Function ThemMoi_ESSLopTinChi(o As ESSLopTinChi) As Integer
            ' An STT_lop of 0 or less becomes the subject's highest STT_lop plus one: with classes
            ' 1 and 2 it becomes 3, and with none it becomes 1.
            If o.STT_lop <= 0 Then o.STT_lop = N(S("SELECT ISNULL(MAX(STT_lop),0) + 1 FROM PLAN_LopTinChi_TC WHERE ID_mon_tc = @m", P("@m", o.ID_mon_tc)))
            ' Any ID_lop_lt above 0 forces isThuc_hanh to True. A name that is given is kept;
            ' otherwise the lecture class's name gets " - N" and the group number, so lecture "X"
            ' with STT_lop 2 gives "X - N2".
            If o.ID_lop_lt > 0 Then
                o.isThuc_hanh = True
                If String.IsNullOrEmpty(o.Ten_lop_hp) Then o.Ten_lop_hp = Str(S("SELECT Ten_lop_hp FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = @l", P("@l", o.ID_lop_lt))) & " - N" & o.STT_lop
            End If
            ' Huy_lop is set to 0 only here; the full update does not touch it. The new id is
            ' written back into o for the scope rows and for the session helpers.
            o.ID_lop_tc = N(S("INSERT INTO PLAN_LopTinChi_TC (" & LopCols & ", Huy_lop) VALUES (@" & LopCols.Replace(", ", ", @") & ", 0); SELECT SCOPE_IDENTITY()", LopParams(o).ToArray))
            ' Each numeric comma entry becomes one scope row and other entries are skipped; an
            ' administrative class already in the scope is not inserted twice.
            For Each s As String In If(o.ID_lops, "").Split(","c)
                If IsNumeric(s) AndAlso Not CheckExist_tkbPhamViDangKyLop(o.ID_lop_tc, CInt(s)) Then ThemMoi_ESStkbPhamViDangKyLop(o.ID_lop_tc, CInt(s))
            Next
            Return o.ID_lop_tc
        End Function

        ' Adds the class as its caller hands it: the imports and copies add lecture classes through it too (isThuc_hanh False).
        Public Function ThemMoi_ESSLopTinChiThucHanh(o As ESSLopTinChi) As Integer
            ' Any class passed in gets the same handling, so it is a practice group only when
            ' ID_lop_lt is above 0.
            Return ThemMoi_ESSLopTinChi(o)
        End Function

        Public Function ThemMoi_ESSLopTinChi_Full_Time(o As ESSLopTinChi) As Integer
            ' Behaves exactly like ThemMoi_ESSLopTinChi.
            Return ThemMoi_ESSLopTinChi(o)
        End Function

        Public Function CapNhat_ESSLopTinChi(o As ESSLopTinChi, ID_lop_tc As Integer) As Integer
            ' Overwrites every LopCols column from o, with STT_lop, ID_lop_lt and the name as they
            ' stand, without the numbering or naming that ThemMoi_ESSLopTinChi applies. Huy_lop
            ' and the scope rows are left unchanged; the result of X is returned.
            Dim ps = LopParams(o) : ps.Add(P("@ID_lop_tc", ID_lop_tc))
            Return X("UPDATE PLAN_LopTinChi_TC SET " & String.Join(", ", LopCols.Split(","c).Select(Function(c) c.Trim & " = @" & c.Trim)) & " WHERE ID_lop_tc = @ID_lop_tc", ps.ToArray)
        End Function

        ' The quick edit of a class (its edit form and the plan's grid): places, dates, shift and periods a week only.
        Public Function CapNhat_ESSLopTinChiEdit(o As ESSLopTinChi, ID_lop_tc As Integer) As Integer
            ' A Date.MinValue date clears the stored date; no other columns change.
            Return X("UPDATE PLAN_LopTinChi_TC SET So_sv_min = @min, So_sv_max = @max, Tu_ngay = @tu, Den_ngay = @den, Ca_hoc = @ca, So_tiet_tuan = @tt WHERE ID_lop_tc = @l",
                     P("@min", o.So_sv_min), P("@max", o.So_sv_max), P("@tu", If(o.Tu_ngay = Date.MinValue, DBNull.Value, CType(o.Tu_ngay, Object))),
                     P("@den", If(o.Den_ngay = Date.MinValue, DBNull.Value, CType(o.Den_ngay, Object))), P("@ca", o.Ca_hoc), P("@tt", o.So_tiet_tuan), P("@l", ID_lop_tc))
        End Function

        ' Updates the class and makes its registration scope the administrative classes of ID_lops; gives back ID_lop_tc.
        Public Function CapNhat_ESSLopTinChi_PhamVi(o As ESSLopTinChi, ID_lop_tc As Integer) As Integer
            ' The scope is rebuilt from scratch after the update: all of the class's scope rows
            ' go, then each numeric entry of ID_lops is inserted as it comes.
            CapNhat_ESSLopTinChi(o, ID_lop_tc)
            X("DELETE FROM PLAN_PhamViDangKyLop_TC WHERE ID_lop_tc = @l", P("@l", ID_lop_tc))
            For Each s As String In If(o.ID_lops, "").Split(","c)
                If IsNumeric(s) Then ThemMoi_ESStkbPhamViDangKyLop(ID_lop_tc, CInt(s))
            Next
            Return ID_lop_tc
        End Function

        ' Only the scope and the dates / weeks of the class.
        Public Function CapNhat_ESSLopTinChi_PhamVi_VALLALIN(o As ESSLopTinChi, ID_lop_tc As Integer) As Integer
            ' Unlike LopParams, an empty ID_lops or ID_dts is written as an empty string, not
            ' NULL. The scope is then rebuilt the same way as in CapNhat_ESSLopTinChi_PhamVi.
            X("UPDATE PLAN_LopTinChi_TC SET ID_lops = @ID_lops, ID_dts = @ID_dts, Tu_tuan = @Tu_tuan, Den_tuan = @Den_tuan, Tu_ngay = @Tu_ngay, Den_ngay = @Den_ngay WHERE ID_lop_tc = @l",
              P("@ID_lops", If(o.ID_lops, "")), P("@ID_dts", If(o.ID_dts, "")), P("@Tu_tuan", o.Tu_tuan), P("@Den_tuan", o.Den_tuan),
              P("@Tu_ngay", If(o.Tu_ngay = Date.MinValue, DBNull.Value, CType(o.Tu_ngay, Object))), P("@Den_ngay", If(o.Den_ngay = Date.MinValue, DBNull.Value, CType(o.Den_ngay, Object))), P("@l", ID_lop_tc))
            X("DELETE FROM PLAN_PhamViDangKyLop_TC WHERE ID_lop_tc = @l", P("@l", ID_lop_tc))
            For Each s As String In If(o.ID_lops, "").Split(","c)
                If IsNumeric(s) Then ThemMoi_ESStkbPhamViDangKyLop(ID_lop_tc, CInt(s))
            Next
            Return ID_lop_tc
        End Function

        ' Removes the class with its sessions, scope and registrations.
        Public Sub Xoa_ESSLopTinChi(ID_lop_tc As Integer)
            ' Sessions, scope and student registrations are removed before the class row itself.
            X("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = @l", P("@l", ID_lop_tc))
            X("DELETE FROM PLAN_PhamViDangKyLop_TC WHERE ID_lop_tc = @l", P("@l", ID_lop_tc))
            X("DELETE FROM STU_DanhSachLopTinChi WHERE ID_lop_tc = @l", P("@l", ID_lop_tc))
            X("DELETE FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = @l", P("@l", ID_lop_tc))
        End Sub

        ' ---- registration scope ----
        Public Function CheckExist_tkbPhamViDangKyLop(ID_lop_tc As Integer, ID_lop As Integer) As Boolean
            ' Callers check here before ThemMoi_ESStkbPhamViDangKyLop, since that insert adds a
            ' row every time it runs.
            Return N(S("SELECT COUNT(*) FROM PLAN_PhamViDangKyLop_TC WHERE ID_lop_tc = @t AND ID_lop = @l", P("@t", ID_lop_tc), P("@l", ID_lop))) > 0
        End Function

        Public Sub ThemMoi_ESStkbPhamViDangKyLop(ID_lop_tc As Integer, ID_lop As Integer)
            X("INSERT INTO PLAN_PhamViDangKyLop_TC (ID_lop_tc, ID_lop) VALUES (@t, @l)", P("@t", ID_lop_tc), P("@l", ID_lop))
        End Sub

        Public Sub Xoa_ESStkbPhamViDangKyLop(ID_lop_tc As Integer, ID_lop As Integer)
            X("DELETE FROM PLAN_PhamViDangKyLop_TC WHERE ID_lop_tc = @t AND ID_lop = @l", P("@t", ID_lop_tc), P("@l", ID_lop))
        End Sub

        ' The subjects a class may register for in its own programme (PLAN_PhamViDangKyHocPhan_TC).
        Public Function CheckExist_tkbPhamViDangKyHocPhan(ID_mon As Integer, ID_lop As Integer) As Boolean
            ' Paired with ThemMoi_ESStkbPhamViDangKyHocPhan the same way: the insert does not
            ' check for an existing row.
            Return N(S("SELECT COUNT(*) FROM PLAN_PhamViDangKyHocPhan_TC WHERE ID_mon = @m AND ID_lop = @l", P("@m", ID_mon), P("@l", ID_lop))) > 0
        End Function

        Public Sub ThemMoi_ESStkbPhamViDangKyHocPhan(ID_mon As Integer, ID_lop As Integer)
            X("INSERT INTO PLAN_PhamViDangKyHocPhan_TC (ID_mon, ID_lop) VALUES (@m, @l)", P("@m", ID_mon), P("@l", ID_lop))
        End Sub

        Public Sub Xoa_ESStkbPhamViDangKyHocPhan(ID_mon As Integer, ID_lop As Integer)
            X("DELETE FROM PLAN_PhamViDangKyHocPhan_TC WHERE ID_mon = @m AND ID_lop = @l", P("@m", ID_mon), P("@l", ID_lop))
        End Sub

        Public Function HienThi_ESStkbPhamViDangKyHocPhanChon_DanhSach(ID_lop As Integer) As DataTable
            ' Chon is a false bit column for the screen's tick box; So_hoc_trinh here comes from
            ' dmMonHoc, not from the programme.
            Return Q("SELECT h.ID_mon, h.ID_lop, dm.Ky_hieu, dm.Ten_mon, dm.So_hoc_trinh, CAST(0 AS BIT) AS Chon FROM PLAN_PhamViDangKyHocPhan_TC h JOIN dmMonHoc dm ON dm.ID_mon = h.ID_mon WHERE h.ID_lop = @l ORDER BY dm.Ten_mon", P("@l", ID_lop))
        End Function

        Public Function HienThi_ESStkbPhamViDangKyHocPhanPhanBo_DanhSach(ID_dt As Integer) As DataTable
            ' Ordered by programme term, then by subject name.
            Return Q("SELECT ct.ID_mon, dm.Ky_hieu, dm.Ten_mon, ct.So_hoc_trinh, ct.Ky_thu, CAST(0 AS BIT) AS Chon FROM PLAN_ChuongTrinhDaoTaoChiTiet ct JOIN dmMonHoc dm ON dm.ID_mon = ct.ID_mon WHERE ct.ID_dt = @d ORDER BY ct.Ky_thu, dm.Ten_mon", P("@d", ID_dt))
        End Function

        ' Classes of the period of the programme's subjects (of term Ky_thu, 0 = any) not yet open to the class ID_lop; ID_lop_tcs: those left out too ("0": none).
        Public Function HienThi_ESStkbPhamViDangKyLopPhanBo_DanhSach(Ky_dang_ky As Integer, ID_dt As Integer, ID_lop As Integer, Ky_thu As Integer, ID_lop_tcs As String) As DataTable
            ' ID_dt 0 skips the programme test; otherwise the subject must be in that programme,
            ' and in term Ky_thu when that is not 0. Cancelled classes (Huy_lop set) and classes
            ' already open to ID_lop are left out; the scope join gives one row per scope line.
            Dim ps As New List(Of SqlParameter) From {P("@k", Ky_dang_ky), P("@d", ID_dt), P("@l", ID_lop), P("@ky", Ky_thu)}
            ' With each scope of the subject (PLAN_PhamViDangKy_TC, zeros where none), which the screens filter on.
            Dim sql As String = "SELECT CAST(0 AS BIT) AS Chon, l.ID_lop_tc, l.Ten_lop_hp, l.STT_lop, m.ID_mon_tc, m.ID_mon, m.Ky_hieu_lop_tc, dm.Ky_hieu, dm.Ten_mon, m.So_tin_chi, l.So_sv_max, l.isThuc_hanh, " &
                "m.So_tin_chi AS So_hoc_trinh, l.Cho_trong AS Con_trong, ISNULL(pv.ID_he,0) AS ID_he, ISNULL(pv.Khoa_hoc,0) AS Khoa_hoc, ISNULL(pv.ID_khoa,0) AS ID_khoa, ISNULL(pv.ID_nganh,0) AS ID_nganh, ISNULL(pv.ID_chuyen_nganh,0) AS ID_chuyen_nganh " &
                "FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc JOIN dmMonHoc dm ON dm.ID_mon = m.ID_mon LEFT JOIN PLAN_PhamViDangKy_TC pv ON pv.ID_mon_tc = m.ID_mon_tc " &
                "WHERE m.Ky_dang_ky = @k AND ISNULL(l.Huy_lop,0) = 0 AND (@d = 0 OR EXISTS (SELECT 1 FROM PLAN_ChuongTrinhDaoTaoChiTiet ct WHERE ct.ID_dt = @d AND ct.ID_mon = m.ID_mon AND (@ky = 0 OR ct.Ky_thu = @ky))) " &
                "AND NOT EXISTS (SELECT 1 FROM PLAN_PhamViDangKyLop_TC p WHERE p.ID_lop_tc = l.ID_lop_tc AND p.ID_lop = @l)"
            ' A list other than blank or "0" is turned into IN placeholders by InList, which is
            ' given the same ps list, so those parameters reach the query.
            If If(ID_lop_tcs, "").Trim <> "" AndAlso ID_lop_tcs.Trim <> "0" Then sql &= " AND l.ID_lop_tc NOT IN (" & InList("ltc", ID_lop_tcs, ps) & ")"
            Return Q(sql & " ORDER BY dm.Ten_mon, l.STT_lop", ps.ToArray)
        End Function

        ' The same, without the classes of the subjects ID_mon_tcs (those the class already has a class of).
        Public Function HienThi_ESStkbPhamViDangKyLopPhanBo_DanhSach_LoaiMonTinChi(Ky_dang_ky As Integer, ID_dt As Integer, ID_lop As Integer, Ky_thu As Integer, ID_mon_tcs As String) As DataTable
            ' Passing "0" applies no class-id exclusion; the subject exclusion is done by the loop
            ' below.
            Dim dt As DataTable = HienThi_ESStkbPhamViDangKyLopPhanBo_DanhSach(Ky_dang_ky, ID_dt, ID_lop, Ky_thu, "0")
            ' Entries are trimmed and blanks dropped, so "5, 7," gives {"5","7"}, which is
            ' compared with ID_mon_tc as text.
            Dim drop As New HashSet(Of String)(If(ID_mon_tcs, "").Split(","c).Select(Function(x) x.Trim).Where(Function(x) x <> ""))
            ' Select() returns a separate array, so rows can be marked deleted inside the loop;
            ' AcceptChanges then removes them from the table.
            For Each r As DataRow In dt.Select()
                If drop.Contains(r("ID_mon_tc").ToString) Then r.Delete()
            Next
            dt.AcceptChanges()
            Return dt
        End Function

        ' Classes of the period already open to the administrative class.
        Public Function HienThi_ESStkbPhamViDangKyLopChon_DanhSach(Ky_dang_ky As Integer, ID_lop As Integer) As DataTable
            ' Only classes of the period that have a scope row for this administrative class; Chon
            ' starts false.
            Return Q("SELECT CAST(0 AS BIT) AS Chon, l.ID_lop_tc, l.Ten_lop_hp, l.STT_lop, m.ID_mon_tc, m.ID_mon, m.Ky_hieu_lop_tc, dm.Ky_hieu, dm.Ten_mon, m.So_tin_chi, p.ID_lop, l.isThuc_hanh " &
                     "FROM PLAN_PhamViDangKyLop_TC p JOIN PLAN_LopTinChi_TC l ON l.ID_lop_tc = p.ID_lop_tc JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc JOIN dmMonHoc dm ON dm.ID_mon = m.ID_mon " &
                     "WHERE m.Ky_dang_ky = @k AND p.ID_lop = @l ORDER BY dm.Ten_mon, l.STT_lop", P("@k", Ky_dang_ky), P("@l", ID_lop))
        End Function

        ' Programme scope of a subject (PLAN_PhamViDangKy_TC) with names.
        Public Function HienThi_PhamViDangKyTheoMonTinChi(ID_mon_tc As Integer) As DataTable
            ' The lookups are LEFT JOINs, so a scope line with an unknown level, faculty or
            ' specialisation still shows, with a null name.
            Return Q("SELECT CAST(0 AS BIT) AS Chon, p.ID_mon_tc, p.ID_he, h.Ten_he, p.ID_khoa, k.Ten_khoa, p.ID_nganh, p.ID_chuyen_nganh, cn.Chuyen_nganh, p.Khoa_hoc FROM PLAN_PhamViDangKy_TC p " &
                     "LEFT JOIN dmHe h ON h.ID_he = p.ID_he LEFT JOIN dmKhoa k ON k.ID_khoa = p.ID_khoa LEFT JOIN dmChuyenNganh cn ON cn.ID_chuyen_nganh = p.ID_chuyen_nganh WHERE p.ID_mon_tc = @m", P("@m", ID_mon_tc))
        End Function

        ' Credit classes of the period whose programme list ID_dts holds (DaPhanBo) / does not hold the programme ID_dt, of the
        ' subjects of its term Ky_thu (0: any); ID_dts "0" (no programme) where none, as the screen puts it in an IN list.
        Public Function HienThi_ESStkbPhamViDangKy_ChuyenNganh_DanhSach(Ky_dang_ky As Integer, ID_he As Integer, Khoa_hoc As Integer, Ky_thu As Integer, ID_dt As Integer) As DataTable
            Return PhamViChuyenNganh(Ky_dang_ky, Ky_thu, ID_dt, "NOT EXISTS")
        End Function

        Public Function HienThi_ESStkbPhamViDangKy_ChuyenNganh_DanhSach_DaPhanBo(Ky_dang_ky As Integer, ID_he As Integer, Khoa_hoc As Integer, Ky_thu As Integer, ID_dt As Integer) As DataTable
            Return PhamViChuyenNganh(Ky_dang_ky, Ky_thu, ID_dt, "EXISTS")
        End Function

        Private Function PhamViChuyenNganh(Ky_dang_ky As Integer, Ky_thu As Integer, ID_dt As Integer, ex As String) As DataTable
            ' ex is placed in front of the membership test, so it must be "EXISTS" or "NOT
            ' EXISTS". ID_dts is wrapped in commas: "3,12" becomes ",3,12,", which matches
            ' "%,12,%" but not "%,1,%", so 1 never matches 12. With Ky_thu other than 0, the
            ' subject must be in programme ID_dt at that term. Chuyen_nganh_dk is an empty text
            ' column for the screen to fill.
            Return Q("SELECT CAST(0 AS BIT) AS Chon, l.ID_lop_tc, ISNULL(NULLIF(l.ID_dts, ''), '0') AS ID_dts, CAST('' AS NVARCHAR(500)) AS Chuyen_nganh_dk, l.Cho_trong AS Con_trong, " &
                "m.ID_mon_tc, m.ID_mon, dm.Ky_hieu, dm.Ten_mon, m.So_tin_chi, m.Ky_hieu_lop_tc FROM PLAN_LopTinChi_TC l JOIN PLAN_MonTinChi_TC m ON m.ID_mon_tc = l.ID_mon_tc JOIN dmMonHoc dm ON dm.ID_mon = m.ID_mon " &
                "WHERE m.Ky_dang_ky = @k AND ISNULL(l.Huy_lop,0) = 0 AND (@ky = 0 OR EXISTS (SELECT 1 FROM PLAN_ChuongTrinhDaoTaoChiTiet ct WHERE ct.ID_dt = @dt AND ct.ID_mon = m.ID_mon AND ct.Ky_thu = @ky)) " &
                "AND " & ex & " (SELECT 1 WHERE CONCAT(',', l.ID_dts, ',') LIKE CONCAT('%,', @dt, ',%')) ORDER BY dm.Ten_mon, l.STT_lop",
                P("@k", Ky_dang_ky), P("@ky", Ky_thu), P("@dt", ID_dt))
        End Function

        Public Sub ThemMoi_ESSPhamViDangKy(o As ESSPhamViDangKy)
            X("INSERT INTO PLAN_PhamViDangKy_TC (ID_mon_tc, ID_he, ID_khoa, ID_nganh, ID_chuyen_nganh, Khoa_hoc) VALUES (@m, @h, @k, @n, @cn, @kh)",
              P("@m", o.ID_mon_tc), P("@h", o.ID_he), P("@k", o.ID_khoa), P("@n", o.ID_nganh), P("@cn", o.ID_chuyen_nganh), P("@kh", o.Khoa_hoc))
        End Sub

        ' Replaces the programme scope line of the subject for the same level and intake.
        Public Sub CapNhat_ESSPhamViDangKy(o As ESSPhamViDangKy, ID_mon_tc As Integer)
            ' Only lines with the same level, intake and specialisation are removed before the
            ' insert; lines that differ in any of these stay. o takes the given ID_mon_tc.
            X("DELETE FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc = @m AND ID_he = @h AND Khoa_hoc = @kh AND ID_chuyen_nganh = @cn", P("@m", ID_mon_tc), P("@h", o.ID_he), P("@kh", o.Khoa_hoc), P("@cn", o.ID_chuyen_nganh))
            o.ID_mon_tc = ID_mon_tc
            ThemMoi_ESSPhamViDangKy(o)
        End Sub

        Public Sub Xoa_ESSPhamViDangKy(ID_mon_tc As Integer)
            X("DELETE FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc = @m", P("@m", ID_mon_tc))
        End Sub

        ' ---- sessions made for a new class ----
        ' Periods a week for the class from a stage's cell: "3" = 3, "2/1" = 2 lecture and 1 practice.
        Private Shared Function TietTuan(Noi_dung As String, thucHanh As Boolean) As Integer
            ' Text before the slash is lecture and text after it is practice: "2/1" gives 1 for a
            ' practice class and 2 otherwise, and with no slash, as in "3", both get 3.
            Dim parts = If(Noi_dung, "").Split("/"c)
            If parts.Length >= 2 Then Return If(thucHanh, N(parts(1)), N(parts(0)))
            Return N(parts(0))
        End Function

        ' Sessions of size boi (or one session for the week when boi <= 0) for each stage, unplaced (Thu/Tiet = -1).
        Private Function SinhSuKien(lop As ESSLopTinChi, stages As IEnumerable(Of Giai_doan), boi As Integer, Optional soTiet As Integer = 0, Optional soBuoi As Integer = 0) As Integer
            ' Each session is inserted on its own through SuKien_TinChi_OISP, so lop.ID_lop_tc
            ' must already hold the class's id.
            Dim bll As New SuKien_TinChi_OISP()
            Dim count As Integer = 0
            For Each g In stages
                ' soTiet above 0 overrides the stage's cell; a stage left with 0 or fewer periods
                ' produces no sessions.
                Dim perWeek As Integer = If(soTiet > 0, soTiet, TietTuan(g.Noi_dung, lop.isThuc_hanh))
                If perWeek <= 0 Then Continue For
                Dim sizes As New List(Of Integer)
                ' soBuoi takes precedence over boi and splits evenly, giving the remainder to the
                ' first sessions: 5 periods in 2 sessions gives 3 and 2, and 2 periods in 3 gives
                ' 1, 1, 0, with the 0 dropped below.
                If soBuoi > 0 Then
                    For i As Integer = 0 To soBuoi - 1
                        sizes.Add(perWeek \ soBuoi + If(i < perWeek Mod soBuoi, 1, 0))
                    Next
                ElseIf boi > 0 Then
                    ' Otherwise boi cuts the week into full blocks and one shorter last block: 7
                    ' periods with boi 3 gives 3, 3, 1.
                    Dim left As Integer = perWeek
                    While left > 0
                        sizes.Add(Math.Min(boi, left)) : left -= boi
                    End While
                Else
                    sizes.Add(perWeek)
                End If
                For Each sz In sizes.Where(Function(x) x > 0)
                    ' Thu and Tiet of -1 leave the session unplaced. Den_nam falls back to Tu_nam
                    ' when it is 0, and stage dates of Date.MinValue fall back to the class's
                    ' dates. Room, lecturer and shift come from the class; Loai_tiet is 1 for
                    ' practice and 0 otherwise.
                    Dim sk As New Su_kienModel With {.ID_lop_tc = lop.ID_lop_tc, .Thu = -1, .Tiet = -1, .So_tiet = sz, .Tu_tuan = g.Tu_tuan, .Den_tuan = g.Den_tuan,
                        .Tu_nam = g.Tu_nam, .Den_nam = If(g.Den_nam > 0, g.Den_nam, g.Tu_nam), .Tu_ngay = If(g.Tu_ngay = Date.MinValue, lop.Tu_ngay, g.Tu_ngay),
                        .Den_ngay = If(g.Den_ngay = Date.MinValue, lop.Den_ngay, g.Den_ngay), .ID_phong = lop.ID_phong, .ID_cb = lop.ID_cb, .Ca_hoc = lop.Ca_hoc,
                        .Loai_tiet = If(lop.isThuc_hanh, 1, 0)}
                    bll.Insert(sk)
                    count += 1
                Next
            Next
            ' The number of sessions inserted across all stages.
            Return count
        End Function

        Private Shared Function Boi(lop As ESSLopTinChi, c As CaiDatChiaSuKien) As Integer
            ' No settings gives 0, meaning one session per stage. The common multiple is checked
            ' first, so it wins when both options are set; the per-type multiple is chosen by
            ' isThuc_hanh.
            If c Is Nothing Then Return 0
            If c.ChiaTheoBoiTietChung Then Return c.BoiSoTietChung
            If c.ChiaTheoBoiTiet Then Return If(lop.isThuc_hanh, c.BoiSoTietThucHanh, c.BoiSoTietLyThuyet)
            Return 0
        End Function

        Public Function ThemMoi_ESSLopTinChi_SinhSuKienTuDong(lop As ESSLopTinChi, stages As List(Of Giai_doan)) As Integer
            ' The class is inserted before its sessions, so ThemMoi_ESSLopTinChi has already
            ' written the new ID_lop_tc into lop. The class id is returned, not the session count.
            Dim id As Integer = ThemMoi_ESSLopTinChi(lop)
            SinhSuKien(lop, stages, 0)
            Return id
        End Function

        Public Function ThemMoi_ESSLopTinChi_SinhSuKienTuDongVALLALIN(lop As ESSLopTinChi, stages As List(Of Giai_doan)) As Integer
            Return ThemMoi_ESSLopTinChi_SinhSuKienTuDong(lop, stages)
        End Function

        Public Function ThemMoi_ESSLopTinChi_SinhSuKienTuDong_ThamSoCapTiet(lop As ESSLopTinChi, stages As List(Of Giai_doan), c As CaiDatChiaSuKien) As Integer
            Dim id As Integer = ThemMoi_ESSLopTinChi(lop)
            ' Same order, with the block size taken from the settings through Boi.
            SinhSuKien(lop, stages, Boi(lop, c))
            Return id
        End Function

        ' So_boi_tiet: periods of one session.
        Public Function ThemMoi_ESSLopTinChi_SinhSuKienTuDong_ThamSoCapTietVALLALIN(lop As ESSLopTinChi, stages As List(Of Giai_doan), So_boi_tiet As Integer) As Integer
            Dim id As Integer = ThemMoi_ESSLopTinChi(lop)
            ' So_boi_tiet of 0 or less gives one session per stage.
            SinhSuKien(lop, stages, So_boi_tiet)
            Return id
        End Function

        ' Sessions for an existing class: So_tiet a week split into So_buoi sessions, in the given room and with the given lecturer.
        Public Function SinhSuKienTuDongTuLopTinChi(ID_lop_tc As Integer, stages As List(Of Giai_doan), So_tiet As Integer, So_buoi As Integer, ID_phong As Integer, ID_cb As String) As Integer
            ' The class is reloaded from the database; an unknown id returns 0 and creates
            ' nothing.
            Dim dt As DataTable = Q("SELECT * FROM PLAN_LopTinChi_TC WHERE ID_lop_tc = @l", P("@l", ID_lop_tc))
            If dt.Rows.Count = 0 Then Return 0
            Dim lop As ESSLopTinChi = ToLop(dt.Rows(0))
            ' Room and lecturer change only on the loaded copy, so the sessions get them while the
            ' class row keeps its own.
            lop.ID_phong = ID_phong : lop.ID_cb = ID_cb
            ' boi is 0 here: So_buoi above 0 splits So_tiet, So_buoi 0 makes one session of
            ' So_tiet, and So_tiet 0 falls back to the stage's cell.
            Return SinhSuKien(lop, stages, 0, So_tiet, So_buoi)
        End Function

        Public Sub XoaSuKien_ESSLopTinChi(ID_lop_tc As Integer)
            X("DELETE FROM PLAN_SukiensTinChi_TC WHERE ID_lop_tc = @l", P("@l", ID_lop_tc))
        End Sub

        Public Function ThemMoiSuKienTC_ThamSoCapTiet(lop As ESSLopTinChi, stages As List(Of Giai_doan), c As CaiDatChiaSuKien) As Integer
            ' Does not insert the class, so lop must already carry its ID_lop_tc. Existing
            ' sessions stay unless XoaSuKien_ESSLopTinChi ran first.
            Return SinhSuKien(lop, stages, Boi(lop, c))
        End Function
    End Class
End Namespace
