' Prints a DevExpress report that lists practice classes by site, with one column for each month.
' The constructor sets the data table as DataSource first, because Binding and DrawValue bind
' against it; it then binds the fixed fields and widens the layout from dtThang, one month per
' row. DrawHead and DrawValue split the designed month cell's width evenly, fill that cell from
' the last dtThang row and insert cells for the earlier rows before it.
Imports System.Data.SqlClient
Imports DataTable = System.Data.DataTable
Imports DevExpress.XtraReports.UI

Public Class rptIXLAVIO_DangKySinhVienTTBV
    Public Sub New(ByVal dt As DataTable, ByVal dtThang As DataTable)
        InitializeComponent()
        Me.DataSource = dt
        Binding()
        DrawHead(dtThang)
        DrawValue(dtThang, ThangDetail)
    End Sub

    ''' <summary>
    ''' Each control shows the data column named as the third argument; several control names differ
    ''' from their columns, such as Noi_ky showing Ngay_thang_nam.
    ''' </summary>
    Private Sub Binding()
        Tieu_de_ten_bo.DataBindings.Add("Text", DataSource, "Tieu_de_ten_bo")
        Tieu_de_ten_truong.DataBindings.Add("Text", DataSource, "Tieu_de_ten_truong")
        Noi_ky.DataBindings.Add("Text", DataSource, "Ngay_thang_nam")
        Tieu_de_nguoi_ky1.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky1")
        Tieu_de_nguoi_ky2.DataBindings.Add("Text", DataSource, "Tieu_de_nguoi_ky2")
        Tieu_de1.DataBindings.Add("Text", DataSource, "Tieu_de1")
        Tieu_de2.DataBindings.Add("Text", DataSource, "Tieu_de2")

        BenhVien.DataBindings.Add("Text", DataSource, "Ten_co_so")
        TenLop.DataBindings.Add("Text", DataSource, "Ten_lop_hp")
        SoLuongSv.DataBindings.Add("Text", DataSource, "Si_so")
        ThoiGianTT.DataBindings.Add("Text", DataSource, "Thoi_gian")
        NoiThucTap.DataBindings.Add("Text", DataSource, "So_phongs")
        GhiChu.DataBindings.Add("Text", DataSource, "Ten_cas")
    End Sub

    Private Sub DrawHead(ByVal dt As DataTable)
        Dim Head_Real_Value As Decimal = Tieu_de_thang.WidthF
        If dt.Rows.Count > 0 Then
            Tieu_de_thang.Text = "Tháng " & dt.Rows(dt.Rows.Count - 1)("Thang")
            Tieu_de_so_luong.Text = "Số lượng"
            ' With a 300-wide template cell and three months, each new cell gets 100.
            Head_Real_Value /= dt.Rows.Count
        End If
        If dt.Rows.Count > 1 Then
            For i As Integer = 0 To dt.Rows.Count - 2
                Dim newHeader As New XRTableCell
                newHeader.Text = "Tháng " & dt.Rows(i)("Thang")
                Dim newHeader_SoLuong As New XRTableCell
                newHeader_SoLuong.Text = "Số lượng"
                ' Inserting at the template's current index pushes it right each time, so months
                ' appear in row order, with the last row's month rightmost.
                RowHeader.InsertCell(newHeader, Tieu_de_thang.Index)
                RowHeaderSoLuong.InsertCell(newHeader_SoLuong, Tieu_de_so_luong.Index)
                newHeader.WidthF = Head_Real_Value
                newHeader_SoLuong.WidthF = Head_Real_Value
            Next
        End If
    End Sub

    Private Sub DrawValue(ByVal dt As DataTable, ByVal Ten_Cot As XRTableCell)
        Dim Value_Real As Decimal = Ten_Cot.WidthF
        If dt.Rows.Count > 0 Then
            ' The name doubles as the data member, so the report data needs a column named
            ' T.<Thang>.<Nam> for every dtThang row.
            Ten_Cot.Name = "T." & dt.Rows(dt.Rows.Count - 1)("Thang") & "." & dt.Rows(dt.Rows.Count - 1)("Nam")
            Ten_Cot.DataBindings.Add("Text", DataSource, Ten_Cot.Name)
            Value_Real /= dt.Rows.Count
        End If
        If dt.Rows.Count > 1 Then
            For i As Integer = 0 To dt.Rows.Count - 2
                Dim newHeader As New XRTableCell
                newHeader.Name = "T." & dt.Rows(i)("Thang") & "." & dt.Rows(i)("Nam")
                Me.RowDetail.InsertCell(newHeader, Ten_Cot.Index)
                newHeader.DataBindings.Add("Text", DataSource, newHeader.Name)
                newHeader.WidthF = Value_Real
            Next
        End If
    End Sub

End Class
