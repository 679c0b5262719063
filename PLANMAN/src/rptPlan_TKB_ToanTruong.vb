' Designer-generated partial declaration of a DevExpress report class, holding its component
' container and a business-layer field.
Imports DevExpress.XtraReports.UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class rptPlan_TKB_ToanTruong
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Required by the Report Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Class-level Dim makes this field Private, so only this class's code can reach it.
    ''' </summary>
    Dim khTuan As ESS.Bussines.KeHoachTuan_BLL
End Class
