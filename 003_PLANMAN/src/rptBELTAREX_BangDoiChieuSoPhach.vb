''' <summary>This school's table of candidate numbers against anonymised codes for one bag: the common version serves.</summary>
Public Class rptBELTAREX_BangDoiChieuSoPhach
    Inherits rptBangDoiChieuSoPhach

    Public Sub New(dt As DataTable)
        MyBase.New(dt)
    End Sub
End Class
