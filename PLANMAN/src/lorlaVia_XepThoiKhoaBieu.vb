' Lets the user place credit-class events onto a weekly timetable grid for the plan's registration
' term, and remove them. The fg grid shows one row per class from plan.Baocao_Xep_TKB_Lop,
' filtered by the faculty and major-group combos. Clicking a row loads that class's events into
' fgLopTC and turns the clicked column name into day, shift and period numbers. Dragging an event
' row from fgLopTC onto an fg slot column runs the period-range, lock and teacher-overlap checks,
' then writes the slot to the database and to the matching in-memory event in plan.ds_sukiens.
' Every change ends with HienThi_TheoKhoa redrawing fg.
Imports ESS
Public Class lorlaVia_XepThoiKhoaBieu
    ''' <summary>
    ''' Stays False until Load has finished, so the faculty combo's SelectedIndexChanged, which
    ''' fires while the combo is being filled, returns at once.
    ''' </summary>
    Dim Loader As Boolean = False
    Dim mSave As Boolean = False
    ''' <summary>
    ''' Cell under the last mouse press in fgLopTC; MouseMove compares it with the current cell to
    ''' decide that a drag has begun.
    ''' </summary>
    Dim dndMouseDownRow, dndMouseDownCol As Integer
    ''' <summary>
    ''' mThu, mCa_hoc and mTiet come from the last clicked fg column and are -1 when that column is
    ''' not a slot column; the Delete key needs the first three to be set.
    ''' </summary>
    Dim mThu As Integer = -1, mTiet As Integer = -1, mCa_hoc As Integer = -1, mSo_tiet, idx_lop As Integer
    Dim ID_lop_tc As Integer = 0
    Dim ID_mon_tc As Integer = 0
    ''' <summary>
    ''' ID, So_tiet and Identity are copied from the dragged fgLopTC row when a drag starts.
    ''' fg_DragDrop uses ID for the database row and to exclude the event from its own overlap
    ''' check, Identity to find the in-memory event, and So_tiet for the period-range check.
    ''' </summary>
    Dim ID As Integer = 0
    Dim So_tiet As Integer = 0
    Dim Identity As Integer = 0
    Dim ID_cb2 As Integer = 0, Ho_ten2 As String = "" 'dung cho giao vien tro giang
    Dim ID_cb3 As Integer = 0, Ho_ten3 As String = "" 'dung cho giao vien NCKH
    ''' <summary>
    ''' Set True when a drag starts from fgLopTC and cleared after each drop or a cancelled drag, so
    ''' fg_DragDrop acts only on drags started in this form.
    ''' </summary>
    Dim Drop As Boolean = False
    Private SQL As String = ""
    Private mID_khoa As Integer = 0
    Private mdt As DataTable
    Dim clsDM As New Bussines.DanhMuc_Bussines
    Dim plan As Bussines.Scheduling_TC_Bussines
    ''' <summary>
    ''' Faculty of the logged-in user, read when the form is constructed; Set_Style locks rows
    ''' managed by other faculties, and fg_DragDrop refuses those rows unless this value is 1.
    ''' </summary>
    Dim ID_khoa As Integer = gobjUser.ID_khoa
    ''' <summary>
    ''' plan supplies the registration term, date range and event list used by every query and
    ''' update here, so it must be set before Load runs.
    ''' </summary>
    Public Sub New(ByVal mPlan As Bussines.Scheduling_TC_Bussines)

        ' This call is required by the designer.
        InitializeComponent()
        plan = mPlan
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Fills the faculty combo from dmKhoa, sorted by name; a failure is shown in a message box and
    ''' not raised.
    ''' </summary>
    Private Overloads Sub LoadComboBox()
        Try
            Dim clsDM As New Bussines.DanhMuc_Bussines
            Dim dt As New DataTable
            SQL = "SELECT ID_khoa,Ten_khoa FROM dmKhoa ORDER BY Ten_khoa"
            dt = clsDM.LoadDanhMuc(SQL)
            FillCombo(cmbID_khoa, dt)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Keeps the given table in mdt, then opens the form modally.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal dt As DataTable)
        mdt = dt
        MyBase.ShowDialog()
    End Sub
    Private Sub frmPhanGiaoVien_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub

    ''' <summary>
    ''' The grids are styled before HienThi_TheoKhoa binds data. Loader becomes True only
    ''' afterwards, so combo events raised while filling do not reload the grid twice.
    ''' </summary>
    Private Sub frmPhanGiaoVienTKB_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Call LoadComboBox()
        Call Format_fix_region(fg)
        Call Format_fix_region(fgLopTC)

        With fgLopTC
            ' fgLopTC gets four header rows with the first hidden, and merging only in fixed
            ' cells.
            .Rows.Fixed = 4
            .Rows(0).Height = 0
            .AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly

        End With

        fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Call AddStyles(fg)
        Call HienThi_TheoKhoa()
        Loader = True
        ' A user with ID_Bomon has the faculty combo preset to the user's faculty and locked.
        If gobjUser.ID_Bomon > 0 Then
            ' Loader is already True here, so if the value changes, SelectedIndexChanged reloads
            ' the major groups for this faculty and redraws fg.
            cmbID_khoa.SelectedValue = gobjUser.ID_khoa
            cmbID_khoa.Enabled = False
        End If
    End Sub

    Private Sub frmPhanGiaoVien_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

    End Sub
    ''' <summary>
    ''' Rebuilds the major-group combo from the groups of this term's credit classes. When a faculty
    ''' is chosen, the groups are limited to subjects whose department belongs to it; otherwise
    ''' every group in the term is listed. fg is then redrawn.
    ''' </summary>
    Private Sub cmbID_bm_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_khoa.SelectedIndexChanged
        Dim dt As DataTable
        If Loader = False Then Exit Sub
        If cmbID_khoa.Text.Trim <> "" Then

            SQL = "SELECT DISTINCT 0 AS Nhom,Nhom_nganh FROM PLAN_LopTinCHi_TC a INNER JOIN PLAN_MONTINCHI_TC b ON a.ID_mon_tc=b.ID_mon_tc INNER JOIN dmMonHoc c ON b.ID_mon=c.ID_mon INNER JOIN dmBoMon d ON c.ID_bm=d.ID_bm WHERE Ky_dang_ky=" & plan.Ky_dang_ky & " AND ID_khoa=" & cmbID_khoa.SelectedValue & " ORDER BY Nhom_nganh"
            dt = clsDM.LoadDanhMuc(SQL)
            FillCombo(cmbNhom_nganh, dt)
        Else
            SQL = "SELECT DISTINCT 0 AS Nhom,Nhom_nganh FROM PLAN_LopTinCHi_TC a INNER JOIN PLAN_MONTINCHI_TC b ON a.ID_mon_tc=b.ID_mon_tc INNER JOIN dmMonHoc c ON b.ID_mon=c.ID_mon INNER JOIN dmBoMon d ON c.ID_bm=d.ID_bm WHERE Ky_dang_ky=" & plan.Ky_dang_ky & " ORDER BY Nhom_nganh"
            dt = clsDM.LoadDanhMuc(SQL)
            FillCombo(cmbNhom_nganh, dt)
        End If
        Call HienThi_TheoKhoa()
    End Sub

    ''' <summary>
    ''' Always loads the whole term report (argument Nothing) and leaves the filtering to show_lop;
    ''' exceptions pass to the caller.
    ''' </summary>
    Private Sub HienThi_TheoKhoa()
        Try
            Dim dt As DataTable = plan.Baocao_Xep_TKB_Lop(Nothing)
            Dim dv As DataView = dt.DefaultView
            show_lop(dv, plan.Tu_ngay, plan.Den_ngay)
        Catch ex As Exception
            Throw ex

        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Gives the fixed header cells of the grid a powder-blue background with bold, centred Arial
    ''' 9.
    ''' </summary>
    Private Sub Format_fix_region(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        fg.Styles.Fixed.BackColor = Drawing.Color.PowderBlue
        fg.Styles.Fixed.Font = New Font("Arial", 9, FontStyle.Bold)
        fg.Styles.Fixed.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
    End Sub
    ''' <summary>
    ''' Sets a one-row, one-column header and the captions and widths of the teacher columns; it
    ''' fails into a message if ID_cb, Ma_cb or Ho_ten is missing from the bound data.
    ''' </summary>
    Private Sub FormatFlexGridGiaoVien()
        Try
            Me.fgLopTC.Rows.Fixed = 1
            Me.fgLopTC.Cols.Fixed = 1
            Me.fgLopTC.Cols("Ma_cb").Caption = "Mã cán bộ"
            Me.fgLopTC.Cols("Ho_ten").Caption = "Họ và tên"
            Me.fgLopTC.Rows(0).Height = 40
            Me.fgLopTC.Cols("ID_cb").Width = 0
            Me.fgLopTC.Cols("Ma_cb").Width = 80
            Me.fgLopTC.Cols("Ho_ten").Width = 150
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    ''' <summary>
    ''' Records the pressed cell; MouseMove will not start a drag while either index is -1.
    ''' </summary>
    Private Sub fgGiaoVien_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgLopTC.MouseDown
        Try
            Dim hti As C1.Win.C1FlexGrid.HitTestInfo = fgLopTC.HitTest(e.X, e.Y)
            dndMouseDownRow = hti.Row
            dndMouseDownCol = hti.Column
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' A drag starts only while the left button is held and the pointer has left the pressed cell.
    ''' The event values are read from the pressed row, not the row under the pointer. DoDragDrop
    ''' blocks until the drop ends, and a result of None means no drop happened, so Drop is cleared.
    ''' </summary>
    Private Sub fgGiaoVien_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgLopTC.MouseMove
        Try
            If fgLopTC.DataSource Is Nothing Then
                Exit Sub
            End If
            Dim dv As DataView = CType(fgLopTC.DataSource, System.Data.DataView)
            If dv.Count = 0 Then
                Exit Sub
            End If
            Dim hti As C1.Win.C1FlexGrid.HitTestInfo = fgLopTC.HitTest(e.X, e.Y)
            If (e.Button = MouseButtons.Left) Then
                If (dndMouseDownRow <> -1 AndAlso dndMouseDownCol <> -1) AndAlso _
                                (hti.Row <> dndMouseDownRow OrElse hti.Column <> dndMouseDownCol) Then
                    ID_lop_tc = fgLopTC.Item(dndMouseDownRow, "ID_lop_tc")
                    So_tiet = fgLopTC.Item(dndMouseDownRow, "So_tiet")
                    ID = fgLopTC.Item(dndMouseDownRow, "ID")
                    Identity = fgLopTC.Item(dndMouseDownRow, "Identity")
                    Drop = True
                    If Me.DoDragDrop(Identity.ToString, DragDropEffects.Copy) = DragDropEffects.None Then Drop = False

                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a copy of dt with the rows whose ID_khoa_quan_ly equals ID_khoa first, then all
    ''' other rows, each part in its original order. For example, managing faculties 3, 5, 3 with
    ''' ID_khoa 3 give 3, 3, 5.
    ''' </summary>
    Private Overloads Function Sort(ByVal dt As DataTable, ByVal ID_khoa As Integer) As DataTable
        Dim dtTMP As DataTable = dt.Clone

        Dim drArray() As DataRow = dt.Select("ID_khoa_quan_ly='" & ID_khoa & "'")

        Dim i As Integer

        For i = 0 To drArray.Length - 1
            dtTMP.ImportRow(drArray(i))
        Next
        Dim drArray0() As DataRow = dt.Select("ID_khoa_quan_ly <> '" & ID_khoa & "'")
        For k As Integer = 0 To drArray0.Length - 1
            dtTMP.ImportRow(drArray0(k))
        Next
        Return dtTMP
    End Function
    ''' <summary>
    ''' Builds a RowFilter on Nhom_nganh and binds and formats fg. With a faculty chosen and no
    ''' group, the filter ORs every group of that faculty, for example "Nhom_nganh='A' OR
    ''' Nhom_nganh='B'". With a group chosen, only that group is shown. If neither gives a value, no
    ''' filter is set and every row shows. Single quotes are doubled so the literals stay valid.
    ''' </summary>
    Private Overloads Sub show_lop(ByVal dv As DataView, ByVal Tu_ngay As Date, ByVal Den_ngay As Date)
        Try
            dv.Sort = "Nhom_nganh"
            Dim str As String = ""
            If cmbID_khoa.Text.Trim <> "" And cmbNhom_nganh.Text = "" Then

                SQL = "SELECT DISTINCT Nhom_nganh FROM PLAN_LopTinCHi_TC a INNER JOIN PLAN_MONTINCHI_TC b ON a.ID_mon_tc=b.ID_mon_tc INNER JOIN dmMonHoc c ON b.ID_mon=c.ID_mon INNER JOIN dmBoMon d ON c.ID_bm=d.ID_bm WHERE Ky_dang_ky=" & plan.Ky_dang_ky & " AND ID_khoa=" & cmbID_khoa.SelectedValue & " ORDER BY Nhom_nganh"

                Dim drArray As DataTable = clsDM.LoadDanhMuc(SQL)

                For i As Integer = 0 To drArray.Rows.Count - 1
                    If str = "" Then
                        str = "Nhom_nganh='" & drArray.Rows(i).Item("Nhom_nganh").ToString.Replace("'", "''") & "'"
                    Else
                        str = str & " OR Nhom_nganh='" & drArray.Rows(i).Item("Nhom_nganh").ToString.Replace("'", "''") & "'"
                    End If
                Next
            Else
                If cmbNhom_nganh.Text.Trim <> "" Then
                    str = "Nhom_nganh='" & cmbNhom_nganh.Text.Replace("'", "''") & "'"
                End If
            End If

            If str <> "" Then dv.RowFilter = str
            fg.DataSource = dv
            ' Four header rows with merging enabled. DefaultSize is set twice; the final value of
            ' 50 applies to the data rows, and the header heights are then set one by one with row
            ' 0 hidden.
            fg.Rows.Fixed = 4
            fg.Rows.DefaultSize = 20
            For i As Integer = 0 To 3
                fg.Rows(i).AllowMerging = True
            Next
            fg.Rows.DefaultSize = 50
            fg.Rows(0).Height = 0
            fg.Rows(1).Height = 30
            fg.Rows(2).Height = 30
            fg.Rows(3).Height = 35
            fg.Cols.Fixed = 1
            fg.Cols(0).Width = 20
            fg.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns
            Call FormatFlexGrid(fg)
            ' Clears the header text of the first data column (row 1), the one right after the
            ' row-number column, and lets it wrap.
            Dim col = 0
            col = col + 1 'stt
            Dim rg As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, col, 1, col)
            rg.Data = ""
            rg.StyleDisplay.WordWrap = True
            Call Set_Style(fg)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    ''' <summary>
    ''' Registers the two named styles Set_Style applies: valueStyle, a yellow background with small
    ''' bold text, for filled slot cells, and lockStyle, which places the cell image at the top
    ''' right, for locked rows.
    ''' </summary>
    Private Sub AddStyles(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim newFont As Font = New Font("Arial", 7, FontStyle.Bold, GraphicsUnit.Point)

        ' Add a style for value cells to the CellStyleCollection.
        Dim sSkyDashed As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("valueStyle")
        sSkyDashed.BackColor = Drawing.Color.Yellow
        sSkyDashed.ForeColor = Drawing.Color.Black
        sSkyDashed.Font = newFont

        ' Add a style for "lock" (for multiple effects) to the CellStyleCollection.
        Dim sockImageLock As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("lockStyle")

        sockImageLock.ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.RightTop

    End Sub

    ''' <summary>
    ''' Writes 1-based row numbers into column 0, so the first data row gets 1. Columns 23 to 92 are
    ''' treated as slot columns: empty cells get the Blank style and filled ones get valueStyle. On
    ''' rows whose ID_khoa_quan_ly differs from the user's faculty, lockStyle and the lock image
    ''' replace that style. Column merging is switched on once, on the first data row.
    ''' </summary>
    Private Sub Set_Style(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim i, j As Integer
        For i = fg.Rows.Fixed To (fg.Rows.Count - 1)
            fg.Rows(i).AllowMerging = True
            fg.SetData(i, 0, (i + 1 - fg.Rows.Fixed).ToString)
            For j = 23 To 92
                If i = fg.Rows.Fixed Then fg.Cols(j).AllowMerging = True
                If fg.GetData(i, j).ToString = "" Then
                    fg.SetCellStyle(i, j, fg.Styles("Blank"))
                Else
                    fg.SetCellStyle(i, j, fg.Styles("valueStyle"))
                End If

                If fg.GetData(i, "ID_khoa_quan_ly") <> ID_khoa Then
                    fg.SetCellStyle(i, j, fg.Styles("lockStyle"))
                    fg.SetCellImage(i, j, picLock.Image)
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Shows the subject and class names, loads the class's events into fgLopTC, and decodes the
    ''' clicked column name as day_shift_period. ColSel - 1 is used because fg has one fixed column
    ''' that is not in the table. For example, "3_2_4" gives mThu=1, mCa_hoc=1 and mTiet=3. Errors
    ''' are ignored.
    ''' </summary>
    Private Sub fg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg.Click
        Try
            If fg.DataSource Is Nothing Then Exit Sub
            Dim dv As DataView = CType(fg.DataSource, System.Data.DataView)
            If dv.Count = 0 Then Exit Sub
            lbTen_lop.Text = "Tên môn: " & fg.GetData(fg.RowSel, "Ten_mon") & " - Lớp tín chỉ: " & fg.GetData(fg.RowSel, "Ten_lop_tc")
            ID_mon_tc = fg.GetData(fg.RowSel, "ID_mon_tc")
            ID_lop_tc = fg.GetData(fg.RowSel, "ID_lop_tc")
            Dim ds_su_kien As DataTable
            ds_su_kien = plan.ds_sukiens.Mapping(plan.ds_sukiens.LoadBy_Mon_Lop(ID_mon_tc, ID_lop_tc))
            fgLopTC.DataSource = ds_su_kien.DefaultView
            FormatFlexGrid(fgLopTC)
            Dim dt As DataTable = dv.ToTable
            Dim col As String = dt.Columns(fg.ColSel - 1).ColumnName
            Dim Arr() As String = col.Split("_")
            If Arr.Length = 3 Then
                mThu = CInt(CDbl(Arr(0)) - 2)
                mCa_hoc = CInt(CDbl(Arr(1)) - 1)
                mTiet = CInt(CDbl(Arr(2)) - 1)
            Else
                mThu = -1
                mCa_hoc = -1
                mTiet = -1
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Accepts any drag over fg as a copy; all checks wait until the drop.
    ''' </summary>
    Private Sub fg_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles fg.DragOver
        Try
            e.Effect = DragDropEffects.Copy
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Screen coordinates are converted to fg client coordinates before the hit test. The target
    ''' column name is decoded the same way as in fg_Click: for example, "2_1_3" gives Thu 0, Ca_hoc
    ''' 0 and Tiet 2.
    ''' </summary>
    Private Sub fg_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles fg.DragDrop
        Dim pt As New Point(e.X, e.Y)
        Dim hti As C1.Win.C1FlexGrid.HitTestInfo = fg.HitTest(Me.fg.PointToClient(pt).X, Me.fg.PointToClient(pt).Y)

        If hti.Row > 0 And hti.Column > 0 And Drop Then
            Drop = False
            Dim n As Integer
            Dim dv As DataView = CType(fg.DataSource, System.Data.DataView)
            Dim dt As DataTable = dv.ToTable
            Dim col As String = dt.Columns(hti.Column - 1).ColumnName
            Dim Arr() As String = col.Split("_")
            If Arr.Length = 3 Then
                Dim Thu As Integer = CType(Arr(0), Integer) - 2
                Dim Ca_hoc As Integer = CType(Arr(1), Integer) - 1
                Dim Tiet As Integer = CType(Arr(2), Integer) - 1
                ' Shift 0 allows the event only if it ends by period 5, other shifts by period 10.
                ' For example, Tiet 2 with So_tiet 4 gives 6, which is more than 5, so the drop is
                ' refused and the message reports start period 3.
                If Ca_hoc = 0 Then
                    If Tiet + So_tiet > 5 Then
                        Thongbao("Môn này có " & So_tiet & " tiết, không thể bắt đầu tại tiết " & (Tiet + 1).ToString, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                Else
                    If Tiet + So_tiet > 10 Then
                        Thongbao("Môn này có " & So_tiet & " tiết, không thể bắt đầu tại tiết " & (Tiet + 1).ToString, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Sub
                    End If
                End If
                ' The lock is checked on the row currently selected in fg; faculty 1 skips this
                ' check.
                If fg.GetData(fg.RowSel, "ID_khoa_quan_ly") <> ID_khoa And ID_khoa <> 1 Then
                    Thongbao("Bạn không thể xếp lịch cho lớp đã khóa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If

                'Check trung
                If fgLopTC.GetData(fgLopTC.RowSel, "ID_CB").ToString.Trim <> "" Then
                    If fgLopTC.GetData(fgLopTC.RowSel, "ID_CB").ToString.Trim <> "0" Then
                        ' When the event has a teacher, this loads that teacher's other events on
                        ' the same day in this term and refuses any overlap. For example, a new
                        ' event with Tiet 2 and So_tiet 3 covers periods 3-5, and an existing
                        ' event with tiet 4 and So_tiet 2 covers 5-6; they meet at 5, so the drop
                        ' is refused.
                        SQL = "SELECT Tiet,So_tiet,Thu FROM PLAN_SuKiensTinChi_TC a INNER JOIN PLAN_LopTinChi_TC b ON a.ID_lop_tc=b.ID_lop_tc  INNER JOIN PLAN_MonTinChi_TC c ON b.ID_mon_tc=c.ID_mon_tc WHERE Ky_dang_ky=" & plan.Ky_dang_ky & " AND Thu=" & Thu & " AND a.ID_cb=" & fgLopTC.GetData(fgLopTC.RowSel, "ID_CB") & " AND a.ID<>" & ID
                        Dim dtcheck As DataTable = clsDM.LoadDanhMuc(SQL)
                        For j As Integer = 0 To dtcheck.Rows.Count - 1
                            For z As Integer = Tiet + 1 To Tiet + So_tiet
                                For io As Integer = dtcheck.Rows(j).Item("tiet") + 1 To dtcheck.Rows(j).Item("tiet") + dtcheck.Rows(j).Item("So_tiet")
                                    If io = z Then
                                        Thongbao("Trùng thời gian giảng dạy của giảng viên " & fgLopTC.GetData(fgLopTC.RowSel, "Ho_ten").ToString, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                                        Exit Sub
                                    End If
                                Next
                            Next
                        Next
                    End If
                End If

                ' The database row and the in-memory event found by Identity get the same day,
                ' period and shift, so the redraw that follows shows the new slot.
                SQL = "Update PLAN_SuKiensTinChi_TC Set Thu=" & Thu & ",Tiet=" & Tiet & ",Ca_hoc=" & Ca_hoc & ",Da_xep_lich=1 WHERE ID=" & ID
                clsDM.Execute(SQL)
                plan.ds_sukiens.get_Sukien(Identity).Thu = Thu
                plan.ds_sukiens.get_Sukien(Identity).Tiet = Tiet
                plan.ds_sukiens.get_Sukien(Identity).Ca_hoc = Ca_hoc
                plan.ds_sukiens.get_Sukien(Identity).Da_xep_lich = True
                Call HienThi_TheoKhoa()
            End If
        End If
        ' Reached after a drop outside a data cell or with Drop already False; every early exit
        ' above has already cleared Drop.
        Drop = False
    End Sub

    Private Sub fgLopTC_Click(sender As Object, e As EventArgs) Handles fgLopTC.Click
        Try

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Delete clears the class's events on the last clicked day and shift. In the database it sets
    ''' Thu and Tiet to -1 and Da_xep_lich to 0, whatever their period. The in-memory events found
    ''' through ID_lop_tc, set by the last fg click, are reset as well. Errors are ignored.
    ''' </summary>
    Private Sub fg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fg.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                If mThu >= 0 And mTiet >= 0 Then
                    SQL = "Update PLAN_SuKiensTinChi_TC SET Thu=-1,Tiet=-1,Da_xep_lich=0 WHERE ID_lop_tc=" & fg.GetData(fg.RowSel, "ID_lop_tc") & " AND Thu=" & mThu & " AND Ca_hoc=" & mCa_hoc
                    ESSConnect.Connect.Execute(SQL)
                    Dim ds_sukien As List(Of Objects.ESSSu_kien) = plan.ds_sukiens.LoadBy_Mon_Thu_CaHoc(ID_lop_tc, mThu, mCa_hoc)
                    For i As Integer = 0 To ds_sukien.Count - 1
                        ds_sukien(i).Thu = -1
                        ds_sukien(i).Tiet = -1
                        ds_sukien(i).Ca_hoc = -1
                        ds_sukien(i).Da_xep_lich = False
                    Next
                    Call HienThi_TheoKhoa()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Maintenance pass over two tables. Each teacher's department is set from the first three
    ''' characters of Ma_CB matched against dmBoMon.Ma_bo_mon, and each user's faculty from the
    ''' first three characters of the username. For example, "ABC123" is matched as "ABC". Rows with
    ''' no match are left unchanged.
    ''' </summary>
    Private Sub btnTaoSK_Click(sender As Object, e As EventArgs) Handles btnTaoSK.Click
        Try
            Dim SQL As String
            Dim dt As DataTable
            Dim clsDM As New Bussines.DanhMuc_Bussines
            SQL = "SELECT ID_CB,LEFT(Ma_CB,3) AS Ma_CB FROM PLAN_GiaoVien"
            Dim dtcb As DataTable = clsDM.LoadDanhMuc(SQL)
            For i As Integer = 0 To dtcb.Rows.Count - 1
                SQL = "SELECT ID_bm FROM dmBoMon WHERE Ma_bo_mon='" & dtcb.Rows(i).Item("Ma_CB").ToString.Replace("'", "''") & "'"
                dt = clsDM.LoadDanhMuc(SQL)
                If dt.Rows.Count > 0 Then
                    SQL = "UPDATE PLAN_GIaoVIen Set ID_BM=" & dt.Rows(0).Item("ID_bm") & " WHERE ID_CB=" & dtcb.Rows(i).Item("ID_CB")
                    clsDM.Execute(SQL)

                End If
            Next

            SQL = "SELECT USERID,LEFT(USERNAME,3) AS Ma_CB FROM SYS_NguoiDung"
            Dim dtUser As DataTable = clsDM.LoadDanhMuc(SQL)
            For i As Integer = 0 To dtUser.Rows.Count - 1
                SQL = "SELECT ID_khoa FROM dmBoMon WHERE Ma_bo_mon='" & dtUser.Rows(i).Item("Ma_CB").ToString.Replace("'", "''") & "'"
                dt = clsDM.LoadDanhMuc(SQL)
                If dt.Rows.Count > 0 Then
                    SQL = "UPDATE SYS_NguoiDung Set ID_khoa=" & dt.Rows(0).Item("ID_khoa") & " WHERE USERID=" & dtUser.Rows(i).Item("USERID")
                    clsDM.Execute(SQL)

                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Redraws fg only when a faculty is chosen; with no faculty, changing the group does nothing.
    ''' </summary>
    Private Sub cmbNhom_nganh_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNhom_nganh.SelectedIndexChanged
        Try
            If cmbID_khoa.Text.Trim = "" Then Exit Sub
            Call HienThi_TheoKhoa()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Inserts one PLAN_PhamViDangKy_TC row for each of this term's subjects that has none yet, so
    ''' clicking again adds nothing new; errors are ignored.
    ''' </summary>
    Private Sub cmdGanGV_Click(sender As Object, e As EventArgs) Handles cmdGanGV.Click
        Try
            SQL = "SELECT * FROM PLAN_MonTinChi_TC WHERE Ky_dang_ky=" & plan.Ky_dang_ky & " AND NOT EXISTS (SELECT 1 FROM PLAN_PhamViDangKy_TC p WHERE p.ID_mon_tc=PLAN_MonTinChi_TC.ID_mon_tc)"
            Dim dt As DataTable = clsDM.LoadDanhMuc(SQL)
            For i As Integer = 0 To dt.Rows.Count - 1
                SQL = "INSERT INTO PLAN_PhamViDangKy_TC (ID_mon_tc) VALUES (" & dt.Rows(i).Item("ID_mon_tc") & ")"
                clsDM.Execute(SQL)
            Next
        Catch ex As Exception

        End Try
    End Sub
End Class
