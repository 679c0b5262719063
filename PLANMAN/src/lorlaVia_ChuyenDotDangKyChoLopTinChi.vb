' Lets a user move a set of credit classes to a different registration period, together with their
' students' component and exam scores. The constructor takes the selected class IDs and names.
' Load fills the semester and year pickers, and each change to them reloads the list of periods.
' The save button validates the target period and the subject's classes, then rewrites the scores,
' then the subjects' period, and finally logs the change.
Imports API 
Imports DevExpress.XtraEditors
Public Class lorlaVia_ChuyenDotDangKyChoLopTinChi
    ''' <summary>
    ''' Comma-separated class IDs, placed as written inside every "IN (...)" clause below.
    ''' </summary>
    Dim mID_lop_tcs As String
    Dim mTen_lop_tcs As String
    Public Sub New(ByVal ID_lop_tcs As String, ByVal Ten_lop_tcs As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mID_lop_tcs = ID_lop_tcs
        mTen_lop_tcs = Ten_lop_tcs
    End Sub

    Private Sub FillCombo()
        mdlCommon.FillLuHocKy(luHocKy)
        mdlCommon.FillLuNamHoc(luNamHoc)
    End Sub

    Private Sub lorlaVia_ChuyenDotDangKyChoLopTinChi_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Tag is False from load and becomes True only after a transfer is saved, so its final
            ' value tells whether anything changed.
            Me.Tag = False
            FillCombo()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Both pickers share this handler, so a change to either one rebuilds the period list and
    ''' updates the global semester and year.
    ''' </summary>
    Private Sub luChange_EditValueChanged(sender As Object, e As EventArgs) Handles luNamHoc.EditValueChanged,
        luHocKy.EditValueChanged

        FillDot()
        mdlCommon.getGlobalHocKy = CInt(luHocKy.EditValue)
        mdlCommon.getGlobalNamHoc = CStr(luNamHoc.EditValue)
    End Sub

    Private Sub FillDot()
        Try
            Dim sql As String
            sql = " SELECT CASE a.Ky_phu WHEN 1 THEN N'X' ELSE N'' END AS Ky_phu_hien_thi,CASE a.Hoc_tu_nguyen WHEN 1 THEN N'X' ELSE N'' END AS Hoc_tu_nguyen_hien_thi, a.*, 
 CONCAT(N'Đợt:', a.Dot, N' Kỳ:', a.Hoc_ky, '/', a.Nam_hoc, N' Ngày:', CONVERT(NVARCHAR(10), a.Tu_ngay, 103), ' - ', CONVERT(NVARCHAR(10), a.Den_ngay, 103)) AS Hien_thi 
 FROM PLAN_HocKyDangKy_TC a JOIN 
 PLAN_KeHoachNam b ON b.Nam_hoc = a.Nam_hoc 
 WHERE 1=1 "
            ' A non-numeric semester still filters, using Hoc_ky = 0, instead of leaving the
            ' semester open.
            If IsNumeric(luHocKy.EditValue) Then
                sql = sql & " AND a.Hoc_ky = " & luHocKy.EditValue
            Else
                sql = sql & " AND a.Hoc_ky = 0 "
            End If
            ' The check uses EditValue, but the filter uses the displayed Text with quotes
            ' doubled; a non-numeric year adds no year filter at all.
            If IsNumeric(luNamHoc.EditValue) Then
                sql = sql & " AND a.Nam_hoc = '" & Replace(luNamHoc.Text, "'", "''") & "'"
            End If
            ' Sorts by the first four characters of Nam_hoc, then semester, then period, so
            ' periods are listed in date order.
            sql &= " ORDER BY LEFT(a.Nam_hoc,4), a.Hoc_ky, a.Dot"
            Dim dtb As DataTable = ESSConnect.Connect.SelectTable(sql, False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            luKyDangKy.Properties.DataSource = dtb
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Close()
    End Sub

    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try

            ' The target period must be chosen before anything is queried; otherwise only the
            ' error message is shown.
            If IsNumeric(luKyDangKy.EditValue) Then
                ' For each selected class, returns its subject's current period plus comma-joined
                ' IDs and names of all non-cancelled classes of that subject.
                Dim dtbPPTC As DataTable = ESSConnect.Connect.SelectTable("SELECT b.Ky_dang_ky, a.ID_mon_tc, a.ID_lop_tc, a.Ten_lop_hp, 
( 
SELECT STUFF((SELECT CONCAT(',', ltc.ID_lop_tc) FROM dbo.PLAN_LopTinChi_TC ltc WHERE ltc.Huy_lop = 0 AND ltc.ID_mon_tc = b.ID_mon_tc FOR XML PATH('')),1,1,'') 
) AS ID_lop_tcs, 
( 
SELECT STUFF((SELECT CONCAT(',', ltc.Ten_lop_hp) FROM dbo.PLAN_LopTinChi_TC ltc WHERE ltc.Huy_lop = 0 AND ltc.ID_mon_tc = b.ID_mon_tc FOR XML PATH('')),1,1,'') 
) AS Ten_lop_hps 
FROM dbo.PLAN_LopTinChi_TC a JOIN 
dbo.PLAN_MonTinChi_TC b ON b.ID_mon_tc = a.ID_mon_tc 
WHERE a.ID_lop_tc IN (" & mID_lop_tcs & ")", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
                If dtbPPTC.Rows.Count > 0 Then
                    ' Compares the target period only with the first row's current period; if they
                    ' are equal there is nothing to move.
                    If luKyDangKy.EditValue = dtbPPTC.Rows(0)("Ky_dang_ky") Then
                        MessageBox.Show("Kỳ đăng ký này trùng kỳ đăng ký hiện tại của lớp. Không cần thiết phải làm thao tác này ./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End If
                    ' Distinct subject IDs, used for the per-subject check and later for the
                    ' subject update.
                    Dim dtbCheck As DataTable = dtbPPTC.DefaultView.ToTable(True, "ID_mon_tc")

                    For Each dr As DataRow In dtbCheck.Rows
                        Dim drTCs As DataRow() = dtbPPTC.Select("ID_mon_tc = " & dr("ID_mon_tc"))
                        If drTCs.Length > 0 Then
                            If Not String.IsNullOrEmpty(drTCs(0)("ID_lop_tcs").ToString) Then
                                Dim ID_lop_tcs = drTCs(0)("ID_lop_tcs").ToString.Split(",")
                                ' Number of selected classes of this subject versus all of its
                                ' open classes. For example, 2 selected out of 3 open gives 2 ≠ 3,
                                ' so the process stops, because moving the subject's period would
                                ' also move the unselected class.
                                If drTCs.Length <> ID_lop_tcs.Length Then
                                    MessageBox.Show(String.Format("Số lượng lớp chọn không khớp số lượng lớp cùng tính chất môn đã mở ({0}). Nên nếu chuyển đợt cho các lớp này, các lớp còn lại cùng tính chất môn cũng sẽ chuyển theo, như vậy không hợp lý. Cần xác nhận lại, nên tiến trình dừng ./.", drTCs(0)("Ten_lop_hps")), "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Return
                                End If
                            Else
                                ' An empty list of open classes is handled like a missing row:
                                ' show the data-exception message and stop.
                                GoTo ThongBaoKhongChuyenDuoc
                            End If
                        Else
ThongBaoKhongChuyenDuoc:
                            MessageBox.Show(String.Format("Dữ liệu những lớp này có phát sinh ngoại lệ, hãy gửi mẫu này cho kỹ thuật kiểm tra ./."), "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return
                        End If

                    Next
                    ' Counts score rows for students of the selected classes that already carry
                    ' the target period's semester, year and period. Any count above zero blocks
                    ' the transfer, so it cannot overwrite existing scores.
                    If ESSConnect.Connect.SelectTable("SELECT COUNT(*) FROM PLAN_HocKyDangKy_TC a 
JOIN PLAN_MonTinChi_TC b ON a.Ky_dang_ky = b.Ky_dang_ky 
JOIN PLAN_LopTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc 
JOIN STU_DanhSachLopTinChi d ON d.ID_lop_tc = c.ID_lop_tc 
JOIN MARK_Diem_TC e ON e.ID_sv = d.ID_sv and e.ID_mon = b.ID_mon 
JOIN PLAN_HocKyDangKy_TC kyChuyen ON kyChuyen.Ky_dang_ky = " & luKyDangKy.EditValue & String.Format("WHERE d.ID_lop_tc IN ({0}) ", mID_lop_tcs) & vbNewLine &
"AND (EXISTS (SELECT * FROM MARK_DiemThanhPhan_TC diem where diem.ID_diem = e.ID_diem and kyChuyen.Hoc_ky = diem.Hoc_ky_TP AND kyChuyen.Nam_hoc = diem.Nam_hoc_TP and kyChuyen.Dot = diem.Ky_phu) " & vbNewLine &
"OR EXISTS (SELECT * FROM MARK_DiemThi_TC diem WHERE diem.ID_diem = e.ID_diem and kyChuyen.Hoc_ky = diem.Hoc_ky_thi AND kyChuyen.Nam_hoc = diem.Nam_hoc_thi and kyChuyen.Dot = diem.Ky_phu))", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0) > 0 Then
                        MessageBox.Show(String.Format("Điểm đã tồn tại trong Kỳ chuyển. Vui lòng kiểm tra lại"), "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End If

                    If MessageBox.Show("Xác nhận! Các lớp bạn chọn sẽ được chuyển sang đợt mới. Đồng thời dữ liệu điểm thành phần và điểm thi cũng sẽ chuyển theo", "Xác nhận tiếp tục??", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        ' Moves component scores that still match the subject's current period (a)
                        ' to the target period (kyChuyen).
                        ESSConnect.Connect.Execute("UPDATE F SET F.Hoc_ky_TP = kyChuyen.Hoc_ky, f.Nam_hoc_TP = kyChuyen.Nam_hoc, f.Ky_phu = kyChuyen.Dot FROM PLAN_HocKyDangKy_TC a 
JOIN PLAN_MonTinChi_TC b ON a.Ky_dang_ky = b.Ky_dang_ky 
JOIN PLAN_LopTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc 
JOIN STU_DanhSachLopTinChi d ON d.ID_lop_tc = c.ID_lop_tc 
JOIN MARK_Diem_TC e ON e.ID_sv = d.ID_sv and e.ID_mon = b.ID_mon 
" & String.Format("JOIN PLAN_HocKyDangKy_TC kyChuyen ON kyChuyen.Ky_dang_ky = {0} ", luKyDangKy.EditValue) & vbNewLine &
"JOIN MARK_DiemThanhPhan_TC f ON f.ID_diem = e.ID_diem and a.Hoc_ky = f.Hoc_ky_TP AND a.Nam_hoc = f.Nam_hoc_TP and a.Dot = F.Ky_phu " & vbNewLine &
String.Format("WHERE d.ID_lop_tc IN ({0})", mID_lop_tcs))

                        ' Does the same for exam scores. Both updates find the current period
                        ' through b.Ky_dang_ky, so they must run before the subject update below.
                        ' If the subject were changed first, a would already be the target period
                        ' and no score rows would match.
                        ESSConnect.Connect.Execute("UPDATE F SET F.Hoc_ky_thi = kyChuyen.Hoc_ky, f.Nam_hoc_thi = kyChuyen.Nam_hoc, f.Ky_phu = kyChuyen.Dot FROM PLAN_HocKyDangKy_TC a 
JOIN PLAN_MonTinChi_TC b ON a.Ky_dang_ky = b.Ky_dang_ky 
JOIN PLAN_LopTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc 
JOIN STU_DanhSachLopTinChi d ON d.ID_lop_tc = c.ID_lop_tc 
JOIN MARK_Diem_TC e ON e.ID_sv = d.ID_sv and e.ID_mon = b.ID_mon 
" & String.Format("JOIN PLAN_HocKyDangKy_TC kyChuyen ON kyChuyen.Ky_dang_ky = {0} ", luKyDangKy.EditValue) & vbNewLine &
"JOIN MARK_DiemThi_TC f ON f.ID_diem = e.ID_diem and a.Hoc_ky = f.Hoc_ky_thi AND a.Nam_hoc = f.Nam_hoc_thi and a.Dot = F.Ky_phu " & vbNewLine &
String.Format("WHERE d.ID_lop_tc IN ({0})", mID_lop_tcs))

                        ' Points each checked subject at the new registration period. All of its
                        ' classes move with it, which is why the count check above is needed.
                        For Each dr As DataRow In dtbCheck.Rows
                            ESSConnect.Connect.Execute(String.Format("UPDATE Plan_MonTinChi_TC SET Ky_dang_ky = {0} WHERE ID_mon_tc = {1}", luKyDangKy.EditValue, dr("ID_mon_tc")))
                        Next

                        ' Records an edit event with the user name, the class names and the class
                        ' IDs.
                        mdlCommon.SaveLog(760003, mdlEnumNConst.LoaiSuKien.Sua, String.Format("{0} chuyển đợt cho tín chỉ {1} (ID_lop_tc {2})", mdlCommon.gobjUser.UserName, mTen_lop_tcs, mID_lop_tcs))
                        Me.Tag = True
                        MessageBox.Show("Hoàn thành !!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            Else
                ' Reached when no numeric target period is selected.
                MessageBox.Show("Chưa chọn kỳ đăng ký cần chuyển./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            ' Any database or conversion error is shown as a message instead of closing the form.
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
