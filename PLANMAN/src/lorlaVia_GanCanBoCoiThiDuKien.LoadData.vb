' Loads the data for a form that assigns expected exam invigilators: the teachers, the managing
' units, the semester and year lists, the exam rounds for the chosen term, and two grids for the
' chosen round. On load, the teacher and unit tables are kept in mdtGiaoVien and mdtDonVi.
' mdtDonVi must be filled before either grid is built, because its rows decide the per-unit
' "DK.<ID_dv>" columns and every sum. Changing the semester or year refills the round lookup, and
' choosing a round runs KiemTraDungDanDuLieu and then btnTai_Click. LoadDataSoLuongDuKien builds a
' count grid with quota, percentage and total rows, and LoadDataChiTietDuKien lists each unit
' registration with its assigned staff.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Views.Grid
Imports ESSConnect

Partial Public Class lorlaVia_GanCanBoCoiThiDuKien
    Inherits System.Windows.Forms.Form

    Private Sub lorlaVia_GanCanBoCoiThiDuKien_Load(sender As System.Object, e As EventArgs) Handles MyBase.Load
        mdtGiaoVien = LocTrangThaiGiaoVien(Connect.SelectTableSP("PLAN_GiaoVien_SelectAll", False, CacheConnect.CacheExpiryTime.SHORT))
        grcGiaoVien.DataSource = mdtGiaoVien
        ' The VELVORIA school takes units directly under unit 1 that are linked to a faculty,
        ' ordered by faculty. Other schools take only leaf units, meaning units that are no other
        ' unit's parent.
        If gMa_truong = "VELVORIA" Then
            mdtDonVi = Connect.SelectTable("SELECT hdd.ID_dv, hdd.Ma_dv, hdd.Ten_dv FROM HR_DM_DONVIQUANLY hdd 
JOIN dmKhoa k ON hdd.STU_Khoa_ID = k.ID_khoa 
WHERE hdd.ID_dv_cha = 1 
ORDER BY k.ID_khoa", False, CacheConnect.CacheExpiryTime.SHORT)
        Else
            mdtDonVi = Connect.SelectTable("SELECT ID_dv, Ma_dv, Ten_dv FROM dbo.HR_DM_DONVIQUANLY WHERE ID_dv NOT IN ( SELECT DISTINCT ID_dv_cha FROM HR_DM_DONVIQUANLY )", False, CacheConnect.CacheExpiryTime.SHORT)
        End If
        FormatGird()
        FillCombo()

    End Sub

    ''' <summary>
    ''' Fills the semester and year lookups, and any failure is swallowed without a message.
    ''' </summary>
    Private Sub FillCombo()
        Try
            FillLuHocKy(luHocKy)
            FillLuNamHoc(luNamHoc)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Handles changes to both the semester and the year, and rebuilds the round list for that
    ''' pair. The usernames in listLoaiUuTien, compared in lower case, see every round of the term.
    ''' Other users see only rounds they created or whose comma-separated ID_cb_pham_vi contains
    ''' their UserID. Any error, such as a semester value CInt cannot convert, is swallowed and
    ''' leaves the round list as it was.
    ''' </summary>
    Private Sub luHocKy_EditValueChanged(sender As Object, e As EventArgs) Handles luNamHoc.EditValueChanged, luHocKy.EditValueChanged


        Try
            Dim dtdotThi As DataTable
            Dim listLoaiUuTien As String = "supportuser,admin,schooladmin"
            If listLoaiUuTien.Split(CChar(",")).Contains(gobjUser.UserName.ToLower()) Then
                ' Ten_dot becomes a display label that joins the round name with its start and end
                ' dates in SQL Server style 103 (dd/mm/yyyy); the raw name is kept as Dot_thi.
                dtdotThi = Connect.SelectTable("SELECT ID_dot_thi, CONCAT(N'Đợt ',Ten_dot, ': ', CONVERT(NVARCHAR(50),Tu_ngay, 103),'-',CONVERT(NVARCHAR(50),Den_ngay, 103)) as Ten_dot, 
Ten_dot As Dot_thi, Mo_ta, Tu_ngay, Den_ngay 
FROM TCT_DotThi WHERE Hoc_ky = " & CInt(luHocKy.EditValue) & " AND Nam_hoc = '" & luNamHoc.Text.Replace("'", "''") & "'", False, CacheConnect.CacheExpiryTime.SHORT)
            Else
                dtdotThi = Connect.SelectTable("SELECT ID_dot_thi, CONCAT(N'Đợt ',Ten_dot, ': ', CONVERT(NVARCHAR(50),Tu_ngay, 103),'-',CONVERT(NVARCHAR(50),Den_ngay, 103)) as Ten_dot, 
Ten_dot As Dot_thi, Mo_ta, Tu_ngay, Den_ngay 
FROM TCT_DotThi WHERE Hoc_ky = " & CInt(luHocKy.EditValue) & " AND Nam_hoc = '" & luNamHoc.Text.Replace("'", "''") & "' AND (ID_cb_tao = '" & gobjUser.UserID & "' OR ( '" & gobjUser.UserID & "' IN (SELECT ID_ FROM dbo.SplitString(ID_cb_pham_vi,','))))", False, CacheConnect.CacheExpiryTime.SHORT)
            End If

            luDot.Properties.DataSource = dtdotThi
            ' The chosen term is copied to the globals only after the query has succeeded.
            getGlobalHocKy = CInt(luHocKy.EditValue)
            getGlobalNamHoc = CStr(luNamHoc.EditValue)

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Choosing a round runs KiemTraDungDanDuLieu and then reloads through btnTai_Click with no
    ''' sender. If the check throws, the reload is skipped and nothing is reported.
    ''' </summary>
    Private Sub luDot_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles luDot.EditValueChanged
        Try
            Try
                KiemTraDungDanDuLieu()
                btnTai_Click(Nothing, Nothing)
            Catch ex As Exception
            End Try
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Builds the count grid for the selected round. Each unit in mdtDonVi gets a string column
    ''' "DK.&lt;ID_dv&gt;" (it is added without a type) that holds the unit's registered count per
    ''' slot. The final row order is: the quota row (ID_gan_cb -1), the percentage row (-2), the
    ''' slot rows, then the "Tổng" and "Định mức" rows (both -2). The negative IDs mark computed
    ''' rows so the later loops can skip them. Nothing happens when no numeric round is selected,
    ''' and errors are shown in a message.
    ''' </summary>
    Private Sub LoadDataSoLuongDuKien()
        Dim sSQL As String
        Try
            If IsNumeric(luDot.EditValue) Then
                ' TietDisplay shows the period counted from one, and Tong starts at 0 until SumRow
                ' fills it.
                sSQL = String.Format("SELECT (f.Tiet +1) AS TietDisplay, a.*, c.Ten_he, d.Ten_khoa, e.Bo_mon, g.Ten_ca, f.Gio_bat_dau, 0 AS Tong
FROM dbo.TCT_DotThi_CanBoCoiThiDuKien a LEFT JOIN 
dbo.dmHe c ON c.ID_he = a.ID_he LEFT JOIN 
dbo.dmKhoa d ON d.ID_khoa = a.ID_khoa LEFT JOIN 
dbo.dmBoMon e ON e.ID_bm = a.ID_bm JOIN 
dmGioThi f ON f.Tiet = a.Tiet JOIN 
dbo.dmCaHoc g ON f.Ca =g.Ca
WHERE a.ID_dot_thi = {0}
ORDER BY a.ID_he, a.ID_khoa, a.ID_bm, a.Ngay_thi, a.Tiet", luDot.EditValue)
                Dim dt As DataTable = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.SHORT)
                Dim dtDonViDangKy As DataTable = Connect.SelectTable(String.Format("SELECT b.* FROM TCT_DotThi_CanBoCoiThiDuKien a JOIN 
TCT_DotThi_CanBoCoiThiDuKienDonVi b ON a.ID_gan_cb = b.ID_gan_cb 
WHERE a.ID_dot_thi = {0}", luDot.EditValue), False, CacheConnect.CacheExpiryTime.SHORT)
                Dim dtDonViDinhMuc As DataTable = Connect.SelectTable(String.Format("SELECT * FROM TCT_DotThi_CanBoCoiThiDuKienDonVi_DinhMuc WHERE ID_dot_thi = {0}", luDot.EditValue), False, CacheConnect.CacheExpiryTime.SHORT)
                'thêm cột
                For Each dr As DataRow In mdtDonVi.Rows
                    dt.Columns.Add("DK." & dr("ID_dv"))
                Next
                'thêm dòng theo cột
                If dt.Rows.Count = 0 Then
                    Dim r As DataRow = dt.NewRow
                    r("ID_gan_cb") = 0
                    dt.Rows.Add(r)
                    grvDanhSach.ViewCaption = "Chưa có lịch dự kiến được tạo"
                Else
                    ' The quota row is inserted first so it also passes through the loop below,
                    ' where its cells take the unit quotas, or 0 when a unit has none.
                    Dim r As DataRow = dt.NewRow
                    r("ID_gan_cb") = -1
                    r("Tiet") = -1
                    r("Gio_bat_dau") = ""
                    dt.Rows.InsertAt(r, 0)
                    For Each drCaThi As DataRow In dt.Rows
                        For Each dr As DataRow In mdtDonVi.Rows
                            ' A cell is filled only when exactly one registration matches both the
                            ' slot and the unit; otherwise it stays blank.
                            Dim drSL() As DataRow = dtDonViDangKy.Select(String.Format("ID_gan_cb = {0} And ID_dv = {1}", drCaThi("ID_gan_cb"), dr("ID_dv")))
                            If drSL.Length = 1 Then
                                drCaThi("DK." & dr("ID_dv")) = drSL(0)("So_luong")
                            End If
                            If drCaThi("ID_gan_cb") = -1 Then
                                Dim drSLDinhMuc() As DataRow = dtDonViDinhMuc.Select(String.Format("ID_dv = {0}", dr("ID_dv")))
                                If drSLDinhMuc.Length = 1 Then
                                    drCaThi("DK." & dr("ID_dv")) = drSLDinhMuc(0)("So_luong")
                                Else
                                    drCaThi("DK." & dr("ID_dv")) = 0
                                End If
                            End If
                        Next
                        drCaThi("Tong") = SumRow(drCaThi)
                    Next

                    ' Builds the percentage row, where each cell is the unit's share of the total
                    ' quota rounded to one decimal. For example, quotas 3 and 5 give 37.5 and
                    ' 62.5. When the total quota is 0, every share is 0.
                    Dim drSoLuongDaDuocPhanCong As DataRow = dt.Rows(0)
                    Dim drTiLePhanCong As DataRow = dt.NewRow
                    drTiLePhanCong("ID_gan_cb") = -2
                    For Each dr As DataRow In mdtDonVi.Rows
                        If drSoLuongDaDuocPhanCong("Tong") > 0 Then
                            drTiLePhanCong("DK." & dr("ID_dv")) = Math.Round(CInt(drSoLuongDaDuocPhanCong("DK." & dr("ID_dv"))) / drSoLuongDaDuocPhanCong("Tong") * 100, 1, MidpointRounding.AwayFromZero)
                        Else
                            drTiLePhanCong("DK." & dr("ID_dv")) = 0
                        End If
                    Next

                    ' SumRow rounds each stored share to a whole number before adding, so the
                    ' total can differ from 100. Three units with a quota of 1 each get 33.3
                    ' apiece and a total of 99.
                    drTiLePhanCong("Tong") = SumRow(drTiLePhanCong)
                    dt.Rows.InsertAt(drTiLePhanCong, 1)

                    Dim drSoLuong As DataRow = dt.NewRow
                    Dim drTiLe As DataRow = dt.NewRow
                    drSoLuong("ID_gan_cb") = -2
                    drSoLuong("Gio_bat_dau") = "Tổng"

                    drTiLe("ID_gan_cb") = -2
                    drTiLe("Gio_bat_dau") = "Định mức"

                    ' For each unit, iSoLuong sums that unit's column over the real slots
                    ' (ID_gan_cb > 0) and skips blank cells. iPhanTram is reset per unit but
                    ' always adds the same slot Tong values, so every unit gets the same grand
                    ' total.
                    For Each dr As DataRow In mdtDonVi.Rows
                        Dim iSoLuong As Integer = 0
                        Dim iPhanTram As Integer = 0
                        For Each druse As DataRow In dt.Rows
                            If druse("ID_gan_cb") > 0 Then
                                ' Total registered across all units, used for the Định mức row.
                                iPhanTram += CInt(druse("Tong"))
                                If Not String.IsNullOrEmpty(druse("DK." & dr("ID_dv").ToString()).ToString) Then
                                    iSoLuong += druse("DK." & dr("ID_dv").ToString())
                                End If
                            End If
                        Next
                        drSoLuong("DK." & dr("ID_dv").ToString()) = iSoLuong

                        ' Tong is recomputed after each unit, and only the value after the last
                        ' unit is the full row total.
                        drSoLuong("Tong") = SumRow(drSoLuong)

                        ' Each Định mức cell spreads the grand total by the unit's share, so 37.5%
                        ' of 40 registered gives 15. Results can be fractional, and SumRow rounds
                        ' them when totalling.
                        drTiLe("DK." & dr("ID_dv").ToString()) = (CDbl(drTiLePhanCong("DK." & dr("ID_dv").ToString())) * iPhanTram) / 100

                        drTiLe("Tong") = SumRow(drTiLe)
                    Next
                    dt.Rows.Add(drSoLuong)
                    dt.Rows.Add(drTiLe)
                    grvDanhSach.ViewCaption = "Danh sách lịch dự kiến cần gán cán bộ"
                End If

                grcDanhSach.DataSource = dt
                grvDanhSach.BestFitColumns()
                SetColInGridView()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try


    End Sub
    ''' <summary>
    ''' Adds the numeric values of row dr across every unit column in mdtDonVi, skipping blank or
    ''' non-numeric text. Each value goes through CInt, so fractional text such as "12.5" is rounded
    ''' to a whole number first. Any error, such as a missing unit column, makes the result 0.
    ''' </summary>
    Private Function SumRow(dr As DataRow) As Integer
        Dim iTong As Integer
        Dim iTongSoThi As Integer
        Try
            iTongSoThi = 0
            For Each druse As DataRow In mdtDonVi.Rows
                If Not String.IsNullOrEmpty(dr("DK." & druse("ID_dv")).ToString()) Then
                    If IsNumeric(dr("DK." & druse("ID_dv")).ToString()) Then
                        iTongSoThi += CInt(dr("DK." & druse("ID_dv")).ToString)
                    End If

                End If
            Next
            iTong = iTongSoThi
        Catch ex As Exception
            iTong = 0
        End Try
        Return iTong
    End Function

    ''' <summary>
    ''' Builds the detail grid for the selected round, with one row per unit registration of each
    ''' slot, ordered by date, period and unit. The assigned staff's code and name appear when a
    ''' detail row exists. The inner join on unit registrations leaves out slots that no unit has
    ''' registered for. With no rows, a placeholder row with ID_gan_cb 0 is shown, and errors appear
    ''' in a message.
    ''' </summary>
    Private Sub LoadDataChiTietDuKien()
        Dim sSQL As String
        Try
            If IsNumeric(luDot.EditValue) Then
                sSQL = String.Format("Select d.ID_dv, d.Ten_dv, g.So_luong, (a.Tiet + 1) As TietDisplay, a.*, g.ID_gan_du_kien, b.*, f.Ma_cb, f.Ho_ten, i.Ten_ca, H.Gio_bat_dau  
FROM dbo.TCT_DotThi_CanBoCoiThiDuKien a JOIN 
dbo.TCT_DotThi_CanBoCoiThiDuKienDonVi g On a.ID_gan_cb = g.ID_gan_cb LEFT JOIN 
dbo.TCT_DotThi_CanBoCoiThiDuKienChiTiet b On b.ID_gan_du_kien = g.ID_gan_du_kien LEFT JOIN 
dbo.HR_DM_DONVIQUANLY d On d.ID_dv = g.ID_dv LEFT JOIN  
dbo.PLAN_GiaoVien f On b.ID_cb = f.ID_cb JOIN 
dbo.dmGioThi h On h.Tiet = a.Tiet JOIN  
dbo.dmCaHoc i On i.Ca =h.Ca 
WHERE a.ID_dot_thi = {0}  
ORDER BY a.Ngay_thi, a.Tiet, d.ID_dv ", luDot.EditValue)
                Dim dt As DataTable = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.SHORT)
                If dt.Rows.Count = 0 Then
                    Dim r As DataRow = dt.NewRow
                    r("ID_gan_cb") = 0
                    dt.Rows.Add(r)
                    grvDanhSachKhaiBao.ViewCaption = "Chưa có lịch dự kiến được tạo"
                Else
                    grvDanhSachKhaiBao.ViewCaption = "Danh sách lịch dự kiến cần gán cán bộ"
                End If
                grcDanhSachKhaiBao.DataSource = dt
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
