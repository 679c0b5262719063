' Shared Windows Forms helpers: clearing a focused drop-down list, filtering digit keystrokes,
' binding ComboBoxes to query results or fixed lists of terms, years and rounds, reformatting date
' strings and removing duplicate rows from a DataTable. The permission helpers look up the current
' user's rights for a function in gobjUser.ESSQuyen and only ever disable Add, Edit, Delete and
' Save buttons, never re-enable them. SaveLog writes an event record with the user name, time and
' the first address of the local host. Four query helpers read exam and registration tables
' through ESSConnect.Connect, each with a five-minute cache expiry. UpdateDonGia runs a pricing
' stored procedure and then records it through SaveLog.
Imports System.Data.SqlClient
Imports System.IO
Partial Module mdlCommon
    ''' <summary>
    ''' Walks the controls of Obj with late binding and clears the selection of the focused
    ''' ComboBox, but only when it is a DropDownList, since the other styles accept typed text; any
    ''' error is shown through Thongbao instead of being raised.
    ''' </summary>
    Public Sub HandleCombo_Delkey(ByVal Obj As Object)
        Dim ControlCtl As Object
        Try
            For Each ControlCtl In Obj.Controls
                ' And, not AndAlso, so Focused is read on every control, not only on ComboBoxes.
                If TypeOf ControlCtl Is System.Windows.Forms.ComboBox And ControlCtl.Focused Then
                    If ControlCtl.DropDownStyle = ComboBoxStyle.DropDownList Then
                        ControlCtl.SelectedIndex = -1
                        ControlCtl.SelectedIndex = -1
                    End If
                ElseIf TypeOf ControlCtl Is System.Windows.Forms.Panel Then
                    HandleCombo_Delkey(ControlCtl)
                ElseIf TypeOf ControlCtl Is System.Windows.Forms.TabControl Then
                    ' Only the visible tab page is searched, because a focused combo can only sit
                    ' on the selected page.
                    HandleCombo_Delkey(ControlCtl.TabPages(ControlCtl.SelectedIndex))
                ElseIf TypeOf ControlCtl Is System.Windows.Forms.GroupBox Then
                    HandleCombo_Delkey(ControlCtl)
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the keystroke should be rejected, which suits assigning it to e.Handled in
    ''' a KeyPress handler. Backspace is always allowed. With an empty Str only the digits 0–9
    ''' (codes 48–57) pass. A non-empty Str lists extra characters to allow: with Str = ".," a '.'
    ''' returns False and an 'a' returns True.
    ''' </summary>
    Public Function HandleNumberKey(ByVal eKeyChar As System.Char, Optional ByVal Str As String = "") As Boolean
        Try
            HandleNumberKey = False
            ' Keys.Back is 8, the character code of Backspace, so Backspace leaves the function
            ' early with False.
            If Asc(eKeyChar) <> Keys.Back Then
                HandleNumberKey = False
            Else
                Exit Function
            End If
            If Str = "" Then
                If (Asc(eKeyChar) < 48 Or Asc(eKeyChar) > 57) Then
                    HandleNumberKey = True
                End If
                Exit Function
            End If
            ' A character found in Str is accepted before the digit test, so it passes even though
            ' it is not a digit.
            If (InStr(Str, eKeyChar) > 0) Then
                HandleNumberKey = False
                Exit Function
            End If
            If (Asc(eKeyChar) < 48 Or Asc(eKeyChar) > 57) Then
                HandleNumberKey = True
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function

    ''' <summary>
    ''' Places the icon of ErrPro beside Obj without blinking; calling it with the default empty
    ''' message removes the error icon again.
    ''' </summary>
    Public Sub SetErrPro(ByVal Obj As Object, _
                        ByVal ErrPro As ErrorProvider, _
                        Optional ByVal strMessage As String = "", _
                        Optional ByVal Align As ErrorIconAlignment = ErrorIconAlignment.MiddleLeft)
        ErrPro.SetIconAlignment(Obj, Align)
        ErrPro.BlinkStyle = ErrorBlinkStyle.NeverBlink
        ErrPro.SetError(Obj, strMessage)
    End Sub

    Public Sub FillCombo(ByVal ComboboxName As System.Windows.Forms.ComboBox, _
                        ByVal dt As Object, _
                        Optional ByVal ValueMemberField As String = "", _
                        Optional ByVal DisplayMemberField As String = "")
        Try
            ' A SQL text is read first; without member names, the first column is the value and the second the text.
            If TypeOf dt Is String Then dt = ESSConnect.Connect.SelectTable(CStr(dt))
            ' A DataView is unwrapped only to read its column names; any other object that is not
            ' a DataTable leaves tbl as Nothing, and reading its columns lands in the Catch.
            Dim tbl As DataTable = If(TypeOf dt Is DataView, CType(dt, DataView).Table, TryCast(dt, DataTable))
            If ValueMemberField = "" Then ValueMemberField = tbl.Columns(0).ColumnName
            ' Math.Min makes a one-column table use that single column for both the value and the
            ' text.
            If DisplayMemberField = "" Then DisplayMemberField = tbl.Columns(Math.Min(1, tbl.Columns.Count - 1)).ColumnName
            ' The data source is dropped before Items.Clear, because WinForms refuses to change
            ' Items while a DataSource is bound.
            ComboboxName.DataSource = Nothing
            ComboboxName.Items.Clear()
            ComboboxName.ValueMember = ValueMemberField
            ComboboxName.DisplayMember = DisplayMemberField
            ' dt is bound, not tbl, so a DataView keeps its own filter and sort in the list.
            ComboboxName.DataSource = dt
            ComboboxName.SelectedIndex = -1
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Steps one day at a time from currentDate, backward by default or forward when findBefore is
    ''' False, until the weekday matches, so at most six steps are taken. Example: from a Wednesday
    ''' looking for Monday before gives the date two days earlier; looking after gives five days
    ''' later.
    ''' </summary>
    Public Function FindDesiredDayOfWeek(ByVal currentDate As Date, _
                                        ByVal dayOfWeekDesired As DayOfWeek, _
                                        Optional ByVal findBefore As Boolean = True) As DateTime
        If currentDate.DayOfWeek = dayOfWeekDesired Then Return currentDate

        Dim addDay As Integer = -1
        If Not findBefore Then addDay = 1

        Do While True
            If currentDate.DayOfWeek = dayOfWeekDesired Then
                Exit Do
            Else
                currentDate = currentDate.AddDays(addDay)
            End If
        Loop

        Return currentDate
    End Function

    ''' <summary>
    ''' Returns a date string as dd/MM/yyyy, or DBNull.Value when the input cannot be read. Missing
    ''' parts are filled in first: "2023" becomes "01/01/2023" and "03/2023" becomes "01/03/2023".
    ''' CDate then reads the string under the current culture, which decides which part is taken as
    ''' day or month.
    ''' </summary>
    Public Function ConvertDate(ByVal sDate)
        Try
            Dim iMonth, iDay, iYear As String
            Dim sDates() As String = Split(sDate.ToString, "/")
            If sDates.Length = 1 Then
                sDate = "01/01/" & sDate.ToString
            ElseIf sDates.Length = 2 Then
                sDate = "01/" & sDate.ToString
            End If
            ' FormatNumber with no decimals gives "1" to "31", and Right("0" & x, 2) pads it to
            ' two digits, so day 5 becomes "05".
            iMonth = FormatNumber(Month(CDate(sDate)), 0, TriState.True)
            iDay = FormatNumber(DateAndTime.Day(CDate(sDate)), 0, TriState.True)
            iYear = CStr(Year(CDate(sDate)))
            ' The rebuilt string is checked again with IsDate; a result that does not read back as
            ' a date gives DBNull.Value.
            If IsDate(Right("0" & iDay, 2) & "/" & Right("0" & iMonth, 2) & "/" & iYear) Then
                ConvertDate = Right("0" & iDay, 2) & "/" & Right("0" & iMonth, 2) & "/" & iYear
            Else
                ConvertDate = DBNull.Value
            End If
        Catch ex As Exception
            ConvertDate = DBNull.Value
        End Try
    End Function

    ''' <summary>
    ''' Same input padding and parsing as ConvertDate, but the result is in MM/dd/yyyy order and is
    ''' not checked again with IsDate; an input that cannot be parsed gives DBNull.Value.
    ''' </summary>
    Public Function FomartDate(ByVal sDate)
        Try
            Dim iMonth, iDay, iYear As String
            Dim sDates() As String = Split(sDate.ToString, "/")
            If sDates.Length = 1 Then
                sDate = "01/01/" & sDate.ToString
            ElseIf sDates.Length = 2 Then
                sDate = "01/" & sDate.ToString
            End If
            iMonth = FormatNumber(Month(CDate(sDate)), 0, TriState.True)
            iDay = FormatNumber(DateAndTime.Day(CDate(sDate)), 0, TriState.True)
            iYear = CStr(Year(CDate(sDate)))
            FomartDate = Right("0" & iMonth, 2) & "/" & Right("0" & iDay, 2) & "/" & iYear
        Catch ex As Exception
            FomartDate = DBNull.Value
        End Try
    End Function


    ''' <summary>
    ''' Returns a new table holding only the listed columns, with one row per distinct combination
    ''' of their values. Rows are first sorted by those columns, so equal combinations lie next to
    ''' each other, and each row is compared only with the last kept values. Sorted rows
    ''' (A,1),(A,1),(B,2) give (A,1),(B,2).
    ''' </summary>
    Public Function SelectDistinct(ByVal SourceTable As DataTable, ByVal ParamArray FieldNames() As String) As DataTable
        If FieldNames Is Nothing OrElse FieldNames.Length = 0 Then Throw New ArgumentNullException("FieldNames")
        ' All slots start as Nothing, so fieldValuesAreEqual reports a difference and the first
        ' sorted row is always kept.
        Dim lastValues(FieldNames.Length - 1) As Object
        Dim newTable As New DataTable
        Dim fieldName As String
        For Each fieldName In FieldNames
            newTable.Columns.Add(fieldName, SourceTable.Columns(fieldName).DataType)
        Next
        ' An empty filter selects every row, and the joined names become the sort order, for
        ' example "Col1, Col2".
        For Each Row As DataRow In SourceTable.Select("", String.Join(", ", FieldNames))
            If Not fieldValuesAreEqual(lastValues, Row, FieldNames) Then
                newTable.Rows.Add(createRowClone(Row, newTable.NewRow, FieldNames))
                setLastValues(lastValues, Row, FieldNames)
            End If
        Next
        Return newTable
    End Function

    Private Function fieldValuesAreEqual(ByVal lastValues() As Object, ByVal currentRow As DataRow, ByVal fieldNames() As String) As Boolean
        Dim areEqual As Boolean = True
        For i As Integer = 0 To fieldNames.Length - 1
            ' A slot that is still Nothing counts as different; DBNull values are compared with
            ' Equals like any other value.
            If lastValues(i) Is Nothing OrElse Not lastValues(i).Equals(currentRow(fieldNames(i))) Then
                areEqual = False
                Exit For
            End If
        Next
        Return areEqual
    End Function

    Private Function createRowClone(ByVal sourceRow As DataRow, ByVal newRow As DataRow, ByVal fieldNames() As String) As DataRow
        For Each fieldName As String In fieldNames
            newRow(fieldName) = sourceRow(fieldName)
        Next
        Return newRow
    End Function

    ''' <summary>
    ''' Copies the current row's values into lastValues in place, so the next comparison in
    ''' SelectDistinct sees them.
    ''' </summary>
    Private Sub setLastValues(ByVal lastValues() As Object, ByVal sourceRow As DataRow, ByVal fieldNames() As String)
        For i As Integer = 0 To fieldNames.Length - 1
            lastValues(i) = sourceRow(fieldNames(i))
        Next
    End Sub

    ''' <summary>
    ''' Fills a term list with values 1 to 3 shown as "01" to "03". Months September to January
    ''' select term 1 and the rest select term 2, unless the global gHocKy is set to anything other
    ''' than -1, which then wins.
    ''' </summary>
    Public Sub Add_Hocky(ByVal ComboBoxName As System.Windows.Forms.ComboBox)
        Dim Index As Integer
        Dim ls As New ArrayList
        Try
            ComboBoxName.DataSource = Nothing
            ComboBoxName.Items.Clear()
            For Index = 1 To 3
                ls.Add(New cboData(Index, "0" & CStr(Index)))
            Next
            With ComboBoxName
                .DataSource = ls
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                If Today.Month >= 9 Or Today.Month <= 1 Then
                    .SelectedValue = 1
                Else
                    .SelectedValue = 2
                End If
                If Not gHocKy = -1 Then .SelectedValue = gHocKy
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Lists values 1 to 12, each shown as its own number, and then sets the selected value to 0.
    ''' </summary>
    Public Sub Add_Hocky10(ByVal ComboBoxName As System.Windows.Forms.ComboBox)
        Dim Index As Byte
        Dim ls As New ArrayList
        Try
            ComboBoxName.DataSource = Nothing
            ComboBoxName.Items.Clear()
            For Index = 1 To 12
                ls.Add(New cboData(Index, Index))
            Next
            With ComboBoxName
                .DataSource = ls
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                .SelectedValue = 0
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Lists eleven school years, from five before to five after the current year, each shown as a
    ''' pair such as "2024-2025" under the value of its first year. The default is the current year
    ''' from September on and the previous year before that; a non-empty gNamHoc replaces it with
    ''' CInt(getGlobalNamHoc).
    ''' </summary>
    Public Sub Add_Namhoc(ByVal ComboBoxName As System.Windows.Forms.ComboBox)
        Dim Index As Integer, iYear As Integer
        iYear = Today.Year
        Dim ls As New ArrayList
        Try
            ' Items are cleared only when a data source was bound, since Items cannot be changed
            ' while it is set.
            If (Not ComboBoxName.DataSource Is Nothing) Then
                ComboBoxName.DataSource = Nothing
                ComboBoxName.Items.Clear()
            End If
            For Index = iYear - 5 To iYear + 5
                ls.Add(New cboData(Index, CStr(Index) + "-" + CStr(Index + 1)))
            Next
            With ComboBoxName
                .DataSource = ls
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                If Today.Month >= 9 Then
                    .SelectedValue = iYear
                Else
                    .SelectedValue = iYear - 1
                End If
                If Not String.IsNullOrEmpty(gNamHoc) Then
                    .SelectedValue = CInt(getGlobalNamHoc)
                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Lists sixteen years, from ten years back to five ahead, and picks the current year from
    ''' September on, else the previous year.
    ''' </summary>
    Public Sub Add_Nam(ByVal ComboBoxName As System.Windows.Forms.ComboBox)
        Dim Index As Integer, iYear As Integer
        iYear = Today.Year
        Dim ls As New ArrayList
        Try
            ComboBoxName.DataSource = Nothing
            ComboBoxName.Items.Clear()

            For Index = iYear - 10 To iYear + 5
                ls.Add(New cboData(Index, Index.ToString))
            Next
            With ComboBoxName
                .DataSource = ls
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                If Today.Month >= 9 Then
                    .SelectedValue = iYear
                Else
                    .SelectedValue = iYear - 1
                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Lists rounds 1 to 10 and always starts on round 1.
    ''' </summary>
    Public Sub Add_Dot(ByVal ComboBoxName As System.Windows.Forms.ComboBox)
        Dim Index As Integer
        Dim ls As New ArrayList
        Try
            ComboBoxName.DataSource = Nothing
            ComboBoxName.Items.Clear()
            For Index = 1 To 10
                ls.Add(New cboData(Index, Index.ToString))
            Next
            With ComboBoxName
                .DataSource = ls
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                .SelectedValue = 1
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Lists twenty-one years, ten either side of the current year, with the same September rule
    ''' for the default selection.
    ''' </summary>
    Public Sub Add_Nam_NienKhoa(ByVal ComboBoxName As System.Windows.Forms.ComboBox)
        Dim Index As Integer, iYear As Integer
        iYear = Today.Year
        Dim ls As New ArrayList
        Try
            ComboBoxName.DataSource = Nothing
            ComboBoxName.Items.Clear()

            For Index = iYear - 10 To iYear + 10
                ls.Add(New cboData(Index, Index.ToString))
            Next
            With ComboBoxName
                .DataSource = ls
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                If Today.Month >= 9 Then
                    .SelectedValue = iYear
                Else
                    .SelectedValue = iYear - 1
                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Lấy quyền theo phân hệ từ tài khoản user cấp
    ''' </summary>
    Public Sub SetQuyenTruyCap(Optional ByVal cmdSave As Object = Nothing, _
                            Optional ByVal cmdAdd As Object = Nothing, _
                            Optional ByVal cmdEdit As Object = Nothing, _
                            Optional ByVal cmdDelete As Object = Nothing)
        ' Tim_idx gives a negative index when the user has no entry for gFunctionID, and then no
        ' button is disabled.
        Dim IDx As Integer = gobjUser.ESSQuyen.Tim_idx(gFunctionID)
        If IDx >= 0 Then
            ' Save is disabled whenever any one of the add, edit or delete rights is missing, so
            ' it stays enabled only when all three are granted.
            If Not CBool(gobjUser.ESSQuyen.Quyen(IDx).Them) Then
                If (Not cmdAdd Is Nothing) Then cmdAdd.Enabled = False
                If (Not cmdSave Is Nothing) Then cmdSave.Enabled = False
            End If
            If Not CBool(gobjUser.ESSQuyen.Quyen(IDx).Sua) Then
                If (Not cmdEdit Is Nothing) Then cmdEdit.Enabled = False
                If (Not cmdSave Is Nothing) Then cmdSave.Enabled = False
            End If
            If Not CBool(gobjUser.ESSQuyen.Quyen(IDx).Xoa) Then
                If (Not cmdDelete Is Nothing) Then cmdDelete.Enabled = False
                If (Not cmdSave Is Nothing) Then cmdSave.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lấy quyền theo đối tượng ESSUsersQuyen được chỉ định
    ''' </summary>
    Public Sub SetQuyenTruyCapByQuyen(ByVal ESSQuyen As ESS.Objects.ESSUsersQuyen, _
                            Optional ByVal cmdSave As Object = Nothing, _
                            Optional ByVal cmdAdd As Object = Nothing, _
                            Optional ByVal cmdEdit As Object = Nothing, _
                            Optional ByVal cmdDelete As Object = Nothing)

        ' Same rules as SetQuyenTruyCap, applied to a permission object the caller supplies
        ' instead of one looked up for gFunctionID.
        If Not CBool(ESSQuyen.Them) Then
            If (Not cmdAdd Is Nothing) Then cmdAdd.Enabled = False
            If (Not cmdSave Is Nothing) Then cmdSave.Enabled = False
        End If

        If Not CBool(ESSQuyen.Sua) Then
            If (Not cmdEdit Is Nothing) Then cmdEdit.Enabled = False
            If (Not cmdSave Is Nothing) Then cmdSave.Enabled = False
        End If

        If Not CBool(ESSQuyen.Xoa) Then
            If (Not cmdDelete Is Nothing) Then cmdDelete.Enabled = False
            If (Not cmdSave Is Nothing) Then cmdSave.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Returns the user's permission entry for the given function, or a newly constructed
    ''' ESSUsersQuyen when the user has none.
    ''' </summary>
    Public Function CheckQuyen(ByVal _gFunctionID As Integer) As ESS.Objects.ESSUsersQuyen
        Dim IDx As Integer = gobjUser.ESSQuyen.Tim_idx(_gFunctionID)
        If IDx >= 0 Then
            Return gobjUser.ESSQuyen.Quyen(IDx)
        Else

            Return New ESS.Objects.ESSUsersQuyen()
        End If
    End Function


    ''' <summary>
    ''' Builds one event record for the logged-in user with the current time and the first address
    ''' returned for the local host name, and passes it to the business layer to insert. ID_phan_he
    ''' is always 13 here.
    ''' </summary>
    Public Sub SaveLog(ByVal Su_kien As mdlEnumNConst.LoaiSuKien, ByVal Noi_dung As String)
        Dim log As New ESS.Objects.SuKienNguoiDung
        Dim log_business As New ESS.Bussines.SuKienNguoiDung_Bussines()
        Dim localIP As String

        Dim theHost As System.Net.IPHostEntry = System.Net.Dns.GetHostByName(System.Net.Dns.GetHostName())
        localIP = theHost.AddressList.GetValue(0).ToString
        log.ID_phan_he = 13
        log.Su_kien = Su_kien
        log.UserName = gobjUser.UserName
        log.Thoi_diem = Now
        log.May_tram = localIP
        log.Noi_dung = Noi_dung

        log_business.ThemMoi_SuKienNguoiDung(log)
    End Sub

    ''' <summary>
    ''' Same as the other overload, plus the function ID stored as text in Chuc_nang.
    ''' </summary>
    Public Sub SaveLog(ByVal ID_chuc_nang As Integer, ByVal Su_kien As mdlEnumNConst.LoaiSuKien, ByVal Noi_dung As String)
        Dim log As New ESS.Objects.SuKienNguoiDung
        Dim log_business As New ESS.Bussines.SuKienNguoiDung_Bussines()
        Dim localIP As String

        Dim theHost As System.Net.IPHostEntry = System.Net.Dns.GetHostByName(System.Net.Dns.GetHostName())
        localIP = theHost.AddressList.GetValue(0).ToString
        log.ID_phan_he = 13
        log.Chuc_nang = CStr(ID_chuc_nang)
        log.Su_kien = Su_kien
        log.UserName = gobjUser.UserName
        log.Thoi_diem = Now
        log.May_tram = localIP
        log.Noi_dung = Noi_dung
        log_business.ThemMoi_SuKienNguoiDung(log)
    End Sub

    ''' <summary>
    ''' Reads the lock_ds_lop flag for one registration period; returns False when the period has no
    ''' row or the table has no such column, and otherwise converts the first row's text value with
    ''' CBool.
    ''' </summary>
    Public Function GetLockKyDangKy(ByVal Ky_dang_ky As Integer) As Boolean
        Dim _return As Boolean = False
        Dim dt As DataTable
        dt = ESSConnect.Connect.SelectTable("SELECT * FROM dbo.PLAN_HocKyDangKy_TC WHERE Ky_dang_ky = " & Ky_dang_ky, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
        If (dt.Rows.Count > 0) Then
            If dt.Columns.Contains("lock_ds_lop") Then
                _return = CBool(dt.Rows(0)("lock_ds_lop").ToString)
            End If
        End If

        Return _return
    End Function

    ''' <summary>
    ''' Returns a message naming the exam room and SBD of the first exam-room entry found for this
    ''' student and credit class, or an empty string when there is none or the query fails.
    ''' </summary>
    Public Function KiemTraToChucThi(ByVal ID_sv As String, ByVal ID_lop_tc As Integer) As String
        Try
            Dim dt As DataTable = ESSConnect.Connect.SelectTable("SELECT b.Ten_phong, c.* FROM dbo.TCT_DotThi_Mon a JOIN " & vbCrLf & _
            "TCT_DotThi_Phong b ON b.ID_dot_thi = a.ID_dot_thi AND a.ID_mon = b.ID_mons JOIN " & vbCrLf & _
            "dbo.TCT_DotThi_ThiSinh c ON c.ID_dot_thi_phong = b.ID_dot_thi_phong " & vbCrLf & _
            "WHERE a.ID_lop_tc = " & ID_lop_tc & " AND c.ID_sv = '" & Replace(ID_sv, "'", "''") & "'", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            If (dt.Rows.Count > 0) Then
                Return "Sinh viên đang nằm trong ds thi phòng: " & dt.Rows(0)("Ten_phong").ToString & " - SBD: " & dt.Rows(0)("SBD").ToString
            End If
            Return ""
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Runs ACC_UpdateDonGia_SinhVienLopTinChi for one student and credit class, then logs the call
    ''' as an edit with both IDs in the text.
    ''' </summary>
    Public Sub UpdateDonGia(ByVal ID_sv As String, ByVal ID_lop_tc As Integer)
        Dim sParam(1) As SqlParameter
        sParam(0) = New SqlParameter("@ID_lop_tc", ID_lop_tc)
        sParam(1) = New SqlParameter("@ID_sv", ID_sv)
        ESSConnect.Connect.ExecuteSP("ACC_UpdateDonGia_SinhVienLopTinChi", sParam)
        SaveLog(mdlEnumNConst.LoaiSuKien.Sua, "Cập nhật đơn giá ACC_UpdateDonGia_SinhVienLopTinChi ID_sv=" & ID_sv & ", ID_lop_tc =" & ID_lop_tc)
    End Sub

    ''' <summary>
    ''' True when any detail row of this exam already has a So_phach other than empty or "0", or a
    ''' Tui_so above 0; any error gives False.
    ''' </summary>
    Public Function CheckDongTuiLapPhach(ByVal ID_thi As Integer) As Boolean
        Try
            Dim dt As DataTable = ESSConnect.Connect.SelectTable(String.Format("SELECT COUNT(*) FROM dbo.MARK_TochucThi_TC a JOIN " & vbCrLf & _
            "dbo.MARK_TochucThiChiTiet_TC b ON b.ID_thi = a.ID_thi " & vbCrLf & _
            "WHERE a.ID_thi = {0} AND ((ISNULL(b.So_phach,'') <> '' AND ISNULL(b.So_phach,'0') <> '0') OR ISNULL(b.Tui_so,0) >0)", ID_thi), False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            ' COUNT(*) always returns exactly one row, so row 0, column 0 holds the count.
            If (CInt(dt.Rows(0)(0).ToString) > 0) Then
                Return True
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True when any detail row of any exam in this exam batch has a non-empty So_phach or Tui_so;
    ''' unlike CheckDongTuiLapPhach, a value of "0" also counts here.
    ''' </summary>
    Public Function CheckKeHoachDongTuiLapPhach(ByVal ID_dot_thi As Integer) As Boolean
        Try
            Dim dt As DataTable = ESSConnect.Connect.SelectTable(String.Format("SELECT COUNT(*) FROM dbo.MARK_TochucThi_TC a JOIN " & vbCrLf & _
            "dbo.MARK_TochucThiChiTiet_TC b ON b.ID_thi = a.ID_thi " & vbCrLf & _
            "WHERE a.ID_dot_thi = {0} AND (ISNULL(So_phach,'') <> '' OR ISNULL(Tui_so,'') <> '')", ID_dot_thi), False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            If (CInt(dt.Rows(0)(0).ToString) > 0) Then
                Return True
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the executable's folder in lower case with "\Encodings\" added; the suffix is added
    ''' only when the folder does not already end in a backslash.
    ''' </summary>
    Private Function GetLocalDirectory() As String
        GetLocalDirectory = IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath).ToLower()
        If Right(GetLocalDirectory, 1) <> "\" Then
            GetLocalDirectory = GetLocalDirectory & "\Encodings\"
        End If
    End Function
End Module
