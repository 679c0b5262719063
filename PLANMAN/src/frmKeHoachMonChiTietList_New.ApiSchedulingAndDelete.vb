' Form logic that sends timetable-scheduling requests to a web API and deletes a subject from the
' plan. Both scheduling handlers follow the same path: resolve the API address from the school
' code, POST a JSON body of class IDs and registration term, deserialize the reply and open the
' result in a viewer dialog. A wait form covers the work and is closed in Finally on every exit.
' Deletion calls a stored procedure, rebuilds the plan object, redraws the grid and writes a log
' entry.
Imports C1.Win.C1FlexGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraSplashScreen
Imports ESS.Bussines
Imports ESS.Utility
Imports ESSConnect
Imports API.API_NORDANOR
Imports Newtonsoft.Json

Partial Public Class frmKeHoachMonChiTietList_New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Schedules with an empty class-ID list, unlike the next handler, which sends only the classes
    ''' the user picks.
    ''' </summary>
    Private Sub btnXepTKBALLAPI_Click(sender As Object, e As EventArgs)
        Try
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
            SplashScreenManager.Default.SetWaitFormDescription("Đang xếp thời khóa biểu ...")
            'Nếu trường nào xếp API thì gán link vào đây
            Dim link_xapTKB_Api As String = ""


            'Kiem tra xem có phải là 1 trường đã xếp app chưa
            If gMa_truong = "PELLEFEN" Then
                ' Each listed school code reads the same "SchedulingApi" setting; any other code
                ' leaves the address empty.
                link_xapTKB_Api = System.Configuration.ConfigurationManager.AppSettings("SchedulingApi")
            ElseIf (gMa_truong = "SOLVIVAN") Then
                link_xapTKB_Api = System.Configuration.ConfigurationManager.AppSettings("SchedulingApi")
            ElseIf (gMa_truong = "IXNOREX") Then
                link_xapTKB_Api = System.Configuration.ConfigurationManager.AppSettings("SchedulingApi")
            ElseIf (gMa_truong = "DEMO") Then
                link_xapTKB_Api = System.Configuration.ConfigurationManager.AppSettings("SchedulingApi")
            End If

            ' An empty address means the school code was not matched. Exit Sub still runs Finally,
            ' so the wait form is closed.
            If (link_xapTKB_Api = "") Then
                MessageBox.Show("Không xác định được mã trường của bạn để thực hiện xếp tự động! Liên hệ với kỹ thuật", "Xác nhận", MessageBoxButtons.OK, MessageBoxIcon.Question)
                Exit Sub
            End If

            ' The anonymous object serializes to JSON with property names as written, e.g.
            ' {"ID_lop_tcs":"","Ky_dang_ky":3} when mKy_dang_ky is 3.
            Dim obj As Object = New With {.ID_lop_tcs = "", .Ky_dang_ky = mKy_dang_ky}
            Dim objAPI = New objOutPutXepTKB
            objAPI = JsonConvert.DeserializeObject(Of objOutPutXepTKB)(mdlCommonAPI_NORDANOR.CallApi_Post(link_xapTKB_Api, JsonConvert.SerializeObject(obj)))
            If (Not objAPI Is Nothing) Then
                ' The viewer opens only when the reply's Data gives non-empty text; otherwise the
                ' handler ends quietly.
                If (objAPI.Data.ToString <> "") Then
                    ' The wait form is closed before the modal dialog so it does not stay on
                    ' screen over the viewer. The Finally call passes False, so closing it a
                    ' second time raises no error.
                    SplashScreenManager.CloseForm(False)
                    Dim frm As frmThoiKhoaBieu_TuDong_View = New frmThoiKhoaBieu_TuDong_View(objAPI.Data)
                    frm.ShowDialog()
                End If
            End If

        Catch ex As Exception
            ' Any failure, including a failed call or bad JSON, is shown as a message, and the
            ' wait form is then closed in Finally.
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try

    End Sub

    Private Sub btnXepTuDongLopChiDinhApi_Click(sender As Object, e As EventArgs)
        Try
            ' The picker gets a copy of the credit-class table, so whatever it does to its rows
            ' does not reach this form's table.
            Dim f = New lorlaVia_LuaChonLopTinChi(mdtLop_tin_chi.Copy)
            f.StartPosition = FormStartPosition.CenterScreen
            f.ShowDialog()
            ' The picker returns the chosen class IDs in Tag. An empty or unset Tag means nothing
            ' was chosen, so no request is sent.
            If f.Tag <> "" Then
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
                SplashScreenManager.Default.SetWaitFormDescription("Đang xếp thời khóa biểu ...")
                'Nếu trường nào xếp API thì gán link vào đây
                Dim link_xapTKB_Api As String = ""


                'Kiem tra xem có phải là 1 trường đã xếp app chưa
                If gMa_truong = "PELLEFEN" Then
                    link_xapTKB_Api = System.Configuration.ConfigurationManager.AppSettings("SchedulingApi")
                ElseIf (gMa_truong = "SOLVIVAN") Then
                    link_xapTKB_Api = System.Configuration.ConfigurationManager.AppSettings("SchedulingApi")
                ElseIf (gMa_truong = "IXNOREX") Then
                    link_xapTKB_Api = System.Configuration.ConfigurationManager.AppSettings("SchedulingApi")
                ElseIf (gMa_truong = "DEMO") Then
                    link_xapTKB_Api = System.Configuration.ConfigurationManager.AppSettings("SchedulingApi")
                End If

                If (link_xapTKB_Api = "") Then
                    MessageBox.Show("Không xác định được mã trường của bạn để thực hiện xếp tự động! Liên hệ với kỹ thuật", "Xác nhận", MessageBoxButtons.OK, MessageBoxIcon.Question)
                    Exit Sub
                End If


                ' Same body as the all-classes handler, but ID_lop_tcs carries the picker's Tag
                ' text exactly as returned.
                Dim obj As Object = New With {.ID_lop_tcs = f.Tag, .Ky_dang_ky = mKy_dang_ky}
                Dim objAPI = New objOutPutXepTKB
                objAPI = JsonConvert.DeserializeObject(Of objOutPutXepTKB)(mdlCommonAPI_NORDANOR.CallApi_Post(link_xapTKB_Api, JsonConvert.SerializeObject(obj)))
                If (Not objAPI Is Nothing) Then
                    If (objAPI.Data.ToString <> "") Then
                        SplashScreenManager.CloseForm(False)
                        Dim frm As frmThoiKhoaBieu_TuDong_View = New frmThoiKhoaBieu_TuDong_View(objAPI.Data)
                        frm.ShowDialog()
                    End If
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub btnXoa_Click(sender As Object, e As EventArgs)
        Try

            ' Or evaluates both tests. With no term (0) or no batch text the prompt mentions only
            ' the subject; otherwise it also warns that derived credit classes go too. The same
            ' procedure runs in both cases.
            If mKy_dang_ky = 0 Or luDot.Text = "" Then
                If (MessageBox.Show("Bạn có muốn xóa môn này khỏi kế hoạch ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No) Then Exit Sub
            Else
                If (MessageBox.Show("Bạn có muốn xóa môn này và lớp tín chỉ được tạo từ môn này khỏi kế hoạch ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No) Then Exit Sub
            End If

            ' If no grid row is focused, reading the row fails and the Catch shows the error
            ' before anything is deleted.
            Dim ID_kh_mon = CInt(grvDanhSach.GetFocusedDataRow()("ID_kh_mon"))
            ' The name is read before deletion because the row is gone once the grid is refreshed.
            Dim Ten_mon = grvDanhSach.GetFocusedDataRow()("Ten_mon")
            Dim p(1) As SqlClient.SqlParameter
            p(0) = New SqlClient.SqlParameter("@ID_kh_mon", ID_kh_mon)
            p(1) = New SqlClient.SqlParameter("@Ky_dang_ky", mKy_dang_ky)
            Connect.ExecuteSP("PLAN_KeHoachMon_Delete_Also_LopTinChi", p)

            'goi hàm load lại kế hoạch mới
            mkhMonCT = New KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)
            HienThiKeHoach()
            ' The log entry is written only after the delete and refresh succeed.
            SaveLog(733, LoaiSuKien.Xoa, gobjUser.UserName & " xóa môn " & Ten_mon)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
