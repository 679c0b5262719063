''' <summary>
''' Builds a school-wide training plan report for one school year. The constructor loads that year's
''' weekly plan rows and draws a four-row header of years, months, start days and week numbers. It
''' then groups the supplied class view into one detail row per distinct ID_he and Nam_thu pair. For
''' each detail row, the XrSubreport1 BeforePrint handler hands that pair, the class table from
''' Get_dtLop, the full source rows and the shared column width _width to rptKeHoachSub.DrawContent,
''' so the subreport columns line up with the header weeks.
''' </summary>
Public Class rptKeHoach
    Private _dtKeHoachTuan As DataTable
    Private _namHoc As String
    Private _dtLopAll As DataTable
    Private _source As DataView
    ''' <summary>
    ''' Width of one week column, set in DrawHeader as (ghiChu1.WidthF - 20) divided by the week
    ''' count; for example 540 wide and 52 weeks gives 10.
    ''' </summary>
    Private _width As Decimal = 0
    Private _dtHe As DataTable
    ''' <summary>
    ''' Incremented on every subreport print, so it equals 0 only on the first one, and only that
    ''' call passes isLastRow as True.
    ''' </summary>
    Private countDraw As Int32 = -1
    Private _ID_kh As Integer = 0

    Sub New(ByVal namHoc As String, ByVal dv As DataView, ByVal ID_kh As Integer)
        InitializeComponent()
        Tieu_de.Text = "KẾ HOẠCH ĐÀO TẠO TOÀN TRƯỜNG NĂM HỌC " & namHoc
        ' Year and month are split out of Tu_ngay so DrawHeader can filter by Nam and Thang.
        ' Single quotes in namHoc are doubled, and the rows are ordered by start date so weeks
        ' come out in time order.
        Dim sql As String = "Select t.*,n.Nam_hoc,DATEPART(YEAR,t.Tu_ngay) AS Nam,DATEPART(MONTH,t.Tu_ngay) AS Thang " & _
            " FROM PLAN_KeHoachTuan t " & _
            " JOIN PLAN_KeHoachNam n ON t.ID_kh = n.ID_kh " & _
            " WHERE n.Nam_hoc = N'" & Replace(namHoc, "'", "''") & "'" & _
            " ORDER BY Tu_ngay"
        _dtKeHoachTuan = ESSConnect.Connect.SelectTable(sql, False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))
        _namHoc = namHoc
        _ID_kh = ID_kh
        DrawHeader()
        'New init sub class report for draw content 
        XrSubreport1.ReportSource = New rptKeHoachSub
        XrSubreport2.ReportSource = New rptKyHieu
        Dim dt As DataTable = dv.ToTable
        ' Nam_thu must exist before the sort and distinct below; Get_NamThu expects Nien_khoa to
        ' begin with a four-digit year.
        If Not dt.Columns.Contains("Nam_thu") Then dt.Columns.Add("Nam_thu", GetType(Integer))
        Dim dtDistinct As DataTable
        For Each dr As DataRow In dt.Rows
            dr("Nam_thu") = Get_NamThu(CStr(dr("Nien_khoa")))
        Next
        dv = dt.DefaultView
        dv.Sort = "ID_he,Nam_thu"
        _source = dv
        ' The distinct pairs become the DataSource, so the detail band repeats once per pair,
        ' while _source keeps every row for the subreport.
        dtDistinct = dv.ToTable(True, "ID_he", "Nam_thu")
        DataSource = dtDistinct
        Get_dtLop()
        _dtHe = ESSConnect.Connect.SelectTable("Select * FROM dmHe", False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))
    End Sub
    ''' <summary>
    ''' Returns an empty string when no dmHe row matches, because indexing the empty Select result
    ''' throws and is caught.
    ''' </summary>
    Public Function GetTenHeByID(ByVal ID_he As Integer) As String
        Try
            Return _dtHe.Select("ID_he='" & ID_he & "'")(0)("Ten_he").ToString
        Catch ex As Exception
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Cells are inserted at the hidden placeholder's current index, and the placeholder shifts
    ''' right after each insert, so repeated calls keep the cells in call order.
    ''' </summary>
    Private Sub Insert(ByVal XrTableRow As DevExpress.XtraReports.UI.XRTableRow, _
                       ByVal XrTableCell As DevExpress.XtraReports.UI.XRTableCell, _
                       ByVal Index As Integer, _
                       ByVal Width As Decimal)
        XrTableCell.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        XrTableRow.InsertCell(XrTableCell, Index)
        XrTableCell.WidthF = Width
    End Sub

    ''' <summary>
    ''' Only the final cell of a header row gets a right border, which closes the table's right
    ''' edge.
    ''' </summary>
    Private Sub Insert(ByVal XrTableRow As DevExpress.XtraReports.UI.XRTableRow, _
                      ByVal Text As String, _
                      ByVal Index As Integer, _
                      ByVal Width As Decimal, _
                      Optional ByVal BorderRight As Boolean = False)
        Dim newCell As New DevExpress.XtraReports.UI.XRTableCell
        newCell.Text = Text
        Insert(XrTableRow, newCell, Index, Width)
        If BorderRight Then
            newCell.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Right
        Else
            newCell.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top
        End If

    End Sub
    Private Sub DrawHeader()
        ' Every week shares the same width, so a year or month cell is _width times its number of
        ' weeks.
        _width = (ghiChu1.WidthF - 20) / _dtKeHoachTuan.Rows.Count
        ' The placeholders stay in their rows as insertion anchors but are not printed.
        ghiChu1.Visible = False
        ghiChu2.Visible = False
        ghiChu3.Visible = False
        ghiChu4.Visible = False
        ' The year string is split on '-', and lstName(1), the second year, marks where the
        ' closing right border belongs.
        Dim lstName() As String = _namHoc.Split("-"c)
        For Each nam As String In lstName
            'Insert Năm học
            If nam = lstName(1) Then
                Insert(row1, nam, ghiChu1.Index, _width * _dtKeHoachTuan.Select("Nam=" & nam).Length, True)
            Else
                Insert(row1, nam, ghiChu1.Index, _width * _dtKeHoachTuan.Select("Nam=" & nam).Length)
            End If
            'Insert Các tháng
            Dim newDV As New DataView
            ' This is the table's own DefaultView, so the sort and filter are reset on every pass
            ' for the current year.
            newDV = _dtKeHoachTuan.DefaultView
            newDV.Sort = "Nam,Thang"
            newDV.RowFilter = "Nam=" & nam
            Dim dtDistinctThang As DataTable = newDV.ToTable(True, "Thang")
            For Each dr As DataRow In dtDistinctThang.Rows
                Dim thang As Integer = dr("Thang")
                ' Only the last month of the second year gets the right border.
                If dtDistinctThang.Rows.IndexOf(dr) = dtDistinctThang.Rows.Count - 1 And nam = lstName(1) Then
                    Insert(row2, thang, ghiChu2.Index, _width * _dtKeHoachTuan.Select("Nam=" & nam & " AND Thang=" & thang).Length, True)
                Else
                    Insert(row2, thang, ghiChu2.Index, _width * _dtKeHoachTuan.Select("Nam=" & nam & " AND Thang=" & thang).Length)
                End If

                'Insert phần tử ở dòng 3,4
                Dim drTuan() As DataRow = _dtKeHoachTuan.Select("Nam=" & nam & " AND Thang=" & thang)
                ' Each week adds a start-day cell to row3 and a week-number cell to row4, both
                ' _width wide, so a month with 4 weeks sits above 4 cells.
                For i As Integer = 0 To drTuan.Length - 1
                    Dim dtr As DataRow = drTuan(i)
                    Dim Tu_ngay As Date = dtr("Tu_ngay")
                    Dim Tuan_thu As Integer = dtr("Tuan_thu")
                    Dim newCell As New DevExpress.XtraReports.UI.XRTableCell
                    newCell.Text = Tuan_thu.ToString
                    If i = drTuan.Length - 1 And _
                        dtDistinctThang.Rows.IndexOf(dr) = dtDistinctThang.Rows.Count - 1 And _
                        nam = lstName(1) Then
                        Insert(row3, Tu_ngay.Day.ToString, ghiChu3.Index, _width, True)
                        newCell.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Right Or DevExpress.XtraPrinting.BorderSide.Bottom
                        Insert(row4, newCell, ghiChu4.Index, _width)
                    Else
                        Insert(row3, Tu_ngay.Day.ToString, ghiChu3.Index, _width, False)
                        newCell.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom
                        Insert(row4, newCell, ghiChu4.Index, _width)
                    End If

                Next
            Next
        Next
    End Sub
    ''' <summary>
    ''' Loads classes with Ra_truong = 0, computes Nam_thu for each, and sets TT to False. This
    ''' happens only when _namHoc is not empty; otherwise those columns stay empty.
    ''' </summary>
    Private Sub Get_dtLop()
        Dim sql As String = " Select l.ID_lop,l.Ten_lop,l.Nien_khoa,n.Ten_nganh,n.Ma_kh,n.Ma_nganh,n.ID_nganh,l.ID_he " & _
            " FROM STU_lop l " & _
            " JOIN dmChuyenNganh cn ON l.ID_chuyen_nganh = cn.ID_chuyen_nganh " & _
            " JOIN dmNganh n ON n.ID_nganh = cn.ID_nganh " & _
            " WHERE l.Ra_truong = 0"
        Dim dt As DataTable = ESSConnect.Connect.SelectTable(sql, False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))
        If Not dt.Columns.Contains("Nam_thu") Then dt.Columns.Add("Nam_thu", GetType(Integer))
        If Not dt.Columns.Contains("TT") Then dt.Columns.Add("TT", GetType(Boolean))
        If _namHoc <> "" Then
            For Each dr As DataRow In dt.Rows
                Dim Nien_khoa As String = dr("Nien_khoa")
                dr("Nam_thu") = Get_NamThu(Nien_khoa)
                Dim ID_Nganh As Integer = dr("ID_nganh")
                Dim ID_he As Integer = dr("ID_he")
                dr("TT") = False

            Next

        End If

        _dtLopAll = dt
    End Sub
    ''' <summary>
    ''' Counts the study year from the first four characters of each string. Entry year X with plan
    ''' year X+2 gives 3, and an entry year later than the plan year gives 1.
    ''' </summary>
    Private Function Get_NamThu(ByVal Nien_khoa As String) As Integer
        Dim x As Integer = Nien_khoa.Substring(0, 4)  'Năm nhập học
        Dim y As Integer = _namHoc.Substring(0, 4)  'Năm xếp thời khóa biểu 
        If y >= x Then
            Return y - x + 1
        Else
            Return 1
        End If
    End Function


    Private Sub XrSubreport1_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles XrSubreport1.BeforePrint
        ' Any error is swallowed, so that detail row prints without subreport content.
        Try
            Dim ID_he As Integer = GetCurrentColumnValue("ID_he")
            Dim Nam_thu As Integer = GetCurrentColumnValue("Nam_thu")
            Dim rpt As rptKeHoachSub = XrSubreport1.ReportSource
            'Set tên hệ và năm thứ
            rpt.SetTieuDe(GetTenHeByID(ID_he).ToUpper & " " & Nam_thu.ToString)
            countDraw += 1
            Dim isLastRow As Boolean = False
            If countDraw = 0 Then isLastRow = True
            ' The subreport receives a fresh KeHoachTuan_BLL built from _ID_kh and a table made
            ' from _source on each call.
            rpt.DrawContent(ID_he, _
                            Nam_thu, _
                            New ESS.Bussines.KeHoachTuan_BLL(_ID_kh, 0, 0), _
                            _dtLopAll, _
                            CType(_source.ToTable, DataTable), _
                            _width, _
                            isLastRow)

        Catch ex As Exception
            'Loại bỏ lỗi

        End Try

    End Sub
End Class
