' A DevExpress report draws a schedule grid whose rows bind to the day ("Thu") and session
' ("Buoi") fields. It adds one column per row of the week table to both the header and detail
' tables, placed before the notes column. The constructor fills the titles and signature captions
' and stores both tables, then builds the columns once. While printing, the day cell blanks
' repeated values and hides its bottom border, so that rows sharing a day look merged.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting

Public Class rptLichThiTongQuat
#Region "Variable"
    Dim dtKeHoachTuan As DataTable
    ''' <summary>
    ''' Zero-based index of the detail row being printed. It starts at -1 so that the first
    ''' increment in Thu_BeforePrint gives 0.
    ''' </summary>
    Dim count As Integer = -1
    Dim source As DataTable
#End Region

#Region "Custom Method"
    Public Sub New(ByVal source As DataTable, ByVal dtKeHoachTuan As DataTable, ByVal Tieu_de_1 As String, Optional ByVal Tieu_de_2 As String = "")
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.DataSource = source
        Me.Tieu_de_1.Text = Tieu_de_1
        Me.Tieu_de_2.Text = Tieu_de_2
        Me.Tieu_de_chuc_danh_4.Text = gTieu_de_chuc_danh4
        Me.Tieu_de_nguoi_ky_4.Text = gTieu_de_nguoi_ky4
        Me.dtKeHoachTuan = dtKeHoachTuan
        Me.source = source
        DrawContent()
    End Sub

    Private Sub DrawContent()
        Me.Thu.DataBindings.Add("Text", Me.DataSource, "Thu")
        Me.Buoi.DataBindings.Add("Text", Me.DataSource, "Buoi")

        ' With no weeks there are no week columns to add.
        If dtKeHoachTuan.Rows.Count = 0 Then
            Exit Sub
        End If

        ' The notes column width minus 50 is split evenly, e.g. 250 wide with 4 weeks gives 50 per
        ' week column.
        Dim width As Decimal = (XrTableCellGhiChu.WidthF - 50) / dtKeHoachTuan.Rows.Count

        For tuan_thu As Integer = 0 To dtKeHoachTuan.Rows.Count - 1
            'Draw header
            Dim cell As XRTableCell = Me.XrTableHeader.InsertColumnToLeft(XrTableCellGhiChu)(0)
            cell.WidthF = width
            cell.Text = "T " & vbCrLf & dtKeHoachTuan.Rows(tuan_thu)("Tuan_thu")
            cell.Multiline = True
            cell.Borders = BorderSide.Left Or BorderSide.Top Or BorderSide.Bottom
            cell.TextAlignment = TextAlignment.MiddleCenter

            'Draw Detail
            Dim cellDetail As XRTableCell = Me.XrTableDetail.InsertColumnToLeft(XrTableCellGhiChuDetail)(0)
            cellDetail.WidthF = width
            ' The source must have a column named "T." plus this week's ID_kh_tuan for the binding
            ' to show data.
            cellDetail.DataBindings.Add("Text", Me.DataSource, "T." & dtKeHoachTuan.Rows(tuan_thu)("ID_kh_tuan"))
            cellDetail.Borders = BorderSide.Left Or BorderSide.Bottom
            cellDetail.TextAlignment = TextAlignment.MiddleCenter
        Next
    End Sub

#End Region

    Private Sub Thu_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles Thu.BeforePrint
        Try
            count += 1
            Dim Current_Value As String = Me.GetCurrentColumnValue("Thu")
            ' The first row has no previous value, so its day text is always kept.
            If count > 0 AndAlso Current_Value = CStr(Me.GetPreviousColumnValue("Thu")) Then
                Me.Thu.Text = ""
            End If
            ' The last row always closes with a bottom border. Other rows draw one only where the
            ' next row's day differs.
            If count = source.Rows.Count - 1 Then
                Me.Thu.Borders = BorderSide.Left Or BorderSide.Bottom
            Else
                Dim Next_Value As String = Me.GetNextColumnValue("Thu")
                If Current_Value = Next_Value Then
                    Me.Thu.Borders = BorderSide.Left
                Else
                    Me.Thu.Borders = BorderSide.Left Or BorderSide.Bottom
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
