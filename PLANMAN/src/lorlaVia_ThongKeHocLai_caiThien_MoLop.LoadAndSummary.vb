' A form that fills its filter combos from catalogue tables and a lookup of registration rounds.
' From those filters it either computes a fresh retake/improvement course statistic or loads rows
' already stored for the chosen round, and both paths show the result in the grid with a count
' label. The Load handler has to run before either button, because both buttons read the combos
' and the round lookup it fills. Both buttons build SQL text by appending the selected values. The
' compute path first looks for stored rows for the round and asks for confirmation before
' recomputing.
Imports System.Drawing.Drawing2D
Imports ESS.Bussines
Imports ESSConnect
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class lorlaVia_ThongKeHocLai_caiThien_MoLop
    Inherits System.Windows.Forms.Form

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    Private Sub lorlaVia_ThongKeHocLai_caiThien_MoLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim gBrush As Brush
        ' An angle of 90 gives a vertical blend from gBgColor1 to gBgColor2 over the form's full
        ' size. A new brush is created on every Paint, so it is disposed right after filling.
        gBrush = New LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(gBrush, 0, 0, Me.Width, Me.Height)
        gBrush.Dispose()
    End Sub
    Private Sub lorlaVia_ThongKeHocLai_caiThien_MoLop_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ''CO So
        SQL = "SELECT ID_co_so,Ten_co_so FROM dmCoSoDaoTao"
        Dim Data As DataTable
        Data = clsDM.LoadDanhMuc(SQL)
        FillCombo(cmbID_co_so, Data)

        ' The key column and the display column are both Khoa_hoc, so SelectedValue equals the
        ' shown year. The compute path relies on this when it converts the text with CInt.
        SQL = "SELECT DISTINCT  Khoa_hoc AS ID_KhoaHoc,Khoa_hoc FROM STU_LOP WHERE 1=1 GROUP BY Khoa_hoc ORDER BY Khoa_hoc"
        Data = clsDM.LoadDanhMuc(SQL)
        FillCombo(cmbTu_khoa, Data)

        ' The To combo is bound to the result of its own LoadDanhMuc call on the same query.
        Data = clsDM.LoadDanhMuc(SQL)
        FillCombo(cmbDen_khoa, Data)

        ''He
        SQL = "SELECT ID_he,Ten_he FROM dmHe"
        Data = clsDM.LoadDanhMuc(SQL)
        FillCombo(cmbID_he, Data)
        ''khoa
        SQL = "SELECT ID_khoa,Ten_khoa FROM dmKhoa ORDER BY Ten_khoa"
        Data = clsDM.LoadDanhMuc(SQL)
        FillCombo(cmbID_khoa, Data)

        'lấy đợt thống kê
        SQL = " SELECT " & _
        "CASE a.Ky_phu WHEN 1 THEN N'X' ELSE N'' END AS Ky_phu_hien_thi," & _
        "CASE a.Hoc_tu_nguyen WHEN 1 THEN N'X' ELSE N'' END AS Hoc_tu_nguyen_hien_thi," & _
        " a.*, " & _
        " CONCAT(N'Đợt:', a.Dot, N' Kỳ:', a.Hoc_ky, '/', a.Nam_hoc, N' Ngày:', CONVERT(NVARCHAR(10), a.Tu_ngay, 103), ' - ', CONVERT(NVARCHAR(10), a.Den_ngay, 103)) AS Hien_thi " & _
        " FROM PLAN_HocKyDangKy_TC a" & _
        " JOIN  PLAN_KeHoachNam b ON b.Nam_hoc = a.Nam_hoc " & _
        " WHERE a.Khoa_xep_TKB = 1" & _
        " ORDER BY a.Dot"

        ' Only rounds with Khoa_xep_TKB = 1 are listed. Hien_thi joins round, term, school year
        ' and the dd/mm/yyyy date range (style 103) into one label. The result is cached for five
        ' minutes, so a newly added round may not appear at once.
        Dim dtDSDot As DataTable = ESSConnect.Connect.SelectTable(SQL, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)

        luDot.Properties.DataSource = dtDSDot

    End Sub
#Region "Thong ke"

    Private Sub cmdTongHop_Click(sender As Object, e As EventArgs) Handles cmdTongHop.Click
        Try
            ' Round, system and both course years are required; campus, faculty and minimum
            ' student count are optional. Or evaluates every condition, unlike OrElse.
            If Not IsNumeric(luDot.EditValue) Or cmbDen_khoa.Text.Trim = "" Or cmbID_he.Text.Trim = "" Or cmbTu_khoa.Text.Trim = "" Then
                Thongbao("Chọn Đợt học, Hệ, Từ Khóa, Đến Khóa để thống kê!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The faculty filter reaches the stored rows through the subject's department, which
            ' is why dmBoMon is joined.
            Dim SQL_CHECK As String = "SELECT CONVERT(BIT,0) AS Chon, a.*,Ten_co_so,Ten_mon FROM PLAN_ThongKe_HocLaiCaiThien_TheoCoSo a INNER JOIN dmMonHoc b ON a.ID_mon=b.ID_mon INNER JOIN dmBoMon c ON b.ID_bm=c.ID_bm INNER JOIN dmCoSoDaoTao d ON d.ID_co_so=a.ID_co_so "

            Dim SQL_WHERE As String = " WHERE ID_ky_dang_ky= " & luDot.EditValue

            If cmbID_co_so.Text <> "" Then SQL_WHERE &= " AND a.ID_co_so=" & cmbID_co_so.SelectedValue
            ' A non-numeric minimum makes CInt throw, and the Catch below shows that message
            ' instead of running the statistic.
            If txtSo_sv.Text <> "" Then SQL_WHERE &= " AND Tong_so_sinhvien>=" & CInt(txtSo_sv.Text)
            If cmbID_khoa.Text.Trim <> "" Then SQL_WHERE &= " AND C.ID_khoa=" & cmbID_khoa.SelectedValue


            SQL_CHECK &= SQL_WHERE
            Dim dtCheck As DataTable = clsDM.LoadDanhMuc(SQL_CHECK)

            ' Any stored row matching the round and filters triggers the confirmation, and
            ' answering No leaves the grid unchanged.
            If dtCheck.Rows.Count > 0 Then
                If MessageBox.Show("Đợt này đã có dữ liệu thống kê trước đó, bạn muốn thống kê lại hay không ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            End If

            Dim objTK As New ThongKeSoLieuDuBao_Bussines
            ' The statistic is computed only from the system and the course-year range; the round
            ' and the other filters are not passed in.
            Dim Data As DataTable = objTK.ThongKeSoLieuDuBao_MoLopTinChi(cmbID_he.SelectedValue, CInt(cmbTu_khoa.Text), CInt(cmbDen_khoa.Text))
            ' A False-by-default Boolean Chon column gives the grid the same tick column that the
            ' stored query creates with CONVERT(BIT,0).
            If Not Data.Columns.Contains("Chon") Then
                Dim _col As New DataColumn
                With _col
                    .Namespace = "Chon"
                    .ColumnName = "Chon"
                    .DataType = GetType(Boolean)
                    .DefaultValue = False
                End With
                Data.Columns.Add(_col)
            End If

            Dim TongViPham As Integer = 0
            Dim TongThanhQua As Integer = 0
            ' "1=1" lets each condition start with AND. For example, campus 3 with a minimum of 20
            ' gives "1=1 AND ID_co_so_dt=3 AND Tong_so_sinhvien>=20". The faculty filter is not
            ' applied to this in-memory view.
            Dim RowFilTer As String = "1=1"
            If cmbID_co_so.Text.Trim <> "" Then RowFilTer &= " AND ID_co_so_dt=" & cmbID_co_so.SelectedValue
            If txtSo_sv.Text.Trim <> "" Then
                If IsNumeric(txtSo_sv.Text.Trim) Then RowFilTer &= " AND Tong_so_sinhvien>=" & CInt(txtSo_sv.Text.Trim)
            End If
            Data.DefaultView.RowFilter = RowFilTer

            grcDanhSachHocPhan.DataSource = Data.DefaultView
            Thongbao("Thống kê thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' The count is taken from the filtered view, not from all computed rows.
            lblSoMon.Text = "Số học phần: " & Data.DefaultView.Count
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdView_Click(sender As Object, e As EventArgs) Handles cmdView.Click
        Try
            If Not IsNumeric(luDot.EditValue) Then
                Thongbao("Chưa chọn đợt học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            ' A value of 0 means no filter, so the matching condition is left out below.
            Dim ID_co_so As Integer = 0
            Dim SoSV As Integer = 0
            If cmbID_co_so.Text.Trim <> "" Then ID_co_so = cmbID_co_so.SelectedValue
            If txtSo_sv.Text.Trim <> "" Then
                If IsNumeric(txtSo_sv.Text.Trim) Then SoSV = CInt(txtSo_sv.Text.Trim)
            End If


            ' These LEFT JOINs keep stored rows that have no matching department or campus, unlike
            ' the INNER JOINs in the existence check.
            SQL = "SELECT CONVERT(BIT,0) AS Chon, a.*,d.Ten_co_so,b.Ten_mon,b.Ky_hieu FROM PLAN_ThongKe_HocLaiCaiThien_TheoCoSo a" &
                   " INNER JOIN dmMonHoc b ON a.ID_mon=b.ID_mon" &
                   " LEFT JOIN dmBoMon c ON b.ID_bm=c.ID_bm" &
                   " LEFT JOIN dmCoSoDaoTao d ON d.ID_co_so=a.ID_co_so "

            Dim SQL_WHERE As String = " WHERE ID_ky_dang_ky= " & luDot.EditValue
            If ID_co_so > 0 Then SQL_WHERE &= " AND a.ID_co_so=" & ID_co_so
            If SoSV > 0 Then SQL_WHERE &= " AND Tong_so_sinhvien>=" & SoSV
            If cmbID_khoa.Text.Trim <> "" Then SQL_WHERE &= " AND ID_khoa=" & cmbID_khoa.SelectedValue

            SQL &= SQL_WHERE
            Dim Data As DataTable = clsDM.LoadDanhMuc(SQL)
            grcDanhSachHocPhan.DataSource = Data.DefaultView
            lblSoMon.Text = "Số học phần: " & Data.DefaultView.Count
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region


#Region "Gen các lớp giảng dạy"
#End Region

End Class
