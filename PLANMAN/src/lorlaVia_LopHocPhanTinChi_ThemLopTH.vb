' Adds practice groups under an existing lecture class of a credit course. The caller opens the
' form through the ShowDialog overload, which stores the lecture row, course object, class table
' and row index in fields before the form loads. Load then uses those fields to prefill the shift,
' periods, student limits and dates. On Add, CheckData validates the inputs. For each requested
' group, one class row is inserted through the course object, and then one event row with
' Da_xep_lich False is inserted for the returned class ID.
Imports DevExpress.XtraEditors
Imports System.Data
Imports ESS.Bussines
Imports ESS.Objects
Public Class lorlaVia_LopHocPhanTinChi_ThemLopTH
    Dim So_hoc_trinh As Integer = 0
    Dim mclsMonTC As MonTinChi_Bussines
    Dim mEdit As Boolean = False
    Dim mdtLopTC As DataTable
    Dim mID_mon_tc As Integer = 0
    Dim midx_lopTC As Integer = 0
    Dim mID_lop_tc As Integer = 0
    Dim mRowLT As DataRow
    ''' <summary>
    ''' cmdAdd_Click uses this instance for the count query, while Load creates its own local
    ''' instance.
    ''' </summary>
    Dim clsDM As New DanhMuc_Bussines
    ''' <summary>
    ''' Callers must use this overload rather than the base ShowDialog, because Load reads the
    ''' fields set here. rowLT cannot be Nothing, since ID_lop_tc is read from it before the form
    ''' opens.
    ''' </summary>
    Public Overloads Sub ShowDialog(rowLT As DataRow, clsMonTC As MonTinChi_Bussines, ID_mon_tc As Integer, dtLopTC As DataTable, idx_lopTC As Integer, Edit As Boolean)
        Me.mclsMonTC = clsMonTC
        Me.mEdit = Edit
        mID_mon_tc = ID_mon_tc
        mdtLopTC = dtLopTC
        midx_lopTC = idx_lopTC
        mRowLT = rowLT
        ' The lecture row's ID becomes ID_lop_lt of every group created in cmdAdd_Click, and it
        ' also filters the query that counts existing groups.
        mID_lop_tc = rowLT("ID_lop_tc")
        MyBase.ShowDialog()
    End Sub
    Private Sub lorlaVia_LopTinChi_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim clsDM As New DanhMuc_Bussines
        Dim dt As New DataTable
        dt = clsDM.DanhMuc_Load("dmCaHoc", "Ca", "Ten_ca")
        FillCombo(cmbCa_hoc, dt)
        If mRowLT IsNot Nothing Then
            '' nếu load theo lịch thì Tiết dạy được lấy theo từng lớp đã xếp
            '' nếu load từ đầu thì tiết dạy được lấy luôn cho tất cả lớp
            If mdtLopTC.Rows.Count > 0 Then
                ' This indexes DefaultView, so idx_lopTC must be a position in the view's current
                ' sort and filter, not a position in Rows.
                txtSo_tiet_ca.Text = mdtLopTC.DefaultView(midx_lopTC)("So_tiet")
                txtSo_tiet_tuan.Text = mdtLopTC.DefaultView(midx_lopTC)("So_tiet_tuan")
                txtSo_sv_max.Text = mdtLopTC.DefaultView(midx_lopTC)("So_sv_max")
                txtSo_sv_min.Text = mdtLopTC.DefaultView(midx_lopTC)("So_sv_min")
                cmbCa_hoc.SelectedValue = mdtLopTC.DefaultView(midx_lopTC)("CaID")
            Else
                txtSo_tiet_ca.Text = mRowLT("So_tiet")
                txtSo_tiet_tuan.Text = mRowLT("So_tiet_tuan")
                ' txtSo_nhom must already hold a number here, or CInt throws. The division yields
                ' a Double and CInt rounds half to even: 50 over 3 gives 16.67, stored as 17,
                ' while 45 over 2 gives 22.5, stored as 22.
                txtSo_sv_max.Text = CInt(mRowLT("So_sv_max") / CInt(txtSo_nhom.Text.Trim))
                ' Math.Ceiling pushes fractional minimums upward. For example, a
                ' minimum of 25 split over 2 groups gives 12.5, which becomes 13.
                txtSo_sv_min.Text = CInt(Math.Ceiling(CDbl(mRowLT("So_sv_min")) / CInt(txtSo_nhom.Text.Trim)))
                cmbCa_hoc.SelectedValue = mRowLT("CaID")
            End If
            ' The dates always come from the course object, whichever branch filled the other
            ' fields.
            dtpTu_ngay.Value = mclsMonTC.Tu_ngay
            dtpDen_ngay.Value = mclsMonTC.Den_ngay
        End If
        Call SetQuyenTruyCap(cmdAdd, Nothing, Nothing, Nothing)
    End Sub

    Private Sub lorlaVia_LopTinChi_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' On each paint this covers the whole form with a gradient at 90 degrees from gBgColor1 to
        ' gBgColor2, and the brush is disposed after each use.
        Dim b As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub txtSo_sv_max_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSo_tiet_tuan.KeyPress, txtSo_sv_max.KeyPress, txtSo_sv_min.KeyPress
        ' Only these three boxes are filtered; when HandleNumberKey returns True, Handled is set
        ' and the key is dropped.
        e.Handled = HandleNumberKey(e.KeyChar, "")
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        Try
            Dim db As New Scheduling_TC_Bussines()
            If CheckData() Then
                '' tính số lớp cần tạo ở đây
                Dim clsLopTC As ESSLopTinChi
                ' This counts the groups already attached to this course and lecture class, so
                ' that new group numbers continue after them.
                Dim dtLopTC_temp As DataTable = clsDM.LoadDanhMuc("SELECT ID_lop_tc FROM PLAN_LOPTINCHI_TC WHERE ID_mon_tc=" & mID_mon_tc & " AND ID_lop_lt=" & mID_lop_tc)
                ' CheckData accepts any numeric text, so a value such as 2.5 is converted here
                ' with half-to-even rounding to 2.
                Dim So_lop_on_TH As Integer = txtSo_nhom.Text.Trim
                ' A group count of 0 or less skips the loop, yet the success message is still
                ' shown.
                For num_lop As Integer = 1 To So_lop_on_TH
                    clsLopTC = New ESSLopTinChi()
                    clsLopTC.ID_mon_tc = mID_mon_tc
                    clsLopTC.ID_lop_lt = mID_lop_tc
                    ' For example, with 2 existing groups and 3 requested, STT_lop becomes 3, 4
                    ' and 5.
                    clsLopTC.STT_lop = dtLopTC_temp.Rows.Count + num_lop
                    clsLopTC.So_sv_min = txtSo_sv_min.Text
                    clsLopTC.So_sv_max = txtSo_sv_max.Text
                    clsLopTC.Tu_ngay = dtpTu_ngay.Value
                    clsLopTC.Den_ngay = dtpDen_ngay.Value
                    clsLopTC.Ca_hoc = cmbCa_hoc.SelectedValue
                    clsLopTC.So_tiet_tuan = txtSo_tiet_tuan.Text
                    '' insert thông tin lớp tín chỉ -> trả về ID lớp tín chỉ mới tạo
                    Dim ID_lop_tc_temp As Integer = mclsMonTC.ThemMoi_ESSLopTinChi(clsLopTC)

                    Dim essSuKien As New ESSSu_kien()
                    essSuKien = New ESSSu_kien()
                    ' The event is tied to the ID returned by ThemMoi_ESSLopTinChi, so the class
                    ' insert must run first in each pass.
                    essSuKien.ID_lop_tc = ID_lop_tc_temp
                    essSuKien.ID_phong = 0
                    essSuKien.ID_cb = 0
                    essSuKien.Ca_hoc = cmbCa_hoc.SelectedValue
                    essSuKien.Thu = ESS.EnumNConst_TC.eTHU.eCHUA_XET
                    essSuKien.Tiet = -1
                    ' The event copies the class's shift and dates and takes its per-session
                    ' period count from txtSo_tiet_ca, while the room, staff, day and period
                    ' fields get fixed starting values.
                    essSuKien.So_tiet = txtSo_tiet_ca.Text
                    essSuKien.Loai_tiet = ESS.EnumNConst_TC.eLOAI_TIET.eCO_TC
                    essSuKien.Da_xep_lich = False
                    essSuKien.Tu_ngay = dtpTu_ngay.Value
                    essSuKien.Den_ngay = dtpDen_ngay.Value

                    db.SuKiensTinChi_SuKienTaoLop_InsertDB(essSuKien)
                Next
                Thongbao("Cập nhật thành công lớp tín chỉ !", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' Rows inserted in earlier loop passes are not undone here; the handler only shows the
            ' message.
            Thongbao(ex.Message, vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Function CheckData() As Boolean
        Dim ctrl As Control = Nothing

        ' Disposing the provider clears icons left by an earlier check before this pass marks the
        ' fields again.
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()

        ' Every field is checked even after a failure, so each bad box gets an icon, while ctrl
        ' keeps only the first failing box for focus.
        If txtSo_nhom.Text.Trim = "" Then
            SetErrPro(txtSo_nhom, ErrorProvider1, "Bạn hãy nhập số nhóm thực hành của lớp!", ErrorIconAlignment.MiddleLeft)
            If ctrl Is Nothing Then ctrl = txtSo_nhom
        Else
            If Not IsNumeric(txtSo_nhom.Text.Trim) Then
                SetErrPro(txtSo_nhom, ErrorProvider1, "Bạn hãy nhập số nhóm thực hành của lớp phải là số!", ErrorIconAlignment.MiddleLeft)
                If ctrl Is Nothing Then ctrl = txtSo_nhom
            End If
        End If

        If txtSo_sv_max.Text.Trim = "" Then
            SetErrPro(txtSo_sv_max, ErrorProvider1, "Bạn hãy nhập số sinh viên tối đa !", ErrorIconAlignment.MiddleLeft)
            If ctrl Is Nothing Then ctrl = txtSo_sv_max
        Else
            If Not IsNumeric(txtSo_sv_max.Text.Trim) Then
                SetErrPro(txtSo_sv_max, ErrorProvider1, "Bạn hãy nhập số sinh viên tối đa dạng số nguyên !", ErrorIconAlignment.MiddleLeft)
                If ctrl Is Nothing Then ctrl = txtSo_sv_max
            End If
        End If

        If txtSo_sv_min.Text.Trim = "" Then
            SetErrPro(txtSo_sv_min, ErrorProvider1, "Bạn hãy nhập số sinh viên tối thiểu !", ErrorIconAlignment.MiddleLeft)
            If ctrl Is Nothing Then ctrl = txtSo_sv_min
        Else
            If Not IsNumeric(txtSo_sv_min.Text.Trim) Then
                SetErrPro(txtSo_sv_min, ErrorProvider1, "Bạn hãy nhập số sinh viên tối thiểu dạng số nguyên !", ErrorIconAlignment.MiddleLeft)
                If ctrl Is Nothing Then ctrl = txtSo_sv_min
            End If
        End If

        If txtSo_tiet_tuan.Text.Trim = "" Then
            SetErrPro(txtSo_tiet_tuan, ErrorProvider1, "Bạn hãy nhập số tiết thực hiện trong tuần !", ErrorIconAlignment.MiddleLeft)
            If ctrl Is Nothing Then ctrl = txtSo_tiet_tuan
        Else
            If Not IsNumeric(txtSo_tiet_tuan.Text.Trim) Then
                SetErrPro(txtSo_tiet_tuan, ErrorProvider1, "Bạn hãy nhập số tiết thực hiện trong tuần dạng số nguyên !", ErrorIconAlignment.MiddleLeft)
                If ctrl Is Nothing Then ctrl = txtSo_tiet_tuan
            End If
        End If

        ' On failure, focus goes to the first invalid box in check order: groups, then maximum,
        ' minimum and weekly periods.
        If ctrl Is Nothing Then
            CheckData = True
        Else
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", vbCritical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckData = False
            ctrl.Focus()
        End If
    End Function
End Class
