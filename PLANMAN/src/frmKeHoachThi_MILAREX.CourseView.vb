' Builds the course list for the exam-plan grid. The click handler reloads the plan rows into the
' shared _source field and narrows its default view with a row filter built from the combo and
' option selections. It then deletes rows according to what each row holds in week columns named
' "T.<ID_kh_tuan>", with the week ids fetched by SQL through DanhMuc_Bussines for the chosen week
' range. The remaining view is copied to a table, rows whose ID_lop occurs only once are dropped,
' and the result goes to FormatFlexgrid and Set_Style.
Imports ESS.Bussines

Partial Public Class frmKeHoachThi_MILAREX
    Inherits System.Windows.Forms.Form

    Public Delegate Function MyDelegate(ByVal Khoa_hoc As String) As Integer

    Private Sub cmdView_HocPhan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdView_HocPhan.Click
        Try
            ' The loader flag gates the handler, so clicks before it is set leave the grid
            ' unchanged.
            If loader = False Then Exit Sub
            ' The table is reloaded from the business layer on each click, so the deletions below
            ' act only on this fresh table and earlier ones don't carry over.
            _source = mkhMonCT.HienThi_KehoachMon_Chitiet_KeHoachThi(mID_kh, mHoc_ky, mNam_hoc, mID_lops, Tu_tuan, Den_tuan, optLichThi.Checked, mID_he, mKhoa_hoc, True)

            ' The filter starts with the always-true "1=1" so each condition can be appended with
            ' " And " whatever was chosen first. With nothing selected, every row is shown.
            Dim mlen As String = "1=1"
            If cmbID_he.SelectedValue IsNot Nothing Then
                If cmbID_he.SelectedValue > 0 Then 'Chọn hệ cụ thể. Lọc hệ
                    mlen += " And ID_he=" & cmbID_he.SelectedValue
                End If
            End If

            If cmbKhoa_hoc.SelectedValue IsNot Nothing Then
                If cmbKhoa_hoc.SelectedValue > 0 Then
                    mlen += " And Khoa_hoc=" & cmbKhoa_hoc.SelectedValue
                End If
            End If
            '----------
            If cmbID_bo_mon.SelectedValue IsNot Nothing Then
                If cmbID_bo_mon.SelectedValue > 0 Then
                    mlen += " And ID_bo_mon=" & cmbID_bo_mon.SelectedValue
                End If
            End If
            '-------
            If cmbID_co_so.Text <> "" Then
                mlen += " AND ID_co_so =" & cmbID_co_so.SelectedValue
            End If

            If cmbID_mon.Text <> "" Then
                mlen += " AND ID_mon =" & cmbID_mon.SelectedValue
            End If
            ' Unassigned rows have ID_nhom_thi 0 and assigned ones a positive id. When neither
            ' option is checked, no exam-group condition is added.
            If optChua_BoTri.Checked Then
                mlen += " AND ID_nhom_thi=0"
            End If
            If optDa_BoTri.Checked Then
                mlen += " AND ID_nhom_thi>0"
            End If

            Dim objv As DataView = _source.DefaultView
            ' RowFilter only hides rows in the view, while the Delete calls below remove rows from
            ' _source itself.
            objv.RowFilter = mlen
            '----------------------------
            Dim dtTemp As DataTable

            'Nếu có chọn tuần thi cụ thể. Đến tuần

            If cmbID_kh_tuan_ketthuc.Text.Trim <> "" Then
                Dim s_Sql As String
                ' Lists the week ids of this term and year that lie inside the term's
                ' Tu_tuan..Den_tuan span and are at or after the chosen end week. The year has its
                ' single quotes doubled, and CInt throws on non-numeric text, which the Catch
                ' reports.
                s_Sql = "SELECT DISTINCT a.ID_kh_tuan FROM PLAN_KeHoachTuan a INNER JOIN PLAN_KeHoachNam b ON a.ID_kh=b.ID_kh" _
                & " INNER JOIN PLAN_KeHoachKy c ON a.Tuan_thu>=Tu_tuan AND a.Tuan_thu<=Den_tuan AND b.Nam_hoc=c.Nam_hoc WHERE Hoc_ky=" & mHoc_ky & " AND b.Nam_hoc='" & Replace(mNam_hoc, "'", "''") & "'" _
                & " AND a.Tuan_thu>=" & CInt(cmbID_kh_tuan_ketthuc.Text.Trim)
                Dim dt As DataTable
                Dim dvDM As New DanhMuc_Bussines
                dt = dvDM.LoadDanhMuc(s_Sql)
                'Bao cao dung tuan: đếm đến tuần ketthuc.
                'Nếu chèn cả tiết vào giữa thì đếm đến tuần quen từ tuần tồn tại
                If optDungTuan.Checked = False Then
                    ' Walks backward because Delete takes the row out of the view and shifts later
                    ' indices. A row with a subject is dropped when any of its columns for those
                    ' weeks holds something and its exam group is blank or 0.
                    For i As Integer = objv.Count - 1 To 0 Step -1
                        Dim flag As Boolean = False
                        If objv.Item(i)("ID_mon").ToString() <> "" Then
                            For j As Integer = 0 To dt.Rows.Count - 1
                                If objv.Item(i)("T." & dt.Rows(j)("ID_kh_tuan").ToString().Trim()).ToString().Trim() <> "" Then
                                    If (objv.Item(i)("ID_nhom_thi").ToString().Trim() = "" Or objv.Item(i)("ID_nhom_thi").ToString().Trim() = "0") Then
                                        flag = True
                                        Exit For
                                    End If
                                End If
                            Next
                            If flag Then
                                objv.Delete(i)
                            End If
                        End If
                    Next
                Else
                    ' Same removal pass as above. With optDungTuan checked, a second pass follows.
                    For i As Integer = objv.Count - 1 To 0 Step -1
                        Dim flag As Boolean = False
                        If objv.Item(i)("ID_mon").ToString() <> "" Then
                            For j As Integer = 0 To dt.Rows.Count - 1
                                If objv.Item(i)("T." & dt.Rows(j)("ID_kh_tuan").ToString().Trim()).ToString().Trim() <> "" Then
                                    If (objv.Item(i)("ID_nhom_thi").ToString().Trim() = "" Or objv.Item(i)("ID_nhom_thi").ToString().Trim() = "0") Then
                                        flag = True
                                        Exit For
                                    End If
                                End If
                            Next
                            If flag Then
                                objv.Delete(i)
                            End If
                        End If
                    Next
                    'Đếm đến cả tuần đã bổ sung
                    s_Sql = "SELECT DISTINCT a.ID_kh_tuan FROM PLAN_KeHoachTuan a INNER JOIN PLAN_KeHoachNam b ON a.ID_kh=b.ID_kh" _
                & " INNER JOIN PLAN_KeHoachKy c ON a.Tuan_thu>=Tu_tuan AND a.Tuan_thu<=Den_tuan AND b.Nam_hoc=c.Nam_hoc WHERE Hoc_ky=" & mHoc_ky & " AND b.Nam_hoc='" & Replace(mNam_hoc, "'", "''") & "'" _
                & " AND a.Tuan_thu=" & (CInt(cmbID_kh_tuan_ketthuc.Text.Trim()) - 1)
                    ' The second query returns only the week just before the end week; an end week
                    ' of 15 gives week 14.
                    Dim dt_tc As DataTable
                    dt_tc = dvDM.LoadDanhMuc(s_Sql)
                    ' Drops rows that have a subject and no exam group but whose column for that
                    ' preceding week is empty. If the query finds no such week, nothing is
                    ' removed.
                    For i As Integer = objv.Count - 1 To 0 Step -1
                        Dim flag As Boolean = False
                        If objv.Item(i)("ID_mon").ToString() <> "" Then
                            For j As Integer = 0 To dt_tc.Rows.Count - 1
                                If objv.Item(i)("T." & dt_tc.Rows(j)("ID_kh_tuan").ToString().Trim()).ToString().Trim() = "" Then
                                    If (objv.Item(i)("ID_nhom_thi").ToString().Trim() = "" Or objv.Item(i)("ID_nhom_thi").ToString().Trim() = "0") Then
                                        flag = True
                                        Exit For
                                    End If
                                End If
                            Next
                            If flag Then
                                objv.Delete(i)
                            End If
                        End If
                    Next
                End If
            End If

            ' Runs only when no end week is chosen but both the from and to weeks are. It repeats
            ' the week lookup with Den_tuan as the cutoff.
            If cmbID_kh_tuan_ketthuc.Text.Trim = "" And cmbTu_tuan.Text.Trim <> "" And cmbDen_tuan.Text.Trim <> "" Then
                Dim s_Sql As String
                s_Sql = "SELECT DISTINCT a.ID_kh_tuan FROM PLAN_KeHoachTuan a INNER JOIN PLAN_KeHoachNam b ON a.ID_kh=b.ID_kh" _
                & " INNER JOIN PLAN_KeHoachKy c ON a.Tuan_thu>=Tu_tuan AND a.Tuan_thu<=Den_tuan AND b.Nam_hoc=c.Nam_hoc WHERE Hoc_ky=" & mHoc_ky & " AND b.Nam_hoc='" & Replace(mNam_hoc, "'", "''") & "'" _
                & " AND a.Tuan_thu>=" & CInt(cmbDen_tuan.Text.Trim)
                Dim dt As DataTable
                Dim dvDM As New DanhMuc_Bussines
                dt = dvDM.LoadDanhMuc(s_Sql)
                'Xác định ngày thi
                For i As Integer = objv.Count - 1 To 0 Step -1
                    Dim flag As Boolean = False
                    ' Here the exam group is not checked: any row with a subject and content in a
                    ' week at or after Den_tuan is removed.
                    If objv.Item(i)("ID_mon").ToString() <> "" Then
                        For j As Integer = 0 To dt.Rows.Count - 1
                            If objv.Item(i)("T." & dt.Rows(j)("ID_kh_tuan").ToString().Trim()).ToString().Trim() <> "" Then
                                flag = True
                                Exit For
                            End If
                        Next
                        If flag Then
                            objv.Delete(i)
                        End If
                    End If
                Next
                ' Fetches the two weeks just before Tu_tuan; with Tu_tuan 10, that is weeks 9 and
                ' 8.
                s_Sql = "SELECT DISTINCT a.ID_kh_tuan FROM PLAN_KeHoachTuan a INNER JOIN PLAN_KeHoachNam b ON a.ID_kh=b.ID_kh" _
                & " INNER JOIN PLAN_KeHoachKy c ON a.Tuan_thu>=Tu_tuan AND a.Tuan_thu<=Den_tuan AND b.Nam_hoc=c.Nam_hoc WHERE Hoc_ky=" & mHoc_ky & " AND b.Nam_hoc='" & Replace(mNam_hoc, "'", "''") & "'" _
                & " AND (a.Tuan_thu=" & (CInt(cmbTu_tuan.Text.Trim()) - 1) & " or a.Tuan_thu=" & (CInt(cmbTu_tuan.Text.Trim()) - 2) & ")"
                Dim dt_tc As DataTable
                dt_tc = dvDM.LoadDanhMuc(s_Sql)
                For i As Integer = objv.Count - 1 To 0 Step -1
                    Dim flag As Boolean = False
                    If objv.Item(i)("ID_mon").ToString() <> "" Then
                        For j As Integer = 0 To dt_tc.Rows.Count - 1
                            ' A row is dropped if either of those week columns is empty. A kept
                            ' row therefore has content in both weeks before Tu_tuan and none from
                            ' Den_tuan on.
                            If objv.Item(i)("T." & dt_tc.Rows(j)("ID_kh_tuan").ToString().Trim()).ToString().Trim() = "" Then
                                flag = True
                                Exit For
                            End If
                        Next
                        If flag Then
                            objv.Delete(i)
                        End If
                    End If
                Next
            End If

            ' ToTable copies only the rows the view still shows, so the filter and all the
            ' deletions carry into dtTemp.
            dtTemp = objv.ToTable
            'Tạm thời chưa cho group nên xoá dòng thừa
            For i As Integer = dtTemp.Rows.Count - 1 To 0 Step -1
                ' Counts the rows sharing this row's ID_lop, and removes a class that appears only
                ' once, so only classes with two or more rows stay. Removals touch only
                ' single-count classes, so the counts of the others don't change as the loop goes
                ' backward.
                Dim dr() As DataRow = dtTemp.Select("ID_lop = " & dtTemp.Rows.Item(i)("ID_lop").ToString())
                If dr.Length = 1 Then
                    dtTemp.Rows.RemoveAt(i)
                End If
            Next
            ' Hands the remaining rows to grid formatting, then styles fg.
            FormatFlexgrid(dtTemp.DefaultView)
            Set_Style(fg)
        Catch ex As Exception
            ' Any failure, such as non-numeric week text or a missing "T." column, ends here as an
            ' information message, and the handler returns without re-raising.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
