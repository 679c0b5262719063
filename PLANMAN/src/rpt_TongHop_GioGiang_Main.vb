Imports DevExpress.XtraReports.UI
Public Class rpt_TongHop_GioGiang_Main
    Dim mdtMain, mdtSub As DataTable
    Public Sub New(ByVal dtMain As DataTable, ByVal dtSub As DataTable, ByVal mTieu_de1 As String, ByVal mTieu_de2 As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mdtSub = dtSub
        mdtMain = dtMain

        Tieu_de1.Text = mTieu_de1
        Tieu_de2.Text = mTieu_de2
        Tieu_de_noi_ky.Text = "Hà nội, Ngày " & Date.Now.Day.ToString & " tháng " & Date.Now.Month.ToString & " năm " & Date.Now.Year
        binding()
    End Sub
    Private Sub binding()
        Me.DataSource = mdtMain.DefaultView
        Ho_ten.DataBindings.Add("Text", Me.DataSource, "Ho_ten")
        ' Keep this binding even though the cell is invisible, because the subreport filter reads
        ' its text.
        ID_CB.DataBindings.Add("Text", Me.DataSource, "ID_CB")

    End Sub

    Private Sub XrSubreport1_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles XrSubreport1.BeforePrint
        Dim mRpt_TongHop_GioGiang_Sub As rpt_TongHop_GioGiang_Sub = XrSubreport1.ReportSource
        ' The hidden ID_CB cell carries the current lecturer's key (text: a number or a GUID), compared quoted.
        mdtSub.DefaultView.RowFilter = "ID_CB='" & ID_CB.Text.Trim.Replace("'", "''") & "'"
        mRpt_TongHop_GioGiang_Sub.DataSource = mdtSub.DefaultView
        mRpt_TongHop_GioGiang_Sub.binding()
    End Sub
End Class
