''' <summary>
''' Lets the user assign lecture rooms to classes using two grids: fgPhongHoc lists rooms and fgLop
''' lists classes, both bound to DataViews of tables from the business layer. A room is assigned
''' either by dragging a room row onto a class row or by the per-session automatic pass, and either
''' way the change is written only into the class grid's ID_phong and Ten_phong cells.
''' CheckPhongDaPhanLop then rebuilds each room's Phan_vao_lop mark from the class rows, and
''' HienThiSoLuongPhanBo recounts the totals. Save writes every class's ID_phong back through
''' Update_Lop_PhongHoc. Loader holds back the combo handlers until Load has bound both grids, and
''' the drag fields carry the chosen room from MouseMove to DragDrop.
''' </summary>
Public Class frmPhanPhongHocLyThuyet
    ''' <summary>
    ''' Stays False until Load has bound both grids; filling the combos raises their
    ''' SelectedIndexChanged handlers, which would otherwise cast a DataSource that is not set yet.
    ''' </summary>
    Private Loader As Boolean = False
    Private mSave As Boolean = False
    ''' <summary>
    ''' Cell under the pointer at the last press on the room grid; MouseMove compares against it to
    ''' decide when a drag begins.
    ''' </summary>
    Private dndMouseDownRow As Integer
    Private dndMouseDownCol As Integer
    ''' <summary>
    ''' Room picked up at drag start and read by fgLop_DragDrop, which takes these fields rather
    ''' than the drag payload.
    ''' </summary>
    Private ID_phong As Integer = 0
    Private Ten_phong As String = ""
    Private Suc_chua As Integer = 0
    ''' <summary>
    ''' True only while a drag started from the room grid is in progress, so drops from anywhere
    ''' else are ignored.
    ''' </summary>
    Private Drop As Boolean = False
    Private mclsPhongHoc As New ESS.Bussines.PhongHoc_BLL
    Private mclsLop As New ESS.Bussines.Lop_BLL

#Region " Các thủ tục riêng - Private Sub "
    Private Sub LoadComboBox()
        Try
            Dim obj As New ESS.Bussines.DanhMuc_Bussines
            Dim objKHLCD As New ESS.Bussines.KeHoachLop_BLL
            Dim dt As New DataTable
            dt = obj.DanhMuc_Load("dmToaNha", "ID_nha", "Ten_nha")
            FillCombo(cmbID_nha, dt)
            dt = obj.DanhMuc_Load("dmCoSoDaoTao", "ID_co_so", "Ten_co_so")
            Call FillCombo(cmbID_co_so, dt)
            ' The second campus combo gets its own copy of the table from ToTable, so it is not
            ' bound to the same object as cmbID_co_so.
            Call FillCombo(cmbID_co_so_, dt.DefaultView.ToTable)
            dt = mclsLop.He_dao_tao()
            Call FillCombo(cmbID_he, dt)
            dt = mclsLop.Khoa()
            Call FillCombo(cmbID_khoa, dt)
            ' Khoa_hoc is selected twice so the result has two columns, both holding the intake
            ' value.
            Dim sSQL As String = "SELECT DISTINCT a.Khoa_hoc, Khoa_hoc FROM STU_LOP a ORDER BY a.Khoa_hoc"
            dt = obj.LoadDanhMuc(sSQL)
            Call FillCombo(cmbKhoa_hoc, dt)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds Phan_vao_lop on every room row by scanning the whole underlying class table, so
    ''' classes hidden by the class filter still count. When a session is selected, only classes in
    ''' that session mark a room. When several classes share a room, the last matching row in table
    ''' order wins: a room held by class A in session S and class B in session T shows A when S is
    ''' selected, and B when no session is selected.
    ''' </summary>
    Private Sub CheckPhongDaPhanLop()
        Dim dt As DataTable = fgPhongHoc.DataSource.Table
        Dim dl As DataTable = fgLop.DataSource.Table
        For i As Integer = 0 To dt.Rows.Count - 1
            dt.Rows(i).Item("Phan_vao_lop") = ""
            For j As Integer = 0 To dl.Rows.Count - 1
                If cmbCa_hoc.SelectedIndex >= 0 Then
                    If dt.Rows(i).Item("ID_phong").ToString = dl.Rows(j).Item("ID_phong").ToString And _
                       CType(cmbCa_hoc.SelectedIndex, EnumNConst.eCA_HOC).ToString = dl.Rows(j).Item("Ca_hoc").ToString Then
                        dt.Rows(i).Item("Phan_vao_lop") = dl.Rows(j).Item("Ten_lop").ToString
                    End If
                Else
                    If dt.Rows(i).Item("ID_phong").ToString = dl.Rows(j).Item("ID_phong").ToString Then
                        dt.Rows(i).Item("Phan_vao_lop") = dl.Rows(j).Item("Ten_lop").ToString
                    End If
                End If
            Next
        Next

        ' The table's DefaultView is the same object the grid was bound to, so the current room
        ' filter and sort carry over.
        fgPhongHoc.DataSource = dt.DefaultView
    End Sub

    ''' <summary>
    ''' Counts over the filtered views, since DataView.Count respects RowFilter. A class counts as
    ''' assigned when ID_phong is above zero, and a room counts when its Phan_vao_lop mark is not
    ''' empty.
    ''' </summary>
    Private Sub HienThiSoLuongPhanBo()
        Dim dt As DataView = CType(fgPhongHoc.DataSource, DataView)
        Dim dtLOP As DataView = CType(fgLop.DataSource, DataView)
        Dim n As Integer = 0
        lblTongSoLop.Text = dtLOP.Count
        lblTongSoPhong.Text = dt.Count
        n = 0
        For X As Integer = 0 To dtLOP.Count - 1
            If dtLOP.Item(X)("ID_phong") > 0 Then
                n = n + 1
            End If
        Next
        lblTongSoLopDaPhanPhong.Text = n
        n = 0
        For X As Integer = 0 To dt.Count - 1
            If dt.Item(X)("Phan_vao_lop") <> "" Then
                n = n + 1
            End If
        Next
        lblTongSoPhongDaPhanLop.Text = n
    End Sub

    ''' <summary>
    ''' Greedy pass over the given session with classes sorted largest first and rooms sorted
    ''' largest first. Each class with no room takes the first unmarked room that fits, which is the
    ''' largest free room. For example, classes of 60 and 40 with rooms of 50, 45 and 70: 60 gets
    ''' 70, then 40 gets 50. A class with no room large enough keeps ID_phong at zero or below.
    ''' </summary>
    Private Sub PhanPhongTuDong(ByVal Ca_hoc As Integer)
        Dim objLop As DataView = CType(fgLop.DataSource, DataView)
        Dim objPhong As DataView = CType(fgPhongHoc.DataSource, DataView)
        objLop.Sort = "So_sv DESC"
        ' This replaces the class view's whole filter with the session condition, so the other
        ' class filters no longer apply to the grid afterwards.
        objLop.RowFilter = "Ca_hoc='" & CType(Ca_hoc, EnumNConst.eCA_HOC).ToString & "'"
        objPhong.Sort = "Suc_chua DESC"
        Dim _ID_phong As Integer
        Dim _Ten_lop As String
        For i As Integer = 0 To objLop.Count - 1
            If objLop.Item(i).Item("ID_phong") <= 0 Then
                _ID_phong = -1
                _Ten_lop = ""
                For j As Integer = 0 To objPhong.Count - 1
                    If objPhong.Item(j).Item("Phan_vao_lop").ToString = "" And objLop.Item(i).Item("So_sv") <= objPhong.Item(j).Item("Suc_chua") Then
                        _ID_phong = CInt(objPhong.Item(j).Item("ID_phong"))
                        _Ten_lop = CStr(objPhong.Item(j).Item("Ten_phong"))
                        ' Marking the room at once keeps later classes in the same pass from
                        ' taking it.
                        objPhong.Item(j).Item("Phan_vao_lop") = objLop.Item(i).Item("Ten_lop")
                        Exit For
                    End If
                Next
                ' _Ten_lop here carries the room's Ten_phong. The result lands only in the grid
                ' rows and is stored only when Save is clicked.
                If _ID_phong > 0 Then
                    objLop.Item(i).Item("ID_phong") = _ID_phong
                    objLop.Item(i).Item("Ten_phong") = _Ten_lop
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns True when the room is not held by any class, checked within the selected session if
    ''' there is one. Otherwise the user is asked about the first holder found, and the answer
    ''' decides the result. It scans the full class table, so rows hidden by filters count too.
    ''' </summary>
    Private Function ValidateTrungPhong(ByVal ID_phong As Integer) As Boolean

        Dim dl As DataTable = fgLop.DataSource.Table

        For j As Integer = 0 To dl.Rows.Count - 1
            If cmbCa_hoc.SelectedIndex >= 0 Then
                If dl.Rows(j).Item("ID_phong").ToString = ID_phong.ToString And _
                       CType(cmbCa_hoc.SelectedIndex, EnumNConst.eCA_HOC).ToString = dl.Rows(j).Item("Ca_hoc").ToString Then
                    Dim Kq As MsgBoxResult
                    Kq = Thongbao("Phòng này đã phân cho lớp: " & dl.Rows(j).Item("Ten_lop").ToString & ". Bạn có phân tiếp không?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
                    If Kq = MsgBoxResult.Yes Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Else
                If dl.Rows(j).Item("ID_phong").ToString = ID_phong.ToString Then
                    Dim Kq As MsgBoxResult
                    Kq = Thongbao("Phòng này đã phân cho lớp: " & dl.Rows(j).Item("Ten_lop").ToString & ". Bạn có phân tiếp không?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
                    If Kq = MsgBoxResult.Yes Then
                        Return True
                    Else
                        Return False
                    End If
                End If

            End If

        Next
        Return True
    End Function

    ''' <summary>
    ''' Asks only when capacity is strictly below class size. For example, 40 students in a room for
    ''' 40 passes silently, while a room for 35 prompts.
    ''' </summary>
    Private Function ValidateSoSinhVien(ByVal So_sv As Integer, ByVal Suc_chua As Integer) As Boolean

        If Suc_chua < So_sv Then

            Dim Kq As MsgBoxResult
            Kq = Thongbao("Sức chứa của phòng nhỏ hơn số sinh viên của lớp. Bạn có phân tiếp không?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            If Kq = MsgBoxResult.Yes Then
                Return True
            Else
                Return False
            End If
        Else
            Return True
        End If

    End Function

#End Region
#Region " Các thủ tục xử lý sự kiện "
    ''' <summary>
    ''' Combos are filled while Loader is still False. Both grids must be bound and formatted before
    ''' CheckPhongDaPhanLop, which reads Phan_vao_lop and the class table through the grids.
    ''' </summary>
    Private Sub frmPhanPhongHoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'Cap nhat nút quyền
        LoadComboBox()
        Call Flexgrid_setup(fgLop)
        Call Format_fix_region(fgLop)
        Call Flexgrid_setup(fgPhongHoc)
        Call Format_fix_region(fgPhongHoc)
        ' Chuẩn bị dữ liệu để fill ra cbo và grid
        fgPhongHoc.DataSource = mclsPhongHoc.DanhSachPhanPhongHocLyThuyet(gobjUser.ID_khoa).DefaultView
        Call FormatFlexGridPhongHoc()

        ' Passes the user's faculty when it is positive, otherwise 0.
        fgLop.DataSource = mclsLop.DanhSachLopPhongHoc(IIf(gobjUser.ID_khoa > 0, gobjUser.ID_khoa, 0)).DefaultView
        Call FormatFlexGridLop()

        CheckPhongDaPhanLop()
        HienThiSoLuongPhanBo()

        Loader = True

        SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
    End Sub

    Private Sub frmPhanPhongHoc_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim b As Brush
        ' Vertical gradient over the whole form, and the brush is disposed on every paint.
        b = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0!)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()
    End Sub

    Private Sub frmPhanPhongHoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub

    ''' <summary>
    ''' Filters only the room grid. The filter starts from "1=1" so each condition can be appended
    ''' with AND, and a value of 0 leaves that condition out.
    ''' </summary>
    Private Sub cmbID_nha_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_nha.SelectedIndexChanged, cmbID_co_so.SelectedIndexChanged
        Try
            If Loader Then
                Dim dv As DataView = CType(fgPhongHoc.DataSource, DataView)
                Dim sFilter As String = "1=1"
                If cmbID_nha.SelectedValue > 0 Then sFilter &= " AND ID_nha=" & cmbID_nha.SelectedValue.ToString
                If cmbID_co_so.SelectedValue > 0 Then sFilter &= " AND ID_co_so=" & cmbID_co_so.SelectedValue.ToString
                dv.RowFilter = sFilter
                HienThiSoLuongPhanBo()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Filters only the class grid. Khoa_hoc is filtered by the combo's text, while the second
    ''' campus combo is tested by index rather than value.
    ''' </summary>
    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged, cmbID_khoa.SelectedIndexChanged, cmbKhoa_hoc.SelectedIndexChanged, cmbCa_hoc.SelectedIndexChanged, cmbID_co_so_.SelectedIndexChanged
        Try
            If Loader Then
                Dim dv As DataView = CType(fgLop.DataSource, DataView)
                Dim sFilter As String = "1=1"
                If cmbID_he.SelectedValue > 0 Then sFilter &= " AND ID_he=" & cmbID_he.SelectedValue.ToString
                If cmbID_khoa.SelectedValue > 0 Then sFilter &= " AND ID_khoa=" & cmbID_khoa.SelectedValue.ToString
                If cmbKhoa_hoc.SelectedValue > 0 Then sFilter &= " AND Khoa_hoc=" & cmbKhoa_hoc.Text.Trim
                If cmbCa_hoc.SelectedIndex >= 0 Then sFilter &= " AND Ca_hoc='" & CType(cmbCa_hoc.SelectedIndex, EnumNConst.eCA_HOC).ToString & "'"
                If cmbID_co_so_.SelectedIndex >= 0 Then sFilter += " AND ID_co_so=" & cmbID_co_so_.SelectedValue
                dv.RowFilter = sFilter
                ' Room marks are rebuilt only when a session is chosen, so they match that
                ' session's classes.
                If cmbCa_hoc.SelectedIndex >= 0 Then
                    CheckPhongDaPhanLop()
                End If
                HienThiSoLuongPhanBo()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Loops over the underlying table, so every class is written, including ones hidden by
    ''' filters, with one call per row. An exception stops the loop, and rows already written stay
    ''' written.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim dt As DataTable = fgLop.DataSource.Table
            For i As Integer = 0 To dt.Rows.Count - 1
                mclsLop.Update_Lop_PhongHoc(dt.Rows(i).Item("ID_lop"), dt.Rows(i).Item("ID_phong"))
            Next
            CheckPhongDaPhanLop()
            HienThiSoLuongPhanBo()
            Thongbao("Đã lưu thành công ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdPhanphongTuDong_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPhanphongTuDong.Click
        ' Marks are rebuilt for the chosen session first, so the greedy pass skips rooms already
        ' taken in it.
        If cmbCa_hoc.SelectedIndex >= 0 Then
            CheckPhongDaPhanLop()
            PhanPhongTuDong(cmbCa_hoc.SelectedIndex)
            Thongbao("Đã phân phòng tự động xong", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Else
            Thongbao("Bạn phải chọn ca học trước để phân bổ phòng học cho từng ca", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#End Region
#Region " Thủ tục xử lý Grid "
    Private Sub Format_fix_region(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        fg.Styles.Fixed.BackColor = Color.PowderBlue
        fg.Styles.Fixed.Font = New Font("Arial", 10, FontStyle.Bold)
        fg.Styles.Fixed.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
    End Sub

    ''' <summary>
    ''' Registers a cell style named Hoc_Style on the grid.
    ''' </summary>
    Public Sub Flexgrid_setup(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim objFont As New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point)
        Dim InputStyle As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("Hoc_Style")
        With InputStyle
            .BackColor = Color.Gray
            .Border.Color = Color.Gray
            .ForeColor = Color.Red
            .Font = objFont
            .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        End With
    End Sub

    ''' <summary>
    ''' Key columns get width 0 rather than being removed, because other methods read ID_phong and
    ''' similar cells by column name.
    ''' </summary>
    Private Sub FormatFlexGridLop()
        Try
            fgLop.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
            fgLop.Rows.Fixed = 1
            fgLop.Cols.Fixed = 1
            fgLop.Cols("Ten_lop").Caption = "Tên lớp"
            fgLop.Cols("So_sv").Caption = "Số sv"
            fgLop.Cols("Ca_hoc").Caption = "Ca học"
            fgLop.Cols("Ten_phong").Caption = "Tên phòng"
            fgLop.Rows(0).Height = 40
            fgLop.Cols("ID_lop").Width = 0
            fgLop.Cols("Khoa_hoc").Width = 0
            fgLop.Cols("ID_he").Width = 0
            fgLop.Cols("ID_khoa").Width = 0
            fgLop.Cols("ID_phong").Width = 0
            fgLop.Cols("Ten_lop").Width = 180
            fgLop.Cols("So_sv").Width = 50
            fgLop.Cols("Ca_hoc").Width = 50
            fgLop.Cols("Ten_phong").Width = 230

            fgLop.Cols("So_sv").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fgLop.Cols("Ca_hoc").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub FormatFlexGridPhongHoc()
        Try
            fgPhongHoc.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
            fgPhongHoc.Rows.Fixed = 1
            fgPhongHoc.Cols.Fixed = 1
            fgPhongHoc.Cols("Phan_vao_lop").Caption = "Đã phân vào lớp"
            fgPhongHoc.Cols("Ten_phong").Caption = "Tên phòng"
            fgPhongHoc.Cols("Suc_chua").Caption = "Sức chứa"
            fgPhongHoc.Cols("Ten_loai_phong").Caption = "Loại phòng"

            fgPhongHoc.Rows(0).Height = 40
            fgPhongHoc.Cols("ID_phong").Width = 0
            fgPhongHoc.Cols("ID_nha").Width = 0
            fgPhongHoc.Cols("ID_co_so").Width = 0
            fgPhongHoc.Cols("Phan_vao_lop").Width = 100
            fgPhongHoc.Cols("Ten_phong").Width = 100
            fgPhongHoc.Cols("Suc_chua").Width = 80
            fgPhongHoc.Cols("Ten_loai_phong").Width = 180

            fgPhongHoc.Cols("Phan_vao_lop").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fgPhongHoc.Cols("Suc_chua").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region
#Region " Thủ tục DragDrop - Private Sub "
    ''' <summary>
    ''' Other code treats a row or column of -1 as no cell.
    ''' </summary>
    Private Sub fgPhongHoc_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgPhongHoc.MouseDown
        Try
            Dim thi As C1.Win.C1FlexGrid.HitTestInfo = fgPhongHoc.HitTest(e.X, e.Y)
            dndMouseDownRow = thi.Row
            dndMouseDownCol = thi.Column
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' A drag begins only with the left button held and the pointer moved off the pressed cell. Row
    ''' 0 is the fixed header, so pressing on it never starts a drag. Drop is cleared again if no
    ''' target accepted the copy.
    ''' </summary>
    Private Sub fgPhongHoc_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgPhongHoc.MouseMove
        Try
            Dim th As C1.Win.C1FlexGrid.HitTestInfo = fgPhongHoc.HitTest(e.X, e.Y)
            If dndMouseDownRow = 0 Then Exit Sub
            If e.Button = Windows.Forms.MouseButtons.Left Then
                If dndMouseDownRow <> -1 AndAlso dndMouseDownCol <> -1 Then
                    If th.Row = dndMouseDownRow AndAlso th.Column = dndMouseDownCol Then Exit Sub
                    ID_phong = CType(fgPhongHoc.Item(dndMouseDownRow, "ID_phong"), Integer)
                    Ten_phong = CType(fgPhongHoc.Item(dndMouseDownRow, "Ten_phong"), String)
                    Suc_chua = CType(fgPhongHoc.Item(dndMouseDownRow, "Suc_chua"), Integer)
                    Drop = True
                    If Me.DoDragDrop(ID_phong.ToString & "-" & Ten_phong.ToString, DragDropEffects.Copy) = DragDropEffects.None Then Drop = False
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Drop coordinates are in screen space and are converted to fgLop client space before the hit
    ''' test. Row 0 is the header. AndAlso means the capacity question is asked only after the
    ''' duplicate check passes.
    ''' </summary>
    Private Sub fgLop_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles fgLop.DragDrop
        Dim p As New Point(e.X, e.Y)
        Dim th As C1.Win.C1FlexGrid.HitTestInfo = fgLop.HitTest(fgLop.PointToClient(p).X, fgLop.PointToClient(p).Y)
        Dim So_sv As Integer
        If th.Row > 0 And Drop = True Then
            So_sv = CType(fgLop.Item(th.Row, "So_sv"), Integer)
            If ValidateTrungPhong(ID_phong) AndAlso ValidateSoSinhVien(So_sv, Suc_chua) Then
                ' Only the bound row changes here, and room marks and totals are not refreshed by
                ' this drop.
                fgLop.Item(th.Row, "ID_phong") = ID_phong
                fgLop.Item(th.Row, "Ten_phong") = Ten_phong
            End If
        End If
        ' Cleared on every drop, accepted or not.
        Drop = False
    End Sub

    ''' <summary>
    ''' Accepting Copy anywhere over the class grid is what lets DragDrop fire.
    ''' </summary>
    Private Sub fgLop_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles fgLop.DragOver
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub fgLop_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgLop.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Clears the room on every selected row when the selection's right column is 9, then
            ' rebuilds marks and totals. It is stored only on Save.
            If fgLop.Selection.RightCol = 9 Then
                For i As Integer = fgLop.Selection.TopRow To fgLop.Selection.BottomRow
                    fgLop.Item(i, "ID_phong") = 0
                    fgLop.Item(i, "Ten_phong") = ""
                Next
                CheckPhongDaPhanLop()
                HienThiSoLuongPhanBo()
            End If
        End If
    End Sub
#End Region

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click

    End Sub

    Private Sub optBo_mon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optBo_mon.CheckedChanged
        Try
            ' Toggles the room list between the user's faculty and 0. Rebinding drops the previous
            ' room filter, and before Load finishes only the data source is replaced.
            fgPhongHoc.DataSource = mclsPhongHoc.DanhSachPhanPhongHocLyThuyet(IIf(optBo_mon.Checked, gobjUser.ID_khoa, 0)).DefaultView
            If Loader Then
                Call FormatFlexGridPhongHoc()
                CheckPhongDaPhanLop()
                ' Reapplies the room filters and refreshes the totals.
                cmbID_nha_SelectedIndexChanged(cmbID_nha, EventArgs.Empty)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
