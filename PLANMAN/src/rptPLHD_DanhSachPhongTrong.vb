''' <summary>The number of free rooms on each floor of each building in a period.</summary>
Public Class rptPLHD_DanhSachPhongTrong
    Inherits rptBangDuLieu

    Public Sub New(ByVal dt As DataTable, ByVal Tieu_de As String)
        MyBase.New(dt, "Ten_nha:Tòa nhà;Ten_tang:Tầng;So_phong_trong:Số phòng trống", Tieu_de.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries), False)
    End Sub
End Class
