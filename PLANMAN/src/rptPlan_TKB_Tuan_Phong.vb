''' <summary>
''' The weekly timetable by room: the layout of rptPlan_TKB_Tuan_GiangVien with the room name
''' (Ten_phong) in the first column.
''' </summary>
Public Class rptPlan_TKB_Tuan_Phong
    Inherits rptPlan_TKB_Tuan_GiangVien

    Public Sub New(ByVal dv As DataView, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Tuan As String, ByVal Don_vi As String, ByVal Tieu_de As String)
        MyBase.New(dv, Hoc_ky, Nam_hoc, Tuan, Don_vi, Tieu_de)
        XrTableCell2.Text = "Phòng"
        Ten_mon.DataBindings.Add("Text", DataSource, "Ten_phong")
    End Sub
End Class
