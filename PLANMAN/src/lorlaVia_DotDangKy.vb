' A dialog for adding or editing one registration-period record, built from a semester, school
' year, round, week range, start and end dates, three flags and a description. Load fills the
' semester, year and round lists. Picking a semester and year then fills both week lists from the
' week plan. Picking a week copies that week's start or end date into the matching date picker.
' Save validates the inputs, then inserts or updates through the business object and reports the
' outcome to the caller through Tag (1 after saving, 0 on cancel).
Imports ESSConnect
Imports DevExpress.Utils
Imports ESS.Objects
Imports ESS.Bussines
Public Class lorlaVia_DotDangKy
    Private mcls As ESS.Bussines.HocKyDangKy_Bussines
    Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Passing a row opens the form in edit mode; the row must hold the Hoc_ky, Nam_hoc, Dot,
    ''' Tu_tuan, Den_tuan, flag and description columns read in Load.
    ''' </summary>
    Sub New(dr As DataRow)
        InitializeComponent()
        mdr = dr
    End Sub
    ''' <summary>
    ''' Stays False until the three lists are filled, so the semester/year handler does not query
    ''' weeks while the lists are still being populated.
    ''' </summary>
    Private mLoaderHocKyNamHoc As Boolean = False
    ''' <summary>
    ''' Cleared while the week lists are refilled, so the week handlers leave the date pickers alone
    ''' during the fill.
    ''' </summary>
    Private mLoaderTuDenTuan As Boolean = False
    Private mdr As DataRow = Nothing
    Private Sub lorlaVia_DotDangKy_Load(sender As Object, e As EventArgs) Handles Me.Load
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)
        Add_Dot(cmbDot)
        mLoaderHocKyNamHoc = True
        ' A Tag of 0 means closed without saving until Save sets it to 1.
        Me.Tag = 0
        If mdr IsNot Nothing Then
            'Not null
            'Load combo
            If (mdr("Hoc_ky").ToString() <> "") Then
                cmbHoc_ky.SelectedValue = mdr("Hoc_ky")
            End If
            ' Semester and year are locked in edit mode, so an edited record keeps its key.
            cmbHoc_ky.Enabled = False
            If (mdr("Nam_hoc").ToString() <> "") Then
                cmbNam_hoc.Text = mdr("Nam_hoc")
            End If
            cmbNam_hoc.Enabled = False
            ' Called by hand so the week lists exist before the stored weeks are set below.
            ' Setting a week's text then fires its handler, which fills the matching date picker.
            cmbHoc_ky_SelectedIndexChanged(Nothing, Nothing)
            If (mdr("Dot").ToString() <> "") Then
                cmbDot.SelectedValue = mdr("Dot")
            End If
            If (mdr("Tu_tuan").ToString() <> "") Then
                cmbTu_tuan.Text = mdr("Tu_tuan")
            End If
            If (mdr("Den_tuan").ToString() <> "") Then
                cmbDen_tuan.Text = mdr("Den_tuan")
            End If
            ' These three columns must hold values that convert to Boolean; a DBNull would raise
            ' an error here.
            chkChon_dang_ky.Checked = mdr("Chon_dang_ky")
            chkHoc_tu_nguyen.Checked = mdr("Hoc_tu_nguyen")
            chkKy_phu.Checked = mdr("Ky_phu")
            txtMo_ta_chi_tiet.Text = mdr("Mo_ta_chi_tiet")
        End If
    End Sub

    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            If CheckData() = False Then
                Exit Sub
            End If
            mcls = New HocKyDangKy_Bussines
            Dim obj As New ESSHocKyDangKy
            obj.Dot = cmbDot.Text
            obj.Hoc_ky = cmbHoc_ky.Text
            obj.Nam_hoc = cmbNam_hoc.Text
            obj.Tu_ngay = dtpTu_ngay.Value
            obj.Den_ngay = dtpDen_ngay.Value
            obj.Ky_phu = chkKy_phu.Checked
            obj.Tu_tuan = cmbTu_tuan.Text
            obj.Den_tuan = cmbDen_tuan.Text
            obj.Ky_phu = chkKy_phu.Checked
            obj.Hoc_tu_nguyen = chkHoc_tu_nguyen.Checked
            obj.Chon_dang_ky = chkChon_dang_ky.Checked
            obj.Mo_ta_chi_tiet = txtMo_ta_chi_tiet.Text.Trim()
            ' Only new records are checked for an existing match; edit mode always updates.
            If mdr Is Nothing Then
                If mcls.KiemTra_HocKyDangKy(obj) = True Then
                    Dim result = Thongbao("Thời gian học kỳ này đã tồn tại bạn có muốn cập nhật thời gian học cho học kỳ này không ?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
                    ' Choosing No saves nothing, but the form still closes with Tag 1 below.
                    If result = vbYes Then
                        mcls.CapNhat_ESSHocKyDangKyFull(obj)
                    End If
                Else
                    mcls.ThemMoi_ESSHocKyDangKyFull(obj)
                End If
            Else
                mcls.CapNhat_ESSHocKyDangKyFull(obj)
            End If
            Me.Tag = 1
            Me.Close()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Function CheckData() As Boolean
        ' Holds the first control that fails a check, so focus goes to the topmost error. For
        ' example, if both year and end week are empty, the year list gets focus.
        Dim control As Control = Nothing

        ' Disposing the provider clears the red marks left by the previous attempt before the
        ' checks run again.
        If Not ErrorProvider1 Is Nothing Then
            ErrorProvider1.Dispose()
        End If
        If cmbHoc_ky.Text.Trim() = "" Then
            SetErrPro(cmbHoc_ky, ErrorProvider1, "Bạn hãy chọn học kỳ !", ErrorIconAlignment.MiddleLeft)
            If control Is Nothing Then
                control = cmbHoc_ky
            End If
        End If
        If cmbNam_hoc.Text.Trim() = "" Then
            SetErrPro(cmbNam_hoc, ErrorProvider1, "Bạn hãy chọn năm học !", ErrorIconAlignment.MiddleLeft)
            If control Is Nothing Then
                control = cmbNam_hoc
            End If
        End If
        If cmbDot.Text.Trim() = "" Then
            SetErrPro(cmbDot, ErrorProvider1, "Bạn hãy chọn đợt đăng ký !", ErrorIconAlignment.MiddleLeft)
            If control Is Nothing Then
                control = cmbDot
            End If
        End If
        If cmbTu_tuan.Text.Trim() = "" Then
            SetErrPro(cmbTu_tuan, ErrorProvider1, "Bạn hãy chọn từ tuần !", ErrorIconAlignment.MiddleLeft)
            If control Is Nothing Then
                control = cmbTu_tuan
            End If
        End If
        If cmbDen_tuan.Text.Trim() = "" Then
            SetErrPro(cmbDen_tuan, ErrorProvider1, "Bạn hãy chọn đến tuần !", ErrorIconAlignment.MiddleLeft)
            If control Is Nothing Then
                control = cmbDen_tuan
            End If
        End If
        If dtpTu_ngay.Checked = False Then
            SetErrPro(dtpTu_ngay, ErrorProvider1, "Bạn hãy chọn ngày bắt đầu !", ErrorIconAlignment.MiddleLeft)
            If control Is Nothing Then
                control = dtpTu_ngay
            End If
        End If
        If dtpDen_ngay.Checked = False Then
            SetErrPro(dtpDen_ngay, ErrorProvider1, "Bạn hãy chọn ngày kết thúc !", ErrorIconAlignment.MiddleLeft)
            If control Is Nothing Then
                control = dtpDen_ngay
            End If
        End If
        ' The order check runs only when both dates are set. Equal dates pass, and an end date
        ' before the start date marks both pickers.
        If dtpDen_ngay.Checked And dtpTu_ngay.Checked Then
            If dtpDen_ngay.Value < dtpTu_ngay.Value Then
                SetErrPro(dtpTu_ngay, ErrorProvider1, "Bạn hãy chọn ngày bắt đầu trước ngày kết thúc !", ErrorIconAlignment.MiddleLeft)
                If control Is Nothing Then
                    control = dtpTu_ngay
                End If
                SetErrPro(dtpDen_ngay, ErrorProvider1, "Bạn hãy chọn ngày kết thúc phải sau ngày bắt đầu !", ErrorIconAlignment.MiddleLeft)
                If control Is Nothing Then
                    control = dtpDen_ngay
                End If
            End If
        End If

        If control IsNot Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            control.Focus()
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Handles changes to both the year and the semester list, because the week range depends on
    ''' both values.
    ''' </summary>
    Private Sub cmbHoc_ky_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNam_hoc.SelectedIndexChanged, cmbHoc_ky.SelectedIndexChanged
        If mLoaderHocKyNamHoc = False Then
            Exit Sub
        End If
        If cmbNam_hoc.Text.Trim() = "" Or cmbHoc_ky.Text.Trim() = "" Then
            Exit Sub
        End If
        Dim sSQL As String = " SELECT ID_kh_tuan,Tuan_thu,a.Tu_ngay,a.Den_ngay FROM PLAN_KeHoachTuan a" &
             " INNER JOIN PLAN_KeHoachNam b ON a.ID_kh=b.ID_kh " &
             " INNER JOIN PLAN_KeHoachKy c ON b.Nam_hoc=c.Nam_hoc AND Tuan_thu>=Tu_tuan AND Tuan_thu<=Den_tuan " &
             " AND c.Nam_hoc='" & cmbNam_hoc.Text.Replace("'", "''") & "' AND Hoc_ky=" & Val(cmbHoc_ky.Text) & ""
        Dim dt As DataTable = Connect.SelectTable(sSQL, False, 300)
        mLoaderTuDenTuan = False
        FillCombo(cmbTu_tuan, dt)
        ' The end-week list gets a separate copy of the rows, so the two lists do not share one
        ' table.
        FillCombo(cmbDen_tuan, dt.DefaultView.ToTable)
        mLoaderTuDenTuan = True
        getGlobalHocKy = cmbHoc_ky.SelectedValue
        getGlobalNamHoc = cmbNam_hoc.SelectedValue
    End Sub
    Private Sub cmbTu_tuan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTu_tuan.SelectedIndexChanged
        If mLoaderTuDenTuan = False Then
            Exit Sub
        End If
        If IsNothing(cmbTu_tuan.SelectedValue) Then
            Exit Sub
        End If
        ' Copies the chosen week's start date. For example, weeks 3 to 5 give the start of week 3
        ' here and the end of week 5 in the handler below.
        dtpTu_ngay.Value = cmbTu_tuan.SelectedItem("Tu_ngay")
    End Sub
    Private Sub cmbDen_tuan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDen_tuan.SelectedIndexChanged
        If mLoaderTuDenTuan = False Then
            Exit Sub
        End If
        If IsNothing(cmbDen_tuan.SelectedValue) Then
            Exit Sub
        End If
        dtpDen_ngay.Value = cmbDen_tuan.SelectedItem("Den_ngay")
    End Sub
    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        ' A Tag of 0 tells the caller nothing was saved.
        Me.Tag = 0
        Me.Close()
    End Sub

End Class
