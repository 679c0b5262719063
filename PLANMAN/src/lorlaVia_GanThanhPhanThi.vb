' Lets a user assign exam components to the credit classes of one exam period, where each
' assignment is a row of TCT_DotThi_Mon. The form links three grids: subjects of the period,
' loaded once; their classes, reloaded on subject focus for every checked subject or else the
' focused one; and the components of the focused class. Assigning and removing components write
' straight to the database. Both then call the two focus-changed handlers with Nothing arguments,
' class grid first, to refresh. A row with component 0 stands for a class with no component yet;
' assignment reuses it and removing the last listed component falls back to it.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports ESSConnect
Imports ESS.Objects
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports ESS.Business

Public Class lorlaVia_GanThanhPhanThi

    ''' <summary>
    ''' Exam period that the subject and class queries filter on; later writes take the period from
    ''' the class rows those queries returned.
    ''' </summary>
    Private mID_dot_thi As Integer
    Private mHoc_ky As Integer
    Private mNam_hoc As String
    ''' <summary>
    ''' False while Load binds the subject grid, so focus changes raised during that binding do not
    ''' query classes; set True once binding is done.
    ''' </summary>
    Private mLoad As Boolean
    Public Sub New(ID_dot_thi As Integer, Hoc_ky As Integer, Nam_hoc As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        mID_dot_thi = ID_dot_thi
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
    End Sub

    Private Sub lorlaVia_ChonMon_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Tag = False
            mLoad = False
            '-----------------------------------------------
            Dim dtMon As DataTable = ESSConnect.Connect.SelectTable("SELECT DISTINCT Convert(Bit,0) Chon, a.ID_mon, b.Ten_mon, b.Ky_hieu, a.So_tin_chi, a.ID_dot_thi " &
            vbCrLf & "FROM TCT_DotThi_Mon a JOIN  " &
            vbCrLf & "dmMonHoc b ON b.ID_mon = a.ID_mon " &
            vbCrLf & "WHERE ID_dot_thi = " & mID_dot_thi, False)
            ' Chon is a bit column starting at 0 so each subject shows an unticked box; DISTINCT
            ' collapses rows that share subject, credits and period into one.
            grcDanhSachMon.DataSource = dtMon
            mLoad = True
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub chkChonTatCa_CheckedChanged(sender As Object, e As EventArgs) Handles chkChonTatCa.CheckedChanged
        Try
            Dim dvDanhSach As DataView = CType(grvDanhSach.DataSource, DataView)
            Dim dtDanhSach As DataTable = GetFilteredGirdView(grvDanhSach).ToTable
            ' Only rows that pass the grid's current filter are ticked or unticked: each row of
            ' the full view is looked up by period, subject and class ids in the filtered copy.
            ' Errors are ignored.
            For i As Integer = 0 To dvDanhSach.Count - 1
                Dim drs() As DataRow = dtDanhSach.Select(String.Format("ID_dot_thi = {0} AND ID_mon = {1} AND ID_lop_tc = {2}",
                                        dvDanhSach.Item(i)("ID_dot_thi"), dvDanhSach.Item(i)("ID_mon"), dvDanhSach.Item(i)("ID_lop_tc")))
                If drs.Length > 0 Then dvDanhSach.Item(i)("Chon") = chkChonTatCa.Checked
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub grvDanhSachMon_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles grvDanhSachMon.FocusedRowChanged
        Try
            ' Both checks matter: Load keeps mLoad False, and a refresh called with Nothing
            ' arguments may find no focused row.
            If mLoad And Not IsNothing(grvDanhSachMon.GetFocusedDataRow) Then
                Dim dtChon As DataTable = GetChonGirdView(grvDanhSachMon)
                Dim lstID_mon As New List(Of Integer)
                ' Checked subjects take priority over focus. Example: subjects 5 and 7 checked
                ' give IN (5,7) and a grouped grid; nothing checked with focus on 5 gives IN (5).
                If dtChon.Rows.Count > 0 Then
                    For Each dr As DataRow In dtChon.Rows
                        If Not lstID_mon.Contains(CInt(dr!ID_mon)) Then lstID_mon.Add(CInt(dr!ID_mon))
                    Next
                Else
                    lstID_mon.Add(CInt(grvDanhSachMon.GetFocusedDataRow!ID_mon))
                End If
                ' So_thanh_phan_thi counts only rows with a component id above 0, so a placeholder
                ' row is not counted. The LEFT JOINs keep rows whose class id has no credit-class
                ' record, such as ID_lop_tc 0.
                Dim sCommand As String = String.Format("SELECT DISTINCT CONVERT(BIT,0) AS Chon, a.ID_dot_thi, a.ID_nguon_du_lieu, a.ID_mon, a.ID_hinh_thuc, a.ID_lop_tc, b.Ten_lop_hp, a.So_tin_chi, dbo.getListKhoaHoc(a.ID_lop_tc) AS Khoa_hoc, dbo.getListTenLopHC(a.ID_lop_tc) AS Ten_lops, " &
                        vbCrLf & "( " &
                         vbCrLf & "    SELECT COUNT(*) FROM TCT_DotThi_Mon tctmon WHERE tctmon.ID_dot_thi = a.ID_dot_thi AND tctmon.ID_mon = a.ID_mon AND tctmon.ID_lop_tc = a.ID_lop_tc AND tctmon.ID_thanh_phan_thi > 0 " &
                        vbCrLf & ") AS So_thanh_phan_thi, d.Ky_hieu, d.Ten_mon, CONCAT(d.Ky_hieu, ' - ', d.Ten_mon) Ten_mon_full " &
                        vbCrLf & "FROM TCT_DotThi_Mon a LEFT JOIN " &
                        vbCrLf & "PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc LEFT JOIN " &
                        vbCrLf & "Plan_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc JOIN " &
                        vbCrLf & "dmMonHoc d ON a.ID_mon = d.ID_mon " &
                        vbCrLf & "WHERE a.ID_dot_thi = {0} And a.ID_mon IN ({1}) " &
                        vbCrLf & "ORDER BY Khoa_hoc", mID_dot_thi, String.Join(",", lstID_mon))
                Dim dtLopTinChi As DataTable = ESSConnect.Connect.SelectTable(sCommand, False)
                grcDanhSach.DataSource = dtLopTinChi
                ' Column visibility is decided from the first row only; with no rows, visibility,
                ' grouping and caption keep their previous state.
                If dtLopTinChi.Rows.Count > 0 Then
                    If IsNumeric(dtLopTinChi.Rows(0)!ID_lop_tc.ToString) Then
                        ' A class id of 0 marks subject-level rows, so the class name, class list
                        ' and cohort columns are hidden.
                        If CInt(dtLopTinChi.Rows(0)!ID_lop_tc.ToString) = 0 Then
                            colTen_lop_hp.Visible = False
                            colTen_lops.Visible = False
                            colKhoa_hoc.Visible = False
                        Else
                            colTen_lop_hp.Visible = True
                            colTen_lops.Visible = True
                            colKhoa_hoc.Visible = True
                        End If
                    End If
                    ' Several subjects are grouped by the combined code and name column; a single
                    ' subject is named in the caption instead.
                    If lstID_mon.Count > 1 Then
                        colTen_mon_full.Visible = True
                        colTen_mon_full.GroupIndex = 0
                        grvDanhSach.ViewCaption = "....."
                    Else
                        colTen_mon_full.Visible = False
                        colTen_mon_full.GroupIndex = -1
                        grvDanhSach.ViewCaption = CStr(dtLopTinChi.Rows(0)!Ten_mon)
                    End If
                End If
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub btnGanThanhPhanThi_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnGanThanhPhanThi.ButtonClick
        Try
            ' The focused class is added when it is not among the checked ones, so a click with
            ' nothing checked still acts on it. Copying ItemArray requires dtChon to have the grid
            ' table's columns in the same order.
            Dim dtChon As DataTable = GetChonGirdView(grvDanhSach)
            Dim drLopTinChi As DataRow = grvDanhSach.GetFocusedDataRow
            If IsNothing(drLopTinChi) Then Exit Sub
            '--------------------------------------------------
            Dim drs() As DataRow = dtChon.Select(String.Format("ID_mon = {0} AND ID_lop_tc = {1}", drLopTinChi!ID_mon, drLopTinChi!ID_lop_tc))
            If drs.Length = 0 Then
                Dim drNew As DataRow = dtChon.NewRow
                drNew.ItemArray = drLopTinChi.ItemArray
                dtChon.Rows.Add(drNew)
            End If

            '----------------------------------------------
            Using lorlaVia_TCT_ChonThanhPhanThi As New lorlaVia_TCT_ChonThanhPhanThi
            lorlaVia_TCT_ChonThanhPhanThi.StartPosition = FormStartPosition.CenterScreen
            lorlaVia_TCT_ChonThanhPhanThi.ShowDialog()
            ' The dialog's Tag is read as confirmation; when it is False or Nothing, nothing is
            ' written.
            If lorlaVia_TCT_ChonThanhPhanThi.Tag Then
                Dim dtThanhPhanThiChon As DataTable = lorlaVia_TCT_ChonThanhPhanThi.GetThanhPhanThiChon
                For Each dr As DataRow In dtChon.Rows
                    ' Existing rows of this class, ordered by component id so that a 0 placeholder
                    ' comes first when component ids are not negative.
                    Dim dtDotThiMon As DataTable = ESSConnect.Connect.SelectTable(String.Format("SELECT a.* FROM TCT_DotThi_Mon a WHERE a.ID_dot_thi = {0} AND a.ID_mon = {1} AND a.ID_lop_tc = {2} ORDER BY a.ID_thanh_phan_thi", dr!ID_dot_thi, dr!ID_mon, dr!ID_lop_tc), False)
                    For Each drChon As DataRow In dtThanhPhanThiChon.Rows
                        drs = dtDotThiMon.Select(String.Format("ID_thanh_phan_thi = {0}", drChon!ID_thanh_phan_thi))
                        ' Components already on the class are skipped, so repeating an assignment
                        ' adds no duplicates.
                        If drs.Length = 0 Then
                            ' An unassigned first row is reused by update, and its in-memory copy
                            ' is changed too so the next selected component goes to the insert
                            ' branch instead of overwriting it. Example: a placeholder plus
                            ' components 3 and 4 gives that row set to 3 and a new row for 4.
                            If dtDotThiMon.Rows(0)!ID_thanh_phan_thi = 0 Then
                                ESSConnect.Connect.Execute(String.Format("UPDATE TCT_DotThi_Mon SET ID_thanh_phan_thi = {0} WHERE ID_dot_thi_mon = {1}", drChon!ID_thanh_phan_thi, dtDotThiMon.Rows(0)!ID_dot_thi_mon))
                                dtDotThiMon.Rows(0)!ID_thanh_phan_thi = drChon!ID_thanh_phan_thi
                            Else
                                Dim mID_dot_thi As Integer = CInt(dr!ID_dot_thi)
                                Dim mID_mon As Integer = CInt(dr!ID_mon)
                                Dim mID_lop_tc As Integer = CInt(dr!ID_lop_tc)
                                Dim ID_hinhThuc_chinhDinh As Integer = 1
                                ' Null or empty attributes from the class row are written as 0.
                                Dim mID_hinh_thuc As Integer = CInt(IIf(String.IsNullOrEmpty(dr!ID_hinh_thuc.ToString), 0, (dr!ID_hinh_thuc)))
                                Dim mID_nguon_du_lieu As Integer = CInt(IIf(String.IsNullOrEmpty(dr!ID_nguon_du_lieu.ToString), 0, (dr!ID_nguon_du_lieu)))
                                Dim mSo_tin_chi As Integer = CInt(IIf(String.IsNullOrEmpty(dr!So_tin_chi.ToString), 0, (dr!So_tin_chi)))
                                ' The new row copies period, subject, class, form, source and
                                ' credits from the class row, with [Group] fixed at 1.
                                ESSConnect.Connect.Execute(String.Format("INSERT INTO TCT_DotThi_Mon(ID_dot_thi, ID_mon, ID_lop_tc, ID_hinh_thuc, [Group], ID_thanh_phan_thi, ID_nguon_du_lieu, So_tin_chi) VALUES({0}, {1}, {2}, {3}, {4}, {5}, {6}, {7})", mID_dot_thi, mID_mon, mID_lop_tc, mID_hinh_thuc, ID_hinhThuc_chinhDinh, drChon!ID_thanh_phan_thi, mID_nguon_du_lieu, mSo_tin_chi))
                            End If

                        End If
                    Next
                Next

                Call SaveLog(701037, LoaiSuKien.Sua, mdlCommon.gobjUser.FullName & " thêm thành phần thi môn " & drLopTinChi!Ten_mon_full)
                ' The class grid is reloaded first so its rows and component counts are current,
                ' then the component grid for the focused class.
                grvDanhSachMon_FocusedRowChanged(Nothing, Nothing)
                grvDanhSach_FocusedRowChanged(Nothing, Nothing)
            End If
            End Using

        Catch ex As Exception
            ' Writes made earlier in the loop are not undone on an error, so both grids are
            ' reloaded to show what was saved.
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            grvDanhSachMon_FocusedRowChanged(Nothing, Nothing)
            grvDanhSach_FocusedRowChanged(Nothing, Nothing)
        End Try
    End Sub

    Private Sub btnXoaThanhPhan_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnXoaThanhPhan.ButtonClick
        Try
            Dim drLopTinChi As DataRow = grvDanhSach.GetFocusedDataRow
            Dim drThanhPhanThi As DataRow = grvDanhSachThanhPhanThi.GetFocusedDataRow
            If IsNothing(drThanhPhanThi) Then Exit Sub
            If MessageBox.Show("Xác nhận xoá hình thức thi cho môn này hay không ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' The count comes from the component grid, which lists only rows joined to
                ' dmThanhPhanThi.
                Dim dt As DataTable = CType(grvDanhSachThanhPhanThi.DataSource, DataView).ToTable()
                ' The last listed component is reset to 0 rather than deleted, so the class keeps
                ' its row in TCT_DotThi_Mon, stays in the class list and can be reused by
                ' assignment.
                If dt.Rows.Count = 1 Then
                    ESSConnect.Connect.Execute(String.Format("UPDATE TCT_DotThi_Mon SET ID_thanh_phan_thi = 0 WHERE ID_dot_thi_mon = {0}", drThanhPhanThi!ID_dot_thi_mon))
                Else
                    ESSConnect.Connect.Execute(String.Format("DELETE TCT_DotThi_Mon WHERE ID_dot_thi_mon = {0}", drThanhPhanThi!ID_dot_thi_mon))
                End If

                Call SaveLog(701037, LoaiSuKien.Xoa, mdlCommon.gobjUser.FullName & " xoá thành phần thi môn " & drLopTinChi!Ten_mon_full)
                grvDanhSachMon_FocusedRowChanged(Nothing, Nothing)
                grvDanhSach_FocusedRowChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grvDanhSach_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles grvDanhSach.FocusedRowChanged
        Try
            Dim drLopTinChi As DataRow = grvDanhSach.GetFocusedDataRow
            ' With no focused class the component grid is cleared.
            If IsNothing(drLopTinChi) Then grcDanhSachThanhPhanThi.DataSource = Nothing : Exit Sub
            ' The inner join drops rows whose component id has no entry in dmThanhPhanThi, such as
            ' a 0 placeholder when the catalogue has no id 0.
            Dim sCommand As String = String.Format("SELECT a.ID_dot_thi_mon, b.* FROM TCT_DotThi_Mon a JOIN " &
                vbCrLf & "dbo.dmThanhPhanThi b ON b.ID_thanh_phan_thi = a.ID_thanh_phan_thi " &
                vbCrLf & "WHERE a.ID_dot_thi = {0} And a.ID_mon = {1} And a.ID_lop_tc = {2}", drLopTinChi!ID_dot_thi, drLopTinChi!ID_mon, drLopTinChi!ID_lop_tc)
            Dim dtThanhPhanThi As DataTable = ESSConnect.Connect.SelectTable(sCommand, False)
            If dtThanhPhanThi.Rows.Count > 0 Then
                grvDanhSachThanhPhanThi.ViewCaption = String.Format("Có {0} thành phần thi", dtThanhPhanThi.Rows.Count)
            Else
                grvDanhSachThanhPhanThi.ViewCaption = "Không có thành phần thi"
            End If
            grcDanhSachThanhPhanThi.DataSource = dtThanhPhanThi
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Works like the class select-all, but subjects are matched on ID_mon alone; the ticks decide
    ''' which subjects the class grid loads on the next focus change.
    ''' </summary>
    Private Sub chkChonTatCaMon_CheckedChanged(sender As Object, e As EventArgs) Handles chkChonTatCaMon.CheckedChanged
        Try
            Dim dvDanhSach As DataView = CType(grvDanhSachMon.DataSource, DataView)
            Dim dtDanhSach As DataTable = GetFilteredGirdView(grvDanhSachMon).ToTable
            For i As Integer = 0 To dvDanhSach.Count - 1
                Dim drs() As DataRow = dtDanhSach.Select("ID_mon = " & dvDanhSach.Item(i)("ID_mon"))
                If drs.Length > 0 Then dvDanhSach.Item(i)("Chon") = chkChonTatCaMon.Checked
            Next
        Catch ex As Exception
        End Try
    End Sub
End Class
