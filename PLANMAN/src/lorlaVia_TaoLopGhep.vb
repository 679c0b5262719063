' Creates one merged class from the form's inputs and links every row of the passed-in table to
' it. The header is inserted first, and its returned id is used for each row's detail record and
' to update that row's subject plan. On success the entered name goes back through Tag.
Imports ESS.Objects
Imports ESS.Objects.Business
Imports ESS.Bussines
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

Public Class lorlaVia_TaoLopGhep
    Dim mHoc_ky, mID_mon As Integer
    Dim mNam_hoc As String
    ''' <summary>
    ''' One row per class to merge, and each row must have ID_kh_mon and ID_lop columns.
    ''' </summary>
    Dim mdt As DataTable
    Sub New(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_mon As Integer, ByVal dt As DataTable)
        InitializeComponent()
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
        mID_mon = ID_mon
        mdt = dt
    End Sub
    Private Sub lorlaVia_TaoLopGhep_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub


    Private Sub btnTao_Click(sender As Object, e As EventArgs) Handles btnTao.Click
        Try
            Dim lopghep = New ESS.Objects.LopGhep
            With lopghep
                .Ten_lop_ghep = txtTen_lop_ghep.Text
                .ID_phong = cmbID_phong.SelectedValue
                .ID_cb = cmbID_cb.SelectedValue
                ' Text is converted implicitly, so non-numeric input throws and lands in the
                ' Catch, leaving the form open.
                .So_sv = txtSo_sv.Text
                .So_tiet_tuan = txtSo_tiet_tuan.Text
                'Insert lop ghep
                Dim ID_log_ghep = LopGhep_BLL.Insert_LopGhep(lopghep)
                ' insert tung lop ghep chi tiet
                For i = 0 To mdt.Rows.Count - 1
                    Dim lg = New ESS.Objects.LopGhepChiTiet
                    lg.ID_lop_ghep = ID_log_ghep
                    lg.ID_kh_mon = mdt.Rows(i)("ID_kh_mon")
                    lg.ID_lop = mdt.Rows(i)("ID_lop")
                    LopGhep_BLL.Insert_LopGhepChiTiet(lg)
                    ' Update key lop ghep ve ke hoach mon
                    LopGhep_BLL.Update_LopGhep_KeHoachMon(lg.ID_kh_mon, ID_log_ghep)
                Next

            End With

            ' Tag is only set once every insert and update has succeeded.
            Me.Tag = txtTen_lop_ghep.Text
            Me.Close()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
