''' <summary>
''' Holds plain data shapes with no logic beyond storing property values. A ThamSoPhamVi groups
''' staff, room and subject ids, a Tu_ngay/Den_ngay pair with an isGiai_doan flag, and a list of
''' CapThuTiet slots. Each Li* class pairs an Ngay_thong_ke date with a Data list of rows, and most
''' of those rows hold one key (Thu, Tiet, phong, mon or cb) with a So_lan count and an integer
''' Ty_le. ThamSoKhacs gathers constraint settings, most of them as ThuocTinhThamSoKhac records.
''' Lists and constraint objects start as Nothing, so a caller must assign them before reading
''' through them.
''' </summary>
Module ThamSoHocThuatThoiKhoaBieus
    Public Class ThamSoPhamVi
        ''' <summary>
        ''' The integer literal 0 is implicitly converted to the string "0", so a fresh instance
        ''' holds "0" rather than an empty string or Nothing.
        ''' </summary>
        Public Property ID_cb As String = 0
        Public Property ID_phong As Integer = 0
        Public Property ID_mon As Integer = 0
        Public Property isGiai_doan As Boolean = False
        ''' <summary>
        ''' Tu_ngay and Den_ngay have no initializer, so they start at Date.MinValue until assigned.
        ''' </summary>
        Public Property Tu_ngay As Date
        Public Property Den_ngay As Date
        ''' <summary>
        ''' This list has no initializer and stays Nothing until assigned, so a loop over it on a
        ''' fresh instance throws NullReferenceException.
        ''' </summary>
        Public Property liPham_vi As List(Of CapThuTiet)
        ''' <summary>
        ''' Hiển thị khoảng thu tiết
        ''' </summary>
        Public Property Ghi_chu As String = ""
    End Class
    ''' <summary>
    ''' Each setter stores its value unchecked, so negative or out-of-range Thu, Tiet, Ca or Ty_le
    ''' values are kept as given.
    ''' </summary>
    Public Class CapThuTiet
        Private mThu As Integer = 0
        Private mTiet As Integer = 0
        Private mCa As Integer = 0
        ''' <summary>
        ''' Both TimeSpan fields default to TimeSpan.Zero, so an unset slot reads as starting and
        ''' ending at midnight.
        ''' </summary>
        Private mTimeStart As TimeSpan
        Private mTimeEnd As TimeSpan
        Private mTy_le As Integer = 0
        ''' <summary>
        ''' Ty_le is an Integer, so a fractional value assigned under implicit conversion is rounded
        ''' half to even: 37.5 becomes 38 and 36.5 becomes 36.
        ''' </summary>
        Public Property Ty_le() As Integer
            Get
                Return mTy_le
            End Get
            Set(ByVal value As Integer)
                mTy_le = value
            End Set
        End Property
        Public Property TimeEnd() As TimeSpan
            Get
                Return mTimeEnd
            End Get
            Set(ByVal value As TimeSpan)
                mTimeEnd = value
            End Set
        End Property
        Public Property TimeStart() As TimeSpan
            Get
                Return mTimeStart
            End Get
            Set(ByVal value As TimeSpan)
                mTimeStart = value
            End Set
        End Property
        Public Property Ca() As Integer
            Get
                Return mCa
            End Get
            Set(ByVal value As Integer)
                mCa = value
            End Set
        End Property
        Public Property Thu() As Integer
            Get
                Return mThu
            End Get
            Set(ByVal value As Integer)
                mThu = value
            End Set
        End Property
        Public Property Tiet() As Integer
            Get
                Return mTiet
            End Get
            Set(ByVal value As Integer)
                mTiet = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Every Li* wrapper has the same layout, a statistics date plus a Data list that is Nothing
    ''' until assigned.
    ''' </summary>
    Public Class LiGiaoVienThu
        Public Property Ngay_thong_ke As Date
        Public Property Data As List(Of GiaoVienThu)
    End Class
    Public Class GiaoVienThu
        Public Property Thu_ID As Integer
        Public Property Thu As String
        Public Property So_lan As Integer
        ''' <summary>
        ''' Ty_le here is an Integer, separate from So_lan, and the class does not compute it from
        ''' the count, so whoever fills the row must keep the two consistent.
        ''' </summary>
        Public Property Ty_le As Integer
    End Class


    Public Class LiGiaoVienTiet
        Public Property Ngay_thong_ke As Date
        Public Property Data As List(Of GiaoVienTiet)
    End Class
    Public Class GiaoVienTiet
        Public Property Tiet_ID As Integer
        Public Property Tiet As String
        Public Property So_lan As Integer
        Public Property Ty_le As Integer
    End Class


    Public Class LiGiaoVienPhong
        Public Property Ngay_thong_ke As Date
        Public Property Data As List(Of GiaoVienPhong)
    End Class
    Public Class GiaoVienPhong
        Public Property ID_phong As Integer
        Public Property So_phong As String
        Public Property So_lan As Integer
        Public Property Ty_le As Integer
    End Class


    Public Class LiGiaoVienMon
        Public Property Ngay_thong_ke As Date
        Public Property Data As List(Of GiaoVienMon)
    End Class
    Public Class GiaoVienMon
        Public Property ID_mon As Integer
        Public Property Ky_hieu As String
        Public Property Ten_mon As String
        ''' <summary>
        ''' So_tin_chi is carried alongside the count, so each subject row records its credit value
        ''' next to So_lan and Ty_le.
        ''' </summary>
        Public Property So_tin_chi As Integer
        Public Property So_lan As Integer
        Public Property Ty_le As Integer
    End Class



    Public Class LiPhongThu
        Public Property Ngay_thong_ke As Date
        Public Property Data As List(Of PhongThu)
    End Class
    Public Class PhongThu
        Public Property Thu_ID As Integer
        Public Property Thu As String
        Public Property So_lan As Integer
        Public Property Ty_le As Integer
    End Class

    Public Class LiPhongTiet
        Public Property Ngay_thong_ke As Date
        Public Property Data As List(Of PhongTiet)
    End Class
    Public Class PhongTiet
        Public Property Tiet_ID As Integer
        Public Property Tiet As String
        Public Property So_lan As Integer
        Public Property Ty_le As Integer
    End Class


    Public Class LiPhongMon
        Public Property Ngay_thong_ke As Date
        Public Property Data As List(Of PhongMon)
    End Class
    Public Class PhongMon
        Public Property ID_mon As Integer
        Public Property Ky_hieu As String
        Public Property Ten_mon As String
        Public Property So_tin_chi As Integer
        Public Property So_lan As Integer
        Public Property Ty_le As Integer
    End Class



    Public Class LiPhongGiaoVien
        Public Property Ngay_thong_ke As Date
        Public Property Data As List(Of PhongGiaoVien)
    End Class
    Public Class PhongGiaoVien
        ''' <summary>
        ''' ID_cb is a String, matching ThamSoPhamVi.ID_cb and _Sk.ID_cb, while room and subject ids
        ''' elsewhere are Integers.
        ''' </summary>
        Public Property ID_cb As String
        Public Property Ma_cb As String
        Public Property Ho_ten As String
        Public Property So_lan As Integer
        Public Property Ty_le As Integer
    End Class


    Public Class LiMonThu
        Public Property Ngay_thong_ke As Date
        Public Property Data As List(Of MonThu)
    End Class
    Public Class MonThu
        Public Property Thu_ID As Integer
        Public Property Thu As String
        Public Property So_lan As Integer
        Public Property Ty_le As Integer
    End Class
    Public Class LiMonTiet
        Public Property Ngay_thong_ke As Date
        Public Property Data As List(Of MonTiet)
    End Class
    ''' <summary>
    ''' Data reuses CapThuTiet instead of a dedicated row class, so these rows carry Thu, Tiet, Ca,
    ''' times and Ty_le but no So_lan field.
    ''' </summary>
    Public Class LiMonThuTiet
        Public Property Ngay_thong_ke As Date
        Public Property Data As List(Of CapThuTiet)
    End Class

    Public Class MonTiet
        Public Property Tiet_ID As Integer
        Public Property Tiet As String
        Public Property So_lan As Integer
        Public Property Ty_le As Integer
    End Class


    Public Class LiMonPhong
        Public Property Ngay_thong_ke As Date
        Public Property Data As List(Of MonPhong)
    End Class
    Public Class MonPhong
        Public Property ID_phong As Integer
        Public Property So_phong As String
        Public Property So_lan As Integer
        Public Property Ty_le As Integer
    End Class


    Public Class LiMonGiaoVien
        Public Property Ngay_thong_ke As Date
        Public Property Data As List(Of MonGiaoVien)
    End Class
    Public Class MonGiaoVien
        Public Property ID_cb As String
        Public Property Ma_cb As String
        Public Property Ho_ten As String
        Public Property So_lan As Integer
        Public Property Ty_le As Integer
    End Class


    Public Class PhongHocCoSoAll
        ''' <summary>
        ''' ID_co_so is the only stored site id; ID_co_so_dao_tao reads it back, so setting ID_co_so
        ''' changes both.
        ''' </summary>
        Public Property ID_co_so As Integer
        Public Property ID_phong As Integer
        Public Property Suc_chua As Integer
        ''' <summary>The room's training site (dmPhongHoc.ID_co_so refers to dmCoSoDaoTao).</summary>
        Public ReadOnly Property ID_co_so_dao_tao As Integer
            Get
                Return ID_co_so
            End Get
        End Property
        Public Property Ty_le As Integer
    End Class


    ''' <summary>
    ''' A single row combining ID_mon, Thu, Tiet, ID_phong and ID_cb, with every field defaulting to
    ''' 0 except ID_cb, which starts as Nothing.
    ''' </summary>
    Public Class _Sk
        Public Property ID_mon As Integer
        Public Property Thu As Integer
        Public Property Tiet As Integer
        Public Property ID_phong As Integer
        Public Property ID_cb As String
    End Class

    Public Class ThamSoKhacs
        ''' <summary>
        ''' These three maxima are plain Integers that default to 0, unlike the remaining members,
        ''' which are ThuocTinhThamSoKhac objects.
        ''' </summary>
        Public Property SoTietMaxCaSang As Integer
        Public Property SoTietMaxCaChieu As Integer
        Public Property SoTietMaxCaToi As Integer
        ''' <summary>
        ''' Each ThuocTinhThamSoKhac member is Nothing until assigned, so reading isActive or
        ''' Gia_tri on an unset member throws NullReferenceException.
        ''' </summary>
        Public Property isXepGiaoVien As ThuocTinhThamSoKhac
        Public Property isXepPhongHoc As ThuocTinhThamSoKhac
        Public Property BuoiToiThieuTuan As ThuocTinhThamSoKhac
        Public Property BuoiToiDaTuan As ThuocTinhThamSoKhac
        Public Property SoTietNghiToiThieuGiuaCacBuoiGiaoVien As ThuocTinhThamSoKhac
        Public Property SoTietNghiToiDaGiuaCacBuoiGiaoVien As ThuocTinhThamSoKhac
        Public Property SoTietDayToiDaMotBuoiGiaoVien As ThuocTinhThamSoKhac
        Public Property SoNgayCachToiThieuCungMon As ThuocTinhThamSoKhac
        Public Property SoNgayCachToiDaGiuaCungMon As ThuocTinhThamSoKhac
        Public Property SoMonToiThieuHocTrongNgay As ThuocTinhThamSoKhac
        Public Property SoLanDoiPhongToiDaMotBuoiCuaGiaoVien As ThuocTinhThamSoKhac
        Public Property isXepThu7 As ThuocTinhThamSoKhac
        Public Property isXepChuNhat As ThuocTinhThamSoKhac
        Public Property isXepBuoiToi As ThuocTinhThamSoKhac
        Public Property SoTietHocToiDaTrongNgay As ThuocTinhThamSoKhac
        Public Property SoTietHocToiDaMonTrongNgay As ThuocTinhThamSoKhac
        Public Property KiemTraSucChuaTheoSiSo As ThuocTinhThamSoKhac
        Public Property KiemTraSucChuaTheoSoSvMax As ThuocTinhThamSoKhac
    End Class
    ''' <summary>
    ''' A single constraint setting: Toan_tu and Kieu_du_lieu are free strings that nothing in this
    ''' class interprets, and Gia_tri is the Integer operand.
    ''' </summary>
    Public Class ThuocTinhThamSoKhac
        Public Property Mo_ta As String
        Public Property Kieu_du_lieu As String
        Public Property Toan_tu As String
        Public Property Gia_tri As Integer
        ''' <summary>
        ''' isActive defaults to False, so a newly created setting starts out inactive until a
        ''' caller turns it on.
        ''' </summary>
        Public Property isActive As Boolean
    End Class

End Module
