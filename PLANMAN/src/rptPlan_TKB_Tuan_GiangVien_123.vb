' Builds a DevExpress report of one weekly timetable row per record in the given DataView. The
' constructor attaches the view as the report's data source, fills the header and footer labels
' from its arguments, and then calls binding. binding ties the name label and twenty-four cell
' labels to columns of that same source, so it must run only after DataSource is set.
Imports DevExpress.XtraReports.UI
Public Class rptPlan_TKB_Tuan_GiangVien_123
    Public Sub New(ByVal dv As DataView, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Tuan As String, ByVal Don_vi As String, ByVal Tieu_de As String, ByVal Ghi_chu As String)
        InitializeComponent()
        ' Danh sách dữ liệu hiển thị
        Me.DataSource = dv
        Tieu_de1.Text = Tieu_de
        Thoi_gian_tuan.Text = Tuan
        ' Each date part is converted without zero padding, so a day of 5 prints as "5" rather
        ' than "05".
        ngay_in.Text = "Ngày in " + System.DateTime.Now.Day.ToString + " tháng " + System.DateTime.Now.Month.ToString + " năm " + System.DateTime.Now.Year.ToString
        ngay_in.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Thoi_gian_tuan_footer.Text = Tuan
        TieuDe_TenBo.Text = "VIỆN GIÁO DỤC MẪU"
        Tieu_de_ten_truong.Text = "PHÒNG ĐÀO TẠO ĐẠI HỌC - SAU ĐẠI HỌC"
        ' Don_vi must not be Nothing, because Trim is called on it directly. A blank or
        ' whitespace-only value hides the unit label.
        If Don_vi.Trim <> "" Then
            Ten_Don_vi.Visible = True
            Ten_Don_vi.Text = Don_vi.Trim
        Else
            Ten_Don_vi.Visible = False
        End If

        Me.Ghi_chu.Multiline = True
        Me.Ghi_chu.Text = Ghi_chu
        ' This call must come after DataSource is assigned, because binding reads DataSource.
        binding()
    End Sub
    Sub binding()
        Ten_mon.DataBindings.Add("Text", DataSource, "Ten_giaovien")
        ' Cell labels map in order to six groups of four columns. Each column's tens digit runs
        ' 0–5 and its units digit 1–4, so N5 binds N11 and N24 binds N54.
        N1.DataBindings.Add("Text", DataSource, "N01")
        N2.DataBindings.Add("Text", DataSource, "N02")
        N3.DataBindings.Add("Text", DataSource, "N03")
        N4.DataBindings.Add("Text", DataSource, "N04")
        N5.DataBindings.Add("Text", DataSource, "N11")
        N6.DataBindings.Add("Text", DataSource, "N12")
        N7.DataBindings.Add("Text", DataSource, "N13")
        N8.DataBindings.Add("Text", DataSource, "N14")
        N9.DataBindings.Add("Text", DataSource, "N21")
        N10.DataBindings.Add("Text", DataSource, "N22")
        N11.DataBindings.Add("Text", DataSource, "N23")
        N12.DataBindings.Add("Text", DataSource, "N24")
        N13.DataBindings.Add("Text", DataSource, "N31")
        N14.DataBindings.Add("Text", DataSource, "N32")
        N15.DataBindings.Add("Text", DataSource, "N33")
        N16.DataBindings.Add("Text", DataSource, "N34")
        N17.DataBindings.Add("Text", DataSource, "N41")
        N18.DataBindings.Add("Text", DataSource, "N42")
        N19.DataBindings.Add("Text", DataSource, "N43")
        N20.DataBindings.Add("Text", DataSource, "N44")
        N21.DataBindings.Add("Text", DataSource, "N51")
        N22.DataBindings.Add("Text", DataSource, "N52")
        N23.DataBindings.Add("Text", DataSource, "N53")
        N24.DataBindings.Add("Text", DataSource, "N54")
    End Sub
End Class
