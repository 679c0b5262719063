' Shows the credit-registration settings in a grid and lets the user add, edit, copy and delete
' them, all through one settings dialog and a shared business object. Reload rebinds the grid from
' the business layer and then calls LocDanhSach, which filters it by the toolbar's system and
' registration term. Edit and copy first call CheckSelectedGridView, which stores the focused
' row's four key values in the m-fields that GetQuyDinhSoTinChi then reads. The add path expands
' one dialog entry into one record per distinct group of active classes. The system and department
' tables loaded at start are used only to build readable names in the duplicate prompt.
Imports System.Windows.Forms
Imports System.Data
Imports DevExpress.XtraEditors
Imports ESS.Bussines
Imports ESS.Objects
Imports System.Drawing.Drawing2D

Public Class lorlaVia_ThietLapThamSo_DangKyTinChi_DanhSach
    ''' <summary>
    ''' Stays False until the first Reload has bound the grid, so toolbar or combo events raised
    ''' during loading do not filter an unbound grid.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' These four values hold the key of the focused row, set by CheckSelectedGridView and read
    ''' straight after by edit and copy.
    ''' </summary>
    Dim mID_he As Integer = 0
    Dim mID_khoa As Integer = 0
    Dim mKhoa_hoc As Integer = 0
    Dim mKy_dang_ky As Integer = 0

    Dim objQuyDinhSoTinChi_bll As New QuyDinhSoTinChi_Bussines
    Private dtHe As DataTable
    Private dtKhoa As DataTable
    Private Sub lorlaVia_ThietLapDangKyTinChiList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Reload()
            ' Set after Reload so the first filter comes from Reload itself and not from an event.
            Loader = True
            SetQuyenTruyCap(cmdDangKy, cmdAdd, cmdEdit, cmdDelete)

            ' Lookup tables for GetTenHeByID and GetTenKhoaByID; a failure here is caught and
            ' shown like any other load error.
            dtHe = ESSConnect.Connect.SelectTable("Select * FROM dmHe", False, ESSConnect.CacheConnect.CacheExpiryTime.LongCacheExpiry)
            dtKhoa = ESSConnect.Connect.SelectTable("Select * FROM dmKhoa", False, ESSConnect.CacheConnect.CacheExpiryTime.LongCacheExpiry)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub lorlaVia_ThietLapDangKyTinChiList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' An angle of 90 makes the gradient run from top to bottom, from gBgColor1 to gBgColor2.
        Using br As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
            e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try

            Dim objectThietLapDangKyTinChi As New QuyDinhSoTinChi
            Using frm As New lorlaVia_ThietLapThamSo_DangKyTinChi(False)
            ' The dialog is shown again after each save so several settings can be entered in one
            ' go; only a cancel ends the loop.
            Do
                ' A dialog shown again after a save is left through its close box as a cancel too.
                frm.Thoat = True
                frm.ShowDialog()
                If Not frm.Thoat Then
                    objectThietLapDangKyTinChi = frm.getValueFromUI()

                    ' kiểm tra nghiệp vụ ghi cho mọi giá trị trong nhóm này
                    Dim dtNhom As DataTable = GetDanhSachHeKhoaKhoa(objectThietLapDangKyTinChi.ID_he, objectThietLapDangKyTinChi.ID_khoa, objectThietLapDangKyTinChi.Khoa_hoc)

                    ' Each row is one distinct department and cohort pair, and the same object is
                    ' saved once for each pair with its department and cohort overwritten.
                    For Each r As DataRow In dtNhom.Rows
                        Dim P_ID_khoa As Integer = IIf(IsNumeric(r("ID_khoa")), r("ID_khoa"), 0)
                        Dim P_Khoa_hoc As Integer = IIf(IsNumeric(r("Khoa_hoc")), r("Khoa_hoc"), 0)

                        ' A zero department or cohort makes the product zero, so that group is
                        ' skipped; for example system 2, department 5 and cohort 0 gives 0.
                        If (objectThietLapDangKyTinChi.ID_he * P_ID_khoa * P_Khoa_hoc > 0) Then
                            'Kiểm tra đã tồn tại hệ hoặc khoá hoặc khoá học trước đó chưa
                            If Not objQuyDinhSoTinChi_bll.CheckExist_QuyDinhSoTinChi(objectThietLapDangKyTinChi.ID_he, P_ID_khoa, P_Khoa_hoc, objectThietLapDangKyTinChi.Ky_dang_ky) Then
                                objectThietLapDangKyTinChi.ID_khoa = P_ID_khoa
                                objectThietLapDangKyTinChi.Khoa_hoc = P_Khoa_hoc
                                objQuyDinhSoTinChi_bll.ThemMoi_ESSQuyDinhSoTinChi(objectThietLapDangKyTinChi)
                            Else
                                ' Yes moves on to the next group; No leaves the handler at once,
                                ' without the Reload below.
                                If DialogResult.No = MessageBox.Show("Thiết lập cho hệ " & GetTenHeByID(objectThietLapDangKyTinChi.ID_he) & ", Khoa " & GetTenKhoaByID(P_ID_khoa) & ", Khóa học " & P_Khoa_hoc.ToString & " đã được tạo trước đây. " & vbCrLf & " Chọn YES để tiếp tục với các nhóm khác, NO để thoát!", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                                    Exit Sub
                                End If
                            End If
                        End If
                    Next
                    Reload()

                Else
                    Exit Do
                End If
            Loop
            End Using

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Function GetTenHeByID(ByVal ID_he As Integer) As String
        ' The value is quoted in the filter expression, and an unknown ID gives an empty name
        ' instead of an error.
        Dim drs As DataRow() = dtHe.Select("ID_he='" & ID_he & "'")
        If drs.Length > 0 Then
            Return drs(0)("Ten_he").ToString
        Else
            Return ""
        End If
    End Function

    Private Function GetTenKhoaByID(ByVal ID_khoa As Integer) As String
        Dim drs As DataRow() = dtKhoa.Select("ID_khoa='" & ID_khoa & "'")
        If drs.Length > 0 Then
            Return drs(0)("Ten_khoa").ToString
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Gets the distinct system, department and cohort groups of classes with Ra_truong = 0 for one
    ''' system, then narrows them in memory. A zero department or cohort leaves that column
    ''' unfiltered; for example department 5 and cohort 0 gives "1=1  AND ID_khoa=5", which keeps
    ''' every cohort of department 5.
    ''' </summary>
    Private Function GetDanhSachHeKhoaKhoa(ByVal ID_he As Integer, Optional ByVal ID_khoa As Integer = 0, Optional ByVal Khoa_hoc As Integer = 0) As DataTable
        Dim dtNhom As DataTable = ESSConnect.Connect.SelectTable("Select DISTINCT ID_he,ID_khoa,Khoa_hoc FROM STU_Lop WHERE Ra_truong =0 AND ID_he=" & ID_he.ToString, False, ESSConnect.CacheConnect.CacheExpiryTime.LongCacheExpiry)
        Dim P_filter As String = "1=1 "
        If (ID_khoa > 0) Then
            P_filter &= " AND ID_khoa=" & ID_khoa.ToString
        End If

        If (Khoa_hoc > 0) Then
            P_filter &= " AND Khoa_hoc=" & Khoa_hoc.ToString
        End If

        Dim dvs As DataView = dtNhom.DefaultView
        dvs.RowFilter = P_filter
        Return dvs.ToTable
    End Function

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            Dim dtData As DataTable = GetChonGirdView(grvDanhSach)
            Dim objectThietLapDangKyTinChi As New QuyDinhSoTinChi
            Using frm As New lorlaVia_ThietLapThamSo_DangKyTinChi(True)
            ' The focused row decides which record fills the dialog, while dtData decides which
            ' records get updated.
            If (CheckSelectedGridView()) Then
                objectThietLapDangKyTinChi = objQuyDinhSoTinChi_bll.GetQuyDinhSoTinChi(mID_he, mID_khoa, mKhoa_hoc, mKy_dang_ky)
            Else
                Exit Sub
            End If
            Do
                ' With more than one row chosen, the cohort is cleared in the dialog because the
                ' chosen records may not share a cohort.
                If dtData.Rows.Count > 1 Then
                    objectThietLapDangKyTinChi.Khoa_hoc = 0
                End If
                frm.setValueToUI(objectThietLapDangKyTinChi)
                frm.ShowDialog()
                If Not frm.Thoat Then
                    objectThietLapDangKyTinChi = frm.getValueFromUI()

                    ' Every chosen record gets the same dialog values; only its own
                    ' ID_quy_dinh_dang_ky is kept.
                    For Each r As DataRow In dtData.Rows
                        objectThietLapDangKyTinChi.ID_quy_dinh_dang_ky = r("ID_quy_dinh_dang_ky")
                        objQuyDinhSoTinChi_bll.CapNhat_ESSQuyDinhSoTinChi(objectThietLapDangKyTinChi)
                    Next

                    Thongbao("Đã cập nhật thành công !", MsgBoxStyle.OkOnly)
                    Reload()
                    ' The loop always ends after one pass, on both save and cancel.
                    Exit Do
                Else
                    Exit Do
                End If
            Loop
            End Using

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub cmdXoa_ESSClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If (grvDanhSach.DataSource Is Nothing) Then
                Exit Sub
            End If
            Dim dv As DataView = grvDanhSach.DataSource
            Dim _daXoa As Boolean = False
            ' Walks the grid's filtered view, so only rows the current filter shows can be
            ' deleted.
            For i As Integer = 0 To dv.Count - 1
                If CBool(dv(i)("Chon")) = True Then
                    ' The confirmation is asked once, before the first checked row; later checked
                    ' rows are deleted without asking again.
                    If Not _daXoa Then
                        If Thongbao("Bạn có muốn xóa thông tin đăng ký đã chọn không ?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            Exit Sub
                        End If
                    End If
                    _daXoa = True
                    ' Records are deleted by their four-part key of system, department, cohort and
                    ' registration term, not by a row ID.
                    objQuyDinhSoTinChi_bll.Xoa_ESSQuyDinhSoTinChi(CInt(dv(i)("ID_he")), CInt(dv(i)("ID_khoa")), CInt(dv(i)("Khoa_hoc")), CInt(dv(i)("Ky_dang_ky")))
                End If
            Next
            ' Reload runs only when something was deleted; otherwise the user is asked to tick
            ' rows.
            If _daXoa Then
                Reload()
            Else
                Thongbao("Bạn hãy chọn thông tin đăng ký cần xóa !", MsgBoxStyle.OkOnly)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub cmb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Ignores changes raised before loading has finished.
            If (Not Loader) Then Exit Sub
            LocDanhSach()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Reload(Optional ByVal status As Integer = 0)

        ' A new business object is made on each reload, and every later add, edit, copy and delete
        ' uses it.
        objQuyDinhSoTinChi_bll = New QuyDinhSoTinChi_Bussines
        Dim dt As DataTable = objQuyDinhSoTinChi_bll.DanhSachQuyDinhSoTinChi
        ' The grid is bound to the table's default view, and LocDanhSach then sets the row filter
        ' on that same view.
        grcDanhSach.DataSource = dt.DefaultView

        LocDanhSach()
    End Sub

    ''' <summary>
    ''' A zero toolbar value means no filter on that column; for example system 3 and term 0 gives
    ''' "1=1 AND ID_he=3".
    ''' </summary>
    Private Sub LocDanhSach()
        Dim dv As DataView = grvDanhSach.DataSource
        Dim sfilter As String = "1=1"
        If EssToolBarTC1.ID_he > 0 Then
            sfilter &= " AND ID_he=" & EssToolBarTC1.ID_he
        End If

        If (EssToolBarTC1.Ky_dang_ky > 0) Then
            sfilter &= " AND ky_dang_ky=" & EssToolBarTC1.Ky_dang_ky
        End If

        dv.RowFilter = sfilter
    End Sub

    Private Function CheckSelectedGridView() As Boolean
        ' Only the focused row counts here, not the Chon check marks that delete uses.
        Dim dr As DataRow = grvDanhSach.GetFocusedDataRow
        If Not IsNothing(dr) Then
            mID_he = dr("ID_he")
            mID_khoa = dr("Id_khoa")
            mKhoa_hoc = dr("Khoa_hoc")
            mKy_dang_ky = dr("ky_dang_ky")
            Return True
        End If
        Thongbao("Bạn chưa chọn bản ghi nào !")
        Return False
    End Function

    Private Sub cmdDangKy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDangKy.Click
        Try
            ' A term of 0 means no term is chosen in the toolbar, so nothing is sent to the
            ' business layer.
            If EssToolBarTC1.Ky_dang_ky = 0 Then
                Thongbao("Hãy chọn kỳ cho phép sinh viên đăng ký tín chỉ !", MsgBoxStyle.Information)
                Exit Sub
            Else
                objQuyDinhSoTinChi_bll.CapNhat_ESSChonDotDangKy(EssToolBarTC1.Ky_dang_ky)
            End If
            Thongbao("Đã cập nhật thành công", MsgBoxStyle.Information)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub cmdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopy.Click
        Try

            Dim objectThietLapDangKyTinChi As New QuyDinhSoTinChi
            ' The dialog is opened in the same mode as add but filled from the selected record, so
            ' saving makes a new record.
            Using frm As New lorlaVia_ThietLapThamSo_DangKyTinChi(False)
            If (CheckSelectedGridView()) Then
                objectThietLapDangKyTinChi = objQuyDinhSoTinChi_bll.GetQuyDinhSoTinChi(mID_he, mID_khoa, mKhoa_hoc, mKy_dang_ky)
            Else
                Exit Sub
            End If
            Do
                ' After a duplicate warning, the user's edited values are put back into the dialog
                ' so they can change the key and try again.
                frm.setValueToUI(objectThietLapDangKyTinChi)
                frm.Thoat = True
                frm.ShowDialog()
                If Not frm.Thoat Then
                    objectThietLapDangKyTinChi = frm.getValueFromUI()
                    'Kiểm tra đã tồn tại hệ hoặc khoá hoặc khoá học trước đó chưa
                    If Not objQuyDinhSoTinChi_bll.CheckExist_QuyDinhSoTinChi(objectThietLapDangKyTinChi.ID_he, objectThietLapDangKyTinChi.ID_khoa, objectThietLapDangKyTinChi.Khoa_hoc, objectThietLapDangKyTinChi.Ky_dang_ky) Then
                        objQuyDinhSoTinChi_bll.ThemMoi_ESSQuyDinhSoTinChi(objectThietLapDangKyTinChi)
                        Thongbao("Đã cập nhật thành công !", MsgBoxStyle.OkOnly)
                        Reload()
                        Exit Do
                    Else
                        Thongbao("Thiết lập đăng ký tín chỉ này đã được tạo rồi !", MsgBoxStyle.OkOnly)
                    End If
                Else
                    Exit Do
                End If
            Loop
            End Using

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub EssToolBarTC1_ToolBarSelected_() Handles EssToolBarTC1.ToolBarSelected_
        Try
            ' Same guard as the combo handler: the toolbar can raise this event before the grid is
            ' bound.
            If (Not Loader) Then Exit Sub
            LocDanhSach()
        Catch ex As Exception

        End Try
    End Sub
End Class
