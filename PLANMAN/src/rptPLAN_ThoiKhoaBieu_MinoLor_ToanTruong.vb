''' <summary>This school's timetable of the whole school: the faculty timetable with the same lines serves.</summary>
Public Class rptPLAN_ThoiKhoaBieu_MinoLor_ToanTruong
    Inherits rptPLAN_ThoiKhoaBieu_MinoLor_TheoKhoa

    ''' <summary>
    ''' Every argument is passed through unchanged, so the base constructor lays out the landscape
    ''' table, title lines and signer footer, and this class adds nothing of its own.
    ''' </summary>
    Public Sub New(dv As DataView, Tieu_de_ten_bo As String, Tieu_de_ten_truong As String,
                   Tieu_de_chuc_danh1 As String, Tieu_de_chuc_danh2 As String, Tieu_de_chuc_danh3 As String, Tieu_de_chuc_danh4 As String,
                   Tieu_de_nguoi_ky1 As String, Tieu_de_nguoi_ky2 As String, Tieu_de_nguoi_ky3 As String, Tieu_de_nguoi_ky4 As String,
                   Tieu_de_noi_ky As String, Tieu_de As String, Tieu_de_don_vi As String)
        ' All of these are Strings in the same order as the base parameters, so swapping two of
        ' them would still compile but would print a title or signer in the wrong place.
        MyBase.New(dv, Tieu_de_ten_bo, Tieu_de_ten_truong, Tieu_de_chuc_danh1, Tieu_de_chuc_danh2, Tieu_de_chuc_danh3, Tieu_de_chuc_danh4,
                   Tieu_de_nguoi_ky1, Tieu_de_nguoi_ky2, Tieu_de_nguoi_ky3, Tieu_de_nguoi_ky4, Tieu_de_noi_ky, Tieu_de, Tieu_de_don_vi)
    End Sub
End Class
