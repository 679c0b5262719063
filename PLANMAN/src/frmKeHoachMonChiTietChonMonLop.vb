' Lets a user pick which subjects from a class's training program go into that class's plan for
' one semester and school year, and keeps the stored plan in step with the choice. The caller
' passes the period and class IDs through ShowDialog. Load fills the class grid, and ReloadData
' fills the program grid and the chosen-subjects grid from a new KeHoachMon_BLL. btnThem and
' btnXoa move checked rows between the two grids, and XuLyDanhSachMon then inserts, updates and
' deletes plan entries to match the chosen grid; cmdSave_Click runs the same pass and reports it.
' Column captions, visibility and editability come from per-user rows in a settings table, and the
' Loader flag keeps filtering and class switching idle until Load finishes.
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid
Imports ESS

''' <summary>
''' Modal dialog whose OK property reports whether a save or sync pass finished while it was open.
''' </summary>
Public Class frmKeHoachMonChiTietChonMonLop
    ''' <summary>
    ''' Plan store for the current period. ReloadData and the class-focus handler replace it with a
    ''' new instance, so every lookup, insert, update and delete goes through whichever instance was
    ''' built last.
    ''' </summary>
    Private mkhMon As ESS.Bussines.KeHoachMon_BLL
    ''' <summary>
    ''' Class whose plan is being edited. It changes when the focused row of the class grid changes,
    ''' and a value above zero makes ReloadData select that class in the grid.
    ''' </summary>
    Private mID_lop As Integer
    Private mHoc_ky As Integer
    Private mNam_hoc As String
    ''' <summary>
    ''' Set to True once a save or sync pass ends without an exception, and exposed through OK.
    ''' </summary>
    Private mOK As Boolean = False
    ''' <summary>
    ''' Class ID list handed to Lop_BLL to fetch the rows shown in grcLop.
    ''' </summary>
    Private mID_lops As String
    ''' <summary>
    ''' Stays False until Load has bound every grid. FilterGrvCTDTChiTiet and
    ''' grvLop_FocusedRowChanged do nothing while it is False, so binding events raised during Load
    ''' do not reload or filter half-built data.
    ''' </summary>
    Private Loader As Boolean = False
    Private mdtLop As DataTable
    ''' <summary>
    ''' Settings table name, used in SQL text and passed to the settings form. Each row ties a
    ''' column FieldName to a Caption, isActive and isEdit for one UserID.
    ''' </summary>
    Dim mTableFileName As String = "PLAN_ThietLapThongTinChonMonKeHoachMonFieldName"
    ''' <summary>
    ''' Field names whose settings row has isEdit False. SetColInGridView rebuilds it on every call
    ''' and uses it to lock those columns in both subject grids.
    ''' </summary>
    Dim mliColNotEdit As New List(Of String)
    ''' <summary>
    ''' The arguments are stored before the base ShowDialog is called, because the Load handler runs
    ''' inside that call and reads these fields. The khMon argument is held only until ReloadData
    ''' replaces mkhMon during Load.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal khMon As ESS.Bussines.KeHoachMon_BLL, ByVal ID_lop As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_lops As String)
        mkhMon = khMon
        mID_lop = ID_lop
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
        mID_lops = ID_lops
        MyBase.ShowDialog()
    End Sub
    ''' <summary>
    ''' Order matters here. The lookups are filled first, then the class grid is bound so ReloadData
    ''' can search it for mID_lop, and Loader is raised last so the handlers it gates stay idle
    ''' during setup.
    ''' </summary>
    Private Sub frmKeHoachMonChiTietChonMon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadComboBox()
        Dim mlop As New Bussines.Lop_BLL(mID_lops, -1, -1, 1)
        mdtLop = mlop.Danh_sach_lop_dang_hoc(mID_lops)
        grcLop.DataSource = mdtLop
        ReloadData()
        Loader = True
    End Sub
    ''' <summary>
    ''' Builds a new plan store for mHoc_ky and mNam_hoc, then binds the program subjects and the
    ''' already chosen subjects of mID_lop to the two subject grids.
    ''' </summary>
    Private Sub ReloadData()
        mkhMon = New ESS.Bussines.KeHoachMon_BLL(mHoc_ky, mNam_hoc, "0")
        grcViewCTDTChiTiet.DataSource = mkhMon.ChuongtrinhDaotaoLop(mID_lop)
        grcViewMonTrongKy.DataSource = mkhMon.KeHoachMonTrongKyDaChon(mID_lop)
        grvViewCTDTChiTiet.Columns("Ten_mon").BestFit()
        grvViewMonTrongKy.Columns("Ten_mon").BestFit()
        ' When a class was passed in, the loop finds its row by ID_lop and applies a find filter
        ' on its Ten_lop, which narrows the class grid to rows matching that name. A zero or
        ' negative ID leaves the class grid unfiltered.
        If mID_lop > 0 Then
            For i As Integer = 0 To grvLop.RowCount - 1
                If grvLop.GetRowCellValue(i, "ID_lop") = mID_lop Then
                    grvLop.ApplyFindFilter(CStr(grvLop.GetRowCellValue(i, "Ten_lop")))
                    Exit For
                End If
            Next
        End If
        ' During Load, Loader is still False at this point, so no row filter is applied on first
        ' display. SetColInGridView then applies the per-user column settings.
        FilterGrvCTDTChiTiet()
        SetColInGridView()
    End Sub
    ''' <summary>
    ''' Builds a DataView RowFilter from the two lookups. Each lookup adds a clause only when its
    ''' value is numeric, so a cleared lookup (Nothing) drops its clause. Example: block 2 and term
    ''' 3 give "1=1  AND Kien_thuc=2 AND Ky_thu=3"; with neither set, the filter is "1=1 " and every
    ''' row shows.
    ''' </summary>
    Private Sub FilterGrvCTDTChiTiet()
        If Loader Then
            Dim dvMHocLop As DataView = grvViewCTDTChiTiet.DataSource
            Dim sKq As String = "1=1 "
            If IsNumeric(luKhoiKienThuc.EditValue) Then sKq &= " AND Kien_thuc=" & luKhoiKienThuc.EditValue.ToString
            If IsNumeric(luKyThu.EditValue) Then sKq &= " AND Ky_thu=" & luKyThu.EditValue.ToString
            dvMHocLop.RowFilter = sKq
        End If
    End Sub
    ''' <summary>
    ''' Writes the chosen-subjects grid to the plan store for mID_lop in two passes, then sets mOK
    ''' and names the focused class in a message. There is no handler here, so an exception
    ''' propagates and mOK keeps its previous value.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim dvLopMonHoc As DataView = grvViewMonTrongKy.DataSource
        Dim Idx, Idx_Row As Integer
        For Idx = 0 To dvLopMonHoc.Count - 1
            'kiểm tra nếu môn học là sác lê, quốc phòng an ninh, giáo dục thể chất
            If dvLopMonHoc.Item(Idx)("ID_mon") = 867 Then dvLopMonHoc.Item(Idx)("ID_mon") = 867
            ' Tim_mon_hoc returns an index into mkhMon for this subject and class. A negative
            ' index means the class has no entry for the subject yet, so a new one is inserted;
            ' otherwise the stored entry is updated.
            Idx_Row = mkhMon.Tim_mon_hoc(dvLopMonHoc.Item(Idx)("ID_mon"), mID_lop)
            If Idx_Row < 0 Then
                '+++++++++ Nếu tìm không thấy thì thêm mới
                Dim obj As New ESS.Objects.KeHoachMon
                obj.Hoc_ky = mHoc_ky
                obj.Nam_hoc = mNam_hoc
                obj.ID_lop = mID_lop
                obj.ID_mon = dvLopMonHoc.Item(Idx)("ID_mon")
                ' On insert, each cell is copied only when its text is non-empty. A DBNull cell
                ' gives "" from ToString, so blank cells leave the new object's defaults in place.
                ' So_lop_LT is the exception: it is set to 0 explicitly.
                If dvLopMonHoc.Item(Idx)("Ly_thuyet").ToString <> "" Then
                    obj.Ly_thuyet = dvLopMonHoc.Item(Idx)("Ly_thuyet")
                End If
                If dvLopMonHoc.Item(Idx)("Thuc_hanh").ToString <> "" Then
                    obj.Thuc_hanh = dvLopMonHoc.Item(Idx)("Thuc_hanh")
                End If
                If dvLopMonHoc.Item(Idx)("Bai_tap").ToString <> "" Then
                    obj.Bai_tap = dvLopMonHoc.Item(Idx)("Bai_tap")
                End If
                If dvLopMonHoc.Item(Idx)("Bai_tap_lon").ToString <> "" Then
                    obj.Bai_tap_lon = dvLopMonHoc.Item(Idx)("Bai_tap_lon")
                End If
                ' The Columns.Contains check lets this pass run on a table that lacks any of these
                ' columns, which would otherwise throw on lookup.
                If dvLopMonHoc.Table.Columns.Contains("Thuc_tap") Then If dvLopMonHoc.Item(Idx)("Thuc_tap").ToString <> "" Then obj.Thuc_tap = dvLopMonHoc.Item(Idx)("Thuc_tap")
                If dvLopMonHoc.Table.Columns.Contains("Tu_chon") Then If dvLopMonHoc.Item(Idx)("Tu_chon").ToString <> "" Then obj.Tu_chon = dvLopMonHoc.Item(Idx)("Tu_chon")
                If dvLopMonHoc.Table.Columns.Contains("Tu_hoc") Then If dvLopMonHoc.Item(Idx)("Tu_hoc").ToString <> "" Then obj.Tu_hoc = dvLopMonHoc.Item(Idx)("Tu_hoc")
                If dvLopMonHoc.Table.Columns.Contains("Thao_luan") Then If dvLopMonHoc.Item(Idx)("Thao_luan").ToString <> "" Then obj.Thao_luan = dvLopMonHoc.Item(Idx)("Thao_luan")
                If dvLopMonHoc.Table.Columns.Contains("Thi_nghiem") Then If dvLopMonHoc.Item(Idx)("Thi_nghiem").ToString <> "" Then obj.Thi_nghiem = dvLopMonHoc.Item(Idx)("Thi_nghiem")
                If dvLopMonHoc.Table.Columns.Contains("Tich_hop") Then If dvLopMonHoc.Item(Idx)("Tich_hop").ToString <> "" Then obj.Tich_hop = dvLopMonHoc.Item(Idx)("Tich_hop")
                If dvLopMonHoc.Table.Columns.Contains("Kiem_tra") Then If dvLopMonHoc.Item(Idx)("Kiem_tra").ToString <> "" Then obj.Kiem_tra = dvLopMonHoc.Item(Idx)("Kiem_tra")
                If dvLopMonHoc.Item(Idx)("So_hoc_trinh").ToString <> "" Then obj.So_hoc_trinh = dvLopMonHoc.Item(Idx)("So_hoc_trinh")
                If dvLopMonHoc.Item(Idx)("So_top").ToString <> "" Then obj.So_top = dvLopMonHoc.Item(Idx)("So_top")
                If dvLopMonHoc.Item(Idx)("So_lop_LT").ToString <> "" Then
                    obj.So_lop_LT = dvLopMonHoc.Item(Idx)("So_lop_LT")
                Else
                    obj.So_lop_LT = 0
                End If
                If dvLopMonHoc.Item(Idx)("STT_mon").ToString <> "" Then obj.STT_mon = dvLopMonHoc.Item(Idx)("STT_mon")
                mkhMon.Insert_KeHoachMon(obj)
            Else
                '+++++++++ Nếu tìm thấy thì cập nhật
                Dim obj As New ESS.Objects.KeHoachMon
                ' The update starts from the stored entry, so any field not assigned below keeps
                ' its stored value.
                obj = mkhMon.get_KeHoachMon(Idx_Row)
                ' On update, blank core hour fields are reset to 0 rather than skipped, so
                ' clearing a cell in the grid clears the stored value. The optional columns below
                ' are overwritten only when they are non-empty.
                If dvLopMonHoc.Item(Idx)("Ly_thuyet").ToString <> "" Then
                    obj.Ly_thuyet = dvLopMonHoc.Item(Idx)("Ly_thuyet")
                Else
                    obj.Ly_thuyet = 0
                End If
                If dvLopMonHoc.Item(Idx)("Thuc_hanh").ToString <> "" Then
                    obj.Thuc_hanh = dvLopMonHoc.Item(Idx)("Thuc_hanh")
                Else
                    obj.Thuc_hanh = 0
                End If
                If dvLopMonHoc.Item(Idx)("Bai_tap").ToString <> "" Then
                    obj.Bai_tap = dvLopMonHoc.Item(Idx)("Bai_tap")
                Else
                    obj.Bai_tap = 0
                End If
                If dvLopMonHoc.Item(Idx)("Bai_tap_lon").ToString <> "" Then
                    obj.Bai_tap_lon = dvLopMonHoc.Item(Idx)("Bai_tap_lon")
                Else
                    obj.Bai_tap_lon = 0
                End If
                If dvLopMonHoc.Table.Columns.Contains("Thuc_tap") Then If dvLopMonHoc.Item(Idx)("Thuc_tap").ToString <> "" Then obj.Thuc_tap = dvLopMonHoc.Item(Idx)("Thuc_tap")
                If dvLopMonHoc.Table.Columns.Contains("Tu_chon") Then If dvLopMonHoc.Item(Idx)("Tu_chon").ToString <> "" Then obj.Tu_chon = dvLopMonHoc.Item(Idx)("Tu_chon")
                If dvLopMonHoc.Table.Columns.Contains("Tu_hoc") Then If dvLopMonHoc.Item(Idx)("Tu_hoc").ToString <> "" Then obj.Tu_hoc = dvLopMonHoc.Item(Idx)("Tu_hoc")
                If dvLopMonHoc.Table.Columns.Contains("Thao_luan") Then If dvLopMonHoc.Item(Idx)("Thao_luan").ToString <> "" Then obj.Thao_luan = dvLopMonHoc.Item(Idx)("Thao_luan")
                If dvLopMonHoc.Table.Columns.Contains("Thi_nghiem") Then If dvLopMonHoc.Item(Idx)("Thi_nghiem").ToString <> "" Then obj.Thi_nghiem = dvLopMonHoc.Item(Idx)("Thi_nghiem")
                If dvLopMonHoc.Table.Columns.Contains("Tich_hop") Then If dvLopMonHoc.Item(Idx)("Tich_hop").ToString <> "" Then obj.Tich_hop = dvLopMonHoc.Item(Idx)("Tich_hop")
                If dvLopMonHoc.Table.Columns.Contains("Kiem_tra") Then If dvLopMonHoc.Item(Idx)("Kiem_tra").ToString <> "" Then obj.Kiem_tra = dvLopMonHoc.Item(Idx)("Kiem_tra")
                ' So_hoc_trinh and So_top are also zeroed when blank on update, while on insert a
                ' blank value leaves the default.
                If dvLopMonHoc.Item(Idx)("So_hoc_trinh").ToString <> "" Then
                    obj.So_hoc_trinh = dvLopMonHoc.Item(Idx)("So_hoc_trinh")
                Else
                    obj.So_hoc_trinh = 0
                End If
                If dvLopMonHoc.Item(Idx)("So_top").ToString <> "" Then
                    obj.So_top = dvLopMonHoc.Item(Idx)("So_top")
                Else
                    obj.So_top = 0
                End If
                If dvLopMonHoc.Item(Idx)("So_lop_LT").ToString <> "" Then
                    obj.So_lop_LT = dvLopMonHoc.Item(Idx)("So_lop_LT")
                Else
                    obj.So_lop_LT = 0
                End If
                If dvLopMonHoc.Item(Idx)("STT_mon").ToString <> "" Then obj.STT_mon = dvLopMonHoc.Item(Idx)("STT_mon")
                ' The entry's own ID_kh_mon identifies the stored row to update.
                mkhMon.Update_KeHoachMon(obj, obj.ID_kh_mon)
            End If
        Next
        ' Second pass: every plan entry of this class whose ID_mon no longer appears in the chosen
        ' grid is deleted. Example: with stored subjects 10, 11 and 12 and a grid holding 10 and
        ' 12, the entry for 11 is deleted. The ID_lop check skips entries of other classes.
        For Idx = 0 To mkhMon.Count() - 1
            If mkhMon.get_KeHoachMon(Idx).ID_lop = mID_lop Then
                ' ToTable copies the view's rows on each iteration. Select with "ID_mon = n"
                ' returns no rows when that subject is absent.
                If dvLopMonHoc.ToTable().Select("ID_mon = " & mkhMon.get_KeHoachMon(Idx).ID_mon.ToString).Length = 0 Then
                    mkhMon.Delete_KeHoachMon(mkhMon.get_KeHoachMon(Idx).ID_kh_mon)
                End If
            End If
        Next
        If Not mOK Then mOK = True
        ' The name comes from the focused row of the class grid, so that grid needs a focused row
        ' when this runs.
        MessageBox.Show("Bạn vừa chọn môn học cho lớp " & grvLop.GetFocusedDataRow.Item("Ten_lop").ToString, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Fills the knowledge-block and term lookups. A failure is shown through Thongbao, and Load
    ''' continues with whatever was filled.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Call mdlCommon.FillLuKhoiKienThuc(luKhoiKienThuc)
            Call mdlCommon.FillLuKyThu(luKyThu)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Can also be set from outside, which overrides what the sync passes recorded.
    ''' </summary>
    Public Property OK As Boolean
        Set(ByVal value As Boolean)
            mOK = value
        End Set
        Get
            Return mOK
        End Get
    End Property

    ''' <summary>
    ''' Sets Chon on each row of the program view to the check box state. DataView indexing covers
    ''' only rows that pass the current RowFilter, so rows hidden by the lookups are not touched.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim dvBXH As New DataView
            dvBXH = grvViewCTDTChiTiet.DataSource
            For i As Integer = 0 To dvBXH.Count - 1
                dvBXH(i)("Chon") = chkAll.CheckState
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Same as chkAll, but for the chosen-subjects view.
    ''' </summary>
    Private Sub chkAll1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll1.CheckedChanged
        Try
            Dim dvBXH As New DataView
            dvBXH = grvViewMonTrongKy.DataSource
            For i As Integer = 0 To dvBXH.Count - 1
                dvBXH(i)("Chon") = chkAll1.CheckState
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Switching class rebuilds the plan store, rebinds both subject grids for the newly focused
    ''' class, retitles them with its Ten_lop and reapplies the lookup filter. If a step fails, for
    ''' example when no row is focused and GetFocusedDataRow yields Nothing, the captions fall back
    ''' to generic titles and the grids keep whatever binding was reached.
    ''' </summary>
    Private Sub grvLop_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvLop.FocusedRowChanged
        Try
            If Loader Then
                mID_lop = grvLop.GetFocusedDataRow.Item("ID_lop")
                mkhMon = New ESS.Bussines.KeHoachMon_BLL(mHoc_ky, mNam_hoc, "0")
                grcViewCTDTChiTiet.DataSource = mkhMon.ChuongtrinhDaotaoLop(mID_lop)
                grcViewMonTrongKy.DataSource = mkhMon.KeHoachMonTrongKyDaChon(mID_lop)

                grvViewCTDTChiTiet.ViewCaption = String.Format("CHƯƠNG TRÌNH ĐÀO TẠO LỚP {0}", grvLop.GetFocusedDataRow.Item("Ten_lop"))
                grvViewMonTrongKy.ViewCaption = String.Format("MÔN ĐÃ CHỌN CỦA LỚP {0}", grvLop.GetFocusedDataRow.Item("Ten_lop"))

                FilterGrvCTDTChiTiet()
            End If
        Catch ex As Exception
            grvViewCTDTChiTiet.ViewCaption = String.Format("CHƯƠNG TRÌNH ĐÀO TẠO")
            grvViewMonTrongKy.ViewCaption = String.Format("MÔN ĐÃ CHỌN")
        End Try
    End Sub
    Private Sub cmbKy_thu_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub
    Private Sub cmbKien_thuc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub
    ''' <summary>
    ''' Changing either lookup reapplies the program grid filter at once.
    ''' </summary>
    Private Sub luKhoiKienThuc_EditValueChanged(sender As Object, e As EventArgs) Handles luKhoiKienThuc.EditValueChanged
        FilterGrvCTDTChiTiet()
    End Sub
    Private Sub luKyThu_EditValueChanged(sender As Object, e As EventArgs) Handles luKyThu.EditValueChanged
        FilterGrvCTDTChiTiet()
    End Sub
    ''' <summary>
    ''' Delete clears the lookup. The resulting EditValueChanged reapplies the filter without this
    ''' clause.
    ''' </summary>
    Private Sub luKhoiKienThuc_KeyDown(sender As Object, e As KeyEventArgs) Handles luKhoiKienThuc.KeyDown
        If e.KeyCode = Keys.Delete Then
            luKhoiKienThuc.EditValue = Nothing
        End If
    End Sub
    Private Sub luKyThu_KeyDown(sender As Object, e As KeyEventArgs) Handles luKyThu.KeyDown
        If e.KeyCode = Keys.Delete Then
            luKyThu.EditValue = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Makes sure each program grid column has a settings row for this user before opening the
    ''' settings form. Columns whose FieldName contains "T." are skipped, and SetColInGridView
    ''' always locks those anyway. A new row takes the column's current caption, TT 0, isActive from
    ''' its visibility and isEdit 1. Errors are swallowed, so a failure ends the click without a
    ''' message.
    ''' </summary>
    Private Sub btnCaiDatThongTinMonSuDung_Click(sender As Object, e As EventArgs) Handles btnCaiDatThongTinMonSuDung.Click
        Try
            ' Single quotes are doubled so the user ID, field name and caption can sit inside SQL
            ' string literals.
            Dim sUserID As String = Replace(CStr(mdlCommon.gobjUser.UserID), "'", "''")
            Dim tbl As DataTable = ESSConnect.Connect.SelectTable($"SELECT * FROM {mTableFileName} WHERE UserID = '{sUserID}'", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            For Each item As DevExpress.XtraGrid.Columns.GridColumn In grvViewCTDTChiTiet.Columns
                If (Not item.FieldName.Contains("T.")) Then
                    ' Existing rows are matched by FieldName and only missing ones are inserted,
                    ' so repeated clicks add no duplicates and never overwrite a user's edits.
                    Dim rowCheck() As DataRow = tbl.Select("FieldName = '" & item.FieldName & "'")
                    If rowCheck.Length = 0 Then
                        Dim IsActive As Integer = 1
                        Dim IsEdit As Integer = 1
                        If Not (item.Visible) Then
                            IsActive = 0
                        End If
                        Dim sFieldName As String = Replace(item.FieldName, "'", "''")
                        Dim sCaption As String = Replace(item.Caption, "'", "''")
                        ESSConnect.Connect.Execute($"INSERT INTO {mTableFileName}(FieldName,Caption,TT,isActive,isEdit,UserID) VALUES (N'{sFieldName}',N'{sCaption}',0,{IsActive},{IsEdit},'{sUserID}')")
                    End If
                End If
            Next
            ' The settings form receives the table name. If its Tag converts to True after it
            ' closes, both grids are restyled. CBool on a Nothing Tag gives False, so closing
            ' without setting it leaves the grids unchanged.
            Dim frm As New lorlaVia_ChuongTrinhDaoTaoFieldName(mTableFileName)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If CBool(frm.Tag) Then
                SetColInGridView()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Applies per-user settings to both subject grids: caption and visibility come from the
    ''' matching row and editability from isEdit. A column with no settings row keeps its caption,
    ''' visibility and current AllowEdit, unless its FieldName contains "T.". Errors are swallowed,
    ''' which can leave the grids partly styled.
    ''' </summary>
    Private Sub SetColInGridView()
        Try
            Dim sUserID As String = Replace(CStr(mdlCommon.gobjUser.UserID), "'", "''")
            Dim tbl As DataTable = ESSConnect.Connect.SelectTable($"SELECT * FROM {mTableFileName} WHERE UserID = '{sUserID}'", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            mliColNotEdit.Clear()
            For Each dr As DataRow In tbl.Rows
                ' Null or empty isEdit values are skipped, so only an explicit False puts a column
                ' in the locked list.
                If Not String.IsNullOrEmpty(dr("isEdit").ToString) Then
                    If dr("isEdit") = False Then mliColNotEdit.Add(dr("FieldName").ToString)
                End If
            Next
            For Each col As DevExpress.XtraGrid.Columns.GridColumn In grvViewCTDTChiTiet.Columns
                Dim rowCheck() As DataRow = tbl.Select("FieldName = '" & col.FieldName & "'")
                If rowCheck.Length > 0 Then
                    col.Caption = rowCheck(0)("Caption").ToString
                    ' CBool throws on a null isActive, which ends the styling through the empty
                    ' handler.
                    col.Visible = CBool(rowCheck(0)("isActive"))
                End If
                If mliColNotEdit.Contains(col.FieldName.ToString) Or col.FieldName.Contains("T.") Then
                    ' AllowEdit is set to False for locked columns, and back to True for columns
                    ' whose settings row marks them editable.
                    col.OptionsColumn.AllowEdit = False
                ElseIf rowCheck.Length > 0 Then
                    col.OptionsColumn.AllowEdit = True
                End If
            Next
            ' The chosen grid reads the same settings rows by FieldName, so one settings entry
            ' governs a field in both grids.
            For Each col As DevExpress.XtraGrid.Columns.GridColumn In grvViewMonTrongKy.Columns
                Dim rowCheck() As DataRow = tbl.Select("FieldName = '" & col.FieldName & "'")
                If rowCheck.Length > 0 Then
                    col.Caption = rowCheck(0)("Caption").ToString
                    col.Visible = CBool(rowCheck(0)("isActive"))
                End If
                If mliColNotEdit.Contains(col.FieldName.ToString) Or col.FieldName.Contains("T.") Then
                    col.OptionsColumn.AllowEdit = False
                ElseIf rowCheck.Length > 0 Then
                    col.OptionsColumn.AllowEdit = True
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Moves each checked row from the chosen grid back to the program grid. If the row has a
    ''' positive numeric ID_kh_mon, its stored plan entry is deleted first; other rows are only
    ''' moved. The grids are then rebound, and XuLyDanhSachMon syncs what remains.
    ''' </summary>
    Private Async Sub btnXoa_Click(sender As Object, e As EventArgs) Handles btnXoa.Click
        ' ToTable copies only the rows that pass each view's current RowFilter. These copies
        ' replace the bound sources below, so rows hidden by a filter are not carried over.
        Dim dtThuocLop = CType(grvViewCTDTChiTiet.DataSource, DataView).ToTable
        Dim dtKeHoachMonTrongKy = CType(grvViewMonTrongKy.DataSource, DataView).ToTable
        ' The loop runs backward so RemoveAt(i) never shifts a row still to be visited. Example:
        ' with rows 1 and 3 checked, removing 3 and then 1 leaves rows 0 and 2 at their original
        ' indexes throughout.
        For i = dtKeHoachMonTrongKy.Rows.Count - 1 To 0 Step -1
            If CBool(dtKeHoachMonTrongKy.Rows(i)("Chon")) Then
                If IsNumeric(dtKeHoachMonTrongKy.Rows(i)("ID_kh_mon")) Then If CInt(dtKeHoachMonTrongKy.Rows(i)("ID_kh_mon")) > 0 Then mkhMon.Delete_KeHoachMon(dtKeHoachMonTrongKy.Rows(i)("ID_kh_mon"))
                Dim dr As DataRow = dtThuocLop.NewRow()
                ' ItemArray copies values by position, so both tables need the same column order.
                ' A source with more columns than the target throws.
                dr.ItemArray = dtKeHoachMonTrongKy.Rows(i).ItemArray
                dtThuocLop.Rows.Add(dr)
                dtKeHoachMonTrongKy.Rows.RemoveAt(i)
                ' AcceptChanges marks the added row as Unchanged, so neither table carries pending
                ' edits when rebound.
                dtThuocLop.AcceptChanges()
                dtKeHoachMonTrongKy.AcceptChanges()
            End If
        Next
        grcViewCTDTChiTiet.DataSource = dtThuocLop
        grcViewMonTrongKy.DataSource = dtKeHoachMonTrongKy
        grvViewCTDTChiTiet.RefreshData()
        grvViewMonTrongKy.RefreshData()
        Await XuLyDanhSachMon()
    End Sub

    ''' <summary>
    ''' Mirror of btnXoa_Click: checked program rows move into the chosen grid and nothing is
    ''' deleted here. XuLyDanhSachMon then inserts plan entries for the newly chosen subjects.
    ''' </summary>
    Private Async Sub btnThem_Click(sender As Object, e As EventArgs) Handles btnThem.Click
        Dim dtThuocLop = CType(grvViewCTDTChiTiet.DataSource, DataView).ToTable
        Dim dtKeHoachMonTrongKy = CType(grvViewMonTrongKy.DataSource, DataView).ToTable
        For i = dtThuocLop.Rows.Count - 1 To 0 Step -1
            If CBool(dtThuocLop.Rows(i)("Chon")) Then
                Dim dr As DataRow = dtKeHoachMonTrongKy.NewRow()
                dr.ItemArray = dtThuocLop.Rows(i).ItemArray
                dtKeHoachMonTrongKy.Rows.Add(dr)
                dtThuocLop.Rows.RemoveAt(i)
                dtThuocLop.AcceptChanges()
                dtKeHoachMonTrongKy.AcceptChanges()
            End If
        Next
        grcViewCTDTChiTiet.DataSource = dtThuocLop
        grcViewMonTrongKy.DataSource = dtKeHoachMonTrongKy
        ' The rebinding above must come first, because XuLyDanhSachMon reads the chosen grid's
        ' DataSource to decide what to insert and delete.
        Await XuLyDanhSachMon()
    End Sub
    ''' <summary>
    ''' Same sync as cmdSave_Click but with no message. There is no Await inside, so it runs
    ''' synchronously, and any error is shown in a message.
    ''' </summary>
    Private Async Function XuLyDanhSachMon() As Task
        ' Returns without touching the store when no DataView is bound to the chosen grid. Any
        ' exception ends the pass with a message and leaves mOK unchanged.
        Try
            Dim dvLopMonHoc As DataView = grvViewMonTrongKy.DataSource

            If IsNothing(dvLopMonHoc) Then Return

            Dim Idx_Row As Integer
            For Idx = 0 To dvLopMonHoc.Count - 1
                'kiểm tra nếu môn học là sác lê, quốc phòng an ninh, giáo dục thể chất
                If dvLopMonHoc.Item(Idx)("ID_mon") = 867 Then dvLopMonHoc.Item(Idx)("ID_mon") = 867
                ' Same lookup as in cmdSave_Click: a negative index leads to an insert, and any
                ' other index to an update of that stored entry.
                Idx_Row = mkhMon.Tim_mon_hoc(dvLopMonHoc.Item(Idx)("ID_mon"), mID_lop)
                If Idx_Row < 0 Then
                    '+++++++++ Nếu tìm không thấy thì thêm mới
                    Dim obj As New ESS.Objects.KeHoachMon
                    obj.Hoc_ky = mHoc_ky
                    obj.Nam_hoc = mNam_hoc
                    obj.ID_lop = mID_lop
                    obj.ID_mon = dvLopMonHoc.Item(Idx)("ID_mon")
                    If dvLopMonHoc.Item(Idx)("Ly_thuyet").ToString <> "" Then
                        obj.Ly_thuyet = dvLopMonHoc.Item(Idx)("Ly_thuyet")
                    End If
                    If dvLopMonHoc.Item(Idx)("Thuc_hanh").ToString <> "" Then
                        obj.Thuc_hanh = dvLopMonHoc.Item(Idx)("Thuc_hanh")
                    End If
                    If dvLopMonHoc.Item(Idx)("Bai_tap").ToString <> "" Then
                        obj.Bai_tap = dvLopMonHoc.Item(Idx)("Bai_tap")
                    End If
                    If dvLopMonHoc.Item(Idx)("Bai_tap_lon").ToString <> "" Then
                        obj.Bai_tap_lon = dvLopMonHoc.Item(Idx)("Bai_tap_lon")
                    End If
                    If dvLopMonHoc.Table.Columns.Contains("Thuc_tap") Then If dvLopMonHoc.Item(Idx)("Thuc_tap").ToString <> "" Then obj.Thuc_tap = dvLopMonHoc.Item(Idx)("Thuc_tap")
                    If dvLopMonHoc.Table.Columns.Contains("Tu_chon") Then If dvLopMonHoc.Item(Idx)("Tu_chon").ToString <> "" Then obj.Tu_chon = dvLopMonHoc.Item(Idx)("Tu_chon")
                    If dvLopMonHoc.Table.Columns.Contains("Tu_hoc") Then If dvLopMonHoc.Item(Idx)("Tu_hoc").ToString <> "" Then obj.Tu_hoc = dvLopMonHoc.Item(Idx)("Tu_hoc")
                    If dvLopMonHoc.Table.Columns.Contains("Thao_luan") Then If dvLopMonHoc.Item(Idx)("Thao_luan").ToString <> "" Then obj.Thao_luan = dvLopMonHoc.Item(Idx)("Thao_luan")
                    If dvLopMonHoc.Table.Columns.Contains("Thi_nghiem") Then If dvLopMonHoc.Item(Idx)("Thi_nghiem").ToString <> "" Then obj.Thi_nghiem = dvLopMonHoc.Item(Idx)("Thi_nghiem")
                    If dvLopMonHoc.Table.Columns.Contains("Tich_hop") Then If dvLopMonHoc.Item(Idx)("Tich_hop").ToString <> "" Then obj.Tich_hop = dvLopMonHoc.Item(Idx)("Tich_hop")
                    If dvLopMonHoc.Table.Columns.Contains("Kiem_tra") Then If dvLopMonHoc.Item(Idx)("Kiem_tra").ToString <> "" Then obj.Kiem_tra = dvLopMonHoc.Item(Idx)("Kiem_tra")
                    If dvLopMonHoc.Item(Idx)("So_hoc_trinh").ToString <> "" Then obj.So_hoc_trinh = dvLopMonHoc.Item(Idx)("So_hoc_trinh")

                    If dvLopMonHoc.Item(Idx)("So_top").ToString <> "" Then obj.So_top = dvLopMonHoc.Item(Idx)("So_top")
                    If dvLopMonHoc.Item(Idx)("So_lop_LT").ToString <> "" Then
                        obj.So_lop_LT = dvLopMonHoc.Item(Idx)("So_lop_LT")
                    Else
                        obj.So_lop_LT = 0
                    End If
                    ' STT_mon is copied only when non-empty in both branches, so a blank value
                    ' keeps the default on insert and the stored order on update.
                    If dvLopMonHoc.Item(Idx)("STT_mon").ToString <> "" Then obj.STT_mon = dvLopMonHoc.Item(Idx)("STT_mon")
                    mkhMon.Insert_KeHoachMon(obj)
                Else
                    '+++++++++ Nếu tìm thấy thì cập nhật
                    Dim obj As New ESS.Objects.KeHoachMon
                    obj = mkhMon.get_KeHoachMon(Idx_Row)
                    If dvLopMonHoc.Item(Idx)("Ly_thuyet").ToString <> "" Then
                        obj.Ly_thuyet = dvLopMonHoc.Item(Idx)("Ly_thuyet")
                    Else
                        obj.Ly_thuyet = 0
                    End If
                    If dvLopMonHoc.Item(Idx)("Thuc_hanh").ToString <> "" Then
                        obj.Thuc_hanh = dvLopMonHoc.Item(Idx)("Thuc_hanh")
                    Else
                        obj.Thuc_hanh = 0
                    End If
                    If dvLopMonHoc.Item(Idx)("Bai_tap").ToString <> "" Then
                        obj.Bai_tap = dvLopMonHoc.Item(Idx)("Bai_tap")
                    Else
                        obj.Bai_tap = 0
                    End If
                    If dvLopMonHoc.Item(Idx)("Bai_tap_lon").ToString <> "" Then
                        obj.Bai_tap_lon = dvLopMonHoc.Item(Idx)("Bai_tap_lon")
                    Else
                        obj.Bai_tap_lon = 0
                    End If
                    If dvLopMonHoc.Table.Columns.Contains("Thuc_tap") Then If dvLopMonHoc.Item(Idx)("Thuc_tap").ToString <> "" Then obj.Thuc_tap = dvLopMonHoc.Item(Idx)("Thuc_tap")
                    If dvLopMonHoc.Table.Columns.Contains("Tu_chon") Then If dvLopMonHoc.Item(Idx)("Tu_chon").ToString <> "" Then obj.Tu_chon = dvLopMonHoc.Item(Idx)("Tu_chon")
                    If dvLopMonHoc.Table.Columns.Contains("Tu_hoc") Then If dvLopMonHoc.Item(Idx)("Tu_hoc").ToString <> "" Then obj.Tu_hoc = dvLopMonHoc.Item(Idx)("Tu_hoc")
                    If dvLopMonHoc.Table.Columns.Contains("Thao_luan") Then If dvLopMonHoc.Item(Idx)("Thao_luan").ToString <> "" Then obj.Thao_luan = dvLopMonHoc.Item(Idx)("Thao_luan")
                    If dvLopMonHoc.Table.Columns.Contains("Thi_nghiem") Then If dvLopMonHoc.Item(Idx)("Thi_nghiem").ToString <> "" Then obj.Thi_nghiem = dvLopMonHoc.Item(Idx)("Thi_nghiem")
                    If dvLopMonHoc.Table.Columns.Contains("Tich_hop") Then If dvLopMonHoc.Item(Idx)("Tich_hop").ToString <> "" Then obj.Tich_hop = dvLopMonHoc.Item(Idx)("Tich_hop")
                    If dvLopMonHoc.Table.Columns.Contains("Kiem_tra") Then If dvLopMonHoc.Item(Idx)("Kiem_tra").ToString <> "" Then obj.Kiem_tra = dvLopMonHoc.Item(Idx)("Kiem_tra")
                    If dvLopMonHoc.Item(Idx)("So_hoc_trinh").ToString <> "" Then
                        obj.So_hoc_trinh = dvLopMonHoc.Item(Idx)("So_hoc_trinh")
                    Else
                        obj.So_hoc_trinh = 0
                    End If
                    If dvLopMonHoc.Item(Idx)("So_top").ToString <> "" Then
                        obj.So_top = dvLopMonHoc.Item(Idx)("So_top")
                    Else
                        obj.So_top = 0
                    End If
                    If dvLopMonHoc.Item(Idx)("So_lop_LT").ToString <> "" Then
                        obj.So_lop_LT = dvLopMonHoc.Item(Idx)("So_lop_LT")
                    Else
                        obj.So_lop_LT = 0
                    End If
                    If dvLopMonHoc.Item(Idx)("STT_mon").ToString <> "" Then obj.STT_mon = dvLopMonHoc.Item(Idx)("STT_mon")
                    mkhMon.Update_KeHoachMon(obj, obj.ID_kh_mon)
                End If
            Next
            ' Same cleanup pass as cmdSave_Click: entries of mID_lop whose subject is missing from
            ' the chosen grid are deleted.
            For Idx = 0 To mkhMon.Count() - 1
                If mkhMon.get_KeHoachMon(Idx).ID_lop = mID_lop Then
                    If dvLopMonHoc.ToTable().Select("ID_mon = " & mkhMon.get_KeHoachMon(Idx).ID_mon.ToString).Length = 0 Then
                        mkhMon.Delete_KeHoachMon(mkhMon.get_KeHoachMon(Idx).ID_kh_mon)
                    End If
                End If
            Next
            ' Reached only when both passes finish without throwing.
            If Not mOK Then mOK = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
End Class
