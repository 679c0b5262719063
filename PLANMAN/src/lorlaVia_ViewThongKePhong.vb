' Shows usage statistics for one room from stored JSON. The constructor records the room ID, and
' the Load handler fetches that room's statistics row and passes its four JSON columns to the
' loaders. Weekday, period and subject charts are drawn by the shared VeThongKe routine on
' lorlaVia_ViewThongKeGiangVien. The teacher chart is built here as a single line series.
Imports ESSConnect
Imports Newtonsoft.Json
Public Class lorlaVia_ViewThongKePhong
    ''' <summary>
    ''' Room ID given to the constructor; Load uses it to select the statistics row, so it must be
    ''' set before the form loads.
    ''' </summary>
    Dim mID_phong As Integer
    Sub New(ID_phong As Integer)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        mID_phong = ID_phong
    End Sub

    Private Sub lorlaVia_ViewThongKeGiangVien_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim dtThamSo As DataTable = Connect.SelectTable("SELECT * FROM ML_ThamSoPhongThongKes WHERE ID_phong = " & mID_phong, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Only the first matching row is used. If the room has no row, the charts are left
            ' untouched and no message is shown.
            If dtThamSo.Rows.Count > 0 Then
                LoadThongKeThu(dtThamSo.Rows(0)("Json_thus").ToString())
                LoadThongKeGiaoVien(dtThamSo.Rows(0)("Json_giao_viens").ToString())
                LoadThongKeTiet(dtThamSo.Rows(0)("Json_tiets").ToString())
                LoadThongKeMon(dtThamSo.Rows(0)("Json_mons").ToString())
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub LoadThongKeGiaoVien(Json As String)
        Try
            Dim obj As New ThamSoHocThuatThoiKhoaBieus.LiPhongGiaoVien
            obj = JsonConvert.DeserializeObject(Of ThamSoHocThuatThoiKhoaBieus.LiPhongGiaoVien)(Json)
            'Tạo cái series
            If Not IsNothing(obj) Then
                ' The old series are cleared first, so reloading replaces the line instead of
                ' adding a second copy.
                chartLineGiaoViens.Series.Clear()
                chartLineGiaoViens.CrosshairOptions.ShowArgumentLine = True
                chartLineGiaoViens.CrosshairOptions.ShowArgumentLabels = False
                chartLineGiaoViens.CrosshairOptions.ShowValueLine = True
                chartLineGiaoViens.CrosshairOptions.ShowValueLabels = False
                chartLineGiaoViens.CrosshairOptions.ShowCrosshairLabels = True
                chartLineGiaoViens.CrosshairOptions.ShowGroupHeaders = False
                Dim srLine As New DevExpress.XtraCharts.Series("LineGiaoVien", DevExpress.XtraCharts.ViewType.Line)
                srLine.LabelsVisibility = DevExpress.Utils.DefaultBoolean.True
                srLine.Label.Border.Visibility = DevExpress.Utils.DefaultBoolean.False
                srLine.Label.LineVisibility = DevExpress.Utils.DefaultBoolean.False
                srLine.Label.BackColor = Color.Transparent
                For Each SrPoint As ThamSoHocThuatThoiKhoaBieus.PhongGiaoVien In obj.Data
                    ' Each teacher becomes one point with Ho_ten as the category and So_lan as the
                    ' height, so a teacher with So_lan 3 plots at 3.
                    srLine.Points.Add(New DevExpress.XtraCharts.SeriesPoint(SrPoint.Ho_ten, New Double() {SrPoint.So_lan}))
                Next
                chartLineGiaoViens.Series.Add(srLine)
                ' The qualitative scale treats the names as separate categories, shown in the
                ' order of obj.Data.
                srLine.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
                DirectCast(srLine.View, DevExpress.XtraCharts.LineSeriesView).LineMarkerOptions.Kind = DevExpress.XtraCharts.MarkerKind.Triangle
                DirectCast(srLine.View, DevExpress.XtraCharts.LineSeriesView).MarkerVisibility = DevExpress.Utils.DefaultBoolean.True
                'Tạo cái title cho biểu đồ
                chartLineGiaoViens.Titles.Clear()
                Dim titleChart As New DevExpress.XtraCharts.ChartTitle
                titleChart.Text = "Các giáo viên giảng dạy"
                titleChart.Font = New Drawing.Font("time new roman", 12, FontStyle.Bold)
                chartLineGiaoViens.Titles.Add(titleChart)
                ' There is only one series, so the legend is hidden.
                chartLineGiaoViens.Legend.Visibility = DevExpress.Utils.DefaultBoolean.False
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LoadThongKeThu(Json As String)
        ' The second argument is a field name ("Thu", "Tiet", "Ky_hieu"), and each loader passes
        ' its own donut chart, line chart and title.
        lorlaVia_ViewThongKeGiangVien.VeThongKe(Json, "Thu", chartDonutThus, chartLineThus, "Các thứ sử dụng")
    End Sub

    Private Sub LoadThongKeTiet(Json As String)
        lorlaVia_ViewThongKeGiangVien.VeThongKe(Json, "Tiet", chartDonutTiets, chartLineTiets, "Các tiết sử dụng")
    End Sub

    Private Sub LoadThongKeMon(Json As String)
        lorlaVia_ViewThongKeGiangVien.VeThongKe(Json, "Ky_hieu", chartDonutMons, chartLineMons, "Các môn học")
    End Sub

End Class
