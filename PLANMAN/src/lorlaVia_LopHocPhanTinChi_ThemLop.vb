' A dialog that either adds a credit class for one subject or edits an existing one, using a row
' picked by index from a DataTable view that the caller passes in. The caller must open it through
' the overloaded ShowDialog, which stores the arguments in fields before the Load handler reads
' them to prefill the boxes, date pickers and session combo. On save, CheckData gates the work.
' Edit mode updates the existing class, while add mode inserts a class and then an event row tied
' to its new ID. Tag reports the result to the caller: 1 after a save, 0 after the close button.
Imports ESS
Imports ESS.Objects
Imports ESS.Bussines
Public Class lorlaVia_LopHocPhanTinChi_ThemLop
    Private So_hoc_trinh As Integer = 0
    Private mclsMonTC As MonTinChi_Bussines
    Private mEdit As Boolean = False
    Private mdtLopTC As DataTable
    Private mID_mon_tc As Integer = 0
    ''' <summary>
    ''' This index points into mdtLopTC.DefaultView, not into Rows, so it follows the view's current
    ''' sort and filter.
    ''' </summary>
    Private midx_lopTC As Integer = 0
    ''' <summary>
    ''' In add mode this value is written to ID_lop_lt of the new class. Edit mode reads the ID from
    ''' the view row instead.
    ''' </summary>
    Private mID_lop_tc As Integer = 0
    ''' <summary>
    ''' Overloads hides the base signature. The fields must be set before MyBase.ShowDialog, because
    ''' Load fires inside that call and reads them.
    ''' </summary>
    Public Overloads Sub ShowDialog(ID_lop_tc As Integer, clsMonTC As MonTinChi_Bussines, ID_mon_tc As Integer, dtLopTC As DataTable, idx_lopTC As Integer, Edit As Boolean)
        mclsMonTC = clsMonTC
        mEdit = Edit
        mID_mon_tc = ID_mon_tc
        mdtLopTC = dtLopTC
        midx_lopTC = idx_lopTC
        mID_lop_tc = ID_lop_tc
        MyBase.ShowDialog()
    End Sub
    Private Sub lorlaVia_LopTinChi_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim clsDM As New DanhMuc_Bussines()
        Dim dt As New DataTable()
        'Load Ca học
        dt = clsDM.DanhMuc_Load("dmCaHoc", "Ca", "Ten_ca")
        FillCombo(cmbCa_hoc, dt)
        'Load thông tin
        If mdtLopTC.DefaultView.Count > 0 Then
            txtSo_tiet_tuan.Text = mdtLopTC.DefaultView(midx_lopTC).Item("So_tiet_tuan")
            txtSo_sv_max.Text = mdtLopTC.DefaultView(midx_lopTC).Item("So_sv_max")
            txtSo_sv_min.Text = mdtLopTC.DefaultView(midx_lopTC).Item("So_sv_min")
            dtpTu_ngay.Value = mclsMonTC.Tu_ngay
            dtpDen_ngay.Value = mclsMonTC.Den_ngay
            ' This runs after FillCombo has bound the list, so SelectedValue can match an existing
            ' item.
            cmbCa_hoc.SelectedValue = mdtLopTC.DefaultView(midx_lopTC).Item("CaID")
        Else
            dtpTu_ngay.Value = mclsMonTC.Tu_ngay
            dtpDen_ngay.Value = mclsMonTC.Den_ngay
            cmbCa_hoc.SelectedValue = 0
        End If
        SetQuyenTruyCap(cmdAdd, Nothing, Nothing, Nothing)
    End Sub
    Private Sub lorlaVia_LopTinChi_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' An angle of 90 runs the gradient from gBgColor1 at the top to gBgColor2 at the bottom.
        ' The brush is disposed on every paint because Paint repeats.
        Dim lgBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(lgBrush, 0, 0, Me.Width, Me.Height)
        lgBrush.Dispose()
    End Sub
    'Thoát
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        ' A Tag of 0 tells the caller that nothing was saved through this button.
        Me.Tag = 0
        Me.Close()
    End Sub
    Private Sub txtSo_sv_max_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSo_sv_max.KeyPress, txtSo_sv_min.KeyPress, txtSo_tiet_tuan.KeyPress
        ' One handler serves all three count boxes. A True result from HandleNumberKey swallows
        ' the key.
        e.Handled = mdlCommon.HandleNumberKey(e.KeyChar, "")
    End Sub
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        Try
            Dim clsSKTC As New Scheduling_TC_Bussines()
            If CheckData() Then
                If mEdit Then
                    Dim ID As Integer
                    ' Edit mode takes the class ID from the indexed view row, not from mID_lop_tc.
                    ID = mdtLopTC.DefaultView(midx_lopTC).Item("ID_lop_tc")
                    Dim ESS_Class As New ESSLopTinChi()
                    ESS_Class.So_sv_min = txtSo_sv_min.Text
                    ESS_Class.So_sv_max = txtSo_sv_max.Text
                    ESS_Class.Tu_ngay = dtpTu_ngay.Value
                    ESS_Class.Den_ngay = dtpDen_ngay.Value
                    ESS_Class.Ca_hoc = cmbCa_hoc.SelectedValue
                    ESS_Class.So_tiet_tuan = txtSo_tiet_tuan.Text
                    'Cập nhật thông tin lớp tín chỉ
                    mclsMonTC.CapNhat_ESSLopTinChiEdit(ESS_Class, ID)
                    Me.Tag = 1
                Else
                    'Thêm mới dữ liệu
                    Dim clsDM As New DanhMuc_Bussines()
                    ' The query returns one row per class already stored for this subject. The
                    ' count is used only to number the new class.
                    Dim dtLop As DataTable = clsDM.LoadDanhMuc("SELECT ID_mon_tc FROM PLAN_LOPTINCHI_TC WHERE ID_mon_tc=" & mID_mon_tc)
                    Dim ID_lop_tc As Integer
                    Dim ESS_Class As New ESSLopTinChi()
                    ESS_Class.ID_mon_tc = mID_mon_tc
                    ESS_Class.ID_lop_lt = mID_lop_tc
                    ' For example, three existing classes for the subject give the new class
                    ' STT_lop 4.
                    ESS_Class.STT_lop = dtLop.Rows.Count + 1
                    ESS_Class.So_sv_min = txtSo_sv_min.Text
                    ESS_Class.So_sv_max = txtSo_sv_max.Text
                    ESS_Class.Tu_ngay = dtpTu_ngay.Value
                    ESS_Class.Den_ngay = dtpDen_ngay.Value
                    ESS_Class.Ca_hoc = cmbCa_hoc.SelectedValue
                    ESS_Class.So_tiet_tuan = txtSo_tiet_tuan.Text
                    ' The ID returned here links the event row below to the class just inserted.
                    ID_lop_tc = mclsMonTC.ThemMoi_ESSLopTinChi(ESS_Class)

                    'Thêm sự kiện tạo lớp
                    Dim ess_skTC As New ESSSu_kien
                    ess_skTC.ID_lop_tc = ID_lop_tc
                    ess_skTC.ID_phong = 0 ' Tao lop thi moi gan phong = null
                    ess_skTC.ID_cb = 0 ' Tao lop thi moi gan giang vien = null
                    ess_skTC.Ca_hoc = cmbCa_hoc.SelectedValue
                    ess_skTC.Thu = -1 ' Tao lop thi moi gan Thu = -1
                    ess_skTC.Tiet = -1 'Tao lop thi moi gan Tiet = -1
                    ess_skTC.So_tiet = txtSo_tiet_tuan.Text
                    ess_skTC.Loai_tiet = EnumNConst_TC.eLOAI_TIET.LT
                    ' The event starts with Da_xep_lich 0 and with Thu and Tiet set to -1. Its
                    ' So_tiet is the weekly period count.
                    ess_skTC.Da_xep_lich = 0
                    ess_skTC.Tu_ngay = dtpTu_ngay.Value
                    ess_skTC.Den_ngay = dtpDen_ngay.Value
                    ' The event is inserted only after the class, because it needs the class ID.
                    ' If this call throws, the class inserted above is not rolled back here.
                    clsSKTC.SuKiensTinChi_SuKienTaoLop_InsertDB(ess_skTC)
                    Me.Tag = 1
                End If
                ' The dialog stays open after saving, so the user can add another class. Each add
                ' recounts the rows to get its STT_lop.
                ThongBao("Cập nhật thành công lớp tín chỉ !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Exit Sub
            End If
        Catch ex As Exception
            ' Any exception from either branch is shown as a message, and Tag keeps its earlier
            ' value.
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' The three boxes are checked in screen order: max, min, then periods per week. Each empty or
    ''' non-numeric box gets its own error icon. controlFocus keeps only the first failure, so focus
    ''' lands on the topmost bad box. For example, an empty min box and "abc" in the periods box are
    ''' both flagged, and focus goes to min.
    ''' </summary>
    Private Function CheckData() As Boolean
        Dim controlFocus As Control = Nothing
        If Not Me.ErrorProvider1 Is Nothing Then
            Me.ErrorProvider1.Dispose()
        End If
        'Số sinh viên tối đa
        If txtSo_sv_max.Text.Trim = "" Then
            SetErrPro(txtSo_sv_max, Me.ErrorProvider1, "Bạn hãy nhận số sinh viên tối đa !", ErrorIconAlignment.MiddleLeft)
            If controlFocus Is Nothing Then
                controlFocus = txtSo_sv_max
            End If
        ElseIf Not IsNumeric(txtSo_sv_max.Text.Trim) Then
            SetErrPro(txtSo_sv_max, Me.ErrorProvider1, "Bạn hãy nhận số sinh viên tối đa dạng số nguyên !", ErrorIconAlignment.MiddleLeft)
            If controlFocus Is Nothing Then
                controlFocus = txtSo_sv_max
            End If
        End If
        'Số sinh viên tối thiểu
        If txtSo_sv_min.Text.Trim = "" Then
            SetErrPro(txtSo_sv_min, Me.ErrorProvider1, "Bạn hãy nhận số sinh viên tối thiểu !", ErrorIconAlignment.MiddleLeft)
            If controlFocus Is Nothing Then
                controlFocus = txtSo_sv_min
            End If
        ElseIf Not IsNumeric(txtSo_sv_min.Text.Trim) Then
            SetErrPro(txtSo_sv_min, Me.ErrorProvider1, "Bạn hãy nhận số sinh viên tối thiểu dạng số nguyên !", ErrorIconAlignment.MiddleLeft)
            If controlFocus Is Nothing Then
                controlFocus = txtSo_sv_min
            End If
        End If
        'Số tiết/tuần
        If txtSo_tiet_tuan.Text.Trim = "" Then
            SetErrPro(txtSo_tiet_tuan, Me.ErrorProvider1, "Bạn hãy nhập số tiết thực hiện trong tuần !", ErrorIconAlignment.MiddleLeft)
            If controlFocus Is Nothing Then
                controlFocus = txtSo_tiet_tuan
            End If
        ElseIf Not IsNumeric(txtSo_tiet_tuan.Text.Trim) Then
            SetErrPro(txtSo_tiet_tuan, Me.ErrorProvider1, "Bạn hãy nhập số tiết thực hiện trong tuần dạng số nguyên !", ErrorIconAlignment.MiddleLeft)
            If controlFocus Is Nothing Then
                controlFocus = txtSo_tiet_tuan
            End If
        End If

        ' The function returns True only when no box was flagged.
        If controlFocus Is Nothing Then
            Return True
        Else
            Call Beep()
            ThongBao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckData = False
            controlFocus.Focus()
        End If
    End Function
End Class
