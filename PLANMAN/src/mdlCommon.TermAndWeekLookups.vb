' Fills DevExpress LookUpEdit controls used to pick terms, school years, registration periods,
' knowledge blocks, week numbers and small counters. Each Fill method builds or queries a
' DataTable and binds it as the editor's data source. It then sets which column is stored as the
' value and which is shown as text, and rebuilds the popup columns from a LookUpColumn_Info list.
' Some editors chain: the Ky_dang_ky value chosen from FillLuKyDangKy is what FillLuKyDangKyDuKien
' filters on, and the Nam value from FillLuNam suits the numeric branch of FillLuTuanThu. Only
' FillLuHocKy and FillLuNamHoc preselect a value, taken from today's date or from the module's
' global gHocKy and gNamHoc.
Imports DevExpress.Data.Linq.Helpers
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports ESSConnect

Partial Module mdlCommon
#Region "Declare variable"

#End Region


    ''' <summary>
    ''' Offers three fixed term rows. The integer ID is what EditValue holds, so callers read 1, 2
    ''' or 3 rather than the padded "01"-style text that is shown.
    ''' </summary>
    Public Sub FillLuHocKy(ByVal LookUpEdit As LookUpEdit)
        'select hoc ky
        Dim _arr As New DataTable
        ' Typed Integer so the string arguments "1", "2" and "3" passed to Rows.Add are converted,
        ' and EditValue compares equal to the integer values assigned further down.
        _arr.Columns.Add("ID", GetType(Integer)) ' create 1st column
        _arr.Columns.Add("Hoc_ky") ' create 2nd column
        ' add data to both columns at one time
        _arr.Rows.Add("1", "01")
        _arr.Rows.Add("2", "02")
        _arr.Rows.Add("3", "03")

        Dim columns As New List(Of LookUpColumn_Info) From {
            New LookUpColumn_Info("Hoc_ky", "Học kỳ", 20)
        }
        'Data Source
        LookUpEdit.Properties.DataSource = Nothing
        LookUpEdit.Properties.SearchMode = SearchMode.AutoFilter
        LookUpEdit.Properties.DataSource = _arr
        LookUpEdit.Properties.ValueMember = "ID"
        LookUpEdit.Properties.DisplayMember = "Hoc_ky"
        LookUpEdit.Properties.NullText = "Học kỳ"
        ''View
        LookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        ' Clears popup columns left from an earlier call on the same editor. Without it, filling
        ' the same editor again would append duplicate columns.
        LookUpEdit.Properties.Columns.Clear()
        LookUpEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        If Not IsNothing(columns) Then
            For Each item As LookUpColumn_Info In columns
                Dim col As New DevExpress.XtraEditors.Controls.LookUpColumnInfo(item.Fieldname)
                col.Caption = item.Caption
                col.Width = item.Width
                LookUpEdit.Properties.Columns.Add(col)
            Next
        End If
        ' Defaults to term 1 from September through January and to term 2 from February through
        ' August. For example, in October the editor shows "01" and in March it shows "02". Term 3
        ' is never chosen by date.
        If DateAndTime.Today.Month >= 9 Or DateAndTime.Today.Month <= 1 Then
            LookUpEdit.EditValue = 1
        Else
            LookUpEdit.EditValue = 2
        End If
        ' A stored global term overrides the date-based default whenever it is not -1.
        If gHocKy <> -1 Then
            LookUpEdit.EditValue = gHocKy
        End If
    End Sub

    ''' <summary>
    ''' Builds eleven school-year rows around the current calendar year. The ID is the start year,
    ''' and the text joins it with the following year.
    ''' </summary>
    Public Sub FillLuNamHoc(ByVal LookUpEdit As LookUpEdit)
        'select nam hoc
        Dim _arr As New DataTable
        _arr.Columns.Add("ID", GetType(Integer)) ' create 1st column
        _arr.Columns.Add("Nam_hoc") ' create 2nd column
        ' add data to both columns at one time
        Dim _namHienTai As Integer = Date.Now.Year
        ' With current year Y the rows run from ID Y-5 to ID Y+5. Row Y, for example, shows Y &
        ' "-" & (Y+1).
        For _item As Integer = _namHienTai - 5 To _namHienTai + 5
            Dim _rowNew As DataRow = _arr.NewRow
            _rowNew("ID") = _item
            _rowNew("Nam_hoc") = _item & "-" & (_item + 1)
            _arr.Rows.Add(_rowNew)
        Next

        Dim columns As New List(Of LookUpColumn_Info) From {
            New LookUpColumn_Info("Nam_hoc", "Năm học", 20)
        }
        'Data Source
        LookUpEdit.Properties.DataSource = Nothing
        LookUpEdit.Properties.SearchMode = SearchMode.AutoFilter
        LookUpEdit.Properties.DataSource = _arr
        LookUpEdit.Properties.ValueMember = "ID"
        LookUpEdit.Properties.DisplayMember = "Nam_hoc"
        LookUpEdit.Properties.NullText = "Năm học"
        ''View
        LookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        LookUpEdit.Properties.Columns.Clear()
        LookUpEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        If Not IsNothing(columns) Then
            For Each item As LookUpColumn_Info In columns
                Dim col As New DevExpress.XtraEditors.Controls.LookUpColumnInfo(item.Fieldname)
                col.Caption = item.Caption
                col.Width = item.Width
                LookUpEdit.Properties.Columns.Add(col)
            Next
        End If
        ' This is the same as month 9 or later. From September the current year is the default
        ' start year, and before September it is the previous year. For example, in March of year
        ' Y the default ID is Y-1, shown as "(Y-1)-Y".
        If Not Today.Month < 9 Then
            LookUpEdit.EditValue = Date.Now.Year
        Else
            LookUpEdit.EditValue = Date.Now.Year - 1
        End If
        ' When the global gNamHoc holds text, the value from getGlobalNamHoc replaces the date
        ' default. It selects a row only if it equals one of the start-year IDs built above.
        If Not String.IsNullOrEmpty(gNamHoc) Then
            LookUpEdit.EditValue = getGlobalNamHoc
        End If
    End Sub


    ''' <summary>
    ''' Loads registration periods from PLAN_HocKyDangKy_TC. A Hoc_ky of 0 or an empty Nam_hoc each
    ''' mean "no filter" for that field. The SQL expresses this as (param = 0 OR Hoc_ky = param) and
    ''' ('' = '' OR Nam_hoc = ...).
    ''' </summary>
    Public Sub FillLuKyDangKy(ByVal LookUpEdit As LookUpEdit, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String)
        ' Single quotes in Nam_hoc are doubled before it is placed inside the string literal,
        ' while the Integer Hoc_ky goes in as a bare number. Rows are ordered by year, then term,
        ' then Dot.
        Dim commandSQL = "SELECT a.Ky_dang_ky, a.Hoc_ky, a.Nam_hoc, a.Dot, a.Mo_ta_chi_tiet, a.Tu_ngay, a.Den_ngay, a.Tu_tuan, a.Den_tuan, a.Tu_nam, a.Den_nam FROM dbo.PLAN_HocKyDangKy_TC a 
WHERE (" & Hoc_ky & " = 0 OR Hoc_ky = " & Hoc_ky & ") AND ('" & Replace(Nam_hoc, "'", "''") & "' = '' OR Nam_hoc = '" & Replace(Nam_hoc, "'", "''") & "') 
ORDER BY Nam_hoc, Hoc_ky, Dot"

        Dim _arr As DataTable = Connect.SelectTable(commandSQL, False)
        Dim columns As New List(Of LookUpColumn_Info)
        ' The year and term columns appear only when that filter is off, because a filtered list
        ' would repeat a single value. For example, Hoc_ky 0 with Nam_hoc "" gives eight popup
        ' columns, while Hoc_ky 2 with a given year gives six.
        If Nam_hoc = "" Then
            columns.Add(New LookUpColumn_Info("Nam_hoc", "Năm học", 10))
        End If
        If Hoc_ky = 0 Then
            columns.Add(New LookUpColumn_Info("Hoc_ky", "Học kỳ", 10))
        End If
        columns.Add(New LookUpColumn_Info("Dot", "Dợt", 10))
        columns.Add(New LookUpColumn_Info("Mo_ta_chi_tiet", "Mô tả", 10))
        columns.Add(New LookUpColumn_Info("Tu_tuan", "Từ tuần", 20))
        columns.Add(New LookUpColumn_Info("Den_tuan", "Đến tuần", 20))
        columns.Add(New LookUpColumn_Info("Tu_ngay", "Từ ngày", 20))
        columns.Add(New LookUpColumn_Info("Den_ngay", "Den ngày", 20))


        'Data Source
        LookUpEdit.Properties.DataSource = Nothing
        LookUpEdit.Properties.SearchMode = SearchMode.AutoFilter
        LookUpEdit.Properties.DataSource = _arr
        ' The editor stores Ky_dang_ky but shows only Dot, so periods with the same Dot in
        ' different years or terms look alike in the edit box. The extra popup columns tell them
        ' apart. Tu_nam and Den_nam are fetched but not displayed.
        LookUpEdit.Properties.ValueMember = "Ky_dang_ky"
        LookUpEdit.Properties.DisplayMember = "Dot"
        LookUpEdit.Properties.NullText = "Đợt"
        ''View
        LookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        LookUpEdit.Properties.Columns.Clear()
        LookUpEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        If Not IsNothing(columns) Then
            For Each item As LookUpColumn_Info In columns
                Dim col As New DevExpress.XtraEditors.Controls.LookUpColumnInfo(item.Fieldname)
                col.Caption = item.Caption
                col.Width = item.Width
                LookUpEdit.Properties.Columns.Add(col)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Lists the rows of PLAN_HocKyDangKyDuKien_TC belonging to one Ky_dang_ky, ordered by Dot. A
    ''' suitable argument is the value chosen in an editor filled by FillLuKyDangKy.
    ''' </summary>
    Public Sub FillLuKyDangKyDuKien(LookUpEdit As LookUpEdit, ByVal Ky_dang_ky As Integer)

        Dim commandSQL = "SELECT * FROM dbo.PLAN_HocKyDangKyDuKien_TC WHERE Ky_dang_ky = " & Ky_dang_ky & " ORDER BY Dot"
        Dim _arr As DataTable = Connect.SelectTable(commandSQL, False)
        Dim columns As New List(Of LookUpColumn_Info)
        columns.Add(New LookUpColumn_Info("Dot", "Dợt", 10))
        columns.Add(New LookUpColumn_Info("Mo_ta_chi_tiet", "Mô tả", 10))
        columns.Add(New LookUpColumn_Info("Chon_dang_ky", "Cho đăng ký", 10))
        columns.Add(New LookUpColumn_Info("Tu_ngay", "Từ ngày", 20))
        columns.Add(New LookUpColumn_Info("Den_ngay", "Den ngày", 20))
        'Data Source
        LookUpEdit.Properties.DataSource = Nothing
        LookUpEdit.Properties.SearchMode = SearchMode.AutoFilter
        LookUpEdit.Properties.DataSource = _arr
        ' Ky_dang_ky_du_kien must be among the columns returned by SELECT * from that table. The
        ' same holds for every popup column listed above, including Chon_dang_ky.
        LookUpEdit.Properties.ValueMember = "Ky_dang_ky_du_kien"
        LookUpEdit.Properties.DisplayMember = "Dot"
        LookUpEdit.Properties.NullText = "Chọn kỳ đăng ký dự kiến"
        ''View
        LookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        LookUpEdit.Properties.Columns.Clear()
        LookUpEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        If Not IsNothing(columns) Then
            For Each item As LookUpColumn_Info In columns
                Dim col As New DevExpress.XtraEditors.Controls.LookUpColumnInfo(item.Fieldname)
                col.Caption = item.Caption
                col.Width = item.Width
                LookUpEdit.Properties.Columns.Add(col)
            Next
        End If
    End Sub


    ''' <summary>
    ''' Binds every row of PLAN_ChuongTrinhDaoTaoKienThuc without filtering. The stored value is
    ''' ID_kien_thuc, and only Ten_kien_thuc is shown.
    ''' </summary>
    Public Sub FillLuKhoiKienThuc(LookUpEdit As LookUpEdit)
        Dim commandSQL = "SELECT * FROM PLAN_ChuongTrinhDaoTaoKienThuc"
        Dim _arr As DataTable = Connect.SelectTable(commandSQL, False)
        Dim columns As New List(Of LookUpColumn_Info) From {
            New LookUpColumn_Info("Ten_kien_thuc", "Khối kiến thức", 20)
        }
        'Data Source
        LookUpEdit.Properties.DataSource = Nothing
        LookUpEdit.Properties.SearchMode = SearchMode.AutoFilter
        LookUpEdit.Properties.DataSource = _arr
        LookUpEdit.Properties.ValueMember = "ID_kien_thuc"
        LookUpEdit.Properties.DisplayMember = "Ten_kien_thuc"
        LookUpEdit.Properties.NullText = "Khối kiến thức"
        ''View
        LookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        LookUpEdit.Properties.Columns.Clear()
        LookUpEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        If Not IsNothing(columns) Then
            For Each item As LookUpColumn_Info In columns
                Dim col As New DevExpress.XtraEditors.Controls.LookUpColumnInfo(item.Fieldname)
                col.Caption = item.Caption
                col.Width = item.Width
                LookUpEdit.Properties.Columns.Add(col)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Offers the integers 0 through 20, which is 21 rows, in a single column that is both value
    ''' and display. Note that 0 is a selectable value here.
    ''' </summary>
    Public Sub FillLuKyThu(ByVal LookUpEdit As LookUpEdit)
        ''Data Source
        Dim _arr As New DataTable
        _arr.Columns.Add("Ky_thu", GetType(Integer)) ' create 1st column
        For _ky_thu = 0 To 20
            _arr.Rows.Add(_ky_thu)
        Next
        Dim columns As New List(Of LookUpColumn_Info) From {
            New LookUpColumn_Info("Ky_thu", "Kỳ thứ", 20)
        }
        'Data Source
        LookUpEdit.Properties.DataSource = Nothing
        LookUpEdit.Properties.SearchMode = SearchMode.AutoFilter
        LookUpEdit.Properties.DataSource = _arr
        LookUpEdit.Properties.ValueMember = "Ky_thu"
        LookUpEdit.Properties.DisplayMember = "Ky_thu"
        LookUpEdit.Properties.NullText = "Kỳ thứ"
        ''View
        LookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        LookUpEdit.Properties.Columns.Clear()
        LookUpEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        If Not IsNothing(columns) Then
            For Each item As LookUpColumn_Info In columns
                Dim col As New DevExpress.XtraEditors.Controls.LookUpColumnInfo(item.Fieldname)
                col.Caption = item.Caption
                col.Width = item.Width
                LookUpEdit.Properties.Columns.Add(col)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Builds 61 rows numbered 1 to 61, because the loop runs 0 to 60 and each row adds 1. The
    ''' Integer ID is what EditValue holds, and So is an untyped text column used only for display.
    ''' </summary>
    Public Sub FillLuSo(ByVal LookUpEdit As LookUpEdit)

        ''Data Source
        Dim _arr As New DataTable
        _arr.Columns.Add("ID", GetType(Integer)) ' create 1st column
        _arr.Columns.Add("So") ' create 2nd column
        ' add data to both columns at one time
        For _so = 0 To 60
            _arr.Rows.Add(_so + 1, _so + 1)
        Next

        Dim columns As New List(Of LookUpColumn_Info) From {
            New LookUpColumn_Info("So", "Số", 20)
        }
        'Data Source
        LookUpEdit.Properties.DataSource = Nothing
        LookUpEdit.Properties.SearchMode = SearchMode.AutoFilter
        LookUpEdit.Properties.DataSource = _arr
        LookUpEdit.Properties.ValueMember = "ID"
        LookUpEdit.Properties.DisplayMember = "So"
        LookUpEdit.Properties.NullText = "Chọn số"
        ''View
        LookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        LookUpEdit.Properties.Columns.Clear()
        LookUpEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        If Not IsNothing(columns) Then
            For Each item As LookUpColumn_Info In columns
                Dim col As New DevExpress.XtraEditors.Controls.LookUpColumnInfo(item.Fieldname)
                col.Caption = item.Caption
                col.Width = item.Width
                LookUpEdit.Properties.Columns.Add(col)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Follows the same pattern as FillLuSo but over a shorter range. The loop 0 to 20 yields Dot
    ''' values 1 through 21, with the integer ID as the stored value.
    ''' </summary>
    Public Sub FillLuDot(ByVal LookUpEdit As LookUpEdit)

        ''Data Source
        Dim _arr As New DataTable
        _arr.Columns.Add("ID", GetType(Integer)) ' create 1st column
        _arr.Columns.Add("Dot") ' create 2nd column
        ' add data to both columns at one time
        For _item As Integer = 0 To 20
            _arr.Rows.Add(_item + 1, _item + 1)
        Next

        Dim columns As New List(Of LookUpColumn_Info) From {
            New LookUpColumn_Info("Dot", "Đợt", 20)
        }
        'Data Source
        LookUpEdit.Properties.DataSource = Nothing
        LookUpEdit.Properties.SearchMode = SearchMode.AutoFilter
        LookUpEdit.Properties.DataSource = _arr
        LookUpEdit.Properties.ValueMember = "ID"
        LookUpEdit.Properties.DisplayMember = "Dot"
        LookUpEdit.Properties.NullText = "Chọn đợt"
        ''View
        LookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        LookUpEdit.Properties.Columns.Clear()
        LookUpEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        If Not IsNothing(columns) Then
            For Each item As LookUpColumn_Info In columns
                Dim col As New DevExpress.XtraEditors.Controls.LookUpColumnInfo(item.Fieldname)
                col.Caption = item.Caption
                col.Width = item.Width
                LookUpEdit.Properties.Columns.Add(col)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Loads every row of PLAN_KeHoachNam plus an extra Nam column holding the first four
    ''' characters of Nam_hoc. For example, a Nam_hoc of "Y-(Y+1)" gives Nam "Y". Rows are ordered
    ''' by that prefix.
    ''' </summary>
    Public Sub FillLuNam(LookUpEdit As LookUpEdit)
        Dim commandSQL = "SELECT a.*, LEFT(a.Nam_hoc,4) AS Nam FROM PLAN_KeHoachNam a ORDER BY LEFT(a.Nam_hoc,4)"
        Dim _arr As DataTable = Connect.SelectTable(commandSQL, False)
        Dim columns As New List(Of LookUpColumn_Info) From {
            New LookUpColumn_Info("Nam", "Năm", 10),
            New LookUpColumn_Info("Nam_hoc", "Năm học", 20),
            New LookUpColumn_Info("Tu_ngay", "Từ ngày", 20),
            New LookUpColumn_Info("Den_ngay", "Đến ngày", 20)
        }
        'Data Source
        LookUpEdit.Properties.DataSource = Nothing
        LookUpEdit.Properties.SearchMode = SearchMode.AutoFilter
        LookUpEdit.Properties.DataSource = _arr
        ' Nam is both value and display, so EditValue holds the four-character text. That is the
        ' numeric form FillLuTuanThu accepts.
        LookUpEdit.Properties.ValueMember = "Nam"
        LookUpEdit.Properties.DisplayMember = "Nam"
        LookUpEdit.Properties.NullText = "Chọn năm"
        ''View
        LookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        LookUpEdit.Properties.Columns.Clear()
        LookUpEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        If Not IsNothing(columns) Then
            For Each item As LookUpColumn_Info In columns
                Dim col As New DevExpress.XtraEditors.Controls.LookUpColumnInfo(item.Fieldname)
                col.Caption = item.Caption
                col.Width = item.Width
                LookUpEdit.Properties.Columns.Add(col)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Loads the PLAN_KeHoachTuan weeks of the year plans selected by Nam. Nam must not be Nothing,
    ''' because a non-numeric value reaches Nam.Contains.
    ''' </summary>
    Public Sub FillLuTuanThu(LookUpEdit As LookUpEdit, Nam As String)
        Dim _arr As DataTable = Nothing
        ' A numeric Nam is compared, unquoted, with the first four characters of Nam_hoc. Every
        ' plan whose Nam_hoc starts with that year therefore contributes its weeks.
        If IsNumeric(Nam) Then
            _arr = Connect.SelectTable("SELECT b.* FROM PLAN_KeHoachNam a JOIN 
PLAN_KeHoachTuan b ON b.ID_kh = a.ID_kh 
WHERE LEFT(a.Nam_hoc,4) = " & Nam & "
ORDER BY LEFT(a.Nam_hoc,4), b.Tuan_thu", False)
        Else
            ' Text containing a hyphen is treated as a full Nam_hoc and matched exactly, with
            ' quotes doubled. Any other text leaves _arr as Nothing, so the editor gets no rows
            ' while the columns below are still configured.
            If Nam.Contains("-") Then
                _arr = Connect.SelectTable("SELECT b.* FROM PLAN_KeHoachNam a JOIN 
PLAN_KeHoachTuan b ON b.ID_kh = a.ID_kh 
WHERE a.Nam_hoc = '" & Replace(Nam, "'", "''") & "'
ORDER BY LEFT(a.Nam_hoc,4), b.Tuan_thu", False)
            End If
        End If

        Dim columns As New List(Of LookUpColumn_Info) From {
            New LookUpColumn_Info("Tuan_thu", "Tuần", 20),
            New LookUpColumn_Info("Tu_ngay", "Từ ngày", 20),
            New LookUpColumn_Info("Den_ngay", "Đến ngày", 20)
        }
        'Data Source
        LookUpEdit.Properties.DataSource = Nothing
        LookUpEdit.Properties.SearchMode = SearchMode.AutoFilter
        LookUpEdit.Properties.DataSource = _arr
        ' Tuan_thu is both value and display. Weeks arrive ordered by start year and then by week
        ' number.
        LookUpEdit.Properties.ValueMember = "Tuan_thu"
        LookUpEdit.Properties.DisplayMember = "Tuan_thu"
        LookUpEdit.Properties.NullText = "Chọn tuần"
        ''View
        LookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        LookUpEdit.Properties.Columns.Clear()
        LookUpEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        If Not IsNothing(columns) Then
            For Each item As LookUpColumn_Info In columns
                Dim col As New DevExpress.XtraEditors.Controls.LookUpColumnInfo(item.Fieldname)
                col.Caption = item.Caption
                col.Width = item.Width
                LookUpEdit.Properties.Columns.Add(col)
            Next
        End If
    End Sub


End Module
