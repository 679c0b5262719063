' A form for choosing which staff are in PLAN_CanBo_CoiThi2_DuKien. LoadDuLieu fills two grids:
' staff not yet in the table, and staff already in it, each row with an unchecked Chon box. The
' add and remove buttons go through their grid's rows and insert or delete one record for each
' checked row. Both buttons then reload the two grids, and they also reload after an error is
' shown.
Imports System.Data
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports ESS.DBManager
Imports ESS.Bussines
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Public Class lorlaVia_CanBoCoiThi2_DuKien
    ''' <summary>
    ''' Helper that runs every query and command on this form.
    ''' </summary>
    Private clsDM As New ESS.Bussines.DanhMuc_Bussines
    ''' <summary>
    ''' Shared by all methods, and each one sets it before use.
    ''' </summary>
    Private SQL As String

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub lorlaVia_CanBoCoiThi2_DuKien_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call LoadDuLieu()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub LoadDuLieu()
        ' convert(bit,0) adds the Chon checkbox column that the buttons read, and the NOT IN
        ' subquery leaves out staff who are already chosen.
        SQL = "SELECT convert(bit,0) Chon,ID_cb,Ma_CB,Ho_ten,Ngay_sinh,Ten_dv FROM PLAN_GiaoVien a INNER JOIN HR_DM_DONVIQUANLY c ON a.ID_dv=c.ID_dv " & _
              "WHERE ID_cb not in (SELECT ID_CB FROM PLAN_CanBo_CoiThi2_DuKien) ORDER BY Ten_dv,Ho_ten"
        Dim tblDanhSach_CB_ChuaChon As DataTable = clsDM.LoadDanhMuc(SQL)
        ' The DefaultView is bound so the handlers can cast the view's DataSource back to a
        ' DataView.
        grcDanhSach_CB_ChuaChon.DataSource = tblDanhSach_CB_ChuaChon.DefaultView

        SQL = "SELECT convert(bit,0) Chon,a.ID_cb,Ma_CB,Ho_ten,Ngay_sinh,Ten_dv FROM PLAN_GiaoVien a INNER JOIN PLAN_CanBo_CoiThi2_DuKien b ON a.ID_cb=b.ID_cb " & _
              "INNER JOIN HR_DM_DONVIQUANLY c ON a.ID_dv=c.ID_dv  ORDER BY Ten_dv,Ho_ten"
        Dim tblDanhSachCB_DuocChon As DataTable = clsDM.LoadDanhMuc(SQL)
        grcDanhSachCB_DuocChon.DataSource = tblDanhSachCB_DuocChon.DefaultView
    End Sub

    Private Sub cmbThem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbThem.Click
        Try
            ' The DataView includes checkbox edits made in the grid.
            Dim iDSChuaChon As DataView = grvDanhSach_CB_ChuaChon.DataSource
            For i As Integer = 0 To iDSChuaChon.Count - 1
                If iDSChuaChon(i).Item("Chon") Then
                    ' One insert runs per checked row with no transaction, so rows inserted before
                    ' a failure stay.
                    SQL = "INSERT INTO PLAN_CanBo_CoiThi2_DuKien (ID_CB) VALUES (N'" & iDSChuaChon(i).Item("ID_CB") & "')"
                    clsDM.Execute(SQL)
                End If
            Next
            ' Reloading clears all checks and moves the added staff to the other grid.
            LoadDuLieu()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' This reload is wrapped so that a second failure adds no further message.
            Try
                LoadDuLieu()
            Catch
            End Try
        End Try
    End Sub

    Private Sub cmdXoa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXoa.Click
        Try
            Dim iDSCB_DuocChon As DataView = grvDanhSachCB_DuocChon.DataSource
            For i As Integer = 0 To iDSCB_DuocChon.Count - 1
                If iDSCB_DuocChon(i).Item("Chon") Then
                    ' Rows removed before any failure stay deleted.
                    SQL = "DELETE PLAN_CanBo_CoiThi2_DuKien WHERE ID_CB=N'" & iDSCB_DuocChon(i).Item("ID_CB") & "'"
                    clsDM.Execute(SQL)
                End If
            Next
            LoadDuLieu()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Try
                LoadDuLieu()
            Catch
            End Try
        End Try
    End Sub
End Class
