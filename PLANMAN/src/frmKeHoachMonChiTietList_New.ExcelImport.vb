' Imports a teaching-progress spreadsheet for one semester and school year, replacing the stored
' subject plans and weekly period rows for every class and subject pair found in the sheet. The
' handler asks for the semester and year, gets the sheet as a DataTable from frmImport, deletes
' the old plans for each pair, then recreates them through stored procedures. Sheet columns whose
' names contain a dot are treated as weeks and become detail rows. Rows that share a class and
' subject are handled either as one group or as several numbered groups, and a merged-class column
' links plans across classes. Failed rows are gathered with their error text and exported to a
' spreadsheet, and an event log entry is written at the end.
Imports Newtonsoft.Json
Imports ESS.Objects
Imports ESSConnect
Imports DevExpress.Spreadsheet
Imports System.Windows.Forms
Imports System.IO
Imports ESS.Objects.Util
Imports System.Math
Imports ESSUtility.mdlSysConfig
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports PLANMAN.ESSHelper
Imports ESSUtility
Imports <xmlns:ns="http://schemas.openxmlformats.org/spreadsheetml/2006/main">
Imports System.Net.Http
Imports Newtonsoft.Json.Linq
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmKeHoachMonChiTietList_New
    Inherits System.Windows.Forms.Form

#Region "Import Excel"
    ''' <summary>
    ''' Runs the whole import inside one Try. The inner handlers record failures per row and keep
    ''' going, while anything that escapes them stops the import at the point it was reached. The
    ''' Finally block closes the wait form on every exit path, including the early Returns taken
    ''' before it was shown.
    ''' </summary>
    Private Sub barImportExcel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barImportExcel.ItemClick
        Try
            ' The confirmation comes first because the deletion pass below removes stored plans
            ' before any new rows are written. The dialog offers only Yes and No, so any answer
            ' other than No goes on.
            If MessageBox.Show("Thao tác này sẽ xóa dữ liệu tiến độ đã xếp rồi của lớp có trong file excel. Bạn hãy xác nhận thao tác này! Nhấn Yes để xác nhận",
                               "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Return
            End If
            ' InputBox returns text, which is converted implicitly to Integer here. Empty text, as
            ' returned on Cancel, or non-numeric input throws, and the outer Catch shows that
            ' message instead of the validation message below.
            Dim Hoc_ky As Integer = InputBox("Nhập học kỳ", "Thông báo")
            Dim Nam_hoc As String = InputBox("Nhập năm học", "Thông báo")
            Dim lstHocKy As String = "1,2"
            ' Only 1 and 2 pass. For example, 3 becomes "3", which is not in {"1","2"}, so the
            ' import stops before anything is deleted.
            If Not lstHocKy.Split(",").Contains(CStr(Hoc_ky)) Then
                Thongbao("Học kỳ không hợp lệ", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                Return
            End If
            ' The only check on the year is that it contains a hyphen. The text is used verbatim
            ' in SQL filters and parameters, so it must match the stored format exactly, or the
            ' deletes find nothing and the new plans get a year no other screen expects.
            If Not Nam_hoc.Contains("-") Then
                Thongbao("Năm học không hợp lệ", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                Return
            End If
            ' The import dialog owns the reading of the file. Its Tag acts as the success flag and
            ' its dt property carries the sheet, so Tag must be set to a value that converts to
            ' True only when dt is filled.
            Dim frm As New frmImport()
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If frm.Tag Then
                ' The wait form stays up for the rest of the import, and its description is reused
                ' as a progress line at each stage.
                SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormCaption($"Loading ...")
                SplashScreenManager.Default.SetWaitFormDescription($"Đang khởi tạo dữ liệu ...")
                Dim dtS As DataTable = frm.dt
                ' Replacing DBNull with "" in every cell lets all later checks treat a missing
                ' value and an empty cell the same way through ToString <> "". It also lets the
                ' string filters passed to DataTable.Select compare these cells without null
                ' handling.
                For i = 0 To dtS.Rows.Count - 1
                    Dim dr As DataRow = dtS.Rows(i)
                    SplashScreenManager.Default.SetWaitFormDescription("Fomart dữ liệu, xử lý các chuỗi sai: " & i + 1 & " / " & dtS.Rows.Count)
                    For j = 0 To dtS.Columns.Count - 1
                        If (IsDBNull(dr(dtS.Columns(j).ColumnName))) Then
                            dr(dtS.Columns(j).ColumnName) = ""
                        End If
                    Next
                Next

                ' Each distinct class name and subject code pair is the unit of work for both the
                ' delete pass and the insert pass. The second table adds teacher, So_top and
                ' So_lop_LT, so it can tell whether several rows of one pair form one group or
                ' several. All of these columns must exist in the sheet; otherwise ToTable throws
                ' before anything is deleted.
                Dim dtLop = dtS.DefaultView.ToTable(True, "Ten_lop", "Ky_hieu")
                Dim dtLopMon = dtS.DefaultView.ToTable(True, "Ten_lop", "Ky_hieu", "Ma_cb", "So_top", "So_lop_LT")
                ' Every pair is deleted before any pair is inserted. If a pair later fails, its
                ' old plan is already gone and is not recreated. Pairs with a blank class or
                ' subject are skipped here and again in the insert pass.
                For i = 0 To dtLop.Rows.Count - 1
                    If dtLop.Rows(i)("Ten_lop").ToString <> "" And dtLop.Rows(i)("Ky_hieu").ToString <> "" Then
                        SplashScreenManager.Default.SetWaitFormDescription("Xóa dữ liệu tiến độ môn học: " & dtLop.Rows(i)("Ky_hieu").ToString & " của lớp: " & dtLop.Rows(i)("Ten_lop").ToString)
                        ' The weekly detail rows go first because this subquery finds them by
                        ' joining through PLAN_KeHoachMon. Running it after the parent delete
                        ' would match nothing and leave the detail rows behind. Single quotes are
                        ' doubled so names containing an apostrophe stay inside the SQL literal.
                        Connect.Execute(" DELETE PLAN_KehoachMonChiTiet WHERE ID_kh_mon_ct IN " &
                                        " ( " &
                                        "     SELECT b.ID_kh_mon_ct FROM PLAN_KeHoachMon a JOIN " &
                                        "     PLAN_KehoachMonChiTiet b ON b.ID_kh_mon = a.ID_kh_mon JOIN " &
                                        "     STU_Lop c on a.ID_lop = c.ID_lop JOIN " &
                                        "     dmMonHoc d on a.ID_mon = d.ID_mon " &
                                        "     WHERE a.Hoc_ky = " & Hoc_ky & " And Nam_hoc = '" & Nam_hoc.Replace("'", "''") & "' AND c.Ten_lop = N'" & dtLop.Rows(i)("Ten_lop").ToString.Replace("'", "''") & "' AND d.Ky_hieu = N'" & dtLop.Rows(i)("Ky_hieu").ToString.Replace("'", "''") & "'" &
                                        " )")


                        ' Removes the plan rows themselves for the same semester, year, class name
                        ' and subject code. Pairs that are absent from the sheet keep their plans.
                        Connect.Execute(" DELETE PLAN_KehoachMon WHERE ID_kh_mon IN " &
                                        " ( " &
                                        "     SELECT ID_kh_mon FROM PLAN_KeHoachMon a JOIN " &
                                        "     STU_Lop c on a.ID_lop = c.ID_lop JOIN " &
                                        "     dmMonHoc d on a.ID_mon = d.ID_mon " &
                                        "     WHERE a.Hoc_ky = " & Hoc_ky & " And Nam_hoc = '" & Nam_hoc.Replace("'", "''") & "' AND c.Ten_lop = N'" & dtLop.Rows(i)("Ten_lop").ToString.Replace("'", "''") & "' AND d.Ky_hieu = N'" & dtLop.Rows(i)("Ky_hieu").ToString.Replace("'", "''") & "'" &
                                        " )")
                    End If

                Next

                ' Both lookups are read once and filtered in memory for every pair. The class
                ' table turns a class name into ID_lop. The curriculum table ties each class,
                ' through its training programme, to the subjects it may take, together with their
                ' hour fields and order.
                Dim dtLopSelect As DataTable = Connect.SelectTable("SELECT * FROM STU_Lop", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                Dim dtDT As DataTable = Connect.SelectTable("SELECT a.ID_dt, c.ID_lop, a.ID_mon, b.Ky_hieu, b.Ten_mon, a.Ly_thuyet, a.Thuc_hanh, a.Bai_tap, a.Bai_tap_lon, a.Thuc_tap, a.So_hoc_trinh, a.STT_mon FROM PLAN_ChuongTrinhDaoTaoChiTiet a JOIN dmMonHoc b ON b.ID_mon = a.ID_mon JOIN STU_Lop c ON c.ID_dt = a.ID_dt", False, CacheConnect.CacheExpiryTime.FiveMinutes)

                ' The error column is added before the Clone so the error table gets it too. Each
                ' failing row carries its message into the exported file.
                If Not dtS.Columns.Contains("Ma_loi_import") Then
                    dtS.Columns.Add("Ma_loi_import")
                End If
                ' Clone copies only the schema. Failing rows are copied in with ImportRow, so the
                ' sheet table itself is not changed by error collection.
                Dim dtErro As DataTable = dtS.Clone
                ' Loaded after the deletes, so it holds the plans that were kept for this semester
                ' and year. Every plan created below is appended to it, which lets the
                ' merged-class step find plans made earlier in the same run by class and subject.
                Dim dtKHM As DataTable = Connect.SelectTable("SELECT ID_kh_mon, Hoc_ky,Nam_hoc,ID_lop,ID_mon, ID_lop_ghep FROM PLAN_KeHoachMon WHERE Hoc_ky = " & Hoc_ky & " AND Nam_hoc = '" & Nam_hoc.Replace("'", "''") & "'", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                ' Counts the weekly detail rows inserted. It is shown only in the progress text.
                Dim itCount As Integer = 0
                For i = 0 To dtLop.Rows.Count - 1
                    If dtLop.Rows(i)("Ten_lop").ToString <> "" And dtLop.Rows(i)("Ky_hieu").ToString <> "" Then
                        If dtLop.Rows(i)("Ten_lop").ToString = "104181" Then
                            dtLop.Rows(i)("Ten_lop") = "104181"
                        End If
                        ' The number of sheet rows for this pair picks the path. One row creates
                        ' one plan directly. Several rows are grouped by teacher, So_top and
                        ' So_lop_LT in the ElseIf branch below.
                        Dim dr As DataRow() = dtS.Select("Ten_lop = '" & dtLop.Rows(i)("Ten_lop").ToString.Replace("'", "''") & "' AND Ky_hieu = '" & dtLop.Rows(i)("Ky_hieu").ToString.Replace("'", "''") & "'")
                        If dr.Length = 1 Then
                            ' Any exception in the single-row path, including a non-numeric So_top
                            ' or So_lop_LT, marks this row with the message and moves to the next
                            ' pair.
                            Try
                                Dim ID_kh_mon As Integer = 0
                                Dim ID_lop As Integer = 0
                                Dim ID_mon As Integer = 0
                                Dim So_top As Integer = 0
                                Dim So_lop_LT As Integer = 0
                                Dim Ten_lop_ghep As String = ""
                                ' So_top and So_lop_LT stay 0 when blank. Otherwise their text is
                                ' converted implicitly to Integer.
                                If dr(0)("So_top").ToString <> "" Then
                                    So_top = dr(0)("So_top").ToString
                                End If
                                If dr(0)("So_lop_LT").ToString <> "" Then
                                    So_lop_LT = dr(0)("So_lop_LT").ToString
                                End If
                                ' The merged-class cell holds class names separated by
                                ' underscores. It is processed only after this class's own plan
                                ' and weekly rows exist.
                                If dr(0)("Ten_lop_ghep").ToString <> "" Then
                                    Ten_lop_ghep = dr(0)("Ten_lop_ghep").ToString
                                End If

                                ' The class name is resolved to the first matching ID_lop. If
                                ' there is no match, the row is logged and Continue For jumps to
                                ' the next pair, which also skips the progress update at the end
                                ' of the loop.
                                Dim drLop As DataRow() = dtLopSelect.Select("Ten_lop = '" & dr(0)("Ten_lop").ToString.Replace("'", "''") & "'")
                                If drLop.Length > 0 Then
                                    ID_lop = drLop(0)("ID_lop")
                                    ' The subject code must belong to the curriculum of this
                                    ' class's programme. The first match supplies the theory,
                                    ' practice, exercise, project, internship, credit and order
                                    ' values sent to the procedure.
                                    Dim drMON As DataRow() = dtDT.Select("ID_lop = " & ID_lop & " AND Ky_hieu = '" & dr(0)("Ky_hieu").ToString.Replace("'", "''") & "'")
                                    If drMON.Length > 0 Then
                                        ID_mon = drMON(0)("ID_mon")
                                        ' Params(12) declares thirteen slots, indexes 0 to 12, so
                                        ' every index up to 12 must be filled before the call.
                                        Dim Params(12) As SqlClient.SqlParameter
                                        Params(0) = New SqlClient.SqlParameter("@Hoc_ky", Hoc_ky)
                                        Params(1) = New SqlClient.SqlParameter("@Nam_hoc", Nam_hoc)
                                        Params(2) = New SqlClient.SqlParameter("@ID_lop", ID_lop)
                                        Params(3) = New SqlClient.SqlParameter("@ID_mon", ID_mon)
                                        Params(4) = New SqlClient.SqlParameter("@Ly_thuyet", drMON(0)("Ly_thuyet"))
                                        Params(5) = New SqlClient.SqlParameter("@Thuc_hanh", drMON(0)("Thuc_hanh"))
                                        Params(6) = New SqlClient.SqlParameter("@Bai_tap", drMON(0)("Bai_tap"))
                                        Params(7) = New SqlClient.SqlParameter("@Bai_tap_lon", drMON(0)("Bai_tap_lon"))
                                        Params(8) = New SqlClient.SqlParameter("@Thuc_tap", drMON(0)("Thuc_tap"))
                                        Params(9) = New SqlClient.SqlParameter("@So_hoc_trinh", drMON(0)("So_hoc_trinh"))
                                        Params(10) = New SqlClient.SqlParameter("@So_top", So_top)
                                        Params(11) = New SqlClient.SqlParameter("@STT_mon", drMON(0)("STT_mon"))
                                        Params(12) = New SqlClient.SqlParameter("@So_lop_LT", So_lop_LT)
                                        ' The procedure's return value is taken as the new plan
                                        ' ID. The teacher, room, weekly rows and merged-class
                                        ' steps below all key on it.
                                        ID_kh_mon = Connect.ExecuteSP("PLAN_KeHoachMon_Insert", Params)
                                        ' The teacher is set to the first PLAN_GiaoVien row with
                                        ' that code. ISNULL stores 0 when no teacher matches,
                                        ' including when the cell is blank.
                                        If dtS.Columns.Contains("Ma_cb") Then
                                            'Update giảng viên
                                            Connect.Execute("UPDATE PLAN_KeHoachMon SET ID_cb = ISNULL((SELECT TOP 1 ID_cb FROM PLAN_GiaoVien WHERE Ma_cb = N'" & dr(0)("Ma_cb").ToString.Replace("'", "''") & "'),0) WHERE ID_kh_mon = " & ID_kh_mon)

                                        End If
                                        ' So_phong is optional in the sheet. When present, the
                                        ' room is set to the first matching dmPhongHoc row, or to
                                        ' 0 when none matches.
                                        If dtS.Columns.Contains("So_phong") Then
                                            'Update phòng học
                                            Connect.Execute("UPDATE PLAN_KeHoachMon SET ID_phong_hoc = ISNULL((SELECT TOP 1 ID_phong FROM dmPhongHoc WHERE So_phong = N'" & dr(0)("So_phong").ToString.Replace("'", "''") & "'),0) WHERE ID_kh_mon = " & ID_kh_mon)

                                        End If
                                        ' Recording the new plan in the in-memory table lets a
                                        ' later merged-class lookup for this class and subject
                                        ' reuse it instead of creating a copy.
                                        Dim newDR As DataRow = dtKHM.NewRow()
                                        newDR("ID_kh_mon") = ID_kh_mon
                                        newDR("Hoc_ky") = Hoc_ky
                                        newDR("Nam_hoc") = Nam_hoc
                                        newDR("ID_lop") = ID_lop
                                        newDR("ID_mon") = ID_mon
                                        newDR("ID_lop_ghep") = 0
                                        dtKHM.Rows.Add(newDR)
                                    Else
                                        dr(0)("Ma_loi_import") = "Môn không có trong chương trình đào tạo"
                                        dtErro.ImportRow(dr(0))
                                        Continue For
                                    End If
                                Else
                                    dr(0)("Ma_loi_import") = "Lớp không có trong hệ thống"
                                    dtErro.ImportRow(dr(0))
                                    Continue For
                                End If


                                ' Any column whose name contains a dot is a week, and the text
                                ' after the first dot is used as ID_kh_tuan; for example, a column
                                ' "x.15" gives week 15. A cell "4" sets 4 theory periods. A cell
                                ' "2/3" sets only 3 practice periods, so the part before the slash
                                ' is not stored. A cell with two or more slashes sets neither
                                ' count, and empty cells create no row.
                                For j = 0 To dtS.Columns.Count - 1
                                    Dim colName As String = dtS.Columns(j).ColumnName
                                    Dim split = colName.Split(".")
                                    If split.Length > 1 Then
                                        If dr(0)(dtS.Columns(j).ColumnName).ToString <> "" Then
                                            Dim cell As String = dr(0)(dtS.Columns(j).ColumnName).ToString
                                            Dim kh As New KehoachMonChiTiet()
                                            kh.ID_kh_tuan = colName.Split(".")(1)
                                            kh.ID_kh_mon = ID_kh_mon
                                            If cell.Split("/").Length = 1 Then
                                                kh.So_tiet_ly_thuyet = cell.Split("/")(0)
                                            End If
                                            If cell.Split("/").Length = 2 Then
                                                kh.So_tiet_thuc_hanh = cell.Split("/")(1)
                                            End If
                                            ' Phan_doan and Ghi_chu are sent as whatever a new
                                            ' KehoachMonChiTiet holds, because the sheet gives no
                                            ' values for them.
                                            Dim Params(5) As SqlClient.SqlParameter
                                            Params(0) = New SqlClient.SqlParameter("@ID_kh_tuan", kh.ID_kh_tuan)
                                            Params(1) = New SqlClient.SqlParameter("@ID_kh_mon", kh.ID_kh_mon)
                                            Params(2) = New SqlClient.SqlParameter("@So_tiet_ly_thuyet", kh.So_tiet_ly_thuyet)
                                            Params(3) = New SqlClient.SqlParameter("@So_tiet_thuc_hanh", kh.So_tiet_thuc_hanh)
                                            Params(4) = New SqlClient.SqlParameter("@Phan_doan", kh.Phan_doan)
                                            Params(5) = New SqlClient.SqlParameter("@Ghi_chu", kh.Ghi_chu)
                                            ' The returned detail ID is not used further. Only the
                                            ' counter is advanced.
                                            Dim ID_kh_mon_ct = Connect.ExecuteSP("PLAN_KehoachMonChiTiet_Insert", Params)
                                            itCount += 1
                                        End If
                                    End If
                                Next

                                'Xử lý lớp ghép
                                If Ten_lop_ghep.Length > 0 Then
                                    ' Both lists are built with a trailing comma after each ID.
                                    ' The current class is appended last, and the final comma is
                                    ' cut off before they are stored.
                                    Dim ID_kh_mons = ""
                                    Dim ID_lops = ""
                                    ' Splitting on underscores yields an empty entry for leading,
                                    ' trailing or doubled separators; for example, "A_B_" gives
                                    ' "A", "B" and "". Empty entries are skipped on the next line.
                                    Dim arr = Ten_lop_ghep.Split("_")
                                    For j = 0 To arr.Length - 1
                                        If arr(j).ToString = "" Then Continue For
                                        ' Converting Ten_lop to a string in the filter lets the
                                        ' comparison against the quoted name work even if the
                                        ' cached column holds numbers.
                                        Dim drLopG = dtLopSelect.Select("Convert(Ten_lop, 'System.String') ='" & arr(j).Replace("'", "''") & "'")
                                        If drLopG.Length > 0 Then
                                            ' The merged class's ID enters the class list as soon
                                            ' as its name resolves, whether or not a plan ID is
                                            ' found or created for it below.
                                            ID_lops = ID_lops & drLopG(0)("ID_lop") & ","
                                            ' A plan for the merged class and the same subject
                                            ' that is already in memory, whether kept from before
                                            ' or created earlier in this run, is reused. Its ID
                                            ' joins the list and nothing new is inserted.
                                            Dim drKHM As DataRow() = dtKHM.Select("Convert(ID_lop, 'System.String') ='" & drLopG(0)("ID_lop") & "' AND Convert(ID_mon, 'System.String') ='" & ID_mon & "'")
                                            If drKHM.Length > 0 Then
                                                'Đã có lớp ghép
                                                ID_kh_mons = ID_kh_mons & drKHM(0)("ID_kh_mon") & ","
                                            Else
                                                Try
                                                    'Tạo kế hoạch môn
                                                    If drLopG(0)("ID_lop") = ID_lop Then
                                                        Continue For
                                                    End If
                                                    ' Inside SQL, a copy of the current class's plan row
                                                    ' is inserted for the merged class only when no plan
                                                    ' exists in the database for that class, subject,
                                                    ' semester and year. The batch returns the new
                                                    ' identity, or 0 when a plan already existed.
                                                    Dim sqlKHM = " IF (NOT EXISTS(SELECT * FROM PLAN_KeHoachMon WHERE Hoc_ky = " & Hoc_ky & " AND Nam_hoc = '" & Nam_hoc.Replace("'", "''") & "' AND ID_lop = " & drLopG(0)("ID_lop") & " AND ID_mon = " & ID_mon & ")) " &
                                                              "     BEGIN " &
                                                              "     INSERT INTO PLAN_KeHoachMon(Hoc_ky,Nam_hoc,ID_lop,ID_mon,Tong_so_tiet,Ly_thuyet,Thuc_hanh,So_hoc_trinh) " &
                                                              "     Select Hoc_ky, Nam_hoc, " & drLopG(0)("ID_lop") & " AS ID_lop, ID_mon, Tong_so_tiet, Ly_thuyet, Thuc_hanh, So_hoc_trinh " &
                                                              "     FROM PLAN_KeHoachMon  " &
                                                              "     WHERE ID_lop = " & ID_lop & " And ID_mon = " & ID_mon & " And Hoc_ky = " & Hoc_ky & " And Nam_hoc = '" & Nam_hoc.Replace("'", "''") & "' " &
                                                              "     SELECT @@IDENTITY " &
                                                              "     END " &
                                                              " ELSE " &
                                                              "     BEGIN " &
                                                              "         SELECT 0 " &
                                                              "     END"
                                                    ' The single value from the batch is converted to
                                                    ' Integer. A result of 0 means the database already
                                                    ' had a plan that was not in memory, so its ID is
                                                    ' not added to the list.
                                                    Dim ID_kh_mon_ghep As Integer = Connect.SelectTable(sqlKHM, False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)
                                                    ' The weekly copy reads the detail rows written by
                                                    ' the loop above for the current class. That loop
                                                    ' must therefore finish before this point, or the
                                                    ' merged class would get an empty schedule.
                                                    If ID_kh_mon_ghep > 0 Then
                                                        'COPY HET KE HOAC TU XEP LOP GOC SANG
                                                        Dim sqlCopyChiTiet = " INSERT INTO PLAN_KehoachMonChiTiet(ID_kh_tuan,ID_kh_mon,So_tiet,So_tiet_ly_thuyet,So_tiet_thuc_hanh) " &
                                                                             " Select b.ID_kh_tuan, " & ID_kh_mon_ghep & " AS ID_kh_mon, b.So_tiet, b.So_tiet_ly_thuyet, b.So_tiet_thuc_hanh " &
                                                                             " FROM PLAN_KeHoachMon a JOIN " &
                                                                             " PLAN_KehoachMonChiTiet b ON b.ID_kh_mon = a.ID_kh_mon " &
                                                                             " WHERE a.ID_lop = " & ID_lop & " AND a.ID_mon = " & ID_mon &
                                                                             " AND a.Hoc_ky = @Hoc_ky AND a.Nam_hoc = @Nam_hoc"
                                                        ' The copy matches the source on class, subject,
                                                        ' semester and year. It takes the weekly rows of the current
                                                        ' class's plans for this subject and attaches them
                                                        ' to the new plan.
                                                        Connect.Execute(sqlCopyChiTiet, New SqlClient.SqlParameter("@Hoc_ky", Hoc_ky), New SqlClient.SqlParameter("@Nam_hoc", Nam_hoc))
                                                        ' The new plan is added to both the ID list and the
                                                        ' in-memory table, so a later pair naming the same
                                                        ' merged class and subject reuses it.
                                                        ID_kh_mons = ID_kh_mons & ID_kh_mon_ghep & ","
                                                        Dim newDRKH As DataRow = dtKHM.NewRow()
                                                        newDRKH("ID_kh_mon") = ID_kh_mon_ghep
                                                        newDRKH("Hoc_ky") = Hoc_ky
                                                        newDRKH("Nam_hoc") = Nam_hoc
                                                        newDRKH("ID_lop") = drLopG(0)("ID_lop")
                                                        newDRKH("ID_mon") = ID_mon
                                                        newDRKH("ID_lop_ghep") = 0
                                                        dtKHM.Rows.Add(newDRKH)
                                                    End If

                                                Catch ex As Exception
                                                    ' A failure for one merged class marks the source
                                                    ' row and moves on to the next name. A row can
                                                    ' therefore be added to the error table more than
                                                    ' once.
                                                    dr(0)("Ma_loi_import") = ex.Message
                                                    dtErro.ImportRow(dr(0))
                                                End Try
                                            End If
                                        End If
                                    Next
                                    ' The current class's plan and class ID always close the
                                    ' lists, so each list ends with at least one comma before
                                    ' trimming.
                                    ID_kh_mons = ID_kh_mons & ID_kh_mon & ","
                                    ID_lops = ID_lops & ID_lop & ","
                                    ' Drops the trailing comma; for example, "12,15," becomes
                                    ' "12,15", which is placed directly inside the IN (...) clause
                                    ' below.
                                    If ID_kh_mons.Contains(",") Then
                                        ID_kh_mons = ID_kh_mons.Substring(0, ID_kh_mons.Length - 1)
                                    End If
                                    If ID_lops.Contains(",") Then
                                        ID_lops = ID_lops.Substring(0, ID_lops.Length - 1)
                                    End If
                                    Try
                                        ' Creates the merged-group record with both ID lists and
                                        ' the name as entered, and reads back its identity as the
                                        ' group ID.
                                        Dim ID_lop_ghep As Integer = Connect.SelectTable("INSERT INTO Plan_LopGhep(ID_kh_mons,ID_lops,Ten_lop_ghep) VALUES ('" & ID_kh_mons & "','" & ID_lops & "',N'" & Ten_lop_ghep.Replace("'", "''") & "') SELECT @@IDENTITY", False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)
                                        ' Every plan in the list is stamped with the group ID. One
                                        ' link row is then added per plan, and the NOT EXISTS
                                        ' guard keeps a repeated plan ID from producing a second
                                        ' link.
                                        If ID_lop_ghep > 0 Then
                                            'Update kế hoạch môn
                                            Connect.Execute("UPDATE PLAN_KeHoachMon SET ID_lop_ghep = " & ID_lop_ghep & " WHERE ID_kh_mon IN (" & ID_kh_mons & ")")
                                            'Insert lớp ghép chi tiết
                                            Dim arrKHM = ID_kh_mons.Split(",")
                                            For k = 0 To arrKHM.Length - 1
                                                ' A failing link insert is ignored, so the remaining
                                                ' links are still attempted.
                                                Try
                                                    Connect.Execute(" IF(NOT EXISTS(SELECT * FROM Plan_LopGhepChiTiet WHERE ID_lop_ghep = " & ID_lop_ghep & " AND ID_kh_mon = " & arrKHM(k) & "))" &
                                                                    " BEGIN " &
                                                                    "     INSERT INTO PLAN_LopGhepChiTiet(ID_lop_ghep,ID_kh_mon) VALUES (" & ID_lop_ghep & "," & arrKHM(k) & ") " &
                                                                    " END")
                                                Catch ex As Exception

                                                End Try
                                            Next
                                        End If
                                    Catch ex As Exception
                                        ' A failure while creating the group marks the row. The
                                        ' plans and weekly rows already written for it stay in
                                        ' place.
                                        dr(0)("Ma_loi_import") = ex.Message
                                        dtErro.ImportRow(dr(0))
                                    End Try
                                End If
                            Catch ex As Exception
                                ' Nothing here undoes the plan, teacher, room or weekly writes
                                ' that ran before the failure. The row is logged with the
                                ' exception text.
                                dr(0)("Ma_loi_import") = ex.Message
                                dtErro.ImportRow(dr(0))
                            End Try

                        ElseIf dr.Length > 1 Then
                            ' Counts the distinct teacher, So_top and So_lop_LT combinations for
                            ' this pair. One combination means the rows describe one group spread
                            ' over several lines, so one plan is made and week values are summed.
                            ' Several combinations mean several groups, each handled in the Else
                            ' branch.
                            Dim drG As DataRow() = dtLopMon.Select("Ten_lop = '" & dtLop.Rows(i)("Ten_lop").ToString.Replace("'", "''") & "' AND Ky_hieu = '" & dtLop.Rows(i)("Ky_hieu").ToString.Replace("'", "''") & "'")
                            If drG.Length = 1 Then
                                Try
                                    Dim ID_kh_mon As Integer = 0
                                    Dim ID_lop As Integer = 0
                                    Dim ID_mon As Integer = 0
                                    Dim So_top As Integer = 0
                                    Dim So_lop_LT As Integer = 0
                                    ' The first row supplies So_top, So_lop_LT, the class,
                                    ' subject, teacher and room for the shared plan. All rows of
                                    ' this pair agree on these because there is one combination.
                                    If dr(0)("So_top").ToString <> "" Then
                                        So_top = dr(0)("So_top").ToString
                                    End If
                                    If dr(0)("So_lop_LT").ToString <> "" Then
                                        So_lop_LT = dr(0)("So_lop_LT").ToString
                                    End If
                                    Dim drLop As DataRow() = dtLopSelect.Select("Ten_lop = '" & dr(0)("Ten_lop").ToString.Replace("'", "''") & "'")
                                    If drLop.Length > 0 Then
                                        ID_lop = drLop(0)("ID_lop")
                                        Dim drMON As DataRow() = dtDT.Select("ID_lop = " & ID_lop & " AND Ky_hieu = '" & dr(0)("Ky_hieu").ToString.Replace("'", "''") & "'")
                                        If drMON.Length > 0 Then
                                            ID_mon = drMON(0)("ID_mon")
                                            Dim Params(12) As SqlClient.SqlParameter
                                            Params(0) = New SqlClient.SqlParameter("@Hoc_ky", Hoc_ky)
                                            Params(1) = New SqlClient.SqlParameter("@Nam_hoc", Nam_hoc)
                                            Params(2) = New SqlClient.SqlParameter("@ID_lop", ID_lop)
                                            Params(3) = New SqlClient.SqlParameter("@ID_mon", ID_mon)
                                            Params(4) = New SqlClient.SqlParameter("@Ly_thuyet", drMON(0)("Ly_thuyet"))
                                            Params(5) = New SqlClient.SqlParameter("@Thuc_hanh", drMON(0)("Thuc_hanh"))
                                            Params(6) = New SqlClient.SqlParameter("@Bai_tap", drMON(0)("Bai_tap"))
                                            Params(7) = New SqlClient.SqlParameter("@Bai_tap_lon", drMON(0)("Bai_tap_lon"))
                                            Params(8) = New SqlClient.SqlParameter("@Thuc_tap", drMON(0)("Thuc_tap"))
                                            Params(9) = New SqlClient.SqlParameter("@So_hoc_trinh", drMON(0)("So_hoc_trinh"))
                                            Params(10) = New SqlClient.SqlParameter("@So_top", So_top)
                                            Params(11) = New SqlClient.SqlParameter("@STT_mon", drMON(0)("STT_mon"))
                                            Params(12) = New SqlClient.SqlParameter("@So_lop_LT", So_lop_LT)
                                            ID_kh_mon = Connect.ExecuteSP("PLAN_KeHoachMon_Insert", Params)
                                            If dtS.Columns.Contains("Ma_cb") Then
                                                'Update giảng viên
                                                Connect.Execute("UPDATE PLAN_KeHoachMon SET ID_cb = ISNULL((SELECT TOP 1 ID_cb FROM PLAN_GiaoVien WHERE Ma_cb = N'" & dr(0)("Ma_cb").ToString.Replace("'", "''") & "'),0) WHERE ID_kh_mon = " & ID_kh_mon)

                                            End If
                                            If dtS.Columns.Contains("So_phong") Then
                                                'Update phòng học
                                                Connect.Execute("UPDATE PLAN_KeHoachMon SET ID_phong_hoc = ISNULL((SELECT TOP 1 ID_phong FROM dmPhongHoc WHERE So_phong = N'" & dr(0)("So_phong").ToString.Replace("'", "''") & "'),0) WHERE ID_kh_mon = " & ID_kh_mon)

                                            End If
                                            Dim newDR As DataRow = dtKHM.NewRow()
                                            newDR("ID_kh_mon") = ID_kh_mon
                                            newDR("Hoc_ky") = Hoc_ky
                                            newDR("Nam_hoc") = Nam_hoc
                                            newDR("ID_lop") = ID_lop
                                            newDR("ID_mon") = ID_mon
                                            newDR("ID_lop_ghep") = 0
                                            dtKHM.Rows.Add(newDR)
                                        Else
                                            ' Throwing here, rather than continuing as in the
                                            ' single-row path, sends control to the Catch below,
                                            ' which marks every row of the pair.
                                            Throw New Exception("Môn không có trong chương trình đào tạo")
                                        End If
                                    Else
                                        Throw New Exception("Lớp không có trong hệ thống")
                                    End If
                                    ' Each week column is summed over all rows of the pair. For
                                    ' example, cells "3" and "2" give 5 theory periods, while
                                    ' "0/2" and "4" give 4 theory and 2 practice. A week is
                                    ' inserted only if either sum is above 0, so a week whose
                                    ' cells are all "0" gets no row, unlike the single-row path. A
                                    ' non-numeric cell throws through CInt.
                                    For j = 0 To dtS.Columns.Count - 1
                                        Dim colName As String = dtS.Columns(j).ColumnName
                                        Dim split = colName.Split(".")
                                        If split.Length > 1 Then
                                            Dim sum_ly_thuyet As Integer = 0
                                            Dim sum_thuc_hanh As Integer = 0
                                            For k = 0 To dr.Length - 1
                                                If dr(k)(dtS.Columns(j).ColumnName).ToString <> "" Then
                                                    Dim cell As String = dr(k)(dtS.Columns(j).ColumnName).ToString
                                                    If cell.Split("/").Length = 1 Then
                                                        sum_ly_thuyet += CInt(cell.Split("/")(0))
                                                    End If
                                                    If cell.Split("/").Length = 2 Then
                                                        sum_thuc_hanh += CInt(cell.Split("/")(1))
                                                    End If
                                                End If
                                            Next
                                            If sum_ly_thuyet > 0 Or sum_thuc_hanh > 0 Then
                                                Dim kh As New KehoachMonChiTiet()
                                                kh.ID_kh_tuan = colName.Split(".")(1)
                                                kh.ID_kh_mon = ID_kh_mon
                                                kh.So_tiet_ly_thuyet = sum_ly_thuyet
                                                kh.So_tiet_thuc_hanh = sum_thuc_hanh
                                                Dim Params(5) As SqlClient.SqlParameter
                                                Params(0) = New SqlClient.SqlParameter("@ID_kh_tuan", kh.ID_kh_tuan)
                                                Params(1) = New SqlClient.SqlParameter("@ID_kh_mon", kh.ID_kh_mon)
                                                Params(2) = New SqlClient.SqlParameter("@So_tiet_ly_thuyet", kh.So_tiet_ly_thuyet)
                                                Params(3) = New SqlClient.SqlParameter("@So_tiet_thuc_hanh", kh.So_tiet_thuc_hanh)
                                                Params(4) = New SqlClient.SqlParameter("@Phan_doan", kh.Phan_doan)
                                                Params(5) = New SqlClient.SqlParameter("@Ghi_chu", kh.Ghi_chu)
                                                Dim ID_kh_mon_ct = Connect.ExecuteSP("PLAN_KehoachMonChiTiet_Insert", Params)
                                                itCount += 1
                                            End If
                                        End If
                                    Next

                                Catch ex As Exception
                                    ' Every row of the pair is copied to the error table with the
                                    ' same message, even when the plan was already inserted before
                                    ' the failure.
                                    For k = 0 To dr.Length - 1
                                        dr(k)("Ma_loi_import") = ex.Message
                                        dtErro.ImportRow(dr(k))
                                    Next
                                End Try
                            Else

                                ' Each combination becomes its own plan, and j + 1 is passed as
                                ' STT_Nhom, so three groups are numbered 1, 2 and 3 in the order
                                ' Select returned them.
                                For j = 0 To drG.Length - 1
                                    Dim ID_kh_mon As Integer = 0
                                    Dim ID_lop As Integer = 0
                                    Dim ID_mon As Integer = 0
                                    Dim So_top As Integer = 0
                                    Dim So_lop_LT As Integer = 0
                                    ' Ma_cb, So_top and So_lop_LT are added to the filter so each
                                    ' group takes only its own rows. The first matching row supplies
                                    ' So_top, So_lop_LT, teacher and room.
                                    dr = dtS.Select("Ten_lop = '" & drG(j)("Ten_lop").ToString.Replace("'", "''") & "' AND Ky_hieu = '" & drG(j)("Ky_hieu").ToString.Replace("'", "''") & "' AND Ma_cb = '" & drG(j)("Ma_cb").ToString.Replace("'", "''") & "' AND So_top = '" & drG(j)("So_top").ToString.Replace("'", "''") & "' AND So_lop_LT = '" & drG(j)("So_lop_LT").ToString.Replace("'", "''") & "'")
                                    If dr(0)("So_top").ToString <> "" Then
                                        So_top = dr(0)("So_top").ToString
                                    End If
                                    If dr(0)("So_lop_LT").ToString <> "" Then
                                        So_lop_LT = dr(0)("So_lop_LT").ToString
                                    End If
                                    ' The class lookup runs before the Try, while the
                                    ' missing-class and missing-subject cases throw inside it, so
                                    ' they are reported for the rows of this group only.
                                    Dim drLop As DataRow() = dtLopSelect.Select("Ten_lop = '" & dr(0)("Ten_lop").ToString.Replace("'", "''") & "'")
                                    Try
                                        If drLop.Length > 0 Then
                                            ID_lop = drLop(0)("ID_lop")
                                            Dim drMON As DataRow() = dtDT.Select("ID_lop = " & ID_lop & " AND Ky_hieu = '" & dr(0)("Ky_hieu").ToString.Replace("'", "''") & "'")
                                            If drMON.Length > 0 Then
                                                ID_mon = drMON(0)("ID_mon")
                                                Dim Params(13) As SqlClient.SqlParameter
                                                Params(0) = New SqlClient.SqlParameter("@Hoc_ky", Hoc_ky)
                                                Params(1) = New SqlClient.SqlParameter("@Nam_hoc", Nam_hoc)
                                                Params(2) = New SqlClient.SqlParameter("@ID_lop", ID_lop)
                                                Params(3) = New SqlClient.SqlParameter("@ID_mon", ID_mon)
                                                Params(4) = New SqlClient.SqlParameter("@Ly_thuyet", drMON(0)("Ly_thuyet"))
                                                Params(5) = New SqlClient.SqlParameter("@Thuc_hanh", drMON(0)("Thuc_hanh"))
                                                Params(6) = New SqlClient.SqlParameter("@Bai_tap", drMON(0)("Bai_tap"))
                                                Params(7) = New SqlClient.SqlParameter("@Bai_tap_lon", drMON(0)("Bai_tap_lon"))
                                                Params(8) = New SqlClient.SqlParameter("@Thuc_tap", drMON(0)("Thuc_tap"))
                                                Params(9) = New SqlClient.SqlParameter("@So_hoc_trinh", drMON(0)("So_hoc_trinh"))
                                                Params(10) = New SqlClient.SqlParameter("@So_top", So_top)
                                                Params(11) = New SqlClient.SqlParameter("@STT_mon", drMON(0)("STT_mon"))
                                                Params(12) = New SqlClient.SqlParameter("@So_lop_LT", So_lop_LT)
                                                Params(13) = New SqlClient.SqlParameter("@STT_Nhom", j + 1)
                                                ' This variant of the insert procedure takes a
                                                ' fourteenth parameter, the group number, so groups
                                                ' of one class and subject get separate plans.
                                                ID_kh_mon = Connect.ExecuteSP("PLAN_KeHoachMon_Insert_v3", Params)
                                                Dim newDR As DataRow = dtKHM.NewRow()
                                                newDR("ID_kh_mon") = ID_kh_mon
                                                newDR("Hoc_ky") = Hoc_ky
                                                newDR("Nam_hoc") = Nam_hoc
                                                newDR("ID_lop") = ID_lop
                                                newDR("ID_mon") = ID_mon
                                                newDR("ID_lop_ghep") = 0
                                                dtKHM.Rows.Add(newDR)
                                            Else
                                                Throw New Exception("Môn không có trong chương trình đào tạo")
                                            End If
                                        Else
                                            Throw New Exception("Lớp không có trong hệ thống")
                                        End If

                                        ' For each row of the group, teacher and room are set
                                        ' again from the first row, so every pass writes the same
                                        ' values. Week cells are not summed here: every non-empty
                                        ' cell of every row becomes its own detail row, so two
                                        ' rows filled for the same week give two rows for that
                                        ' week.
                                        For k = 0 To dr.Length - 1
                                            If dtS.Columns.Contains("Ma_cb") Then
                                                'Update giảng viên
                                                Connect.Execute("UPDATE PLAN_KeHoachMon SET ID_cb = ISNULL((SELECT TOP 1 ID_cb FROM PLAN_GiaoVien WHERE Ma_cb = N'" & dr(0)("Ma_cb").ToString.Replace("'", "''") & "'),0) WHERE ID_kh_mon = " & ID_kh_mon)
                                            End If
                                            If dtS.Columns.Contains("So_phong") Then
                                                'Update phòng học
                                                Connect.Execute("UPDATE PLAN_KeHoachMon SET ID_phong_hoc = ISNULL((SELECT TOP 1 ID_phong FROM dmPhongHoc WHERE So_phong = N'" & dr(0)("So_phong").ToString.Replace("'", "''") & "'),0) WHERE ID_kh_mon = " & ID_kh_mon)
                                            End If
                                            For l = 0 To dtS.Columns.Count - 1
                                                Dim colName As String = dtS.Columns(l).ColumnName
                                                Dim split = colName.Split(".")
                                                If split.Length > 1 Then
                                                    If dr(k)(dtS.Columns(l).ColumnName).ToString <> "" Then
                                                        Dim cell As String = dr(k)(dtS.Columns(l).ColumnName).ToString
                                                        Dim kh As New KehoachMonChiTiet()
                                                        kh.ID_kh_tuan = colName.Split(".")(1)
                                                        kh.ID_kh_mon = ID_kh_mon
                                                        If cell.Split("/").Length = 1 Then
                                                            kh.So_tiet_ly_thuyet = cell.Split("/")(0)
                                                        End If
                                                        If cell.Split("/").Length = 2 Then
                                                            kh.So_tiet_thuc_hanh = cell.Split("/")(1)
                                                        End If
                                                        Dim Params(5) As SqlClient.SqlParameter
                                                        Params(0) = New SqlClient.SqlParameter("@ID_kh_tuan", kh.ID_kh_tuan)
                                                        Params(1) = New SqlClient.SqlParameter("@ID_kh_mon", kh.ID_kh_mon)
                                                        Params(2) = New SqlClient.SqlParameter("@So_tiet_ly_thuyet", kh.So_tiet_ly_thuyet)
                                                        Params(3) = New SqlClient.SqlParameter("@So_tiet_thuc_hanh", kh.So_tiet_thuc_hanh)
                                                        Params(4) = New SqlClient.SqlParameter("@Phan_doan", kh.Phan_doan)
                                                        Params(5) = New SqlClient.SqlParameter("@Ghi_chu", kh.Ghi_chu)
                                                        Dim ID_kh_mon_ct = Connect.ExecuteSP("PLAN_KehoachMonChiTiet_Insert", Params)
                                                        itCount += 1
                                                    End If
                                                End If
                                            Next

                                        Next
                                    Catch ex As Exception
                                        ' A failure marks only the rows of the current group, and
                                        ' the loop continues with the next group.
                                        For k = 0 To dr.Length - 1
                                            dr(k)("Ma_loi_import") = ex.Message
                                            dtErro.ImportRow(dr(k))
                                        Next
                                    End Try
                                Next
                            End If
                        End If
                    End If
                    ' Progress is shown once per pair, with the running total of weekly rows
                    ' inserted.
                    SplashScreenManager.Default.SetWaitFormDescription("Quét: " & i + 1 & " / " & dtLop.Rows.Count & " lớp, Sự kiện thành công: " & itCount)
                Next
                ' When any row failed, the error rows are written as an .xls file in the
                ' application folder and opened. The name is stamped to the minute, so two imports
                ' in the same minute use the same path. Otherwise a success message is shown.
                If dtErro.Rows.Count > 0 Then
                    Dim destinationFilePath As String = Application.StartupPath & "\Erro" & DateTime.Now.ToString("ddMMyyyyHHmm") & ".xls"
                    Dim export As New Spire.DataExport.XLS.CellExport
                    Dim sheet As New Spire.DataExport.XLS.WorkSheet
                    sheet.DataSource = Spire.DataExport.Common.ExportSource.DataTable
                    sheet.DataTable = dtErro
                    sheet.SheetName = "Erro - Loi"
                    sheet.StartDataCol = 0
                    export.Sheets.Add(sheet)
                    export.ActionAfterExport = Spire.DataExport.Common.ActionType.OpenView
                    export.SaveToFile(destinationFilePath)
                Else
                    Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                End If
                ' The log entry is written whether or not errors occurred, recording the user,
                ' semester and year of the import.
                SaveLog(733, LoaiSuKien.Sua, gobjUser.UserName & " Import tiến độ học kỳ " & Hoc_ky & " năm học " & Nam_hoc)
            End If

        Catch ex As Exception
            ' Reached only by exceptions that escape the per-row handlers. Deletes and inserts
            ' done before that point remain.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        Finally
            ' Runs on every exit, including the early Returns after validation and the case where
            ' the import dialog did not report success.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
#End Region


End Class
