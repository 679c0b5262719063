' Builds a statistics form on registration demand per subject for a chosen registration period and
' a set of checked classes. Choosing a system in luID_he loads its classes into the multi-select
' luID_lop. Both luID_lop handlers keep the comma-separated class IDs in mID_lops, which the form
' shares between its handlers. cmdThongKe combines the period's term and year with mID_lops into
' one query and binds the result to grcDanhSach. A system must be chosen and classes checked
' before the statistics run; otherwise a message is shown instead.
Imports System.Text
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports ESSUtility
Imports ESSConnect
Imports DevExpress.XtraGrid.Views.Grid
Public Class lorlaVia_ThongKeDuBaoDangKy
    ''' <summary>
    ''' Check-mark selection attached to luID_lop; it is also kept in the editor's Tag so the
    ''' display-text handler can reach it from the sender alone.
    ''' </summary>
    Private gridCheckLop As GridCheckMarksSelection
    ''' <summary>
    ''' Comma-separated ID_lop values of the checked classes, rebuilt by both luID_lop handlers;
    ''' while it is empty the statistics button only shows a message.
    ''' </summary>
    Dim mID_lops As String = ""

    ''' <summary>
    ''' Fills the combos once when the form loads.
    ''' </summary>
    Private Sub lorlaVia_ThongKeDuBaoTinhChatHoc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadComboBox()
    End Sub

    Private Sub LoadComboBox()
        Dim sSQL As String = ""
        ' Ky_phu and Hoc_tu_nguyen flags of 1 become 'X' for display. Hien_thi joins period
        ' number, term/year and the date range, each date formatted with style 103 (dd/mm/yyyy).
        sSQL += " SELECT CASE a.Ky_phu WHEN 1 THEN N'X' ELSE N'' END AS Ky_phu_hien_thi,CASE a.Hoc_tu_nguyen WHEN 1 THEN N'X' ELSE N'' END AS Hoc_tu_nguyen_hien_thi, a.*, "
        sSQL += " CONCAT(N'Đợt:', a.Dot, N' Kỳ:', a.Hoc_ky, '/', a.Nam_hoc, N' Ngày:', CONVERT(NVARCHAR(10), a.Tu_ngay, 103), ' - ', CONVERT(NVARCHAR(10), a.Den_ngay, 103)) AS Hien_thi "
        sSQL += " FROM PLAN_HocKyDangKy_TC a"
        ' Only periods whose year has a row in PLAN_KeHoachNam appear, and several rows for one
        ' year would repeat a period.
        sSQL += " JOIN  PLAN_KeHoachNam b ON b.Nam_hoc = a.Nam_hoc "
        sSQL += " ORDER BY a.Dot"
        Dim dtCombo As DataTable = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.Medium)
        ' cmdThongKe later reads Hoc_ky and Nam_hoc from the selected row of this source.
        luDot.Properties.DataSource = dtCombo

        'Load combo hệ
        Dim dtDSHe As DataTable = Connect.SelectTable("SELECT ID_he, Ten_bac_hoc, Ten_he, Quy_che FROM dmhe ORDER BY Ten_bac_hoc", False, CacheConnect.CacheExpiryTime.Medium)
        ' A change of system here triggers the class list load in luID_he_EditValueChanged.
        luID_he.Properties.DataSource = dtDSHe

        'Load combo lop 
        luID_lop.Properties.ValueMember = "Ten_lop"
        luID_lop.Properties.DisplayMember = "ID_lop"
        AddHandler luID_lop.CustomDisplayText, AddressOf luID_lop_CustomColumnDisplayText

        luID_lop.Properties.PopulateViewColumns()
        ' The selection's SelectionChanged event is wired to rebuild the text and ID list, and Tag
        ' stores it for luID_lop_CustomColumnDisplayText.
        gridCheckLop = New GridCheckMarksSelection(luID_lop.Properties)
        AddHandler gridCheckLop.SelectionChanged, AddressOf luID_lop_SelectionChanged
        luID_lop.Properties.Tag = gridCheckLop
    End Sub

    Private Sub luID_he_EditValueChanged(sender As Object, e As EventArgs) Handles luID_he.EditValueChanged
        Try
            ' With nothing numeric selected the class list is left as it was.
            If IsNumeric(luID_he.EditValue) = False Then Exit Sub
            ' Lists classes of the chosen system that have not graduated (Ra_truong = 0), with
            ' Si_so counting the class's students whose Trang_thai is 0.
            Dim dtDSLop As DataTable = Connect.SelectTable(" SELECT a.ID_lop,a.ID_he, a.ID_khoa, a.ID_chuyen_nganh, b.Ten_he, c.Chuyen_nganh, a.Ten_lop, a.Khoa_hoc, a.Nien_khoa, d.Ten_khoa, " & _
                                              " (SELECT COUNT(*) FROM STU_DanhSach WHERE ID_lop = a.ID_lop AND Trang_thai = 0) AS Si_so, a.Ho_ten_gv FROM STU_Lop a JOIN  " & _
                                              " dmHe b ON b.ID_he = a.ID_he JOIN " & _
                                              " dmChuyenNganh c ON c.ID_chuyen_nganh = a.ID_chuyen_nganh JOIN " & _
                                              " dmKhoa d ON d.ID_khoa = a.ID_khoa  WHERE a.Ra_truong = 0 AND b.ID_he = " & luID_he.EditValue & _
                                              " ORDER BY a.ID_he, a.ID_khoa, a.Khoa_hoc", False, CacheConnect.CacheExpiryTime.Medium)
            ' mID_lops is not reset here, so it keeps the earlier IDs until one of the luID_lop
            ' handlers rebuilds it.
            luID_lop.Properties.DataSource = dtDSLop

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Produces the editor text from the checked rows. Names are joined with ", " and IDs with ",",
    ''' so rows with Ten_lop A, B and ID_lop 5, 7 give "A, B" and "5,7". The separator test uses the
    ''' text builder for both lists.
    ''' </summary>
    Private Sub luID_lop_CustomColumnDisplayText(sender As Object, e As CustomDisplayTextEventArgs)
        Try
            Dim sbText As StringBuilder = New StringBuilder()
            Dim sbValues As StringBuilder = New StringBuilder()
            ' The sender may be the editor or its repository item; both paths reach the Properties
            ' Tag. Without a selection object there, the default text is kept.
            Dim selection As GridCheckMarksSelection = TryCast(If(TypeOf sender Is GridLookUpEdit, TryCast(CType(sender, GridLookUpEdit).Properties, RepositoryItem), CType(sender, RepositoryItemGridLookUpEdit)).Tag, GridCheckMarksSelection)
            If selection Is Nothing Then Return

            For Each row As DataRowView In selection.Selection
                If sbText.ToString().Length > 0 Then
                    sbText.Append(", ")
                    sbValues.Append(",")
                End If

                Dim view As DataRow = row.Row

                sbText.Append(view("Ten_lop"))
                sbValues.Append(view("ID_lop"))
            Next

            e.DisplayText = sbText.ToString()

            ' Painting the text also refreshes mID_lops, so the ID list follows whatever the
            ' editor last displayed.
            mID_lops = sbValues.ToString()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs when check marks change and writes the joined names straight into the focused
    ''' GridLookUpEdit; if focus is elsewhere, nothing is rebuilt.
    ''' </summary>
    Private Sub luID_lop_SelectionChanged(sender As Object, e As EventArgs)
        Try
            If TypeOf Me.ActiveControl Is GridLookUpEdit Then
                Dim sbText As StringBuilder = New StringBuilder()
                Dim sbValues As StringBuilder = New StringBuilder()

                For Each row As DataRowView In TryCast(sender, GridCheckMarksSelection).Selection
                    If sbText.ToString().Length > 0 Then
                        sbText.Append(", ")
                        sbValues.Append(",")
                    End If

                    Dim view As DataRow = row.Row

                    sbText.Append(view("Ten_lop"))
                    sbValues.Append(view("ID_lop"))
                Next

                ' The same "A, B" / "5,7" format as the display-text handler, so both keep
                ' mID_lops consistent.
                CType(Me.ActiveControl, GridLookUpEdit).Text = sbText.ToString()
                mID_lops = sbValues.ToString()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdThongKe_Click(sender As Object, e As EventArgs) Handles cmdThongKe.Click
        Try
            ' Needs a period with a positive value and at least one checked class; otherwise the
            ' message in the Else branch is shown.
            If luDot.EditValue > 0 And mID_lops <> "" Then
                Dim sSQL As String
                ' Hoc_ky is inserted unquoted as an INT. Nam_hoc and the class IDs go into quoted
                ' literals with each single quote doubled, so a value a'b becomes 'a''b'.
                sSQL = "DECLARE @Hoc_ky INT = " & luDot.GetColumnValue("Hoc_ky") & vbCrLf
                sSQL += "DECLARE @Nam_hoc NVARCHAR(100) = '" & Replace(luDot.GetColumnValue("Nam_hoc") & "", "'", "''") & "'" & vbCrLf
                ' The query splits this list on ',' to filter students by class, matching the
                ' format built by the selection handlers.
                sSQL += "Declare @ID_lops NVARCHAR(MAX) = '" & Replace(mID_lops, "'", "''") & "'" & vbCrLf
                ' Each subject's three counts come from subqueries keyed on a term index.
                ' Get_KyThuByHocKyNamHoc returns that index for the chosen term and each class's
                ' Nien_khoa. On schedule counts subjects planned for exactly that term that the
                ' student has no mark for yet. Retake counts subjects from earlier terms whose
                ' best letter grade is F or F+. Ahead looks at subjects from later terms.
                ' ISNULL turns a subject missing from a subquery into 0. The final WHERE drops
                ' subjects whose three counts are all 0, and DISTINCT collapses a subject listed
                ' in several programme rows.
                sSQL += "SELECT DISTINCT b.Ky_hieu, b.Ten_mon, ISNULL(tblDungTienDo.Dung_tien_do,0) Dung_tien_do , ISNULL(tblHocLai.Hoc_lai,0) Hoc_lai, ISNULL(tblHocVuot.Hoc_vuot,0) Hoc_vuot FROM PLAN_ChuongTrinhDaoTaoChiTiet a
                                JOIN dmMonHoc b ON a.ID_mon = b.ID_mon
                                LEFT JOIN (
		                                SELECT COUNT(*) Dung_tien_do, ID_mon FROM STU_DanhSach t1
		                                JOIN STU_Lop t2 ON t1.ID_lop = t2.ID_lop
		                                JOIN PLAN_ChuongTrinhDaoTaoChiTiet t3 ON t3.ID_dt = t2.ID_dt AND Ky_thu = dbo.Get_KyThuByHocKyNamHoc(@Hoc_ky,@Nam_hoc,t2.Nien_khoa)
		                                WHERE NOT EXISTS (SELECT * FROM MARK_Diem_TC a JOIN MARK_DiemThi_TC b ON a.ID_diem = b.ID_diem WHERE a.ID_sv =  t1.ID_sv AND a.ID_mon =  t3.ID_mon)
		                                AND t1.ID_lop IN (SELECT ID_ FROM dbo.SplitStringTable(@ID_lops,','))
		                                GROUP BY ID_mon
		                                ) tblDungTienDo ON tblDungTienDo.ID_mon = a.ID_mon
                                LEFT JOIN (
		                                SELECT COUNT(*) Hoc_lai, ID_mon FROM STU_DanhSach t1
		                                JOIN STU_Lop t2 ON t1.ID_lop = t2.ID_lop
		                                JOIN PLAN_ChuongTrinhDaoTaoChiTiet t3 ON t3.ID_dt = t2.ID_dt AND Ky_thu < dbo.Get_KyThuByHocKyNamHoc(@Hoc_ky,@Nam_hoc,t2.Nien_khoa)
		                                WHERE EXISTS (SELECT a.ID_sv FROM MARK_Diem_TC a JOIN MARK_DiemThi_TC b ON a.ID_diem = b.ID_diem WHERE a.ID_sv = t1.ID_sv AND a.ID_mon =  t3.ID_mon
		                                GROUP BY a.ID_sv, a.ID_mon HAVING  MIN(Diem_chu) IN ('F','F+'))
		                                AND t1.ID_lop IN (SELECT ID_ FROM dbo.SplitStringTable(@ID_lops,','))
		                                GROUP BY ID_mon
		                                ) tblHocLai ON tblHocLai.ID_mon = a.ID_mon
                                LEFT JOIN (
		                                SELECT COUNT(*) Hoc_vuot, ID_mon FROM STU_DanhSach t1
		                                JOIN STU_Lop t2 ON t1.ID_lop = t2.ID_lop
		                                JOIN PLAN_ChuongTrinhDaoTaoChiTiet t3 ON t3.ID_dt = t2.ID_dt AND Ky_thu > dbo.Get_KyThuByHocKyNamHoc(@Hoc_ky,@Nam_hoc,t2.Nien_khoa)
		                                WHERE (SELECT MAX(c.So_hoc_trinh) FROM MARK_Diem_TC a 
		                                JOIN MARK_DiemThi_TC b ON a.ID_diem = b.ID_diem 
		                                JOIN PLAN_ChuongTrinhDaoTaoChiTiet c ON c.ID_dt = a.ID_dt AND c.ID_mon = a.ID_mon
		                                WHERE a.ID_sv = t1.ID_sv AND a.ID_mon =  t3.ID_mon
		                                GROUP BY a.ID_sv, a.ID_mon HAVING  MIN(Diem_chu) NOT IN ('F','F+')) >= (SELECT SUM(So_hoc_trinh) FROM PLAN_ChuongTrinhDaoTao WHERE Ky_thu <  dbo.Get_KyThuByHocKyNamHoc(@Hoc_ky,@Nam_hoc,t2.Nien_khoa) and ID_dt = T2.ID_dt)
		                                AND t1.ID_lop IN (SELECT ID_ FROM dbo.SplitStringTable(@ID_lops,','))
		                                GROUP BY ID_mon
		                                ) tblHocVuot ON tblHocVuot.ID_mon = a.ID_mon 
                                    WHERE (tblDungTienDo.Dung_tien_do > 0 OR tblHocLai.Hoc_lai > 0 OR tblHocVuot.Hoc_vuot > 0)"
                ' One row per subject with its three counts, bound directly to the grid; a new run
                ' replaces the previous result.
                Dim dt As DataTable = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.Medium)
                grcDanhSach.DataSource = dt
            Else
                ' Shown when the period or the class selection is missing.
                Thongbao("Vui lòng chọn học kỳ năm học, lớp", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
        Catch ex As Exception
            ' Any failure while building or running the query is reported in a message box, and
            ' the grid keeps its previous data.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
