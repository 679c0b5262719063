' Handlers for creating credit classes, bulk-setting their maximum enrollment, previewing their
' timetable and rebuilding their class scope. Most handlers build a KeHoachTuan_BLL week plan from
' the form's plan and week fields. They pass it, with the period from luDot, to a dialog. When the
' dialog's Tag comes back true, they reload the list through btnReload_Click. Database writes are
' SQL strings assembled by concatenation and run through ESSConnect.Connect.Execute. Errors are
' shown with Thongbao.
Imports ESS
Imports ESS.Bussines
Imports ESSConnect
Imports ESS.Objects

Partial Public Class frmMoLopVaPhanPhong
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes Hoc_lai for one registration row. When Hoc_lai is 2, a second statement also sets
    ''' Cai_thien to 1. Exceptions are swallowed silently, so if the second statement fails, the
    ''' first stays applied and nothing is reported.
    ''' </summary>
    Private Sub UpdateTinhChatDangKy(ByVal ID As Integer, ByVal Hoc_lai As Integer)
        Try
            ESSConnect.Connect.Execute("UPDATE STU_DanhSachLopTinChi SET Hoc_lai = " & Hoc_lai & " WHERE ID = " & ID)
            'Cập nhập cờ Hoc_lai thì phải cập nhập lại Cai_thien
            If (Hoc_lai = 2) Then ESSConnect.Connect.Execute("UPDATE STU_DanhSachLopTinChi SET Cai_thien = 1 WHERE ID = " & ID)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnTaoLopTinChi_Click(sender As Object, e As EventArgs) Handles btnTaoLopTinChi.Click
        Try
            ' Without a numeric period the click does nothing and shows no message.
            If IsNumeric(luDot.EditValue) Then
                Dim kh As New KeHoachTuan_BLL(mID_kh, mTu_tuan, mDen_tuan)
                ' An empty semester box is passed as 0; any other text is passed as typed.
                Dim f As New lorlaVia_ThemLopTinChi(kh, luDot.EditValue, IIf(cmbHocKy.Text.Trim = "", 0, cmbHocKy.Text), cmbNamHoc.Text)
                f.StartPosition = FormStartPosition.CenterScreen
                ' The dialog reports changes through its Tag. A true Tag reloads the list, while
                ' an unset Tag converts to False and skips the reload.
                ShowDialogAutoWidth(f)
                'lấy lại bộ lọc 
                If f.Tag Then btnReload_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub btnTaoLopTinChiPhiChinhQuy_Click(sender As Object, e As EventArgs) Handles btnTaoLopTinChiPhiChinhQuy.Click
        Try
            If IsNumeric(luDot.EditValue) Then
                Dim kh As New KeHoachTuan_BLL()
                ' The year-range constructor is used only when both years are positive. For
                ' example, years 2 and 0 fall back to the plan-ID constructor.
                If mTu_nam > 0 And mDen_nam > 0 Then
                    kh = New KeHoachTuan_BLL(mTu_nam, mDen_nam, mTu_tuan, mDen_tuan)
                Else
                    kh = New KeHoachTuan_BLL(mID_kh, mTu_tuan, mDen_tuan)
                End If
                Dim f As New lorlaVia_ThemLopTinChiVALLALIN(kh, luDot.EditValue, IIf(cmbHocKy.Text.Trim = "", 0, cmbHocKy.Text), cmbNamHoc.Text)
                f.StartPosition = FormStartPosition.CenterScreen
                ShowDialogAutoWidth(f)
                'lấy lại bộ lọc 
                If f.Tag Then btnReload_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub btnCapNhatSiSoMax_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCapNhatSiSoMax.ItemClick
        Try
            ' The ID_lop_tc column of these picked rows becomes the IN list of the UPDATE below.
            Dim dtChon As DataTable = GetChonGirdView(bgrvDanhSach)
            Dim myView As DataView = bgrvDanhSach.DataSource
            If dtChon.Rows.Count = 0 Then
                Thongbao("Chưa chọn lớp nào", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            ' InputBox offers 50 and returns text that is converted implicitly to Integer. Cancel
            ' or non-numeric input throws, so the catch shows the message and nothing is updated.
            Dim sino_max As Integer = InputBox("Nhập số lượng sinh viên max", "Nhập", 50)
            ''Update CSDL
            ESSConnect.Connect.Execute("UPDATE PLAN_LopTinChi_TC SET So_sv_max = " & sino_max & " WHERE ID_lop_tc IN (" &
                                       GetTableList(dtChon, "ID_lop_tc") & ")")
            ''Update dataview 
            For i As Integer = 0 To myView.Count - 1
                ' Mirrors the database change into the bound view by its Chon flag, so the grid
                ' shows the new maximum without a reload. This relies on the Chon rows matching
                ' those in dtChon.
                If CBool(myView(i)("Chon")) Then
                    myView(i)("So_sv_max") = sino_max
                End If
            Next

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub btnXemNhanhLich_Click(sender As Object, e As EventArgs) Handles btnXemNhanhLich.Click
        Try
            ' Nothing is bound, so there is nothing to preview.
            If bgrvDanhSach.DataSource Is Nothing Then Exit Sub
            ' If the period is not numeric, this default plan is still passed to the dialog.
            Dim kh As New KeHoachTuan_BLL()
            If IsNumeric(luDot.EditValue) Then
                If mTu_nam > 0 And mDen_nam > 0 Then
                    kh = New KeHoachTuan_BLL(mTu_nam, mDen_nam, mTu_tuan, mDen_tuan)
                Else
                    kh = New KeHoachTuan_BLL(mID_kh, mTu_tuan, mDen_tuan)
                End If
            End If

            Dim dtChon As DataTable = GetChonGirdView(bgrvDanhSach)
            ' With no rows picked, no dialog opens and no message is shown.
            If dtChon.Rows.Count > 0 Then
                Dim strListID As String = GetTableList(dtChon, "ID_lop_tc")
                Dim f As New lorlaVia_XemNhanhThoiKhoaBieu(kh, luDot.EditValue, strListID)
                f.Quyen = mQuyen
                f.StartPosition = FormStartPosition.CenterScreen
                ShowDialogAutoWidth(f)
                'lấy lại bộ lọc 
                If f.Tag Then btnReload_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites the ID_lops list of every credit class of a subject from that subject's
    ''' registration scope. Only subjects whose scope is exactly one row take part. It is not bound
    ''' to a control in this file.
    ''' </summary>
    Private Sub TuDongLayLaiPhamViLopTinChiTheoPhamViMonTinChi(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Only classes not yet graduated (Ra_truong = 0) are candidates, cached for 300
            ' seconds.
            Dim dt_kh_lohc_all As DataTable = ESSConnect.Connect.SelectTable("SELECT ID_lop, ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh FROM STU_Lop WHERE Ra_truong = 0", False, CacheConnect.CacheExpiryTime.C300Second)
            ' The subquery keeps subjects with a single scope row, and the outer filter drops
            ' scopes with any zero key.
            Dim dt_phamvidk As DataTable = ESSConnect.Connect.SelectTable("SELECT * FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc IN " & vbCrLf &
                                                                       "( " & vbCrLf &
                                                                       "    SELECT ID_mon_tc FROM dbo.PLAN_PhamViDangKy_TC " & vbCrLf &
                                                                       "    GROUP BY ID_mon_tc " & vbCrLf &
                                                                       "    HAVING COUNT(ID_mon_tc) = 1 " & vbCrLf &
                                                                       ") AND ID_he <> 0 AND ID_khoa <> 0 AND Khoa_hoc <> 0 AND ID_chuyen_nganh <> 0", False, CacheConnect.CacheExpiryTime.C300Second)


            For Each drpv As DataRow In dt_phamvidk.Rows
                ' Seeding "1=1" lets every condition be appended with AND. Zero keys are already
                ' filtered out, so these tests only skip negative values.
                Dim sWhere As String = "1=1"
                If drpv("ID_he") > 0 Then sWhere &= " AND ID_he = " & drpv("ID_he")
                If drpv("ID_khoa") > 0 Then sWhere &= " AND ID_khoa = " & drpv("ID_khoa")
                If drpv("Khoa_hoc") > 0 Then sWhere &= " AND Khoa_hoc = " & drpv("Khoa_hoc")
                If drpv("ID_chuyen_nganh") > 0 Then sWhere &= " AND ID_chuyen_nganh = " & drpv("ID_chuyen_nganh")

                ' For example, ID_he 1 and ID_khoa 3 give "1=1 AND ID_he = 1 AND ID_khoa = 3",
                ' followed by the other two keys.
                Dim rows As DataRow() = dt_kh_lohc_all.Select(sWhere)
                If rows.Length > 0 Then
                    Dim strListID As String = GetRowList(rows, "ID_lop")
                    ' An empty list is stored as "0" rather than an empty string.
                    If strListID.Length = 0 Then strListID = "0"
                    ESSConnect.Connect.Execute("UPDATE PLAN_LopTinChi_TC SET ID_lops = N'" & strListID & "' WHERE ID_mon_tc = " & drpv("ID_mon_tc"))
                End If
            Next
            ' Success is reported even when no scope matched and nothing was updated.
            Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
