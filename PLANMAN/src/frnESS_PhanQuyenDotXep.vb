' Edits which PLAN_GiaoVien teachers are in the ID_cb_pham_vi list of one ML_XepTKB_Lan row. On
' load, teachers are split into two grids: those whose ID_cb is in the list and those whose ID_cb
' is not. The user checks rows and moves them between the grids, then saves the in-list grid back
' to that row. Tag reports the result to the caller: False after load or a failed save, and True
' after a successful save.
Imports ESSConnect
Imports ESS.Utility
Imports ESS.Business
Imports DevExpress.XtraGrid.Views.Base

Public Class frnESS_PhanQuyenDotXep
    Private mID_xep_tkb As Integer = 0
    ''' <summary>
    ''' An empty constructor argument leaves this at "0", so the load queries always get a non-empty
    ''' list.
    ''' </summary>
    Private mID_cb_pham_vi As String = 0

    Public Sub New(ID_xep_tkb As Integer, ID_cb_pham_vi As String)

        ' This call is required by the designer.
        InitializeComponent()
        mID_xep_tkb = ID_xep_tkb

        If ID_cb_pham_vi = "" Then Return
        mID_cb_pham_vi = ID_cb_pham_vi

    End Sub
    Private Sub frnESS_PhanQuyen_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim _dtDS As DataTable
        ' Both queries embed the same quote-escaped list through SplitString, so each teacher
        ' lands in exactly one grid with Chon unchecked.
        _dtDS = Connect.SelectTable("SELECT CONVERT(BIT,0) AS Chon, ID_cb, Ma_cb, Ho_ten, Ngay_sinh FROM PLAN_GiaoVien WHERE ID_cb IN (SELECT ID_ FROM dbo.SplitString('" & mID_cb_pham_vi.Replace("'", "''") & "',','))", False, CacheConnect.CacheExpiryTime.Medium)
        Dim _dt As DataTable
        _dt = Connect.SelectTable("SELECT CONVERT(BIT,0) AS Chon, ID_cb, Ma_cb, Ho_ten, Ngay_sinh FROM PLAN_GiaoVien WHERE ID_cb NOT IN (SELECT ID_ FROM dbo.SplitString('" & mID_cb_pham_vi.Replace("'", "''") & "',','))", False, CacheConnect.CacheExpiryTime.Medium)
        Me.grcDanhMuc.DataSource = _dt
        Me.grcDanhSach.DataSource = _dtDS

        Me.Tag = False

    End Sub
    'Xóa cán bộ được chọn
    Private Sub btnXoa_Click(sender As Object, e As EventArgs) Handles btnXoa.Click
        ' Works on ToTable copies so the grids are rebound to new tables. The loop runs backwards
        ' so removing a row never skips the next one.
        Dim dtSource As DataTable = DirectCast(grvDanhSach.DataSource, DataView).ToTable()
        Dim dtDest As DataTable = DirectCast(grvDanhMuc.DataSource, DataView).ToTable()
        For i As Integer = dtSource.Rows.Count - 1 To 0 Step -1
            Dim r = dtSource.Rows(i)
            If CBool(r("Chon")) = True Then
                ' Chon is cleared before the import so the moved row arrives unchecked.
                r("Chon") = False 'Khi thêm mới thì xóa check
                dtDest.ImportRow(r)
                dtSource.Rows.Remove(r)
            End If
        Next
        Me.grcDanhMuc.DataSource = dtDest
        Me.grcDanhSach.DataSource = dtSource
    End Sub

    ''' <summary>
    ''' This mirrors btnXoa_Click, moving checked rows from grcDanhMuc into grcDanhSach.
    ''' </summary>
    Private Sub btnThem_Click(sender As Object, e As EventArgs) Handles btnThem.Click
        Dim dtDest As DataTable = DirectCast(grvDanhSach.DataSource, DataView).ToTable()
        Dim dtSource As DataTable = DirectCast(grvDanhMuc.DataSource, DataView).ToTable()
        For i As Integer = dtSource.Rows.Count - 1 To 0 Step -1
            Dim r = dtSource.Rows(i)
            If CBool(r("Chon")) = True Then
                r("Chon") = False 'Khi thêm mới thì xóa check
                dtDest.ImportRow(r)
                dtSource.Rows.Remove(r)
            End If
        Next
        Me.grcDanhMuc.DataSource = dtSource
        Me.grcDanhSach.DataSource = dtDest
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnCapNhat_Click(sender As Object, e As EventArgs) Handles btnCapNhat.Click
        Try
            Dim _dt As DataTable = DirectCast(grvDanhSach.DataSource, DataView).ToTable()

            ' Only the rows currently in grcDanhSach are saved. An empty grid is stored as "0".
            Dim strTable As String = GetTableList(_dt, "ID_cb")
            If strTable = "" Then
                strTable = 0
            End If
            'Update
            Connect.Execute("UPDATE ML_XepTKB_Lan SET ID_cb_pham_vi = '" & strTable.Replace("'", "''") & "' WHERE ID_xep_tkb = " & mID_xep_tkb)

            Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

            Me.Tag = True
        Catch ex As Exception
            ' A failed update leaves Tag False, so the caller sees no change.
            Me.Tag = False
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            Return
        End Try
    End Sub

    Private Sub lorlaVia_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Try
            Dim barWidth As Double = Me.Width
            ' The splitter stays at half the form width; for example, a width of 901 rounds to
            ' 450.
            Me.SplitContainerControl1.SplitterPosition = CInt(barWidth / 2.0)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return
        End Try
    End Sub

End Class
