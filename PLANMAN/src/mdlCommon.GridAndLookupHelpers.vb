' Helpers shared by the planning screens: they convert between a term number, a course span and a
' school year, decrypt a Base64 TripleDES string, filter and mark rows of grid tables, and fill
' DevExpress lookups, checked combos and a C1FlexGrid from DataTables. The lookup and combo
' fillers share one convention: when no member names are given, column 0 is the value and column 1
' the shown text, and Khoa_hocs and AddItemLookUpEditNamHoc build two-column tables to suit it.
' Add stores a column caption as "text;width", and FormatFlexGrid later splits it into header text
' and width. Grid layouts are saved to and restored from XML files in the application folder,
' named after the form and the grid.
Imports ESSConnect
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraRichEdit.Fields.Expression
Imports System.Security.Cryptography
Imports System.IO
Imports DevExpress.XtraGrid.Views.BandedGrid

Partial Module mdlCommon

#Region "Funcitons"
    ''' <summary>
    ''' Gives the school year of the Ky_thu-th term counted from the first year of Nien_khoa, with
    ''' two terms per year. For example, Ky_thu 3 with "2020-2024" gives "2021-2022", and so does
    ''' Ky_thu 4.
    ''' </summary>
    Public Function getNamHoc(Ky_thu As Integer, Nien_khoa As String) As String
        Try
            Dim chon As Integer = 2
            ' When IsNienKhoa rejects the text or Ky_thu is 0 or less, the Integer -1 is returned,
            ' which reaches the caller as the string "-1".
            If IsNienKhoa(Nien_khoa) And Ky_thu > 0 Then
                ' Odd terms subtract 1 and even terms subtract 2, so the difference is always even
                ' and the division by 2 is exact. Ky_thu 3 gives (3-1)/2 = 1 and Ky_thu 4 gives
                ' (4-2)/2 = 1, both added to 2020.
                If (Ky_thu Mod 2) = 1 Then chon = 1
                Dim Nam As Integer = (Ky_thu - chon) / 2 + CInt(Left(Nien_khoa, 4))
                getNamHoc = String.Format("{0}-{1}", Nam, Nam + 1)
            Else
                Return -1
            End If

        Catch ex As Exception
            Throw (ex)
        End Try
    End Function

    Public Function Decrypt(ByVal cipherString As String, ByVal useHashing As Boolean) As String
        Dim keyArray As Byte()
        'get the byte code of the string
        Dim toDecryptArray As Byte() = Convert.FromBase64String(cipherString)

        If (useHashing) Then
            'if hashing was used get the hash code with regards to your key
            Dim hashmd5 As MD5CryptoServiceProvider = New MD5CryptoServiceProvider()
            ' The key is the 16-byte MD5 hash of the UTF-8 key text, a length that TripleDES
            ' accepts as a two-key key.
            keyArray = hashmd5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(""))
            'release any resource held by the MD5CryptoServiceProvider
            hashmd5.Clear()
        Else
            'if hashing was not implemented get the byte code of the key
            keyArray = System.Text.Encoding.UTF8.GetBytes("")
        End If

        ' ECB mode with PKCS7 padding and no IV, so the text must have been encrypted with the
        ' same key, mode and padding; otherwise TransformFinalBlock throws.
        Dim tdes As TripleDESCryptoServiceProvider = New TripleDESCryptoServiceProvider()
        tdes.Key = keyArray
        tdes.Mode = CipherMode.ECB
        tdes.Padding = PaddingMode.PKCS7

        Dim cTransform As ICryptoTransform = tdes.CreateDecryptor()
        Dim resultArray As Byte() = cTransform.TransformFinalBlock(toDecryptArray, 0, toDecryptArray.Length)
        'Release resources held by TripleDesCryptoServiceProvider
        tdes.Clear()
        'return the Clear decrypted TEXT
        Return System.Text.Encoding.UTF8.GetString(resultArray)
    End Function

    ''' <summary>
    ''' The same Khoa_hoc value is selected twice so that the table has a value column and a display
    ''' column, which is what the lookup fillers below take by default.
    ''' </summary>
    Public Function Khoa_hocs() As DataTable
        Dim dmu As New ESS.Bussines.DanhMuc_Bussines

        Return dmu.LoadDanhMuc("Select Distinct Khoa_hoc,Khoa_hoc AS Khoa_hoc1 from STU_LOP")
    End Function

    ''' <summary>
    ''' Numbers the terms from the start of the course of the first class matching ID_he and
    ''' Khoa_hoc, two per year, and returns the position of (Hoc_ky, Nam_hoc). For example,
    ''' "2020-2024" with Hoc_ky 1 and "2021-2022" gives 2020 → 1, 2; 2021 → 3.
    ''' </summary>
    Public Function Ky_thu(Hoc_ky As Integer, Nam_hoc As String, ID_he As Integer, Khoa_hoc As Integer) As Integer
        Dim kq As Integer
        Dim stt As Integer = 0
        Dim objL As New ESS.Bussines.Lop_BLL(gobjUser.dsID_lop, 0, 1, -1)
        Dim dv As DataView
        dv = objL.Lop1.DefaultView
        ' The filter is built by concatenating the two integers, and only row 0 of the matching
        ' classes supplies the course span.
        dv.RowFilter = "ID_he=" & ID_he & " AND Khoa_hoc=" & Khoa_hoc
        If (dv.Count > 0) Then
            Dim nklh As String = ""
            nklh = dv(0)("Nien_khoa")
            Dim ns As Integer = Left(nklh, 4)
            Dim ne As Integer = Right(nklh, 4)
            ' The loop also covers the year that starts at the end year ne. With no match, such as
            ' Hoc_ky 3, kq keeps its default of 0.
            For i As Integer = ns To ne
                Dim ns_ne As String
                ns_ne = i.ToString & "-" & (i + 1).ToString
                For k As Integer = 1 To 2
                    stt = stt + 1
                    If (k = Hoc_ky And ns_ne = Nam_hoc) Then
                        kq = stt
                        GoTo ketthuc_ky_thu
                    End If
                Next
            Next
        Else
            kq = 0
        End If


ketthuc_ky_thu:
        Return kq
    End Function

    ''' <summary>
    ''' Works on the table in place and also returns it. A table without an Active column is
    ''' returned untouched, without the Chon column being added.
    ''' </summary>
    Public Function LocTrangThaiGiaoVien(ByVal dt As DataTable) As DataTable
        If Not dt.Columns.Contains("Active") Then Return dt
        If Not dt.Columns.Contains("Chon") Then
            Dim column As DataColumn = New DataColumn()
            With column
                .DataType = GetType(Boolean)
                .ColumnName = "Chon"
                ' The Chon column starts at False for every row, including rows already present,
                ' so the check-box helpers find an unchecked column.
                .DefaultValue = False
            End With
            dt.Columns.Add(column)
        End If
        Dim bol As Object = Doc_tham_so("ChoPhepHienThiGiaoVienChuaActive")
        ' Inactive lecturers are dropped only when the parameter is exactly "0". Rows whose Active
        ' value is empty or DBNull are always kept.
        If bol = "0" Then
            ' The loop walks backwards so that RemoveAt does not shift rows that have not been
            ' visited yet.
            For i = dt.Rows.Count - 1 To 0 Step -1
                If Not (String.IsNullOrEmpty(dt.Rows(i)("Active").ToString)) Then
                    If Not CBool(dt.Rows(i)("Active")) Then dt.Rows.RemoveAt(i)
                End If
            Next
        End If
        Return dt
    End Function

    Public Function LocTrangThaiLopHanhChinh(ByVal dt As DataTable) As DataTable
        'Phải có cột này 
        If Not dt.Columns.Contains("Ra_truong") Then Return dt
        ' bol becomes 1 only for the parameter "1". Every other value, including a missing one,
        ' gives 0, and graduated classes are then removed.
        Dim bol As Integer = IIf(Doc_tham_so("isChoPhepHienThiLopRaTruong") = "1", 1, 0)
        If bol = "0" Then
            For i = dt.Rows.Count - 1 To 0 Step -1
                If Not (String.IsNullOrEmpty(dt.Rows(i)("Ra_truong").ToString)) Then
                    If CBool(dt.Rows(i)("Ra_truong")) Then dt.Rows.RemoveAt(i)
                End If
            Next
        End If
        Return dt
    End Function


    ''' <summary>
    ''' Sets FiledChon to CheckValue on every row of the underlying DataView whose FiledID value
    ''' also occurs in the table that GetFilteredGirdView returns for the view. Rows outside that
    ''' table are left unchanged.
    ''' </summary>
    Public Sub SetCheckBoxAll(view As ColumnView, FiledID As String, CheckValue As Boolean, Optional FiledChon As String = "Chon")
        Try
            If view Is Nothing Then Exit Sub
            Dim dv As DataView = TryCast(view.DataSource, DataView)
            ' Both a bound DataView and a bound DataTable are handled. With any other source, dv
            ' stays Nothing, the loop throws, and the catch ends the call with nothing changed.
            If dv Is Nothing AndAlso TypeOf view.DataSource Is DataTable Then dv = CType(view.DataSource, DataTable).DefaultView
            Dim filteredData As DataTable = GetFilteredGirdView(view).ToTable
            For i As Integer = 0 To dv.Count - 1
                ' The value is quoted inside Select, so FiledID is compared as text against each
                ' filtered row.
                Dim rows As DataRow() = filteredData.Select(String.Format("{0} = '{1}'", FiledID, dv(i)(FiledID).ToString))
                If rows.Length > 0 Then
                    dv(i)(FiledChon) = CheckValue
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' If the table already has columnName, the new column is discarded and the existing one is
    ''' left unchanged.
    ''' </summary>
    Public Sub Add(ByVal dt As DataTable, ByVal columnName As String, Optional dataType As Type = Nothing, Optional caption As String = "", Optional width As Integer = -1)
        Dim column As DataColumn = New DataColumn()
        column.ColumnName = columnName
        If dataType Is Nothing Then
            column.DataType = GetType(String)
        Else
            column.DataType = dataType
        End If
        ' The caption packs text and width for FormatFlexGrid. For example, caption "Điểm" and
        ' width 60 give "Điểm;60", and the default width gives "Điểm;-1", which FormatFlexGrid
        ' ignores because it is not positive.
        column.Caption = caption + ";" + width.ToString
        If Not dt.Columns.Contains(columnName) Then
            dt.Columns.Add(column)

        End If
    End Sub

    ''' <summary>
    ''' Format gridview for C1FlexGrid
    ''' </summary>
    ''' <param name="fg">Datasource is the dataview or datatable and paser the column name bang dau ; va do rong</param>
    Public Sub FormatFlexGrid(fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim ctl As Object = fg.DataSource
        Dim dt As DataTable
        ' A DataView source is copied with ToTable, so the caption rewrite below changes only the
        ' copy. A DataTable source has its captions rewritten in place.
        If ctl.GetType.Name = "DataView" Then
            dt = CType(ctl, DataView).ToTable()
        Else
            dt = CType(ctl, DataTable)
        End If
        ' Select the STT ID column cells (vertical merge, cols merge cannot be set on scrollable area)
        Dim sttCellRange As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, 0, 3, 0)
        sttCellRange.Data = "TT"
        ' Merge similar adjacent cells in fixed column
        fg.Cols(0).AllowMerging = True
        For i = 0 To dt.Columns.Count - 1
            fg.Cols(i + 1).AllowMerging = True
            fg.Cols(i + 1).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.GeneralCenter
            Dim columnName As String = dt.Columns(i).Caption
            Dim columnWidth As Double = -1
            If columnName.IndexOf(";") >= 0 Then
                ' The text after ";" is converted to Double. For "Số tiết;50", the width is 50 and
                ' the header text is "Số tiết".
                columnWidth = columnName.Substring(columnName.IndexOf(";") + 1, columnName.Length - columnName.IndexOf(";") - 1)
                columnName = columnName.Substring(0, columnName.IndexOf(";"))
            End If
            dt.Columns(i).Caption = columnName
            ' Hide the columns that have no header
            If dt.Columns(i).Caption = "" Then
                fg.Cols(i + 1).Width = 0
            End If
            ' Underscores split the caption across the three header rows. "A_B_C" puts A, B and C
            ' in rows 1, 2 and 3, a caption without "_" fills rows 1 to 3 with the same text, and
            ' two parts write no header text.
            Dim dacdiemProperty() As String = dt.Columns(i).Caption.Split("_")
            If dacdiemProperty.Length = 3 Then
                ' Select the merged header cell in the fixed area
                Dim headerRange1 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, i + 1, 1, i + 1)
                headerRange1.Data = dacdiemProperty(0)
                headerRange1.StyleDisplay.WordWrap = True

                Dim headerRange2 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(2, i + 1, 2, i + 1)
                headerRange2.Data = dacdiemProperty(1)
                headerRange2.StyleDisplay.WordWrap = True


                Dim headerRange3 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(3, i + 1, 3, i + 1)
                headerRange3.Data = dacdiemProperty(2)
                headerRange3.StyleDisplay.WordWrap = True
            ElseIf dacdiemProperty.Length = 2 Then
            ElseIf dacdiemProperty.Length = 1 Then
                Dim headerRange4 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, i + 1, 3, i + 1)
                headerRange4.Data = dacdiemProperty(0)
                headerRange4.StyleDisplay.WordWrap = True

            End If
            If columnWidth > 0 Then
                fg.Cols(i + 1).Width = columnWidth
            End If

        Next
    End Sub

    Public Sub GetColIndex(aString As String)
        Console.WriteLine(aString)
    End Sub

    ''' <summary>
    ''' Without member names, column 0 is the value and column 1 the display text, so the table then
    ''' needs at least two columns.
    ''' </summary>
    Sub FillCheckedCombobox(checkedCombobox As DevExpress.XtraEditors.CheckedComboBoxEdit, dt As DataTable, Optional valueMember As String = "" _
                            , Optional displayMember As String = "")
        checkedCombobox.Properties.DataSource = dt
        If valueMember <> "" Then
            checkedCombobox.Properties.ValueMember = valueMember
        Else
            checkedCombobox.Properties.ValueMember = dt.Columns(0).ColumnName
        End If
        If displayMember <> "" Then
            checkedCombobox.Properties.DisplayMember = displayMember
        Else
            checkedCombobox.Properties.DisplayMember = dt.Columns(1).ColumnName
        End If

    End Sub
    ''' <summary>
    ''' The result always starts with "-1": checked values 3 and 7 give "-1,3,7", and nothing
    ''' checked gives "-1".
    ''' </summary>
    Function GetSelectedValue(checkedCombobox As DevExpress.XtraEditors.CheckedComboBoxEdit) As String
        Dim checkItems As List(Of Object) = checkedCombobox.Properties.GetItems.GetCheckedValues()
        Dim value As String = "-1"
        For Each item In checkItems
            value = value & "," & item.ToString
        Next
        Return value
    End Function
    ''' <summary>
    ''' Joins the checked values with commas and drops the trailing one: 3 and 7 give "3,7", and
    ''' nothing checked gives "".
    ''' </summary>
    Function GetSelected(checkedCombobox As DevExpress.XtraEditors.CheckedComboBoxEdit) As String
        Dim checkItems As List(Of Object) = checkedCombobox.Properties.GetItems.GetCheckedValues()
        Dim value As String = ""
        For Each item In checkItems
            value = value & item.ToString & ","
        Next
        If value.Length > 1 Then
            value = value.Substring(0, value.Length - 1)
        End If
        Return value
    End Function
    ''' <summary>
    ''' Returns the last length characters. Null, empty or shorter input is returned unchanged, so
    ''' "2024" gives "24" and "5" gives "5".
    ''' </summary>
    Public Function SubRightStringByLength(input As String, Optional length As Integer = 2) As String
        If String.IsNullOrEmpty(input) OrElse input.Length < length Then
            Return input
        Else
            Return input.Substring(input.Length - length)
        End If
    End Function
    Public Function SubLeftStringByLength(input As String, Optional length As Integer = 2) As String
        If String.IsNullOrEmpty(input) OrElse input.Length < length Then
            Return input
        Else
            Return input.Substring(0, length)
        End If
    End Function
    ''' <summary>
    ''' "2020-2024" gives "2020", a plain number comes back as it is, and any other text gives the
    ''' current year.
    ''' </summary>
    Public Function ConvertNienKhoa2NamHoc(input As String) As String
        If IsNienKhoa(input) Then
            Dim parts() As String = input.Split("-")
            Return parts(0)
        ElseIf IsNumeric(input) Then
            Return input
        End If
        Return DateTime.Now.Year.ToString
    End Function
    Public Sub FormatGridControl(gridcontrol As DevExpress.XtraGrid.GridControl, Optional font As Font = Nothing)
        ' Only the first view of the grid is styled. TypeName must match exactly, so a
        ' BandedGridView gets only the second branch.
        Dim gv As Object = gridcontrol.ViewCollection()(0)
        If font Is Nothing Then font = New Font("Segoe UI", 9)

        Dim fontBold = New Font("Segoe UI", 9, FontStyle.Bold)
        If TypeName(gv) = "GridView" Then
            Dim obgv As GridView = gv
            obgv.RowHeight = 25
            obgv.ViewCaptionHeight = 30
            obgv.ColumnPanelRowHeight = 30
            For Each column As DevExpress.XtraGrid.Columns.GridColumn In obgv.Columns
                column.AppearanceHeader.Font = fontBold
                column.AppearanceCell.Font = font
            Next
        End If

        If TypeName(gv) = "BandedGridView" Then
            Dim obgv As BandedGridView = gv
            obgv.RowHeight = 25
            obgv.ViewCaptionHeight = 30
            obgv.ColumnPanelRowHeight = 30
            For Each column As DevExpress.XtraGrid.Columns.GridColumn In obgv.Columns
                column.AppearanceHeader.Font = fontBold
                column.AppearanceCell.Font = font
            Next
            For Each band As DevExpress.XtraGrid.Views.BandedGrid.GridBand In obgv.Bands
                band.AppearanceHeader.Font = fontBold
            Next

        End If

    End Sub

    ''' <summary>
    ''' The file name already ends in ".xml" and another ".xml" is appended, giving
    ''' "Layout_&lt;form&gt;_&lt;grid&gt;.xml.xml". SaveLayOut builds the same name, so the two find
    ''' each other's file.
    ''' </summary>
    Public Sub LoadLayOut(ByVal grc As DevExpress.XtraGrid.GridControl, ByVal formName As String)
        Try
            Dim path As String = Application.StartupPath
            Dim fileName As String = "Layout_" & formName & "_" & grc.Name & ".xml"
            ' A missing layout file leaves the view as the designer set it.
            If IO.File.Exists(path + "\" & fileName + ".xml") Then
                grc.MainView.RestoreLayoutFromXml(path + "\" & fileName + ".xml")
            End If
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub
    Public Sub SaveLayOut(ByVal grc As DevExpress.XtraGrid.GridControl, ByVal formName As String)
        Try
            Dim fileName As String = "Layout_" & formName & "_" & grc.Name & ".xml"
            Dim path As String = Application.StartupPath
            grc.MainView.SaveLayoutToXml(path + "\" & fileName + ".xml")
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    Public Function AddSpinEdit() As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
        Dim riLookup As New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
        Return riLookup
    End Function
    ''' <summary>
    ''' The simple mask "0000-0000" takes a school-year span digit by digit, with "_" shown for
    ''' missing digits. IgnoreMaskBlank False makes the editor demand a complete value.
    ''' </summary>
    Public Function AddRiItemTextNienKhoa() As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Dim ri As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        ri.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Simple
        ri.Mask.EditMask = "0000-0000"
        ri.Mask.PlaceHolder = "_"c
        ri.Mask.ShowPlaceHolders = True
        ri.Mask.IgnoreMaskBlank = False
        Return ri
    End Function
    ''' <summary>
    ''' Both convenience overloads create a new repository item and pass it to the matching overload
    ''' below, which does the setup.
    ''' </summary>
    Public Function AddItemLookUpEdit(dt As DataTable, Optional Caption As String = "") As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Try
            Dim riLookup As New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
            Return AddItemLookUpEdit(riLookup, dt, Caption)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function AddItemLookUpEdit(SQLQuery As String, Optional Caption As String = "") As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Try
            Dim riLookup As New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
            Return AddItemLookUpEdit(riLookup, SQLQuery, Caption)
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' The table needs at least two columns: column 0 is the stored value and column 1 is both the
    ''' display text and the only column shown in the popup.
    ''' </summary>
    Public Function AddItemLookUpEdit(riLookup As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit, dt As DataTable, Optional Caption As String = "") As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Try
            riLookup.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoFilter
            ' Typing searches the popup's column 1, the display column.
            riLookup.AutoSearchColumnIndex = 1


            riLookup.DataSource = dt
            riLookup.ValueMember = dt.Columns(0).ColumnName
            riLookup.DisplayMember = dt.Columns(1).ColumnName
            riLookup.HotTrackItems = True
            ' A header row appears only when a caption is given, and that caption titles the
            ' single column.
            riLookup.ShowHeader = IIf(Caption <> "", True, False)
            ' ForceInitialize runs before Columns.Clear, so columns generated from the new data
            ' source are removed and only column 1 remains.
            riLookup.ForceInitialize()
            riLookup.Columns.Clear()

            Dim colFullname As New DevExpress.XtraEditors.Controls.LookUpColumnInfo(dt.Columns(1).ColumnName)
            colFullname.Caption = Caption
            riLookup.Columns.Add(colFullname)
            riLookup.NullText = "--Chọn giá trị--"
            Return riLookup
        Catch ex As Exception
            Throw
        End Try
    End Function
    Public Function AddItemLookUpEdit(riLookup As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit, SQLQuery As String, Optional Caption As String = "") As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Try
            ' The table is read through Connect with a five-minute cache, so the same query
            ' repeated within that time may return cached rows.
            Dim dt As DataTable = Connect.SelectTable(SQLQuery, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            Return AddItemLookUpEdit(riLookup, dt, Caption)
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Eleven school years, from five before the current year to five after, each "Y-(Y+1)" in both
    ''' the value and the display column.
    ''' </summary>
    Public Function AddItemLookUpEditNamHoc() As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Try
            Dim dt As New DataTable
            dt.Columns.Add("Nam_hoc")
            dt.Columns.Add("Show")
            For i As Integer = DateTime.Now.Year - 5 To DateTime.Now.Year + 5
                Dim dr As DataRow = dt.NewRow
                dr("Nam_hoc") = i & "-" & (i + 1).ToString
                dr("Show") = i & "-" & (i + 1).ToString
                dt.Rows.Add(dr)
            Next
            Return AddItemLookUpEdit(dt)
        Catch ex As Exception
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' The data source is set to Nothing first, so the old binding is dropped before the new table
    ''' and settings apply.
    ''' </summary>
    Public Sub FillLookupEdit(LookUpEdit As DevExpress.XtraEditors.LookUpEdit, dtSource As DataTable, Optional ValueMember As String = "", Optional DisplayMember As String = "", Optional listColumnInfor As List(Of LookUpColumn_Info) = Nothing, Optional PopupWidth As Integer = 600, Optional searchMode As DevExpress.XtraEditors.Controls.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoFilter)
        LookUpEdit.Properties.DataSource = Nothing
        LookUpEdit.Properties.SearchMode = searchMode
        LookUpEdit.Properties.DataSource = dtSource
        ' IIf evaluates both branches, so Columns(0) and Columns(1) are read even when member
        ' names are given, and dtSource must have at least two columns.
        LookUpEdit.Properties.ValueMember = IIf(ValueMember = "", dtSource.Columns(0).ColumnName, ValueMember)
        LookUpEdit.Properties.DisplayMember = IIf(DisplayMember = "", dtSource.Columns(1).ColumnName, DisplayMember)
        LookUpEdit.Properties.NullText = ("--Chọn--")
        LookUpEdit.Properties.PopupWidth = PopupWidth
        LookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        ' The popup's column list is emptied and refilled only from listColumnInfor, each entry
        ' giving field name, caption and width.
        LookUpEdit.Properties.Columns.Clear()
        LookUpEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        If Not IsNothing(listColumnInfor) Then
            For Each item As LookUpColumn_Info In listColumnInfor
                Dim col As New DevExpress.XtraEditors.Controls.LookUpColumnInfo(item.Fieldname)
                col.Caption = item.Caption
                col.Width = item.Width
                LookUpEdit.Properties.Columns.Add(col)
            Next
        End If

    End Sub
    ''' <summary>
    ''' As with FillLookupEdit, IIf reads Columns(0) and Columns(1) in every case, so dtSource needs
    ''' two columns.
    ''' </summary>
    Public Sub FillGirdLookupEdit(GirdLookUpEdit As DevExpress.XtraEditors.GridLookUpEdit, dtSource As DataTable, Optional ValueMember As String = "", Optional DisplayMember As String = "", Optional MutiSelect As Boolean = False)
        GirdLookUpEdit.Properties.DataSource = dtSource
        If MutiSelect Then
            ' Multi-selection with check boxes is switched on only when requested. A False
            ' argument does not switch off a mode set earlier on the same editor.
            GirdLookUpEdit.Properties.View.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
            GirdLookUpEdit.Properties.View.OptionsSelection.MultiSelect = True
        End If
        GirdLookUpEdit.Properties.ValueMember = IIf(ValueMember = "", dtSource.Columns(0).ColumnName, ValueMember)
        GirdLookUpEdit.Properties.DisplayMember = IIf(DisplayMember = "", dtSource.Columns(1).ColumnName, DisplayMember)
        GirdLookUpEdit.Properties.NullText = ("--Chọn--")
        ' EditValue is reset to an empty string, so the editor starts with no selection after
        ' every fill.
        GirdLookUpEdit.EditValue = ""
        GirdLookUpEdit.Properties.Appearance.Font = New Font("Times New Roman", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        GirdLookUpEdit.Properties.Appearance.Options.UseFont = True
        GirdLookUpEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard

    End Sub
#End Region

End Module
