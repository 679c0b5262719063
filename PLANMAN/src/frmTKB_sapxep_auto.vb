''' <summary>The week-range dialog of frmTKB_save_as, for scheduling several weeks automatically.</summary>
Public Class frmTKB_sapxep_auto
    Inherits frmTKB_save_as

    Public Sub New()
        Text = "Xếp thời khóa biểu tự động cho các tuần"
        cmdOK.Text = "Xếp"
    End Sub
End Class
