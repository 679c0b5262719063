''' <summary>
''' Creates and maintains per-year copies of tables listed in dbo.Plan_TableAutoGenerator, and fills
''' them with each year's rows. Both handlers read that config table and a snapshot of sys.tables,
''' then build the same sorted list of years for each valid config row. The list is the years
''' returned by the row's NamHocTSql query, gaps filled and widened by NamHocBienDoDaoDong, and each
''' year names a target table like Source_19. The structure button creates or reshapes these
''' targets, and the data button refills only targets already present in its snapshot, so structure
''' must run first.
''' </summary>
Public Class lorlaVia_GenBangVaCauTrucBang
    Private Sub lorlaVia_GenBangVaCauTrucBang_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' For each configured table and each year, creates the year table as an empty copy of the
    ''' source or, if it already exists, brings its columns in line with the source's current
    ''' columns.
    ''' </summary>
    Private Sub btnTachCauTrucBang_Click(sender As Object, e As EventArgs) Handles btnTachCauTrucBang.Click

        Try
            ' Both lookups are read once before any loop. The sys.tables snapshot is never
            ' refreshed, so a table created below still counts as missing if the same name comes
            ' up again in this run.
            Dim dt As DataTable = ESSConnect.Connect.SelectTable("SELECT * FROM dbo.Plan_TableAutoGenerator", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            Dim dtSqlTable As DataTable = ESSConnect.Connect.SelectTable("SELECT * FROM sys.tables", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            For Each dr As DataRow In dt.Rows
                ' A config row is skipped unless all four fields have text; DBNull.ToString gives
                ' an empty string, so NULL columns also skip the row.
                If Not String.IsNullOrEmpty(dr("TableName").ToString) And Not String.IsNullOrEmpty(dr("HocKyTSql").ToString) And Not String.IsNullOrEmpty(dr("NamHocTSql").ToString) And Not String.IsNullOrEmpty(dr("NamHocBienDoDaoDong").ToString) Then
                    Dim strTableName, strNewTableName As String
                    strTableName = dr("TableName").ToString
                    strNewTableName = ""
                    Dim dtHocKy As DataTable = ESSConnect.Connect.SelectTable(dr("HocKyTSql").ToString, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                    Dim dtNamHoc As DataTable = ESSConnect.Connect.SelectTable(dr("NamHocTSql").ToString, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                    ' The string is converted to Integer implicitly, so non-numeric text throws
                    ' and lands in the Catch, which ends the whole run.
                    Dim intNamHocBienDo As Integer = dr("NamHocBienDoDaoDong").ToString
                    Dim intMinNamHoc As Integer = mdlCommon.getMinFilter(dtNamHoc, "Nam")
                    Dim intMaxNamHoc As Integer = mdlCommon.getMaxFilter(dtNamHoc, "Nam")
                    ' A zero or negative padding leaves the range at the actual min and max years.
                    If intNamHocBienDo > 0 Then
                        intMinNamHoc = intMinNamHoc - intNamHocBienDo
                        intMaxNamHoc = intMaxNamHoc + intNamHocBienDo
                    End If
                    ' Fills gaps up to and including intMaxNamHoc, e.g. years {2019, 2021}
                    ' with padding 1 loop 2018..2022 and add 2018, 2020 and 2022.
                    For i As Integer = intMinNamHoc To intMaxNamHoc
                        ' Only missing years are added; years already returned by the query stay
                        ' as they are.
                        If dtNamHoc.Select(String.Format("Nam = {0}", i)).Length = 0 Then
                            Dim drNamHoc As DataRow = dtNamHoc.NewRow
                            drNamHoc("Nam") = i
                            dtNamHoc.Rows.Add(drNamHoc)
                            dtNamHoc.AcceptChanges()
                        End If

                    Next
                    ' Sorting and copying through ToTable makes the tables get created in
                    ' ascending year order.
                    dtNamHoc.DefaultView.Sort = "Nam"
                    dtNamHoc = dtNamHoc.DefaultView.ToTable

                    For Each drNamHoc As DataRow In dtNamHoc.Rows
                        ' The suffix is the third and fourth characters of the year, e.g. 2019 for
                        ' STU_X gives STU_X_19. A year text shorter than four characters throws
                        ' and ends the run.
                        strNewTableName = String.Format("{0}_{1}", strTableName, drNamHoc(0).ToString.Substring(2, 2))
                        Dim arrCreateTable() As DataRow = dtSqlTable.Select(String.Format("[name] = '{0}'", strNewTableName))
                        If arrCreateTable.Length = 0 Then

                            ' SELECT INTO with an always-false filter copies the source's column
                            ' list and types and no rows.
                            ESSConnect.Connect.Execute(String.Format("SELECT * INTO {0} FROM {1} WHERE 1 = 0", strNewTableName, strTableName))
                        Else
                            Dim strSqlCauTrucBang, strSqlNewCauTrucBang As String
                            ' The source query also reads precision and scale because they are
                            ' needed to rebuild DECIMAL and NUMERIC types. The target query only
                            ' has to say whether a column name exists.
                            strSqlCauTrucBang = String.Format("SELECT COLUMN_NAME, DATA_TYPE, CHARACTER_MAXIMUM_LENGTH, IS_NULLABLE, COLUMN_DEFAULT, NUMERIC_PRECISION, NUMERIC_SCALE FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = '{0}'", strTableName)
                            strSqlNewCauTrucBang = String.Format("SELECT COLUMN_NAME, DATA_TYPE, CHARACTER_MAXIMUM_LENGTH, IS_NULLABLE, COLUMN_DEFAULT FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = '{0}'", strNewTableName)
                            Dim dtCauTrucBang As DataTable = ESSConnect.Connect.SelectTable(strSqlCauTrucBang, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                            Dim dtNewCauTrucBang As DataTable = ESSConnect.Connect.SelectTable(strSqlNewCauTrucBang, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

                            For Each drCauTrucBang As DataRow In dtCauTrucBang.Rows
                                Dim strColumnName = drCauTrucBang("COLUMN_NAME").ToString
                                Dim strDataType = drCauTrucBang("DATA_TYPE").ToString.ToUpper
                                ' CHARACTER_MAXIMUM_LENGTH is NULL for non-character types, which
                                ' maps to 0 so no length is added, and it is -1 for MAX types. IIf
                                ' returns Object, so the comparisons below are late-bound.
                                Dim strMaxLenght = IIf(String.IsNullOrEmpty(drCauTrucBang("CHARACTER_MAXIMUM_LENGTH").ToString) = True, 0, drCauTrucBang("CHARACTER_MAXIMUM_LENGTH"))
                                Dim strMaxNull = drCauTrucBang("IS_NULLABLE").ToString.ToUpper
                                Dim strDefaule = drCauTrucBang("COLUMN_DEFAULT").ToString
                                Dim arrNewCTB() As DataRow = dtNewCauTrucBang.Select(String.Format("COLUMN_NAME = '{0}'", drCauTrucBang("COLUMN_NAME")))
                                ' A column present once in the target is re-declared from the
                                ' source. Otherwise it is added. Columns that exist only in the
                                ' target are never dropped.
                                If arrNewCTB.Length = 1 Then
                                    Dim strSql As String = String.Format("ALTER TABLE dbo.{0} ALTER COLUMN [{1}] {2}", strNewTableName, strColumnName, strDataType)
                                    If strMaxLenght > 0 Then strSql += "(" + strMaxLenght.ToString + ")"
                                    If strMaxLenght = -1 Then strSql += "(MAX)"
                                    ' Example: a source column Diem of type decimal(18,2) that is
                                    ' not nullable gives "ALTER TABLE dbo.X_19 ALTER COLUMN [Diem]
                                    ' DECIMAL(18,2) NOT NULL".
                                    If strDataType = "DECIMAL" Or strDataType = "NUMERIC" Then strSql += "(" & drCauTrucBang("NUMERIC_PRECISION").ToString & "," & drCauTrucBang("NUMERIC_SCALE").ToString & ")"
                                    ' Only NOT NULL is ever appended; a nullable source column
                                    ' gets no nullability clause.
                                    If strMaxNull = "NO" Then strSql += " NOT NULL"
                                    ESSConnect.Connect.Execute(strSql)
                                Else
                                    Dim strSql As String = String.Format("ALTER TABLE dbo.{0} ADD [{1}] {2}", strNewTableName, strColumnName, strDataType)
                                    If strMaxLenght > 0 Then strSql += "(" & strMaxLenght & ")"
                                    If strMaxLenght = -1 Then strSql += "(MAX)"
                                    If strDataType = "DECIMAL" Or strDataType = "NUMERIC" Then strSql += "(" & drCauTrucBang("NUMERIC_PRECISION").ToString & "," & drCauTrucBang("NUMERIC_SCALE").ToString & ")"
                                    If strMaxNull = "NO" Then strSql += " NOT NULL"
                                    ' The default is appended exactly as INFORMATION_SCHEMA stores
                                    ' it, e.g. ((0)). Defaults are set only when a column is
                                    ' added, never in the ALTER COLUMN branch.
                                    If Not String.IsNullOrEmpty(strDefaule) Then strSql += " DEFAULT " + strDefaule
                                    ESSConnect.Connect.Execute(strSql)
                                End If
                            Next
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
            ' The first error stops all remaining years and config rows. Statements already
            ' executed stay in effect.
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' For each configured table and year, replaces the contents of the matching year table with
    ''' the source rows belonging to that year.
    ''' </summary>
    Private Sub btnTachData_Click(sender As Object, e As EventArgs) Handles btnTachData.Click

        Try
            Dim dt As DataTable = ESSConnect.Connect.SelectTable("SELECT * FROM dbo.Plan_TableAutoGenerator", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            Dim dtSqlTable As DataTable = ESSConnect.Connect.SelectTable("SELECT * FROM sys.tables", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            For Each dr As DataRow In dt.Rows
                If Not String.IsNullOrEmpty(dr("TableName").ToString) And Not String.IsNullOrEmpty(dr("HocKyTSql").ToString) And Not String.IsNullOrEmpty(dr("NamHocTSql").ToString) And Not String.IsNullOrEmpty(dr("NamHocBienDoDaoDong").ToString) Then
                    Dim strTableName, strNewTableName As String
                    strTableName = dr("TableName").ToString
                    strNewTableName = ""
                    Dim dtHocKy As DataTable = ESSConnect.Connect.SelectTable(dr("HocKyTSql").ToString, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                    Dim dtNamHoc As DataTable = ESSConnect.Connect.SelectTable(dr("NamHocTSql").ToString, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                    ' The year list is built exactly as in the structure handler, so both handlers
                    ' arrive at the same target table names.
                    Dim intNamHocBienDo As Integer = dr("NamHocBienDoDaoDong").ToString
                    Dim intMinNamHoc As Integer = mdlCommon.getMinFilter(dtNamHoc, "Nam")
                    Dim intMaxNamHoc As Integer = mdlCommon.getMaxFilter(dtNamHoc, "Nam")
                    If intNamHocBienDo > 0 Then
                        intMinNamHoc = intMinNamHoc - intNamHocBienDo
                        intMaxNamHoc = intMaxNamHoc + intNamHocBienDo
                    End If
                    For i As Integer = intMinNamHoc To intMaxNamHoc
                        If dtNamHoc.Select(String.Format("Nam = {0}", i)).Length = 0 Then
                            Dim drNamHoc As DataRow = dtNamHoc.NewRow
                            drNamHoc("Nam") = i
                            dtNamHoc.Rows.Add(drNamHoc)
                            dtNamHoc.AcceptChanges()
                        End If

                    Next
                    dtNamHoc.DefaultView.Sort = "Nam"
                    dtNamHoc = dtNamHoc.DefaultView.ToTable
                    For Each drNamHoc As DataRow In dtNamHoc.Rows
                        strNewTableName = String.Format("{0}_{1}", strTableName, drNamHoc(0).ToString.Substring(2, 2))
                        Dim arrCreateTable() As DataRow = dtSqlTable.Select(String.Format("[name] = '{0}'", strNewTableName))
                        ' Only targets found in the start-of-run sys.tables snapshot are refilled;
                        ' missing year tables are skipped silently.
                        If arrCreateTable.Length = 1 Then
                            Dim strSql As String = ""

                            ' Only these four source tables have a year query. For any other
                            ' table, Continue For moves to the next year, so its year tables are
                            ' never touched.
                            Select Case strTableName
                                Case "STU_DanhSachLopTinChi"
                                    ' Each query joins up the chain to PLAN_HocKyDangKy_TC.
                                    ' SUBSTRING starting at 0 with length 5 returns the first four
                                    ' characters of Nam_hoc, so a value like 2019-2020 matches
                                    ' year 2019.
                                    strSql = String.Format("SELECT a.* FROM dbo.STU_DanhSachLopTinChi a JOIN 
dbo.PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN 
dbo.PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN 
dbo.PLAN_HocKyDangKy_TC d ON d.Ky_dang_ky = c.Ky_dang_ky 
WHERE SUBSTRING(d.Nam_hoc,0,5) = {0}", drNamHoc("Nam"))
                                Case "PLAN_LopTinChi_TC"
                                    strSql = String.Format("SELECT a.* FROM dbo.PLAN_LopTinChi_TC a JOIN 
dbo.PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc JOIN 
dbo.PLAN_HocKyDangKy_TC c ON c.Ky_dang_ky =b.Ky_dang_ky 
WHERE SUBSTRING(c.Nam_hoc,0,5) = {0}", drNamHoc("Nam"))
                                Case "PLAN_MonTinChi_TC"
                                    strSql = String.Format("SELECT b.* FROM dbo.PLAN_MonTinChi_TC b JOIN
dbo.PLAN_HocKyDangKy_TC c ON c.Ky_dang_ky =b.Ky_dang_ky 
WHERE SUBSTRING(c.Nam_hoc,0,5) = {0}", drNamHoc("Nam"))

                                Case "PLAN_SukiensTinChi_TC"
                                    strSql = String.Format("SELECT a.* FROM dbo.PLAN_SukiensTinChi_TC a JOIN 
dbo.PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN 
dbo.PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN 
dbo.PLAN_HocKyDangKy_TC d ON d.Ky_dang_ky = c.Ky_dang_ky 
WHERE SUBSTRING(d.Nam_hoc,0,5) = {0}", drNamHoc("Nam"))
                                Case Else
                                    Continue For
                            End Select
                            ' The target is emptied before the select, so every run fully replaces
                            ' its contents. If the select or write then fails, the table stays
                            ' empty until a later run succeeds.
                            ESSConnect.Connect.Execute(String.Format("TRUNCATE TABLE {0}", strNewTableName))
                            Dim dt1 As DataTable = ESSConnect.Connect.SelectTable(strSql, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                            ' The rows read from the source are passed to WriteToTable along with
                            ' the year table's name.
                            ESSConnect.Connect.WriteToTable(dt1, strNewTableName)
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
            ' Same handling as the structure button: one message for the first error, and the
            ' tables already refilled keep their new contents.
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
