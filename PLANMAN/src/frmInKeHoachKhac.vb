' Lets the user pick one category and print its extracurricular schedule for a school year. The
' ShowDialog overload stores the plan object and year, Load uses that object to fill the combo,
' and the Open button queries the schedule for the chosen item and year and passes it to the
' report viewer.
Imports ESS.Bussines

Public Class frmInKeHoachKhac
    Private mNam_hoc As String = ""
    Private mkhLop As KeHoachLop_BLL
    ''' <summary>
    ''' Use this instead of the base ShowDialog, since Load calls mkhLop, which would otherwise
    ''' still be Nothing.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal khLop As KeHoachLop_BLL, ByVal Nam_hoc As String)
        mNam_hoc = Nam_hoc
        mkhLop = khLop
        MyBase.ShowDialog()
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmInKeHoachKhac_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tblKyhieu As DataTable = mkhLop.DanhmucKyHieu()
        mdlCommon.FillCombo(cmbKe_hoach_khac, tblKyhieu, "ID_ky_hieu", "Ten_ky_hieu")
    End Sub
    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        Try
            Dim clsBLL As New Xep_ThoiKhoaBieu_BLL
            Dim rpView As New frmReportView
            Dim tbl As DataTable = clsBLL.getLichNgoaiKhoa_Nam(CInt(cmbKe_hoach_khac.SelectedValue), mNam_hoc)
            ' The title is built from the combo's display text, so an item shown as "Abc" gives
            ' "LỊCH NGOẠI KHÓA ABC".
            Dim tieude1 As String = "LỊCH NGOẠI KHÓA " & cmbKe_hoach_khac.Text.ToUpper
            Dim tieude2 As String = "Năm học " & mNam_hoc
            Dim tieude3 As String = ""
            Dim reportName As String = "KeHoach_Khac"
            ' Adds an empty Tieu_de3 column; if the table already has one, Add throws and the
            ' Catch shows the message.
            tbl.Columns.Add("Tieu_de3", GetType(String))
            rpView.ShowDialog(reportName, tbl, tieude1, tieude2, "", Nothing, "", Nothing, "", Nothing, Nothing)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmInKeHoachKhac_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

    End Sub
End Class
