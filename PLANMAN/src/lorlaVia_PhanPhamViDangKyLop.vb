' Manages the links between the credit classes of one credit course and classes from STU_Lop. The
' constructor takes the course ID and a view of its credit classes, and on load the grid shows
' that course's rows from HienThi_PhamViDangKyTheoMonTinChi. Adding builds a class query from the
' toolbar's filter combos and links each matching class to each credit class in the view, skipping
' pairs that already exist. Removing rebuilds a class subquery from each ticked grid row's filter
' values and deletes the matching links for every credit class, and both actions reload the grid
' when they did something.
Imports ESS
Imports ESS.Bussines
Imports System.Data.DataView
Imports System.Drawing.Drawing2D
Imports clsGeneral
Imports ESSConnect
Imports API


Public Class lorlaVia_PhanPhamViDangKyLop
    Private clsMonTC As New MonTinChi_Bussines()
    Private clsDM As New DanhMuc_Bussines()
    ''' <summary>
    ''' Set once the grid has been bound on load.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' Course whose rows are shown, passed to HienThi_PhamViDangKyTheoMonTinChi on load and after
    ''' each add or remove.
    ''' </summary>
    Dim mID_mon_tc As Integer = 0
    ''' <summary>
    ''' Credit classes whose ID_lop_tc values are paired with classes when adding and removing, so
    ''' the view must expose an ID_lop_tc column.
    ''' </summary>
    Dim mdv As DataView
    ''' <summary>
    ''' Last selected toolbar filter values; each is written and used only when its combo has a
    ''' selection.
    ''' </summary>
    Dim mID_he As Integer = 0
    Dim mID_khoa As Integer = 0
    Dim mKhoa_hoc As Integer = 0
    Dim mID_nganh As Integer = 0
    Dim mID_chuyen_nganh As Integer = 0

    Public Sub New(ByVal _ID_mon_tc As Integer, ByVal _dv As DataView)
        InitializeComponent()
        mID_mon_tc = _ID_mon_tc
        mdv = _dv
    End Sub

    ''' <summary>
    ''' Binds the grid the same way the add and remove handlers rebind it after changing data.
    ''' </summary>
    Private Sub lorlaVia_PhamViDangKyLop_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call SetQuyenTruyCap(Nothing, cmdAdd, Nothing, cmdRemove)
        Dim dvPhamViDangKy As DataView = clsMonTC.HienThi_PhamViDangKyTheoMonTinChi(mID_mon_tc).DefaultView
        grcPhamViDangKy.DataSource = dvPhamViDangKy
        Loader = True
    End Sub
    Private Sub lorlaVia_PhamViDangKyLop_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        ' A 90-degree angle makes the gradient run top to bottom over the whole form, and the
        ' brush is disposed right after the single fill.
        Dim gr As Brush = New LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(gr, 0, 0, Me.Width, Me.Height)
        gr.Dispose()
    End Sub
    ''' <summary>
    ''' Linear scan returning True on the first row where both ID_lop_tc and ID_lop match, and False
    ''' for an empty view.
    ''' </summary>
    Public Function CheckExist(ID_lop_tc As Integer, ID_lop As Integer, dvMonTC As DataView) As Boolean
        For i As Integer = 0 To dvMonTC.Count - 1
            If dvMonTC(i)("ID_lop_tc") = ID_lop_tc And dvMonTC(i)("ID_lop") = ID_lop Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Writes the option's state into every row's Chon column, which cmdRemove_Click reads to pick
    ''' the rows to remove.
    ''' </summary>
    Private Sub optAll2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll2.CheckedChanged
        Dim dv As New DataView
        dv = grvPhamViDangKy.DataSource
        If dv.Count = 0 Then Exit Sub
        For i As Integer = 0 To dv.Count - 1
            dv.Item(i).Row("Chon") = optAll2.Checked
        Next
        grcPhamViDangKy.DataSource = dv
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub lorlaVia_PhamViDangKyLop_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then  'Xóa dữ liệu khi nhấn phím Delete
            HandleCombo_Delkey(Me)
        End If
        If e.KeyCode = Keys.Delete Then  'Xóa dữ liệu khi nhấn phím Delete
            HandleCombo_Delkey(EssToolBar_Full1)
        End If
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        Try
            Dim Result As Boolean = False
            Dim zSQL As String = ""
            ' WHERE 1=1 lets each selected filter below be appended with AND, and with no combo
            ' selected every class that joins to a specialization and a major is returned.
            zSQL = "SELECT DISTINCT ID_lop,Ten_lop FROM STU_Lop l INNER JOIN dmChuyenNganh cn ON l.ID_chuyen_nganh=cn.ID_chuyen_nganh INNER JOIN dmNganh n ON cn.ID_nganh=n.ID_nganh WHERE 1=1"
            ' A SelectedIndex of -1 means no choice, so that filter is left out instead of
            ' matching zero.
            If EssToolBar_Full1.cmbID_he.ComboBox.SelectedIndex >= 0 Then
                mID_he = EssToolBar_Full1.cmbID_he.ComboBox.SelectedValue
                zSQL &= " AND ID_he=" & mID_he
            End If
            If EssToolBar_Full1.cmbID_khoa.ComboBox.SelectedIndex >= 0 Then
                mID_khoa = EssToolBar_Full1.cmbID_khoa.ComboBox.SelectedValue
                zSQL &= " AND ID_Khoa=" & mID_khoa
            End If
            If EssToolBar_Full1.cmbKhoa_hoc.ComboBox.SelectedIndex >= 0 Then
                mKhoa_hoc = EssToolBar_Full1.cmbKhoa_hoc.ComboBox.SelectedValue
                zSQL &= " AND Khoa_hoc=" & mKhoa_hoc
            End If
            If EssToolBar_Full1.cmbID_nganh.ComboBox.SelectedIndex >= 0 Then
                mID_nganh = EssToolBar_Full1.cmbID_nganh.ComboBox.SelectedValue
                zSQL &= " AND n.ID_nganh=" & mID_nganh
            End If
            If EssToolBar_Full1.cmbID_chuyen_nganh.ComboBox.SelectedIndex >= 0 Then
                mID_chuyen_nganh = EssToolBar_Full1.cmbID_chuyen_nganh.ComboBox.SelectedValue
                zSQL &= " AND l.ID_chuyen_nganh=" & mID_chuyen_nganh
            End If

            ' Every credit class is paired with every matching class, so 2 credit classes and 3
            ' classes give up to 6 inserts.
            Dim dvLop As DataView = clsDM.LoadDanhMuc(zSQL).DefaultView
            For i As Integer = 0 To mdv.Count - 1
                For j As Integer = 0 To dvLop.Count - 1
                    ' Pairs with a non-positive ID on either side are skipped.
                    If mdv(i)("ID_lop_tc") > 0 AndAlso dvLop(j)("ID_lop") > 0 Then
                        ' The database is checked before each insert, so repeated adds with
                        ' overlapping filters never create a duplicate link.
                        If clsMonTC.CheckExist_tkbPhamViDangKyLop(mdv(i)("ID_lop_tc"), dvLop(j)("ID_lop")) = False Then
                            clsMonTC.ThemMoi_ESStkbPhamViDangKyLop(mdv(i)("ID_lop_tc"), dvLop(j)("ID_lop"))
                            Result = True
                        End If
                    End If
                Next
            Next

            ' Result stays False when nothing matched or every pair already existed, and then
            ' neither a message nor a reload follows.
            If Result Then
                Dim dvPhamViDangKy As DataView = clsMonTC.HienThi_PhamViDangKyTheoMonTinChi(mID_mon_tc).DefaultView
                grcPhamViDangKy.DataSource = dvPhamViDangKy
                Thongbao("Thêm phạm vi đăng ký thành công.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' The exception text is appended to the failure message, and inserts made before the
            ' error stay in place.
            Thongbao("Thêm phạm vi đăng ký không thành công." & ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdRemove_Click(sender As Object, e As EventArgs) Handles cmdRemove.Click
        Try
            Dim kq As Boolean = False
            ' Same bound view that optAll2_CheckedChanged edits, so its Chon flags decide which
            ' rows are processed.
            Dim dvLop As DataView = grvPhamViDangKy.DataSource
            For i As Integer = 0 To dvLop.Count - 1
                If dvLop(i)("Chon") Then
                    Dim zSQL As String = ""
                    zSQL = "SELECT DISTINCT ID_lop FROM STU_Lop l INNER JOIN dmChuyenNganh cn ON l.ID_chuyen_nganh=cn.ID_chuyen_nganh INNER JOIN dmNganh n ON cn.ID_nganh=n.ID_nganh WHERE 1=1"
                    ' A value of zero or less leaves that level unrestricted, so a row with only
                    ' ID_Khoa 5 set matches every class with ID_Khoa 5.
                    If dvLop(i)("ID_he") > 0 Then
                        zSQL &= " AND ID_he=" & dvLop(i)("ID_he")
                    End If
                    If dvLop(i)("ID_Khoa") > 0 Then
                        zSQL &= " AND ID_Khoa=" & dvLop(i)("ID_Khoa")
                    End If
                    If dvLop(i)("Khoa_hoc") > 0 Then
                        zSQL &= " AND Khoa_hoc=" & dvLop(i)("Khoa_hoc")
                    End If
                    If dvLop(i)("ID_nganh") > 0 Then
                        zSQL &= " AND n.ID_nganh=" & dvLop(i)("ID_nganh")
                    End If
                    If dvLop(i)("ID_chuyen_nganh") > 0 Then
                        zSQL &= " AND l.ID_chuyen_nganh=" & dvLop(i)("ID_chuyen_nganh")
                    End If

                    ' One delete runs per credit class in mdv for this row.
                    For j As Integer = 0 To mdv.Count - 1
                        Dim Cmd As String = ""
                        Dim Cmd1 As String = ""
                        Cmd = "DELETE PLAN_PhamViDangKy_TC WHERE ID_he=" & dvLop(i)("ID_he").ToString & " AND ID_khoa =" & dvLop(i)("ID_khoa") & " AND Khoa_hoc =" & dvLop(i)("Khoa_hoc") & " AND ID_nganh =" & dvLop(i)("ID_nganh") & " AND ID_chuyen_nganh =" & dvLop(i)("ID_chuyen_nganh")
                        ' The class query becomes an IN subquery, so one statement drops all links
                        ' from this credit class to classes matching the row's filters.
                        Cmd1 = "DELETE PLAN_PhamViDangKyLop_TC WHERE ID_lop_tc=" & mdv(j)("ID_lop_tc") & " AND ID_lop in (" & zSQL & ")"
                        Connect.Execute(Cmd1)
                        ' Set after any executed delete, even one that removed nothing, so any
                        ' ticked row with a non-empty mdv leads to a reload and the success
                        ' message.
                        kq = True
                    Next
                End If
            Next
            If kq Then
                Dim dvPhamViDangKy As DataView = clsMonTC.HienThi_PhamViDangKyTheoMonTinChi(mID_mon_tc).DefaultView
                grcPhamViDangKy.DataSource = dvPhamViDangKy
                Thongbao("Xóa phạm vi đăng ký thành công.", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao("Xóa phạm vi đăng ký không thành công." & ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
