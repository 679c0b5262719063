' Imports a timetable from the PLAN_TKB_Import staging table into credit-class data for the term
' held in the form's mHoc_ky, mNam_hoc, mKy_phu and mKy_dang_ky fields. Each staged row is matched
' to a subject by its Ma_HP code, and a module record for the registration term is created when
' none exists yet. The row then gets one class and one schedule event for each non-blank weekday
' column from Thu2 to Thu8. mTu_ngay and mDen_ngay give the default date range. All SQL is built
' as text and run through DanhMuc_Bussines, with single quotes doubled in text values.
Imports System.Globalization
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports ESS
Imports ESS.Bussines
Imports ESS.Objects
Imports ESS.DBManager

Partial Public Class lorlaVia_LopHocPhanTinChi_DanhSach
    Inherits System.Windows.Forms.Form

#Region "Import Thời khóa biểu"
    ''' <summary>
    ''' Asks for confirmation, then processes every staged row in table order. A row is skipped
    ''' silently when its Ma_HP matches no dmMonHoc subject or the subject has no curriculum detail
    ''' row.
    ''' </summary>
    Private Sub cmdTKB_Import_Excel_Click(sender As Object, e As EventArgs) Handles cmdTKB_Import_Excel.Click
        Try
            Dim tb, msg As String
            msg = "NHẬP DỮ LIỆU CHO"
            ' Without a positive term number and a school year the import does nothing and shows
            ' no message.
            If mHoc_ky > 0 And mNam_hoc <> "" Then
                If mKy_phu = True Then
                    msg = msg & " KỲ PHỤ"
                End If
                msg = msg & " HỌC KỲ " & mHoc_ky & " NĂM HỌC " & mNam_hoc
            Else
                Exit Sub
            End If
            ' Answering No returns before any query runs.
            If Thongbao(msg, MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then Exit Sub
            Dim tb_import, tb_chung As DataTable
            Dim W As New DanhMuc_Bussines

            tb = "SELECT * FROM PLAN_TKB_Import"
            tb_import = W.LoadDanhMuc(tb)
            Dim id_phong, kieu_hoc, kieu_thuc_hanh, dayhoc As Integer
            Dim id_gv As String
            Dim tu_ngay_, den_ngay_ As Date

            For i As Integer = 0 To tb_import.Rows.Count - 1
                ' The range is reset for each row, so one row's own Tu_ngay/Den_ngay never carry
                ' over to the next row.
                tu_ngay_ = mTu_ngay
                den_ngay_ = mDen_ngay
                If tb_import.Rows(i)("Tu_ngay").ToString <> "" Then tu_ngay_ = CDate(tb_import.Rows(i)("Tu_ngay"))
                If tb_import.Rows(i)("Den_ngay").ToString <> "" Then den_ngay_ = CDate(tb_import.Rows(i)("Den_ngay"))

                ' Ma_HP is trimmed and matched against the subject symbol Ky_hieu, and the first
                ' match is used.
                tb = "SELECT ID_mon FROM dmMonHoc WHERE Ky_hieu=N'" & tb_import.Rows(i)("Ma_HP").ToString.Trim.Replace("'", "''") & "'"
                tb_chung = W.LoadDanhMuc(tb)
                If tb_chung.Rows.Count > 0 Then
                    Dim tb1 As DataTable
                    Dim num_mon_hoc As Integer
                    ' The first curriculum row supplies He_so, Ly_thuyet, Thuc_hanh, Bai_tap and
                    ' Bai_tap_lon if the module record has to be created below.
                    tb = "SELECT * FROM PLAN_ChuongTrinhDaoTaoChiTiet WHERE ID_mon=" & tb_chung.Rows(0)("ID_mon")
                    tb1 = W.LoadDanhMuc(tb)
                    If tb1.Rows.Count > 0 Then
' The branch that creates a missing module jumps back here, so the second lookup finds the new
' record and the class is then built.
LB1:
                        tb = "SELECT ID_mon_tc FROM PLAN_MONTINCHI_TC WHERE Ky_dang_ky=" & mKy_dang_ky & " AND Ky_hieu_lop_tc=N'" & tb_import.Rows(i)("Ma_HP").ToString.Trim.Replace("'", "''") & "'"
                        Dim tb3 As DataTable
                        tb3 = W.LoadDanhMuc(tb)
                        If tb3.Rows.Count > 0 Then
                            '-----------------------------------------------------
                            Dim nhom_lop As Integer = Convert.ToInt32(tb_import.Rows(i)("Nhom_lop"), CultureInfo.InvariantCulture)
                            ' Maximum size and Cho_trong are both the minimum plus five, so
                            ' So_sinh_vien_min 40 gives 45 and 45.
                            Dim so_sv_min As Integer = Convert.ToInt32(tb_import.Rows(i)("So_sinh_vien_min"), CultureInfo.InvariantCulture)
                            tb = "INSERT INTO PLAN_LOPTINCHI_TC (ID_lop_lt,ID_mon_tc,STT_lop,So_sv_min,So_sv_max,Cho_trong,Ten_lop_hp) VALUES (0," & tb3.Rows(0)("ID_mon_tc") & "," & nhom_lop & ","
                            tb = tb & so_sv_min & "," & so_sv_min + 5 & "," & so_sv_min + 5 & ",N'"
                            tb = tb & tb_import.Rows(i)("Ten_lop_tc").ToString.Replace("'", "''") & "')"
                            W.Execute(tb)
                            ' The new class id is taken as the largest ID_lop_tc in the table, and
                            ' every event below is attached to it.
                            tb = "SELECT Max(ID_lop_tc) AS ID_lop_tc FROM PLAN_LOPTINCHI_TC"
                            Dim tb2 As DataTable
                            tb2 = W.LoadDanhMuc(tb)
                            '----------------------------------------------------
                            For j As Integer = 0 To 6
                                ' Loop index j 0..6 reads columns Thu2..Thu8 and is stored as Thu,
                                ' so 0 means the Thu2 column. Each day starts from room 0 and
                                ' lecturer "0".
                                id_phong = 0
                                id_gv = "0"
                                kieu_hoc = -1
                                dayhoc = -1
                                kieu_thuc_hanh = -1
                                num_mon_hoc = -1
                                If tb_import.Rows(i)("Thu" & j + 2).ToString.Trim <> "" Then
                                    Dim Arr1() As String
                                    ' The cell holds "periods,room,lecturer code", for example
                                    ' "7-9,room,code".
                                    Arr1 = tb_import.Rows(i)("Thu" & j + 2).ToString.Split(CChar(","))    ' Cách nhau bằng dấu ","
                                    'Tiết - Phòng - Giảng viên
                                    If Arr1.Length > 0 Then
                                        ' Split always returns at least one element, so every
                                        ' non-blank cell produces an event.
                                        dayhoc = j
                                        Dim Arr2() As String
                                        If Arr1.Length >= 1 Then
                                            ' Phần tiết - Ca học 
                                            Arr2 = Arr1.GetValue(0).ToString.Split(CChar("-"))
                                            ' The period count is last minus first plus one: "7-9"
                                            ' gives 3, and a single "4" gives 1. Non-numeric text
                                            ' throws an exception, and the Catch ends the import.
                                            num_mon_hoc = CInt(CDbl(Arr2.GetValue(Arr2.Length - 1).ToString.Trim) - CDbl(Arr2.GetValue(0).ToString.Trim) + 1)
                                            ' Tiet is stored zero-based, so period 7 becomes 6.
                                            ' Start indexes below 5 (periods 1–5) give Ca_hoc 0,
                                            ' and later ones give 1. For example, "7-9" gives Tiet
                                            ' 6 and Ca_hoc 1.
                                            kieu_thuc_hanh = CInt(Arr2.GetValue(0) - 1)
                                            If kieu_thuc_hanh < 5 Then kieu_hoc = 0
                                            If kieu_thuc_hanh >= 5 Then kieu_hoc = 1
                                        End If
                                        ' An unmatched or missing room leaves ID_phong at 0.
                                        If Arr1.Length >= 2 Then
                                            ' Phòng học
                                            tb = "SELECT ID_phong FROM dmPhongHoc WHERE So_phong=N'" & Arr1.GetValue(1).ToString.Trim.Replace("'", "''") & "'"
                                            Dim tb4 As DataTable
                                            tb4 = W.LoadDanhMuc(tb)
                                            If tb4.Rows.Count > 0 Then
                                                id_phong = CInt(tb4.Rows(0)("ID_phong"))
                                            End If
                                        End If
                                        ' The lecturer is read only when the cell has exactly
                                        ' three parts. Any other count leaves ID_cb as "0".
                                        If Arr1.Length = 3 Then
                                            ' Giảng viên
                                            tb = "SELECT ID_cb FROM PLAN_GiaoVien WHERE Ma_cb=N'" & Arr1.GetValue(2).ToString.Trim.Replace("'", "''") & "'"
                                            Dim tbGv As DataTable
                                            tbGv = W.LoadDanhMuc(tb)
                                            If tbGv.Rows.Count > 0 Then
                                                id_gv = CStr(tbGv.Rows(0)("ID_cb"))
                                            End If
                                        End If
                                        ' Tu_ngay keeps its time of day while Den_ngay is written
                                        ' date-only, and both use invariant-culture formats.
                                        tb = "INSERT INTO PLAN_SuKiensTinChi_TC (ID_lop_tc,ID_phong,ID_cb,Ca_hoc,Thu,Tiet,So_tiet,Tu_ngay,Den_ngay) VALUES (" & tb2.Rows(0)("ID_lop_tc") & "," & id_phong & "," & id_gv & "," & kieu_hoc & "," & dayhoc & "," & kieu_thuc_hanh & "," & num_mon_hoc & ",'" & tu_ngay_.ToString("yyyyMMdd HH:mm:ss", CultureInfo.InvariantCulture) & "','" & den_ngay_.Date.ToString("yyyyMMdd", CultureInfo.InvariantCulture) & "')"
                                        W.Execute(tb)
                                        ' This gives the module a registration-scope row with
                                        ' every scope field at 0, either by resetting an existing
                                        ' row or by creating one. It runs once per written event.
                                        tb = "SELECT ID_mon_tc FROM PLAN_PhamViDangKy_TC WHERE ID_mon_tc=" & tb3.Rows(0)("ID_mon_tc")
                                        Dim tb5 As DataTable
                                        tb5 = W.LoadDanhMuc(tb)
                                        If tb5.Rows.Count > 0 Then
                                            tb = "UPDATE PLAN_PhamViDangKy_TC SET ID_he=0,ID_khoa=0,Khoa_hoc=0,ID_nganh=0,ID_chuyen_nganh=0 WHERE ID_mon_tc=" & tb3.Rows(0)("ID_mon_tc")
                                            W.Execute(tb)
                                        Else
                                            tb = "INSERT INTO PLAN_PhamViDangKy_TC (ID_mon_tc) VALUES (" & tb3.Rows(0)("ID_mon_tc") & ")"
                                            W.Execute(tb)
                                        End If
                                    End If
                                End If
                            Next
                            '----------------------------------------------------
                        Else
                            ' The module is created under the current Ky_dang_ky with Ma_HP as its
                            ' class symbol. Credits come from the staged row as an invariant
                            ' decimal, and weights come from the curriculum row.
                            tb = "INSERT INTO PLAN_MONTINCHI_TC (Ky_dang_ky,Ky_hieu_lop_tc,ID_mon,So_tin_chi,He_so,Ly_thuyet,Thuc_hanh,Bai_tap,Bai_tap_lon) VALUES (" & mKy_dang_ky & ",N'" & tb_import.Rows(i)("Ma_HP").ToString.Trim.Replace("'", "''") & "',"
                            tb = tb & tb_chung.Rows(0)("ID_mon") & "," & Convert.ToDecimal(tb_import.Rows(i)("So_tin_chi"), CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture) & "," & Convert.ToString(tb1.Rows(0)("He_so"), CultureInfo.InvariantCulture) & "," & Convert.ToString(tb1.Rows(0)("Ly_thuyet"), CultureInfo.InvariantCulture) & "," & Convert.ToString(tb1.Rows(0)("Thuc_hanh"), CultureInfo.InvariantCulture) & "," & Convert.ToString(tb1.Rows(0)("Bai_tap"), CultureInfo.InvariantCulture) & "," & Convert.ToString(tb1.Rows(0)("Bai_tap_lon"), CultureInfo.InvariantCulture) & ")"
                            W.Execute(tb)
                            ' Repeats the lookup so the row continues into class creation with the
                            ' new module.
                            GoTo LB1
                        End If
                    End If
                End If
            Next
            ' Reported after the loop even when some rows were skipped.
            Thongbao("Đã cập nhật TKB thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            ' Any exception stops the remaining rows. Nothing in this method reverts statements
            ' that have already run.
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub


    Private Sub cmbID_khoa_mon_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbID_khoa_mon.SelectedIndexChanged
        Try
            If cmbID_khoa_mon.Text.ToString() <> "" Then

            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region
End Class
