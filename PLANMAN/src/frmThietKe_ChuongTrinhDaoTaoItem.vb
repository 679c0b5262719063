' Edits one PLAN_ChuongTrinhDaoTao record. The constructor keeps an optional DataRow, and Load
' fills the lookup from dmChuyenNganh, copying that row's values into the controls when one was
' given. btnCatNhat inserts a new record when no row was given, or otherwise updates the record
' with that row's ID_dt. Me.Tag starts False and turns True only after a save succeeds.
Imports ESSConnect

Public Class frmThietKe_ChuongTrinhDaoTaoItem
    ''' <summary>
    ''' Nothing means a new record; otherwise it supplies the ID_dt key used by the update.
    ''' </summary>
    Dim mdr As DataRow
    Sub New(dr As DataRow)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mdr = dr
    End Sub

    Private Sub frmThietKe_ChuongTrinhDaoTaoItem_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Reset on each load, so Tag reflects only saves made during this showing.
            Me.Tag = False
            Dim dtChuyenNganh As DataTable = Connect.SelectTable("SELECT ID_chuyen_nganh,Ma_chuyen_nganh,Chuyen_nganh FROM dmChuyenNganh", False, CType(300, CacheConnect.CacheExpiryTime))
            luID_chuyen_nganh.Properties.DataSource = dtChuyenNganh
            If Not IsNothing(mdr) Then
                luID_chuyen_nganh.EditValue = mdr("ID_chuyen_nganh")
                nrSo_hoc_ky.Value = mdr("So_ky_hoc")
                nrSo_hoc_trinh.Value = mdr("So_hoc_trinh")
                txtMuc_dich.Text = mdr("Muc_dich").ToString
                txtGhi_chu.Text = mdr("Ghi_chu").ToString
            End If
        Catch ex As Exception
            ' Saving is disabled when loading fails, since the controls may be unfilled.
            btnCatNhat.Enabled = False
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnCatNhat_Click(sender As Object, e As EventArgs) Handles btnCatNhat.Click
        Try

            If IsNothing(mdr) Then
                ' A new record stores zero for ID_he, ID_khoa and Khoa_hoc and sets isThietKe to
                ' 1. Quotes are doubled to stay inside the N'...' literals, so O'Neil becomes
                ' O''Neil.
                Connect.Execute("INSERT INTO PLAN_ChuongTrinhDaoTao(ID_he,ID_khoa,Khoa_hoc,ID_chuyen_nganh,So_hoc_trinh,So_ky_hoc,Muc_dich,Ghi_chu,isThietKe) VALUES(0,0,0," & luID_chuyen_nganh.EditValue & "," & nrSo_hoc_trinh.Value & "," & nrSo_hoc_ky.Value & ",N'" & txtMuc_dich.Text.Replace("'", "''") & "',N'" & txtGhi_chu.Text.Replace("'", "''") & "',1)")
            Else
                Connect.Execute("UPDATE PLAN_ChuongTrinhDaoTao SET ID_chuyen_nganh = " & luID_chuyen_nganh.EditValue & ",So_ky_hoc = " & nrSo_hoc_ky.Value & ", So_hoc_trinh = " & nrSo_hoc_trinh.Value & ", Muc_dich = N'" & txtMuc_dich.Text.Replace("'", "''") & "', Ghi_chu = N'" & txtGhi_chu.Text.Replace("'", "''") & "' WHERE ID_dt = " & mdr("ID_dt"))
            End If
            ' Reached only if Execute raised no exception.
            Me.Tag = True
            Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
