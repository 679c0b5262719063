' Prints the end-of-course exam schedule of one department for a term and school year. The
' ShowDialog overload stores the term and year, Load fills the combo from the dmBoMon catalog, and
' the Open button fetches the chosen department's exams for the stored term and year and opens
' them in the report viewer.
Imports ESS.Bussines

Public Class frmInLichThi_BoMon
    Private mNam_hoc As String = ""
    Private mHoc_ky As Integer = 0
    Private mcls As New DanhMuc_Bussines
    ''' <summary>
    ''' Use this overload; with the base ShowDialog the term stays 0 and the year stays empty, and
    ''' both go into the query and the title.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String)
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
        MyBase.ShowDialog()
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmInLichThi_BoMon_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tbl As DataTable = mcls.DanhMuc_Load("dmBoMon", "ID_bm", "Bo_mon")
        mdlCommon.FillCombo(cmbKe_hoach_khac, tbl)
    End Sub
    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        Try
            Dim clsBLL As New Xep_ThoiKhoaBieu_BLL
            Dim rpView As New frmReportView
            Dim tbl As DataTable = clsBLL.getLichThi_TungBM_HKNam(CInt(cmbKe_hoach_khac.SelectedValue), mHoc_ky, mNam_hoc)
            ' With term 2 this reads "LỊCH THI KẾT THÚC HỌC PHẦN HỌC KỲ 2 NĂM HỌC " followed by
            ' the stored year.
            Dim tieude1 As String = "LỊCH THI KẾT THÚC HỌC PHẦN HỌC KỲ " & mHoc_ky & " NĂM HỌC " & mNam_hoc
            Dim tieude2 As String = cmbKe_hoach_khac.Text.ToUpper
            Dim tieude3 As String = ""
            Dim reportName As String = "LichThi_TungBoMon"
            tbl.Columns.Add("Tieu_de3", GetType(String))
            rpView.ShowDialog(reportName, tbl, tieude1, tieude2, "", Nothing, "", Nothing, "", Nothing, Nothing)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try

    End Sub
End Class
