' For one registration term, the form finds students who hold more than one active credit class of
' the same subject, counting theory classes and practice classes separately. It lists every active
' registration those students have in such subjects. The user can then either flag the checked
' registrations as cancelled or delete them outright. Nothing loads until btnTai is clicked. After
' each cancel or delete, the student and class are passed to SaveLogDangKyAndUpdateDonGia.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSplashScreen
Imports ESSConnect
Imports ESSConnect.CacheConnect

Public Class lorlaVia_QuetSinhVienDangKyThuaLopHocPhan
    ''' <summary>
    ''' Term used by all three query filters. It is given in the constructor; before that, Nothing
    ''' leaves an Integer at 0.
    ''' </summary>
    Private mKy_dang_ky As Integer = Nothing

    Public Sub New(ByVal Ky_dang_ky As Integer)
        InitializeComponent()
        mKy_dang_ky = Ky_dang_ky
    End Sub

    ''' <summary>
    ''' Intentionally empty, so opening the form runs no query.
    ''' </summary>
    Private Sub lorlaVia_QuetSinhVienDangKyThuaLopHocPhan_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

#Region "Private Methods"
    ''' <summary>
    ''' Builds one SQL statement, fills the grid with its result and sets a caption with the student
    ''' count. Any failure shows the exception message instead.
    ''' </summary>
    Private Sub Load()
        Try
            Dim dt As DataTable
            Dim str As String

            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormCaption("Đang nạp dữ liệu ....")

            ' Groups each student's registrations by subject, keeping only rows where the
            ' registration is not cancelled, the class is not cancelled, and the class is theory
            ' (isThuc_hanh = 0). HAVING keeps the pairs with two or more such classes.
            str = "WITH LopLyThuyet AS ( " & vbCrLf
            str += "Select a.ID_sv, c.ID_mon, COUNT(a.ID_lop_tc) So_luong" & vbCrLf
            str += "FROM STU_DanhSachLopTinChi a JOIN " & vbCrLf
            str += "PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc JOIN " & vbCrLf
            str += "PLAN_MonTinChi_TC c ON b.ID_mon_tc = c.ID_mon_tc" & vbCrLf
            str += String.Format("WHERE c.Ky_dang_ky = {0} And a.Huy_dang_ky = 0 And b.Huy_lop = 0 And b.isThuc_hanh = 0", mKy_dang_ky) & vbCrLf
            str += "GROUP BY a.ID_sv, c.ID_mon" & vbCrLf
            str += "HAVING COUNT(a.ID_lop_tc) > 1)," & vbCrLf
            ' Same grouping as LopLyThuyet but for practice classes (isThuc_hanh = 1). This way,
            ' one theory class plus one practice class in a subject is not flagged.
            str += "LopThucHanh AS (" & vbCrLf
            str += "SELECT a.ID_sv, c.ID_mon, COUNT(a.ID_lop_tc) So_luong" & vbCrLf
            str += "FROM STU_DanhSachLopTinChi a JOIN " & vbCrLf
            str += "PLAN_LopTinChi_TC b ON a.ID_lop_tc = b.ID_lop_tc JOIN " & vbCrLf
            str += "PLAN_MonTinChi_TC c ON b.ID_mon_tc = c.ID_mon_tc" & vbCrLf
            str += String.Format("WHERE c.Ky_dang_ky = {0} And a.Huy_dang_ky = 0 And b.Huy_lop = 0 And b.isThuc_hanh = 1", mKy_dang_ky) & vbCrLf
            str += "GROUP BY a.ID_sv, c.ID_mon" & vbCrLf
            str += "HAVING COUNT(a.ID_lop_tc) > 1)" & vbCrLf
            ' Selects all active rows for a flagged student and subject, of either class kind. For
            ' example, two theory classes and one practice class in subject X match LopLyThuyet,
            ' so all three rows are listed. Chon starts as 0 on every row.
            str += "Select Convert(bit,0) Chon, a.ID, a.ID_sv, c.ID_mon, a.ID_lop_tc, b.ID_lop_lt, b.ID_mon_tc, d.Ma_sv, d.Ho_ten, f.Ten_lop, g.Ky_hieu, g.Ten_mon, c.So_tin_chi, b.Ten_lop_hp, b.isThuc_hanh, a.Ngay_dang_ky" & vbCrLf
            str += "FROM STU_DanhSachLopTinChi a JOIN " & vbCrLf
            str += "PLAN_LopTinChi_TC b On a.ID_lop_tc = b.ID_lop_tc JOIN " & vbCrLf
            str += "PLAN_MonTinChi_TC c On b.ID_mon_tc = c.ID_mon_tc JOIN" & vbCrLf
            str += "STU_HoSoSinhVien d On a.ID_sv = d.ID_sv JOIN " & vbCrLf
            str += "STU_DanhSach e On d.ID_sv = e.ID_sv JOIN " & vbCrLf
            str += "STU_Lop f On e.ID_lop = f.ID_lop JOIN " & vbCrLf
            str += "dmMonHoc g On c.ID_mon = g.ID_mon LEFT JOIN" & vbCrLf
            str += "LopLyThuyet On a.ID_sv = LopLyThuyet.ID_sv And c.ID_mon = LopLyThuyet.ID_mon LEFT JOIN" & vbCrLf
            str += "LopThucHanh On a.ID_sv = LopThucHanh.ID_sv And c.ID_mon = LopThucHanh.ID_mon" & vbCrLf
            str += String.Format("WHERE c.Ky_dang_ky = {0} And a.Huy_dang_ky = 0 And b.Huy_lop = 0 ", mKy_dang_ky) & vbCrLf
            ' The LEFT JOINs leave the CTE columns NULL for pairs that were not flagged, so this
            ' condition drops them.
            str += "And (LopLyThuyet.ID_sv Is Not NULL Or LopThucHanh.ID_sv Is Not NULL)" & vbCrLf
            str += "ORDER BY f.Ten_lop, d.Ma_sv, c.ID_mon, b.ID_lop_lt"
            ' Passes a five-minute cache expiry setting with the query.
            dt = Connect.SelectTable(str, False, CacheExpiryTime.Expiry05minutes)
            grcDanhSach.DataSource = dt

            ' Counts distinct ID_sv values, not rows. For example, five rows from two students
            ' give a caption of 2.
            grvDanhSach.ViewCaption = "Danh sách có " & dt.DefaultView.ToTable(True, "ID_sv").Rows.Count & " sinh viên"
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Runs on success and on error, so the wait form does not stay open after a failed
            ' query.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
#End Region

#Region "Event"
    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnTai_Click(sender As Object, e As EventArgs) Handles btnTai.Click
        Load()
    End Sub

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        ExportGirdControlToFile(grcDanhSach)
    End Sub

    ''' <summary>
    ''' Marks each checked registration as cancelled (Huy_dang_ky = 1) and keeps the row. An empty
    ''' selection stops before the wait form opens. Each row sends its own statement, so if one row
    ''' throws, the rows before it stay updated and the rest are skipped.
    ''' </summary>
    Private Sub btnHuyDangKy_Click(sender As Object, e As EventArgs) Handles btnHuyDangKy.Click
        Dim dt As DataTable
        Try
            dt = GetChonGirdView(grvDanhSach)
            If dt.Rows.Count = 0 Then
                MessageBox.Show("Bạn chưa chọn sinh viên nào", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormCaption("Đang xử lý...")
            For Each r As DataRow In dt.Rows
                Dim ID_mon_tc As Integer = r("ID_mon_tc")
                Dim ID_lop_tc As Integer = r("ID_lop_tc")
                Dim ID_sv As String = r("ID_sv")
                ' Doubling single quotes keeps a quote inside ID_sv from ending the SQL string
                ' literal.
                Dim str As String = "UPDATE STU_DanhSachLopTinChi SET Huy_dang_ky = 1 WHERE ID_SV='" & ID_sv.Replace("'", "''") & "' AND ID_lop_tc=" & ID_lop_tc
                Connect.Execute(str)
                ' Runs after the update for that same row, with False as the third argument.
                SaveLogDangKyAndUpdateDonGia(ID_sv, ID_lop_tc, False)
            Next
            ' Closed here so the wait form is gone before the completion message appears; Finally
            ' closes it again on every path.
            SplashScreenManager.CloseForm(False)
            MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the cancel button, but it removes the registration row entirely. That means the
    ''' row can no longer be picked up by a later query as a cancelled registration.
    ''' </summary>
    Private Sub btnXoaDangKy_Click(sender As Object, e As EventArgs) Handles btnXoaDangKy.Click
        Dim dt As DataTable
        Try
            dt = GetChonGirdView(grvDanhSach)
            If dt.Rows.Count = 0 Then
                MessageBox.Show("Bạn chưa chọn sinh viên nào", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormCaption("Đang xử lý...")
            For Each r As DataRow In dt.Rows
                Dim ID_mon_tc As Integer = r("ID_mon_tc")
                Dim ID_lop_tc As Integer = r("ID_lop_tc")
                Dim ID_sv As String = r("ID_sv")
                ' Xóa SV ra khỏi STU_DanhSachLopTinChi
                Dim str As String = "DELETE STU_DanhSachLopTinChi WHERE ID_SV='" & ID_sv.Replace("'", "''") & "' AND ID_lop_tc=" & ID_lop_tc
                Connect.Execute(str)
                ' Update đơn giá
                SaveLogDangKyAndUpdateDonGia(ID_sv, ID_lop_tc, False)
            Next
            ' Closes the wait form before "Hoàn thành" is shown; Finally also covers the error
            ' path.
            SplashScreenManager.CloseForm(False)
            MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

#End Region

End Class
