' Manages stored pairs of ID_lop_tc and ID_lop for the classes picked in the trvLop tree, using
' two grids: grcHocPhan shows candidate rows and grcHocPhanChon shows pairs already stored through
' clsMonTC. Load reads Hoc_ky and Nam_hoc for mKy_dang_ky and only then sets Loader, which the
' tree, toolbar and filter handlers check before doing work. Selecting a node fills mID_dt,
' mID_lop and mID_lops, reloads both grids and applies the toolbar filter in
' HienThi_ESSMon_Tin_chi. cmdAdd and cmdRemove walk rows whose Chon flag is set, change the local
' tables and insert or delete each pair in the database for the IDs in mID_lops.
Imports DevExpress.XtraGrid.Views.Grid

Public Class lorlaVia_PhamViDangKyLop
    ''' <summary>
    ''' Replaced in EssToolBar1_ToolBarSelected_ by an instance built with mKy_dang_ky; later add
    ''' and remove calls go through whichever instance is current.
    ''' </summary>
    Private clsMonTC As New ESS.Bussines.MonTinChi_Bussines
    ''' <summary>
    ''' False until Load ends; while false, tree and toolbar handlers exit early and
    ''' HienThi_ESSMon_Tin_chi clears the candidate grid.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' Comma-separated ID_lop list of the selected node, or empty when the node spans several ID_dt
    ''' values; cmdAdd and cmdRemove repeat their work for each part.
    ''' </summary>
    Private mID_lops As String = ""
    Private mID_dt As Integer
    ''' <summary>
    ''' Set only when the node holds exactly one ID_lop, otherwise 0; it decides which stored pairs
    ''' grcHocPhanChon loads.
    ''' </summary>
    Dim mID_lop As Integer = 0
    Dim ID_he As Integer = 0
    ''' <summary>
    ''' Public so the caller can set it before the form loads, because Load and every clsMonTC list
    ''' call read it.
    ''' </summary>
    Public mKy_dang_ky As Integer = 0
    Dim mHoc_ky As Integer = 0
    Dim mNam_hoc As String = ""
    ''' <summary>
    ''' Computed only in trvLop_Select when optHocPhanDungKy is checked, then reused by the toolbar
    ''' handler and cmdAdd without being recomputed.
    ''' </summary>
    Dim mKy_thu As Integer = 0
    Private Sub lorlaVia_PhamViDangKyLop_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim clsDM As New ESS.Bussines.DanhMuc_Bussines
        trvLop.HienThi_ESSTreeView()
        SetQuyenTruyCap(Nothing, cmdAdd, Nothing, cmdRemove)

        Dim strSQL As String = "SELECT * FROM PLAN_HocKyDangKy_TC WHERE  Ky_dang_ky=" & mKy_dang_ky

        Dim dt As DataTable = clsDM.LoadDanhMuc(strSQL)
        ' With no matching row, mHoc_ky stays 0 and mNam_hoc stays empty, and both go to Ky_thu as
        ' they are.
        If dt.Rows.Count > 0 Then
            mHoc_ky = dt.Rows(0).Item("Hoc_ky")
            mNam_hoc = dt.Rows(0).Item("Nam_hoc")
        End If
        ' Set last, so node-selection events raised earlier, including any from filling the tree
        ' above, are ignored by trvLop_Select.
        Loader = True
    End Sub

    Private Sub lorlaVia_PhamViDangKyLop_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim mBrush As Brush
        ' The 90-degree angle makes the gradient run top to bottom across the whole form; the
        ' brush is disposed right after the fill.
        mBrush = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(mBrush, 0, 0, Me.Width, Me.Height)
        mBrush.Dispose()
    End Sub
    Private Sub trvLop_Select() Handles trvLop.TreeNodeSelected_
        Try
            If Loader = False Then Exit Sub

            ID_he = trvLop.ID_he
            EssToolBar1.cmbID_he.ComboBox.SelectedValue = trvLop.ID_he
            ' A node with ID_dt_list "5" gives mID_dt 5; with "5,7" all three class fields reset,
            ' so the chosen grid loads for ID 0 and add or remove have no IDs to use.
            Dim arrLop() As String = trvLop.ID_dt_list.Split(",")
            If arrLop.Length = 1 Then
                mID_dt = CInt(trvLop.ID_dt_list)
                ' With ID_lop_list "12,13", mID_lop becomes 0 but mID_lops keeps both, so add and
                ' remove still act on each class.
                Dim arr_lop_tc() As String = trvLop.ID_lop_list.Split(",")
                If arr_lop_tc.Length = 1 Then
                    mID_lop = CInt(trvLop.ID_lop_list)
                Else
                    mID_lop = 0
                End If
                mID_lops = trvLop.ID_lop_list
            Else
                mID_dt = 0
                mID_lop = 0
                mID_lops = ""
            End If

            Dim mFilterString As String = "1=1"

            Dim dv As DataView
            ' optHocPhanDungKy decides whether the list is limited by mKy_thu from Ky_thu or
            ' called with 0.
            If optHocPhanDungKy.Checked Then
                mKy_thu = Ky_thu(mHoc_ky, mNam_hoc, trvLop.ID_he, trvLop.Khoa_hoc)
                dv = clsMonTC.HienThi_ESStkbPhamViDangKyLopPhanBo_DanhSach(mKy_dang_ky, mID_dt, trvLop.ID_lop, mKy_thu, "0").DefaultView
            Else
                dv = clsMonTC.HienThi_ESStkbPhamViDangKyLopPhanBo_DanhSach(mKy_dang_ky, mID_dt, trvLop.ID_lop, 0, "0").DefaultView
            End If

            grcHocPhan.DataSource = dv
            grcHocPhanChon.DataSource = clsMonTC.HienThi_ESStkbPhamViDangKyLopChon_DanhSach(mKy_dang_ky, mID_lop).DefaultView
            ' The toolbar filter is applied to the freshly bound view, since a new view starts
            ' unfiltered.
            HienThi_ESSMon_Tin_chi()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Linear scan of the view as filtered; returns True only when one row matches both IDs, and
    ''' False on an empty view.
    ''' </summary>
    Function CheckExist(ByVal ID_lop_tc As Integer, ByVal ID_lop As Integer, ByVal dvMonTC As DataView) As Boolean
        For i As Integer = 0 To dvMonTC.Count - 1
            If dvMonTC(i)("ID_lop_tc") = ID_lop_tc And dvMonTC(i)("ID_lop") = ID_lop Then
                Return True
            End If
        Next
        Return False
    End Function
    Private Sub chkSelectAll1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll1.CheckedChanged
        Dim dv As New DataView
        dv = grvHocPhan.DataSource
        If dv Is Nothing Then Exit Sub
        Dim n As Integer = dv.Count
        If n = 0 Then Exit Sub
        For i = 0 To n - 1
            ' Only rows visible through the current RowFilter are changed; rebinding below
            ' refreshes the grid.
            dv(i).Row("Chon") = optAll1.Checked
        Next
        grcHocPhan.DataSource = dv
    End Sub
    Private Sub optAll2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll2.CheckedChanged
        Dim dv As New DataView
        dv = grvHocPhanChon.DataSource
        If dv Is Nothing Then Exit Sub
        Dim n As Integer = dv.Count
        If n = 0 Then Exit Sub
        For i = 0 To n - 1
            dv(i).Row("Chon") = optAll2.Checked
        Next
        grcHocPhanChon.DataSource = dv
    End Sub
    Private Sub optShowHP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optShowHP.CheckedChanged
        If optShowHP.Checked = True Then
            ' Distinct over these columns keeps ID_mon_tc but drops ID_lop_tc, so cmdAdd's other
            ' branch expands each checked row back into its ID_lop_tc rows; unchecking reruns
            ' trvLop_Select to restore the full list.
            Dim dt As DataTable = grvHocPhan.DataSource.Table

            ' The filter columns used by HienThi_ESSMon_Tin_chi are all kept here, so filtering
            ' still works on the distinct table.
            Dim arrFields As String() = "Chon,ID_mon_tc,Ky_hieu,Ten_mon,So_hoc_trinh,ID_he,Khoa_hoc,ID_khoa,ID_nganh,ID_chuyen_nganh".Split(",")
            Dim dt_new As DataTable = SelectDistinct(dt, arrFields)
            grcHocPhan.DataSource = dt_new.DefaultView
            HienThi_ESSMon_Tin_chi()
        Else
            trvLop_Select()
        End If
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub HienThi_ESSMon_Tin_chi()
        If Loader = False Then
            grcHocPhan.DataSource = Nothing
            Exit Sub
        End If
        Dim dv As DataView = grvHocPhan.DataSource
        ' Each toolbar value above 0 adds one AND term; 0 leaves that field open. With ID_he 2,
        ' Khoa_hoc 0 and optTruong checked the result is "1=1 AND ID_he=2 AND ID_khoa=0 AND
        ' ID_chuyen_nganh=0".
        dv.RowFilter = "1=1"
        Dim strFillter As String = "1=1"
        If EssToolBar1.ID_he > 0 Then
            strFillter = strFillter & " AND ID_he=" & EssToolBar1.ID_he.ToString
        End If
        If EssToolBar1.Khoa_hoc > 0 Then
            strFillter = strFillter & " AND Khoa_hoc=" & EssToolBar1.Khoa_hoc.ToString
        End If
        ' optTruong keeps only rows whose ID_khoa and ID_chuyen_nganh are both 0.
        If optTruong.Checked = True Then
            strFillter = strFillter & " AND ID_khoa=0"
            strFillter = strFillter & " AND ID_chuyen_nganh=0"
        Else
            ' When the tree node already carries an ID_khoa, the toolbar ID_khoa is not added and
            ' only ID_chuyen_nganh can narrow the list.
            If trvLop.ID_khoa > 0 Then
                If EssToolBar1.ID_chuyen_nganh > 0 Then
                    strFillter = strFillter & " AND ID_chuyen_nganh=" & EssToolBar1.ID_chuyen_nganh.ToString
                End If
            Else
                If EssToolBar1.ID_khoa > 0 Then
                    strFillter = strFillter & " AND ID_khoa=" & EssToolBar1.ID_khoa.ToString
                End If
                If EssToolBar1.ID_chuyen_nganh > 0 Then
                    strFillter = strFillter & " AND ID_chuyen_nganh=" & EssToolBar1.ID_chuyen_nganh.ToString
                End If
            End If
        End If
        dv.RowFilter = strFillter
        grcHocPhan.DataSource = dv
    End Sub

    Private Sub optTruong_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTruong.CheckedChanged
        ' Runs on every change of checked state, including unchecking; optKhoa_CheckedChanged is
        ' what enables the combos again.
        EssToolBar1.cmbID_khoa.ComboBox.SelectedIndex = -1
        EssToolBar1.cmbID_chuyen_nganh.ComboBox.SelectedIndex = -1
        EssToolBar1.cmbID_khoa.ComboBox.Enabled = False
        EssToolBar1.cmbID_chuyen_nganh.ComboBox.Enabled = False
    End Sub

    Private Sub optKhoa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optKhoa.CheckedChanged
        ' Enabled before the Loader check so the combos come back even before Load ends.
        EssToolBar1.cmbID_khoa.ComboBox.Enabled = True
        EssToolBar1.cmbID_chuyen_nganh.ComboBox.Enabled = True
        Try
            If Loader = False Then Exit Sub
            If optKhoa.Checked = True Then
                ' Pre-fills the toolbar ID_khoa from the node so the filter matches the selected
                ' class.
                If trvLop.ID_khoa > 0 Then
                    EssToolBar1.cmbID_khoa.ComboBox.SelectedValue = trvLop.ID_khoa
                End If
            End If
            ' Reapplies the filter whether optKhoa became checked or unchecked.
            HienThi_ESSMon_Tin_chi()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub lorlaVia_PhamViDangKyLop_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Delete is passed first to the form and then to the toolbar.
            HandleCombo_Delkey(Me)
        End If
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(EssToolBar1)
        End If
    End Sub
    Private Sub EssToolBarTC1_ToolBarSelected_()
        'Chọn khoa
        If Loader = False Then Exit Sub
        If mKy_dang_ky > 0 Then
            EssToolBar1.cmbID_he.ComboBox.SelectedIndex = -1
        End If
    End Sub

    Private Sub EssToolBar1_ToolBarSelected_() Handles EssToolBar1.ToolBarSelected_
        'Chọn ngành
        If Loader = False Then Exit Sub
        If mKy_dang_ky > 0 Then
            ' Reloads with mID_dt, mID_lop and mKy_thu from the last tree selection rather than
            ' from the toolbar.
            clsMonTC = New ESS.Bussines.MonTinChi_Bussines(mKy_dang_ky)
            Dim mID_dt_list As String = trvLop.ID_dt_list
            Dim mFilterString As String = "1=1"
            Dim dv As DataView
            If optHocPhanDungKy.Checked Then
                dv = clsMonTC.HienThi_ESStkbPhamViDangKyLopPhanBo_DanhSach(mKy_dang_ky, mID_dt, trvLop.ID_lop, mKy_thu, "0").DefaultView
            Else
                dv = clsMonTC.HienThi_ESStkbPhamViDangKyLopPhanBo_DanhSach(mKy_dang_ky, mID_dt, trvLop.ID_lop, 0, "0").DefaultView
            End If

            grcHocPhan.DataSource = dv
            grcHocPhanChon.DataSource = clsMonTC.HienThi_ESStkbPhamViDangKyLopChon_DanhSach(mKy_dang_ky, mID_lop).DefaultView
            HienThi_ESSMon_Tin_chi()
        End If
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' Adding needs a tree node with an ID_chuyen_nganh; otherwise only a message is shown.
        If trvLop.ID_chuyen_nganh > 0 Then
            Dim arrLop() As String = mID_lops.Split(",")
            Dim dv1 As New DataView
            Dim dv2 As New DataView
            dv1 = grvHocPhan.DataSource
            dv2 = grvHocPhanChon.DataSource
            Dim dr As DataRow
            For j As Integer = 0 To arrLop.Length - 1
                Dim mID_Lop_loop As Integer = CInt(arrLop(j))
                If optShowHP.Checked = False Then
                    ' A row is copied when Chon is set and the pair for this class is not yet in
                    ' the chosen table.
                    For i As Integer = dv1.Count - 1 To 0 Step -1
                        If IsDBNull(dv1(i)("Chon")) = False AndAlso dv1(i)("Chon") And CheckExist(dv1(i)("ID_lop_tc"), mID_Lop_loop, dv2) = False Then
                            ' The local row is added before the database insert; if the insert
                            ' throws, it is removed so the grid matches what was saved.
                            dr = dv2.Table.NewRow
                            dr("Chon") = False
                            dr("ID_lop_tc") = dv1(i)("ID_lop_tc")
                            dr("ID_lop") = mID_Lop_loop
                            dr("Ky_hieu_lop_tc") = dv1(i)("Ky_hieu_lop_tc")
                            dr("Ten_mon") = dv1(i)("Ten_mon")
                            dr("So_tin_chi") = dv1(i)("So_tin_chi")
                            dv2.Table.Rows.Add(dr)
                            'THEM DANH SACH DANG KY
                            Try
                                ' IDs of 0 or less are not sent to the database, and existing
                                ' pairs are checked there because the chosen grid may hold another
                                ' class's rows.
                                If mID_Lop_loop > 0 Then
                                    If clsMonTC.CheckExist_tkbPhamViDangKyLop(dv1(i)("ID_lop_tc"), mID_Lop_loop) = False Then
                                        clsMonTC.ThemMoi_ESStkbPhamViDangKyLop(dv1(i)("ID_lop_tc"), mID_Lop_loop)
                                    End If
                                End If
                            Catch ex As Exception
                                dv2.Table.Rows.Remove(dr)
                            End Try
                        End If
                    Next
                Else
                    ' Distinct mode: the full list is reloaded with the same arguments as
                    ' trvLop_Select so each checked ID_mon_tc can map to its ID_lop_tc rows.
                    Dim dvMonTC As DataView
                    If optHocPhanDungKy.Checked Then
                        dvMonTC = clsMonTC.HienThi_ESStkbPhamViDangKyLopPhanBo_DanhSach(mKy_dang_ky, mID_dt, trvLop.ID_lop, mKy_thu, "0").DefaultView
                    Else
                        dvMonTC = clsMonTC.HienThi_ESStkbPhamViDangKyLopPhanBo_DanhSach(mKy_dang_ky, mID_dt, trvLop.ID_lop, 0, "0").DefaultView
                    End If
                    For i As Integer = 0 To dv1.Count - 1
                        If dv1(i)("Chon") Then
                            Dim ID_mon_tc As Integer = dv1(i)("ID_mon_tc")
                            ' Same view object as dvMonTC, so each checked row replaces the
                            ' RowFilter rather than stacking it; a subject with three ID_lop_tc
                            ' rows yields three pairs per class.
                            Dim dvMonTC_Loc As DataView = dvMonTC
                            dvMonTC_Loc.RowFilter = "ID_mon_tc=" & ID_mon_tc
                            For k As Integer = 0 To dvMonTC_Loc.Count - 1
                                If CheckExist(dvMonTC_Loc(k)("ID_lop_tc"), mID_Lop_loop, dv2) Then Continue For
                                dr = dv2.Table.NewRow
                                dr("Chon") = False
                                dr("ID_lop_tc") = dvMonTC_Loc(k)("ID_lop_tc")
                                dr("ID_lop") = mID_Lop_loop
                                dr("Ky_hieu_lop_tc") = dvMonTC_Loc(k)("Ky_hieu_lop_tc")
                                dr("Ten_mon") = dvMonTC_Loc(k)("Ten_mon")
                                dr("So_tin_chi") = dvMonTC_Loc(k)("So_tin_chi")
                                dv2.Table.Rows.Add(dr)
                                'THEM DANH SACH DANG KY
                                Try
                                    If mID_Lop_loop > 0 Then
                                        If clsMonTC.CheckExist_tkbPhamViDangKyLop(dvMonTC_Loc(k)("ID_lop_tc"), mID_Lop_loop) = False Then
                                            clsMonTC.ThemMoi_ESStkbPhamViDangKyLop(dvMonTC_Loc(k)("ID_lop_tc"), mID_Lop_loop)
                                        End If
                                    End If
                                Catch ex As Exception
                                    dv2.Table.Rows.Remove(dr)
                                End Try
                            Next
                        End If
                    Next
                End If
                ' Commits the added rows per class so the tables hold no pending changes.
                dv1.Table.AcceptChanges()
                dv2.Table.AcceptChanges()
            Next
        Else
            Thongbao("Bạn hãy chọn đối tượng để bổ sung", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
        ' Unchecking raises CheckedChanged and reloads both grids from the database through
        ' trvLop_Select; if it was already unchecked, no reload happens.
        optShowHP.Checked = False
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        If trvLop.ID_chuyen_nganh > 0 Then
            Dim arrLop() As String = mID_lops.Split(",")
            For j As Integer = 0 To arrLop.Length - 1
                Dim mID_Lop_loop As Integer = CInt(arrLop(j))
                Dim dv1 As New DataView
                Dim dv2 As New DataView
                dv1 = grvHocPhanChon.DataSource
                ' An empty chosen grid ends the whole handler, not just this class.
                If dv1.Count = 0 Then Exit Sub
                dv2 = grvHocPhan.DataSource
                Dim dr As DataRow
                ' Walks backwards because a deleted row leaves the view, which would shift later
                ' indexes.
                For i As Integer = dv1.Count - 1 To 0 Step -1
                    If IsDBNull(dv1(i)("Chon")) = False AndAlso dv1(i)("Chon") Then
                        dr = dv2.Table.NewRow
                        dr("Chon") = False
                        dr("ID_lop_tc") = dv1(i)("ID_lop_tc")
                        dr("Ky_hieu_lop_tc") = dv1(i)("Ky_hieu_lop_tc")
                        dr("Ten_mon") = dv1(i)("Ten_mon")
                        dr("So_tin_chi") = dv1(i)("So_tin_chi")
                        ' Deletes using the row's own ID_lop, so checked rows are removed in the
                        ' first pass and later IDs from mID_lops find none.
                        clsMonTC.Xoa_ESStkbPhamViDangKyLop(dv1(i)("ID_lop_tc"), dv1(i)("ID_lop"))
                        dv1(i).Row.Delete()
                    End If
                Next
                dv1.Table.AcceptChanges()
                dv2.Table.AcceptChanges()
            Next
        Else
            Thongbao("Bạn hãy chọn đối tượng để xóa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
        ' Same reload as at the end of cmdAdd_Click when optShowHP was checked.
        optShowHP.Checked = False
    End Sub

End Class
