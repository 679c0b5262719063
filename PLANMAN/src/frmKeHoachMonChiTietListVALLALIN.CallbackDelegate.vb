' Declares a public delegate type nested inside the form class, for callbacks that take one String
' and return an Integer.
Imports BaoCao
Imports DevExpress.XtraEditors
Imports TorvoLor
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Repository
Imports PLANMAN.HE_THONG
Imports Newtonsoft.Json
Imports DevExpress.Utils
Imports C1.Win.C1FlexGrid

Partial Public Class frmKeHoachMonChiTietListVALLALIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Because it is nested, outside code refers to it as
    ''' frmKeHoachMonChiTietListVALLALIN.MyDelegate.
    ''' </summary>
    Public Delegate Function MyDelegate(ByVal Khoa_hoc As String) As Integer
End Class
