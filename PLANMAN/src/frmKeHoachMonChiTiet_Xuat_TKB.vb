' Shows a term's detailed subject plan for a set of classes in a C1FlexGrid with one column per
' planned week, and lets the user place, copy, delete, print and export lesson counts in it.
' Opening a plan stores the term, year, programme, cohort, plan id and class list in fields. Every
' later action reads those fields, calls the KehoachMonChiTiet_BLL instance held in mkhMonCT, and
' then redraws through HienThiKeHoach. HienThiKeHoach binds the data, FormatFlexgrid lays out the
' headers and Set_Style colours the cells. Week columns are named "T." followed by a week-plan id,
' and the scheduling and delete routines recover that id from the names of the selected columns.
' The three combo boxes filter the bound DataView in place, and Flexgrid_setup must run before
' Set_Style because Set_Style fetches styles by name.
Imports ESS.Bussines

Public Class frmKeHoachMonChiTiet_Xuat_TKB
    ''' <summary>
    ''' Rebuilding the grid after HandleCombo_Delkey redraws the whole display, including header
    ''' layout and cell colours, from mkhMonCT and the current plan fields.
    ''' </summary>
    Private Sub frmKeHoachMonChiTietList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
            Call HienThiKeHoach()
        End If
    End Sub
    ''' <summary>
    ''' Wid is the pixel width given to each shown week column and Hei is the default row height.
    ''' Both are used by FormatFlexgrid, FormatFlexgrid_BoMon and Set_WidHei.
    ''' </summary>
    Dim Wid As Integer = 25
    Dim Hei As Integer = 25
    ''' <summary>
    ''' Plan selection captured by cmdOpen_Click: plan id, term, school year and class id list. They
    ''' keep these initial values until a plan is opened, and the grid and report queries read them
    ''' on every refresh.
    ''' </summary>
    Dim mID_kh As Integer = 0
    Dim mHoc_ky As Integer = 0
    Dim mNam_hoc As String = ""
    Dim mdsID_lops As String = ""
    ''' <summary>
    ''' Business object for the open plan. After each dialog that changes the plan, it is replaced
    ''' by a new instance for the same term and year.
    ''' </summary>
    Dim mkhMonCT As New KehoachMonChiTiet_BLL
    ''' <summary>
    ''' Set only after Load has filled all three combo boxes. While it is False, the filter handlers
    ''' return at once, so SelectedIndexChanged events raised during FillCombo do nothing.
    ''' </summary>
    Dim loader As Boolean = False
    ''' <summary>
    ''' Set True by HienThiKeHoach whenever the plan query returns at least one row.
    ''' </summary>
    Dim loader1 As Boolean = False

    ''' <summary>
    ''' Week range of the open term, passed to Load_PLAN_KeHoachKy when a plan is opened. No other
    ''' statement in this form assigns these two fields, yet the grid, the week list and both
    ''' reports read them. Several methods declare locals with the same names, and those locals hide
    ''' the fields inside those methods.
    ''' </summary>
    Dim Tu_tuan As Integer
    Dim Den_tuan As Integer
    ''' <summary>
    ''' Programme and cohort of the opened plan. They come from the open dialog and are passed to
    ''' the grid and report queries, independently of the combo box filters.
    ''' </summary>
    Dim mID_he As Integer = 0
    Dim mKhoa_hoc As Integer = 0

    ''' <summary>
    ''' Styles are registered before any data is bound, because Set_Style later looks them up by
    ''' name. Each combo is filled from a two-column query of value then text. The cohort query
    ''' selects Khoa_hoc twice, so the same number serves as both value and display text.
    ''' </summary>
    Private Sub frmKeHoachMonChiTiet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Flexgrid_setup(fg)
        Format_fix_region(fg)

        Dim obj As New DanhMuc_Bussines
        Dim dt As DataTable

        dt = obj.LoadDanhMuc("Select ID_he,Ten_he from dmHe")
        FillCombo(cmbID_he, dt)

        dt = obj.LoadDanhMuc("Select Distinct Khoa_hoc,Khoa_hoc from STU_LOP")
        FillCombo(cmbKhoa_hoc, dt)

        dt = obj.LoadDanhMuc("Select ID_bm,Bo_mon from dmBoMon")
        FillCombo(cmbID_bo_mon, dt)

        ' From here on the combo handlers react to selection changes.
        loader = True
    End Sub
    ''' <summary>
    ''' Fills the whole form with a vertical gradient (angle 90) from gBgColor1 to gBgColor2. A new
    ''' brush is made on each paint, so it is disposed straight away.
    ''' </summary>
    Private Sub frmKeHoachMonChiTiet_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim b As Brush
        b = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()
    End Sub
    ''' <summary>
    ''' Runs the create dialog. On OK it only tells the user to open the new plan with the Open
    ''' button; the grid is not refreshed here.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Tao moi hoac ke thua tu ky truoc
        Dim frm As New frmKeHoachMonChiTietCreate
        frm.ShowDialog()
        If frm.OK = True Then
            mdlMsg.Thongbao("Đã tạo xong kế hoạch các môn học trong kỳ, Bạn hãy bấm nút Mở để mở kế hoạch", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub
    ''' <summary>
    ''' The order matters. Term and year are stored before Load_PLAN_KeHoachKy is called and before
    ''' mkhMonCT is rebuilt. The grid is drawn before the filter handler runs, because that handler
    ''' works on the DataView bound by HienThiKeHoach.
    ''' </summary>
    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        Dim frm As New frmKeHoachMonChiTietOpen
        Dim objUser As New KeHoachLop_BLL
        frm.ShowDialog(objUser, 0, "", 0, 0, 0, 0, 0)
        If frm.OK = True Then
            mHoc_ky = frm.Hoc_ky
            mNam_hoc = frm.Nam_hoc
            mID_he = frm.ID_he
            mKhoa_hoc = frm.Khoa_hoc
            ' Called on the existing mkhMonCT, before the replacement below, with the form's
            ' Tu_tuan and Den_tuan fields.
            Call mkhMonCT.Load_PLAN_KeHoachKy(mHoc_ky, mNam_hoc, Tu_tuan, Den_tuan)
            mID_kh = frm.ID_kh
            mdsID_lops = frm.dsID_lops
            ' The new instance for the chosen term and year becomes the source for every later
            ' display, edit and save.
            mkhMonCT = New KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, "0")
            Call HienThiKeHoach()

            ' Applies the programme, cohort and department filters currently chosen in the combos
            ' to the freshly bound view.
            cmbID_he_SelectedIndexChanged(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' LuuKeHoach both saves and swaps in a new business object.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call LuuKeHoach()
    End Sub
    ''' <summary>
    ''' Selecting every scrollable cell, from the first non-fixed row and column to the last, makes
    ''' XoaKeHoach target the whole shown plan. XoaKeHoach still asks the user to confirm.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With fg
            .Select(.Rows.Fixed, .Cols.Fixed, .Rows.Count - 1, .Cols.Count - 1, True)

        End With


        Call XoaKeHoach()
    End Sub
    ''' <summary>
    ''' Subjects are chosen for the class in the cursor row (RowSel). After OK, the business object
    ''' is rebuilt and the grid is redrawn and refiltered, the same sequence cmdOpen_Click uses.
    ''' </summary>
    Private Sub cmdChonMon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New frmKeHoachMonChiTietChonMon
        Dim objMon As New KeHoachMon_BLL(mHoc_ky, mNam_hoc, "0")
        Dim ID_lop As Integer = CInt(fg(fg.RowSel, "ID_lop"))

        frm.ShowDialog(objMon, ID_lop, mHoc_ky, mNam_hoc)
        If frm.OK = True Then
            mkhMonCT = New KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, "0")
            Call HienThiKeHoach()
            cmbID_he_SelectedIndexChanged(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' The programme, cohort, specialisation and class of the cursor row seed the copy dialog. The
    ''' copy runs only when the dialog reports Copy, using the two class ids it returns, in that
    ''' order.
    ''' </summary>
    Private Sub cmdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ID_he As Integer = CInt(fg(fg.RowSel, "ID_he"))
        Dim Khoa_hoc As Integer = CInt(fg(fg.RowSel, "Khoa_hoc"))
        Dim Chuyen_nganh As Integer = CInt(fg(fg.RowSel, "ID_chuyen_nganh"))
        Dim ID_lop As Integer = CInt(fg(fg.RowSel, "ID_lop"))
        Dim ID_lop1 As Integer
        Dim ID_lop2 As Integer

        Dim frm As New frmKeHoachMonChiTietCopy
        frm.ShowDialog(ID_he, Khoa_hoc, Chuyen_nganh, ID_lop)

        If frm.Copy = True Then
            ID_lop1 = frm.ID_lop1
            ID_lop2 = frm.ID_lop2
            Call SaoChepKeHoach(ID_lop1, ID_lop2)
        End If
    End Sub
    ''' <summary>
    ''' Automatic placement with fixed arguments and no dialog.
    ''' </summary>
    Private Sub mnuChiaTietKhongOnDinh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        XepKeHoachTuDongKhongOnDinh()
    End Sub
    ''' <summary>
    ''' Placement where each subject's weekly count comes from its So_hoc_trinh.
    ''' </summary>
    Private Sub mnuChiaTietHocTrinh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call XepKeHoachTuDongTheoSoHocTrinh()
    End Sub
    ''' <summary>
    ''' The default cursor is always restored, because InKeHoachHocKy catches its own exceptions and
    ''' returns normally.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        Call InKeHoachHocKy()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Wired to btnXuat_TKB.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXuat_TKB.Click
        Call Excel_Export()
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Typing a digit on the grid starts manual placement with that digit as the periods per week.
    ''' For example, pressing 4 sets So_tiet_ly_thuyet to 4 for every selected subject before the
    ''' dialog opens. Pressing 0 passes 0, which leaves the stored counts untouched.
    ''' </summary>
    Private Sub fg_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fg.KeyPress
        If Char.IsNumber(CChar(e.KeyChar.ToString)) Then
            Call XepKeHoachThuCong(CByte(e.KeyChar.ToString))
        End If
    End Sub
    ''' <summary>
    ''' Delete on the grid deletes the selected subject-week cells after confirmation.
    ''' </summary>
    Private Sub fg_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fg.KeyUp
        Select Case e.KeyCode
            Case Keys.Delete
                XoaKeHoach()
        End Select
    End Sub
    ''' <summary>
    ''' Manual placement for the selected grid block. It collects the selected plan subjects, loads
    ''' their data, optionally overrides the weekly count, lets the user edit it in a dialog, and
    ''' then places it over the selected week columns.
    ''' </summary>
    Private Sub XepKeHoachThuCong(Optional ByVal So_tiet_xep_tuan As Integer = 0)
        Dim dt As DataTable
        Dim frm As frmKeHoachMonChiTietXepTiet
        Dim ID_lop As Integer
        Dim ID_kh_mon As Integer
        Dim ID_lop_ghep As Integer
        Dim dsID_kh_mon As New ArrayList
        Try
            frm = New frmKeHoachMonChiTietXepTiet
            With fg.Selection
                ' Rows without an ID_kh_mon value are skipped. Every collected id goes into
                ' dsID_kh_mon, but ID_lop and ID_lop_ghep keep only the values of the bottom-most
                ' matching row. So a selection spanning two classes is sent with that last class.
                For i As Integer = .TopRow To .BottomRow
                    If CType(fg.Item(i, "ID_kh_mon"), Object).ToString <> "" Then
                        ID_lop = CInt(fg.Item(i, "ID_lop"))
                        ID_kh_mon = CInt(fg.Item(i, "ID_kh_mon"))
                        ID_lop_ghep = CInt(fg.Item(i, "ID_lop_ghep"))
                        dsID_kh_mon.Add(ID_kh_mon)
                    End If
                Next
                ' Returns a table whose So_tiet_ly_thuyet column is edited below and then shown in
                ' the dialog.
                dt = mkhMonCT.ThongTinKeHoachMon(ID_lop, dsID_kh_mon)

                ' A non-zero digit key replaces the count for every returned row. A value of 0
                ' keeps the stored counts.
                If So_tiet_xep_tuan > 0 Then
                    For i As Integer = 0 To dt.Rows.Count - 1
                        dt.Rows(i).Item("So_tiet_ly_thuyet") = So_tiet_xep_tuan
                    Next
                End If

                Call frm.ShowDialog(dt)
                If frm.OK = True Then
                    ' These locals hide the form's Tu_tuan and Den_tuan fields. The range chosen
                    ' here therefore does not change the range that refreshes and reports use.
                    Dim Tu_tuan As Integer
                    Dim Den_tuan As Integer
                    Dim dsCols() As String

                    'Lay cot dau tien duoc chon
                    dsCols = Split(fg.Cols(.LeftCol).Name, ".")
                    Tu_tuan = CInt(dsCols(1))

                    'Lay cot cuoi duoc chon
                    dsCols = Split(fg.Cols(.RightCol).Name, ".")
                    Den_tuan = CInt(dsCols(1))

                    ' The values passed as the week range are the week-plan ids taken from the
                    ' column names, not the Tuan_thu numbers shown in the header.
                    mkhMonCT.XepKeHoachThuCong(dt, Tu_tuan, Den_tuan)
                    Call HienThiKeHoach()
                End If
            End With
        Catch ex As Exception
            ' Any failure above, including one from the dialog or the business object, ends up as
            ' a message box.
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the plan between two classes over the span from grid column 23 to the last grid
    ''' column. The ids after the dot in those two column names are used as the range, and the
    ''' locals hide the form's week fields.
    ''' </summary>
    Private Sub SaoChepKeHoach(ByVal ID_lop1 As Integer, ByVal ID_lop2 As Integer)
        Me.Cursor = Cursors.WaitCursor
        Dim Tu_tuan As Integer
        Dim Den_tuan As Integer
        Dim dsCols() As String

        'Lay cot dau tien duoc chon
        dsCols = Split(fg.Cols(23).Name, ".")
        Tu_tuan = CInt(dsCols(1))

        'Lay cot cuoi duoc chon
        dsCols = Split(fg.Cols(fg.Cols.Count - 1).Name, ".")
        Den_tuan = CInt(dsCols(1))

        mkhMonCT.SaoChepKeHoachMon(Tu_tuan, Den_tuan, ID_lop1, ID_lop2)
        Call HienThiKeHoach()
        Me.Cursor = Cursors.Default
        mdlMsg.Thongbao("Đã sao chép xong kế hoạch giữa 2 lớp", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
    End Sub
    ''' <summary>
    ''' Collects the selected plan subjects the same way as XepKeHoachThuCong. It then calls
    ''' XepKeHoachTuDong with the fixed arguments "2-3" and 30 and the week-plan ids of the left and
    ''' right selected columns, without showing a dialog.
    ''' </summary>
    Private Sub XepKeHoachTuDongKhongOnDinh()
        Try
            Dim ID_lop As Integer
            Dim ID_kh_mon As Integer
            Dim dt As DataTable
            Dim dsID_kh_mon As New ArrayList
            Dim Tu_tuan As Integer
            Dim Den_tuan As Integer
            Dim dsCols() As String
            With fg.Selection
                'Lay nhung mon la thuoc ke hoach
                For i As Integer = .TopRow To .BottomRow
                    ' Class header rows have no ID_kh_mon and are skipped. ID_lop ends as the
                    ' class of the last matching row.
                    If CType(fg.Item(i, "ID_kh_mon"), Object).ToString <> "" Then
                        ID_lop = CInt(fg.Item(i, "ID_lop"))
                        ID_kh_mon = CInt(fg.Item(i, "ID_kh_mon"))
                        'Lay ID_kh_mon
                        dsID_kh_mon.Add(ID_kh_mon)
                    End If
                Next
                dt = mkhMonCT.ThongTinKeHoachMon(ID_lop, dsID_kh_mon)
                'Lay cot dau tien duoc chon
                dsCols = Split(fg.Cols(.LeftCol).Name, ".")
                Tu_tuan = CInt(dsCols(1))
                'Lay cot cuoi duoc chon
                dsCols = Split(fg.Cols(.RightCol).Name, ".")
                Den_tuan = CInt(dsCols(1))

                mkhMonCT.XepKeHoachTuDong(dt, "2-3", 30, Tu_tuan, Den_tuan)
                Call HienThiKeHoach()
            End With
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Places the selected subjects using their So_hoc_trinh as the weekly count, through the same
    ''' call that manual placement uses, with no dialog.
    ''' </summary>
    Private Sub XepKeHoachTuDongTheoSoHocTrinh()
        Try
            Dim ID_kh_mon As Integer
            Dim dsID_kh_mon As New ArrayList
            Dim dt As DataTable
            Dim ID_lop As Integer
            Dim Tu_tuan As Integer
            Dim Den_tuan As Integer
            Dim dsCols() As String
            With fg.Selection
                'Lay nhung mon la thuoc ke hoach
                For i As Integer = .TopRow To .BottomRow
                    If CType(fg.Item(i, "ID_kh_mon"), Object).ToString <> "" Then
                        ID_lop = CInt(fg.Item(i, "ID_lop"))
                        ID_kh_mon = CInt(fg.Item(i, "ID_kh_mon"))
                        dsID_kh_mon.Add(ID_kh_mon)
                    End If
                Next

                dt = mkhMonCT.ThongTinKeHoachMon(ID_lop, dsID_kh_mon)
                ' Overwrites the count before placement. For example, a subject with So_hoc_trinh
                ' 3 is placed as 3 per week, whatever So_tiet_ly_thuyet held before.
                For i As Integer = 0 To dt.Rows.Count - 1
                    dt.Rows(i).Item("So_tiet_ly_thuyet") = dt.Rows(i).Item("So_hoc_trinh")
                Next
                'Lay cot dau tien duoc chon
                dsCols = Split(fg.Cols(.LeftCol).Name, ".")
                Tu_tuan = CInt(dsCols(1))
                'Lay cot cuoi duoc chon
                dsCols = Split(fg.Cols(.RightCol).Name, ".")
                Den_tuan = CInt(dsCols(1))

                mkhMonCT.XepKeHoachThuCong(dt, Tu_tuan, Den_tuan)
                Call HienThiKeHoach()
            End With
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the detailed plan for the stored plan id, term, year, classes, week range, programme
    ''' and cohort. It binds the result through FormatFlexgrid and recolours through Set_Style. The
    ''' scroll position is captured first and restored last, so the user keeps their place after
    ''' each edit.
    ''' </summary>
    Private Sub HienThiKeHoach()
        Try
            Dim pScroll As Point
            pScroll = fg.ScrollPosition
            Dim dtLop As DataTable = mkhMonCT.XuatBaocao_KehoachMon_TKB_Chitiet(mID_kh, mHoc_ky, mNam_hoc, mdsID_lops, Tu_tuan, Den_tuan, False, mID_he, mKhoa_hoc)

            If dtLop.Rows.Count > 0 Then
                Dim dtTemp As DataTable
                dtTemp = New DataTable
                dtTemp.Columns.Add("Nien_khoa")
                dtTemp.Columns.Add("Nien_khoa1")
                dtLop.DefaultView.Sort = "Nien_khoa"
                Dim Nien_khoa As String = ""
                Dim row As DataRow
                ' Walks the view sorted by Nien_khoa and adds a dtTemp row only when the value
                ' differs from the previous one. For example, 2019, 2019, 2020 gives two rows.
                For i As Integer = 0 To dtLop.DefaultView.Count - 1
                    If Nien_khoa <> dtLop.DefaultView(i).Item("Nien_khoa").ToString Then
                        row = dtTemp.NewRow
                        row.Item("Nien_khoa") = dtLop.DefaultView(i).Item("Nien_khoa").ToString
                        row.Item("Nien_khoa1") = dtLop.DefaultView(i).Item("Nien_khoa").ToString
                        dtTemp.Rows.Add(row)
                        Nien_khoa = dtLop.DefaultView(i).Item("Nien_khoa").ToString
                    End If

                Next
                loader1 = True
            End If

            ' The unfiltered view is bound here. Combo filters are applied only by the combo
            ' handlers, so after an edit the grid shows all rows until a combo handler runs again.
            FormatFlexgrid(dtLop.DefaultView)
            Call Set_Style(fg)
            fg.ScrollPosition = pScroll
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Persists the in-memory plan, then swaps in a new business object for the same term and year.
    ''' If the save throws, the replacement is skipped and the old instance stays. The grid is not
    ''' redrawn here.
    ''' </summary>
    Private Sub LuuKeHoach()
        Try
            mkhMonCT.LuuKeHoach()
            mkhMonCT = New KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, "0")
            mdlMsg.Thongbao("Lưu kế hoạch thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' After a Yes, deletes every subject-week pair in the selection. Each selected row with an
    ''' ID_kh_mon is crossed with each selected column whose name splits into exactly two parts. For
    ''' example, subjects 12 and 15 selected across columns T.41 and T.42 give four XoaKeHoach
    ''' calls. Fixed columns such as Ten_mon split into one part and are skipped.
    ''' </summary>
    Private Sub XoaKeHoach()
        Try
            If mdlMsg.Thongbao("Chắc chắn bạn muốn xóa kế hoạch không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                Dim ID_kh_mon As Integer
                Dim ID_kh_tuan As Integer
                Dim dsCols() As String
                With fg.Selection
                    For i As Integer = .TopRow To .BottomRow
                        If CType(fg.Item(i, "ID_kh_mon"), Object).ToString <> "" Then
                            ID_kh_mon = CInt(fg.Item(i, "ID_kh_mon"))
                            For j As Integer = .LeftCol To .RightCol
                                dsCols = Split(fg.Cols(j).Name, ".")
                                If dsCols.Length = 2 Then
                                    ID_kh_tuan = CInt(dsCols(1))
                                    mkhMonCT.XoaKeHoach(ID_kh_mon, ID_kh_tuan)
                                End If
                            Next
                        End If

                    Next
                    ' The grid is redrawn once, after all deletions.
                    Call HienThiKeHoach()
                End With
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Exports the grid as it stands through ESSUtility.ExportCommon, passing an empty ArrayList,
    ''' the fixed numeric arguments shown and an Arial 8 font.
    ''' </summary>
    Private Sub Excel_Export()
        Dim cls As New ESSUtility.ExportCommon
        Dim arr As New ArrayList
        cls.ExportFromC1flexgridToExcel(fg, arr, 3, 1, False, "Arial", 8)
    End Sub
    ''' <summary>
    ''' Prints the term plan through frmReportView using report data filtered by the same combo
    ''' rules as the grid, together with the week list for the open plan's range.
    ''' </summary>
    Private Sub InKeHoachHocKy()
        Try
            Dim frm As New frmReportView
            Dim dt As DataTable = mkhMonCT.Baocao_KehoachMon_Chitiet_Report(mID_kh, mHoc_ky, mNam_hoc, mdsID_lops, Tu_tuan, Den_tuan, mID_he, mKhoa_hoc)
            ' Starting from "1=1" lets every clause begin with And. For example, programme 2 and
            ' department 5 chosen, with no cohort, gives "1=1 And ID_he=2 And ID_bo_mon=5". A
            ' SelectedValue of 0 or less adds no clause.
            Dim Filter As String = "1=1"
            If cmbID_he.SelectedValue > 0 Then
                Filter += " And ID_he=" & cmbID_he.SelectedValue
            End If
            If cmbKhoa_hoc.SelectedValue > 0 Then
                Filter += " And Khoa_hoc=" & cmbKhoa_hoc.SelectedValue
            End If
            If cmbID_bo_mon.SelectedValue > 0 Then
                Filter += " And ID_bo_mon=" & cmbID_bo_mon.SelectedValue
            End If
            dt.DefaultView.RowFilter = Filter
            Dim bCls As New KeHoachLop_BLL
            Dim dtTuan As DataTable = bCls.Load_KeHoachTuan_List(mID_kh, Tu_tuan, Den_tuan)
            Dim cTitle As String = "KẾ HOẠCH HỌC TẬP"
            Dim cSubTitle As String = "Học kỳ " & mHoc_ky.ToString & " - Năm học " & mNam_hoc
            Dim cDonVi As String = ""
            If cmbID_bo_mon.Text.Trim <> "" Then
                cDonVi = "Đơn vị: " & cmbID_bo_mon.Text
            End If
            ' The report rows are ordered by programme code, cohort and class name.
            dt.DefaultView.Sort = "Ma_he,Khoa_hoc,Ten_lop"
            Dim rptName As String = "KEHOACH_DAOTAO_HOCKY_TOANTRUONG"
            ' With a department shown in the combo, the department report is used instead of the
            ' whole-school one. Its unit label is written only into rows that pass the filter,
            ' because the loop runs over DefaultView; filtered-out rows keep an empty Tieu_de3.
            If cmbID_bo_mon.Text.Trim <> "" Then
                rptName = "KEHOACH_DAOTAO_HOCKY"
                dt.Columns.Add("Tieu_de3", GetType(String))
                For i As Integer = 0 To dt.DefaultView.Count - 1
                    dt.DefaultView(i).Item("Tieu_de3") = cDonVi
                Next
            End If
            ' The filtered and sorted view goes to the report, with the week table as the last
            ' argument.
            frm.ShowDialog(rptName, dt.DefaultView, cTitle, cSubTitle, "", Nothing, "", Nothing, "", Nothing, dtTuan)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Department layout, like FormatFlexgrid but with eight fixed columns and no room column.
    ''' Columns 7 to 23 are hidden, including the teacher column whose header is still written. In
    ''' term 2, every week from Tu_tuan on is shown, with no upper bound.
    ''' </summary>
    Private Sub FormatFlexgrid_BoMon(ByVal dv As DataView)
        Try
            fg.DataSource = dv
            ' Row 0 is hidden with height 0. Rows 1 to 3 carry the three-level header written
            ' below.
            fg.Rows.Fixed = 4
            fg.Cols.Fixed = 8
            fg.Rows.DefaultSize = Hei
            fg.Rows(0).Height = 0
            fg.Rows(1).Height = 20
            fg.Rows(2).Height = 20
            fg.Rows(3).Height = 35
            fg.Rows(1).AllowMerging = True
            fg.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns
            fg.Cols(0).Width = 200
            fg.Cols(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
            fg.Cols(0).AllowMerging = True
            For j As Integer = 1 To 5
                fg.Cols(j).Width = 30
                fg.Cols(j).AllowMerging = True
            Next
            fg.Cols(6).Width = 30
            fg.Cols(6).AllowMerging = True


            For j As Integer = 7 To 23
                fg.Cols(j).Width = 0
            Next
            Dim rgKH As C1.Win.C1FlexGrid.CellRange
            ' Setting Data on a range writes the same caption into each cell of that range, here
            ' rows 1 to 3 of column 0.
            rgKH = fg.GetCellRange(1, 0, 3, 0)
            rgKH.Data = "Tên lớp/Tên môn"
            rgKH.StyleDisplay.WordWrap = True
            rgKH = fg.GetCellRange(1, 1, 1, 3)
            rgKH.Data = "Kế hoạch"
            rgKH.StyleDisplay.WordWrap = True

            rgKH = fg.GetCellRange(1, 4, 1, 5)
            rgKH.Data = "Còn lại"
            rgKH.StyleDisplay.WordWrap = True

            rgKH = fg.GetCellRange(2, 1, 3, 1)
            rgKH.Data = "LT"
            rgKH.StyleDisplay.WordWrap = True
            rgKH = fg.GetCellRange(2, 2, 3, 2)
            rgKH.Data = "TH"
            rgKH.StyleDisplay.WordWrap = True
            rgKH = fg.GetCellRange(2, 3, 3, 3)
            rgKH.Data = "Nhóm Số"
            rgKH.StyleDisplay.WordWrap = True
            rgKH = fg.GetCellRange(2, 4, 3, 4)
            rgKH.Data = "LT"
            rgKH.StyleDisplay.WordWrap = True
            rgKH = fg.GetCellRange(2, 5, 3, 5)
            rgKH.Data = "TH"
            rgKH.StyleDisplay.WordWrap = True


            rgKH = fg.GetCellRange(1, 6, 3, 6)
            rgKH.Data = "Tên bộ môn"
            rgKH.StyleDisplay.WordWrap = True

            rgKH = fg.GetCellRange(1, 7, 3, 7)
            rgKH.Data = "Tên giảng viên"
            rgKH.StyleDisplay.WordWrap = True

            fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Custom

            ' Term 1 shows weeks up to Den_tuan, term 2 shows weeks from Tu_tuan. For any other
            ' term, no week column gets a header or width.
            Dim oTuan As New KeHoachTuan_BLL(mID_kh, Tu_tuan, Den_tuan)
            For i As Integer = 0 To oTuan.Count - 1
                If mHoc_ky = 1 Then
                    If oTuan.get_KeHoachTuan(i).Tuan_thu <= Den_tuan Then
                        'Tuần bắt đầu từ tuần nào đến tuần nào
                        fg(1, "T." & oTuan.get_KeHoachTuan(i).ID_kh_tuan.ToString) = "Tháng " & oTuan.get_KeHoachTuan(i).Tu_ngay.Month
                        fg(2, "T." & oTuan.get_KeHoachTuan(i).ID_kh_tuan.ToString) = oTuan.get_KeHoachTuan(i).Tuan_thu
                        fg(3, "T." & oTuan.get_KeHoachTuan(i).ID_kh_tuan.ToString) = oTuan.get_KeHoachTuan(i).Tu_ngay.Day.ToString.PadLeft(2, "0") & " " & oTuan.get_KeHoachTuan(i).Den_ngay.Day.ToString.PadLeft(2, "0")
                        fg.Cols("T." & oTuan.get_KeHoachTuan(i).ID_kh_tuan.ToString).Width = Wid
                        fg.Cols("T." & oTuan.get_KeHoachTuan(i).ID_kh_tuan.ToString).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    End If
                ElseIf mHoc_ky = 2 Then
                    If oTuan.get_KeHoachTuan(i).Tuan_thu >= Tu_tuan Then
                        'Tuần bắt đầu từ tuần nào đến tuần nào
                        fg(1, "T." & oTuan.get_KeHoachTuan(i).ID_kh_tuan.ToString) = "Tháng " & oTuan.get_KeHoachTuan(i).Tu_ngay.Month
                        fg(2, "T." & oTuan.get_KeHoachTuan(i).ID_kh_tuan.ToString) = oTuan.get_KeHoachTuan(i).Tuan_thu
                        fg(3, "T." & oTuan.get_KeHoachTuan(i).ID_kh_tuan.ToString) = oTuan.get_KeHoachTuan(i).Tu_ngay.Day.ToString.PadLeft(2, "0") & " " & oTuan.get_KeHoachTuan(i).Den_ngay.Day.ToString.PadLeft(2, "0")
                        fg.Cols("T." & oTuan.get_KeHoachTuan(i).ID_kh_tuan.ToString).Width = Wid
                        fg.Cols("T." & oTuan.get_KeHoachTuan(i).ID_kh_tuan.ToString).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    End If

                End If
            Next
            ' Copies source fields into the display columns. Counts equal to "0" are left
            ' unwritten. Odd-numbered rows get a trailing line break, so neighbouring rows with
            ' the same count hold different text.
            For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                fg(i, 0) = fg(i, "Ten_mon")
                fg(i, 6) = fg(i, "Ten_bo_mon")
                If fg(i, "Ly_thuyet").ToString <> "0" Then
                    If i Mod 2 <> 0 Then
                        fg(i, 1) = CType(fg(i, "Ly_thuyet"), Object).ToString & vbCrLf
                    Else
                        fg(i, 1) = fg(i, "Ly_thuyet")
                    End If

                End If
                If fg(i, "Thuc_hanh").ToString <> "0" Then
                    If i Mod 2 <> 0 Then
                        fg(i, 2) = CType(fg(i, "Thuc_hanh"), Object).ToString & vbCrLf
                    Else
                        fg(i, 2) = fg(i, "Thuc_hanh")
                    End If
                End If
                If fg(i, "So_top").ToString <> "0" Then
                    If i Mod 2 <> 0 Then
                        fg(i, 3) = CType(fg(i, "So_top"), Object).ToString & vbCrLf
                    Else
                        fg(i, 3) = fg(i, "So_top")
                    End If
                End If


                If fg(i, "Ly_thuyet_con_lai").ToString <> "0" Then
                    If i Mod 2 <> 0 Then
                        fg(i, 4) = CType(fg(i, "Ly_thuyet_con_lai"), Object).ToString & vbCrLf
                    Else
                        fg(i, 4) = fg(i, "Ly_thuyet_con_lai")
                    End If
                End If
                If fg(i, "Thuc_hanh_con_lai").ToString <> "0" Then
                    If i Mod 2 <> 0 Then
                        fg(i, 5) = CType(fg(i, "Thuc_hanh_con_lai"), Object).ToString & vbCrLf
                    Else
                        fg(i, 5) = fg(i, "Thuc_hanh_con_lai")
                    End If
                End If
            Next
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Main layout. It sorts and binds the view, builds a three-row header over nine fixed columns
    ''' (name, five counts, department, teacher, room), labels and sizes the week columns of the
    ''' range, and copies source fields into the display columns.
    ''' </summary>
    Private Sub FormatFlexgrid(ByVal dv As DataView)
        Try
            ' Sorting changes the passed view itself, so later filters on the same view keep the
            ' Khoa_hoc descending order.
            dv.Sort = "Khoa_hoc DESC "
            fg.DataSource = dv
            fg.Rows.Fixed = 4
            fg.Cols.Fixed = 9
            fg.Rows.DefaultSize = Hei
            fg.Rows(0).Height = 0
            fg.Rows(1).Height = 20
            fg.Rows(2).Height = 20
            fg.Rows(3).Height = 35
            fg.Rows(1).AllowMerging = True
            fg.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns
            fg.Cols(0).Width = 200
            fg.Cols(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
            fg.Cols(0).AllowMerging = True
            ' Columns 1 to 27 are hidden first, then 1 to 8 are reopened with their own widths, so
            ' columns 9 to 27 stay hidden. Only week columns matched in the loop below are given
            ' the Wid width.
            For j As Integer = 1 To 27
                fg.Cols(j).Width = 0
            Next
            For j As Integer = 1 To 5
                fg.Cols(j).Width = 30
                fg.Cols(j).AllowMerging = True
            Next
            fg.Cols(6).Width = 100
            fg.Cols(6).AllowMerging = True

            fg.Cols(7).Width = 90
            fg.Cols(7).AllowMerging = True

            fg.Cols(8).Width = 100
            fg.Cols(8).AllowMerging = True

            Dim rgKH As C1.Win.C1FlexGrid.CellRange
            rgKH = fg.GetCellRange(1, 0, 3, 0)
            rgKH.Data = "Tên lớp/Tên môn"
            rgKH.StyleDisplay.WordWrap = True
            rgKH = fg.GetCellRange(1, 1, 1, 3)
            rgKH.Data = "Kế hoạch"
            rgKH.StyleDisplay.WordWrap = True

            rgKH = fg.GetCellRange(1, 4, 1, 5)
            rgKH.Data = "Còn lại"
            rgKH.StyleDisplay.WordWrap = True

            rgKH = fg.GetCellRange(2, 1, 3, 1)
            rgKH.Data = "LT"
            rgKH.StyleDisplay.WordWrap = True
            rgKH = fg.GetCellRange(2, 2, 3, 2)
            rgKH.Data = "TH"
            rgKH.StyleDisplay.WordWrap = True
            rgKH = fg.GetCellRange(2, 3, 3, 3)
            rgKH.Data = "Nhóm Số"
            rgKH.StyleDisplay.WordWrap = True
            rgKH = fg.GetCellRange(2, 4, 3, 4)
            rgKH.Data = "LT"
            rgKH.StyleDisplay.WordWrap = True
            rgKH = fg.GetCellRange(2, 5, 3, 5)
            rgKH.Data = "TH"
            rgKH.StyleDisplay.WordWrap = True


            rgKH = fg.GetCellRange(1, 6, 3, 6)
            rgKH.Data = "Tên bộ môn"
            rgKH.StyleDisplay.WordWrap = True

            rgKH = fg.GetCellRange(1, 7, 3, 7)
            rgKH.Data = "Tên giảng viên"
            rgKH.StyleDisplay.WordWrap = True

            rgKH = fg.GetCellRange(1, 8, 3, 8)
            rgKH.Data = "Phòng học"
            rgKH.StyleDisplay.WordWrap = True


            fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Custom

            ' For each week in the plan, three header rows are written: "Tháng" plus the start
            ' month, the week number, and the start and end days as two digits each. For example,
            ' the 3rd to the 9th gives "03 09".
            Dim oTuan As New KeHoachTuan_BLL(mID_kh, Tu_tuan, Den_tuan)
            For i As Integer = 0 To oTuan.Count - 1
                If mHoc_ky = 1 Then
                    If oTuan.get_KeHoachTuan(i).Tuan_thu <= Den_tuan Then
                        'Tuần bắt đầu từ tuần nào đến tuần nào
                        fg(1, "T." & oTuan.get_KeHoachTuan(i).ID_kh_tuan.ToString) = "Tháng " & oTuan.get_KeHoachTuan(i).Tu_ngay.Month
                        fg(2, "T." & oTuan.get_KeHoachTuan(i).ID_kh_tuan.ToString) = oTuan.get_KeHoachTuan(i).Tuan_thu
                        fg(3, "T." & oTuan.get_KeHoachTuan(i).ID_kh_tuan.ToString) = oTuan.get_KeHoachTuan(i).Tu_ngay.Day.ToString.PadLeft(2, "0") & " " & oTuan.get_KeHoachTuan(i).Den_ngay.Day.ToString.PadLeft(2, "0")
                        fg.Cols("T." & oTuan.get_KeHoachTuan(i).ID_kh_tuan.ToString).Width = Wid
                        fg.Cols("T." & oTuan.get_KeHoachTuan(i).ID_kh_tuan.ToString).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    End If
                ElseIf mHoc_ky = 2 Then
                    ' In term 2 both bounds apply. With Tu_tuan 20 and Den_tuan 40, week 19 is
                    ' skipped and weeks 20 and 40 are shown.
                    If oTuan.get_KeHoachTuan(i).Tuan_thu >= Tu_tuan And oTuan.get_KeHoachTuan(i).Tuan_thu <= Den_tuan Then
                        'Tuần bắt đầu từ tuần nào đến tuần nào
                        fg(1, "T." & oTuan.get_KeHoachTuan(i).ID_kh_tuan.ToString) = "Tháng " & oTuan.get_KeHoachTuan(i).Tu_ngay.Month
                        fg(2, "T." & oTuan.get_KeHoachTuan(i).ID_kh_tuan.ToString) = oTuan.get_KeHoachTuan(i).Tuan_thu
                        fg(3, "T." & oTuan.get_KeHoachTuan(i).ID_kh_tuan.ToString) = oTuan.get_KeHoachTuan(i).Tu_ngay.Day.ToString.PadLeft(2, "0") & " " & oTuan.get_KeHoachTuan(i).Den_ngay.Day.ToString.PadLeft(2, "0")
                        fg.Cols("T." & oTuan.get_KeHoachTuan(i).ID_kh_tuan.ToString).Width = Wid
                        fg.Cols("T." & oTuan.get_KeHoachTuan(i).ID_kh_tuan.ToString).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    End If

                End If
            Next
            ' Display columns are filled from the bound fields. Teacher names are copied as they
            ' are, the room only when it is non-empty, and counts equal to "0" are left blank. For
            ' example, row 5 with Ly_thuyet 30 shows "30" followed by a line break, while row 6
            ' with the same value shows plain 30.
            For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                fg(i, 0) = fg(i, "Ten_mon")
                fg(i, 6) = fg(i, "Ten_bo_mon")
                fg(i, 7) = fg(i, "Ten_giang_vien")
                If fg(i, "Phong_hoc").ToString <> "" Then
                    fg(i, 8) = fg(i, "Phong_hoc")
                End If
                If fg(i, "Ly_thuyet").ToString <> "0" Then
                    If i Mod 2 <> 0 Then
                        fg(i, 1) = CType(fg(i, "Ly_thuyet"), Object).ToString & vbCrLf
                    Else
                        fg(i, 1) = fg(i, "Ly_thuyet")
                    End If

                End If
                If fg(i, "Thuc_hanh").ToString <> "0" Then
                    If i Mod 2 <> 0 Then
                        fg(i, 2) = CType(fg(i, "Thuc_hanh"), Object).ToString & vbCrLf
                    Else
                        fg(i, 2) = fg(i, "Thuc_hanh")
                    End If
                End If
                If fg(i, "So_top").ToString <> "0" Then
                    If i Mod 2 <> 0 Then
                        fg(i, 3) = CType(fg(i, "So_top"), Object).ToString & vbCrLf
                    Else
                        fg(i, 3) = fg(i, "So_top")
                    End If
                End If


                If fg(i, "Ly_thuyet_con_lai").ToString <> "0" Then
                    If i Mod 2 <> 0 Then
                        fg(i, 4) = CType(fg(i, "Ly_thuyet_con_lai"), Object).ToString & vbCrLf
                    Else
                        fg(i, 4) = fg(i, "Ly_thuyet_con_lai")
                    End If
                End If
                If fg(i, "Thuc_hanh_con_lai").ToString <> "0" Then
                    If i Mod 2 <> 0 Then
                        fg(i, 5) = CType(fg(i, "Thuc_hanh_con_lai"), Object).ToString & vbCrLf
                    Else
                        fg(i, 5) = fg(i, "Thuc_hanh_con_lai")
                    End If
                End If
            Next
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Gives every scrollable row the height Hei and every scrollable column the width Wid, then
    ''' sets column 0 to 70. Any error is ignored.
    ''' </summary>
    Private Sub Set_WidHei(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Try

            For r As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                fg.Rows(r).Height = Hei
            Next
            For c As Integer = fg.Cols.Fixed To fg.Cols.Count - 1
                fg.Cols(c).Width = Wid
            Next
            fg.Cols(0).Width = 70

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Colours the scrollable cells. A later SetCellStyle on the same cell replaces an earlier one,
    ''' so the order below sets precedence: slash style, then symbol style or Hoc_Style, then the
    ''' total style, and finally the class-header and total styles on columns 0 to 9.
    ''' </summary>
    Private Sub Set_Style(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Try
            Dim ky_hieu As String = ""
            Dim style As C1.Win.C1FlexGrid.CellStyle
            ' Symbol table. Each entry has its Ky_hieu text and ARGB integers for background and
            ' text colour.
            Dim oTuan As New KeHoachKyHieu_BLL
            For r As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                For c As Integer = fg.Cols.Fixed To fg.Cols.Count - 1
                    ' Only cells from row 9 and column 27 on are tested for a "/"-separated value.
                    ' "3/2" splits into "3" and "2" and gets the bold cyan-on-green style, while
                    ' "3/" and "3" do not.
                    If r >= 9 And c >= 27 Then
                        Dim words() As String
                        words = Split(fg(r, c).ToString, "/")
                        If words.Length > 1 Then
                            If words(1).Length > 0 Then
                                style = fg.Styles.Add("MyCellStyle2")
                                style.Font = New Font("Arial", 13, FontStyle.Bold)
                                style.BackColor = Color.DarkGreen
                                style.ForeColor = Color.Cyan
                                style.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                                fg.SetCellStyle(r, c, style)
                            End If
                        End If
                    End If

                    ky_hieu = fg(r, c).ToString
                    ' Each symbol entry is compared with the exact cell text. A match gets a style
                    ' named "MyCellStyle" followed by the symbol. For a cell holding "H", each
                    ' non-matching entry applies Hoc_Style and a matching entry applies its own
                    ' style, so whichever entry comes last in the table decides.
                    For i As Integer = 0 To oTuan.Count - 1
                        If oTuan.get_KeHoachKyHieu(i).Ky_hieu = ky_hieu Then
                            style = fg.Styles.Add("MyCellStyle" & oTuan.get_KeHoachKyHieu(i).Ky_hieu)
                            style.Font = New Font("Arial", 10, FontStyle.Bold)
                            style.BackColor = Color.FromArgb(CType(oTuan.get_KeHoachKyHieu(i).bgColor, Integer))
                            style.ForeColor = Color.FromArgb(CType(oTuan.get_KeHoachKyHieu(i).txtColor, Integer))
                            style.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                            fg.SetCellStyle(r, c, style)
                        Else
                            If ky_hieu = "H" Then
                                fg.SetCellStyle(r, c, fg.Styles("Hoc_Style"))
                            End If
                        End If
                    Next
                    ' Rows whose Ten_mon is exactly this label are week total rows. Their cells
                    ' are all restyled with Tong_Style.
                    If fg(r, "Ten_mon").ToString = "Tổng số tiết trong tuần" Then
                        fg.SetCellStyle(r, c, fg.Styles("Tong_Style"))
                    End If

                Next
                ' Class header rows have an ID_lop but no ID_kh_mon, the same rows the selection
                ' loops skip. Their first ten columns get Lop_Style.
                If fg(r, "ID_lop").ToString <> "" And fg(r, "ID_kh_mon").ToString = "" Then
                    For j As Integer = 0 To 9
                        fg.SetCellStyle(r, j, fg.Styles("Lop_Style"))
                    Next
                End If
                If fg(r, "Ten_mon").ToString = "Tổng số tiết trong tuần" Then
                    For j As Integer = 0 To 9
                        fg.SetCellStyle(r, j, fg.Styles("Tong_Style"))
                    Next
                End If

            Next
        Catch ex As Exception
            ' Cells styled before the failure keep their styles.
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Registers the named cell styles on the given grid. font_ is replaced by a bold Arial 10
    ''' after Normal_Style, so Hoc_Style and Normal_Style use regular text, while Tong_Style and
    ''' every style after it use bold. Free_Style gets no font.
    ''' </summary>
    Public Shared Sub Flexgrid_setup(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        'Khi click vào
        Dim font_ As New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point)
        Dim Hoc_style As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("Hoc_Style")
        Hoc_style.BackColor = Color.Green
        Hoc_style.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Dotted
        Hoc_style.Border.Color = Color.Gray
        Hoc_style.ForeColor = Color.Red
        Hoc_style.Font = font_
        Hoc_style.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

        Dim Free_style As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("Free_Style")
        Free_style.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Dotted
        Free_style.BackColor = Color.Coral
        'Khi mouse di chuyen
        Dim Normal_style As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("Normal_Style")
        Normal_style.BackColor = Color.Coral
        Normal_style.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Dotted
        Normal_style.ForeColor = Color.Coral
        Normal_style.Font = font_
        Normal_style.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        Dim Tong_Style As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("Tong_Style")
        Tong_Style.BackColor = Color.Coral
        Tong_Style.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Dotted
        Tong_Style.ForeColor = Color.BlueViolet
        font_ = New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point)
        Tong_Style.Font = font_
        Tong_Style.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

        Dim Lop_Style As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("Lop_Style")
        Lop_Style.BackColor = Color.Gainsboro
        Lop_Style.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Dotted
        Lop_Style.ForeColor = Color.Black
        Lop_Style.Font = font_
        Lop_Style.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        Lop_Style.ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.RightBottom
        Lop_Style.Border.Color = Color.Red

        Dim LyThuyet_Style As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("LyThuyet_Style")
        LyThuyet_Style.BackColor = Color.Coral
        LyThuyet_Style.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Dotted
        LyThuyet_Style.ForeColor = Color.Coral
        LyThuyet_Style.Font = font_
        LyThuyet_Style.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        LyThuyet_Style.ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.RightBottom
        LyThuyet_Style.Border.Color = Color.Coral

        Dim ThucHanh_Style As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("ThucHanh_Style")
        ThucHanh_Style.BackColor = Color.Coral
        ThucHanh_Style.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Dotted
        ThucHanh_Style.ForeColor = Color.Coral
        ThucHanh_Style.Font = font_
        ThucHanh_Style.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        ThucHanh_Style.ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.RightBottom
        ThucHanh_Style.Border.Color = Color.Coral

        Dim Chon_Style As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("Chon_Style")
        Chon_Style.BackColor = Color.Tomato
        Chon_Style.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Dotted
        Chon_Style.ForeColor = Color.White
        Chon_Style.Font = font_
        Chon_Style.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        Chon_Style.ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.RightBottom
        Chon_Style.Border.Color = Color.Coral

        Dim ReadOnly_Style As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("ReadOnly_Style")
        ReadOnly_Style.BackColor = Color.Gainsboro
        ReadOnly_Style.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Dotted
        ReadOnly_Style.ForeColor = Color.Coral
        ReadOnly_Style.Font = font_
        ReadOnly_Style.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        ReadOnly_Style.ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.RightBottom
    End Sub
    ''' <summary>
    ''' Gives the fixed header cells a yellow-green background with centred regular Arial 10 text.
    ''' </summary>
    Public Shared Sub Format_fix_region(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        fg.Styles.Fixed.BackColor = Color.YellowGreen
        fg.Styles.Fixed.Font = New Font("Arial", 10, FontStyle.Regular)
        fg.Styles.Fixed.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
    End Sub
    ''' <summary>
    ''' Handles both the programme and cohort combos. The department combo is read as well, so all
    ''' three filters apply together. It filters the DataView already bound to fg and redraws with
    ''' the main layout. Before any plan is opened, DataSource is not a DataView and the method
    ''' exits.
    ''' </summary>
    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged, cmbKhoa_hoc.SelectedIndexChanged
        Try
            If loader = False Then Exit Sub
            Dim Filter As String = "1=1"
            If cmbID_he.SelectedValue > 0 Then
                Filter += " And ID_he=" & cmbID_he.SelectedValue
            End If
            If cmbKhoa_hoc.SelectedValue > 0 Then
                Filter += " And Khoa_hoc=" & cmbKhoa_hoc.SelectedValue
            End If
            If cmbID_bo_mon.SelectedValue > 0 Then
                Filter += " And ID_bo_mon=" & cmbID_bo_mon.SelectedValue
            End If
            Dim dv As DataView = CType(fg.DataSource, DataView)
            If dv Is Nothing Then Exit Sub
            dv.RowFilter = Filter
            FormatFlexgrid(dv)
            Call Set_Style(fg)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Same filter as the programme and cohort handler, but sorted by subject name and drawn with
    ''' the department layout. A later change of programme or cohort switches back to the main
    ''' layout and the Khoa_hoc descending sort.
    ''' </summary>
    Private Sub cmbID_bo_mon_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_bo_mon.SelectedIndexChanged
        Try
            If loader = False Then Exit Sub
            Dim Filter As String = "1=1"
            If cmbID_he.SelectedValue > 0 Then
                Filter += " And ID_he=" & cmbID_he.SelectedValue
            End If
            If cmbKhoa_hoc.SelectedValue > 0 Then
                Filter += " And Khoa_hoc=" & cmbKhoa_hoc.SelectedValue
            End If
            If cmbID_bo_mon.SelectedValue > 0 Then
                Filter += " And ID_bo_mon=" & cmbID_bo_mon.SelectedValue
            End If
            Dim dv As DataView = CType(fg.DataSource, DataView)
            If dv Is Nothing Then Exit Sub
            dv.RowFilter = Filter
            dv.Sort = "Ten_mon"
            FormatFlexgrid_BoMon(dv)
            Call Set_Style(fg)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Redraws the grid from the current plan fields.
    ''' </summary>
    Private Sub optLichThi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HienThiKeHoach()
    End Sub

    ''' <summary>
    ''' Builds the whole-school timetable report from the grid's current view, so it carries the
    ''' active filter and sort, together with the plan id, week range, term and year. The report is
    ''' then passed to PrintXtraReport.
    ''' </summary>
    Private Sub rptBaocao_TKB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rptBaocao_TKB.Click
        Try
            Dim dv As DataView = CType(fg.DataSource, DataView)
            Dim rpt As New rptPlan_TKB_ToanTruong(dv, mID_kh, Tu_tuan, Den_tuan, mHoc_ky, mNam_hoc)

            Call PrintXtraReport(rpt)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
