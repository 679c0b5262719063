' Builds a list of new credit classes, one per selected subject, from filter lookups, reference
' grids and a week plan. The constructor turns the week plan into a table, and Load fills the
' filters and grids from cached queries before listing subjects through FillMon. The multi-select
' subject lookup has two handlers that keep the comma-separated ID string mID_mons in step with
' the checked rows. btnTai_Click reads mID_mons and mdtMon to add or drop rows in the class grid,
' keeping rows already there for subjects still selected. mLoad turns True only at the end of
' Load.
Imports System.Text
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports ESS.Bussines
Imports ESSConnect

Partial Public Class lorlaVia_ThemLopTinChi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the selection fields before InitializeComponent and stores the term arguments for
    ''' later use. It then copies each week of khTuan (number, start date, end date) into a table
    ''' bound to grcKeHoachTuan. btnTai_Click reuses that table for the week lookups.
    ''' </summary>
    Public Sub New(ByVal khTuan As KeHoachTuan_BLL,
                   ByVal Ky_dang_ky As Integer,
                   ByVal Hoc_ky As Integer,
                   ByVal Nam_hoc As String
                   )
        ' An empty string means no subject is checked, and btnTai_Click clears its grid in that
        ' case.
        mID_mons = ""
        mLoad = False
        downHitInfo = Nothing
        InitializeComponent()
        _khTuan = khTuan
        _Ky_dang_ky = Ky_dang_ky
        _Hoc_ky = Hoc_ky
        _Nam_hoc = Nam_hoc

        Dim tuanTable As New DataTable
        tuanTable.Columns.Add("Tuan_thu", GetType(Integer))
        tuanTable.Columns.Add("Tu_ngay", GetType(Date))
        tuanTable.Columns.Add("Den_ngay", GetType(Date))
        ' Runs once per entry in khTuan, so a plan with no weeks leaves an empty but correctly
        ' typed table.
        For i As Integer = 0 To _khTuan.Count - 1
            tuanTable.Rows.Add(_khTuan.KeHoachTuan(i).Tuan_thu, _khTuan.KeHoachTuan(i).Tu_ngay, _khTuan.KeHoachTuan(i).Den_ngay)
        Next
        ' Kept in a field because btnTai_Click copies its default view into luTuTuan and
        ' luDenTuan.
        mdtTuan = tuanTable
        grcKeHoachTuan.DataSource = mdtTuan
    End Sub
    ''' <summary>
    ''' The subject lookup is wired before FillMon binds data to it. Every reference query passes
    ''' the five-minute cache expiry, so reopening the form within that window can reuse earlier
    ''' results.
    ''' </summary>
    Private Sub lorlaVia_ThemLopTinChi_Load(sender As Object, e As EventArgs) Handles Me.Load
        Tag = False

        luMonHoc.Properties.ValueMember = "ID_mon"
        luMonHoc.Properties.DisplayMember = "Ten_mon"
        ' The lookup's shown text is replaced by the joined names of the checked subjects, not the
        ' single DisplayMember value.
        AddHandler luMonHoc.CustomDisplayText, AddressOf grvDanhSachMon_CustomColumnDisplayText
        luMonHoc.Properties.PopulateViewColumns()

        ' The selection helper is also stored in Properties.Tag, because the display-text handler
        ' receives only the editor or its repository item and finds the helper there.
        gridCheckMon = New GridCheckMarksSelection(luMonHoc.Properties)
        AddHandler gridCheckMon.SelectionChanged, AddressOf grvDanhSachMon_SelectionChanged
        luMonHoc.Properties.Tag = gridCheckMon
        grvMonHoc.BestFitColumns()


        ' Runs before the filter lookups get their data. Any filter whose EditValue is not numeric
        ' adds no condition, so in that case subjects from every program are listed.
        FillMon()

        Dim hesqlStr_he As String = "SELECT ID_he, Ma_he, Ten_he, Ten_bac_hoc FROM dmHe"
        Dim hedt As DataTable = Connect.SelectTable(hesqlStr_he, False, CacheConnect.CacheExpiryTime.FiveMinutes)

        Dim colhe As List(Of LookUpColumn_Info) = New List(Of LookUpColumn_Info) From {
                                                            New LookUpColumn_Info("Ma_he", "Mã hệ", 50),
                                                            New LookUpColumn_Info("Ten_he", "Tên hệ", 200),
                                                            New LookUpColumn_Info("Ten_bac_hoc", "Bậc học", 100)
                                                            }

        FillLookupEdit(luID_he, hedt, "ID_he", "Ten_he", colhe, 500, DevExpress.XtraEditors.Controls.SearchMode.AutoFilter)

        Dim sqlStr_khoa As String = "SELECT ID_khoa, Ma_khoa, Ten_khoa FROM dmKhoa"
        Dim Khoadt As DataTable = Connect.SelectTable(sqlStr_khoa, False, CacheConnect.CacheExpiryTime.FiveMinutes)

        Dim colKhoa As List(Of LookUpColumn_Info) = New List(Of LookUpColumn_Info) From {
                                                            New LookUpColumn_Info("Ma_khoa", "Mã khoa", 50),
                                                            New LookUpColumn_Info("Ten_khoa", "Tên khoa", 200)
                                                            }

        FillLookupEdit(luID_khoa, Khoadt, "ID_khoa", "Ten_khoa", colKhoa, 500, DevExpress.XtraEditors.Controls.SearchMode.AutoFilter)

        ' Khoa_hoc is selected twice, as ID and as itself, so the lookup's value and shown text
        ' are the same year value.
        Dim sqlStr_khoa_hoc As String = "SELECT DISTINCT Khoa_hoc AS ID, Khoa_hoc FROM STU_Lop ORDER BY Khoa_hoc"
        Dim khoa_hocdt As DataTable = Connect.SelectTable(sqlStr_khoa_hoc, False, CacheConnect.CacheExpiryTime.FiveMinutes)

        Dim colKhoahoc As List(Of LookUpColumn_Info) = New List(Of LookUpColumn_Info) From {
                                                            New LookUpColumn_Info("Khoa_hoc", "Khóa học", 100)
                                                        }

        FillLookupEdit(luKhoa_hoc, khoa_hocdt, "ID", "Khoa_hoc", colKhoahoc, 500, DevExpress.XtraEditors.Controls.SearchMode.AutoFilter)

        Dim sqcnStr As String = "SELECT ID_chuyen_nganh, Ma_chuyen_nganh, Chuyen_nganh FROM dmChuyenNganh"
        Dim dtcn As DataTable = Connect.SelectTable(sqcnStr, False, CacheConnect.CacheExpiryTime.FiveMinutes)

        Dim colcn As List(Of LookUpColumn_Info) = New List(Of LookUpColumn_Info) From {
                                                            New LookUpColumn_Info("Ma_chuyen_nganh", "Mã chuyên ngành", 50),
                                                            New LookUpColumn_Info("Chuyen_nganh", "Chuyên ngành", 200)
                                                            }

        FillLookupEdit(luID_chuyen_nganh, dtcn, "ID_chuyen_nganh", "Chuyen_nganh", colcn, 500, DevExpress.XtraEditors.Controls.SearchMode.AutoFilter)

        Dim sqlStr_co_so As String = "SELECT ID_co_so, Ten_co_so, Dia_chi FROM dmCOSODAOTAO"
        Dim dtlh As DataTable = Connect.SelectTable(sqlStr_co_so, False, CacheConnect.CacheExpiryTime.FiveMinutes)

        Dim colcs As List(Of LookUpColumn_Info) = New List(Of LookUpColumn_Info) From {
                                                            New LookUpColumn_Info("Ten_co_so", "Cơ sở đào tạo", 100),
                                                            New LookUpColumn_Info("Dia_chi", "Địa chỉ", 200)
                                                            }

        FillLookupEdit(luID_co_so, dtlh, "ID_co_so", "Ten_co_so", colcs, 200, DevExpress.XtraEditors.Controls.SearchMode.AutoFilter)

        Dim dtGiaoVien As DataTable = Connect.SelectTable("SELECT ID_cb, Ma_cb, Ho_ten FROM Plan_GiaoVien", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        grcGiaoVien.DataSource = dtGiaoVien

        Dim dtPhongHoc As DataTable = Connect.SelectTable("SELECT ID_phong, So_phong, Suc_chua FROM dmPhongHoc ORDER BY ID_nha, ID_tang, So_phong", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        grcPhongHoc.DataSource = dtPhongHoc

        ' TietShow is Tiet + 1, so stored period 0 shows as "1". A row with Tiet -1 and blank text
        ' is inserted first so "no period" can be picked. New rows in btnTai_Click start at Tiet
        ' -1.
        Dim dtGioHoc As DataTable = Connect.SelectTable("SELECT Tiet, CONVERT(NVARCHAR(5),(Tiet + 1)) AS TietShow, Gio_bat_dau, Gio_ket_thuc FROM dmGioHoc", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        Dim dr = dtGioHoc.NewRow
        dr("Tiet") = -1
        dr("TietShow") = String.Empty
        dr("Gio_bat_dau") = String.Empty
        dr("Gio_ket_thuc") = String.Empty
        dtGioHoc.Rows.InsertAt(dr, 0)
        luTiet.DataSource = dtGioHoc
        Dim dtThu As New DataTable
        dtThu.Columns.Add("ThuShow")
        dtThu.Columns.Add("Thu")

        ' Builds day choices -1 to 6 with ThuShow = Thu + 2, so 0 shows "2" and 5 shows "7". Day 6
        ' shows "CN" instead of 8, and -1 shows blank, matching the default Thu -1 of new rows.
        For thu As Integer = -1 To 6
            Dim dr_Thu = dtThu.NewRow
            dr_Thu("Thu") = thu
            dr_Thu("ThuShow") = thu + 2
            If thu = -1 Then dr_Thu("ThuShow") = String.Empty
            If thu = 6 Then dr_Thu("ThuShow") = "CN"
            dtThu.Rows.Add(dr_Thu)

        Next

        luThu.DataSource = dtThu


        ' WHERE 1=0 returns no rows but carries the column schema, so grcDaoTao starts empty with
        ' the same columns FillLop produces.
        Dim dtLop As DataTable = Connect.SelectTable("SELECT ID_lop, Ten_lop, b.Chuyen_nganh FROM STU_Lop a JOIN dmChuyenNganh b ON b.ID_chuyen_nganh = a.ID_chuyen_nganh WHERE 1=0 ", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        grcDaoTao.DataSource = dtLop
        ' Set only after every lookup and grid is bound, so code that checks mLoad can tell that
        ' loading is finished.
        mLoad = True
    End Sub
    ''' <summary>
    ''' Lists the distinct subjects that appear in a training-program detail with So_hoc_trinh &gt;
    ''' 0. The list is narrowed by each filter whose value is numeric; for example, ID_he 3 appends
    ''' " AND dt.ID_he = 3". DISTINCT covers the credit and period columns too, so a subject with
    ''' different hours in two programs gives two rows. Ordering by name then credits keeps them
    ''' together. The result goes to mdtMon, where btnTai_Click looks up subject details.
    ''' </summary>
    Private Sub FillMon()
        Dim sqlStr As Object = "SELECT DISTINCT m.ID_mon,m.Ky_hieu,Ten_mon,m.ID_bm,ISNULL(bm.Bo_mon,'') AS Bo_mon,ctdt.So_hoc_trinh, ctdt.Ly_thuyet, ctdt.Thuc_hanh, ctdt.So_hoc_trinh_ly_thuyet, ctdt.So_hoc_trinh_thuc_hanh " &
            "From dmMonHoc m " &
            "LEFT JOIN dmBoMon bm ON bm.ID_bm = m.ID_bm  " &
            "JOIN PLAN_ChuongTrinhDaoTaoChiTiet ctdt ON ctdt.ID_mon = m.ID_mon " &
            "JOIN PLAN_ChuongTrinhDaoTao dt ON ctdt.ID_dt = dt.ID_dt " &
            "JOIN dmChuyenNganh cn ON cn.ID_chuyen_nganh = dt.ID_chuyen_nganh " &
            "JOIN dmHe h ON dt.ID_he = h.ID_he  " &
            "WHERE ctdt.So_hoc_trinh > 0 "

        ' IsNumeric skips an empty or non-numeric selection, so an unset filter widens the list
        ' instead of breaking the query.
        If IsNumeric(luID_he.EditValue) Then
            sqlStr &= " AND dt.ID_he = " & luID_he.EditValue
        End If

        If IsNumeric(luID_khoa.EditValue) Then
            sqlStr &= " AND dt.ID_khoa = " & luID_khoa.EditValue
        End If

        If IsNumeric(luKhoa_hoc.EditValue) Then
            sqlStr &= " AND dt.Khoa_hoc = " & luKhoa_hoc.EditValue
        End If
        If IsNumeric(luID_chuyen_nganh.EditValue) Then
            sqlStr &= " AND dt.ID_chuyen_nganh = " & luID_chuyen_nganh.EditValue
        End If

        sqlStr &= " ORDER BY m.Ten_mon,ctdt.So_hoc_trinh"
        mdtMon = Connect.SelectTable(sqlStr, False, CacheConnect.CacheExpiryTime.FiveMinutes)

        ' Rebinding replaces the rows the subject lookup offers.
        luMonHoc.Properties.DataSource = mdtMon

    End Sub

    ''' <summary>
    ''' Uses the same numeric-filter pattern as FillMon, but applies it to the class table's own
    ''' columns. The always-true WHERE 1 = 1 lets every filter start with AND. The classes are
    ''' ordered by specialization and then by intake year into mdtLop and grcDaoTaoChuaChon.
    ''' </summary>
    Private Sub FillLop()
        Dim sqlstr = "SELECT ID_lop,Ten_lop, b.Chuyen_nganh FROM STU_Lop a JOIN dmChuyenNganh b ON b.ID_chuyen_nganh = a.ID_chuyen_nganh WHERE 1 = 1 "
        If IsNumeric(luID_he.EditValue) Then
            sqlstr &= " AND a.ID_he = " & luID_he.EditValue
        End If

        If IsNumeric(luID_khoa.EditValue) Then
            sqlstr &= " AND a.ID_khoa = " & luID_khoa.EditValue
        End If

        If IsNumeric(luKhoa_hoc.EditValue) Then
            sqlstr &= " AND a.Khoa_hoc = " & luKhoa_hoc.EditValue
        End If

        If IsNumeric(luID_chuyen_nganh.EditValue) Then
            sqlstr &= " AND a.ID_chuyen_nganh = " & luID_chuyen_nganh.EditValue
        End If

        sqlstr &= " ORDER BY a.ID_chuyen_nganh, Khoa_hoc"

        mdtLop = Connect.SelectTable(sqlstr, False, CacheConnect.CacheExpiryTime.FiveMinutes)
        grcDaoTaoChuaChon.DataSource = mdtLop
    End Sub
    ''' <summary>
    ''' Draws the subject lookup's text from the checked rows. Names are joined with ", " and IDs
    ''' with ","; for example, checked rows (5, "A") and (9, "B") show "A, B" and set mID_mons to
    ''' "5,9". The sender may be the editor or its repository item, so the selection helper is read
    ''' from whichever Tag applies.
    ''' </summary>
    Private Sub grvDanhSachMon_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs)
        Try
            Dim dest As System.Text.StringBuilder = New System.Text.StringBuilder()
            Dim dest2 As System.Text.StringBuilder = New System.Text.StringBuilder()
            Dim glEdit As DevExpress.XtraEditors.GridLookUpEdit
            Dim gridCheck As GridCheckMarksSelection
            If TypeOf sender Is DevExpress.XtraEditors.GridLookUpEdit = True Then
                glEdit = TryCast(sender, DevExpress.XtraEditors.GridLookUpEdit)
                gridCheck = TryCast(glEdit.Properties.Tag, GridCheckMarksSelection)
            Else
                gridCheck = TryCast((TryCast(sender, DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit)).Tag, GridCheckMarksSelection)
            End If

            ' With no selection helper attached, the control's own text is left as it is.
            If gridCheck Is Nothing Then
                Exit Sub
            End If
            ' A separator goes before every item but the first, decided by whether names have
            ' already been written.
            For Each obj As Object In gridCheck.Selection
                Dim mdr As System.Data.DataRowView = CType(obj, System.Data.DataRowView)
                If dest.ToString().Length > 0 Then
                    dest.Append(", ")
                    dest2.Append(",")
                End If
                Dim row As System.Data.DataRow = mdr.Row
                dest.Append(row("Ten_mon"))
                dest2.Append(row("ID_mon"))
            Next
            e.DisplayText = dest.ToString()
            ' mID_mons is refreshed each time the text is drawn, so it follows the checked rows
            ' even without a SelectionChanged call.
            mID_mons = dest2.ToString()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Applies only while a GridLookUpEdit has focus. It writes the same joined names into that
    ''' control and the same ID string into mID_mons as the display handler. This updates the text
    ''' right away when checks change.
    ''' </summary>
    Private Sub grvDanhSachMon_SelectionChanged(sender As Object, e As EventArgs)
        Try
            If TypeOf (Me.ActiveControl) Is DevExpress.XtraEditors.GridLookUpEdit Then
                Dim dest As System.Text.StringBuilder = New System.Text.StringBuilder()
                Dim dest2 As System.Text.StringBuilder = New System.Text.StringBuilder()
                For Each obj As Object In TryCast(sender, GridCheckMarksSelection).Selection
                    Dim mdr As System.Data.DataRowView = CType(obj, System.Data.DataRowView)
                    If dest.ToString().Length > 0 Then
                        dest.Append(", ")
                        dest2.Append(",")
                    End If
                    Dim row As System.Data.DataRow = mdr.Row
                    dest.Append(row("Ten_mon"))
                    dest2.Append(row("ID_mon"))
                Next
                TryCast(Me.ActiveControl, DevExpress.XtraEditors.GridLookUpEdit).Text = dest.ToString()
                mID_mons = dest2.ToString()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' When no subject is selected, the grid is cleared. Otherwise the current rows are kept, rows
    ''' of unchecked subjects are removed, and one default row is added for each newly checked
    ''' subject. The week lookups are then refilled.
    ''' </summary>
    Private Sub btnTai_Click(sender As Object, e As EventArgs) Handles btnTai.Click
        Try
            If mID_mons = "" Then
                grcDanhSachLopSuKien.DataSource = Nothing
                Exit Sub
            End If

            Dim dt As New DataTable
            ' The first load builds the schema. Later loads copy the view's current rows with
            ' ToTable, so values edited in the grid carry over.
            If IsNothing(grcDanhSachLopSuKien.DataSource) = True Then
                dt.Columns.Add("Chon", GetType(Boolean))
                dt.Columns.Add("ID_mon", GetType(Integer))
                dt.Columns.Add("Ky_hieu", GetType(String))
                dt.Columns.Add("Ten_mon", GetType(String))
                dt.Columns.Add("Ly_thuyet", GetType(Integer))
                dt.Columns.Add("Thuc_hanh", GetType(Integer))
                dt.Columns.Add("Tong_tiet", GetType(Integer))
                dt.Columns.Add("ID_lop_tc", GetType(Integer))
                dt.Columns.Add("ID_lop_tc_insert", GetType(Integer))
                dt.Columns.Add("ID_lop_lt", GetType(Integer))
                dt.Columns.Add("ID_lop_lt_insert", GetType(Integer))
                dt.Columns.Add("Ten_lop_hp", GetType(String))
                dt.Columns.Add("STT_lop", GetType(Integer))
                dt.Columns.Add("isThuc_hanh", GetType(Boolean))
                dt.Columns.Add("So_tin_chi", GetType(Double))
                dt.Columns.Add("So_sv_min", GetType(Integer))
                dt.Columns.Add("So_sv_max", GetType(Integer))
                dt.Columns.Add("Tong_tiet_da_xep", GetType(Integer))
                dt.Columns.Add("ID", GetType(Integer))
                dt.Columns.Add("Sk", GetType(String))
                dt.Columns.Add("Tu_tuan", GetType(Integer))
                dt.Columns.Add("Den_tuan", GetType(Integer))
                dt.Columns.Add("Tu_ngay", GetType(Date))
                dt.Columns.Add("Den_ngay", GetType(Date))
                dt.Columns.Add("ID_cb", GetType(String))
                dt.Columns.Add("Ma_cb", GetType(String))
                dt.Columns.Add("Ho_ten", GetType(String))
                dt.Columns.Add("ID_phong", GetType(Integer))
                dt.Columns.Add("So_phong", GetType(String))
                dt.Columns.Add("So_tiet", GetType(Integer))
                dt.Columns.Add("Thu", GetType(Integer))
                dt.Columns.Add("Tiet", GetType(Integer))
                dt.Columns.Add("ID_lops", GetType(String))
            Else
                dt = DirectCast(grvDanhSachLopSuKien.DataSource, DataView).ToTable
            End If
            ' The IDs stay strings, so the check below compares them with ID_mon.ToString; for
            ' example, "5" matches ID_mon 5.
            Dim arr_hp As String() = mID_mons.Split(",")
            If dt.Rows.Count > 0 Then
                ' Walks backwards so removing a row does not shift rows not yet visited.
                For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                    If Not arr_hp.Contains(dt.Rows(i).Item("ID_mon").ToString) Then
                        dt.Rows.RemoveAt(i)
                    End If
                Next
            End If

            For i As Integer = 0 To arr_hp.Length - 1

                ' A non-numeric entry makes CInt throw; the Catch below shows that message.
                Dim id_mon As Integer = CInt(arr_hp(i))
                ' A subject that already has a row is skipped, so its edited values stay.
                Dim dr1 = dt.Select("ID_mon = " & id_mon)
                If dr1.Length > 0 Then
                    Continue For
                End If

                ' The details come from the first mdtMon row for the subject. If the subject is
                ' not in mdtMon, no row is added for it.
                Dim dr2 = mdtMon.Select("ID_mon = " & id_mon)
                If dr2.Length > 0 Then
                    Dim dr = dt.NewRow
                    dr("Chon") = False
                    dr("ID_mon") = id_mon
                    dr("Ky_hieu") = dr2(0)("Ky_hieu")
                    dr("Ten_mon") = dr2(0)("Ten_mon")
                    dr("Ly_thuyet") = dr2(0)("Ly_thuyet")
                    dr("Thuc_hanh") = dr2(0)("Thuc_hanh")
                    ' Total periods are theory plus practice; for example, 30 + 15 gives 45.
                    dr("Tong_tiet") = dr2(0)("Ly_thuyet") + dr2(0)("Thuc_hanh")
                    ' One more than the highest number already in the list, so the first row of
                    ' an empty list gets 1. Rows kept from an earlier load keep the number they
                    ' were given then.
                    dr("ID_lop_tc") = If(IsDBNull(dt.Compute("MAX(ID_lop_tc)", "")), 1, CInt(dt.Compute("MAX(ID_lop_tc)", "")) + 1)
                    dr("ID_lop_tc_insert") = 0
                    dr("ID_lop_lt") = 0
                    dr("ID_lop_lt_insert") = 0
                    dr("STT_lop") = 0
                    ' The name is the trimmed prefix text, then the subject code, then " 1". For
                    ' example, prefix "K" and code "M01" give "KM01 1".
                    dr("Ten_lop_hp") = txtTienToLopTc.Text.Trim & dr2(0)("Ky_hieu") & " 1"
                    dr("isThuc_hanh") = False
                    dr("So_tin_chi") = dr2(0)("So_hoc_trinh")
                    ' The following defaults fill the row. Weeks start at 0 and day and period at
                    ' -1, matching the blank entries in the day and period lookups. No teacher or
                    ' room is set.
                    dr("So_sv_min") = 1
                    dr("So_sv_max") = 5
                    dr("Tong_tiet_da_xep") = 0
                    dr("ID") = 1
                    dr("Sk") = "#1"
                    dr("Tu_tuan") = 0
                    dr("Den_tuan") = 0
                    dr("ID_cb") = 0
                    dr("Ma_cb") = ""
                    dr("Ho_ten") = ""
                    dr("ID_phong") = 0
                    dr("So_phong") = ""
                    dr("So_tiet") = 5
                    dr("Thu") = -1
                    dr("Tiet") = -1
                    dt.Rows.Add(dr)
                End If
            Next

            ' Rebinding shows the rebuilt table. Each week lookup gets its own copy of mdtTuan's
            ' default view, not a shared table.
            grcDanhSachLopSuKien.DataSource = dt
            grvDanhSachLopSuKien.BestFitColumns()
            luTuTuan.DataSource = mdtTuan.DefaultView.ToTable
            luDenTuan.DataSource = mdtTuan.DefaultView.ToTable

        Catch ex As Exception
            ' Any failure is reported in a message box, and the grid keeps whatever it held
            ' before.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
