' Lets the user pick a term and a school year, then either opens a detailed exam-planning dialog
' for that term or lists that term's scheduled exams in a grid. Load fills both combo boxes before
' setting the loader flag, and both buttons read the current combo text.
Imports DevExpress.XtraGrid.Views.Base
Public Class lorlaVia_KeHoachThiChiTiet_TongQuat
    Dim loader As Boolean = False
    Private Sub lorlaVia_KeHoachThi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        FillCombos()
        loader = True
    End Sub

    Public Sub FillCombos()
        Add_Hocky(Me.cmbHoc_ky)
        Add_Namhoc(Me.cmbNam_hoc)

    End Sub

    Private Sub cmdkeHoachThi_View_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdkeHoachThi_View.Click
        ' Stopping on non-numeric term text keeps the CInt below from throwing.
        If Not IsNumeric(Me.cmbHoc_ky.Text) Then Exit Sub
        Dim f As New lorlaVia_KeHoachThi_LapKeHoachChiTiet_HPTinChi()
        f.ShowDialog(CInt(Me.cmbHoc_ky.Text), Me.cmbNam_hoc.Text)
        f.Dispose()

    End Sub

    Private Sub lorlaVia_KeHoachThiChiTiet_TongQuat_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim brBackground As Brush
        ' The 90-degree angle shades the whole form from gBgColor1 to gBgColor2.
        brBackground = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(brBackground, 0, 0, Me.Width, Me.Height)
        brBackground.Dispose()
    End Sub


    Private Sub cndLietKe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cndLietKe.Click
        LoadDS()
    End Sub

    Public Sub LoadDS()
        Dim db As New ESS.Bussines.DanhMuc_Bussines
        Dim ds As DataTable
        ' Val turns non-numeric term text into 0 instead of failing, and quotes in the year are
        ' doubled; Giam_thi and Phong_thi are empty columns.
        Dim sqlstr As String = "SELECT Ten_mon,Ky_hieu_lop_tc,STT_Lop,d.*,ID_lop_tcs,'' AS Giam_thi,'' AS Phong_thi FROM dmMonHoc a INNER JOIN PLAN_MonTinChi_TC b ON a.ID_mon=b.ID_mon INNER JOIN PLAN_HocKyDangKy_TC c ON b.Ky_dang_ky=c.Ky_dang_ky INNER JOIN MARK_TochucThi_TC d ON b.ID_Mon_tc=d.ID_mon_tc LEFT JOIN MARK_ToChucThiPhong_TC e ON e.ID_thi_ke_hoach=d.ID_thi INNER JOIN PLAN_LopTINCHI_TC f ON b.ID_mon_tc=f.ID_mon_tc AND f.ID_Mon_tc=d.ID_Mon_tc WHERE d.Hoc_ky=" & CInt(Val(cmbHoc_ky.Text)) & " AND d.Nam_hoc='" & cmbNam_hoc.Text.Replace("'", "''") & "' ORDER BY Ten_mon"

        ds = db.LoadDanhMuc(sqlstr)
        grcDanhSach.DataSource = ds.DefaultView

    End Sub

End Class
