''' <summary>
''' Lets the user set the date range and description of an exam period identified by period,
''' semester and year. On load it fills the semester and year combo boxes and shows every row of the
''' exam-period table in the grid. The statistics button checks whether a row with the three chosen
''' values exists, then either updates that row's dates and description or inserts a new row, and
''' reloads the grid. The shared SQL field is overwritten by each statement the form builds.
''' </summary>
Public Class lorlaVia_KeHoachThi_DotThi_ThoiGian
    Dim clsDM As New ESS.Bussines.DanhMuc_Bussines
    Dim SQL As String = ""
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    Private Sub cmdThongKe_Click(sender As Object, e As EventArgs) Handles cmdThongKe.Click
        Try


            ' Does nothing, and shows no message, unless all three combo boxes have non-blank text
            ' and both date pickers are checked.
            If cmbHoc_ky.Text.Trim <> "" And cmbNam_hoc.Text.Trim <> "" And cmbDot_thi.Text.Trim <> "" And dtpTu_ngay.Checked And dtpDen_ngay.Checked Then
                SQL = "SELECT ID_dot_thi FROM PLAN_KeHoachThi_DotThi_Main WHERE Dot_thi='" & cmbDot_thi.Text.Trim.Replace("'", "''") & "' AND Hoc_ky='" & cmbHoc_ky.Text.Trim.Replace("'", "''") & "' AND Nam_hoc='" & cmbNam_hoc.Text.Trim.Replace("'", "''") & "'"
                Dim dt As DataTable = clsDM.LoadDanhMuc(SQL)
                If dt.Rows.Count > 0 Then
                    ' Single quotes are doubled so typed text stays inside the string literals,
                    ' and dates are written as yyyy/MM/dd.
                    SQL = "UPDATE PLAN_KeHoachThi_DotThi_Main SET Tu_ngay='" & dtpTu_ngay.Value.ToString("yyyy/MM/dd") & "',Den_ngay='" & dtpDen_ngay.Value.ToString("yyyy/MM/dd") & "',Mo_ta=N'" & txtMo_ta.Text.Trim.Replace("'", "''") & "' WHERE Dot_thi='" & cmbDot_thi.Text.Trim.Replace("'", "''") & "' AND Hoc_ky='" & cmbHoc_ky.Text.Trim.Replace("'", "''") & "' AND Nam_hoc='" & cmbNam_hoc.Text.Trim.Replace("'", "''") & "'"
                Else
                    SQL = "INSERT INTO PLAN_KeHoachThi_DotThi_Main (Dot_thi,Hoc_ky,Nam_hoc,Mo_ta,Tu_ngay,Den_ngay) VALUES ('" & cmbDot_thi.Text.Trim.Replace("'", "''") & "','" & cmbHoc_ky.Text.Trim.Replace("'", "''") & "','" & cmbNam_hoc.Text.Trim.Replace("'", "''") & "',N'" & txtMo_ta.Text.Trim.Replace("'", "''") & "','" & dtpTu_ngay.Value.ToString("yyyy/MM/dd") & "','" & dtpDen_ngay.Value.ToString("yyyy/MM/dd") & "')"
                End If
                clsDM.Execute(SQL)
                Load_DuLieu()
            End If
        Catch ex As Exception
            ' Any failure in the lookup, the write or the reload is only reported in a message
            ' box.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub lorlaVia_KeHoachThi_DotThi_ThoiGian_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetUpDataGridView(grdKeHoachThi)
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)
        Load_DuLieu()
    End Sub

    Private Sub Load_DuLieu()
        SQL = "SELECT * FROM PLAN_KeHoachThi_DotThi_Main ORDER BY Nam_hoc,Hoc_ky"
        Dim dt As DataTable = clsDM.LoadDanhMuc(SQL)
        grdKeHoachThi.DataSource = dt.DefaultView
    End Sub
End Class
