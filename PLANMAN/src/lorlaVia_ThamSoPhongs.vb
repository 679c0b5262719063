' Shows every room with its campus, building, floor, number and capacity, plus three bit flags set
' when ML_ThamSoPhongBans, ML_ThamSoPhongThongKes or ML_ThamSoPhongHocMonHoc hold any row for that
' room. Load fills the grid; the reload button reruns it, and the per-row buttons read the focused
' row's ID_phong and open dialogs keyed by it. The dialogs hand back results through Tag and
' public fields, which the handlers then write to the database. Most errors go to a Thongbao
' message box.
Imports DevExpress.Utils
Imports ESSConnect
Imports Newtonsoft.Json

Public Class lorlaVia_ThamSoPhongs
    Private Sub lorlaVia_ThamSoGiaoViens_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Load()
    End Sub

    Private Sub Load()
        Try
            ' Inner joins drop any room whose campus, building or floor has no matching row. The
            ' query is requested with a five-minute cache expiry.
            Dim dt As DataTable = Connect.SelectTable("SELECT a.ID_phong, b.Ten_co_so, c.Ten_nha, d.Ten_tang, a.So_phong, a.Suc_chua, 
IIF(EXISTS(SELECT * FROM dbo.ML_ThamSoPhongBans WHERE ID_phong = a.ID_phong), CONVERT(BIT,1), CONVERT(BIT,0)) AS isPham_vi_ban, 
IIF(EXISTS(SELECT * FROM dbo.ML_ThamSoPhongThongKes WHERE ID_phong = a.ID_phong), CONVERT(BIT,1), CONVERT(BIT,0)) AS isThong_ke, 
IIF(EXISTS(SELECT * FROM dbo.ML_ThamSoPhongHocMonHoc WHERE ID_phong = a.ID_phong), CONVERT(BIT,1), CONVERT(BIT,0)) AS isPham_vi_mon 
FROM dbo.dmPhongHoc a JOIN 
dbo.dmCOSODAOTAO b ON b.ID_co_so = a.ID_co_so JOIN 
dbo.dmTOANHA c ON c.ID_nha = a.ID_nha JOIN 
dbo.dmTANG d ON d.ID_TANG = a.ID_tang 
ORDER BY a.ID_co_so, c.Ten_nha, d.Ten_tang, a.So_phong", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            grcDanhSachPhong.DataSource = dt
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)

        End Try

    End Sub

    Private Sub btnPhamViBan_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnPhamViBan.ButtonClick
        Dim dr As DataRow
        Try
            ' Does nothing when no grid row has focus.
            dr = grvDanhSachPhong.GetFocusedDataRow
            If IsNothing(dr) Then Return

            Dim dt As DataTable = Connect.SelectTable("SELECT * FROM ML_ThamSoPhongBans WHERE ID_phong = " & dr("ID_phong"), False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' With no saved rows, the room's first set of parameters is built through the scope
            ' dialog. Otherwise the existing rows are handled in lorlaVia_ThamSoPhongBans.
            If dt.Rows.Count = 0 Then
                Dim ThamSo As New ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi
                ' The dialog starts from the JSON of a freshly constructed ThamSoPhamVi.
                Dim frmView As New lorlaVia_XacDinhPhamVi(Newtonsoft.Json.JsonConvert.SerializeObject(ThamSo))

                frmView.StartPosition = FormStartPosition.CenterScreen
                frmView.ShowDialog()

                ' Tag is read as a Boolean; an unset Tag (Nothing) converts to False, so nothing
                ' is saved.
                If frmView.Tag Then
                    ThamSo = JsonConvert.DeserializeObject(Of ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi)(frmView.mobjRe)
                    ' An upper bound of 6 gives seven slots, 0 through 6, and each one is filled
                    ' below.
                    Dim sParam(6) As SqlClient.SqlParameter
                    sParam(0) = New SqlClient.SqlParameter("@TT", 1)
                    sParam(1) = New SqlClient.SqlParameter("@ID_phong", dr("ID_phong"))
                    sParam(2) = New SqlClient.SqlParameter("@isGiai_doan", ThamSo.isGiai_doan)
                    sParam(3) = New SqlClient.SqlParameter("@Tu_ngay", ThamSo.Tu_ngay)
                    sParam(4) = New SqlClient.SqlParameter("@Den_ngay", ThamSo.Den_ngay)
                    ' The scope list travels to the procedure as one JSON string rather than as
                    ' separate rows.
                    sParam(5) = New SqlClient.SqlParameter("@Json", Newtonsoft.Json.JsonConvert.SerializeObject(ThamSo.liPham_vi))
                    sParam(6) = New SqlClient.SqlParameter("@Ghi_chu", ThamSo.Ghi_chu)

                    ' The grid is not reloaded here, so isPham_vi_ban stays stale until the reload
                    ' button is used.
                    Connect.ExecuteSP("ML_ThamSoPhongBans_Insert", sParam)
                    Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Dim frmView As New lorlaVia_ThamSoPhongBans(dr("ID_phong"))
                frmView.StartPosition = FormStartPosition.CenterScreen

                frmView.ShowDialog()
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnXuat_Click(sender As Object, e As EventArgs) Handles btnXuat.Click
        ExportGirdControlToFile(grcDanhSachPhong)
    End Sub

    Private Sub btnChayTongHop_Click(sender As Object, e As EventArgs) Handles btnChayTongHop.Click
        Try

            ' The grid is not refreshed afterwards either.
            ThongKes.ThongKePhongHoc()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub btnTaiDuLieu_Click(sender As Object, e As EventArgs) Handles btnTaiDuLieu.Click
        Call Load()
    End Sub

    Private Sub btnXemThongKe_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnXemThongKe.ButtonClick
        Dim dr As DataRow
        Try
            dr = grvDanhSachPhong.GetFocusedDataRow
            If IsNothing(dr) Then Return

            ' Any exception from opening this viewer is swallowed with no message.
            Dim frm As New lorlaVia_ViewThongKePhong(dr("ID_phong"))
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnPhamViMon_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnPhamViMon.ButtonClick
        Dim dr As DataRow
        Dim dt As DataTable
        Dim ID_mon_str As String

        Try
            dr = grvDanhSachPhong.GetFocusedDataRow
            If IsNothing(dr) Then Return

            dt = Connect.SelectTable("SELECT * FROM dbo.ML_ThamSoPhongHocMonHoc WHERE ID_phong = " & dr("ID_phong"), False, CacheConnect.CacheExpiryTime.FiveMinutes)

            ' The room's current ID_mon values go to the chooser as its starting selection.
            ID_mon_str = mdlCommon.GetTableList(dt, "ID_mon")

            Dim frmview As New lorlaVia_ChonMonHocs(ID_mon_str)
            frmview.StartPosition = FormStartPosition.CenterScreen
            frmview.ShowDialog()

            If frmview.Tag Then
                ID_mon_str = frmview.mID_mon_chons
                ' An empty selection removes every subject row for the room.
                If ID_mon_str = "" Then
                    Connect.Execute("DELETE ML_ThamSoPhongHocMonHoc WHERE ID_phong = " & dr("ID_phong"))
                Else
                    ' Syncs in two passes: delete saved subjects missing from the selection, then
                    ' insert the selected ones not yet saved. Example: saved 3 and 5, chosen "5,7"
                    ' deletes 3, keeps 5 and inserts 7.
                    Dim ID_mons As String() = ID_mon_str.Split(",")
                    For Each rm As DataRow In dt.Rows
                        ' Matching is by string, so a saved ID is kept only when a split piece
                        ' equals its text exactly.
                        If Not ID_mons.Contains(CStr(rm("ID_mon"))) Then
                            Connect.Execute("DELETE ML_ThamSoPhongHocMonHoc WHERE ID_phong = " & dr("ID_phong") & " AND ID_mon = " & rm("ID_mon"))
                        End If
                    Next
                    For i As Integer = 0 To ID_mons.Length - 1
                        Try
                            ' IF NOT EXISTS skips subjects already saved. A piece that CLng cannot
                            ' convert raises InvalidCastException or OverflowException, which is
                            ' caught, so only that piece is skipped and the loop goes on.
                            Connect.Execute("IF NOT EXISTS(SELECT * FROM dbo.ML_ThamSoPhongHocMonHoc WHERE ID_phong = " & dr("ID_phong") & " AND ID_mon = " & CLng(ID_mons(i)) & " ) " & vbCrLf &
                                            "BEGIN " & vbCrLf &
                                            "    INSERT INTO ML_ThamSoPhongHocMonHoc(ID_phong,ID_mon,Ghi_chu) VALUES(" & dr("ID_phong") & "," & CLng(ID_mons(i)) & ",N'') " & vbCrLf &
                                            "END")
                        Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException

                        End Try
                    Next
                End If

                ' Shown after either the clear-all path or the sync path completes.
                Thongbao("Hoàn thành!!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub
End Class
