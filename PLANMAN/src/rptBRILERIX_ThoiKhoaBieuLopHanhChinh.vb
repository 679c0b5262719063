' Lays out a timetable report with one column per class and a grade header above those columns.
' The event table is the report's data source, and the class table only drives the layout. The
' constructor stores both tables and sets the titles, then calls DesignReport. DesignReport binds
' the day and period fields, adds a header cell and a bound cell for each class, then adds grade
' cells that show each grade's student total.
Imports DevExpress.XtraReports.UI

Public Class rptBRILERIX_ThoiKhoaBieuLopHanhChinh
    Dim mThu_bat_dau = 0
    Dim mThu_ket_thuc = 5
    Private mdtSuKien As DataTable
    Private mdtLop As DataTable
    Public Sub New(ByVal dtSuKien As DataTable, ByVal dtLop As DataTable, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String)
        InitializeComponent()
        Tieu_de_ten_truong.Text = gTieu_de_ten_truong
        mdtSuKien = dtSuKien
        mdtLop = dtLop
        Me.DataSource = dtSuKien


        Me.Tieu_de1.Text = Tieu_de1
        Me.Tieu_de2.Text = Tieu_de2

        Ngay_ki.Text = gTieu_de_noi_ky + GetReportDate()
        DesignReport()
    End Sub
    Private Sub DesignReport()

        Thu.DataBindings.Add("Text", DataSource, "Thu")
        Cap_tiet.DataBindings.Add("Text", DataSource, "Cap_tiet")
        Dim dem As Integer = 2

        ' Splits the designer label's width evenly, e.g. 600 across 4 classes gives 150 each.
        Dim width As Double = LabelTen_lop.Width / mdtLop.Rows.Count

        Dim dtKhoiLop As DataTable

        For i = 0 To mdtLop.Rows.Count - 1
            ' The last class reuses the designer's existing label and data cell. Other classes get
            ' new cells inserted from position 2 onward.
            If i = mdtLop.Rows.Count - 1 Then
                LabelTen_lop.Text = mdtLop.Rows(i)("Ten_lop").ToString
                DataTKB.DataBindings.Add("Text", DataSource, "TKB_" + mdtLop.Rows(i)("ID_lop").ToString)
            Else
                Dim c As New XRTableCell()
                c.Text = mdtLop.Rows(i)("Ten_lop").ToString
                XrTableRow1.InsertCell(c, dem)
                c.WidthF = width

                Dim c2 As New XRTableCell()
                ' The event table needs a "TKB_" plus ID_lop column for every class.
                c2.DataBindings.Add("Text", DataSource, "TKB_" + mdtLop.Rows(i)("ID_lop").ToString)
                XrTableRow4.InsertCell(c2, dem)
                c2.WidthF = width

                dem = dem + 1
            End If
        Next

        dtKhoiLop = mdtLop.DefaultView.ToTable(True, "Khoi_lop")

        dem = 2
        For i = 0 To dtKhoiLop.Rows.Count - 1
            Dim khoiLop As DataRow()
            ' The grade value is inserted unquoted, so it is compared as a literal.
            khoiLop = mdtLop.Select("Khoi_lop = " & dtKhoiLop.Rows(i)("Khoi_lop"))
            Dim count As Integer = 0
            For z = 0 To khoiLop.Length - 1
                count = count + khoiLop(z)("Tong_sv")
            Next
            If i = dtKhoiLop.Rows.Count - 1 Then
                LabelKhoi_lop.Text = "Khối " + dtKhoiLop.Rows(i)("Khoi_lop").ToString + " = " & count

            Else
                Dim c As New XRTableCell()

                c.Text = "Khối " & dtKhoiLop.Rows(i)("Khoi_lop").ToString + " = " & count
                XrTableRow2.InsertCell(c, dem)
                ' A grade with 3 classes at width 150 spans 450.
                c.WidthF = width * khoiLop.Length
                dem = dem + 1
            End If

        Next


    End Sub

End Class
