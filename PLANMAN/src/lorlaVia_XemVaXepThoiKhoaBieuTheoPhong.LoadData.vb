' Loads the reference data, holiday calendar and filter pickers for a room timetable form, then
' keeps two multi-select pickers, one for classes and one for rooms, in step with comma-separated
' ID strings. LoadData fills form-level tables for rooms, periods, subjects, active classes and
' week bounds. It expands each holiday into one row per day, then calls LoadLopTinChi and
' FillComboDaoTao. FillComboDaoTao binds the lookups and attaches a GridCheckMarksSelection to
' each picker, storing it in the editor's Tag. The four handlers read the selection back from that
' Tag or from the sender, rebuild the display text, and write mID_lops or mID_phongs.
Imports ESS.DBManager
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports System.Data
Imports ESSConnect
Imports TorvoLor
Imports ESS.Bussines
Imports ESS.DBManager.SqlDBManager
Imports ESS.DBManager.IDBManager
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraPivotGrid
Imports C1.Win.C1FlexGrid
Imports System.Text
Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoPhong
    Inherits System.Windows.Forms.Form

    Private Sub LoadData()
        Try
            ' The wait form is shown before any query runs, so that every slow call below happens
            ' behind it.
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")


            mdtPhongHoc = mbllThoiKhoaBieu.DanhSachPhongHoc

            ' Tiet is shifted to a 1-based VALUE, and NAME keeps only its last digit: Tiet 0 gives
            ' VALUE 1 and NAME "1", while Tiet 9 gives VALUE 10 and NAME "0".
            mdtTiets = Connect.SelectTable("SELECT (Tiet +1) As VALUE, RIGHT((Tiet +1),1) As NAME,'-' AS SYS FROM dmGioHoc")
            mdtGioHoc = mbllThoiKhoaBieu.dtGioHoc


            ' Left joins keep subjects that have no department, and ISNULL turns their missing
            ' faculty into 0.
            mdtMon = Connect.SelectTable("SELECT ID_mon,mh.ID_bm,Ky_hieu,Ten_mon,ISNULL(k.ID_khoa,0) AS ID_khoa FROM dmMonHoc  mh left join dmBoMon bm on  mh.ID_bm = bm.ID_bm left join dmKhoa k on k.ID_khoa = bm.ID_khoa")
            ' Only classes with Ra_truong = 0 are loaded.
            dtLopHanhChinh = Connect.SelectTable("SELECT ID_lop, ID_co_so_dt AS ID_co_so,ID_he,ID_khoa,Khoa_hoc,ID_chuyen_nganh FROM STU_lop WHERE Ra_truong=0")


            mMinDate = mkhTuan.MinDate
            mMaxDate = mkhTuan.MaxDate

            mMinWeek = mkhTuan.MinWeek
            mMaxWeek = mkhTuan.MaxWeek


            ' The period range comes from the Tiet column of mdtGioHoc, not from the shifted
            ' values in mdtTiets.
            mTiet_bat_dau = getMinFilter(mdtGioHoc, "Tiet")
            mTiet_ket_thuc = getMaxFilter(mdtGioHoc, "Tiet")

            ' The one string built from every NAME value becomes the caption of each grvGiaoVien
            ' column whose field name contains "T_".
            Dim strChuoi As String = GetChuoi(mdtTiets.DefaultView.ToTable, "NAME")

            For i As Integer = 0 To grvGiaoVien.Columns.Count - 1
                If grvGiaoVien.Columns(i).FieldName.ToString.Contains("T_") Then grvGiaoVien.Columns(i).Caption = strChuoi
            Next

            ' The last period for Ca 0 and for Ca 1 is set only when rows exist and the Ca column
            ' is present; otherwise both fields keep their earlier values.
            If mdtGioHoc.Rows.Count > 0 And mdtGioHoc.Columns.Contains("Ca") Then
                mTietCuoiSang = getMaxFilter(mdtGioHoc.Select("Ca = 0"), "Tiet")
                mTietCuoiChieu = getMaxFilter(mdtGioHoc.Select("Ca = 1"), "Tiet")
            End If


            FillTuanThu()

            ' mNam_hoc must hold two years separated by "-". Without the dash the index throws,
            ' and the Catch reports the error and skips the rest of loading. A holiday is kept if its start or end
            ' falls in either year.
            Dim dtTemp As DataTable = Connect.SelectTable(
                " SELECT a.*, '' AS Thus, CASE WHEN DATEPART(DW, a.Tu_ngay) = 1 THEN 6 ELSE DATEPART(DW, a.Tu_ngay) - 2 END AS Tu_thu, 
Case When DATEPART(DW, a.Den_ngay) = 1 Then 6 Else DATEPART(DW, a.Den_ngay) - 2 End As Den_thu, 
(SELECT TOP 1 Tuan_thu FROM PLAN_KeHoachTuan WHERE a.Tu_ngay BETWEEN CONVERT(DATE, Tu_ngay) AND CONVERT(DATE, Den_ngay)) AS Tu_tuan, 
(SELECT TOP 1 Tuan_thu FROM PLAN_KeHoachTuan WHERE a.Den_ngay BETWEEN CONVERT(DATE, Tu_ngay) AND CONVERT(DATE, Den_ngay)) AS Den_tuan 
FROM PLAN_NgayNghiLe a 
WHERE YEAR(Tu_ngay) = " + CInt(Val(mNam_hoc.Split("-")(0))).ToString() + " OR YEAR(Den_ngay) = " + CInt(Val(mNam_hoc.Split("-")(0))).ToString() + " OR YEAR(Tu_ngay) = " + CInt(Val(mNam_hoc.Split("-")(1))).ToString() + " OR YEAR(Den_ngay) = " + CInt(Val(mNam_hoc.Split("-")(1))).ToString())

            ' Clone copies only the schema, including the computed Thus, Tu_thu, Den_thu, Tu_tuan
            ' and Den_tuan columns, so the per-day rows below can fill them.
            Dim dtCalendar As New DataTable
            dtCalendar = dtTemp.Clone
            For Each row As DataRow In dtTemp.Rows
                ' The dates pass through ToString and are parsed back into Date, so the conversion
                ' follows the current culture's date format.
                Dim tu_ngay As Date = row("Tu_ngay").ToString
                Dim den_ngay As Date = row("Den_ngay").ToString
                Dim lstNgayNghi As New List(Of String)
                ' The loop includes both end days: a holiday from Friday to Monday yields four
                ' rows. If Den_ngay is before Tu_ngay, the holiday yields no rows.
                While tu_ngay <= den_ngay
                    ' Monday through Saturday map to 0 through 5 and Sunday to 6. For example,
                    ' Wednesday (DayOfWeek 3) becomes 2, the same numbering the query uses for
                    ' Tu_thu and Den_thu.
                    Dim Thu = If(tu_ngay.DayOfWeek = DayOfWeek.Sunday, 6, tu_ngay.DayOfWeek - 1)
                    Dim _row As DataRow = dtCalendar.NewRow
                    _row("ID") = row("ID")
                    _row("Ten_ngay_nghi_le") = row("Ten_ngay_nghi_le")
                    _row("Tu_ngay") = row("Tu_ngay")
                    _row("Den_ngay") = row("Den_ngay")
                    _row("Tu_thu") = row("Tu_thu")
                    _row("Den_thu") = row("Den_thu")
                    _row("Thus") = Thu
                    ' The filter uses #MM-dd-yyyy# date literals, which DataTable.Select reads in
                    ' invariant form. The first week whose range contains the day supplies both
                    ' Tu_tuan and Den_tuan, so each per-day row belongs to a single week.
                    Dim _tuans() = mdtKeHoachTuan.Select("Tu_ngay <= #" + tu_ngay.ToString("MM-dd-yyyy") + "# AND #" + tu_ngay.ToString("MM-dd-yyyy") + "# <= Den_ngay")
                    If _tuans.Length > 0 Then
                        _row("Tu_tuan") = _tuans(0)("Tuan_thu")
                        _row("Den_tuan") = _tuans(0)("Tuan_thu")
                    Else
                        ' A day outside every planned week is tagged with week 0.
                        _row("Tu_tuan") = 0
                        _row("Den_tuan") = 0
                    End If
                    dtCalendar.Rows.Add(_row)
                    tu_ngay = tu_ngay.AddDays(1)
                End While
            Next
            ' The distinct view keeps only these five columns and drops ID and the holiday name.
            ' Per-day rows that match on all five columns collapse into one.
            mdtLichBanNgayNghi = dtCalendar.DefaultView.ToTable(True, "Thus", "Tu_tuan", "Den_tuan", "Tu_ngay", "Den_ngay")
            LoadLopTinChi()
            ' The default wait form is checked before use, because LoadLopTinChi runs in between.
            If Not IsNothing(SplashScreenManager.Default) Then SplashScreenManager.Default.SetWaitFormDescription("Đang hiển thị...")

            FillComboDaoTao()

            Me.grvTKB.OptionsView.ColumnAutoWidth = False

            ' Row height is taken from the spin editor's current value, truncated to an integer.
            Me.grvTKB.RowHeight = CInt(spEditHight.Value)
        Catch ex As Exception
            ' The wait form is closed before the message box opens, so the message is not hidden
            ' behind it.
            SplashScreenManager.CloseForm(False)
            XtraMessageBox.Show(ex.Message)
        Finally
            ' This runs on success and on any caught error, so the wait form never stays open.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the campus, floor, building, system, faculty, major and course-year lookups. It then
    ''' turns the class and room lookups into check-mark multi-selects, and finally restores any
    ''' saved filter IDs.
    ''' </summary>
    Private Sub FillComboDaoTao()
        FillLookupEdit(luPID_co_so, "SELECT ID_co_so, Ma_co_so, Ten_co_so FROM dbo.dmCoSoDaoTao")
        FillLookupEdit(luPID_tang, "SELECT ID_tang, Ma_tang, Ten_tang FROM dbo.dmTang ORDER BY Ten_tang")
        FillLookupEdit(luPID_nha, "SELECT ID_co_so, ID_nha, Ma_nha, Ten_nha FROM dbo.dmToaNha")
        FillLookupEdit(luID_co_so, "SELECT ID_co_so, Ma_co_so, Ten_co_so FROM dbo.dmCoSoDaoTao")
        FillLookupEdit(luID_he, "SELECT ID_he, Ma_he, Ten_he FROM dbo.dmHe")

        FillLookupEdit(luID_khoa, "SELECT ID_khoa, Ma_khoa, Ten_khoa FROM dbo.dmKhoa")
        FillLookupEdit(luID_chuyen_nganh, "SELECT ID_chuyen_nganh, Ma_chuyen_nganh, Chuyen_nganh FROM dbo.dmChuyenNganh")
        FillLookupEdit(luKhoa_hoc, "SELECT DISTINCT Khoa_hoc FROM dbo.STU_Lop ORDER BY Khoa_hoc")

        ' Classes are loaded with every filter at 0, limited only by Hoc_ky and Nam_hoc.
        FillLockUpEditLopTKB(luLop, 0, 0, 0, 0, 0, Hoc_ky, Nam_hoc)
        luID_cb.Properties.DataSource = mbllThoiKhoaBieu.DanhSachGiaoVien

        AddHandler luLop.CustomDisplayText, AddressOf luLop_CustomColumnDisplayText
        luLop.Properties.PopulateViewColumns()
        ' The selection object is kept in the repository item's Tag, which is where both
        ' display-text handlers look it up.
        gridCheckLopHanhChinh = New GridCheckMarksSelection(luLop.Properties)
        AddHandler gridCheckLopHanhChinh.SelectionChanged, AddressOf luLop_SelectionChanged
        CType(luLop.Properties, RepositoryItem).Tag = gridCheckLopHanhChinh
        CType(luLop.Properties, RepositoryItem).NullText = "Lớp"


        FillLockUpEditPhongHoc(luPID_phong, 0, 0, 0)
        ' mID_phongs starts as "-1" until the room display handler first writes a real list.
        mID_phongs = "-1"
        AddHandler luPID_phong.CustomDisplayText, AddressOf luPhong_CustomColumnDisplayText
        luPID_phong.Properties.PopulateViewColumns()
        gridCheckPhongHoc = New GridCheckMarksSelection(luPID_phong.Properties)
        AddHandler gridCheckPhongHoc.SelectionChanged, AddressOf luPhong_SelectionChanged
        CType(luPID_phong.Properties, RepositoryItem).Tag = gridCheckPhongHoc
        CType(luPID_phong.Properties, RepositoryItem).NullText = "Phòng"

        ' Only positive saved IDs are applied, so a value of 0 leaves the lookup empty.
        If mID_co_so > 0 Then luID_co_so.EditValue = mID_co_so
        If mID_co_so > 0 Then luPID_co_so.EditValue = mID_co_so
        If mID_he > 0 Then luID_he.EditValue = mID_he
        If mID_khoa > 0 Then luID_khoa.EditValue = mID_khoa
        If mID_chuyen_nganh > 0 Then luID_chuyen_nganh.EditValue = mID_chuyen_nganh
        If mKhoa_hoc > 0 Then luKhoa_hoc.EditValue = mKhoa_hoc
    End Sub


    ''' <summary>
    ''' Builds the class picker's text from the checked rows. Names are joined by ", " and IDs by
    ''' ",": rows (A1, 5) and (B2, 8) give "A1, B2" and "5,8".
    ''' </summary>
    Private Sub luLop_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs)
        Try
            Dim sbDisplay As New System.Text.StringBuilder()
            Dim sbDisplay2 As New System.Text.StringBuilder()
            ' The sender may be the editor itself or its repository item, so the Tag is read from
            ' whichever one applies.
            Dim gridCheck As GridCheckMarksSelection = TryCast(If(TypeOf sender Is GridLookUpEdit, TryCast(DirectCast(sender, GridLookUpEdit).Properties, RepositoryItem).Tag, (TryCast(sender, RepositoryItemGridLookUpEdit)).Tag), GridCheckMarksSelection)
            If gridCheck Is Nothing Then Return
            For Each row As DataRowView In gridCheck.Selection
                If sbDisplay.ToString().Length > 0 Then
                    sbDisplay.Append(", ")
                    sbDisplay2.Append(",")
                End If

                Dim dr As DataRow = row.Row
                sbDisplay.Append(dr("Ten_lop"))
                sbDisplay2.Append(dr("ID_lop"))
            Next
            e.DisplayText = sbDisplay.ToString()
            ' mID_lops is rewritten whenever the text is drawn, and becomes "" when nothing is
            ' checked.
            mID_lops = sbDisplay2.ToString()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs when checks change. It updates the text of the focused editor, sets mID_lops the same
    ''' way as the display handler, and reloads class data.
    ''' </summary>
    Private Sub luLop_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' The work is done only while a GridLookUpEdit has focus, since the text is written to
            ' ActiveControl rather than to luLop directly.
            If TypeOf ActiveControl Is GridLookUpEdit Then
                Dim sbDisplay As New StringBuilder()
                Dim sbDisplay2 As New StringBuilder()

                For Each row As DataRowView In (TryCast(sender, GridCheckMarksSelection)).Selection
                    If sbDisplay.ToString().Length > 0 Then
                        sbDisplay.Append(", ")
                        sbDisplay2.Append(",")
                    End If

                    Dim dr As DataRow = row.Row
                    sbDisplay.Append(dr("Ten_lop"))
                    sbDisplay2.Append(dr("ID_lop"))
                Next
                TryCast(ActiveControl, GridLookUpEdit).Text = sbDisplay.ToString()
                mID_lops = sbDisplay2.ToString
                ' The class selection has changed, so the data that depends on mID_lops is
                ' reloaded.
                LoadLopTinChi()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same as the class display handler, but it shows So_phong and collects ID_phong into
    ''' mID_phongs.
    ''' </summary>
    Private Sub luPhong_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs)
        Try
            Dim sbDisplay As New System.Text.StringBuilder()
            Dim sbDisplay2 As New System.Text.StringBuilder()
            Dim gridCheck As GridCheckMarksSelection = TryCast(If(TypeOf sender Is GridLookUpEdit, TryCast(DirectCast(sender, GridLookUpEdit).Properties, RepositoryItem).Tag, (TryCast(sender, RepositoryItemGridLookUpEdit)).Tag), GridCheckMarksSelection)
            If gridCheck Is Nothing Then Return
            For Each row As DataRowView In gridCheck.Selection
                If sbDisplay.ToString().Length > 0 Then
                    sbDisplay.Append(", ")
                    sbDisplay2.Append(",")
                End If

                Dim dr As DataRow = row.Row
                sbDisplay.Append(dr("So_phong"))
                sbDisplay2.Append(dr("ID_phong"))
            Next
            e.DisplayText = sbDisplay.ToString()
            mID_phongs = sbDisplay2.ToString()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Updates the room text and mID_phongs when checks change. Unlike the class handler, it
    ''' triggers no reload.
    ''' </summary>
    Private Sub luPhong_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If TypeOf ActiveControl Is GridLookUpEdit Then
                Dim sbDisplay As New StringBuilder()
                Dim sbDisplay2 As New StringBuilder()

                For Each row As DataRowView In (TryCast(sender, GridCheckMarksSelection)).Selection
                    If sbDisplay.ToString().Length > 0 Then
                        sbDisplay.Append(", ")
                        sbDisplay2.Append(",")
                    End If

                    Dim dr As DataRow = row.Row
                    sbDisplay.Append(dr("So_phong"))
                    sbDisplay2.Append(dr("ID_phong"))
                Next
                TryCast(ActiveControl, GridLookUpEdit).Text = sbDisplay.ToString()
                mID_phongs = sbDisplay2.ToString
            End If
        Catch ex As Exception

        End Try
    End Sub


End Class
