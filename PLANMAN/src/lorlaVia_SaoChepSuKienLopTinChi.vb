' Lets the user pick source and target credit classes of one registration term, shows the
' scheduled events of each side in two grids, and copies event fields from checked source events
' onto checked target events, or inserts copies of source events into the target classes. Load2
' binds both class lookups to one class list. The selection handlers turn the checked classes into
' comma-separated ID strings in mID_lop_tc_goc and mID_lop_tc_dich, and ReloadSource queries both
' event grids from those strings. Each copy button reads the checked rows through GetChonGirdView,
' checks that the event counts match for every source/target class pair, then runs one UPDATE per
' field per paired event. Me.Tag starts as False on load and becomes True after a successful copy,
' so the calling form can tell whether data changed.
Imports DevExpress.XtraSplashScreen
Public Class lorlaVia_SaoChepSuKienLopTinChi
    '----------------------------------------------------------------
    'Kỳ đang chọn
    '----------------------------------------------------------------
    Private mKy_dang_ky As Integer
    ''' <summary>
    ''' Comma-separated source class IDs, for example "12,15". The second constructor or the source
    ''' selection handlers set it, and ReloadSource and the copy buttons read it. It starts as "-1",
    ''' which is non-empty and parses as a number.
    ''' </summary>
    Private mID_lop_tc_goc As String = "-1"
    ''' <summary>
    ''' Comma-separated target class IDs. It starts as "-1" and is replaced only by the target
    ''' selection handlers or cmbLop_dich_EditValueChanged.
    ''' </summary>
    Private mID_lop_tc_dich As String = "-1"

    '----------------------------------------------------------------
    'Xử lý checkbox
    '----------------------------------------------------------------
    Dim gridCheckLopGoc As GridCheckMarksSelection
    ''' <summary>
    ''' Check-mark helper for the target lookup, also stored in that lookup's Properties.Tag.
    ''' </summary>
    Dim gridCheckLopDich As GridCheckMarksSelection

    ''' <summary>
    ''' Opens with only the term set. Both ID strings keep "-1" until the user checks classes.
    ''' </summary>
    Public Sub New(ByVal Ky_dang_ky As Integer)
        ' This call is required by the designer.
        InitializeComponent()
        ' Term used to filter the class list in Load2.
        mKy_dang_ky = Ky_dang_ky
    End Sub

    ''' <summary>
    ''' Opens with a source class ID string already set. It is stored in mID_lop_tc_goc only and is
    ''' not checked in the source lookup, so a later source selection replaces it.
    ''' </summary>
    Public Sub New(ByVal Ky_dang_ky As Integer, ByVal ID_lop_tc_goc As String)
        ' This call is required by the designer.
        InitializeComponent()
        mKy_dang_ky = Ky_dang_ky
        mID_lop_tc_goc = ID_lop_tc_goc
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Builds the lookups first, then starts tracking resizes, then clears the change flag the
    ''' caller reads.
    ''' </summary>
    Private Sub lorlaVia_SaoChepSuKienLopTinChi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Load2()
        ' The handler is attached here, after Load2, so the splitter follows the form width from
        ' this point on.
        AddHandler Me.SizeChanged, AddressOf lorlaVia_SizeChanged
        ' False means nothing has been written yet. Each copy button sets it to True after it
        ' succeeds.
        Me.Tag = False
    End Sub

    ''' <summary>
    ''' Keeps the two halves of the split container the same width whenever the form is resized.
    ''' </summary>
    Private Sub lorlaVia_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim formWidth As Double = Me.Width
            ' Width 1000 gives 500. Width 1001 gives 500.5, which CInt rounds to the even value
            ' 500.
            SplitContainerControl1.SplitterPosition = CInt(formWidth / 2)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Fills both class lookups from one query and attaches the check-mark selection helpers. A
    ''' wait form stays up during the query, and the Finally block closes it even when the query
    ''' throws.
    ''' </summary>
    Private Sub Load2()
        Try
            ' Shows the wait form over this form. The Finally block below is what closes it.
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang nạp danh sách lớp tín chỉ....")
            ' Lists the credit classes of the chosen term, with subject code, subject name and
            ' credit count, by joining class → credit subject → term → subject catalogue. The term
            ' is an Integer, so concatenating it puts only digits into the SQL. The FiveMinutes
            ' cache option is passed, so a repeat load within that window can return the cached
            ' table.
            Dim dt As DataTable = ESSConnect.Connect.SelectTable(" SELECT a.ID_lop_tc, a.Ten_lop_hp, d.Ky_hieu, d.Ten_mon, b.So_tin_chi " & vbNewLine & _
                " FROM PLan_LopTinChi_TC a JOIN " & vbNewLine & _
                " PLan_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc JOIN " & vbNewLine & _
                " PLAN_HocKyDangKy_TC c ON c.Ky_dang_ky = b.Ky_dang_ky JOIN  " & vbNewLine & _
                " dmMonHoc d ON d.ID_mon = b.ID_mon " & vbNewLine & _
                " WHERE c.Ky_dang_ky = " & mKy_dang_ky, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            'LỚP GỐC
            luLopGoc.Properties.DataSource = dt
            ' The editor's shown text does not come from these members: the CustomDisplayText
            ' handler attached below replaces it with the names of the checked classes.
            luLopGoc.Properties.ValueMember = "Ten_lop_hp"
            luLopGoc.Properties.DisplayMember = "ID_lop_tc"
            ' Display text is rebuilt from the checked rows each time the editor paints.
            AddHandler luLopGoc.CustomDisplayText, AddressOf luLopGoc_CustomColumnDisplayText
            ' Creates the drop-down grid columns from the DataTable's columns.
            luLopGoc.Properties.PopulateViewColumns()
            ' The helper adds check marks to the drop-down grid. Its Selection holds the checked
            ' rows as DataRowView items.
            gridCheckLopGoc = New GridCheckMarksSelection(luLopGoc.Properties)
            ' Checking or unchecking a class updates mID_lop_tc_goc and reloads both grids.
            AddHandler gridCheckLopGoc.SelectionChanged, AddressOf luLopGoc_SelectionChanged
            ' Stored here so luLopGoc_CustomColumnDisplayText can recover the helper from its
            ' sender.
            luLopGoc.Properties.Tag = gridCheckLopGoc

            'LỚP ĐÍCH
            luLopDich.Properties.DataSource = dt
            luLopDich.Properties.ValueMember = "Ten_lop_hp"
            luLopDich.Properties.DisplayMember = "ID_lop_tc"
            AddHandler luLopDich.CustomDisplayText, AddressOf luLopDich_CustomColumnDisplayText
            luLopDich.Properties.PopulateViewColumns()
            ' Separate helper, so source and target check marks stay independent even though both
            ' use the same table.
            gridCheckLopDich = New GridCheckMarksSelection(luLopDich.Properties)
            AddHandler gridCheckLopDich.SelectionChanged, AddressOf luLopDich_SelectionChanged
            ' Read back by luLopDich_CustomColumnDisplayText through the sender's Tag.
            luLopDich.Properties.Tag = gridCheckLopDich
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the checked source classes as a name list and, as a side effect, rewrites
    ''' mID_lop_tc_goc from the same rows. For checked rows (12, "A") and (15, "B") the text becomes
    ''' "A, B" and the ID string "12,15". It does not reload the grids; only the SelectionChanged
    ''' handler does.
    ''' </summary>
    Private Sub luLopGoc_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs)
        Try
            Dim sbTen As New System.Text.StringBuilder
            Dim sbID As New System.Text.StringBuilder
            Dim gridCheck As GridCheckMarksSelection
            ' The sender can be the standalone editor or a repository item. Both keep the helper
            ' in Tag, but on the editor it sits under Properties.
            If TypeOf sender Is DevExpress.XtraEditors.GridLookUpEdit Then
                gridCheck = TryCast(DirectCast(sender, DevExpress.XtraEditors.GridLookUpEdit).Properties.Tag, GridCheckMarksSelection)
            Else
                gridCheck = TryCast(DirectCast(sender, DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit).Tag, GridCheckMarksSelection)
            End If
            ' Without a helper the default display text is left as it is and the ID string is not
            ' touched.
            If gridCheck Is Nothing Then Return
            For Each row As DataRowView In gridCheck.Selection
                ' A separator goes before every item except the first. Names use ", " and IDs use
                ' a bare ",".
                If sbTen.ToString().Length > 0 Then
                    sbTen.Append(", ")
                    sbID.Append(",")
                End If
                Dim rowData As DataRow = row.Row
                sbTen.Append(rowData("Ten_lop_hp"))
                sbID.Append(rowData("ID_lop_tc"))
            Next
            ' With nothing checked, both strings are empty, so the editor shows blank and
            ' mID_lop_tc_goc becomes "".
            e.DisplayText = sbTen.ToString()
            mID_lop_tc_goc = sbID.ToString()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs when source check marks change. It writes the joined class names into whichever
    ''' GridLookUpEdit has focus, stores the joined IDs and requeries both grids.
    ''' </summary>
    Private Sub luLopGoc_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Works only while a GridLookUpEdit is the form's active control, because the text is
            ' written to Me.ActiveControl rather than to an editor found from the sender.
            If TypeOf Me.ActiveControl Is DevExpress.XtraEditors.GridLookUpEdit Then
                Dim sbTen As New System.Text.StringBuilder
                Dim sbID As New System.Text.StringBuilder
                ' The sender is the helper itself, so its Selection gives the checked rows in the
                ' same form the display handler uses.
                For Each row As DataRowView In TryCast(sender, GridCheckMarksSelection).Selection
                    If sbTen.ToString().Length > 0 Then
                        sbTen.Append(", ")
                        sbID.Append(",")
                    End If
                    Dim rowData As DataRow = row.Row
                    sbTen.Append(rowData("Ten_lop_hp"))
                    sbID.Append(rowData("ID_lop_tc"))
                Next
                DirectCast(Me.ActiveControl, DevExpress.XtraEditors.GridLookUpEdit).Text = sbTen.ToString()
                mID_lop_tc_goc = sbID.ToString()
                ' ReloadSource rebuilds both grids with Chon reset to 0, so any event check marks
                ' already set on either side are cleared.
                ReloadSource()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Target counterpart of luLopGoc_CustomColumnDisplayText. It writes the joined IDs into
    ''' mID_lop_tc_dich.
    ''' </summary>
    Private Sub luLopDich_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs)
        Try
            Dim sbTen As New System.Text.StringBuilder
            Dim sbID As New System.Text.StringBuilder
            Dim gridCheck As GridCheckMarksSelection
            If TypeOf sender Is DevExpress.XtraEditors.GridLookUpEdit Then
                gridCheck = TryCast(DirectCast(sender, DevExpress.XtraEditors.GridLookUpEdit).Properties.Tag, GridCheckMarksSelection)
            Else
                gridCheck = TryCast(DirectCast(sender, DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit).Tag, GridCheckMarksSelection)
            End If
            ' No helper means the text and the target ID string stay unchanged.
            If gridCheck Is Nothing Then Return
            For Each row As DataRowView In gridCheck.Selection
                If sbTen.ToString().Length > 0 Then
                    sbTen.Append(", ")
                    sbID.Append(",")
                End If
                Dim rowData As DataRow = row.Row
                sbTen.Append(rowData("Ten_lop_hp"))
                sbID.Append(rowData("ID_lop_tc"))
            Next
            e.DisplayText = sbTen.ToString()
            ' With no checked rows this becomes "", which makes ReloadSource clear the target grid
            ' on its next run.
            mID_lop_tc_dich = sbID.ToString()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Target counterpart of luLopGoc_SelectionChanged: it updates mID_lop_tc_dich and requeries
    ''' both grids.
    ''' </summary>
    Private Sub luLopDich_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Same focus requirement as on the source side: without a focused GridLookUpEdit
            ' nothing changes.
            If TypeOf Me.ActiveControl Is DevExpress.XtraEditors.GridLookUpEdit Then
                Dim sbTen As New System.Text.StringBuilder
                Dim sbID As New System.Text.StringBuilder
                For Each row As DataRowView In TryCast(sender, GridCheckMarksSelection).Selection
                    If sbTen.ToString().Length > 0 Then
                        sbTen.Append(", ")
                        sbID.Append(",")
                    End If
                    Dim rowData As DataRow = row.Row
                    sbTen.Append(rowData("Ten_lop_hp"))
                    sbID.Append(rowData("ID_lop_tc"))
                Next
                DirectCast(Me.ActiveControl, DevExpress.XtraEditors.GridLookUpEdit).Text = sbTen.ToString()
                mID_lop_tc_dich = sbID.ToString()
                ' Both grids reload, so source-side check marks are lost as well.
                ReloadSource()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Takes the editor's EditValue as the whole source ID string and requeries. Any exception is
    ''' swallowed, leaving the previous string and grids in place.
    ''' </summary>
    Private Sub cmbLop_goc_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The value goes through SafeIdList inside ReloadSource, so only its numeric parts
            ' reach the query.
            mID_lop_tc_goc = CStr(CType(sender, DevExpress.XtraEditors.BaseEdit).EditValue)
            ReloadSource()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same as the source variant, but it sets the target ID string.
    ''' </summary>
    Private Sub cmbLop_dich_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            mID_lop_tc_dich = CStr(CType(sender, DevExpress.XtraEditors.BaseEdit).EditValue)
            ReloadSource()
        Catch ex As Exception
        End Try
    End Sub

    'Hàm nạp dữ liệu, thông số hàm
    Private Sub ReloadSource()
        ' Requeries each event grid from its ID string. An empty string clears that grid instead
        ' of querying it. A query failure on the source side stops the method before the target
        ' side is reloaded, and the message is shown.
        Try
            '1. NẠP DỮ LIỆU VÀO BẢNG GỐC
            If mID_lop_tc_goc <> "" Then
                ' Lists events of the source classes with room, teacher, class and subject
                ' details. Thu is shown as '' for -1 and 'CN' for 6; otherwise it is 'T.' plus
                ' Thu+2, so 0 becomes 'T.2' and 4 becomes 'T.6'. Tiet is shown as '' for -1, else
                ' Tiet+1, so 0 becomes '1'. The LEFT JOINs keep events with no room or teacher.
                ' Chon is a fresh bit column set to 0, which backs the grid check boxes.
                Dim dt As DataTable = ESSConnect.Connect.SelectTable(" SELECT CONVERT(BIT,0) AS Chon, a.ID, a.ID_lop_tc, d.Ten_lop_hp, f.Ky_hieu,f.Ten_mon, a.ID_phong, b.So_phong, a.ID_cb, c.Ma_cb, c.Ho_ten, " & _
                                            " CASE a.Thu WHEN -1 THEN '' WHEN 6 THEN 'CN' ELSE 'T.' + CONVERT(NVARCHAR(5),(a.Thu + 2)) END AS Thu," & _
                                            "a.So_tiet,a.Tu_tuan, a.Den_tuan, " & _
                                            " CASE a.Tiet WHEN -1 THEN '' ELSE CONVERT(NVARCHAR(5),(a.Tiet +1)) END AS Tiet " & _
                                            " FROM PLAN_SukiensTinChi_TC a LEFT JOIN " & _
                                            " dmPhongHoc b ON b.ID_phong = a.ID_phong LEFT JOIN " & _
                                            " PLAN_GiaoVien c ON c.ID_cb = a.ID_cb JOIN " & _
                                            " PLAN_LopTinChi_TC d ON d.ID_lop_tc = a.ID_lop_tc JOIN " & _
                                            " PLAN_MonTinChi_TC e ON e.ID_mon_tc = d.ID_mon_tc JOIN " & _
                                            " dmMonHoc f ON f.ID_mon = e.ID_mon " & _
                                            " WHERE a.ID_lop_tc IN (" & SafeIdList(mID_lop_tc_goc) & ") " & _
                                            " ORDER BY f.ID_mon", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                ' Binding a new table replaces any check marks the user had set on this grid.
                grcSuKienGoc.DataSource = dt
            Else
                ' An empty source ID string clears the grid.
                grcSuKienGoc.DataSource = Nothing
            End If
            '2. NẠP DỮ LIỆU VÀO BẢNG ĐÍCH
            If mID_lop_tc_dich <> "" Then
                ' Same query for the target classes. Its rows are what GetChonGirdView reads for
                ' the target side of the copy buttons.
                Dim dt As DataTable = ESSConnect.Connect.SelectTable(" SELECT CONVERT(BIT,0) AS Chon, a.ID, a.ID_lop_tc, d.Ten_lop_hp, f.Ky_hieu,f.Ten_mon, a.ID_phong, b.So_phong, a.ID_cb, c.Ma_cb, c.Ho_ten, " & _
                                            " CASE a.Thu WHEN -1 THEN '' WHEN 6 THEN 'CN' ELSE 'T.' + CONVERT(NVARCHAR(5),(a.Thu + 2)) END AS Thu," & _
                                            "a.So_tiet,a.Tu_tuan, a.Den_tuan, " & _
                                            " CASE a.Tiet WHEN -1 THEN '' ELSE CONVERT(NVARCHAR(5),(a.Tiet +1)) END AS Tiet " & _
                                            " FROM PLAN_SukiensTinChi_TC a LEFT JOIN " & _
                                            " dmPhongHoc b ON b.ID_phong = a.ID_phong LEFT JOIN " & _
                                            " PLAN_GiaoVien c ON c.ID_cb = a.ID_cb JOIN " & _
                                            " PLAN_LopTinChi_TC d ON d.ID_lop_tc = a.ID_lop_tc JOIN " & _
                                            " PLAN_MonTinChi_TC e ON e.ID_mon_tc = d.ID_mon_tc JOIN " & _
                                            " dmMonHoc f ON f.ID_mon = e.ID_mon " & _
                                            " WHERE a.ID_lop_tc IN (" & SafeIdList(mID_lop_tc_dich) & ") " & _
                                            " ORDER BY f.ID_mon", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                grcSuKienDich.DataSource = dt
            Else
                ' With no target classes checked, the target grid is emptied.
                grcSuKienDich.DataSource = Nothing
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    'Chỉ giữ lại các mã lớp là số trong danh sách phân cách bởi dấu phẩy
    Private Function SafeIdList(ByVal ids As String) As String
        ' Rebuilds a comma-separated list from the parts that parse as Long, trimmed and written
        ' back in plain number form. " 12, x,015" becomes "12,15", and "-1" stays "-1". Input with
        ' no numeric part gives "".
        Dim parts As New List(Of String)
        ' Split on an empty string yields one empty part, which fails to parse and is dropped.
        For Each part As String In ids.Split(","c)
            Dim number As Long
            If Long.TryParse(part.Trim(), number) Then parts.Add(number.ToString())
        Next
        ' Joining an empty list gives "", so callers can get an empty string back.
        Return String.Join(",", parts)
    End Function

    ''' <summary>
    ''' Sets Chon on source rows to the check-all state, but only for rows that pass the grid's
    ''' current filter. Hidden rows keep their check marks. Errors such as an unbound grid are
    ''' swallowed.
    ''' </summary>
    Private Sub chkCheckAllGoc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCheckAllGoc.CheckedChanged
        Try
            ' The grid's DataSource is taken as a DataView over the bound table, so writing Chon
            ' through it changes the bound rows.
            Dim dv As DataView = grvSuKienGoc.DataSource
            ' The filtered rows, copied to a table, are only used to test membership by ID.
            Dim dt As DataTable = GetFilteredGirdView(grvSuKienGoc).ToTable
            For i As Integer = 0 To dv.Count - 1
                ' Looks each row's ID up in the filtered copy. With n rows this runs n selects
                ' over the filtered table.
                Dim rs() As DataRow = dt.Select("ID = " & dv(i)("ID"))
                If rs.Length > 0 Then
                    dv(i)("Chon") = chkCheckAllGoc.Checked
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Target counterpart of chkCheckAllGoc_CheckedChanged: it toggles only rows that pass the
    ''' target grid's filter.
    ''' </summary>
    Private Sub chkCheckAllDich_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCheckAllDich.CheckedChanged
        Try
            Dim dv As DataView = grvSuKienDich.DataSource
            Dim dt As DataTable = GetFilteredGirdView(grvSuKienDich).ToTable
            For i As Integer = 0 To dv.Count - 1
                Dim rs() As DataRow = dt.Select("ID = " & dv(i)("ID"))
                If rs.Length > 0 Then
                    dv(i)("Chon") = chkCheckAllDich.Checked
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Closing leaves Me.Tag as it stands, so the caller can still read whether anything was
    ''' copied.
    ''' </summary>
    Private Sub btnThoat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies Thu and Tiet from checked source events to checked target events. Validation runs
    ''' over every class pair before any write, so a mismatch changes nothing.
    ''' </summary>
    Private Sub btnSaoChepThuTiet_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSaoChepThuTiet.ItemClick
        Try
            'Kiểm tra thao tác
            Dim dtGoc As DataTable = GetChonGirdView(grvSuKienGoc)
            Dim dtDich As DataTable = GetChonGirdView(grvSuKienDich)
            If dtGoc.Rows.Count = 0 Then
                Thongbao("Chưa chọn sự kiện gốc", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            Else
                If dtDich.Rows.Count = 0 Then
                    Thongbao("Chưa chọn sự kiện đích", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                Else
                    ' The raw ID strings are split here without going through SafeIdList, and each
                    ' part goes into a DataTable.Select expression.
                    Dim str_lop_goc() As String = mID_lop_tc_goc.Split(",")
                    Dim str_lop_dich() As String = mID_lop_tc_dich.Split(",")
                    'Kiểm tra xem số lượng sự kiện của lớp gốc và đích có khớp chưa
                    For i As Integer = 0 To str_lop_goc.Length - 1
                        Dim rsGoc() As DataRow = dtGoc.Select("ID_lop_tc = " & str_lop_goc(i))
                        For j As Integer = 0 To str_lop_dich.Length - 1
                            Dim rsDich() As DataRow = dtDich.Select("ID_lop_tc = " & str_lop_dich(j))
                            If rsGoc.Length <> rsDich.Length Then
                                Thongbao("Lớp gốc có lớp có " & rsGoc.Length & ", và có lớp đích có " & rsDich.Length & " sự kiện đích" & vbNewLine & _
                                         "Không khớp nhau về số lượng sự kiện, thao tác dừng lại! Yêu cầu kiểm tra lại", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                                Exit Sub
                            End If
                        Next
                    Next
                    ' Every source class is copied onto every target class, so with several source
                    ' classes the last one in the list sets the final values.
                    For i As Integer = 0 To str_lop_goc.Length - 1
                        Dim rsGoc() As DataRow = dtGoc.Select("ID_lop_tc = " & str_lop_goc(i))
                        For j As Integer = 0 To str_lop_dich.Length - 1
                            Dim rsDich() As DataRow = dtDich.Select("ID_lop_tc = " & str_lop_dich(j))
                            ' The k-th checked source event is paired with the k-th checked target
                            ' event, in the order Select returns them. The count check above
                            ' guarantees that rsDich has the same length.
                            For k As Integer = 0 To rsGoc.Length - 1
                                'Copy thứ
                                ESSConnect.Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Thu = (" & _
                                                            "      SELECT Thu FROM PLAN_SukiensTinChi_TC WHERE ID = " & rsGoc(k)("ID") & ") " & _
                                                            " WHERE ID = " & rsDich(k)("ID"))
                                'Copy Tiết dạy
                                ESSConnect.Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Tiet = (" & _
                                                            "      SELECT Tiet FROM PLAN_SukiensTinChi_TC WHERE ID = " & rsGoc(k)("ID") & ") " & _
                                                            " WHERE ID = " & rsDich(k)("ID"))
                            Next
                        Next
                    Next
                End If
            End If
            ' Reloads both grids to show the new values, which also clears all check marks.
            ReloadSource()
            Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            'Đánh cờ chuyển sang form trước có thực hiện thay đổi để xác định xem form trước có cần load lại dữ liệu không
            Me.Tag = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Copies Tu_tuan and Den_tuan, using the same pairing and count validation as
    ''' btnSaoChepThuTiet_ItemClick.
    ''' </summary>
    Private Sub btnSaoChepTuTuanDenTuan_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSaoChepTuTuanDenTuan.ItemClick
        Try
            'Kiểm tra thao tác
            Dim dtGoc As DataTable = GetChonGirdView(grvSuKienGoc)
            Dim dtDich As DataTable = GetChonGirdView(grvSuKienDich)
            If dtGoc.Rows.Count = 0 Then
                Thongbao("Chưa chọn sự kiện gốc", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            Else
                If dtDich.Rows.Count = 0 Then
                    Thongbao("Chưa chọn sự kiện đích", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                Else
                    ' Raw ID strings, as in the other copy buttons. Each part is used as a Select
                    ' filter on ID_lop_tc.
                    Dim str_lop_goc() As String = mID_lop_tc_goc.Split(",")
                    Dim str_lop_dich() As String = mID_lop_tc_dich.Split(",")
                    'Kiểm tra xem số lượng sự kiện của lớp gốc và đích có khớp chưa
                    For i As Integer = 0 To str_lop_goc.Length - 1
                        Dim rsGoc() As DataRow = dtGoc.Select("ID_lop_tc = " & str_lop_goc(i))
                        For j As Integer = 0 To str_lop_dich.Length - 1
                            Dim rsDich() As DataRow = dtDich.Select("ID_lop_tc = " & str_lop_dich(j))
                            If rsGoc.Length <> rsDich.Length Then
                                Thongbao("Lớp gốc có lớp có " & rsGoc.Length & ", và có lớp đích có " & rsDich.Length & " sự kiện đích" & vbNewLine & _
                                         "Không khớp nhau về số lượng sự kiện, thao tác dừng lại! Yêu cầu kiểm tra lại", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                                Exit Sub
                            End If
                        Next
                    Next
                    For i As Integer = 0 To str_lop_goc.Length - 1
                        Dim rsGoc() As DataRow = dtGoc.Select("ID_lop_tc = " & str_lop_goc(i))
                        For j As Integer = 0 To str_lop_dich.Length - 1
                            Dim rsDich() As DataRow = dtDich.Select("ID_lop_tc = " & str_lop_dich(j))
                            ' Both week fields of the k-th target event are set from the k-th
                            ' source event by two separate statements.
                            For k As Integer = 0 To rsGoc.Length - 1
                                'Copy từ tuần
                                ESSConnect.Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Tu_tuan = (" & _
                                                            "      SELECT Tu_tuan FROM PLAN_SukiensTinChi_TC WHERE ID = " & rsGoc(k)("ID") & ") " & _
                                                            " WHERE ID = " & rsDich(k)("ID"))
                                'Copy đến tuần
                                ESSConnect.Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Den_tuan = (" & _
                                                            "      SELECT Den_tuan FROM PLAN_SukiensTinChi_TC WHERE ID = " & rsGoc(k)("ID") & ") " & _
                                                            " WHERE ID = " & rsDich(k)("ID"))
                            Next
                        Next
                    Next
                End If
            End If
            ' The refresh and the success message follow only a full pass. An exception jumps to
            ' the Catch and leaves Me.Tag unchanged.
            ReloadSource()
            Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            'Đánh cờ chuyển sang form trước có thực hiện thay đổi để xác định xem form trước có cần load lại dữ liệu không
            Me.Tag = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    'GIÁO VIÊN
    Private Sub btnSaoChepGiaoVien_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSaoChepGiaoVien.ItemClick
        ' Copies ID_cb (the teacher column joined to PLAN_GiaoVien in ReloadSource) from paired
        ' source events to target events.
        Try
            'Kiểm tra thao tác
            Dim dtGoc As DataTable = GetChonGirdView(grvSuKienGoc)
            Dim dtDich As DataTable = GetChonGirdView(grvSuKienDich)
            If dtGoc.Rows.Count = 0 Then
                Thongbao("Chưa chọn sự kiện gốc", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            Else
                If dtDich.Rows.Count = 0 Then
                    Thongbao("Chưa chọn sự kiện đích", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                Else
                    ' Same splitting and pairwise count check as the other copy buttons.
                    Dim str_lop_goc() As String = mID_lop_tc_goc.Split(",")
                    Dim str_lop_dich() As String = mID_lop_tc_dich.Split(",")
                    'Kiểm tra xem số lượng sự kiện của lớp gốc và đích có khớp chưa
                    For i As Integer = 0 To str_lop_goc.Length - 1
                        Dim rsGoc() As DataRow = dtGoc.Select("ID_lop_tc = " & str_lop_goc(i))
                        For j As Integer = 0 To str_lop_dich.Length - 1
                            Dim rsDich() As DataRow = dtDich.Select("ID_lop_tc = " & str_lop_dich(j))
                            If rsGoc.Length <> rsDich.Length Then
                                Thongbao("Lớp gốc có lớp có " & rsGoc.Length & ", và có lớp đích có " & rsDich.Length & " sự kiện đích" & vbNewLine & _
                                         "Không khớp nhau về số lượng sự kiện, thao tác dừng lại! Yêu cầu kiểm tra lại", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                                Exit Sub
                            End If
                        Next
                    Next
                    For i As Integer = 0 To str_lop_goc.Length - 1
                        Dim rsGoc() As DataRow = dtGoc.Select("ID_lop_tc = " & str_lop_goc(i))
                        For j As Integer = 0 To str_lop_dich.Length - 1
                            Dim rsDich() As DataRow = dtDich.Select("ID_lop_tc = " & str_lop_dich(j))
                            ' One UPDATE per event pair. The subquery takes the teacher from the
                            ' source event's stored row.
                            For k As Integer = 0 To rsGoc.Length - 1
                                'Copy giao viên
                                ESSConnect.Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET ID_cb = (" & _
                                                            "      SELECT ID_cb FROM PLAN_SukiensTinChi_TC WHERE ID = " & rsGoc(k)("ID") & ") " & _
                                                            " WHERE ID = " & rsDich(k)("ID"))
                            Next
                        Next
                    Next
                End If
            End If
            ' Reload shows the teacher changes and resets all check marks.
            ReloadSource()
            Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            'Đánh cờ chuyển sang form trước có thực hiện thay đổi để xác định xem form trước có cần load lại dữ liệu không
            Me.Tag = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    'PHÒNG HỌC
    Private Sub btnSaoChepPhongHoc_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSaoChepPhongHoc.ItemClick
        ' Copies ID_phong (the room column joined to dmPhongHoc in ReloadSource), using the same
        ' validation and positional pairing.
        Try
            'Kiểm tra thao tác
            Dim dtGoc As DataTable = GetChonGirdView(grvSuKienGoc)
            Dim dtDich As DataTable = GetChonGirdView(grvSuKienDich)
            If dtGoc.Rows.Count = 0 Then
                Thongbao("Chưa chọn sự kiện gốc", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            Else
                If dtDich.Rows.Count = 0 Then
                    Thongbao("Chưa chọn sự kiện đích", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                Else
                    ' Raw ID lists again. Both must split into class IDs that match the ID_lop_tc
                    ' values of the checked rows.
                    Dim str_lop_goc() As String = mID_lop_tc_goc.Split(",")
                    Dim str_lop_dich() As String = mID_lop_tc_dich.Split(",")
                    'Kiểm tra xem số lượng sự kiện của lớp gốc và đích có khớp chưa
                    For i As Integer = 0 To str_lop_goc.Length - 1
                        Dim rsGoc() As DataRow = dtGoc.Select("ID_lop_tc = " & str_lop_goc(i))
                        For j As Integer = 0 To str_lop_dich.Length - 1
                            Dim rsDich() As DataRow = dtDich.Select("ID_lop_tc = " & str_lop_dich(j))
                            If rsGoc.Length <> rsDich.Length Then
                                Thongbao("Lớp gốc có lớp có " & rsGoc.Length & ", và có lớp đích có " & rsDich.Length & " sự kiện đích" & vbNewLine & _
                                         "Không khớp nhau về số lượng sự kiện, thao tác dừng lại! Yêu cầu kiểm tra lại", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                                Exit Sub
                            End If
                        Next
                    Next
                    For i As Integer = 0 To str_lop_goc.Length - 1
                        Dim rsGoc() As DataRow = dtGoc.Select("ID_lop_tc = " & str_lop_goc(i))
                        For j As Integer = 0 To str_lop_dich.Length - 1
                            Dim rsDich() As DataRow = dtDich.Select("ID_lop_tc = " & str_lop_dich(j))
                            ' A null ID_phong on the source event is copied as is, and the LEFT
                            ' JOIN in ReloadSource still lists the event.
                            For k As Integer = 0 To rsGoc.Length - 1
                                'Copy phòng hoc
                                ESSConnect.Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET ID_phong = (" & _
                                                            "      SELECT ID_phong FROM PLAN_SukiensTinChi_TC WHERE ID = " & rsGoc(k)("ID") & ") " & _
                                                            " WHERE ID = " & rsDich(k)("ID"))
                            Next
                        Next
                    Next
                End If
            End If
            ' Grids are refreshed from the database after all room updates finish.
            ReloadSource()
            Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            'Đánh cờ chuyển sang form trước có thực hiện thay đổi để xác định xem form trước có cần load lại dữ liệu không
            Me.Tag = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a copy of every checked source event into every target class. Target events need not
    ''' be checked, and no count check is made. With 2 checked events and targets "20,21", four rows
    ''' are inserted.
    ''' </summary>
    Private Sub btnNhanLichHoc_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnNhanLichHoc.ItemClick
        Try
            'Kiểm tra thao tác
            Dim dtGoc As DataTable = GetChonGirdView(grvSuKienGoc)
            If dtGoc.Rows.Count = 0 Then
                Thongbao("Chưa chọn sự kiện gốc", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            Else
                ' Unlike the copy buttons, the target list goes through SafeIdList before each ID
                ' is written into the INSERT as a literal.
                Dim str_lop_dich() As String = SafeIdList(mID_lop_tc_dich).Split(",")
                For j As Integer = 0 To str_lop_dich.Length - 1
                    For i As Integer = 0 To dtGoc.Rows.Count - 1
                        'Insert sự kiện mới
                        ESSConnect.Connect.Execute("INSERT INTO PLAN_SukiensTinChi_TC(ID_lop_tc,ID_phong,ID_cb,Ca_hoc,Thu,Tiet,So_tiet,Loai_tiet,Da_xep_lich,Ghi_chu,Tu_ngay,Den_ngay,Tu_tuan,Den_tuan) " & _
                                                    "SELECT " & str_lop_dich(j) & " AS ID_lop_tc,ID_phong,ID_cb,Ca_hoc,Thu,Tiet,So_tiet,Loai_tiet,Da_xep_lich,Ghi_chu,Tu_ngay,Den_ngay,Tu_tuan,Den_tuan FROM PLAN_SukiensTinChi_TC" & _
                                                    " WHERE ID = " & dtGoc.Rows(i)("ID"))
                    Next
                Next
            End If
            ' After the reload, the new events show in the target grid when those classes are the
            ' ones selected there.
            ReloadSource()
            Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            'Đánh cờ chuyển sang form trước có thực hiện thay đổi để xác định xem form trước có cần load lại dữ liệu không
            Me.Tag = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Copies So_tiet from each checked source event to its positional partner in each target
    ''' class, after the same count check.
    ''' </summary>
    Private Sub btnSaoChepSoTiet_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSaoChepSoTiet.ItemClick
        Try
            'Kiểm tra thao tác
            Dim dtGoc As DataTable = GetChonGirdView(grvSuKienGoc)
            Dim dtDich As DataTable = GetChonGirdView(grvSuKienDich)
            If dtGoc.Rows.Count = 0 Then
                Thongbao("Chưa chọn sự kiện gốc", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            Else
                If dtDich.Rows.Count = 0 Then
                    Thongbao("Chưa chọn sự kiện đích", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                Else
                    ' Split into class IDs for the per-class Select filters below.
                    Dim str_lop_goc() As String = mID_lop_tc_goc.Split(",")
                    Dim str_lop_dich() As String = mID_lop_tc_dich.Split(",")
                    'Kiểm tra xem số lượng sự kiện của lớp gốc và đích có khớp chưa
                    For i As Integer = 0 To str_lop_goc.Length - 1
                        Dim rsGoc() As DataRow = dtGoc.Select("ID_lop_tc = " & str_lop_goc(i))
                        For j As Integer = 0 To str_lop_dich.Length - 1
                            Dim rsDich() As DataRow = dtDich.Select("ID_lop_tc = " & str_lop_dich(j))
                            If rsGoc.Length <> rsDich.Length Then
                                Thongbao("Lớp gốc có lớp có " & rsGoc.Length & ", và có lớp đích có " & rsDich.Length & " sự kiện đích" & vbNewLine & _
                                         "Không khớp nhau về số lượng sự kiện, thao tác dừng lại! Yêu cầu kiểm tra lại", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                                Exit Sub
                            End If
                        Next
                    Next
                    For i As Integer = 0 To str_lop_goc.Length - 1
                        Dim rsGoc() As DataRow = dtGoc.Select("ID_lop_tc = " & str_lop_goc(i))
                        For j As Integer = 0 To str_lop_dich.Length - 1
                            Dim rsDich() As DataRow = dtDich.Select("ID_lop_tc = " & str_lop_dich(j))
                            ' One UPDATE per paired event, reading So_tiet from the stored source
                            ' row.
                            For k As Integer = 0 To rsGoc.Length - 1
                                'Copy Số tiết
                                ESSConnect.Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET So_tiet = (" & _
                                                             "      SELECT So_tiet FROM PLAN_SukiensTinChi_TC WHERE ID = " & rsGoc(k)("ID") & ") " & _
                                                             " WHERE ID = " & rsDich(k)("ID"))
                            Next
                        Next
                    Next
                End If
            End If
            ' Refresh, message and change flag happen only when no statement threw.
            ReloadSource()
            Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            'Đánh cờ chuyển sang form trước có thực hiện thay đổi để xác định xem form trước có cần load lại dữ liệu không
            Me.Tag = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Copies seven fields per paired event (Thu, Tiet, Tu_tuan, Den_tuan, ID_cb, ID_phong,
    ''' So_tiet), after the same class-pair count check as the single-field buttons.
    ''' </summary>
    Private Sub btnSaoChepAll_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSaoChepAll.ItemClick
        Try
            'Kiểm tra thao tác
            Dim dtGoc As DataTable = GetChonGirdView(grvSuKienGoc)
            Dim dtDich As DataTable = GetChonGirdView(grvSuKienDich)
            If dtGoc.Rows.Count = 0 Then
                Thongbao("Chưa chọn sự kiện gốc", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            Else
                If dtDich.Rows.Count = 0 Then
                    Thongbao("Chưa chọn sự kiện đích", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                Else
                    ' Raw ID strings feed the per-class Select filters, as in the other copy
                    ' buttons.
                    Dim str_lop_goc() As String = mID_lop_tc_goc.Split(",")
                    Dim str_lop_dich() As String = mID_lop_tc_dich.Split(",")
                    'Kiểm tra xem số lượng sự kiện của lớp gốc và đích có khớp chưa
                    For i As Integer = 0 To str_lop_goc.Length - 1
                        Dim rsGoc() As DataRow = dtGoc.Select("ID_lop_tc = " & str_lop_goc(i))
                        For j As Integer = 0 To str_lop_dich.Length - 1
                            Dim rsDich() As DataRow = dtDich.Select("ID_lop_tc = " & str_lop_dich(j))
                            If rsGoc.Length <> rsDich.Length Then
                                Thongbao("Lớp gốc có lớp có " & rsGoc.Length & ", và có lớp đích có " & rsDich.Length & " sự kiện đích" & vbNewLine & _
                                         "Không khớp nhau về số lượng sự kiện, thao tác dừng lại! Yêu cầu kiểm tra lại", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                                Exit Sub
                            End If
                        Next
                    Next
                    ' With one source and two target classes, each of the two targets gets the
                    ' same source values. With two sources, the second source's values overwrite
                    ' the first's.
                    For i As Integer = 0 To str_lop_goc.Length - 1
                        Dim rsGoc() As DataRow = dtGoc.Select("ID_lop_tc = " & str_lop_goc(i))
                        For j As Integer = 0 To str_lop_dich.Length - 1
                            Dim rsDich() As DataRow = dtDich.Select("ID_lop_tc = " & str_lop_dich(j))
                            ' Each field is a separate UPDATE, so an exception partway through
                            ' leaves the event pair only partly copied.
                            For k As Integer = 0 To rsGoc.Length - 1
                                'Copy thứ
                                ESSConnect.Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Thu = (" & _
                                                            "      SELECT Thu FROM PLAN_SukiensTinChi_TC WHERE ID = " & rsGoc(k)("ID") & ") " & _
                                                            " WHERE ID = " & rsDich(k)("ID"))
                                'Copy Tiết dạy
                                ESSConnect.Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Tiet = (" & _
                                                            "      SELECT Tiet FROM PLAN_SukiensTinChi_TC WHERE ID = " & rsGoc(k)("ID") & ") " & _
                                                            " WHERE ID = " & rsDich(k)("ID"))
                                'Copy tuần
                                ESSConnect.Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Tu_tuan = (" & _
                                                            "      SELECT Tu_tuan FROM PLAN_SukiensTinChi_TC WHERE ID = " & rsGoc(k)("ID") & ") " & _
                                                            " WHERE ID = " & rsDich(k)("ID"))
                                ' Den_tuan is copied on its own, right after Tu_tuan, so both week
                                ' bounds come from the same source event.
                                ESSConnect.Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET Den_tuan = (" & _
                                                            "      SELECT Den_tuan FROM PLAN_SukiensTinChi_TC WHERE ID = " & rsGoc(k)("ID") & ") " & _
                                                            " WHERE ID = " & rsDich(k)("ID"))
                                'Copy giao vien
                                ESSConnect.Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET ID_cb = (" & _
                                                            "      SELECT ID_cb FROM PLAN_SukiensTinChi_TC WHERE ID = " & rsGoc(k)("ID") & ") " & _
                                                            " WHERE ID = " & rsDich(k)("ID"))
                                'Copy phong hoc
                                ESSConnect.Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET ID_phong = (" & _
                                                            "      SELECT ID_phong FROM PLAN_SukiensTinChi_TC WHERE ID = " & rsGoc(k)("ID") & ") " & _
                                                            " WHERE ID = " & rsDich(k)("ID"))
                                'Copy số tiết
                                ESSConnect.Connect.Execute("UPDATE PLAN_SukiensTinChi_TC SET So_tiet = (" & _
                                                            "      SELECT So_tiet FROM PLAN_SukiensTinChi_TC WHERE ID = " & rsGoc(k)("ID") & ") " & _
                                                            " WHERE ID = " & rsDich(k)("ID"))
                            Next
                        Next
                    Next
                End If
            End If
            ' Requery both grids once, after all seven fields have been written for every pair.
            ReloadSource()
            Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            'Đánh cờ chuyển sang form trước có thực hiện thay đổi để xác định xem form trước có cần load lại dữ liệu không
            Me.Tag = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
