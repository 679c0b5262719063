' Fills the filter combo boxes and lookup tables on load, lets the user pick a registration term
' in a dialog, then rebuilds the term's business objects and rebinds the course grid. The two
' update routines walk the theory and practice grids and send each row's idx_sk to plan. They rely
' on plan having been created by a term selection first. Loader blocks term handling until Load
' has finished.
Imports ESS.Bussines
Partial Public Class lorlaVia_LopHocPhanTinChi_DanhSach
    Inherits System.Windows.Forms.Form

    Private Sub LoadComboBox()

        Try
            Dim _DaoTao As New Lop_BLL()
            Dim _DM_Bussines As New DanhMuc_Bussines

            Dim dt As New DataTable

            dt = _DaoTao.He_dao_tao()
            FillCombo(cmbID_he, dt)
            ' The first item is selected only when the list has entries, so an empty table leaves
            ' the combo with no selection.
            If (cmbID_he.Items.Count > 0) Then
                cmbID_he.SelectedIndex = 0
            End If

            Dim sql = "SELECT ID_khoa,Ten_khoa FROM dmKhoa"
            FillCombo(cmbID_khoa_mon, _DM_Bussines.LoadDanhMuc(sql))

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
#Region "Cap-nhat ESS_TKB_lop_hoc_phan"

    Private Sub CapNhat_ESSTKB_lop_tin_chi_ly_thuyet()
        Try
            ' An unbound grid skips the loop. A data source that is not a DataView makes the cast
            ' throw, and the message is shown instead.
            Dim dv As DataView = CType(grvLopTinChiLT_List.DataSource, DataView)
            If (Not IsNothing(dv)) Then
                Dim Soluong As Integer = dv.Count
                Dim idx_sk As Integer
                For i As Integer = 0 To Soluong - 1
                    idx_sk = dv.Item(i)("idx_sk")
                    ' A filled Den_tiet sends False and an empty one sends True; an empty So_tiet
                    ' is sent as 0. For example, So_tiet "" and Den_tiet "" give (idx_sk, 0,
                    ' True).
                    If dv.Item(i)("Den_tiet").ToString <> "" Then
                        plan.SuKiensTinChi_UpdateDB(idx_sk, IIf(dv.Item(i)("So_tiet").ToString = "", 0, dv.Item(i)("So_tiet")), False)
                    Else
                        plan.SuKiensTinChi_UpdateDB(idx_sk, IIf(dv.Item(i)("So_tiet").ToString = "", 0, dv.Item(i)("So_tiet")), True)
                    End If
                Next
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub CapNhat_ESSTKB_lop_tin_chi_thuc_hanh()
        Try
            Dim dv As DataView = CType(grvLopTinChiTH_List.DataSource, DataView)
            If (Not IsNothing(dv)) Then
                Dim Soluong As Integer = dv.Count
                Dim idx_sk As Integer
                For i As Integer = 0 To Soluong - 1
                    idx_sk = dv.Item(i)("idx_sk")
                    ' Practice rows always send a count of 1 and False, whatever the row holds.
                    plan.SuKiensTinChi_UpdateDB(idx_sk, 1, False)
                Next
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


#End Region

#Region "Event form"
    Private Sub lorlaVia_LopTinChiList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub
    Private Sub lorlaVia_LopTinChiList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadComboBox()
        dtPhongHoc = clsPhongHoc.DanhSachPhongHocList()
        dtCaHoc = clsDM.DanhMuc_Load("dmCaHoc", "Ca", "Ten_ca")
        Call Doc_tham_so_he_thong()
        ' A user whose ID_khoa is above 0 opens the form in read-only mode.
        If gobjUser.ID_khoa > 0 Then
            misReadOnly = True
        End If
        ' Loader is set last, so term handling is ignored until everything above is loaded.
        Loader = True
    End Sub
    Private Sub lorlaVia_LopTinChiList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim br As Brush

        ' The gradient runs at 90 degrees across the full form size. The brush is disposed after
        ' each paint.
        br = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        br.Dispose()
    End Sub
    Private Sub cmbKy_dang_ky_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Both conditions are needed: a positive term and a finished Load. With And, both sides
        ' are always evaluated.
        If mKy_dang_ky > 0 And Loader = True Then
            clsMonTC = New ESS.Bussines.MonTinChi_Bussines(mKy_dang_ky)
            plan = New ESS.Bussines.Scheduling_TC_Bussines(mKy_dang_ky)
            grcHocPhanTC.DataSource = clsMonTC.DanhSachMonTinChi().DefaultView
            HienThi_ESSMon_Tin_chi()
        End If
    End Sub

    Private Sub Open_KeHoachKy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Open_KeHoachKy.Click
        Dim frm As New frmChon_KyDangKy
        frm.ShowDialog()
        ' A Nothing Tag means the dialog closed without a choice, and the current term stays as it
        ' is.
        If frm.Tag Is Nothing Then Exit Sub
        mKy_dang_ky = frm.Tag
        cmbKy_dang_ky_SelectedIndexChanged(sender, e)
        ' These values are read from the clsMonTC that the previous call just rebuilt, so the call
        ' order matters.
        mHoc_ky = clsMonTC.Hoc_ky : mNam_hoc = clsMonTC.Nam_hoc : mKy_phu = clsMonTC.Ky_phu
        lblThongTinDotTinChi.Text = "HỌC KỲ " & mHoc_ky & " NĂM HỌC " & mNam_hoc & " ĐỢT " & clsMonTC.Dot
    End Sub

#End Region
End Class
