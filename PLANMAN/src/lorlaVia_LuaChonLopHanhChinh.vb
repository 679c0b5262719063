' Lets the user pick, for one school year, classes that have not graduated and have a course plan
' in that year, then hands the picked rows back to the caller. The constructor stores the year,
' and the Load query uses it to fill the grid. The check-all box ticks or clears only the rows the
' grid's current filter shows. Save copies the grid's view into a table, keeps the ticked rows,
' puts that table in Tag and closes the form.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports ESSConnect
Imports ESSUtility

Public Class lorlaVia_LuaChonLopHanhChinh
    Dim mNam_hoc As String
    Sub New(ByVal Nam_hoc As String)
        ' This call is required by the designer.
        InitializeComponent()
        mNam_hoc = Nam_hoc
    End Sub
    Private Sub lorlaVia_LuaChonLopTinChi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' DISTINCT is needed because the join with PLAN_KeHoachMon gives one row per plan
            ' entry for a class. Single quotes in the year are doubled so the year stays inside
            ' its string literal. Chon starts at 0 (unticked) and is the column the user ticks.
            Dim dt_DanhSachLopChuNhiem As DataTable = Connect.SelectTable(" SELECT DISTINCT a.ID_co_so_dt, a.ID_he, a.ID_chuyen_nganh, a.Khoa_hoc, a.Ten_lop, " _
                                                        & "CONVERT(BIT,0) AS Chon, c.Ten_he, d.Chuyen_nganh, b.Ten_co_so, a.ID_lop, a.Ten_lop, a.So_sv, a.ID_dt " _
                                                        & " FROM STU_Lop a " _
                                                        & "JOIN  dmCoSoDaoTao b ON a.ID_co_so_dt = b.ID_co_so " _
                                                        & "JOIN  dmHe c ON c.ID_he = a.ID_he " _
                                                        & "JOIN  dmChuyenNganh d ON d.ID_chuyen_nganh = a.ID_chuyen_nganh " _
                                                        & "JOIN  PLAN_KeHoachMon e ON a.ID_lop = e.ID_lop AND e.Nam_hoc = '" & Replace(mNam_hoc, "'", "''") & "' " _
                                                        & " WHERE a.Ra_truong = 0 " _
                                                        & " ORDER BY a.Ten_lop", False, CacheConnect.CacheExpiryTime.FiveMinutes)

            grcDanhSach.DataSource = dt_DanhSachLopChuNhiem
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            'lọc ra các bản ghi đã chọn
            Dim dtSinhVien As DataTable = DirectCast(grvDanhSach.DataSource, DataView).ToTable()
            ' Walking backwards means removing a row never shifts the rows still to be visited.
            For i As Integer = dtSinhVien.Rows.Count - 1 To 0 Step -1
                If (dtSinhVien.Rows(i)("Chon") = False) Then
                    dtSinhVien.Rows.Remove(dtSinhVien.Rows(i))
                End If
            Next

            ' The caller reads Tag after the form closes. Tag holds an empty table when nothing
            ' was ticked.
            Me.Tag = dtSinhVien
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub chkAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim dv As DataView = grvDanhSach.DataSource
            'lọc theo dữ liệu trên lưới
            Dim dtVi_TriDienThi As DataTable = GetFilteredGirdView(grvDanhSach).ToTable
            For i As Integer = 0 To dv.Count - 1
                ' A row counts as visible only if its ID_lop appears in the filtered table. For
                ' example, if the filter shows 3 of 10 classes, only those 3 are changed.
                Dim drTimSinhVien() As DataRow = dtVi_TriDienThi.Select("ID_lop = " & dv.Item(i).Item("ID_lop"))
                If (drTimSinhVien.Length > 0) Then
                    dv.Item(i).Item("Chon") = chkAll.Checked
                End If
            Next

        Catch ex As Exception

        End Try
    End Sub
End Class
