' A two-step copy form for credit classes. The source side picks a semester, year, registration
' period and subject, then lists that subject's classes and scheduled sessions with a Chon
' checkbox. The target side picks a registration period and any catalogue subject. GenLopTinChi
' turns the checked source rows into a renumbered draft list for the target subject. Both sides
' follow the same order: semester and year first fill the registration-period lookup, and the
' period's selected row then supplies the week range for that side's week lookups.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports ESS
Imports ESSConnect
Partial Public Class lorlaVia_SaoChepLopTinChiOption
    Inherits System.Windows.Forms.Form

    Private Sub lorlaVia_SaoChepLopTinChiOption_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadBox()
    End Sub

    ''' <summary>
    ''' Fills both source and target lookups, in the same order for each side.
    ''' </summary>
    Private Sub LoadBox()
        FillLuHocKy(luTu_hoc_ky)
        FillLuNamHoc(luTu_nam_hoc)
        FillLuHocKy(luDen_hoc_ky)
        FillLuNamHoc(luDen_nam_hoc)

        ' TietShow is Tiet + 1, so a stored period 0 is shown to the user as 1.
        Dim Tiet = Connect.SelectTable("SELECT Tiet, CONVERT(NVARCHAR(5),(Tiet + 1)) AS TietShow, Gio_bat_dau, Gio_ket_thuc FROM dmGioHoc", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        ' A blank row with Tiet = -1 is put first so the period lookups can show no choice; the
        ' same DataTable instance backs both the start and end period editors.
        Dim row = Tiet.NewRow()
        row("Tiet") = -1
        row("TietShow") = String.Empty
        row("Gio_bat_dau") = String.Empty
        row("Gio_ket_thuc") = String.Empty
        Tiet.Rows.InsertAt(row, 0)

        luTuTiet.DataSource = Tiet
        luDenTiet.DataSource = Tiet

        ' Columns added by name only are String-typed, so Thu values are stored as text.
        Dim Thu As New DataTable
        Thu.Columns.Add("ThuShow")
        Thu.Columns.Add("Thu")

        ' Day -1 is the blank choice, days 0 to 5 display as 2 to 7 (0 shows as 2), and day 6
        ' displays as CN.
        For i = -1 To 6
            Dim dr As DataRow = Thu.NewRow()
            dr("Thu") = i
            dr("ThuShow") = i + 2
            If i = -1 Then dr("ThuShow") = String.Empty
            If i = 6 Then dr("ThuShow") = "CN"
            Thu.Rows.Add(dr)
        Next

        luTuThu.DataSource = Thu
        luDenThu.DataSource = Thu
    End Sub

    Private Sub luTu_hoc_ky_EditValueChanged(sender As Object, e As EventArgs) Handles luTu_hoc_ky.EditValueChanged, luTu_nam_hoc.EditValueChanged
        ' Runs only when both semester and year hold numeric values, so a half-filled selection
        ' does nothing; the source grid is then cleared because its rows belong to the old period.
        If IsNumeric(luTu_hoc_ky.EditValue) And IsNumeric(luTu_nam_hoc.EditValue) Then
            FillLuKyDangKy(luTu_ky_dang_ky, luTu_hoc_ky.EditValue, luTu_nam_hoc.Text)
            grcTuDanhSach.DataSource = Nothing
        End If
    End Sub

    Private Sub luDen_hoc_ky_EditValueChanged(sender As Object, e As EventArgs) Handles luDen_hoc_ky.EditValueChanged, luDen_nam_hoc.EditValueChanged
        If IsNumeric(luDen_hoc_ky.EditValue) And IsNumeric(luDen_nam_hoc.EditValue) Then
            FillLuKyDangKy(luDen_ky_dang_ky, luDen_hoc_ky.EditValue, luDen_nam_hoc.Text)
            grcDenDanhSach.DataSource = Nothing
        End If
    End Sub

    Private Sub luTu_ky_dang_ky_EditValueChanged(sender As Object, e As EventArgs) Handles luTu_ky_dang_ky.EditValueChanged
        Try
            ' Source subjects come only from those offered in the chosen registration period,
            ' unlike the target side, which lists the whole catalogue.
            If IsNumeric(luTu_ky_dang_ky.EditValue) Then
                Dim Mh As DataTable = Connect.SelectTable("SELECT DISTINCT b.ID_mon, b.Ky_hieu, b.Ten_mon, " _
                                                         & "a.So_tin_chi, a.Ly_thuyet, a.Thuc_hanh, a.Bai_tap " _
                                                         & "FROM dbo.PLAN_MonTinChi_TC a " _
                                                         & "JOIN dbo.dmMonHoc b ON b.ID_mon = a.ID_mon " _
                                                         & "WHERE a.Ky_dang_ky = " & luTu_ky_dang_ky.EditValue, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                grdTuMonHoc.Properties.DataSource = Mh
                grcTuDanhSach.DataSource = Nothing

                ' The week range is read from the selected registration-period row, and
                ' KeHoachTuan_BLL expands it into one entry per week.
                Dim Tu_tuan As Integer = luTu_ky_dang_ky.GetSelectedDataRow("Tu_tuan")
                Dim Den_tuan As Integer = luTu_ky_dang_ky.GetSelectedDataRow("Den_tuan")
                Dim Tu_nam As Integer = luTu_ky_dang_ky.GetSelectedDataRow("Tu_nam")
                Dim Den_nam As Integer = luTu_ky_dang_ky.GetSelectedDataRow("Den_nam")

                Dim KHT As New ESS.Bussines.KeHoachTuan_BLL
                KHT = New ESS.Bussines.KeHoachTuan_BLL(Tu_nam, Den_nam, Tu_tuan, Den_tuan)
                Dim dtKHT As New DataTable
                dtKHT.Columns.Add("Nam", GetType(Integer))
                dtKHT.Columns.Add("Tuan_thu", GetType(Integer))
                dtKHT.Columns.Add("Tu_ngay", GetType(DateTime))
                dtKHT.Columns.Add("Den_ngay", GetType(DateTime))

                For i = 0 To KHT.Count - 1
                    dtKHT.Rows.Add(KHT.KeHoachTuan(i).Nam, KHT.KeHoachTuan(i).Tuan_thu, KHT.KeHoachTuan(i).Tu_ngay, KHT.KeHoachTuan(i).Den_ngay)
                Next
                ' ToTable gives each week lookup its own copy of the table rather than a shared
                ' one.
                luTu_tu_tuan.DataSource = dtKHT.DefaultView.ToTable
                luTu_den_tuan.DataSource = dtKHT.DefaultView.ToTable
            End If
        Catch ex As Exception
            Thongbao(ex.ToString, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub grdTuMonHoc_EditValueChanged(sender As Object, e As EventArgs) Handles grdTuMonHoc.EditValueChanged
        Try
            If IsNumeric(grdTuMonHoc.EditValue) Then
                ' Chon starts as false for the checkbox and Sk starts as 'None' for SetIndexSk to
                ' overwrite. Through the LEFT JOINs, a class with no scheduled session still
                ' appears, with ID, ID_cb, ID_phong and So_tiet as 0.
                Dim sql As String = "SELECT CONVERT(BIT,0) AS Chon,b.ID_mon, b.ID_mon_tc, d.Ky_hieu, d.Ten_mon, b.Ly_thuyet, b.Thuc_hanh, (b.Ly_thuyet + b.Thuc_hanh) AS Tong_tiet, " & vbCrLf _
    & "a.ID_lop_tc, a.ID_lop_lt, b.Ky_hieu_lop_tc, a.Ten_lop_hp, a.STT_lop, a.isThuc_hanh, b.So_tin_chi, a.So_sv_min, a.So_sv_max, ISNULL(e.ID,0) As ID, N'None' Sk, " & vbCrLf _
    & "e.Tu_nam, e.Tu_tuan, e.Tu_ngay, e.Den_nam, e.Den_tuan, e.Den_ngay, ISNULL(e.ID_cb,0) AS ID_cb, f.Ma_cb, f.Ho_ten, ISNULL(e.ID_phong,0) AS ID_phong, g.So_phong, e.Thu, e.Tiet, ISNULL(e.So_tiet,0) AS So_tiet, a.ID_lops " & vbCrLf _
    & "FROM PLAN_LopTinChi_TC a JOIN " & vbCrLf _
    & "PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc JOIN " & vbCrLf _
    & "PLAN_HocKyDangKy_TC c ON c.Ky_dang_ky = b.Ky_dang_ky JOIN " & vbCrLf _
    & "dmMonHoc d ON d.ID_mon = b.ID_mon LEFT JOIN " & vbCrLf _
    & "PLAN_SukiensTinChi_TC e ON a.ID_lop_tc = e.ID_lop_tc LEFT JOIN " & vbCrLf _
    & "PLAN_GiaoVien f ON e.ID_cb = CONVERT(NVARCHAR(36),f.ID_cb) LEFT JOIN " & vbCrLf _
    & "dmPhongHoc g On e.ID_phong = g.ID_phong " & vbCrLf _
    & "WHERE b.ID_mon = " & grdTuMonHoc.EditValue & vbCrLf _
                                    & "ORDER BY d.Ten_mon, a.Ten_lop_hp, e.Tu_ngay"
                Dim KHT As DataTable = Connect.SelectTable(sql, False, CacheConnect.CacheExpiryTime.FiveMinutes)
                grcTuDanhSach.DataSource = SetIndexSk(KHT)
            End If
        Catch ex As Exception
            Thongbao(ex.ToString, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    ''' <summary>
    ''' Sorting on Ten_mon, Ten_lop_hp, Tu_ngay puts each class's sessions next to each other in
    ''' date order. Each row with ID &gt; 0 is then labelled with its place within its class, and
    ''' the count restarts whenever ID_lop_tc changes. For example, two sessions of class 5 followed
    ''' by one of class 7 become #1, #2, #1. Rows with ID 0 keep 'None' and leave the counter
    ''' untouched.
    ''' </summary>
    Private Function SetIndexSk(Data As DataTable) As DataTable
        Data.DefaultView.Sort = "Ten_mon,Ten_lop_hp,Tu_ngay"
        ' ToTable returns a sorted copy, so the caller's table is not the one edited or returned.
        Data = Data.DefaultView.ToTable
        Dim index As Integer = 1
        Dim LopTinChi As Integer = 0

        For Each dr As DataRow In Data.Rows
            If dr("ID") > 0 Then
                If LopTinChi = 0 Then LopTinChi = dr("ID_lop_tc")
                If LopTinChi = dr("ID_lop_tc") Then
                    dr("Sk") = "#" & index
                    index = index + 1
                Else
                    LopTinChi = dr("ID_lop_tc")
                    dr("Sk") = "#1"
                    index = 2
                End If
            End If
            ' Any row linked to a theory class through ID_lop_lt is flagged as a practice class.
            If CInt(dr("ID_lop_lt").ToString) > 0 Then dr("isThuc_hanh") = True
        Next
        Return Data
    End Function

    Private Sub TabMain_Click(sender As Object, e As EventArgs) Handles TabMain.Click
        ' Entering the target page needs at least one row returned by GetChonGirdView. Otherwise
        ' the user is sent back to the source page with an error, so the target list is always
        ' built from a non-empty selection.
        If TabMain.SelectedPage.Name = "DenDot" Then
            If Not IsNothing(grvTuDanhSach.DataSource) Then
                Dim Dt = GetChonGirdView(grvTuDanhSach)
                If Dt.Rows.Count <> 0 Then
                    GenLopTinChi()
                    Exit Sub
                End If
            End If
            TabMain.SelectedPage = TuDot
            MessageBox.Show("Bạn chưa chọn đối tượng cần sao chép! Vui lòng quay lại và hoàn thành trước khi sang bước tiếp theo", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub luDen_ky_dang_ky_EditValueChanged(sender As Object, e As EventArgs) Handles luDen_ky_dang_ky.EditValueChanged
        Try
            If IsNumeric(luDen_ky_dang_ky.EditValue) Then
                ' The target side offers every subject in dmMonHoc, with So_hoc_trinh aliased to
                ' So_tin_chi so its columns line up with the source subject list.
                Dim Mh As DataTable = Connect.SelectTable("SELECT ID_mon, Ky_hieu, Ten_mon, So_hoc_trinh AS So_tin_chi, Ly_thuyet, Thuc_hanh, Bai_tap FROM dbo.dmMonHoc", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                grdDenMonHoc.Properties.DataSource = Mh

                Dim Tu_tuan As Integer = luDen_ky_dang_ky.GetSelectedDataRow("Tu_tuan")
                Dim Den_tuan As Integer = luDen_ky_dang_ky.GetSelectedDataRow("Den_tuan")
                Dim Tu_nam As Integer = luDen_ky_dang_ky.GetSelectedDataRow("Tu_nam")
                Dim Den_nam As Integer = luDen_ky_dang_ky.GetSelectedDataRow("Den_nam")

                Dim KHT As New ESS.Bussines.KeHoachTuan_BLL
                KHT = New ESS.Bussines.KeHoachTuan_BLL(Tu_nam, Den_nam, Tu_tuan, Den_tuan)
                Dim dtKHT As New DataTable
                dtKHT.Columns.Add("Nam", GetType(Integer))
                dtKHT.Columns.Add("Tuan_thu", GetType(Integer))
                dtKHT.Columns.Add("Tu_ngay", GetType(DateTime))
                dtKHT.Columns.Add("Den_ngay", GetType(DateTime))

                For i = 0 To KHT.Count - 1
                    dtKHT.Rows.Add(KHT.KeHoachTuan(i).Nam, KHT.KeHoachTuan(i).Tuan_thu, KHT.KeHoachTuan(i).Tu_ngay, KHT.KeHoachTuan(i).Den_ngay)
                Next
                luDen_tu_tuan.DataSource = dtKHT.DefaultView.ToTable
                luDen_den_tuan.DataSource = dtKHT.DefaultView.ToTable
            End If
        Catch ex As Exception
            Thongbao(ex.ToString, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub grdDenMonHoc_EditValueChanged(sender As Object, e As EventArgs) Handles grdDenMonHoc.EditValueChanged
        GenLopTinChi()
    End Sub

    ''' <summary>
    ''' Builds the target list only when both the target period and the target subject are numeric;
    ''' otherwise the target grid is cleared.
    ''' </summary>
    Private Sub GenLopTinChi()
        Try
            If IsNumeric(luDen_ky_dang_ky.EditValue) And IsNumeric(grdDenMonHoc.EditValue) Then
                Dim KtraDR As DataRow = CType(grdDenMonHoc.GetSelectedDataRow, DataRowView).Row
                Dim DtTuDanhSach As DataTable = GetChonGirdView(grvTuDanhSach).DefaultView.ToTable
                ' Holds the distinct source class IDs in first-seen order, which decides each
                ' class's new number.
                Dim Dt As DataTable = DtTuDanhSach.DefaultView.ToTable(True, "ID_lop_tc")
                Dim DaDanhSo As New List(Of DataRow)

                ' Every row of distinct class i gets the new ID i + 1. DaDanhSo stops a row that
                ' has already been renumbered from matching again. For example, with distinct IDs
                ' 2 then 1, the rows of 2 become 1 in the first pass. In the second pass those
                ' rows now carry 1 but are skipped, so only the original 1 rows become 2.
                For i = 0 To Dt.Rows.Count - 1
                    For Each Dr As DataRow In DtTuDanhSach.Rows
                        If Not DaDanhSo.Contains(Dr) AndAlso Dr("ID_lop_tc") = Dt.Rows(i)("ID_lop_tc") Then
                            DaDanhSo.Add(Dr)
                            Dr("ID_lop_tc") = i + 1
                            Dr("Chon") = False
                            ' Subject fields are replaced with the target subject's values, and
                            ' empty Ly_thuyet or Thuc_hanh values become 0 so that Tong_tiet can
                            ' be added up.
                            Dr("ID_mon") = KtraDR("ID_mon")
                            Dr("Ky_hieu") = KtraDR("Ky_hieu")
                            Dr("Ten_mon") = KtraDR("Ten_mon")
                            Dr("Ly_thuyet") = IIf(String.IsNullOrEmpty(KtraDR("Ly_thuyet").ToString), 0, KtraDR("Ly_thuyet"))
                            Dr("Thuc_hanh") = IIf(String.IsNullOrEmpty(KtraDR("Thuc_hanh").ToString), 0, KtraDR("Thuc_hanh"))
                            Dr("Tong_tiet") = Dr("Ly_thuyet") + Dr("Thuc_hanh")
                            Dr("So_tin_chi") = KtraDR("So_tin_chi")
                            ' Week and date fields are reset because the copied sessions have no
                            ' dates in the target period yet; the date string is converted to the
                            ' column's type by the DataRow.
                            Dr("Tu_nam") = 0
                            Dr("Tu_tuan") = 0
                            Dr("Tu_ngay") = "01/01/0001"
                            Dr("Den_nam") = 0
                            Dr("Den_tuan") = 0
                            Dr("Den_ngay") = "01/01/0001"
                            Dr("Ky_hieu_lop_tc") = KtraDR("Ky_hieu")
                            ' The class name is the subject code plus a two-digit number, so the
                            ' first class of code ABC becomes "ABC 01".
                            Dr("Ten_lop_hp") = KtraDR("Ky_hieu") & " " & (i + 1).ToString("d2")
                        End If
                    Next
                Next

                ' SetIndexSk re-sorts by the new class names and renumbers the session labels for
                ' the draft list.
                grcDenDanhSach.DataSource = SetIndexSk(DtTuDanhSach)
            Else
                grcDenDanhSach.DataSource = Nothing
            End If
        Catch ex As Exception
            Thongbao(ex.ToString, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
