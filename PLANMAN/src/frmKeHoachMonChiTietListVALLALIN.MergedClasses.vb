' Handlers on the plan grid for merging class plan rows of one subject into a combined class,
' undoing a merge, editing theory and practice period counts, and exporting a blank template for
' merged classes. Each handler reads the focused row of grvDanhSach, writes the change to the
' database through Connect, then patches the grid's bound DataTable in place instead of reloading
' it. A merge runs in order: narrow a copy of the grid table to same-subject rows not yet merged,
' let the user pick rows in a dialog, ask for a name, insert the group and its detail rows, then
' stamp the new group id onto the plan rows.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraEditors
Imports ESSConnect

Partial Public Class frmKeHoachMonChiTietListVALLALIN
    Inherits System.Windows.Forms.Form

#Region "Lop Ghep"
    Private Sub btnGhepLop_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnGhepLop.ItemClick
        Try
            ' A non-empty ID_lops on the focused row means it already belongs to a merged class,
            ' so nothing further is done.
            If grvDanhSach.GetFocusedDataRow()("ID_lops").ToString <> "" Then
                Thongbao("Lớp này đã ghép rồi", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim Id_mon As Integer = grvDanhSach.GetFocusedDataRow()("ID_mon")
            Dim Id_lop As Integer = grvDanhSach.GetFocusedDataRow()("ID_lop")
            ' The focused handle is saved here so focus can be put back after the grid is rebound.
            Dim iFocusRowHandle As Integer = grvDanhSach.FocusedRowHandle

            ' A copy is filtered so that removing rows below never touches the table shown in the
            ' grid.
            Dim _d As DataTable = DirectCast(grcDanhSach.DataSource, DataTable).Copy
            ' Collects every plan row of this subject, semester and school year that is already
            ' linked to some merged class, so those rows can be kept out of the choice list.
            Dim _LopGhep As DataTable = Connect.SelectTable(" SELECT DISTINCT c.ID_kh_mon, c.ID_lop, c.ID_mon" &
                    " FROM Plan_LopGhep a" &
                    " JOIN  PLAN_LopGhepChiTiet b ON b.ID_lop_ghep = a.ID_lop_ghep" &
                    " JOIN  PLAN_KeHoachMon c ON c.ID_lop_ghep = b.ID_lop_ghep " &
                    " WHERE c.Hoc_ky = " & mHoc_ky & " AND c.Nam_hoc = '" & Replace(mNam_hoc, "'", "''") & "' AND c.ID_mon = " & Id_mon, False, CacheConnect.CacheExpiryTime.FiveMinutes)
            'Loc du lieu theo mon hoc
            Dim _MonHoc As lorlaVia_LuaChonLopMonHanhChinh
            ' The loop runs backwards because removing a row shifts later indices down; with 5
            ' rows, removing index 3 leaves indices 0 to 2 still unvisited and unchanged.
            For _i As Integer = _d.Rows.Count - 1 To 0 Step -1
                ' Rows of other subjects are dropped first; a same-subject row survives only if
                ' its ID_kh_mon is not in any existing merged class.
                If _d.Rows(_i)("ID_mon") <> Id_mon Then
                    _d.Rows.Remove(_d.Rows(_i))
                Else
                    Dim _filterLopgB As DataRow() = _LopGhep.Select("ID_kh_mon = " & _d.Rows(_i)("ID_kh_mon"))
                    If _filterLopgB.Length > 0 Then
                        _d.Rows.Remove(_d.Rows(_i))
                    End If
                End If
            Next
            _MonHoc = New lorlaVia_LuaChonLopMonHanhChinh(_d)
            _MonHoc.StartPosition = FormStartPosition.CenterScreen
            _MonHoc.ShowDialog()
            ' A Tag of Nothing means the dialog returned no selection; otherwise it holds the
            ' chosen rows as a DataTable.
            If _MonHoc.Tag IsNot Nothing Then
                Dim _data As DataTable = _MonHoc.Tag
                If _data.Rows.Count = 0 Then Exit Sub
                ' The suggested name is built from the chosen rows' Ten_lop values, with any
                ' commas turned into underscores.
                Dim tenLopGhep As String = InputBox("Nhập tên lớp ghép", "Xác nhận", GetTableList(_data, "Ten_lop").Replace(",", "_"), -1, -1)
                ' Cancelling the InputBox yields an empty string, which stops the merge before
                ' anything is written.
                If tenLopGhep.Length > 0 Then
                    ' The INSERT and SELECT @@IDENTITY run in one batch, so the first cell of the
                    ' returned table is the id of the new merged class.
                    Dim _id_lopGhep As Integer = Connect.SelectTable("INSERT INTO Plan_LopGhep(ID_kh_mons,ID_lops,Ten_lop_ghep)" &
                                 " VALUES ('" & GetTableList(_data, "ID_kh_mon") & "','" & GetTableList(_data, "ID_lop") & "',N'" & Replace(tenLopGhep, "'", "''") & "')" &
                                 " SELECT @@IDENTITY", False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0).Item(0)
                    'update bang ke hoach mon
                    If _id_lopGhep > 0 Then
                        'update bang ke hoach mon
                        Connect.Execute("UPDATE PLAN_KeHoachMon SET ID_lop_ghep = " & _id_lopGhep & " WHERE ID_kh_mon IN (" & GetTableList(_data, "ID_kh_mon") & ")")
                        'insert bang lop ghep chi tiet
                        For _i As Integer = 0 To _data.Rows.Count - 1
                            ' One detail row is added per chosen plan row, linking it to the new
                            ' merged class.
                            Connect.Execute("INSERT INTO PLAN_LopGhepChiTiet(ID_lop_ghep,ID_kh_mon) VALUES (" & _id_lopGhep & "," & _data.Rows(_i)("ID_kh_mon") & ")")
                        Next
                        'load data
                        Dim tb As DataTable = DirectCast(grcDanhSach.DataSource, DataTable)
                        ' Only grid rows whose ID_kh_mon is among the chosen rows get the new id,
                        ' name and lists, which avoids a full reload.
                        For _i As Integer = 0 To tb.Rows.Count - 1
                            Dim _rows() As DataRow = _data.Select("ID_kh_mon = " & tb.Rows(_i)("ID_kh_mon"))
                            If _rows.Length > 0 Then
                                tb.Rows(_i)("ID_lop_ghep") = _id_lopGhep
                                tb.Rows(_i)("Ten_lop_ghep") = tenLopGhep
                                tb.Rows(_i)("ID_lops") = GetTableList(_data, "ID_lop")
                                tb.Rows(_i)("ID_kh_mons") = GetTableList(_data, "ID_kh_mon")
                            End If
                        Next
                        ' Rebinding can move focus, so the saved handle is restored afterwards.
                        grcDanhSach.DataSource = tb

                        grvDanhSach.FocusedRowHandle = iFocusRowHandle
                        grvDanhSach.SelectRow(iFocusRowHandle)

                        MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnXoaGhepLop_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnXoaGhepLop.ItemClick
        Try
            ' A DBNull ID_lop_ghep cannot be cast to Integer; the InvalidCastException is caught
            ' below and reported as not merged.
            Dim Id_lop_ghep As Integer = grvDanhSach.GetFocusedDataRow()("ID_lop_ghep")
            Dim FocusRowHandle As Integer = grvDanhSach.FocusedRowHandle
            ' Zero marks a row that is not merged, which is also the value written back when a
            ' merge is undone.
            If Id_lop_ghep > 0 Then
                If MessageBox.Show("Xác nhận? Bạn muốn xóa lớp ghép này", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' Plan rows are unlinked first, then the group and its detail rows are deleted
                    ' in a single batch.
                    Connect.Execute(" UPDATE PLAN_KeHoachMon SET ID_lop_ghep = 0 WHERE ID_lop_ghep = " & Id_lop_ghep)
                    Connect.Execute(" DELETE PLAN_LopGhep WHERE ID_lop_ghep = " & Id_lop_ghep & " DELETE PLAN_LopGhepChiTiet WHERE ID_lop_ghep = " & Id_lop_ghep)
                    Dim _d As DataTable = DirectCast(grcDanhSach.DataSource, DataTable)
                    For i As Integer = 0 To _d.Rows.Count - 1
                        ' Every grid row that shared the removed group is reset to the same
                        ' unmerged values written to the database.
                        If _d.Rows(i)("ID_lop_ghep") = Id_lop_ghep Then
                            _d.Rows(i)("Ten_lop_ghep") = ""
                            _d.Rows(i)("ID_lops") = ""
                            _d.Rows(i)("ID_kh_mons") = ""
                            _d.Rows(i)("ID_lop_ghep") = 0
                        End If
                    Next
                    grcDanhSach.DataSource = _d

                    grvDanhSach.FocusedRowHandle = FocusRowHandle
                    grvDanhSach.SelectRow(FocusRowHandle)

                    MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                Thongbao("Lớp này chưa ghép!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As InvalidCastException
            Thongbao("Lớp này chưa ghép!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnBoiMauLopGhep_Click(sender As Object, e As EventArgs) Handles btnBoiMauLopGhep.Click
        Try
            ' The flag is raised before RefreshData so that it is already set when the grid
            ' re-reads its rows.
            mLoadBoiMauLopGhep = True
            grvDanhSach.RefreshData()
        Catch ex As Exception

        End Try
    End Sub

#End Region

    Private Sub btnCapNhapSoLyThuyet_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCapNhapSoLyThuyet.ItemClick
        Try
            ' The typed text is converted to Integer; a non-numeric entry or a cancelled box
            ' throws, the empty Catch swallows it, and nothing is updated.
            Dim sSoTiet As Integer = InputBox("Nhập số tiết", "Nhập", grvDanhSach.GetFocusedDataRow()("Ly_thuyet").ToString, -1, -1)
            Connect.Execute("UPDATE PLAN_KehoachMon SET Ly_thuyet = " & sSoTiet & " WHERE ID_kh_mon = " & grvDanhSach.GetFocusedDataRow()("ID_kh_mon"))
            ' The grid cell changes only after the database update has succeeded, keeping the two
            ' in step.
            grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, "Ly_thuyet", sSoTiet)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnCapNhapSoThucHanh_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCapNhapSoThucHanh.ItemClick
        Try
            ' Same flow as the theory update, applied to the Thuc_hanh column.
            Dim sSoTiet As Integer = InputBox("Nhập số tiết", "Nhập", grvDanhSach.GetFocusedDataRow()("Thuc_hanh").ToString, -1, -1)
            Connect.Execute("UPDATE PLAN_KehoachMon SET Thuc_hanh = " & sSoTiet & " WHERE ID_kh_mon = " & grvDanhSach.GetFocusedDataRow()("ID_kh_mon"))
            grvDanhSach.SetRowCellValue(grvDanhSach.FocusedRowHandle, "Thuc_hanh", sSoTiet)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnTaiTempleUpdateLopGhep_Click(sender As Object, e As EventArgs) Handles btnTaiTempleUpdateLopGhep.Click
        Try
            ' Builds a one-row sample table whose cell texts state the rules: unique class names,
            ' unique subject codes, and merged class names joined by '_'.
            Dim _d As New DataTable
            _d.Columns.Add("Ten_lop")
            _d.Columns.Add("Ten_mon")
            _d.Columns.Add("Ky_hieu")
            _d.Columns.Add("Lop_ghep")
            Dim _r As DataRow = _d.NewRow
            _r("Ten_lop") = "Lớp A (Tên lớp phải là duy nhất, lớp không được trùng nhau)"
            _r("Ten_mon") = "Môn A"
            _r("Ky_hieu") = "Mã môn A (Mã môn phải là duy nhất, Mã môn không được trùng nhau)"
            _r("Lop_ghep") = "Lớp A_Lớp B_Lớp C (Lớp ghép là chuỗi các tên lớp không có khoảng trắng thừa trước sau, nối với nhau bởi dấu '_')"
            _d.Rows.Add(_r)

            ' The sample table is handed to ExportDataTableToExcel; any failure is silently
            ' ignored by the empty Catch.
            ExportDataTableToExcel(_d)
        Catch ex As Exception

        End Try
    End Sub

End Class
