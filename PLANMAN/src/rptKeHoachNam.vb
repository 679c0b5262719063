' Builds a yearly plan grid report with one column per week. The constructor sets the DataSet as
' the data source, attaches the rptKyHieu subreport and binds header and footer fields. On the
' first BeforePrint, the KeHoachTuan rows are sorted by Tu_ngay. For each row, Drawing then
' inserts a detail cell and week, start-day and end-day header cells. It also adds one month/year
' cell spanning that month's weeks.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting

Public Class rptKeHoachNam
    Sub New(ByVal ds As DataSet)
        InitializeComponent()
        Me.DataSource = ds
        XrSubreport1.ReportSource = New rptKyHieu
        Binding()

    End Sub
    Private Sub Drawing(ByVal dtKeHoachTuan As DataTable)

        Dim dv As DataView = dtKeHoachTuan.DefaultView
        ' Sorting first makes week numbers and month grouping follow date order, since a month
        ' header is added only when the month changes.
        dv.Sort = "Tu_ngay"
        dtKeHoachTuan = dv.ToTable
        ' The weeks share the Ke_hoach cell's width minus 50. With 600 left and 12 rows, each
        ' column is 50 wide; with one row it takes all 600.
        Dim Col_Width As Decimal = CDec(Ke_hoach.WidthF - 50)

        If dtKeHoachTuan.Rows.Count > 1 Then
            Col_Width = Col_Width / dtKeHoachTuan.Rows.Count
        End If

        Dim MonthTemp As Integer = 0
        Dim WeekCount As Integer = 0
        Dim tmp As Decimal = 0
        For k = 0 To dtKeHoachTuan.Rows.Count - 1
            Dim TuNgay As Date = CType(dtKeHoachTuan.Rows(k).Item("Tu_ngay"), Date)
            Dim DenNgay As Date = CType(dtKeHoachTuan.Rows(k).Item("Den_ngay"), Date)
            Dim Month = TuNgay.Month
            Dim Year = TuNgay.Year

            '***
            Dim cellWeek_Ngay As New XRTableCell
            Dim cellWeek_Den_ngay As New XRTableCell
            Dim cellWeek_Tuan As New XRTableCell

            Dim cellKe_hoach As New XRTableCell
            ' Each insert lands at Ke_hoach's current index, pushing Ke_hoach right, so new
            ' columns stay in date order left to right.
            rowDetail.InsertCell(cellKe_hoach, Ke_hoach.Index)
            cellKe_hoach.WidthF = Col_Width

            ' The data source needs a member named "T." plus each row's ID_kh_tuan, or the binding
            ' has no data.
            cellKe_hoach.DataBindings.Add("Text", Me.DataSource, "T." & dtKeHoachTuan.Rows(k).Item("ID_kh_tuan"))

            cellKe_hoach.Borders = BorderSide.Left Or BorderSide.Bottom
            'row3

            cellWeek_Ngay.Text = TuNgay.Day.ToString
            'row4
            cellWeek_Den_ngay.Text = DenNgay.Day.ToString
            cellWeek_Tuan.Text = (k + 1).ToString
            row2.InsertCell(cellWeek_Tuan, rTuan.Index)
            row3.InsertCell(cellWeek_Ngay, rTuNgay.Index)
            row4.InsertCell(cellWeek_Den_ngay, rDenNgay.Index)

            cellWeek_Ngay.WidthF = Col_Width
            cellWeek_Den_ngay.WidthF = Col_Width
            cellWeek_Tuan.WidthF = Col_Width


            cellWeek_Ngay.Borders = BorderSide.Left Or BorderSide.Top
            cellWeek_Den_ngay.Borders = BorderSide.Left Or BorderSide.Top Or BorderSide.Bottom
            cellWeek_Tuan.Borders = BorderSide.Left Or BorderSide.Top
            '***
            If MonthTemp <> Month Then
                'TH tháng thứ N
                MonthTemp = Month
                Dim cellMon_Year As New XRTableCell
                cellMon_Year.Text = Month.ToString & "/" & Year.ToString
                ' Four rows starting in the same month give a header cell of 4 × Col_Width,
                ' covering those week columns.
                Dim N_week As Integer = GetSoTuanTrongThang(dtKeHoachTuan, Month, Year)
                row1.InsertCell(cellMon_Year, rThang.Index)
                cellMon_Year.WidthF = Col_Width * N_week
                cellMon_Year.Borders = BorderSide.Left Or BorderSide.Top
            End If
        Next
    End Sub
    ''' <summary>
    ''' Counts rows by start date only, so a week crossing into the next month counts toward the
    ''' month it starts in.
    ''' </summary>
    Private Function GetSoTuanTrongThang(ByVal dtKeHoachTuan As DataTable, ByVal Thang As Integer, ByVal Nam As Integer) As Integer
        Dim result As Integer = 0
        For k = 0 To dtKeHoachTuan.Rows.Count - 1
            If CType(dtKeHoachTuan.Rows(k).Item("Tu_ngay"), Date).Month = Thang And CType(dtKeHoachTuan.Rows(k).Item("Tu_ngay"), Date).Year = Nam Then
                result = result + 1
            End If
        Next
        Return result
    End Function
    ''' <summary>
    ''' Called after DataSource is assigned because the bindings read Me.DataSource; the g-prefixed
    ''' values fill fixed header and footer text.
    ''' </summary>
    Sub Binding()
        '*Layout
        Ten_lop.DataBindings.Add("Text", Me.DataSource, "Ten_lop")
        '*header
        Tieu_de_ten_bo.Text = gTieu_de_ten_bo
        Tieu_de_ten_khoa.DataBindings.Add("Text", Me.DataSource, "Ten_khoa")
        'Ngay(năm) bat đầu kế hoach
        Nam_hoc.DataBindings.Add("Text", Me.DataSource, "Tieu_de_bao_cao.Nam_hoc")

        '*footer
        Tieu_de_chuc_danh_1.Text = gTieu_de_chuc_danh1
        Tieu_de_chuc_danh_2.Text = gTieu_de_chuc_danh2
        Tieu_de_chuc_danh_3.Text = gTieu_de_chuc_danh3
        Tieu_de_chuc_danh_4.Text = gTieu_de_chuc_danh4
        Tieu_de_nguoi_ky_1.Text = gTieu_de_nguoi_ky1
        Tieu_de_nguoi_ky_2.Text = gTieu_de_nguoi_ky2
        Tieu_de_nguoi_ky_3.Text = gTieu_de_nguoi_ky3
        Tieu_de_nguoi_ky_4.Text = gTieu_de_nguoi_ky4

    End Sub

    ''' <summary>
    ''' Stops the columns from being inserted again if BeforePrint is raised more than once.
    ''' </summary>
    Private isDrawn As Boolean = False

    Private Sub rptKeHoachNam_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
        Dim ds As DataSet = DataSource
        ' DataSource must be a DataSet holding a KeHoachTuan table.
        Dim dtKeHoachTuan As DataTable = ds.Tables("KeHoachTuan")
        If Not isDrawn Then
            isDrawn = True
            Drawing(dtKeHoachTuan)
        End If
    End Sub
End Class
