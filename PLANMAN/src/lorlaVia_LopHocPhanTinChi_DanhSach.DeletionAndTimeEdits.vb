' Handles the events of a credit-class planning form: deleting lecture classes and practice
' groups, clearing rooms or teachers from checked rows, and saving timetable edits typed into the
' lecture and practice grids. Focusing a course row loads its lecture classes through
' plan.DanhSachLopTinChi, and focusing a lecture class loads its practice/discussion groups
' through plan.DanhSachNhomTinChi. Cell edits turn the grid's 1-based weekday and period values
' into 0-based ones, check them with plan.KiemTraTKB and then save them with plan.UpdateTKB. The
' handlers share form state: Loader gates the grid handlers, and mKy_dang_ky must be positive
' before clearing. The one-shot flags mEmpty_ph and mEmpty_cb are read and reset by each edit, and
' dtCaHoc, dtPhongHoc and dtGiangVien feed the lookup editors.
Imports ESS.Bussines

Partial Public Class lorlaVia_LopHocPhanTinChi_DanhSach
    Inherits System.Windows.Forms.Form

#Region "event-Xoá lớp tín chỉ lý  thuyết"
    '-----------------XOA THONG TIN--------------------------------------


    'Sự kiện xóa lớp tín chỉ
    Private Sub cmdXoa_ESSLTC_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdXoa_ESSLTC.ItemClick
        Try
            ' The grid's DataSource is used as a DataView, and the Count check skips the prompt
            ' for an empty list. The row that is deleted is the focused row, not the rows ticked
            ' in the Chon column.
            Dim db As DataView = grvLopTinChiLT_List.DataSource
            If db.Count > 0 Then
                If mdlMsg.Thongbao("Bạn có muốn xoá lớp tín chỉ này không ?", MsgBoxStyle.Critical +
                                      MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes _
                   Then
                    ' Deletes by the focused row's ID_lop_tc. The list is then rebuilt by calling
                    ' the registration-period combo handler directly, so the grids show the state
                    ' after deletion before the success message appears.
                    clsMonTC.Xoa_ESSLopTinChi(grvLopTinChiLT_List.GetFocusedDataRow().Item("ID_lop_tc"))
                    Me.cmbKy_dang_ky_SelectedIndexChanged(sender, e)
                    mdlMsg.Thongbao("Xoá thành công lớp tín chỉ !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            ' Any exception, from the delete call or from the reload, ends up here as an
            ' information message. The success message is then not shown.
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region
#Region "event-Xoá lớp tín chỉ  thực  hành, thảo luận"
    '---------------Sự kiện: XOÁ Lớp tín chỉ thực hành---------------
    Private Sub cmdXoa_ESSLTH_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdXoa_ESSLTH.ItemClick
        Try
            Dim db As DataView = grvLopTinChiTH_List.DataSource
            If db.Count > 0 Then
                If mdlMsg.Thongbao("Bạn có muốn xoá nhóm tín chỉ này không ?", MsgBoxStyle.Critical +
                                       MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes _
                 Then
                    ' Practice and discussion groups are removed with the same Xoa_ESSLopTinChi
                    ' call as lecture classes, keyed by the group row's own ID_lop_tc.
                    clsMonTC.Xoa_ESSLopTinChi(grvLopTinChiTH_List.GetFocusedDataRow().Item("ID_lop_tc"))
                    Me.cmbKy_dang_ky_SelectedIndexChanged(sender, e)
                    mdlMsg.Thongbao("Xoá thành công lớp tín chỉ !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_LTC_Click(sender As Object, e As EventArgs)

    End Sub
#End Region
#Region "event-xoá thông tin tín chỉ trong lưới list phần tín chỉ lý thuyết"
    '--------------------Sự kiện: clear phan Lo học phần tin chi lý thuyết------------

    Private Sub cmdXoa_ESSPHLT_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdXoa_ESSPHLT.ItemClick
        ' Clearing works only once a registration period has been chosen (mKy_dang_ky > 0).
        ' Otherwise the user is asked to choose one and nothing changes.
        Try
            '20-Nov-2018: Cập nhật lại kiểm tra kỳ
            If mKy_dang_ky > 0 Then
                ' A focused row must exist, even though the loop below acts on every ticked row
                ' and not on the focused one.
                If grvLopTinChiLT_List.FocusedRowHandle < 0 Then Exit Sub
                Dim db As DataView = grvLopTinChiLT_List.DataSource
                Dim idx_sk As Integer = 0, i As Integer = 0
                If db Is Nothing = False Or db.Count > 0 Then
                    For i = 0 To db.Count - 1
                        ' Only rows whose Chon column equals 1 are changed. Each row's idx_sk
                        ' names its timetable slot, and the room is written as 0, the same value
                        ' the cell-edit handlers use for an empty room.
                        If db(i).Item("Chon") = 1 Then
                            idx_sk = db(i).Item("idx_sk")
                            plan.UpdateTKB_Phong(idx_sk, 0)
                        End If
                    Next
                End If
                ' The display is reloaded once, after all ticked rows are updated, so the grid
                ' shows the cleared rooms.
                HienThi_ESSData_MonTinChi()
            Else
                mdlMsg.Thongbao("Bạn chọn kỳ đăng ký !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region
#Region "event-xoá thông tin tín chỉ trong lưới list phòng tín chỉ thực hành"
    ''' <summary>
    ''' Same flow as the lecture-room clearing above, applied to the ticked rows of the
    ''' practice/discussion group grid.
    ''' </summary>
    Private Sub cmdXoa_ESSPHTH_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdXoa_ESSPHTH.ItemClick
        Try
            '20-Nov-2018: Cập nhật lại kiểm tra kỳ
            If mKy_dang_ky > 0 Then
                If grvLopTinChiTH_List.FocusedRowHandle < 0 Then Exit Sub
                Dim db As DataView = grvLopTinChiTH_List.DataSource
                Dim idx_sk As Integer = 0, i As Integer = 0
                If db Is Nothing = False Or db.Count > 0 Then
                    For i = 0 To db.Count - 1
                        If db(i).Item("Chon") = 1 Then
                            idx_sk = db(i).Item("idx_sk")
                            plan.UpdateTKB_Phong(idx_sk, 0)
                        End If
                    Next
                End If
                HienThi_ESSData_MonTinChi()
            Else
                mdlMsg.Thongbao("Bạn chọn kỳ đăng ký !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region
#Region "event-Xoá cán bộ dạy lý thuyết trong thông tin lớp tín chỉ lý thuyết"
    ''' <summary>
    ''' Same checked-row loop as room clearing, but UpdateTKB_CanBo writes teacher 0 for each ticked
    ''' lecture row.
    ''' </summary>
    Private Sub cmdXoa_ESSGVLT_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdXoa_ESSGVLT.ItemClick
        Try
            '20-Nov-2018: Cập nhật lại kiểm tra kỳ
            If mKy_dang_ky > 0 Then
                If grvLopTinChiLT_List.FocusedRowHandle < 0 Then Exit Sub
                Dim db As DataView = grvLopTinChiLT_List.DataSource
                Dim idx_sk As Integer = 0, i As Integer = 0
                If db Is Nothing = False Or db.Count > 0 Then
                    For i = 0 To db.Count - 1
                        If db(i).Item("Chon") = 1 Then
                            idx_sk = db(i).Item("idx_sk")
                            plan.UpdateTKB_CanBo(idx_sk, 0)
                        End If
                    Next
                End If
                HienThi_ESSData_MonTinChi()
            Else
                mdlMsg.Thongbao("Bạn chọn kỳ đăng ký !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region
#Region "event-Xoá cán bộ dạy thực hành trong thông tin lớp tín chỉ thực hành"
    ''' <summary>
    ''' Teacher clearing for the ticked rows of the practice group grid, followed by one reload.
    ''' </summary>
    Private Sub cmdXoa_ESSGVTH_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdXoa_ESSGVTH.ItemClick
        Try
            '20-Nov-2018: Cập nhật lại kiểm tra kỳ
            If mKy_dang_ky > 0 Then
                If grvLopTinChiTH_List.FocusedRowHandle < 0 Then Exit Sub
                Dim db As DataView = grvLopTinChiTH_List.DataSource
                Dim idx_sk As Integer = 0, i As Integer = 0
                If db Is Nothing = False Or db.Count > 0 Then
                    For i = 0 To db.Count - 1
                        If db(i).Item("Chon") = 1 Then
                            idx_sk = db(i).Item("idx_sk")
                            plan.UpdateTKB_CanBo(idx_sk, 0)
                        End If
                    Next
                End If
                HienThi_ESSData_MonTinChi()
            Else
                mdlMsg.Thongbao("Bạn chọn kỳ đăng ký !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region "event-nhóm Thời gian  xếp"
    '-------------------------Sự kiện : xếp thời gian phòng thực hành, thảo luận, bà tập--------------------- 
    Private Sub cmdAdd_LTC_Ca_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdAdd_LTC_Ca.ItemClick

    End Sub
#End Region


#Region "event-Phân lớp tín chỉ"

    '-------------------------Sự kiện : ghi dữ liệu sửa đổi trên lưới thông tin thời khóa biểu--------------------- 
    Private Sub cmdAsign_OBSATEC_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdAsign_OBSATEC.ItemClick

    End Sub
#End Region


#Region "event-Đóng form"
    '--------------Sự kiện đóng form thời khoa biểu-------------------------------------------
    Private Sub cmdClose_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
#End Region

#Region "event-đổi thời gian học trên thông tin TKB thực hành"
    Private Sub grvLopTinChiLT_DanhSach_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvLopTinChiLT_List.CellValueChanged
        ' No check or save happens while Loader is False, so cell changes made at that time are
        ' ignored.
        If Loader = False Then Return
        Dim db As DataView = grcLopTinChiLT_List.DataSource
        Dim ID_phong As Integer, Ca As Integer, Thu As Integer, Tu_tiet As Integer
        Dim Den_tiet As Integer, idx_sk As Integer
        Dim ID_cb As Object, Tu_ngay As Date, Den_ngay As Date, msg As String = "", int_KTra As Integer = 0

        Dim lRowHandle As Integer
        Dim isSetChuNhat As Boolean = False

        Dim ID_ca_hoc As Integer, ID_buoi_hoc As Integer

        ' Only columns from visible index 2 onward trigger a save, and only when a row is focused.
        If e.Column.VisibleIndex >= 2 And grvLopTinChiLT_List.FocusedRowHandle >= 0 Then
            ' The row's index in the DataView, which a sorted or filtered grid's row handle is not.
            lRowHandle = grvLopTinChiLT_List.GetDataSourceRowIndex(grvLopTinChiLT_List.FocusedRowHandle)
            ' idx_sk is the key of the timetable slot that KiemTraTKB and UpdateTKB both act on.
            idx_sk = db(lRowHandle).Item("idx_sk")
            ' An empty shift cell becomes -1, and only a shift of 0 or more is written back to
            ' CaID further down.
            If db(lRowHandle).Item("CaID").ToString <> "" Then
                Ca = db(lRowHandle).Item("CaID")
            Else
                Ca = -1
            End If

            If db(lRowHandle).Item("So_tiet").ToString <> "" Then ID_buoi_hoc = db(lRowHandle).Item("So_tiet")

            If db(lRowHandle).Item("Thu").ToString <> "" Then
                ' The grid's weekday is shifted down by 2, so Thu 2 becomes 0 and Thu 7 becomes 5.
                ' An empty cell gives -1.
                Thu = db(lRowHandle).Item("Thu") - 2
            Else
                Thu = -1
            End If

            If db(lRowHandle).Item("Tu_tiet").ToString <> "" Then
                ' The start period goes from 1-based to 0-based, so period 6 becomes 5.
                Tu_tiet = db(lRowHandle).Item("Tu_tiet") - 1

                If Ca = 0 Then So_tiet_ca_TC = 5
                If Ca = 1 Then So_tiet_ca_TC = 5
                If Ca = 2 Then So_tiet_ca_TC = 5

                ' A chosen shift forces a fixed five-period block (1-5, 6-10 or 11-15) over
                ' whatever was typed. Tu_tiet and Den_tiet are both read back from the row after
                ' it, so the block the grid shows is what is checked and saved.
                If Ca = 0 Then
                    db(lRowHandle).Item("Tu_tiet") = 1
                    db(lRowHandle).Item("Den_tiet") = 5
                End If
                If Ca = 1 Then
                    db(lRowHandle).Item("Tu_tiet") = 6
                    db(lRowHandle).Item("Den_tiet") = 10
                End If
                If Ca = 2 Then
                    db(lRowHandle).Item("Tu_tiet") = 11
                    db(lRowHandle).Item("Den_tiet") = 15
                End If
                ' The start is read again after the shift block is forced. For example, Ca 1 sets
                ' Tu_tiet to 6, and this gives 5.
                Tu_tiet = db(lRowHandle).Item("Tu_tiet") - 1
            Else
                ' With a weekday but no start period, the slot starts at period 0 and takes its
                ' shift from the second row of dtCaHoc. That table must therefore hold at least
                ' two rows.
                If Thu >= 0 Then
                    Tu_tiet = 0
                    Ca = dtCaHoc.Rows(1).Item("Ca")
                Else
                    Tu_tiet = -1
                End If
            End If

            ' The shift that was worked out is stored back into the row's CaID so the grid shows
            ' it.
            If Ca >= 0 Then db(lRowHandle).Item("CaID") = Ca
            If db(lRowHandle).Item("Den_tiet").ToString <> "" Then
                ' The end period is also made 0-based, so Den_tiet 10 becomes 9. An empty cell
                ' gives -1.
                Den_tiet = db(lRowHandle).Item("Den_tiet") - 1
            Else
                Den_tiet = -1
            End If

            ' A pending empty-room flag saves room 0 in place of the cell value and asks for the
            ' course view to be refreshed afterwards.
            If mEmpty_ph = True Then
                ID_phong = 0
                isSetChuNhat = True
            Else
                ID_phong = db(lRowHandle).Item("ID_phong")
            End If
            If mEmpty_cb = True Then
                ID_cb = 0
                isSetChuNhat = True
            Else
                ID_cb = db(lRowHandle).Item("ID_cb")
            End If

            ' Both empty flags are reset after being read, so each one affects a single edit only.
            mEmpty_ph = False
            mEmpty_cb = False
            ' An empty date cell leaves the variable at the Date default, and that value is what
            ' gets checked and saved.
            If db(lRowHandle).Item("Tu_ngay").ToString <> "" Then
                Tu_ngay = db(lRowHandle).Item("Tu_ngay")
            End If
            If db(lRowHandle).Item("Den_ngay").ToString <> "" Then
                Den_ngay = db(lRowHandle).Item("Den_ngay")
            End If
            ' KiemTraTKB returns a code, and msg is read after the call. A non-empty msg is
            ' treated as a conflict: code 1 drops the room and code 2 drops the teacher before
            ' saving.
            int_KTra = plan.KiemTraTKB(idx_sk, Tu_ngay, Den_ngay, Ca, Thu, Tu_tiet, Den_tiet, ID_phong, ID_cb, msg)
            If msg <> "" Then
                If int_KTra = 1 Then ID_phong = 0
                If int_KTra = 2 Then ID_cb = 0
                isSetChuNhat = True

                ' The slot is saved in both branches. A conflict only changes which room or
                ' teacher is written and triggers the refresh below.
                plan.UpdateTKB(idx_sk, Ca, Thu, Tu_tiet, Den_tiet, ID_phong, ID_cb, Tu_ngay, Den_ngay, ID_ca_hoc)
            Else
                plan.UpdateTKB(idx_sk, Ca, Thu, Tu_tiet, Den_tiet, ID_phong, ID_cb, Tu_ngay, Den_ngay, ID_ca_hoc)
            End If
            If isSetChuNhat = True Then
                ' When a room or teacher was dropped, the course selection handler runs again so
                ' the grids reload from the saved data.
                grvHocPhanTC_SelectionChanged(sender, Nothing)
            End If
        End If
    End Sub


    Private Sub grvLopTinChiTH_DanhSach_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvLopTinChiTH_List.CellValueChanged
        ' Same Loader gate as the lecture grid. Here the save condition uses the focused column at
        ' visible index 3 or more.
        If Loader = False Then Return
        Dim db As DataView = grvLopTinChiTH_List.DataSource
        Dim ID_phong As Integer, Ca As Integer, Thu As Integer, Tu_tiet As Integer
        Dim Den_tiet As Integer, idx_sk As Integer
        Dim ID_cb As Object, Tu_ngay As Date, Den_ngay As Date, msg As String = "", int_KTra As Integer = 0
        Dim lRowHandle As Integer
        Dim isSetChuNhat As Boolean = False

        Dim ID_ca_hoc As Integer
        If grvLopTinChiTH_List.FocusedRowHandle >= 0 AndAlso grvLopTinChiTH_List.FocusedColumn.VisibleIndex >= 3 Then
            lRowHandle = grvLopTinChiTH_List.GetDataSourceRowIndex(grvLopTinChiTH_List.FocusedRowHandle)
            idx_sk = db(lRowHandle).Item("idx_sk")
            If db(lRowHandle).Item("CaID").ToString <> "" Then
                Ca = db(lRowHandle).Item("CaID")
            Else
                Ca = -1
            End If

            If db(lRowHandle).Item("Thu").ToString <> "" Then
                ' Same weekday shift as the lecture grid, so Thu 3 becomes 1. An empty cell gives
                ' -1.
                Thu = db(lRowHandle).Item("Thu") - 2
            Else
                Thu = -1
            End If

            ' Each shift holds five periods (1-5, 6-10, 11-15), whatever the row's CaID; the limit
            ' below is the end of the shift that the start period falls in.
            If Ca = 0 Then So_tiet_ca_TC = 5
            If Ca = 1 Then So_tiet_ca_TC = 5
            If Ca = 2 Then So_tiet_ca_TC = 5

            If db(lRowHandle).Item("Tu_tiet").ToString <> "" Then
                ' For example, a Tu_tiet cell of 3 gives 2, and with So_tiet 3 the Den_tiet cell
                ' becomes 5, covering periods 3 to 5.
                Tu_tiet = db(lRowHandle).Item("Tu_tiet") - 1
                If Tu_tiet >= 0 Then
                    If db(lRowHandle).Item("So_tiet").ToString <> "" Then 'So tiet
                        If db(lRowHandle).Item("So_tiet") > 0 Then
                            db(lRowHandle).Item("Den_tiet") = Tu_tiet + db(lRowHandle).Item("So_tiet")
                        End If
                    End If
                End If
                ' The shift comes from the start period: 0-4 gives shift 0, 5-9 gives 1, 10-14
                ' gives 2. Starts outside 0-14 keep the row's CaID value.
                If Tu_tiet >= 0 And Tu_tiet < 5 Then
                    Ca = 0
                ElseIf Tu_tiet >= 5 And Tu_tiet < 10 Then
                    Ca = 1
                ElseIf Tu_tiet >= 10 And Tu_tiet < 15 Then
                    Ca = 2
                End If
                ' A block may not run past the end of its shift. For example, start cell 4
                ' (Tu_tiet 3) plus So_tiet 3 gives 6, which is more than 5 for shift 0, so the
                ' user is warned and nothing is checked or saved.
                If (Ca = 0 AndAlso Tu_tiet + db(lRowHandle).Item("So_tiet") > So_tiet_ca_TC) Or
                    (Ca = 1 AndAlso Tu_tiet + db(lRowHandle).Item("So_tiet") > (So_tiet_ca_TC * 2)) Or
                    (Ca = 2 AndAlso Tu_tiet + db(lRowHandle).Item("So_tiet") > (So_tiet_ca_TC * 3)) Then
                    mdlMsg.Thongbao("Lưu ý: Không được xếp tiết học của ca học này sang tiết học của ca học khác.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                If Tu_tiet >= 0 Then
                    If db(lRowHandle).Item("So_tiet").ToString <> "" Then
                        If db(lRowHandle).Item("So_tiet") > 0 Then
                            db(lRowHandle).Item("Den_tiet") = Tu_tiet + db(lRowHandle).Item("So_tiet")
                        End If
                    End If
                End If
            ElseIf Thu >= 0 Then 'Neu nhap Thu
                ' With a weekday but no start period, the slot starts at period 0 with the shift
                ' from the second dtCaHoc row, as in the lecture grid.
                Tu_tiet = 0
                Ca = dtCaHoc.Rows(1).Item("Ca")

            Else
                Tu_tiet = -1
            End If
            If Ca >= 0 Then db(lRowHandle).Item("CaID") = Ca
            If db(lRowHandle).Item("Den_tiet").ToString <> "" Then
                ' Den_tiet is read back 0-based. In the 3-to-5 example the cell holds 5, so
                ' Den_tiet becomes 4.
                Den_tiet = db(lRowHandle).Item("Den_tiet") - 1
            Else
                Den_tiet = -1
            End If

            If mEmpty_ph = True Then
                ID_phong = 0
                isSetChuNhat = True
            Else
                ID_phong = db(lRowHandle).Item("ID_phong")
            End If
            If mEmpty_cb = True Then
                ID_cb = 0
                isSetChuNhat = True
            Else
                ID_cb = db(lRowHandle).Item("ID_cb")
            End If

            mEmpty_ph = False
            mEmpty_cb = False
            If db(lRowHandle).Item("Tu_ngay").ToString <> "" Then
                Tu_ngay = db(lRowHandle).Item("Tu_ngay")
            End If
            If db(lRowHandle).Item("Den_ngay").ToString <> "" Then
                Den_ngay = db(lRowHandle).Item("Den_ngay")
            End If
            int_KTra = plan.KiemTraTKB(idx_sk, Tu_ngay, Den_ngay, Ca, Thu, Tu_tiet, Den_tiet, ID_phong, ID_cb, msg)
            If msg <> "" Then
                ' Unlike the lecture grid, the conflict text from KiemTraTKB is shown to the user
                ' before the adjusted slot is saved.
                mdlMsg.Thongbao(msg, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                If int_KTra = 1 Then ID_phong = 0
                If int_KTra = 2 Then ID_cb = 0
                isSetChuNhat = True

                plan.UpdateTKB(idx_sk, Ca, Thu, Tu_tiet, Den_tiet, ID_phong, ID_cb, Tu_ngay, Den_ngay, ID_ca_hoc)
            Else
                plan.UpdateTKB(idx_sk, Ca, Thu, Tu_tiet, Den_tiet, ID_phong, ID_cb, Tu_ngay, Den_ngay, ID_ca_hoc)
            End If
            If isSetChuNhat = True Then

            End If
        End If
    End Sub
#End Region

    Private Sub grvLopTinChiLT_DanhSach_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        ' When the focused lecture class changes, its practice/discussion groups are loaded into
        ' the second grid and the group lookups are rebound.
        Try
            If Loader = False Then Return
            Dim db As DataView = grvLopTinChiLT_List.DataSource
            If grvLopTinChiLT_List.FocusedRowHandle >= 0 Then
                ' Groups are fetched by the focused lecture class's ID_lop_tc, so the practice
                ' grid always belongs to that one class.
                Dim dt As DataTable = plan.DanhSachNhomTinChi(grvLopTinChiLT_List.GetFocusedDataRow().Item("ID_lop_tc"))
                grcLopTinChiTH_List.DataSource = dt.DefaultView
                grvLopTinChiTH_List.RefreshData()
                ' The practice grid's shift, teacher and room editors are bound to the shared
                ' tables. dtGiangVien is whatever list the last course selection loaded.
                lueCaHocTH.DataSource = dtCaHoc.DefaultView
                lueGiaoVienTH.DataSource = dtGiangVien.DefaultView
                luePhongHocTH.DataSource = dtPhongHoc.DefaultView
                ' A locked course makes the practice group grid read-only; any other course unlocks it.
                If grvHocPhanTC.GetFocusedDataRow().Item("Locked") = True Then KhoaDuLieu_LopTH(True) Else KhoaDuLieu_LopTH(False)
            Else
                ' With no focused lecture class, the group grid is emptied so it cannot show
                ' groups of another class.
                grcLopTinChiTH_List.DataSource = Nothing
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    '----------------Sự kiện lưới ...


    Private Sub grvHocPhanTC_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        ' Loads the lecture classes of the focused course, titles both grids with the course name,
        ' and builds the teacher list for that course's department.
        Try
            If Loader = False Then Return
            If grvHocPhanTC.FocusedRowHandle >= 0 Then
                Dim dt As DataTable
                Dim ID_mon_TC As Integer, ID_mon As Integer, ID_to_bm As Integer = 0, ID_khoa As Integer = 0
                ' ID_mon_tc selects the lecture classes, ID_mon finds the subject's department,
                ' and the course name is kept in the form field sTen_mon.
                ID_mon_TC = grvHocPhanTC.GetFocusedDataRow().Item("ID_mon_tc")
                ID_mon = grvHocPhanTC.GetFocusedDataRow().Item("ID_mon")
                sTen_mon = grvHocPhanTC.GetFocusedDataRow().Item("Ten_mon")
                Dim db As DataView = grvHocPhanTC.DataSource
                grvLopTinChiLT_List.ViewCaption = "DANH SÁCH LỚP TÍN CHỈ LÝ THUYẾT CỦA HỌC PHẦN: " & sTen_mon.ToUpper
                grvLopTinChiTH_List.ViewCaption = "DANH SÁCH LỚP TÍN CHỈ THỰC HÀNH/THẢO LUẬN/BÀI TẬP CỦA HỌC PHẦN: " & sTen_mon.ToUpper

                Dim clsMonHoc As MonHoc_Bussines = New MonHoc_Bussines
                ' The department comes from the subject record (ID_bm). The faculty filter is the
                ' faculty combo value when it is positive, and 0 otherwise.
                ID_to_bm = clsMonHoc.GetMonHoc(ID_mon).ID_bm
                If cmbID_khoa.SelectedValue > 0 Then ID_khoa = cmbID_khoa.SelectedValue
                ' dtGiangVien is replaced here, before binding, so the lecture and practice
                ' teacher editors both use the list for this course.
                dtGiangVien = clsGangVien.HienThi_ESSGiangVien_list(ID_khoa, ID_to_bm)


                ' Lecture classes of the course are loaded by ID_mon_TC and shown through the
                ' table's default view.
                dt = plan.DanhSachLopTinChi(ID_mon_TC)
                grcLopTinChiLT_List.DataSource = dt.DefaultView
                grvLopTinChiLT_List.RefreshData()
                lueCaID.DataSource = dtCaHoc.DefaultView
                luePhongHoc.DataSource = dtPhongHoc.DefaultView
                lueGiaoVien.DataSource = dtGiangVien.DefaultView

                ' A locked course makes the lecture class grid read-only; any other course unlocks it.
                If grvHocPhanTC.GetFocusedDataRow().Item("Locked") = True Then KhoaDuLieu_LopLT(True) Else KhoaDuLieu_LopLT(False)
            Else
                ' With no focused course, the lecture grid is emptied and both captions go back to
                ' their generic titles. The practice grid's data is left as it was.
                grcLopTinChiLT_List.DataSource = Nothing
                grvLopTinChiLT_List.ViewCaption = "DANH SÁCH LỚP TÍN CHỈ"
                grvLopTinChiTH_List.ViewCaption = "DANH SÁCH LỚP TÍN CHỈ THỰC HÀNH/THẢO LUẬN/BÀI TẬP "
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
