' Shared state and helpers for the planning application, kept as module-level globals that any
' form can read. SetValues fills the application and report-layout paths and the network flag.
' GenBangTuDong reads the Plan_TableAutoGenerator configuration and keeps one copy of each
' configured table per semester and year in line with the source table's columns. The
' per-component class-name helpers write into and read from a caller-owned DataTable. The colour
' helpers serve either a fixed 32-row palette built by KhoiTaoMauDoi, a JSON palette loaded by
' KhoiTaoMau, or random colours that GenerateRandomColor records so that none repeats until
' KhoiTaoMauDoi clears the record.
Imports System.Data.SqlClient
Imports System.Net.Http
Imports DevExpress.Utils
Imports Newtonsoft.Json
Imports System.Collections.Generic
Imports System.Linq
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports ESS.DBManager
Imports ESS.Business
Imports ESS.Objects
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports
Imports System.Reflection
Imports C1.C1Excel
Imports TorvoLor
Imports API.SSO
Imports IdentityModel.OidcClient
Imports ESSConnect
Imports Spire.Xls
Partial Module mdlCommon
    Public Const Key_ = "YOUR_KEY"
    Public Const gUserName As String = "YOUR_DB_USER"
    Public Const gPassWord As String = "YOUR_DB_PASSWORD"
    Public Const gID_ph As Byte = 13
    Public EncodeVNI() As String
    ''' <summary>
    ''' Role names as one comma-separated string; a caller has to split or search it, since the
    ''' constant holds no list structure.
    ''' </summary>
    Public Const userRoleAdmin As String = "vendoradmin,admin,adminschool"
    Public gTokenSSO As String = ""
    Public gIsConnectedNetwork As Boolean = False
    ''' <summary>
    ''' Keyed by a string, one SSO object per key; it starts empty and nothing in this module adds
    ''' to it.
    ''' </summary>
    Public dicTruongSSO As New Dictionary(Of String, API.SSO.mdlCommonSSO.objSSO)
    Public gFunctionID As Integer = 0
    Public gFunctionCaption As String = ""
    Public gMa_truong As String = ""
    Public gUrl_SSO As String = ""
    Public gobjUser As New ESSUsers
    Public gBgColor1 As Color = Color.FromArgb(247, 245, 241)
    Public gBgColor2 As Color = Color.FromArgb(247, 245, 241)
    Public gTieu_de_ten_bo As String = ""
    Public gTieu_de_ten_truong As String = ""
    Public gTieu_de_noi_ky As String = ""
    Public gTieu_de_chuc_danh1 As String = ""
    Public gTieu_de_chuc_danh2 As String = ""
    Public gTieu_de_chuc_danh3 As String = ""
    Public gTieu_de_chuc_danh4 As String = ""
    Public gTieu_de_chuc_danh5 As String = ""
    Public gTieu_de_chuc_danh6 As String = ""
    Public gTieu_de_nguoi_ky1 As String = ""
    Public gTieu_de_nguoi_ky2 As String = ""
    Public gTieu_de_nguoi_ky3 As String = ""
    Public gTieu_de_nguoi_ky4 As String = ""
    Public gTieu_de_nguoi_ky5 As String = ""
    Public gTieu_de_nguoi_ky6 As String = ""
    Public gisTieu_de_ngay_ky As Boolean = True
    Public _fullPatch As String = ""
    Public _patchReport As String = ""
    Public gPath As String = ""
    Public gURL As String = ""
    Public gAllowDesign As Boolean = False
    Public gAlowWidthGirdView As Boolean = False
    ''' <summary>
    ''' Starts at -1, so getGlobalHocKy returns -1 until a caller assigns a semester.
    ''' </summary>
    Private gHocKy As Integer = -1
    ''' <summary>
    ''' Raw school-year text as the caller set it; callers read it through getGlobalNamHoc, which
    ''' reduces it to a single year.
    ''' </summary>
    Private gNamHoc As String = ""
    Public gOptionSettingReport As New OptionSettingReport
    ''' <summary>
    ''' A range value such as "2023-2024" is cut at the dash to "2023". A plain number is returned
    ''' as it is. When neither check matches, including while nothing has been set, the current
    ''' calendar year is returned. The setter ignores null or empty input, so the previous year is
    ''' kept.
    ''' </summary>
    Public Property getGlobalNamHoc() As String
        Get
            If IsNienKhoa(gNamHoc) Then
                Return gNamHoc.Split("-")(0)
            ElseIf IsNumeric(gNamHoc) Then
                Return gNamHoc
            Else
                Return DateTime.Now.Year
            End If
        End Get
        Set(value As String)
            If Not String.IsNullOrEmpty(value) Then
                gNamHoc = value
            End If
        End Set
    End Property
    Public Property getGlobalHocKy() As Integer
        Get
            Return gHocKy
        End Get
        Set(value As Integer)
            If Not String.IsNullOrEmpty(value) Then
                gHocKy = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Must run before report layouts are loaded from gPath. For example, an entry assembly at
    ''' C:\App\PLANMAN.exe gives gPath "C:\App\ReportLayouts\" with a trailing slash, so callers can
    ''' append a file name directly.
    ''' </summary>
    Public Sub SetValues()
        _fullPatch = System.Reflection.Assembly.GetEntryAssembly.Location.ToString()
        _patchReport = System.IO.Path.GetDirectoryName(_fullPatch)
        gPath = _patchReport + "\ReportLayouts\"
        gIsConnectedNetwork = Connect_data.IsConnectedNetwork()
    End Sub
    Public gOsVersion As OsVersion = OsVersion.Window10

    ''' <summary>
    ''' Config rows that leave any of the four settings empty are skipped. For the others, the year
    ''' list is widened by NamHocBienDoDaoDong on each side and gaps are filled. One table named
    ''' TableName_SSYY is then made or synced for every year and semester pair. Any exception stops
    ''' the whole run and is shown to the user, so tables after the failing one are left untouched.
    ''' </summary>
    Public Sub GenBangTuDong()
        Try
            ' Lấy danh sách các bảng cần tạo
            Dim idaTableGen As DataTable = Connect.SelectTable("SELECT * FROM dbo.Plan_TableAutoGenerator", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' The list of existing tables is read once, before any CREATE runs, so a table made
            ' earlier in this same call does not appear in it. Because of the five-minute cache, a
            ' second call soon after may also miss tables that were just made.
            Dim idaTable As DataTable = Connect.SelectTable("SELECT * FROM sys.tables", False, CacheConnect.CacheExpiryTime.FiveMinutes)

            ' Duyệt qua từng bảng
            For Each idrTableGen As DataRow In idaTableGen.Rows
                If Not String.IsNullOrEmpty(idrTableGen("TableName").ToString) And
                   Not String.IsNullOrEmpty(idrTableGen("HocKyTSql").ToString) And
                   Not String.IsNullOrEmpty(idrTableGen("NamHocTSql").ToString) And
                   Not String.IsNullOrEmpty(idrTableGen("NamHocBienDoDaoDong").ToString) Then

                    Dim tableName As String = idrTableGen("TableName").ToString
                    Dim tableNameItem As String = ""

                    ' Lấy dữ liệu bảng học kỳ và năm học
                    Dim hocKyData As DataTable = Connect.SelectTable(idrTableGen("HocKyTSql").ToString, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                    Dim namHocData As DataTable = Connect.SelectTable(idrTableGen("NamHocTSql").ToString, False, CacheConnect.CacheExpiryTime.FiveMinutes)

                    ' Xác định khoảng năm học
                    Dim biendo As Integer = CInt(idrTableGen("NamHocBienDoDaoDong").ToString)
                    ' The range comes from the "Nam" column. For example, years 2022 to 2024 with
                    ' biendo 1 widen to 2021 through 2025, and 2021 and 2025 are then added as
                    ' rows.
                    Dim minYear As Integer = getMinFilter(namHocData, "Nam")
                    Dim maxYear As Integer = getMaxFilter(namHocData, "Nam")
                    If biendo > 0 Then
                        minYear -= biendo
                        maxYear += biendo
                    End If

                    ' Bổ sung các năm còn thiếu trong khoảng năm học
                    For Year As Integer = minYear To maxYear
                        ' Only the "Nam" column is set on added rows, but the name loop below
                        ' reads column 0. The year query is therefore expected to return Nam as
                        ' its first column.
                        If namHocData.Select($"Nam = {Year}").Length = 0 Then
                            Dim dr = namHocData.NewRow
                            dr("Nam") = Year
                            namHocData.Rows.Add(dr)
                            namHocData.AcceptChanges()
                        End If
                    Next

                    ' Tạo các bảng theo từng năm và học kỳ
                    For Each namHoc As DataRow In namHocData.Rows
                        For Each hocKy As DataRow In hocKyData.Rows
                            ' Tạo tên bảng động theo quy tắc TableName_HocKyNamHoc
                            tableNameItem = $"{tableName}_{CInt(hocKy(0)).ToString("D2")}{namHoc(0).ToString.Substring(2, 2)}"

                            ' Kiểm tra xem bảng đã tồn tại chưa
                            Dim fReturnTable = idaTable.Select($"[name] = '{tableNameItem}'")
                            If fReturnTable.Length = 0 Then
                                ' Bảng chưa tồn tại, tạo mới
                                Connect.Execute($"SELECT * INTO {tableNameItem} FROM {tableName} WHERE 1 = 0")
                            Else
                                ' When the table already exists, each source column is compared
                                ' with the target's columns by name. Matching columns are altered
                                ' to the source type and nullability, and missing columns are
                                ' added.
                                Dim sQL As String = $"SELECT COLUMN_NAME, DATA_TYPE, CHARACTER_MAXIMUM_LENGTH, IS_NULLABLE, COLUMN_DEFAULT, NUMERIC_PRECISION, NUMERIC_SCALE FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = '{tableName}'"
                                Dim daTableColumns = Connect.SelectTable(sQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                                Dim sQLN As String = $"SELECT COLUMN_NAME, DATA_TYPE, CHARACTER_MAXIMUM_LENGTH, IS_NULLABLE, COLUMN_DEFAULT FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = '{tableNameItem}'"
                                Dim daTableColumnsN = Connect.SelectTable(sQLN, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                                For Each idrRowColumns As DataRow In daTableColumns.Rows
                                    Dim COLUMN_NAME = idrRowColumns("COLUMN_NAME").ToString()
                                    Dim DATA_TYPE = idrRowColumns("DATA_TYPE").ToString().ToUpper()
                                    ' SQL Server reports -1 here for MAX-sized types and NULL for
                                    ' types without a length, so NULL is turned into 0. The
                                    ' three-way check below relies on this to choose between
                                    ' "(n)", "(MAX)" and the precision and scale of DECIMAL or
                                    ' NUMERIC.
                                    Dim CHARACTER_MAXIMUM_LENGTH = IIf(String.IsNullOrEmpty(idrRowColumns("CHARACTER_MAXIMUM_LENGTH").ToString()), 0, idrRowColumns("CHARACTER_MAXIMUM_LENGTH"))
                                    Dim IS_NULLABLE = idrRowColumns("IS_NULLABLE").ToString().ToUpper()
                                    Dim COLUMN_DEFAULT = idrRowColumns("COLUMN_DEFAULT").ToString()

                                    Dim rowsF = daTableColumnsN.Select($"COLUMN_NAME = '{idrRowColumns("COLUMN_NAME")}'")
                                    If rowsF.Length = 1 Then
                                        ' ALTER COLUMN cannot carry a DEFAULT, so only the type,
                                        ' length and NOT NULL are applied to columns that already
                                        ' exist.
                                        Dim sqlQuery = $"ALTER TABLE dbo.{tableNameItem} ALTER COLUMN [{COLUMN_NAME}] {DATA_TYPE}"

                                        ' Thêm độ dài cho các kiểu dữ liệu có độ dài
                                        If CHARACTER_MAXIMUM_LENGTH > 0 Then
                                            sqlQuery &= "(" & CHARACTER_MAXIMUM_LENGTH.ToString() & ")"
                                        ElseIf CHARACTER_MAXIMUM_LENGTH = -1 Then
                                            sqlQuery &= "(MAX)"
                                        ElseIf DATA_TYPE = "DECIMAL" OrElse DATA_TYPE = "NUMERIC" Then
                                            sqlQuery &= "(" & idrRowColumns("NUMERIC_PRECISION").ToString() & "," & idrRowColumns("NUMERIC_SCALE").ToString() & ")"
                                        End If

                                        ' Thêm thuộc tính NULL/NOT NULL
                                        If IS_NULLABLE = "NO" Then
                                            sqlQuery += " NOT NULL"
                                        End If
                                        Connect.Execute(sqlQuery)
                                    Else
                                        Dim sqlQuery = $"ALTER TABLE dbo.{tableNameItem} ADD [{COLUMN_NAME}] {DATA_TYPE}"

                                        ' Thêm độ dài cho các kiểu dữ liệu có độ dài
                                        If CHARACTER_MAXIMUM_LENGTH > 0 Then
                                            sqlQuery += "(" & CHARACTER_MAXIMUM_LENGTH & ")"
                                        ElseIf CHARACTER_MAXIMUM_LENGTH = -1 Then
                                            sqlQuery += "(MAX)"
                                        ElseIf DATA_TYPE = "DECIMAL" OrElse DATA_TYPE = "NUMERIC" Then
                                            sqlQuery += "(" & idrRowColumns("NUMERIC_PRECISION").ToString() & "," & idrRowColumns("NUMERIC_SCALE").ToString() & ")"
                                        End If

                                        ' Thêm thuộc tính NULL/NOT NULL
                                        If IS_NULLABLE = "NO" Then
                                            ' When a NOT NULL column is added to a table that may
                                            ' hold rows, a default is needed to fill them. The
                                            ' source's default text from INFORMATION_SCHEMA
                                            ' already includes its parentheses and is appended
                                            ' verbatim.
                                            sqlQuery += " NOT NULL"
                                            If Not String.IsNullOrEmpty(COLUMN_DEFAULT) Then
                                                sqlQuery += " DEFAULT " & COLUMN_DEFAULT
                                            End If
                                        End If
                                        Connect.Execute(sqlQuery)
                                    End If

                                Next
                            End If
                        Next
                    Next
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Public Sub TachDataVeCacBangThanhVien()
        Try
            ' Lấy danh sách các bảng cần tạo
            Dim idaTableGen As DataTable = Connect.SelectTable("SELECT * FROM dbo.Plan_TableAutoGenerator", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            Dim idaTable As DataTable = Connect.SelectTable("SELECT * FROM sys.tables", False, CacheConnect.CacheExpiryTime.FiveMinutes)

            ' Duyệt qua từng bảng
            For Each idrTableGen As DataRow In idaTableGen.Rows
                If Not String.IsNullOrEmpty(idrTableGen("TableName").ToString) And
                   Not String.IsNullOrEmpty(idrTableGen("HocKyTSql").ToString) And
                   Not String.IsNullOrEmpty(idrTableGen("NamHocTSql").ToString) And
                   Not String.IsNullOrEmpty(idrTableGen("NamHocBienDoDaoDong").ToString) Then

                    Dim tableName As String = idrTableGen("TableName").ToString
                    Dim tableNameItem As String = ""

                    ' Lấy dữ liệu bảng học kỳ và năm học
                    Dim hocKyData As DataTable = Connect.SelectTable(idrTableGen("HocKyTSql").ToString, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                    Dim namHocData As DataTable = Connect.SelectTable(idrTableGen("NamHocTSql").ToString, False, CacheConnect.CacheExpiryTime.FiveMinutes)

                    ' Xác định khoảng năm học
                    Dim biendo As Integer = CInt(idrTableGen("NamHocBienDoDaoDong").ToString)
                    Dim minYear As Integer = getMinFilter(namHocData, "Nam")
                    Dim maxYear As Integer = getMaxFilter(namHocData, "Nam")
                    If biendo > 0 Then
                        minYear -= biendo
                        maxYear += biendo
                    End If

                    ' Bổ sung các năm còn thiếu trong khoảng năm học
                    For Year As Integer = minYear To maxYear - 1
                        If namHocData.Select($"Nam = {Year}").Length = 0 Then
                            Dim dr = namHocData.NewRow
                            dr("Nam") = Year
                            namHocData.Rows.Add(dr)
                            namHocData.AcceptChanges()
                        End If
                    Next

                    For Each namHoc As DataRow In namHocData.Rows
                        For Each hocKy As DataRow In hocKyData.Rows
                            ' Tạo tên bảng động theo quy tắc TableName_HocKyNamHoc
                            tableNameItem = $"{tableName}_{CInt(hocKy(0)).ToString("D2")}{namHoc(0).ToString.Substring(2, 2)}"

                            ' Kiểm tra xem bảng đã tồn tại chưa
                            Dim fReturnTable = idaTable.Select($"[name] = '{tableNameItem}'")
                            If fReturnTable.Length = 1 Then
                            End If

                        Next
                    Next
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Makes sure both columns exist, then writes Value into Ten_thanh_phan on every row whose
    ''' Thanh_phan matches. No match leaves the table unchanged. Errors, such as a Nothing Value,
    ''' are swallowed silently.
    ''' </summary>
    Public Sub AddValueQuyDinhTenLopTinChi(dt As DataTable, Value As Object, Thanh_phan As String)
        Try
            If Not dt.Columns.Contains("Ten_thanh_phan") Then
                dt.Columns.Add("Ten_thanh_phan", GetType(String))
            End If
            If Not dt.Columns.Contains("Thanh_phan") Then
                dt.Columns.Add("Thanh_phan", GetType(String))
            End If
            Dim rowsF = dt.Select($"Thanh_phan = '{Thanh_phan}'")
            For Each rowF In rowsF
                rowF("Ten_thanh_phan") = Value.ToString
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Joins Ten_thanh_phan across all rows in their current order with no separator. For example,
    ''' rows "K", "65" and "A" give "K65A". It returns "" when either column is missing, and a
    ''' DBNull cell adds nothing.
    ''' </summary>
    Public Function GetTenLopTinChi(dt As DataTable) As String
        Dim valueReturn = ""
        If Not dt.Columns.Contains("Ten_thanh_phan") Then
            Return valueReturn
        End If
        If Not dt.Columns.Contains("Thanh_phan") Then
            Return valueReturn
        End If
        For Each idrRow As DataRow In dt.Rows
            valueReturn += idrRow("Ten_thanh_phan").ToString
        Next
        Return valueReturn
    End Function
    ''' <summary>
    ''' Behaves exactly like AddValueQuyDinhTenLopTinChi and writes to the same Ten_thanh_phan
    ''' column.
    ''' </summary>
    Public Sub AddValueQuyDinhKyHieuLopTinChi(dt As DataTable, Value As Object, Thanh_phan As String)
        Try
            If Not dt.Columns.Contains("Ten_thanh_phan") Then
                dt.Columns.Add("Ten_thanh_phan", GetType(String))
            End If
            If Not dt.Columns.Contains("Thanh_phan") Then
                dt.Columns.Add("Thanh_phan", GetType(String))
            End If
            Dim rowsF = dt.Select($"Thanh_phan = '{Thanh_phan}'")
            For Each rowF In rowsF
                rowF("Ten_thanh_phan") = Value.ToString
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Joins the same Ten_thanh_phan column as GetTenLopTinChi, so both return the same text for
    ''' the same table.
    ''' </summary>
    Public Function GetKyHieuLopTinChi(dt As DataTable) As String
        Dim valueReturn = ""
        If Not dt.Columns.Contains("Ten_thanh_phan") Then
            Return valueReturn
        End If
        If Not dt.Columns.Contains("Thanh_phan") Then
            Return valueReturn
        End If
        For Each idrRow As DataRow In dt.Rows
            valueReturn += idrRow("Ten_thanh_phan").ToString
        Next
        Return valueReturn
    End Function
    ''' <summary>
    ''' Palette table with columns TT, Color1 and Color2, with each colour stored as "R,G,B" text.
    ''' It stays Nothing until KhoiTaoMauDoi runs, and GetColor1 and GetColor2 fall back to fixed
    ''' colours until then.
    ''' </summary>
    Public dtColor As DataTable
    Public Sub KhoiTaoMauDoi()
        ' Clears the history of random colours, so GenerateRandomColor may hand out earlier
        ' colours again after this call.
        gliColorGenerated = New List(Of Color)
        Dim dt As New DataTable
        dt.Columns.Add("TT")
        dt.Columns.Add("Color1")
        dt.Columns.Add("Color2")
        dt.Rows.Add(1, "82,139,139", "121,205,205")
        dt.Rows.Add(2, "238,124,107", "252,218,213")
        dt.Rows.Add(3, "240,156,66", "250,206,156")
        dt.Rows.Add(4, "156,153,0", "255,250,179")
        dt.Rows.Add(5, "91,189,43", "175,215,136")
        dt.Rows.Add(6, "0,174,114", "152,208,185")
        dt.Rows.Add(7, "0,178,191", "153,209,211")
        dt.Rows.Add(8, "148,170,214", "191,202,230")
        dt.Rows.Add(9, "130,115,176", "160,149,196")
        dt.Rows.Add(10, "170,135,184", "201,181,212")
        dt.Rows.Add(11, "197,124,172", "232,211,227")
        dt.Rows.Add(12, "246,178,151", "252,217,196")
        dt.Rows.Add(13, "236,135,14	", "245,177,109")
        dt.Rows.Add(14, "249,204,118", "254,235,208")
        dt.Rows.Add(15, "249,244,0", "255,250,179")
        dt.Rows.Add(16, "72,150,32", "91,189,43")

        ' Rows 17 to 32 repeat the colours of rows 1 to 16, so TT n and TT n+16 give the same
        ' pair.
        dt.Rows.Add(17, "82,139,139", "121,205,205")
        dt.Rows.Add(18, "238,124,107", "252,218,213")
        dt.Rows.Add(19, "240,156,66", "250,206,156")
        dt.Rows.Add(20, "156,153,0", "255,250,179")
        dt.Rows.Add(21, "91,189,43", "175,215,136")
        dt.Rows.Add(22, "0,174,114", "152,208,185")
        dt.Rows.Add(23, "0,178,191", "153,209,211")
        dt.Rows.Add(24, "148,170,214", "191,202,230")
        dt.Rows.Add(25, "130,115,176", "160,149,196")
        dt.Rows.Add(26, "170,135,184", "201,181,212")
        dt.Rows.Add(27, "197,124,172", "232,211,227")
        dt.Rows.Add(28, "246,178,151", "252,217,196")
        dt.Rows.Add(29, "236,135,14", "245,177,109")
        dt.Rows.Add(30, "249,204,118", "254,235,208")
        dt.Rows.Add(31, "249,244,0", "255,250,179")
        dt.Rows.Add(32, "72,150,32", "91,189,43")
        dtColor = dt
    End Sub
    Public gliColor As New List(Of MauSac)
    Public gliColorGenerated As New List(Of Color)
    Public Sub KhoiTaoMau()
        ' The file is read from the application base directory. If it is missing, gliColor keeps
        ' its current contents, which start empty.
        Dim jsonFilePath As String = AppDomain.CurrentDomain.BaseDirectory & "ColorData.json"
        ' Kiểm tra nếu file JSON tồn tại
        If System.IO.File.Exists(jsonFilePath) Then
            Dim jsonData As String = System.IO.File.ReadAllText(jsonFilePath)
            gliColor = JsonConvert.DeserializeObject(Of List(Of MauSac))(jsonData)
        End If
    End Sub
    ''' <summary>
    ''' Finds the row by TT and parses its Color1 text into RGB. For example, TT 3 gives
    ''' (240,156,66). If the table is unset or TT is not found, Salmon is returned.
    ''' </summary>
    Public Function GetColor1(TT As Integer) As Color
        If IsNothing(dtColor) Then
            Return Color.Salmon
        End If
        ' The TT column was added without a type, so it holds strings and the filter compares TT
        ' as quoted text.
        Dim rows() As DataRow = dtColor.Select("TT = '" & TT & "'")
        If rows.Length > 0 Then
            Dim words() As String = rows(0)("Color1").ToString().Split(New Char() {","c})
            Return Color.FromArgb(CInt(words(0)), CInt(words(1)), CInt(words(2)))
        Else
            Return Color.Salmon
        End If
    End Function
    ''' <summary>
    ''' Same lookup as GetColor1 but reads Color2, with SeaShell as the fallback.
    ''' </summary>
    Public Function GetColor2(TT As Integer) As Color
        If IsNothing(dtColor) Then
            Return Color.SeaShell
        End If
        Dim rows() As DataRow = dtColor.Select("TT = '" & TT & "'")
        If rows.Length > 0 Then
            Dim words() As String = rows(0)("Color2").ToString().Split(New Char() {","c})
            Return Color.FromArgb(CInt(words(0)), CInt(words(1)), CInt(words(2)))
        Else
            Return Color.SeaShell
        End If
    End Function
    ''' <summary>
    ''' With an empty palette, each channel is fully random from 0 to 255. Otherwise a random
    ''' palette entry is taken, with its colorName read as hex digits without the leading "#".
    ''' </summary>
    Public Function GetColorRandom() As Color
        Dim rd As New Random
        If gliColor.Count = 0 Then
            Dim r As Integer = rd.Next(256)
            Dim g As Integer = rd.Next(256)
            Dim b As Integer = rd.Next(256)
            Return Color.FromArgb(r, g, b)
        End If
        Dim index = rd.Next(gliColor.Count)
        Dim selectedColor As String = gliColor(index).colorName

        Dim htmlNCol = System.Drawing.ColorTranslator.FromHtml("#" & selectedColor)
        Return htmlNCol
    End Function
    ''' <summary>
    ''' Uses the palette entry at the index when there is one. Beyond the palette it returns a
    ''' random colour whose red and blue are kept at 77 or more, and which is not recorded in
    ''' gliColorGenerated.
    ''' </summary>
    Public Function GetColorRandom(index As Integer) As Color
        If index >= gliColor.Count Then
            Dim rd As New Random
            Dim r As Integer = rd.Next(77, 256)
            Dim g As Integer = rd.Next(256)
            Dim b As Integer = rd.Next(77, 256)
            Return Color.FromArgb(r, g, b)
        End If
        Dim selectedColor As String = gliColor(index).colorName
        Dim htmlNCol = System.Drawing.ColorTranslator.FromHtml("#" & selectedColor)
        Return htmlNCol
    End Function
    ''' <summary>
    ''' Returns the palette's hex text as stored. For an index beyond the palette it returns the
    ''' random colour's Color.Name, which for a colour built from ARGB values is eight hex digits
    ''' that include the alpha.
    ''' </summary>
    Public Function GetColorNameRandom(index As Integer) As String
        If index >= gliColor.Count Then
            Dim rd As New Random
            Dim r As Integer = rd.Next(77, 256)
            Dim g As Integer = rd.Next(256)
            Dim b As Integer = rd.Next(77, 256)
            Return Color.FromArgb(r, g, b).Name
        End If
        Dim selectedColor As String = gliColor(index).colorName
        Return selectedColor
    End Function
    ''' <summary>
    ''' Draws colours until one differs from textColor by at least minColorDifference in summed
    ''' channel distance. Every draw, even a rejected one, is recorded by GenerateRandomColor. For
    ''' example, black text needs only one draw, because red and blue of 77 or more already give at
    ''' least 154, which is above 50.
    ''' </summary>
    Public Function GetBackgroundColorRandom(textColor As Color, Optional minColorDifference As Integer = 50) As Color
        Dim rd As New Random
        Dim backgroundColor As Color
        Do
            backgroundColor = GenerateRandomColor()
        Loop While ColorDifference(backgroundColor, textColor) < minColorDifference

        Return backgroundColor
    End Function
    ''' <summary>
    ''' Redraws until the colour is not in gliColorGenerated, then records it, so colours stay
    ''' unique until KhoiTaoMauDoi clears the list. Red and blue are drawn from 77 to 255, and green
    ''' from 0 to 255.
    ''' </summary>
    Public Function GenerateRandomColor() As Color
        Dim newColor As Color

        Do
            Dim rd As New Random
            Dim r As Integer = rd.Next(77, 256)
            Dim g As Integer = rd.Next(256)
            Dim b As Integer = rd.Next(77, 256)

            newColor = Color.FromArgb(r, g, b)
        Loop While gliColorGenerated.Contains(newColor)

        gliColorGenerated.Add(newColor)
        Return newColor
    End Function

    ''' <summary>
    ''' Sums the absolute R, G and B differences, so the result ranges from 0 to 765. For example,
    ''' (255,0,0) against (0,0,255) gives 510. The channels are widened to Short before subtracting,
    ''' because subtracting one Byte from another overflows when the result is negative.
    ''' </summary>
    Public Function ColorDifference(ByVal color1 As Color, ByVal color2 As Color) As Integer
        Dim rDiff As Short = System.Math.Abs(CShort(color1.R) - CShort(color2.R))
        Dim gDiff As Short = System.Math.Abs(CShort(color1.G) - CShort(color2.G))
        Dim bDiff As Short = System.Math.Abs(CShort(color1.B) - CShort(color2.B))
        Return CShort(rDiff + gDiff + bDiff)
    End Function
    ''' <summary>
    ''' A new three-row lookup table is built on each call. Its Hoc_lai codes are 0 for a first
    ''' attempt, 1 for a retake and 2 for a course taken again to improve the grade.
    ''' </summary>
    Public Function dmTinhChatDangKyMon() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("Hoc_lai", GetType(Integer))
        dt.Columns.Add("Ten_loai", GetType(String))
        dt.Rows.Add(0, "Học đi")
        dt.Rows.Add(1, "Học lại")
        dt.Rows.Add(2, "Học cải thiện")
        Return dt
    End Function
End Module
