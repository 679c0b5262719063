' Builds a weekly timetable grid of active administrative classes, showing which periods each
' class is busy on each weekday across a chosen range of weeks. Load fills the term, year,
' registration-period and week lookups and applies any preselection from the constructor. The
' lookup change handlers keep the fields in step and refill the dependent lookups. The load button
' queries classes, credit-class schedule events and periods, then builds one marker string per
' class and weekday through GetChuoi and GetListTiet before binding the result.
Imports System.Data
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports ESSConnect
Imports DevExpress.Utils

Public Class lorlaVia_LichLopHanhChinhTheoTuanThu
    ''' <summary>
    ''' Selection state mirrored from the lookups: 0 or "" means nothing is chosen, and the Load
    ''' handler and change handlers read and update these fields.
    ''' </summary>
    Dim mHoc_ky As Integer = 0
    Dim mNam_hoc As String = ""
    Dim mKy_dang_ky As Integer = 0
    Dim mTuan_thu As Integer = 0
    Dim mLoader As Boolean = False
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' Stores a preselection that Load applies after the lookups are filled.
    ''' </summary>
    Public Sub New(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Ky_dang_ky As Integer, ByVal Tuan_thu As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
        mKy_dang_ky = Ky_dang_ky
        mTuan_thu = Tuan_thu
    End Sub
    ''' <summary>
    ''' Lookups are filled before their EditValue is set. Setting luHocKy and luNamHoc fires their
    ''' change handlers, which refill the dependent lookups.
    ''' </summary>
    Private Sub lorlaVia_LichPhongTheoTuanThu_Load(sender As Object, e As EventArgs) Handles Me.Load
        FillLuHocKy(luHocKy)
        FillLuNamHoc(luNamHoc)
        If mHoc_ky > 0 Then
            luHocKy.EditValue = mHoc_ky
        End If
        If mNam_hoc <> "" Then
            ' The year lookup is keyed by the integer before the first hyphen of the year text.
            ' Setting it also runs luNamHoc_EditValueChanged, which replaces mNam_hoc with the
            ' lookup text.
            luNamHoc.EditValue = CInt(mNam_hoc.Split("-"c)(0))
            FillLuTuanThu(luTuTuan, mNam_hoc)
            FillLuTuanThu(luDenTuan, mNam_hoc)
        End If
        FillLuKyDangKy(luDot, mHoc_ky, mNam_hoc)
        If mKy_dang_ky > 0 Then
            luDot.EditValue = mKy_dang_ky
        End If
        ' One preselected week sets both ends of the range, so a single week is shown.
        If mTuan_thu > 0 Then
            luTuTuan.EditValue = mTuan_thu
            luDenTuan.EditValue = mTuan_thu
        End If
        mLoader = True
    End Sub

    Private Sub btnTai_Click(sender As Object, e As EventArgs) Handles btnTai.Click
        ' Both week lookups must hold numeric keys. Otherwise the column values read below would
        ' not be dates.
        If Not IsNumeric(luTuTuan.EditValue) Or Not IsNumeric(luDenTuan.EditValue) Then
            Thongbao("Chưa chọn từ tuần đến tuần", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        Try
            ' The range runs from the start date of the first week to the end date of the last
            ' week.
            Dim Tu_ngay As Date = CType(luTuTuan.GetColumnValue("Tu_ngay"), Date)
            Dim Den_ngay As Date = CType(luDenTuan.GetColumnValue("Den_ngay"), Date)
            ' The wait form is closed in Finally, so it also goes away when a query or the fill
            ' loop throws.
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang nạp dữ liệu ...")
            ' T_0 to T_6 are empty placeholder columns that the loop below fills, one per weekday
            ' index. The LEFT JOIN keeps classes with no campus row, and Ra_truong = 0 excludes
            ' graduated classes.
            Dim dtList As DataTable = Connect.SelectTable("SELECT a.ID_lop, a.Ten_lop, a.ID_he, a.ID_chuyen_nganh, a.ID_khoa, a.Khoa_hoc, a.Nien_khoa, " _
            & vbCrLf & "e.Ten_co_so, b.Ten_he, c.Ten_khoa, d.Chuyen_nganh, N'' [T_0],N'' [T_1],N'' [T_2],N'' [T_3],N'' [T_4],N'' [T_5],N'' [T_6] " _
            & vbCrLf & "FROM STU_Lop a JOIN  " _
            & vbCrLf & "dmHe b ON a.ID_he = b.ID_he JOIN " _
            & vbCrLf & "dmKhoa c ON a.ID_khoa = c.ID_khoa JOIN  " _
            & vbCrLf & "dmChuyenNganh d ON a.ID_chuyen_nganh = d.ID_chuyen_nganh LEFT JOIN " _
            & vbCrLf & "dmCoSoDaoTao e ON a.ID_co_so_dt = e.ID_co_so " _
            & vbCrLf & "WHERE a.Ra_truong = 0 " _
            & vbCrLf & "ORDER BY e.Ten_co_so, b.Ten_he, a.Khoa_hoc, a.Ten_lop", False, CType(300, CacheConnect.CacheExpiryTime))
            ' Selects events whose date span overlaps the chosen range. ID_lops holds a
            ' comma-separated list of administrative class IDs for each credit class.
            Dim WhereClaues As String = "(SELECT a.ID, a.ID_lop_tc,b.ID_lops, a.ID_cb,a.Thu, " _
                                            & vbCrLf & "a.Tiet,a.So_tiet,a.Loai_tiet,a.Da_xep_lich,a.Ghi_chu,a.Tu_ngay,a.Den_ngay,a.Tu_tuan, a.Den_tuan, " _
                                            & vbCrLf & "a.Ca_hoc,a.Tu_ngay_dk FROM PLAN_SukiensTinChi_TC a JOIN " _
                                            & vbCrLf & "PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN " _
                                            & vbCrLf & "PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN " _
                                            & vbCrLf & "PLAN_HocKyDangKy_TC d ON d.Ky_dang_ky = c.Ky_dang_ky " _
                                            & vbCrLf & "WHERE a.Thu >=0 AND a.Tiet >=0 AND a.Tu_ngay <= '" & ConvertDateToStringSql(Den_ngay) _
                                            & "' AND a.Den_ngay >= '" & ConvertDateToStringSql(Tu_ngay) & "')"
            Dim dtHoc As DataTable = Connect.SelectTable(WhereClaues, False, CType(300, CacheConnect.CacheExpiryTime))
            ' VALUE is the 1-based period number and NAME is its last digit, so periods 1 to 12
            ' give names "1" to "9", "0", "1", "2". SYS starts as "-" for a free period.
            Dim dtTiet As DataTable = Connect.SelectTable("Select (Tiet +1) As VALUE, RIGHT((Tiet +1),1) As NAME,'-' AS SYS FROM dmGioHoc", False, CType(300, CacheConnect.CacheExpiryTime))
            Dim Chuoi As String = GetChuoi(dtTiet)
            Dim I As Integer
            ' Each weekday column header is set to the full digit string, so it lines up character
            ' by character with the cell strings.
            For I = 0 To grvDanhSach.Columns.Count - 1
                If grvDanhSach.Columns(I).FieldName.ToString.Contains("T_") Then
                    grvDanhSach.Columns(I).Caption = Chuoi
                End If
            Next
            For r = 0 To dtList.Rows.Count - 1
                For t = 0 To 6
                    ' The caption shows t + 2, so index 0 is labelled weekday 2.
                    DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang nạp lớp " & dtList.Rows(r)("Ten_lop") & "- thứ " & t + 2)
                    ' The ID list is split on commas and compared whole, so class "1" does not
                    ' match an entry "12". The date overlap is checked again per row.
                    Dim array() As DataRow = dtHoc.AsEnumerable().Where(Function(row) Not row.IsNull("ID_lops") AndAlso row.Field(Of String)("ID_lops").Split(","c).Contains(CStr(dtList.Rows(r)("ID_lop"))) AndAlso row.Field(Of Integer)("Thu") = t AndAlso Not row.Field(Of Date)("Tu_ngay") > Den_ngay AndAlso Not row.Field(Of Date)("Den_ngay") < Tu_ngay).Select(Function(row) row).ToArray()
                    ' A fresh copy of the period table is passed for each cell because GetListTiet
                    ' writes its marks into the table it receives.
                    dtList.Rows(r)("T_" & t) = GetListTiet(array, dtTiet.Copy)
                Next
            Next
            grcDanhSach.DataSource = dtList
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try

    End Sub
    ''' <summary>
    ''' Marks every period covered by each event, then concatenates SYS in row order. For example,
    ''' Tiet 2 with So_tiet 3 marks VALUE 3 to 5, and six periods give "--345-". Rows with empty
    ''' Tiet or So_tiet are skipped, and any exception yields "".
    ''' </summary>
    Public Function GetListTiet(ar() As DataRow, dt As DataTable) As String
        Try

            For I As Integer = 0 To ar.Length - 1
                If ar(I)("So_tiet").ToString <> "" And ar(I)("Tiet").ToString <> "" Then
                    For J As Integer = 0 To dt.Rows.Count - 1
                        If dt.Rows(J)("VALUE") >= CInt(ar(I)("Tiet")) + 1 And dt.Rows(J)("VALUE") <= CInt(ar(I)("Tiet")) + CInt(ar(I)("So_tiet")) Then
                            dt.Rows(J)("SYS") = dt.Rows(J)("NAME")
                        End If
                    Next
                End If
            Next
            Dim Chuoi As String = ""
            For K As Integer = 0 To dt.Rows.Count - 1
                Chuoi = Chuoi & dt.Rows(K)("SYS")
            Next
            Return Chuoi
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Concatenates NAME in row order to form the header. For example, six periods give "123456".
    ''' Any exception yields "".
    ''' </summary>
    Public Function GetChuoi(dt As DataTable) As String
        Try
            Dim Chuoi As String = ""
            For K As Integer = 0 To dt.Rows.Count - 1
                Chuoi = Chuoi & dt.Rows(K)("NAME")
            Next
            Return Chuoi
        Catch ex As Exception
            Return ""
        End Try
    End Function
    Private Sub btnXuat_Click(sender As Object, e As EventArgs) Handles btnXuat.Click
        Try
            ' The full exception text, not just its message, is shown if the export fails.
            ExportGirdControlToFile(grcDanhSach)
        Catch ex As Exception
            Thongbao(ex.ToString, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' A non-numeric value resets the term to 0. The registration periods are then refilled for the
    ''' new term and the current year. Errors are ignored.
    ''' </summary>
    Private Sub luHocKy_EditValueChanged(sender As Object, e As EventArgs) Handles luHocKy.EditValueChanged
        Try
            If IsNumeric(Me.luHocKy.EditValue) Then
                mHoc_ky = Me.luHocKy.EditValue
            Else
                mHoc_ky = 0
            End If
            FillLuKyDangKy(luDot, mHoc_ky, mNam_hoc)
            getGlobalHocKy = luHocKy.EditValue
        Catch ex As Exception

        End Try
    End Sub

    Private Sub luNamHoc_EditValueChanged(sender As Object, e As EventArgs) Handles luNamHoc.EditValueChanged
        Try
            If IsNumeric(Me.luNamHoc.EditValue) Then
                ' The year is taken from the displayed text rather than the numeric key, because
                ' the refill helpers receive the year as a string.
                mNam_hoc = luNamHoc.Text
            Else
                mNam_hoc = ""
            End If
            FillLuKyDangKy(luDot, mHoc_ky, mNam_hoc)
            FillLuTuanThu(luTuTuan, mNam_hoc)
            FillLuTuanThu(luDenTuan, mNam_hoc)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Choosing a registration period narrows both week lookups to weeks overlapping its dates,
    ''' ordered by start date. Each lookup gets its own table from ToTable. A non-numeric value
    ''' leaves the previous week lists in place.
    ''' </summary>
    Private Sub luDot_EditValueChanged(sender As Object, e As EventArgs) Handles luDot.EditValueChanged
        Try
            If IsNumeric(luDot.EditValue) Then
                Dim Tu_ngay As Date = CType(luDot.GetColumnValue("Tu_ngay"), Date)
                Dim Den_ngay As Date = CType(luDot.GetColumnValue("Den_ngay"), Date)
                Dim dtTuan As DataTable = Connect.SelectTable("SELECT * FROM dbo.PLAN_KeHoachTuan WHERE Tu_ngay <= '" & ConvertDateToStringSql(Den_ngay) & "' AND Den_ngay >= '" & ConvertDateToStringSql(Tu_ngay) & "' ORDER BY Tu_ngay", False, CType(300, CacheConnect.CacheExpiryTime))
                luTuTuan.Properties.DataSource = dtTuan.DefaultView.ToTable
                luDenTuan.Properties.DataSource = dtTuan.DefaultView.ToTable
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub luHocKy_KeyDown(sender As Object, e As KeyEventArgs) Handles luHocKy.KeyDown
        Try
            ' Delete clears the lookup, and the change handler then resets the term to 0 and
            ' refills the periods.
            If e.KeyCode = Keys.Delete Then
                luHocKy.EditValue = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub luNamHoc_KeyDown(sender As Object, e As KeyEventArgs) Handles luNamHoc.KeyDown
        Try
            ' Clearing the year makes its change handler empty mNam_hoc and refill the periods and
            ' weeks.
            If e.KeyCode = Keys.Delete Then
                luNamHoc.EditValue = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub luDot_KeyDown(sender As Object, e As KeyEventArgs) Handles luDot.KeyDown
        Try
            ' Clearing the registration period leaves the week lists as they were, since its
            ' change handler acts only on numeric values.
            If e.KeyCode = Keys.Delete Then
                luDot.EditValue = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
