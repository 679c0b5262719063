' Builds a DevExpress report that lists a class's students with one column per registered subject,
' plus a subreport legend of those subjects. The constructor sets the student table as the data
' source, fills the titles and signing-date line, binds the fixed student fields, then widens the
' subject header and value rows to one cell per subject. The subject table is kept so that, before
' the subreport prints, it can be split into a two-column legend.
Imports DevExpress.XtraReports.UI
Public Class rptDanhSachDangKyMonHocTheoLop_PELRINO
    Public Sub New(dt As DataTable, dtMon As DataTable, Tieu_de1 As String, Tieu_de2 As String, Tieu_de3 As String)
        InitializeComponent()

        Me.DataSource = dt
        Me.Tieu_de1.Text = Tieu_de1
        Me.Tieu_de2.Text = Tieu_de2
        Me.Tieu_de3.Text = Tieu_de3

        Tieu_de_ngay_ky.Text = gTieu_de_noi_ky + GetReportDate()
        Me.dtMon = dtMon

        ' Binding and Drawing bind against DataSource, so they must run after it is assigned
        ' above.
        Binding()
        Drawing(dtMon)
    End Sub
    Private dtMon As DataTable
    Sub Binding()
        Ma_sv.DataBindings.Add("Text", DataSource, "Ma_sv")
        Ho_dem.DataBindings.Add("Text", DataSource, "Ho_dem")
        Ten.DataBindings.Add("Text", DataSource, "Ten")
        Ngay_sinh.DataBindings.Add("Text", DataSource, "Ngay_sinh", "{0:dd/MM/yyyy}")
        Tin_chi_dang_ky.DataBindings.Add("Text", DataSource, "Tin_chi_dang_ky")
        Trang_thai.DataBindings.Add("Text", DataSource, "Trang_thai")
        Du_no_hoc_phi.DataBindings.Add("Text", DataSource, "Du_no_hoc_phi")
    End Sub

    Private Sub Drawing(dtMon As DataTable)
        ' Cells inserted below get an equal share of the header width. For example, a header width
        ' of 300 with 4 subjects gives 75 each.
        Dim totalWidth As Decimal = HeadMon.WidthF
        Dim WidthMon As Decimal = totalWidth
        If dtMon.Rows.Count > 1 Then
            WidthMon = totalWidth / dtMon.Rows.Count
        End If
        If dtMon.Rows.Count > 0 Then
            ' The template cell takes the last subject, and its data column is named "M." plus the
            ' subject's ID_mon. Its header shows the row count, which is that subject's ordinal.
            ValueMon.Name = "M." & dtMon.Rows.Item(dtMon.Rows.Count - 1)("ID_mon")
            ValueMon.DataBindings.Add("Text", DataSource, "M." & dtMon.Rows.Item(dtMon.Rows.Count - 1)("ID_mon"))

            HeadMon.Text = dtMon.Rows.Count
        End If
        If dtMon.Rows.Count > 1 Then
            For i As Integer = 0 To dtMon.Rows.Count - 2
                Dim HeadMonCell As New XRTableCell
                Dim ValueMonCell As New XRTableCell
                ' Each insert goes at the template's current index, which pushes the template
                ' right. This keeps subjects 0 to n-2 in order before the last one.
                Row3.InsertCell(ValueMonCell, ValueMon.Index)
                ValueMonCell.WidthF = WidthMon
                ValueMonCell.DataBindings.Add("Text", DataSource, "M." & dtMon.Rows.Item(i)("ID_mon"))

                Row2.InsertCell(HeadMonCell, HeadMon.Index)
                HeadMonCell.Text = (i + 1).ToString
                HeadMonCell.WidthF = WidthMon

            Next
        End If
    End Sub

    Private Sub XrSubreport1_BeforePrint(sender As Object, e As Printing.PrintEventArgs) Handles XrSubreport1.BeforePrint
        Try
            Dim dt As New DataTable
            dt.Columns.Add("TT1")
            dt.Columns.Add("Ky_hieu1")
            dt.Columns.Add("Ten_mon1")
            dt.Columns.Add("So_tin_chi1")

            dt.Columns.Add("TT2")
            dt.Columns.Add("Ky_hieu2")
            dt.Columns.Add("Ten_mon2")
            dt.Columns.Add("So_tin_chi2")

            ' The left half gets the rounded-up half of the subjects. With 5 subjects, rows 1–3 go
            ' left and subjects 4–5 go right.
            Dim numItem_1 As Integer = IIf(dtMon.Rows.Count Mod 2 = 0, Fix(dtMon.Rows.Count / 2), Fix(dtMon.Rows.Count / 2) + 1)

            For index = 0 To numItem_1 - 1
                Dim dr = dt.NewRow
                dr.Item("TT1") = index + 1
                dr.Item("Ky_hieu1") = dtMon.Rows(index).Item("Ky_hieu")
                dr.Item("Ten_mon1") = dtMon.Rows(index).Item("Ten_mon")
                dr.Item("So_tin_chi1") = dtMon.Rows(index).Item("So_tin_chi")

                dt.Rows.Add(dr)
            Next

            For index = numItem_1 To dtMon.Rows.Count - 1
                ' Right-half subjects fill rows already created, at offset index minus numItem_1.
                With dt.Rows(index - numItem_1)
                    .Item("TT2") = index + 1
                    .Item("Ky_hieu2") = dtMon.Rows(index).Item("Ky_hieu")
                    .Item("Ten_mon2") = dtMon.Rows(index).Item("Ten_mon")
                    .Item("So_tin_chi2") = dtMon.Rows(index).Item("So_tin_chi")
                End With
            Next

            ' The subreport gets the legend table and binds its own fields.
            Dim xr As rptDanhSachDangKyMonHocTheoLop_PELRINO_Sub = XrSubreport1.ReportSource
            xr.DataSource = dt
            xr.Binding()

        Catch ex As Exception
        End Try
    End Sub
End Class
