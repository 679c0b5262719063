' Lists students whose credit-class registrations are not yet approved, with their academic
' advisor, for one registration round. The semester and year combos drive the round combo through
' FillDot. The summary button queries the chosen round and binds the result to the grid, and the
' export button writes that grid to a file. Errors from either button are shown in a message box
' rather than raised.
Imports System.Data
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports ESSConnect

Public Class lorlaVia_ThongKeCoVanDuyetDangKy
    ''' <summary>
    ''' Set only at the end of Load, so SelectedIndexChanged raised while the semester and year
    ''' combos are being filled is ignored. FillDot then runs once at the end of Load, so the round
    ''' list is filled for the preselected semester and year.
    ''' </summary>
    Dim mLoader As Boolean = False

    Private Sub lorlaVia_ThongKeCoVanDuyetDangKy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Add_Hocky(cmbHocKy)  ' them dien dang du liep vao conbo hoc ky
        Add_Namhoc(cmbNamHoc) 'them dien du lieu vao combo nam hoc
        mLoader = True
        FillDot()
    End Sub
    ''' <summary>
    ''' Both combo handlers share this body, so changing either semester or year refills the round
    ''' list for the current pair.
    ''' </summary>
    Private Sub cmbNamHoc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNamHoc.SelectedIndexChanged
        If (mLoader) Then FillDot()
    End Sub

    Private Sub cmbHocKy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbHocKy.SelectedIndexChanged
        If (mLoader) Then FillDot()
    End Sub

    Private Sub FillDot()
        Dim sql As String = ""
        ' Val turns a non-numeric semester text, including an empty one, into 0. The year is
        ' quoted with its single quotes doubled. Style 103 formats the dates as dd/mm/yyyy in the
        ' round label.
        sql = " Select Ky_dang_ky,  N'Đợt ' + CONVERT(nvarchar(3),Dot) + N', từ ngày ' + CONVERT(nvarchar(15),Tu_ngay,103)  +N' đến ngày ' +  CONVERT(nvarchar(15),Den_ngay,103) AS Dot_show " & _
        ", Hoc_ky,Nam_hoc,Tu_tuan,Den_tuan,Dot " & _
        "FROM PLAN_HocKyDangKy_TC where Hoc_ky = " & Val(cmbHocKy.Text) & " AND Nam_hoc = '" & Replace(cmbNamHoc.Text, "'", "''") & "'"
        Dim dt As DataTable
        dt = Connect.SelectTable(sql)
        mdlCommon.FillCombo(cmbDot, dt)
    End Sub

    Private Sub btnExecl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecl.Click
        Try
            ' Export runs inside Try, so a failed write shows its message instead of closing the
            ' form.
            mdlCommon.ExportGirdControlToFile(grcDanhSach)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTongHop.Click
        Try
            ' An empty round text shows a prompt and skips the query.
            If (cmbDot.Text <> "") Then
                Dim _sql As String

                ' Rows with the flags Huy_dang_ky, Duyet and Trang_thai all 0 are kept. A student
                ' gets one row per credit class, and sorting by advisor keeps each advisor's rows
                ' together.
                _sql = " SELECT b.ID_cb, b.Ma_cb, b.Ho_ten, c.Ma_sv, c.Ho_ten AS Ho_ten_sv, e.Ten_lop, g.Ten_lop_hp, i.Ten_mon " & _
                                    " FROM SYS_NguoiDungCoVanHocTap a JOIN " & _
                                    " PLAN_GiaoVien b ON a.UserName = b.Ma_cb JOIN " & _
                                    " STU_HoSoSinhVien c ON a.Ma_sv = c.Ma_sv JOIN " & _
                                    " STU_DanhSach d ON d.ID_sv = c.ID_sv JOIN " & _
                                    " STU_Lop e ON e.ID_lop = d.ID_lop JOIN " & _
                                    " STU_DanhSachLopTinChi f ON c.ID_sv = f.ID_sv JOIN " & _
                                    " PLAN_LopTinChi_TC g ON f.ID_lop_tc = g.ID_lop_tc JOIN " & _
                                    " PLAN_MonTinChi_TC h ON h.ID_mon_tc = g.ID_mon_tc JOIN " & _
                                    " MARK_MonHoc i ON i.ID_mon = h.ID_mon " & _
                                    " WHERE h.Ky_dang_ky = " & cmbDot.SelectedValue & _
                                    " AND f.Huy_dang_ky = 0 AND f.Duyet = 0 AND d.Trang_thai = 0 " & _
                                    " ORDER BY b.ID_cb, c.ID_sv, g.Ten_lop_hp"
                ' Each run replaces the grid's data source with a fresh table.
                grcDanhSach.DataSource = Connect.SelectTable(_sql)
                grvDanhSach.ViewCaption = "DANH SÁCH SINH VIÊN CHƯA DUYỆT ĐĂNG KÝ KÈM THEO CỐ VẤN HỌC TẬP"
            Else
                mdlMsg.Thongbao("Chưa chọn đợt", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' If the query fails, the grid keeps its previous contents.
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
