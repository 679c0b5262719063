' Builds a per-class subject registration report from a student table (dt) and a subject table
' (dtMon). The constructor sets the header texts, binds the student fields and calls Drawing,
' which turns the subject header and value cells into one column per subject. Just before the
' subreport prints, the same subject table is folded into two side-by-side halves and handed to
' the subreport.
Imports ESS.Utilities
Public Class rptDanhSachDangKyMonHocTheoLop
    ''' <summary>
    ''' Kept so the BeforePrint handler can rebuild the subject list long after the constructor
    ''' returns.
    ''' </summary>
    Dim dtMon As DataTable
    Public Sub New(ByVal dt As DataTable, ByVal dtMon As DataTable, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String)
        InitializeComponent()
        Me.DataSource = dt
        Me.Tieu_de1.Text = Tieu_de1
        Me.Tieu_de2.Text = Tieu_de2
        Me.Tieu_de_ten_truong.Text = gTieu_de_ten_truong
        Me.Tieu_de_ngay_ky.Text = gTieu_de_noi_ky + GetReportDate()
        Me.Tieu_de_truong.Text = "(Kèm theo Quyết định số:        /QĐ-ĐHSM ngày    /    /20    của Hiệu Trưởng " + gTieu_de_ten_truong + ")"
        Me.dtMon = dtMon
        Call Binding()
        Call Drawing(dtMon)
    End Sub
    Public Sub Binding()
        Me.Ma_sv.DataBindings.Add("Text", Me.DataSource, "Ma_sv")
        Me.Ho_dem.DataBindings.Add("Text", Me.DataSource, "Ho_dem")
        Me.Ten.DataBindings.Add("Text", Me.DataSource, "Ten")
        Me.Ngay_sinh.DataBindings.Add("Text", Me.DataSource, "Ngay_sinh", "{0:dd/MM/yyyy}")
        Me.Ma_mon_khacs.DataBindings.Add("Text", Me.DataSource, "Ma_mon_khacs")
        Me.Tin_chi_dang_ky.DataBindings.Add("Text", Me.DataSource, "Tin_chi_dang_ky")
        Me.TBCTL.DataBindings.Add("Text", Me.DataSource, "TBCTL")
    End Sub
    
    Private Sub Drawing(dtMon As DataTable)
        ' The subject area's width is split evenly, e.g. a 300-wide HeadMon with 3 subjects gives
        ' 100 per cell; with 0 or 1 subject the full width stays.
        Dim Widthtmp As Decimal = HeadMon.WidthF
        If dtMon.Rows.Count > 1 Then
            Widthtmp = Widthtmp / dtMon.Rows.Count
        End If


        ' The last subject reuses the existing ValueMon cell, bound to the student column "M."
        ' plus its ID_mon, and its header shows the subject count as its number.
        If dtMon.Rows.Count > 0 Then
            Me.ValueMon.Name = "M." & dtMon.Rows(dtMon.Rows.Count - 1)("ID_mon")
            Me.ValueMon.DataBindings.Add("Text", Me.DataSource, "M." & dtMon.Rows(dtMon.Rows.Count - 1)("ID_mon"))
            Me.HeadMon.Text = dtMon.Rows.Count
        End If

        If dtMon.Rows.Count > 1 Then
            For i As Integer = 0 To dtMon.Rows.Count - 2
                Dim cell As New DevExpress.XtraReports.UI.XRTableCell
                Dim cellValue As New DevExpress.XtraReports.UI.XRTableCell
                ' Each insert lands at ValueMon's current index, pushing ValueMon right, so
                ' subjects 1..n-1 stay in order before the last one.
                Row3.InsertCell(cellValue, ValueMon.Index)
                cellValue.WidthF = Widthtmp
                cellValue.DataBindings.Add("Text", Me.DataSource, "M." & dtMon.Rows(i)("ID_mon"))
                Row2.InsertCell(cell, HeadMon.Index)
                cell.Text = (i + 1).ToString
                cell.WidthF = Widthtmp
            Next
        End If

    End Sub

    Private Sub XrSubreport1_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles XrSubreport1.BeforePrint
        Try
            Dim dtMonSub As New DataTable
            dtMonSub.Columns.Add("TT1")
            dtMonSub.Columns.Add("Ky_hieu1")
            dtMonSub.Columns.Add("Ten_mon1")
            dtMonSub.Columns.Add("So_tin_chi1")
            dtMonSub.Columns.Add("TT2")
            dtMonSub.Columns.Add("Ky_hieu2")
            dtMonSub.Columns.Add("Ten_mon2")
            dtMonSub.Columns.Add("So_tin_chi2")
            ' Left-half row count is n/2 rounded up, e.g. 5 subjects give 3 rows.
            Dim count As Integer = IIf(dtMon.Rows.Count Mod 2 = 0, Fix(dtMon.Rows.Count / 2), Fix(dtMon.Rows.Count / 2) + 1)

            For i As Integer = 0 To count - 1
                Dim row As DataRow = dtMonSub.NewRow
                row("TT1") = dtMon.Rows(i)("TT")
                row("Ky_hieu1") = dtMon.Rows(i)("Ky_hieu")
                row("Ten_mon1") = dtMon.Rows(i)("Ten_mon")
                row("So_tin_chi1") = dtMon.Rows(i)("So_hoc_trinh")
                dtMonSub.Rows.Add(row)
            Next
            For i As Integer = count To dtMon.Rows.Count - 1
                ' Subject i fills the right half of row i - count, e.g. subjects 3 and 4 go beside
                ' rows 0 and 1.
                Dim row As DataRow = dtMonSub.Rows(i - count)
                row("TT2") = dtMon.Rows(i)("TT")
                row("Ky_hieu2") = dtMon.Rows(i)("Ky_hieu")
                row("Ten_mon2") = dtMon.Rows(i)("Ten_mon")
                row("So_tin_chi2") = dtMon.Rows(i)("So_hoc_trinh")
            Next
            Dim rpt As rptDanhSachDangKyMonHocTheoLopSub = XrSubreport1.ReportSource

            rpt.DataSource = dtMonSub
            ' The subreport's Binding runs only after its DataSource is replaced with the folded
            ' table.
            rpt.Binding()
        Catch ex As Exception

        End Try

    End Sub

End Class
