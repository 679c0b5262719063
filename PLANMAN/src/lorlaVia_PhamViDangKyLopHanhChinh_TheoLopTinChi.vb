' Edits, for one Ky_dang_ky value, which ID_lop_tc entries are linked to the classes picked in the
' trvLop tree. Load reads Hoc_ky and Nam_hoc for that value, so the caller must set the public
' mKy_dang_ky before the form loads. Each tree selection stores the picked IDs in fields and fills
' two grids: grcHocPhanChon with entries already linked and grcHocPhan with candidates. cmdAdd and
' cmdRemove read those fields and grids, write each change through clsMonTC and then clear
' optShowHP, which reloads the grids through trvLop_Select if it was checked.
Imports DevExpress.XtraGrid.Views.Grid
Imports ESS

Public Class lorlaVia_PhamViDangKyLopHanhChinh_TheoLopTinChi
    Dim clsMonTC As New Bussines.MonTinChi_Bussines
    ''' <summary>
    ''' Starts False so trvLop_Select ignores the first selection event; every later selection loads
    ''' the grids.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' Comma list of class IDs from the tree; cmdAdd and cmdRemove loop over it. Left empty when
    ''' more than one ID_dt is picked.
    ''' </summary>
    Dim mID_lops As String = ""
    ''' <summary>
    ''' Set to 0 when the tree selection holds several values, which the list queries receive in
    ''' place of a single ID.
    ''' </summary>
    Dim mID_dt, mID_lop As Integer
    Dim ID_he As Integer = 0
    ''' <summary>
    ''' Read by the Load query, so it has to be assigned before the form is shown.
    ''' </summary>
    Public mKy_dang_ky As Integer = 0
    Dim mHoc_ky As Integer = 0
    Dim mNam_hoc As String = ""
    ''' <summary>
    ''' Updated only when optHocPhanDungKy is checked during a selection; cmdAdd reuses the last
    ''' stored value.
    ''' </summary>
    Dim mKy_thu As Integer = 0
    ''' <summary>
    ''' Always starts with "0", so the ID list passed to the query is never empty.
    ''' </summary>
    Dim ID_lop_tcs As String = "0"

    Private Sub lorlaVia_PhamViDangKyLop_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim clsDM As New Bussines.DanhMuc_Bussines
        Dim dt As DataTable
        Dim Sql As String
        ' The Load query stores Hoc_ky and Nam_hoc, which Ky_thu needs later; with no matching row
        ' they keep 0 and "".
        trvLop.HienThi_ESSTreeView()
        SetQuyenTruyCap(Nothing, cmdAdd, Nothing, cmdRemove)
        Sql = "SELECT * FROM PLAN_HocKyDangKy_TC WHERE  Ky_dang_ky=" & mKy_dang_ky
        dt = clsDM.LoadDanhMuc(Sql)
        If dt.Rows.Count > 0 Then
            mHoc_ky = dt.Rows(0)("Hoc_ky")
            mNam_hoc = dt.Rows(0)("Nam_hoc")
        End If
    End Sub

    Private Sub lorlaVia_PhamViDangKyLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Angle 90 runs the gradient from gBgColor1 at the top to gBgColor2 at the bottom; the
        ' brush is disposed once the fill is done.
        Dim aBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Width, Height), gBgColor1, gBgColor2, 90.0F)
        Dim aGraphics As Graphics = e.Graphics
        aGraphics.FillRectangle(aBrush, 0, 0, Width, Height)
        aBrush.Dispose()
    End Sub

    Private Sub trvLop_Select() Handles trvLop.TreeNodeSelected_
        Try
            ' The first selection event only sets Loader and returns without loading any rows.
            If Not Loader Then
                Loader = True
                Exit Sub
            ElseIf Loader = True Then

                ID_he = trvLop.ID_he
                ' A single ID_dt keeps its IDs; with several, mID_dt and mID_lop become 0 and
                ' mID_lops "", so cmdAdd and cmdRemove then act on no class.
                If trvLop.ID_dt_list.Split(",").Length = 1 Then
                    mID_dt = trvLop.ID_dt_list
                    If trvLop.ID_lop_list.Split(",").Length = 1 Then
                        mID_lop = trvLop.ID_lop_list
                    Else
                        mID_lop = 0
                    End If
                    mID_lops = trvLop.ID_lop_list
                Else
                    mID_dt = 0
                    mID_lop = 0
                    mID_lops = ""
                End If
                Dim Where As String = "1=1"
                Dim Dv, Dv1 As DataView
                ' Entries already linked to mID_lop; their IDs are turned into the exclusion list
                ' for the candidate query below.
                Dv1 = clsMonTC.HienThi_ESStkbPhamViDangKyLopChon_DanhSach(mKy_dang_ky, mID_lop).DefaultView
                ID_lop_tcs = "0"
                Dim ID_mon_tcs = "0"
                If optAn_LopDaPhan.Checked = False Then
                    ' Builds "0" plus each linked ID_lop_tc, e.g. linked 12 and 15 give "0,12,15".
                    For i As Integer = 0 To Dv1.Count - 1
                        ID_lop_tcs = ID_lop_tcs & "," & Dv1(i)("ID_lop_tc")
                    Next
                    If optHocPhanDungKy.Checked = True Then
                        ' When optHocPhanDungKy is unchecked, 0 is passed in place of mKy_thu.
                        mKy_thu = Ky_thu(mHoc_ky, mNam_hoc, trvLop.ID_he, trvLop.Khoa_hoc)
                        Dv = clsMonTC.HienThi_ESStkbPhamViDangKyLopPhanBo_DanhSach(mKy_dang_ky, mID_dt, trvLop.ID_lop, mKy_thu, ID_lop_tcs).DefaultView
                    Else
                        Dv = clsMonTC.HienThi_ESStkbPhamViDangKyLopPhanBo_DanhSach(mKy_dang_ky, mID_dt, trvLop.ID_lop, 0, ID_lop_tcs).DefaultView
                    End If
                Else
                    ' With optAn_LopDaPhan checked, the list is built from ID_mon_tc and
                    ' ID_lop_tcs stays "0", which cmdAdd relies on later.
                    For i As Integer = 0 To Dv1.Count - 1
                        ID_mon_tcs = ID_mon_tcs & "," & Dv1(i)("ID_mon_tc")
                    Next
                    If optHocPhanDungKy.Checked = True Then
                        mKy_thu = Ky_thu(mHoc_ky, mNam_hoc, trvLop.ID_he, trvLop.Khoa_hoc)
                        Dv = clsMonTC.HienThi_ESStkbPhamViDangKyLopPhanBo_DanhSach_LoaiMonTinChi(mKy_dang_ky, mID_dt, trvLop.ID_lop, mKy_thu, ID_mon_tcs).DefaultView
                    Else
                        Dv = clsMonTC.HienThi_ESStkbPhamViDangKyLopPhanBo_DanhSach_LoaiMonTinChi(mKy_dang_ky, mID_dt, trvLop.ID_lop, 0, ID_mon_tcs).DefaultView
                    End If
                End If

                grcHocPhan.DataSource = Dv
                grcHocPhanChon.DataSource = Dv1
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Linear scan; true only when a row matches both IDs, e.g. (12, 3) does not match a row
    ''' holding (12, 4).
    ''' </summary>
    Function CheckExist(ByVal ID_lop_tc As Integer, ByVal ID_lop As Integer, ByVal dvMonTC As DataView) As Boolean
        Dim i As Integer
        For i = 0 To dvMonTC.Count - 1
            If dvMonTC(i)("ID_lop_tc") = ID_lop_tc And dvMonTC(i)("ID_lop") = ID_lop Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Sets Chon on every candidate row to the checkbox state; a null or empty view is skipped.
    ''' </summary>
    Private Sub chkSelectAll1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll1.CheckedChanged
        Dim Dv As New DataView
        Dv = grvHocPhan.DataSource
        Dim i As Integer
        If Dv Is Nothing OrElse Dv.Count = 0 Then
            Exit Sub
        End If
        For i = 0 To Dv.Count - 1
            Dv(i).Row("Chon") = optAll1.Checked
        Next
        grcHocPhan.DataSource = Dv
    End Sub

    ''' <summary>
    ''' Same as the handler above, applied to the grid of linked entries.
    ''' </summary>
    Private Sub optAll2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll2.CheckedChanged
        Dim Dv As New DataView
        Dv = grvHocPhanChon.DataSource
        Dim i As Integer
        If Dv Is Nothing OrElse Dv.Count = 0 Then
            Exit Sub
        End If
        For i = 0 To Dv.Count - 1
            Dv(i).Row("Chon") = optAll2.Checked
        Next
        grcHocPhanChon.DataSource = Dv
    End Sub

    ''' <summary>
    ''' Checked: the candidate grid shows one row per distinct combination of the listed columns,
    ''' which collapses entries down to one row per ID_mon_tc. Unchecked: trvLop_Select restores the
    ''' full list.
    ''' </summary>
    Private Sub optShowHP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optShowHP.CheckedChanged
        If optShowHP.Checked Then
            ' Assumes the grid's current source is a DataView, as set by trvLop_Select.
            Dim dt As DataTable = grvHocPhan.DataSource.Table
            Dim names() As String
            names = "Chon,ID_mon_tc,Ky_hieu,Ten_mon,So_hoc_trinh,ID_he,Khoa_hoc,ID_khoa,ID_nganh,ID_chuyen_nganh".Split(",")
            Dim dtDistinct As DataTable = SelectDistinct(dt, names)
            grcHocPhan.DataSource = dtDistinct.DefaultView
        Else
            trvLop_Select()
        End If
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub lorlaVia_PhamViDangKyLop_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim i As Integer
        Dim drTarget As DataRow
        ' Nothing is added unless the tree node carries an ID_chuyen_nganh above 0.
        If trvLop.ID_chuyen_nganh > 0 Then
            Dim ID_lop As Integer, strID_lop() As String
            strID_lop = mID_lops.Split(",")
            Dim Dv As New DataView
            Dim Dv1 As New DataView
            Dv = grvHocPhan.DataSource
            Dv1 = grvHocPhanChon.DataSource
            ' Each class ID in mID_lops gets its own copy of every checked entry.
            For q As Integer = 0 To strID_lop.Length - 1
                ID_lop = strID_lop(q)
                If optShowHP.Checked = False Then
                    For i = Dv.Count - 1 To 0 Step -1
                        ' IsDBNull is tested first with AndAlso; the later And evaluates both
                        ' sides, so CheckExist runs even for unchecked rows.
                        If Not IsDBNull(Dv(i)("Chon")) AndAlso (Dv(i)("Chon") And Not CheckExist(Dv(i)("ID_lop_tc"), ID_lop, Dv1)) Then
                            drTarget = Dv1.Table.NewRow
                            drTarget("Chon") = False
                            drTarget("ID_lop_tc") = Dv(i)("ID_lop_tc")
                            drTarget("ID_lop") = ID_lop
                            drTarget("Ky_hieu_lop_tc") = Dv(i)("Ky_hieu_lop_tc")
                            drTarget("Ten_mon") = Dv(i)("Ten_mon")
                            drTarget("So_tin_chi") = Dv(i)("So_tin_chi")
                            ' The grid row is added before the database write so the catch block
                            ' below can remove it again if the write fails.
                            Dv1.Table.Rows.Add(drTarget)

                            ' The database row is written only for ID_lop > 0 and when it does not
                            ' exist yet; if the save throws, the grid row is removed again and the
                            ' error message is shown.
                            Try
                                If ID_lop > 0 Then
                                    If clsMonTC.CheckExist_tkbPhamViDangKyLop(Dv(i)("ID_lop_tc"), ID_lop) = False Then
                                        clsMonTC.ThemMoi_ESStkbPhamViDangKyLop(Dv(i)("ID_lop_tc"), ID_lop)
                                    End If
                                End If
                            Catch ex As Exception
                                Dv1.Table.Rows.Remove(drTarget)
                                Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
                            End Try
                        End If
                    Next
                Else
                    ' Course mode: the full section list is reloaded and filtered by ID_mon_tc so
                    ' every section of each checked course is added, skipping a section already
                    ' listed for this class.
                    Dim Dv2 As DataView
                    ' Rebuilds the same candidate list trvLop_Select used, because the grid
                    ' currently holds the collapsed per-course rows without ID_lop_tc.
                    If optAn_LopDaPhan.Checked = False Then
                        If optHocPhanDungKy.Checked = True Then
                            Dv2 = clsMonTC.HienThi_ESStkbPhamViDangKyLopPhanBo_DanhSach(mKy_dang_ky, mID_dt, trvLop.ID_lop, mKy_thu, ID_lop_tcs).DefaultView
                        Else
                            Dv2 = clsMonTC.HienThi_ESStkbPhamViDangKyLopPhanBo_DanhSach(mKy_dang_ky, mID_dt, trvLop.ID_lop, 0, ID_lop_tcs).DefaultView
                        End If
                    Else
                        If optHocPhanDungKy.Checked = True Then
                            Dv2 = clsMonTC.HienThi_ESStkbPhamViDangKyLopPhanBo_DanhSach(mKy_dang_ky, mID_dt, trvLop.ID_lop, mKy_thu, "0").DefaultView
                        Else
                            Dv2 = clsMonTC.HienThi_ESStkbPhamViDangKyLopPhanBo_DanhSach(mKy_dang_ky, mID_dt, trvLop.ID_lop, 0, "0").DefaultView
                        End If
                    End If
                    Dim ID_mon_tc As Integer

                    For i = 0 To Dv.Count - 1
                        If Dv(i)("Chon") Then
                            ID_mon_tc = Dv(i)("ID_mon_tc")
                            ' The filter keeps every entry of one checked course, e.g. ID_mon_tc 7
                            ' keeps all rows whose ID_mon_tc is 7.
                            Dv2.RowFilter = "ID_mon_tc=" & ID_mon_tc
                            For j = 0 To Dv2.Count - 1
                                If CheckExist(Dv2(j)("ID_lop_tc"), ID_lop, Dv1) Then Continue For
                                drTarget = Dv1.Table.NewRow
                                drTarget("Chon") = False
                                drTarget("ID_lop_tc") = Dv2(j)("ID_lop_tc")
                                drTarget("ID_lop") = ID_lop
                                drTarget("Ky_hieu_lop_tc") = Dv2(j)("Ky_hieu_lop_tc")
                                drTarget("Ten_mon") = Dv2(j)("Ten_mon")
                                drTarget("So_tin_chi") = Dv2(j)("So_tin_chi")
                                Dv1.Table.Rows.Add(drTarget)

                                Try
                                    If ID_lop > 0 Then
                                        If clsMonTC.CheckExist_tkbPhamViDangKyLop(Dv2(j)("ID_lop_tc"), ID_lop) = False Then
                                            clsMonTC.ThemMoi_ESStkbPhamViDangKyLop(Dv2(j)("ID_lop_tc"), ID_lop)
                                        End If
                                    End If
                                Catch ex As Exception
                                    Dv1.Table.Rows.Remove(drTarget)
                                    Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
                                End Try
                            Next
                        End If
                    Next
                End If
                ' Commits the added rows in both tables so they no longer count as pending
                ' additions.
                Dv.Table.AcceptChanges()
                Dv1.Table.AcceptChanges()
            Next

        Else
            Thongbao("Bạn hãy chọn đối tượng để bổ sung", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
        ' If optShowHP was checked, clearing it raises its handler, which reloads both grids.
        optShowHP.Checked = False
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        Dim i As Integer
        Dim drTarget As DataRow
        ' Needs the same ID_chuyen_nganh check as cmdAdd before anything is removed.
        If trvLop.ID_chuyen_nganh > 0 Then
            Dim ID_lop As Integer, strID_lop() As String
            strID_lop = mID_lops.Split(",")
            For q As Integer = 0 To strID_lop.Length - 1
                ID_lop = strID_lop(q)
                Dim Dv, Dv1 As New DataView
                Dv = grvHocPhanChon.DataSource
                ' An empty grid leaves the whole handler, so optShowHP is not reset on that path.
                If Dv.Count = 0 Then
                    Exit Sub
                End If
                Dv1 = grvHocPhan.DataSource


                ' Walks backwards because Row.Delete drops the row from the view and shifts the
                ' indices that follow.
                For i = Dv.Count - 1 To 0 Step -1
                    If Not IsDBNull(Dv(i)("Chon")) AndAlso Dv(i)("Chon") Then
                        drTarget = Dv1.Table.NewRow
                        drTarget("Chon") = False
                        drTarget("ID_lop_tc") = Dv(i)("ID_lop_tc")
                        drTarget("Ky_hieu_lop_tc") = Dv(i)("Ky_hieu_lop_tc")
                        drTarget("Ten_mon") = Dv(i)("Ten_mon")
                        drTarget("So_tin_chi") = Dv(i)("So_tin_chi")
                        ' The delete uses the row's own ID_lop column, so the first pass removes
                        ' every checked row and later passes over mID_lops find none.
                        clsMonTC.Xoa_ESStkbPhamViDangKyLop(Dv(i)("ID_lop_tc"), Dv(i)("ID_lop"))
                        Dv(i).Row.Delete()
                    End If
                Next
                ' AcceptChanges removes the deleted rows from the table for good.
                Dv.Table.AcceptChanges()
                Dv1.Table.AcceptChanges()
            Next
        Else
            Thongbao("Bạn hãy chọn đối tượng để xóa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
        optShowHP.Checked = False
    End Sub

End Class
