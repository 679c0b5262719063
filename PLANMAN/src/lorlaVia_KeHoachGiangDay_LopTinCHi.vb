' Lists the credit classes of a registration term in the grid fg and lets the user filter them,
' add or delete classes, assign teachers and set periods per week with start and end dates.
' cmdMo_Click stores the chosen term and fills the cohort and specialization combos.
' Reload_TheoKhoa_CN then builds a Scheduling_TC_Bussines for that term and passes its class list
' to show_lop_All, which picks rows, binds a DataView to fg and draws the headers. Handlers that
' change data write SQL through DanhMuc_Bussines, then reload and call
' cmbID_khoa_SelectedIndexChanged to reapply the faculty filter.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
Imports ESS.Bussines
Imports ESS
Imports ESS.Objects
Imports ESS.Data
Imports System.Data.DataTableExtensions

Imports ESS.Utils

Public Class lorlaVia_KeHoachGiangDay_LopTinCHi
    ''' <summary>
    ''' Zero until cmdMo_Click stores the opened term. Handlers compare it with 0 to decide whether
    ''' a term is open, and it is concatenated into every term-scoped query.
    ''' </summary>
    Dim mKy_dang_ky As Integer = 0
    ''' <summary>
    ''' Set together with mNam_hoc in cmdMo_Click and read for the title line of the teaching notice
    ''' in cmdPrint_GiayBao_Click.
    ''' </summary>
    Dim mHoc_ky As Integer = 0
    Dim mNam_hoc As String = ""
    Dim rowHeight As Int32 = 20
    Dim colWidth As Int32 = 23
    Dim src As New EnumNConst.my_Cell
    ''' <summary>
    ''' Stays Nothing until Reload_TheoKhoa_CN or cmdLuu_Click creates it, so handlers that use it
    ''' check for Nothing first. Each reload replaces the instance with a new one.
    ''' </summary>
    Dim plan As ESS.Bussines.Scheduling_TC_Bussines
    ''' <summary>
    ''' Set True at the end of the Load handler. Filling cmbID_khoa during Load therefore does not
    ''' run the faculty filter before the grid has data. If Load fails before that line, it stays
    ''' False and the faculty filter never runs.
    ''' </summary>
    Dim Loader As Boolean = False

    ''' <summary>
    ''' Term start and end dates, read from PLAN_HocKyDangKy_TC in cmdLap_KeHoachTuDong_Click.
    ''' Lay_DenNgay and Lay_TuNgay walk the weeks between them and see default Date values until
    ''' that handler has run.
    ''' </summary>
    Private mTu_ngay As Date
    Private mDen_ngay As Date
    ''' <summary>
    ''' Shared query buffer, reassigned before each use. cmdLap_KeHoachTuDong_Click declares its own
    ''' local SQL, which hides this field inside that handler.
    ''' </summary>
    Dim SQL As String = ""


#Region "Form Events"
    ''' <summary>
    ''' Only the Delete key is acted on, and the whole form is passed to HandleCombo_Delkey.
    ''' </summary>
    Private Sub lorlaVia_ThoiKhoaBieuMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub

    ''' <summary>
    ''' The grid is prepared first, and Delete and Export stay disabled until a term is opened. The
    ''' faculty combo is filled before Loader is set. If any step throws, the Catch shows the
    ''' message and the later steps are not run.
    ''' </summary>
    Private Sub frmTKB_Auto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Flexgrid_setup(fg)
            fonction.Format_fix_region(fg)
            SetControlForm(False)
            EnumNConst.Doc_tham_so_he_thong()
            LoadComboBox()
            Dim truycapdata As New ESS.Bussines.MonTinChi_Bussines

            Loader = True
            SetQuyenTruyCap(cmdGanGiangVien, Nothing, Nothing, cmdXoa)
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Paints a vertical gradient (angle 90) from gBgColor1 to gBgColor2 over the form's full width
    ''' and height. The brush is created and disposed on every paint.
    ''' </summary>
    Private Sub frmTKB_Auto_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim gb As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(gb, 0, 0, Me.Width, Me.Height)
        gb.Dispose()
    End Sub

    ''' <summary>
    ''' Asks about saving only when plan exists and its TKB_change flag is set. Answering No returns
    ''' without saving. This handler never sets e.Cancel, so the question does not stop the close.
    ''' </summary>
    Private Sub frmTKB_Auto_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Not plan Is Nothing Then
            If plan.TKB_change = True Then
                If Thongbao("Bạn có lưu lại thời khoá biểu của tuần này không?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    If plan Is Nothing Then Exit Sub
                    plan.SaveDB()
                    Thongbao("Ghi thành công !!!", MsgBoxStyle.Information, "Thông báo")
                Else
                    Exit Sub
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the teacher timetable viewer modally on the current plan, which is still Nothing if no
    ''' term has been loaded.
    ''' </summary>
    Private Sub cmdLichGiaoVien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New lorlaVia_XemThoiKhoaBieuGiaoVien(plan)
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the credit-class timetable viewer modally with the current plan and no DataView.
    ''' </summary>
    Private Sub cmdLichLop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New lorlaVia_XemThoiKhoaBieuLopTinChi(plan, Nothing, "")
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Copies the bound view into a flat table for the TKB_TRUONG_LOP report, one report row per
    ''' grid row, repeating the term, title and notice columns on each row. plan must exist because
    ''' its Hoc_ky and Nam_hoc are read; if it is Nothing, the Catch shows the resulting error.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If fg.DataSource Is Nothing = False Then
                Dim dv As DataView = fg.DataSource
                If dv.Count > 0 Then
                    Dim dt As New DataTable
                    dt.Columns.Add("Hoc_ky")
                    dt.Columns.Add("Nam_hoc")
                    dt.Columns.Add("TuDen_Ngay")
                    dt.Columns.Add("Ten_mon")
                    dt.Columns.Add("Ten_lop_tc")
                    dt.Columns.Add("So_hoc_trinh")
                    dt.Columns.Add("Giao_vien")
                    dt.Columns.Add("Phong_hoc")
                    dt.Columns.Add("Thoi_gian")
                    dt.Columns.Add("Tieu_de_ten_bo")
                    dt.Columns.Add("Tieu_de_Ten_truong")
                    dt.Columns.Add("Ten_he")
                    dt.Columns.Add("Thong_bao")
                    Dim nr As DataRow

                    Dim Ten_he As String = ""
                    Dim noi_dung As String = ""
                    Dim kehoachkhac_ess As New KeHoachKhac_BLL()

                    ' Fetched once for the term and the selected faculty, then copied into every
                    ' row so the report can read it from any row.
                    noi_dung = kehoachkhac_ess.ThongBaoKeHoachKhac(plan.Hoc_ky, plan.Nam_hoc, cmbID_khoa.SelectedValue)
                    For i As Int32 = 0 To dv.Count - 1
                        nr = dt.NewRow
                        nr("Hoc_ky") = plan.Hoc_ky
                        nr("Nam_hoc") = plan.Nam_hoc
                        ' The two dates are joined as text, so their format follows the current
                        ' culture. A null Tu_Ngay or Den_Ngay makes CDate throw, which stops the
                        ' whole print.
                        nr("TuDen_Ngay") = CDate(dv(i)("Tu_Ngay")).Date & " - " & CDate(dv(i)("Den_Ngay")).Date
                        nr("Ten_mon") = dv(i)("Ten_mon")
                        nr("Ten_lop_tc") = dv(i)("Ten_lop_tc")
                        nr("So_hoc_trinh") = dv(i)("So_hoc_trinh")
                        nr("Giao_vien") = dv(i)("Giao_vien")
                        nr("Phong_hoc") = dv(i)("Phong_hoc")
                        nr("Thoi_gian") = dv(i)("Thoi_gian")
                        ' The title record is loaded again for each row, and only its first entry,
                        ' BaoCaoTieuDe(0), is used for the ministry and school headings.
                        Dim bc As New BaoCaoTieuDe_Bussines(gobjUser.ID_dv, gobjUser.UserID)
                        nr("Tieu_de_ten_bo") = bc.BaoCaoTieuDe(0).Tieu_de_ten_bo
                        nr("Tieu_de_Ten_truong") = bc.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                        nr("Ten_he") = Ten_he.Trim()
                        nr("Thong_bao") = noi_dung

                        dt.Rows.Add(nr)
                    Next

                    ' The report opens modally only when at least one row was copied. An unbound
                    ' grid or an empty view gets a message instead.
                    Dim frm As New frmReportView()
                    frm.ShowDialog("TKB_TRUONG_LOP", dt)

                Else
                    Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo")
                End If
            Else
                Thongbao("Bạn chọn lớp, giáo viên, phòng học để in  !", MsgBoxStyle.Information, "Thông báo")
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub fg_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Sets every data row height and every non-fixed column width to 50, then the first column to
    ''' 70. Any exception is swallowed, leaving whatever sizes were already applied.
    ''' </summary>
    Private Sub Set_WidHei(ByVal fg As C1FlexGrid)
        Try
            Dim collidth As Int32 = 50
            Dim rowhei As Int32 = 50
            Dim i As Int32
            For i = fg.Rows.Fixed To fg.Rows.Count - 1
                fg.Rows(i).Height = rowhei
            Next
            For i = fg.Cols.Fixed To fg.Cols.Count - 1
                fg.Cols(i).Width = collidth
            Next
            fg.Cols(0).Width = 70
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Turns on merging for header rows 0 and 1 and for the first two columns, and centres rows 0
    ''' to 2 and column 0. The grid needs at least three rows and two columns, or the indexers
    ''' throw.
    ''' </summary>
    Private Sub Allow_merge(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        fg.Rows(0).AllowMerging = True
        fg.Rows(1).AllowMerging = True

        fg.Cols(0).AllowMerging = True
        fg.Cols(1).AllowMerging = True

        fg.Rows(0).TextAlign = TextAlignEnum.CenterCenter
        fg.Rows(1).TextAlign = TextAlignEnum.CenterCenter
        fg.Rows(2).TextAlign = TextAlignEnum.CenterCenter

        fg.Cols(0).TextAlign = TextAlignEnum.CenterCenter
    End Sub
#End Region

#Region "Function"

    ''' <summary>
    ''' Enables or disables Delete and Export together. Load passes False, and cmdMo_Click passes
    ''' True once a term is confirmed.
    ''' </summary>
    Private Sub SetControlForm(ByVal flag As Boolean)
        cmdXoa.Enabled = flag
        cmdXuat.Enabled = flag

    End Sub

    ''' <summary>
    ''' Applies the grid's Fixed_Style to every cell in the fixed rows, then to every cell in the
    ''' fixed columns across all rows. Corner cells get the same style twice.
    ''' </summary>
    Private Sub Format_fix_region(ByVal fg As C1FlexGrid)
        For i As Int32 = 0 To fg.Rows.Fixed - 1
            For j As Int32 = 0 To fg.Cols.Count - 1
                fg.SetCellStyle(i, j, fg.Styles("Fixed_Style"))
            Next
        Next

        For i As Int32 = 0 To fg.Rows.Count - 1
            For j As Int32 = 0 To fg.Cols.Fixed - 1
                fg.SetCellStyle(i, j, fg.Styles("Fixed_Style"))
            Next
        Next
    End Sub

    ''' <summary>
    ''' Loads all faculties, sorted by name, into cmbID_khoa. This is the only combo filled at load;
    ''' the cohort and specialization combos wait for a term to be opened.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Dim classDM As New DanhMuc_Bussines
            Dim data As New DataTable
            SQL = "SELECT ID_khoa,Ten_khoa FROM dmKhoa ORDER BY Ten_khoa"

            data = classDM.LoadDanhMuc(SQL)
            FillCombo(cmbID_khoa, data)

        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Exports only when the grid is bound. The cursor is reset after the Try, so it returns to
    ''' default after a successful export, after the message and after a caught error.
    ''' </summary>
    Private Sub Excel_Export()
        Me.Cursor = Cursors.WaitCursor
        Try
            If fg.DataSource Is Nothing = False Then
                Dim ec As New ESSUtility.ExportCommon

                Dim tuDenNgay As String = ""
                ec.ExportFromC1flexgridToExcel(fg, Nothing, 1, 1, False, "Arial", 8)
            Else
                Thongbao("Bạn phải mở kế hoạch trước khi xuất ra Excel", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo")
            End If

        Catch ex As Exception
            Thongbao(ex.Message)
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Maps loai 0, 1 and 2 to the Normal_Style, LyThuyet_Style and Chon_Style grid styles. Any
    ''' other value leaves the cell's style unchanged.
    ''' </summary>
    Private Sub Set_Cell(ByVal fg As C1FlexGrid, ByVal row As Int32, _
        ByVal col As Int32, ByVal loai As Int32)

        Select Case loai
            'Normal 
            Case 0
                fg.SetCellStyle(row, col, fg.Styles("Normal_Style"))
            Case 1
                fg.SetCellStyle(row, col, fg.Styles("LyThuyet_Style"))
            Case 2
                fg.SetCellStyle(row, col, fg.Styles("Chon_Style"))
        End Select
    End Sub

    ''' <summary>
    ''' Builds a fresh plan for mKy_dang_ky every time, so anything held only in the previous
    ''' instance is dropped, then shows its class list through show_lop_All. It does not reapply the
    ''' faculty filter; callers that want it call cmbID_khoa_SelectedIndexChanged afterwards. Errors
    ''' go back to the caller.
    ''' </summary>
    Private Sub Reload_TheoKhoa_CN()
        Try
            plan = New ESS.Bussines.Scheduling_TC_Bussines(mKy_dang_ky)
            show_lop_All(plan.DanhSachLopTinChi_TC().DefaultView)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returns the term's credit classes whose registration scope includes an administrative class
    ''' with ID_he 1 that matches the chosen cohort and/or specialization. Each row is copied from
    ''' the caller's view. Returns Nothing when both combos are empty; show_lop_All checks the same
    ''' condition before calling.
    ''' </summary>
    Public Function dt_LopTinChi_Theo_KhoaChuyenNganh(ByVal mdv As DataView) As DataTable
        If cmbID_chuyen_nganh.Text <> "" Or cmbKhoa_hoc.Text <> "" Then
            Dim classDM As New DanhMuc_Bussines
            Dim data As New DataTable
            SQL = "SELECT DISTINCT c.ID_lop_tc FROM STU_Lop a INNER JOIN PLAN_PhamViDangKyLop_TC c " & _
                    "ON a.ID_lop=c.ID_lop INNER JOIN PLAN_LopTinChi_TC d ON c.ID_lop_tc=d.ID_lop_tc " & _
                    "INNER JOIN PLAN_MonTinChi_TC e ON d.ID_mon_tc=e.ID_mon_tc " & _
                    "WHERE ID_he=1 AND Ky_dang_ky=" & mKy_dang_ky
            ' A condition that is always true lets each optional filter be appended with a leading
            ' AND. With cohort 45 and specialization 12 the tail reads " AND 1=1 AND Khoa_hoc=45
            ' AND a.ID_chuyen_nganh=12". A non-numeric cohort text makes CInt throw.
            Dim SQl1 As String = " AND 1=1"
            If cmbKhoa_hoc.Text <> "" Then
                SQl1 = SQl1 & " AND Khoa_hoc=" & CInt(cmbKhoa_hoc.Text)
            End If
            If cmbID_chuyen_nganh.Text <> "" Then
                SQl1 = SQl1 & " AND a.ID_chuyen_nganh=" & CInt(cmbID_chuyen_nganh.SelectedValue)
            End If
            data = classDM.LoadDanhMuc(SQL & SQl1)
            ' show_lop_All titles columns 16 onward by position, so the order of these Add calls
            ' decides which header stands over which field. Keep the header code in step when
            ' adding or moving a column.
            Dim dt As New DataTable
            dt.Columns.Add(New DataColumn("Tu_ngay", GetType(DateTime)))
            dt.Columns.Add(New DataColumn("Den_ngay", GetType(DateTime)))
            dt.Columns.Add(New DataColumn("ID_he", GetType(Int32)))
            dt.Columns.Add(New DataColumn("Ten_he"))
            dt.Columns.Add(New DataColumn("ID_khoa", GetType(Int32)))
            dt.Columns.Add(New DataColumn("Ten_khoa"))
            dt.Columns.Add(New DataColumn("ID_nganh", GetType(Int32)))
            dt.Columns.Add(New DataColumn("Ten_nganh"))
            dt.Columns.Add(New DataColumn("ID_chuyen_nganh", GetType(Int32)))
            dt.Columns.Add(New DataColumn("Chuyen_nganh"))
            dt.Columns.Add(New DataColumn("ID_bm", GetType(Int32)))
            dt.Columns.Add(New DataColumn("Bo_mon"))
            dt.Columns.Add(New DataColumn("Khoa_hoc", GetType(Int32)))
            dt.Columns.Add(New DataColumn("ID_mon_tc", GetType(Int32)))
            dt.Columns.Add(New DataColumn("idx_lop"))
            dt.Columns.Add(New DataColumn("Ky_hieu"))
            dt.Columns.Add(New DataColumn("Ten_mon"))
            dt.Columns.Add(New DataColumn("So_hoc_trinh", GetType(Int32)))
            dt.Columns.Add(New DataColumn("Ly_thuyet", GetType(Int32)))
            dt.Columns.Add(New DataColumn("Thuc_hanh", GetType(Int32)))
            dt.Columns.Add(New DataColumn("Bai_tap", GetType(Int32)))
            dt.Columns.Add(New DataColumn("Bai_tap_lon", GetType(Int32)))
            dt.Columns.Add(New DataColumn("Tong_tiet", GetType(Int32)))
            dt.Columns.Add(New DataColumn("Ky_hieu_lop_tc"))
            dt.Columns.Add(New DataColumn("Ten_lop_tc"))
            dt.Columns.Add(New DataColumn("So_sv_min", GetType(Int32)))
            dt.Columns.Add(New DataColumn("So_sv_max", GetType(Int32)))
            dt.Columns.Add(New DataColumn("So_tiet_tuan", GetType(Int32)))
            dt.Columns.Add(New DataColumn("Giao_vien"))
            dt.Columns.Add(New DataColumn("Giao_vien2"))
            dt.Columns.Add(New DataColumn("Giao_vien3"))
            dt.Columns.Add(New DataColumn("Phong_hoc"))
            dt.Columns.Add(New DataColumn("Giai_doan"))
            dt.Columns.Add(New DataColumn("Thoi_gian"))
            dt.Columns.Add(New DataColumn("ID_khoa_quan_ly", GetType(Int32)))
            dt.Columns.Add(New DataColumn("ID_cb", GetType(Int32)))
            dt.Columns.Add(New DataColumn("ID_cb2", GetType(Int32)))
            dt.Columns.Add(New DataColumn("ID_cb3", GetType(Int32)))
            dt.Columns.Add(New DataColumn("Ca_hoc"))
            dt.Columns.Add(New DataColumn("ID_lop_tc", GetType(Int32)))
            Dim nr As DataRow
            Dim locGoc As String = mdv.RowFilter
            mdv = New DataView(mdv.Table, "", mdv.Sort, DataViewRowState.CurrentRows)
            For i As Int32 = 0 To data.Rows.Count - 1
                ' Each ID is looked up in an unfiltered copy of the caller's view; the caller's
                ' filter is put on the table returned, so a later filter replaces it.
                mdv.RowFilter = "ID_lop_tc=" & data.Rows(i)("ID_lop_tc")

                ' An ID with no row in the source table is skipped, and only the first matching
                ' row is copied. The result therefore has at most one row per class ID returned by
                ' the query.
                If mdv.Count > 0 Then
                    nr = dt.NewRow()
                    ' DataRow column lookup ignores case, so names such as ID_BM and ID_CB2 match
                    ' the ID_bm and ID_cb2 columns defined above. ID_cb is not assigned in this
                    ' loop and stays DBNull.
                    nr("ID_he") = mdv(0)("ID_he")
                    nr("Ten_he") = mdv(0)("Ten_he")
                    nr("Khoa_hoc") = mdv(0)("Khoa_hoc")
                    nr("ID_khoa_quan_ly") = mdv(0)("ID_khoa_quan_ly")
                    nr("ID_khoa") = mdv(0)("ID_khoa")
                    nr("Ten_khoa") = mdv(0)("Ten_khoa")
                    nr("ID_nganh") = mdv(0)("ID_nganh")
                    nr("Ten_nganh") = mdv(0)("Ten_nganh")
                    nr("ID_chuyen_nganh") = mdv(0)("ID_chuyen_nganh")
                    nr("Chuyen_nganh") = mdv(0)("Chuyen_nganh")
                    nr("ID_BM") = mdv(0)("ID_BM")
                    nr("Bo_mon") = mdv(0)("Bo_mon")
                    nr("ID_mon_tc") = mdv(0)("ID_mon_tc")
                    nr("idx_lop") = mdv(0)("idx_lop")
                    nr("Ky_hieu") = mdv(0)("Ky_hieu")
                    nr("Ten_mon") = mdv(0)("Ten_mon")
                    nr("So_hoc_trinh") = mdv(0)("So_hoc_trinh")
                    nr("Ly_thuyet") = mdv(0)("Ly_thuyet")
                    nr("Thuc_hanh") = mdv(0)("Thuc_hanh")
                    nr("Bai_tap") = mdv(0)("Bai_tap")
                    nr("Bai_tap_lon") = mdv(0)("Bai_tap_lon")
                    nr("Tong_tiet") = mdv(0)("Tong_tiet")
                    nr("Ky_hieu_lop_tc") = mdv(0)("Ky_hieu_lop_tc")
                    nr("Ten_lop_tc") = mdv(0)("Ten_lop_tc")
                    nr("So_sv_min") = mdv(0)("So_sv_min")
                    nr("So_sv_max") = mdv(0)("So_sv_max")
                    nr("So_tiet_tuan") = mdv(0)("So_tiet_tuan")
                    nr("Ca_hoc") = mdv(0)("Ca_hoc")
                    nr("Giao_vien") = mdv(0)("Giao_vien")
                    nr("ID_CB2") = mdv(0)("ID_CB2")
                    nr("Giao_vien2") = mdv(0)("Giao_vien2")
                    nr("ID_CB3") = mdv(0)("ID_CB3")
                    nr("Giao_vien3") = mdv(0)("Giao_vien3")
                    nr("Phong_hoc") = mdv(0)("Phong_hoc")
                    nr("Thoi_gian") = mdv(0)("Thoi_gian")
                    nr("Giai_doan") = mdv(0)("Giai_doan")
                    nr("Tu_ngay") = mdv(0)("Tu_ngay")
                    nr("Den_ngay") = mdv(0)("Den_ngay")
                    nr("ID_lop_tc") = mdv(0)("ID_lop_tc")
                    dt.Rows.Add(nr)
                End If
            Next
            ' If the caller's filter names a column that dt does not have, setting RowFilter
            ' throws and no table is returned.
            dt.DefaultView.RowFilter = locGoc
            Return dt
        Else
            Return Nothing
        End If
    End Function


    ''' <summary>
    ''' Builds a table of the term's credit classes that do not appear in PLAN_PhamViDangKyLop_TC.
    ''' The combo values only decide whether this runs; the query does not filter by them. As in the
    ''' helper above, the caller's filter is kept.
    ''' </summary>
    Public Function dt_LopTinChi_KhongTheo_KhoaChuyenNganh(ByVal mdv As DataView) As DataTable
        If cmbID_chuyen_nganh.Text <> "" Or cmbKhoa_hoc.Text <> "" Then
            Dim classDM As New DanhMuc_Bussines
            Dim data As New DataTable
            ' Inner set: every class of the term that has at least one scope row. Unlike the other
            ' helper, there is no ID_he condition here.
            SQL = "SELECT DISTINCT c.ID_lop_tc FROM STU_Lop a INNER JOIN PLAN_PhamViDangKyLop_TC c " & _
                    "ON a.ID_lop=c.ID_lop INNER JOIN PLAN_LopTinChi_TC d ON c.ID_lop_tc=d.ID_lop_tc " & _
                    "INNER JOIN PLAN_MonTinChi_TC e ON d.ID_mon_tc=e.ID_mon_tc WHERE Ky_dang_ky=" & mKy_dang_ky
            ' The outer query keeps the term's classes that are not in that set. If the term has
            ' classes 1, 2 and 3 and scope rows exist for 1 and 3, only class 2 comes back.
            SQL = "SELECT ID_lop_tc FROM PLAN_loptinchi_TC a INNER JOIN PLAN_MonTinChi_TC b ON a.ID_mon_tc=b.ID_mon_tc WHERE ID_lop_tc not in (" & SQL & ") " & _
                    " AND Ky_dang_ky=" & mKy_dang_ky
            data = classDM.LoadDanhMuc(SQL)
            Dim dt As New DataTable
            dt.Columns.Add(New DataColumn("Tu_ngay", GetType(DateTime)))
            dt.Columns.Add(New DataColumn("Den_ngay", GetType(DateTime)))
            dt.Columns.Add(New DataColumn("ID_he", GetType(Int32)))
            dt.Columns.Add(New DataColumn("Ten_he"))
            dt.Columns.Add(New DataColumn("ID_khoa", GetType(Int32)))
            dt.Columns.Add(New DataColumn("Ten_khoa"))
            dt.Columns.Add(New DataColumn("ID_nganh", GetType(Int32)))
            dt.Columns.Add(New DataColumn("Ten_nganh"))
            dt.Columns.Add(New DataColumn("ID_chuyen_nganh", GetType(Int32)))
            dt.Columns.Add(New DataColumn("Chuyen_nganh"))
            dt.Columns.Add(New DataColumn("ID_bm", GetType(Int32)))
            dt.Columns.Add(New DataColumn("Bo_mon"))
            dt.Columns.Add(New DataColumn("Khoa_hoc", GetType(Int32)))
            dt.Columns.Add(New DataColumn("ID_mon_tc", GetType(Int32)))
            dt.Columns.Add(New DataColumn("idx_lop"))
            dt.Columns.Add(New DataColumn("Ky_hieu"))
            dt.Columns.Add(New DataColumn("Ten_mon"))
            dt.Columns.Add(New DataColumn("So_hoc_trinh", GetType(Int32)))
            dt.Columns.Add(New DataColumn("Ly_thuyet", GetType(Int32)))
            dt.Columns.Add(New DataColumn("Thuc_hanh", GetType(Int32)))
            dt.Columns.Add(New DataColumn("Bai_tap", GetType(Int32)))
            dt.Columns.Add(New DataColumn("Bai_tap_lon", GetType(Int32)))
            dt.Columns.Add(New DataColumn("Tong_tiet", GetType(Int32)))
            dt.Columns.Add(New DataColumn("Ky_hieu_lop_tc"))
            dt.Columns.Add(New DataColumn("Ten_lop_tc"))
            dt.Columns.Add(New DataColumn("So_sv_min", GetType(Int32)))
            dt.Columns.Add(New DataColumn("So_sv_max", GetType(Int32)))
            dt.Columns.Add(New DataColumn("So_tiet_tuan", GetType(Int32)))
            dt.Columns.Add(New DataColumn("Giao_vien"))
            dt.Columns.Add(New DataColumn("Giao_vien2"))
            dt.Columns.Add(New DataColumn("Giao_vien3"))
            dt.Columns.Add(New DataColumn("Phong_hoc"))
            dt.Columns.Add(New DataColumn("Giai_doan"))
            dt.Columns.Add(New DataColumn("Thoi_gian"))
            dt.Columns.Add(New DataColumn("ID_khoa_quan_ly", GetType(Int32)))
            dt.Columns.Add(New DataColumn("ID_cb", GetType(Int32)))
            dt.Columns.Add(New DataColumn("ID_cb2", GetType(Int32)))
            dt.Columns.Add(New DataColumn("ID_cb3", GetType(Int32)))
            dt.Columns.Add(New DataColumn("Ca_hoc"))
            dt.Columns.Add(New DataColumn("ID_lop_tc", GetType(Int32)))
            Dim nr As DataRow
            Dim locGoc As String = mdv.RowFilter
            mdv = New DataView(mdv.Table, "", mdv.Sort, DataViewRowState.CurrentRows)
            For i As Int32 = 0 To data.Rows.Count - 1
                mdv.RowFilter = "ID_lop_tc=" & data.Rows(i)("ID_lop_tc")

                If mdv.Count > 0 Then
                    nr = dt.NewRow()
                    nr("ID_he") = mdv(0)("ID_he")
                    nr("Ten_he") = mdv(0)("Ten_he")
                    nr("Khoa_hoc") = mdv(0)("Khoa_hoc")
                    nr("ID_khoa_quan_ly") = mdv(0)("ID_khoa_quan_ly")
                    nr("ID_khoa") = mdv(0)("ID_khoa")
                    nr("Ten_khoa") = mdv(0)("Ten_khoa")
                    nr("ID_nganh") = mdv(0)("ID_nganh")
                    nr("Ten_nganh") = mdv(0)("Ten_nganh")
                    nr("ID_chuyen_nganh") = mdv(0)("ID_chuyen_nganh")
                    nr("Chuyen_nganh") = mdv(0)("Chuyen_nganh")
                    nr("ID_BM") = mdv(0)("ID_BM")
                    nr("Bo_mon") = mdv(0)("Bo_mon")
                    nr("ID_mon_tc") = mdv(0)("ID_mon_tc")
                    nr("idx_lop") = mdv(0)("idx_lop")
                    nr("Ky_hieu") = mdv(0)("Ky_hieu")
                    nr("Ten_mon") = mdv(0)("Ten_mon")
                    nr("So_hoc_trinh") = mdv(0)("So_hoc_trinh")
                    nr("Ly_thuyet") = mdv(0)("Ly_thuyet")
                    nr("Thuc_hanh") = mdv(0)("Thuc_hanh")
                    nr("Bai_tap") = mdv(0)("Bai_tap")
                    nr("Bai_tap_lon") = mdv(0)("Bai_tap_lon")
                    nr("Tong_tiet") = mdv(0)("Tong_tiet")
                    nr("Ky_hieu_lop_tc") = mdv(0)("Ky_hieu_lop_tc")
                    nr("Ten_lop_tc") = mdv(0)("Ten_lop_tc")
                    nr("So_sv_min") = mdv(0)("So_sv_min")
                    nr("So_sv_max") = mdv(0)("So_sv_max")
                    nr("So_tiet_tuan") = mdv(0)("So_tiet_tuan")
                    nr("Ca_hoc") = mdv(0)("Ca_hoc")
                    nr("Giao_vien") = mdv(0)("Giao_vien")
                    nr("ID_CB2") = mdv(0)("ID_CB2")
                    nr("Giao_vien2") = mdv(0)("Giao_vien2")
                    nr("ID_CB3") = mdv(0)("ID_CB3")
                    nr("Giao_vien3") = mdv(0)("Giao_vien3")
                    nr("Phong_hoc") = mdv(0)("Phong_hoc")
                    nr("Thoi_gian") = mdv(0)("Thoi_gian")
                    nr("Giai_doan") = mdv(0)("Giai_doan")
                    nr("Tu_ngay") = mdv(0)("Tu_ngay")
                    nr("Den_ngay") = mdv(0)("Den_ngay")
                    nr("ID_lop_tc") = mdv(0)("ID_lop_tc")
                    dt.Rows.Add(nr)
                End If
            Next
            dt.DefaultView.RowFilter = locGoc
            Return dt
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Chooses the rows to show, binds them to fg, and rebuilds the layout, headers and row numbers
    ''' from scratch. It is called again after every reload or filter change.
    ''' </summary>
    Private Sub show_lop_All(ByVal mdv_Goc As DataView)
        Try
            Dim dv As DataView
            ' Option on with a cohort or specialization chosen: scoped classes sorted by subject
            ' name. Option on with both combos empty: the caller's view as passed, filter
            ' included. Option off: classes with no scope rows. That path needs a cohort or
            ' specialization, because otherwise the helper returns Nothing and the Catch reports
            ' the resulting error.
            If optDaPhan_LopTC.Checked = True Then
                If cmbID_chuyen_nganh.Text <> "" Or cmbKhoa_hoc.Text <> "" Then
                    dv = dt_LopTinChi_Theo_KhoaChuyenNganh(mdv_Goc).DefaultView
                    dv.Sort = "Ten_mon"
                Else
                    dv = mdv_Goc
                End If
            Else

                dv = dt_LopTinChi_KhongTheo_KhoaChuyenNganh(mdv_Goc).DefaultView
            End If

            fg.DataSource = dv
            ' Distinct subject names from the bound view fill the search box's autocomplete list,
            ' so the suggestions follow the rows currently shown.
            Dim dt1 As DataTable = dv.ToTable(True, New String() {"Ten_mon"})
            Dim dt2 As DataTable = dv.ToTable(True, New String() {"Ky_hieu"})
            Dim n1 As New AutoCompleteStringCollection()
            For nv As Integer = 0 To dt1.Rows.Count - 1
                Dim autostr As String = dt1.Rows(nv).Item(0).ToString()
                n1.Add(autostr)

            Next

            txtSearch.AutoCompleteCustomSource.Clear()

            txtSearch.AutoCompleteCustomSource = n1
            fg.AllowMerging = AllowMergingEnum.Free

            ' Four fixed rows: row 0 is hidden with height 0, rows 1 and 2 are 20 high, and row 3
            ' is 35 high. Every header written below spans rows 1 to 3.
            fg.Rows.Fixed = 4
            ' The second assignment wins, so data rows default to a height of 50.
            fg.Rows.DefaultSize = 40
            fg.Rows.DefaultSize = 50

            fg.Rows(0).Height = 0
            fg.Rows(1).Height = 20
            fg.Rows(2).Height = 20
            fg.Rows(3).Height = 35

            fg.Rows(1).AllowMerging = True
            fg.Rows(2).AllowMerging = True

            fg.Cols.Fixed = 1
            fg.AllowResizing = AllowResizingEnum.Columns
            ' Column 0 holds the row number. In the helpers' column order, columns 1 to 15 hold
            ' dates, IDs and names that the code reads and filters on but does not display.
            fg.Cols(0).Width = 30
            fg.Cols(1).Width = 0
            fg.Cols(2).Width = 0
            fg.Cols(3).Width = 0
            fg.Cols(4).Width = 0
            fg.Cols(5).Width = 0
            fg.Cols(6).Width = 0
            fg.Cols(7).Width = 0
            fg.Cols(8).Width = 0
            fg.Cols(9).Width = 0
            fg.Cols(10).Width = 0
            fg.Cols(11).Width = 0
            fg.Cols(12).Width = 0
            fg.Cols(13).Width = 0
            fg.Cols(14).Width = 0
            fg.Cols(15).Width = 0

            fg.Cols("Ky_hieu").Width = 100
            fg.Cols("Ky_hieu").TextAlign = TextAlignEnum.CenterCenter

            fg.Cols("Ten_mon").Width = 180

            fg.Cols("So_hoc_trinh").Width = 30
            fg.Cols("So_hoc_trinh").TextAlign = TextAlignEnum.CenterCenter

            ' A width of 0 hides a column while its values stay readable through GetData and the
            ' bound view.
            fg.Cols("Ly_thuyet").Width = 0
            fg.Cols("Ly_thuyet").TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("Thuc_hanh").Width = 0
            fg.Cols("Thuc_hanh").TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("Bai_tap").Width = 0
            fg.Cols("Bai_tap").TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("Bai_tap_lon").Width = 0
            fg.Cols("Bai_tap_lon").TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("Tong_tiet").Width = 50
            fg.Cols("Tong_tiet").TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("Ky_hieu_lop_tc").Width = 0
            fg.Cols("Ten_lop_tc").Width = 150

            fg.Cols("So_sv_min").Width = 50
            fg.Cols("So_sv_min").TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("So_sv_max").Width = 0
            fg.Cols("So_sv_max").TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("So_tiet_tuan").Width = 0
            fg.Cols("So_tiet_tuan").TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("Ca_hoc").Width = 50
            fg.Cols("Ca_hoc").TextAlign = TextAlignEnum.CenterCenter
            fg.Cols("Giao_vien").Width = 120
            fg.Cols("Giao_vien2").Width = 120
            fg.Cols("Giao_vien3").Width = 120
            fg.Cols("Phong_hoc").Width = 120
            fg.Cols("Phong_hoc").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg.Cols("Giai_doan").Width = 150
            fg.Cols("Giai_doan").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

            ' Merging is enabled on the columns that receive the three-row headers written below.
            For k As Integer = 0 To 33
                fg.Cols(k).AllowMerging = True
            Next
            ' Headers start at column 16, the first column after the hidden block. Each title is
            ' written into rows 1 to 3 of one column, then col moves right by one.
            Dim col As Integer = 15
            col += 1
            Dim cr As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, 0, 3, 0)
            cr.Data = "STT"

            Dim cr1 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, col, 3, col)
            cr1.Data = "Mã học phần"
            ' Word wrap lets the longer titles break across the combined height of the three
            ' header rows.
            cr1.StyleDisplay.WordWrap = True
            col += 1

            Dim cr2 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, col, 3, col)
            cr2.Data = "Tên học phần"

            col += 1
            Dim cr3 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, col, 3, col)
            cr3.Data = "Số tín chỉ"
            cr3.StyleDisplay.WordWrap = True

            col += 1
            Dim cr4 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, col, 3, col)
            cr4.Data = "Lý thuyết"

            col += 1
            Dim cr5 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, col, 3, col)
            cr5.Data = "Thực hành"

            col += 1
            Dim cr6 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, col, 3, col)
            cr6.Data = "Bài tập"

            col += 1
            Dim cr61 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, col, 3, col)
            cr61.Data = "Thảo luận"

            col += 1
            Dim cr7 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, col, 3, col)
            cr7.Data = "Tổng tiết"
            col += 1
            Dim cr71 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, col, 3, col)
            cr71.Data = "Ký hiệu lớp TC"
            col += 1
            Dim cr8 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, col, 3, col)
            cr8.Data = "Tên lớp tín chỉ"

            col += 1
            Dim cr11 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, col, 3, col)
            cr11.Data = "Số sv dự kiến"

            col += 1
            Dim cr12 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, col, 3, col)
            cr12.Data = "Số sv tối đa"

            col += 1

            Dim cr14 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, col, 3, col)
            cr14.Data = "Số tiết/tuần"

            col += 1
            Dim cr15 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, col, 3, col)
            cr15.Data = "Giáo viên"

            col += 1
            Dim cr151 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, col, 3, col)
            cr151.Data = "Giảng viên 2"

            col += 1
            Dim cr152 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, col, 3, col)
            cr152.Data = "Giảng viên 3"

            col += 1
            Dim cr17 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, col, 3, col)
            cr17.Data = "Phòng học"

            col += 1
            Dim cr20 As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, col, 3, col)
            cr20.Data = "Thời gian"

            ' These widths are set after the headers and override the earlier ones. Ca_hoc, given
            ' a width of 50 above, ends up hidden.
            col += 1
            fg.Cols("Thoi_gian").Width = 0
            fg.Cols("ID_khoa_quan_ly").Width = 0
            fg.Cols("ID_cb").Width = 0
            fg.Cols("ID_cb2").Width = 0
            fg.Cols("ID_cb3").Width = 0
            fg.Cols("Ca_hoc").Width = 0
            fg.Cols("ID_lop_tc").Width = 0

            Dim i As Int32
            Dim j As Int32
            Dim stt As Integer = 1
            ' Numbers the data rows from 1. For the first data row i is 4, so i + 1 - Fixed gives
            ' 1, and stt then writes the same value again.
            For i = fg.Rows.Fixed To fg.Rows.Count - 1
                ' The second assignment wins, so data rows never merge.
                fg.Rows(i).AllowMerging = True
                fg.Rows(i).AllowMerging = False
                fg.SetData(i, 0, CStr(i + 1 - fg.Rows.Fixed))
                fg(i, 0) = stt
                stt = stt + 1
                ' In the helpers' layout, columns 29 to 31 are the three teacher columns. They get
                ' lockStyle and the lock image when the class's managing faculty differs from the
                ' user's faculty.
                For j = 29 To 31

                    If fg.GetData(i, "ID_khoa_quan_ly") <> gobjUser.ID_khoa Then
                        fg.SetCellStyle(i, j, fg.Styles("lockStyle"))
                        fg.SetCellImage(i, j, picLock.Image)
                    End If
                Next
                ' Runs once per data row but sets the same column flags each time. So_hoc_trinh is
                ' the one column in that span that stays unmerged.
                For j = 15 To 30
                    fg.Cols(j).AllowMerging = True
                Next
                fg.Cols("So_hoc_trinh").AllowMerging = False
            Next
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' Opens the manual scheduling form for the subject of the selected row and returns whether
    ''' that form reports a change. Returns False when there is no plan. The selected row must hold
    ''' a numeric ID_mon_tc, or CInt throws to the caller.
    ''' </summary>
    Private Function Lich_lop() As Boolean
        If plan Is Nothing Then Return False
        Try
            Dim ID_mon_tc As Int32 = CInt(fg(fg.RowSel, "ID_mon_tc"))
            Dim frm As New lorlaVia_ThoiKhoaBieuXepThuCong(plan, ID_mon_tc)
            frm.ShowDialog()
            Lich_lop = frm.Changed

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Delegates to plan.Huy_lich and does nothing when plan is Nothing. Errors are rethrown.
    ''' </summary>
    Private Sub Huy_lich()
        If plan Is Nothing Then Exit Sub
        Try
            plan.Huy_lich()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' A Tag of "1" on the dialog marks a confirmed choice; any other result keeps the previous
    ''' term. The grid is not reloaded here; btnView_Click does that.
    ''' </summary>
    Private Sub cmdMo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMo.Click
        Try
            Dim afrm As New lorlaVia_MoHocKyDangKy()
            afrm.ShowDialog()
            If afrm.Tag = "1" Then
                mKy_dang_ky = afrm.Ky_dang_ky
                mHoc_ky = afrm.Hoc_ky
                mNam_hoc = afrm.Nam_hoc
                SetControlForm(True)
                Dim classDM As New DanhMuc_Bussines

                Dim data As New DataTable

                ' Offers the cohorts of ID_he 1 administrative classes that appear in the term's
                ' registration scope. This matches the condition used by
                ' dt_LopTinChi_Theo_KhoaChuyenNganh.
                SQL = "SELECT DISTINCT Khoa_hoc FROM STU_Lop a INNER JOIN dmChuyenNganh b ON a.ID_chuyen_nganh=b.ID_chuyen_nganh " & _
                    "INNER JOIN PLAN_PhamViDangKyLop_TC c ON a.ID_lop=c.ID_lop INNER JOIN PLAN_LopTinChi_TC d ON c.ID_lop_tc=d.ID_lop_tc " & _
                    "INNER JOIN PLAN_MonTinChi_TC e ON d.ID_mon_tc=e.ID_mon_tc WHERE ID_he=1 AND Ky_dang_ky=" & mKy_dang_ky & " ORDER BY Khoa_hoc"
                data = classDM.LoadDanhMuc(SQL)
                FillCombo(cmbKhoa_hoc, data)

                Dim data1 As New DataTable
                ' Specializations come from the same joins, so both combos offer only values drawn
                ' from the term's scoped classes.
                SQL = "SELECT DISTINCT b.ID_chuyen_nganh,Chuyen_nganh FROM STU_Lop a INNER JOIN dmChuyenNganh b ON a.ID_chuyen_nganh=b.ID_chuyen_nganh " & _
                    "INNER JOIN PLAN_PhamViDangKyLop_TC c ON a.ID_lop=c.ID_lop INNER JOIN PLAN_LopTinChi_TC d ON c.ID_lop_tc=d.ID_lop_tc " & _
                    "INNER JOIN PLAN_MonTinChi_TC e ON d.ID_mon_tc=e.ID_mon_tc WHERE ID_he=1 AND Ky_dang_ky=" & mKy_dang_ky
                data1 = classDM.LoadDanhMuc(SQL)
                FillCombo(cmbID_chuyen_nganh, data1)

            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' After saving, plan is replaced by a new instance for the same term. The grid keeps its old
    ''' view until the next reload.
    ''' </summary>
    Private Sub cmdLuu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If plan Is Nothing Then Exit Sub
            plan.SaveDB()
            Thongbao("Đã ghi thành công !!!", MsgBoxStyle.Information, "Thông báo")
            plan = New ESS.Bussines.Scheduling_TC_Bussines(mKy_dang_ky)
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, deletion goes through plan.DeleteDB. The grid is not reloaded
    ''' afterwards.
    ''' </summary>
    Private Sub cmdXoa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXoa.Click
        Try
            If plan Is Nothing Then Exit Sub
            If Thongbao("Chắc chắn bạn muốn xoá TKB của tuần này không?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical) = MsgBoxResult.Yes Then
                plan.DeleteDB()

                Thongbao("Đã xoá thành công !!!", MsgBoxStyle.Information, "Thông báo")
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the room statistics as a maximized MDI child of lorlaVia_Main. A term must be open,
    ''' but plan is still Nothing if the grid was never loaded.
    ''' </summary>
    Private Sub cmdThongKe_PH_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdThongKe_PH.ItemClick
        If mKy_dang_ky > 0 Then
            Dim frm As New lorlaVia_XemThoiKhoaBieuPhongHoc(plan, mKy_dang_ky)
            frm.MdiParent = lorlaVia_Main
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.WindowState = FormWindowState.Maximized
            frm.Show()
        Else
            Thongbao("Bạn chọn mở kỳ đăng ký !", MsgBoxStyle.Information, "Thông báo")
        End If


    End Sub

    ''' <summary>
    ''' Same pattern for the teacher statistics, which receive only plan.
    ''' </summary>
    Private Sub cmdThongKe_GV_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdThongKe_GV.ItemClick
        If mKy_dang_ky > 0 Then
            Dim frm As New lorlaVia_XemThoiKhoaBieuGiaoVien(plan)
            frm.MdiParent = lorlaVia_Main
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.WindowState = FormWindowState.Maximized
            frm.Show()
        Else
            Thongbao("Bạn chọn mở kỳ đăng ký !", MsgBoxStyle.Information, "Thông báo")
        End If

    End Sub

    ''' <summary>
    ''' Passes the grid's current view, with any faculty or search filter applied, so the class
    ''' timetable shows the same rows as the grid.
    ''' </summary>
    Private Sub cmdThongKe_LTC_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdThongKe_LTC.ItemClick
        If mKy_dang_ky > 0 Then
            Dim dv As DataView = fg.DataSource
            Dim frm As New lorlaVia_XemThoiKhoaBieuLopTinChi(plan, dv, "")
            frm.MdiParent = lorlaVia_Main
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.WindowState = FormWindowState.Maximized
            frm.Show()

        Else
            Thongbao("Bạn chọn mở kỳ đăng ký !", MsgBoxStyle.Information, "Thông báo")
        End If

    End Sub

    Private Sub cmdXuat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXuat.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Excel_Export()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub cmdThoat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThoat.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the term timetable viewer for the open term as a maximized MDI child.
    ''' </summary>
    Private Sub cmdIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            If mKy_dang_ky > 0 Then
                Dim frm As New lorlaVia_XemThoiKhoaBieu(mKy_dang_ky)
                frm.MdiParent = lorlaVia_Main
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.WindowState = FormWindowState.Maximized
                frm.Show()
            Else
                Thongbao("Bạn chọn kỳ đăng ký !", MsgBoxStyle.Information, "Thông báo")
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Sets periods per week, start date and end date for every row in the grid's current view, one
    ''' UPDATE per class. Rows with an empty or zero Tong_tiet are skipped. An error stops the loop
    ''' with a message, and the rows already updated stay changed.
    ''' </summary>
    Private Sub cmdLap_KeHoachTuDong_Click(sender As System.Object, e As System.EventArgs) Handles cmdLap_KeHoachTuDong.Click
        Try
            Dim classDanhMuc As New DanhMuc_Bussines
            Dim data As New DataTable
            If mKy_dang_ky = 0 Then
                Thongbao("Mời bạn mở kỳ !", MsgBoxStyle.Information, "Thông báo")
                Exit Sub
            End If
            Dim SQL As String = "SELECT * FROM PLAN_HocKyDangKy_TC WHERE Ky_dang_ky=" & mKy_dang_ky
            data = classDanhMuc.LoadDanhMuc(SQL)
            ' Assumes the opened term has a row in PLAN_HocKyDangKy_TC. With no row, this throws
            ' and the Catch ends the run with the error message.
            mTu_ngay = data.Rows(0)("Tu_ngay")
            Dim nKetthuc As DateTime = data.Rows(0)("Den_ngay")
            mDen_ngay = nKetthuc
            ' Works on the grid's current view, so only the rows left by the faculty and search
            ' filters are updated. An unbound grid makes dv Nothing, and the Catch reports the
            ' error.
            Dim dv As DataView = fg.DataSource

            If dv.Count = 0 Then Exit Sub
            Dim ngayketthuc As Date


            Dim toalTiet As Int32 = 0
            Dim id_lop_tc As Int32 = 0
            For i As Int32 = 0 To dv.Count - 1
                id_lop_tc = CInt(dv(i)("ID_lop_tc"))
                ' A null Tong_tiet gives an empty string and is skipped before the numeric
                ' comparison.
                If dv(i)("Tong_tiet").ToString <> "" Then
                    If dv(i)("Tong_tiet") > 0 Then
                        Dim socaduoc As Int32
                        Dim soTuan As Int32
                        Dim giatriso2 As Int32
                        ' Five periods per week is fixed here and written as So_tiet_tuan for
                        ' every class that is updated.
                        Dim socaTuan As Int32 = 5
                        ' Weeks needed is Tong_tiet divided by 5, rounded up. For 32 periods the
                        ' remainder is 2 and 30 / 5 = 6, so the remainder adds a week for a total
                        ' of 7. For 30 periods the result is exactly 6.
                        socaduoc = dv(i)("Tong_tiet") Mod (socaTuan)
                        giatriso2 = dv(i)("Tong_tiet") - socaduoc
                        soTuan = giatriso2 / socaTuan
                        If socaduoc > 0 Then
                            soTuan = soTuan + 1
                        End If
                        ' Turns the week count into the end-of-week date of that teaching week,
                        ' counted from the term start.
                        ngayketthuc = Lay_DenNgay(soTuan)
                        ' SQL Server style 103 reads dd/mm/yyyy. The Date values are written in
                        ' that form regardless of the current culture.
                        SQL = "UPDATE PLAN_LOPTINCHI_TC SET So_tiet_tuan=" & socaTuan & ", Tu_ngay=convert(date,'" & mTu_ngay.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "',103), Den_ngay=convert(date,'" & ngayketthuc.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "',103) WHERE ID_lop_tc=" & dv(i)("ID_lop_tc")
                        classDanhMuc.Execute(SQL)
                    End If
                End If
            Next
            ' Reloads from the database without calling cmbID_khoa_SelectedIndexChanged, so the
            ' faculty filter is not reapplied afterwards.
            Reload_TheoKhoa_CN()
            Thongbao("Xếp kế hoạch lớp  tự động thành công !", MsgBoxStyle.Information, "Thông báo")

        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Finds week TuanThu counting from mTu_ngay and returns the end of that week through
    ''' Lay_NgayCuoiTuan. A new week is counted at each Sunday whose WeekOfYear differs from the
    ''' tracked one; DatePart's default week starts on Sunday. With mTu_ngay on a Monday and THU_BAY
    ''' set, week 1 ends on that Friday and week 2 on the following Friday.
    ''' </summary>
    Public Function Lay_DenNgay(ByVal TuanThu As Int32) As DateTime
        Dim T = 1
        Dim tuan As Int32 = DatePart(DateInterval.WeekOfYear, mTu_ngay)
        ' The scan begins the day after the start, so a start date that falls on a Sunday is not
        ' itself counted as a new week.
        Dim W_ngay As DateTime = mTu_ngay.AddDays(1)

        Do While W_ngay <= mDen_ngay

            If T = TuanThu Then
                Return Lay_NgayCuoiTuan(W_ngay)
            End If

            ' At a week boundary the scan also steps over Monday, on top of the AddDays at the end
            ' of the loop. The next check therefore lands on Tuesday, and the week-end search
            ' starts from there.
            If tuan <> DatePart(DateInterval.WeekOfYear, W_ngay) And W_ngay.DayOfWeek = DayOfWeek.Sunday Then
                W_ngay = W_ngay.AddDays(1)
                Dim Tu_ngay_m = W_ngay
                tuan = DatePart(DateInterval.WeekOfYear, W_ngay)
                T = T + 1
            End If

            W_ngay = W_ngay.AddDays(1)

        Loop

        ' If the term ends before week TuanThu is reached, the result is the end of the week
        ' containing the first day after mDen_ngay.
        Return Lay_NgayCuoiTuan(W_ngay)

    End Function
    ''' <summary>
    ''' Uses the same week scan as Lay_DenNgay but returns the first day of week TuanThu: mTu_ngay
    ''' for week 1, and the Monday after each counted Sunday for later weeks. If the term ends
    ''' first, it returns the last week start found.
    ''' </summary>
    Public Function Lay_TuNgay(ByVal TuanThu As Int32) As DateTime
        Dim T = 1
        Dim tuan As Int32 = DatePart(DateInterval.WeekOfYear, mTu_ngay)
        Dim Tu_ngay As DateTime = mTu_ngay

        Dim W_ngay As DateTime = mTu_ngay.AddDays(1)

        Do While W_ngay <= mDen_ngay

            If T = TuanThu Then
                Return Tu_ngay
            End If

            If tuan <> DatePart(DateInterval.WeekOfYear, W_ngay) And W_ngay.DayOfWeek = DayOfWeek.Sunday Then
                W_ngay = W_ngay.AddDays(1)
                Tu_ngay = W_ngay
                tuan = DatePart(DateInterval.WeekOfYear, W_ngay)
                T = T + 1
            End If

            W_ngay = W_ngay.AddDays(1)

        Loop

        Return Tu_ngay

    End Function
    ''' <summary>
    ''' Moves the date forward to the last day of its week, as set by EnumNConst.Thu_ket_thuc:
    ''' THU_BAY stops at Friday, CHU_NHAT at Saturday and THU_HAI at Sunday. A date already on that
    ''' day comes back unchanged, and any other setting returns the input as is.
    ''' </summary>
    Public Function Lay_NgayCuoiTuan(ByVal Ngay_thang As DateTime) As DateTime

        Select Case EnumNConst.Thu_ket_thuc
            Case EnumNConst.eTHU.THU_BAY ' THỨ BẢY
                Do While Ngay_thang.DayOfWeek <> DayOfWeek.Friday
                    Ngay_thang = Ngay_thang.AddDays(1)
                Loop

            Case EnumNConst.eTHU.CHU_NHAT ' CHỦ NHẬT
                Do While Ngay_thang.DayOfWeek <> DayOfWeek.Saturday
                    Ngay_thang = Ngay_thang.AddDays(1)
                Loop

            Case EnumNConst.eTHU.THU_HAI ' THỨ HAI
                Do While Ngay_thang.DayOfWeek <> DayOfWeek.Sunday
                    Ngay_thang = Ngay_thang.AddDays(1)
                Loop

        End Select

        Return Ngay_thang

    End Function

    Private Sub cmbID_nganh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Filters the bound view in place as the user types, matching the start of Ten_mon or Ky_hieu.
    ''' An empty box leaves the previous filter, and errors are ignored. Unlike btnSearch_Click,
    ''' this handler does not rebuild the grid.
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        Try
            If txtSearch.Text.Trim.Length > 0 Then

                Dim dv As DataView = fg.DataSource
                ' Setting RowFilter replaces any faculty filter already on the view.
                dv.RowFilter = "Ten_mon LIKE '" & txtSearch.Text.Trim & "%' OR Ky_hieu LIKE '" & txtSearch.Text.Trim & "%' "
                Dim dt1 As DataTable = dv.ToTable(True, New String() {"Ten_mon"})
                Dim dt2 As DataTable = dv.ToTable(True, New String() {"Ky_hieu"})
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The search text is prefix-matched on Ten_mon or Ky_hieu, with single quotes doubled for the
    ''' filter syntax. show_lop_All may then rebuild from this filtered view.
    ''' </summary>
    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        Try
            Dim ex As DataView = fg.DataSource
            ex.RowFilter = "Ten_mon LIKE '" & txtSearch.Text.Trim.Replace("'", "''") & "%' OR Ky_hieu LIKE '" & txtSearch.Text.Trim.Replace("'", "''") & "%' "
            ' Errors from the filter or the rebuild are ignored without a message.
            show_lop_All(ex)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdTaoMoiLopTinChi_Click(sender As System.Object, e As System.EventArgs) Handles cmdTaoMoiLopTinChi.Click
        Try
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Does nothing until plan exists; only Reload_TheoKhoa_CN and cmdLuu_Click create it. This
    ''' handler has no Try block.
    ''' </summary>
    Private Sub cmdGanGiangVien_Click(sender As System.Object, e As System.EventArgs) Handles cmdGanGiangVien.Click
        If plan Is Nothing Then Exit Sub
        Dim frm As New lorlaVia_PhanGiangVienGiangDay
        ' The assignment dialog receives the plan's full class list, not the filtered grid view.
        frm.ShowDialog(plan.DanhSachLopTinChi_TC())
        ' Reloading and then reapplying the faculty filter restores the user's faculty view. Any
        ' search filter is dropped.
        Reload_TheoKhoa_CN()
        cmbID_khoa_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Runs only after Load has finished and while a faculty is shown. It replaces the bound view's
    ''' filter, dropping any search filter, then rebuilds through show_lop_All. Other handlers call
    ''' it directly after a reload to restore the faculty filter.
    ''' </summary>
    Private Sub cmbID_khoa_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbID_khoa.SelectedIndexChanged
        Try
            If Loader = False Then Exit Sub
            If cmbID_khoa.Text = "" Then Exit Sub
            Dim ex As DataView = fg.DataSource
            ' SelectedValue is concatenated unquoted, so the filter expects a numeric faculty ID.
            ex.RowFilter = "ID_khoa_quan_ly=" & cmbID_khoa.SelectedValue
            show_lop_All(ex)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same flow as cmdGanGiangVien_Click: assign teachers on the plan's full class list, reload,
    ''' then restore the faculty filter.
    ''' </summary>
    Private Sub cmdGanGiangVienChinh_Click(sender As System.Object, e As System.EventArgs) Handles cmdGanGiangVienChinh.Click
        If plan Is Nothing Then Exit Sub
        Dim frm As New lorlaVia_PhanGiangVienGiangDay
        frm.ShowDialog(plan.DanhSachLopTinChi_TC())
        Reload_TheoKhoa_CN()
        cmbID_khoa_SelectedIndexChanged(sender, e)

    End Sub

    ''' <summary>
    ''' Prints the teaching notice from the current grid view, with its filter. It needs a bound
    ''' grid and at least one report title record for the user. The title line names the term and
    ''' year stored by cmdMo_Click.
    ''' </summary>
    Private Sub cmdPrint_GiayBao_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrint_GiayBao.Click
        Try
            If fg.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu, mời bạn mở kỳ in giấy báo giảng dạy !", MsgBoxStyle.Information, "Thông báo")
                Exit Sub
            End If

            Dim bc As New BaoCaoTieuDe_Bussines(gobjUser.ID_dv, gobjUser.UserID)
            If bc.Count = 0 Then
                Thongbao("Bạn hãy thiết lập tiêu đề cho báo cáo theo người dùng ở phần Danh mục phân hệ này !", MsgBoxStyle.Information, "Thông báo")
                Exit Sub
            End If

            Dim noidung As String = "GIẤY BÁO GIẢNG DẠY HỌC KỲ " & mHoc_ky & ", NĂM HỌC " & mNam_hoc

            Dim tenkhoa As String = "ĐƠN VỊ: "
            ' With a faculty chosen, the unit line uses its name in upper case; otherwise it uses
            ' the fixed unit text in the Else branch. Both branches pass the same other arguments
            ' to the report.
            If cmbID_khoa.Text.Trim <> "" Then
                tenkhoa = tenkhoa & cmbID_khoa.Text.Trim.ToUpper()
                Dim rpts As New Kehoachgiangday(fg.DataSource, _
                        bc.BaoCaoTieuDe(0).Tieu_de_ten_bo, bc.BaoCaoTieuDe(0).Tieu_de_Ten_truong, _
                        bc.BaoCaoTieuDe(0).Tieu_de_chuc_danh1, bc.BaoCaoTieuDe(0).Tieu_de_chuc_danh2, bc.BaoCaoTieuDe(0).Tieu_de_chuc_danh3, bc.BaoCaoTieuDe(0).Tieu_de_chuc_danh4, _
                        bc.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1, bc.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2, bc.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3, bc.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4, bc.BaoCaoTieuDe(0).Tieu_de_noi_ky, _
                        noidung, tenkhoa)
                PrintXtraReport(rpts)
            Else
                tenkhoa = tenkhoa & "PHÒNG ĐÀO TẠO ĐẠI HỌC - SAU ĐẠI HỌC"

                Dim rpts As New Kehoachgiangday(fg.DataSource, _
                        bc.BaoCaoTieuDe(0).Tieu_de_ten_bo, bc.BaoCaoTieuDe(0).Tieu_de_Ten_truong, _
                        bc.BaoCaoTieuDe(0).Tieu_de_chuc_danh1, bc.BaoCaoTieuDe(0).Tieu_de_chuc_danh2, bc.BaoCaoTieuDe(0).Tieu_de_chuc_danh3, bc.BaoCaoTieuDe(0).Tieu_de_chuc_danh4, _
                        bc.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1, bc.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2, bc.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3, bc.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4, bc.BaoCaoTieuDe(0).Tieu_de_noi_ky, _
                        noidung, tenkhoa)
                PrintXtraReport(rpts)
            End If

        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds frm.So_lop classes to the subject of the selected row, copying its student counts and
    ''' dates. The selected row must be a data row. For example, with 3 existing classes and 2 to
    ''' add, STT becomes 4 and 5 and the names end in " (N04)" and " (N05)". Failures are reported,
    ''' and classes already inserted stay.
    ''' </summary>
    Private Sub cmdThemLopTinChi_Click(sender As System.Object, e As System.EventArgs) Handles cmdThemLopTinChi.Click
        Try
            If fg.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu, mời bạn mở kỳ có học phần tín chỉ để thêm lớp !", MsgBoxStyle.Information, "Thông báo")
                Exit Sub
            End If
            Dim dv As DataView = fg.DataSource
            If dv.Count = 0 Then
                Thongbao("Không có dữ liệu, mời bạn mở kỳ có học phần tín chỉ để thêm lớp !", MsgBoxStyle.Information, "Thông báo")
                Exit Sub
            End If


            Dim classDM As New DanhMuc_Bussines
            Dim frm As New lorlaVia_ThemLopTinChi_KeHoach
            frm.ShowDialog()

            ' Classes are added only when the dialog's Tag is "1"; frm.So_lop gives how many to
            ' add.
            If frm.Tag = "1" Then
                Dim bllLopTC As New MonTinChi_Bussines
                Dim entLopTC As ESSLopTinChi
                Dim So_lop_1 As Int32 = frm.So_lop
                Dim So_lop_2 As Int32 = 0
                ' The count covers every class of the subject in PLAN_LOPTINCHI_TC, and the new
                ' STT values continue from it.
                SQL = "SELECT Count(*) AS So_lop_ton_tai FROM PLAN_LOPTINCHI_TC WHERE ID_mon_tc=" & fg.GetData(fg.RowSel, "ID_mon_tc")
                Dim d1 As DataTable = classDM.LoadDanhMuc(SQL)
                So_lop_2 = d1.Rows(0)("So_lop_ton_tai")
                ' The group and symbol fields are read from the selected class and copied to every
                ' new one.
                SQL = "SELECT Nhom_chuyen_nganh,Nhom_nganh,Ky_hieu_lop_tc FROM PLAN_LOPTINCHI_TC a INNER JOIN PLAN_MONTINCHI_TC b ON a.ID_mon_tc=b.ID_mon_tc WHERE ID_lop_tc=" & fg.GetData(fg.RowSel, "ID_lop_tc")
                Dim d12 As DataTable = classDM.LoadDanhMuc(SQL)
                For i As Int32 = 0 To So_lop_1 - 1
                    entLopTC = New ESSLopTinChi
                    So_lop_2 = So_lop_2 + 1

                    entLopTC.ID_mon_tc = fg.GetData(fg.RowSel, "ID_mon_tc")
                    entLopTC.ID_lop_lt = 0
                    entLopTC.STT_lop = So_lop_2
                    entLopTC.So_sv_min = fg.GetData(fg.RowSel, "So_sv_min")
                    ' The maximum is the selected class's minimum plus 5, so a minimum of 40 gives
                    ' 45.
                    entLopTC.So_sv_max = fg.GetData(fg.RowSel, "So_sv_min") + 5
                    entLopTC.Tu_ngay = fg.GetData(fg.RowSel, "Tu_ngay")
                    entLopTC.Den_ngay = fg.GetData(fg.RowSel, "Den_ngay")
                    entLopTC.Ca_hoc = -1
                    entLopTC.So_tiet_tuan = 0
                    entLopTC.Nhom_dang_ky = ""
                    If d12.Rows.Count > 0 Then
                        ' The group number is padded to two digits: 7 gives " (N07)" and 12 gives
                        ' " (N12)". Without a d12 row, the name and group fields keep the entity's
                        ' defaults.
                        entLopTC.Ten_lop_hp = d12.Rows(0)("Ky_hieu_lop_tc").ToString & " (N" & IIf(So_lop_2 > 9, So_lop_2.ToString, "0" & So_lop_2.ToString) & ")"
                        entLopTC.Nhom_nganh = d12.Rows(0)("Nhom_nganh").ToString
                        entLopTC.Nhom_chuyen_nganh = d12.Rows(0)("Nhom_chuyen_nganh").ToString
                    End If
                    Dim ketqua As Int32 = bllLopTC.ThemMoi_ESSLopTinChi_Full_Time(entLopTC)
                Next
                ' When zero classes are requested, nothing is reloaded and no message appears.
                If So_lop_1 > 0 Then
                    Reload_TheoKhoa_CN()
                    cmbID_khoa_SelectedIndexChanged(sender, e)
                    Thongbao("Bạn đã tạo thêm lớp tín chỉ thành công !", MsgBoxStyle.Information, "Thông báo")
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected class, then renumbers the remaining classes of its subject. The
    ''' selected row must be a data row.
    ''' </summary>
    Private Sub cmdXoaLopTinChi_Click(sender As System.Object, e As System.EventArgs) Handles cmdXoaLopTinChi.Click
        Try
            If fg.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu, mời bạn mở kỳ có học phần tín chỉ để xóa lớp !", MsgBoxStyle.Information, "Thông báo")
                Exit Sub
            End If
            Dim dv As DataView = fg.DataSource
            If dv.Count = 0 Then
                Thongbao("Không có dữ liệu, mời bạn mở kỳ có học phần tín chỉ để xóa lớp !", MsgBoxStyle.Information, "Thông báo")
                Exit Sub
            End If
            If Thongbao("Bạn có muốn xóa lớp tín chỉ đã chọn không ?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
            Dim classDM As New DanhMuc_Bussines
            SQL = "DELETE PLAN_LOPTINCHI_TC WHERE ID_lop_tc=" & fg.GetData(fg.RowSel, "ID_lop_tc")
            classDM.Execute(SQL)


            ' The grid still shows the deleted row at this point, so its ID_mon_tc can still be
            ' read after the DELETE.
            SQL = "SELECT ID_lop_tc FROM PLAN_LOPTINCHI_TC WHERE ID_mon_tc=" & fg.GetData(fg.RowSel, "ID_mon_tc") & " ORDER BY STT_LOP, ID_lop_tc"
            Dim d1 As DataTable = classDM.LoadDanhMuc(SQL)


            ' The query orders by the current STT_LOP, so the remaining classes keep their
            ' relative order.
            For i As Int32 = 0 To d1.Rows.Count - 1
                ' STT values become 1 to n with no gaps. With classes 1, 2 and 3, deleting 2
                ' leaves classes numbered 1 and 2.
                SQL = "UPDATE PLAN_LOPTINCHI_TC SET STT_LOP=" & (i + 1) & " WHERE ID_lop_tc=" & d1.Rows(i)("ID_lop_tc")
                classDM.Execute(SQL)
            Next

            Reload_TheoKhoa_CN()
            cmbID_khoa_SelectedIndexChanged(sender, e)
            Thongbao("Bạn đã xóa lớp tín chỉ thành công !", MsgBoxStyle.Information, "Thông báo")

        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub cmdPhanPhongTuDong_Click(sender As System.Object, e As System.EventArgs) Handles cmdPhanPhongTuDong.Click

    End Sub

    ''' <summary>
    ''' Passes the open term to the dialog before showing it. Without a term, only a message is
    ''' shown; errors are ignored.
    ''' </summary>
    Private Sub cmdPhanBo_LopTinChi_Click(sender As System.Object, e As System.EventArgs) Handles cmdPhanBo_LopTinChi.Click
        Try
            If mKy_dang_ky > 0 Then
                Dim frm As New lorlaVia_PhamViDangKyLopHanhChinh_TheoLopTinChi
                frm.mKy_dang_ky = mKy_dang_ky
                frm.ShowDialog()
            Else
                Thongbao("Bạn phải mở kỳ đăng ký ", MsgBoxStyle.Information, "Thông báo")
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the plan and grid for mKy_dang_ky, which is still 0 if no term has been opened.
    ''' </summary>
    Private Sub btnView_Click(sender As System.Object, e As System.EventArgs) Handles btnView.Click
        Reload_TheoKhoa_CN()
    End Sub

    ''' <summary>
    ''' Needs both a cohort and a specialization, then shows the matching administrative class names
    ''' one per line in a message. Errors, such as a non-numeric cohort, are ignored.
    ''' </summary>
    Private Sub cmdClass_Click(sender As System.Object, e As System.EventArgs) Handles cmdClass.Click
        Try
            If cmbID_chuyen_nganh.Text <> "" And cmbKhoa_hoc.Text <> "" Then
                Dim classDM As New DanhMuc_Bussines
                Dim data As New DataTable
                SQL = "SELECT Ten_lop FROM STU_Lop WHERE Khoa_hoc=" & CInt(cmbKhoa_hoc.Text) & " AND ID_chuyen_nganh=" & CInt(cmbID_chuyen_nganh.SelectedValue)
                data = classDM.LoadDanhMuc(SQL)
                Dim ten_lop As String = "0"
                For i As Int32 = 0 To data.Rows.Count - 1

                    ten_lop = ten_lop & vbNewLine & data.Rows(i)("Ten_lop")
                Next
                Thongbao(ten_lop, MsgBoxStyle.Information, "Thông báo")
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same as cmdPhanBo_LopTinChi_Click, but for the specialization scope dialog.
    ''' </summary>
    Private Sub cmdTheo_CN_Click(sender As System.Object, e As System.EventArgs) Handles cmdTheo_CN.Click
        Try
            If mKy_dang_ky > 0 Then
                Dim frm As New lorlaVia_PhamViDangKyChuyenNganh_TheoLopTinChi
                frm.mKy_dang_ky = mKy_dang_ky
                frm.ShowDialog()
            Else
                Thongbao("Bạn phải mở kỳ đăng ký ", MsgBoxStyle.Information, "Thông báo")
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the practice-room assignment dialog modally.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim frm As New frmGanPhongMonThucHanh()
        frm.ShowDialog()


    End Sub

    ''' <summary>
    ''' Opens the credit timetable scheduling dialog modally.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim frm As New frmXepThoiKhoaBieuTinChi()
        frm.ShowDialog()


    End Sub
End Class
