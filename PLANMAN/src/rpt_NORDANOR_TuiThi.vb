' Builds a report whose three subreports split one DataView between them in round-robin order. The
' constructor stores the view and fills the header and print date. Each subreport's BeforePrint
' handler then copies every third row of that view, starting at offset 0, 1 or 2, into a fresh
' nine-column DataTable and binds it to its rpt_NORDANOR_TuiThi_Sub. The three handlers differ
' only in that offset, so a column change must be made in all three.
Imports DevExpress.XtraReports.UI

Public Class rpt_NORDANOR_TuiThi
    ''' <summary>
    ''' Shared by all three BeforePrint handlers and set only in the constructor, so it must not be
    ''' Nothing by the time any subreport prints.
    ''' </summary>
    Private dvSub As DataView
    Sub New(ByVal dv As DataView)
        InitializeComponent()
        Me.Tieu_de_ten_truong.Text = gTieu_de_ten_truong
        ' Day/month/year with no zero padding: day 5 and month 3 give "5/3/" followed by the year.
        Me.Ngay_in.Text = Now.Day & "/" & Now.Month & "/" & Now.Year
        dvSub = dv
    End Sub

    ''' <summary>
    ''' Takes rows 0, 3, 6, ... of dvSub. A new table is built on every call, so printing again does
    ''' not add the same rows twice.
    ''' </summary>
    Private Sub XrSubreport1_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles XrSubreport1.BeforePrint
        Dim report As rpt_NORDANOR_TuiThi_Sub = CType(XrSubreport1.ReportSource, rpt_NORDANOR_TuiThi_Sub)

        Dim dt As New DataTable

        ' Ngay_thi is typed DateTime and gets the source value as it is; the other eight columns
        ' get ToString of their values, so DBNull becomes an empty string.
        dt.Columns.Add("Ngay_thi", GetType(DateTime))
        dt.Columns.Add("Ky_hieu_tui", GetType(String))
        dt.Columns.Add("Ten_mon", GetType(String))
        dt.Columns.Add("Ten_lop", GetType(String))
        dt.Columns.Add("So_sv", GetType(String))
        dt.Columns.Add("So_phong", GetType(String))
        dt.Columns.Add("Gio_bat_dau", GetType(String))
        dt.Columns.Add("Ho_ten1", GetType(String))
        dt.Columns.Add("Ho_ten2", GetType(String))

        Dim j As Integer = 0

        Dim MyTable As Integer = 0
        Dim MyCount As Integer = dvSub.Count
        ' MyTable bounds the loop. For 6 rows, 6 Mod 3 = 0 and Round(2.00000001) gives 2. For 7
        ' rows, Round(2.333…) gives 2, and adding 1 makes 3. For 8 rows, Round(2.667…) gives 3,
        ' and adding 1 makes 4, which the index check below stops at.
        If MyCount Mod 3 = 0 Then
            MyTable = CInt(Math.Round(MyCount / 3 + 0.00000001, 0))
        Else
            MyTable = CInt(Math.Round(MyCount / 3 + 0.00000001, 0) + 1)
        End If

        ' With an empty view no rows are added, but the subreport is still bound to the empty
        ' table with all nine columns.
        If dvSub.Count > 0 Then
            For j = 0 To MyTable - 1
                ' Skips indexes past the end in the last, partial group of three.
                If j * 3 < dvSub.Count Then
                    Dim row As DataRow = dt.NewRow

                    row("Ngay_thi") = dvSub(j * 3)("Ngay_thi")
                    row("Ky_hieu_tui") = dvSub(j * 3)("Ky_hieu_tui").ToString
                    row("Ten_mon") = dvSub(j * 3)("Ten_mon").ToString
                    row("Ten_lop") = dvSub(j * 3)("Ten_lop").ToString
                    row("So_sv") = dvSub(j * 3)("So_sv").ToString
                    row("So_phong") = dvSub(j * 3)("So_phong").ToString
                    row("Gio_bat_dau") = dvSub(j * 3)("Gio_bat_dau").ToString
                    row("Ho_ten1") = dvSub(j * 3)("Ho_ten1").ToString
                    row("Ho_ten2") = dvSub(j * 3)("Ho_ten2").ToString


                    dt.Rows.Add(row)

                End If
            Next
        End If

        ' DataSource is assigned before Binding is called on the subreport.
        report.DataSource = dt.DefaultView
        report.Binding()

    End Sub

    ''' <summary>
    ''' Works like the first handler but takes rows 1, 4, 7, .... With 8 rows it gets 1, 4 and 7,
    ''' while the first handler gets 0, 3 and 6.
    ''' </summary>
    Private Sub XrSubreport2_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles XrSubreport2.BeforePrint
        Dim report As rpt_NORDANOR_TuiThi_Sub = CType(XrSubreport2.ReportSource, rpt_NORDANOR_TuiThi_Sub)

        Dim dt As New DataTable

        dt.Columns.Add("Ngay_thi", GetType(DateTime))
        dt.Columns.Add("Ky_hieu_tui", GetType(String))
        dt.Columns.Add("Ten_mon", GetType(String))
        dt.Columns.Add("Ten_lop", GetType(String))
        dt.Columns.Add("So_sv", GetType(String))
        dt.Columns.Add("So_phong", GetType(String))
        dt.Columns.Add("Gio_bat_dau", GetType(String))
        dt.Columns.Add("Ho_ten1", GetType(String))
        dt.Columns.Add("Ho_ten2", GetType(String))

        Dim j As Integer = 0

        Dim MyTable As Integer = 0
        Dim MyCount As Integer = dvSub.Count
        If MyCount Mod 3 = 0 Then
            MyTable = CInt(Math.Round(MyCount / 3 + 0.00000001, 0))
        Else
            MyTable = CInt(Math.Round(MyCount / 3 + 0.00000001, 0) + 1)
        End If


        If dvSub.Count > 0 Then
            If dvSub.Count > 0 Then

                For j = 0 To MyTable - 1
                    ' Because of offset 1, a view with a single row gives this subreport no rows.
                    If j * 3 + 1 < dvSub.Count Then
                        Dim row As DataRow = dt.NewRow

                        row("Ngay_thi") = dvSub(j * 3 + 1)("Ngay_thi")
                        row("Ky_hieu_tui") = dvSub(j * 3 + 1)("Ky_hieu_tui").ToString
                        row("Ten_mon") = dvSub(j * 3 + 1)("Ten_mon").ToString
                        row("Ten_lop") = dvSub(j * 3 + 1)("Ten_lop").ToString
                        row("So_sv") = dvSub(j * 3 + 1)("So_sv").ToString
                        row("So_phong") = dvSub(j * 3 + 1)("So_phong").ToString
                        row("Gio_bat_dau") = dvSub(j * 3 + 1)("Gio_bat_dau").ToString
                        row("Ho_ten1") = dvSub(j * 3 + 1)("Ho_ten1").ToString
                        row("Ho_ten2") = dvSub(j * 3 + 1)("Ho_ten2").ToString

                        dt.Rows.Add(row)

                    End If
                Next
            End If

        End If

        report.DataSource = dt.DefaultView
        report.Binding()
    End Sub

    ''' <summary>
    ''' Takes rows 2, 5, 8, .... With 8 rows it gets only 2 and 5, so this subreport can hold one or
    ''' two entries fewer than the first.
    ''' </summary>
    Private Sub XrSubreport3_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles XrSubreport3.BeforePrint
        Dim report As rpt_NORDANOR_TuiThi_Sub = CType(XrSubreport3.ReportSource, rpt_NORDANOR_TuiThi_Sub)

        Dim dt As New DataTable

        dt.Columns.Add("Ngay_thi", GetType(DateTime))
        dt.Columns.Add("Ky_hieu_tui", GetType(String))
        dt.Columns.Add("Ten_mon", GetType(String))
        dt.Columns.Add("Ten_lop", GetType(String))
        dt.Columns.Add("So_sv", GetType(String))
        dt.Columns.Add("So_phong", GetType(String))
        dt.Columns.Add("Gio_bat_dau", GetType(String))
        dt.Columns.Add("Ho_ten1", GetType(String))
        dt.Columns.Add("Ho_ten2", GetType(String))

        Dim j As Integer = 0

        Dim MyTable As Integer = 0
        Dim MyCount As Integer = dvSub.Count
        If MyCount Mod 3 = 0 Then
            MyTable = CInt(Math.Round(MyCount / 3 + 0.00000001, 0))
        Else
            MyTable = CInt(Math.Round(MyCount / 3 + 0.00000001, 0) + 1)
        End If

        If dvSub.Count > 0 Then
            If dvSub.Count > 0 Then

                For j = 0 To MyTable - 1
                    ' With fewer than three rows in the view, this check is never met and the
                    ' table stays empty.
                    If j * 3 + 2 < dvSub.Count Then
                        Dim row As DataRow = dt.NewRow

                        row("Ngay_thi") = dvSub(j * 3 + 2)("Ngay_thi")
                        row("Ky_hieu_tui") = dvSub(j * 3 + 2)("Ky_hieu_tui").ToString
                        row("Ten_mon") = dvSub(j * 3 + 2)("Ten_mon").ToString
                        row("Ten_lop") = dvSub(j * 3 + 2)("Ten_lop").ToString
                        row("So_sv") = dvSub(j * 3 + 2)("So_sv").ToString
                        row("So_phong") = dvSub(j * 3 + 2)("So_phong").ToString
                        row("Gio_bat_dau") = dvSub(j * 3 + 2)("Gio_bat_dau").ToString
                        row("Ho_ten1") = dvSub(j * 3 + 2)("Ho_ten1").ToString
                        row("Ho_ten2") = dvSub(j * 3 + 2)("Ho_ten2").ToString

                        dt.Rows.Add(row)

                    End If
                Next
            End If

        End If

        ' Bound the same way as the other two subreports, even when the table has no rows.
        report.DataSource = dt.DefaultView
        report.Binding()
    End Sub
End Class
