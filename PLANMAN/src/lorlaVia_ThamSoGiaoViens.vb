' Lists every teacher with department names and five flags that show whether scope rows exist in
' related tables, and lets the user edit those scopes for the focused teacher or for the rows
' returned by GetChonGirdView. Load fills grcDanhSachGiaoVien. The ban and uu-tien handlers
' collect a ThamSoPhamVi through lorlaVia_XacDinhPhamVi and insert it through stored procedures.
' The subject and room handlers compare the dialog's comma-separated ID list against the current
' rows. No handler reloads the grid after writing, so the flag columns keep the state of the last
' Load until btnTaiDuLieu is pressed.
Option Explicit On
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports ESSConnect
Imports Newtonsoft.Json
Imports Spire.Xls
Imports Spire.Xls.Base
Public Class lorlaVia_ThamSoGiaoViens

    ''' <summary>
    ''' Form load and btnTaiDuLieu both go through Load, so one query builds the grid.
    ''' </summary>
    Private Sub lorlaVia_ThamSoGiaoViens_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Load()
    End Sub

    ''' <summary>
    ''' Builds one row per PLAN_GiaoVien record. The LEFT JOINs keep teachers whose ID_khoa or ID_bm
    ''' has no match, leaving Ten_khoa or Bo_mon null. Chon starts false in every row. Each is-flag
    ''' is 1 when at least one row with that ID_cb exists in its table. For PLAN_GiaoVienMonDay only
    ''' rows with isDelete = 0 count, matching the soft delete done by btnPhamViMon, while
    ''' btnPhamViPhong deletes ML_ThamSoGiaoVienPhong rows outright.
    ''' </summary>
    Private Sub Load()
        Try
            Dim _table As DataTable = Connect.SelectTable("SELECT CONVERT(BIT,0) AS Chon, a.ID_cb, a.ID_bm, a.Ma_cb, a.Ho_ten, a.Ngay_sinh, c.Bo_mon, b.Ten_khoa, " & vbCrLf &
"IIF(EXISTS(SELECT * FROM dbo.ML_ThamSoGiaoVienBans WHERE ID_cb = a.ID_cb), CONVERT(BIT,1), CONVERT(BIT,0)) AS isPham_vi_ban, " & vbCrLf &
"IIF(EXISTS(SELECT * FROM dbo.ML_ThamSoGiaoVienUuTiens WHERE ID_cb = a.ID_cb), CONVERT(BIT,1), CONVERT(BIT,0)) AS isPham_vi_uu_tien, " & vbCrLf &
"IIF(EXISTS(SELECT * FROM dbo.ML_ThamSoGiaoVienThongKes WHERE ID_cb = a.ID_cb), CONVERT(BIT,1), CONVERT(BIT,0)) AS isThong_ke, " & vbCrLf &
"IIF(EXISTS(SELECT * FROM dbo.PLAN_GiaoVienMonDay WHERE ID_cb = a.ID_cb AND isDelete = 0), CONVERT(BIT,1), CONVERT(BIT,0)) AS isPham_vi_mon, " & vbCrLf &
"IIF(EXISTS(SELECT * FROM dbo.ML_ThamSoGiaoVienPhong WHERE ID_cb = a.ID_cb), CONVERT(BIT,1), CONVERT(BIT,0)) AS isPham_vi_phong " & vbCrLf &
"FROM dbo.PLAN_GiaoVien a LEFT JOIN " & vbCrLf &
"dbo.dmKhoa b ON a.ID_khoa = b.ID_khoa LEFT JOIN " & vbCrLf &
"dbo.dmBoMon c ON c.ID_bm = a.ID_bm", False, CType(300, CacheConnect.CacheExpiryTime))
            grcDanhSachGiaoVien.DataSource = _table
        Catch ex As Exception
            ' On failure the DataSource assignment is skipped, so the grid keeps whatever it
            ' showed before.
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The handler exits when no row is focused, even if rows are chosen. The dialog path runs when
    ''' the focused teacher has no ML_ThamSoGiaoVienBans row yet or when any rows are chosen.
    ''' Otherwise the focused teacher's existing rows open in lorlaVia_ThamSoGiaoVienBans. Or
    ''' evaluates both sides, which only compares two counts here.
    ''' </summary>
    Private Sub btnPhamViBan_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnPhamViBan.ButtonClick
        Try
            Dim _drv As DataRow = grvDanhSachGiaoVien.GetFocusedDataRow
            Dim _dtChons As DataTable = GetChonGirdView(grvDanhSachGiaoVien)
            If IsNothing(_drv) Then Exit Sub
            Dim _dt As DataTable = Connect.SelectTable("SELECT * FROM ML_ThamSoGiaoVienBans WHERE ID_cb = '" & _drv("ID_cb") & "'", False, CType(300, CacheConnect.CacheExpiryTime))
            If _dt.Rows.Count = 0 Or _dtChons.Rows.Count > 0 Then
                Dim _ThamSoPhamVi As New ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi
                ' The dialog receives a default ThamSoPhamVi as JSON and returns the edited one in
                ' mobjRe. Tag is an Object converted to Boolean, so a Tag left as Nothing reads as
                ' False and nothing is written.
                Using _frm As New lorlaVia_XacDinhPhamVi(JsonConvert.SerializeObject(_ThamSoPhamVi))
                _frm.StartPosition = FormStartPosition.CenterScreen
                _frm.ShowDialog()
                If _frm.Tag Then
                    _ThamSoPhamVi = JsonConvert.DeserializeObject(Of ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi)(_frm.mobjRe)
                    If _dtChons.Rows.Count > 0 Then
                        ' Existing rows for all chosen teachers are read in one query before any
                        ' insert, so each TT is based on the counts before this batch.
                        _dt = Connect.SelectTable(String.Format("SELECT * FROM ML_ThamSoGiaoVienBans WHERE ID_cb IN ({0})", GetTableStringList(_dtChons, "ID_cb")), False, CType(300, CacheConnect.CacheExpiryTime))
                        For Each _rGiaoVien As DataRow In _dtChons.Rows
                            ' TT is the chosen teacher's existing row count plus one. Example: a
                            ' teacher with two rows gets TT 3, and one with no rows gets TT 1.
                            ' Every chosen teacher receives the same dates, Json and Ghi_chu.
                            Connect.ExecuteSP("ML_ThamSoGiaoVienBans_Insert", {New SqlParameter("@TT", _dt.Select(String.Format("ID_cb = '{0}'", _rGiaoVien("ID_cb"))).Length + 1),
                                                                               New SqlParameter("@ID_cb", _rGiaoVien("ID_cb")),
                                                                               New SqlParameter("@isGiai_doan", _ThamSoPhamVi.isGiai_doan),
                                                                               New SqlParameter("@Tu_ngay", _ThamSoPhamVi.Tu_ngay),
                                                                               New SqlParameter("@Den_ngay", _ThamSoPhamVi.Den_ngay),
                                                                               New SqlParameter("@Json", JsonConvert.SerializeObject(_ThamSoPhamVi.liPham_vi)),
                                                                               New SqlParameter("@Ghi_chu", _ThamSoPhamVi.Ghi_chu)})
                        Next
                    Else
                        ' TT is fixed at 1 because this branch runs only when no rows are chosen,
                        ' and the earlier test then means the focused teacher had no rows.
                        Connect.ExecuteSP("ML_ThamSoGiaoVienBans_Insert", {New SqlParameter("@TT", 1),
                                                                               New SqlParameter("@ID_cb", _drv("ID_cb")),
                                                                               New SqlParameter("@isGiai_doan", _ThamSoPhamVi.isGiai_doan),
                                                                               New SqlParameter("@Tu_ngay", _ThamSoPhamVi.Tu_ngay),
                                                                               New SqlParameter("@Den_ngay", _ThamSoPhamVi.Den_ngay),
                                                                               New SqlParameter("@Json", JsonConvert.SerializeObject(_ThamSoPhamVi.liPham_vi)),
                                                                               New SqlParameter("@Ghi_chu", _ThamSoPhamVi.Ghi_chu)})
                    End If
                    ' The success message appears only after a confirmed dialog; cancelling shows
                    ' nothing.
                    Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
                End Using
            Else
                ' Reached only when the focused teacher already has rows and no rows are chosen,
                ' so existing entries are edited instead of appended.
                Dim _frm As New lorlaVia_ThamSoGiaoVienBans(_drv("ID_cb"))
                _frm.StartPosition = FormStartPosition.CenterScreen
                _frm.ShowDialog()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as btnPhamViBan, but against ML_ThamSoGiaoVienUuTiens, its _Insert procedure and
    ''' the lorlaVia_ThamSoGiaoVienUuTiens editor. The two handlers differ only in these names.
    ''' </summary>
    Private Sub btnPhamViUuTien_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnPhamViUuTien.ButtonClick
        Try
            Dim _drv As DataRow = grvDanhSachGiaoVien.GetFocusedDataRow
            Dim _dtChons As DataTable = GetChonGirdView(grvDanhSachGiaoVien)
            If IsNothing(_drv) Then Exit Sub
            Dim _dt As DataTable = Connect.SelectTable("SELECT * FROM ML_ThamSoGiaoVienUuTiens WHERE ID_cb = '" & _drv("ID_cb") & "'", False, CType(300, CacheConnect.CacheExpiryTime))
            If _dt.Rows.Count = 0 Or _dtChons.Rows.Count > 0 Then
                Dim _ThamSoPhamVi As New ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi
                Using _frm As New lorlaVia_XacDinhPhamVi(JsonConvert.SerializeObject(_ThamSoPhamVi))
                _frm.StartPosition = FormStartPosition.CenterScreen
                _frm.ShowDialog()
                If _frm.Tag Then
                    _ThamSoPhamVi = JsonConvert.DeserializeObject(Of ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi)(_frm.mobjRe)
                    If _dtChons.Rows.Count > 0 Then
                        _dt = Connect.SelectTable(String.Format("SELECT * FROM ML_ThamSoGiaoVienUuTiens WHERE ID_cb IN ({0})", GetTableStringList(_dtChons, "ID_cb")), False, CType(300, CacheConnect.CacheExpiryTime))
                        For Each _rGiaoVien As DataRow In _dtChons.Rows
                            ' As in the ban handler, TT is the count read before the loop plus
                            ' one. Example: one existing row gives TT 2.
                            Connect.ExecuteSP("ML_ThamSoGiaoVienUuTiens_Insert", {New SqlParameter("@TT", _dt.Select(String.Format("ID_cb = '{0}'", _rGiaoVien("ID_cb"))).Length + 1),
                                                                               New SqlParameter("@ID_cb", _rGiaoVien("ID_cb")),
                                                                               New SqlParameter("@isGiai_doan", _ThamSoPhamVi.isGiai_doan),
                                                                               New SqlParameter("@Tu_ngay", _ThamSoPhamVi.Tu_ngay),
                                                                               New SqlParameter("@Den_ngay", _ThamSoPhamVi.Den_ngay),
                                                                               New SqlParameter("@Json", JsonConvert.SerializeObject(_ThamSoPhamVi.liPham_vi)),
                                                                               New SqlParameter("@Ghi_chu", _ThamSoPhamVi.Ghi_chu)})
                        Next
                    Else
                        ' TT 1 holds for the same reason as in the ban handler: an empty chosen
                        ' set means the focused teacher had no rows.
                        Connect.ExecuteSP("ML_ThamSoGiaoVienUuTiens_Insert", {New SqlParameter("@TT", 1),
                                                                               New SqlParameter("@ID_cb", _drv("ID_cb")),
                                                                               New SqlParameter("@isGiai_doan", _ThamSoPhamVi.isGiai_doan),
                                                                               New SqlParameter("@Tu_ngay", _ThamSoPhamVi.Tu_ngay),
                                                                               New SqlParameter("@Den_ngay", _ThamSoPhamVi.Den_ngay),
                                                                               New SqlParameter("@Json", JsonConvert.SerializeObject(_ThamSoPhamVi.liPham_vi)),
                                                                               New SqlParameter("@Ghi_chu", _ThamSoPhamVi.Ghi_chu)})
                    End If
                    Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
                End Using
            Else
                Dim _frm As New lorlaVia_ThamSoGiaoVienUuTiens(_drv("ID_cb"))
                _frm.StartPosition = FormStartPosition.CenterScreen
                _frm.ShowDialog()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnXuat_Click(sender As Object, e As EventArgs) Handles btnXuat.Click
        ExportGirdControlToFile(grcDanhSachGiaoVien)
    End Sub

    ''' <summary>
    ''' Any error from ThongKes.ThongKeGiaoVien is shown as a message. The grid is not reloaded
    ''' here.
    ''' </summary>
    Private Sub btnChayTongHop_Click(sender As Object, e As EventArgs) Handles btnChayTongHop.Click
        Try
            ThongKes.ThongKeGiaoVien()

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnTaiDuLieu_Click(sender As Object, e As EventArgs) Handles btnTaiDuLieu.Click
        Call Load()
    End Sub

    ''' <summary>
    ''' Opens the statistics view for the focused teacher only; chosen rows are ignored.
    ''' </summary>
    Private Sub btnXemThongKe_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnXemThongKe.ButtonClick
        Try
            Dim drv As DataRow = grvDanhSachGiaoVien.GetFocusedDataRow
            If IsNothing(drv) Then Exit Sub
            Dim _frm As New lorlaVia_ViewThongKeGiangVien(drv("ID_cb"))
            _frm.StartPosition = FormStartPosition.CenterScreen
            _frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Unlike the ban and uu-tien handlers, this one still runs with chosen rows when no row is
    ''' focused, and chosen rows take precedence over the focused one. And evaluates both operands,
    ''' but neither reads a field of _drv.
    ''' </summary>
    Private Sub btnPhamViMon_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnPhamViMon.ButtonClick
        Try
            Dim _drv As DataRow = grvDanhSachGiaoVien.GetFocusedDataRow
            Dim _dtChons As DataTable = GetChonGirdView(grvDanhSachGiaoVien)

            If IsNothing(_drv) And _dtChons.Rows.Count = 0 Then Exit Sub
            Dim _dtMon As DataTable
            If _dtChons.Rows.Count > 0 Then
                ' With chosen rows, _dtMon holds the active subjects of all chosen teachers
                ' together, and that combined list is passed to lorlaVia_ChonMonHocs.
                _dtMon = Connect.SelectTable(String.Format("SELECT * FROM dbo.PLAN_GiaoVienMonDay WHERE isDelete = 0 AND ID_cb IN ({0})", GetTableStringList(_dtChons, "ID_cb")), False, CType(300, CacheConnect.CacheExpiryTime))
            Else
                _dtMon = Connect.SelectTable("SELECT * FROM dbo.PLAN_GiaoVienMonDay WHERE isDelete = 0 AND ID_cb = '" & _drv("ID_cb") & "'", False, CType(300, CacheConnect.CacheExpiryTime))
            End If
            Dim _ID_mon As String = GetTableList(_dtMon, "ID_mon")
            Dim _frm As New lorlaVia_ChonMonHocs(_ID_mon)
            _frm.StartPosition = FormStartPosition.CenterScreen
            _frm.ShowDialog()
            If _frm.Tag = True Then
                Dim _ID_mon_chons As String = _frm.mID_mon_chons
                ' An empty result clears every active subject of the target teachers by setting
                ' isDelete = 1. The rows themselves remain.
                If _ID_mon_chons = "" Then
                    If _dtChons.Rows.Count > 0 Then
                        For Each rChon As DataRow In _dtChons.Rows
                            Connect.Execute("UPDATE PLAN_GiaoVienMonDay SET isDelete = 1 WHERE ID_cb = '" & rChon("ID_cb") & "'")
                        Next
                    Else
                        Connect.Execute("UPDATE PLAN_GiaoVienMonDay SET isDelete = 1 WHERE ID_cb = '" & _drv("ID_cb") & "'")
                    End If
                Else
                    ' Contains compares the text form of each ID_mon with the split tokens
                    ' exactly, so a token with surrounding spaces would not match.
                    Dim _ID_mon_chon() As String = _ID_mon_chons.Split(",")
                    ' Each loaded row whose ID_mon is missing from the selection is soft-deleted
                    ' for every target teacher, not just the teacher that row belongs to. An
                    ' ID_mon held by several chosen teachers repeats the same UPDATE, which has
                    ' the same effect each time.
                    For Each rID_mon As DataRow In _dtMon.Rows
                        If Not _ID_mon_chon.Contains(rID_mon("ID_mon")) Then
                            If _dtChons.Rows.Count > 0 Then
                                For Each rChon As DataRow In _dtChons.Rows
                                    Connect.Execute("UPDATE PLAN_GiaoVienMonDay SET isDelete = 1 WHERE ID_cb = '" & rChon("ID_cb") & "' AND ID_mon = " & rID_mon("ID_mon"))
                                Next
                            Else
                                Connect.Execute("UPDATE PLAN_GiaoVienMonDay SET isDelete = 1 WHERE ID_cb = '" & _drv("ID_cb") & "' AND ID_mon = " & rID_mon("ID_mon"))
                            End If
                        End If
                    Next

                    ' Each selected ID is then applied per target teacher. The EXISTS test ignores
                    ' isDelete, so a soft-deleted pairing is revived with isDelete = 0 rather than
                    ' duplicated, and a new pairing is inserted with that teacher's ID_bm.
                    ' Example: active {3,5} and selection "5,7" leaves 3 deleted, 5 active and 7
                    ' inserted.
                    For n As Integer = 0 To _ID_mon_chon.Length - 1
                        ' A failing statement shows its message and exits the handler. Later IDs
                        ' and the completion message are skipped, and statements that already ran
                        ' stay applied.
                        Try
                            If _dtChons.Rows.Count > 0 Then
                                For Each rChon As DataRow In _dtChons.Rows
                                    Connect.Execute(String.Format("IF NOT EXISTS(SELECT * FROM dbo.PLAN_GiaoVienMonDay WHERE ID_cb = '{0}' AND ID_mon = {1} ) " & vbCrLf &
"BEGIN " & vbCrLf &
"    INSERT INTO PLAN_GiaoVienMonDay(ID_cb,ID_mon,ID_bm) VALUES('{0}', {1}, {2}) " & vbCrLf &
"END " & vbCrLf &
"ELSE " & vbCrLf &
"BEGIN " & vbCrLf &
"    UPDATE PLAN_GiaoVienMonDay SET isDelete = 0 WHERE ID_cb = '{0}' And ID_mon = {1}" & vbCrLf &
"END", rChon("ID_cb"), _ID_mon_chon(n), rChon("ID_bm")))
                                Next
                            Else
                                Connect.Execute(String.Format("IF NOT EXISTS(SELECT * FROM dbo.PLAN_GiaoVienMonDay WHERE ID_cb = '{0}' AND ID_mon = {1} ) " & vbCrLf &
"BEGIN " & vbCrLf &
"    INSERT INTO PLAN_GiaoVienMonDay(ID_cb,ID_mon,ID_bm) VALUES('{0}', {1}, {2}) " & vbCrLf &
"END " & vbCrLf &
"ELSE " & vbCrLf &
"BEGIN " & vbCrLf &
"    UPDATE PLAN_GiaoVienMonDay SET isDelete = 0 WHERE ID_cb = '{0}' And ID_mon = {1}" & vbCrLf &
"END", _drv("ID_cb"), _ID_mon_chon(n), _drv("ID_bm")))
                            End If
                        Catch ex As Exception
                            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
                            Exit Sub
                        End Try
                    Next
                End If
                Thongbao("Hoàn thành!!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Same guard and target rules as btnPhamViMon, but room rows are deleted outright instead of
    ''' flagged, so no revive step is needed.
    ''' </summary>
    Private Sub btnPhamViPhong_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnPhamViPhong.ButtonClick
        Try
            Dim _drv As DataRow = grvDanhSachGiaoVien.GetFocusedDataRow
            Dim _dtChons As DataTable = GetChonGirdView(grvDanhSachGiaoVien)

            If IsNothing(_drv) And _dtChons.Rows.Count = 0 Then Exit Sub
            Dim _dtphong As DataTable
            If _dtChons.Rows.Count > 0 Then
                _dtphong = Connect.SelectTable(String.Format("SELECT * FROM dbo.ML_ThamSoGiaoVienPhong WHERE ID_cb IN ({0})", GetTableStringList(_dtChons, "ID_cb")), False, CType(300, CacheConnect.CacheExpiryTime))
            Else
                _dtphong = Connect.SelectTable("SELECT * FROM dbo.ML_ThamSoGiaoVienPhong WHERE ID_cb = '" & _drv("ID_cb") & "'", False, CType(300, CacheConnect.CacheExpiryTime))
            End If
            ' With chosen rows, _dtphong holds the rooms of all chosen teachers together, and that
            ' combined list is passed to lorlaVia_ChonPhongHocs.
            Dim _ID_phong As String = mdlCommon.GetTableList(_dtphong, "ID_phong")
            Dim _frm As New lorlaVia_ChonPhongHocs(_ID_phong)
            _frm.StartPosition = FormStartPosition.CenterScreen
            _frm.ShowDialog()
            If _frm.Tag = True Then
                Dim _ID_phong_chons As String = _frm.mID_phong_chons
                ' An empty result removes every room row of the target teachers. For chosen rows
                ' this is one DELETE with an IN list.
                If _ID_phong_chons = "" Then
                    If _dtChons.Rows.Count > 0 Then
                        Connect.Execute(String.Format("DELETE ML_ThamSoGiaoVienPhong WHERE ID_cb IN ({0})", mdlCommon.GetTableStringList(_dtChons, "ID_cb")))
                    Else
                        Connect.Execute("DELETE ML_ThamSoGiaoVienPhong WHERE ID_cb = '" & _drv("ID_cb") & "'")
                    End If
                Else
                    Dim _ID_phong_chon() As String = _ID_phong_chons.Split(",")
                    ' Each loaded room missing from the selection is removed. For chosen rows a
                    ' single DELETE covers all chosen teachers through the IN list, and a room
                    ' shared by several teachers repeats that DELETE with no further effect.
                    For Each rID_phong As DataRow In _dtphong.Rows
                        If Not _ID_phong_chon.Contains(rID_phong("ID_phong")) Then
                            If _dtChons.Rows.Count > 0 Then
                                Connect.Execute(String.Format("DELETE ML_ThamSoGiaoVienPhong WHERE ID_cb IN ({0}) AND ID_phong = ", GetTableStringList(_dtChons, "ID_cb")) & rID_phong("ID_phong"))
                            Else
                                Connect.Execute("DELETE ML_ThamSoGiaoVienPhong WHERE ID_cb = '" & _drv("ID_cb") & "' AND ID_phong = " & rID_phong("ID_phong"))
                            End If
                        End If
                    Next

                    ' Rooms are inserted only when the pairing is missing, with an empty Ghi_chu,
                    ' and kept pairings are left untouched. Example: rooms {10,11} and selection
                    ' "11,12" delete 10, keep 11 and insert 12.
                    For n As Integer = 0 To _ID_phong_chon.Length - 1
                        Try
                            If _dtChons.Rows.Count > 0 Then
                                For Each rChon As DataRow In _dtChons.Rows
                                    Connect.Execute("IF NOT EXISTS(SELECT * FROM dbo.ML_ThamSoGiaoVienPhong WHERE ID_cb = '" & rChon("ID_cb") & "' AND ID_phong = " & _ID_phong_chon(n) & " ) " & vbCrLf & "BEGIN " & vbCrLf & "    INSERT INTO ML_ThamSoGiaoVienPhong(ID_cb,ID_phong,Ghi_chu) VALUES('" & rChon("ID_cb") & "'," & _ID_phong_chon(n) & ", N'') " & vbCrLf & "END")
                                Next
                            Else
                                Connect.Execute("IF NOT EXISTS(SELECT * FROM dbo.ML_ThamSoGiaoVienPhong WHERE ID_cb = '" & _drv("ID_cb") & "' AND ID_phong = " & _ID_phong_chon(n) & " ) " & vbCrLf & "BEGIN " & vbCrLf & "    INSERT INTO ML_ThamSoGiaoVienPhong(ID_cb,ID_phong,Ghi_chu) VALUES('" & _drv("ID_cb") & "'," & _ID_phong_chon(n) & ", N'') " & vbCrLf & "END")
                            End If
                        Catch ex As Exception
                            ' As in the subject handler, a failure stops the remaining inserts and
                            ' skips the completion message without undoing earlier statements.
                            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
                            Exit Sub
                        End Try
                    Next
                End If
                Thongbao("Hoàn thành!!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
