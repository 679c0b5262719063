' Handles the toolbar and grid events of a detailed subject-plan form for a term and school year.
' The form's fields carry the state these handlers share: mHoc_ky and mNam_hoc must be set before
' reloading, and mKy_dang_ky with luDot must hold a credit period before credit classes are
' deleted or their events regenerated. The reload handler rebuilds mkhMonCT, _khTuan and the
' cached tables, then calls HienThiKeHoach to fill the grid. It keeps mloader False while it runs,
' so the class-plan toggle writes its system parameter and triggers a reload only outside a
' reload.
Imports DevExpress.Spreadsheet
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraSplashScreen
Imports ESS.Bussines
Imports ESS.DBManager
Imports ESS.Objects
Imports ESSConnect

Partial Public Class frmKeHoachMonChiTietList_New
    Inherits System.Windows.Forms.Form

#Region "Private"

    'id_kh, hoc_ky, nam_hoc

#End Region

#Region "Form Event"
    ''' <summary>
    ''' The picker works on a copy of mdtLop_tin_chi and returns the chosen credit-class ids in its
    ''' Tag as comma-separated text.
    ''' </summary>
    Private Sub barXoaTatCaLopTcTheoLopChiDinh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barXoaTatCaLopTcTheoLopChiDinh.ItemClick
        Try

            If mKy_dang_ky = 0 Or luDot.Text = "" Then
                MessageBox.Show("Vui lòng chọn đợt học tín chỉ")
                Return
            End If

            Dim f = New lorlaVia_LuaChonLopTinChi(mdtLop_tin_chi.Copy())
            f.StartPosition = FormStartPosition.CenterScreen
            f.ShowDialog()

            ' An empty Tag means the picker returned no selection, so nothing is deleted.
            If f.Tag <> "" Then

                Dim message = "Bạn có muốn xóa tất cả môn này và lớp tín chỉ được tạo từ môn này khỏi kế hoạch ?"
                If DialogResult.Yes = MessageBox.Show(message, "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then

                    ' GhepDanhSachID turns each id into an integer and back, so only digits and
                    ' commas reach the IN lists below. A non-numeric entry throws and ends in the
                    ' Catch before anything is deleted.
                    Dim dsID_lop_tc As String = GhepDanhSachID(f.Tag)

                    SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                    SplashScreenManager.Default.SetWaitFormCaption("Loading ...")

                    ' Events must be deleted before their classes, because this subquery finds
                    ' them through the join on PLAN_LopTinChi_TC. If the classes went first, the
                    ' join would match nothing and the events would remain.
                    Connect.Execute($" DELETE PLAN_SukiensTinChi_TC WHERE ID IN " &
                                    $" (  SELECT a.ID FROM PLAN_SukiensTinChi_TC a JOIN " &
                                    $" PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN  " &
                                    $" PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc " &
                                    $" WHERE c.Ky_dang_ky = {mKy_dang_ky} AND a.ID_lop_tc in ({dsID_lop_tc})" &
                                    $" )")
                    ' Unlike the event delete, this one is not limited to the current registration
                    ' period.
                    Connect.Execute($"DELETE PLAN_LopTinChi_TC WHERE ID_lop_tc IN ({dsID_lop_tc})")

                    ' The business object is rebuilt so that HienThiKeHoach shows the plan without
                    ' the deleted classes.
                    mkhMonCT = New KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)

                    HienThiKeHoach()

                    SplashScreenManager.CloseForm(False)

                    Thongbao("Thành công", MsgBoxStyle.Information,
                                 "Thông báo", ContentAlignment.MiddleCenter)
                End If

            End If

        Catch ex As Exception
            ' The Finally closes the wait form on both the success and the error path.
            Thongbao(ex.Message, MsgBoxStyle.Information,
                                         "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    Private Sub chkGiaoVien_CheckedChanged(sender As Object, e As EventArgs) Handles chkGiaoVien.CheckedChanged
        LoadDanhSachGiaoVien()
    End Sub

    ''' <summary>
    ''' Closing is cancelled when ConfirmCloseForm returns True for the current misDataChanged flag.
    ''' </summary>
    Private Sub CheckFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = FormManager.ConfirmCloseForm(Me, misDataChanged)
    End Sub
    Private Sub btnTaiLaiDuLieu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnTaiLaiDuLieu.ItemClick
        Try
            ' Nothing can be reloaded until a plan's term and year have been opened.
            If mHoc_ky = 0 Or mNam_hoc = "" Then
                MessageBox.Show("Bạn chưa mở kế hoạch", "Thông báo", MessageBoxButtons.OK,
                                MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' With a numeric credit period selected, the reload is handed to
            ' luDot_EditValueChanged and none of the steps below run, including the mloader
            ' changes.
            If IsNumeric(luDot.EditValue) Then
                luDot_EditValueChanged(Nothing, Nothing)
                Exit Sub
            End If
            FillDot()
            ' This stays False for the whole reload so the toggle handler ignores events. An
            ' exception below is reported and sets it back to True.
            mloader = False

            ' Loads the term plan for the open term, year and week range before the business
            ' objects are rebuilt from it.
            mkhMonCT.Load_PLAN_KeHoachKy(mHoc_ky, mNam_hoc, mTu_tuan, mDen_tuan)


            _khTuan = New KeHoachTuan_BLL(mID_kh, mTu_tuan, mDen_tuan)


            ' A fresh KehoachMonChiTiet_BLL is built from the open term, year and class ids. Its
            ' two settings tables are kept on the form for later use.
            mkhMonCT = New KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)
            mdtThietLapTongTiet = mkhMonCT.dtThietLapTongTiet
            mdtThietLapThanhPhanMon = mkhMonCT.dtThietLapThanhPhanMon

            'Chèn dữ liệu lên grid
            HienThiKeHoach()

            grvDanhSach.ViewCaption = $"KẾ HOẠCH CHI TIẾT MÔN THEO KỲ {ConvertToRoman(mHoc_ky)} NĂM HỌC {mNam_hoc}"

            'Hiển thị môn học
            Dim bo = New DanhMuc_Bussines
            ' Lists each subject that has at least one PLAN_KeHoachMon row in the open term and
            ' year. DISTINCT keeps one entry when several classes share a subject, and apostrophes
            ' in the year are doubled before it is quoted.
            Dim dta As DataTable = bo.LoadDanhMuc("SELECT DISTINCT a.ID_mon, a.Ky_hieu, a.Ten_mon " &
                                                  "FROM dmMonHoc a INNER JOIN PLAN_KeHoachMon b " &
                                                  "ON a.ID_mon=b.ID_mon " &
                                                  "WHERE Hoc_ky=" & mHoc_ky & " AND Nam_hoc='" & mNam_hoc.Replace("'", "''") & "' " &
                                                  "ORDER BY Ten_mon")

            luID_mon.Properties.DataSource = dta
            luID_mon.Properties.NullText = "Môn học"
            luID_mon.Properties.SearchMode = SearchMode.AutoFilter
            luID_mon.Properties.BestFit()
            luID_mon.Properties.TextEditStyle = TextEditStyles.Standard

            ' Loads the class-level plan rows for the open plan id, joined with their symbols and
            ' week plans, cached for five minutes.
            mdtKeHoachLop = Connect.SelectTable($"SELECT * FROM PLAN_KeHoachLop a JOIN 
dmKeHoachKyHieu b ON b.ID_ky_hieu = a.ID_ky_hieu JOIN 
PLAN_KeHoachTuan c ON c.ID_kh_tuan = a.ID_kh_tuan 
WHERE c.ID_kh = {mID_kh}", False, CacheConnect.CacheExpiryTime.FiveMinutes)

            mloader = True

        Catch ex As Exception
            mloader = True
            Thongbao(ex.Message, MsgBoxStyle.Information,
                              "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' A click anywhere in the Chon column flips that cell for the focused row. A null cell fails
    ''' to convert in IIf, and the empty Catch then leaves it unchanged.
    ''' </summary>
    Private Sub grvDanhSach_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvDanhSach.RowCellClick
        Try
            If e.Column.FieldName = "Chon" Then
                Dim chon As Object = grvDanhSach.GetRowCellValue(grvDanhSach.FocusedRowHandle, e.Column)
                grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, e.Column, IIf(chon, False, True))
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub barTaoSuKienMoiChoLopChiDinh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barTaoSuKienMoiChoLopChiDinh.ItemClick

        Try
            ' Event generation needs a selected credit period.
            If mKy_dang_ky = 0 Or luDot.Text = "" Then
                MessageBox.Show("Vui lòng chọn đợt học tín chỉ", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            Dim message = "Xác nhận gen sự kiện theo tiến độ, chức năng này sẽ xóa các sự kiện cũ của lớp và tạo lại mới. " & vbNewLine &
                "Bạn có muốn tiếp tục ?"
            If DialogResult.No = MessageBox.Show(message, "Vui lòng đọc nội dung bên dưới", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                Return
            End If

            ' Lấy danh sách dòng được chọn
            Dim dt As DataTable = grcDanhSach.DataSource
            ' The class picker gets a copy of the grid's table with every row whose ID_kh_mon is
            ' -1 removed. It returns the chosen rows as a DataTable in its Tag, or Nothing when
            ' cancelled.
            Dim f = New lorlaVia_LuaChonLopMonHanhChinh(XoaDongKeHoachLop(dt.Copy))
            f.StartPosition = FormStartPosition.CenterScreen
            f.ShowDialog()

            If f.Tag Is Nothing Then Return

            Dim fCaiDatSuKien = New lorlaVia_TuyChonTietKhiGenSuKien()
            fCaiDatSuKien.ShowDialog()
            ' A False Tag means the options dialog was cancelled.
            If fCaiDatSuKien.Tag = False Then
                fCaiDatSuKien.Dispose()
                Return
            End If

            ' The radio choices and the period multipliers are copied into CaiDatChiaSuKien before
            ' the dialog is disposed, because they are read from its controls.
            Dim caiDatSuKien = New CaiDatChiaSuKien()
            caiDatSuKien.TaoLopTheoTinhChat = fCaiDatSuKien.rdTaoLopTheoTinhChat.Checked
            caiDatSuKien.ChiaTheoBoiTiet = fCaiDatSuKien.rdChiaTheoBoiTiet.Checked
            caiDatSuKien.ChiaTheoBoiTietChung = fCaiDatSuKien.rdChiaTheoBoiTietChung.Checked
            caiDatSuKien.ChiaTheoTongTiet = fCaiDatSuKien.rdChiaTheoTongTiet.Checked
            caiDatSuKien.ChiaTheoTongTietTungLoai = fCaiDatSuKien.rdChiaTheoTongTietTungLoai.Checked

            caiDatSuKien.BoiSoTietLyThuyet = Convert.ToInt32(fCaiDatSuKien.nrBoiLyThuyet.Value)
            caiDatSuKien.BoiSoTietThucHanh = Convert.ToInt32(fCaiDatSuKien.nrBoiThucHanh.Value)
            caiDatSuKien.BoiSoTietChung = Convert.ToInt32(fCaiDatSuKien.nrBoiChung.Value)
            fCaiDatSuKien.Dispose()


            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

            Dim listIdLopTc As New List(Of Integer)
            Dim bo = New MonTinChi_Bussines
            ' The week plan is rebuilt so that GetDanhSachGiaiDoan works from the current week
            ' range.
            _khTuan = New KeHoachTuan_BLL(mID_kh, mTu_tuan, mDen_tuan)

            Dim dtMonTc As DataTable =
                Connect.SelectTable($"Select ID_mon_tc,Ky_dang_ky,ID_mon,So_tin_chi,ID_co_so_dao_tao FROM PLAN_MonTinChi_TC" &
                                    $" WHERE Ky_dang_ky={mKy_dang_ky}", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Every credit class of the selected period is fetched once, then filtered in memory
            ' for each chosen row.
            Dim dtLopTcQuery = "Select mtc.ID_mon_tc,mtc.Ky_dang_ky,mtc.ID_mon,mtc.So_tin_chi," &
                "ltc.isThuc_hanh, ltc.STT_lop, ltc.ID_cb, ltc.ID_phong, ltc.ID_lop_tc, ltc.ID_lop_lt, ltc.Ten_lop_hp, ltc.ID_dts, ltc.ID_lops, ltc.ID_kh_mon, " & vbNewLine &
                "ltc.Tu_tuan, ltc.Den_tuan, " & vbNewLine &
                "ltc.Tu_ngay, ltc.Den_ngay " & vbNewLine &
                "FROM PLAN_MonTinChi_TC mtc " & vbNewLine &
                "JOIN PLAN_LopTinChi_TC ltc ON ltc.ID_mon_tc = mtc.ID_mon_tc " & vbNewLine &
                "AND mtc.Ky_dang_ky = " & mKy_dang_ky

            Dim dtLopTc As DataTable = Connect.SelectTable(dtLopTcQuery, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            For Each dr As DataRow In DirectCast(f.Tag, DataTable).Rows
                Dim idLop As Integer = dr("ID_lop")

                Dim idMon As Integer = dr("ID_mon")
                Dim idKhMon As Integer = dr("ID_kh_mon")
                Dim idLops As String = dr("ID_lops")
                Dim idCBs As String = dr("ID_cb")

                ' The room id stays 0 unless the chosen table has an ID_phong_hoc column and this
                ' row's value is not empty.
                Dim idPhongHoc As Integer = 0
                If DirectCast(f.Tag, DataTable).Columns.Contains("ID_phong_hoc") Then
                    If dr("ID_phong_hoc").ToString() <> "" Then idPhongHoc = dr("ID_phong_hoc")
                End If

                Dim rowLopTc As DataRow()

                ' Both sides are wrapped in commas so that only whole ids match. For example,
                ' ID_lops "5,12" becomes ",5,12,", which matches "%,12,%" for class 12 but not
                ' "%,2,%" for class 2.
                If idLops <> "" Then
                    ' This matches credit classes of the same subject whose ID_lops list holds the
                    ' class id or the row's ID_lops, or that share its ID_kh_mon.
                    rowLopTc = dtLopTc.Select($"ID_mon = {idMon} AND ((',' + ID_lops + ',') Like '%,{idLop},%' OR (',' + ID_lops + ',') Like '%,{idLops},%' OR ID_kh_mon = '{idKhMon}')")
                Else
                    ' With no ID_lops on the chosen row, a match is made only by class id or by
                    ' ID_kh_mon.
                    rowLopTc = dtLopTc.Select($"ID_mon = {idMon} AND ((',' + ID_lops + ',') Like '%,{idLop},%' OR ID_kh_mon = '{idKhMon}')")
                End If

                ' One ESSLopTinChi is built for each matched credit class. It takes its id and
                ' practice flag from that class, but its teachers and room from the chosen row.
                For i = 0 To rowLopTc.Count - 1
                    Dim lopTc = New ESSLopTinChi()
                    lopTc.ID_lop_tc = rowLopTc(i)("ID_lop_tc")
                    lopTc.isThuc_hanh = rowLopTc(i)("isThuc_hanh")
                    lopTc.ID_cb = idCBs
                    lopTc.ID_phong = idPhongHoc
                    Dim dsGiaiDoan = GetDanhSachGiaiDoan(idKhMon, DirectCast(f.Tag, DataTable), _khTuan)

                    ' Old events are deleted and new ones generated only when at least one stage
                    ' exists. A class with no stages keeps its existing events.
                    If dsGiaiDoan.Count > 0 Then
                        ' Xóa dữ liệu cũ trước
                        bo.XoaSuKien_ESSLopTinChi(lopTc.ID_lop_tc)

                        bo.ThemMoiSuKienTC_ThamSoCapTiet(lopTc, dsGiaiDoan, caiDatSuKien)

                    End If

                    ' A log entry is written for every matched class, including those that had no
                    ' stages.
                    SaveLog(733, LoaiSuKien.Xoa, $"{gobjUser.UserName} gen lại sự kiện cho lớp {dr("Ten_lop").ToString()} môn {dr("Ten_mon").ToString()} ID_lop_tc {lopTc.ID_lop_tc}")
                Next
            Next
            MessageBox.Show($"Tạo tự động hoàn thành.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information,
                              "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' When the naming-rules dialog returns True in its Tag, the rules are reloaded in STT order
    ''' with no caching. A Tag of Nothing converts to False.
    ''' </summary>
    Private Sub btnThietLapQuyTacDatTenLopTinChi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnThietLapQuyTacDatTenLopTinChi.ItemClick
        Try
            Dim f = New lorlaVia_QuyDinhTenLopTinChi()
            f.StartPosition = FormStartPosition.CenterScreen
            f.ShowDialog()
            If CBool(f.Tag) = True Then
                mdtQuyDinhTenLopTC = Connect.SelectTable("SELECT * FROM PLAN_QuyDinhTenLopTinChi_TC ORDER BY STT", True, CacheConnect.CacheExpiryTime.None)
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub barKeHoachGiangDayNamHoc_KhoaHoc_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barKeHoachGiangDayNamHoc_KhoaHoc.ItemClick
        Try
            ' Each week plan of the year becomes one column of the report.
            Dim dtKehoachtuan As DataTable = Connect.SelectTableSP("PLAN_KeHoachTuan_SelectByNamHoc", New SqlClient.SqlParameter("@Nam_hoc", mNam_hoc), False, CacheConnect.CacheExpiryTime.FiveMinutes)

            ' Period totals add theory and practice periods, counting a null as 0. The query is
            ' limited to the form's system only when mID_he is greater than 0.
            Dim sql = " SELECT h.ID_he, h.Ten_he, b.Khoa_hoc,  " &
                " e.Ky_hieu, e.ID_mon, e.Ten_mon, a.So_hoc_trinh, ISNULL(ct.So_tiet_ly_thuyet,0) + ISNULL(ct.So_tiet_thuc_hanh,0) AS Tong_tiet, ct.ID_kh_tuan" &
                " FROM PLAN_KeHoachMon a JOIN " &
                " STU_Lop b ON b.ID_lop = a.ID_lop JOIN " &
                " PLAN_ChuongTrinhDaoTao c ON c.ID_dt = b.ID_dt JOIN " &
                " PLAN_ChuongTrinhDaoTaoChiTiet d ON d.ID_dt = c.ID_dt AND a.ID_mon = d.ID_mon JOIN " &
                " dmMonHoc e ON e.ID_mon = d.ID_mon LEFT JOIN " &
                " PLAN_GiaoVien f ON a.ID_cb = f.ID_cb LEFT JOIN " &
                " dmPhongHoc g ON a.ID_phong_hoc = g.ID_phong JOIN " &
                " dmHe h ON h.ID_he = b.ID_he JOIN " &
                " dmChuyenNganh i ON i.ID_chuyen_nganh = b.ID_chuyen_nganh JOIN " &
                " PLAN_KehoachMonChiTiet ct ON ct.ID_kh_mon= a.ID_kh_mon " &
                " WHERE a.Nam_hoc = '" & mNam_hoc.Replace("'", "''") & "'" &
                 $"{ IIf(mID_he > 0, " AND h.ID_he = " & mID_he, "")}" &
                " ORDER BY a.Hoc_ky"

            Dim dt = Connect.SelectTable(sql, False, CacheConnect.CacheExpiryTime.FiveMinutes)

            ' Keeps one row per distinct combination of system, cohort and subject.
            Dim dtTable As DataTable = dt.DefaultView.ToTable(True, "ID_he", "Ten_he", "Khoa_hoc", "ID_mon", "Ten_mon")

            dtTable.Columns.Add("Tong_tiet")

            For k = 0 To dtKehoachtuan.Rows.Count - 1
                Dim id_kh_tuan As Integer = dtKehoachtuan.Rows(k)("ID_kh_tuan").ToString()
                dtTable.Columns.Add("T_" & id_kh_tuan)


            Next
            ' Each week column receives Tong_tiet from the first matching row, and the row total
            ' adds these up. For example, 4 periods in week plan 3 and 6 in week plan 5 give
            ' T_3=4, T_5=6 and Tong_tiet=10. Further matches for the same week are ignored.
            For j = 0 To dtTable.Rows.Count - 1
                Dim tong_tiet = 0
                For k = 0 To dtKehoachtuan.Rows.Count - 1
                    Dim id_kh_tuan As Integer = dtKehoachtuan.Rows(k)("ID_kh_tuan").ToString()
                    Dim rows = dt.Select("ID_he=" & dtTable.Rows(j)("ID_he") & " AND Khoa_hoc = " & dtTable.Rows(j)("Khoa_hoc") & " AND ID_mon = " & dtTable.Rows(j)("ID_mon") & " AND ID_kh_tuan='" & id_kh_tuan & "'")

                    If rows.Length > 0 Then
                        dtTable.Rows(j)("T_" & id_kh_tuan) = rows(0)("Tong_tiet")
                        tong_tiet += rows(0)("Tong_tiet")
                    End If
                    dtTable.Rows(j)("Tong_tiet") = tong_tiet

                Next
            Next

            ' The title keeps its placeholder wording when the query returns no rows. Otherwise it
            ' takes the first row's system name.
            Dim title = "KẾ HOẠCH GIẢNG DẠY CÁC NĂM HỌC ....."
            If dt.Rows.Count > 0 Then
                title = "KẾ HOẠCH GIẢNG DẠY CÁC KHÓA " & dt.Rows(0)("Ten_he").ToString().ToUpper() & " - NĂM HỌC " & mNam_hoc
            End If
            Dim rpt = New rptBRILERIX_KeHoachGiangDayNamHoc_TheoKhoa(dtTable, dtKehoachtuan, title)
            PrintXtraReport(rpt)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information,
                              "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub tsHienThiKeHoachLop_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tsHienThiKeHoachLop.CheckedChanged
        Try
            ' Events raised while btnTaiLaiDuLieu_ItemClick is running are ignored, because it
            ' holds mloader at False.
            If Not mloader Then Exit Sub
            ' The stored parameter is updated only when the cached parameter table has exactly one
            ' matching row. The new value is 1 for checked and 0 for unchecked.
            Dim listThamSo = Me.mdtThamSoHeThong.Select(String.Format("ID_tham_so = '{0}'", "isChoPhepHienThiKeHoachLop"))
            If listThamSo.Length = 1 Then
                Connect.Execute(String.Format("UPDATE dmThamSoHeThong SET Gia_tri = {0} WHERE ID_tham_so = '{1}' AND ID_ph = {2}",
                         IIf(tsHienThiKeHoachLop.Checked, 1, 0),
                         "isChoPhepHienThiKeHoachLop", CByte(13)))
            End If
            ' The plan is reloaded only if one is open, so the grid reflects the new setting.
            If mHoc_ky > 0 And mNam_hoc <> "" Then btnTaiLaiDuLieu_ItemClick(Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information,
                              "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Splits on commas, drops empty entries and trims each part. For example, " 12, 7,,3" gives
    ''' "12,7,3", while an empty input gives an empty string.
    ''' </summary>
    Private Function GhepDanhSachID(value As Object) As String
        Dim ids As New List(Of String)
        For Each s As String In value.ToString().Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
            ids.Add(Integer.Parse(s.Trim()).ToString())
        Next
        Return String.Join(",", ids)
    End Function
    ''' <summary>
    ''' Rows are removed from the end backwards so that the remaining indexes stay valid. The same
    ''' table is changed and returned, and Nothing is passed through unchanged.
    ''' </summary>
    Private Function XoaDongKeHoachLop(dt As DataTable) As DataTable
        If Not IsNothing(dt) Then
            For index = dt.Rows.Count - 1 To 0 Step -1
                If dt.Rows(index)("ID_kh_mon") = -1 Then
                    dt.Rows.RemoveAt(index)
                End If
            Next

        End If
        Return dt
    End Function
#End Region

End Class
