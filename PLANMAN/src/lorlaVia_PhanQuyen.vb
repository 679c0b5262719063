' Dialog for choosing which staff rows from PLAN_GiaoVien belong to an exam batch's scope. On
' load, staff whose ID_cb is in the stored scope list go to grcDanhSach and all others go to
' grcDanhMuc. The add and remove buttons move checked rows between the two grids. Update writes
' the DanhSach IDs back to TCT_DotThi, and Tag reports whether that save succeeded.
Imports DevExpress.XtraGrid.Views.Base

Public Class lorlaVia_PhanQuyen

    Private mID_dot_thi As Integer = 0
    ''' <summary>
    ''' The scope list arrives as text and is split on commas in the load queries.
    ''' </summary>
    Private mID_cb_pham_vi As String = 0
    Public Sub New(ID_dot_thi As Integer, ID_cb_pham_vi As String)

        ' This call is required by the designer.
        InitializeComponent()
        mID_dot_thi = ID_dot_thi
        mID_cb_pham_vi = ID_cb_pham_vi
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub frnESS_PhanQuyen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dt As DataTable
        Dim dt1 As DataTable
        ' Doubles single quotes so the list can sit inside the SQL string literal used by both
        ' queries.
        Dim mPhamVi As String = Replace(mID_cb_pham_vi, "'", "''")
        ' Both queries split the same list, so every staff row lands in exactly one grid; Chon
        ' starts False to give an unchecked checkbox column.
        dt = ESSConnect.Connect.SelectTable("SELECT CONVERT(BIT,0) AS Chon, ID_cb, Ma_cb, Ho_ten, Ngay_sinh FROM PLAN_GiaoVien WHERE ID_cb IN (SELECT CONVERT(NVARCHAR(36),ID_) FROM dbo.SplitString('" & mPhamVi & "',','))", False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))
        dt1 = ESSConnect.Connect.SelectTable("SELECT CONVERT(BIT,0) AS Chon, ID_cb, Ma_cb, Ho_ten, Ngay_sinh FROM PLAN_GiaoVien WHERE ID_cb NOT IN (SELECT CONVERT(NVARCHAR(36),ID_) FROM dbo.SplitString('" & mPhamVi & "',','))", False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))
        grcDanhMuc.DataSource = dt1
        grcDanhSach.DataSource = dt
        ' Tag stays False until an update succeeds.
        Me.Tag = False
        AddHandler Me.SizeChanged, AddressOf lorlaVia_SizeChanged
    End Sub

    Private Sub btnXoa_Click(sender As Object, e As EventArgs) Handles btnXoa.Click
        Dim dtDs As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable
        Dim dtDm As DataTable = CType(grvDanhMuc.DataSource, DataView).ToTable
        Dim r1 As DataRow
        ' Walks backwards so removing row i never shifts rows not yet visited, e.g. with three
        ' rows removing index 2 leaves indices 0 and 1 intact.
        For i = dtDs.Rows.Count - 1 To 0 Step -1
            r1 = dtDs.Rows(i)
            If r1("Chon") Then
                ' Cleared before ImportRow copies the row, so it arrives unchecked in the other
                ' grid.
                r1("Chon") = False
                dtDm.ImportRow(r1)
                dtDs.Rows.Remove(r1)
            End If
        Next

        ' Rebinding the edited copies replaces the views that ToTable copied from.
        grcDanhMuc.DataSource = dtDm
        grcDanhSach.DataSource = dtDs
    End Sub

    Private Sub btnThem_Click(sender As Object, e As EventArgs) Handles btnThem.Click
        Dim dtDs As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable
        Dim dtDm As DataTable = CType(grvDanhMuc.DataSource, DataView).ToTable
        Dim r1 As DataRow
        For i = dtDm.Rows.Count - 1 To 0 Step -1
            r1 = dtDm.Rows(i)
            If r1("Chon") Then
                r1("Chon") = False
                dtDs.ImportRow(r1)
                dtDm.Rows.Remove(r1)
            End If
        Next

        grcDanhMuc.DataSource = dtDm
        grcDanhSach.DataSource = dtDs
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnCapNhat_Click(sender As Object, e As EventArgs) Handles btnCapNhat.Click
        Try
            Dim dt As DataTable = CType(grvDanhSach.DataSource, DataView).ToTable
            Dim mIDcb As String = GetTableList(dt, "ID_cb")
            ' An empty selection is stored as "0" rather than an empty string.
            If mIDcb = "" Then
                mIDcb = 0
            End If
            ESSConnect.Connect.Execute("UPDATE TCT_DotThi SET ID_cb_pham_vi = '" & Replace(mIDcb, "'", "''") & "' WHERE ID_dot_thi = " & mID_dot_thi)
            Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Me.Tag = True
        Catch ex As Exception
            Me.Tag = False
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub lorlaVia_SizeChanged(sender As Object, e As EventArgs)
        Try
            Dim w As Double = Me.Width
            ' SplitterPosition takes an integer, so the half-width is rounded, e.g. width 801
            ' gives 400.5, which becomes 400.
            Me.SplitContainerControl1.SplitterPosition = w / 2
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
