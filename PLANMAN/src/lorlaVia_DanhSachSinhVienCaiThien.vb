' A form that, for one exam session and subject, lists students not yet registered for an
' improvement exam in one grid and registered students in a second grid. The constructor stores
' the session, subject, semester and year, and Load calls LoadData to fill both grids. The add,
' delete and approve buttons each walk the checked rows of one grid and make one business call per
' row. If at least one row was checked, they then call LoadData again so both grids show the new
' state. Errors are caught and shown in a message box.
Imports ESS.Bussines

Public Class lorlaVia_DanhSachSinhVienCaiThien
    Dim mID_dot_thi As Integer
    Dim mID_mon As Integer
    Dim mHoc_ky As Integer
    Dim mNam_hoc As String
    ''' <summary>
    ''' One business object serves every query and update on this form.
    ''' </summary>
    Dim clsDanhSach As New ToChucThiDangKyCaiThienDiem_Bussines
    Sub New(ByVal ID_dot_thi As Integer, ByVal ID_mon As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mID_dot_thi = ID_dot_thi
        mID_mon = ID_mon
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
    End Sub

    Private Sub lorlaVia_DanhSachSinhVienCaiThien_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadData()
    End Sub
    Private Sub LoadData()
        Try
            Dim dt As DataTable = clsDanhSach.HienThi_ESSDanhSachThiTheoDotThi(mID_dot_thi, mID_mon)
            Dim dtDangKy As DataTable = clsDanhSach.HienThi_ESSDanhSachDangKyCaiThienTheoDotThi(mID_dot_thi, mID_mon)
            ' Rows are visited from last to first so that RemoveAt(i) does not shift rows that
            ' have not been checked yet.
            For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                ' The inner loop repeats the same lookup for row i and stops after the first
                ' removal.
                For j As Integer = 0 To dt.Rows.Count - 1
                    ' The filter compares ID_sv as quoted text; for example, ID_sv 42 gives "ID_sv
                    ' = '42'". A match means the student is already registered, so the row is
                    ' dropped from the left grid.
                    If dtDangKy.Select("ID_sv = '" & dt.Rows(i)("ID_sv").ToString & "'").Length > 0 Then
                        dt.Rows.RemoveAt(i)
                        dt.AcceptChanges()
                        Exit For
                    End If
                Next
            Next
            grcDanhSach.DataSource = dt
            grcDanhSachChon.DataSource = dtDangKy
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdThoat_Click(sender As Object, e As EventArgs) Handles cmdThoat.Click
        Me.Close()
    End Sub
    '' thêm 1 sinh viên vào danh sách cải thiện
    Private Sub cmdThem_Click(sender As Object, e As EventArgs) Handles cmdThem.Click
        Try
            ' The cast needs the grid view's source to be a DataView with a "Chon" column holding
            ' each row's check state.
            Dim dv As DataView = grvDanhSach.DataSource
            Dim kt As Boolean = False
            For i As Integer = 0 To dv.Count - 1
                If dv(i)("Chon") Then
                    ' The student, semester, year and subject are sent, but not the exam session
                    ' ID; the final argument is always 1.
                    clsDanhSach.ThemMoi_ESSToChucThiDangKyCaiThienDiem(dv(i)("ID_sv").ToString, mHoc_ky, mNam_hoc, mID_mon, 1)
                    kt = True
                End If
            Next
            ' If no row is checked, nothing reaches the business layer and the grids are not
            ' reloaded.
            If kt = False Then
                mdlMsg.Thongbao("Bạn hãy chọn sinh viên để đăng ký thi cải thiện", MsgBoxStyle.Exclamation, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                mdlMsg.Thongbao("Thêm mới thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                ' After the reload, the added students leave the left grid and appear in the right
                ' one.
                LoadData()
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdXoa_Click(sender As Object, e As EventArgs) Handles cmdXoa.Click
        Try
            Dim dv As DataView = grvDanhSachChon.DataSource
            Dim kt As Boolean = False
            For i As Integer = 0 To dv.Count - 1
                If dv(i)("Chon") Then
                    ' The delete call is keyed by student, semester, year and subject, the same
                    ' values passed when adding.
                    clsDanhSach.Xoa_ESSToChucThiDangKyCaiThienDiem(dv(i)("ID_sv").ToString, mHoc_ky, mNam_hoc, mID_mon)
                    kt = True
                End If
            Next
            If kt = False Then
                mdlMsg.Thongbao("Bạn hãy chọn sinh viên để xóa đăng ký thi cải thiện", MsgBoxStyle.Exclamation, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                mdlMsg.Thongbao("Xóa thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                LoadData()
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdCapNhat_Click(sender As Object, e As EventArgs) Handles cmdCapNhat.Click
        Try
            Dim dv As DataView = grvDanhSachChon.DataSource
            Dim kt As Boolean = False
            For i As Integer = 0 To dv.Count - 1
                If dv(i)("Chon") Then
                    ' This sets the approval flag to True for each checked registration; nothing
                    ' here clears it.
                    clsDanhSach.CapNhatDuyet_ESSToChucThiDangKyCaiThienDiem(dv(i)("ID_sv").ToString, mHoc_ky, mNam_hoc, mID_mon, True)
                    kt = True
                End If
            Next
            If kt = False Then
                mdlMsg.Thongbao("Bạn hãy chọn sinh viên cập nhật duyệt", MsgBoxStyle.Exclamation, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                mdlMsg.Thongbao("Duyệt thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                LoadData()
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
