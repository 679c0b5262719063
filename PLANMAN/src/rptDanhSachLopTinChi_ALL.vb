' Prints one class list per ID_lop_tc row of the supplied table, using a single
' rptDanhSachLopTinChi subreport created in the constructor. Before each subreport print, the
' handler reads the current master row's ID. It fetches the subject name and schedule to form a
' heading, loads the students with a stored procedure, and hands all three to the subreport's
' Binding. Unlike a rethrowing handler, any failure here only suppresses that row's subreport.
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing
Imports ESSConnect
Public Class rptDanhSachLopTinChi_ALL

    Public Sub New(dtID_lop_tc As DataTable)
        MyBase.New()
        InitializeComponent()
        Me.DataSource = dtID_lop_tc
        Me.XrSubreport1.ReportSource = New rptDanhSachLopTinChi
    End Sub

    Private Sub XrSubreport1_BeforePrint(sender As Object, e As PrintEventArgs) Handles XrSubreport1.BeforePrint
        Try
            ' GetCurrentColumnValue returns the field of the master row being printed at this
            ' moment.
            Dim ID_lop_tc As Integer = GetCurrentColumnValue("ID_lop_tc")
            Dim Sql_ltc As String = "Select mh.Ten_mon,ltc.ID_lop_tc,mtc.Ky_hieu_lop_tc + ' ' + CONVERT(nvarchar(2),ltc.STT_lop) AS Ten_lop_tc, " & _
                                     " (sk.Thu +2) AS Thu,sk.So_tiet,(CONVERT(nvarchar(2),(sk.Tiet+1)) + '-'+ (CONVERT(nvarchar(2),(sk.Tiet+ sk.So_tiet))) ) AS Tiet " & _
                                     " FROM PLAN_SukiensTinChi_TC sk " & _
                                     " JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_lop_tc = sk.ID_lop_tc " & _
                                     " JOIN PLAN_MonTinChi_TC mtc ON mtc.ID_mon_tc = ltc.ID_mon_tc " & _
                                     " JOIN dmMonHoc mh ON mh.ID_mon = mtc.ID_mon " & _
                                     " WHERE ltc.ID_lop_tc = " & ID_lop_tc
            Dim dt_ltc As DataTable = Connect.SelectTable(Sql_ltc, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            Dim TenMon As String = String.Empty
            Dim TenLopTC As String = String.Empty
            If dt_ltc.Rows.Count > 0 Then
                TenMon = dt_ltc.Rows(0)("Ten_mon").ToString
                TenLopTC = dt_ltc.Rows(0)("Ten_lop_tc").ToString
            End If
            'lay du lieu
            Dim TenThu_Tiet As String = "_"
            For i As Integer = 0 To dt_ltc.Rows.Count - 1
                ' Builds text such as ",Thứ 3 (Tiết 4-6)" for a table row with Thu 1, Tiet 3 and
                ' So_tiet 3.
                TenThu_Tiet &= ",Thứ " & dt_ltc.Rows(i)("Thu").ToString() & " (Tiết " & dt_ltc.Rows(i)("Tiet").ToString() & ")"
            Next
            ' Removes the "_," prefix, and also the bare "_" that is left when the query returned
            ' no rows.
            TenThu_Tiet = TenThu_Tiet.Replace("_,", "").Replace("_", "")
            TenLopTC &= "(" & TenThu_Tiet & ")"

            Dim values(0) As SqlClient.SqlParameter
            values(0) = New SqlClient.SqlParameter("@ID_lop_tc", ID_lop_tc)
            Dim table As DataTable
            table = Connect.SelectTableSP("STU_DanhSachLopTinChi_LoadByLop", values, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            ' The ReportSource is the instance set in the constructor, reused for each class.
            Dim rpt As rptDanhSachLopTinChi = Me.XrSubreport1.ReportSource
            rpt.Binding(table, TenMon, TenLopTC)
        Catch ex As Exception
            ' Cancelling skips this row's subreport while the remaining classes still print.
            e.Cancel = True
        End Try

    End Sub

End Class
