' Loads training curricula and their subjects from PLAN_ChuongTrinhDaoTaoChiTiet joined to
' dmMonHoc, either into ESSChuongTrinhDaoTao objects held by ChuongTrinhDaoTao_Bussines or as
' plain DataTables, and writes subject edits back. A comma list of programme IDs, given to the
' constructor or per call, becomes a WHERE clause through DtWhere, with "" or "0" meaning every
' curriculum. HienThi_ESSCTDTChiTiet must run before Tim_idx or get_ESSChuongTrinhDaoTao, since
' only it fills the list. The class also finds or creates an online-learning unit for a credit
' class and adds lectures to it.
Imports System.Data.SqlClient
Imports ESS.Objects

Namespace ESS.Bussines
    ' The subjects of one curriculum, findable by ID_mon.
    Public Class ESSChuongTrinhDaoTaoChiTietCollection
        Inherits List(Of ESSChuongTrinhDaoTaoChiTiet)
        ''' <summary>
        ''' Parallel to the inherited list: ID_mons(i) is the ID_mon of Me(i).
        ''' HienThi_ESSCTDTChiTiet adds to both together. An item added any other way leaves the two
        ''' out of step, and Tim_idx then gives wrong indexes.
        ''' </summary>
        Friend ReadOnly ID_mons As New List(Of Integer)

        ''' <summary>
        ''' Gives -1 when the subject is absent, and the first index when it appears twice.
        ''' </summary>
        Public Function Tim_idx(ID_mon As Integer) As Integer
            Return ID_mons.IndexOf(ID_mon)
        End Function

        Public Function get_ESSChuongTrinhDaoTaoChiTiet(i As Integer) As ESSChuongTrinhDaoTaoChiTiet
            Return Me(i)
        End Function
    End Class

    ' A curriculum (PLAN_ChuongTrinhDaoTao) with its subjects.
    Public Class ESSChuongTrinhDaoTao
        Public Property ID_dt As Integer
        Public Property ESSChuongTrinhDaoTaoChiTiet As New ESSChuongTrinhDaoTaoChiTietCollection
    End Class

    ' Curricula of a list of programmes (ID_dt comma list; "" or 0 = all) and their subjects (PLAN_ChuongTrinhDaoTaoChiTiet).
    Public Class ChuongTrinhDaoTao_Bussines
        Private ReadOnly mList As New List(Of ESSChuongTrinhDaoTao)
        Private ReadOnly mDsID_dt As String

        Public Sub New(dsID_dt As Object, Optional ID_bm As Integer = 0)
            ' Kept as text. It is used when HienThi_ESSCTDTChiTiet gets Nothing, and always by
            ' DanhSachMonHoc.
            mDsID_dt = If(dsID_dt Is Nothing, "", dsID_dt.ToString)
        End Sub

        ''' <summary>
        ''' Trims first, so " 0 " and Nothing both give "1=1" (no filter). Any other text, such as
        ''' "12,15", becomes ct.ID_dt IN (...) from InList with ps passed along, so the caller must
        ''' pass the same list it later hands to Q.
        ''' </summary>
        Private Function DtWhere(ps As List(Of SqlParameter), ds As String) As String
            ds = If(ds, "").Trim
            If ds = "" OrElse ds = "0" Then Return "1=1"
            Return "ct.ID_dt IN (" & InList("dt", ds, ps) & ")"
        End Function

        ''' <summary>
        ''' Ends in a space so callers append WHERE directly. The two credit columns are renamed
        ''' Tin_chi_ly_thuyet and Tin_chi_thuc_hanh, the names the loader reads.
        ''' </summary>
        Private Const Cols As String = "SELECT ct.ID_dt_mon, ct.ID_dt, ct.ID_mon, dm.Ky_hieu, dm.Ten_mon, ct.STT_mon, ct.Ky_thu, ct.So_hoc_trinh, ct.Ly_thuyet, ct.Thuc_hanh, ct.Bai_tap, ct.Bai_tap_lon, ct.Tu_hoc, " &
            "ct.Tu_chon, ct.Khong_tinh_TBCHT, ct.Kien_thuc, ct.Nhom_tu_chon, ct.So_hoc_trinh_tien_quyet, ct.Mon_tot_nghiep, ct.So_hoc_trinh_ly_thuyet AS Tin_chi_ly_thuyet, " &
            "ct.So_hoc_trinh_thuc_hanh AS Tin_chi_thuc_hanh, ct.Mon_nganh, ct.Mon_toan_truong, ct.He_so FROM PLAN_ChuongTrinhDaoTaoChiTiet ct JOIN dmMonHoc dm ON dm.ID_mon = ct.ID_mon "

        ' Loads the subjects of the curricula (ID_dt list) into the object.
        Public Sub HienThi_ESSCTDTChiTiet(dsID_dt As Object)
            ' Each call replaces the previous contents.
            mList.Clear()
            Dim ps As New List(Of SqlParameter)
            ' The SQL text, and with it DtWhere, is built before ps.ToArray is evaluated, so the
            ' array holds whatever DtWhere put in ps.
            For Each r As DataRow In Q(Cols & "WHERE " & DtWhere(ps, If(dsID_dt, mDsID_dt).ToString) & " ORDER BY ct.ID_dt, ct.Ky_thu, ct.STT_mon", ps.ToArray).Rows
                ' Rows are grouped into one ESSChuongTrinhDaoTao per ID_dt in first-seen order.
                ' Within it, subjects keep the Ky_thu, STT_mon order of the query.
                Dim dt As ESSChuongTrinhDaoTao = mList.FirstOrDefault(Function(x) x.ID_dt = N(r("ID_dt")))
                If dt Is Nothing Then dt = New ESSChuongTrinhDaoTao With {.ID_dt = N(r("ID_dt"))} : mList.Add(dt)
                ' Null or non-numeric values of the decimal columns become 0.0.
                Dim dbl = Function(c As String) If(IsNumeric(r(c)), CDbl(r(c)), 0.0)
                dt.ESSChuongTrinhDaoTaoChiTiet.Add(New ESSChuongTrinhDaoTaoChiTiet With {.STT_mon = N(r("STT_mon")), .Ky_thu = N(r("Ky_thu")), .So_hoc_trinh = dbl("So_hoc_trinh"),
                    .Ly_thuyet = N(r("Ly_thuyet")), .Thuc_hanh = N(r("Thuc_hanh")), .Bai_tap = N(r("Bai_tap")), .Bai_tap_lon = N(r("Bai_tap_lon")), .Tu_hoc = N(r("Tu_hoc")),
                    .Tu_chon = N(r("Tu_chon")) <> 0, .Khong_tinh_TBCHT = N(r("Khong_tinh_TBCHT")) <> 0, .Kien_thuc = N(r("Kien_thuc")), .Nhom_tu_chon = N(r("Nhom_tu_chon")),
                    .So_hoc_trinh_tien_quyet = dbl("So_hoc_trinh_tien_quyet"), .Mon_tot_nghiep = N(r("Mon_tot_nghiep")) <> 0, .Tin_chi_ly_thuyet = dbl("Tin_chi_ly_thuyet"),
                    .Tin_chi_thuc_hanh = dbl("Tin_chi_thuc_hanh"), .Mon_nganh = N(r("Mon_nganh")) <> 0, .Mon_toan_truong = N(r("Mon_toan_truong")) <> 0, .He_so = dbl("He_so")})
                ' Added right after the subject so both lists keep the same index.
                dt.ESSChuongTrinhDaoTaoChiTiet.ID_mons.Add(N(r("ID_mon")))
            Next
        End Sub

        Public Function Tim_idx(ID_dt As Integer) As Integer
            ' Returns -1 when that curriculum was not loaded; get_ESSChuongTrinhDaoTao(-1) would
            ' then throw.
            Return mList.FindIndex(Function(x) x.ID_dt = ID_dt)
        End Function

        Public Function get_ESSChuongTrinhDaoTao(i As Integer) As ESSChuongTrinhDaoTao
            Return mList(i)
        End Function

        Public Function DanhSachESSChuongTrinhDaoTaoChiTiet(dsID_dt As Object) As DataTable
            Dim ps As New List(Of SqlParameter)
            ' Ordered by term and position only, so rows of several curricula interleave.
            Return Q(Cols & "WHERE " & DtWhere(ps, Str(dsID_dt)) & " ORDER BY ct.Ky_thu, ct.STT_mon", ps.ToArray)
        End Function

        Public Function DanhSachChuongTrinhDaoTaoChiTiet(dsID_dt As Object) As DataTable
            Return DanhSachESSChuongTrinhDaoTaoChiTiet(dsID_dt)
        End Function

        ' Subjects of the curricula taught in term Ky_thu (ID_mon, Ten_mon for a picker).
        Public Function DanhSachMonHoc(Ky_thu As Integer) As DataTable
            Dim ps As New List(Of SqlParameter) From {P("@ky", Ky_thu)}
            ' @ky is in ps before DtWhere adds its own entries. DISTINCT gives one row per subject
            ' even when it sits in several listed curricula, since name and code come from
            ' dmMonHoc by ID_mon.
            Return Q("SELECT DISTINCT ct.ID_mon, dm.Ten_mon, dm.Ky_hieu FROM PLAN_ChuongTrinhDaoTaoChiTiet ct JOIN dmMonHoc dm ON dm.ID_mon = ct.ID_mon WHERE " & DtWhere(ps, mDsID_dt) &
                     " AND ct.Ky_thu = @ky ORDER BY dm.Ten_mon", ps.ToArray)
        End Function

        Public Sub TKB_ESSChuongTrinhDaoTaoChiTiet_Update(o As ESSChuongTrinhDaoTaoChiTiet, ID_dt_mon As Integer)
            ' Rewrites every editable column of the row ID_dt_mon; ID_dt and ID_mon are not
            ' changed.
            X("UPDATE PLAN_ChuongTrinhDaoTaoChiTiet SET STT_mon = @stt, So_hoc_trinh = @sht, Ky_thu = @ky, He_so = @hs, Ly_thuyet = @lt, Thuc_hanh = @th, Bai_tap = @bt, Bai_tap_lon = @btl, " &
              "Tu_hoc = @tuh, Tu_chon = @tc, Khong_tinh_TBCHT = @ktb, Kien_thuc = @kt, Nhom_tu_chon = @ntc, So_hoc_trinh_tien_quyet = @tq, Mon_tot_nghiep = @tn, So_hoc_trinh_ly_thuyet = @tclt, " &
              "So_hoc_trinh_thuc_hanh = @tcth, Mon_nganh = @mn, Mon_toan_truong = @mtt WHERE ID_dt_mon = @id",
              P("@stt", o.STT_mon), P("@sht", o.So_hoc_trinh), P("@ky", o.Ky_thu), P("@hs", o.He_so), P("@lt", o.Ly_thuyet), P("@th", o.Thuc_hanh), P("@bt", o.Bai_tap), P("@btl", o.Bai_tap_lon),
              P("@tuh", o.Tu_hoc), P("@tc", o.Tu_chon), P("@ktb", o.Khong_tinh_TBCHT), P("@kt", o.Kien_thuc), P("@ntc", o.Nhom_tu_chon), P("@tq", o.So_hoc_trinh_tien_quyet),
              P("@tn", o.Mon_tot_nghiep), P("@tclt", o.Tin_chi_ly_thuyet), P("@tcth", o.Tin_chi_thuc_hanh), P("@mn", o.Mon_nganh), P("@mtt", o.Mon_toan_truong), P("@id", ID_dt_mon))
        End Sub

        ' The online-learning unit ("Học trực tuyến") of a class, created when missing; gives back its ID.
        Public Function ThemMoi_KhauBai_TuDong(ID_lop_tc As Integer) As Integer
            ' MIN picks the lowest ID when several such units exist for the class. With none, MIN
            ' yields NULL, and the insert below runs unless the converted value is positive.
            Dim id As Integer = N(S("SELECT MIN(ID) FROM PLAN_ChuongTrinhDaoTaoChiTiet_KhauBai WHERE ID_lop_tc = @l AND Ten_bai = N'Học trực tuyến'", P("@l", ID_lop_tc)))
            If id > 0 Then Return id
            ' SCOPE_IDENTITY gives the ID of the row this statement inserted.
            Return N(S("INSERT INTO PLAN_ChuongTrinhDaoTaoChiTiet_KhauBai (ID_lop_tc, Ten_bai) VALUES (@l, N'Học trực tuyến'); SELECT SCOPE_IDENTITY()", P("@l", ID_lop_tc)))
        End Function

        ' A lecture of the unit for a session on its date and times (E_Baigiang).
        Public Function ThemMoi_BaiGiang_TuDong(ID_khaubai As Integer, Ten_mon As String, Ngay As Date, Ngay_ket_thuc As Date, ID_sk_tkb As Integer, So_tiet As Integer, Thu As Integer) As Integer
            ' The new lecture starts with Da_hoc = 0, and its ID is returned the same way.
            Return N(S("INSERT INTO E_Baigiang (ID_khau_bai, Ten_bai_giang, Thoi_gian_bat_dau, Thoi_gian_ket_thuc, ID_sk_tkb, So_tiet, Thu, Da_hoc) VALUES (@kb, @t, @a, @b, @sk, @st, @thu, 0); SELECT SCOPE_IDENTITY()",
                       P("@kb", ID_khaubai), P("@t", If(Ten_mon, "")), P("@a", Ngay), P("@b", Ngay_ket_thuc), P("@sk", ID_sk_tkb), P("@st", So_tiet), P("@thu", Thu)))
        End Function
    End Class
End Namespace
