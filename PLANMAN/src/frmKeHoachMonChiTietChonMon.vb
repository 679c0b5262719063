' Provides a dialog for picking which curriculum subjects a class takes in one semester and saving
' that choice into a subject-plan object. The caller opens it through the overloaded ShowDialog,
' which stores the plan object, class ID, semester and year before Load runs. Load binds two grids
' to DataViews: the left one lists the class curriculum and the right one lists subjects already
' chosen. Add and Delete move checked rows between the two underlying tables. Save inserts or
' updates a plan entry for each chosen row, deletes this class's entries that are no longer
' chosen, sets OK and closes.
Imports ESS.Bussines
Imports ESS.Objects

Public Class frmKeHoachMonChiTietChonMon
    ''' <summary>
    ''' Plan object supplied by the caller; Load reads the two lists from it and Save writes
    ''' inserts, updates and deletes back into it.
    ''' </summary>
    Dim mkhMon As KeHoachMon_BLL
    Dim mID_lop As Integer
    Dim mHoc_ky As Integer
    Dim mNam_hoc As String
    ''' <summary>
    ''' Stays False unless cmdSave_Click runs to its end, so the caller can tell a save from a plain
    ''' close.
    ''' </summary>
    Dim mOK As Boolean = False
    ''' <summary>
    ''' False until both grids are bound in Load, so combo selection events raised while the form is
    ''' being built do not touch a DataSource that is not yet set.
    ''' </summary>
    Dim Loader As Boolean = False

    ''' <summary>
    ''' Sets the fields before the base ShowDialog raises Load, which reads mkhMon and mID_lop, so
    ''' calling the base ShowDialog alone would leave them unset; the call blocks until the dialog
    ''' closes.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal khMon As KeHoachMon_BLL, ByVal ID_lop As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String)
        mkhMon = khMon
        mID_lop = ID_lop
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
        Me.ShowDialog()

    End Sub

    ''' <summary>
    ''' FormatDataGridView clears the columns and adds its own, so it runs after DataSource is
    ''' assigned. Loader is switched on last, once the filter handler has a view to work on.
    ''' </summary>
    Private Sub frmKeHoachMonChiTietChonMon_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadComboBox()
        SetUpDataGridView(grdViewCTDTChiTiet)
        SetUpDataGridView(grdViewMonTrongKy)
        ' Each grid is bound to a DataView rather than to a table, because the other handlers cast
        ' DataSource back to DataView to filter rows and to reach the table.
        grdViewCTDTChiTiet.DataSource = mkhMon.ChuongtrinhDaotaoLop(mID_lop).DefaultView
        grdViewMonTrongKy.DataSource = mkhMon.KeHoachMonTrongKyDaChon(mID_lop).DefaultView
        FormatDataGridView(grdViewCTDTChiTiet)
        FormatDataGridView(grdViewMonTrongKy)
        Loader = True
    End Sub
    Private Sub frmKeHoachMonChiTietChonMon_Paint(ByVal sender As Object, _
          ByVal e As System.Windows.Forms.PaintEventArgs) _
          Handles MyBase.Paint
        ' Set up the gradient brush
        Dim gBrush As System.Drawing.Brush
        ' Paints a vertical gradient over the whole form, with gBgColor1 at the top and gBgColor2
        ' at the bottom; the brush is created on every paint and disposed right after use.
        gBrush = New System.Drawing.Drawing2D.LinearGradientBrush( _
                           New Rectangle(0, 0, Me.Width, Me.Height), _
                           gBgColor1, _
                           gBgColor2, _
                           90S)
        e.Graphics.FillRectangle(gBrush, 0, 0, Me.Width, Me.Height)
        gBrush.Dispose()
    End Sub

    Private Sub frmKeHoachMonChiTietChonMon_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    ''' <summary>
    ''' Both combos share this handler, and the filter is rebuilt from both current selections each
    ''' time. The "1=1" base lets each condition be appended with AND. For example, knowledge value
    ''' 3 with the second Ky_thu item gives "1=1  AND Kien_thuc=3 AND Ky_thu=2". A combo with no
    ''' selection (index -1) adds no condition. Only the curriculum grid is filtered.
    ''' </summary>
    Private Sub cmbKien_thuc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbKien_thuc.SelectedIndexChanged, cmbKy_thu.SelectedIndexChanged
        If Loader Then
            Dim dv As DataView = grdViewCTDTChiTiet.DataSource
            Dim str As String = "1=1 "
            If cmbKien_thuc.SelectedIndex >= 0 Then
                str = str + " AND Kien_thuc=" + cmbKien_thuc.SelectedValue.ToString
            End If

            If cmbKy_thu.SelectedIndex >= 0 Then
                ' The Ky_thu condition uses the item position rather than a bound value, so the
                ' Nth item in cmbKy_thu filters on Ky_thu=N.
                str = str + " AND Ky_thu=" + (cmbKy_thu.SelectedIndex + 1).ToString
            End If
            dv.RowFilter = str
        End If
    End Sub

    ''' <summary>
    ''' Moves every checked row from the curriculum list into the chosen list. The loop runs
    ''' backwards because each Delete removes the row from the view, which shifts the indices of the
    ''' rows after it. Copying through ItemArray needs both tables to have the same column order,
    ''' and the Chon value is copied too, so moved rows arrive still checked.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim dv As DataView = grdViewCTDTChiTiet.DataSource
        Dim dvtam As DataView = grdViewMonTrongKy.DataSource
        Dim i As Integer
        For i = dv.Count - 1 To 0 Step -1
            If dv(i)("Chon") Then
                Dim dr As DataRow = dvtam.Table.NewRow
                dr.ItemArray = dv(i).Row.ItemArray
                dvtam.Table.Rows.Add(dr)
                dv(i).Delete()
            End If
        Next
        ' Commits the deletions and additions on both tables, so deleted rows leave the table and
        ' the added rows no longer count as pending changes.
        dv.Table.AcceptChanges()
        dvtam.Table.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Mirror of btnAdd_Click: moves the checked rows from the chosen list back into the curriculum
    ''' list, walking backwards for the same index reason.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim dv As DataView = grdViewCTDTChiTiet.DataSource
        Dim dvtam As DataView = grdViewMonTrongKy.DataSource
        Dim i As Integer
        For i = dvtam.Count - 1 To 0 Step -1
            If dvtam(i)("Chon") Then
                Dim dr As DataRow = dv.Table.NewRow
                dr.ItemArray = dvtam(i).Row.ItemArray
                dv.Table.Rows.Add(dr)
                dvtam(i).Delete()
            End If
        Next
        dv.Table.AcceptChanges()
        dvtam.Table.AcceptChanges()
    End Sub

    ''' <summary>
    ''' First pass: for each chosen row, Tim_mon_hoc looks up the subject for this class, and a
    ''' negative result means there is no plan entry yet.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim dvtam As DataView = grdViewMonTrongKy.DataSource
        Dim i As Integer
        For i = 0 To dvtam.Count - 1

            Dim ID_mon As Integer = mkhMon.Tim_mon_hoc(CInt(dvtam(i)("ID_mon")), mID_lop)
            If ID_mon < 0 Then
                ' New entry: semester, year and class come from the dialog's fields. Blank cells
                ' are skipped, so those members keep whatever default KeHoachMon gives them.
                Dim khm As New KeHoachMon
                khm.Hoc_ky = mHoc_ky
                khm.Nam_hoc = mNam_hoc
                khm.ID_lop = mID_lop
                khm.ID_mon = CInt(dvtam(i)("ID_mon"))
                If dvtam(i)("Ly_thuyet").ToString <> "" Then
                    khm.Ly_thuyet = CDbl(dvtam(i)("Ly_thuyet"))
                End If
                If dvtam(i)("Thuc_hanh").ToString <> "" Then
                    khm.Thuc_hanh = CDbl(dvtam(i)("Thuc_hanh"))
                End If
                If dvtam(i)("Bai_tap").ToString <> "" Then
                    khm.Bai_tap = CDbl(dvtam(i)("Bai_tap"))
                End If
                If dvtam(i)("Bai_tap_lon").ToString <> "" Then
                    khm.Bai_tap_lon = CDbl(dvtam(i)("Bai_tap_lon"))
                End If
                If dvtam(i)("Thuc_tap").ToString <> "" Then
                    khm.Thuc_tap = CDbl(dvtam(i)("Thuc_tap"))
                End If
                If dvtam(i)("So_hoc_trinh").ToString <> "" Then
                    khm.So_hoc_trinh = CDbl(dvtam(i)("So_hoc_trinh"))
                End If
                If dvtam(i)("So_top").ToString <> "" Then
                    khm.So_top = CInt(dvtam(i)("So_top"))
                End If
                If dvtam(i)("STT_mon").ToString <> "" Then
                    khm.STT_mon = CInt(dvtam(i)("STT_mon"))
                End If

                mkhMon.Insert_KeHoachMon(khm)
            Else
                ' Existing entry: the stored object is fetched by the ID from Tim_mon_hoc, and
                ' every hour or count field is overwritten from the grid. Blank cells become 0,
                ' except STT_mon, which keeps its stored value when the cell is blank. Example:
                ' Ly_thuyet "30" and Thuc_hanh blank save as 30 and 0.
                Dim khm As New KeHoachMon
                khm = mkhMon.get_KeHoachMon(ID_mon)
                If dvtam(i)("Ly_thuyet").ToString <> "" Then
                    khm.Ly_thuyet = CDbl(dvtam(i)("Ly_thuyet"))
                Else
                    khm.Ly_thuyet = 0
                End If

                If dvtam(i)("Thuc_hanh").ToString <> "" Then
                    khm.Thuc_hanh = CDbl(dvtam(i)("Thuc_hanh"))
                Else
                    khm.Thuc_hanh = 0
                End If

                If dvtam(i)("Bai_tap").ToString <> "" Then
                    khm.Bai_tap = CDbl(dvtam(i)("Bai_tap"))
                Else
                    khm.Bai_tap = 0
                End If

                If dvtam(i)("Bai_tap_lon").ToString <> "" Then
                    khm.Bai_tap_lon = CDbl(dvtam(i)("Bai_tap_lon"))
                Else
                    khm.Bai_tap_lon = 0
                End If

                If dvtam(i)("Thuc_tap").ToString <> "" Then
                    khm.Thuc_tap = CDbl(dvtam(i)("Thuc_tap"))
                Else
                    khm.Thuc_tap = 0
                End If
                If dvtam(i)("So_hoc_trinh").ToString <> "" Then
                    khm.So_hoc_trinh = CDbl(dvtam(i)("So_hoc_trinh"))
                Else
                    khm.So_hoc_trinh = 0
                End If
                If dvtam(i)("So_top").ToString <> "" Then
                    khm.So_top = CInt(dvtam(i)("So_top"))
                Else
                    khm.So_top = 0
                End If
                If dvtam(i)("STT_mon").ToString <> "" Then
                    khm.STT_mon = CInt(dvtam(i)("STT_mon"))
                End If
                mkhMon.Update_KeHoachMon(khm, khm.ID_kh_mon)
            End If
        Next
        ' Second pass: for each plan entry belonging to this class, the chosen view is filtered to
        ' that entry's ID_mon. If no row matches, the user removed that subject from the chosen
        ' list, so the entry is deleted.
        For i = 0 To mkhMon.Count - 1

            If CType(mkhMon.get_KeHoachMon(i), KeHoachMon).ID_lop = mID_lop Then
                dvtam.RowFilter = "ID_mon=" + CType(mkhMon.get_KeHoachMon(i), KeHoachMon).ID_mon.ToString
                If dvtam.Count = 0 Then
                    mkhMon.Delete_KeHoachMon(CType(mkhMon.get_KeHoachMon(i), KeHoachMon).ID_kh_mon)
                End If
            End If
        Next i
        ' OK is set only after both passes finish without an exception.
        mOK = True
        Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
    ''' <summary>
    ''' Fills only cmbKien_thuc, from the PLAN_ChuongTrinhDaoTaoKienThuc list, and its SelectedValue
    ''' later becomes the Kien_thuc filter value. Errors are shown in a message box rather than
    ''' raised, so the form still opens with an empty combo.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Dim dm As New DanhMuc_Bussines
            Dim dtDanhmuc As New DataTable
            dtDanhmuc = dm.DanhMuc_Load("PLAN_ChuongTrinhDaoTaoKienThuc", "ID_kien_thuc", "Ten_kien_thuc")
            FillCombo(cmbKien_thuc, dtDanhmuc)

        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, _
                          "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Both grids get the same ten explicit columns bound by name, so a row moved between them
    ''' shows the same fields. Only Ten_mon is read-only, so the user can edit the order, hours and
    ''' group count that cmdSave_Click reads back. A NullValue of "" shows DBNull cells as blank,
    ''' which matches the blank-cell checks in the save logic.
    ''' </summary>
    Private Sub FormatDataGridView(ByVal grdView As System.Windows.Forms.DataGridView)
        Try
            grdView.Columns.Clear()
            grdView.AllowUserToOrderColumns = False
            Dim txtcol_chon As New System.Windows.Forms.DataGridViewCheckBoxColumn
            With txtcol_chon
                .Name = "Chon"
                .DataPropertyName = "Chon"
                .HeaderText = "Chọn"
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
            End With
            grdView.Columns.Add(txtcol_chon)

            Dim txtSTT_mon As New DataGridViewTextBoxColumn
            With txtSTT_mon
                .Name = "STT_mon"
                .DataPropertyName = "STT_mon"
                .HeaderText = "STT"
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
            End With
            grdView.Columns.Add(txtSTT_mon)

            Dim txtTen_mon As New DataGridViewTextBoxColumn
            With txtTen_mon
                .Name = "Ten_mon"
                .DataPropertyName = "Ten_mon"
                .HeaderText = "Tên học phần"
                .Width = 300
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True

            End With
            grdView.Columns.Add(txtTen_mon)

            Dim txtSo_hoc_trinh As New DataGridViewTextBoxColumn
            With txtSo_hoc_trinh
                .Name = "So_hoc_trinh"
                .DataPropertyName = "So_hoc_trinh"
                .HeaderText = "Số học trình"
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False

            End With
            grdView.Columns.Add(txtSo_hoc_trinh)

            Dim txtLy_thuyet As New DataGridViewTextBoxColumn
            With txtLy_thuyet
                .Name = "Ly_thuyet"
                .DataPropertyName = "Ly_thuyet"
                .HeaderText = "Lý thuyết"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False

            End With
            grdView.Columns.Add(txtLy_thuyet)

            Dim txtThuc_hanh As New DataGridViewTextBoxColumn
            With txtThuc_hanh
                .Name = "Thuc_hanh"
                .DataPropertyName = "Thuc_hanh"
                .HeaderText = "Thực hành"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False

            End With
            grdView.Columns.Add(txtThuc_hanh)

            Dim txtBai_tap As New DataGridViewTextBoxColumn
            With txtBai_tap
                .Name = "Bai_tap"
                .DataPropertyName = "Bai_tap"
                .HeaderText = "Bài tập"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False

            End With
            grdView.Columns.Add(txtBai_tap)

            Dim txtBai_tap_lon As New DataGridViewTextBoxColumn
            With txtBai_tap_lon
                .Name = "Bai_tap_lon"
                .DataPropertyName = "Bai_tap_lon"
                .HeaderText = "Bài tập lớn"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False

            End With
            grdView.Columns.Add(txtBai_tap_lon)

            Dim txtThuc_tap As New DataGridViewTextBoxColumn
            With txtThuc_tap
                .Name = "Thuc_tap"
                .DataPropertyName = "Thuc_tap"
                .HeaderText = "Thực tập"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False

            End With
            grdView.Columns.Add(txtThuc_tap)

            Dim txtSo_top As New DataGridViewTextBoxColumn
            With txtSo_top
                .Name = "So_top"
                .DataPropertyName = "So_top"
                .HeaderText = "Số Nhóm"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdView.Columns.Add(txtSo_top)
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, _
                       "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Read by the caller after the dialog returns; True only after a completed save.
    ''' </summary>
    Public Property OK() As Boolean
        Get
            Return mOK
        End Get
        Set(ByVal Value As Boolean)
            mOK = Value
        End Set
    End Property

    ''' <summary>
    ''' Writes the box's CheckState into Chon for every row visible through the curriculum view, so
    ''' rows hidden by the current Kien_thuc/Ky_thu filter keep their previous value.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim dtView As New DataView
            Dim i As Integer
            dtView = grdViewCTDTChiTiet.DataSource
            For i = 0 To dtView.Count - 1
                dtView(i)("Chon") = chkAll.CheckState
            Next
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, _
                         "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same as chkAll_CheckedChanged but for the chosen-subjects grid, which has no combo filter,
    ''' so every row in its view is set.
    ''' </summary>
    Private Sub chkAll1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll1.CheckedChanged
        Try
            Dim dtView As New DataView
            Dim i As Integer
            dtView = grdViewMonTrongKy.DataSource
            For i = 0 To dtView.Count - 1
                dtView(i)("Chon") = chkAll1.CheckState
            Next
        Catch ex As Exception
            Thongbao(ex.Message, vbInformation, _
                         "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
