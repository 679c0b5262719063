''' <summary>The number of exam subjects and invigilators per exam day, with one column per exam form (dtHinhThuc: ID_hinh_thuc, Ten_hinh_thuc).</summary>
Public Class rptTongHopSoLuongPhongThiHinhThucThi
    Inherits rptBangDuLieu

    Public Sub New(ByVal dt As DataTable, ByVal dtHinhThuc As DataTable)
        MyBase.New(dt, "Ngay_thi:Ngày thi;So_hoc_phan_thi:Số học phần thi;" &
                   String.Join("", dtHinhThuc.Rows.Cast(Of DataRow).Select(Function(r) String.Format("H_{0}:{1};", r("ID_hinh_thuc"), r("Ten_hinh_thuc")))) &
                   "Tong_hinh_thuc_thi:Tổng;So_cbct:Số CBCT")
    End Sub
End Class
