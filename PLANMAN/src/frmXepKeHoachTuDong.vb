' Spreads each class's theory periods for one semester and school year across the weeks of that
' class's plan. ShowDialog(Hoc_ky, Nam_hoc) stores the term before the form opens, and both Load
' handlers rely on it: one fills the three filter combo boxes and the other writes the term into
' the heading. When cmdOpen is clicked, one query counts the symbol-6 weeks for each class. For
' each of that class's subject plans, a per-week period count is then derived and written as one
' PLAN_KeHoachMonChiTiet row per week until the total is used up.
Imports ESS.Bussines
Public Class frmXepKeHoachTuDong
    Dim Loader As Boolean = False
    Private mHoc_ky As Integer = 0
    Private mNam_hoc As String = ""
    Private mID_he As Integer = 0
    Private mKhoa_hoc As Integer = 0
    ''' <summary>
    ''' Stores the term that the label and every query in cmdOpen_Click filter on. Opening the form
    ''' through the inherited ShowDialog leaves these at 0 and an empty string.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String)
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
        Me.ShowDialog()
    End Sub
    Private Sub frmXepKeHoachTuDong_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadComboBox()
        Loader = True
    End Sub
    Private Sub LoadComboBox()
        Try
            Dim dsBusiness As New ESS.Bussines.DanhMuc_Bussines
            Dim dtTemp As New DataTable
            ' Each query returns a value column followed by a display column for FillCombo.
            dtTemp = dsBusiness.LoadDanhMuc("SELECT ID_he,Ten_he FROM dmHe")
            Call FillCombo(Me.cmbID_he, dtTemp)

            ' Khoa_hoc is selected twice so that it fills both columns. cmdOpen_Click reads this
            ' combo's Text rather than its SelectedValue.
            Dim dtTemp1 As DataTable = dsBusiness.LoadDanhMuc("SELECT DISTINCT Khoa_hoc,Khoa_hoc FROM STU_LOP")
            Call FillCombo(Me.cmbKhoa_hoc, dtTemp1)

            Dim dtTemp2 As DataTable = dsBusiness.LoadDanhMuc("SELECT ID_chuyen_nganh,Chuyen_nganh FROM dmChuyenNganh")
            Call FillCombo(Me.cmbID_chuyen_nganh, dtTemp2)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        Try
            Dim dsBusiness As New ESS.Bussines.DanhMuc_Bussines
            Dim dtTemp As New DataTable
            ' So_ke_hoach counts, for each class, the plan weeks marked with symbol 6 that fall
            ' inside the semester's Tu_tuan to Den_tuan range for the chosen school year.
            ' Symbol-21 weeks pass the WHERE clause but add 0 to the count.
            Dim sSQL As String = "SELECT SUM(CASE WHEN a.ID_ky_hieu=6 THEN 1 ELSE 0 END) AS So_ke_hoach,a.ID_lop FROM PLAN_KeHoachLop a INNER JOIN dmKeHoachKyHieu b ON a.ID_ky_hieu=b.ID_ky_hieu INNER JOIN PLAN_KeHoachTuan c ON a.ID_kh_tuan=c.ID_kh_tuan INNER JOIN PLAN_KeHoachNam d ON c.ID_kh=d.ID_kh INNER JOIN PLAN_KeHoachKy e ON c.Tuan_thu>=Tu_tuan AND c.Tuan_thu<=Den_tuan AND e.Nam_hoc=d.Nam_hoc INNER JOIN STU_LOP f ON a.ID_lop=f.ID_lop WHERE a.ID_ky_hieu in (6,21) AND a.ID_ky_hieu<>10  AND d.Nam_hoc='" & Replace(mNam_hoc, "'", "''") & "' AND e.Hoc_ky=" & mHoc_ky
            ' Starting with an always-true condition lets each optional filter below be appended
            ' with a leading AND. An empty combo adds no filter.
            Dim sFilter = " AND 1=1"
            If cmbID_he.Text <> "" Then
                sFilter = sFilter & " AND f.ID_he=" & cmbID_he.SelectedValue
            End If
            If Me.cmbKhoa_hoc.Text <> "" Then
                sFilter += " AND f.Khoa_hoc=" & cmbKhoa_hoc.Text
            End If
            If Me.cmbID_chuyen_nganh.Text <> "" Then
                sFilter = sFilter & " AND f.ID_chuyen_nganh=" & cmbID_chuyen_nganh.SelectedValue
            End If
            sFilter += " GROUP BY a.ID_lop"
            sSQL += sFilter
            dtTemp = dsBusiness.LoadDanhMuc(sSQL)
            Dim objComBusiness As New KeHoachMon_BLL
            For idx As Integer = 0 To dtTemp.Rows.Count - 1
                Dim mID_lop As Integer = dtTemp.Rows(idx).Item("ID_lop")
                ' Loads the class's subject plans for the same term. Ly_thuyet is the total number
                ' of theory periods to distribute.
                sSQL = "SELECT ID_kh_mon,Ly_thuyet FROM PLAN_KehoachMon WHERE ID_lop=" & dtTemp.Rows(idx).Item("ID_lop") & " AND Hoc_ky=" & mHoc_ky & " AND Nam_hoc='" & Replace(mNam_hoc, "'", "''") & "'"
                Dim dt As DataTable = dsBusiness.LoadDanhMuc(sSQL)
                For j As Integer = 0 To dt.Rows.Count - 1
                    ' Skips classes with no symbol-6 week and subjects with no theory periods,
                    ' which also keeps the Mod below from dividing by zero.
                    If dtTemp.Rows(idx).Item("So_ke_hoach") > 0 And dt.Rows(j).Item("Ly_thuyet") > 0 Then
                        ' These steps compute So_tiet_TQ as Ly_thuyet divided by the week count,
                        ' rounded up. For 30 periods over 8 weeks: 30 Mod 8 = 6, (30 - 6) / 8 = 3,
                        ' and because the remainder is nonzero the result becomes 4.
                        Dim So_tiet As Integer = dt.Rows(j).Item("Ly_thuyet") Mod dtTemp.Rows(idx).Item("So_ke_hoach")
                        Dim So_tiet_TQ As Integer = (dt.Rows(j).Item("Ly_thuyet") - So_tiet) / dtTemp.Rows(idx).Item("So_ke_hoach")

                        If (So_tiet / dtTemp.Rows(idx).Item("So_ke_hoach")) > 0 Then
                            So_tiet_TQ += 1
                        End If
                        ' A per-week count of 1 is raised to 2, so a subject with no more periods
                        ' than weeks is placed two periods per week in fewer weeks.
                        If So_tiet_TQ = 1 Then
                            So_tiet_TQ = 2
                        End If
                        ' So_tiet now holds what is left for the last week. With 30 Mod 4 = 2,
                        ' seven weeks get 4 periods and the eighth gets 2.
                        So_tiet = dt.Rows(j).Item("Ly_thuyet") Mod So_tiet_TQ
                        Dim So_tiet_HK As Integer = (dt.Rows(j).Item("Ly_thuyet") - So_tiet) / So_tiet_TQ
                        If So_tiet > 0 Then
                            So_tiet_HK += 1
                        End If
                        sSQL = "SELECT a.ID_kh_tuan,a.ID_ky_hieu FROM PLAN_KeHoachLop a INNER JOIN dmKeHoachKyHieu b ON a.ID_ky_hieu=b.ID_ky_hieu INNER JOIN PLAN_KeHoachTuan c ON a.ID_kh_tuan=c.ID_kh_tuan INNER JOIN PLAN_KeHoachNam d ON c.ID_kh=d.ID_kh INNER JOIN PLAN_KeHoachKy e ON c.Tuan_thu>=Tu_tuan AND c.Tuan_thu<=Den_tuan AND e.Nam_hoc=d.Nam_hoc INNER JOIN STU_LOP f ON a.ID_lop=f.ID_lop WHERE a.ID_lop=" & dtTemp.Rows(idx).Item("ID_lop") & " AND a.ID_ky_hieu in (6,21) AND a.ID_ky_hieu<>10  AND d.Nam_hoc='" & Replace(mNam_hoc, "'", "''") & "' AND e.Hoc_ky=" & mHoc_ky & " ORDER BY Tuan_thu"

                        Dim dtCT As DataTable = dsBusiness.LoadDanhMuc(sSQL)
                        Dim So_tiet_HK_Con As Integer = dt.Rows(j).Item("Ly_thuyet")
                        Dim dtDaXep As DataTable = ESSConnect.Connect.SelectTable("SELECT COUNT(*) AS So_dong FROM PLAN_KeHoachMonChiTiet WHERE ID_kh_mon=@ID_kh_mon", {New SqlClient.SqlParameter("@ID_kh_mon", dt.Rows(j).Item("ID_kh_mon"))})
                        ' If the subject plan already has detail rows, the remaining count is set
                        ' to 0 so the loop inserts nothing, and running the form again does not
                        ' duplicate rows.
                        If dtDaXep.Rows(0).Item("So_dong") > 0 Then So_tiet_HK_Con = 0
                        ' Weeks are taken in Tuan_thu order, so the earliest weeks are filled
                        ' first. Weeks left over after the total is used up get no row.
                        For idy As Integer = 0 To dtCT.Rows.Count - 1
                            If So_tiet_HK_Con <= 0 Then
                                Exit For
                            End If
                            ' Only weeks with symbol 6 receive a row. Weeks with symbol 21 are not
                            ' counted in So_ke_hoach and are passed over here.
                            If dtCT.Rows(idy).Item("ID_ky_hieu") = 6 Then
                                If So_tiet_HK_Con >= So_tiet_TQ Then
                                    sSQL = "INSERT INTO PLAN_KeHoachMonChiTiet (ID_kh_tuan,ID_kh_mon,So_tiet_ly_thuyet) VALUES (" & dtCT.Rows(idy).Item("ID_kh_tuan") & "," & dt.Rows(j).Item("ID_kh_mon") & "," & So_tiet_TQ & ")"
                                    dsBusiness.Execute(sSQL)
                                    So_tiet_HK_Con = So_tiet_HK_Con - So_tiet_TQ
                                Else
                                    ' Reached only when fewer than So_tiet_TQ periods remain. The
                                    ' remainder then equals Ly_thuyet Mod So_tiet_TQ, which is
                                    ' So_tiet, and subtracting So_tiet_TQ drives the count below
                                    ' zero so the next pass exits.
                                    sSQL = "INSERT INTO PLAN_KeHoachMonChiTiet (ID_kh_tuan,ID_kh_mon,So_tiet_ly_thuyet) VALUES (" & dtCT.Rows(idy).Item("ID_kh_tuan") & "," & dt.Rows(j).Item("ID_kh_mon") & "," & So_tiet & ")"
                                    dsBusiness.Execute(sSQL)
                                    So_tiet_HK_Con = So_tiet_HK_Con - So_tiet_TQ
                                End If

                            End If
                        Next

                    End If
                Next
            Next
            ' Shown only after every class has been processed. An exception jumps to the Catch
            ' instead, and this method does not remove rows it inserted before the failure.
            Thongbao("Xếp kế hoạch tự động thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub frmLayHocPhan_TheoCTrDT_Ky_KeHoachMon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblNamHoc.Text = "HỌC KỲ: " & mHoc_ky & " - NĂM HỌC: " & mNam_hoc
    End Sub
End Class
