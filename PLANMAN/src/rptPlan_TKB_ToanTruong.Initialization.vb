' Builds a DevExpress report of a school-wide detailed timetable for one term, with a fixed set of
' up to 23 week columns. The constructor takes a DataView as the data source and sets the title.
' It loads the week list into the khTuan field, writes each week's number and date range into the
' header labels, and then calls binding(). binding() reads the same khTuan list to tie each week's
' cell to a data column keyed by that week's ID. The report-level and Detail BeforePrint handlers
' share the count field to print a running row number in STT.
Imports DevExpress.XtraReports.UI

Partial Public Class rptPlan_TKB_ToanTruong
    Inherits DevExpress.XtraReports.UI.XtraReport

#Region "Khởi tạo"
    ''' <summary>
    ''' The order of steps matters. InitializeComponent must run first so the labels exist.
    ''' DataSource must be set before binding() adds bindings that reference it. khTuan must be
    ''' loaded before binding() reads it. Hoc_ky and Nam_hoc feed only the title, while ID_kh,
    ''' Tu_tuan and Den_tuan only choose which weeks become columns.
    ''' </summary>
    Sub New(ByVal dv As DataView, ByVal ID_kh As Integer, ByVal Tu_tuan As Integer, ByVal Den_tuan As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String)
        InitializeComponent()
        Me.DataSource = dv
        ' Values are concatenated as given; for example, Hoc_ky 2 yields "...HỌC KỲ 2 NĂM HỌC "
        ' followed by the Nam_hoc text unchanged.
        Me.Tieu_de1.Text = "THỜI KHÓA BIỂU CHI TIẾT TOÀN TRƯỜNG HỌC KỲ " & Hoc_ky & " NĂM HỌC " & Nam_hoc
        ' List position decides the column: entry i of KeHoachTuan goes to labels T(i+1),
        ' Ngay(i+1) and cell TKB(i+1). The order in which the business object returns the weeks is
        ' therefore the left-to-right column order.
        khTuan = New ESS.Bussines.KeHoachTuan_BLL(ID_kh, Tu_tuan, Den_tuan)
        ' With no weeks, no header label is touched and binding() attaches only the four fixed
        ' per-row fields.
        If khTuan.Count > 0 Then
            ' The header shows "Tuần " plus the week number; for example, Tuan_thu 5 gives "Tuần
            ' 5".
            Me.T1.Text = "Tuần " & khTuan.KeHoachTuan(0).Tuan_thu
            ' The date cell is start day/month, a line break, then end day/month, without zero
            ' padding or year. A week from the 2nd to the 8th of month 9 renders as "2/9 " on one
            ' line and " 8/9" on the next.
            Me.Ngay1.Text = khTuan.KeHoachTuan(0).Tu_ngay.Day.ToString() + "/" & khTuan.KeHoachTuan(0).Tu_ngay.Month.ToString() + " " & vbNewLine & " " + khTuan.KeHoachTuan(0).Den_ngay.Day.ToString() + "/" & khTuan.KeHoachTuan(0).Den_ngay.Month.ToString()
            If khTuan.Count > 1 Then Me.T2.Text = "Tuần " & khTuan.KeHoachTuan(1).Tuan_thu
            If khTuan.Count > 1 Then Me.Ngay2.Text = khTuan.KeHoachTuan(1).Tu_ngay.Day & "/" & khTuan.KeHoachTuan(1).Tu_ngay.Month & " " & vbNewLine & " " & khTuan.KeHoachTuan(1).Den_ngay.Day & "/" & khTuan.KeHoachTuan(1).Den_ngay.Month
            If khTuan.Count > 2 Then Me.T3.Text = "Tuần " & khTuan.KeHoachTuan(2).Tuan_thu
            If khTuan.Count > 2 Then Me.Ngay3.Text = khTuan.KeHoachTuan(2).Tu_ngay.Day.ToString() + "/" & khTuan.KeHoachTuan(2).Tu_ngay.Month.ToString() + " " & vbNewLine & " " & khTuan.KeHoachTuan(2).Den_ngay.Day & "/" & khTuan.KeHoachTuan(2).Den_ngay.Month
            If khTuan.Count > 3 Then Me.T4.Text = "Tuần " & khTuan.KeHoachTuan(3).Tuan_thu
            If khTuan.Count > 3 Then Me.Ngay4.Text = khTuan.KeHoachTuan(3).Tu_ngay.Day.ToString() + "/" & khTuan.KeHoachTuan(3).Tu_ngay.Month.ToString() + " " & vbNewLine & " " + khTuan.KeHoachTuan(3).Den_ngay.Day.ToString() + "/" & khTuan.KeHoachTuan(3).Den_ngay.Month.ToString()
            If khTuan.Count > 4 Then Me.T5.Text = "Tuần " & khTuan.KeHoachTuan(4).Tuan_thu
            If khTuan.Count > 4 Then Me.Ngay5.Text = khTuan.KeHoachTuan(4).Tu_ngay.Day & "/" & khTuan.KeHoachTuan(4).Tu_ngay.Month & " " & vbNewLine & " " & khTuan.KeHoachTuan(4).Den_ngay.Day & "/" & khTuan.KeHoachTuan(4).Den_ngay.Month
            If khTuan.Count > 5 Then Me.T6.Text = "Tuần " & khTuan.KeHoachTuan(5).Tuan_thu
            If khTuan.Count > 5 Then Me.Ngay6.Text = khTuan.KeHoachTuan(5).Tu_ngay.Day & "/" & khTuan.KeHoachTuan(5).Tu_ngay.Month & " " & vbNewLine & " " & khTuan.KeHoachTuan(5).Den_ngay.Day & "/" & khTuan.KeHoachTuan(5).Den_ngay.Month
            If khTuan.Count > 6 Then Me.T7.Text = "Tuần " & khTuan.KeHoachTuan(6).Tuan_thu
            If khTuan.Count > 6 Then Me.Ngay7.Text = khTuan.KeHoachTuan(6).Tu_ngay.Day & "/" & khTuan.KeHoachTuan(6).Tu_ngay.Month & " " & vbNewLine & " " & khTuan.KeHoachTuan(6).Den_ngay.Day & "/" & khTuan.KeHoachTuan(6).Den_ngay.Month
            If khTuan.Count > 7 Then Me.T8.Text = "Tuần " & khTuan.KeHoachTuan(7).Tuan_thu
            If khTuan.Count > 7 Then Me.Ngay8.Text = khTuan.KeHoachTuan(7).Tu_ngay.Day & "/" & khTuan.KeHoachTuan(7).Tu_ngay.Month & " " & vbNewLine & " " & khTuan.KeHoachTuan(7).Den_ngay.Day & "/" & khTuan.KeHoachTuan(7).Den_ngay.Month
            If khTuan.Count > 8 Then Me.T9.Text = "Tuần " & khTuan.KeHoachTuan(8).Tuan_thu
            If khTuan.Count > 8 Then Me.Ngay9.Text = khTuan.KeHoachTuan(8).Tu_ngay.Day & "/" & khTuan.KeHoachTuan(8).Tu_ngay.Month & " " & vbNewLine & " " & khTuan.KeHoachTuan(8).Den_ngay.Day & "/" & khTuan.KeHoachTuan(8).Den_ngay.Month
            If khTuan.Count > 9 Then Me.T10.Text = "Tuần " & khTuan.KeHoachTuan(9).Tuan_thu
            If khTuan.Count > 9 Then Me.Ngay10.Text = khTuan.KeHoachTuan(9).Tu_ngay.Day & "/" & khTuan.KeHoachTuan(9).Tu_ngay.Month & " " & vbNewLine & " " & khTuan.KeHoachTuan(9).Den_ngay.Day & "/" & khTuan.KeHoachTuan(9).Den_ngay.Month
            If khTuan.Count > 10 Then Me.T11.Text = "Tuần " & khTuan.KeHoachTuan(10).Tuan_thu
            If khTuan.Count > 10 Then Me.Ngay11.Text = khTuan.KeHoachTuan(10).Tu_ngay.Day & "/" & khTuan.KeHoachTuan(10).Tu_ngay.Month & " " & vbNewLine & " " & khTuan.KeHoachTuan(10).Den_ngay.Day & "/" & khTuan.KeHoachTuan(10).Den_ngay.Month
            If khTuan.Count > 11 Then Me.T12.Text = "Tuần " & khTuan.KeHoachTuan(11).Tuan_thu
            If khTuan.Count > 11 Then Me.Ngay12.Text = khTuan.KeHoachTuan(11).Tu_ngay.Day & "/" & khTuan.KeHoachTuan(11).Tu_ngay.Month & " " & vbNewLine & " " & khTuan.KeHoachTuan(11).Den_ngay.Day & "/" & khTuan.KeHoachTuan(11).Den_ngay.Month
            If khTuan.Count > 12 Then Me.T13.Text = "Tuần " & khTuan.KeHoachTuan(12).Tuan_thu
            If khTuan.Count > 12 Then Me.Ngay13.Text = khTuan.KeHoachTuan(12).Tu_ngay.Day & "/" & khTuan.KeHoachTuan(12).Tu_ngay.Month & " " & vbNewLine & " " & khTuan.KeHoachTuan(12).Den_ngay.Day & "/" & khTuan.KeHoachTuan(12).Den_ngay.Month
            If khTuan.Count > 13 Then Me.T14.Text = "Tuần " & khTuan.KeHoachTuan(13).Tuan_thu
            If khTuan.Count > 13 Then Me.Ngay14.Text = khTuan.KeHoachTuan(13).Tu_ngay.Day & "/" & khTuan.KeHoachTuan(13).Tu_ngay.Month & " " & vbNewLine & " " & khTuan.KeHoachTuan(13).Den_ngay.Day & "/" & khTuan.KeHoachTuan(13).Den_ngay.Month
            If khTuan.Count > 14 Then Me.T15.Text = "Tuần " & khTuan.KeHoachTuan(14).Tuan_thu
            If khTuan.Count > 14 Then Me.Ngay15.Text = khTuan.KeHoachTuan(14).Tu_ngay.Day & "/" & khTuan.KeHoachTuan(14).Tu_ngay.Month & " " & vbNewLine & " " & khTuan.KeHoachTuan(14).Den_ngay.Day & "/" & khTuan.KeHoachTuan(14).Den_ngay.Month
            If khTuan.Count > 15 Then Me.T16.Text = "Tuần " & khTuan.KeHoachTuan(15).Tuan_thu
            If khTuan.Count > 15 Then Me.Ngay16.Text = khTuan.KeHoachTuan(15).Tu_ngay.Day & "/" & khTuan.KeHoachTuan(15).Tu_ngay.Month & " " & vbNewLine & " " & khTuan.KeHoachTuan(15).Den_ngay.Day & "/" & khTuan.KeHoachTuan(15).Den_ngay.Month
            If khTuan.Count > 16 Then Me.T17.Text = "Tuần " & khTuan.KeHoachTuan(16).Tuan_thu
            If khTuan.Count > 16 Then Me.Ngay17.Text = khTuan.KeHoachTuan(16).Tu_ngay.Day & "/" & khTuan.KeHoachTuan(16).Tu_ngay.Month & " " & vbNewLine & " " & khTuan.KeHoachTuan(16).Den_ngay.Day & "/" & khTuan.KeHoachTuan(16).Den_ngay.Month
            If khTuan.Count > 17 Then Me.T18.Text = "Tuần " & khTuan.KeHoachTuan(17).Tuan_thu
            If khTuan.Count > 17 Then Me.Ngay18.Text = khTuan.KeHoachTuan(17).Tu_ngay.Day & "/" & khTuan.KeHoachTuan(17).Tu_ngay.Month & " " & vbNewLine & " " & khTuan.KeHoachTuan(17).Den_ngay.Day & "/" & khTuan.KeHoachTuan(17).Den_ngay.Month
            If khTuan.Count > 18 Then Me.T19.Text = "Tuần " & khTuan.KeHoachTuan(18).Tuan_thu
            If khTuan.Count > 18 Then Me.Ngay19.Text = khTuan.KeHoachTuan(18).Tu_ngay.Day & "/" & khTuan.KeHoachTuan(18).Tu_ngay.Month & " " & vbNewLine & " " & khTuan.KeHoachTuan(18).Den_ngay.Day & "/" & khTuan.KeHoachTuan(18).Den_ngay.Month
            If khTuan.Count > 19 Then Me.T20.Text = "Tuần " & khTuan.KeHoachTuan(19).Tuan_thu
            If khTuan.Count > 19 Then Me.Ngay20.Text = khTuan.KeHoachTuan(19).Tu_ngay.Day & "/" & khTuan.KeHoachTuan(19).Tu_ngay.Month & " " & vbNewLine & " " & khTuan.KeHoachTuan(19).Den_ngay.Day & "/" & khTuan.KeHoachTuan(19).Den_ngay.Month
            ' Columns 2 to 23 are filled only when that many weeks exist. Otherwise their T and
            ' Ngay labels keep whatever text they have on the designed layout.
            If khTuan.Count > 20 Then
                ' From here on each week sets its two labels inside one block, but the index
                ' mapping is the same as in the single-line checks above.
                Me.T21.Text = "Tuần " & khTuan.KeHoachTuan(20).Tuan_thu
                Me.Ngay21.Text = khTuan.KeHoachTuan(20).Tu_ngay.Day.ToString() + "/" & khTuan.KeHoachTuan(20).Tu_ngay.Month.ToString() + " " & vbNewLine & " " & khTuan.KeHoachTuan(20).Den_ngay.Day.ToString() + "/" & khTuan.KeHoachTuan(20).Den_ngay.Month.ToString()
            End If
            If khTuan.Count > 21 Then
                Me.T22.Text = "Tuần " & khTuan.KeHoachTuan(21).Tuan_thu
                Me.Ngay22.Text = khTuan.KeHoachTuan(21).Tu_ngay.Day.ToString() + "/" & khTuan.KeHoachTuan(21).Tu_ngay.Month.ToString() + " " & vbNewLine & " " & khTuan.KeHoachTuan(21).Den_ngay.Day.ToString() + "/" & khTuan.KeHoachTuan(21).Den_ngay.Month.ToString()
            End If
            ' Index 22 is the last slot handled. If khTuan holds more than 23 weeks, the extra
            ' ones get no header and no bound cell.
            If khTuan.Count > 22 Then
                Me.T23.Text = "Tuần " & khTuan.KeHoachTuan(22).Tuan_thu
                Me.Ngay23.Text = khTuan.KeHoachTuan(22).Tu_ngay.Day.ToString() + "/" & khTuan.KeHoachTuan(22).Tu_ngay.Month.ToString() + " " & vbNewLine & " " & khTuan.KeHoachTuan(22).Den_ngay.Day.ToString() + "/" & khTuan.KeHoachTuan(22).Den_ngay.Month.ToString()
            End If
        End If
        ' binding() runs last so that both DataSource and khTuan are already set.
        binding()
    End Sub
    ''' <summary>
    ''' Attaches per-row data bindings. The four fixed fields appear on every row, and one column is
    ''' added per loaded week, using the same Count guards as the header so headers and cells stay
    ''' aligned.
    ''' </summary>
    Sub binding()
        Me.Ly_thuyet.DataBindings.Add("Text", DataSource, "Ly_thuyet")
        Me.Thuc_hanh.DataBindings.Add("Text", DataSource, "Thuc_hanh")
        ' The label named Ho_ten shows the data column Ten_giang_vien. The binding maps the field
        ' by column name, not by label name.
        Me.Ho_ten.DataBindings.Add("Text", DataSource, "Ten_giang_vien")
        Me.Ten_mon.DataBindings.Add("Text", DataSource, "Ten_mon")
        ' Each week cell reads a column named "T." followed by the week's ID_kh_tuan, not its week
        ' number. For example, ID_kh_tuan 57 binds to "T.57". The DataView therefore needs one
        ' such column for every week in khTuan.
        If khTuan.Count > 0 Then Me.TKB1.DataBindings.Add("Text", DataSource, "T." + khTuan.KeHoachTuan(0).ID_kh_tuan.ToString())
        If khTuan.Count > 1 Then Me.TKB2.DataBindings.Add("Text", DataSource, "T." + khTuan.KeHoachTuan(1).ID_kh_tuan.ToString())
        If khTuan.Count > 2 Then Me.TKB3.DataBindings.Add("Text", DataSource, "T." + khTuan.KeHoachTuan(2).ID_kh_tuan.ToString())
        If khTuan.Count > 3 Then Me.TKB4.DataBindings.Add("Text", DataSource, "T." + khTuan.KeHoachTuan(3).ID_kh_tuan.ToString())
        If khTuan.Count > 4 Then Me.TKB5.DataBindings.Add("Text", DataSource, "T." + khTuan.KeHoachTuan(4).ID_kh_tuan.ToString())
        If khTuan.Count > 5 Then Me.TKB6.DataBindings.Add("Text", DataSource, "T." + khTuan.KeHoachTuan(5).ID_kh_tuan.ToString())
        If khTuan.Count > 6 Then Me.TKB7.DataBindings.Add("Text", DataSource, "T." + khTuan.KeHoachTuan(6).ID_kh_tuan.ToString())
        If khTuan.Count > 7 Then Me.TKB8.DataBindings.Add("Text", DataSource, "T." + khTuan.KeHoachTuan(7).ID_kh_tuan.ToString())
        If khTuan.Count > 8 Then Me.TKB9.DataBindings.Add("Text", DataSource, "T." + khTuan.KeHoachTuan(8).ID_kh_tuan.ToString())
        If khTuan.Count > 9 Then Me.TKB10.DataBindings.Add("Text", DataSource, "T." + khTuan.KeHoachTuan(9).ID_kh_tuan.ToString())
        If khTuan.Count > 10 Then Me.TKB11.DataBindings.Add("Text", DataSource, "T." + khTuan.KeHoachTuan(10).ID_kh_tuan.ToString())
        If khTuan.Count > 11 Then Me.TKB12.DataBindings.Add("Text", DataSource, "T." + khTuan.KeHoachTuan(11).ID_kh_tuan.ToString())
        If khTuan.Count > 12 Then Me.TKB13.DataBindings.Add("Text", DataSource, "T." + khTuan.KeHoachTuan(12).ID_kh_tuan.ToString())
        If khTuan.Count > 13 Then Me.TKB14.DataBindings.Add("Text", DataSource, "T." + khTuan.KeHoachTuan(13).ID_kh_tuan.ToString())
        If khTuan.Count > 14 Then Me.TKB15.DataBindings.Add("Text", DataSource, "T." + khTuan.KeHoachTuan(14).ID_kh_tuan.ToString())
        If khTuan.Count > 15 Then Me.TKB16.DataBindings.Add("Text", DataSource, "T." + khTuan.KeHoachTuan(15).ID_kh_tuan.ToString())
        If khTuan.Count > 16 Then Me.TKB17.DataBindings.Add("Text", DataSource, "T." + khTuan.KeHoachTuan(16).ID_kh_tuan.ToString())
        If khTuan.Count > 17 Then Me.TKB18.DataBindings.Add("Text", DataSource, "T." + khTuan.KeHoachTuan(17).ID_kh_tuan.ToString())
        If khTuan.Count > 18 Then Me.TKB19.DataBindings.Add("Text", DataSource, "T." + khTuan.KeHoachTuan(18).ID_kh_tuan.ToString())
        If khTuan.Count > 19 Then Me.TKB20.DataBindings.Add("Text", DataSource, "T." + khTuan.KeHoachTuan(19).ID_kh_tuan.ToString())
        ' These three blocks follow the same pattern as the single-line bindings above, for the
        ' last three week slots.
        If khTuan.Count > 20 Then
            Me.TKB21.DataBindings.Add("Text", DataSource, "T." + khTuan.KeHoachTuan(20).ID_kh_tuan.ToString())
        End If
        If khTuan.Count > 21 Then
            Me.TKB22.DataBindings.Add("Text", DataSource, "T." + khTuan.KeHoachTuan(21).ID_kh_tuan.ToString())
        End If
        ' As in the header code, only the first 23 weeks get a bound cell.
        If khTuan.Count > 22 Then
            Me.TKB23.DataBindings.Add("Text", DataSource, "T." + khTuan.KeHoachTuan(22).ID_kh_tuan.ToString())
        End If
    End Sub
#End Region
    ''' <summary>
    ''' The row counter belongs to the report instance and starts at 0, so the first detail row
    ''' prints 1. It is reset each time the document is built.
    ''' </summary>
    Dim count As Integer = 0
    Private Sub rptPlan_TKB_ToanTruong_BeforePrint(sender As Object, e As Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
        ' The report's BeforePrint fires before any Detail band is printed, so zeroing here
        ' happens before the first row increments the counter.
        count = 0
    End Sub
    Private Sub Detail_BeforePrint(sender As Object, e As Drawing.Printing.PrintEventArgs) Handles Detail.BeforePrint
        ' The handler runs once per printed detail row, so numbers follow the order in which the
        ' report walks the DataView, including any sort or filter applied to it.
        count += 1
        ' The Integer is assigned to Text directly and turned into its plain decimal string, for
        ' example "1", "2", "3".
        Me.STT.Text = count
    End Sub
End Class
