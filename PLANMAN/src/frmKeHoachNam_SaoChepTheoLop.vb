' Copies one class's yearly plan entries (week links with their symbol) for a given school year to
' other classes picked in a grid. ShowDialog reads the source class's system, cohort and
' specialization into the m fields, then opens the form. Load fills the system combo and selects
' the source system, and each combo's change handler fills the next: system, cohort,
' specialization, then the class grid. cmdCopy_Click then writes the source rows into every ticked
' class. Every handler reuses the shared SQL field.
Imports ESS
Imports ESS.Bussines

Public Class frmKeHoachNam_SaoChepTheoLop
    ''' <summary>
    ''' Details of the source class; the cascade uses them as default selections. They stay 0 if
    ''' ShowDialog finds no matching class.
    ''' </summary>
    Dim mID_lop, mID_he, mID_chuyen_nganh, mKhoa_hoc As Integer
    Dim mNam_hoc As String = ""
    Dim clsDM As New DanhMuc_Bussines
    Dim SQL As String = ""
    ''' <summary>
    ''' Shadows the base dialog call so the source class and school year are set before Load runs;
    ''' the dialog result is not returned.
    ''' </summary>
    Public Overloads Sub ShowDialog(ID_lop As Integer, Nam_hoc As String)
        mID_lop = ID_lop
        mNam_hoc = Nam_hoc
        SQL = "SELECT ID_he,Khoa_hoc,ID_lop,ID_chuyen_nganh,Ten_lop FROM STU_lop WHERE ID_lop=" & mID_lop
        Dim dt As DataTable = clsDM.LoadDanhMuc(SQL)
        If dt.Rows.Count > 0 Then
            mID_he = dt.Rows(0).Item("ID_he")
            mID_chuyen_nganh = dt.Rows(0).Item("ID_chuyen_nganh")
            mKhoa_hoc = dt.Rows(0).Item("Khoa_hoc")
            lblTen_lop.Text = dt.Rows(0).Item("Ten_lop")
        End If
        MyBase.ShowDialog()
    End Sub

    Private Sub frmKeHoachNam_SaoChepTheoLop_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim dt As DataTable
            SQL = "SELECT DISTINCT ID_he,Ten_he FROM dmHe"
            dt = clsDM.LoadDanhMuc(SQL)
            FillCombo(cmbID_he, dt)
            ' Selecting a value raises cmbID_he_SelectedIndexChanged when it changes the
            ' selection, which starts the cascade down to the class grid.
            cmbID_he.SelectedValue = mID_he
            SetQuyenTruyCap(cmdCopy, Nothing, Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbID_he_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbID_he.SelectedIndexChanged
        If cmbID_he.Text.Trim = "" Then Exit Sub
        SQL = "SELECT DISTINCT Khoa_hoc,Khoa_hoc AS Khoa FROM STU_LOP WHERE ID_he=" & cmbID_he.SelectedValue
        Dim dt As DataTable = clsDM.LoadDanhMuc(SQL)
        FillCombo(cmbKhoa_hoc, dt)
        cmbKhoa_hoc.SelectedValue = mKhoa_hoc
        SQL = "SELECT DISTINCT a.ID_chuong_trinh,Chuong_trinh FROM STU_ChuongTrinh a INNER JOIN dmChuyenNganh b ON a.ID_chuong_trinh=b.ID_chuong_trinh" _
                & " INNER JOIN STU_LOP c ON b.ID_chuyen_nganh=c.ID_chuyen_nganh WHERE ID_he=" & cmbID_he.SelectedValue
    End Sub

    Private Sub cmbKhoa_hoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbKhoa_hoc.SelectedIndexChanged
        Try
            ' Khoa_hoc is spliced into the SQL as raw text, so an empty cohort would leave invalid
            ' SQL; both combos must have text first.
            If cmbID_he.Text = "" Or cmbKhoa_hoc.Text = "" Then Exit Sub
            SQL = "SELECT DISTINCT a.ID_chuyen_nganh,Chuyen_nganh FROM STU_LOP a INNER JOIN dmChuyenNganh b ON a.ID_chuyen_nganh=b.ID_chuyen_nganh WHERE ID_he=" & cmbID_he.SelectedValue _
                       & " AND Khoa_hoc=" & cmbKhoa_hoc.Text
            Dim dt As DataTable = clsDM.LoadDanhMuc(SQL)
            FillCombo(cmbID_chuyen_nganh, dt)
            cmbID_chuyen_nganh.SelectedValue = mID_chuyen_nganh
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbID_chuyen_nganh_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbID_chuyen_nganh.SelectedIndexChanged
        Try
            If cmbID_chuyen_nganh.Text.Trim = "" Then Exit Sub
            ' A specialization value of -1 drops the specialization filter, listing every class of
            ' the chosen system and cohort.
            SQL = "SELECT ID_lop,Ten_lop FROM STU_LOP WHERE ID_he=" & cmbID_he.SelectedValue & " AND Khoa_hoc=" & cmbKhoa_hoc.Text _
                            & IIf(cmbID_chuyen_nganh.SelectedValue = -1, "", " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh.SelectedValue)
            Dim dt As DataTable = clsDM.LoadDanhMuc(SQL)
            ' Every row starts as False so the grid shows unticked boxes and the copy loop reads a
            ' Boolean rather than DBNull.
            dt.Columns.Add("Chon", GetType(Boolean))
            For i As Integer = 0 To dt.Rows.Count - 1
                dt.Rows(i).Item("Chon") = False
            Next
            grcLopGan.DataSource = dt.DefaultView
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdCopy_Click(sender As Object, e As EventArgs) Handles cmdCopy.Click
        Try
            grvLopGan.MoveFirst()
            SQL = "SELECT c.ID_kh_tuan,ID_ky_hieu" _
                & " FROM PLAN_KeHoachTuan a INNER JOIN PLAN_KeHoachNam b ON a.ID_kh=b.ID_kh" _
                & " INNER JOIN PLAN_KeHoachLop c ON a.ID_kh_tuan=c.ID_kh_tuan" _
                & " WHERE ID_lop=" & mID_lop & " AND Nam_hoc='" & Replace(mNam_hoc, "'", "''") & "'"
            Dim dtL As DataTable = clsDM.LoadDanhMuc(SQL)
            Dim Source = CType(grvLopGan.DataSource, DataView)
            ' Each source week row is tried against each ticked class. With 3 source rows and 2
            ' ticked classes there are 6 checks and at most 6 inserts.
            For j As Integer = 0 To dtL.Rows.Count - 1
                For k As Integer = 0 To Source.Count - 1
                    If Source.Item(k)("Chon") Then
                        SQL = "SELECT Count(*) AS So_BanGhi FROM PLAN_KeHoachLop WHERE ID_kh_tuan=" & dtL.Rows(j).Item("ID_kh_tuan") & " AND ID_lop=" & Source.Item(k)("ID_lop")
                        Dim dt As DataTable = clsDM.LoadDanhMuc(SQL)
                        ' A class that already has a row for that week is skipped. Copying again
                        ' adds only the missing weeks and never a duplicate.
                        If dt.Rows(0).Item("So_BanGhi") = 0 Then
                            SQL = "INSERT INTO PLAN_KeHoachLop (ID_kh_tuan,ID_lop,ID_ky_hieu) VALUES (" & dtL.Rows(j).Item("ID_kh_tuan") & "," & Source.Item(k)("ID_lop") & "," & dtL.Rows(j).Item("ID_ky_hieu") & ")"
                            clsDM.Execute(SQL)
                        End If
                    End If
                Next
            Next
            ' This message is also shown when no class is ticked or the source class has no rows
            ' for the year, since nothing is checked beforehand.
            Thongbao("Đã sao chép thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbID_chuong_trinh_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbID_chuong_trinh.SelectedIndexChanged
        If cmbID_he.Text = "" Or cmbKhoa_hoc.Text = "" Or cmbID_chuong_trinh.Text = "" Then Exit Sub
        SQL = "SELECT DISTINCT a.ID_chuyen_nganh,Chuyen_nganh FROM STU_LOP a INNER JOIN dmChuyenNganh b ON a.ID_chuyen_nganh=b.ID_chuyen_nganh WHERE ID_he=" & cmbID_he.SelectedValue _
                       & " AND Khoa_hoc=" & cmbKhoa_hoc.Text & " AND a.ID_chuong_trinh=" & cmbID_chuong_trinh.SelectedValue
        Dim dt As DataTable = clsDM.LoadDanhMuc(SQL)
        FillCombo(cmbID_chuyen_nganh, dt)
        ' Clears the specialization choice once the program filter changes the list.
        cmbID_chuyen_nganh.SelectedValue = -1
    End Sub

    Private Sub chkAll1_CheckedChanged(sender As Object, e As EventArgs) Handles chkAll1.CheckedChanged
        Try
            Dim dv As DataView
            dv = grcLopGan.DataSource
            For i As Integer = 0 To dv.Count - 1
                ' Sets every row in the view to the checkbox state. If the grid has not been
                ' filled yet, the error is swallowed by the empty Catch.
                dv(i).Item("Chon") = chkAll1.Checked
            Next
            grcLopGan.DataSource = dv
        Catch ex As Exception

        End Try
    End Sub
End Class
