' Saves the forecast grid's figures as the finalised statistics for the current registration term.
' The save handler pairs each grid row with each cohort of the selected programme and cohort
' range, deleting and then re-inserting one database row per pair. SqlSo formats every numeric
' value for the SQL text.
Imports DevExpress.XtraCharts
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports ESS.Objects
Imports DevExpress.XtraGrid.Columns
Imports System.Globalization

Partial Public Class lorlaVia_ThongKe_SoLieu_DuBao
    Inherits System.Windows.Forms.Form

    Public Delegate Function MyDelegate(ByVal ID As String) As Integer
    Private Sub cmdChotSoLieu_Click(sender As Object, e As EventArgs) Handles cmdChotSoLieu.Click
        Try
            If fg.DataSource IsNot Nothing Then
                Dim dt As DataView = fg.DataSource
                Dim clsDM As New ESS.Bussines.DanhMuc_Bussines
                Dim sSQL As String = ""
                ' Non-numeric cohort combo text makes CInt throw, which the Catch reports instead
                ' of saving.
                Dim dtHe As DataView = clsLop.Khoa_hoc_He_TuDen_Khoa(CInt(cmbID_he.SelectedValue), CInt(cmbTu_khoa.Text), CInt(cmbDen_khoa.Text)).DefaultView
                ' Every row is saved once per cohort, so N rows and K cohorts run 2·N·K
                ' statements.
                For i As Integer = 0 To dt.Count - 1
                    For j As Integer = 0 To dtHe.Count - 1
                        ' The delete comes first, keyed on term, subject, credits and cohort, so
                        ' clicking again replaces saved figures instead of adding duplicates.
                        sSQL = "DELETE PLAN_ThongKeSoLieuDuBao_Duỵet WHERE Ky_dang_ky=" & mKy_dang_ky & " AND ID_mon=" & SqlSo(dt(i)("ID_mon")) & " AND So_tin_chi=" & SqlSo(dt(i)("So_hoc_trinh")) & " AND Khoa_hoc=" & SqlSo(dtHe(j)("Khoa_hoc"))
                        clsDM.Execute(sSQL)
                        ' Per-cohort counts come from grid columns named with the cohort as a
                        ' prefix; for cohort 2020 the first is "2020_so_sv_ctdt". Empty cells
                        ' (DBNull gives "") become 0, since SqlSo would throw on them. The
                        ' class-level totals are the same for every cohort. The class name is sent
                        ' as an N'' Unicode literal with doubled apostrophes.
                        sSQL = "INSERT INTO PLAN_ThongKeSoLieuDuBao_Duỵet (Ky_dang_ky,ID_mon,So_tin_chi,Khoa_hoc,so_sv_ctdt,so_sv_chua_dk,so_sv_hoc_lai,so_sv_cai_thien ,so_sv_ctdt2,so_sv_chua_dk2,so_sv_hoc_lai2,so_sv_cai_thien2,Tong_so_du_dk,Tong_so_hoc_lai,Tong_so_hoc_ct,So_lop_dukien_mo,So_lop_sinh_hoat ,Ten_lop_sinh_hoat,So_giang_vien,Ly_thuyet,Thuc_hanh) VALUES (" &
                            mKy_dang_ky & "," & SqlSo(dt(i)("ID_mon")) & "," & SqlSo(dt(i)("So_hoc_trinh")) & "," & SqlSo(dtHe(j)("Khoa_hoc")) & "," & SqlSo(IIf(dt(i).Item(dtHe(j)("Khoa_hoc") & "_so_sv_ctdt").ToString() <> "", dt(i).Item(dtHe(j)("Khoa_hoc") & "_so_sv_ctdt"), 0)) & "," & SqlSo(IIf(dt(i).Item(dtHe(j)("Khoa_hoc") & "_so_sv_chua_dk").ToString() <> "", dt(i).Item(dtHe(j)("Khoa_hoc") & "_so_sv_chua_dk"), 0)) & "," & SqlSo(IIf(dt(i).Item(dtHe(j)("Khoa_hoc") & "_so_sv_hoc_lai").ToString() <> "", dt(i).Item(dtHe(j)("Khoa_hoc") & "_so_sv_hoc_lai"), 0)) & "," & SqlSo(IIf(dt(i).Item(dtHe(j)("Khoa_hoc") & "_so_sv_cai_thien").ToString() <> "", dt(i).Item(dtHe(j)("Khoa_hoc") & "_so_sv_cai_thien"), 0)) & "," & SqlSo(IIf(dt(i).Item(dtHe(j)("Khoa_hoc") & "_so_sv_n2_ctdt").ToString() <> "", dt(i).Item(dtHe(j)("Khoa_hoc") & "_so_sv_n2_ctdt"), 0)) & "," & SqlSo(IIf(dt(i).Item(dtHe(j)("Khoa_hoc") & "_so_sv_n2_chua_dk").ToString() <> "", dt(i).Item(dtHe(j)("Khoa_hoc") & "_so_sv_n2_chua_dk"), 0)) & "," & SqlSo(IIf(dt(i).Item(dtHe(j)("Khoa_hoc") & "_so_sv_n2_hoc_lai").ToString() <> "", dt(i).Item(dtHe(j)("Khoa_hoc") & "_so_sv_n2_hoc_lai"), 0)) & "," & SqlSo(IIf(dt(i).Item(dtHe(j)("Khoa_hoc") & "so_sv_n2_cai_thien").ToString() <> "", dt(i).Item(dtHe(j)("Khoa_hoc") & "so_sv_n2_cai_thien"), 0)) & "," &
                            SqlSo(dt(i)("Tong_so_du_dk")) & "," & SqlSo(dt(i)("Tong_so_hoc_lai")) & "," & SqlSo(dt(i)("Tong_so_hoc_ct")) & "," & SqlSo(dt(i)("So_lop_dukien_mo")) & "," & SqlSo(dt(i)("So_lop_sinh_hoat")) & ",N'" & dt(i)("Ten_lop_sinh_hoat").ToString.Replace("'", "''") & "'," & SqlSo(dt(i)("So_giang_vien")) & "," & SqlSo(dt(i)("Ly_thuyet")) & "," & SqlSo(dt(i)("Thuc_hanh")) & ")"
                        clsDM.Execute(sSQL)
                    Next
                Next
                ' The first failed statement ends the loop, so the pairs after it are not saved.
                Thongbao("Cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdPhanLop_TheoDot_ThongKe_Click(sender As Object, e As EventArgs) Handles cmdPhanLop_TheoDot_ThongKe.Click
    End Sub
    ''' <summary>
    ''' Uses invariant culture both ways, so 3.5 is always written as "3.5" whatever the machine's
    ''' locale. A DBNull or non-numeric value throws.
    ''' </summary>
    Private Shared Function SqlSo(ByVal value As Object) As String
        Return Convert.ToDecimal(value, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function
End Class
