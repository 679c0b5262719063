' Implements toolbar actions on the plan-detail grid that put subject plan rows into a shared
' merged class, add rows to an existing one, dissolve one, or take out a single member, plus one
' that switches on group coloring. Each handler reads the focused grid row and writes the change
' to Plan_LopGhep, PLAN_LopGhepChiTiet and PLAN_KeHoachMon through Connect. It then copies the
' same values into the grid's bound DataTable and into the KeHoachMon objects from mkhMonCT, so
' the screen matches without a reload. A group is kept consistent across three places:
' comma-separated ID_lops and ID_kh_mons on the group row, the same two strings on every member
' row, and one detail row per member plan. The handlers share mHoc_ky, mNam_hoc, mdtGiaoVienMain
' and mdtPhongHoc, and the selection dialog hands back the user's choice as a DataTable in its
' Tag.
Imports ESS.Bussines
Imports ESS.Utility
Imports ESSConnect
Imports DevExpress.XtraBars
Imports ESS.Objects
Imports ESS.Utility.Sys
Imports System.Runtime.InteropServices
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils

Partial Public Class frmKeHoachMonChiTietList_New
    Inherits System.Windows.Forms.Form

#Region "MENU BUTTON EVENT"
    ''' <summary>
    ''' Creates a new merged class from plan rows of the same subject as the focused row. The steps
    ''' run in order: build the candidates, let the user pick, find the template rows, ask for a
    ''' name, write to the database, then update the grid.
    ''' </summary>
    Private Sub btnGhepLop_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnGhepLop.ItemClick
        Try
            ' VB applies the column name to the DataRow that GetFocusedDataRow returns. ToString
            ' turns DBNull into "", so a row with no ID_lops counts as not yet merged.
            Dim idlopghep As String = grvDanhSach.GetFocusedDataRow("ID_lops").ToString
            If idlopghep <> "" Then
                mdlMsg.Thongbao("Lớp này đã ghép rồi", MsgBoxStyle.Information, "Thông báo")
                Exit Sub
            End If

            ' A DBNull ID_mon or ID_lop fails the Integer conversion, and the Catch at the end
            ' reports it.
            Dim idmon As Integer = grvDanhSach.GetFocusedDataRow("ID_mon")
            Dim idlop As Integer = grvDanhSach.GetFocusedDataRow("ID_lop")
            Dim idFocus = grvDanhSach.FocusedRowHandle
            ' Works on a copy so that removing candidate rows does not change the grid's own
            ' table.
            Dim dt As DataTable = CType(grcDanhSach.DataSource, DataTable).Copy
            ' Returns every plan row of this subject, term and year that already belongs to some
            ' merged class. The loop below uses it to drop those rows from the candidates.
            Dim dtLopMon As DataTable = Connect.SelectTable("SELECT DISTINCT c.ID_kh_mon, c.ID_lop, c.ID_mon FROM Plan_LopGhep a JOIN 
PLAN_LopGhepChiTiet b ON b.ID_lop_ghep = a.ID_lop_ghep JOIN 
PLAN_KeHoachMon c ON c.ID_lop_ghep = b.ID_lop_ghep 
WHERE c.Hoc_ky = " & mHoc_ky & " AND c.Nam_hoc = '" & Replace(mNam_hoc, "'", "''") & "' AND c.ID_mon = " & idmon)
            ' Runs backwards because removing row i shifts only later rows, which have already
            ' been visited.
            For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                If dt.Rows(i)("ID_mon") <> idmon Then
                    dt.Rows.Remove(dt.Rows(i))
                Else
                    Dim dr() As DataRow = dtLopMon.Select("ID_kh_mon = " & dt.Rows(i)("ID_kh_mon"))
                    If dr.Length > 0 Then
                        dt.Rows.Remove(dt.Rows(i))
                    End If
                End If
            Next

            ' The dialog is expected to put the chosen rows in Tag. If Tag stays Nothing, nothing
            ' is written.
            Dim frm As New lorlaVia_LuaChonLopMonHanhChinh(dt)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If frm.Tag IsNot Nothing Then
                Dim dtChon As DataTable = frm.Tag
                If dtChon.Rows.Count = 0 Then
                    Exit Sub
                End If
                Dim lstGVNha As New List(Of String)
                Dim lstPHNha As New List(Of String)
                ' A second table copied from the chosen rows, which the loop trims to rows that
                ' can serve as a schedule template.
                Dim dtTienDoMau As DataTable = dtChon.DefaultView.ToTable
                Dim dtTienDoMauBoiGiaoVien As DataTable = New DataTable
                ' Runs backwards so RemoveAt(i) is safe. Teacher and room IDs are collected before
                ' the template check, so a row that is dropped still contributes its IDs.
                For i = dtTienDoMau.Rows.Count - 1 To 0 Step -1
                    If Not String.IsNullOrEmpty(dtTienDoMau.Rows(i)("ID_cb").ToString) Then
                        If Not lstGVNha.Contains(dtTienDoMau.Rows(i)("ID_cb").ToString) Then
                            ' Only teacher IDs exactly 36 characters long are collected.
                            ' Non-empty, non-"0" room IDs are collected the same way, each without
                            ' duplicates.
                            If dtTienDoMau.Rows(i)("ID_cb").ToString.Length = 36 Then
                                lstGVNha.Add(dtTienDoMau.Rows(i)("ID_cb").ToString)
                            End If
                        End If
                    End If
                    If Not String.IsNullOrEmpty(dtTienDoMau.Rows(i)("ID_phong_hoc").ToString) Then
                        If Not lstPHNha.Contains(dtTienDoMau.Rows(i)("ID_phong_hoc").ToString) Then
                            If dtTienDoMau.Rows(i)("ID_phong_hoc").ToString <> "0" Then
                                lstPHNha.Add(dtTienDoMau.Rows(i)("ID_phong_hoc").ToString)
                            End If
                        End If
                    End If
                    'lay tien do mau
                    If dtTienDoMau.Columns.Contains("Chon") Then
                        ' Clears the selection mark so the second dialog opens with nothing
                        ' ticked.
                        dtTienDoMau.Rows(i)("Chon") = False
                    End If
                    Dim coTienDo As Boolean = False
                    For Each dc As DataColumn In dtTienDoMau.Columns
                        ' A row stays as a template only if at least one column whose name
                        ' contains "T." holds a non-empty value.
                        If dc.ColumnName.Contains("T.") AndAlso Not String.IsNullOrEmpty(dtTienDoMau.Rows(i)(dc.ColumnName).ToString) Then
                            coTienDo = True
                            Exit For
                        End If
                    Next
                    If Not coTienDo Then
                        dtTienDoMau.Rows.RemoveAt(i)
                    End If
                Next
                '---------
                '10-11-21
                If dtTienDoMau.Rows.Count > 1 Then
                    Dim frmTienDoMau As New lorlaVia_LuaChonLopMonHanhChinh(dtTienDoMau)
                    frmTienDoMau.Text = "Có nhiều lớp có kế hoạch, hãy chọn tiến độ mẫu cho lớp ghép"
                    frmTienDoMau.StartPosition = FormStartPosition.CenterScreen
                    frmTienDoMau.ShowDialog()
                    If frmTienDoMau.Tag IsNot Nothing Then
                        dtTienDoMauBoiGiaoVien = frmTienDoMau.Tag
                    End If
                ElseIf dtTienDoMau.Rows.Count = 1 Then
                    dtTienDoMauBoiGiaoVien = dtTienDoMau.DefaultView.ToTable
                End If
                '/ten lop ghep
                Dim strTenLopGhep As String = InputBox("Nhập tên lớp ghép", "Xác nhận", GetTableList(dtChon, "Ten_lop").Replace(",", "_"))
                '/---plan_lopghep
                If strTenLopGhep.Length > 0 Then
                    ' The INSERT and SELECT @@IDENTITY run as one batch, so row 0, column 0 of the
                    ' result holds the identity of the new Plan_LopGhep row.
                    Dim idlopghepnew As Integer = Connect.SelectTable("INSERT INTO Plan_LopGhep(ID_kh_mons,ID_lops,Ten_lop_ghep) VALUES ('" & GetTableList(dtChon, "ID_kh_mon") & "','" & GetTableList(dtChon, "ID_lop") & "',N'" & strTenLopGhep.Replace("'", "''") & "') 
SELECT @@IDENTITY").Rows(0)(0)
                    ' The writes go in a fixed order: first the group row, then each chosen plan's
                    ' ID_lop_ghep, then one PLAN_LopGhepChiTiet row per chosen plan.
                    If idlopghepnew > 0 Then
                        '--- update id_lop_ghep vao kehoachmon
                        Connect.Execute("UPDATE PLAN_KeHoachMon SET ID_lop_ghep = " & idlopghepnew & " WHERE ID_kh_mon IN (" & GetTableList(dtChon, "ID_kh_mon") & ")")
                        '--plan_loghepchitiet
                        For i As Integer = 0 To dtChon.Rows.Count - 1
                            Connect.Execute("INSERT INTO PLAN_LopGhepChiTiet(ID_lop_ghep,ID_kh_mon) VALUES (" & idlopghepnew & "," & dtChon.Rows(i)("ID_kh_mon") & ")")
                        Next
                        ' Unlike the copy at the top, this is the grid's live table, so the edits
                        ' below show on screen.
                        Dim dtSource As DataTable = grcDanhSach.DataSource
                        For j As Integer = 0 To dtSource.Rows.Count - 1
                            ' Matches grid rows to chosen rows by ID_kh_mon. Only those rows
                            ' receive the new group values.
                            Dim dr() As DataRow = dtChon.Select("ID_kh_mon = " & dtSource.Rows(j)("ID_kh_mon"))
                            If dr.Length > 0 Then
                                '-----add
                                dtSource.Rows(j)("ID_lop_ghep") = idlopghepnew
                                dtSource.Rows(j)("Ten_lop_ghep") = strTenLopGhep 'gan lop ghep moi 4/7/22
                                dtSource.Rows(j)("ID_lops") = GetTableList(dtChon, "ID_lop")
                                dtSource.Rows(j)("ID_kh_mons") = GetTableList(dtChon, "ID_kh_mon")
                                '---
                                If lstGVNha.Count > 0 Then
                                    ' The first collected teacher ID is applied to every member.
                                    ' Because the list was filled from the last row upward, that
                                    ' ID comes from the lowest row that had a valid one. Nothing
                                    ' is copied if the ID is missing from mdtGiaoVienMain.
                                    Dim drg() As DataRow = mdtGiaoVienMain.Select(String.Format("ID_cb = '{0}'", lstGVNha(0)))
                                    If drg.Length > 0 Then
                                        dtSource.Rows(j)("ID_cb") = drg(0)("ID_cb").ToString
                                        dtSource.Rows(j)("Ma_cb") = drg(0)("Ma_cb").ToString
                                        dtSource.Rows(j)("Ho_ten") = drg(0)("Ho_ten").ToString
                                    End If
                                End If
                                If lstPHNha.Count > 0 Then
                                    ' The room is chosen the same way from mdtPhongHoc. The ID is
                                    ' inserted unquoted, as a number.
                                    Dim drg() As DataRow = mdtPhongHoc.Select(String.Format("ID_phong = {0}", lstPHNha(0)))
                                    If drg.Length > 0 Then
                                        dtSource.Rows(j)("ID_phong_hoc") = drg(0)("ID_phong").ToString
                                        dtSource.Rows(j)("So_phong") = drg(0)("So_phong").ToString
                                    End If
                                End If
                                '----
                                Dim objKHM As KeHoachMon = mkhMonCT.getKeHoachMon(dtSource.Rows(j)("ID_kh_mon"))
                                '----
                                objKHM.ID_lop_ghep = idlopghepnew
                                objKHM.Lop_Ghep = strTenLopGhep
                                objKHM.ID_lops = dtSource.Rows(j)("ID_lops").ToString
                                objKHM.ID_kh_mons = dtSource.Rows(j)("ID_kh_mons").ToString
                                objKHM.ID_cb = dtSource.Rows(j)("ID_cb").ToString
                                objKHM.Ma_cb = dtSource.Rows(j)("Ma_cb").ToString
                                objKHM.Ho_ten = dtSource.Rows(j)("Ho_ten").ToString
                                objKHM.ID_phong_hoc = dtSource.Rows(j)("ID_phong_hoc").ToString
                                objKHM.So_phong = dtSource.Rows(j)("So_phong").ToString
                                ' A template is applied only when exactly one row was settled on.
                                ' Picking several rows in the second dialog, or having no
                                ' template, skips this step.
                                If dtTienDoMauBoiGiaoVien.Rows.Count = 1 Then
                                    mkhMonCT.XepKeHoachThuCongLopGhep(dtSource, dtSource.Rows(j), dtTienDoMauBoiGiaoVien.Rows(0))
                                End If
                            End If
                        Next
                        ' Rebinds the table and restores the focus to the row handle saved before
                        ' the dialogs opened.
                        grcDanhSach.DataSource = dtSource
                        grvDanhSach.FocusedRowHandle = idFocus
                        grvDanhSach.SelectRow(idFocus)
                        MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Lỗi: " & ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Adds more plan rows of the same subject to the focused row's existing merged class. The
    ''' group's name, teacher, room and schedule are taken from one of its current members.
    ''' </summary>
    Private Sub btnGhepThemLop_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnGhepThemLop.ItemClick
        Try
            Dim idlopghep As String = grvDanhSach.GetFocusedDataRow("ID_lops").ToString
            ' Requires a non-empty ID_lops, which is the opposite check from the create action.
            If idlopghep = "" Then
                MessageBox.Show("Lớp này chưa ghép.!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Dim idlopghepnew As Integer = grvDanhSach.GetFocusedDataRow("ID_lop_ghep")
            Dim idmon As Integer = grvDanhSach.GetFocusedDataRow("ID_mon")
            Dim idFocus = grvDanhSach.FocusedRowHandle
            Dim dtOrg As DataTable = CType(grcDanhSach.DataSource, DataTable).Copy
            Dim dtLopMon As DataTable = Connect.SelectTable("SELECT DISTINCT c.ID_kh_mon, c.ID_lop, c.ID_mon FROM Plan_LopGhep a JOIN 
PLAN_LopGhepChiTiet b ON b.ID_lop_ghep = a.ID_lop_ghep JOIN 
PLAN_KeHoachMon c ON c.ID_lop_ghep = b.ID_lop_ghep 
WHERE c.Hoc_ky = " & mHoc_ky & " AND c.Nam_hoc = '" & Replace(mNam_hoc, "'", "''") & "' AND c.ID_mon = " & idmon)
            ' Taken from the full copy before filtering: the rows already in this group. Its row 0
            ' becomes the source for every value the new members inherit.
            Dim dt As DataTable = SelectToTable(dtOrg, String.Format("ID_lop_ghep = {0}", idlopghepnew))
            ' The same filter as in the create action, so current members and members of other
            ' groups are not offered again.
            For i As Integer = dtOrg.Rows.Count - 1 To 0 Step -1
                If dtOrg.Rows(i)("ID_mon") <> idmon Then
                    dtOrg.Rows.Remove(dtOrg.Rows(i))
                Else
                    Dim dr() As DataRow = dtLopMon.Select("ID_kh_mon = " & dtOrg.Rows(i)("ID_kh_mon"))
                    If dr.Length > 0 Then
                        dtOrg.Rows.Remove(dtOrg.Rows(i))
                    End If
                End If
            Next

            Dim frm As New lorlaVia_LuaChonLopMonHanhChinh(dtOrg)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If frm.Tag IsNot Nothing Then
                Dim dtChon As DataTable = frm.Tag
                If dtChon.Rows.Count = 0 Then
                    Exit Sub
                End If

                ' If dt has no rows, for example when ID_lops is set but no grid row carries this
                ' ID_lop_ghep, Rows(0) throws and the Catch reports it.
                Dim dr As DataRow = dt.Rows(0)
                If idlopghepnew > 0 Then
                    ' CONCAT appends the new IDs to the stored lists. For example, ID_lops "3,4"
                    ' plus chosen "7" becomes "3,4,7".
                    Connect.Execute(String.Format("UPDATE Plan_LopGhep SET ID_lops = CONCAT(ID_lops,',','{0}'), ID_kh_mons = CONCAT(ID_kh_mons,',','{1}') WHERE ID_lop_ghep = {2}", GetTableList(dtChon, "ID_lop"), GetTableList(dtChon, "ID_kh_mon"), idlopghepnew))
                    '--- update id_lop_ghep vao kehoachmon
                    Connect.Execute("UPDATE PLAN_KeHoachMon SET ID_lop_ghep = " & idlopghepnew & " WHERE ID_kh_mon IN (" & GetTableList(dtChon, "ID_kh_mon") & ")")
                    '--plan_loghepchitiet
                    For i As Integer = 0 To dtChon.Rows.Count - 1
                        Connect.Execute("INSERT INTO PLAN_LopGhepChiTiet(ID_lop_ghep,ID_kh_mon) VALUES (" & idlopghepnew & "," & dtChon.Rows(i)("ID_kh_mon") & ")")
                    Next
                    Dim dtSource As DataTable = grcDanhSach.DataSource
                    For j As Integer = 0 To dtSource.Rows.Count - 1
                        Dim _dr() As DataRow = dtChon.Select("ID_kh_mon = " & dtSource.Rows(j)("ID_kh_mon"))
                        If _dr.Length > 0 Then
                            '-----add
                            dtSource.Rows(j)("ID_lop_ghep") = idlopghepnew
                            dtSource.Rows(j)("Ten_lop_ghep") = dr("Ten_lop_ghep").ToString
                            ' Builds the same joined list in memory and leaves out the leading
                            ' comma when the existing list is empty. For example, "" plus "7"
                            ' gives "7", not ",7".
                            dtSource.Rows(j)("ID_lops") = IIf(String.IsNullOrEmpty(dr("ID_lops").ToString), "", dr("ID_lops") + ",") + GetTableList(dtChon, "ID_lop")
                            dtSource.Rows(j)("ID_kh_mons") = IIf(String.IsNullOrEmpty(dr("ID_kh_mons").ToString), "", dr("ID_kh_mons") + ",") + GetTableList(dtChon, "ID_kh_mon")
                            ' New members take the teacher and room of the existing member row
                            ' rather than their own.
                            dtSource.Rows(j)("ID_cb") = dr("ID_cb").ToString
                            dtSource.Rows(j)("Ma_cb") = dr("Ma_cb").ToString
                            dtSource.Rows(j)("Ho_ten") = dr("Ho_ten").ToString
                            dtSource.Rows(j)("ID_phong_hoc") = dr("ID_phong_hoc").ToString
                            dtSource.Rows(j)("So_phong") = dr("So_phong").ToString
                            '----
                            Dim objKHM As KeHoachMon = mkhMonCT.getKeHoachMon(dtSource.Rows(j)("ID_kh_mon"))
                            '----
                            objKHM.ID_lop_ghep = idlopghepnew
                            objKHM.Lop_Ghep = dtSource.Rows(j)("Ten_lop_ghep")
                            objKHM.ID_lops = dtSource.Rows(j)("ID_lops").ToString
                            objKHM.ID_kh_mons = dtSource.Rows(j)("ID_kh_mons").ToString
                            objKHM.ID_cb = dtSource.Rows(j)("ID_cb").ToString
                            objKHM.Ma_cb = dtSource.Rows(j)("Ma_cb").ToString
                            objKHM.Ho_ten = dtSource.Rows(j)("Ho_ten").ToString
                            objKHM.ID_phong_hoc = dtSource.Rows(j)("ID_phong_hoc").ToString
                            objKHM.So_phong = dtSource.Rows(j)("So_phong").ToString
                            If Not IsNothing(dr) Then
                                ' The existing member row serves as the schedule template for each
                                ' added row.
                                mkhMonCT.XepKeHoachThuCongLopGhep(dtSource, dtSource.Rows(j), dr)
                            End If
                        End If
                    Next
                    grcDanhSach.DataSource = dtSource
                    grvDanhSach.FocusedRowHandle = idFocus
                    grvDanhSach.SelectRow(idFocus)
                    MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Lỗi: " & ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Dissolves the whole merged class of the focused row, in the database and in every grid row
    ''' that belongs to it.
    ''' </summary>
    Private Sub btnXoaGhepLop_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnXoaGhepLop.ItemClick
        Try
            Dim idlopghep As Integer = grvDanhSach.GetFocusedDataRow("ID_lop_ghep")
            Dim idFocus = grvDanhSach.FocusedRowHandle
            ' An ID_lop_ghep of 0 means the row is not merged, so there is nothing to delete.
            If idlopghep > 0 Then
                If MessageBox.Show("Xác nhận? Bạn muốn xóa lớp ghép này", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' Member plans are reset to 0 before the group and its detail rows are deleted
                    ' in a single batch.
                    Connect.Execute(" UPDATE PLAN_KeHoachMon SET ID_lop_ghep = 0 WHERE ID_lop_ghep = " & idlopghep)
                    Connect.Execute(" DELETE PLAN_LopGhep WHERE ID_lop_ghep = " & idlopghep & "
 DELETE PLAN_LopGhepChiTiet WHERE ID_lop_ghep = " & idlopghep)
                    Dim dt As DataTable = grcDanhSach.DataSource
                    For i As Integer = 0 To dt.Rows.Count - 1
                        ' Every grid row of the group is reset, not only the focused one, along
                        ' with its KeHoachMon object.
                        If dt.Rows(i)("ID_lop_ghep") = idlopghep Then
                            dt.Rows(i)("ID_lop_ghep") = 0
                            dt.Rows(i)("Ten_lop_ghep") = ""
                            dt.Rows(i)("ID_lops") = ""
                            dt.Rows(i)("ID_kh_mons") = ""
                            '---------
                            Dim objKHM As KeHoachMon = mkhMonCT.getKeHoachMon(dt.Rows(i)("ID_kh_mon"))
                            '----
                            objKHM.ID_lop_ghep = 0
                            objKHM.Lop_Ghep = ""
                            objKHM.ID_lops = ""
                            objKHM.ID_kh_mons = ""
                        End If
                    Next
                    grcDanhSach.DataSource = dt
                    grvDanhSach.FocusedRowHandle = idFocus
                    grvDanhSach.SelectRow(idFocus)
                    MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show("Lớp này chưa ghép!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ' Every failure in this handler, including a DBNull ID_lop_ghep, shows the not-merged
            ' notice instead of the exception text.
            mdlMsg.Thongbao("Lớp này chưa ghép!", MsgBoxStyle.Information, "Thông báo")
        End Try
    End Sub

    ''' <summary>
    ''' Takes only the focused plan row out of its merged class. The other members stay grouped,
    ''' with their ID lists shortened.
    ''' </summary>
    Private Sub btnXoaLopKhoiLopGhep_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnXoaLopKhoiLopGhep.ItemClick
        Try
            Dim dr As DataRow = grvDanhSach.GetFocusedDataRow()
            Dim idlopghep As Integer = dr("ID_lop_ghep")
            Dim idFocus = grvDanhSach.FocusedRowHandle
            If idlopghep > 0 Then
                If MessageBox.Show("Xác nhận? Bạn muốn xóa lớp ghép này", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Dim idlop As Integer = dr("ID_lop")
                    Dim idKHM As Integer = dr("ID_kh_mon")
                    ' The group's lists are split so this row's entries can be removed. For
                    ' example, ID_kh_mons "12,15,20" with idKHM 15 becomes "12,20".
                    Dim lopMons As List(Of String) = dr("ID_kh_mons").ToString.Split(",").ToList
                    Dim lopLops As List(Of String) = dr("ID_lops").ToString.Split(",").ToList
                    '-----------
                    Connect.Execute(String.Format("DELETE Plan_LopGhepChiTiet WHERE ID_lop_ghep = {0} AND ID_kh_mon = {1}", idlopghep, idKHM))
                    ' 0 is the value for "not merged", as when the whole merged class is dissolved.
                    Connect.Execute("UPDATE PLAN_KeHoachMon SET ID_lop_ghep = 0 WHERE ID_kh_mon = @ID_kh_mon", New SqlClient.SqlParameter("@ID_kh_mon", idKHM))
                    '------------
                    For i As Integer = lopMons.Count - 1 To 0 Step -1
                        ' VB compares the string entries with the Integer by conversion. Every
                        ' matching entry is removed, not just the first.
                        If lopMons(i) = idKHM Then
                            lopMons.RemoveAt(i)
                        End If
                    Next
                    For i As Integer = lopLops.Count - 1 To 0 Step -1
                        ' ID_lop is matched the same way in ID_lops. If another member plan has
                        ' the same ID_lop, its entry is removed as well.
                        If lopLops(i) = idlop Then
                            lopLops.RemoveAt(i)
                        End If
                    Next
                    Dim lopLopsNew As String = String.Join(",", lopLops)
                    Dim lopMonsNew As String = String.Join(",", lopMons)
                    '-----------
                    Connect.Execute(String.Format("UPDATE Plan_LopGhep SET ID_lops = '{0}', ID_kh_mons = '{1}' WHERE ID_lop_ghep = {2}", lopLopsNew, lopMonsNew, idlopghep))
                    '-----------
                    Dim dtSource As DataTable = grcDanhSach.DataSource
                    For j As Integer = 0 To dtSource.Rows.Count - 1
                        Dim drCur As DataRow = dtSource.Rows(j)
                        ' The removed row is cleared as if its whole group had been dissolved.
                        If drCur("ID_kh_mon") = idKHM Then
                            drCur("ID_lop_ghep") = 0
                            drCur("Ten_lop_ghep") = ""
                            drCur("ID_lops") = ""
                            drCur("ID_kh_mons") = ""
                            '---------
                            Dim objKHM As KeHoachMon = mkhMonCT.getKeHoachMon(drCur("ID_kh_mon"))
                            '----
                            objKHM.ID_lop_ghep = 0
                            objKHM.Lop_Ghep = ""
                            objKHM.ID_lops = ""
                            objKHM.ID_kh_mons = ""
                        End If
                        ' The other rows of the same group keep their ID_lop_ghep and name, and
                        ' get the shortened lists. The removed row already has ID_lop_ghep 0 by
                        ' now, so it is not matched here.
                        If drCur("ID_kh_mon") <> idKHM And drCur("ID_lop_ghep") = idlopghep Then
                            drCur("ID_lops") = lopLopsNew
                            drCur("ID_kh_mons") = lopMonsNew
                            '---------
                            Dim objKHM As KeHoachMon = mkhMonCT.getKeHoachMon(drCur("ID_kh_mon"))
                            '----
                            objKHM.ID_lops = lopLopsNew
                            objKHM.ID_kh_mons = lopMonsNew
                        End If
                    Next
                    '----------------
                    grcDanhSach.DataSource = dtSource
                    grvDanhSach.FocusedRowHandle = idFocus
                    grvDanhSach.SelectRow(idFocus)
                    MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show("Lớp này chưa ghép!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Lỗi: " & ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the flag before RefreshData so the grid's redraw sees it. Any exception is ignored
    ''' without a message.
    ''' </summary>
    Private Sub barBoiMauCacLopGhep_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barBoiMauCacLopGhep.ItemClick
        Try
            mLoadBoiMauLopGhep = True
            grvDanhSach.RefreshData()
        Catch ex As Exception
        End Try
    End Sub
#End Region
End Class
