Public Class lorlaVia_DanhSachKeHoachNam

    Dim khLop As New ESS.Bussines.KeHoachLop_BLL

    ''' <summary>
    ''' Errors from the first load of the year list are swallowed here, but LoadNam already catches
    ''' its own errors and shows them in a message box.
    ''' </summary>
    Private Sub lorlaVia_DanhSachKeHoachNam_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            LoadNam()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LoadNam()
        Try
            Dim dt = ESSConnect.Connect.SelectTable("SELECT * FROM dbo.PLAN_KeHoachNam ORDER BY Nam_hoc", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            ' With no year plans, a placeholder row with ID_kh 0 and Nam_hoc "Chưa có" is added so
            ' the grid shows something; focusing it loads weeks for ID 0.
            If dt.Rows.Count = 0 Then
                Dim r As DataRow = dt.NewRow()
                r("ID_kh") = 0
                r("Nam_hoc") = "Chưa có"
                dt.Rows.Add(r)
                grvDanhSachNam.ViewCaption = "Chưa có kế hoạch năm nào"
            Else
                ' For example, three rows give the caption "Có 3 kế hoạch năm".
                grvDanhSachNam.ViewCaption = "Có " & dt.Rows.Count & " kế hoạch năm"
            End If
            grcDanhSachNam.DataSource = dt
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub LoadTuan(ByVal ID_kh As Integer)
        Try
            Dim dt = ESSConnect.Connect.SelectTable("SELECT * FROM dbo.PLAN_KeHoachTuan WHERE ID_kh = " & ID_kh & " ORDER BY Tuan_thu", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            If dt.Rows.Count = 0 Then
                grvDanhSachTuan.ViewCaption = "Chưa có tuần nào trong kế hoạch năm"
            Else
                ' The year name comes from the focused year row, which matches ID_kh because
                ' LoadTuan is called only from the focus handler.
                grvDanhSachTuan.ViewCaption = "Kế hoạch năm " & grvDanhSachNam.GetFocusedDataRow.Item("Nam_hoc") & " có " & dt.Rows.Count & " tuần"
            End If
            grcDanhSachTuan.DataSource = dt
        Catch ex As Exception
            ' On failure the week grid is cleared and its caption reset, so weeks from the
            ' previously focused year are not left on screen.
            grcDanhSachTuan.DataSource = Nothing
            grvDanhSachTuan.ViewCaption = "Kế hoạch tuần"
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnKeHoachNam_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnKeHoachNam.ButtonClick
        Try
            Using frm As New frmLapKeHoachNamCreate
                ' The form-level khLop object is passed to the creation dialog each time it opens.
                frm.ShowDialog(khLop)
                ' A log entry (code 731, event Them) is written and the year list reloaded only
                ' when the dialog reports OK.
                If frm.OK Then
                    SaveLog(731, LoaiSuKien.Them, "Tạo kế hoạch năm " & frm.Nam_hoc)
                    LoadNam()
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Lỗi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub grvDanhSachNam_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvDanhSachNam.FocusedRowChanged
        Try
            ' With no focused row, such as on an empty grid, the week grid is cleared instead of
            ' loaded.
            If IsNothing(grvDanhSachNam.GetFocusedDataRow) Then
                grcDanhSachTuan.DataSource = Nothing
                grvDanhSachTuan.ViewCaption = "Kế hoạch tuần"
                Exit Sub
            End If
            ' Item returns an Object, which is converted implicitly to the Integer that LoadTuan
            ' expects.
            LoadTuan(grvDanhSachNam.GetFocusedDataRow.Item("ID_kh"))
        Catch ex As Exception

        End Try
    End Sub

End Class
