' A Windows form that lists the registration periods stored in PLAN_HocKyDangKy_TC, filtered by
' the term and school-year combos, and lets the user add, edit, delete, back up, restore, lock and
' unlock them. The form's Load event fills the combos and the lookup, then sets mLoad, so the
' combo handlers only query once setup is done. Each combo change calls Load to requery and stores
' the selection in a global. Every action on an existing period reads the focused grid row and
' tests Ky_dang_ky > 0, because Load adds a placeholder row with Ky_dang_ky 0 when nothing
' matches. Edit, add, delete, lock and unlock write a log entry under the same number 7213.
Imports ESS.Objects
Imports DevExpress.XtraGrid.Views.Base
Imports Newtonsoft.Json
Imports DevExpress.Data.DirectQuery
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports System.Data.SqlClient
Public Class lorlaVia_DanhSachDotDangKy
    ''' <summary>
    ''' Stays False while the form's Load event fills the combos, so any SelectedIndexChanged raised
    ''' during that filling is ignored and no query runs against half-initialised filters.
    ''' </summary>
    Dim mLoad As Boolean = False
    ''' <summary>
    ''' Only the delete handler uses this, and it creates a fresh instance on every click.
    ''' </summary>
    Private mcls As ESS.Bussines.HocKyDangKy_Bussines
    Private Sub lorlaVia_DanhSachDotDangKy_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)
        ' Only active classification types are offered in the lookup editor.
        Dim _sql As String = "SELECT ID_phan_loai, Ten_phan_loai from dmPhanLoaiKyDangKy WHERE isActive = 1"
        Dim dtPLDangKy As DataTable = ESSConnect.Connect.SelectTable(_sql, False, ESSConnect.CacheConnect.CacheExpiryTime.Low)
        luID_phan_loai.DataSource = dtPLDangKy
        ' Load() is not called here, so the grid stays empty until the first combo change after
        ' this point.
        mLoad = True
    End Sub
    Private Sub lorlaVia_DanhSachDotDangKy_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' The Delete key is handed to HandleCombo_Delkey for the whole form.
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub


    Private Sub cmbHoc_ky_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHoc_ky.SelectedIndexChanged
        Try
            If mLoad = False Then
                Exit Sub
            End If
            ' The grid is requeried before the global is updated, and any exception from either
            ' step is swallowed without a message.
            Load()
            getGlobalHocKy = cmbHoc_ky.SelectedValue
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbNam_hoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNam_hoc.SelectedIndexChanged
        Try
            If mLoad = False Then
                Exit Sub
            End If
            Load()
            getGlobalNamHoc = cmbNam_hoc.SelectedValue
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the WHERE clause from "1=1" plus one condition per non-empty combo, so an empty combo
    ''' drops that filter. For example, term text "2" with an empty year gives "1=1 AND Hoc_ky = 2",
    ''' which lists term 2 across all years. Non-numeric term text makes CInt throw, and the message
    ''' is shown through Thongbao.
    ''' </summary>
    Private Sub Load()
        Try
            Dim _where As String = "1=1"
            If cmbHoc_ky.Text <> "" Then
                _where += " AND Hoc_ky = " & CInt(cmbHoc_ky.Text)
            End If
            If cmbNam_hoc.Text <> "" Then
                ' Single quotes in the year text are doubled, so the value stays a single SQL
                ' string literal.
                _where += " AND Nam_hoc = '" & CStr(cmbNam_hoc.Text).Replace("'", "''") & "'"
            End If

            ' Newest year and term come first, and within a term the periods are in ascending
            ' order.
            Dim mSQL As String = " SELECT * FROM PLAN_HocKyDangKy_TC " & " WHERE " & _where & " ORDER BY Nam_hoc DESC,Hoc_ky DESC,Dot ASC"
            Dim dt As DataTable = ESSConnect.Connect.SelectTable(mSQL, False, ESSConnect.CacheConnect.CacheExpiryTime.Low)
            grcDanhSach.DataSource = dt
            grvDanhSach.ViewCaption = "Tổng số đợt: " & dt.Rows.Count
            ' A placeholder row with Ky_dang_ky 0 carries the hint text. Every handler that acts
            ' on a period treats Ky_dang_ky 0 as "no real row", so the grid is never empty for the
            ' user.
            If dt.Rows.Count = 0 Then
                Dim r As DataRow = dt.NewRow
                r("Ky_dang_ky") = 0
                r("Mo_ta_chi_tiet") = "Học kỳ năm học này chưa có đợt nào, <click> vào nút thêm để thêm đợt đầu tiên"
                dt.Rows.Add(r)
                grvDanhSach.ViewCaption = "Click vào nút thêm để thêm đợt đầu tiên cho học kỳ, năm học này"
            Else
                grvDanhSach.ViewCaption = "Tổng số đợt: " & dt.Rows.Count
            End If
            ' Columns are sized after both the data and any placeholder row are in place.
            grvDanhSach.BestFitColumns()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnSua_Click(sender As Object, e As EventArgs) Handles btnSua.Click
        Try
            Dim v As DataRow = grvDanhSach.GetFocusedDataRow
            ' The placeholder row's 0 routes to the create-first message instead of opening the
            ' editor.
            If v.Item("Ky_dang_ky") > 0 Then
                Dim frm As New lorlaVia_DotDangKyNew(v)
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.ShowDialog()
                ' The dialog reports success through Tag. CBool of an unset Tag (Nothing) is
                ' False, so closing without saving counts as a cancel.
                If CBool(frm.Tag) Then
                    Load()
                    Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    ' v still belongs to the DataTable that Load just replaced, so its Ky_dang_ky
                    ' is the value the row had before the edit.
                    SaveLog(7213, mdlEnumNConst.LoaiSuKien.Sua, gobjUser.UserName & " sửa kỳ đăng ký " & v("Ky_dang_ky"))
                End If
                frm.Dispose()
            Else
                Thongbao("Chưa có bản ghi nào, hãy tạo mới trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnThem_Click(sender As Object, e As EventArgs) Handles btnThem.Click
        Try
            Dim frm As New lorlaVia_DotDangKyNew
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If CBool(frm.Tag) Then
                Load()
                Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                SaveLog(7213, mdlEnumNConst.LoaiSuKien.Them, gobjUser.UserName & " thêm kỳ đăng ký ")
            End If
            frm.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnXoa_Click(sender As Object, e As EventArgs) Handles btnXoa.Click
        Try
            mcls = New ESS.Bussines.HocKyDangKy_Bussines
            Dim v As DataRow = grvDanhSach.GetFocusedDataRow
            ' The placeholder row is rejected here, before any confirmation is asked.
            If v.Item("Ky_dang_ky") > 0 Then
                If MessageBox.Show("Xác nhận, bạn muốn xóa đợt học này không ?", "Xác nhận", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    Dim objHocKy As New ESS.Objects.ESSHocKyDangKy
                    objHocKy.Dot = v("Dot")
                    objHocKy.Hoc_ky = v("Hoc_ky")
                    objHocKy.Nam_hoc = v("Nam_hoc")
                    objHocKy.Ky_dang_ky = v("Ky_dang_ky")
                    ' The existence check runs before the delete. When it returns True, nothing is
                    ' removed and the grid is not reloaded.
                    If mcls.KiemTra_HocKyDangKy_TonTai(objHocKy) = True Then
                        Thongbao("Kỳ đăng ký này đã tồn tại dữ liệu, không thể xóa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                    mcls.Xoa_ESSHocKyDangKy(objHocKy)
                    SaveLog(7213, mdlEnumNConst.LoaiSuKien.Xoa, gobjUser.UserName & " xóa kỳ đăng ký " & v("Ky_dang_ky"))
                    Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    ' The reload comes after the success message, so the grid is refreshed only
                    ' once the user has dismissed it.
                    Load()
                End If
            Else
                Thongbao("Không có bản ghi nào, hãy tạo mới trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnBackup_Click(sender As Object, e As EventArgs) Handles btnBackup.Click
        Try
            Dim r As DataRow = grvDanhSach.GetFocusedDataRow
            If r.Item("Ky_dang_ky") > 0 Then
                Dim msg As MsgBoxResult = MessageBox.Show("Xác nhận, tất cả dữ liệu sinh viên đăng ký của đợt này sẽ được lưu lại cho đến thời điểm này?", "Xác nhận backup dữ liệu", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If msg = MsgBoxResult.Yes Then
                    Dim ds As Date = Date.Now
                    ' The 14-digit timestamp suffix makes the backup table name unique per second.
                    ' A second backup within the same second would try to create an existing
                    ' table, and the inner Catch would report it.
                    Dim vds As String = ds.ToString("yyyyMMddHHmmss")
                    Try
                        ' SELECT INTO creates a new table holding a copy of the
                        ' STU_DanhSachLopTinChi rows whose credit class belongs to a subject of
                        ' this period. The period is reached through PLAN_LopTinChi_TC and
                        ' Plan_MonTinChi_TC.
                        ESSConnect.Connect.Execute(" SELECT * INTO STU_DanhSachLopTinChi_" & vds & " FROM " & vbCrLf &
                                                   " ( " & vbCrLf &
                                                   "     SELECT a.* FROM STU_DanhSachLopTinChi a JOIN " & vbCrLf &
                                                   "     PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN " & vbCrLf &
                                                   "     Plan_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc " & vbCrLf &
                                                   "     WHERE c.Ky_dang_ky = " & r!Ky_dang_ky & vbCrLf &
                                                   " ) x")
                        ' Records the backup: the period, the server time, the new table name, the
                        ' current user and the source table name.
                        ESSConnect.Connect.Execute("INSERT INTO PLAN_DanhSachKyDangKyBackup(Ky_dang_ky, Thoi_gian_backup, Ten_bang_backup, ID_cb, Ten_bang) VALUES (" & r!Ky_dang_ky & ", GETDATE(), N'STU_DanhSachLopTinChi_" & vds & "', '" & gobjUser.UserID & "', N'STU_DanhSachLopTinChi')")
                        MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        Thongbao("Có lỗi phát sinh, thử lại sau: " & ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End Try
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub btnRetore_Click(sender As Object, e As EventArgs) Handles btnRetore.Click
        Try
            Dim r As DataRow = grvDanhSach.GetFocusedDataRow
            If r.Item("Ky_dang_ky") > 0 Then
                ' The restore dialog receives the period and the source table name. The grid is
                ' not reloaded afterwards.
                Dim frm As New lorlaVia_RetoreDuLieuSinhVienDangKy(CInt(r!Ky_dang_ky), "STU_DanhSachLopTinChi")
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.ShowDialog()
                frm.Dispose()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the yearly plan list modally. This grid is not refreshed when it closes.
    ''' </summary>
    Private Sub btnKeHoachNamDanhSach_Click(sender As Object, e As EventArgs) Handles btnKeHoachNamDanhSach.Click
        Try
            Dim frm As New lorlaVia_DanhSachKeHoachNam
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            frm.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnKhoa_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnKhoa.ButtonClick
        Try
            Dim r As DataRow = grvDanhSach.GetFocusedDataRow()
            If r.Item("Ky_dang_ky") > 0 Then
                ' Only the user name is lowercased before the comparison, so the list entries must
                ' stay lowercase for a match.
                Dim allowedUsers = "supportuser,admin,siteadmin".Split(",")
                If Not allowedUsers.Contains(gobjUser.UserName.ToLower()) Then
                    MessageBox.Show("Bạn không có quyền thực hiện thao tác này", "Xác nhận", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                ' The flag is written first, then the log, then the notification. If the
                ' notification throws, the lock stays set and the grid is reloaded after the error is shown.
                ESSConnect.Connect.Execute("UPDATE dbo.PLAN_HocKyDangKy_TC SET lock_ds_lop = 1 WHERE Ky_dang_ky = " & r.Item("Ky_dang_ky"))
                SaveLog(7213, mdlEnumNConst.LoaiSuKien.Sua, gobjUser.UserName & " khóa dữ liệu đợt " & r("Dot") & " học kỳ " & r("Hoc_ky") & " năm học " & r("Nam_hoc") & " - Ky_dang_ky " & r("Ky_dang_ky"))
                Dim obj As New NotificationParam
                obj.Hoc_ky = r("Hoc_ky")
                obj.Nam_hoc = r("Nam_hoc")
                obj.Ky_dang_ky = r("Ky_dang_ky")
                Dim _notify As New Notification
                _notify.Tieu_de = "Khóa thời khoá biểu"
                _notify.Noi_dung = $"Thời khoá biểu học kỳ {r("Hoc_ky")} năm học {r("Nam_hoc")} đợt {r("Dot")} đã được quản trị khóa"
                _notify.Url = CStr(7213)
                ' The notification's Param is the term, year and period serialized to JSON, and
                ' its Url is the number 7213 as a string.
                _notify.Param = JsonConvert.SerializeObject(obj)
                mdlNotification.NotificationInsertByQuyen(_notify, 0)
                Load()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' The reload also runs after a failure, so the grid shows any lock flag already
            ' written before the exception.
            Load()
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the lock handler with lock_ds_lop set to 0. It uses the same user gate, the same
    ''' write-log-notify order and the same reload on error, so a failure after the UPDATE still
    ''' leaves the period unlocked.
    ''' </summary>
    Private Sub btnMoKhoa_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnMoKhoa.ButtonClick
        Try
            Dim r As DataRow = grvDanhSach.GetFocusedDataRow()
            If r.Item("Ky_dang_ky") > 0 Then
                Dim allowedUsers = "supportuser,admin,siteadmin".Split(",")
                If Not allowedUsers.Contains(gobjUser.UserName.ToLower()) Then
                    MessageBox.Show("Bạn không có quyền thực hiện thao tác này", "Xác nhận", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                ESSConnect.Connect.Execute("UPDATE dbo.PLAN_HocKyDangKy_TC SET lock_ds_lop = 0 WHERE Ky_dang_ky = " & r.Item("Ky_dang_ky"))
                SaveLog(7213, mdlEnumNConst.LoaiSuKien.Sua, gobjUser.UserName & " mở khóa dữ liệu đợt " & r("Dot") & " học kỳ " & r("Hoc_ky") & " năm học " & r("Nam_hoc") & " - Ky_dang_ky " & r("Ky_dang_ky"))
                Dim obj As New NotificationParam
                obj.Hoc_ky = r("Hoc_ky")
                obj.Nam_hoc = r("Nam_hoc")
                obj.Ky_dang_ky = r("Ky_dang_ky")
                Dim _notify As New Notification
                _notify.Tieu_de = "Mở khóa thời khoá biểu"
                _notify.Noi_dung = $"Thời khoá biểu học kỳ {r("Hoc_ky")} năm học {r("Nam_hoc")} đợt {r("Dot")} đã được quản trị mở khóa"
                _notify.Url = CStr(7213)
                _notify.Param = JsonConvert.SerializeObject(obj)
                mdlNotification.NotificationInsertByQuyen(_notify, 0)
                Load()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Load()
        End Try
    End Sub

    ''' <summary>
    ''' The log viewer opens modeless with the same number 7213 and is not disposed here.
    ''' </summary>
    Private Sub btnTraLog_Click(sender As Object, e As EventArgs) Handles btnTraLog.Click
        Try
            Dim frm As New lorlaVia_TraLog(7213)
            frm.Show()
        Catch ex As Exception

        End Try
    End Sub
End Class
