' Code-behind for a WinForms scheduling form: its fields, pass-through properties, constructor,
' Load handler and class filter. The constructor stores a ThoiKhoaBieu_OISP object and takes from
' it the class lists, events and mkhTuan. It also stores the starting filter values. On Load, the
' handler adjusts the layout and formats the grids, then calls LoadData. LoadData fills the lookup
' tables behind a wait form and splits each holiday range into one row per day. It then fills the
' filter lookups, where the classes picked in luLop feed mID_lops and trigger LoadLopTinChi.
' Nam_hoc and Hoc_ky must be set before the form loads, because LoadData and FillComboDaoTao read
' them.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars
Imports System.Text
Imports ESS.Bussines
Imports ESS.Objects
Imports ESSConnect
Imports ESSConnect.Connect

Partial Public Class frmXepLichThuCong_New_ListVALLALIN
    Inherits System.Windows.Forms.Form

    Private mClearly As Boolean = True
    Private mAutoSouce As New AutoCompleteStringCollection
    Private mID_lop_tc As Integer = 0
    Private mID As Integer = -1
    Private mTu_tuan As Integer = 0
    ''' <summary>
    ''' The default week range runs from 0 to 100, which is wide enough that no week is excluded
    ''' until other code narrows it.
    ''' </summary>
    Private mDen_tuan As Integer = 100
    Private mTu_ngay As Date = Date.Now
    Private mDen_ngay As Date = Date.Now
    Public mListSuKienThayDoi As New List(Of Su_kienModel)
    Public mListSuKienReThayDoi As New List(Of Su_kienModel)
    ''' <summary>
    ''' These defaults (period 5 and period 10) stay in force only when dmGioHoc is empty or has no
    ''' Ca column; otherwise LoadData overwrites them.
    ''' </summary>
    Private mTietCuoiSang As Integer = 5
    Private mTietCuoiChieu As Integer = 10
    Private mTiet_bat_dau As Integer = 0
    Private mTiet_ket_thuc As Integer = 11
    Private mThu_bat_dau As Integer = 0
    Private mThu_ket_thuc As Integer = 6
    'Tuần thứ nhất và tuần cuối
    Private loader As Boolean = False

    ''' <summary>
    ''' Each filter value of 0 means no preset: FillComboDaoTao assigns a lookup's EditValue only
    ''' when the matching value is greater than 0.
    ''' </summary>
    Private mID_co_so As Integer = 0
    Private mID_he As Integer = 0
    Private mID_khoa As Integer = 0
    Private mKhoa_hoc As Integer = 0
    Private mID_chuyen_nganh As Integer = 0

    ''' <summary>
    ''' The constructor has no ID_co_so parameter, so a campus can only be preset by setting this
    ''' property before the form loads.
    ''' </summary>
    Public Property ID_co_so As Integer
        Get
            Return mID_co_so
        End Get
        Set(value As Integer)
            mID_co_so = value
        End Set
    End Property

    Public Property Den_nam As Integer
        Get
            Return mDen_nam
        End Get
        Set(value As Integer)
            mDen_nam = value
        End Set
    End Property

    Public Property Tu_nam As Integer
        Get
            Return mTu_nam
        End Get
        Set(value As Integer)
            mTu_nam = value
        End Set
    End Property

    Public Property Locked As Boolean
        Get
            Return mLocked
        End Get
        Set(value As Boolean)
            mLocked = value
        End Set
    End Property

    ''' <summary>
    ''' Passed with Nam_hoc to FillLockUpEditLopTKB, so the class lookup lists the classes for that
    ''' term.
    ''' </summary>
    Public Property Hoc_ky As Integer
        Get
            Return mHoc_ky
        End Get
        Set(value As Integer)
            mHoc_ky = value
        End Set
    End Property

    ''' <summary>
    ''' LoadData splits this value on '-' and converts both parts with CInt, for example "2023-2024"
    ''' gives 2023 and 2024. A value without a hyphen throws, and the Catch in LoadData reports the
    ''' error.
    ''' </summary>
    Public Property Nam_hoc As String
        Get
            Return mNam_hoc
        End Get
        Set(value As String)
            mNam_hoc = value
        End Set
    End Property

    Public Property Tuan_thu As Integer
        Get
            Return mTuan_thu
        End Get
        Set(value As Integer)
            mTuan_thu = value
        End Set
    End Property

    Public Property Quyen As ESSUsersQuyen
        Get
            Return mQuyen
        End Get
        Set(value As ESSUsersQuyen)
            mQuyen = value
        End Set
    End Property

    Public Property ID_khoas As String
        Get
            Return mID_khoas
        End Get
        Set(value As String)
            mID_khoas = value
        End Set
    End Property

    Public Property ID_bms As String
        Get
            Return mID_bms
        End Get
        Set(value As String)
            mID_bms = value
        End Set
    End Property

    Public Property Ky_dang_ky As Integer
        Get
            Return mKy_dang_ky
        End Get
        Set(value As Integer)
            mKy_dang_ky = value
        End Set
    End Property

    ''' <summary>
    ''' Wraps the underscore-prefixed field directly, with no validation, as does Tuan_ket_thuc_ky
    ''' below.
    ''' </summary>
    Public Property Tuan_bat_dau_ky As Integer
        Get
            Return Me._mTuan_bat_dau_ky
        End Get
        Set(value As Integer)
            Me._mTuan_bat_dau_ky = value
        End Set
    End Property

    Public Property Tuan_ket_thuc_ky As Integer
        Get
            Return Me._mTuan_ket_thuc_ky
        End Get
        Set(value As Integer)
            Me._mTuan_ket_thuc_ky = value
        End Set
    End Property

    ''' <summary>
    ''' The two button handlers are called with Nothing arguments, so they must not rely on sender
    ''' or e. They run before the grids are formatted and the data loaded.
    ''' </summary>
    Private Sub frmXepLichThuCong_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        btnDown_Click(Nothing, Nothing)
        btnRight_Click(Nothing, Nothing)
        FormatGridControl(grcSuKien, Nothing)
        FormatGridControl(grcTKB, Nothing)
        LoadData()
        ' Height / 2 is a Double, and CInt rounds halves to the even integer: a height of 301
        ' gives 150.5, which becomes 150, and 303 gives 151.5, which becomes 152.
        SplitContainerControlTiet_DanhMucTuan.SplitterPosition = CInt(SplitContainerControlTiet_DanhMucTuan.Height / 2)
        loader = True
    End Sub

    Private Sub LoadData()
        Try
            ' Shows the wait form. Both the Catch and the Finally block close it, so it is gone
            ' whatever happens.
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            ' Each period is shifted to 1-based numbering, and its label is the last digit only:
            ' Tiet 0 gives VALUE 1 and NAME "1", while Tiet 9 gives VALUE 10 and NAME "0".
            mdtTiets = SelectTable("SELECT (Tiet +1) As VALUE, RIGHT((Tiet +1),1) As NAME,'-' AS SYS FROM dmGioHoc", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            mdtGioHoc = SelectTable("SELECT * FROM dmGioHoc", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            mdtMon = SelectTable("SELECT ID_mon,mh.ID_bm,Ky_hieu,Ten_mon,ISNULL(k.ID_khoa,0) AS ID_khoa FROM dmMonHoc  mh left join dmBoMon bm on  mh.ID_bm = bm.ID_bm left join dmKhoa k on k.ID_khoa = bm.ID_khoa", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            dtLopHanhChinh = SelectTable("SELECT ID_lop, ID_co_so_dt AS ID_co_so,ID_he,ID_khoa,Khoa_hoc,ID_chuyen_nganh FROM STU_lop WHERE Ra_truong=0", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' The date and week bounds are copied once from mkhTuan, which the constructor took
            ' from the business object.
            mMinDate = mkhTuan.MinDate
            mMaxDate = mkhTuan.MaxDate
            mMinWeek = mkhTuan.MinWeek
            mMaxWeek = mkhTuan.MaxWeek

            ' Every column whose field name contains "T_", in both the room grid and the teacher
            ' grid, gets this same header, built by GetChuoi from the period names.
            Dim cHeader As String = GetChuoi(mdtTiets.DefaultView.ToTable, "NAME")
            For i As Integer = 0 To grvPhongHoc.Columns.Count - 1
                If grvPhongHoc.Columns(i).FieldName.ToString.Contains("T_") Then
                    grvPhongHoc.Columns(i).Caption = cHeader
                End If

            Next
            For i As Integer = 0 To grvGiaoVien.Columns.Count - 1
                If grvGiaoVien.Columns(i).FieldName.ToString.Contains("T_") Then
                    grvGiaoVien.Columns(i).Caption = cHeader
                End If

            Next
            If mdtGioHoc.Rows.Count > 0 And mdtGioHoc.Columns.Contains("Ca") Then
                ' The highest Tiet among rows with Ca = 0 and among rows with Ca = 1 becomes the
                ' last period of each session.
                mTietCuoiSang = CInt(getMaxFilter(mdtGioHoc.Select("Ca = 0"), "Tiet"))
                mTietCuoiChieu = CInt(getMaxFilter(mdtGioHoc.Select("Ca = 1"), "Tiet"))
            End If

            FillTuanThu()
            ' Load Ngày nghỉ
            Dim mdtNgayNghi As DataTable = SelectTable(" SELECT a.*, '' AS Thus, CASE WHEN DATEPART(DW, a.Tu_ngay) = 1 THEN 6 ELSE DATEPART(DW, a.Tu_ngay) - 2 END AS Tu_thu, 
Case When DATEPART(DW, a.Den_ngay) = 1 Then 6 Else DATEPART(DW, a.Den_ngay) - 2 End As Den_thu, 
(SELECT TOP 1 Tuan_thu FROM PLAN_KeHoachTuan WHERE a.Tu_ngay BETWEEN CONVERT(DATE, Tu_ngay) AND CONVERT(DATE, Den_ngay)) AS Tu_tuan, 
(SELECT TOP 1 Tuan_thu FROM PLAN_KeHoachTuan WHERE a.Den_ngay BETWEEN CONVERT(DATE, Tu_ngay) AND CONVERT(DATE, Den_ngay)) AS Den_tuan 
FROM PLAN_NgayNghiLe a 
WHERE YEAR(Tu_ngay) = " & CInt(mNam_hoc.Split("-"c)(0)) & " OR YEAR(Den_ngay) = " & CInt(mNam_hoc.Split("-"c)(0)) & " OR YEAR(Tu_ngay) = " & CInt(mNam_hoc.Split("-"c)(1)) & " OR YEAR(Den_ngay) = " & CInt(mNam_hoc.Split("-"c)(1)), False, CacheConnect.CacheExpiryTime.FiveMinutes)

            ' The holiday query adds an empty Thus column and maps DATEPART weekdays so that
            ' Sunday becomes 6 and the other days become DW - 2. It keeps holidays whose start or
            ' end year matches either year of Nam_hoc.
            Dim mdtNgayNghi_Temp As New DataTable
            ' Clone copies only the schema, so the loop below fills a table with the same columns
            ' but none of the query's rows.
            mdtNgayNghi_Temp = mdtNgayNghi.Clone()
            'Tách từng ngày nghỉ, xác định theo thứ trong tuần
            For Each mRow As DataRow In mdtNgayNghi.Rows
                Dim mTu_ngay As Date = CDate(mRow("Tu_ngay").ToString)
                Dim mDen_ngay As Date = CDate(mRow("Den_ngay").ToString)
                Dim mList_thu As New List(Of String)
                ' Both ends are inclusive: a holiday running Friday to Monday yields four rows,
                ' one per day.
                While mTu_ngay <= mDen_ngay
                    ' Sunday maps to 6 and every other day to DayOfWeek - 1, so Monday is 0 and
                    ' Wednesday (DayOfWeek 3) is 2. This matches the weekday numbering in the SQL
                    ' above.
                    Dim i As Integer = IIf(mTu_ngay.DayOfWeek = DayOfWeek.Sunday, 6, mTu_ngay.DayOfWeek - 1)
                    Dim nRow As DataRow = mdtNgayNghi_Temp.NewRow
                    nRow("ID") = mRow("ID")
                    nRow("Ten_ngay_nghi_le") = mRow("Ten_ngay_nghi_le")
                    nRow("Tu_ngay") = mRow("Tu_ngay")
                    nRow("Den_ngay") = mRow("Den_ngay")
                    nRow("Tu_thu") = mRow("Tu_thu")
                    nRow("Den_thu") = mRow("Den_thu")
                    nRow("Thus") = i
                    ' Finds the row in mdtKeHoachTuan whose date range contains this day, using #
                    ' date literals in MM-dd-yyyy form. The week found goes into both Tu_tuan and
                    ' Den_tuan, and 0 is used when no week covers the day.
                    Dim drKHT() As DataRow = mdtKeHoachTuan.Select("Tu_ngay <= #" & mTu_ngay.ToString("MM-dd-yyyy") & "# AND #" & mTu_ngay.ToString("MM-dd-yyyy") & "# <= Den_ngay")
                    If drKHT.Length > 0 Then
                        nRow("Tu_tuan") = drKHT(0)("Tuan_thu")
                        nRow("Den_tuan") = drKHT(0)("Tuan_thu")
                    Else
                        nRow("Tu_tuan") = 0
                        nRow("Den_tuan") = 0
                    End If
                    mdtNgayNghi_Temp.Rows.Add(nRow)
                    mTu_ngay = mTu_ngay.AddDays(1)
                End While
            Next
            ' Keeps distinct combinations of the five listed columns only. ID and Ten_ngay_nghi_le
            ' are dropped, and identical day rows from overlapping holidays collapse into one.
            mdtLichBanNgayNghi = mdtNgayNghi_Temp.DefaultView.ToTable(True, "Thus", "Tu_tuan", "Den_tuan", "Tu_ngay", "Den_ngay")

            LoadLopTinChi()
            ' Guards the description update in case the wait form is no longer registered at this
            ' point.
            If Not IsNothing(SplashScreenManager.Default) Then
                SplashScreenManager.Default.SetWaitFormDescription("Đang hiển thị...")
            End If
            ' Selects the week passed to the constructor as ID_kh_tuan.
            cmbTuanHienTai.SelectedValue = mID_kh_tuan
            FillComboDaoTao()

            grvTKB.RowHeight = 10
            mListID_phong_goiY = New List(Of Integer)
            Dim mSourcePhongHoc As New AutoCompleteStringCollection
            ' The room-number autocomplete list comes from the rooms held by the business object.
            For i As Integer = 0 To mbllThoiKhoaBieu.bllPhongHoc.Count - 1
                mSourcePhongHoc.Add(mbllThoiKhoaBieu.bllPhongHoc.Phong_hoc(i).So_phong)
            Next
            txtSo_phong.AutoCompleteCustomSource = mSourcePhongHoc
        Catch ex As Exception
            SplashScreenManager.CloseForm(False)
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' The lookups are filled first and the presets assigned afterwards, because a preset EditValue
    ''' needs its data source in place.
    ''' </summary>
    Private Sub FillComboDaoTao()
        ' Load dữ liệu cơ sở
        FillLookupEdit(luID_co_so, "SELECT ID_co_so, Ma_co_so, Ten_co_so FROM dbo.dmCoSoDaoTao")
        ' Load dữ liệu hệ 
        FillLookupEdit(luID_he, "SELECT ID_he, Ma_he, Ten_he FROM dbo.dmHe")

        FillLookupEdit(luID_khoa, "SELECT ID_khoa, Ma_khoa, Ten_khoa FROM dbo.dmKhoa")
        FillLookupEdit(luID_chuyen_nganh, "SELECT ID_chuyen_nganh, Ma_chuyen_nganh, Chuyen_nganh FROM dbo.dmChuyenNganh")

        FillLookupEdit(luKhoa_hoc, "SELECT DISTINCT Khoa_hoc FROM dbo.STU_Lop ORDER BY Khoa_hoc")

        ' The class lookup is filled with zero for every filter argument, narrowed only by Hoc_ky
        ' and Nam_hoc.
        FillLockUpEditLopTKB(luLop, 0, 0, 0, 0, 0, Hoc_ky, Nam_hoc)  ' theo học kỳ năm học
        AddHandler luLop.CustomDisplayText, AddressOf luLop_CustomColumnDisplayText
        luLop.Properties.PopulateViewColumns()
        ' Puts check-mark multi-selection on the class grid. Both handlers added here build the
        ' class text and mID_lops from this selection.
        gridCheckLopHanhChinh = New GridCheckMarksSelection(luLop.Properties)
        AddHandler gridCheckLopHanhChinh.SelectionChanged, AddressOf luLop_SelectionChanged

        ' The Tag is how luLop_CustomColumnDisplayText finds the selection object from either the
        ' editor or its repository item.
        luLop.Properties.Tag = gridCheckLopHanhChinh
        ' Giá trị mặc định
        If mID_co_so > 0 Then
            luID_co_so.EditValue = mID_co_so
        End If
        If mID_he > 0 Then
            luID_he.EditValue = mID_he
        End If
        If mID_khoa > 0 Then
            luID_khoa.EditValue = mID_khoa
        End If


        If mID_chuyen_nganh > 0 Then
            luID_chuyen_nganh.EditValue = mID_chuyen_nganh
        End If

        If mKhoa_hoc > 0 Then
            luKhoa_hoc.EditValue = mKhoa_hoc
        End If
    End Sub

    ''' <summary>
    ''' Builds the display text by joining Ten_lop with ", " and ID_lop with ",". For example,
    ''' selected rows (12, "A1") and (15, "B2") give "A1, B2" and "12,15". It shows "Lớp" when
    ''' nothing is selected and stores the ID string in mID_lops each time the text is drawn.
    ''' </summary>
    Private Sub luLop_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs)
        Try
            Dim sValue As New StringBuilder
            Dim sID As New StringBuilder
            Dim gridCheck As GridCheckMarksSelection
            gridCheck = If(TypeOf sender Is GridLookUpEdit, TryCast(TryCast(sender, GridLookUpEdit).Properties.Tag, GridCheckMarksSelection), TryCast(TryCast(sender, DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit).Tag, GridCheckMarksSelection))
            ' Without a selection object in Tag there is nothing to show, so the default text is
            ' left unchanged.
            If gridCheck Is Nothing Then Return

            For Each row As DataRowView In gridCheck.Selection
                ' The length check keeps a separator from appearing before the first entry.
                If sValue.ToString.Length > 0 Then
                    sValue.Append(", ")
                    sID.Append(",")
                End If
                Dim dr As DataRow = row.Row
                sValue.Append(dr("Ten_lop"))
                sID.Append(dr("ID_lop"))
            Next
            If String.IsNullOrEmpty(sValue.ToString) Then
                e.DisplayText = "Lớp"
            Else
                e.DisplayText = sValue.ToString
            End If

            ' Any exception in this handler is ignored and the display text keeps its default.
            mID_lops = sID.ToString

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Acts only while a GridLookUpEdit has focus, so only selection changes made while the editor
    ''' is focused rebuild mID_lops and reload through LoadLopTinChi.
    ''' </summary>
    Private Sub luLop_SelectionChanged(sender As Object, e As EventArgs)
        Try
            If TypeOf (Me.ActiveControl) Is GridLookUpEdit Then
                Dim sValue As New StringBuilder
                Dim sID As New StringBuilder
                For Each row As DataRowView In TryCast(sender, GridCheckMarksSelection).Selection
                    If sValue.ToString.Length > 0 Then
                        sValue.Append(", ")
                        sID.Append(",")
                    End If
                    Dim dr As DataRow = row.Row
                    sValue.Append(dr("Ten_lop"))
                    sID.Append(dr("ID_lop"))
                Next
                ' Writes the joined names straight into the focused editor's text, so the new
                ' selection shows before the next repaint.
                TryCast(Me.ActiveControl, GridLookUpEdit).Text = sValue.ToString
                mID_lops = sID.ToString
                LoadLopTinChi()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    ''' <summary>
    ''' Stores the starting filter values and takes the class lists, events and mkhTuan from
    ''' bllThoiKhoaBieu. LoadData needs these, so bllThoiKhoaBieu must not be Nothing.
    ''' </summary>
    Public Sub New(ByVal bllThoiKhoaBieu As ThoiKhoaBieu_OISP, Optional ByVal mkhMonCT As KehoachMonChiTiet_BLL = Nothing, Optional ByVal ID_lop_tc As Integer = 0,
                   Optional ByVal ID_kh_tuan As Integer = 0, Optional ByVal ID_he As Integer = 0, Optional ByVal ID_khoa As Integer = 0,
                   Optional ByVal Khoa_hoc As Integer = 0, Optional ByVal ID_chuyen_nganh As Integer = 0, Optional ByVal ID_lops As String = "")
        ' This call is required by the designer.
        InitializeComponent()
        mbllThoiKhoaBieu = bllThoiKhoaBieu
        ' The class list is read once here; later changes in the business object do not reach this
        ' list.
        mListLopTinChi = mbllThoiKhoaBieu.bllLopTinChi.GetListLopTinChi
        mID_lop_tc = ID_lop_tc
        mListSuKien = mbllThoiKhoaBieu.GetListSuKien
        mkhTuan = mbllThoiKhoaBieu.GetKhTuan
        mID_kh_tuan = ID_kh_tuan
        mID_he = ID_he
        mID_khoa = ID_khoa
        mID_chuyen_nganh = ID_chuyen_nganh
        mID_lops = ID_lops
        mKhoa_hoc = Khoa_hoc
        Me.mkhMonCT = mkhMonCT
        ' Add any initialization after the InitializeComponent() call.
    End Sub

End Class
