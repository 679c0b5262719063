' Provides planning-module helpers. They normalise event dates from week numbers, load class and
' lecturer details, export a DataTable to Excel, manage per-user grid column settings, and fill
' lookup editors and combo boxes. All data goes through Connect: Execute for updates, and
' SelectTable or SelectTableSP for reads. The class, lecturer and settings reads use a five-minute
' cache, while every lookup fill passes CacheExpiryTime.None. SettingGirdViewColumnUsed seeds
' missing settings rows and shows the settings dialog, then calls SetColInGridView to apply the
' stored captions, visibility and non-editable list. Each Fill routine loads a table, rebinds the
' editor, and rebuilds popup columns from a LookUpColumn_Info list.
Imports API
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraExport
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Channel
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraSpreadsheet
Imports ESS.Business
Imports ESS.Objects
Imports ESSConnect
Imports TorvoLor
Imports ESSUtility
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Management
Partial Module mdlCommon


#Region "  PLANMAN  "

    ''' <summary>
    ''' Cập nhật từ ngày đến ngày sự kiện
    ''' </summary>
    ''' <param name="Ky_dang_ky">Id kỳ đăng ký</param>
    Public Sub UpdateChuanHoaTuNgayDenNgaySuKien(Ky_dang_ky As Integer)
        ' Two separate UPDATE statements run in sequence: the first sets the start date and year
        ' from Tu_tuan, the second sets the end date and year from Den_tuan. An event can
        ' therefore get one side filled and not the other.
        Try
            Dim mSql As String = ""
            ' The derived table keeps plan weeks that start on or before the term's Den_ngay and
            ' end on or after its Tu_ngay, so weeks straddling either term boundary still count.
            ' The inner join leaves events whose Tu_tuan has no matching Tuan_thu unchanged. If
            ' several weeks share a Tuan_thu, SQL Server's UPDATE...FROM applies one of them with
            ' no defined choice. Nam_hoc here is only the first four characters of the plan year's
            ' Nam_hoc.
            mSql = String.Format("UPDATE a SET a.Tu_ngay = tt.Tu_ngay, a.Tu_nam = tt.Nam_hoc 
FROM PLAN_SuKiensTinChi_TC a JOIN 
dbo.PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc JOIN 
dbo.PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN 
( 
    SELECT tuan.*, LEFT(nam.Nam_hoc,4) AS Nam_hoc FROM dbo.PLAN_KeHoachTuan tuan JOIN 
    dbo.PLAN_HocKyDangKy_TC k ON tuan.Tu_ngay <= k.Den_ngay AND tuan.Den_ngay >= k.Tu_ngay JOIN 
    dbo.PLAN_KeHoachNam nam ON nam.ID_kh = tuan.ID_kh 
    WHERE k.Ky_dang_ky = {0} 
) tt On a.Tu_tuan = tt.Tuan_thu 
WHERE c.Ky_dang_ky = {0} ", Ky_dang_ky)
            Connect.Execute(mSql)

            ' Same week window as the first statement, but matched on Den_tuan. An event's end is
            ' resolved independently of its start.
            mSql = String.Format("UPDATE a Set a.Den_ngay = dt.Den_ngay, a.Den_nam = dt.Nam_hoc 
FROM dbo.PLAN_SuKiensTinChi_TC a JOIN 
dbo.PLAN_LopTinChi_TC b On a.ID_lop_tc = b.ID_lop_tc JOIN 
dbo.PLAN_MonTinChi_TC c On c.ID_mon_tc = b.ID_mon_tc JOIN 
( 
    Select tuan.*, LEFT(nam.Nam_hoc,4) AS Nam_hoc FROM dbo.PLAN_KeHoachTuan tuan JOIN 
    dbo.PLAN_HocKyDangKy_TC k On tuan.Tu_ngay <= k.Den_ngay And tuan.Den_ngay >= k.Tu_ngay JOIN 
    dbo.PLAN_KeHoachNam nam ON nam.ID_kh = tuan.ID_kh 
    WHERE k.Ky_dang_ky = {0} 
) dt On a.Den_tuan = dt.Tuan_thu 
WHERE c.Ky_dang_ky = {0}", Ky_dang_ky)
            Connect.Execute(mSql)
        Catch ex As Exception
            ' Rethrows with the original stack. Nothing in this method rolls back the first update
            ' if the second one fails.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Returns one row per class in the comma-separated ID list. Si_so counts that class's
    ''' STU_DanhSach rows with Trang_thai 0. The campus join is LEFT, so classes without a campus
    ''' still appear with null Ten_co_so and Dia_chi. The other joins are inner, so a class missing
    ''' its faculty, major or he row is dropped. Results are cached for five minutes.
    ''' </summary>
    Public Function GetThongTinLopHC(ID_lops As String) As DataTable
        Dim mSql As String
        mSql = " Select Ten_lop, (Select COUNT(*) FROM STU_DanhSach WHERE Trang_thai = 0 And ID_lop = a.ID_lop ) As Si_so, b.Ten_khoa, c.Chuyen_nganh, d.Ten_he, a.Nien_khoa, e.Ten_co_so, e.Dia_chi " & _
                                " FROM STU_Lop a " & _
                                " JOIN dmKhoa b On b.ID_khoa = a.ID_khoa " & _
                                " JOIN dmChuyenNganh c On c.ID_chuyen_nganh = a.ID_chuyen_nganh " & _
                                " JOIN dmHe d On d.ID_he = a.ID_he " & _
                                " LEFT JOIN dmCoSoDaoTao e On a.ID_co_so_dt = e.ID_co_so" & _
                                " WHERE ID_lop In (" & ToIdList(ID_lops) & ")"

        Return Connect.SelectTable(mSql, False, CacheConnect.CacheExpiryTime.FiveMinutes)
    End Function

    ''' <summary>
    ''' Each comma-separated part is trimmed and parsed as a Long, then the parts are rejoined, so "
    ''' 12, 007" becomes "12,7". Duplicates are kept. An empty string, an empty part such as a
    ''' trailing comma, or any non-numeric text throws FormatException. A value beyond the Long
    ''' range throws OverflowException.
    ''' </summary>
    Private Function ToIdList(ids As String) As String
        Dim parts As New List(Of String)
        For Each s As String In ids.Split(","c)
            parts.Add(Long.Parse(s.Trim()).ToString())
        Next
        Return String.Join(",", parts)
    End Function

    ''' <summary>
    ''' Single quotes are doubled and the whole argument is wrapped in one quoted literal. The IN
    ''' list therefore holds exactly one value, and "5,6" matches only an ID_cb equal to that full
    ''' text. LEFT JOINs keep lecturers whose department or faculty row is missing.
    ''' </summary>
    Public Function GetThongTinGiaoVien(ID_cb As String) As DataTable
        Dim mSql As String
        mSql = "Select a.*, b.Bo_mon, c.Ten_khoa FROM PLAN_GiaoVien a LEFT JOIN 
dmBoMon b On b.ID_bm = a.ID_bm LEFT JOIN 
dmKhoa c On c.ID_khoa = a.ID_khoa 
WHERE a.ID_cb In ('" & Replace(ID_cb, "'", "''") & "')"

        Return Connect.SelectTable(mSql, False, CacheConnect.CacheExpiryTime.FiveMinutes)
    End Function

    ''' <summary>
    ''' Export báo cáo
    ''' </summary>
    ''' <param name="PaperKind">Khổ giấy, mặc định A3</param>
    ''' <param name="LandScape">Khổ ngang</param>
    Public Sub ExportToExcel(ByVal dt As DataTable, Optional ByVal listOfCaption As List(Of String) = Nothing, Optional ByVal PaperKind As PaperKind = PaperKind.A3,
                             Optional ByVal LandScape As Boolean = True)
        ' With no captions given, the column names are used in column order, so caption i always
        ' lines up with column i.
        If IsNothing(listOfCaption) Then
            listOfCaption = New List(Of String)
            For Each dc As DataColumn In dt.Columns
                listOfCaption.Add(dc.ColumnName)
            Next
        End If
        Dim rptExcel As New rptExcel(dt, listOfCaption, PaperKind, LandScape, False)
        ' Tries up to 21 file names, temp0.xls through temp20.xls, in the startup folder. If
        ' writing or opening one fails, for example because an earlier export is still open and
        ' locked, the next name is tried. Exit For stops after the first name that both writes and
        ' opens. If all 21 fail, nothing is shown and no error reaches the caller.
        For index As Integer = 0 To 20
            Dim mFileName As String = Application.StartupPath & "\temp" & index.ToString & ".xls"
            Try
                rptExcel.ExportToXls(mFileName, Nothing)
                Process.Start(mFileName)
            Catch ex As Exception
                Continue For
            End Try
            Exit For
        Next
    End Sub

    ''' <summary>
    ''' The parameter shadows the module's gMa_truong, so the caller's value decides, not the
    ''' global. Only "VELVORIA" maps to its own category database; every other code, including Nothing,
    ''' gets "ESS_Category".
    ''' </summary>
    Public Function getDatabaseNameCategory(gMa_truong As String) As String
        Select Case gMa_truong
            Case "VELVORIA"
                Return "ESS_IXLAVIO_DANHMUC"
            Case Else
                Return "ESS_Category"
        End Select
    End Function
    ''' <summary>
    ''' The caller supplies the settings table name, and rows are read for the current user only.
    ''' Each grid column with no row gets one inserted, with TT 0, isEdit 1, and isActive 1 if
    ''' visible or 0 if hidden. The settings dialog opens next, and the grid is updated only if the
    ''' dialog marks its Tag. Any exception here is caught and ignored.
    ''' </summary>
    Public Sub SettingGirdViewColumnUsed(ByVal grvDanhSach As GridView, ByVal mTableFileName As String, ByRef mliColNotEdit As List(Of String))
        Try
            Dim dtCheck As DataTable = Connect.SelectTable(String.Format("SELECT * FROM {0} WHERE UserID = '{1}'", mTableFileName, gobjUser.UserID), False, CacheConnect.CacheExpiryTime.FiveMinutes)
            For Each col As DevExpress.XtraGrid.Columns.GridColumn In grvDanhSach.Columns
                ' Matching is by FieldName alone, so a column keeps its stored settings even when
                ' its caption differs from the stored one.
                Dim arr As DataRow() = dtCheck.Select("FieldName = '" & col.FieldName & "'")
                If arr.Length = 0 Then
                    Dim isActive As Integer = 1
                    Dim isEdit As Integer = 1
                    If Not col.Visible Then
                        isActive = 0
                    End If
                    ' Quotes in the field name and caption are doubled. The N prefix keeps
                    ' Vietnamese captions intact in the stored text.
                    Connect.Execute(String.Format("INSERT INTO {4}(FieldName,Caption,TT,isActive,isEdit,UserID) VALUES (N'{0}',N'{1}',0,{2},{3},'{5}')", Replace(col.FieldName, "'", "''"), Replace(col.Caption, "'", "''"), isActive, isEdit, mTableFileName, gobjUser.UserID))
                End If
            Next
            Dim frmSet As New lorlaVia_ChuongTrinhDaoTaoFieldName(mTableFileName)
            frmSet.StartPosition = FormStartPosition.CenterScreen
            frmSet.ShowDialog()

            ' Tag is converted to Boolean. A Tag left as Nothing counts as False, so the grid is
            ' untouched unless the dialog sets it.
            If frmSet.Tag Then
                Call SetColInGridView(grvDanhSach, mTableFileName, mliColNotEdit)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Applies stored settings to the grid. It copies Caption and isActive onto matching columns
    ''' and replaces the caller's list of non-editable field names with the rows whose isEdit is
    ''' false. Errors are shown in a message box instead of being raised.
    ''' </summary>
    Public Sub SetColInGridView(ByVal grvDanhSach As GridView, ByVal mTableFileName As String, ByRef mliColNotEdit As List(Of String))
        Try
            ' Built apart first so the list holds only what the current settings mark as not editable.
            Dim liNotEdit As New List(Of String)
            Dim dt = Connect.SelectTable(String.Format("SELECT * FROM {0} WHERE UserID = '{1}'", mTableFileName, gobjUser.UserID), False, CacheConnect.CacheExpiryTime.FiveMinutes)

            For Each r As DataRow In dt.Rows
                ' Rows with a null or empty isEdit are skipped, so they never make a column
                ' read-only. A bit value of 0 compares equal to False and adds the field.
                If Not String.IsNullOrEmpty(r("isEdit").ToString) Then
                    If r("isEdit") = False Then
                        liNotEdit.Add(r("FieldName").ToString)
                    End If
                End If
            Next
            ' The caller's list is cleared and refilled in place, not replaced. Any other
            ' reference to the same List object sees the new contents too.
            mliColNotEdit.Clear()
            mliColNotEdit.AddRange(liNotEdit)
            For Each col As DevExpress.XtraGrid.Columns.GridColumn In grvDanhSach.Columns
                Dim arr As DataRow() = dt.Select("FieldName = '" & col.FieldName & "'")
                ' Columns with no stored row keep their current caption and visibility. When
                ' several rows share a FieldName, only the first one is used.
                If arr.Length > 0 Then
                    col.Caption = arr(0)("Caption").ToString
                    ' A null isActive makes CBool throw. The message box then shows the error, and
                    ' later columns in the loop are not updated.
                    col.Visible = CBool(arr(0)("isActive"))
                End If
            Next
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

#Region "Fill data into controls"
    ''' <summary>
    ''' Binds a campus lookup: EditValue is ID_co_so, the text shown is Ten_co_so, and the popup
    ''' lists code and name.
    ''' </summary>
    Public Sub FillLuCoSo(ByVal LookUpEdit As DevExpress.XtraEditors.LookUpEdit)
        Dim mdt As DataTable
        Dim mSql As String

        mSql = "Select ID_co_so, Ma_co_so, Ten_co_so FROM dbo.dmCoSoDaoTao"
        mdt = Connect.SelectTable(mSql, True, CacheConnect.CacheExpiryTime.None)

        Dim objlist As New List(Of LookUpColumn_Info)({New LookUpColumn_Info("Ma_co_so", "Mã cơ sở", 20), _
                                                       New LookUpColumn_Info("Ten_co_so", "Cơ sở", 70)})
        With LookUpEdit
            .Properties.DataSource = Nothing
            .Properties.SearchMode = SearchMode.OnlyInPopup
            .Properties.DataSource = mdt
            .Properties.ValueMember = "ID_co_so"
            .Properties.DisplayMember = "Ten_co_so"
            .Properties.NullText = "Cơ sở"

            ' Columns.Clear runs before the loop, so calling this again on the same editor does
            ' not duplicate popup columns. BestFitResizePopup then sizes the popup to fit the
            ' columns.
            .Properties.BestFitMode = BestFitMode.BestFitResizePopup
            .Properties.Columns.Clear()
            .Properties.TextEditStyle = TextEditStyles.Standard
            If Not IsNothing(objlist) Then
                For Each _colinfo As LookUpColumn_Info In objlist
                    Dim col As New LookUpColumnInfo(_colinfo.Fieldname)
                    col.Caption = _colinfo.Caption
                    col.Width = _colinfo.Width

                    .Properties.Columns.Add(col)
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Loads study systems from the PLAN_STU_He_LoadAll procedure. The returned table must contain
    ''' ID_he, Ten_he and Ma_he, because the members and columns are bound by those names.
    ''' </summary>
    Public Sub FillLuHe(ByVal LookUpEdit As DevExpress.XtraEditors.LookUpEdit)
        Dim mdt As DataTable

        mdt = Connect.SelectTableSP("PLAN_STU_He_LoadAll", True, CacheConnect.CacheExpiryTime.None)
        Dim objlist As New List(Of LookUpColumn_Info)({New LookUpColumn_Info("Ma_he", "Mã hệ", 20), _
                                                       New LookUpColumn_Info("Ten_he", "Tên hệ", 70)})
        With LookUpEdit
            .Properties.DataSource = Nothing
            .Properties.SearchMode = SearchMode.OnlyInPopup
            .Properties.DataSource = mdt
            .Properties.ValueMember = "ID_he"
            .Properties.DisplayMember = "Ten_he"
            .Properties.NullText = "Hệ"

            .Properties.BestFitMode = BestFitMode.BestFitResizePopup
            .Properties.Columns.Clear()
            .Properties.TextEditStyle = TextEditStyles.Standard
            If Not IsNothing(objlist) Then
                For Each _colinfo As LookUpColumn_Info In objlist
                    Dim col As New LookUpColumnInfo(_colinfo.Fieldname)
                    col.Caption = _colinfo.Caption
                    col.Width = _colinfo.Width

                    .Properties.Columns.Add(col)
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Uses the same procedure as FillLuHe but hands the table to FillCombo, so both controls list
    ''' the same systems.
    ''' </summary>
    Public Sub FillHe(ByVal cmbHe As ComboBox)
        Dim mdt As DataTable
        mdt = Connect.SelectTableSP("PLAN_STU_He_LoadAll", True, CacheConnect.CacheExpiryTime.None)
        FillCombo(cmbHe, mdt)
    End Sub

    ''' <summary>
    ''' Both filters default to 0 and are passed to the procedure as given. Value and display
    ''' members are taken by position from the first and second result columns. The procedure's
    ''' column order therefore decides them, and a result with fewer than two columns throws.
    ''' </summary>
    Public Sub FillKhoa(ByVal cmbKhoa As DevExpress.XtraEditors.CheckedComboBoxEdit, Optional ByVal ID_he As Integer = 0, Optional ByVal Khoa_hoc As Integer = 0)
        Dim mdt As DataTable
        Dim mParams(1) As SqlParameter

        mParams(0) = New SqlParameter("@ID_he", ID_he)
        mParams(1) = New SqlParameter("@Khoa_hoc", Khoa_hoc)
        mdt = Connect.SelectTableSP("PLAN_STU_Khoa_LoadAll", mParams, True, CacheConnect.CacheExpiryTime.None)

        cmbKhoa.Properties.DataSource = mdt
        cmbKhoa.Properties.ValueMember = mdt.Columns(0).ColumnName
        cmbKhoa.Properties.DisplayMember = mdt.Columns(1).ColumnName
    End Sub

    ''' <summary>
    ''' Same procedure and filters as FillKhoa, but the members are bound by name, to ID_khoa and
    ''' Ten_khoa, rather than by position.
    ''' </summary>
    Public Sub FillLuKhoa(ByVal LookUpEdit As DevExpress.XtraEditors.LookUpEdit, Optional ByVal ID_he As Integer = 0, Optional ByVal Khoa_hoc As Integer = 0)
        Dim mdt As DataTable
        Dim mParams(1) As SqlParameter

        mParams(0) = New SqlParameter("@ID_he", ID_he)
        mParams(1) = New SqlParameter("@Khoa_hoc", Khoa_hoc)
        mdt = Connect.SelectTableSP("PLAN_STU_Khoa_LoadAll", mParams, True, CacheConnect.CacheExpiryTime.None)
        Dim objlist As New List(Of LookUpColumn_Info)({New LookUpColumn_Info("Ma_khoa", "Mã khoa", 20), _
                                                       New LookUpColumn_Info("Ten_khoa", "Tên khoa", 80)})
        With LookUpEdit
            .Properties.DataSource = Nothing
            .Properties.SearchMode = SearchMode.OnlyInPopup
            .Properties.DataSource = mdt
            .Properties.ValueMember = "ID_khoa"
            .Properties.DisplayMember = "Ten_khoa"
            .Properties.NullText = "Khoa"

            .Properties.BestFitMode = BestFitMode.BestFitResizePopup
            .Properties.Columns.Clear()
            .Properties.TextEditStyle = TextEditStyles.Standard
            If Not IsNothing(objlist) Then
                For Each _colinfo As LookUpColumn_Info In objlist
                    Dim col As New LookUpColumnInfo(_colinfo.Fieldname)
                    col.Caption = _colinfo.Caption
                    col.Width = _colinfo.Width

                    .Properties.Columns.Add(col)
                Next
            End If
        End With
    End Sub
    ''' <summary>
    ''' Overload for a plain ComboBox. It loads the same filtered faculty list and passes it to
    ''' FillCombo.
    ''' </summary>
    Public Sub FillKhoa(ByVal cmbKhoa As ComboBox, Optional ByVal ID_he As Integer = 0, Optional ByVal Khoa_hoc As Integer = 0)
        Dim mdt As DataTable
        Dim mParams(1) As SqlParameter

        mParams(0) = New SqlParameter("@ID_he", ID_he)
        mParams(1) = New SqlParameter("@Khoa_hoc", Khoa_hoc)
        mdt = Connect.SelectTableSP("PLAN_STU_Khoa_LoadAll", mParams, True, CacheConnect.CacheExpiryTime.None)
        FillCombo(cmbKhoa, mdt)
    End Sub

    ''' <summary>
    ''' Loads intakes from STU_KhoaHoc_LoadAll filtered by system and faculty, with 0 passed through
    ''' unchanged when a filter is not given.
    ''' </summary>
    Public Sub FillKhoahoc(ByVal cmbKhoaHoc As ComboBox, Optional ByVal ID_he As Integer = 0, Optional ByVal ID_khoa As Integer = 0)
        Dim mdt As DataTable
        Dim mParams(1) As SqlParameter

        mParams(0) = New SqlParameter("@ID_he", ID_he)
        mParams(1) = New SqlParameter("@ID_khoa", ID_khoa)
        mdt = Connect.SelectTableSP("STU_KhoaHoc_LoadAll", mParams, True, CacheConnect.CacheExpiryTime.None)
        FillCombo(cmbKhoaHoc, mdt)
    End Sub

    ''' <summary>
    ''' Lists each distinct Nien_khoa from STU_Lop in sorted order. Value and display are both
    ''' Nien_khoa, so EditValue is the text itself. The query text takes neither optional parameter.
    ''' </summary>
    Public Sub FillLuNienKhoa(ByVal LookUpEdit As DevExpress.XtraEditors.LookUpEdit, Optional ByVal ID_he As Integer = 0, Optional ByVal ID_khoa As Integer = 0)
        Dim mdt As DataTable
        Dim mSql As String

        mSql = "Select DISTINCT Nien_khoa FROM dbo.STU_Lop ORDER BY Nien_khoa"
        mdt = Connect.SelectTable(mSql, True, CacheConnect.CacheExpiryTime.None)
        Dim objlist As New List(Of LookUpColumn_Info)({New LookUpColumn_Info("Nien_khoa", "Niên khoá", 40)})

        With LookUpEdit
            .Properties.DataSource = Nothing
            .Properties.SearchMode = SearchMode.OnlyInPopup
            .Properties.DataSource = mdt
            .Properties.ValueMember = "Nien_khoa"
            .Properties.DisplayMember = "Nien_khoa"
            .Properties.NullText = "Niên khoá"

            .Properties.BestFitMode = BestFitMode.BestFitResizePopup
            .Properties.Columns.Clear()
            .Properties.TextEditStyle = TextEditStyles.Standard
            If Not IsNothing(objlist) Then
                For Each _colinfo As LookUpColumn_Info In objlist
                    Dim col As New LookUpColumnInfo(_colinfo.Fieldname)
                    col.Caption = _colinfo.Caption
                    col.Width = _colinfo.Width

                    .Properties.Columns.Add(col)
                Next
            End If
        End With
    End Sub


    ''' <summary>
    ''' Nam is the first four characters of Nam_hoc. ORDER BY Nam sorts on that alias as text. The
    ''' editor shows Nam and stores ID_kh, while the popup also lists Nam_hoc, Tu_ngay and Den_ngay
    ''' from the * columns.
    ''' </summary>
    Public Sub FillLuNamKeHoach(ByVal LookUpEdit As DevExpress.XtraEditors.LookUpEdit)
        Dim mdt As DataTable
        Dim mSql As String

        mSql = "Select ID_kh, LEFT(Nam_hoc, 4) As Nam, * FROM PLAN_KeHoachNam ORDER BY Nam"
        mdt = Connect.SelectTable(mSql, True, CacheConnect.CacheExpiryTime.None)

        Dim objlist As New List(Of LookUpColumn_Info)({New LookUpColumn_Info("Nam", "Năm kế hoạch", 40), _
                                                       New LookUpColumn_Info("Nam_hoc", "Năm học", 40), _
                                                       New LookUpColumn_Info("Tu_ngay", "Từ ngày", 40), _
                                                       New LookUpColumn_Info("Den_ngay", "Đến ngày", 40)})
        With LookUpEdit
            .Properties.DataSource = Nothing
            .Properties.SearchMode = SearchMode.OnlyInPopup
            .Properties.DataSource = mdt
            .Properties.ValueMember = "ID_kh"
            .Properties.DisplayMember = "Nam"
            .Properties.NullText = "Chọn"

            .Properties.BestFitMode = BestFitMode.BestFitResizePopup
            .Properties.Columns.Clear()
            .Properties.TextEditStyle = TextEditStyles.Standard
            If Not IsNothing(objlist) Then
                For Each _colinfo As LookUpColumn_Info In objlist
                    Dim col As New LookUpColumnInfo(_colinfo.Fieldname)
                    col.Caption = _colinfo.Caption
                    col.Width = _colinfo.Width

                    .Properties.Columns.Add(col)
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Value and display are both Khoa_hoc, so the selected EditValue is the intake value returned
    ''' by STU_KhoaHoc_LoadAll rather than an ID.
    ''' </summary>
    Public Sub FillLuKhoahoc(ByVal LookUpEdit As DevExpress.XtraEditors.LookUpEdit, Optional ByVal ID_he As Integer = 0, Optional ByVal ID_khoa As Integer = 0)
        Dim mdt As DataTable
        Dim mParams(1) As SqlParameter

        mParams(0) = New SqlParameter("@ID_he", ID_he)
        mParams(1) = New SqlParameter("@ID_khoa", ID_khoa)
        mdt = Connect.SelectTableSP("STU_KhoaHoc_LoadAll", mParams, True, CacheConnect.CacheExpiryTime.None)
        Dim objlist As New List(Of LookUpColumn_Info)({New LookUpColumn_Info("Khoa_hoc", "Khoá học", 40)})
        With LookUpEdit
            .Properties.DataSource = Nothing
            .Properties.SearchMode = SearchMode.OnlyInPopup
            .Properties.DataSource = mdt
            .Properties.ValueMember = "Khoa_hoc"
            .Properties.DisplayMember = "Khoa_hoc"
            .Properties.NullText = "Khoá học"

            .Properties.BestFitMode = BestFitMode.BestFitResizePopup
            .Properties.Columns.Clear()
            .Properties.TextEditStyle = TextEditStyles.Standard
            If Not IsNothing(objlist) Then
                For Each _colinfo As LookUpColumn_Info In objlist
                    Dim col As New LookUpColumnInfo(_colinfo.Fieldname)
                    col.Caption = _colinfo.Caption
                    col.Width = _colinfo.Width

                    .Properties.Columns.Add(col)
                Next
            End If
        End With
    End Sub

#End Region

End Module
