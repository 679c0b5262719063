' Data objects of ESS.Objects, filled and saved by the ESS.Bussines classes.
Namespace ESS.Objects

    ''' <summary>A credit class (PLAN_LopTinChi_TC).</summary>
    Public Class ESSLopTinChi
        ''' <summary>
        ''' String properties here and in the other data objects start as "", so a newly created
        ''' object never holds Nothing in them until a caller assigns it.
        ''' </summary>
        Public Property Ten_lop_hp As String = ""
        Public Property Tu_tuan As Integer
        Public Property Den_tuan As Integer
        Public Property So_sv_max As Integer
        Public Property So_sv_min As Integer
        ''' <summary>
        ''' ESSMonTinChi.dsLopTinChi holds objects of this class, and each of them also carries an
        ''' ID_mon_tc value of its own.
        ''' </summary>
        Public Property ID_lop_tc As Integer
        ''' <summary>
        ''' Date properties that are not nullable start at Date.MinValue; callers cannot tell "not
        ''' set" apart from that value.
        ''' </summary>
        Public Property Den_ngay As Date
        Public Property Tu_ngay As Date
        Public Property ID_lops As String = ""
        Public Property ID_lop_lt As Integer
        Public Property STT_lop As Integer
        Public Property ID_mon_tc As Integer
        Public Property Den_nam As Integer
        Public Property Tu_nam As Integer
        Public Property So_tiet_tuan As Integer
        Public Property Ca_hoc As Integer
        Public Property ID_dts As String = ""
        ''' <summary>
        ''' ID_cb and ID_cb2 to ID_cb5 are Strings while ID_phong and ID_mon are Integers, so
        ''' lecturer IDs must be compared as text when matched against GiangVien.ID_cb.
        ''' </summary>
        Public Property ID_cb As String = ""
        Public Property Nhom_chuyen_nganh As String = ""
        Public Property Nhom_nganh As String = ""
        Public Property ID_phong As Integer
        Public Property ID_mon As Integer
        Public Property isThuc_hanh As Boolean
        Public Property ID_kh_mon As Integer
        Public Property ID_cb5 As String = ""
        Public Property ID_cb4 As String = ""
        Public Property ID_cb3 As String = ""
        Public Property ID_cb2 As String = ""
        Public Property Nhom_dang_ky As String = ""
        Public Property So_buoi_tuan As Integer
        Public Property Ma_nhom As String = ""
        Public Property ID_lop_con As Integer
        ''' <summary>
        ''' Coefficients here are Double, so fractional values are kept exactly as read rather than
        ''' rounded to whole numbers.
        ''' </summary>
        Public Property HeSoDuongXa As Double
        Public Property isLop_chat_luong_cao As Boolean
        Public Property Loai_lop As Integer
        Public Property He_so_ngoai_gio As Double
        Public Property Tu_nguyen As Boolean
        Public Property Is_MienHoc As Boolean
        Public Property Ten_lop_tc As String = ""
        Public Property Den_tuan_trong_dot As Integer
        Public Property Tu_tuan_trong_dot As Integer
    End Class

    ''' <summary>A subject opened for credit registration in a term (PLAN_MonTinChi_TC) and its classes.</summary>
    Public Class ESSMonTinChi
        Public Property Ky_hieu_lop_tc As String = ""
        Public Property ID_mon As Integer
        Public Property Thuc_hanh As Integer
        Public Property Ly_thuyet As Integer
        Public Property So_hoc_trinh As Double
        Public Property ID_co_so As Integer
        Public Property Ky_dang_ky As Integer
        Public Property He_so As Double
        Public Property So_tien As Double
        Public Property ID_mon_tc As Integer
        Public Property So_tin_chi As Double
        Public Property Thao_luan As Integer
        Public Property Kiem_tra As Integer
        Public Property Tich_hop As Integer
        Public Property Thi_nghiem As Integer
        Public Property Tu_hoc As Integer
        Public Property Tu_chon As Boolean
        Public Property Thuc_tap As Integer
        Public Property Bai_tap_lon As Integer
        Public Property Bai_tap As Integer
        ''' <summary>
        ''' Each new ESSMonTinChi gets its own empty collection, so callers can add classes at once
        ''' without a Nothing check, unless the property is later set to Nothing.
        ''' </summary>
        Public Property dsLopTinChi As New ESSLopTinChiCollection
        ''' <summary>
        ''' Also created empty for each instance; entries are ESSPhamViDangKy objects whose
        ''' ID_mon_tc can point back at this subject's ID_mon_tc.
        ''' </summary>
        Public Property dsPhamViDangKy As New List(Of ESSPhamViDangKy)
        Public Property So_hoc_trinh_th As Double
        Public Property So_hoc_trinh_lt As Double
    End Class

    ''' <summary>A subject in a class's term plan (PLAN_KeHoachMon).</summary>
    Public Class KeHoachMon
        ''' <summary>
        ''' Class-level planning figures use the same period-count names as ESSMonHoc and
        ''' ESSChuongTrinhDaoTaoChiTiet, but here Bai_tap_lon is an Integer, unlike the Double in
        ''' ESSMonHoc.
        ''' </summary>
        Public Property So_top As Integer
        Public Property Bai_tap_lon As Integer
        Public Property Bai_tap As Integer
        Public Property Thuc_hanh As Integer
        Public Property Ly_thuyet As Integer
        Public Property So_hoc_trinh As Double
        Public Property Thuc_tap As Integer
        Public Property STT_mon As Integer
        Public Property ID_mon As Integer
        Public Property ID_lop As Integer
        Public Property So_lop_LT As Integer
        Public Property Nam_hoc As String = ""
        Public Property Hoc_ky As Integer
        Public Property Kiem_tra As Integer
        Public Property Tich_hop As Integer
        Public Property Thi_nghiem As Integer
        Public Property Thao_luan As Integer
        Public Property Tu_hoc As Integer
        Public Property Tu_chon As Boolean
        ''' <summary>
        ''' ID_kh_mons and ID_lops are Strings, unlike the Integer ID_kh_mon and ID_lop below, so
        ''' they are handled as text.
        ''' </summary>
        Public Property ID_kh_mons As String = ""
        Public Property ID_lops As String = ""
        Public Property Lop_Ghep As String = ""
        Public Property ID_lop_ghep As Integer
        Public Property ID_kh_mon As Integer
        Public Property So_phong As String = ""
        Public Property ID_phong_hoc As Integer
        Public Property Ho_ten As String = ""
        Public Property Ma_cb As String = ""
        Public Property ID_cb As String = ""
    End Class

    ''' <summary>A session of the weekly timetable of a class's plan.</summary>
    Public Class Su_kien
        ''' <summary>
        ''' Su_kien sessions carry both an ID_lop and an ID_lop_ghep, so the same object shape
        ''' serves a plain class and a joint class.
        ''' </summary>
        Public Property ID_cb As String = ""
        Public Property ID_phong As Integer
        Public Property Top_thu As Integer
        Public Property So_tiet As Integer
        Public Property Ca_hoc As Integer
        Public Property ID_lop_ghep As Integer
        Public Property Locked As Boolean
        Public Property Da_xep_lich As Boolean
        Public Property Loai_tiet As Integer
        Public Property Tiet As Integer
        Public Property Thu As Integer
        Public Property ID_mon As Integer
        Public Property ID_lop As Integer
        Public Property ID_kh_tuan As Integer
        Public Property Ten_mon As String = ""
        Public Property Ten_lop As String = ""
    End Class

    ''' <summary>Credit-registration rules of a programme, faculty and intake.</summary>
    Public Class QuyDinhSoTinChi
        Public Property ID_he As Integer
        Public Property Khoa_hoc As Integer
        Public Property ID_khoa As Integer
        Public Property Ky_dang_ky As Integer
        ''' <summary>
        ''' These dates are nullable, so Nothing means "not set" here, unlike the plain Date
        ''' properties of the other objects, which fall back to Date.MinValue.
        ''' </summary>
        Public Property Den_ngay2 As Date?
        Public Property Den_ngay1 As Date?
        Public Property Tu_ngay2 As Date?
        Public Property Tu_ngay1 As Date?
        Public Property ID_quy_dinh_dang_ky As Integer
        Public Property So_tien_no_toi_da As Double
        Public Property Check_tai_chinh As Boolean
        Public Property So_hoc_trinh_option_yeu As Double
        Public Property So_hoc_trinh_option_bt As Double
        Public Property So_hoc_trinh_min_yeu As Double
        Public Property So_hoc_trinh_min_bt As Double
        Public Property So_hoc_trinh_max_yeu As Double
        Public Property So_hoc_trinh_max_bt As Double
        ''' <summary>
        ''' Each KiemTra_ flag is a separate Boolean from the number with the matching name, so
        ''' setting one does not change the other.
        ''' </summary>
        Public Property KiemTra_So_hoc_trinh_min_yeu As Boolean
        Public Property KiemTra_So_hoc_trinh_min_bt As Boolean
        Public Property KiemTra_So_hoc_trinh_max_yeu As Boolean
        Public Property KiemTra_So_hoc_trinh_max_bt As Boolean
        Public Property ID_chuyen_nganh As Integer
        ''' <summary>
        ''' Also nullable, so it can stay Nothing without being read as Date.MinValue.
        ''' </summary>
        Public Property Can_bo_dang_ky_den_ngay As Date?
        Public Property Can_bo_dang_ky_tu_ngay As Date?
        Public Property Cho_phep_can_bo_dang_ky As Boolean
        Public Property Mo_ta As String = ""
    End Class

    ''' <summary>A session of a credit class (PLAN_SukiensTinChi_TC).</summary>
    Public Class ESSSu_kien
        ''' <summary>
        ''' Unlike Su_kien, a credit-class session carries its own date range instead of an
        ''' ID_kh_tuan week.
        ''' </summary>
        Public Property Tu_ngay As Date
        Public Property So_tiet As Integer
        Public Property Tiet As Integer
        Public Property Den_ngay As Date
        Public Property Thu As Integer
        Public Property ID_cb As String = ""
        Public Property ID_phong As Integer
        Public Property Ca_hoc As Integer
        Public Property Da_xep_lich As Boolean
        Public Property Loai_tiet As Integer
        Public Property ID_lop_tc As Integer
    End Class

    ''' <summary>A registration term (PLAN_HocKyDangKy_TC).</summary>
    Public Class ESSHocKyDangKy
        ''' <summary>
        ''' Week numbers (Tu_tuan, Den_tuan) and calendar dates (Tu_ngay, Den_ngay) are stored side
        ''' by side; nothing here keeps them consistent with each other.
        ''' </summary>
        Public Property Ky_phu As Boolean
        Public Property Hoc_ky As Integer
        Public Property Nam_hoc As String = ""
        Public Property Dot As Integer
        Public Property Den_tuan As Integer
        Public Property Tu_tuan As Integer
        Public Property Den_ngay As Date
        Public Property Tu_ngay As Date
        Public Property Mo_ta_chi_tiet As String = ""
        Public Property Hoc_tu_nguyen As Boolean
        Public Property Chon_dang_ky As Boolean
        Public Property Den_nam As Integer
        Public Property Tu_nam As Integer
        Public Property Ky_dang_ky As Integer
        Public Property ID_phan_loai As Integer
        Public Property Khoa_xep_TKB As Boolean
    End Class

    ''' <summary>Periods of a planned subject in one week (PLAN_KeHoachMonChiTiet).</summary>
    Public Class KehoachMonChiTiet
        ''' <summary>
        ''' One object per subject and week, keyed by ID_kh_mon together with ID_kh_tuan.
        ''' </summary>
        Public Property So_tiet_thuc_hanh As Integer
        Public Property So_tiet_ly_thuyet As Integer
        Public Property ID_kh_mon As Integer
        Public Property ID_kh_tuan As Integer
        Public Property Ghi_chu As String = ""
        Public Property Phan_doan As String = ""
    End Class

    ''' <summary>A subject (dmMonHoc).</summary>
    Public Class ESSMonHoc
        ''' <summary>
        ''' Huong_dan_hoc_tap and Bai_tap_lon are Double here, while the other period counts of the
        ''' class are Integers.
        ''' </summary>
        Public Property Huong_dan_hoc_tap As Double
        Public Property Tu_hoc As Integer
        Public Property Thuc_tap As Integer
        Public Property Thuc_hanh As Integer
        Public Property Ly_thuyet As Integer
        Public Property ID_hinh_thuc_thi_khac As Integer
        Public Property ID_hinh_thuc_thi As Integer
        Public Property Tinh_chat_mon As Integer
        Public Property So_tin_chi As Double
        Public Property Ten_mon As String = ""
        Public Property Ky_hieu As String = ""
        Public Property ID_bm As Integer
        Public Property Tich_hop As Integer
        Public Property Kiem_tra As Integer
        Public Property Thi_nghiem As Integer
        Public Property Thao_luan As Integer
        Public Property Bai_tap_lon As Double
        Public Property Bai_tap As Integer
        Public Property TinhChatHocPhiRieng As Boolean
        Public Property isActive As Boolean
        Public Property So_phut_thi As Integer
        Public Property isMonChung As Boolean
        Public Property Ghi_chu As String = ""
        Public Property Ten_tieng_anh As String = ""
        Public Property Viet_tat As String = ""
        Public Property ID_nhom As Integer
        Public Property ID_he As Integer
        Public Property Ten_viet_tat As String = ""
    End Class

    ''' <summary>A room (dmPhongHoc).</summary>
    Public Class PhongHoc
        ''' <summary>
        ''' Suc_chua and Suc_chua_thi are separate Integers, as are the Khong_XepLichHoc and
        ''' Khong_ToChucThi flags, so each is set on its own.
        ''' </summary>
        Public Property ID_tang As Integer
        Public Property ID_nha As Integer
        Public Property ID_co_so As Integer
        Public Property isNgoai_tinh As Boolean
        Public Property Mo_ta_co_so_thuc_tap As String = ""
        Public Property isCo_so_thuc_hanh_thuc_tap As Boolean
        Public Property Ghi_chu As String = ""
        Public Property Suc_chua_thi As Integer
        Public Property Khong_XepLichHoc As Boolean
        Public Property ID_hinh_thuc As Integer
        Public Property Khong_ToChucThi As Boolean
        Public Property Thiet_bi As String = ""
        Public Property ID_loai_phong As Integer
        Public Property So_sv As Integer
        Public Property Suc_chua As Integer
        Public Property So_phong As String = ""
        Public Property ID_phong As Integer
    End Class

    ''' <summary>Options for splitting a class's periods into sessions.</summary>
    Public Class CaiDatChiaSuKien
        ''' <summary>
        ''' The BoiSo values and the ChiaTheo flags are independent properties; which combination
        ''' applies is left to the code that reads them.
        ''' </summary>
        Public Property BoiSoTietChung As Integer
        Public Property BoiSoTietThucHanh As Integer
        Public Property BoiSoTietLyThuyet As Integer
        Public Property ChiaTheoTongTietTungLoai As Boolean
        Public Property ChiaTheoTongTiet As Boolean
        Public Property ChiaTheoBoiTietChung As Boolean
        Public Property ChiaTheoBoiTiet As Boolean
        Public Property TaoLopTheoTinhChat As Boolean
    End Class

    ''' <summary>A student's programme, class and status.</summary>
    Public Class ThongTinSinhVien
        ''' <summary>
        ''' ID_dt2 and Chuyen_nganh2 sit beside ID_dt and Chuyen_nganh as separate values; a default
        ''' of 0 or "" is all that marks them as unset.
        ''' </summary>
        Public Property ID_dt2 As Integer
        Public Property Ten_lop As String = ""
        Public Property Ho_ten As String = ""
        Public Property ID_dt As Integer
        Public Property ID_lop As Integer
        Public Property Chuyen_nganh As String = ""
        Public Property Chuyen_nganh2 As String = ""
        Public Property Khoa_hoc As Integer
        Public Property Ma_sv As String = ""
        Public Property Nien_khoa As String = ""
        Public Property Trang_thai_hoc As String = ""
        Public Property ID_chuyen_nganh As Integer
        Public Property ID_nganh As Integer
        Public Property ID_khoa As Integer
        Public Property ID_he As Integer
    End Class

    ''' <summary>Who may register for a subject (programme, faculty, major, intake).</summary>
    Public Class ESSPhamViDangKy
        ''' <summary>
        ''' All six keys are Integers, so 0 is the only value that marks a key as unset.
        ''' </summary>
        Public Property ID_chuyen_nganh As Integer
        Public Property ID_khoa As Integer
        Public Property ID_he As Integer
        Public Property ID_nganh As Integer
        Public Property Khoa_hoc As Integer
        Public Property ID_mon_tc As Integer
    End Class

    ''' <summary>An other event of a class in a week.</summary>
    Public Class Sukien_lop
        ''' <summary>
        ''' Sukien_lop, Sukien_phong and Sukien_gv share Tiet, Thu, ID_kh_tuan, Mo_ta and So_tiet
        ''' and differ only in the owner key (ID_lop, ID_phong or ID_cb); only Sukien_lop adds
        ''' Hinh_thuc.
        ''' </summary>
        Public Property Tiet As Integer
        Public Property Thu As Integer
        Public Property ID_kh_tuan As Integer
        Public Property ID_lop As Integer
        Public Property Mo_ta As String = ""
        Public Property So_tiet As Integer
        Public Property Hinh_thuc As String = ""
    End Class

    ''' <summary>An administrative class (STU_Lop).</summary>
    Public Class ESSLop
        Public Property Ten_lop As String = ""
        Public Property So_sv As Integer
        Public Property Nien_khoa As String = ""
        Public Property ID_chuyen_nganh As Integer
        Public Property ID_nganh As Integer
        Public Property Khoa_hoc As Integer
        Public Property ID_khoa As Integer
        Public Property ID_he As Integer
        Public Property ID_lop As Integer
        Public Property ID_co_so As Integer
    End Class

    ''' <summary>A line of the user log (SYS_SuKienNguoiDung).</summary>
    Public Class SuKienNguoiDung
        Public Property Noi_dung As String = ""
        ''' <summary>
        ''' Thoi_diem starts at Date.MinValue until it is set.
        ''' </summary>
        Public Property Thoi_diem As Date
        Public Property Su_kien As Integer
        Public Property ID_phan_he As Integer
        Public Property Chuc_nang As String = ""
        Public Property May_tram As String = ""
        Public Property UserName As String = ""
    End Class

    ''' <summary>A joint class (PLAN_LopGhep).</summary>
    Public Class LopGhep
        Public Property So_tiet_tuan As Integer
        Public Property ID_cb As String = ""
        Public Property ID_phong As Integer
        Public Property Ten_lop_ghep As String = ""
        Public Property So_sv As Integer
        Public Property Den_tuan As Integer
        Public Property Tu_tuan As Integer
        Public Property Ca_hoc As Integer
        ''' <summary>
        ''' Created empty for each joint class, so LopGhepChiTiet entries can be added directly.
        ''' </summary>
        Public Property LopGhepChiTiet As New LopGhepChiTietCollection
        Public Property So_lop_HocPhan As Integer
        Public Property So_tiet As Integer
        Public Property Ten_mon As String = ""
    End Class

    ''' <summary>A lecturer (PLAN_GiaoVien).</summary>
    Public Class GiangVien
        Public Property Ma_cb As String = ""
        Public Property ID_cb As String = ""
        Public Property Email As String = ""
        Public Property Dien_thoai As String = ""
        ''' <summary>The birth date: a Date, or "" / DBNull when unknown (as the lecturer grid gives it).</summary>
        Public Property Ngay_sinh As Object = ""
        Public Property Ho_ten As String = ""
        Public Property Active As Boolean
        Public Property ID_bo_mon As Integer
        Public Property ID_chuc_vu As Integer
        Public Property ID_chuc_danh As Integer
        Public Property ID_hoc_vi As Integer
        Public Property ID_hoc_ham As Integer
        Public Property ID_khoa As Integer
        Public Property Thinh_giang As Boolean
        Public Property ID_gioi_tinh As Integer
    End Class

    ''' <summary>A student's registration in a credit class (STU_DanhSachLopTinChi).</summary>
    Public Class ESSDanhSachLopTinChi
        ''' <summary>
        ''' Hoc_lai is an Integer while Cai_thien, Huy_dang_ky and Rut_bot_hoc_phan are Booleans;
        ''' Chuyen_nganh2 is an Integer here but a String in ThongTinSinhVien.
        ''' </summary>
        Public Property Hoc_lai As Integer
        Public Property Ly_do As String = ""
        Public Property Huy_dang_ky As Boolean
        Public Property ID_lop_tc As Integer
        Public Property ID_sv As String = ""
        Public Property Rut_bot_hoc_phan As Boolean
        Public Property Chuyen_nganh2 As Integer
        Public Property Cai_thien As Boolean
    End Class

    ''' <summary>A subject of a training programme.</summary>
    Public Class ESSChuongTrinhDaoTaoChiTiet
        ''' <summary>
        ''' Credit figures (Tin_chi_ly_thuyet, Tin_chi_thuc_hanh, So_hoc_trinh) are Doubles, while
        ''' period counts are Integers.
        ''' </summary>
        Public Property Mon_toan_truong As Boolean
        Public Property Mon_nganh As Boolean
        Public Property Tin_chi_thuc_hanh As Double
        Public Property Tin_chi_ly_thuyet As Double
        Public Property Mon_tot_nghiep As Boolean
        Public Property So_hoc_trinh_tien_quyet As Double
        Public Property Nhom_tu_chon As Integer
        Public Property Kien_thuc As Integer
        Public Property Khong_tinh_TBCHT As Boolean
        Public Property Tu_chon As Boolean
        Public Property Tu_hoc As Integer
        Public Property Bai_tap_lon As Integer
        Public Property Bai_tap As Integer
        Public Property Thuc_hanh As Integer
        Public Property Ly_thuyet As Integer
        Public Property He_so As Double
        Public Property Ky_thu As Integer
        Public Property So_hoc_trinh As Double
        Public Property STT_mon As Integer
    End Class

    ''' <summary>An other event of a room in a week.</summary>
    Public Class Sukien_phong
        Public Property ID_phong As Integer
        Public Property Tiet As Integer
        Public Property Thu As Integer
        Public Property ID_kh_tuan As Integer
        Public Property Mo_ta As String = ""
        Public Property So_tiet As Integer
    End Class

    ''' <summary>An other event of a lecturer in a week.</summary>
    Public Class Sukien_gv
        Public Property ID_cb As String = ""
        Public Property Tiet As Integer
        Public Property Thu As Integer
        Public Property ID_kh_tuan As Integer
        Public Property Mo_ta As String = ""
        Public Property So_tiet As Integer
    End Class

    ''' <summary>A subject a lecturer teaches (PLAN_GiaoVienMonDay).</summary>
    Public Class GiangVienMonDay
        ''' <summary>
        ''' One object per lecturer and subject pair; ID_cb stays a String, as in GiangVien.
        ''' </summary>
        Public Property ID_bm As Integer
        Public Property ID_mon As Integer
        Public Property ID_cb As String = ""
    End Class

    ''' <summary>A shared elective group of a programme.</summary>
    Public Class ESSChuongTrinhDaoTaoNhomTuChonChung
        ''' <summary>
        ''' Both counts are plain Integers; nothing here checks So_nhom_tu_chon_dang_ky against
        ''' So_nhom_tu_chon.
        ''' </summary>
        Public Property Nhom_tu_chon_chung As Integer
        Public Property ID_dt As Integer
        Public Property So_nhom_tu_chon_dang_ky As Integer
        Public Property So_nhom_tu_chon As Integer
    End Class

    ''' <summary>A class merged into a joint class (PLAN_LopGhepChiTiet).</summary>
    Public Class LopGhepChiTiet
        ''' <summary>
        ''' Links a class (ID_lop, with its own So_sv) to a joint class (ID_lop_ghep) for one
        ''' planned subject (ID_kh_mon).
        ''' </summary>
        Public Property ID_kh_mon As Integer
        Public Property ID_lop As Integer
        Public Property ID_lop_ghep As Integer
        Public Property So_sv As Integer
        Public Property Ten_lop As String = ""
    End Class

    ''' <summary>A lecturer as lists show it.</summary>
    Public Class ESSGiaoVien
        Public Property Ma_cb As String = ""
        Public Property Ho_ten As String = ""
    End Class

    ''' <summary>A clinical-practice plan line.</summary>
    Public Class KeHoachLamSang
        ''' <summary>
        ''' Tu_tuan and Den_tuan are week numbers with no dates, unlike Giai_doan.
        ''' </summary>
        Public Property Ca_hoc As Integer
        Public Property Nhom As Integer
        Public Property Den_tuan As Integer
        Public Property Tu_tuan As Integer
        Public Property Ten_lop As String = ""
        Public Property ID_bm As Integer
        Public Property ID_kh_mon As Integer
    End Class

    ''' <summary>A lecturer's department.</summary>
    Public Class BoMonGiangVien
        Public Property ID_cb As String = ""
        Public Property ID_bm As Integer
    End Class

    ''' <summary>A student id.</summary>
    Public Class idSv
        ''' <summary>
        ''' Kept as a String, matching ESSDanhSachLopTinChi.ID_sv.
        ''' </summary>
        Public Property ID_sv As String = ""
    End Class

    ''' <summary>A session read from an imported timetable text.</summary>
    Public Class _Sk_BELTAREX
        ''' <summary>
        ''' SoPhong is kept as text from the import; TuTiet and DenTiet are both period numbers, so
        ''' the number of periods is not stored separately.
        ''' </summary>
        Public Property SoPhong As String = ""
        Public Property TuTiet As Integer
        Public Property Thu As Integer
        Public Property DenTiet As Integer
    End Class
    ''' <summary>The credit classes of a subject (ESSMonTinChi.dsLopTinChi).</summary>
    Public Class ESSLopTinChiCollection
        Inherits List(Of ESSLopTinChi)

        ''' <summary>
        ''' Same as the list indexer: an index outside 0..Count-1 throws
        ''' ArgumentOutOfRangeException.
        ''' </summary>
        Public Function get_ESSLopTinChi(idx As Integer) As ESSLopTinChi
            Return Me(idx)
        End Function
    End Class

    ''' <summary>The classes merged into one joint class (LopGhep.LopGhepChiTiet).</summary>
    Public Class LopGhepChiTietCollection
        Inherits List(Of LopGhepChiTiet)

        ''' <summary>
        ''' A read-only indexed alias of the list indexer, with the same out-of-range exception.
        ''' </summary>
        Public ReadOnly Property LopGhepChiTiet(idx As Integer) As LopGhepChiTiet
            Get
                Return Me(idx)
            End Get
        End Property
    End Class

    ''' <summary>A stretch of weeks of a plan (Tu_tuan..Den_tuan, with years and dates when known) and its content.</summary>
    Public Class Giai_doan
        Public Property Tu_nam As Integer
        Public Property Den_nam As Integer
        Public Property Tu_tuan As Integer
        Public Property Den_tuan As Integer
        Public Property Tu_ngay As Date
        Public Property Den_ngay As Date
        Public Property Noi_dung As String = ""

        ''' <summary>
        ''' Nothing for noiDung becomes ""; the years stay 0 and the dates stay Date.MinValue.
        ''' </summary>
        Public Sub New(tuTuan As Integer, denTuan As Integer, noiDung As String)
            Tu_tuan = tuTuan
            Den_tuan = denTuan
            Noi_dung = If(noiDung, "")
        End Sub

        Public Sub New(tuNam As Integer, denNam As Integer, tuTuan As Integer, denTuan As Integer,
                       tuNgay As Date, denNgay As Date, noiDung As Object)
            ' Takes the content as an Object so a DataRow cell can be passed in directly: DBNull
            ' or Nothing gives "", anything else its ToString, e.g. 5 gives "5". It runs the
            ' three-value constructor first and then sets years and dates.
            Me.New(tuTuan, denTuan, If(IsDBNull(noiDung) OrElse noiDung Is Nothing, "", noiDung.ToString()))
            Tu_nam = tuNam
            Den_nam = denNam
            Tu_ngay = tuNgay
            Den_ngay = denNgay
        End Sub
    End Class

    ''' <summary>A colour of the timetable palette (read from JSON: index and the colour's name).</summary>
    Public Class MauSac
        ''' <summary>
        ''' Both values are Strings, so an index read from JSON is not parsed as a number here.
        ''' </summary>
        Public Property index As String = ""
        Public Property colorName As String = ""
    End Class

    ''' <summary>Targets that a notification opens in the client apps.</summary>
    Public Class Url
        ''' <summary>
        ''' Compared as plain text by whatever reads the notification target.
        ''' </summary>
        Public Const App_TKB As String = "TKB"
    End Class

    ''' <summary>State of a week of the timetable (callers only hold lists of it).</summary>
    Public Class TinhTrangTuanModel
    End Class

End Namespace

Namespace ESS

    ''' <summary>Periods of one week of a specialization subject plan.</summary>
    Public Class PLAN_KeHoachMonChuyenNganh_ChiTiet_Model
        ''' <summary>
        ''' The week number SelectKeHoachChiTiet matches on.
        ''' </summary>
        Public Property Tuan_thu As Integer
        Public Property So_tiet_ly_thuyet As Integer
        Public Property So_tiet_thuc_hanh As Integer

        ''' <summary>The text of the week's cell: lecture periods, then "+n TH" for practice periods.</summary>
        Public ReadOnly Property Noi_dung As String
            Get
                ' Examples: 3 lecture and 2 practice periods give "3+2TH", 0 and 2 give "2TH", 3
                ' and 0 give "3", and 0 and 0 give "". A negative count is treated like zero, so
                ' -1 and 0 also give "".
                If So_tiet_ly_thuyet = 0 AndAlso So_tiet_thuc_hanh = 0 Then Return ""
                Dim s As String = If(So_tiet_ly_thuyet > 0, So_tiet_ly_thuyet.ToString(), "")
                ' The "+" is added only when a lecture part was written before it.
                If So_tiet_thuc_hanh > 0 Then s &= If(s = "", "", "+") & So_tiet_thuc_hanh & "TH"
                Return s
            End Get
        End Property
    End Class

    ''' <summary>A subject of a specialization's plan for a term (PLAN_KeHoachMonChuyenNganh) and its weeks.</summary>
    Public Class PLAN_KeHoachMonChuyenNganh_Model
        Public Property PLAN_KeHoachMonChuyenNganh_ID As Integer
        Public Property Hoc_ky As Integer
        Public Property Ly_thuyet As Integer
        Public Property Thuc_hanh As Integer
        Public Property ChiTiet As New List(Of PLAN_KeHoachMonChuyenNganh_ChiTiet_Model)

        ''' <summary>
        ''' Total lecture periods minus those placed in weeks; this is negative when weeks hold more
        ''' than the total, e.g. 30 against weeks of 10, 12 and 10 gives -2. With no week entries it
        ''' equals Ly_thuyet.
        ''' </summary>
        Public ReadOnly Property Ly_thuyet_con_lai As Integer
            Get
                Return Ly_thuyet - ChiTiet.Sum(Function(c) c.So_tiet_ly_thuyet)
            End Get
        End Property

        ''' <summary>
        ''' Same rule for practice periods: Thuc_hanh minus the sum over ChiTiet.
        ''' </summary>
        Public ReadOnly Property Thuc_hanh_con_lai As Integer
            Get
                Return Thuc_hanh - ChiTiet.Sum(Function(c) c.So_tiet_thuc_hanh)
            End Get
        End Property

        ''' <summary>Periods not yet placed in a week.</summary>
        Public ReadOnly Property Con_lai As Integer
            Get
                ' Sum of both remainders, e.g. 30 lecture and 15 practice periods with 20 and 5
                ' placed gives 10 + 10 = 20; an overplaced kind reduces the total.
                Return Ly_thuyet_con_lai + Thuc_hanh_con_lai
            End Get
        End Property

        ''' <summary>The text of the term column: the periods placed so far.</summary>
        Public ReadOnly Property Noi_dung As String
            Get
                ' Ly_thuyet - Ly_thuyet_con_lai works out to the sum placed in weeks, e.g. weeks
                ' of 4 and 4 lecture periods and 2 practice periods give lt 8 and th 2, shown as
                ' "8+2TH" by the week model's Noi_dung.
                Dim lt As Integer = Ly_thuyet - Ly_thuyet_con_lai, th As Integer = Thuc_hanh - Thuc_hanh_con_lai
                Return New PLAN_KeHoachMonChuyenNganh_ChiTiet_Model With {.So_tiet_ly_thuyet = lt, .So_tiet_thuc_hanh = th}.Noi_dung
            End Get
        End Property

        ''' <summary>The entry of week TuanThu (an empty one, not added, when the week has none).</summary>
        Public Function SelectKeHoachChiTiet(TuanThu As Integer) As PLAN_KeHoachMonChuyenNganh_ChiTiet_Model
            ' If several entries share a week, the first one in list order is returned.
            Dim c = ChiTiet.FirstOrDefault(Function(x) x.Tuan_thu = TuanThu)
            ' The fallback object is not added to ChiTiet, so changes to it do not count toward
            ' Con_lai until the caller adds it.
            Return If(c, New PLAN_KeHoachMonChuyenNganh_ChiTiet_Model With {.Tuan_thu = TuanThu})
        End Function
    End Class

End Namespace
