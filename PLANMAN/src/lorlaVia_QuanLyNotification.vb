''' <summary>
''' Lists the notifications the current user created, optionally limited to a sent-date range, and
''' shows who received each one and whether they read it. It also lets the user add notifications,
''' delete them and remove single recipients. The form's Load event fills the lookup sources, runs
''' the Load method and only then sets mLoad, so the focus-change handler starts loading recipients
''' only after the first list is in place. The add and delete handlers call Load again to refresh
''' the list. When nothing matches, the list holds a placeholder row with ID -1, and the delete
''' handler ignores that row.
''' </summary>
Public Class lorlaVia_QuanLyNotification

    ''' <summary>
    ''' Stays False until the first Load has finished, so focus changes raised while the grid is
    ''' first bound do not start a recipient query.
    ''' </summary>
    Dim mLoad As Boolean = False

    Public Sub New()

        InitializeComponent()
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnLoc_Click(sender As Object, e As EventArgs) Handles btnLoc.Click
        ' Reruns the query with the current date-picker settings.
        Load()
    End Sub

    Private Sub grvDanhSach_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvDanhSach.FocusedRowChanged

        Try
            If Not mLoad Then Exit Sub
            Dim _drow As DataRow = grvDanhSach.GetFocusedDataRow
            If IsNothing(_drow) Then
                Exit Sub
            End If

            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True)
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

            ' Joins the recipients of the focused notification to the staff table for code and
            ' name, ordered by receipt date. CInt ensures only an integer is placed into the SQL
            ' text.
            Dim _query As String = "SELECT a.*, b.Ma_cb, b.Ho_ten FROM Plan_ThongBao_NguoiNhan a JOIN 
PLAN_GiaoVien b ON a.ID_cb_nhan = b.ID_cb 
WHERE a.ID_thong_bao = " & CInt(_drow("ID_thong_bao")) & "
" & "ORDER BY a.Ngay_nhan"
            grcDanhSachNguoiNhan.DataSource = ESSConnect.Connect.SelectTable(_query, False, ESSConnect.CacheConnect.CacheExpiryTime.ExpiryTime_60)

        Catch ex As Exception

        Finally
            ' Runs even when the query throws; the empty Catch leaves the recipient grid showing
            ' its previous data.
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub btnThemThongBao_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnThemThongBao.ButtonClick
        Try
            Dim _frf As New lorlaVia_NotificationItem()
            _frf.StartPosition = FormStartPosition.CenterScreen
            _frf.ShowDialog()
            ' The dialog signals a saved change through Tag, and the list is reloaded only in that
            ' case.
            If _frf.Tag Then
                Load()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnXoaThongBao_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnXoaThongBao.ButtonClick

        Try
            Dim _drow As DataRow = grvDanhSach.GetFocusedDataRow
            ' ID -1 marks the placeholder row that Load adds when no notifications exist, so there
            ' is nothing to delete.
            If IsNothing(_drow) OrElse CInt(_drow("ID_thong_bao")) = -1 Then
                Exit Sub
            End If

            If MessageBox.Show("Xác nhận xóa thông báo này, những người khác sẽ không còn nhìn thấy thông báo này nữa?", "Xác nhận",
               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                NotificationDelete(_drow("ID_thong_bao"))
                MessageBox.Show("Thành công", "Xác nhận",
                   MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' A full reload is used so the deleted notification and its read counts leave the
                ' list.
                Load()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnXoaThongBaoNguoiNhan_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnXoaThongBaoNguoiNhan.ButtonClick

        Try
            Dim _drow As DataRow = grvDanhSachNguoiNhan.GetFocusedDataRow
            If IsNothing(_drow) Then
                Exit Sub
            End If

            If MessageBox.Show("Xác nhận xóa thông báo này, những người khác sẽ không còn nhìn thấy thông báo này nữa?", "Xác nhận",
              MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                ' The recipient row is removed by its own ID and then dropped from the grid
                ' locally, so the read count in the main list changes only on the next Load.
                NotificationReceiverDelete(_drow("ID"))
                MessageBox.Show("Thành công", "Xác nhận",
                   MessageBoxButtons.OK, MessageBoxIcon.Information)

                grvDanhSachNguoiNhan.DeleteSelectedRows()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lorlaVia_QuanLyNotification_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The lookup sources are set before the first Load, so they are already in place when the
        ' rows are bound.
        luLoai_thong_bao.DataSource = GetLoaiThongBao()
        luCap_thong_bao.DataSource = GetCapDoThongBao()

        Load()

        ' Load contains no Await, so it has finished by this line even though it is declared
        ' Async.
        mLoad = True

    End Sub

    Private Async Sub Load()
        Try
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True)
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

            ' For each notification, the subquery counts read and total recipients, so 3 of 5 read
            ' becomes "3 / 5". The LEFT JOIN keeps notifications that have no recipients, and
            ' single quotes in the user ID are doubled.
            Dim _query As String = "SELECT a.*, Concat(x.SoLuongDaDoc,' / ', x.TongSo) AS So_luong_xem 
FROM Plan_ThongBao a LEFT JOIN 
( 
  SELECT b.ID_thong_bao, COUNT(CASE WHEN b.Da_doc = 1 THEN 1 END) AS SoLuongDaDoc, COUNT(*) AS TongSo 
  FROM Plan_ThongBao_NguoiNhan b 
  GROUP BY b.ID_thong_bao 
) x ON a.ID_thong_bao = x.ID_thong_bao 
" & String.Format("WHERE a.ID_cb_tao = '{0}'", Replace(Convert.ToString(gobjUser.UserID), "'", "''"))

            ' Load runs on the UI thread, so InvokeRequired is false here and the date filter
            ' applies to every list, the first one included.
            If Not Me.dtpTu_ngay.InvokeRequired Then
                If Me.dtpTu_ngay.Checked Then
                    ' The date compares as text in yyyy-MM-dd form, which includes the whole From
                    ' day from midnight.
                    _query &= String.Format(" AND a.Ngay_gui >= '{0}'", Me.dtpTu_ngay.Value.ToString("yyyy-MM-dd"))
                End If
            End If

            If Not Me.dtpDen_ngay.InvokeRequired Then
                If Me.dtpDen_ngay.Checked Then
                    ' The bound is midnight at the start of the next day, so notices sent at any
                    ' time on the chosen day are included when Ngay_gui carries a time.
                    _query &= String.Format(" AND a.Ngay_gui < '{0}'", Me.dtpDen_ngay.Value.Date.AddDays(1).ToString("yyyy-MM-dd"))
                End If
            End If

            _query &= "
ORDER BY a.Ngay_gui"

            Dim _dt As DataTable = ESSConnect.Connect.SelectTable(_query, False, ESSConnect.CacheConnect.CacheExpiryTime.ExpiryTime_60)
            ' An empty result gets one placeholder row with ID -1 and text in Tieu_de and
            ' Noi_dung, so the grid shows a message instead of nothing.
            If _dt.Rows.Count = 0 Then
                Dim _drow As DataRow = _dt.NewRow()
                _drow("ID_thong_bao") = -1
                _drow("Tieu_de") = "<Chưa có>"
                _drow("Noi_dung") = "<Chưa có thông báo nào được tạo>"
                _dt.Rows.Add(_drow)
            End If

            grcDanhSach.DataSource = _dt

        Catch ex As Exception


        Finally
            ' The wait form is closed whether or not the query succeeded.
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub
End Class
