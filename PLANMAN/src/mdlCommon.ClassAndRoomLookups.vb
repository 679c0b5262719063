' Helpers that fill WinForms and DevExpress pickers with department, major, class and room lists,
' merge equal-valued Excel cells, load the class-period table for a term, and set up an OpenID
' Connect client. Each fill routine first gets a DataTable, from a stored procedure through
' Connect.SelectTableSP or from SQL built in the method, and then clears and rebinds the target
' control, so calling it again replaces the earlier list. Several routines map items by column
' position: column 0 is the key and column 1 is the display text. The query that feeds them has to
' return its columns in that order.
Imports ESS.Utility
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Repository
Imports ESS.BUSINESS
Imports ESS.OBJECTS
Imports TorvoLor
Imports API
Imports ESSConnect
Partial Module mdlCommon
#Region "Common Functions"
#Region "Fillcombo"
    ''' <summary>
    ''' Binds a LookUpEdit to rows of dmBoMon, with ID_bm as the value and Bo_mon as the text. An
    ''' ID_khoa of 0 or less adds no filter, so every row is listed.
    ''' </summary>
    Public Sub FillLuBoMon(ByVal LookUpEdit As DevExpress.XtraEditors.LookUpEdit, Optional ID_khoa As Integer = 0)
        Dim query As String
        ' The constant WHERE 1=1 lets each optional filter be appended with a leading And.
        query = "Select * FROM dbo.dmBoMon WHERE 1=1 "
        If ID_khoa > 0 Then query &= " And ID_khoa = " & ID_khoa
        Dim dt As DataTable = Nothing
        ' The table is requested with the one-hour expiry setting, the same setting the
        ' stored-procedure loaders below use.
        dt = Connect.SelectTable(query, True, CacheConnect.CacheExpiryTime.OneHour)
        Dim dnc As New List(Of LookUpColumn_Info)(New LookUpColumn_Info() {
                                                New LookUpColumn_Info("Bo_mon", "Bộ môn", 40)
                                                })
        ' DataSource is cleared before the settings change and is assigned again afterwards, so
        ' the control rebinds to the new table.
        LookUpEdit.Properties.DataSource = Nothing
        LookUpEdit.Properties.SearchMode = SearchMode.AutoComplete
        LookUpEdit.Properties.DataSource = dt
        LookUpEdit.Properties.ValueMember = "ID_bm"
        LookUpEdit.Properties.DisplayMember = "Bo_mon"
        LookUpEdit.Properties.NullText = "Bộ môn"
        LookUpEdit.Properties.BestFitMode = BestFitMode.BestFitResizePopup
        ' Columns from an earlier call are removed and rebuilt from dnc, so the popup always shows
        ' only the columns defined above.
        LookUpEdit.Properties.Columns.Clear()
        LookUpEdit.Properties.TextEditStyle = TextEditStyles.Standard
        If Not IsNothing(dnc) Then
            Dim clo As LookUpColumnInfo
            For Each c In dnc
                clo = New LookUpColumnInfo(c.Fieldname)
                clo.Caption = c.Caption
                clo.Width = c.Width
                LookUpEdit.Properties.Columns.Add(clo)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Loads majors from PLAN_STU_ChuyeNganh_LoadAll and passes the table to FillCombo. Unused
    ''' filters are sent as 0, and the stored procedure decides what 0 means.
    ''' </summary>
    Public Sub FillChuyenNganh(ByVal cmbChuyenNganh As System.Windows.Forms.ComboBox, Optional ID_he As Integer = 0, Optional ID_khoa As Integer = 0, Optional Khoa_hoc As Integer = 0)
        Dim prm() As SqlParameter = New SqlParameter(2) {}
        prm(0) = New SqlParameter("@ID_he", ID_he)
        prm(1) = New SqlParameter("@ID_khoa", ID_khoa)
        prm(2) = New SqlParameter("@Khoa_hoc", Khoa_hoc)
        Dim dtChuyenNganh As DataTable = Connect.SelectTableSP("PLAN_STU_ChuyeNganh_LoadAll", prm, True, CacheConnect.CacheExpiryTime.OneHour)
        FillCombo(cmbChuyenNganh, dtChuyenNganh)
    End Sub

    ''' <summary>
    ''' Same query as FillChuyenNganh, but bound to a LookUpEdit by column name. The popup shows the
    ''' code and name columns at widths 20 and 110, and ID_chuyen_nganh is stored as the value.
    ''' </summary>
    Public Sub FillLuChuyenNganh(ByVal LookUpEdit As DevExpress.XtraEditors.LookUpEdit, Optional ID_he As Integer = 0, Optional ID_khoa As Integer = 0, Optional Khoa_hoc As Integer = 0)
        Dim prm() As SqlParameter = New SqlParameter(2) {}
        prm(0) = New SqlParameter("@ID_he", ID_he)
        prm(1) = New SqlParameter("@ID_khoa", ID_khoa)
        prm(2) = New SqlParameter("@Khoa_hoc", Khoa_hoc)
        Dim dtChuyenNganh As DataTable = Connect.SelectTableSP("PLAN_STU_ChuyeNganh_LoadAll", prm, True, CacheConnect.CacheExpiryTime.OneHour)

        Dim dnc As New List(Of LookUpColumn_Info)(New LookUpColumn_Info() {
                                                      New LookUpColumn_Info("Ma_chuyen_nganh", "Mã chuyên ngành", 20),
                                                      New LookUpColumn_Info("Chuyen_nganh", "Chuyên ngành", 110)
                                                      })
        LookUpEdit.Properties.DataSource = Nothing
        LookUpEdit.Properties.SearchMode = SearchMode.AutoComplete
        LookUpEdit.Properties.DataSource = dtChuyenNganh
        LookUpEdit.Properties.ValueMember = "ID_chuyen_nganh"
        LookUpEdit.Properties.DisplayMember = "Chuyen_nganh"
        LookUpEdit.Properties.NullText = "Chuyên ngành"
        LookUpEdit.Properties.BestFitMode = BestFitMode.BestFitResizePopup
        LookUpEdit.Properties.Columns.Clear()
        LookUpEdit.Properties.TextEditStyle = TextEditStyles.Standard
        If Not IsNothing(dnc) Then
            Dim clo As LookUpColumnInfo
            For Each c In dnc
                clo = New LookUpColumnInfo(c.Fieldname)
                clo.Caption = c.Caption
                clo.Width = c.Width
                LookUpEdit.Properties.Columns.Add(clo)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Plain ComboBox version: the four filters go to STU_Lop_LoadAll, and binding is left to
    ''' FillCombo.
    ''' </summary>
    Public Sub FillLop(ByVal cmbLop As System.Windows.Forms.ComboBox, Optional ID_he As Integer = 0, Optional ID_khoa As Integer = 0, Optional Khoa_hoc As Integer = 0, Optional ID_chuyen_nganh As Integer = 0)
        Dim prm() As SqlParameter = New SqlParameter(3) {}
        prm(0) = New SqlParameter("@ID_he", ID_he)
        prm(1) = New SqlParameter("@ID_khoa", ID_khoa)
        prm(2) = New SqlParameter("@Khoa_hoc", Khoa_hoc)
        prm(3) = New SqlParameter("@ID_chuyen_nganh", ID_chuyen_nganh)
        Dim dt As DataTable = Connect.SelectTableSP("STU_Lop_LoadAll", prm, True, CacheConnect.CacheExpiryTime.OneHour)
        FillCombo(cmbLop, dt)
    End Sub
    ''' <summary>
    ''' Checked-combo version that adds the campus filter and calls STU_Lop_LoadAll_CoSo.
    ''' </summary>
    Public Sub FillLop(ByVal cmbLop As DevExpress.XtraEditors.CheckedComboBoxEdit, Optional ID_he As Integer = 0, Optional ID_khoa As Integer = 0, Optional Khoa_hoc As Integer = 0, Optional ID_chuyen_nganh As Integer = 0, Optional ID_co_so_dao_tao As Integer = 0)
        Dim prm() As SqlParameter = New SqlParameter(4) {}
        prm(0) = New SqlParameter("@ID_he", ID_he)
        prm(1) = New SqlParameter("@ID_khoa", ID_khoa)
        prm(2) = New SqlParameter("@Khoa_hoc", Khoa_hoc)
        prm(3) = New SqlParameter("@ID_chuyen_nganh", ID_chuyen_nganh)
        prm(4) = New SqlParameter("@ID_co_so", ID_co_so_dao_tao)
        Dim dtLop As DataTable = Connect.SelectTableSP("STU_Lop_LoadAll_CoSo", prm, True, CacheConnect.CacheExpiryTime.OneHour)
        cmbLop.Properties.DataSource = dtLop
        ' Display and value are taken by position, column 1 and column 0, so the procedure's
        ' result must keep the class name second and the ID first.
        cmbLop.Properties.DisplayMember = dtLop.Columns(1).ColumnName
        cmbLop.Properties.ValueMember = dtLop.Columns(0).ColumnName
    End Sub
    ''' <summary>
    ''' Like the campus version, but it also passes term and school year to STU_Lop_LoadAll_TKB.
    ''' Nam_hoc defaults to an empty string, not to 0.
    ''' </summary>
    Public Sub FillLopTKB(ByVal cmbLop As DevExpress.XtraEditors.CheckedComboBoxEdit, Optional ID_he As Integer = 0, Optional ID_khoa As Integer = 0, Optional Khoa_hoc As Integer = 0, Optional ID_chuyen_nganh As Integer = 0, Optional ID_co_so_dao_tao As Integer = 0, Optional Hoc_ky As Integer = 0, Optional Nam_hoc As String = "")
        Dim prm() As SqlParameter = New SqlParameter(6) {}
        prm(0) = New SqlParameter("@ID_he", ID_he)
        prm(1) = New SqlParameter("@ID_khoa", ID_khoa)
        prm(2) = New SqlParameter("@Khoa_hoc", Khoa_hoc)
        prm(3) = New SqlParameter("@ID_chuyen_nganh", ID_chuyen_nganh)
        prm(4) = New SqlParameter("@ID_co_so", ID_co_so_dao_tao)
        prm(5) = New SqlParameter("@Hoc_ky", Hoc_ky)
        prm(6) = New SqlParameter("@Nam_hoc", Nam_hoc)
        Dim dtLop As DataTable = Connect.SelectTableSP("STU_Lop_LoadAll_TKB", prm, True, CacheConnect.CacheExpiryTime.OneHour)
        cmbLop.Properties.DataSource = dtLop
        cmbLop.Properties.DisplayMember = dtLop.Columns(1).ColumnName
        cmbLop.Properties.ValueMember = dtLop.Columns(0).ColumnName
    End Sub
    ''' <summary>
    ''' Rebuilds the token list from STU_Lop_LoadAll_CoSo, creating one token for each returned row.
    ''' </summary>
    Public Sub FillTokenEditLop(ByVal TokenEditLop As DevExpress.XtraEditors.TokenEdit, Optional ID_he As Integer = 0, Optional ID_khoa As Integer = 0, Optional Khoa_hoc As Integer = 0, Optional ID_chuyen_nganh As Integer = 0, Optional ID_co_so_dao_tao As Integer = 0)
        Dim dtLop As DataTable = Nothing
        Dim prm() As SqlParameter = New SqlParameter(4) {}
        prm(0) = New SqlParameter("@ID_he", ID_he)
        prm(1) = New SqlParameter("@ID_khoa", ID_khoa)
        prm(2) = New SqlParameter("@Khoa_hoc", Khoa_hoc)
        prm(3) = New SqlParameter("@ID_chuyen_nganh", ID_chuyen_nganh)
        prm(4) = New SqlParameter("@ID_co_so", ID_co_so_dao_tao)
        dtLop = Connect.SelectTableSP("STU_Lop_LoadAll_CoSo", prm, True, CacheConnect.CacheExpiryTime.OneHour)
        ' Clearing first stops tokens from an earlier filter from building up across repeated
        ' calls.
        TokenEditLop.Properties.Tokens.Clear()
        For Each r As DataRow In dtLop.Rows
            Dim token As New DevExpress.XtraEditors.TokenEditToken
            ' Token text comes from column 1 and the token value from column 0, the same
            ' positional rule the checked-combo fillers use.
            token.Description = r(dtLop.Columns(1).ColumnName)
            token.Value = r(dtLop.Columns(0).ColumnName)
            TokenEditLop.Properties.Tokens.Add(token)
        Next
    End Sub
    ''' <summary>
    ''' Token version of the term-specific class list. It uses the same seven parameters as
    ''' FillLopTKB.
    ''' </summary>
    Public Sub FillTokenEditLopTKB(ByVal TokenEditLop As DevExpress.XtraEditors.TokenEdit, Optional ID_he As Integer = 0, Optional ID_khoa As Integer = 0, Optional Khoa_hoc As Integer = 0, Optional ID_chuyen_nganh As Integer = 0, Optional ID_co_so_dao_tao As Integer = 0, Optional Hoc_ky As Integer = 0, Optional Nam_hoc As String = "")
        Dim dtLop As DataTable = Nothing
        Dim prm() As SqlParameter = New SqlParameter(6) {}
        prm(0) = New SqlParameter("@ID_he", ID_he)
        prm(1) = New SqlParameter("@ID_khoa", ID_khoa)
        prm(2) = New SqlParameter("@Khoa_hoc", Khoa_hoc)
        prm(3) = New SqlParameter("@ID_chuyen_nganh", ID_chuyen_nganh)
        prm(4) = New SqlParameter("@ID_co_so", ID_co_so_dao_tao)
        prm(5) = New SqlParameter("@Hoc_ky", Hoc_ky)
        prm(6) = New SqlParameter("@Nam_hoc", Nam_hoc)
        dtLop = Connect.SelectTableSP("STU_Lop_LoadAll_TKB", prm, True, CacheConnect.CacheExpiryTime.OneHour)
        TokenEditLop.Properties.Tokens.Clear()
        For Each r As DataRow In dtLop.Rows
            Dim token As New DevExpress.XtraEditors.TokenEditToken
            token.Description = r(dtLop.Columns(1).ColumnName)
            token.Value = r(dtLop.Columns(0).ColumnName)
            TokenEditLop.Properties.Tokens.Add(token)
        Next
    End Sub

    ''' <summary>
    ''' Lists classes with Ra_truong = 0 straight from STU_Lop, adding a condition only for each
    ''' filter greater than 0. For example, ID_he = 2 with the rest left at 0 adds only "And ID_he =
    ''' 2".
    ''' </summary>
    Public Sub FillTokenEditLopHanhChinhTKB(ByVal TokenEditLop As DevExpress.XtraEditors.TokenEdit, Optional ID_he As Integer = 0, Optional ID_khoa As Integer = 0, Optional Khoa_hoc As Integer = 0, Optional ID_chuyen_nganh As Integer = 0, Optional ID_co_so_dao_tao As Integer = 0)
        Try
            ' The select list is ID_lop then Ten_lop, which matches the positional mapping below:
            ' value from column 0, text from column 1.
            Dim query = "Select ID_lop, Ten_lop FROM dbo.STU_Lop WHERE Ra_truong = 0"
            If ID_he > 0 Then query &= " And ID_he = " & ID_he
            If ID_khoa > 0 Then query &= " And ID_khoa = " & ID_khoa
            If Khoa_hoc > 0 Then query &= " And Khoa_hoc = " & Khoa_hoc
            If ID_chuyen_nganh > 0 Then query &= " And ID_chuyen_nganh = " & ID_chuyen_nganh
            If ID_co_so_dao_tao > 0 Then query &= " And ID_co_so_dt = " & ID_co_so_dao_tao


            ' This list is requested with False and the five-minute expiry, unlike the
            ' procedure-based loaders, which use True and one hour.
            Dim dt = Connect.SelectTable(query, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            TokenEditLop.Properties.Tokens.Clear()
            For Each r As DataRow In dt.Rows
                Dim token As New DevExpress.XtraEditors.TokenEditToken
                token.Description = r(dt.Columns(1).ColumnName)
                token.Value = r(dt.Columns(0).ColumnName)
                TokenEditLop.Properties.Tokens.Add(token)
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Binds a GridLookUpEdit to the term-specific class list. Unlike the token and checked
    ''' versions, it maps by name.
    ''' </summary>
    Public Sub FillLockUpEditLopTKB(ByVal luLop As DevExpress.XtraEditors.GridLookUpEdit, Optional ID_he As Integer = 0, Optional ID_khoa As Integer = 0, Optional Khoa_hoc As Integer = 0, Optional ID_chuyen_nganh As Integer = 0, Optional ID_co_so As Integer = 0, Optional Hoc_ky As Integer = 0, Optional Nam_hoc As String = "")
        Dim dtLop As DataTable = Nothing
        Dim prm() As SqlParameter = New SqlParameter(6) {}
        prm(0) = New SqlParameter("@ID_he", ID_he)
        prm(1) = New SqlParameter("@ID_khoa", ID_khoa)
        prm(2) = New SqlParameter("@Khoa_hoc", Khoa_hoc)
        prm(3) = New SqlParameter("@ID_chuyen_nganh", ID_chuyen_nganh)
        prm(4) = New SqlParameter("@ID_co_so", ID_co_so)
        prm(5) = New SqlParameter("@Hoc_ky", Hoc_ky)
        prm(6) = New SqlParameter("@Nam_hoc", Nam_hoc)
        dtLop = Connect.SelectTableSP("STU_Lop_LoadAll_TKB", prm, True, CacheConnect.CacheExpiryTime.OneHour)
        luLop.Properties.DataSource = dtLop
        ' Binding by name means STU_Lop_LoadAll_TKB must return columns called ID_lop and Ten_lop,
        ' whatever their order.
        luLop.Properties.ValueMember = "ID_lop"
        luLop.Properties.DisplayMember = "Ten_lop"
    End Sub

    ''' <summary>
    ''' Binds rooms from TKB_LoadDanhSachPhongHoc, filtered by campus, building and floor. Each
    ''' filter defaults to 0.
    ''' </summary>
    Public Sub FillLockUpEditPhongHoc(ByVal luPhongHoc As DevExpress.XtraEditors.GridLookUpEdit, Optional ID_co_so As Integer = 0, Optional ID_nha As Integer = 0, Optional ID_tang As Integer = 0)

        Dim dtLop As DataTable = Nothing
        Dim prm() As SqlParameter = New SqlParameter(2) {}

        prm(0) = New SqlParameter("@ID_co_so", ID_co_so)
        prm(1) = New SqlParameter("@ID_nha", ID_nha)
        prm(2) = New SqlParameter("@ID_tang", ID_tang)
        dtLop = Connect.SelectTableSP("TKB_LoadDanhSachPhongHoc", prm, True, CacheConnect.CacheExpiryTime.OneHour)
        luPhongHoc.Properties.DataSource = dtLop
        ' The room ID is stored as the value and So_phong is shown, so the procedure must return
        ' both column names.
        luPhongHoc.Properties.ValueMember = "ID_phong"
        luPhongHoc.Properties.DisplayMember = "So_phong"
    End Sub

    ''' <summary>
    ''' Fills tokens from a table the caller supplies. Column 0 becomes the value and column 1 the
    ''' text, so the table needs at least two columns.
    ''' </summary>
    Public Sub FillTokenEdit(ByVal TokenEdit As DevExpress.XtraEditors.TokenEdit, ByVal dt As DataTable)

        ' Existing tokens are dropped first, so the control holds only this table's rows.
        TokenEdit.Properties.Tokens.Clear()
        For Each r As DataRow In dt.Rows
            Dim token As New DevExpress.XtraEditors.TokenEditToken
            token.Description = r(dt.Columns(1).ColumnName)
            token.Value = r(dt.Columns(0).ColumnName)
            TokenEdit.Properties.Tokens.Add(token)
        Next
    End Sub
    ''' <summary>
    ''' Runs the given SQL and builds tokens from the result. The statement must put the key first
    ''' and the text second.
    ''' </summary>
    Public Sub FillTokenEdit(ByVal TokenEdit As DevExpress.XtraEditors.TokenEdit, ByVal SQL As String)
        ' The query goes through Connect with False and the five-minute expiry setting.
        Dim dt = Connect.SelectTable(SQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)

        TokenEdit.Properties.Tokens.Clear()
        For Each r As DataRow In dt.Rows
            Dim token As New DevExpress.XtraEditors.TokenEditToken
            token.Description = r(dt.Columns(1).ColumnName)
            token.Value = r(dt.Columns(0).ColumnName)
            TokenEdit.Properties.Tokens.Add(token)
        Next
    End Sub
    ''' <summary>
    ''' Returns an integer from Min up to but not including Max. For example, Random(1, 6) gives 1
    ''' to 5.
    ''' </summary>
    Public Function Random(ByVal Min As Integer, ByVal Max As Integer) As Integer
        ' Static keeps a single Random instance across calls, so rapid calls do not each create a
        ' new generator from a similar time-based seed.
        Static rnd As New System.Random()
        Return rnd.Next(Min, Max)
    End Function
    Public Function GetThamSoNgauNhien(ByVal dt As DataTable, ByVal Ten_tham_so_toi_thieu As String, ByVal Ten_tham_so_toi_da As String) As Integer
        Dim Min As Integer = 0
        Dim Max As Integer = 0
        Dim rows As DataRow() = dt.Select("Ten_tham_so = '" & Ten_tham_so_toi_thieu & "'")
        If rows.Length > 0 Then Min = rows(0)("Gia_tri")


        rows = dt.Select("Ten_tham_so = '" & Ten_tham_so_toi_da & "'")
        If rows.Length > 0 Then Max = rows(0)("Gia_tri")

        Return 0
    End Function
#End Region

#Region "Excel"
    ''' <summary>
    ''' Scans one row from the left. A run starts only at a non-empty cell, and empty cells are
    ''' skipped. Values A, A, empty, B, B in columns 1 to 5 merge A to B and D to E, and leave C
    ''' alone.
    ''' </summary>
    Public Sub MergeRowCellsSameValue(worksheet As OfficeOpenXml.ExcelWorksheet, row As Integer, Optional maxCol As Integer = 0) 'Tìm lần lượt giá trị các cột giồng nhau liên tiếp và merge lại
        Dim startCol = 1
        ' A maxCol of 0 means the last used column on the sheet.
        If maxCol = 0 Then maxCol = worksheet.Dimension.End.Column

        ' The loop condition uses <, because a run starting at maxCol itself has nothing to its
        ' right to merge with.
        While startCol < maxCol
            Dim startValue = worksheet.Cells(row, startCol).Text
            Dim nextCol = startCol + 1

            ' Empty cells never start a run, so a block of blank cells stays unmerged.
            If String.IsNullOrEmpty(startValue) Then
                startCol = nextCol
                Continue While
            End If

            ' The scan stops at maxCol, so a run that starts before maxCol ends there at the
            ' latest. For example, maxCol = 3 with "X" in columns 2 to 5 merges B to C.
            While nextCol <= maxCol AndAlso worksheet.Cells(row, nextCol).Text = startValue
                nextCol += 1
            End While

            ' A single cell (nextCol = startCol + 1) is not merged. Only runs of two or more cells
            ' are.
            If nextCol > startCol + 1 Then
                worksheet.Cells(row, startCol, row, nextCol - 1).Merge = True
            End If

            ' Jumping to nextCol skips the cells just merged, so each cell belongs to at most one
            ' merge.
            startCol = nextCol
        End While
    End Sub
    ''' <summary>
    ''' Merges vertical runs of equal text in one column, blank cells included. For values A, A, B
    ''' in rows 1 to 3: at i = 2 the next cell B differs, so rows 1 to 2 merge and startRow becomes
    ''' 3. At i = 3 the end is reached but 3 is not greater than startRow, so row 3 stays single.
    ''' </summary>
    Public Sub MergeColumCellsSameValue(worksheet As OfficeOpenXml.ExcelWorksheet, columnIndex As Integer)
        ' The loop runs over Dimension.Rows, a row count, and always starts at row 1.
        Dim maxRow = worksheet.Dimension.Rows

        Dim startRow = 1
        For i = 1 To maxRow
            Dim currentCell = worksheet.Cells(startRow, columnIndex)
            Dim nextCell = worksheet.Cells(i + 1, columnIndex)

            ' A run closes when the next cell's text differs or when the last row is reached.
            ' Without the i = maxRow check, a run reaching the bottom would never be merged.
            If i = maxRow OrElse currentCell.Text <> nextCell.Text Then
                ' The range is built from the run's first cell address to row i, and only when the
                ' run covers more than one row.
                If i > startRow Then worksheet.Cells(currentCell.Address & ":" & worksheet.Cells(i, columnIndex).Address).Merge = True
                startRow = i + 1
            End If
        Next
    End Sub
#End Region

#End Region
#Region "Danh mục"
    ''' <summary>
    ''' Returns the class periods for one term and school year. For each Tiet, ISNULL takes the
    ''' value from a matching dmGioHocRangBuoc override and otherwise the dmGioHoc default.
    ''' </summary>
    Public Function getDmGioHoc(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, Optional ID_he As Integer = 0) As DataTable
        Dim dt As DataTable = Nothing
        ' An override matches on Tiet when its term is in PLAN_HocKyDangKy_TC for the given Hoc_ky
        ' and Nam_hoc, and when ID_he is 0 or equals the override's ID_he. Single quotes in
        ' Nam_hoc are doubled before they go into the SQL. Because the join to dmCaHoc is an inner
        ' join, a period whose Ca has no dmCaHoc row is left out.
        Dim query As String = "WITH tbGioHoc AS( " & vbCrLf &
                              "Select DISTINCT gh.ID, gh.Tiet,ISNULL(ghrb.Gio_bat_dau,gh.Gio_bat_dau)Gio_bat_dau,ISNULL(ghrb.Gio_ket_thuc,gh.Gio_ket_thuc)Gio_ket_thuc," & vbCrLf &
                              "ISNULL(ghrb.Gio_bat_dau_code,gh.Gio_bat_dau_code)Gio_bat_dau_code,ISNULL(ghrb.Gio_ket_thuc_code,gh.Gio_ket_thuc_code)Gio_ket_thuc_code," & vbCrLf &
                              "ISNULL(ghrb.Ca,gh.Ca)Ca,ISNULL(ghrb.TimeStart,gh.TimeStart)TimeStart,ISNULL(ghrb.TimeEnd,gh.TimeEnd)TimeEnd," & vbCrLf &
                              "ISNULL(ghrb.TimeStartPractice,gh.TimeStartPractice)TimeStartPractice,ISNULL(ghrb.TimeEndPractice,gh.TimeEndPractice)TimeEndPractice" & vbCrLf &
                              "FROM dmGioHoc gh LEFT JOIN" & vbCrLf &
                              $"(dmGioHocRangBuoc ghrb JOIN PLAN_HocKyDangKy_TC c ON (ghrb.Hoc_ky = c.Hoc_ky And ghrb.Nam_hoc = c.Nam_hoc And c.Hoc_ky = {Hoc_ky} And c.Nam_hoc = '{Replace(Nam_hoc, "'", "''")}'))" & vbCrLf &
                              $"ON gh.Tiet = ghrb.Tiet AND ( {ID_he} = 0 OR ghrb.ID_he = {ID_he}))" & vbCrLf &
                              "SELECT * FROM tbGioHoc JOIN " & vbCrLf &
                              "dbo.dmCaHoc ca ON ca.Ca = tbGioHoc.Ca"
        ' DISTINCT removes only identical rows. With ID_he = 0, several overrides for one Tiet can
        ' yield several rows for that period.
        dt = Connect.SelectTable(query, True, CacheConnect.CacheExpiryTime.OneHour)
        Return dt
    End Function

    ''' <summary>
    ''' Same override logic as the term and year overload, but the term is chosen through
    ''' PLAN_HocKyDangKy_TC.Ky_dang_ky.
    ''' </summary>
    Public Function getDmGioHoc(ByVal Ky_dang_ky As Integer, Optional ID_he As Integer = 0) As DataTable
        Dim dt As DataTable = Nothing
        ' Ky_dang_ky and ID_he are integers and are written into the SQL text directly, like the
        ' numeric values in the other overload.
        Dim query As String = "WITH tbGioHoc AS( " & vbCrLf &
                              "Select DISTINCT gh.ID, gh.Tiet,ISNULL(ghrb.Gio_bat_dau,gh.Gio_bat_dau)Gio_bat_dau,ISNULL(ghrb.Gio_ket_thuc,gh.Gio_ket_thuc)Gio_ket_thuc," & vbCrLf &
                              "ISNULL(ghrb.Gio_bat_dau_code,gh.Gio_bat_dau_code)Gio_bat_dau_code,ISNULL(ghrb.Gio_ket_thuc_code,gh.Gio_ket_thuc_code)Gio_ket_thuc_code," & vbCrLf &
                              "ISNULL(ghrb.Ca,gh.Ca)Ca,ISNULL(ghrb.TimeStart,gh.TimeStart)TimeStart,ISNULL(ghrb.TimeEnd,gh.TimeEnd)TimeEnd," & vbCrLf &
                              "ISNULL(ghrb.TimeStartPractice,gh.TimeStartPractice)TimeStartPractice,ISNULL(ghrb.TimeEndPractice,gh.TimeEndPractice)TimeEndPractice" & vbCrLf &
                              "FROM dmGioHoc gh LEFT JOIN" & vbCrLf &
                              $"(dmGioHocRangBuoc ghrb JOIN PLAN_HocKyDangKy_TC c ON (ghrb.Hoc_ky = c.Hoc_ky And ghrb.Nam_hoc = c.Nam_hoc And c.Ky_dang_ky = {Ky_dang_ky}))" & vbCrLf &
                              $"ON gh.Tiet = ghrb.Tiet AND ( {ID_he} = 0 OR ghrb.ID_he = {ID_he}))" & vbCrLf &
                              "SELECT * FROM tbGioHoc JOIN " & vbCrLf &
                              "dbo.dmCaHoc ca ON ca.Ca = tbGioHoc.Ca"
        dt = Connect.SelectTable(query, True, CacheConnect.CacheExpiryTime.OneHour)
        Return dt
    End Function
#End Region

#Region "SSO"
    Partial Public Class SSO
        ''' <summary>
        ''' The configured client, built once in the constructor. It is public, so callers use it
        ''' directly to sign in.
        ''' </summary>
        Public _oidcClient As IdentityModel.OidcClient.OidcClient
        ''' <summary>
        ''' Sets up the OpenID Connect client against the authority in gUrl_SSO and uses an embedded
        ''' browser window for the login page.
        ''' </summary>
        Public Sub New()

            Dim options = New IdentityModel.OidcClient.OidcClientOptions()
            options.Authority = gUrl_SSO
            options.ClientId = "YOUR_CLIENT_ID"
            options.ClientSecret = "YOUR_CLIENT_SECRET"
            ' Under OpenID Connect, the offline_access scope asks the provider to also issue a
            ' refresh token.
            options.Scope = "openid profile offline_access api1"
            options.RedirectUri = "http://localhost/signin-oidc"
            options.PostLogoutRedirectUri = "http://localhost/"
            ' The sign-in page opens in a WinForms WebView window of 1024 by 768, titled as the
            ' SSO login.
            options.Browser = New BrowerSSO.WinFormsWebView("Đăng nhập định danh SSO", 1024, 768)
            _oidcClient = New IdentityModel.OidcClient.OidcClient(options)
        End Sub


    End Class
#End Region

End Module
