''' <summary>The week-range dialog of frmTKB_save_as, for copying combined-class lessons into the chosen weeks.</summary>
Public Class frmTKB_SaoLop_Ghep
    Inherits frmTKB_save_as

    Public Sub New()
        Text = "Sao chép lớp ghép sang các tuần"
        cmdOK.Text = "Sao chép"
    End Sub
End Class
