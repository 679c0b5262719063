' Timetable models of ESS.Bussines: one scheduled session (Su_kienModel), one credit class as the
' timetable screens see it (LopTinChiModel, TH_lop_tin_chiModel) and a slot to book (Buoi_hoc).
Namespace ESS.Bussines

    ''' <summary>One session of a credit class (a row of PLAN_SukiensTinChi_TC with the names joined in).
    ''' Thu is 0 (Monday) .. 6 (Sunday), Tiet is the zero-based first period; -1 in either means not placed.</summary>
    Public Class Su_kienModel
        Public Property ID As Integer
        Public Property ID_lop_tc As Integer
        Public Property ID_lop_lt As Integer
        Public Property ID_lop As Integer
        Public Property ID_mon As Integer
        Public Property ID_cb As String = ""
        Public Property Ma_cb As String = ""
        Public Property Ho_ten As String = ""
        Public Property ID_phong As Integer
        Public Property So_phong As String = ""
        Public Property ID_phong_th As Integer
        Public Property So_phong_th As String = ""
        Public Property ID_co_so As Integer
        Public Property Thu As Integer = -1
        Public Property Tiet As Integer = -1
        Public Property So_tiet As Integer
        Public Property Ca_hoc As Integer = -1
        Public Property Loai_tiet As Integer
        Public Property ID_loai_doi_tuong As Integer
        Public Property Tu_tuan As Integer
        Public Property Den_tuan As Integer
        Public Property Tu_nam As Integer
        Public Property Den_nam As Integer
        Public Property Tu_tuan_trong_dot As Integer
        Public Property Den_tuan_trong_dot As Integer
        Public Property Tu_ngay As Date
        Public Property Den_ngay As Date
        Public Property Buoi_so As Integer
        Public Property isXep As Boolean
        Public Property isMonChung As Boolean
        Public Property isTrung As Boolean
        Public Property Locked As Boolean
        Public Property Mo_ta_thay_doi As String = ""
        Public Property Ghi_chu As String = ""
        Public Property Noi_dung As String = ""
        Public Property Ten_lop_tc As String = ""
        Public Property Ma_lop_tc As String = ""
        Public Property Ten_mon As String = ""
        Public Property Ten_viet_tat As String = ""
        Public Property Ma_hoc_phan As String = ""
        Public Property STT_lop As Integer
        Public Property So_thu_tu As Integer
        Public Property IDLoaiSK As Integer
        Public Property ColorName As String = ""
        ''' <summary>The administrative classes (STU_Lop.ID_lop) that attend the session.</summary>
        Public Property ID_lops As New List(Of Integer)
        ''' <summary>The classes whose own timetable shows the session (by default the same as ID_lops).</summary>
        Public Property Lop_sukiens As New List(Of Integer)
        ''' <summary>Set by SetLichHoc: the day of week, the date-time of the first and of the last session.</summary>
        Public Property Thu_trong_tuan As Integer = -1
        Public Property Ngay_bat_dau_hoc As Date
        Public Property Ngay_ket_thuc_hoc As Date

        ''' <summary>Set on sessions that the clash checks skip.</summary>
        Public Property has_cd As Boolean

        ''' <summary>First and last date of the session (the dates SetLichHoc works out).</summary>
        Public Property Ngay_bat_dau As Date
            Get
                Return Ngay_bat_dau_hoc
            End Get
            Set(value As Date)
                Ngay_bat_dau_hoc = value
            End Set
        End Property

        Public Property Ngay_ket_thuc As Date
            Get
                Return Ngay_ket_thuc_hoc
            End Get
            Set(value As Date)
                Ngay_ket_thuc_hoc = value
            End Set
        End Property

        ''' <summary>The session's classes, as ID_lops.</summary>
        Public Property AID_lop As List(Of Integer)
            Get
                Return ID_lops
            End Get
            Set(value As List(Of Integer))
                ID_lops = value
            End Set
        End Property

        Public Property ID_lop_tin_chi As Integer
            Get
                Return ID_lop_tc
            End Get
            Set(value As Integer)
                ID_lop_tc = value
            End Set
        End Property

        Public Property ID_mon_hoc As Integer
            Get
                Return ID_mon
            End Get
            Set(value As Integer)
                ID_mon = value
            End Set
        End Property

        ''' <summary>A copy that shares no list with this one (the screens keep it for undo and change logs).</summary>
        Public Function Copy() As Su_kienModel
            Dim c As Su_kienModel = CType(MemberwiseClone(), Su_kienModel)
            c.ID_lops = New List(Of Integer)(ID_lops)
            c.Lop_sukiens = New List(Of Integer)(Lop_sukiens)
            Return c
        End Function

        ''' <summary>Recomputes what follows from Thu, Tiet and the date range after a change: whether the session
        ''' is placed, its shift (Ca_hoc, blocks of EnumNConst.So_tiet_ca_NC periods), the weekday and the first
        ''' and last dates on which it falls between Tu_ngay and Den_ngay.</summary>
        Public Sub SetLichHoc()
            isXep = Thu >= 0 AndAlso Tiet >= 0
            If Not isXep Then
                Thu_trong_tuan = -1
                Ngay_bat_dau_hoc = Tu_ngay
                Ngay_ket_thuc_hoc = Den_ngay
                Return
            End If
            Dim perShift As Integer = If(EnumNConst.So_tiet_ca_NC > 0, EnumNConst.So_tiet_ca_NC, 5)
            Ca_hoc = Math.Min(Tiet \ perShift, eCA_HOC.T)
            Thu_trong_tuan = Thu
            Dim first As Date = Tu_ngay.Date
            While WeekdayIndex(first) <> Thu AndAlso first < Tu_ngay.Date.AddDays(7)
                first = first.AddDays(1)
            End While
            Dim last As Date = Den_ngay.Date
            While WeekdayIndex(last) <> Thu AndAlso last > Den_ngay.Date.AddDays(-7)
                last = last.AddDays(-1)
            End While
            Ngay_bat_dau_hoc = first
            Ngay_ket_thuc_hoc = last
        End Sub

        ''' <summary>0 for Monday .. 6 for Sunday, the numbering of Thu.</summary>
        Public Shared Function WeekdayIndex(d As Date) As Integer
            Return (CInt(d.DayOfWeek) + 6) Mod 7
        End Function
    End Class

    ''' <summary>A free slot chosen on the timetable: day, first period, room and lecturer ("0" = keep the session's).</summary>
    Public Class Buoi_hoc
        Public Property Thu As Integer
        Public Property Tiet As Integer
        Public Property ID_phong As Integer
        Public Property ID_cb As String

        Public Sub New()
        End Sub

        Public Sub New(thu As Integer, tiet As Integer, idPhong As Integer, idCb As Object)
            Me.Thu = thu
            Me.Tiet = tiet
            ID_phong = idPhong
            ID_cb = If(idCb Is Nothing, "0", idCb.ToString())
        End Sub
    End Class

    ''' <summary>A credit class as the timetable screens list it (PLAN_LopTinChi_TC joined with its subject).</summary>
    Public Class LopTinChiModel
        Public Property ID As Integer
        Public Property ID_lop_tc As Integer
        Public Property ID_lop As Integer
        Public Property ID_mon As Integer
        Public Property ID_khoa_mon As Integer
        Public Property ID_co_so_dao_tao As Integer
        Public Property Ky_hieu As String = ""
        Public Property Ky_hieu_lop_tc As String = ""
        Public Property Ma_hoc_phan As String = ""
        Public Property Ten_mon As String = ""
        Public Property Ten_lop_tc As String = ""
        Public Property STT_lop As Integer
        Public Property Nhom_tu_chon As Integer
        Public Property isThuc_hanh As Boolean
        Public Property Tu_chon As Boolean
        Public Property Ca_hoc As Integer = -1
        Public Property Si_so As Integer
        Public Property So_sv_max As Integer
        Public Property So_tin_chi As Double
        Public Property Ly_thuyet As Integer
        Public Property Thuc_hanh As Integer
        Public Property Bai_tap As Integer
        Public Property Bai_tap_lon As Integer
        Public Property Thuc_tap As Integer
        Public Property Tu_hoc As Integer
        Public Property Thao_luan As Integer
        Public Property Thi_nghiem As Integer
        Public Property Tich_hop As Integer
        Public Property Kiem_tra As Integer
        Public Property So_tiet_da_xep As Integer
        ''' <summary>The administrative classes (STU_Lop.ID_lop) of the credit class.</summary>
        Public Property ID_lops As New List(Of Integer)
    End Class

    ''' <summary>A practice group (isThuc_hanh) of a credit class; ID_lop_lt is its lecture class.</summary>
    Public Class TH_lop_tin_chiModel
        Inherits LopTinChiModel
        Public Property ID_lop_lt As Integer
    End Class

End Namespace
