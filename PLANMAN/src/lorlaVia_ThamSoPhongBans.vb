' Shows the condition rows stored in ML_ThamSoPhongBans for one room ID, and lets the user add,
' edit or delete them. Load fills the grid. The add and edit handlers both pass a ThamSoPhamVi
' object as JSON to the lorlaVia_XacDinhPhamVi dialog, read the edited object back from its mobjRe
' field, and write it through the ML_ThamSoPhongBans_Insert procedure. Every successful change
' calls Load again, so the grid and its caption match the database. The room ID given to the
' constructor is the only state the form keeps, and it scopes the query.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports ESSConnect
Imports Newtonsoft.Json

Public Class lorlaVia_ThamSoPhongBans
    ''' <summary>
    ''' Room ID, set once in the constructor; Load filters on it and copies it into the placeholder
    ''' row.
    ''' </summary>
    Dim mID_phong As Integer
    Public Sub New(ID_phong As Integer)
        InitializeComponent()
        mID_phong = ID_phong
    End Sub
    Private Sub lorlaVia_ThamSoGiaoVienBans_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Load()
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from the database and sets the caption to the number of stored rows, or to
    ''' a no-conditions message when there are none.
    ''' </summary>
    Private Sub Load()
        Try
            ' Loai_rb labels each row as staged or fixed from isGiai_doan. The two display date
            ' columns carry Tu_ngay and Den_ngay only when isGiai_doan is 1, so fixed rows show
            ' blank dates while the raw columns stay available to the edit handler.
            Dim dt As DataTable = Connect.SelectTable("SELECT a.*, CASE a.isGiai_doan WHEN 1 THEN N'Giai đoạn' ELSE N'Cố định' END AS Loai_rb, " & vbCrLf &
"CASE a.isGiai_doan WHEN 1 THEN a.Tu_ngay ELSE NULL END AS Tu_ngay_hien_thi, " & vbCrLf &
"CASE a.isGiai_doan WHEN 1 THEN a.Den_ngay ELSE NULL END AS Den_ngay_hien_thi " & vbCrLf &
"FROM ML_ThamSoPhongBans a WHERE ID_phong = " & mID_phong & " ORDER BY TT", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' When the room has no rows, a placeholder row with ID 0 and the current room ID is
            ' added so the grid still has a row to focus; the add handler reads ID_phong from the
            ' focused row and exits when there is none.
            If dt.Rows.Count = 0 Then
                Dim r As DataRow = dt.NewRow
                r("ID") = 0
                r("TT") = 0
                r("ID_phong") = mID_phong
                r("Ghi_chu") = "Chưa có điều kiện nào"
                dt.Rows.Add(r)
                grvDanhSach.ViewCaption = "Chưa có điều kiện nào"
            Else
                grvDanhSach.ViewCaption = "Có đăng ký " & dt.Rows.Count & " điều kiện"
            End If
            grcDanhSach.DataSource = dt
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub btnThem_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnThem.ButtonClick
        Try
            Dim dr As DataRow = grvDanhSach.GetFocusedDataRow
            If IsNothing(dr) Then Exit Sub

            ' The new row's order number is one past the value getMaxFilter returns for TT over
            ' the rows in the view; for example, with TT values 1, 2 and 5, a result of 5 gives
            ' the new row TT 6.
            Dim maxFilter As Integer = getMaxFilter(CType(grvDanhSach.DataSource, DataView).ToTable, "TT")
            Dim res As New ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi

            ' Starts the dialog from a fresh ThamSoPhamVi, so it opens with default values.
            Dim frm As New lorlaVia_XacDinhPhamVi(JsonConvert.SerializeObject(res))
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            ' CType of a Tag left as Nothing yields False, so closing the dialog without
            ' confirming writes nothing.
            If CType(frm.Tag, Boolean) = True Then
                Dim objRe As ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi = JsonConvert.DeserializeObject(Of ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi)(frm.mobjRe)
                Connect.ExecuteSP("ML_ThamSoPhongBans_Insert", _
                                  New SqlClient.SqlParameter("@TT", maxFilter + 1), _
                                  New SqlClient.SqlParameter("@ID_phong", dr("ID_phong")), _
                                  New SqlClient.SqlParameter("@isGiai_doan", objRe.isGiai_doan), _
                                  New SqlClient.SqlParameter("@Tu_ngay", objRe.Tu_ngay), _
                                  New SqlClient.SqlParameter("@Den_ngay", objRe.Den_ngay), _
                                  New SqlClient.SqlParameter("@Json", JsonConvert.SerializeObject(objRe.liPham_vi)), _
                                  New SqlClient.SqlParameter("@Ghi_chu", objRe.Ghi_chu))
                Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Load()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub btnSua_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnSua.ButtonClick
        Try
            Dim dr As DataRow = grvDanhSach.GetFocusedDataRow
            If IsNothing(dr) Then Exit Sub

            Dim tsDetail As New ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi
            ' DBNull is not Nothing, so the ToString check is what skips null columns:
            ' DBNull.ToString returns an empty string, and the default in tsDetail is kept.
            If IsNothing(dr("isGiai_doan")) = False Then
                If dr("isGiai_doan").ToString <> "" Then tsDetail.isGiai_doan = CType(dr("isGiai_doan"), Boolean)
            End If
            If IsNothing(dr("Tu_ngay")) = False Then
                If dr("Tu_ngay").ToString <> "" Then tsDetail.Tu_ngay = CType(dr("Tu_ngay"), Date)
            End If
            If IsNothing(dr("Den_ngay")) = False Then
                If dr("Den_ngay").ToString <> "" Then tsDetail.Den_ngay = CType(dr("Den_ngay"), Date)
            End If
            If IsNothing(dr("Json")) = False Then
                If dr("Json").ToString <> "" Then tsDetail.liPham_vi = JsonConvert.DeserializeObject(Of List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet))(dr("Json").ToString)
            End If
            ' Ghi_chu is copied only for stored rows, so the placeholder's text does not appear as
            ' a note in the dialog.
            If IsNothing(dr("Ghi_chu")) = False And dr("ID") <> 0 Then
                If dr("Ghi_chu").ToString <> "" Then tsDetail.Ghi_chu = dr("Ghi_chu").ToString
            End If

            Dim frm As New lorlaVia_XacDinhPhamVi(JsonConvert.SerializeObject(tsDetail))
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If CType(frm.Tag, Boolean) = True Then
                Dim objRe As ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi = JsonConvert.DeserializeObject(Of ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi)(frm.mobjRe)
                ' Calls the same procedure as the add handler, but with the focused row's own TT
                ' instead of a new one.
                Connect.ExecuteSP("ML_ThamSoPhongBans_Insert", _
                                  New SqlClient.SqlParameter("@TT", dr("TT")), _
                                  New SqlClient.SqlParameter("@ID_phong", dr("ID_phong")), _
                                  New SqlClient.SqlParameter("@isGiai_doan", objRe.isGiai_doan), _
                                  New SqlClient.SqlParameter("@Tu_ngay", objRe.Tu_ngay), _
                                  New SqlClient.SqlParameter("@Den_ngay", objRe.Den_ngay), _
                                  New SqlClient.SqlParameter("@Json", JsonConvert.SerializeObject(objRe.liPham_vi)), _
                                  New SqlClient.SqlParameter("@Ghi_chu", objRe.Ghi_chu))
                Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Load()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnXoa_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnXoa.ButtonClick
        Try
            Dim dr As DataRow = grvDanhSach.GetFocusedDataRow
            If IsNothing(dr) Then Exit Sub

            If MessageBox.Show("Xác nhận xoá ràng buộc này khỏi hệ thống??", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Deletes by the focused row's ID; Load then refreshes the grid and caption,
                ' adding the placeholder again if no rows remain.
                Connect.Execute("DELETE ML_ThamSoPhongBans WHERE ID = " & dr("ID"))
                Load()
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
