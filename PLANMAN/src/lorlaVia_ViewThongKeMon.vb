' Shows statistics charts for one mon, picked by the ID passed to the constructor. On Load it
' reads one cached row from ML_ThamSoMonThongKes and passes four of its JSON columns to four
' loaders. Teacher data is turned into a line chart here. Thu, tiet and phong data go to
' lorlaVia_ViewThongKeGiangVien.VeThongKe, each with a field name, a donut chart, a line chart and
' a title.
Imports DevExpress.XtraCharts
Imports DevExpress.Utils

Partial Public Class lorlaVia_ViewThongKeMon
    ''' <summary>
    ''' Set only in the constructor and read by the query in Load, so it must be set before the form
    ''' loads.
    ''' </summary>
    Private mID_mon As Integer

    Public Sub New(ID_mon As Integer)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        mID_mon = ID_mon
    End Sub

    Private Sub lorlaVia_ViewThongKeMon_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Only the first returned row is used; when no row matches, no chart is filled.
            Dim dtMon = ESSConnect.Connect.SelectTable("SELECT * FROM ML_ThamSoMonThongKes WHERE ID_mon = " & mID_mon, False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))
            If dtMon.Rows.Count > 0 Then
                ' The thu chart has its own Try, so an error there shows a message and the other
                ' three still load. An error in any later loader goes to the outer Catch and skips
                ' the loaders after it.
                Try
                    LoadThongKeThu(dtMon.Rows(0)("Json_thus").ToString)
                Catch exThu As Exception
                    MessageBox.Show(exThu.Message)
                End Try
                LoadThongKeGiaoVien(dtMon.Rows(0)("Json_giao_viens").ToString)
                LoadThongKeTiet(dtMon.Rows(0)("Json_tiets").ToString)
                LoadThongKePhong(dtMon.Rows(0)("Json_phongs").ToString)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub LoadThongKeGiaoVien(Json As String)
        Try
            Dim dta As New ThamSoHocThuatThoiKhoaBieus.LiMonGiaoVien
            dta = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ThamSoHocThuatThoiKhoaBieus.LiMonGiaoVien)(Json)
            ' When the JSON yields Nothing, the method returns before the chart is touched, so its
            ' old content stays.
            If IsNothing(dta) Then Exit Sub


            ' The series are cleared first so that a second load does not add a second line.
            chartLineGiaoViens.Series.Clear()

            chartLineGiaoViens.CrosshairOptions.ShowArgumentLine = True
            chartLineGiaoViens.CrosshairOptions.ShowArgumentLabels = False
            chartLineGiaoViens.CrosshairOptions.ShowValueLine = True
            chartLineGiaoViens.CrosshairOptions.ShowValueLabels = False
            chartLineGiaoViens.CrosshairOptions.ShowCrosshairLabels = True
            chartLineGiaoViens.CrosshairOptions.ShowGroupHeaders = False

            Dim chartserie1 As New Series("LineGiaoVien", ViewType.Line)
            chartserie1.LabelsVisibility = DefaultBoolean.True
            chartserie1.Label.Border.Visibility = DefaultBoolean.False
            chartserie1.Label.LineVisibility = DefaultBoolean.False
            chartserie1.Label.BackColor = Color.Transparent
            ' Add points to the series.
            For Each dte As ThamSoHocThuatThoiKhoaBieus.MonGiaoVien In dta.Data
                ' Each teacher is one point, with Ho_ten as the argument and So_lan as the value.
                ' For example, two entries give two points joined by one line.
                chartserie1.Points.Add(New SeriesPoint(dte.Ho_ten, New Double() {dte.So_lan}))
            Next
            chartLineGiaoViens.Series.Add(chartserie1)

            ' The qualitative scale treats the names as categories and does not read them as
            ' numbers or dates.
            chartserie1.ArgumentScaleType = ScaleType.Qualitative
            ' This cast works because the series was created with ViewType.Line.
            CType(chartserie1.View, LineSeriesView).LineMarkerOptions.Kind = MarkerKind.Triangle
            CType(chartserie1.View, LineSeriesView).MarkerVisibility = DefaultBoolean.True

            chartLineGiaoViens.Titles.Clear()
            Dim ChartTitle1 As New ChartTitle()
            ChartTitle1.Text = "Các giáo viên giảng dạy"

            ChartTitle1.Font = New Font("time new roman", 12, FontStyle.Bold)
            chartLineGiaoViens.Titles.Add(ChartTitle1)
            chartLineGiaoViens.Legend.Visibility = DefaultBoolean.False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LoadThongKeThu(Json As String)
        lorlaVia_ViewThongKeGiangVien.VeThongKe(Json, "Thu", chartDonutThus, chartLineThus, "Các thứ học")
    End Sub

    Private Sub LoadThongKeTiet(Json As String)
        lorlaVia_ViewThongKeGiangVien.VeThongKe(Json, "Tiet", chartDonutTiets, chartLineTiets, "Các tiết học")
    End Sub

    Private Sub LoadThongKePhong(Json As String)
        ' The phong data is drawn on the charts named for mon, using the So_phong field.
        lorlaVia_ViewThongKeGiangVien.VeThongKe(Json, "So_phong", chartDonutMons, chartLineMons, "Các phòng học")
    End Sub

End Class
