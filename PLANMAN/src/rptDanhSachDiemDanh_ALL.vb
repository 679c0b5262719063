' Prints one class list per row of the supplied table, where each row carries an ID_lop_tc. The
' constructor binds that table as the master data and attaches one rptDanhSachDiemDanh instance as
' the subreport. Before each subreport print, the handler reads the current row's ID and queries
' the subject name and weekly schedule to build a heading. It then loads the student list through
' a stored procedure and passes all three to that instance's Binding.
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing
Imports ESSConnect
Public Class rptDanhSachDiemDanh_ALL

    Public Sub New(dtID_lop_tc As DataTable)
        MyBase.New()
        InitializeComponent()
        Me.DataSource = dtID_lop_tc
        Me.XrSubreport1.ReportSource = New rptDanhSachDiemDanh
    End Sub

    Private Sub XrSubreport1_BeforePrint(sender As Object, e As PrintEventArgs) Handles XrSubreport1.BeforePrint
        Try
            ' Reads ID_lop_tc from the master row now being printed, so each run of the handler
            ' serves a different class.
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
                ' Each schedule row adds one segment. For example, Thu 0, Tiet 0 and So_tiet 3 in
                ' the table become "Thứ 2 (Tiết 1-3)" through the query's +2 and +1 offsets.
                TenThu_Tiet &= ",Thứ " & dt_ltc.Rows(i)("Thu").ToString() & " (Tiết " & dt_ltc.Rows(i)("Tiet").ToString() & ")"
            Next
            ' The leading "_" marker lets the first comma be dropped. With no schedule rows only
            ' "_" remains, so the result is empty and the heading ends in "()".
            TenThu_Tiet = TenThu_Tiet.Replace("_,", "").Replace("_", "")
            TenLopTC &= "(" & TenThu_Tiet & ")"

            Dim values(0) As SqlClient.SqlParameter
            values(0) = New SqlClient.SqlParameter("@ID_lop_tc", ID_lop_tc)
            Dim table As DataTable
            table = Connect.SelectTableSP("STU_DanhSachLopTinChi_LoadByLop", values, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            ' The same subreport instance created in the constructor is rebound for every master
            ' row.
            Dim rpt As rptDanhSachDiemDanh = Me.XrSubreport1.ReportSource
            rpt.Binding(table, TenMon, TenLopTC)
        Catch ex As Exception
            ' Rethrows, so a failed query or binding stops the whole report.
            Throw
        End Try

    End Sub

End Class
