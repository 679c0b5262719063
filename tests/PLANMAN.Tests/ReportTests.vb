Imports Xunit
Imports ESSConnect
Imports PLANMAN

' The program's reports, built from rows made here and laid out on pages.
<Collection("Program")>
Public Class ReportTests
    <Fact>
    Public Sub KyHieu_LaysOutEachSymbolOnItsPages()
        Dim ids As New List(Of Integer)
        For i As Integer = 1 To 5
            ids.Add(CInt(Connect.ExecuteScalar("INSERT INTO dmKeHoachKyHieu (Ky_hieu, Ten_ky_hieu) VALUES (N'RT" & i & "', N'Ký hiệu thử " & i & "') SELECT @@IDENTITY")))
        Next
        Try
            Dim report As New rptKyHieu()
            report.CreateDocument()
            Dim texts = report.Pages.Cast(Of DevExpress.XtraPrinting.Page)().SelectMany(Function(p) p.Bricks).Select(Function(b) b.Text).ToList()
            For i As Integer = 1 To 5
                Assert.Contains("RT" & i & " : ", texts)
                Assert.Contains("Ký hiệu thử " & i, texts)
            Next
        Finally
            Connect.Execute("DELETE FROM dmKeHoachKyHieu WHERE ID_ky_hieu IN (" & String.Join(",", ids) & ")")
        End Try
    End Sub

    ' The detailed subject plan: a class's row of periods a week adds its subjects' periods of each week, and the unit's
    ' total row adds the week's periods and the theory periods of all classes.
    <Fact>
    Public Sub KeHoachMonChiTiet_AddsThePeriodsOfEachWeek()
        Dim weeks As New DataTable
        weeks.Columns.Add("ID_kh_tuan", GetType(Integer))
        weeks.Columns.Add("Tuan_thu", GetType(Integer))
        weeks.Columns.Add("Tu_ngay", GetType(Date))
        weeks.Columns.Add("Den_ngay", GetType(Date))
        weeks.Rows.Add(901, 1, New Date(2070, 9, 4), New Date(2070, 9, 10))
        weeks.Rows.Add(902, 2, New Date(2070, 9, 11), New Date(2070, 9, 17))
        Dim plan As New DataTable
        For Each c In {"ID_lop", "Ly_thuyet", "Thuc_hanh", "So_top", "Tong_tiet"}
            plan.Columns.Add(c, GetType(Integer))
        Next
        For Each c In {"Ten_mon", "T.901", "T.902"}
            plan.Columns.Add(c, GetType(String))
        Next
        plan.Rows.Add(1, 30, 6, 1, 36, "Môn A", "7", Nothing)
        plan.Rows.Add(1, 20, 0, 1, 20, "Môn B", "5", "4")
        plan.Rows.Add(2, 25, 4, 1, 29, "Môn C", "3", Nothing)
        Dim t = ClassOpeningReportTests.Texts(New rptKeHoachMonChiTiet(weeks, plan, "Học kỳ 1 năm học 2070-2071", "Đơn vị : Bộ môn thử", New DataTable))
        ' class 1's week 1, the unit's week 1 and the unit's theory periods
        Assert.Contains("12", t)
        Assert.Contains("15", t)
        Assert.Contains("75", t)
    End Sub

    ' The general exam plan: the day is named on the first row of its exams only, a day with one exam included.
    <Fact>
    Public Sub LichThiTongQuat_NamesEachDayOnItsFirstRow()
        Dim weeks As New DataTable
        weeks.Columns.Add("ID_kh_tuan", GetType(Integer))
        weeks.Columns.Add("Tuan_thu", GetType(Integer))
        weeks.Rows.Add(901, 1)
        Dim exams As New DataTable
        exams.Columns.Add("Thu", GetType(Integer))
        exams.Columns.Add("T.901", GetType(String))
        exams.Rows.Add(7, "Thi A")
        exams.Rows.Add(7, "Thi B")
        exams.Rows.Add(8, "Thi C")
        Dim t = ClassOpeningReportTests.Texts(New rptLichThiTongQuat(exams, weeks, "Kế hoạch thi tổng quát"))
        Assert.Equal(1, t.Where(Function(x) x = "7").Count())
        Assert.Equal(1, t.Where(Function(x) x = "8").Count())
    End Sub

    ' A department's exam schedule longer than a page numbers its rows on from one page to the next.
    <Fact>
    Public Sub LichThiBoMon_NumbersTheRowsAcrossPages()
        Dim exams As New DataTable
        For Each c In {"Ten_mon", "Ca_thi", "Cap_tiet", "Thoi_gian", "Ten_lop"}
            exams.Columns.Add(c, GetType(String))
        Next
        exams.Columns.Add("Ngay_thi", GetType(Date))
        For i = 1 To 70
            exams.Rows.Add("Môn thi thử", "Ca sáng", "1-2", "Chín mươi phút", "Lớp thi thử", New Date(2070, 12, 1))
        Next
        Dim report As New rptLichThiBoMon(exams, "Kế hoạch thi tổng quát")
        Dim t = ClassOpeningReportTests.Texts(report)
        Assert.True(report.Pages.Count > 1)
        Assert.Equal(1, t.Where(Function(x) x = "1").Count())
        Assert.Contains("70", t)
    End Sub

    ' The training progress by department (by subject and by lecturer): a month's heading spans the weeks of that month
    ' in its own year, when the plan holds the same month in two years.
    <Fact>
    Public Sub TienDoDaoTao_HeadsEachMonthOverItsOwnYearsWeeks()
        Dim weeks As New DataTable
        weeks.Columns.Add("ID_kh_tuan", GetType(Integer))
        weeks.Columns.Add("Tuan_thu_trong_dot", GetType(Integer))
        weeks.Columns.Add("Tu_ngay", GetType(Date))
        weeks.Rows.Add(901, 1, New Date(2070, 8, 27))
        weeks.Rows.Add(902, 2, New Date(2070, 9, 3))
        weeks.Rows.Add(903, 3, New Date(2071, 8, 26))
        Dim rows As New DataTable
        For Each c In {"Ky_hieu", "Ma_cb", "Ten_mon"}
            rows.Columns.Add(c, GetType(String))
        Next
        rows.Rows.Add("TD-M1", "TD-CB1", "Môn tiến độ")
        Dim byMon As New rptTienDoDaoTao_TheoBoMon_Sub()
        byMon.Binding(rows, weeks)
        Dim byLecturer As New rptTienDoDaoTao_TheoBoMonChieuGiaoVien_Sub()
        byLecturer.Binding(rows, weeks)
        For Each report As DevExpress.XtraReports.UI.XtraReport In {byMon, byLecturer}
            report.CreateDocument()
            Dim bricks = report.Pages.Cast(Of DevExpress.XtraPrinting.Page)().SelectMany(Function(p) p.Bricks).ToList()
            Dim width = Function(text As String) bricks.First(Function(b) b.Text = text).Rect.Width
            Assert.Equal(width("09/2070"), width("08/2070"), 1)
            Assert.Equal(width("09/2070"), width("08/2071"), 1)
        Next
    End Sub
End Class
