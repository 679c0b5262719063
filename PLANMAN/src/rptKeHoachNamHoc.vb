''' <summary>
''' A DevExpress report that takes a DataSet and adds one column per week row from its "KeHoachTuan"
''' table when it first prints. The constructor sets the data source and an rptKyHieu subreport,
''' then calls Binding, which binds header labels to DataSet fields and fills signer labels from
''' global values. On the first BeforePrint, Drawing sorts the week rows by Tu_ngay. For each week
''' it inserts a detail cell plus week-number, start-day and end-day header cells, and it adds one
''' month cell spanning that month's weeks. The daVeCotTuan flag keeps the columns from being
''' inserted twice on one instance.
''' </summary>
Public Class rptKeHoachNamHoc
    Private daVeCotTuan As Boolean = False

    Sub New(ByVal ds As DataSet)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.DataSource = ds
        Me.XrSubreport1.ReportSource = New rptKyHieu()
        ' Runs after DataSource is set, because each binding refers to Me.DataSource.
        Binding()
    End Sub

    Private Sub Drawing(ByVal dtKeHoachTuan As DataTable)
        Dim dv As DataView = dtKeHoachTuan.DefaultView
        ' ToTable on the sorted view gives a copy in Tu_ngay order, so week numbers and month
        ' groups follow start date.
        dv.Sort = "Tu_ngay"
        dtKeHoachTuan = dv.ToTable
        Dim iSoCotTuan As Decimal
        ' Each week gets an equal share of Ke_hoach's width less 50; e.g. width 650 with 12 weeks
        ' gives 50 per week, while 0 or 1 rows keep the full 600.
        iSoCotTuan = Me.Ke_hoach.WidthF - 50
        If dtKeHoachTuan.Rows.Count > 1 Then
            iSoCotTuan = iSoCotTuan / dtKeHoachTuan.Rows.Count
        End If
        Dim item As Integer = 0
        Dim SoCot As Integer = 0
        Dim TongDienTich As Decimal = 0
        For i As Integer = 0 To dtKeHoachTuan.Rows.Count - 1
            Dim iNgayBatDau As Date = CType(dtKeHoachTuan.Rows(i)("Tu_ngay"), Date)
            Dim iNgayKetThuc As Date = CType(dtKeHoachTuan.Rows(i)("Den_ngay"), Date)
            Dim iThangTrongTuan As Integer = iNgayBatDau.Month
            Dim iNamTrongTuan As Integer = iNgayBatDau.Year
            Dim celtungay As New DevExpress.XtraReports.UI.XRTableCell
            Dim celdenngay As New DevExpress.XtraReports.UI.XRTableCell
            Dim celtuan As New DevExpress.XtraReports.UI.XRTableCell
            Dim celAddKeHoachTuan As New DevExpress.XtraReports.UI.XRTableCell
            'Ke_hoach
            rowDetail.InsertCell(celAddKeHoachTuan, Ke_hoach.Index)
            celAddKeHoachTuan.WidthF = iSoCotTuan
            ' The data member is "T." plus the row's ID_kh_tuan, so the DataSet must expose that
            ' path for each week.
            celAddKeHoachTuan.DataBindings.Add("Text", Me.DataSource, "T." & dtKeHoachTuan.Rows(i)("ID_kh_tuan"))
            celAddKeHoachTuan.Borders = DevExpress.XtraPrinting.BorderSide.Bottom Or DevExpress.XtraPrinting.BorderSide.Left
            celtungay.Text = iNgayBatDau.Day.ToString
            celdenngay.Text = iNgayKetThuc.Day.ToString
            celtuan.Text = (i + 1).ToString
            'Tuần
            row2.InsertCell(celtuan, Me.rTuan.Index)
            'Từ ngày
            row3.InsertCell(celtungay, Me.rTuNgay.Index)
            'Đến ngày
            row4.InsertCell(celdenngay, Me.rDenNgay.Index)
            'cell độ rộng cột
            celtungay.WidthF = iSoCotTuan
            celdenngay.WidthF = iSoCotTuan
            celtuan.WidthF = iSoCotTuan
            'Border cell thời gian
            celtungay.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top
            celdenngay.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom
            celtuan.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top
            ' item starts at 0, which matches no month, so the first week always opens a month
            ' cell; after that a new cell appears only when the month changes.
            If item <> iThangTrongTuan Then
                item = iThangTrongTuan
                Dim celThangTrongTuan As New DevExpress.XtraReports.UI.XRTableCell
                celThangTrongTuan.Text = iThangTrongTuan.ToString & "/" & iNamTrongTuan.ToString
                row1.InsertCell(celThangTrongTuan, Me.rThang.Index)
                ' Width is the per-week width times the weeks starting in that month and year;
                ' e.g. 4 weeks at 50 gives 200.
                celThangTrongTuan.WidthF = iSoCotTuan * GetSoTuanTrongThang(dtKeHoachTuan, iThangTrongTuan, iNamTrongTuan)
                celThangTrongTuan.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top
            End If
        Next
    End Sub

    Private Function GetSoTuanTrongThang(ByVal dtKeHoachTuan As DataTable, ByVal Thang As Integer, ByVal Nam As Integer) As Integer
        Dim SoTuanTrongThang As Integer = 0
        For j As Integer = 0 To dtKeHoachTuan.Rows.Count - 1
            ' Weeks are counted by start date only, so a week crossing a month boundary counts
            ' toward the month it starts in.
            If CType(dtKeHoachTuan.Rows(j)("Tu_ngay"), Date).Month = Thang And CType(dtKeHoachTuan.Rows(j)("Tu_ngay"), Date).Year = Nam Then
                SoTuanTrongThang += 1
            End If
        Next
        Return SoTuanTrongThang
    End Function

    Sub Binding()
        Me.Ten_lop.DataBindings.Add("Text", Me.DataSource, "Ten_lop")
        Me.Ten_he.DataBindings.Add("Text", Me.DataSource, "Ten_he")
        Me.Khoa_hoc.DataBindings.Add("Text", Me.DataSource, "Khoa_hoc")
        Me.Tieu_de_ten_truong.Text = gTieu_de_ten_truong
        Me.Nam_hoc.DataBindings.Add("Text", Me.DataSource, "Tieu_de_bao_cao.Nam_hoc")
        Me.Tieu_de_chuc_danh_1.Text = gTieu_de_chuc_danh1
        Me.Tieu_de_chuc_danh_2.Text = gTieu_de_chuc_danh2
        Me.Tieu_de_chuc_danh_3.Text = gTieu_de_chuc_danh3
        Me.Tieu_de_chuc_danh_4.Text = gTieu_de_chuc_danh4
        Me.Tieu_de_nguoi_ky_1.Text = gTieu_de_nguoi_ky1
        Me.Tieu_de_nguoi_ky_2.Text = gTieu_de_nguoi_ky2
        Me.Tieu_de_nguoi_ky_3.Text = gTieu_de_nguoi_ky3
        Me.Tieu_de_nguoi_ky_4.Text = gTieu_de_nguoi_ky4
    End Sub

    Private Sub rptKeHoachNam_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
        ' Assumes DataSource is a DataSet; DirectCast throws for any other type.
        Dim MySet As DataSet = DirectCast(Me.DataSource, DataSet)
        Dim dtKeHoachTuan As DataTable = MySet.Tables("KeHoachTuan")
        If daVeCotTuan Then Exit Sub
        daVeCotTuan = True
        Drawing(dtKeHoachTuan)
    End Sub
End Class
