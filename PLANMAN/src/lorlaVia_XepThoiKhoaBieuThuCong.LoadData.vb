' Loads the reference data for a manual timetable form and wires its class picker. LoadData runs
' under a wait form. It fills lookups and tables and copies week and date bounds from mkhTuan. It
' relabels the period columns of the room and teacher grids and expands holiday ranges into one
' row per day. It then calls LoadLopTinChi and FillComboDaoTao. FillComboDaoTao attaches a
' check-mark selection to luLop. Its two handlers turn the checked rows into a comma-joined name
' text and the mID_lops ID string, and a selection change reloads LoadLopTinChi.
Imports DevExpress.Spreadsheet
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSplashScreen
Imports ESS
Imports ESS.Bussines
Imports ESS.DBManager
Imports ESSConnect
Imports PLANMAN.mdlCheckQuyenES
Imports System.Data.OleDb
Imports System.Math
Imports System.Text

Partial Public Class lorlaVia_XepThoiKhoaBieuThuCong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Steps run in a fixed order under the wait form. Any exception is shown as a message box, and
    ''' the Finally block closes the wait form in every case.
    ''' </summary>
    Private Sub LoadData()
        Try
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

            '#Region "Load Loại Tiết - Đối tượng giảng dạy"
            Dim dtLoaiTiet As DataTable = Connect.SelectTable("SELECT * from dmLoaiTiet WHERE isActive = 1", True, 0)

            ' A blank row with ID 0 is put at index 0 so the lookup offers an empty first choice.
            ' The teaching-object types below get the same treatment.
            Dim r As DataRow = dtLoaiTiet.NewRow()
            r.Item("ID_loai_tiet") = 0
            r.Item("Ky_hieu") = String.Empty
            r.Item("Ten_loai") = String.Empty
            dtLoaiTiet.Rows.InsertAt(r, 0)

            luLoaiTiet.DataSource = dtLoaiTiet
            Dim dtLoaiDT As DataTable = Connect.SelectTable("SELECT * from dmLoaiDoiTuongGiangDay WHERE isActive = 1", True, 0)
            Dim r_DT As DataRow = dtLoaiDT.NewRow()
            r_DT.Item("ID_loai_doi_tuong") = 0
            r_DT.Item("Ky_hieu") = String.Empty
            r_DT.Item("Ten_loai") = String.Empty
            dtLoaiDT.Rows.InsertAt(r_DT, 0)
            luDoiTuongGiangDay.DataSource = dtLoaiDT

            '#End Region
            mdtTiets = Connect.SelectTable("SELECT (Tiet +1) As VALUE, RIGHT((Tiet +1),1) As NAME,'-' AS SYS FROM dmGioHoc", True, 0)


            mdtGioHoc = mbllThoiKhoaBieu.dtGioHoc

            ' The left joins keep subjects that have no department or faculty, and ISNULL turns a
            ' missing faculty into 0.
            mdtMon = Connect.SelectTable("SELECT ID_mon,mh.ID_bm,Ky_hieu,Ten_mon,ISNULL(k.ID_khoa,0) AS ID_khoa FROM dmMonHoc " &
                                         " mh left join dmBoMon bm on  mh.ID_bm = bm.ID_bm" &
                                         " left join dmKhoa k on k.ID_khoa = bm.ID_khoa", True, 0)

            ' Only classes with Ra_truong = 0 are loaded.
            dtLopHanhChinh = Connect.SelectTable("SELECT ID_lop, ID_co_so_dt AS ID_co_so," &
                                                 "ID_he,ID_khoa,Khoa_hoc,ID_chuyen_nganh " &
                                                 "FROM STU_lop WHERE Ra_truong=0", True, 0)

            mMinDate = mkhTuan.MinDate
            mMaxDate = mkhTuan.MaxDate
            mMinWeek = mkhTuan.MinWeek
            mMaxWeek = mkhTuan.MaxWeek

            ' The first and last period are the minimum and maximum of the Tiet column in
            ' mdtGioHoc.
            mTiet_bat_dau = CInt(getMinFilter(mdtGioHoc, "Tiet"))
            mTiet_ket_thuc = CInt(getMaxFilter(mdtGioHoc, "Tiet"))

            ' cTiets is built by GetChuoi from the NAME column. NAME is the last digit of Tiet+1,
            ' so Tiet 9, 10 and 11 give the names "0", "1" and "2".
            Dim cTiets As String = GetChuoi(mdtTiets.DefaultView.ToTable, "NAME")

            '---set column band
            For i As Integer = 0 To grvPhongHoc.Columns.Count - 1 Step 1

                ' Contains matches "T_" anywhere in the field name, so every such column gets the
                ' same period caption.
                If grvPhongHoc.Columns(i).FieldName.ToString.Contains("T_") Then

                    grvPhongHoc.Columns(i).Caption = cTiets

                End If

            Next

            For i As Integer = 0 To grvGiaoVien.Columns.Count - 1 Step 1

                If grvGiaoVien.Columns(i).FieldName.ToString.Contains("T_") Then

                    grvGiaoVien.Columns(i).Caption = cTiets

                End If

            Next
            ' Both conditions must hold before the last period of Ca 0 and Ca 1 is read. Without a
            ' Ca column, mTietCuoiSang and mTietCuoiChieu are not touched here.
            If mdtGioHoc.Rows.Count > 0 And mdtGioHoc.Columns.Contains("Ca") Then
                mTietCuoiSang = CInt(getMaxFilter(mdtGioHoc.Select("Ca = 0"), "Tiet"))
                mTietCuoiChieu = CInt(getMaxFilter(mdtGioHoc.Select("Ca = 1"), "Tiet"))
            End If

            FillTuanThu()

            ' mNam_hoc must be two integers joined by '-'. A value without '-' fails at index 1,
            ' and the Catch block reports the error.
            Dim namDau As Integer = CInt(mNam_hoc.Split("-"c)(0))
            Dim namCuoi As Integer = CInt(mNam_hoc.Split("-"c)(1))
            ' With SQL Server's default first-day-of-week setting, the CASE maps Monday to 0
            ' through Saturday to 5, and Sunday to 6. A holiday is kept if either end date falls
            ' in either year, and the query runs with a 300-second timeout.
            Dim dtNgayNghi As DataTable = Connect.SelectTable(" SELECT a.*, '' AS Thus, CASE WHEN DATEPART(DW, a.Tu_ngay) = 1 THEN 6 ELSE DATEPART(DW, a.Tu_ngay) - 2 END AS Tu_thu, " & vbCrLf &
                "Case When DATEPART(DW, a.Den_ngay) = 1 Then 6 Else DATEPART(DW, a.Den_ngay) - 2 End As Den_thu, " & vbCrLf &
                "(SELECT TOP 1 Tuan_thu FROM PLAN_KeHoachTuan WHERE a.Tu_ngay BETWEEN CONVERT(DATE, Tu_ngay) AND CONVERT(DATE, Den_ngay)) AS Tu_tuan, " & vbCrLf &
                "(SELECT TOP 1 Tuan_thu FROM PLAN_KeHoachTuan WHERE a.Den_ngay BETWEEN CONVERT(DATE, Tu_ngay) AND CONVERT(DATE, Den_ngay)) AS Den_tuan " & vbCrLf &
                "FROM PLAN_NgayNghiLe a " & vbCrLf &
                "WHERE YEAR(Tu_ngay) = " & namDau & " OR YEAR(Den_ngay) = " & namDau & " OR YEAR(Tu_ngay) = " & namCuoi & " OR YEAR(Den_ngay) = " & namCuoi, False, 60 * 5)
            ' Clone copies only the columns, so the expanded rows match the query's schema.
            Dim dtNgayNghi_1 As New DataTable
            dtNgayNghi_1 = dtNgayNghi.Clone
            For Each row As DataRow In dtNgayNghi.Rows
                Dim Tu_ngay As Date = CDate(row.Item("Tu_ngay").ToString())
                Dim Den_ngay As Date = CDate(row.Item("Den_ngay").ToString())
                Dim listThu As New List(Of String)
                ' The loop emits one row per day, both end dates included. A range whose start is
                ' after its end adds no rows.
                While Tu_ngay <= Den_ngay
                    ' .NET counts Sunday as 0, so this maps Monday to 0 and Sunday to 6, the same
                    ' scale as the SQL Tu_thu and Den_thu.
                    Dim thu As Integer = CInt(IIf(Tu_ngay.DayOfWeek = DayOfWeek.Sunday, 6, Tu_ngay.DayOfWeek - 1))
                    Dim r1 As DataRow = dtNgayNghi_1.NewRow()
                    r1.Item("ID") = row.Item("ID")
                    r1.Item("Ten_ngay_nghi_le") = row.Item("Ten_ngay_nghi_le")
                    r1.Item("Tu_ngay") = row.Item("Tu_ngay")
                    r1.Item("Den_ngay") = row.Item("Den_ngay")
                    r1.Item("Tu_thu") = row.Item("Tu_thu")
                    r1.Item("Den_thu") = row.Item("Den_thu")
                    r1.Item("Thus") = thu
                    ' The week is looked up per day in mdtKeHoachTuan, using DataTable date
                    ' literals in #MM-dd-yyyy# form. Tu_tuan and Den_tuan both get that one day's
                    ' week, replacing the query's range values, and a day outside every planned
                    ' week gets 0.
                    Dim drTuan_thu() As DataRow = mdtKeHoachTuan.Select("Tu_ngay <= #" + Tu_ngay.ToString("MM-dd-yyyy") + "# AND #" + Tu_ngay.ToString("MM-dd-yyyy") + "# <= Den_ngay")
                    If drTuan_thu.Length > 0 Then
                        r1.Item("Tu_tuan") = drTuan_thu(0).Item("Tuan_thu")
                        r1.Item("Den_tuan") = drTuan_thu(0).Item("Tuan_thu")
                    Else
                        r1.Item("Tu_tuan") = 0
                        r1.Item("Den_tuan") = 0
                    End If

                    dtNgayNghi_1.Rows.Add(r1)
                    Tu_ngay = Tu_ngay.AddDays(1)
                End While


            Next
            ' This distinct projection keeps one row per weekday, week and date range. Holidays
            ' that cover the same dates collapse into one row.
            mdtLichBanNgayNghi = dtNgayNghi_1.DefaultView.ToTable(True, "Thus", "Tu_tuan", "Den_tuan", "Tu_ngay", "Den_ngay")

            ' LoadLopTinChi runs before FillComboDaoTao sets the filter lookups and wires the
            ' luLop handlers.
            LoadLopTinChi()

            ' The wait form may already be gone, so the description is set only if a default
            ' manager exists.
            If Not IsNothing(DevExpress.XtraSplashScreen.SplashScreenManager.Default) Then
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang hiển thị...")
            End If
            FillComboDaoTao()

            grvTKB.RowHeight = CInt(spEditHight.Value)
        Catch ex As Exception
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
            XtraMessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Close the wait form even when loading fails.
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)

        End Try

    End Sub

    Private Sub FillComboDaoTao()

        FillLookupEdit(luID_co_so, "SELECT ID_co_so, Ma_co_so, Ten_co_so FROM dbo.dmCoSoDaoTao")
        FillLookupEdit(luID_co_so_tc, "SELECT ID_co_so, Ma_co_so, Ten_co_so FROM dbo.dmCoSoDaoTao")
        FillLookupEdit(luID_he, "SELECT ID_he, Ma_he, Ten_he FROM dbo.dmHe")
        FillLookupEdit(luID_khoa, "SELECT ID_khoa, Ma_khoa, Ten_khoa FROM dbo.dmKhoa")
        FillLookupEdit(luID_khoa_mon, "SELECT ID_khoa, Ma_khoa, Ten_khoa FROM dbo.dmKhoa")
        FillLookupEdit(luID_chuyen_nganh, "SELECT ID_chuyen_nganh, Ma_chuyen_nganh, Chuyen_nganh FROM dbo.dmChuyenNganh")
        FillLookupEdit(luKhoa_hoc, "SELECT DISTINCT Khoa_hoc FROM dbo.STU_Lop ORDER BY Khoa_hoc")

        ' Zeros are passed for the filter IDs along with the current term and year.
        FillLockUpEditLopTKB(luLop, 0, 0, 0, 0, 0, Hoc_ky, Nam_hoc)

        luID_phong.Properties.DataSource = mbllThoiKhoaBieu.DanhSachPhongHoc()
        luID_cb.Properties.DataSource = mbllThoiKhoaBieu.DanhSachGiaoVien()

        ' The display-text handler shows the checked classes instead of a single value.
        AddHandler luLop.CustomDisplayText, AddressOf luLop_CustomColumnDisplayText
        luLop.Properties.PopulateViewColumns()


        ' The selection object is stored in Properties.Tag so that luLop_CustomColumnDisplayText
        ' can find it through the sender.
        gridCheckLopHanhChinh = New GridCheckMarksSelection(luLop.Properties)
        AddHandler gridCheckLopHanhChinh.SelectionChanged, AddressOf luLop_SelectionChanged
        luLop.Properties.Tag = gridCheckLopHanhChinh
        luLop.Properties.NullText = "Lớp"

        ' Only positive stored IDs are preselected, so 0 leaves each lookup empty.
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

    Private Sub luLop_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs)
        Try
            Dim sbTenLopTinChis As StringBuilder = New StringBuilder()

            Dim IDlops As StringBuilder = New StringBuilder()

            ' The sender can be the editor itself or its repository item, and the selection is
            ' taken from whichever Tag applies.
            Dim gridCheckLophanh As GridCheckMarksSelection = If(TypeOf sender Is GridLookUpEdit, TryCast(TryCast(sender, GridLookUpEdit).Properties.Tag, GridCheckMarksSelection), TryCast(TryCast(sender, RepositoryItemGridLookUpEdit).Tag, GridCheckMarksSelection))
            ' Without a selection object, the default display text stays.
            If gridCheckLophanh Is Nothing Then Return

            For Each row As DataRowView In gridCheckLophanh.Selection
                ' A separator is added only after the first item. Rows named A and B with IDs 5
                ' and 7 give "A, B" and "5,7".
                If sbTenLopTinChis.ToString().Length > 0 Then
                    sbTenLopTinChis.Append(", ")
                    IDlops.Append(",")
                End If
                Dim r As DataRow = row.Row

                sbTenLopTinChis.Append(r.Item("Ten_lop"))
                IDlops.Append(r.Item("ID_lop"))
            Next

            ' An empty selection shows the same "Lớp" placeholder as NullText.
            If String.IsNullOrEmpty(sbTenLopTinChis.ToString()) Then
                e.DisplayText = "Lớp"
            Else
                e.DisplayText = sbTenLopTinChis.ToString()
            End If

            ' mID_lops is rewritten each time the text is drawn. Errors here are swallowed so that
            ' drawing is not interrupted.
            mID_lops = IDlops.ToString()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub luLop_SelectionChanged(sender As Object, e As System.EventArgs)
        Try
            ' The handler acts only while a GridLookUpEdit has focus. Selection changes made while
            ' focus is elsewhere do not update the text or reload.
            If TypeOf Me.ActiveControl Is GridLookUpEdit Then
                Dim sbTenLopTinChis As StringBuilder = New StringBuilder()
                Dim IDlops As StringBuilder = New StringBuilder()

                For Each row As DataRowView In (TryCast(sender, GridCheckMarksSelection)).Selection

                    If sbTenLopTinChis.ToString().Length > 0 Then
                        sbTenLopTinChis.Append(", ")
                        IDlops.Append(",")
                    End If

                    Dim r As DataRow = row.Row

                    sbTenLopTinChis.Append(r.Item("Ten_lop"))
                    IDlops.Append(r.Item("ID_lop"))

                Next

                ' The text and mID_lops are set before LoadLopTinChi is called, so the reload sees
                ' the new ID list.
                TryCast(Me.ActiveControl, GridLookUpEdit).Text = sbTenLopTinChis.ToString()
                mID_lops = IDlops.ToString()
                LoadLopTinChi()
            End If

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
End Class
