''' <summary>
''' The course list under rptDanhSachDangKyMonHocTheoLop_PELRINO: the same two-courses-a-row table
''' (TT1..So_tin_chi2) as rptDanhSachDangKyMonHocTheoLopSub.
''' </summary>
Public Class rptDanhSachDangKyMonHocTheoLop_PELRINO_Sub
    Inherits rptDanhSachDangKyMonHocTheoLopSub
End Class
