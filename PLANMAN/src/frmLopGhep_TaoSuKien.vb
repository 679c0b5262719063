''' <summary>
''' No controls or handlers yet; the designer sets only the window's size and title.
''' </summary>
Public Class frmLopGhep_TaoSuKien
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
