' Bulk actions and filters for the form's two grids, grvDanhSach and grvDanhSachChon, both bound
' to DataViews that share columns such as Chon, ID_lop_tc, Ngay_ket_thuc and Pham_vi. Delete
' removes checked subjects from the database, but only after a full scan finds no locked checked
' row, and then both lists are reloaded. Other buttons clear Chon on the rows the grid filter
' leaves visible, or fill a column with one scalar database call per matched row while a wait form
' shows progress. Lookup changes reload a list through LoadDaChon or LoadChon, and the Delete key
' clears a lookup.
Imports DevExpress.Data
Imports DevExpress.Utils.MVVM.Services
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSplashScreen
Imports ESS.Business
Imports ESS.DBManager
Imports ESSConnect
Imports TorvoLor
Imports ESSUtility
Imports Newtonsoft.Json
Imports Spire.Xls
Partial Public Class lorlaVia_ChonMon
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in two passes: the first pass only checks for locks, and the second pass asks for
    ''' confirmation and then deletes. If rows 0 and 2 are checked and row 2 is locked, the message
    ''' shows and nothing is deleted.
    ''' </summary>
    Private Sub btnXoaNhieu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnXoaNhieu.ItemClick
        Try

            Dim mdv As DataView = grvDanhSach.DataSource

            For i As Integer = mdv.Count - 1 To 0 Step -1
                If mdv(i)("Chon") Then
                    If mdv(i)("isLock") Then
                        Thongbao("Môn này đã khóa, không thể xóa nữa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                End If
            Next

            If MessageBox.Show("Xác nhận xóa lớp này ?", "Xác nhận thao tác", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' Walks backward through the rows. For each checked row it logs the delete,
                ' deletes the TCT_DotThi_Mon row by ID_dot_thi_mon, then deletes that period's
                ' TCT_DotThi_Phong and TCT_DotThi_DuKienMoPhong rows for the same ID_mon.
                For i As Integer = mdv.Count - 1 To 0 Step -1
                    If mdv(i)("Chon") Then
                        'Xóa
                        Try
                            SaveLog(701037, LoaiSuKien.Xoa, gobjUser.FullName + " xóa môn " & mdv(i)("Ten_mon") & " khỏi đợt")
                            Connect.Execute("DELETE TCT_DotThi_Mon WHERE ID_dot_thi_mon = " & mdv(i)("ID_dot_thi_mon"))
                            ' The two DELETE statements are sent as one batch, separated by a line
                            ' break. Both use {0} as ID_dot_thi and {1} as ID_mon.
                            Connect.Execute(String.Format("DELETE TCT_DotThi_Phong WHERE ID_dot_thi = {0} AND ID_mons = {1}
DELETE TCT_DotThi_DuKienMoPhong WHERE ID_dot_thi = {0} AND ID_mons = {1}", mdv(i)("ID_dot_thi"), mdv(i)("ID_mon")))
                        Catch ex As Exception
                            ' A failing row shows its error, and the loop goes on to the next row,
                            ' so earlier deletes stay done.
                            MessageBox.Show(ex.Message)
                        End Try
                    End If
                Next
                ' Both lists are reloaded after the loop, so each grid shows the database state,
                ' including any rows that failed to delete.
                LoadDaChon()
                LoadChon()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' GetFilteredGirdView returns the rows that pass the current grid filter. Any row in the full
    ''' DataView whose ID_lop_tc appears there gets Chon set to False, and hidden rows keep their
    ''' check.
    ''' </summary>
    Private Sub btnBoChonDanhSach_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnBoChonDanhSach.ItemClick
        Try
            Dim mdv As DataView = grvDanhSach.DataSource
            Dim view As DataTable

            view = GetFilteredGirdView(grvDanhSach).ToTable
            For i As Integer = 0 To mdv.Count - 1
                Dim row_ As DataRow()

                ' An empty array means no visible row has this ID_lop_tc. If two rows share an ID
                ' and only one is visible, both are unchecked.
                row_ = view.Select("ID_lop_tc = " & mdv(i)("ID_lop_tc"))
                If row_.Length > 0 Then
                    mdv(i)("Chon") = False
                End If
            Next

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same matching as the grvDanhSach handler, applied to grvDanhSachChon.
    ''' </summary>
    Private Sub btnBoChonNhieu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnBoChonNhieu.ItemClick
        Try
            Dim mdv As DataView = grvDanhSachChon.DataSource
            Dim view As DataTable

            view = GetFilteredGirdView(grvDanhSachChon).ToTable
            For i As Integer = 0 To mdv.Count - 1
                Dim row_ As DataRow()

                row_ = view.Select("ID_lop_tc = " & mdv(i)("ID_lop_tc"))
                If row_.Length > 0 Then
                    mdv(i)("Chon") = False
                End If
            Next

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills Ngay_ket_thuc on grvDanhSachChon rows whose ID_lop_tc appears in the table from
    ''' GetChonGirdView. Each match runs one SELECT of the scalar function and passes a five-minute
    ''' cache expiry.
    ''' </summary>
    Private Sub btnLoadNgayKetThuc_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnLoadNgayKetThuc.ItemClick
        Try
            Try
                Dim mdv As DataView = grvDanhSachChon.DataSource
                Dim view As DataTable
                view = GetChonGirdView(grvDanhSachChon)
                ' Exit Sub still runs the outer Finally, so CloseForm(False) is called even though
                ' the wait form was never shown.
                If view.Rows.Count = 0 Then
                    MessageBox.Show("Bạn chưa tích chọn lớp nào", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                For i As Integer = 0 To mdv.Count - 1
                    ' Progress counts every row in the view, not only the matched ones. With 50
                    ' rows and 3 matches, the wait form still counts through to "50 / 50".
                    SplashScreenManager.Default.SetWaitFormDescription("Tiến độ: " & i + 1 & " / " & mdv.Count)
                    Dim row_ As DataRow()
                    row_ = view.Select("ID_lop_tc = " & mdv(i)("ID_lop_tc"))
                    If row_.Length > 0 Then
                        ' Rows(0)(0) reads the single value the scalar function returns for this
                        ' ID_lop_tc.
                        mdv(i)("Ngay_ket_thuc") = Connect.SelectTable("SELECT dbo.getNgayKetThucLopTinChi(" & mdv(i)("ID_lop_tc") & ")", False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)
                    End If
                Next
            Catch ex As Exception
                ' The inner Catch shows the error and stops the loop. Rows already filled keep
                ' their new values, and the outer Finally still closes the wait form.
                MessageBox.Show(ex.Message)
            End Try
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub


    ''' <summary>
    ''' Same loop as the end-date handler on grvDanhSachChon, but writes Pham_vi from
    ''' getTenLopHanhChinhByLopTinChi.
    ''' </summary>
    Private Sub btnLoadPhamViLop_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnLoadPhamViLop.ItemClick
        Try
            Try
                Dim mdv As DataView = grvDanhSachChon.DataSource
                Dim view As DataTable
                view = GetChonGirdView(grvDanhSachChon)
                If view.Rows.Count = 0 Then
                    MessageBox.Show("Bạn chưa tích chọn lớp nào", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                For i As Integer = 0 To mdv.Count - 1
                    SplashScreenManager.Default.SetWaitFormDescription("Tiến độ: " & i + 1 & " / " & mdv.Count)
                    Dim row_ As DataRow()
                    row_ = view.Select("ID_lop_tc = " & mdv(i)("ID_lop_tc"))
                    If row_.Length > 0 Then
                        mdv(i)("Pham_vi") = Connect.SelectTable("SELECT dbo.getTenLopHanhChinhByLopTinChi(" & mdv(i)("ID_lop_tc") & ")", False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)
                    End If
                Next
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub


    ''' <summary>
    ''' Same as the grvDanhSachChon end-date handler, but reads and writes grvDanhSach. The button
    ''' name differs only by its trailing underscore.
    ''' </summary>
    Private Sub btnLoadNgayKetThuc__ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnLoadNgayKetThuc_.ItemClick
        Try
            Try
                Dim mdv As DataView = grvDanhSach.DataSource
                Dim view As DataTable
                view = GetChonGirdView(grvDanhSach)
                If view.Rows.Count = 0 Then
                    MessageBox.Show("Bạn chưa tích chọn lớp nào", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                For i As Integer = 0 To mdv.Count - 1
                    SplashScreenManager.Default.SetWaitFormDescription("Tiến độ: " & i + 1 & " / " & mdv.Count)
                    Dim row_ As DataRow()
                    row_ = view.Select("ID_lop_tc = " & mdv(i)("ID_lop_tc"))
                    If row_.Length > 0 Then
                        mdv(i)("Ngay_ket_thuc") = Connect.SelectTable("SELECT dbo.getNgayKetThucLopTinChi(" & mdv(i)("ID_lop_tc") & ")", False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)
                    End If
                Next
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the grvDanhSachChon Pham_vi handler, applied to grvDanhSach.
    ''' </summary>
    Private Sub btnLoadPhamViLop__ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnLoadPhamViLop_.ItemClick
        Try
            Try
                Dim mdv As DataView = grvDanhSach.DataSource
                Dim view As DataTable
                view = GetChonGirdView(grvDanhSach)
                If view.Rows.Count = 0 Then
                    MessageBox.Show("Bạn chưa tích chọn lớp nào", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
                For i As Integer = 0 To mdv.Count - 1
                    SplashScreenManager.Default.SetWaitFormDescription("Tiến độ: " & i + 1 & " / " & mdv.Count)
                    Dim row_ As DataRow()
                    row_ = view.Select("ID_lop_tc = " & mdv(i)("ID_lop_tc"))
                    If row_.Length > 0 Then
                        mdv(i)("Pham_vi") = Connect.SelectTable("SELECT dbo.getTenLopHanhChinhByLopTinChi(" & mdv(i)("ID_lop_tc") & ")", False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)
                    End If
                Next
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the splitter at half the form width on every resize. A width of 1000 gives 500.
    ''' </summary>
    Private Sub lorlaVia_ChonMon_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Try
            Dim doubleWidth As Double = Me.Width
            SplitDoiTuongThiLopTinChi.SplitterPosition = doubleWidth / 2
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' A change in either the period or the site lookup reloads through LoadDaChon, and load errors
    ''' are swallowed.
    ''' </summary>
    Private Sub luDot_EditValueChanged(sender As Object, e As EventArgs) Handles luDot.EditValueChanged, luID_co_so.EditValueChanged
        Try
            LoadDaChon()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The selection-side period and site lookups reload through LoadChon instead, and errors are
    ''' swallowed.
    ''' </summary>
    Private Sub luDot_chon_EditValueChanged(sender As Object, e As EventArgs) Handles luDot_chon.EditValueChanged, luID_co_so_chon.EditValueChanged
        Try
            LoadChon()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Pressing Delete clears the lookup. Setting EditValue to Nothing raises EditValueChanged,
    ''' which reloads the list.
    ''' </summary>
    Private Sub luDot_KeyDown(sender As Object, e As KeyEventArgs) Handles luDot.KeyDown
        If e.KeyCode = Keys.Delete Then
            luDot.EditValue = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Delete clears the selection-side period lookup, and its change handler then calls LoadChon.
    ''' </summary>
    Private Sub luDot_chon_KeyDown(sender As Object, e As KeyEventArgs) Handles luDot_chon.KeyDown
        If e.KeyCode = Keys.Delete Then
            luDot_chon.EditValue = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Delete clears the site lookup, which reloads through LoadDaChon.
    ''' </summary>
    Private Sub luID_co_so_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_co_so.KeyDown
        If e.KeyCode = Keys.Delete Then
            luID_co_so.EditValue = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Delete clears the selection-side site lookup, which reloads through LoadChon.
    ''' </summary>
    Private Sub luID_co_so_chon_chon_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_co_so_chon.KeyDown
        If e.KeyCode = Keys.Delete Then
            luID_co_so_chon.EditValue = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The faculty filter is wired to LoadDaChon in the same way as the period and site lookups.
    ''' </summary>
    Private Sub luID_khoa_EditValueChanged(sender As Object, e As EventArgs) Handles luID_khoa.EditValueChanged
        Try
            LoadDaChon()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The department filter also reloads through LoadDaChon.
    ''' </summary>
    Private Sub luID_bm_EditValueChanged(sender As Object, e As EventArgs) Handles luID_bm.EditValueChanged
        Try
            LoadDaChon()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The selection-side faculty filter reloads through LoadChon.
    ''' </summary>
    Private Sub luID_khoa_chon_EditValueChanged(sender As Object, e As EventArgs) Handles luID_khoa_chon.EditValueChanged
        Try
            LoadChon()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The selection-side department filter reloads through LoadChon.
    ''' </summary>
    Private Sub luID_bm_chon_EditValueChanged(sender As Object, e As EventArgs) Handles luID_bm_chon.EditValueChanged
        Try
            LoadChon()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Delete clears the faculty lookup, and its EditValueChanged handler reloads through
    ''' LoadDaChon.
    ''' </summary>
    Private Sub luID_khoa_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_khoa.KeyDown
        If e.KeyCode = Keys.Delete Then
            luID_khoa.EditValue = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Delete clears the department lookup, which reloads through LoadDaChon.
    ''' </summary>
    Private Sub luID_bm_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_bm.KeyDown
        If e.KeyCode = Keys.Delete Then
            luID_bm.EditValue = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Delete clears the selection-side faculty lookup, which reloads through LoadChon.
    ''' </summary>
    Private Sub luID_khoa_chon_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_khoa_chon.KeyDown
        If e.KeyCode = Keys.Delete Then
            luID_khoa_chon.EditValue = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Delete clears the selection-side department lookup, which reloads through LoadChon.
    ''' </summary>
    Private Sub luID_bm_chon_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_bm_chon.KeyDown
        If e.KeyCode = Keys.Delete Then
            luID_bm_chon.EditValue = Nothing
        End If
    End Sub
End Class
