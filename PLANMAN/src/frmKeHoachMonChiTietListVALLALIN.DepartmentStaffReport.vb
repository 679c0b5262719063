' Builds a per-department teaching-plan report for the chosen semester, school year and
' registration period. The click handler asks for one or more departments and loads the week list
' once. For each department it loads the subject plans and their hours per week, then reshapes
' them into one table whose week columns are named "T_" plus each week ID. Plans for the same
' subject and class with identical weekly hours collapse into one row, and So_lop counts them.
' Each department's table goes into a dictionary keyed by department ID, which is passed with the
' department and week tables to the report object for printing.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraSplashScreen

Imports ESSConnect
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Controls

Imports ESS

Partial Public Class frmKeHoachMonChiTietListVALLALIN
    Inherits Form

    Private Sub btnKeHoachGiangDayTheoBoMonGroupCanBo_Click(sender As Object, e As EventArgs) Handles btnKeHoachGiangDayTheoBoMonGroupCanBo.Click

        Try
            ' A registration period of zero stops the handler before the dialog opens or any query
            ' runs.
            If Ky_dang_ky = 0 Then
                Thongbao("Vui lòng chọn đợt học tín chỉ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            Dim frm As New lorlaVia_LuaChonBoMon
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            ' The dialog hands back the chosen departments through Tag, and a Nothing Tag ends the
            ' handler without a report.
            If frm.Tag IsNot Nothing Then

                Dim nguoiduyet As String = ""

                ' Tag is assigned straight to a DataTable, so any other object type there throws
                ' and the Catch below handles it.
                Dim DtBoMon As DataTable = frm.Tag
                If DtBoMon.Rows.Count = 0 Then
                    Exit Sub
                End If

                Dim dic As New Dictionary(Of String, DataTable)

                Dim Dt_KH_Tuan As New DataTable
                Dim param(2) As SqlParameter
                param(0) = New SqlParameter("@Hoc_ky", mHoc_ky)
                param(1) = New SqlParameter("@Nam_hoc", mNam_hoc)
                param(2) = New SqlParameter("@Ky_dang_ky", Ky_dang_ky)

                ' Weeks are loaded once for all departments, so every department table gets the
                ' same week columns in the same order.
                Dt_KH_Tuan = Connect.SelectTableSP("PLan_KeHoachTuan_loadByHocKyNamHoc", param, False, CacheConnect.CacheExpiryTime.FiveMinutes)

                'Du lieu chi tiet
                For i = 0 To DtBoMon.Rows.Count - 1

                    Dim Id_bm As Integer = DtBoMon.Rows(i)("ID_bm")
                    Dim Ten_bm As String = DtBoMon.Rows(i)("Bo_mon")

                    Dim Dt_KH_Mon_chi_tiet As New DataTable()

                    Dim param1(2) As SqlParameter
                    param1(0) = New SqlParameter("@Hoc_ky", mHoc_ky)
                    param1(1) = New SqlParameter("@Nam_hoc", mNam_hoc)
                    param1(2) = New SqlParameter("@ID_bm", Id_bm)

                    ' Detail rows hold hours per plan and week, and they are matched later by
                    ' ID_kh_mon and ID_kh_tuan.
                    Dt_KH_Mon_chi_tiet = Connect.SelectTableSP("PLAN_KeHoachMonChiTiet_LoadByBoMon", param1, False, CacheConnect.CacheExpiryTime.FiveMinutes)


                    'chi tiet ke hoach giang day mon
                    Dim Dt_KH_Mon As New DataTable

                    Dim param2(2) As SqlParameter
                    param2(0) = New SqlParameter("@Hoc_ky", mHoc_ky)
                    param2(1) = New SqlParameter("@Nam_hoc", mNam_hoc)
                    param2(2) = New SqlParameter("@ID_bm", Id_bm)

                    ' Each row is one subject plan for one class, and several rows may share the
                    ' same subject and class.
                    Dt_KH_Mon = Connect.SelectTableSP("PLAN_KeHoachMon_LoadByBoMon", param2, False, CacheConnect.CacheExpiryTime.FiveMinutes)

                    Dim Dt_KH_Mon_bao_cao As New DataTable

                    ' Every fixed column is typed as String, including counts and hours, so So_lop
                    ' and the credit and period values are stored as text.
                    Dt_KH_Mon_bao_cao.Columns.Add("Khoa_hoc", GetType(String))
                    Dt_KH_Mon_bao_cao.Columns.Add("Ten_mon", GetType(String))
                    Dt_KH_Mon_bao_cao.Columns.Add("ID_mon", GetType(String))
                    Dt_KH_Mon_bao_cao.Columns.Add("ID_lop", GetType(String))
                    Dt_KH_Mon_bao_cao.Columns.Add("ID_chuyen_nganh", GetType(String))
                    Dt_KH_Mon_bao_cao.Columns.Add("Chuyen_nganh", GetType(String))
                    Dt_KH_Mon_bao_cao.Columns.Add("ID_kh_mon", GetType(String))
                    Dt_KH_Mon_bao_cao.Columns.Add("Ky_hieu", GetType(String))
                    Dt_KH_Mon_bao_cao.Columns.Add("Tin_chi", GetType(String))
                    Dt_KH_Mon_bao_cao.Columns.Add("Tong_tiet", GetType(String))
                    Dt_KH_Mon_bao_cao.Columns.Add("So_lop", GetType(String))
                    Dt_KH_Mon_bao_cao.Columns.Add("Ten_lop", GetType(String))
                    Dt_KH_Mon_bao_cao.Columns.Add("Si_so", GetType(String))
                    Dt_KH_Mon_bao_cao.Columns.Add("Ma_cb", GetType(String))
                    Dt_KH_Mon_bao_cao.Columns.Add("Ho_ten", GetType(String))
                    Dt_KH_Mon_bao_cao.Columns.Add("So_phong", GetType(String))
                    Dt_KH_Mon_bao_cao.Columns.Add("Tieu_de_hoc_ky", GetType(String))
                    Dt_KH_Mon_bao_cao.Columns.Add("Tieu_de_bo_mon", GetType(String))
                    Dt_KH_Mon_bao_cao.Columns.Add("Ca_hoc", GetType(String))
                    Dt_KH_Mon_bao_cao.Columns.Add("Co_so", GetType(String))

                    ' Week columns added with no type default to String. With 15 weeks, for
                    ' example, a row has 20 fixed columns and 15 week columns.
                    For i1 = 0 To Dt_KH_Tuan.Rows.Count - 1
                        Dt_KH_Mon_bao_cao.Columns.Add("T_" & Dt_KH_Tuan.Rows(i1)("ID_kh_tuan").ToString())
                    Next

                    For Each dtRow As DataRow In Dt_KH_Mon.Rows
                        Dim Id_kh_mon As Integer = dtRow("ID_kh_mon")

                        ' Report rows are keyed by subject and class. Later plans for the same
                        ' pair start from a copy of the first row with their own plan, teacher,
                        ' room and session and empty week cells.
                        Dim drs As DataRow() = Dt_KH_Mon_bao_cao.Select("ID_mon='" + dtRow("ID_mon").ToString() + "'" & " AND ID_lop='" & dtRow("ID_lop") & "'")
                        Dim rr As DataRow
                        If drs.Length = 0 Then
                            rr = Dt_KH_Mon_bao_cao.NewRow
                            rr("Khoa_hoc") = dtRow("Khoa_hoc")
                            rr("Ten_mon") = dtRow("Ten_mon")
                            rr("ID_mon") = dtRow("ID_mon")
                            rr("ID_chuyen_nganh") = dtRow("ID_chuyen_nganh")
                            rr("Chuyen_nganh") = dtRow("Chuyen_nganh")

                            rr("ID_lop") = dtRow("ID_lop")
                            rr("ID_kh_mon") = dtRow("ID_kh_mon")
                            rr("Ky_hieu") = dtRow("Ky_hieu")
                            rr("Tin_chi") = dtRow("Tin_chi")
                            rr("Tong_tiet") = dtRow("Tong_tiet")
                            ' So_lop starts at 1 and only grows when a later plan matches this
                            ' row's weekly pattern.
                            rr("So_lop") = 1
                            rr("Ten_lop") = dtRow("Ten_lop")
                            rr("Si_so") = dtRow("Si_so")
                            rr("Ma_cb") = dtRow("Ma_cb")
                            rr("Ho_ten") = dtRow("Ho_ten")
                            rr("So_phong") = dtRow("So_phong")
                            rr("Tieu_de_hoc_ky") = "KẾ HOẠCH ĐÀO TẠO HỌC KỲ " & mHoc_ky & " NĂM HỌC " & mNam_hoc
                            rr("Tieu_de_bo_mon") = "BỘ MÔN: " & Ten_bm.ToUpper()
                            rr("Ca_hoc") = dtRow("Ca_hoc")
                            rr("Co_so") = dtRow("Ma_co_so")
                        Else
                            rr = Dt_KH_Mon_bao_cao.NewRow
                            ' ItemArray copies every value, week cells included, which is why the
                            ' week cells are cleared next.
                            rr.ItemArray = drs(0).ItemArray
                            For i1 = 0 To Dt_KH_Tuan.Rows.Count - 1
                                rr("T_" & Dt_KH_Tuan.Rows(i1)("ID_kh_tuan").ToString()) = DBNull.Value
                            Next
                            For Each c As String In {"ID_kh_mon", "Tong_tiet", "Ma_cb", "Ho_ten", "So_phong", "Ca_hoc"}
                                rr(c) = dtRow(c)
                            Next
                            rr("Co_so") = dtRow("Ma_co_so")
                            rr("So_lop") = 1
                        End If

                        'cong du lieu tung tuan
                        Dim ss As String = "ID_mon='" + dtRow("ID_mon").ToString() + "'" & " AND ID_lop='" + dtRow("ID_lop").ToString() + "'"
                        For i1 = 0 To Dt_KH_Tuan.Rows.Count - 1
                            Dim ID_kh_tuan As Integer = Dt_KH_Tuan.Rows(i1)("ID_kh_tuan").ToString()
                            Dim drsTuan As DataRow() = Dt_KH_Mon_chi_tiet.Select("ID_kh_mon='" & Id_kh_mon & "' AND ID_kh_tuan='" & ID_kh_tuan & "'")
                            For ii = 0 To drsTuan.Length - 1
                                ' When several detail rows match the same week, the last one's
                                ' hours win. A week with no detail rows must be empty in a matching
                                ' row.
                                rr("T_" & ID_kh_tuan.ToString()) = drsTuan(ii)("Tong_tiet").ToString()
                                ss = ss & " AND T_" & ID_kh_tuan.ToString() & " ='" & drsTuan(ii)("Tong_tiet").ToString() & "'"
                            Next
                            If drsTuan.Length = 0 Then
                                ' IS NULL is needed because an equality test never matches an
                                ' empty cell.
                                ss = ss & " AND T_" & ID_kh_tuan.ToString() & " IS NULL"
                            End If
                        Next

                        ' b is searched before rr is added, so it sees only rows from earlier
                        ' plans. When drs was empty, no row for the pair exists yet, so rr is
                        ' always added.
                        Dim b As DataRow() = Dt_KH_Mon_bao_cao.Select(ss)
                        ' Take two plans for subject M in class L, each with 4 periods in week 12
                        ' only. The first adds a row with So_lop 1. The second fills T_12 with
                        ' "4", its filter matches that row, So_lop becomes 2, and the copy is
                        ' dropped along with its teacher and room. A third plan with 3 periods in
                        ' week 12 matches nothing, so it is added with So_lop 1.
                        If drs.Length = 0 OrElse b.Length = 0 Then
                            Dt_KH_Mon_bao_cao.Rows.Add(rr)
                        Else
                            If b.Length > 0 Then
                                ' So_lop is a string column, so the increment goes through late
                                ' binding, which reads the text as a number and stores the sum
                                ' back as text.
                                b(0)("So_lop") += 1
                            End If
                        End If
                    Next

                    ' The dictionary is keyed by department ID, so picking the same department
                    ' twice makes Add throw. The Catch below then ends the click with no report
                    ' and shows the error message.
                    dic.Add(DtBoMon.Rows(i)("ID_bm"), Dt_KH_Mon_bao_cao)
                Next

                ' The same week table that named the T_ columns is passed on, together with the
                ' department list and the dictionary.
                Dim rpt As New rptTienDoDaoTao_TheoBoMonChieuGiaoVien(DtBoMon, dic, Dt_KH_Tuan)
                mdlCommon.PrintXtraReport(rpt)
            End If

        Catch ex As Exception
            ' Any exception from the queries, the table building or the report shows only its
            ' message, and nothing is printed, even for departments already processed.
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
