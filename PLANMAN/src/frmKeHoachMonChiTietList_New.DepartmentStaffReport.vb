' Builds and prints a per-department report of the semester's teaching plans, with one row per
' subject and class and a column of hours for each planned week. The click handler asks the user
' to pick departments in a dialog and loads the semester's week list once. For each department it
' then loads the subject plans and their per-week hours, folds them into a table, and files that
' table under the department ID. Plans of the same subject and class whose week hours match
' collapse into one row, and So_lop counts them. The department list, the per-department tables
' and the week list go to the report, which is then printed; any exception ends the run with a
' message box.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports System.Data.SqlClient
Imports ESSConnect

Partial Public Class frmKeHoachMonChiTietList_New
    Inherits System.Windows.Forms.Form

    Private Sub barKeHoachGiangDayBoMonGroupCanBo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barKeHoachGiangDayBoMonGroupCanBo.ItemClick
        Try
            ' A registration period of zero means none has been chosen, and the week list below is
            ' loaded by that period, so the run stops here with a notice.
            If (mKy_dang_ky = 0) Then
                ThongBao("Vui lòng chọn đợt học tín chỉ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim frm As New lorlaVia_LuaChonBoMon()
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            ' The selection dialog hands back its result through Tag, which is read as a DataTable
            ' with ID_bm and Bo_mon columns; Nothing or an empty table ends the run without a
            ' report.
            If frm.Tag IsNot Nothing Then
                Dim condition As String = ""
                Dim dtBoMon As DataTable = CType(frm.Tag, DataTable)
                If dtBoMon.Rows.Count = 0 Then
                    Return
                End If
                Dim dataBoMon As Dictionary(Of String, DataTable) = New Dictionary(Of String, DataTable)()
                Dim dtKeHoachTuan As New DataTable

                Dim params(2) As SqlParameter
                params(0) = New SqlParameter("@Hoc_ky", mHoc_ky)
                params(1) = New SqlParameter("@Nam_hoc", mNam_hoc)
                params(2) = New SqlParameter("@Ky_dang_ky", mKy_dang_ky)
                ' Weeks are loaded once for all departments, so every department table gets the
                ' same T_ columns, in the order of this table's rows.
                dtKeHoachTuan = Connect.SelectTableSP("PLan_KeHoachTuan_loadByHocKyNamHoc", params, False, CacheConnect.CacheExpiryTime.FrequentUpdate)
                For i As Integer = 0 To dtBoMon.Rows.Count - 1
                    Dim idbm As Integer = dtBoMon.Rows(i)("ID_bm")
                    Dim tenboMon As String = dtBoMon.Rows(i)("Bo_mon")
                    Dim dtKeHoachMonHocKyTuan As New DataTable
                    Dim params1(2) As SqlParameter
                    params1(0) = New SqlParameter("@Hoc_ky", mHoc_ky)
                    params1(1) = New SqlParameter("@Nam_hoc", mNam_hoc)
                    params1(2) = New SqlParameter("@ID_bm", idbm)
                    ' These are the per-week hours of each plan, matched later by ID_kh_mon and
                    ' ID_kh_tuan.
                    dtKeHoachMonHocKyTuan = Connect.SelectTableSP("PLAN_KeHoachMonChiTiet_LoadByBoMon", params1, False, CacheConnect.CacheExpiryTime.FrequentUpdate)
                    Dim dtKeHoachMonHocKy As New DataTable
                    Dim params2(2) As SqlParameter
                    params2(0) = New SqlParameter("@Hoc_ky", mHoc_ky)
                    params2(1) = New SqlParameter("@Nam_hoc", mNam_hoc)
                    params2(2) = New SqlParameter("@ID_bm", idbm)
                    ' This query returns one row per subject plan of the department, and each row
                    ' is folded into the table built below.
                    dtKeHoachMonHocKy = Connect.SelectTableSP("PLAN_KeHoachMon_LoadByBoMon", params2, False, CacheConnect.CacheExpiryTime.FrequentUpdate)


                    ' Every column is a String, counts and hours included, so values are stored as
                    ' text and filters compare them as quoted strings.
                    Dim dtKHMTKBM As DataTable = New DataTable
                    dtKHMTKBM.Columns.Add("Khoa_hoc", GetType(String))
                    dtKHMTKBM.Columns.Add("Ten_mon", GetType(String))
                    dtKHMTKBM.Columns.Add("ID_mon", GetType(String))
                    dtKHMTKBM.Columns.Add("ID_lop", GetType(String))
                    dtKHMTKBM.Columns.Add("ID_chuyen_nganh", GetType(String))
                    dtKHMTKBM.Columns.Add("Chuyen_nganh", GetType(String))
                    dtKHMTKBM.Columns.Add("ID_kh_mon", GetType(String))
                    dtKHMTKBM.Columns.Add("Ky_hieu", GetType(String))
                    dtKHMTKBM.Columns.Add("Tin_chi", GetType(String))
                    dtKHMTKBM.Columns.Add("Tong_tiet", GetType(String))
                    dtKHMTKBM.Columns.Add("So_lop", GetType(String))
                    dtKHMTKBM.Columns.Add("Ten_lop", GetType(String))
                    dtKHMTKBM.Columns.Add("Si_so", GetType(String))
                    dtKHMTKBM.Columns.Add("Ma_cb", GetType(String))
                    dtKHMTKBM.Columns.Add("Ho_ten", GetType(String))
                    dtKHMTKBM.Columns.Add("So_phong", GetType(String))
                    dtKHMTKBM.Columns.Add("Tieu_de_hoc_ky", GetType(String))
                    dtKHMTKBM.Columns.Add("Tieu_de_bo_mon", GetType(String))
                    dtKHMTKBM.Columns.Add("Tieu_de_ten_khoa", GetType(String))
                    dtKHMTKBM.Columns.Add("Ca_hoc", GetType(String))
                    dtKHMTKBM.Columns.Add("Co_so", GetType(String))
                    ' Each week gets one column named T_ plus its ID, so weeks 5 and 6 give T_5
                    ' and T_6; a column stays empty where a plan has no hours.
                    For k As Integer = 0 To dtKeHoachTuan.Rows.Count - 1
                        dtKHMTKBM.Columns.Add("T_" & dtKeHoachTuan.Rows(k)("ID_kh_tuan").ToString())
                    Next
                    For Each rKeHoachMon As DataRow In dtKeHoachMonHocKy.Rows

                        Dim Id_kh_mon As Integer = rKeHoachMon("ID_kh_mon")
                        ' A plan for a subject and class that already has a row starts from a copy
                        ' of that row; the values go into the filter in quotes because every
                        ' column here is a String.
                        Dim dtExist = dtKHMTKBM.Select("ID_mon='" & rKeHoachMon("ID_mon").ToString() & "' AND ID_lop='" & rKeHoachMon("ID_lop") & "'")
                        Dim r_kmth As DataRow
                        If dtExist.Length = 0 Then
                            r_kmth = dtKHMTKBM.NewRow
                            r_kmth("Khoa_hoc") = rKeHoachMon("Khoa_hoc")
                            r_kmth("Ten_mon") = rKeHoachMon("Ten_mon")
                            r_kmth("ID_mon") = rKeHoachMon("ID_mon")
                            r_kmth("ID_chuyen_nganh") = rKeHoachMon("ID_chuyen_nganh")
                            r_kmth("Chuyen_nganh") = rKeHoachMon("Chuyen_nganh")
                            r_kmth("ID_lop") = rKeHoachMon("ID_lop")
                            r_kmth("ID_kh_mon") = rKeHoachMon("ID_kh_mon")
                            r_kmth("Ky_hieu") = rKeHoachMon("Ky_hieu")
                            r_kmth("Tin_chi") = rKeHoachMon("Tin_chi")
                            r_kmth("Tong_tiet") = rKeHoachMon("Tong_tiet")
                            r_kmth("So_lop") = 1
                            r_kmth("Ten_lop") = rKeHoachMon("Ten_lop")
                            r_kmth("Si_so") = rKeHoachMon("Si_so")
                            r_kmth("Ma_cb") = rKeHoachMon("Ma_cb")
                            r_kmth("Ho_ten") = rKeHoachMon("Ho_ten")
                            r_kmth("So_phong") = rKeHoachMon("So_phong")

                            ' Title lines are repeated in every row for the report to use.
                            r_kmth("Tieu_de_hoc_ky") = "KẾ HOẠCH GIÁO VIÊN HỌC KỲ " + CStr(mHoc_ky) + " NĂM HỌC " + mNam_hoc
                            r_kmth("Tieu_de_bo_mon") = "BỘ MÔN: " + tenboMon.ToUpper()
                            r_kmth("Ca_hoc") = rKeHoachMon("Ca_hoc")
                            r_kmth("Co_so") = rKeHoachMon("Ma_co_so")
                            ' The Columns.Contains checks let this code run whether or not the
                            ' plan query returns Bo_mon and Ten_khoa. Without Bo_mon the title
                            ' from the selected department stays, and without Ten_khoa the faculty
                            ' title stays empty.
                            If dtKeHoachMonHocKy.Columns.Contains("Bo_mon") Then
                                r_kmth("Tieu_de_bo_mon") = "BỘ MÔN " & rKeHoachMon("Bo_mon").ToUpper()
                            End If
                            If dtKeHoachMonHocKy.Columns.Contains("Ten_khoa") Then
                                r_kmth("Tieu_de_ten_khoa") = "KHOA " & rKeHoachMon("Ten_khoa").ToUpper()
                            End If
                        Else
                            r_kmth = dtKHMTKBM.NewRow
                            r_kmth.ItemArray = dtExist(0).ItemArray
                            ' The copy's week columns are cleared so that the copied row's hours
                            ' do not carry over; they are filled from this plan's own hours next.
                            For j As Integer = 0 To dtKeHoachTuan.Rows.Count - 1
                                r_kmth("T_" & dtKeHoachTuan.Rows(j)("ID_kh_tuan").ToString()) = DBNull.Value
                            Next
                            ' Only the fields that can differ between plans of one subject and
                            ' class come from this plan; the rest, titles included, come from the
                            ' copied row.
                            For Each c As String In {"ID_kh_mon", "Tong_tiet", "Ma_cb", "Ho_ten", "So_phong", "Ca_hoc"}
                                r_kmth(c) = rKeHoachMon(c)
                            Next
                            r_kmth("Co_so") = rKeHoachMon("Ma_co_so")
                            r_kmth("So_lop") = 1
                        End If
                        ' The filter starts from subject and class and gains one term per week, so
                        ' it finds rows with exactly this plan's hours pattern. For ID_mon 10,
                        ' ID_lop 3, 4 hours in week 5 and none in week 6, it becomes ID_mon='10'
                        ' AND ID_lop='3' AND T_5 ='4' AND T_6 IS NULL.
                        Dim currentKmth = "ID_mon='" & rKeHoachMon("ID_mon").ToString() & "' AND ID_lop='" & rKeHoachMon("ID_lop").ToString() & "'"

                        For j As Integer = 0 To dtKeHoachTuan.Rows.Count - 1
                            Dim Id_kh_tuan As Integer = dtKeHoachTuan.Rows(j)("ID_kh_tuan").ToString()
                            Dim drr As DataRow() = dtKeHoachMonHocKyTuan.Select("ID_kh_mon='" & Id_kh_mon & "' AND ID_kh_tuan='" & Id_kh_tuan & "'")
                            For k As Integer = 0 To drr.Length - 1
                                ' The hours come from Tong_tiet of the per-week row and are
                                ' written as text to suit the String column.
                                r_kmth("T_" & Id_kh_tuan.ToString()) = drr(k)("Tong_tiet").ToString()
                                currentKmth = currentKmth & " AND T_" & Id_kh_tuan.ToString() & " ='" & drr(k)("Tong_tiet").ToString() & "'"
                            Next
                            ' A week without hours must be NULL in the matched row rather than
                            ' left unconstrained, so plans that differ only by an extra week stay
                            ' on separate rows.
                            If drr.Length = 0 Then currentKmth = currentKmth & " AND T_" & Id_kh_tuan.ToString() & " IS NULL"
                        Next
                        ' When a row already exists, this filter can only match rows whose hours
                        ' equal this plan's hours in every week where the plan has hours and that
                        ' have none in its other weeks.
                        Dim element = dtKHMTKBM.Select(currentKmth)
                        ' A new subject and class, or a plan that matches no row, adds its row.
                        ' An existing row keeps the week hours of the plan that created it.
                        If dtExist.Length = 0 OrElse element.Length = 0 Then
                            dtKHMTKBM.Rows.Add(r_kmth)
                        Else
                            If element.Length > 0 Then
                                ' The matched plan is counted instead of added. So_lop holds text,
                                ' so a value of "1" plus 1 is computed as the number 2 and stored
                                ' back as "2".
                                element(0)("So_lop") = element(0)("So_lop") + 1
                            End If
                        End If

                    Next

                    ' The key is the department ID, so the same ID selected twice would make Add
                    ' throw and end the run in the Catch below.
                    dataBoMon.Add(dtBoMon.Rows(i)("ID_bm"), dtKHMTKBM)
                Next

                ' The report receives the department list, each department's table under its ID,
                ' and the week list that defines the T_ columns.
                Dim rpt As New rptTienDoDaoTao_TheoBoMonChieuGiaoVien(dtBoMon, dataBoMon, dtKeHoachTuan)
                PrintXtraReport(rpt)
            End If

        Catch ex As Exception
            ' Any failure, from the queries, the conversions or the dialog's Tag, is shown as an
            ' information message, and the handler returns without printing.
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
