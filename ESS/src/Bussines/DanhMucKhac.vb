' Serves several screens: it reads a student's class placement, builds a text notice of
' special-plan weeks for a term, loads the plan symbols, lists rooms, and reads or upserts
' subjects. The classes do not share state and none needs another to be called first;
' PhongHoc_Bussines hands its full room list to PhongHoc_BLL. Each method writes its SQL with
' named parameters and passes it to Q, S or X.
Imports System.Data.SqlClient
Imports ESS.Objects

Namespace ESS.Bussines
    ' A student's record: class, level, faculty, major, curricula (STU_DanhSach / STU_HoSoSinhVien / STU_Lop).
    Public Class ThongTinSinhVien_BLL
        ''' <summary>
        ''' Created with New, so it is never Nothing; when no list row is found it keeps the default
        ''' values of a fresh ThongTinSinhVien.
        ''' </summary>
        Public ReadOnly Property ThongTinSinhVien As New ThongTinSinhVien

        Public Sub New(ID_sv As Object, Optional OnlyStudying As Boolean = False)
            ' TOP 1 with ORDER BY Trang_thai puts a row with Trang_thai 0 first when the student
            ' sits in several class lists. OnlyStudying keeps only those rows. ID_dt takes the
            ' student's own curriculum and falls back to the class curriculum when that is NULL.
            ' The LEFT JOINs keep the row when the class has no major or ToChuyenNganh is empty.
            Dim dt As DataTable = Q("SELECT TOP 1 hs.Ma_sv, hs.Ho_ten, ds.ID_lop, l.Ten_lop, l.ID_he, l.ID_khoa, l.Khoa_hoc, l.Nien_khoa, l.ID_chuyen_nganh, cn.Chuyen_nganh, cn.ID_nganh, " &
                "ISNULL(ds.ID_dt_sv, l.ID_dt) AS ID_dt, ds.ToChuyenNganh AS ID_dt2, cn2.Chuyen_nganh AS Chuyen_nganh2, ds.Trang_thai FROM STU_DanhSach ds " &
                "JOIN STU_HoSoSinhVien hs ON hs.ID_sv = ds.ID_sv JOIN STU_Lop l ON l.ID_lop = ds.ID_lop LEFT JOIN dmChuyenNganh cn ON cn.ID_chuyen_nganh = l.ID_chuyen_nganh " &
                "LEFT JOIN PLAN_ChuongTrinhDaoTao ct2 ON ct2.ID_dt = ds.ToChuyenNganh LEFT JOIN dmChuyenNganh cn2 ON cn2.ID_chuyen_nganh = ct2.ID_chuyen_nganh " &
                "WHERE ds.ID_sv = @sv AND (@only = 0 OR ds.Trang_thai = 0) ORDER BY ds.Trang_thai", P("@sv", Str(ID_sv)), P("@only", If(OnlyStudying, 1, 0)))
            ' No matching row leaves every field at its default.
            If dt.Rows.Count = 0 Then Return
            Dim r As DataRow = dt.Rows(0)
            With ThongTinSinhVien
                .Ma_sv = Str(r("Ma_sv")) : .Ho_ten = Str(r("Ho_ten")) : .ID_lop = N(r("ID_lop")) : .Ten_lop = Str(r("Ten_lop")) : .ID_he = N(r("ID_he"))
                .ID_khoa = N(r("ID_khoa")) : .Khoa_hoc = N(r("Khoa_hoc")) : .Nien_khoa = Str(r("Nien_khoa")) : .ID_chuyen_nganh = N(r("ID_chuyen_nganh"))
                .Chuyen_nganh = Str(r("Chuyen_nganh")) : .ID_nganh = N(r("ID_nganh")) : .ID_dt = N(r("ID_dt")) : .ID_dt2 = N(r("ID_dt2")) : .Chuyen_nganh2 = Str(r("Chuyen_nganh2"))
                ' Only 0 reads as "Đang học"; any other status gives "Không học".
                .Trang_thai_hoc = If(N(r("Trang_thai")) = 0, "Đang học", "Không học")
            End With
        End Sub
    End Class

    ' Notices about the weeks of a term that carry another plan (holiday, exams ...) for the classes of a level.
    Public Class KeHoachKhac_BLL
        Public Function ThongBaoKeHoachKhac(Hoc_ky As Integer, Nam_hoc As String, ID_he As Object) As String
            ' The week is tied to the term by its week number falling between Tu_tuan and Den_tuan
            ' of that year. DISTINCT collapses the same week booked for many classes. A
            ' non-numeric ID_he becomes 0, which selects every level.
            Dim dt As DataTable = Q("SELECT DISTINCT kh.Ten_ky_hieu, kh.Ky_hieu, w.Tuan_thu, w.Tu_ngay, w.Den_ngay FROM PLAN_KeHoachLop a JOIN dmKeHoachKyHieu kh ON kh.ID_ky_hieu = a.ID_ky_hieu " &
                "JOIN PLAN_KeHoachTuan w ON w.ID_kh_tuan = a.ID_kh_tuan JOIN PLAN_KeHoachNam n ON n.ID_kh = w.ID_kh JOIN PLAN_KeHoachKy k ON k.Nam_hoc = n.Nam_hoc AND w.Tuan_thu BETWEEN k.Tu_tuan AND k.Den_tuan " &
                "JOIN STU_Lop l ON l.ID_lop = a.ID_lop WHERE k.Hoc_ky = @hk AND k.Nam_hoc = @nh AND (@he = 0 OR l.ID_he = @he) ORDER BY kh.Ten_ky_hieu, w.Tuan_thu",
                P("@hk", Hoc_ky), P("@nh", If(Nam_hoc, "")), P("@he", If(IsNumeric(ID_he), CInt(ID_he), 0)))
            Dim parts As New List(Of String)
            ' The key is the symbol name, or Ky_hieu when the name is empty: name "" with Ky_hieu
            ' "T" gives key "T".
            For Each g In dt.Rows.Cast(Of DataRow).GroupBy(Function(r) Str(r("Ten_ky_hieu")) & If(Str(r("Ten_ky_hieu")) = "", Str(r("Ky_hieu")), ""))
                ' Each group reads like "Name: tuần 5 (dd/MM/yyyy - dd/MM/yyyy), tuần 6 (...)".
                ' GroupBy keeps the first-seen order, so the ORDER BY sets both the group order
                ' and the week order.
                parts.Add(g.Key & ": " & String.Join(", ", g.Select(Function(r) "tuần " & r("Tuan_thu").ToString & " (" & D(r("Tu_ngay")).ToString("dd/MM/yyyy") & " - " & D(r("Den_ngay")).ToString("dd/MM/yyyy") & ")")))
            Next
            ' Groups are joined by "; ". With no rows the result is an empty string.
            Return String.Join("; ", parts)
        End Function
    End Class

    ' Plan symbols with their colours (dmKeHoachKyHieu).
    Public Class KeHoachKyHieu
        Public Property ID_ky_hieu As Integer
        Public Property Ky_hieu As String = ""
        Public Property Ten_ky_hieu As String = ""
        Public Property bgColor As Integer
        Public Property txtColor As Integer
    End Class

    ''' <summary>
    ''' All symbols are loaded once in the constructor, ordered by Ky_hieu, and read by position.
    ''' </summary>
    Public Class KeHoachKyHieu_BLL
        Private ReadOnly mList As New List(Of KeHoachKyHieu)

        Public Sub New()
            For Each r As DataRow In Q("SELECT ID_ky_hieu, Ky_hieu, Ten_ky_hieu, bgColor, txtColor FROM dmKeHoachKyHieu ORDER BY Ky_hieu").Rows
                mList.Add(New KeHoachKyHieu With {.ID_ky_hieu = N(r("ID_ky_hieu")), .Ky_hieu = Str(r("Ky_hieu")), .Ten_ky_hieu = Str(r("Ten_ky_hieu")), .bgColor = N(r("bgColor")), .txtColor = N(r("txtColor"))})
            Next
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        ''' <summary>
        ''' An index outside 0 to Count - 1 throws ArgumentOutOfRangeException.
        ''' </summary>
        Public Function KeHoachKyHieu(i As Integer) As KeHoachKyHieu
            Return mList(i)
        End Function

        ''' <summary>
        ''' Returns the same item as KeHoachKyHieu(i).
        ''' </summary>
        Public Function get_KeHoachKyHieu(i As Integer) As KeHoachKyHieu
            Return mList(i)
        End Function
    End Class

    ' Rooms (dmPhongHoc) by kind.
    Public Class PhongHoc_BLL
        ''' <summary>
        ''' The text ends with a space, so WHERE or ORDER BY can be appended directly. Callers add
        ''' columns by replacing " FROM dmPhongHoc", so that text must appear exactly once. The LEFT
        ''' JOINs keep rooms that have no kind, building or campus.
        ''' </summary>
        Private Const Sel As String = "SELECT p.ID_phong, p.So_phong, p.Suc_chua, p.ID_loai_phong, lp.Ten_loai_phong, p.ID_nha, n.Ten_nha, p.ID_co_so, cs.Ten_co_so, p.ID_tang, p.isNgoai_tinh, p.Khong_XepLichHoc " &
            "FROM dmPhongHoc p LEFT JOIN dmLoaiPhong lp ON lp.ID_loai_phong = p.ID_loai_phong LEFT JOIN dmToaNha n ON n.ID_nha = p.ID_nha LEFT JOIN dmCoSoDaoTao cs ON cs.ID_co_so = p.ID_co_so "

        ' Theory rooms (room kind not practical); ID_khoa is not a room attribute, rooms are shared: 0 and any faculty give the same list.
        Public Function DanhSachPhanPhongHocLyThuyet(ID_khoa As Integer) As DataTable
            ' ISNULL makes a room with no kind count as a theory room. Phan_vao_lop is an empty
            ' column added for the screen.
            Return Q(Sel.Replace(" FROM dmPhongHoc", ", p.So_phong AS Ten_phong, N'' AS Phan_vao_lop FROM dmPhongHoc") & "WHERE ISNULL(lp.Thuc_hanh,0) = 0 ORDER BY n.Ten_nha, p.So_phong")
        End Function

        Public Function DanhSachPhanPhongHocThucHanh() As DataTable
            ' Only rooms whose kind has Thuc_hanh = 1; a room with no kind never appears here.
            Return Q(Sel.Replace(" FROM dmPhongHoc", ", p.So_phong AS Ten_phong, N'' AS Phan_vao_lop FROM dmPhongHoc") & "WHERE ISNULL(lp.Thuc_hanh,0) = 1 ORDER BY n.Ten_nha, p.So_phong")
        End Function

        Public Function DanhSachPhongHoc() As DataTable
            ' Lists every room, without the Phan_vao_lop column.
            Return Q(Sel.Replace(" FROM dmPhongHoc", ", p.So_phong AS Ten_phong FROM dmPhongHoc") & "ORDER BY n.Ten_nha, p.So_phong")
        End Function
    End Class

    Public Class PhongHoc_Bussines
        ' Rooms of a building (0 = all) and of a room kind (0 = all): ID_phong, So_phong first for combos.
        Public Function DanhSachPhanPhongHoc(ID_nha As Object, ID_loai_phong As Integer) As DataTable
            ' A non-numeric ID_nha becomes 0, which means every building; ID_loai_phong 0 means
            ' every kind.
            Return Q("SELECT p.ID_phong, p.So_phong, p.Suc_chua, p.ID_nha, p.ID_loai_phong FROM dmPhongHoc p WHERE (@n = 0 OR p.ID_nha = @n) AND (@l = 0 OR p.ID_loai_phong = @l) ORDER BY p.So_phong",
                     P("@n", If(IsNumeric(ID_nha), CInt(ID_nha), 0)), P("@l", ID_loai_phong))
        End Function

        Public Function DanhSachPhongHocList() As DataTable
            ' Returns the same columns and order as PhongHoc_BLL.DanhSachPhongHoc.
            Return New PhongHoc_BLL().DanhSachPhongHoc()
        End Function
    End Class

    Public Class MonHoc_Bussines
        Public Function GetMonHoc(ID_mon As Integer) As ESSMonHoc
            ' Each named column read below must exist in dmMonHoc.
            Dim dt As DataTable = Q("SELECT * FROM dmMonHoc WHERE ID_mon = @m", P("@m", ID_mon))
            Dim o As New ESSMonHoc
            ' An unknown ID_mon returns an empty ESSMonHoc, not Nothing.
            If dt.Rows.Count = 0 Then Return o
            Dim r As DataRow = dt.Rows(0)
            o.Ky_hieu = Str(r("Ky_hieu")) : o.Ten_mon = Str(r("Ten_mon")) : o.ID_bm = N(r("ID_bm")) : o.Ly_thuyet = N(r("Ly_thuyet")) : o.Thuc_hanh = N(r("Thuc_hanh"))
            ' The So_hoc_trinh column fills So_tin_chi. IsNumeric is False for DBNull, so a
            ' missing value becomes 0.
            o.So_tin_chi = If(IsNumeric(r("So_hoc_trinh")), CDbl(r("So_hoc_trinh")), 0) : o.Tinh_chat_mon = N(r("Tinh_chat_mon")) : o.Ten_viet_tat = Str(r("Ten_viet_tat"))
            Return o
        End Function

        ' Adds a subject from an import and gives back its ID_mon (an existing Ky_hieu is updated instead).
        Public Function ThemMoi_ESSMonHoc_TinhChatMon(o As ESSMonHoc) As Integer
            ' A function builds a new parameter array on each call, because a SqlParameter can
            ' belong to only one command's collection at a time. Sharing one array between the
            ' SELECT-then-write steps would throw.
            Dim ps = Function() New SqlParameter() {P("@Ky_hieu", o.Ky_hieu), P("@Ten_mon", o.Ten_mon), P("@ID_bm", o.ID_bm), P("@Ly_thuyet", o.Ly_thuyet), P("@Thuc_hanh", o.Thuc_hanh),
                P("@So_hoc_trinh", o.So_tin_chi), P("@Tinh_chat_mon", o.Tinh_chat_mon), P("@Ten_viet_tat", o.Ten_viet_tat), P("@Bai_tap", o.Bai_tap), P("@Thuc_tap", o.Thuc_tap),
                P("@Tu_hoc", o.Tu_hoc), P("@Thao_luan", o.Thao_luan), P("@So_phut_thi", o.So_phut_thi), P("@ID_hinh_thuc_thi", o.ID_hinh_thuc_thi),
                P("@ID_hinh_thuc_thi_khac", o.ID_hinh_thuc_thi_khac), P("@Huong_dan_hoc_tap", o.Huong_dan_hoc_tap)}
            ' Subjects are matched by Ky_hieu, not by ID_mon.
            Dim id As Integer = N(S("SELECT ID_mon FROM dmMonHoc WHERE Ky_hieu = @k", P("@k", o.Ky_hieu)))
            If id > 0 Then
                ' Ky_hieu itself is not changed, and every row with that code is updated.
                X("UPDATE dmMonHoc SET Ten_mon = @Ten_mon, ID_bm = @ID_bm, Ly_thuyet = @Ly_thuyet, Thuc_hanh = @Thuc_hanh, So_hoc_trinh = @So_hoc_trinh, Tinh_chat_mon = @Tinh_chat_mon, " &
                  "Ten_viet_tat = @Ten_viet_tat, Bai_tap = @Bai_tap, Thuc_tap = @Thuc_tap, Tu_hoc = @Tu_hoc, Thao_luan = @Thao_luan, So_phut_thi = @So_phut_thi, ID_hinh_thuc_thi = @ID_hinh_thuc_thi, " &
                  "ID_hinh_thuc_thi_khac = @ID_hinh_thuc_thi_khac, Huong_dan_hoc_tap = @Huong_dan_hoc_tap WHERE Ky_hieu = @Ky_hieu", ps())
                Return id
            End If
            ' SCOPE_IDENTITY returns the identity created by this INSERT in the same batch.
            Return N(S("INSERT INTO dmMonHoc (Ky_hieu, Ten_mon, ID_bm, Ly_thuyet, Thuc_hanh, So_hoc_trinh, Tinh_chat_mon, Ten_viet_tat, Bai_tap, Thuc_tap, Tu_hoc, Thao_luan, So_phut_thi, ID_hinh_thuc_thi, ID_hinh_thuc_thi_khac, Huong_dan_hoc_tap) " &
                       "VALUES (@Ky_hieu, @Ten_mon, @ID_bm, @Ly_thuyet, @Thuc_hanh, @So_hoc_trinh, @Tinh_chat_mon, @Ten_viet_tat, @Bai_tap, @Thuc_tap, @Tu_hoc, @Thao_luan, @So_phut_thi, @ID_hinh_thuc_thi, " &
                       "@ID_hinh_thuc_thi_khac, @Huong_dan_hoc_tap); SELECT SCOPE_IDENTITY()", ps()))
        End Function
    End Class
End Namespace
