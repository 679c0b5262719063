''' <summary>
''' Empty class body that adds no members or behaviour of its own.
''' </summary>
Public Class frmTKB_New

End Class
