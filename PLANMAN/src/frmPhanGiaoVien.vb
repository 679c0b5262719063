' A form that pairs rows of fgLop with rows of fgGiaoVien by drag and drop, then saves the
' pairing. Load fills the filter combos and binds fgGiaoVien; picking cmbHoc_ky or cmbNam_hoc
' rebuilds mclsKHM and binds fgLop. A left-drag in fgGiaoVien stores ID_cb and Ho_ten in fields,
' and fgLop_DragDrop copies those fields into the target row. The other combos only set RowFilter
' on both views, gated by Loader. cmdSave writes every row still visible in fgLop through mclsKHM.
Imports C1.Win.C1FlexGrid
Imports ESS.Bussines

Public Class frmPhanGiaoVien
    ''' <summary>
    ''' Stays False until Load has bound fgGiaoVien, so the filter handler does nothing while
    ''' LoadComboBox fills the combos.
    ''' </summary>
    Private Loader As Boolean = False
    Private mKy_dang_ky As Integer = 0
    Private mSave As Boolean = False
    ''' <summary>
    ''' Grid cell under the last mouse-down in fgGiaoVien, as returned by HitTest (-1 outside
    ''' cells). MouseMove compares against it to tell a drag from a click.
    ''' </summary>
    Private dndMouseDownRow As Integer
    Private dndMouseDownCol As Integer
    ''' <summary>
    ''' Values from the dragged fgGiaoVien row. fgLop_DragDrop reads them from here rather than from
    ''' the drag data. Drop marks a drag that is still pending.
    ''' </summary>
    Private ID_cb As String = ""
    Private Ho_ten As String = ""
    Private Drop As Boolean = False
    ''' <summary>
    ''' Replaced by LoadKeHoachMon on each semester or year change, so Save always updates through
    ''' the instance for the plan shown in fgLop.
    ''' </summary>
    Private mclsGiaoVien As New GiangVien_BLL(True)
    Private mclsKHM As New KeHoachMon_BLL

    Private Sub LoadComboBox()
        Try
            Dim cls As New DanhMuc_Bussines
            Dim clsLop As New Lop_BLL
            Dim cls_KHL As New KeHoachLop_BLL
            Dim dt As DataTable = New DataTable
            dt = cls_KHL.Load_KeHoachNam_List()
            FillCombo(cmbNam_hoc, dt, "ID_kh", "Nam_hoc")
            dt = clsLop.He_dao_tao()
            FillCombo(cmbID_he, dt)
            dt = clsLop.Khoa()
            FillCombo(cmbID_khoa, dt)
            dt = Khoa_hocs()
            FillCombo(cmbKhoa_hoc, dt)
            dt = cls.DanhMuc_Load("dmBoMon", "ID_bm", "Bo_mon")
            FillCombo(cmbID_bm, dt)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub LoadKeHoachMon(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String)
        mclsKHM = New KeHoachMon_BLL(Hoc_ky, Nam_hoc, "0")
        fgLop.DataSource = mclsKHM.PhanBoGiaoVien().DefaultView
        FormatFlexGridLop()
    End Sub
    Private Sub frmPhanGiaoVien_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub
    Private Sub frmPhanGiaoVien_Load(sender As Object, e As EventArgs) Handles Me.Load
        LoadComboBox()
        Flexgrid_setup(fgLop)
        Format_fix_region(fgLop)
        Flexgrid_setup(fgGiaoVien)
        Format_fix_region(fgGiaoVien)
        fgGiaoVien.DataSource = mclsGiaoVien.DanhSachPhanGiaoVien().DefaultView
        FormatFlexGridGiaoVien()
        SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
        Loader = True
        If gobjUser.ID_Bomon > 0 Then
            ' Loader is already True here, so changing the selection can run the filter handler.
            ' Disabling the combo keeps fgGiaoVien and fgLop limited to this ID_bm.
            cmbID_bm.SelectedValue = gobjUser.ID_Bomon
            cmbID_bm.Enabled = False
        End If
    End Sub

    Private Sub frmPhanGiaoVien_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' The angle of 90 makes the gradient run top to bottom from gBgColor1 to gBgColor2. The
        ' brush is created and disposed on every paint.
        Dim b As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()
    End Sub
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Try
            ' fgLop.DataSource is the table's DefaultView, so dt.DefaultView is that same filtered
            ' view. Only rows passing the current RowFilter are saved. An exception stops the loop
            ' and leaves rows already written as they are.
            Dim dt As DataTable = fgLop.DataSource.Table
            For i As Integer = 0 To dt.DefaultView.Count - 1
                mclsKHM.Update_KeHoachMon_GiaoVien(CInt(dt.DefaultView(i).Item("ID_kh_mon")), CStr(dt.DefaultView(i).Item("ID_cb")), CInt(dt.DefaultView(i).Item("ID_phong_hoc")))
            Next
            Thongbao("Đã lưu thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub Format_fix_region(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        fg.Styles.Fixed.BackColor = Color.PowderBlue
        fg.Styles.Fixed.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        fg.Styles.Fixed.TextAlign = TextAlignEnum.CenterCenter
    End Sub
    Public Sub Flexgrid_setup(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim nornal As Font = New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point)
        ' Registers a named style; calling this again on the same grid adds it again.
        Dim stl As CellStyle = fg.Styles.Add("Hoc_Style")
        stl.BackColor = Color.Gray
        stl.Border.Color = Color.Gray
        stl.ForeColor = Color.Red
        stl.Font = nornal
        stl.TextAlign = TextAlignEnum.CenterCenter
    End Sub
    Private Sub FormatFlexGridLop()
        Try
            ' With Free merging, only columns flagged below merge adjacent equal cells, so
            ' repeated class and subject names show as one block.
            fgLop.AllowMerging = AllowMergingEnum.Free
            fgLop.Rows.Fixed = 1
            fgLop.Cols.Fixed = 1
            fgLop.Cols("Ten_mon").AllowMerging = True
            fgLop.Cols("Ten_lop").AllowMerging = True
            fgLop.Cols("Ten_lop").Caption = "Tên lớp"
            fgLop.Cols("Ca_hoc").Caption = "Ca học"
            fgLop.Cols("Ten_mon").Caption = "Tên học phần"
            fgLop.Cols("So_tiet").Caption = "Số tiết"
            fgLop.Cols("Ho_ten").Caption = "Giáo viên"
            fgLop.Rows(0).Height = 40
            ' Zero width hides the ID columns but keeps their values in the view for the filter
            ' string and for Save.
            fgLop.Cols("ID_kh_mon").Width = 0
            fgLop.Cols("ID_he").Width = 0
            fgLop.Cols("ID_khoa").Width = 0
            fgLop.Cols("Khoa_hoc").Width = 0
            fgLop.Cols("ID_cb").Width = 0
            fgLop.Cols("ID_bm").Width = 0
            fgLop.Cols("Ten_lop").Width = 100
            fgLop.Cols("Ca_hoc").Width = 50
            fgLop.Cols("Ten_mon").Width = 350
            fgLop.Cols("So_tiet").Width = 50
            fgLop.Cols("Ho_ten").Width = 150
            fgLop.Cols("Ten_lop").TextAlign = TextAlignEnum.CenterCenter
            fgLop.Cols("Ca_hoc").TextAlign = TextAlignEnum.CenterCenter
            fgLop.Cols("So_tiet").TextAlign = TextAlignEnum.CenterCenter
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub FormatFlexGridGiaoVien()
        Try
            fgGiaoVien.Rows.Fixed = 1
            fgGiaoVien.Cols.Fixed = 1
            fgGiaoVien.Cols("Ma_cb").Caption = "Mã cán bộ"
            fgGiaoVien.Cols("Ho_ten").Caption = "Họ và tên"
            fgGiaoVien.Rows(0).Height = 40
            fgGiaoVien.Cols("ID_cb").Width = 0
            fgGiaoVien.Cols("ID_bm").Width = 0
            fgGiaoVien.Cols("Ma_cb").Width = 80
            fgGiaoVien.Cols("Ho_ten").Width = 150
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub fgGiaoVien_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgGiaoVien.MouseDown
        Try
            'Hit test on a mouse event
            Dim ht As C1.Win.C1FlexGrid.HitTestInfo = fgGiaoVien.HitTest(e.X, e.Y)

            'Remember where the mouse down event happened, so we can 
            'return from a drag with a copy
            dndMouseDownRow = ht.Row
            dndMouseDownCol = ht.Column
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub fgGiaoVien_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgGiaoVien.MouseMove
        Try
            Dim ht As C1.Win.C1FlexGrid.HitTestInfo = fgGiaoVien.HitTest(e.X, e.Y)
            ' Row 0 is the fixed caption row, so a press there never starts a drag.
            If (dndMouseDownRow = 0) Then Exit Sub 'Rời khỏi thủ tục nếu bấm vào Caption Table
            If (e.Button = Windows.Forms.MouseButtons.Left) Then
                'Drag only if not on the same spot that the mouse went down.
                'This prevents a drag from occurring when the user single 
                'clicks on a cell.
                If (dndMouseDownRow <> -1 AndAlso dndMouseDownCol <> -1) Then
                    ' The drag starts only after the pointer leaves the pressed cell.
                    If (ht.Row <> dndMouseDownRow OrElse ht.Column <> dndMouseDownCol) Then
                        ID_cb = CStr(fgGiaoVien(dndMouseDownRow, "ID_cb"))
                        Ho_ten = CStr(fgGiaoVien(dndMouseDownRow, "Ho_ten"))
                        Drop = True
                        ' DoDragDrop blocks until the drop ends, and fgLop_DragDrop runs inside it
                        ' and clears Drop. If the drop was refused (None), Drop is cleared here.
                        ' The payload takes the form "ID-name", for example ID_cb "7" and Ho_ten
                        ' "A" give "7-A".
                        If Me.DoDragDrop(ID_cb.ToString & "-" & Ho_ten.ToString, DragDropEffects.Copy) = DragDropEffects.None Then Drop = False
                    Else
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub fgLop_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles fgLop.DragDrop
        Dim mouseLoc As Point = New Drawing.Point(e.X, e.Y)

        'Map to grid coordinates
        Dim ht As C1.Win.C1FlexGrid.HitTestInfo = fgLop.HitTest(fgLop.PointToClient(mouseLoc).X, fgLop.PointToClient(mouseLoc).Y)
        ' ht.Row > 0 skips the caption row and the -1 returned outside cells. Drop rejects drops
        ' that did not start in fgGiaoVien.
        If ht.Row > 0 And Drop = True Then
            fgLop(ht.Row, "ID_cb") = ID_cb
            fgLop(ht.Row, "Ho_ten") = Ho_ten
        End If
        Drop = False
    End Sub

    Private Sub fgLop_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles fgLop.DragOver
        ' Every drag over fgLop is accepted as a copy. The guard in DragDrop decides whether
        ' anything is written.
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub fgLop_KeyDown(sender As Object, e As KeyEventArgs) Handles fgLop.KeyDown
        If e.KeyCode = Keys.Delete Then                 'Xử lý với phím delete trên hệ thống
            ' Clearing happens only when the selection's right edge is at column index 11. Each
            ' selected row from top to bottom gets ID_cb 0 and an empty Ho_ten, and Save then
            ' writes "0".
            If fgLop.Selection.RightCol = 11 Then
                Dim Top_R As Integer = fgLop.Selection.TopRow
                Dim Bottom_R As Integer = fgLop.Selection.BottomRow
                For i As Integer = Top_R To Bottom_R
                    fgLop(i, "ID_cb") = 0
                    fgLop(i, "Ho_ten") = ""
                Next
            End If
        End If
    End Sub

    Private Sub cmbHoc_ky_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        Try
            ' The semester number is the index plus one, so the first item gives 1. The year is
            ' passed as the displayed text, while the global keeps SelectedValue.
            LoadKeHoachMon(cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text)
            getGlobalHocKy = CInt(cmbHoc_ky.SelectedValue)
            getGlobalNamHoc = CStr(cmbNam_hoc.SelectedValue)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmbID_he_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbID_he.SelectedIndexChanged, cmbID_khoa.SelectedIndexChanged, cmbKhoa_hoc.SelectedIndexChanged, cmbCa_hoc.SelectedIndexChanged, cmbID_bm.SelectedIndexChanged
        Try
            If Loader Then
                Dim dvm As DataView = fgLop.DataSource
                Dim dvg As DataView = fgGiaoVien.DataSource
                ' Both filters start as "1=1" so each condition can be appended with " AND ". For
                ' example, ID_he 2 and ID_bm 5 give "1=1 AND ID_he=2 AND ID_bm=5" for fgLop and
                ' "1=1 AND ID_bm=5" for fgGiaoVien. A selected value of 0 or less adds no
                ' condition.
                Dim ss As String = "1=1"
                Dim sg As String = "1=1"
                If cmbID_he.SelectedValue > 0 Then ss = ss & " AND ID_he=" & cmbID_he.SelectedValue.ToString()
                If cmbID_khoa.SelectedValue > 0 Then ss = ss & " AND ID_khoa=" & cmbID_khoa.SelectedValue.ToString()
                If cmbKhoa_hoc.SelectedValue > 0 Then ss = ss & " AND Khoa_hoc=" & cmbKhoa_hoc.SelectedValue.ToString()
                ' Ca_hoc is matched as text against the eCA_HOC member name for the selected
                ' index, not against the index number.
                If cmbCa_hoc.SelectedIndex >= 0 Then ss = ss & " AND Ca_hoc='" & CType(cmbCa_hoc.SelectedIndex, EnumNConst.eCA_HOC).ToString() & "'"
                If cmbID_bm.SelectedValue > 0 Then ss = ss & " AND ID_bm=" & cmbID_bm.SelectedValue.ToString()
                If cmbID_bm.SelectedValue > 0 Then sg = sg & " AND ID_bm=" & cmbID_bm.SelectedValue.ToString()
                ' Setting RowFilter on the bound views filters both grids in place, with no
                ' reload. The fgLop filter also limits which rows Save writes.
                dvm.RowFilter = ss
                dvg.RowFilter = sg
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
