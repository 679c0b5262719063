Imports ESS.Objects

Namespace ESS.Bussines
    ' Credit-class writes used by the copy screens (callers write ESS.DataAccess.MonTinChi_DataAccess: repointed here).
    Public Class MonTinChi_DataAccess
        Private ReadOnly mMon As New MonTinChi_Bussines()

        Public Function ThemMoi_ESSLopTinChiThucHanh(o As ESSLopTinChi) As Integer
            Return mMon.ThemMoi_ESSLopTinChiThucHanh(o)
        End Function

        ' A sub-class of a class (ID_lop_con links it to its parent class).
        Public Function ThemMoi_ESSLopTinChiMonCon(o As ESSLopTinChi) As Integer
            Return mMon.ThemMoi_ESSLopTinChi(o)
        End Function

        Public Function CapNhat_ESSLopTinChi(o As ESSLopTinChi, ID_lop_tc As Integer) As Integer
            Return mMon.CapNhat_ESSLopTinChi(o, ID_lop_tc)
        End Function
    End Class
End Namespace
