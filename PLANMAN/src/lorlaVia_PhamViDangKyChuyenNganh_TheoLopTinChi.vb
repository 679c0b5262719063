' Lets a user pick a training program from the specialization tree and link credit classes to it
' or unlink them, by editing the comma-separated ID_dts list stored on each PLAN_LopTinChi_TC row.
' The caller sets mKy_dang_ky before the form loads, and Load turns it into a term and school
' year. Each tree selection calls trvLop_Select, which fills the left grid from the class-list
' query and the right grid from the allocated-list query. Each row in both grids is labelled with
' the intake and specialization codes that its ID_dts resolve to. Add and Remove write to the
' database row by row and then call trvLop_Select again, so both grids and all ticks are rebuilt
' from stored data.
Imports ESS.Bussines
Public Class lorlaVia_PhamViDangKyChuyenNganh_TheoLopTinChi
    Dim clsMonTC As New MonTinChi_Bussines
    ''' <summary>
    ''' False until the tree raises its first selection event. trvLop_Select swallows that event and
    ''' sets this to True, and only later events load the grids.
    ''' </summary>
    Dim Loader As Boolean = False
    Dim ID_he As Integer = 0
    ''' <summary>
    ''' Public so the opening code can set the registration period before Load runs, since Load uses
    ''' it to look up the term and year.
    ''' </summary>
    Public mKy_dang_ky As Integer = 0
    Dim mHoc_ky As Integer = 0
    Dim mNam_hoc As String = ""
    ''' <summary>
    ''' Recomputed on each tree selection and passed as the term filter when optHocPhanDungKy is
    ''' checked.
    ''' </summary>
    Dim mKy_thu As Integer = 0
    Private Sub lorlaVia_PhamViDangKyLop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim clsDanhmuc As New DanhMuc_Bussines
        TreeViewChuyenNganh1.Load_TreeView_ChuyenNganh(False)
        SetQuyenTruyCap(Nothing, cmdAdd, Nothing, cmdRemove)
        ' mKy_dang_ky is numeric and is concatenated directly into the query. With no matching
        ' row, mHoc_ky stays 0 and mNam_hoc stays empty, and those are the values Ky_thu later
        ' receives.
        Dim ssql As String = "SELECT * FROM PLAN_HocKyDangKy_TC WHERE  Ky_dang_ky=" & mKy_dang_ky
        Dim dtHocky As DataTable = clsDanhmuc.LoadDanhMuc(ssql)
        If dtHocky.Rows.Count > 0 Then
            mHoc_ky = dtHocky.Rows(0)("Hoc_ky")
            mNam_hoc = dtHocky.Rows(0)("Nam_hoc")
        End If
    End Sub

    Private Sub lorlaVia_PhamViDangKyLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Angle 90 runs the gradient from gBgColor1 at the top to gBgColor2 at the bottom. A new
        ' brush is made on every paint, so it is disposed right after the fill.
        Dim myBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(myBrush, 0, 0, Me.Width, Me.Height)
        myBrush.Dispose()
    End Sub

    ''' <summary>
    ''' This keeps only digits and commas so the value can go inside an SQL IN (...) list. For
    ''' example, "12, 7;x" becomes "12,7". Leading and trailing commas are dropped, and Nothing,
    ''' DBNull or an empty list becomes "NULL", which matches no row.
    ''' </summary>
    Private Function DanhSachSo(ByVal value As Object) As String
        Dim s As String = ""
        For Each c As Char In Convert.ToString(value)
            If (c >= "0"c AndAlso c <= "9"c) OrElse c = ","c Then s &= c
        Next
        s = s.Trim(","c)
        If s = "" Then Return "NULL"
        Return s
    End Function

    Private Sub trvLop_Select() Handles TreeViewChuyenNganh1.TreeNodeSelected_
        Try
            ' The first selection event after the form opens only sets the flag. Any call made
            ' before that, including one from the buttons, also returns without loading.
            If Loader = False Then
                Loader = True
                Exit Sub
            End If
            If Loader = True Then
                ID_he = TreeViewChuyenNganh1.ID_he
                mKy_thu = Ky_thu(mHoc_ky, mNam_hoc, TreeViewChuyenNganh1.ID_he, TreeViewChuyenNganh1.Khoa_hoc)

                Dim dvhocPhan As DataView
                Dim dvHocPhanChon As DataView
                ' Both branches end in the same calls: the term argument is mKy_thu when
                ' optHocPhanDungKy is checked and 0 otherwise, whatever optAn_LopDaPhan says.
                If optAn_LopDaPhan.Checked = 0 Then
                    If optHocPhanDungKy.checked = True Then
                        dvhocPhan = clsMonTC.HienThi_ESStkbPhamViDangKy_ChuyenNganh_DanhSach(mKy_dang_ky, TreeViewChuyenNganh1.ID_he, TreeViewChuyenNganh1.Khoa_hoc, mKy_thu, TreeViewChuyenNganh1.ID_dt).DefaultView
                        dvHocPhanChon = clsMonTC.HienThi_ESStkbPhamViDangKy_ChuyenNganh_DanhSach_DaPhanBo(mKy_dang_ky, TreeViewChuyenNganh1.ID_he, TreeViewChuyenNganh1.Khoa_hoc, mKy_thu, TreeViewChuyenNganh1.ID_dt).DefaultView
                    Else
                        ' 0 in place of mKy_thu means the lists are not limited to one term.
                        dvhocPhan = clsMonTC.HienThi_ESStkbPhamViDangKy_ChuyenNganh_DanhSach(mKy_dang_ky, TreeViewChuyenNganh1.ID_he, TreeViewChuyenNganh1.Khoa_hoc, 0, TreeViewChuyenNganh1.ID_dt).DefaultView
                        dvHocPhanChon = clsMonTC.HienThi_ESStkbPhamViDangKy_ChuyenNganh_DanhSach_DaPhanBo(mKy_dang_ky, TreeViewChuyenNganh1.ID_he, TreeViewChuyenNganh1.Khoa_hoc, 0, TreeViewChuyenNganh1.ID_dt).DefaultView
                    End If
                Else
                    dvhocPhan = clsMonTC.HienThi_ESStkbPhamViDangKy_ChuyenNganh_DanhSach(mKy_dang_ky, TreeViewChuyenNganh1.ID_he, TreeViewChuyenNganh1.Khoa_hoc, If(optHocPhanDungKy.Checked, mKy_thu, 0), TreeViewChuyenNganh1.ID_dt).DefaultView
                    dvHocPhanChon = clsMonTC.HienThi_ESStkbPhamViDangKy_ChuyenNganh_DanhSach_DaPhanBo(mKy_dang_ky, TreeViewChuyenNganh1.ID_he, TreeViewChuyenNganh1.Khoa_hoc, If(optHocPhanDungKy.Checked, mKy_thu, 0), TreeViewChuyenNganh1.ID_dt).DefaultView
                End If
                Dim i As Integer
                Dim sSQL As String
                Dim clsDanhmuc As New DanhMuc_Bussines
                ' Runs one query per row: the row's ID_dts list is cleaned by DanhSachSo, and the
                ' programs it names are joined into Chuyen_nganh_dk as Khoa_hoc-Ma_chuyen_nganh
                ' pairs. For example, ID_dts "3,5" matching rows (K45, AB) and (K46, CD) gives
                ' "K45-AB, K46-CD". An empty ID_dts becomes IN (NULL) and gives an empty label.
                For i = 0 To dvhocPhan.Count - 1
                    sSQL = "SELECT Ma_chuyen_nganh,Khoa_hoc FROM dmChuyenNganh a INNER JOIN PLAN_ChuongTrinhDaoTao b ON a.ID_chuyen_nganh=b.ID_chuyen_nganh WHERE ID_dt in (" & DanhSachSo(dvhocPhan(i)("ID_dts")) & ")"
                    Dim dtChuyenNganh As DataTable = clsDanhmuc.LoadDanhMuc(sSQL)
                    Dim chuyen_nganh_dk As String = ""
                    For j As Integer = 0 To dtChuyenNganh.Rows.Count - 1
                        If chuyen_nganh_dk.Trim <> "" Then
                            chuyen_nganh_dk &= ", " & dtChuyenNganh.Rows(j)("Khoa_hoc").ToString + "-" + dtChuyenNganh.Rows(j)("Ma_chuyen_nganh").ToString
                        Else
                            chuyen_nganh_dk = dtChuyenNganh.Rows(j)("Khoa_hoc").ToString + "-" + dtChuyenNganh.Rows(j)("Ma_chuyen_nganh").ToString
                        End If
                    Next
                    ' Every reload clears the ticks, so anything ticked before an Add, a Remove or
                    ' a view switch is lost.
                    dvhocPhan(i)("Chon") = False
                    dvhocPhan(i)("Chuyen_nganh_dk") = chuyen_nganh_dk
                Next
                ' The allocated list gets the same labelling, so both grids show which programs
                ' each class already serves.
                For i = 0 To dvHocPhanChon.Count - 1
                    sSQL = "SELECT Ma_chuyen_nganh,Khoa_hoc FROM dmChuyenNganh a INNER JOIN PLAN_ChuongTrinhDaoTao b ON a.ID_chuyen_nganh=b.ID_chuyen_nganh WHERE ID_dt in (" & DanhSachSo(dvHocPhanChon(i)("ID_dts")) & ")"
                    Dim dtChuyenNganh As DataTable = clsDanhmuc.LoadDanhMuc(sSQL)
                    Dim chuyen_nganh_dk As String = ""
                    For j As Integer = 0 To dtChuyenNganh.Rows.Count - 1
                        If chuyen_nganh_dk.Trim <> "" Then
                            chuyen_nganh_dk &= ", " & dtChuyenNganh.Rows(j)("Khoa_hoc").ToString + "-" + dtChuyenNganh.Rows(j)("Ma_chuyen_nganh").ToString
                        Else
                            chuyen_nganh_dk = dtChuyenNganh.Rows(j)("Khoa_hoc").ToString + "-" + dtChuyenNganh.Rows(j)("Ma_chuyen_nganh").ToString
                        End If
                    Next
                    dvHocPhanChon(i)("Chon") = False
                    dvHocPhanChon(i)("Chuyen_nganh_dk") = chuyen_nganh_dk
                Next


                grcHocPhan.DataSource = dvhocPhan
                grcHocPhanChon.DataSource = dvHocPhanChon
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Returns True when a row exposed by the view has both this ID_lop_tc and this ID_lop,
    ''' stopping at the first match. Rows hidden by the view's filter are not checked.
    ''' </summary>
    Function CheckExist(ByVal ID_lop_tc As Integer, ByVal ID_lop As Integer, ByVal dvMonTC As DataView) As Boolean
        For i As Integer = 0 To dvMonTC.Count - 1
            If dvMonTC(i)("ID_lop_tc") = ID_lop_tc And dvMonTC(i)("ID_lop") = ID_lop Then Return True
        Next
        Return False
    End Function

    Private Sub chkSelectAll1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll1.CheckedChanged
        Dim Dv As New DataView
        ' Ticks or unticks every row the left grid's view exposes, then rebinds so the grid shows
        ' the new values. An unbound or empty grid is left as it is.
        Dv = grvHocPhan.DataSource
        If Dv Is Nothing OrElse Dv.Count = 0 Then Exit Sub
        For i As Integer = 0 To Dv.Count - 1
            Dv.Item(i).Row.Item("Chon") = optAll1.Checked
        Next
        grcHocPhan.DataSource = Dv
    End Sub

    Private Sub optAll2_CheckedChanged(sender As Object, e As EventArgs) Handles optAll2.CheckedChanged
        Dim Dv As New DataView
        ' Does the same as the left-grid toggle, applied to the allocated list.
        Dv = grvHocPhanChon.DataSource
        If Dv Is Nothing OrElse Dv.Count = 0 Then Exit Sub
        For i As Integer = 0 To Dv.Count - 1
            Dv.Item(i).Row.Item("Chon") = optAll2.Checked
        Next
        grcHocPhanChon.DataSource = Dv
    End Sub
    Private Sub optShowHP_CheckedChanged(sender As Object, e As EventArgs) Handles optShowHP.CheckedChanged
        If optShowHP.Checked Then
            ' Builds a one-row-per-course view from the whole underlying table, without section
            ' columns such as ID_lop_tc; cmdAdd recognises this view by that missing column.
            ' Unchecking reloads the section list, which also clears the ticks.
            Dim Table_temp As DataTable = grvHocPhan.DataSource.Table
            Dim DistinctKey() As String = {"Chon", "ID_mon_tc", "Ky_hieu", "Ten_mon", "So_hoc_trinh", "ID_he", "Khoa_hoc", "ID_khoa", "ID_nganh", "ID_chuyen_nganh"}
            Dim dtDistinctData As DataTable = SelectDistinct(Table_temp, DistinctKey)
            grcHocPhan.DataSource = dtDistinctData.DefaultView
        Else
            trvLop_Select()
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub lorlaVia_PhamViDangKyLop_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If (e.KeyCode = Keys.Delete) Then
            Call HandleCombo_Delkey(Me)
        End If
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        ' Nothing is written unless a specialization node is chosen. The id that gets appended is
        ' the tree's ID_dt.
        If TreeViewChuyenNganh1.ID_chuyen_nganh > 0 Then
            Dim flagTrung As Boolean = False
            Dim dv As DataView = grvHocPhan.DataSource
            ' The course view (optShowHP) has one row per course and no section columns. A ticked
            ' course stands for all its sections: the sections are listed again and those of the
            ' ticked courses are ticked.
            If Not dv.Table.Columns.Contains("ID_lop_tc") Then
                Dim dvMon As DataView = dv
                ' trvLop_Select rebinds the grid and clears all ticks, so the section list is read
                ' back from the grid. Ticks are then copied by ID_mon_tc from the saved course
                ' table: if course 12 is ticked, every section with ID_mon_tc 12 is ticked.
                trvLop_Select()
                dv = grvHocPhan.DataSource
                For i As Integer = 0 To dv.Count - 1
                    dv(i)("Chon") = dvMon.Table.Select("Chon = True AND ID_mon_tc = " & dv(i)("ID_mon_tc")).Length > 0
                Next
            End If
            Dim sSQL As String = ""
            Dim clsDanhmuc As New DanhMuc_Bussines
            For i As Integer = 0 To dv.Count - 1
                If dv(i)("Chon") Then
                    ' Appends the program id to the stored list: "3,5" with ID_dt 8 becomes
                    ' "3,5,8", and an empty list becomes "8". Single quotes in the old value are
                    ' doubled so the SQL literal stays closed.
                    sSQL = "UPDATE PLAN_LopTinChi_TC SET ID_dts='" & If(dv(i)("ID_dts").ToString.Trim = "", "", dv(i)("ID_dts").ToString.Replace("'", "''") & ",") & TreeViewChuyenNganh1.ID_dt & "' " & " WHERE ID_lop_tc=" & dv(i)("ID_lop_tc")
                    clsDanhmuc.Execute(sSQL)
                End If
            Next

            ' Reloads so that both grids reflect the updated lists.
            trvLop_Select()
        Else
            mdlMsg.Thongbao("Bạn hãy chọn đối tượng để bổ sung", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If

    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        If TreeViewChuyenNganh1.ID_chuyen_nganh > 0 Then
            Dim dv As DataView = grvHocPhanChon.DataSource
            Dim sSQL As String = ""
            Dim clsDanhmuc As New DanhMuc_Bussines
            For i As Integer = 0 To dv.Count - 1

                If dv(i)("Chon") Then
                    ' Wrapping the list in commas makes only whole ids match: with ID_dt 8,
                    ' ",3,18,8,5," becomes ",3,18,5,", and 18 is left untouched. Replace works on
                    ' non-overlapping matches, so two adjacent copies of the id leave one behind.
                    ' CatChuoi_string then processes the comma-wrapped result before it is saved.
                    dv(i)("ID_dts") = Replace("," & dv(i)("ID_dts").ToString & ",", "," & TreeViewChuyenNganh1.ID_dt & ",", ",").ToString
                    dv(i)("ID_dts") = clsDanhmuc.CatChuoi_string(dv(i)("ID_dts").ToString)
                    sSQL = "UPDATE PLAN_LopTinChi_TC SET ID_dts='" & dv(i)("ID_dts").ToString.Replace("'", "''") & "' " & " WHERE ID_lop_tc=" & dv(i)("ID_lop_tc")
                    clsDanhmuc.Execute(sSQL)
                End If
            Next
            ' Reloads both grids from the database, replacing the row values edited in this view.
            trvLop_Select()
        End If

    End Sub


End Class
