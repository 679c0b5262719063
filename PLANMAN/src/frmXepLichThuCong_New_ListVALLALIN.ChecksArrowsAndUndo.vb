' Handles the schedule form's check buttons, its panel arrow buttons, the room tab, undo and redo
' of event edits, and clearing filter lookups with the Delete key. The check buttons pass the
' form's loaded event list, credit-class list, semester, year and registration term to modal
' report forms. Undo and Redo share two lists used as stacks. Each takes the newest saved state
' from one list and pushes a copy of the event's current state onto the other. It then saves the
' taken state through the business layer and writes it into both the grid's DataView row and the
' matching object in mListSuKien, so the grid, the in-memory list and the store stay in step.
Imports DevExpress.XtraBars
Imports ESS.Bussines
Imports ESS.Utility
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports ESS

Partial Public Class frmXepLichThuCong_New_ListVALLALIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the report form from the loaded event and credit-class lists plus semester, year and
    ''' registration term, and shows it modally centred on screen, so the user must close it before
    ''' going on.
    ''' </summary>
    Private Sub btnKiemTraLopChuaXepLich_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKiemTraLopChuaXepLich.ItemClick
        Try
            ' Any error while building or showing the report is shown to the user, here and in the
            ' other check buttons.
            Dim frm As New lorlaVia_ThongKeLopChuaCoLich(mListSuKien, mListLopTinChi, mHoc_ky, mNam_hoc, Ky_dang_ky)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnKiemTraGiaoVienDayKhacCoSo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKiemTraGiaoVienDayKhacCoSo.ItemClick
        Try
            ' Same pattern as the other checks, but this constructor takes only the two lists,
            ' semester and year, with no registration term.
            Dim frm As New lorlaVia_ThongKeGiaoVienDayNhieuCoSo(mListSuKien, mListLopTinChi, mHoc_ky, mNam_hoc)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnKiemTraLichTrungNgayNghiLe_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKiemTraLichTrungNgayNghiLe.ItemClick
        Try
            ' Here the registration term comes before semester and year in the constructor's
            ' argument order.
            Dim frm As New lorlaVia_ThongKeLichTrungNgayNghiLe(mListSuKien, mListLopTinChi, Ky_dang_ky, mHoc_ky, mNam_hoc)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnSaoChepSuKienLopTinChi_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnSaoChepSuKienLopTinChi.ItemClick
        Try
            ' Copying works on the credit class of one event, so a focused event row is required;
            ' without one the user is asked to pick an event and nothing opens.
            If grvSuKien.GetFocusedDataRow Is Nothing Then
                Thongbao("Vui lòng chọn một sự kiện", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The class ID is read from the focused row as Integer, then passed to the copy form
            ' as a string together with the registration term.
            Dim ID_lop_tc As Integer = grvSuKien.GetFocusedDataRow()("ID_lop_tc")
            Dim frm As New lorlaVia_SaoChepSuKienLopTinChi(Ky_dang_ky, CStr(ID_lop_tc))
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        ' Up shows both panels of SplitContainerControlLich_PhamVi; Down below collapses it to
        ' Panel1 only.
        SplitContainerControlLich_PhamVi.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Both
    End Sub

    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        SplitContainerControlLich_PhamVi.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel1
    End Sub

    Private Sub btnLeft_Click(sender As Object, e As EventArgs) Handles btnLeft.Click
        SplitContainerControl_Main.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Both
        ' When the second main panel reappears, SplitContainerControlGiaoVien_PhongHoc takes the
        ' splitter position of SplitContainerControlTiet_DanhMucTuan so the two splitters line up.
        SplitContainerControlGiaoVien_PhongHoc.SplitterPosition = SplitContainerControlTiet_DanhMucTuan.SplitterPosition

    End Sub

    Private Sub btnRight_Click(sender As Object, e As EventArgs) Handles btnRight.Click
        ' Right hides the second main panel and leaves Panel1 only; splitter positions are not
        ' changed.
        SplitContainerControl_Main.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel1

    End Sub

    Private Sub TabPanePhong_Click(sender As Object, e As EventArgs) Handles TabPanePhong.Click
        Try
            ' With no focused event, the room schedule for the week selected in cmbTuanHienTai is
            ' loaded with room ID 0.
            If IsNothing(grvSuKien.GetFocusedDataRow()) Then
                LoadLichPhongHoc(GetTuanThuByID_kh(cmbTuanHienTai.SelectedValue), 0)
            Else
                ' ID_phong falls back to 0 when the cell is not numeric, for example DBNull. Only
                ' a positive ID is passed on, so 0 and negative values both load with 0.
                Dim ID_phong As Integer = IIf(IsNumeric(grvSuKien.GetFocusedDataRow()("ID_phong")), grvSuKien.GetFocusedDataRow()("ID_phong"), 0)
                If ID_phong > 0 Then
                    LoadLichPhongHoc(GetTuanThuByID_kh(cmbTuanHienTai.SelectedValue), ID_phong)
                Else
                    LoadLichPhongHoc(GetTuanThuByID_kh(cmbTuanHienTai.SelectedValue), 0)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub btn_Undo_Click(sender As Object, e As EventArgs) Handles btn_Undo.Click
        Undo()
    End Sub

    Private Sub btn_Redo_Click(sender As Object, e As EventArgs) Handles btn_Redo.Click
        Redo()
    End Sub
    Private Sub Undo() 'Quay lại
        Try
            ' With an empty undo list the user is told nothing can be reverted; the Finally block
            ' still runs on this early exit.
            If (mListSuKienThayDoi.Count = 0) Then
                MessageBox.Show("Không ghi nhận bản ghi thay đổi nào, không thể hoàn tác", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Loading...")
            ' The last element is the newest recorded state, so undo works last-in, first-out.
            Dim objModel As Su_kienModel = mListSuKienThayDoi(mListSuKienThayDoi.Count - 1)
            ' The current state is looked up by ID and copied onto the redo list before it is
            ' overwritten below, so Redo can bring it back. If no event has that ID, Copy fails
            ' and the error is shown.
            Dim objModelOld As Su_kienModel = mListSuKien.Where(Function(x) x.ID.Equals(objModel.ID)).FirstOrDefault()
            mListSuKienReThayDoi.Add(objModelOld.Copy())
            ' Saves the recorded state for the school year before the grid row and the in-memory
            ' object are changed.
            mbllThoiKhoaBieu.bllSuKienTinChi.Update(objModel, mNam_hoc)
            Dim dv As DataView = grvSuKien.DataSource
            For i As Integer = 0 To dv.Count - 1
                If dv(i)("ID") = objModel.ID Then
                    ' Thu and Tiet are cleared first so an event with no day or period (value -1)
                    ' ends with blank cells.
                    dv(i)("Thu") = String.Empty
                    dv(i)("Tiet") = String.Empty
                    dv(i)("So_tiet") = objModel.So_tiet
                    dv(i)("ID_cb") = objModel.ID_cb
                    dv(i)("ID_phong") = objModel.ID_phong
                    dv(i)("Ho_ten") = objModel.Ho_ten
                    dv(i)("Ma_cb") = objModel.Ma_cb
                    dv(i)("Tu_tuan") = objModel.Tu_tuan
                    dv(i)("Den_tuan") = objModel.Den_tuan
                    dv(i)("So_phong") = objModel.So_phong
                    If objModel.Tiet > -1 Then
                        ' Tiet is zero-based and shown as a one-based range: Tiet 2 with So_tiet 3
                        ' gives "3-5".
                        dv(i)("Tiet") = objModel.Tiet + 1 & "-" & objModel.Tiet + objModel.So_tiet
                    End If
                    If objModel.Thu > -1 Then
                        ' Thu is shown offset by 2, so Thu 0 shows as 2 and Thu 5 as 7.
                        dv(i)("Thu") = objModel.Thu + 2
                    End If
                    ' Thu 6 gives 8, which is shown as "CN" instead. Thu -1 gives 1, and its cell
                    ' stays blank from the clearing step above.
                    If (objModel.Thu + 2).Equals(8) Then
                        dv(i)("Thu") = "CN"
                    End If
                    ' The matching object in mListSuKien is updated field by field, so it holds
                    ' the current state for the next undo or redo.
                    Dim objOld As Su_kienModel = mListSuKien.Where(Function(x) x.ID.Equals(objModel.ID)).FirstOrDefault()
                    objOld.Thu = objModel.Thu
                    objOld.Tiet = objModel.Tiet
                    objOld.So_tiet = objModel.So_tiet
                    objOld.ID_cb = objModel.ID_cb
                    objOld.ID_phong = objModel.ID_phong
                    objOld.Ho_ten = objModel.Ho_ten
                    objOld.Ma_cb = objModel.Ma_cb
                    objOld.Tu_tuan = objModel.Tu_tuan
                    objOld.Den_tuan = objModel.Den_tuan
                    objOld.So_phong = objModel.So_phong
                    ' Only the first row with a matching ID is updated.
                    Exit For
                End If
            Next
            ' The applied state leaves the undo list only after it is saved and shown, so an
            ' exception before this point leaves it in the list.
            mListSuKienThayDoi.Remove(objModel)
            ' Reruns the grid's focused-row handler directly, with Nothing for sender and args,
            ' after the row values have changed.
            crdSuKien_FocusedRowChanged(Nothing, Nothing)


        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' The wait form is closed on every path, including errors and the early exit.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Works like Undo with the lists swapped: it takes the newest state from mListSuKienReThayDoi,
    ''' pushes the current state onto mListSuKienThayDoi, then saves and shows the taken state the
    ''' same way Undo does.
    ''' </summary>
    Private Sub Redo() 'Thực hiện lại
        Try
            If (mListSuKienReThayDoi.Count = 0) Then
                ' Shows the same message text as Undo when the redo list is empty.
                MessageBox.Show("Không ghi nhận bản ghi thay đổi nào, không thể hoàn tác", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Loading...")
            Dim objModel As Su_kienModel = mListSuKienReThayDoi(mListSuKienReThayDoi.Count - 1)
            Dim objModelOld As Su_kienModel = mListSuKien.Where(Function(x) x.ID.Equals(objModel.ID)).FirstOrDefault()
            ' Pushing the current state onto the undo list lets an Undo after this Redo return to
            ' the state before it.
            mListSuKienThayDoi.Add(objModelOld.Copy())
            mbllThoiKhoaBieu.bllSuKienTinChi.Update(objModel, mNam_hoc)
            Dim dv As DataView = grvSuKien.DataSource
            For i As Integer = 0 To dv.Count - 1
                If dv(i)("ID") = objModel.ID Then
                    dv(i)("Thu") = String.Empty
                    dv(i)("Tiet") = String.Empty
                    dv(i)("So_tiet") = objModel.So_tiet
                    dv(i)("ID_cb") = objModel.ID_cb
                    dv(i)("ID_phong") = objModel.ID_phong
                    dv(i)("Ho_ten") = objModel.Ho_ten
                    dv(i)("Ma_cb") = objModel.Ma_cb
                    dv(i)("Tu_tuan") = objModel.Tu_tuan
                    dv(i)("Den_tuan") = objModel.Den_tuan
                    dv(i)("So_phong") = objModel.So_phong
                    If objModel.Tiet > -1 Then
                        dv(i)("Tiet") = objModel.Tiet + 1 & "-" & objModel.Tiet + objModel.So_tiet
                    End If
                    If objModel.Thu > -1 Then
                        dv(i)("Thu") = objModel.Thu + 2
                    End If
                    If (objModel.Thu + 2).Equals(8) Then
                        dv(i)("Thu") = "CN"
                    End If
                    Dim objOld As Su_kienModel = mListSuKien.Where(Function(x) x.ID.Equals(objModel.ID)).FirstOrDefault()
                    objOld.Thu = objModel.Thu
                    objOld.Tiet = objModel.Tiet
                    objOld.So_tiet = objModel.So_tiet
                    objOld.ID_cb = objModel.ID_cb
                    objOld.ID_phong = objModel.ID_phong
                    objOld.Ho_ten = objModel.Ho_ten
                    objOld.Ma_cb = objModel.Ma_cb
                    objOld.Tu_tuan = objModel.Tu_tuan
                    objOld.Den_tuan = objModel.Den_tuan
                    objOld.So_phong = objModel.So_phong
                    Exit For
                End If
            Next
            ' Removed only after the save and the grid update succeed, as in Undo.
            mListSuKienReThayDoi.Remove(objModel)
            crdSuKien_FocusedRowChanged(Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub luID_co_so_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_co_so.KeyDown
        ' Delete clears the lookup's value and leaves that filter unset; the lookups below follow
        ' the same rule.
        If e.KeyCode = Keys.Delete Then
            luID_co_so.EditValue = Nothing
        End If
    End Sub

    Private Sub luID_he_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_he.KeyDown
        If e.KeyCode = Keys.Delete Then
            luID_he.EditValue = Nothing
        End If
    End Sub

    Private Sub luID_khoa_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_khoa.KeyDown
        If e.KeyCode = Keys.Delete Then
            luID_khoa.EditValue = Nothing
        End If
    End Sub

    Private Sub luID_chuyen_nganh_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_chuyen_nganh.KeyDown
        If e.KeyCode = Keys.Delete Then
            luID_chuyen_nganh.EditValue = Nothing
        End If
    End Sub

    Private Sub luKhoa_hoc_KeyDown(sender As Object, e As KeyEventArgs) Handles luKhoa_hoc.KeyDown
        If e.KeyCode = Keys.Delete Then
            luKhoa_hoc.EditValue = Nothing
        End If
    End Sub

End Class
