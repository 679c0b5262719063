' Shows a table of exam-room rows, passed in by the caller, in a grid for editing, and writes the
' edits back to TCT_DotThi_Phong, keyed by ID_dot_thi_phong. The constructor stores the table and
' Load binds it, so the grid stays empty until the form loads.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit.API.Native
Imports ESSConnect

Public Class lorlaVia_ViewThongKePhongSiSoNhoHonSucChua
    Dim mdt As DataTable
    Sub New(dt As DataTable)
        InitializeComponent()
        mdt = dt
    End Sub
    Private Sub lorlaVia_ViewLichXep_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        grcDanhSachPhong.DataSource = mdt
    End Sub

    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            ' ToTable copies only the rows the view currently shows, so rows hidden by a filter
            ' are not saved.
            Dim dt As DataTable = CType(grvDanhSachPhong.DataSource, DataView).ToTable()
            For Each DR As DataRow In dt.Rows
                ' Each column is written only when its cell parses; an empty or DBNull cell
                ' becomes "" and fails the check, so the stored value is kept.
                If IsDate(DR("Ngay_thi").ToString()) Then
                    Connect.Execute("UPDATE TCT_DotThi_Phong SET Ngay_thi = '" & ConvertDateToStringSql(CStr(DR("Ngay_thi"))) & "' WHERE ID_dot_thi_phong = " & DR("ID_dot_thi_phong"))
                End If
                If IsNumeric(DR("Tu_tiet").ToString()) Then
                    ' The stored period is one less than the grid shows: a grid value of 3 is
                    ' saved as 2.
                    Connect.Execute("UPDATE TCT_DotThi_Phong SET Tu_tiet = " & CInt(DR("Tu_tiet") - 1) & " WHERE ID_dot_thi_phong = " & DR("ID_dot_thi_phong"))
                End If
                If IsNumeric(DR("ID_phong").ToString()) Then
                    Connect.Execute("UPDATE TCT_DotThi_Phong SET ID_phong = " & DR("ID_phong") & " WHERE ID_dot_thi_phong = " & DR("ID_dot_thi_phong"))
                End If

                If IsNumeric(DR("ID_cb_coi_thi1").ToString()) Then
                    Connect.Execute("UPDATE TCT_DotThi_Phong SET ID_cb_coi_thi1 = " & DR("ID_cb_coi_thi1") & " WHERE ID_dot_thi_phong = " & DR("ID_dot_thi_phong"))
                End If

                If IsNumeric(DR("ID_cb_coi_thi2").ToString()) Then
                    Connect.Execute("UPDATE TCT_DotThi_Phong SET ID_cb_coi_thi2 = " & DR("ID_cb_coi_thi2") & " WHERE ID_dot_thi_phong = " & DR("ID_dot_thi_phong"))
                End If
            Next

            ' There is no transaction, so an error partway through leaves the earlier updates
            ' already saved.
            MessageBox.Show("Thành công", "Thông báo", MessageBoxButtons.OK)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        Try
            ExportGirdControlToFile(grcDanhSachPhong)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
