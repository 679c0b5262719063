' Builds this scheduling form's working data and filter controls, and saves and restores its view
' settings. LoadData runs behind a wait form and reads lookup tables, rooms, subjects,
' administrative classes, lesson slots, holidays and class plan markers into form fields. It then
' colours events per credit class, reloads credit classes and fills the training filter lookups.
' The class lookup is multi-select: its check-mark helper is kept in Properties.Tag, and both
' handlers at the end rebuild mID_lops, a comma-joined ID list, from the helper's selection.
' SetSettingForm and SaveSettingForm read and write the same settings keys, the control names.
Imports DevExpress.XtraCharts.Native
Imports DevExpress.XtraLayout
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports C1.Win.C1FlexGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls

Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoLopPhamVi
    Inherits System.Windows.Forms.Form


#Region "Hàm dùng chung xử lý dữ liệu"
    ''' <summary>
    ''' Restores saved view settings, keyed by control name through FormManager. Row height is
    ''' applied only when a stored value exists, and the two splitter positions are restored only
    ''' when the detail event grid toggle is on.
    ''' </summary>
    Private Sub SetSettingForm()
        Dim objEditHight As Object = FormManager.GetSettingForm(Me, spEditHight.Name)
        If Not IsNothing(objEditHight) Then
            spEditHight.Value = CInt(objEditHight)
        End If
        tgHienThiCaSang.Checked = FormManager.GetSettingForm(Me, tgHienThiCaSang.Name)
        tgHienThiCaChieu.Checked = FormManager.GetSettingForm(Me, tgHienThiCaChieu.Name)
        tgHienThiCaToi.Checked = FormManager.GetSettingForm(Me, tgHienThiCaToi.Name)
        tgDoRongThichNghi.Checked = FormManager.GetSettingForm(Me, tgDoRongThichNghi.Name)
        tgCheDoMergeCell.Checked = FormManager.GetSettingForm(Me, tgCheDoMergeCell.Name)
        tgHienThiLuoiSuKienChiTiet.Checked = FormManager.GetSettingForm(Me, tgHienThiLuoiSuKienChiTiet.Name)
        tgHienThiMoTaChiTietSuKien.Checked = FormManager.GetSettingForm(Me, tgHienThiMoTaChiTietSuKien.Name)
        tsKiemTraPhongTheoSuKienDangChon.Checked = FormManager.GetSettingForm(Me, tsKiemTraPhongTheoSuKienDangChon.Name)
        tgHienThiTenMonVietTat.Checked = FormManager.GetSettingForm(Me, tgHienThiTenMonVietTat.Name)
        tsLocGiaoVienBoMon.Checked = FormManager.GetSettingForm(Me, tsLocGiaoVienBoMon.Name)
        tsLocPhongHocTrong.Checked = FormManager.GetSettingForm(Me, tsLocPhongHocTrong.Name)
        tgNapSuKienGiaoVienLienTuc.Checked = FormManager.GetSettingForm(Me, tgNapSuKienGiaoVienLienTuc.Name)
        tgNapSuKienPhongLienTuc.Checked = FormManager.GetSettingForm(Me, tgNapSuKienPhongLienTuc.Name)
        If tgHienThiLuoiSuKienChiTiet.Checked Then
            splitMain.SplitterPosition = FormManager.GetSettingForm(Me, splitMain.Name)
            splitSuKienVaGiaoVien.SplitterPosition = FormManager.GetSettingForm(Me, splitSuKienVaGiaoVien.Name)
        End If
    End Sub

    ''' <summary>
    ''' Writes each setting as a type name plus a string value, so SetSettingForm can read it back
    ''' under the same control-name key.
    ''' </summary>
    Private Sub SaveSettingForm()
        FormManager.SaveSettingForm(Me, spEditHight.Name, GetType(Integer).Name, CStr(spEditHight.Value))
        FormManager.SaveSettingForm(Me, tgHienThiCaSang.Name, GetType(Boolean).Name, CStr(tgHienThiCaSang.Checked))
        FormManager.SaveSettingForm(Me, tgHienThiCaChieu.Name, GetType(Boolean).Name, CStr(tgHienThiCaChieu.Checked))
        FormManager.SaveSettingForm(Me, tgHienThiCaToi.Name, GetType(Boolean).Name, CStr(tgHienThiCaToi.Checked))
        FormManager.SaveSettingForm(Me, tgDoRongThichNghi.Name, GetType(Boolean).Name, CStr(tgDoRongThichNghi.Checked))
        FormManager.SaveSettingForm(Me, tgCheDoMergeCell.Name, GetType(Boolean).Name, CStr(tgCheDoMergeCell.Checked))
        FormManager.SaveSettingForm(Me, tgHienThiLuoiSuKienChiTiet.Name, GetType(Boolean).Name, CStr(tgHienThiLuoiSuKienChiTiet.Checked))
        FormManager.SaveSettingForm(Me, tgHienThiMoTaChiTietSuKien.Name, GetType(Boolean).Name, CStr(tgHienThiMoTaChiTietSuKien.Checked))
        FormManager.SaveSettingForm(Me, tsKiemTraPhongTheoSuKienDangChon.Name, GetType(Boolean).Name, CStr(tsKiemTraPhongTheoSuKienDangChon.Checked))
        FormManager.SaveSettingForm(Me, chkKiemTraSucChuaPhong.Name, GetType(Boolean).Name, CStr(chkKiemTraSucChuaPhong.Checked))
        FormManager.SaveSettingForm(Me, tsLocGiaoVienBoMon.Name, GetType(Boolean).Name, CStr(tsLocGiaoVienBoMon.Checked))
        FormManager.SaveSettingForm(Me, tsLocPhongHocTrong.Name, GetType(Boolean).Name, CStr(tsLocPhongHocTrong.Checked))
        FormManager.SaveSettingForm(Me, tgNapSuKienGiaoVienLienTuc.Name, GetType(Boolean).Name, CStr(tgNapSuKienGiaoVienLienTuc.Checked))
        FormManager.SaveSettingForm(Me, tgNapSuKienPhongLienTuc.Name, GetType(Boolean).Name, CStr(tgNapSuKienPhongLienTuc.Checked))
        FormManager.SaveSettingForm(Me, chkChoPhepThayDoiKhauBai.Name, GetType(Boolean).Name, CStr(chkChoPhepThayDoiKhauBai.Checked))
        FormManager.SaveSettingForm(Me, chkCheckDieuKienPhamVi.Name, GetType(Boolean).Name, CStr(chkCheckDieuKienPhamVi.Checked))
        FormManager.SaveSettingForm(Me, splitMain.Name, GetType(Integer).Name, CStr(splitMain.SplitterPosition))
        FormManager.SaveSettingForm(Me, splitSuKienVaGiaoVien.Name, GetType(Integer).Name, CStr(splitSuKienVaGiaoVien.SplitterPosition))

        FormManager.SaveSettingForm(Me, tgHienThiTenMonVietTat.Name, GetType(Boolean).Name, CStr(tgHienThiTenMonVietTat.Checked))
    End Sub

    ''' <summary>
    ''' Loads the form's reference data in a fixed order: the plan week bounds and lesson limits
    ''' must be set before FillTuanThu and LoadKeHoachLop, which use mMinDate and mMaxDate. Any
    ''' exception is shown in a message box, and the wait form is closed in Finally on every path.
    ''' </summary>
    Private Sub LoadData()
        Try
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")


            ' A blank row with ID 0 is put first in each of the two lookups so the user can choose
            ' no value.
            Dim sqlLoaiTiet As String = "SELECT * from dmLoaiTiet WHERE isActive = 1"
            Dim mdtLoaiTiet As DataTable = ESSConnect.Connect.SelectTable(sqlLoaiTiet, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            Dim rowLoaiTiet As DataRow = mdtLoaiTiet.NewRow()
            rowLoaiTiet("ID_loai_tiet") = 0
            rowLoaiTiet("Ky_hieu") = String.Empty
            rowLoaiTiet("Ten_loai") = String.Empty
            mdtLoaiTiet.Rows.InsertAt(rowLoaiTiet, 0)
            luLoaiTiet.DataSource = mdtLoaiTiet

            Dim mdtLoaiDoiTuong As DataTable = ESSConnect.Connect.SelectTable("SELECT * from dmLoaiDoiTuongGiangDay WHERE isActive = 1", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            Dim rowDoiTuong As DataRow = mdtLoaiDoiTuong.NewRow()
            rowDoiTuong("ID_loai_doi_tuong") = 0
            rowDoiTuong("Ky_hieu") = String.Empty
            rowDoiTuong("Ten_loai") = String.Empty
            mdtLoaiDoiTuong.Rows.InsertAt(rowDoiTuong, 0)
            luDoiTuongGiangDay.DataSource = mdtLoaiDoiTuong

            mdtPhongHoc = mbllThoiKhoaBieu.DanhSachPhongHoc()

            ' The extra Chon bit column starts false for every plan symbol and holds a check-box
            ' selection.
            mdtKeHoachNamKyHieu = ESSConnect.Connect.SelectTable("SELECT CONVERT(BIT,0) AS Chon, * FROM dmKeHoachKyHieu", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

            ' VALUE is the slot number shifted by one, and NAME is only its last digit; for
            ' example Tiet 11 gives VALUE 12 and NAME "2".
            mdtTiets = ESSConnect.Connect.SelectTable("SELECT (Tiet +1) As VALUE, RIGHT((Tiet +1),1) As NAME,'-' AS SYS FROM dmGioHoc", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

            mdtGioHoc = mbllThoiKhoaBieu.dtGioHoc

            mdtMon = ESSConnect.Connect.SelectTable("SELECT ID_mon,mh.ID_bm,Ky_hieu,Ten_mon,ISNULL(k.ID_khoa,0) AS ID_khoa FROM dmMonHoc  mh left join dmBoMon bm on  mh.ID_bm = bm.ID_bm left join dmKhoa k on k.ID_khoa = bm.ID_khoa", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

            '' Lớp hành chính 
            dtLopHanhChinh = ESSConnect.Connect.SelectTable("SELECT ID_lop, ID_co_so_dt AS ID_co_so,ID_he,ID_khoa,Khoa_hoc,ID_chuyen_nganh FROM STU_lop WHERE Ra_truong=0", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

            mMinDate = mkhTuan.MinDate
            mMaxDate = mkhTuan.MaxDate

            mMinWeek = mkhTuan.MinWeek
            mMaxWeek = mkhTuan.MaxWeek

            ' mTiet_bat_dau and mTiet_ket_thuc are the lowest and highest Tiet in the lesson-time
            ' table.
            mTiet_bat_dau = getMinFilter(mdtGioHoc, "Tiet")
            mTiet_ket_thuc = getMaxFilter(mdtGioHoc, "Tiet")

            ' The same value from GetChuoi becomes the caption of every room and teacher grid
            ' column whose field name contains "T_".
            Dim arrGridColumnName = GetChuoi(mdtTiets.DefaultView.ToTable(), "NAME")

            For i As Integer = 0 To grvPhongHoc.Columns.Count - 1
                If grvPhongHoc.Columns(i).FieldName.ToString().Contains("T_") Then
                    grvPhongHoc.Columns(i).Caption = arrGridColumnName
                End If
            Next

            For i As Integer = 0 To grvGiaoVien.Columns.Count - 1
                If grvGiaoVien.Columns(i).FieldName.ToString().Contains("T_") Then
                    grvGiaoVien.Columns(i).Caption = arrGridColumnName
                End If
            Next

            ' The last morning slot is the highest Tiet with Ca = 0, and the last afternoon slot
            ' is the highest with Ca = 1. Both are computed only when the table has rows and a Ca
            ' column.
            If (mdtGioHoc.Rows.Count > 0 And mdtGioHoc.Columns.Contains("Ca")) Then
                mTietCuoiSang = getMaxFilter(mdtGioHoc.Select("Ca = 0"), "Tiet")
                mTietCuoiChieu = getMaxFilter(mdtGioHoc.Select("Ca = 1"), "Tiet")
            End If


            '' Load tuần
            FillTuanThu()

            ''Load ngày nghỉ
            Dim dtNgayNghiLe As DataTable = ESSConnect.Connect.SelectTable(" SELECT a.*, '' AS Thus, CASE WHEN DATEPART(DW, a.Tu_ngay) = 1 THEN 6 ELSE DATEPART(DW, a.Tu_ngay) - 2 END AS Tu_thu, 
Case When DATEPART(DW, a.Den_ngay) = 1 Then 6 Else DATEPART(DW, a.Den_ngay) - 2 End As Den_thu, 
(SELECT TOP 1 Tuan_thu FROM PLAN_KeHoachTuan WHERE a.Tu_ngay BETWEEN CONVERT(DATE, Tu_ngay) AND CONVERT(DATE, Den_ngay)) AS Tu_tuan, 
(SELECT TOP 1 Tuan_thu FROM PLAN_KeHoachTuan WHERE a.Den_ngay BETWEEN CONVERT(DATE, Tu_ngay) AND CONVERT(DATE, Den_ngay)) AS Den_tuan 
FROM PLAN_NgayNghiLe a 
WHERE YEAR(Tu_ngay) = " & CInt(Val(mNam_hoc.Split("-"c)(0))) & " OR YEAR(Den_ngay) = " & CInt(Val(mNam_hoc.Split("-"c)(0))) & " OR YEAR(Tu_ngay) = " & CInt(Val(mNam_hoc.Split("-"c)(1))) & " OR YEAR(Den_ngay) = " & CInt(Val(mNam_hoc.Split("-"c)(1))), False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            ' mNam_hoc is split on '-' and both parts are read as years, so a value without a
            ' hyphen throws here and lands in the Catch. The loop below expands each holiday into
            ' one row per calendar day, from Tu_ngay to Den_ngay inclusive.
            Dim dtNgayNghiLeCopy As DataTable = New DataTable()
            dtNgayNghiLeCopy = dtNgayNghiLe.Clone()
            For Each row As DataRow In dtNgayNghiLe.Rows
                Dim dt As Date = CDate(row("Tu_ngay").ToString())
                Dim dend As Date = CDate(row("Den_ngay").ToString())
                Dim lstThu As List(Of String) = New List(Of String)
                While dt <= dend
                    ' The day index runs Monday = 0 through Saturday = 5, with Sunday = 6. A
                    ' holiday from Tuesday to Thursday therefore yields three rows with Thus 1, 2
                    ' and 3.
                    Dim thu As Integer = IIf(dt.DayOfWeek = DayOfWeek.Sunday, 6, dt.DayOfWeek - 1)
                    Dim r As DataRow = dtNgayNghiLeCopy.NewRow()
                    r("ID") = row("ID")
                    r("Ten_ngay_nghi_le") = row("Ten_ngay_nghi_le")
                    r("Tu_ngay") = row("Tu_ngay")
                    r("Den_ngay") = row("Den_ngay")
                    r("Tu_thu") = row("Tu_thu")
                    r("Den_thu") = row("Den_thu")
                    r("Thus") = thu
                    '' Tìm tuần thứ 
                    Dim drsTuan = mdtKeHoachTuan.Select("Tu_ngay <= #" & dt.ToString("MM-dd-yyyy") & "# AND #" & dt.ToString("MM-dd-yyyy") & "# <= Den_ngay")
                    ' The day's week number is taken from the first plan week whose date range
                    ' contains it. A day outside every plan week gets week 0.
                    If drsTuan.Length > 0 Then
                        r("Tu_tuan") = drsTuan(0)("Tuan_thu")
                        r("Den_tuan") = drsTuan(0)("Tuan_thu")
                    Else
                        r("Tu_tuan") = 0
                        r("Den_tuan") = 0
                    End If
                    dtNgayNghiLeCopy.Rows.Add(r)
                    dt = dt.AddDays(1)
                End While
            Next

            ' The distinct view keeps one row per day, week and holiday range, so days repeated by
            ' overlapping holidays collapse into one row.
            mdtLichBanNgayNghi = dtNgayNghiLeCopy.DefaultView.ToTable(True, "Thus", "Tu_tuan", "Den_tuan", "Tu_ngay", "Den_ngay")

            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Khởi tạo màu lần đầu, sẽ mất một chút thời gian...")
            ' Map màu lịch thi, lớp sự kiện khóa biểu
            MapMauSuKien()

            ' Load lớp tín chỉ
            LoadLopTinChi()

            ' Load kế hoạch lớp
            LoadKeHoachLop()

            If Not IsNothing(DevExpress.XtraSplashScreen.SplashScreenManager.Default) Then
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang hiển thị...")
            End If

            FillComboDaoTao()

            grvTKB.OptionsView.ColumnAutoWidth = False

            grvTKB.RowHeight = Convert.ToInt32(spEditHight.Value)
        Catch ex As Exception
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
            XtraMessageBox.Show(Me, ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' For each credit class in list order, walks its events by Buoi_so. The first event with no
    ''' colour gets GetColorNameRandom(i) for that class index, and that colour is copied to every
    ''' event of the class with the same Noi_dung, even ones already coloured. Later events with
    ''' that content then already have a colour and are skipped. In LoadData this runs before
    ''' LoadLopTinChi, so it works on the lists as they stand at that point.
    ''' </summary>
    Private Sub MapMauSuKien()
        For i As Integer = 0 To mListLopTinChi.Count - 1

            Dim lopTinChiID = mListLopTinChi(i).ID_lop

            Dim dsSuKien = mListSuKien.Where(Function(x) x.ID_lop = lopTinChiID).OrderBy(Function(x) x.Buoi_so).ToList()

            For Each sk In dsSuKien

                If String.IsNullOrEmpty(sk.ColorName) Then
                    sk.ColorName = GetColorNameRandom(i)

                    Dim dssklop = dsSuKien.Where(Function(x) x.Noi_dung = sk.Noi_dung)

                    For Each item In dssklop
                        item.ColorName = sk.ColorName
                    Next
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Keeps only plan weeks lying entirely inside mMinDate..mMaxDate: a week must start on or
    ''' after the first date and end on or before the last. On error the message is shown and
    ''' mdtKeHoachLop is left as it was.
    ''' </summary>
    Private Sub LoadKeHoachLop()

        Try
            Dim sql As String

            sql = String.Format("SELECT a.ID_kh_tuan, a.ID_lop, c.ID_ky_hieu, c.Ky_hieu, c.Ten_ky_hieu, c.bgColor, c.txtColor FROM dbo.PLAN_KeHoachLop a JOIN 
dbo.PLAN_KeHoachTuan b ON b.ID_kh_tuan = a.ID_kh_tuan JOIN 
dbo.dmKeHoachKyHieu c ON c.ID_ky_hieu = a.ID_ky_hieu
WHERE b.Tu_ngay >= '{0}' AND b.Den_ngay <= '{1}'", mMinDate.ToString("yyyy-MM-dd"), mMaxDate.ToString("yyyy-MM-dd"))

            mdtKeHoachLop = ESSConnect.Connect.SelectTable(sql, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Fills the cascading training filters, then sets up the class lookup for multi-selection.
    ''' Each filter is preselected only when its stored ID is greater than 0.
    ''' </summary>
    Private Sub FillComboDaoTao()
        'Cơ sở đào tạo 
        Call FillLookupEdit(luID_co_so, "SELECT ID_co_so, Ma_co_so, Ten_co_so FROM dbo.dmCoSoDaoTao")
        'Hệ đào tạo
        Call FillLookupEdit(luID_he, "SELECT ID_he, Ma_he, Ten_he FROM dbo.dmHe")
        'Khoa
        Call FillLookupEdit(luID_khoa, "SELECT ID_khoa, Ma_khoa, Ten_khoa FROM dbo.dmKhoa")
        'Chuyên ngành
        Call FillLookupEdit(luID_chuyen_nganh, "SELECT ID_chuyen_nganh, Ma_chuyen_nganh, Chuyen_nganh FROM dbo.dmChuyenNganh")
        'Khóa học
        Call FillLookupEdit(luKhoa_hoc, "SELECT DISTINCT Khoa_hoc FROM dbo.STU_Lop ORDER BY Khoa_hoc")
        'Lớp
        Call FillLockUpEditLopTKB(luLop, 0, 0, 0, 0, 0, Hoc_ky, Nam_hoc)
        'Phòng học
        luID_phong.Properties.DataSource = mbllThoiKhoaBieu.DanhSachPhongHoc()
        'Giáo viên
        luID_cb.Properties.DataSource = mbllThoiKhoaBieu.DanhSachGiaoVien()
        ' Lop 
        AddHandler luLop.CustomDisplayText, AddressOf luLop_CustomColumnDisplayText
        ' The view columns must exist before GridCheckMarksSelection is attached to these
        ' properties. The helper is stored in Tag so the display-text handler can find it from
        ' either the editor or its repository item.
        luLop.Properties.PopulateViewColumns()
        ' Checkbox
        gridCheckLopHanhChinh = New GridCheckMarksSelection(luLop.Properties)
        AddHandler gridCheckLopHanhChinh.SelectionChanged, AddressOf luLop_SelectionChanged
        luLop.Properties.Tag = gridCheckLopHanhChinh

        luLop.Properties.NullText = "Lớp"
        luLop.Text = "Lớp"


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
    ''' Rebuilds the editor text from the check-mark selection: names joined by ", " and IDs by ",".
    ''' For example, two selected classes with IDs 5 and 7 give mID_lops "5,7". An empty selection
    ''' shows "Lớp". Each call also clears misDesigned. Exceptions are discarded, so a failure
    ''' leaves the text and mID_lops unchanged.
    ''' </summary>
    Private Sub luLop_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs)
        Try
            Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()
            Dim ids As System.Text.StringBuilder = New System.Text.StringBuilder()
            Dim Helper As GridCheckMarksSelection

            If TypeOf sender Is GridLookUpEdit Then
                Helper = TryCast(TryCast(sender, GridLookUpEdit).Properties.Tag, GridCheckMarksSelection)
            Else
                Helper = TryCast(TryCast(sender, RepositoryItemGridLookUpEdit).Tag, GridCheckMarksSelection)
            End If

            ' No helper in Tag means the editor is not set up for check marks, so the default text
            ' is kept.
            If Helper Is Nothing Then
                Return
            End If

            For Each row As DataRowView In Helper.Selection
                If (sb.ToString().Length > 0) Then
                    sb.Append(", ")
                    ids.Append(",")
                End If

                Dim dr As DataRow = row.Row

                sb.Append(dr("Ten_lop"))
                ids.Append(dr("ID_lop"))
            Next

            If String.IsNullOrEmpty(sb.ToString()) Then
                e.DisplayText = "Lớp"
            Else
                e.DisplayText = sb.ToString()
            End If

            misDesigned = False
            mID_lops = ids.ToString()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Acts only while a GridLookUpEdit is the form's active control, so selection changes made
    ''' while another control has focus do nothing here. It writes the joined class names into that
    ''' editor and mID_lops, then reloads credit classes for the new selection.
    ''' </summary>
    Private Sub luLop_SelectionChanged(sender As Object, e As EventArgs)
        Try
            If TypeOf Me.ActiveControl Is GridLookUpEdit Then
                Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()
                Dim ids As System.Text.StringBuilder = New System.Text.StringBuilder()

                For Each item As DataRowView In (TryCast(sender, GridCheckMarksSelection)).Selection
                    If (sb.ToString().Length > 0) Then
                        sb.Append(", ")
                        ids.Append(",")
                    End If

                    Dim row As DataRow = item.Row

                    sb.Append(row("Ten_lop"))
                    ids.Append(row("ID_lop"))
                Next

                TryCast(Me.ActiveControl, GridLookUpEdit).Text = sb.ToString()
                mID_lops = ids.ToString()

                ' Load GV, Phòng, SK
                LoadLopTinChi()
            End If

        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub


#End Region


End Class
