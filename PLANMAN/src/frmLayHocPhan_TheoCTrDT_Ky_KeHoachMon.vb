''' <summary>
''' Copies curriculum subjects into the per-class subject plan for one term and school year. The
''' ShowDialog overload stores the term and year before the form opens, so the Load handlers can
''' fill the system, cohort and major filters and the heading. The open button finds each class that
''' matches the filters, takes its curriculum detail rows for the computed term index, and inserts a
''' plan row for each class and subject pair not already in the plan.
''' </summary>
Public Class frmLayHocPhan_TheoCTrDT_Ky_KeHoachMon
    Inherits System.Windows.Forms.Form
    Private Loader As Boolean = False
    Private mHoc_ky As Integer = 0
    Private mNam_hoc As String = ""
    Private mID_he As Integer = 0
    Private mKhoa_hoc As Integer = 0
    ''' <summary>
    ''' Term and year are stored before MyBase.ShowDialog, because the form's Load handlers run
    ''' during that call and read them; the dialog result is not returned.
    ''' </summary>
    Public Overloads Sub ShowDialog(Hoc_ky As Integer, Nam_hoc As String)
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
        MyBase.ShowDialog()
    End Sub
    Private Sub frmLapKeHoachNamCreate_Load(sender As Object, e As EventArgs) Handles Me.Load
        LoadComboBox()
        Loader = True
    End Sub
    Private Sub LoadComboBox()
        Try
            Dim Db As New ESS.Bussines.DanhMuc_Bussines
            Dim dt As New DataTable
            dt = Db.LoadDanhMuc("SELECT ID_he,Ten_he FROM dmHe")
            FillCombo(cmbID_he, dt)
            ' Khoa_hoc is selected twice so the query gives the same two-column shape as the other
            ' lookups.
            Dim dt1 As DataTable = Db.LoadDanhMuc("SELECT DISTINCT Khoa_hoc,Khoa_hoc FROM STU_LOP")
            FillCombo(cmbKhoa_hoc, dt1)
            Dim dt2 As DataTable = Db.LoadDanhMuc("SELECT ID_chuyen_nganh,Chuyen_nganh FROM dmChuyenNganh")
            FillCombo(cmbID_chuyen_nganh, dt2)
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdOpen_Click(sender As Object, e As EventArgs) Handles cmdOpen.Click
        ' Any failure ends the loop with a message, and rows inserted before it stay in the
        ' plan.
        Try
            Dim Db As New ESS.Bussines.DanhMuc_Bussines
            Dim dt As New DataTable
            ' CInt on an empty cohort text throws, so when no cohort is picked the method ends
            ' with a message before any query runs.
            Dim iKy_thu As Integer = Ky_thu(mHoc_ky, mNam_hoc, cmbID_he.SelectedValue, CInt(cmbKhoa_hoc.Text))
            Dim Sql As String = "SELECT b.*,ID_lop FROM STU_LOP a INNER JOIN PLAN_ChuongTrinhDaoTaoChiTiet b ON a.ID_dt=b.ID_dt"
            ' Filters are appended only for non-empty combos, e.g. system 1 and cohort 2020 give "
            ' WHERE Ky_thu=3 AND a.ID_he=1 AND a.Khoa_hoc=2020" when the term index is 3.
            Dim Sql_Where As String = " WHERE Ky_thu=" & iKy_thu
            If cmbID_he.Text <> "" Then Sql_Where &= " AND a.ID_he=" & CInt(cmbID_he.SelectedValue)
            If cmbKhoa_hoc.Text <> "" Then Sql_Where &= " AND a.Khoa_hoc=" & CInt(cmbKhoa_hoc.Text)
            If cmbID_chuyen_nganh.Text <> "" Then Sql_Where &= " AND a.ID_chuyen_nganh=" & cmbID_chuyen_nganh.SelectedValue
            Sql &= Sql_Where
            dt = Db.LoadDanhMuc(Sql)
            Dim oBus As New ESS.Bussines.KeHoachMon_BLL
            For i As Integer = 0 To dt.Rows.Count - 1
                ' The count ignores term and year, so a subject already planned for the class in
                ' any term is skipped; clicking again inserts no duplicates.
                Sql = "SELECT count(*) AS So_HP FROM PLAN_KehoachMon WHERE ID_lop=" & CInt(dt.Rows(i)("ID_lop")) & " AND ID_mon=" & CInt(dt.Rows(i)("ID_mon"))
                Dim dt1 As DataTable = Db.LoadDanhMuc(Sql)
                If dt1.Rows(0)("So_HP") = 0 Then
                    Dim Obj_KehoachMon As New ESS.Objects.KeHoachMon
                    Obj_KehoachMon.Hoc_ky = mHoc_ky
                    Obj_KehoachMon.Nam_hoc = mNam_hoc
                    Obj_KehoachMon.ID_lop = dt.Rows(i)("ID_lop")
                    Obj_KehoachMon.ID_mon = dt.Rows(i)("ID_mon")
                    Obj_KehoachMon.Ly_thuyet = dt.Rows(i)("Ly_thuyet")
                    Obj_KehoachMon.Thuc_hanh = dt.Rows(i)("Thuc_hanh")
                    Obj_KehoachMon.Bai_tap = dt.Rows(i)("Bai_tap")
                    Obj_KehoachMon.Bai_tap_lon = dt.Rows(i)("Bai_tap_lon")
                    Obj_KehoachMon.Thuc_tap = dt.Rows(i)("Thuc_tap")
                    Obj_KehoachMon.So_hoc_trinh = dt.Rows(i)("So_hoc_trinh")
                    ' Only So_top is set to a fixed value; the hour and credit fields come from
                    ' the curriculum detail row.
                    Obj_KehoachMon.So_top = 0
                    Obj_KehoachMon.STT_mon = dt.Rows(i)("STT_mon")
                    oBus.Insert_KeHoachMon(Obj_KehoachMon)
                End If
            Next
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmLayHocPhan_TheoCTrDT_Ky_KeHoachMon_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Values are those set by the ShowDialog overload; opening the form any other way shows
        ' term 0 and an empty year.
        lblNamHoc.Text = "HỌC KỲ: " & mHoc_ky & " - NĂM HỌC: " & mNam_hoc
    End Sub
End Class
