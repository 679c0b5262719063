' Builds the selection dialog that lists course-section classes of one term and school year which
' are not yet in any exam period, so they can be picked for the period passed to the constructor.
' The Load handler fills four pairs of lookups (period, campus, faculty, department), clears the
' faculty and department choices, raises the mLoad flag, then loads both grids. LoadChon turns the
' current filter lookups into a SQL query and binds the result to the selection grid. mLoad sets
' the order: LoadChon does nothing until Load has filled and reset the lookups.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports ESS.DBManager
Imports ESSConnect


Partial Public Class lorlaVia_ChonMon
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stays False until Load has filled the lookups, so LoadChon returns without querying while
    ''' the form is still being set up.
    ''' </summary>
    Dim mLoad As Boolean = False

    ''' <summary>
    ''' Keeps the exam period, semester and school year that LoadChon puts into its query and into
    ''' the grid caption.
    ''' </summary>
    Public Sub New( _
                   ByVal ID_dot_thi As Integer, _
                   ByVal Hoc_ky As Integer, _
                   ByVal Nam_hoc As String)
        InitializeComponent()

        mID_dot_thi = ID_dot_thi
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
    End Sub

    Private Sub lorlaVia_ChonMon_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim tbDot As DataTable = ESS.DBManager.mdlCommon.GetDot(mHoc_ky, mNam_hoc)
            ' ToTable makes a separate copy for each lookup in a pair, so the two lookups never
            ' share one DataTable.
            luDot.Properties.DataSource = tbDot.DefaultView.ToTable
            luDot_chon.Properties.DataSource = tbDot.DefaultView.ToTable

            Dim tbCoSo As DataTable = ESS.DBManager.mdlCommon.GetCoSo()
            luID_co_so.Properties.DataSource = tbCoSo.DefaultView.ToTable
            luID_co_so_chon.Properties.DataSource = tbCoSo.DefaultView.ToTable

            Dim tbKhoa As DataTable = ESS.DBManager.mdlCommon.GetKhoa()
            luID_khoa.Properties.DataSource = tbKhoa.DefaultView.ToTable
            luID_khoa_chon.Properties.DataSource = tbKhoa.DefaultView.ToTable

            Dim tbBoMon As DataTable = ESS.DBManager.mdlCommon.GetBoMon()
            luID_bm.Properties.DataSource = tbBoMon.DefaultView.ToTable
            luID_bm_chon.Properties.DataSource = tbBoMon.DefaultView.ToTable

            ' Clearing these means the first LoadChon call runs with no faculty or department
            ' filter.
            luID_khoa.EditValue = Nothing
            luID_bm.EditValue = Nothing
            luID_khoa_chon.EditValue = Nothing
            luID_bm_chon.EditValue = Nothing
            ' Must be set before LoadChon, which would otherwise return at once.
            mLoad = True

            LoadChon()
            LoadDaChon()

        Catch ex As Exception
            ' Errors are shown in a message box and not rethrown, so the form still opens even if
            ' some lists are empty.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub LoadChon()
        Try
            If mLoad = False Then Return

            Dim sSQL As String = ""
            ' Chon starts as an unchecked bit column for ticking rows, and ID_dot_thi_mon is 0
            ' because these rows are not saved yet. Si_so counts only approved, non-cancelled
            ' registrations, and Ho_ten takes one lecturer from the class's events. The NOT EXISTS
            ' clause drops any class already in TCT_DotThi_Mon under any exam period, not just
            ' this one.
            sSQL += " SELECT CONVERT(bit,0) as Chon, 0 as ID_dot_thi_mon, " + mID_dot_thi.ToString + " AS ID_dot_thi, (SELECT COUNT(dsl.ID_sv) FROM STU_DanhSachLopTinChi dsl JOIN STU_DanhSach ds ON dsl.ID_sv = ds.ID_sv WHERE Duyet = 1 AND Huy_dang_ky = 0 AND ID_lop_tc = a.ID_lop_tc) AS Si_so," _
            + " a.Ten_lop_hp, a.ID_lop_tc, b.ID_mon_tc, b.ID_mon, d.Ky_hieu, d.Ten_mon, c.Dot, '' as Ngay_ket_thuc, " + vbCrLf _
            + " e.Bo_mon, f.Ten_khoa, g.ID_co_so, g.Ten_co_so, h.Ten_hinh_thuc, d.Ten_mon As _Ten_mon, a.isThuc_hanh,'' AS Pham_vi," _
            + " --dbo.getTenLopHanhChinhByLopTinChi(a.ID_lop_tc) as Pham_vi, " + vbCrLf _
            + " (SELECT TOP 1 gv.Ho_ten FROM PLAN_SukiensTinChi_TC sk JOIN " + vbCrLf _
            + " PLAN_GiaoVien gv On gv.ID_cb = sk.ID_cb " + vbCrLf _
            + " WHERE sk.ID_lop_tc = a.ID_lop_tc) AS Ho_ten" + vbCrLf _
            + " FROM PLAN_LopTinChi_TC a JOIN  " + vbCrLf _
            + " PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc JOIN  " + vbCrLf _
            + " PLAN_HocKyDangKy_TC c ON c.Ky_dang_ky = b.Ky_dang_ky JOIN  " + vbCrLf _
            + " dmMonHoc d ON d.ID_mon = b.ID_mon LEFT JOIN  " + vbCrLf _
            + " dmBoMon e ON e.ID_bm = d.ID_bm LEFT JOIN  " + vbCrLf _
            + " dmKhoa f ON f.ID_khoa = e.ID_khoa LEFT JOIN  " + vbCrLf _
            + " dmCoSoDaoTao g ON b.ID_co_so_dao_tao = g.ID_co_so LEFT JOIN  " + vbCrLf _
            + " dmHinhThucThi h ON d.ID_hinh_thuc_thi = h.ID_hinh_thuc " + vbCrLf _
            + " WHERE a.Huy_lop = 0 AND c.Hoc_ky = " + mHoc_ky.ToString + " AND c.Nam_hoc = '" + Replace(mNam_hoc, "'", "''") + "' " + vbCrLf _
            + " AND NOT EXISTS (SELECT ID_lop_tc FROM TCT_DotThi_Mon WHERE ID_lop_tc = a.ID_lop_tc) "

            ' A filter is added only when the lookup holds a number above 0; a null or 0 value
            ' leaves that dimension unfiltered.
            If IsNumeric(luDot_chon.EditValue) Then
                If luDot_chon.EditValue > 0 Then
                    sSQL += " AND c.Ky_dang_ky = " & luDot_chon.EditValue
                End If
            End If

            If IsNumeric(luID_co_so_chon.EditValue) Then
                If luID_co_so_chon.EditValue > 0 Then
                    sSQL += " AND g.ID_co_so = " & luID_co_so_chon.EditValue
                End If
            End If

            If IsNumeric(luID_khoa_chon.EditValue) Then
                If luID_khoa_chon.EditValue > 0 Then
                    sSQL += " AND e.ID_khoa = " & luID_khoa_chon.EditValue
                End If
            End If

            If IsNumeric(luID_bm_chon.EditValue) Then
                If luID_bm_chon.EditValue > 0 Then
                    sSQL += " AND e.ID_bm = " & luID_bm_chon.EditValue
                End If
            End If

            sSQL += " ORDER BY b.ID_mon"

            Dim tbList As DataTable = Connect.SelectTable(sSQL, False, 300)
            grcDanhSachChon.DataSource = tbList
            grvDanhSachChon.ViewCaption = "DANH SÁCH CÁC LỚP HỌC PHẦN TRONG KÌ " + mHoc_ky.ToString + " NĂM HỌC " + mNam_hoc

            ' Each refresh fills a missing or zero exam form on existing TCT_DotThi_Mon rows from
            ' the subject's default exam form.
            Connect.Execute(" UPDATE a SET a.ID_hinh_thuc = b.ID_hinh_thuc_thi " + _
                            " FROM TCT_DotThi_Mon a JOIN " + _
                            " dmMonHoc b ON b.ID_mon = a.ID_mon " + _
                            " WHERE ISNULL(a.ID_hinh_thuc,0) = 0")

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
