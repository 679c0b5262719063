' Edits a grid of scheduled events grouped into credit sections, and narrows the lookup lists
' through cascading filter choices. The event and section buttons each take a copy of the grid's
' view, change the copy, sort it by section then event ID and rebind the grid to it, so the grid
' changes only once the copy is rebound. The filter handlers share the mLoad flag: each clears it
' while it refills dependent lookups, so the change events those refills raise do nothing, and
' sets it again after FillMon and FillLop. The week pickers write straight into the bound view for
' every checked row.
Imports ESS
Imports ESSConnect
Imports DataAccess
Imports ESSUtility
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraTab


Partial Public Class lorlaVia_ThemLopTinChi
    Inherits System.Windows.Forms.Form


#Region " Themlophocphan"
    ''' <summary>
    ''' Adds one more event to the focused section by cloning the focused row. The event takes the
    ''' next ID within that section only, so IDs restart for each section.
    ''' </summary>
    Private Sub btnThemSk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThemSk.Click
        Try
            ' ToTable makes a detached copy, so a throw anywhere before the rebind leaves the grid
            ' as it was.
            Dim dtSuKien As DataTable = CType(grvDanhSachLopSuKien.DataSource, DataView).ToTable
            Dim ID_lop_tc As Integer = grvDanhSachLopSuKien.GetFocusedDataRow()("ID_lop_tc")
            Dim rowSuKien() As DataRow = dtSuKien.Select("ID_lop_tc = " & ID_lop_tc)

            Dim drSuKien As DataRow = dtSuKien.NewRow

            drSuKien.ItemArray = grvDanhSachLopSuKien.GetFocusedDataRow().ItemArray
            ' The maximum is taken over this section's rows only. For example, if getMaxFilter
            ' gives 2 for a section whose events have IDs 1 and 2, the clone gets ID 3 and Sk
            ' "#3".
            drSuKien("ID") = getMaxFilter(rowSuKien, "ID") + 1
            drSuKien("Sk") = "#" & drSuKien("ID").ToString

            dtSuKien.Rows.Add(drSuKien)

            ' The new row is appended at the end of the table, so sorting here puts it back beside
            ' its section before the grid is rebound.
            dtSuKien.DefaultView.Sort = "ID_lop_tc,ID"
            grcDanhSachLopSuKien.DataSource = dtSuKien.DefaultView.ToTable
            ' The section's event count has changed, so its period total is recomputed.
            TinhTongTiet(ID_lop_tc)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Removes the focused event, matched by both section and event ID, because event IDs repeat
    ''' across sections.
    ''' </summary>
    Private Sub btnXoaSk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXoaSk.Click
        Try
            Dim dtSuKien As DataTable = CType(grvDanhSachLopSuKien.DataSource, DataView).ToTable
            Dim ID_lop_tc As Integer = grvDanhSachLopSuKien.GetFocusedDataRow()("ID_lop_tc")
            Dim ID As Integer = grvDanhSachLopSuKien.GetFocusedDataRow()("ID")
            ' The loop runs backward so that RemoveAt does not shift rows the loop has yet to
            ' visit. Every row matching the pair is removed, including duplicates.
            For i = dtSuKien.Rows.Count - 1 To 0 Step -1
                If dtSuKien.Rows(i)("ID_lop_tc") = ID_lop_tc And dtSuKien.Rows(i)("ID") = ID Then
                    dtSuKien.Rows.RemoveAt(i)
                End If
            Next
            dtSuKien.DefaultView.Sort = "ID_lop_tc,ID"
            grcDanhSachLopSuKien.DataSource = dtSuKien.DefaultView.ToTable
            TinhTongTiet(ID_lop_tc)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Duplicates the whole focused section: each of its event rows is copied into one new section
    ''' under a new numbered name.
    ''' </summary>
    Private Sub btnThemLop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThemLop.Click
        Try
            Dim dtSuKien As DataTable = CType(grvDanhSachLopSuKien.DataSource, DataView).ToTable
            ' Distinct section IDs give the base for the new section ID.
            Dim dtLop As DataTable = dtSuKien.DefaultView.ToTable(True, "ID_lop_tc")
            ' Distinct (section, subject) pairs let rowMon count how many sections the focused
            ' subject already has. With 2 such sections, the copy is named "<Ky_hieu> 3", or the
            ' next number that no section of the subject uses yet.
            Dim dtMonCungKyHieu As DataTable = dtSuKien.DefaultView.ToTable(True, "ID_lop_tc", "ID_mon")
            Dim ID_lop_tc As Integer = grvDanhSachLopSuKien.GetFocusedDataRow()("ID_lop_tc")
            Dim ltLop() As DataRow = dtSuKien.Select("ID_lop_tc = " & ID_lop_tc)
            Dim rowMon() As DataRow = dtMonCungKyHieu.Select("ID_mon = " & grvDanhSachLopSuKien.GetFocusedDataRow()("ID_mon"))
            Dim soLop As Integer = rowMon.Length + 1
            ' Every event row of the subject is scanned. A name is taken if any row of the subject
            ' already carries it.
            Dim drsMon = dtSuKien.Select("ID_mon = " & grvDanhSachLopSuKien.GetFocusedDataRow()("ID_mon"))
            Do While drsMon.Any(Function(r) r("Ten_lop_hp").ToString = grvDanhSachLopSuKien.GetFocusedDataRow()("Ky_hieu") & " " & soLop)
                soLop += 1
            Loop
            For i = 0 To ltLop.Length - 1
                Dim drLop As DataRow = dtSuKien.NewRow
                drLop.ItemArray = ltLop(i).ItemArray
                ' dtLop is not changed inside the loop, so every copied row gets the same new
                ' section ID, one more than the current maximum.
                drLop("ID_lop_tc") = getMaxFilter(dtLop, "ID_lop_tc") + 1
                drLop("Ten_lop_hp") = grvDanhSachLopSuKien.GetFocusedDataRow()("Ky_hieu") & " " & soLop
                dtSuKien.Rows.Add(drLop)
            Next
            dtSuKien.DefaultView.Sort = "ID_lop_tc,ID"
            grcDanhSachLopSuKien.DataSource = dtSuKien.DefaultView.ToTable
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Deletes the focused section together with all of its event rows.
    ''' </summary>
    Private Sub btnXoaLop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXoaLop.Click
        Try
            Dim dtSuKien As DataTable = CType(grvDanhSachLopSuKien.DataSource, DataView).ToTable
            Dim ID_lop_tc As Integer = grvDanhSachLopSuKien.GetFocusedDataRow()("ID_lop_tc")
            For i = dtSuKien.Rows.Count - 1 To 0 Step -1
                If dtSuKien.Rows(i)("ID_lop_tc") = ID_lop_tc Then
                    dtSuKien.Rows.RemoveAt(i)
                End If
            Next
            dtSuKien.DefaultView.Sort = "ID_lop_tc,ID"
            grcDanhSachLopSuKien.DataSource = dtSuKien.DefaultView.ToTable
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "EditValue"
    ''' <summary>
    ''' Also handles luID_co_so, yet only luID_he's value is read. A change to either one does
    ''' nothing until luID_he holds a numeric value.
    ''' </summary>
    Private Sub luID_he_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles luID_he.EditValueChanged, luID_co_so.EditValueChanged
        If mLoad = True And IsNumeric(luID_he.EditValue) Then
            ' While mLoad is False, the other filter handlers skip their work, so refilling
            ' luKhoa_hoc here does not start its own cascade.
            mLoad = False
            ' The cohort year serves as both key and display text of the lookup.
            Dim sSQL As String = "SELECT DISTINCT Khoa_hoc AS ID, Khoa_hoc " & _
                                  " FROM STU_Lop WHERE ID_he = " & Me.luID_he.EditValue & " ORDER BY Khoa_hoc"
            Dim dtKhoaHoc As DataTable = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            Dim lstColumn As New List(Of LookUpColumn_Info)(New LookUpColumn_Info() {
                        New LookUpColumn_Info("Khoa_hoc", "Khóa học", 100)})
            FillLookupEdit(luKhoa_hoc, dtKhoaHoc, "ID", "Khoa_hoc", lstColumn, 500, DevExpress.XtraEditors.Controls.SearchMode.AutoFilter)

            FillMon()
            FillLop()
            mLoad = True
        End If
    End Sub
    Private Sub luID_khoa_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles luID_khoa.EditValueChanged
        If mLoad = True And IsNumeric(luID_khoa.EditValue) Then
            mLoad = False
            ' A major picked under the previous faculty does not narrow the new lists.
            luID_chuyen_nganh.EditValue = Nothing
            ' Starting both queries with WHERE 1=1 lets each optional filter be appended as " AND
            ' ...". For example, with system 1 and faculty 3 the year query becomes "... WHERE 1=1
            ' AND ID_he = 1 AND ID_khoa = 3 ORDER BY Khoa_hoc".
            Dim sSQL As String = "SELECT DISTINCT Khoa_hoc AS ID, Khoa_hoc FROM STU_Lop WHERE 1=1"
            ' Majors are joined to STU_Lop, so a major is listed only if some class under the
            ' chosen filters uses it.
            Dim sSQL1 As String = "SELECT DISTINCT a.ID_chuyen_nganh, a.Ma_chuyen_nganh, a.Chuyen_nganh FROM dmChuyenNganh a JOIN STU_Lop b On b.ID_chuyen_nganh = a.ID_chuyen_nganh WHERE 1=1 "
            If IsNumeric(luID_he.EditValue) Then
                sSQL &= " AND ID_he = " & luID_he.EditValue
                sSQL1 &= " AND b.ID_he = " & luID_he.EditValue
            End If
            If IsNumeric(luID_khoa.EditValue) Then
                sSQL &= " AND ID_khoa = " & luID_khoa.EditValue
                sSQL1 &= " AND b.ID_khoa = " & luID_khoa.EditValue
            End If
            If IsNumeric(luID_chuyen_nganh.EditValue) Then
                sSQL &= " AND ID_chuyen_nganh = " & luID_chuyen_nganh.EditValue
                sSQL1 &= " AND b.ID_chuyen_nganh = " & luID_chuyen_nganh.EditValue
            End If
            sSQL &= " ORDER BY Khoa_hoc"
            Dim dtKhoaHoc As DataTable = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            Dim lstKHColumn As New List(Of LookUpColumn_Info)(New LookUpColumn_Info() {
                        New LookUpColumn_Info("Khoa_hoc", "Khóa học", 100)})
            FillLookupEdit(luKhoa_hoc, dtKhoaHoc, "ID", "Khoa_hoc", lstKHColumn, 500, DevExpress.XtraEditors.Controls.SearchMode.AutoFilter)

            Dim dtChuyenNganh As DataTable = Connect.SelectTable(sSQL1, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            Dim lstCNColumn As New List(Of LookUpColumn_Info)(New LookUpColumn_Info() {
                        New LookUpColumn_Info("Ma_chuyen_nganh", "Mã chuyên ngành", 50),
                        New LookUpColumn_Info("Chuyen_nganh", "Chuyên ngành", 200)})
            FillLookupEdit(luID_chuyen_nganh, dtChuyenNganh, "ID_chuyen_nganh", "Chuyen_nganh", lstCNColumn, 500, DevExpress.XtraEditors.Controls.SearchMode.AutoFilter)

            FillMon()
            FillLop()

            mLoad = True
        End If
    End Sub

    ''' <summary>
    ''' Narrows the majors to those that have classes in the chosen cohort year, within whichever
    ''' system and faculty are set. Unlike the faculty handler, it keeps the current major
    ''' selection.
    ''' </summary>
    Private Sub luKhoa_hoc_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles luKhoa_hoc.EditValueChanged
        If mLoad = True And IsNumeric(luKhoa_hoc.EditValue) Then
            mLoad = False
            Dim sSQL As String = "SELECT DISTINCT a.ID_chuyen_nganh, a.Ma_chuyen_nganh, a.Chuyen_nganh FROM dmChuyenNganh a JOIN STU_Lop b On b.ID_chuyen_nganh = a.ID_chuyen_nganh WHERE 1=1 "
            If IsNumeric(luID_he.EditValue) Then sSQL &= " AND b.ID_he = " & luID_he.EditValue
            If IsNumeric(luID_khoa.EditValue) Then sSQL &= " AND b.ID_khoa = " & luID_khoa.EditValue
            If IsNumeric(luKhoa_hoc.EditValue) Then sSQL &= " AND b.Khoa_hoc = " & luKhoa_hoc.EditValue

            Dim dtChuyenNganh As DataTable = Connect.SelectTable(sSQL, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            Dim lstCNColumn As New List(Of LookUpColumn_Info)(New LookUpColumn_Info() {
                        New LookUpColumn_Info("Ma_chuyen_nganh", "Mã chuyên ngành", 50),
                        New LookUpColumn_Info("Chuyen_nganh", "Chuyên ngành", 200)})
            FillLookupEdit(luID_chuyen_nganh, dtChuyenNganh, "ID_chuyen_nganh", "Chuyen_nganh", lstCNColumn, 500, DevExpress.XtraEditors.Controls.SearchMode.AutoFilter)

            FillMon()
            FillLop()
            mLoad = True
        End If
    End Sub
    ''' <summary>
    ''' Does not clear mLoad. It refreshes only the subject and class lists, which depend on the
    ''' major.
    ''' </summary>
    Private Sub luID_chuyen_nganh_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles luID_chuyen_nganh.EditValueChanged
        If mLoad = True And IsNumeric(luID_chuyen_nganh.EditValue) Then
            FillMon()
            FillLop()
        End If
    End Sub

#End Region
#Region "KeyDown"
    ''' <summary>
    ''' Pressing Delete clears the filter. Its change handler then ignores the non-numeric value, so
    ''' the dependent lists keep their current contents.
    ''' </summary>
    Private Sub luID_khoa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles luID_khoa.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                luID_khoa.EditValue = Nothing
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub luKhoa_hoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles luKhoa_hoc.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                luKhoa_hoc.EditValue = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub luID_chuyen_nganh_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles luID_chuyen_nganh.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                luID_chuyen_nganh.EditValue = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub luID_he_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles luID_he.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                luID_he.EditValue = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Sub luID_co_so_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles luID_co_so.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                luID_co_so.EditValue = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Grid: Tuần"

    ''' <summary>
    ''' Applies the picked start week to every row whose Chon box is checked, not only to the
    ''' focused row.
    ''' </summary>
    Private Sub luTuTuan_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles luTuTuan.EditValueChanged
        Try
            Dim editor As DevExpress.XtraEditors.LookUpEdit = CType(sender, DevExpress.XtraEditors.LookUpEdit)
            ' The lookup's source row supplies the calendar date for the chosen week. If no row
            ' matches, reading it throws and the handler stops silently.
            Dim row As Object = editor.Properties.GetDataSourceRowByKeyValue(editor.EditValue)

            ' Update text value in the grid.
            grvDanhSachLopSuKien.SetFocusedRowCellValue("Tu_ngay", row("Tu_ngay"))
            ' Unlike the button handlers, this one edits the bound view itself, so the changes
            ' show at once without a rebind.
            Dim dvControll As DataView = CType(grvDanhSachLopSuKien.DataSource, DataView)
            For i = 0 To dvControll.Count - 1
                ' A DBNull in Chon makes CType throw, which ends the loop with the later rows
                ' unchanged.
                If CType(dvControll(i)("Chon"), Boolean) = True Then
                    dvControll(i)("Tu_tuan") = editor.EditValue
                    dvControll(i)("Tu_ngay") = row("Tu_ngay")
                End If
            Next
            ' Only the focused section's total is recomputed, even when checked rows belong to
            ' other sections.
            TinhTongTiet(grvDanhSachLopSuKien.GetFocusedDataRow()("ID_lop_tc"))
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Works like the start-week handler, but writes the end week and its Den_ngay date into each
    ''' checked row.
    ''' </summary>
    Private Sub luDenTuan_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles luDenTuan.EditValueChanged

        Try
            Dim editor As DevExpress.XtraEditors.LookUpEdit = CType(sender, DevExpress.XtraEditors.LookUpEdit)
            Dim row As Object = editor.Properties.GetDataSourceRowByKeyValue(editor.EditValue)

            ' Update text value in the grid.
            grvDanhSachLopSuKien.SetFocusedRowCellValue("Den_ngay", row("Den_ngay"))
            Dim dvControll As DataView = CType(grvDanhSachLopSuKien.DataSource, DataView)
            For i = 0 To dvControll.Count - 1
                If CType(dvControll(i)("Chon"), Boolean) = True Then
                    dvControll(i)("Den_tuan") = editor.EditValue
                    dvControll(i)("Den_ngay") = row("Den_ngay")
                End If
            Next
            TinhTongTiet(grvDanhSachLopSuKien.GetFocusedDataRow()("ID_lop_tc"))
        Catch ex As Exception

        End Try
    End Sub
#End Region


End Class
