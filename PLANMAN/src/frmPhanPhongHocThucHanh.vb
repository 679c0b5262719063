' Lets a user assign practice rooms to the practical groups of a semester's subject plan, either
' by dragging a room onto a group or by an automatic pass, and then save the assignments. The
' upper grid fgTop holds one row per plan group with its class, student count, session and chosen
' room, and the lower grid fgPhongHoc lists rooms with their capacity. LoadPhanBoThucHanh binds
' fgTop and merges in the stored assignments, and CheckPhongDaPhanLop then rebuilds each room's
' text of the groups using it. HienThiSoLuongPhanBo counts over the filtered views, so it must run
' after any filter or assignment change. Saving writes every row of the underlying table, not just
' the visible rows.
Imports ESS
Imports ESS.Bussines
Imports ESS.Objects
Imports ESS.Utility
Imports C1.Win.C1FlexGrid
Public Class frmPhanPhongHocThucHanh
    ''' <summary>
    ''' Loader is set only at the end of Load; the combo handlers check it so the events raised
    ''' while combos are first filled do nothing.
    ''' </summary>
    Private Loader, mSave As Boolean
    ''' <summary>
    ''' Grid cell under the mouse at press time on fgPhongHoc; -1 means the press missed the cells,
    ''' and 0 is the header row.
    ''' </summary>
    Dim dndMouseDownRow As Integer
    Dim dndMouseDownCol As Integer
    ''' <summary>
    ''' Room picked up by the last drag from fgPhongHoc; the drop handler reads these fields, not
    ''' the dragged string.
    ''' </summary>
    Dim ID_phong As Integer = 0
    Dim Ten_phong As String = ""
    Dim Suc_chua As Integer = 0
    ''' <summary>
    ''' True only between the start of a drag from fgPhongHoc and its drop, so drops from other
    ''' sources onto fgTop are ignored.
    ''' </summary>
    Dim Drop As Boolean = False
    Private mclsPhongHoc As New PhongHoc_BLL
    Private mclsLop As New Lop_BLL
    ''' <summary>
    ''' Replaced in LoadPhanBoThucHanh by an instance built for the chosen semester and year.
    ''' </summary>
    Private mclsKHM As New KeHoachMon_BLL
#Region "Methods"
    ''' <summary>
    ''' Any failure while loading a list stops the remaining lists from filling and is shown as a
    ''' message.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Dim clsDM As New DanhMuc_Bussines
            Dim clsKHL As New KeHoachLop_BLL
            Dim dt As New DataTable
            dt = clsKHL.Load_KeHoachNam_List()
            FillCombo(cmbNam_hoc, dt, "ID_kh", "Nam_hoc")
            dt = clsDM.DanhMuc_Load("dmToaNha", "ID_nha", "Ten_nha")
            FillCombo(cmbID_nha, dt)
            dt = clsDM.DanhMuc_Load("dmCoSoDaoTao", "ID_co_so", "Ten_co_so")
            FillCombo(cmbID_co_so, dt)
            dt = mclsLop.He_dao_tao()
            FillCombo(cmbID_he, dt)
            dt = Khoa_hocs()
            FillCombo(cmbKhoa_hoc, dt)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Binds fgTop to the plan groups for the semester and year, then overlays stored assignments;
    ''' ID_Khoa only narrows which stored assignments are loaded, not which groups appear.
    ''' </summary>
    Private Sub LoadPhanBoThucHanh(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_Khoa As Integer)
        Dim clsPhanBo As New PhanPhongThucHanh_BLL
        mclsKHM = New KeHoachMon_BLL(Hoc_ky, Nam_hoc, "0")
        Dim dt As DataTable = mclsKHM.PhanBoPhongThucHanh()
        Dim dtTrung As DataTable = clsPhanBo.Load_PhanPhongThucHanh(Hoc_ky, Nam_hoc, ID_Khoa)
        ' A stored row matches a group when both ID_kh_mon and Top_thu are equal; the nested scan
        ' costs rows times stored rows comparisons.
        For j = 0 To dtTrung.Rows.Count - 1
            For i = 0 To dt.Rows.Count - 1
                If dtTrung.Rows(j)("ID_kh_mon") = dt.Rows(i)("ID_kh_mon") And dtTrung.Rows(j)("Top_thu") = dt.Rows(i)("Top_thu") Then
                    dt.Rows(i)("ID_phan_bo") = dtTrung.Rows(j)("ID_phan_bo")
                    dt.Rows(i)("ID_phong") = dtTrung.Rows(j)("ID_phong")
                    dt.Rows(i)("Ten_phong") = dtTrung.Rows(j)("Ten_phong").ToString
                End If
            Next
        Next

        ' The room text and the counters read fgTop, so they are refreshed only after it is
        ' rebound.
        fgTop.DataSource = dt.DefaultView
        FormatFlexGridTop()
        CheckPhongDaPhanLop()
        HienThiSoLuongPhanBo()
    End Sub

    ''' <summary>
    ''' Rebuilds every room's Phan_vao_lop from scratch by scanning the full tables, so view filters
    ''' do not hide any group from the result.
    ''' </summary>
    Private Sub CheckPhongDaPhanLop()
        Dim dt As DataTable = fgPhongHoc.DataSource.Table
        Dim dtLop As DataTable = fgTop.DataSource.Table
        For i = 0 To dt.Rows.Count - 1
            dt.Rows(i)("Phan_vao_lop") = ""
            For j = 0 To dtLop.Rows.Count - 1
                ' With a session chosen, only groups in that session count; the session name is
                ' the eCA_HOC member at the combo's index compared as text with Ca_hoc.
                If cmbCa_hoc.SelectedIndex >= 0 Then
                    If dt.Rows(i)("ID_phong").ToString = dtLop.Rows(j)("ID_phong").ToString And CType(cmbCa_hoc.SelectedIndex, eCA_HOC).ToString = dtLop.Rows(j)("Ca_hoc").ToString Then
                        ' Each use appends "class.Tgroup " with a trailing space, e.g. class K1
                        ' group 2 gives "K1.T2 ", so a room shared by two groups lists both.
                        dt.Rows(i)("Phan_vao_lop") += dtLop.Rows(j)("Ten_lop").ToString + ".T" + dtLop.Rows(j)("Top_thu").ToString + " "
                    End If
                Else
                    If dt.Rows(i)("ID_phong").ToString = dtLop.Rows(j)("ID_phong").ToString Then
                        dt.Rows(i)("Phan_vao_lop") += dtLop.Rows(j)("Ten_lop").ToString + ".T" + dtLop.Rows(j)("Top_thu").ToString + " "
                    End If
                End If
            Next
        Next
        fgPhongHoc.DataSource = dt.DefaultView
    End Sub
    ''' <summary>
    ''' Counts over the filtered views: total groups, total rooms, groups with a room id above 0,
    ''' and rooms whose Phan_vao_lop is not empty.
    ''' </summary>
    Private Sub HienThiSoLuongPhanBo()
        Dim dt1 As DataView = fgPhongHoc.DataSource
        Dim dt2 As DataView = fgTop.DataSource
        Dim count As Integer = 0
        lblTongSoLop.Text = dt2.Count
        lblTongSoPhong.Text = dt1.Count
        count = 0
        For i = 0 To dt2.Count - 1
            If dt2(i)("ID_phong") > 0 Then
                count += 1
            End If
        Next
        lblTongSoLopDaPhanPhong.Text = count


        count = 0
        For i = 0 To dt1.Count - 1
            ' Relies on CheckPhongDaPhanLop having set the column to text first, so no row holds a
            ' null here.
            If dt1(i)("Phan_vao_lop") <> "" Then
                count += 1
            End If
        Next
        lblTongSoPhongDaPhanLop.Text = count
    End Sub
    ''' <summary>
    ''' Greedy pass for one session: groups are taken from most to fewest students, and each group
    ''' with no room gets the first free room, in descending capacity order, that holds it.
    ''' </summary>
    Private Sub PhanPhongTuDong(ByVal Ca_hoc As Integer)
        Dim id_tphong As Integer
        Dim ten_tphong As String
        Dim dtLop As DataView = fgTop.DataSource
        Dim dtPhong As DataView = fgPhongHoc.DataSource
        ' The filter replaces whatever filter the grid had, so every group of the session is
        ' considered, and both sort orders stay on the views afterwards.
        dtLop.Sort = "So_sv DESC"
        dtLop.RowFilter = "Ca_hoc='" & CType(Ca_hoc, eCA_HOC).ToString & "'"
        dtPhong.Sort = "Suc_chua DESC"


        For i = 0 To dtLop.Count - 1
            ' Groups that already have a room are kept as they are.
            If dtLop(i)("ID_phong") <= 0 Then
                id_tphong = -1
                ten_tphong = ""
                For j = 0 To dtPhong.Count - 1
                    ' With rooms of 50, 30 and 20 seats and groups of 40 and 25, the 40 gets the
                    ' 50-seat room and the 25 gets the 30-seat room; a group larger than every
                    ' free room stays unassigned.
                    If dtPhong(j)("Phan_vao_lop").ToString = "" And dtLop(i)("So_sv") <= dtPhong(j)("Suc_chua") Then
                        id_tphong = dtPhong(j)("ID_phong")
                        ten_tphong = dtPhong(j)("Ten_phong")
                        ' Marking the room with the class name keeps it from being given to a
                        ' later group in this pass.
                        dtPhong(j)("Phan_vao_lop") = dtLop(i)("Ten_lop")
                        Exit For
                    End If
                Next
                If id_tphong > 0 Then
                    dtLop(i)("ID_phong") = id_tphong
                    dtLop(i)("Ten_phong") = ten_tphong
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Asks before reusing a room; only the first group already holding the room (in the chosen
    ''' session, if any) triggers the prompt, and True means proceed.
    ''' </summary>
    Private Function ValidateTrungPhong(ByVal ID_phong As Integer) As Boolean
        Dim dt As DataTable = fgTop.DataSource.Table
        For i = 0 To dt.Rows.Count - 1
            If cmbCa_hoc.SelectedIndex >= 0 Then
                If dt.Rows(i)("ID_phong").ToString = ID_phong.ToString And CType(cmbCa_hoc.SelectedIndex, eCA_HOC).ToString = dt.Rows(i)("Ca_hoc").ToString Then
                    If Thongbao("Phòng này đã phân cho lớp: " + dt.Rows(i)("Ten_lop").ToString + ". Bạn có phân tiếp không?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Else
                If dt.Rows(i)("ID_phong").ToString = ID_phong.ToString Then
                    If Thongbao("Phòng này đã phân cho lớp: " + dt.Rows(i)("Ten_lop").ToString + ". Bạn có phân tiếp không?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            End If
        Next
        ' No group holds the room, so the assignment goes ahead without asking.
        Return True
    End Function

    ''' <summary>
    ''' Asks only when capacity is below the student count; equal values pass silently.
    ''' </summary>
    Private Function ValidateSoSinhVien(ByVal So_sv As Integer, ByVal Suc_chua As Integer) As Boolean
        If Suc_chua < So_sv Then
            If Thongbao("Sức chứa của phòng nhỏ hơn số sinh viên của lớp. Bạn có phân tiếp không?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                Return True
            Else
                Return False
            End If
        End If
        Return True
    End Function

#End Region
#Region "Events"
    Private Sub frmPhanPhongHoc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadComboBox()
        Flexgrid_setup(Me.fgTop)
        Format_fix_region(Me.fgTop)
        Flexgrid_setup(Me.fgPhongHoc)
        Format_fix_region(Me.fgPhongHoc)
        fgPhongHoc.DataSource = mclsPhongHoc.DanhSachPhanPhongHocThucHanh().DefaultView
        FormatFlexGridPhongHoc()
        ' The semester number is the combo index plus one; when optBo_mon is checked, only the
        ' user's own faculty's stored assignments are loaded.
        LoadPhanBoThucHanh(cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, IIf(optBo_mon.Checked, gobjUser.ID_khoa, 0))
        Loader = True
        mdlCommon.SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
    End Sub

    Private Sub frmPhanPhongHoc_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim linearBrush As Drawing.Drawing2D.LinearGradientBrush
        ' Vertical gradient over the whole form, from gBgColor1 to gBgColor2; the brush is
        ' disposed after each paint.
        linearBrush = New Drawing.Drawing2D.LinearGradientBrush(New Drawing.Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(linearBrush, 0, 0, Me.Width, Me.Height)
        linearBrush.Dispose()
    End Sub

    Private Sub frmPhanPhongHoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If (e.KeyCode = Keys.Delete) Then
            ' Delete is passed to a shared helper with the whole form.
            HandleCombo_Delkey(Me)
        End If
    End Sub

    ''' <summary>
    ''' Shared by the semester and year combos; both reload the groups and publish the selection to
    ''' the global semester and year values.
    ''' </summary>
    Private Sub cmbHoc_ky_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        Try
            If Loader Then
                LoadPhanBoThucHanh(cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, IIf(optBo_mon.Checked, gobjUser.ID_khoa, 0))

                getGlobalHocKy = cmbHoc_ky.SelectedValue
                getGlobalNamHoc = cmbNam_hoc.SelectedValue
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbID_nha_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbID_nha.SelectedIndexChanged, cmbID_co_so.SelectedIndexChanged
        Try
            If Loader Then
                Dim dvLopHanhChinh As DataView = fgPhongHoc.DataSource
                ' Starting from "1=1" lets each chosen criterion be appended with AND; a value of
                ' 0 or less leaves that criterion out.
                Dim sFil As String = "1=1"
                If cmbID_nha.SelectedValue > 0 Then
                    sFil += " AND ID_nha=" + cmbID_nha.SelectedValue.ToString
                End If

                If cmbID_co_so.SelectedValue > 0 Then
                    sFil += " AND ID_co_so=" + cmbID_co_so.SelectedValue.ToString
                End If
                dvLopHanhChinh.RowFilter = sFil

                HienThiSoLuongPhanBo()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Filters the groups grid by program, cohort and session; the room text is recomputed only
    ''' when a session is chosen, so it then reflects that session alone.
    ''' </summary>
    Private Sub cmbID_he_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbID_he.SelectedIndexChanged, cmbKhoa_hoc.SelectedIndexChanged, cmbCa_hoc.SelectedIndexChanged
        Try
            If Loader Then
                Dim dv As DataView = fgTop.DataSource
                Dim sFil As String = "1=1"
                If cmbID_he.SelectedValue > 0 Then
                    sFil += " AND ID_he=" + cmbID_he.SelectedValue.ToString
                End If
                If cmbKhoa_hoc.SelectedValue > 0 Then
                    sFil += " AND Khoa_hoc=" + cmbKhoa_hoc.SelectedValue.ToString
                End If
                If cmbCa_hoc.SelectedIndex >= 0 Then
                    sFil += " AND Ca_hoc='" & CType(cmbCa_hoc.SelectedIndex, eCA_HOC).ToString + "'"
                End If

                dv.RowFilter = sFil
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
    ''' Saves every group row of the table, including rows hidden by filters, one call per row.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim dt As DataTable = fgTop.DataSource.Table
            Dim PhanPhong_BLL As New PhanPhongThucHanh_BLL()
            For i = 0 To dt.Rows.Count - 1
                If dt.Rows(i)("ID_phong") > 0 Then
                    ' A group without a stored record for its plan and group number is inserted,
                    ' and one with a known ID_phan_bo is updated.
                    If PhanPhong_BLL.CheckExist_PhanPhongThucHanh(dt.Rows(i)("ID_kh_mon"), dt.Rows(i)("Top_thu")) = False Then
                        PhanPhong_BLL.Insert_PhanPhongThucHanh(dt.Rows(i)("ID_kh_mon"), dt.Rows(i)("Top_thu"), dt.Rows(i)("ID_phong"), dt.Rows(i)("ID_cb"))
                    Else
                        If dt.Rows(i)("ID_phan_bo").ToString <> "" Then
                            PhanPhong_BLL.Update_PhanPhongThucHanh(dt.Rows(i)("ID_kh_mon"), dt.Rows(i)("Top_thu"), dt.Rows(i)("ID_phong"), dt.Rows(i)("ID_phan_bo"), dt.Rows(i)("ID_cb"))
                        End If
                    End If
                ElseIf dt.Rows(i)("ID_CB").ToString = "" Or dt.Rows(i)("ID_phong") <= 0 Then
                    If dt.Rows(i)("ID_phan_bo").ToString <> "" Then
                        PhanPhong_BLL.Delete_PhanPhongThucHanh(dt.Rows(i)("ID_phan_bo"))
                    End If
                End If
            Next
            ' Copy the stored record ids back so later saves can update or delete new rows.
            Dim dtTrung As DataTable = PhanPhong_BLL.Load_PhanPhongThucHanh(cmbHoc_ky.SelectedIndex + 1, cmbNam_hoc.Text, 0)
            For j = 0 To dtTrung.Rows.Count - 1
                For i = 0 To dt.Rows.Count - 1
                    If dtTrung.Rows(j)("ID_kh_mon") = dt.Rows(i)("ID_kh_mon") And dtTrung.Rows(j)("Top_thu") = dt.Rows(i)("Top_thu") Then
                        dt.Rows(i)("ID_phan_bo") = dtTrung.Rows(j)("ID_phan_bo")
                    End If
                Next
            Next
            CheckPhongDaPhanLop()
            HienThiSoLuongPhanBo()
            Thongbao("Đã lưu thành công ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The session must be chosen first; the room text is rebuilt for that session before the
    ''' automatic pass so rooms already used in it are skipped.
    ''' </summary>
    Private Sub cmdPhanphongTuDong_Click(sender As Object, e As EventArgs) Handles cmdPhanphongTuDong.Click
        If cmbCa_hoc.SelectedIndex >= 0 Then
            CheckPhongDaPhanLop()
            PhanPhongTuDong(cmbCa_hoc.SelectedIndex)
            Thongbao("Đã phân phòng tự động xong", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Else
            Thongbao("Bạn phải chọn ca học trước để phân bổ phòng học cho từng ca", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Styles the fixed header cells of the given grid.
    ''' </summary>
    Private Sub Format_fix_region(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        fg.Styles.Fixed.BackColor = Color.PowderBlue
        fg.Styles.Fixed.Font = New Font("Arial", 10, FontStyle.Bold)
        fg.Styles.Fixed.TextAlign = TextAlignEnum.CenterCenter
    End Sub

    ''' <summary>
    ''' Adds a style named Hoc_Style to the given grid's style collection.
    ''' </summary>
    Sub Flexgrid_setup(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim fnt As New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point)
        Dim columnStyle As CellStyle = fg.Styles.Add("Hoc_Style")
        columnStyle.BackColor = Color.Gray
        columnStyle.Border.Color = Color.Gray
        columnStyle.ForeColor = Color.Red
        columnStyle.Font = fnt
        columnStyle.TextAlign = TextAlignEnum.CenterCenter
    End Sub

    ''' <summary>
    ''' Column names must exist in the bound data; a missing one raises an error that is shown and
    ''' stops the remaining formatting.
    ''' </summary>
    Private Sub FormatFlexGridTop()
        Try
            Me.fgTop.Rows.Fixed = 1
            Me.fgTop.Cols.Fixed = 1
            ' Free merging lets adjacent equal cells in Ten_mon and Ten_lop join, so repeated
            ' subject and class names show once.
            fgTop.AllowMerging = AllowMergingEnum.Free
            fgTop.Cols("Ten_mon").AllowMerging = True
            fgTop.Cols("Ten_lop").AllowMerging = True

            Me.fgTop.Cols("Ten_mon").Caption = "Tên môn"
            Me.fgTop.Cols("Ten_lop").Caption = "Tên lớp"
            Me.fgTop.Cols("So_sv").Caption = "Số sv"
            Me.fgTop.Cols("Ca_hoc").Caption = "Ca học"
            Me.fgTop.Cols("Top_thu").Caption = "Nhóm số"
            Me.fgTop.Cols("Ten_phong").Caption = "Tên phòng"
            Me.fgTop.Cols("Ho_ten").Caption = "Họ Tên"

            Me.fgTop.Rows(0).Height = 40

            ' Zero width hides the id and key columns while keeping them in the data used for
            ' saving and matching.
            Me.fgTop.Cols("ID_phan_bo").Width = 0
            Me.fgTop.Cols("ID_kh_mon").Width = 0

            Me.fgTop.Cols("Khoa_hoc").Width = 0
            Me.fgTop.Cols("ID_he").Width = 0
            Me.fgTop.Cols("ID_khoa").Width = 0

            Me.fgTop.Cols("ID_phong").Width = 0

            Me.fgTop.Cols("Ten_mon").Width = 150
            Me.fgTop.Cols("Ten_lop").Width = 100
            Me.fgTop.Cols("So_sv").Width = 50
            Me.fgTop.Cols("Ca_hoc").Width = 50
            Me.fgTop.Cols("Top_thu").Width = 50
            Me.fgTop.Cols("Ten_phong").Width = 100

            Me.fgTop.Cols("So_sv").TextAlign = TextAlignEnum.CenterCenter
            Me.fgTop.Cols("Ca_hoc").TextAlign = TextAlignEnum.CenterCenter
            Me.fgTop.Cols("Top_thu").TextAlign = TextAlignEnum.CenterCenter

            Me.fgTop.Cols("ID_cb").Width = 0
            Me.fgTop.Cols("Ho_ten").Width = 150
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Hides id columns and sets captions for the room grid; the same missing-column rule as
    ''' FormatFlexGridTop applies.
    ''' </summary>
    Private Sub FormatFlexGridPhongHoc()
        Try
            Me.fgPhongHoc.AllowMerging = AllowMergingEnum.Free

            Me.fgPhongHoc.Rows.Fixed = 1
            Me.fgPhongHoc.Cols.Fixed = 1

            Me.fgPhongHoc.Cols("Phan_vao_lop").Caption = "Đã phân vào lớp-Nhóm"
            Me.fgPhongHoc.Cols("Ten_phong").Caption = "Tên phòng"
            Me.fgPhongHoc.Cols("Suc_chua").Caption = "Sức chứa"
            Me.fgPhongHoc.Cols("Ten_loai_phong").Caption = "Loại phòng"

            Me.fgPhongHoc.Rows(0).Height = 40

            Me.fgPhongHoc.Cols("ID_phong").Width = 0
            Me.fgPhongHoc.Cols("ID_nha").Width = 0
            Me.fgPhongHoc.Cols("ID_co_so").Width = 0
            Me.fgPhongHoc.Cols("Phan_vao_lop").Width = 180
            Me.fgPhongHoc.Cols("Ten_phong").Width = 100
            Me.fgPhongHoc.Cols("Suc_chua").Width = 80
            Me.fgPhongHoc.Cols("Ten_loai_phong").Width = 100

            Me.fgPhongHoc.Cols("Phan_vao_lop").TextAlign = TextAlignEnum.CenterCenter
            Me.fgPhongHoc.Cols("Suc_chua").TextAlign = TextAlignEnum.CenterCenter
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Remembers the pressed cell so MouseMove can tell when a drag begins.
    ''' </summary>
    Private Sub fgPhongHoc_MouseDown(sender As Object, e As MouseEventArgs) Handles fgPhongHoc.MouseDown
        Try
            Dim hti As HitTestInfo = fgPhongHoc.HitTest(e.X, e.Y)
            dndMouseDownRow = hti.Row
            dndMouseDownCol = hti.Column
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub fgPhongHoc_MouseMove(sender As Object, e As MouseEventArgs) Handles fgPhongHoc.MouseMove
        Try
            Dim hti As HitTestInfo = fgPhongHoc.HitTest(e.X, e.Y)
            ' A press on the header row never starts a drag.
            If (dndMouseDownRow = 0) Then
                Return
            ElseIf (e.Button = MouseButtons.Left) Then
                If (dndMouseDownRow <> -1) Then
                    If (dndMouseDownCol <> -1) Then
                        ' A drag starts only once the pointer leaves the pressed cell with the
                        ' left button held.
                        If ((hti.Row <> dndMouseDownRow) Or (hti.Column <> dndMouseDownCol)) Then
                            ID_phong = fgPhongHoc(dndMouseDownRow, "ID_phong")
                            Ten_phong = fgPhongHoc(dndMouseDownRow, "Ten_phong")
                            Suc_chua = fgPhongHoc(dndMouseDownRow, "Suc_chua")
                            Drop = True
                            ' Drop is cleared when the drag is refused, so a stale pick cannot be
                            ' applied later.
                            If DoDragDrop(ID_phong.ToString + "-" + Ten_phong.ToString, DragDropEffects.Copy) = DragDropEffects.None Then Drop = False
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Screen coordinates from the drag event are converted to fgTop client coordinates before the
    ''' hit test.
    ''' </summary>
    Private Sub fgLop_DragDrop(sender As Object, e As DragEventArgs) Handles fgTop.DragDrop
        Dim p As New Point(e.X, e.Y)
        Dim hti As HitTestInfo = fgTop.HitTest(fgTop.PointToClient(p).X, fgTop.PointToClient(p).Y)
        Dim So_sv As Integer
        ' Row 0 is the header, so only data rows take a room.
        If hti.Row > 0 And Drop = True Then
            So_sv = fgTop(hti.Row, "So_sv")
            ' The conflict check runs first and the capacity check second; declining either prompt
            ' leaves the row unchanged.
            If ValidateTrungPhong(ID_phong) Then
                If ValidateSoSinhVien(So_sv, Suc_chua) Then
                    fgTop(hti.Row, "ID_phong") = ID_phong
                    fgTop(hti.Row, "Ten_phong") = Ten_phong
                End If
            End If
        End If
        ' Cleared in every case so the next drop needs a fresh drag.
        Drop = False
    End Sub

    Private Sub fgLop_DragOver(sender As Object, e As DragEventArgs) Handles fgTop.DragOver
        ' Every drag over fgTop is accepted as a copy; the Drop flag decides whether it takes
        ' effect.
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub fgLop_KeyDown(sender As Object, e As KeyEventArgs) Handles fgTop.KeyDown
        If (e.KeyCode = Keys.Delete) Then
            ' Clearing happens only when the selection's right edge is column index 12; every
            ' selected row from top to bottom loses its room.
            If fgTop.Selection.RightCol = 12 Then
                Dim i1 As Integer = fgTop.Selection.TopRow
                Dim i2 As Integer = fgTop.Selection.BottomRow
                For i = i1 To i2
                    ' A room id of 0 makes the next save delete the stored record for that row.
                    fgTop(i, "ID_phong") = 0
                    fgTop(i, "Ten_phong") = ""
                Next i
                CheckPhongDaPhanLop()
                HienThiSoLuongPhanBo()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads with or without the faculty limit; the semester is taken from the combo text rather
    ''' than its index, and any error is ignored.
    ''' </summary>
    Private Sub optBo_mon_CheckedChanged(sender As Object, e As EventArgs) Handles optBo_mon.CheckedChanged
        Try
            If cmbHoc_ky.Text.Trim = "" Or cmbNam_hoc.Text = "" Then Exit Sub
            LoadPhanBoThucHanh(cmbHoc_ky.Text, cmbNam_hoc.Text, IIf(optBo_mon.Checked, gobjUser.ID_khoa, 0))
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
