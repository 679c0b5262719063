' Bulk-enrolls students into the credit classes selected in bgrvDanhSach, and manages the grid's
' per-user column settings. For each selected class, the enrollment handler loads the students of
' its listed administrative classes together with their marks and other registrations. It runs a
' fixed chain of checks per student and upserts an approved registration for each student who
' passes; each student who fails gets a row in a warning table. The warning table is shown in a
' dialog, and the staff can pick rows from it to enroll anyway. The column-settings handlers seed
' missing per-user rows into the mTableFileName table, then reapply captions, visibility and the
' mliColNotEdit list to the grid.
Imports ESSConnect
Imports ESS.Objects.MasterObj
Imports ESS.Objects.TransactionObj
Imports DevExpress.XtraBars
Imports DevExpress.Utils.DirectXPaint
Imports System.Linq
Imports System.Security.Cryptography

Partial Public Class frmMoLopVaPhanPhong
    Inherits System.Windows.Forms.Form

#Region "Event"
    Private Sub btnDangKyTuDongChoSinhVienCoKiemDuyet_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnDangKyTuDongChoSinhVienCoKiemDuyet.ItemClick
        Try
            ' The table comes from GetChonGirdView over bgrvDanhSach; an empty result stops here,
            ' before the wait form is shown.
            Dim dtLopTinChi As DataTable = mdlCommon.GetChonGirdView(bgrvDanhSach)
            If dtLopTinChi.Rows.Count = 0 Then
                MessageBox.Show("Chưa chọn lớp tín chỉ nào", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' The wait form opened here is closed in the Finally block, so an early exception
            ' still removes it.
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)


            ' This value is never changed in the shown code, so every registration written by this
            ' handler stores 0 in Chuyen_nganh2.
            Dim chuyen_nganh2Duyet As Integer = 0
            ' The column names here must match the ones addWarning writes, or adding a row throws.
            ' Chon is the only column given a type.
            Dim dtWarning As New DataTable
            mdlCommon.Add(dtWarning, "Chon", GetType(Boolean), "", -1)
            mdlCommon.Add(dtWarning, "ID_mon", Nothing, "", -1)
            mdlCommon.Add(dtWarning, "ID_mon_tc", Nothing, "", -1)
            mdlCommon.Add(dtWarning, "ID_lop_tc", Nothing, "", -1)
            mdlCommon.Add(dtWarning, "Ky_hieu", Nothing, "", -1)
            mdlCommon.Add(dtWarning, "Ten_mon", Nothing, "", -1)
            mdlCommon.Add(dtWarning, "Ten_lop_tc", Nothing, "", -1)
            mdlCommon.Add(dtWarning, "ID_sv", Nothing, "", -1)
            mdlCommon.Add(dtWarning, "Ma_sv", Nothing, "", -1)
            mdlCommon.Add(dtWarning, "Ho_ten", Nothing, "", -1)
            mdlCommon.Add(dtWarning, "Ten_lop", Nothing, "", -1)
            mdlCommon.Add(dtWarning, "Dien_giai", Nothing, "", -1)

            ' ID_mon, ID_lop_tc and ID_lop_lt are read as Integer from every selected row, so a
            ' null in any of them throws and the outer Catch stops the whole run.
            For index As Integer = 0 To dtLopTinChi.Rows.Count - 1
                Dim drLopTinChi As DataRow = dtLopTinChi.Rows(index)
                Dim ID_mon As Integer = drLopTinChi("ID_mon")
                Dim ID_lop_tc As Integer = drLopTinChi("ID_lop_tc")
                Dim ID_lop_lt As Integer = drLopTinChi("ID_lop_lt")

                ' The progress text counts from 1, so the second of five classes shows "Lớp: 2 /
                ' 5".
                SplashScreenManager.Default.SetWaitFormDescription("Lớp: " & index + 1 & " / " & dtLopTinChi.Rows.Count)

                ' A class with an empty ID_lops gets no enrollment and no log entry; it is skipped
                ' silently.
                If Not String.IsNullOrEmpty(drLopTinChi("ID_lops").ToString) Then
                    If drLopTinChi("ID_lops").ToString <> "" Then
                        ' The comma-separated class IDs are normalized by ToIdList before being
                        ' placed inside the IN lists of the four queries below.
                        Dim ID_lops As String = ToIdList(drLopTinChi("ID_lops").ToString)
                        ' Each of the four queries runs once per credit class. Every per-student
                        ' check below then filters these tables in memory with DataTable.Select,
                        ' so no further query is needed per student.
                        Dim dtSV As DataTable = Connect.SelectTable("SELECT a.ID_sv, b.Ho_ten, b.Ma_sv, c.Ten_lop, d.ID_tt, d.Trang_thai FROM STU_DanhSach a JOIN 
dbo.STU_HoSoSinhVien b ON b.ID_sv = a.ID_sv JOIN 
STU_Lop c ON c.ID_lop = a.ID_lop JOIN 
dbo.dmTrangThaiHoc d ON d.ID_tt = a.Trang_thai 
WHERE c.ID_lop IN (" & ID_lops & ") 
ORDER BY b.Ma_sv", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                        ' The query returns existing marks for this subject (ID_mon) for every
                        ' student in the listed classes; any match later blocks enrollment.
                        Dim dtDiem As DataTable = Connect.SelectTable("SELECT a.ID_sv, a.ID_mon, b.Diem_thi, b.TBCMH, b.Diem_chu FROM dbo.MARK_Diem_TC a JOIN 
dbo.MARK_DiemThi_TC b ON b.ID_diem = a.ID_diem JOIN 
STU_Danhsach c ON c.ID_sv = a.ID_sv 
WHERE c.ID_lop IN(" & ID_lops & ") AND a.ID_mon = " & ID_mon, False, CacheConnect.CacheExpiryTime.FiveMinutes)

                        ' The query finds live registrations (class not cancelled, registration
                        ' not cancelled) in the same subject but a different credit class.
                        Dim dtDangKyKhac As DataTable = Connect.SelectTable("SELECT a.ID_sv, c.Ten_lop_hp, d.Ky_hieu_lop_tc  FROM dbo.STU_DanhSachLopTinChi a JOIN 
dbo.STU_DanhSach b ON b.ID_sv = a.ID_sv JOIN 
dbo.PLAN_LopTinChi_TC c ON c.ID_lop_tc = a.ID_lop_tc JOIN 
dbo.PLAN_MonTinChi_TC d ON d.ID_mon_tc = c.ID_mon_tc 
WHERE c.Huy_lop = 0 AND a.Huy_dang_ky = 0 AND d.ID_mon = " & ID_mon & " AND a.ID_lop_tc <> " & ID_lop_tc & " AND b.ID_lop IN (" & ID_lops & ")", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                        ' The query finds live registrations in other credit classes linked to the
                        ' same ID_lop_lt as this one. The c.ID_lop_lt > 0 filter returns nothing
                        ' when this class has no linked class.
                        Dim dtDangKyKhacThucHanh As DataTable = Connect.SelectTable("SELECT a.ID_sv, c.Ten_lop_hp, d.Ky_hieu_lop_tc  FROM dbo.STU_DanhSachLopTinChi a JOIN 
dbo.STU_DanhSach b ON b.ID_sv = a.ID_sv JOIN 
dbo.PLAN_LopTinChi_TC c ON c.ID_lop_tc = a.ID_lop_tc JOIN 
dbo.PLAN_MonTinChi_TC d ON d.ID_mon_tc = c.ID_mon_tc 
WHERE c.Huy_lop = 0 AND a.Huy_dang_ky = 0 AND c.ID_lop_lt > 0 AND c.ID_lop_lt = " & ID_lop_lt & " AND a.ID_lop_tc <> " & ID_lop_tc & " AND b.ID_lop IN (" & ID_lops & ")", False, CacheConnect.CacheExpiryTime.FiveMinutes)

                        For indexSV As Integer = 0 To dtSV.Rows.Count - 1
                            SplashScreenManager.Default.SetWaitFormDescription("Lớp: " & index + 1 & " / " & dtLopTinChi.Rows.Count & " | Sinh viên: " & indexSV + 1 & " / " & dtSV.Rows.Count)

                            Dim drSV As DataRow = dtSV.Rows(indexSV)

                            ' The checks run in a fixed order: status, debt, existing mark, other
                            ' class, other practice class. The first check that fails records one
                            ' warning and skips the student, so each student gets at most one
                            ' warning per class. Only status ID 0 passes this first check.
                            If drSV("ID_tt") <> 0 Then
                                addWarning(dtWarning, drLopTinChi, drSV, "Sinh viên này đang trạng thái: " & drSV("Trang_thai"))
                                Continue For
                            End If

                            If mdlCommon.CheckCongNoTaiChinhSinhVien(drSV("ID_sv"), 0, "") = False Then
                                addWarning(dtWarning, drLopTinChi, drSV, "Công nợ sinh viên vượt ngưỡng được cho phép đăng ký")
                                Continue For
                            End If

                            ' Several mark rows can match, for example retakes. The warning
                            ' reports the largest TBCMH, rounded away from zero, so 6.125 shows as
                            ' 6.13.
                            Dim dr() As DataRow = dtDiem.Select("ID_sv = '" & drSV("ID_sv") & "'")
                            If dr.Length > 0 Then
                                Dim max As Double = mdlCommon.getMaxFilter(dr, "TBCMH")
                                addWarning(dtWarning, drLopTinChi, drSV, "Môn này đã có điểm: " & Math.Round(max, 2, MidpointRounding.AwayFromZero))
                                Continue For
                            End If
                            Dim drDangKyKhac() As DataRow = dtDangKyKhac.Select("ID_sv = '" & drSV("ID_sv") & "'")
                            If drDangKyKhac.Length > 0 Then
                                ' Only the first matching registration is named in the warning
                                ' text, even when several exist.
                                addWarning(dtWarning, drLopTinChi, drSV, "Môn này đăng ký lớp: " & drDangKyKhac(0)("Ky_hieu_lop_tc") & "| " & drDangKyKhac(0)("Ten_lop_hp"))
                                Continue For
                            End If

                            ' The practice-class check applies only when this credit class is
                            ' linked to another class (ID_lop_lt > 0).
                            If ID_lop_lt > 0 Then
                                Dim drDangKyKhacThucHanh() As DataRow = dtDangKyKhacThucHanh.Select("ID_sv = '" & drSV("ID_sv") & "'")
                                If drDangKyKhacThucHanh.Length > 0 Then
                                    addWarning(dtWarning, drLopTinChi, drSV, "Môn này đăng ký lớp thực hành: " & drDangKyKhacThucHanh(0)("Ky_hieu_lop_tc") & "| " & drDangKyKhacThucHanh(0)("Ten_lop_hp"))
                                    Continue For
                                End If
                            End If
                            ' The per-student Try makes a failed save turn into a warning for that
                            ' student while the loop carries on with the next one.
                            Try
                                Dim ID_sv As String = drSV("ID_sv").ToString.Replace("'", "''")
                                ' This is an upsert. An existing row for the student and class is
                                ' re-approved, un-cancelled and has Ly_do cleared; otherwise a new
                                ' approved row is inserted with Hoc_lai = 0.
                                Dim sqlSaveDangKy As String = "IF EXISTS(SELECT * FROM STU_DanhSachLopTinChi WHERE ID_sv = '" & ID_sv & "' AND ID_lop_tc = " & ID_lop_tc & ") " & vbNewLine &
"    BEGIN " & vbNewLine &
 "        UPDATE STU_DanhSachLopTinChi SET Duyet = 1, Huy_dang_ky = 0, Ly_do = '', Chuyen_nganh2 = " & chuyen_nganh2Duyet & " WHERE ID_sv = '" & ID_sv & "' AND ID_lop_tc = " & ID_lop_tc & vbNewLine &
 "    END " & vbNewLine &
"ELSE " & vbNewLine &
"    BEGIN " & vbNewLine &
 "        INSERT INTO STU_DanhSachLopTinChi(ID_lop_tc,ID_sv,Hoc_lai,Duyet,Huy_dang_ky,Chuyen_nganh2) VALUES (" & ID_lop_tc & ",'" & ID_sv & "',0,1,0," & chuyen_nganh2Duyet & ")" & vbNewLine &
 "    END"
                                Connect.Execute(sqlSaveDangKy)
                                ' Runs only after the registration write succeeds; if it throws,
                                ' the student is still listed with the system-error warning even
                                ' though the row was already saved.
                                mdlCommon.SaveLogDangKyAndUpdateDonGia(drSV("ID_sv"), ID_lop_tc, True)
                            Catch ex As Exception
                                addWarning(dtWarning, drLopTinChi, drSV, "Lỗi hệ thống! Với lỗi này hãy báo lại kỹ thuật")
                            End Try
                        Next
                    End If
                    ' One audit entry is written per credit class processed, regardless of how
                    ' many students were enrolled or warned.
                    mdlCommon.SaveLog(70103, mdlEnumNConst.LoaiSuKien.Sua, gobjUser.UserName & " chạy tự động đăng ký sinh viên  vào lớp " & drLopTinChi("Ten_lop_tc") & " ID_lop_tc: " & drLopTinChi("ID_lop_tc"))
                End If
            Next
            SplashScreenManager.CloseForm(False)
            ' An empty warning table means every student in every processed class was enrolled.
            If dtWarning.Rows.Count = 0 Then
                MessageBox.Show("Hoàn thành!!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Dim frmCapNhat As New lorlaVia_DanhSachImportWarning(dtWarning)
                frmCapNhat.StartPosition = FormStartPosition.CenterScreen
                mdlCommon.ShowDialogAutoWidth(frmCapNhat)
                ' The dialog's Tag is tested as a Boolean; when it is true, its dtChon table
                ' supplies the warning rows chosen for forced enrollment.
                If frmCapNhat.Tag Then
                    Dim dtPhanHoi As DataTable = frmCapNhat.dtChon

                    SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)

                    ' Staff-chosen rows are enrolled without rerunning any check. A failing row is
                    ' skipped, and the number of failed rows is reported at the end.
                    Dim soLoi As Integer = 0
                    For Each dr As DataRow In dtPhanHoi.Rows
                        Try

                            Dim ID_sv As String = dr("ID_sv").ToString.Replace("'", "''")
                            ' ID_lop_tc is taken from the chosen warning row, so a single dialog
                            ' can enroll students into several different credit classes.
                            Dim ID_lop_tc As Integer = Convert.ToInt32(dr("ID_lop_tc"))
                            Dim sqlSaveDangKy As String = "IF EXISTS(SELECT * FROM STU_DanhSachLopTinChi WHERE ID_sv = '" & ID_sv & "' AND ID_lop_tc = " & ID_lop_tc & ") " & vbNewLine &
"    BEGIN " & vbNewLine &
 "        UPDATE STU_DanhSachLopTinChi SET Duyet = 1, Huy_dang_ky = 0, Ly_do = '', Chuyen_nganh2 = " & chuyen_nganh2Duyet & " WHERE ID_sv = '" & ID_sv & "' AND ID_lop_tc = " & ID_lop_tc & vbNewLine &
 "    END " & vbNewLine &
"ELSE " & vbNewLine &
"    BEGIN " & vbNewLine &
 "        INSERT INTO STU_DanhSachLopTinChi(ID_lop_tc,ID_sv,Hoc_lai,Duyet,Huy_dang_ky,Chuyen_nganh2) VALUES (" & ID_lop_tc & ",'" & ID_sv & "',0,1,0," & chuyen_nganh2Duyet & ")" & vbNewLine &
 "    END"
                            Connect.Execute(sqlSaveDangKy)
                            ' The log and fee update get the raw row values, while the SQL above
                            ' uses the quote-escaped ID and converted class ID.
                            mdlCommon.SaveLogDangKyAndUpdateDonGia(dr("ID_sv"), dr("ID_lop_tc"), True)
                        Catch ex As Exception
                            soLoi += 1
                        End Try
                    Next
                    SplashScreenManager.CloseForm(False)
                    If soLoi > 0 Then
                        MessageBox.Show("Có " & soLoi & " sinh viên đăng ký không thành công. Với lỗi này hãy báo lại kỹ thuật", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("Hoàn thành!!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            End If
        Catch ex As Exception
            ' This Catch is reached by errors outside the per-student Try blocks, for example a
            ' failed query or a non-numeric ID in ID_lops. The run stops at that point, and the
            ' registrations already saved stay saved.
            SplashScreenManager.CloseForm(False)
            MessageBox.Show("Quá trình đăng ký bị dừng: " & ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Copies class and student details into a new warning row with Chon set to False. drLop must
    ''' carry ID_mon_tc, Ky_hieu, Ten_mon and Ten_lop_tc, and drSv must carry Ma_sv, Ho_ten and
    ''' Ten_lop, as the dtSV query supplies.
    ''' </summary>
    Private Sub addWarning(dt As DataTable, drLop As DataRow, drSv As DataRow, Dien_giai As String)
        Dim dr As DataRow = dt.NewRow
        dr("Chon") = False
        dr("ID_mon") = drLop("ID_mon")
        dr("ID_mon_tc") = drLop("ID_mon_tc")
        dr("ID_lop_tc") = drLop("ID_lop_tc")
        dr("Ky_hieu") = drLop("Ky_hieu")
        dr("Ten_mon") = drLop("Ten_mon")
        dr("Ten_lop_tc") = drLop("Ten_lop_tc")
        dr("ID_sv") = drSv("ID_sv")
        dr("Ma_sv") = drSv("Ma_sv")
        dr("Ho_ten") = drSv("Ho_ten")
        dr("Ten_lop") = drSv("Ten_lop")
        dr("Dien_giai") = Dien_giai
        dt.Rows.Add(dr)
    End Sub

    ''' <summary>
    ''' Splits on commas, trims each entry, drops empty ones and reparses the rest as Long, so "12,
    ''' 5,,7" becomes "12,5,7". A non-numeric entry makes Long.Parse throw.
    ''' </summary>
    Private Function ToIdList(value As String) As String
        Return String.Join(",", value.Split(","c).
            Select(Function(s) s.Trim()).
            Where(Function(s) s <> "").
            Select(Function(s) Long.Parse(s).ToString()))
    End Function

    Private Sub grcDanhSach_KeyDown(sender As Object, e As KeyEventArgs) Handles grcDanhSach.KeyDown

    End Sub

    ''' <summary>
    ''' Opens the copy-options dialog modally. Any exception is ignored.
    ''' </summary>
    Private Sub btnSaoChepLich_Click(sender As Object, e As EventArgs) Handles btnSaoChepLich.Click
        Try
            Dim frm As New lorlaVia_SaoChepLopTinChiOption
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnChuyenDotChoLopTinChi_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnChuyenDotChoLopTinChi.ItemClick
        Try
            ' A locked registration period (mKy_dang_ky) blocks the move before anything is
            ' selected or opened.
            If mdlCommon.GetLockKyDangKy(mKy_dang_ky) Then
                MessageBox.Show("Dữ liệu đợt học này đang được khóa, bạn không thể tiến hành thực hiện thao tác này", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim dt_lop_tc As DataTable = mdlCommon.GetChonGirdView(bgrvDanhSach)
            If dt_lop_tc.Rows.Count = 0 Then
                MessageBox.Show("Bạn chưa chọn lớp tín chỉ nào ./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The IDs and the names are built from the same selected rows and passed together to
            ' the dialog.
            Dim vString As String = mdlCommon.GetTableList(dt_lop_tc, "ID_lop_tc")
            Dim vStringName As String = mdlCommon.GetTableList(dt_lop_tc, "Ten_lop_tc")

            Dim frm As New lorlaVia_ChuyenDotDangKyChoLopTinChi(vString, vStringName)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            ' The grid is reloaded only when the dialog's Tag is true.
            If frm.Tag Then
                btnReload_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub mnCaiDatTruongSuDung_Click(sender As Object, e As EventArgs) Handles mnCaiDatTruongSuDung.Click
        Try
            Dim dt As DataTable
            dt = Connect.SelectTable($"SELECT * FROM {mTableFileName} WHERE UserID = '{gobjUser.UserID}'", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Each grid column gets a settings row for this user if it lacks one. Field names
            ' containing "T." are never seeded.
            For Each col As DevExpress.XtraGrid.Columns.GridColumn In bgrvDanhSach.Columns
                If col.FieldName.Contains("T.") Then Continue For
                Dim drs() As DataRow = dt.Select("FieldName = '" & col.FieldName & "'")
                If drs.Length = 0 Then
                    Dim TT As Integer = 1
                    Dim isActive As Integer = 1
                    If col.Visible = False Then
                        TT = 0
                    End If
                    ' Values are positional: the TT column gets 0, isActive gets 1 for a visible
                    ' column and 0 for a hidden one, and isEdit gets 1.
                    Connect.Execute($"INSERT INTO {mTableFileName}(FieldName,Caption,TT,isActive,isEdit,UserID) VALUES (N'{col.FieldName.Replace("'", "''")}',N'{col.Caption.Replace("'", "''")}',0,{TT},{isActive},'{gobjUser.UserID}')")
                End If
            Next
            Dim frm As New lorlaVia_ChuongTrinhDaoTaoFieldName(mTableFileName)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If frm.Tag Then
                ' The saved settings are reapplied to the grid only when the settings dialog's Tag
                ' is true.
                SetColInGridView()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SetColInGridView()
        Try
            Dim dt As DataTable = Connect.SelectTable($"SELECT * FROM {mTableFileName} WHERE UserID = '{gobjUser.UserID}'", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' The list is cleared once the settings are read so that columns made editable again
            ' do not stay locked.
            mliColNotEdit.Clear()
            ' Rows with a null isEdit are skipped, so only an explicit False marks a field as not
            ' editable.
            For Each dr As DataRow In dt.Rows
                If Not String.IsNullOrEmpty(dr("isEdit").ToString) Then
                    If dr("isEdit") = False Then
                        mliColNotEdit.Add(dr("FieldName").ToString)
                    End If
                End If
            Next
            ' A column with no settings row keeps its current caption and visibility.
            For Each col As DevExpress.XtraGrid.Columns.GridColumn In bgrvDanhSach.Columns
                Dim drs() As DataRow = dt.Select("FieldName = '" & col.FieldName & "'")
                If drs.Length > 0 Then
                    col.Caption = drs(0)("Caption").ToString
                    col.Visible = drs(0)("isActive")
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CheckFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled whenever ConfirmCloseForm returns True for this form, given the
        ' current misDataChanged flag.
        e.Cancel = FormManager.ConfirmCloseForm(Me, misDataChanged)
    End Sub
#End Region
End Class
