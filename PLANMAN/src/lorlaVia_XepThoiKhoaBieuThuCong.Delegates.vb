' Declares two nested delegate types: one taking an Integer and String, one parameterless.
Partial Public Class lorlaVia_XepThoiKhoaBieuThuCong
    Inherits Form

    Public Delegate Sub ShowSuKienDelegate(ID_lop_tc As Integer, ID As String)

    Public Delegate Sub processData()

End Class
