' Lets the user place and remove items on a class timetable by drag and drop between two
' C1FlexGrid controls, with all data kept in the _us4 object passed in by the caller. Picking a
' class in cboLop rebinds fg to Lich_lop and fgSK to List_sukien_chua_xeplich_lop, then relabels,
' resizes and styles fg. Dragging an fgSK row stores its STT in _stt, and fg highlights the cells
' List_free_cell returns for it. A drop runs Able_to_Sched and three warning checks before Sched,
' and the Delete key calls UnSched_lop. Every change reloads both grids through the cboLop handler
' and sets Changed.
Imports VB = Microsoft.VisualBasic
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Drawing2D
Public Class frmLich_lop_ABC
    ''' <summary>
    ''' mHoc_ky and mNam_hoc are used only by the SQL filter in ToolStripButton1_Click.
    ''' </summary>
    Dim mHoc_ky As Integer = 0, mNam_hoc As String = ""
    Private _us4 As ESS.Bussines.Xep_ThoiKhoaBieu_BLL
    Private _data_load As Boolean
    Private _stt As Integer
    Private _idx_lop As Integer
    ''' <summary>
    ''' Holds Point values whose X maps to fg column X + 2 and Y to row Y + 1, so Point(0,0) is cell
    ''' (1,2).
    ''' </summary>
    Private _mask As ArrayList
    Private _Tuan_thu As String
    ''' <summary>
    ''' Set to True after a successful Sched, or when any UnSched_lop call returns True, so the
    ''' caller can tell whether anything was edited.
    ''' </summary>
    Public Changed As Boolean = False

    Public Sub New(ByRef us4 As ESS.Bussines.Xep_ThoiKhoaBieu_BLL, ByVal idx_lop As Long, ByVal Tuan_thu As String, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String)

        ' Required by the Windows Form Designer
        InitializeComponent()

        _us4 = us4
        _idx_lop = idx_lop
        _Tuan_thu = Tuan_thu
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
    End Sub
    ' Bật/tắt mask (phân biệt ô sáng/tối)
    Private Sub SetMask(ByVal val As Boolean)
        ' Callers check that _mask is not Nothing before calling this. False puts each masked cell
        ' back to Normal_Style, whatever style it had before.
        Dim p As Point
        Dim i As Integer
        For i = 0 To _mask.Count - 1
            p = CType(_mask(i), Point)
            If val Then 'Bật sáng ô cho phép xếp lịch
                fg.SetCellStyle(p.Y + 1, p.X + 2, fg.Styles("Free_Style"))
            Else 'tắt sáng ô cho phép xếp lịch
                fg.SetCellStyle(p.Y + 1, p.X + 2, fg.Styles("Normal_Style"))
            End If
        Next
    End Sub
    'Nếu ô có kết thúc bằng dấu '\r' thì set style khác ô thường  
    Private Sub Set_Style()
        Dim i, j As Integer
        For i = fg.Rows.Fixed To fg.Rows.Count - 1
            For j = fg.Cols.Fixed To fg.Cols.Count - 1
                ' A cell holding Nothing has no ToString, so this line expects every data cell to
                ' hold a value.
                If fg(i, j).ToString = "" Then
                    fg.SetCellStyle(i, j, fg.Styles("Normal_Style"))
                Else
                    Dim s As String = fg(i, j).ToString
                    ' The trailing carriage return only marks the cell. It is stripped here, so a
                    ' second pass over the same cells would style them as LyThuyet_Style;
                    ' reloading through cboLop brings the marker back.
                    If s.Chars(s.Length - 1) = vbCr Then 'Là ô cấm
                        fg(i, j) = s.TrimEnd(Chr(13)) 'Bỏ lý do cấm
                        fg.SetCellStyle(i, j, fg.Styles("ReadOnly_Style"))
                        fg.SetCellImage(i, j, picLock.Image)
                    Else ' Là lịch lý thuyết
                        fg.SetCellStyle(i, j, fg.Styles("LyThuyet_Style"))
                    End If
                End If
            Next
        Next
    End Sub
    ' Hiển thị kích cỡ lịch trên grid
    Private Sub Set_WidHei()
        ' If either text box is empty or not numeric, CInt throws and the empty Catch leaves the
        ' grid sizes as they were.
        Try
            Dim wid As Integer = CInt(txtWid.Text)
            Dim hei As Integer = CInt(txtHei.Text)
            Dim i, j As Integer
            For i = fg.Rows.Fixed To fg.Rows.Count - 1
                fg.Rows(i).Height = hei
            Next
            For i = fg.Cols.Fixed To fg.Cols.Count - 1
                fg.Cols(i).Width = wid
            Next
        Catch
        End Try

    End Sub
    ' Load form
    Private Sub frmLich_lop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Flexgrid_setup(fg)
            Format_fix_region(fg)
            Format_fix_region(fgSK)
            'Load combo lop
            cboLop.DataSource = _us4.Danhsach_lop
            cboLop.DisplayMember = "Ten_lop"
            _data_load = True

            ' The handler is called explicitly because setting SelectedIndex to the index binding
            ' already chose (for example 0) raises no change event.
            If cboLop.Items.Count > 0 And _idx_lop >= 0 Then
                cboLop.SelectedIndex = _idx_lop
                cboLop_SelectedIndexChanged(Nothing, Nothing)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cboLop_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLop.SelectedIndexChanged
        If Not _data_load Then Exit Sub
        Try
            'Load số ca và các hàng cột cho grid lịch lớp và grid kế hoạch sự kiện
            fg.DataSource = _us4.Lich_lop(cboLop.SelectedIndex)
            fgSK.DataSource = _us4.List_sukien_chua_xeplich_lop(cboLop.SelectedIndex)

            ''''''''' Customize grid sự kiện ''''''''''''''
            CType(fgSK.Cols("STT"), RowCol).Visible = False
            ' Column 0 gets merging so consecutive equal S/C/T labels merge into one cell.
            CType(fg.Cols(0), RowCol).AllowMerging = True
            fg.Rows(0).Height = 40
            fgSK.Rows.DefaultSize = 25
            fgSK.Rows(0).Height = 40
            fgSK.Cols("Ten_giaovien").Width = 60
            fgSK.Cols("Ten_phong").Width = 50
            fgSK.Cols("Ten_mon").Width = 120
            fgSK.Cols("Ca_hoc").Width = 40
            fgSK.Cols("Top").Width = 30
            CType(fgSK.Cols("Top"), RowCol).TextAlign = TextAlignEnum.CenterCenter
            fgSK.Cols("Ten_giaovien").Caption = "Giáo viên"
            fgSK.Cols("Ten_phong").Caption = "Phòng"
            fgSK.Cols("Ten_mon").Caption = "Môn"
            fgSK.Cols("Ca_hoc").Caption = "Ca"
            fgSK.Cols("Top").Caption = "Nhóm"

            ' Đổi tên hàng
            Dim i As Integer
            ' With so_tiet_ca_NC = 5, rows 1 to 5 get "S", rows 6 to 10 get "C" and rows 11 onward
            ' get "T". Column 1 gets the zero-based period i - 1.
            For i = fg.Rows.Fixed To fg.Rows.Count - 1
                If i <= so_tiet_ca_NC Then 'Ca 1
                    fg(i, 0) = "S"
                Else
                    If i > so_tiet_ca_NC And i <= so_tiet_ca_NC * 2 Then  'Ca 2
                        fg(i, 0) = "C"
                    Else
                        fg(i, 0) = "T"
                    End If
                End If
                fg(i, 1) = Get_Nhom_tiet(i - 1)
            Next
            ' Đổi tên cột thành thứ
            Dim j As Integer
            For j = fg.Cols.Fixed To fg.Cols.Count - 1
                ' Each data column's Name must convert to an Integer. Any exception in this method
                ' shows the same fixed message, whatever caused it.
                fg(0, j) = Get_Thu(CType((fg.Cols(j).Name), Integer))
            Next
            ' + Load Kích cỡ sự kiện trong grid
            Set_WidHei()

            '''''''''' Seting Style ''''''''''''''''
            ' Xét style cho grid lich lop
            Set_Style()

        Catch
            Thongbao("Hãy chọn chia sự kiện cho tuần !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try

    End Sub
    'FGSK
    ' Kéo một sự kiện từ grid sự kiện
    Private Sub fgSK_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgSK.MouseDown
        If fgSK.DataSource Is Nothing Then Exit Sub
        ' Row 0 is the header row, so a press there starts no drag.
        If fgSK.MouseRow <= 0 Then Exit Sub
        Try
            ' The hidden STT column identifies the item. _stt stays set after the drag and is read
            ' by DragEnter and DragDrop.
            _stt = CType(fgSK(fgSK.MouseRow, "STT"), Integer)
            ' DoDragDrop returns only when the drag ends, so the next line runs after any drop has
            ' been handled.
            fgSK.DoDragDrop("kk", DragDropEffects.Copy)
            'Lấy mask (các ô phép xếp lịch)
            _mask = _us4.List_free_cell(_stt)

        Catch ex As Exception
        End Try
    End Sub
    'FG
    'Kéo một sự kiện vào grid lịch lớp
    Private Sub fg_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles fg.DragOver
        ' Only the "kk" payload from the lesson grid is accepted; the lesson comes from _stt.
        If e.Data.GetDataPresent(DataFormats.StringFormat) AndAlso CStr(e.Data.GetData(DataFormats.StringFormat)) = "kk" Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    Private Sub fg_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles fg.DragDrop
        Try
            ' The highlight is cleared first so it goes away even when the drop is rejected below.
            If _mask IsNot Nothing Then SetMask(False)
            If fg.MouseCol >= fg.Cols.Count Then Exit Sub
            If fg.MouseRow >= fg.Rows.Count Then Exit Sub
            ' The "0" prefix lets an empty column Name convert instead of throwing. A non-numeric
            ' name still throws to the Catch.
            Dim thu_dd As Integer = CType("0" & fg.Cols(fg.MouseCol).Name.ToString, Integer)
            ' Row 1 is period 0, matching the Y + 1 offset used by SetMask.
            Dim tiet_dd As Integer = fg.MouseRow - 1

            If thu_dd < CInt(Thu_bat_dau) Or thu_dd > CInt(Thu_ket_thuc) Or tiet_dd < 0 Or tiet_dd > so_tiet_ngay Then
                Thongbao("Bạn phải thả vào ô thứ và tiết !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Only a result of -1 lets the drop go on. Any other value shows the "cannot schedule"
            ' message.
            If _us4.Able_to_Sched(_stt, thu_dd, tiet_dd) = -1 Then
                ' Each of the three checks returns warning text. Answering No to any prompt stops
                ' the drop, so Sched runs only after every non-empty warning is accepted.
                Dim strMsg As String = _us4.Kiem_tra_suc_cang(_stt, thu_dd, tiet_dd) 'Kiem_tra_suc_cang
                If strMsg <> "" Then
                    If Thongbao(strMsg, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If

                Dim strMsg_GV_Trung2Cap As String = _us4.Kiem_tra_suc_cang_GV_Day_Trung2Cap(_stt, thu_dd, tiet_dd)
                If strMsg_GV_Trung2Cap.Trim <> "" Then
                    If Thongbao(strMsg_GV_Trung2Cap, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If
                Dim strPhongHoc_Trung2Cap As String = _us4.Kiem_tra_suc_cang_PhongHoc_Trung2Cap(_stt, thu_dd, tiet_dd)
                If strPhongHoc_Trung2Cap.Trim <> "" Then
                    If Thongbao(strPhongHoc_Trung2Cap, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If

                _us4.Sched(_stt, thu_dd, tiet_dd)
                cboLop_SelectedIndexChanged(Nothing, Nothing)
                Me.Changed = True
            Else
                Thongbao("Không thể xếp lịch được tại ô này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub fg_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles fg.DragEnter
        ' The mask is recomputed on each entry for the currently dragged _stt and highlighted
        ' until DragLeave or DragDrop.
        _mask = _us4.List_free_cell(_stt)
        If _mask IsNot Nothing Then SetMask(True)
    End Sub
    Private Sub fg_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg.DragLeave
        If _mask IsNot Nothing Then SetMask(False)
    End Sub

    Private Sub fg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fg.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Row 0 and columns 0 and 1 hold labels, so Delete does nothing when the cursor is on
            ' them.
            If fg.RowSel = 0 Then Exit Sub
            If fg.ColSel <= 1 Then Exit Sub
            Try
                Dim idx_lop As Integer = cboLop.SelectedIndex, Ten_lop As String = ""
                Dim idx_thu As Integer = fg.ColSel - 2, idx_tiet As Integer = fg.RowSel - 1
                Dim i, j As Integer
                ' The selection is clamped to data cells. For columns 2 to 3 and rows 1 to 2,
                ' UnSched_lop runs for (thu, tiet) = (0,0), (0,1), (1,0) and (1,1).
                For i = Math.Max(fg.Selection.LeftCol, 2) To fg.Selection.RightCol
                    For j = Math.Max(fg.Selection.TopRow, 1) To fg.Selection.BottomRow
                        idx_thu = i - 2
                        idx_tiet = j - 1
                        If _us4.UnSched_lop(cboLop.SelectedIndex, idx_thu, idx_tiet) Then Changed = True
                    Next
                Next

                ' Reloading once after the loop redraws all removed cells together.
                cboLop_SelectedIndexChanged(Nothing, Nothing)
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        End If
    End Sub
    Private Sub txtHei_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHei.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' Enter in either box applies both width and height, because Set_WidHei reads both.
        Set_WidHei()
    End Sub
    Private Sub txtWid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWid.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        Set_WidHei()
    End Sub
    Private Sub frmLich_lop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' An angle of 90 makes the gradient run from gBgColor1 at the top to gBgColor2 at the
        ' bottom over the whole form.
        Dim b As Brush = New LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        ' Tạo đối tượng Graphics
        Dim g As Graphics = e.Graphics
        ' Vẽ hình chữ nhật đầy
        g.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()

    End Sub

    Private Sub btnIn_PLAN__Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click

    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            Dim us As New ESS.Bussines.DanhMuc_Bussines
            Dim strsql As String = ""
            ' Hoc_ky is an Integer and is concatenated as is. Single quotes in the year are
            ' doubled so they stay inside the SQL string literal.
            strsql = "SELECT DISTINCT a.ID_mon,Ky_hieu_lop_tc,Ten_mon,c.Ky_dang_ky FROM dmMonHoc a INNER JOIN PLAN_MonTinChi_tc b ON a.ID_mon=b.ID_mon INNER JOIN PLAN_HocKyDangKy_tc c ON b.Ky_dang_ky=c.Ky_dang_ky INNER JOIN PLAN_THONGKE_SOLIEU_DUBAO_KEHOACH_MONTINCHI d ON a.ID_mon=d.ID_mon AND c.Hoc_ky=d.Hoc_ky AND c.Nam_hoc=d.Nam_hoc INNER JOIN PLAN_THONGKE_SOLIEU_DUBAO_LOPHANHCHINH_DACHON e ON d.ID_kh_lop_tc=e.ID_kh_lop_tc WHERE c.Hoc_ky=" & mHoc_ky & " AND c.Nam_hoc='" & Replace(mNam_hoc, "'", "''") & "'"
            Dim dv As DataView = us.LoadDanhMuc(strsql).DefaultView
            ' When nothing matches, the method returns without a message.
            If dv.Count = 0 Then Exit Sub
            ' Ky_dang_ky is taken from the first row only, while the whole view is passed to the
            ' new form.
            Dim scheduling_BLL As New ESS.Bussines.Scheduling_TC_Bussines(CInt(dv(0)("Ky_dang_ky")))
            Dim frmThoiKhoaBieu As New lorlaVia_XemThoiKhoaBieuLopTinChi_XepThuCong1(scheduling_BLL, dv, "")
            ' Show opens the form modeless, so this form stays usable and nothing waits for the
            ' other form to close.
            frmThoiKhoaBieu.Show()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
