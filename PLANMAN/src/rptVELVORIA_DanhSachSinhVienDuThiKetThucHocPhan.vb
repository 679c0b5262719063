''' <summary>
''' This school's list of the candidates of one exam room (its _MainReport and the exam screens call Binding(dt)),
''' built in code: the other versions' layouts are not in the repository.
''' </summary>
Public Class rptVELVORIA_DanhSachSinhVienDuThiKetThucHocPhan
    Inherits rptDanhSachBang

    Public Sub Binding(dt As DataTable)
        ShowCandidates(dt)
    End Sub
End Class
