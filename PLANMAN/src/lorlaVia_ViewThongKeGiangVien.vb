' Shows one lecturer's teaching statistics as charts. The constructor keeps the lecturer ID, and
' on load the form reads one cached statistics row for that ID and passes its four JSON columns to
' chart builders. Weekday, period and subject data go through the shared VeThongKe routine, which
' fills a bar chart and a line chart with the same points. Room data is parsed into a typed list
' and drawn only as a line chart with triangle markers. The builders run in a fixed order inside
' one Try, so an exception thrown by VeThongKe stops the builders after it.
Imports ESSConnect

Partial Public Class lorlaVia_ViewThongKeGiangVien
    ''' <summary>
    ''' Lecturer ID, set once by the constructor; the Load handler filters the statistics row by it.
    ''' </summary>
    Private mID_cb As String

    Public Sub New(ID_cb As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mID_cb = ID_cb
    End Sub

    Private Sub lorlaVia_ViewThongKeGiangVien_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Single quotes in the ID are doubled so the value stays inside the SQL string
            ' literal. The result is cached with a five-minute expiry, so recent changes may not
            ' show at once.
            Dim myTB = Connect.SelectTable("SELECT * FROM ML_ThamSoGiaoVienThongKes WHERE ID_cb = '" & Replace(mID_cb, "'", "''") & "'", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Only the first row is used. With no row, every chart keeps its designer state.
            If myTB.Rows.Count > 0 Then
                ' load donut thu
                LoadThongKeThu(myTB.Rows(0)("Json_thus").ToString)
                LoadThongKePhong(myTB.Rows(0)("Json_phongs").ToString)
                ' load donut tiet
                LoadThongKeTiet(myTB.Rows(0)("Json_tiets").ToString)
                ' load donut mon
                LoadThongKeMon(myTB.Rows(0)("Json_mons").ToString)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub LoadThongKePhong(Json As String)
        ' Errors here are swallowed, so a bad room payload may leave this chart cleared but does
        ' not stop the period and subject charts that load after it.
        Try
            Dim lP = New ThamSoHocThuatThoiKhoaBieus.LiGiaoVienPhong
            lP = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ThamSoHocThuatThoiKhoaBieus.LiGiaoVienPhong)(Json)
            If IsNothing(lP) = False Then
                chartLinePhongs.Series.Clear()
                chartLinePhongs.CrosshairOptions.ShowArgumentLine = True
                chartLinePhongs.CrosshairOptions.ShowArgumentLabels = False
                chartLinePhongs.CrosshairOptions.ShowValueLine = True
                chartLinePhongs.CrosshairOptions.ShowValueLabels = False
                chartLinePhongs.CrosshairOptions.ShowCrosshairLabels = True
                chartLinePhongs.CrosshairOptions.ShowGroupHeaders = False

                Dim serieP As New DevExpress.XtraCharts.Series("LinePhong", DevExpress.XtraCharts.ViewType.Line)
                serieP.LabelsVisibility = DevExpress.Utils.DefaultBoolean.True
                serieP.Label.Border.Visibility = DevExpress.Utils.DefaultBoolean.False
                serieP.Label.LineVisibility = DevExpress.Utils.DefaultBoolean.False
                serieP.Label.BackColor = Color.Transparent
                ' Each entry becomes one point, with the room number as the category and the count
                ' as the value.
                For Each item In lP.Data
                    serieP.Points.Add(New DevExpress.XtraCharts.SeriesPoint(item.So_phong, New Double() {item.So_lan}))
                Next
                chartLinePhongs.Series.Add(serieP)
                ' A qualitative scale makes room numbers categories in list order rather than
                ' positions on a numeric axis.
                serieP.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
                CType(serieP.View, DevExpress.XtraCharts.LineSeriesView).LineMarkerOptions.Kind = DevExpress.XtraCharts.MarkerKind.Triangle
                CType(serieP.View, DevExpress.XtraCharts.LineSeriesView).MarkerVisibility = DevExpress.Utils.DefaultBoolean.True
                chartLinePhongs.Titles.Clear()
                Dim chartTitleP As New DevExpress.XtraCharts.ChartTitle
                chartTitleP.Text = "Các phòng giảng dạy"
                chartTitleP.Font = New Font("time new roman", 12, FontStyle.Bold)
                chartLinePhongs.Titles.Add(chartTitleP)
                chartLinePhongs.Legend.Visibility = DevExpress.Utils.DefaultBoolean.False
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LoadThongKeThu(Json As String)
        VeThongKe(Json, "Thu", chartDonutThus, chartLineThus, "Các thứ giảng dạy")
    End Sub

    Private Sub LoadThongKeTiet(Json As String)
        VeThongKe(Json, "Tiet", chartDonutTiets, chartLineTiets, "Các tiết giảng dạy")
    End Sub

    Private Sub LoadThongKeMon(Json As String)
        VeThongKe(Json, "Ky_hieu", chartDonutMons, chartLineMons, "Các môn giảng dạy")
    End Sub

    ''' <summary>
    ''' Draws a statistic stored as JSON ({"Data": [{field: label, "So_lan": n}, ...]}) as bars in
    ''' the first chart and a line in the second. Empty or null JSON leaves both charts as they are.
    ''' </summary>
    Friend Shared Sub VeThongKe(ByVal Json As String, ByVal field As String, ByVal chartBar As DevExpress.XtraCharts.ChartControl,
                                ByVal chartLine As DevExpress.XtraCharts.ChartControl, ByVal title As String)
        ' Parsed as a loose JObject so one routine can serve any label field. Malformed JSON
        ' throws to the caller, which is the Load handler's catch.
        Dim thongKe = Newtonsoft.Json.JsonConvert.DeserializeObject(Of Newtonsoft.Json.Linq.JObject)(Json)
        If thongKe Is Nothing OrElse thongKe("Data") Is Nothing Then Return
        For Each chart In {chartBar, chartLine}
            chart.Series.Clear()
            ' The bar or line choice compares references, so the chart passed first gets bars.
            Dim serie As New DevExpress.XtraCharts.Series(field, If(chart Is chartBar, DevExpress.XtraCharts.ViewType.Bar, DevExpress.XtraCharts.ViewType.Line))
            serie.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
            serie.LabelsVisibility = DevExpress.Utils.DefaultBoolean.True
            For Each item In thongKe("Data")
                ' Example: with field "Tiet", the item {"Tiet": 3, "So_lan": 5} adds a point with
                ' argument "3" and value 5. An item lacking the field makes item(field) Nothing
                ' and throws.
                serie.Points.Add(New DevExpress.XtraCharts.SeriesPoint(item(field).ToString(), New Double() {CDbl(item("So_lan"))}))
            Next
            chart.Series.Add(serie)
            ' Old titles are cleared first so repeated loads do not stack titles.
            chart.Titles.Clear()
            chart.Titles.Add(New DevExpress.XtraCharts.ChartTitle With {.Text = title, .Font = New Font("time new roman", 12, FontStyle.Bold)})
            chart.Legend.Visibility = DevExpress.Utils.DefaultBoolean.False
        Next
    End Sub

End Class
