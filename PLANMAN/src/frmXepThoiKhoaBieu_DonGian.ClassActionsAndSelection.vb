' Handles the actions on the credit-class grid bgrvDanhSach: filtering it by luID_bm, passing
' checked classes on to inherit, deleting or cancelling checked classes, colouring cells for full
' classes and teacher clashes, and attaching or detaching the administrative classes listed in a
' credit class's ID_lops. Checked rows are read from the "Chon" column of the grid's DataView.
' Changes reach the database through ESSConnect.Connect or the business objects. Afterwards the
' grid is either reloaded with HienThiThoiKhoaBieu or patched in place. The shared event list
' mListSuKien feeds both the cell colouring and the clash check. The two side grids are rebuilt
' from mdtLop whenever the focused row changes.
Imports DevExpress.XtraEditors
Imports DevExpress.Spreadsheet
Imports DevExpress.Data
Imports DevExpress.XtraReports.UI
Imports System.Runtime.InteropServices
Imports ESS.Bussines
Imports ESS.Objects
Imports ESSConnect

Partial Public Class frmXepThoiKhoaBieu_DonGian
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only once loader is set and dtSouce exists. The filter is set on the grid's own
    ''' DataView, so later loops over bgrvDanhSach.DataSource see only the matching rows.
    ''' </summary>
    Private Sub luID_bm_EditValueChanged(sender As Object, e As EventArgs) Handles luID_bm.EditValueChanged
        Try
            If loader Then
                If Not IsNothing(dtSouce) Then
                    Dim dv As DataView = bgrvDanhSach.DataSource

                    ' EditValue is converted implicitly to Integer, so an empty value throws and
                    ' the message is shown by the Catch below.
                    Dim IDBoMon As Integer = luID_bm.EditValue
                    ' Any value of zero or less clears the filter and shows every row again.
                    If IDBoMon > 0 Then
                        dv.RowFilter = "ID_bm = " & IDBoMon

                    Else
                        dv.RowFilter = ""
                    End If

                End If
            End If

        Catch ex As Exception
            ThongBao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Works only on checked rows that are visible under the current filter. Their ID_lop_tc values
    ''' are joined into a comma list; for example, checked rows 12 and 15 give "12,15". The list is
    ''' passed, with the current lookup values, to the inherit dialog.
    ''' </summary>
    Private Sub btnKeThuaLop_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKeThuaLop.ItemClick
        Try

            Dim lopIDs = ""
            Dim mMonHocID = 0
            Dim objDangKy As frmChon_DotDangKy_KeThuaLopTinChi
            Dim dv As DataView = bgrvDanhSach.DataSource
            For i = 0 To dv.Count - 1
                If dv(i)("Chon") Then
                    ' mMonHocID stays 0 until the first checked row is read, so the same-subject
                    ' check only starts from the second checked row.
                    If mMonHocID > 0 Then
                        If dv(i)("ID_mon") <> mMonHocID Then
                            ThongBao("Vui lòng chọn các lớp cùng môn học")
                            Exit Sub
                        End If
                    End If

                    mMonHocID = dv(i)("ID_mon")
                    ' IIf adds a comma only once lopIDs already holds an ID, so the list never
                    ' starts with a comma.
                    lopIDs = IIf(lopIDs <> "", lopIDs & ",", "") & dv(i)("ID_lop_tc")
                End If

            Next
            If lopIDs = "" Then
                ThongBao("Vui lòng chọn danh sách lớp cần sao chép")
                Exit Sub
            Else
                objDangKy = New frmChon_DotDangKy_KeThuaLopTinChi(lopIDs, luDot.EditValue, luID_co_so.EditValue, luID_he.EditValue, luKhoa.EditValue, luKhoaHoc.EditValue, luID_chuyen_nganh.EditValue)
                objDangKy.ShowDialog()
            End If


        Catch ex As Exception
            ThongBao(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' A locked registration period stops the handler before anything is read. The check runs on a
    ''' detached copy from ToTable, so removing unchecked rows never touches the grid.
    ''' </summary>
    Private Sub btnXoaLop_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXoaLop.ItemClick
        Try
            If GetLockKyDangKy(luDot.EditValue) Then
                ThongBao("Dữ liệu đang được khóa, bạn không thể chỉnh sửa")
                Exit Sub
            End If

            Dim dtGrid As DataTable = CType(Me.bgrvDanhSach.DataSource, DataView).ToTable

            'Kiem tra xem co lop nao được chon chua
            For i = dtGrid.Rows.Count - 1 To 0 Step -1
                ' The loop walks backwards so that removing a row does not shift the indexes still
                ' to be visited.
                If Not dtGrid.Rows(i)("Chon") Then
                    dtGrid.Rows.Remove(dtGrid.Rows(i))
                End If
            Next

            If dtGrid.Rows.Count > 0 Then

                If Windows.Forms.DialogResult.Yes = MessageBox.Show("Bạn có chắc chắn muốn xóa những lớp tín chỉ này ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then
                    Dim coXoa As Boolean = False
                    For i = 0 To dtGrid.Rows.Count - 1
                        Dim lopTinChiID As Integer = dtGrid.Rows(i)("ID_lop_tc")

                        ' A class with any registered student is never deleted. Yes skips it and
                        ' goes on; No returns at once, reloading the grid if any class was
                        ' already deleted.
                        Dim queryCheck As String = "Select COUNT(ID_sv) AS SL FROM STU_DanhSachLopTinChi WHERE ID_lop_tc=" & lopTinChiID
                        ' COUNT without GROUP BY returns a single row, so SL carries the number of
                        ' students registered in this class.
                        Dim dtCheck = ESSConnect.Connect.SelectTable(queryCheck)
                        If dtCheck.Rows.Count > 0 Then

                            If IsNumeric(dtCheck.Rows(0)("SL")) Then
                                ' A count of zero means nobody is registered. Only then is the
                                ' class deleted through MonTinChi_Bussines and logged, and coXoa
                                ' is set.
                                If dtCheck.Rows(0)("SL") > 0 Then
                                    If Windows.Forms.DialogResult.Yes = MessageBox.Show("Lớp " & dtGrid.Rows(i)("Ten_lop_tc") & " này đã có sinh viên đăng ký, không thể xóa lớp này?, nhấn Yes để tiếp tục xóa các lớp còn lại, nhấn No để thoát tiến trình xóa!", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then
                                        Continue For
                                    Else
                                        ' The grid is reloaded on an early exit only if an earlier
                                        ' class in this batch was actually deleted.
                                        If coXoa Then HienThiThoiKhoaBieu()
                                        Exit Sub
                                    End If
                                Else
                                    Dim objBus As New MonTinChi_Bussines
                                    objBus.Xoa_ESSLopTinChi(lopTinChiID)
                                    SaveLog(70109, LoaiSuKien.Xoa, gobjUser.UserName & " xóa lớp tín chỉ " & dtGrid.Rows(i)("Ten_lop_tc") & " ID_lop_tc: " & lopTinChiID)
                                    coXoa = True
                                End If
                            End If

                        Else
                            Continue For
                        End If
                    Next
                    ' The reload and the success message happen only when at least one class was
                    ' deleted. If every chosen class had students, the handler ends without a
                    ' message.
                    If coXoa Then
                        HienThiThoiKhoaBieu()
                        MessageBox.Show("Thành công", "Thành công", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            Else
                ThongBao("Bạn chưa chọn lớp nào")
            End If

        Catch ex As Exception
            ThongBao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Cancelling marks classes instead of deleting them. Each checked row goes to
    ''' CapNhat_ESSHuyLop with flag 1 and one shared reason. Unlike deletion, no student count is
    ''' checked.
    ''' </summary>
    Private Sub btnHuyLop_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnHuyLop.ItemClick
        Try
            If GetLockKyDangKy(luDot.EditValue) Then
                ThongBao("Dữ liệu đang được khóa, bạn không thể chỉnh sửa")
                Exit Sub
            End If

            Dim dtGrid As DataTable = CType(Me.bgrvDanhSach.DataSource, DataView).ToTable

            'Kiem tra xem co lop nao được chon chua
            For i = dtGrid.Rows.Count - 1 To 0 Step -1
                If Not dtGrid.Rows(i).Item("Chon") Then
                    dtGrid.Rows.Remove(dtGrid.Rows(i))
                End If
            Next

            If dtGrid.Rows.Count > 0 Then

                If Windows.Forms.DialogResult.Yes = MessageBox.Show("Bạn có chắc chắn muốn hủy những lớp tín chỉ này ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then
                    Dim lopTinChiBus As New LopTinChi_Bussines(0)
                    ' The reason is asked for once, after the confirmation. InputBox returns an
                    ' empty string on Cancel, so cancelling is caught by the blank check below and
                    ' no class is updated.
                    Dim lyDoHuyLop = InputBox("Nhập lý do hủy lớp", "Nhập", "Mã cb " & gobjUser.UserName & " hủy lớp vì ...")
                    If lyDoHuyLop.Trim = "" Then
                        ThongBao("Không được bỏ trống lý do")
                        Exit Sub
                    End If
                    For i = 0 To dtGrid.Rows.Count - 1
                        Dim lopTinChiID As Integer = dtGrid.Rows(i)("ID_lop_tc")
                        lopTinChiBus.CapNhat_ESSHuyLop(lopTinChiID, 1, lyDoHuyLop)
                        SaveLog(70109, LoaiSuKien.Xoa, gobjUser.UserName & " hủy lớp tín chỉ " & dtGrid.Rows(i)("Ten_lop_tc") & " ID_lop_tc " & lopTinChiID)

                    Next
                    ' The reload runs after every cancellation, because each checked class is
                    ' updated without a per-row condition.
                    HienThiThoiKhoaBieu()
                    ThongBao("Thành công")
                End If
            Else
                ThongBao("Bạn chưa chọn lớp nào")
            End If

        Catch ex As Exception
            ThongBao(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Colours cells as the grid paints them. Exceptions are swallowed so that a bad value cannot
    ''' interrupt drawing.
    ''' </summary>
    Private Sub bgrvDanhSach_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles bgrvDanhSach.RowCellStyle
        Try
            If e.RowHandle >= 0 Then
                If e.Column.FieldName = "Si_so" Then
                    ' Si_so turns red once it reaches So_sv_max; for example, 40 of 40 is red and
                    ' 39 of 40 is not.
                    If CInt(bgrvDanhSach.GetRowCellValue(e.RowHandle, "Si_so")) >= CInt(bgrvDanhSach.GetRowCellValue(e.RowHandle, "So_sv_max")) Then
                        e.Appearance.ForeColor = Color.Red
                    End If
                End If
                If e.Column.FieldName.Contains("Thu") Then

                    Dim lopTinChiID As Integer = bgrvDanhSach.GetRowCellValue(e.RowHandle, "ID_lop_tc")
                    ' The text after the first underscore of the field name is matched against
                    ' Thu_trong_tuan. A "Thu" column without an underscore throws here and is
                    ' silently ignored.
                    Dim tietBatDau As String = e.Column.FieldName.Split("_")(1)

                    Dim listSuKien = mListSuKien.Where(Function(x) x.Thu_trong_tuan = tietBatDau AndAlso x.ID_lop_tc = lopTinChiID).ToList

                    If listSuKien.Count = 0 Then
                        e.Appearance.BackColor = Color.Transparent
                    Else
                        ' The cell turns pink as soon as any event of this class on that day
                        ' clashes for its teacher. Otherwise it stays transparent.
                        For Each item In listSuKien
                            If isTrungLichGiaoVien(item) Then
                                e.Appearance.BackColor = Color.LightPink
                                Exit For
                            Else
                                e.Appearance.BackColor = Color.Transparent
                            End If
                        Next

                    End If

                End If

            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when another event in mListSuKien has the same ID_cb and overlaps this one in
    ''' time. An ID_cb shorter than 36 characters, or a missing Tu_ngay or Den_ngay, gives False
    ''' without searching.
    ''' </summary>
    Private Function isTrungLichGiaoVien(objSuKien As Su_kienModel) As Boolean
        If objSuKien.ID_cb.Length < 36 Then
            Return False
        ElseIf IsNothing(objSuKien.Tu_ngay) Then
            Return False
        ElseIf IsNothing(objSuKien.Den_ngay) Then
            Return False
        Else

            ' The overlap comparisons are strict, so two events that only touch at an endpoint
            ' (one ends when the other starts) do not count as a clash; another event with the
            ' same start and end counts when it falls on the same day and periods, while an event
            ' never matches itself.
            Dim listResult = mListSuKien.Where(Function(x) x.ID_cb = objSuKien.ID_cb _
                                               AndAlso ((objSuKien.Tu_ngay < x.Tu_ngay AndAlso x.Tu_ngay < objSuKien.Den_ngay) _
                                                        OrElse (objSuKien.Tu_ngay < x.Den_ngay AndAlso x.Den_ngay < objSuKien.Den_ngay) _
                                                        OrElse (x.Tu_ngay < objSuKien.Tu_ngay AndAlso objSuKien.Tu_ngay < x.Den_ngay) _
                                                        OrElse (x.Tu_ngay < objSuKien.Den_ngay AndAlso objSuKien.Den_ngay < x.Den_ngay) _
                                                        OrElse (x IsNot objSuKien AndAlso x.Tu_ngay = objSuKien.Tu_ngay AndAlso x.Den_ngay = objSuKien.Den_ngay AndAlso x.Thu = objSuKien.Thu AndAlso x.Tiet < objSuKien.Tiet + objSuKien.So_tiet AndAlso objSuKien.Tiet < x.Tiet + x.So_tiet)
                                                        )).ToList

            If listResult.Count > 0 Then
                Return True
            End If
            Return False
        End If


    End Function

    ''' <summary>
    ''' Opens the student list for the focused credit class in the current period. Any exception,
    ''' for example when no row is focused, is swallowed without a message.
    ''' </summary>
    Private Sub btnXemThongTinLopTinChi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXemThongTinLopTinChi.ItemClick
        Try
            Dim monTinChiID As Integer = bgrvDanhSach.GetFocusedRowCellValue("ID_mon_tc")
            Dim lopTinChiID As Integer = bgrvDanhSach.GetFocusedRowCellValue("ID_lop_tc")
            Dim lopTinChiTexT As String = bgrvDanhSach.GetFocusedRowCellValue("Ten_lop_tc").ToString

            Dim objMain As New frmXepThoiKhoaBieu_DonGian_DanhSachSinhVien(luDot.EditValue, monTinChiID, lopTinChiID, lopTinChiTexT)
            objMain.ShowDialog()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows both panels with the splitter at the width divided by 1.2. A width of 1200 puts the
    ''' splitter at 1000, which leaves the second panel about a sixth of the width.
    ''' </summary>
    Private Sub btnLeft_Click(sender As Object, e As EventArgs) Handles btnLeft.Click
        splitDanhSach.PanelVisibility = SplitPanelVisibility.Both
        splitDanhSach.SplitterPosition = splitDanhSach.Width / 1.2
    End Sub

    Private Sub btnRight_Click(sender As Object, e As EventArgs) Handles btnRight.Click
        ' Hides the second panel so that the class list fills the split container.
        splitDanhSach.PanelVisibility = SplitPanelVisibility.Panel1
    End Sub

    ''' <summary>
    ''' Rebuilds both side grids for the focused credit class. Rows of a copy of mdtLop whose ID_lop
    ''' appears in ID_lops are marked Chon. A Nothing argument is accepted so that the attach and
    ''' detach handlers can call this directly to refresh.
    ''' </summary>
    Private Sub bgrvDanhSach_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles bgrvDanhSach.FocusedRowChanged
        Try
            If e Is Nothing OrElse e.FocusedRowHandle >= 0 Then
                Dim arrListDTLop() As String

                arrListDTLop = bgrvDanhSach.GetFocusedDataRow("ID_lops").ToString.Split(","c)

                Dim newGridControl As DataTable = mdtLop.Copy()
                For Each dr As DataRow In newGridControl.Rows
                    ' Contains compares whole list items, so "12" does not match "112". An item
                    ' with spaces around it, however, would not match at all.
                    If arrListDTLop.Contains(CStr(dr("ID_lop"))) Then
                        dr("Chon") = True
                    End If
                Next
                Dim dv As DataView
                dv = newGridControl.DefaultView
                dv.RowFilter = "Chon='True'"
                ' Each filtered view is copied into its own table, so changing the filter for the
                ' second grid leaves the first grid's data unchanged.
                Me.grcDaoTao.DataSource = dv.ToTable.Copy

                dv.RowFilter = "Chon='False'"
                Me.grcDaoTaoChuaChon.DataSource = dv.ToTable.Copy


            End If

        Catch ex As Exception
            ThongBao(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Detaches the class focused in grvDaoTao from the focused credit class. The ID is removed
    ''' from ID_lops, ID_dts is rebuilt from the distinct ID_dt of the remaining classes in mdtLop,
    ''' and both are written to PLAN_LopTinChi_TC and to the grid row. The side grids are then
    ''' refreshed.
    ''' </summary>
    Private Sub RepositoryItemButtonEdit_BoChon_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RepositoryItemButtonEdit_BoChon.ButtonClick
        Try

            Dim IDLop As Integer

            IDLop = CType(Me.grvDaoTao.GetFocusedDataRow, DataRow).Item("ID_lop")

            'Thực hiện bỏ chọn lớp
            Dim arrIDDaoTao As String = "_"

            Dim arrListLop() As String
            Dim arrListLopNew As String = String.Empty
            Dim IDLopTinChi As String = CType(bgrvDanhSach.GetFocusedDataRow, DataRow).Item("ID_lop_tc").ToString
            arrListLop = CType(bgrvDanhSach.GetFocusedDataRow, DataRow).Item("ID_lops").ToString.Split(","c)

            Dim rStr As String

            ' Every item except the removed ID is kept in its order; for example, "3,7,9" without
            ' 7 becomes "3,9".
            For i As Integer = 0 To arrListLop.Length - 1

                If arrListLop(i) <> IDLop.ToString Then
                    If arrListLopNew = String.Empty Then
                        arrListLopNew = arrListLop(i).ToString
                    Else
                        arrListLopNew &= "," & arrListLop(i).ToString
                    End If

                End If
            Next
            'Lọc xem có bao nhiêu kết quả
            Dim newGridControl As DataView
            newGridControl = mdtLop.Copy.DefaultView

            ' An empty list is turned into "0" so that the IN filter stays valid. That "0" is then
            ' also the ID_lops value saved and shown.
            If arrListLopNew = "" Then arrListLopNew = "0"
            newGridControl.RowFilter = "ID_lop IN(" & arrListLopNew & ")"
            'Kiem tra API cua mỗi lớp
            Dim dtCur As DataTable = newGridControl.ToTable(True, "ID_dt")
            For Each drCur As DataRow In dtCur.Rows
                arrIDDaoTao = arrIDDaoTao & "," & drCur("ID_dt")

            Next

            ' arrIDDaoTao starts as "_" and each ID is appended after a comma, so "_,4,5" becomes
            ' "4,5". With no IDs, "_" becomes an empty string.
            arrIDDaoTao = arrIDDaoTao.Replace("_,", "").Replace("_", "")
            rStr = "Update PLAN_LopTinChi_TC set ID_dts='" & arrIDDaoTao & "', ID_lops='" & arrListLopNew & "' where ID_lop_tc IN(" & IDLopTinChi & ")"
            Connect.Execute(rStr)
            bgrvDanhSach.SetFocusedRowCellValue("ID_dts", arrIDDaoTao)
            bgrvDanhSach.SetFocusedRowCellValue("ID_lops", arrListLopNew)
            ' The focused row's cells are updated first, so the refresh reads the new ID_lops.
            bgrvDanhSach_FocusedRowChanged(Nothing, Nothing)

        Catch ex As Exception
            ThongBao(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Attaches the class focused in grvDaoTaoChuaChon to the focused credit class. ID_dts is
    ''' recomputed, and the grid and database are updated the same way as when detaching.
    ''' </summary>
    Private Sub RepositoryItemButtonEdit_Chon_Click(sender As Object, e As EventArgs) Handles RepositoryItemButtonEdit_Chon.ButtonClick
        Try
            Dim IDLop As Integer

            IDLop = CType(Me.grvDaoTaoChuaChon.GetFocusedDataRow, DataRow).Item("ID_lop")

            Dim arrIDDaoTao As String = "_"

            Dim arrListLopNew As String = CType(bgrvDanhSach.GetFocusedDataRow, DataRow).Item("ID_lops").ToString
            Dim IDLopTinChi As Integer = CType(bgrvDanhSach.GetFocusedDataRow, DataRow).Item("ID_lop_tc").ToString

            Dim rStr As String
            ' An ID that is already in the list is not added twice, but ID_dts and ID_lops are
            ' still rewritten.
            If Not arrListLopNew.Split(","c).Contains(CStr(IDLop)) Then

                If arrListLopNew = "" Then
                    arrListLopNew = IDLop
                Else
                    arrListLopNew &= "," & IDLop
                End If

            End If

            'Lọc xem có bao nhiêu kết quả
            Dim newGridControl As DataView
            newGridControl = mdtLop.Copy.DefaultView

            If arrListLopNew = "" Then arrListLopNew = "0"
            newGridControl.RowFilter = "ID_lop IN(" & arrListLopNew & ")"
            'Kiem tra API cua mỗi lớp
            Dim dtCur As DataTable = newGridControl.ToTable(True, "ID_dt")
            For Each drCur As DataRow In dtCur.Rows
                arrIDDaoTao = arrIDDaoTao & "," & drCur("ID_dt")

            Next
            arrIDDaoTao = arrIDDaoTao.Replace("_,", "").Replace("_", "")
            rStr = "Update PLAN_LopTinChi_TC set ID_dts='" & arrIDDaoTao & "',ID_lops='" & arrListLopNew & "' where ID_lop_tc IN(" & IDLopTinChi & ")"
            Connect.Execute(rStr)
            bgrvDanhSach.SetFocusedRowCellValue("ID_dts", arrIDDaoTao)
            bgrvDanhSach.SetFocusedRowCellValue("ID_lops", arrListLopNew)
            bgrvDanhSach_FocusedRowChanged(Nothing, Nothing)

        Catch ex As Exception
            ThongBao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows on the portal every non-cancelled credit class (Huy_lop = 0) of the focused row's
    ''' subject in the current period. The grid is then patched in place instead of reloaded.
    ''' </summary>
    Private Sub btnHienThiTrenCongMonChon_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnHienThiTrenCongMonChon.ItemClick
        Try
            Dim sqlUp As String = "Update a set a.isHien_thi_tren_cong = 1 " &
            "FROM PLAN_LopTinChi_TC a " &
            "JOIN PLAN_MonTinChi_TC b ON a.ID_mon_tc = b.ID_mon_tc " &
            "where a.Huy_lop = 0 " &
            "AND b.ID_mon = " & CInt(bgrvDanhSach.GetFocusedDataRow.Item("ID_mon")) & " " &
            "AND b.Ky_dang_ky = " & CInt(luDot.EditValue)
            Connect.Execute(sqlUp)
            Dim dv As DataView = bgrvDanhSach.DataSource
            ' Only rows visible under the current filter are updated. Rows of the same subject
            ' hidden by the luID_bm filter keep their old value until the next reload.
            For i = 0 To dv.Count - 1
                If dv(i).Item("ID_mon") = bgrvDanhSach.GetFocusedDataRow.Item("ID_mon") Then
                    dv(i).Item("isHien_thi_tren_cong") = True
                End If
            Next
        Catch ex As Exception
            ThongBao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the handler above with flag 0, hiding from the portal all non-cancelled classes of
    ''' the focused subject in this period.
    ''' </summary>
    Private Sub btnKhongHienThiTrenCongMonChon_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKhongHienThiTrenCongMonChon.ItemClick
        Try
            Dim sqlUp As String = "Update a set a.isHien_thi_tren_cong = 0 " &
            "FROM PLAN_LopTinChi_TC a " &
            "JOIN PLAN_MonTinChi_TC b ON a.ID_mon_tc = b.ID_mon_tc " &
            "where a.Huy_lop = 0 " &
            "AND b.ID_mon = " & CInt(bgrvDanhSach.GetFocusedDataRow.Item("ID_mon")) & " " &
            "AND b.Ky_dang_ky = " & CInt(luDot.EditValue)
            Connect.Execute(sqlUp)
            Dim dv As DataView = bgrvDanhSach.DataSource
            For i = 0 To dv.Count - 1
                If dv(i).Item("ID_mon") = bgrvDanhSach.GetFocusedDataRow.Item("ID_mon") Then
                    dv(i).Item("isHien_thi_tren_cong") = False
                End If
            Next
        Catch ex As Exception
            ThongBao(ex.Message)
        End Try
    End Sub
End Class
