''' <summary>
''' Dialog form that creates, updates or deletes one ESSHocKyDangKy record built from the Dot,
''' Hoc_ky and Nam_hoc combos, two date pickers and the Ky_phu check box. A caller uses the
''' ShowDialog overload to store prefill values in the fields. Load copies those values into the
''' controls and loads the week list for the school year. The combo handlers reload that list, fill
''' the week combos and copy week dates into the pickers. cmdAdd validates through CheckData,
''' converts the dates to week numbers from bllKeHoachTuan, then inserts or updates. AddNew tells
''' the caller afterwards whether an insert or delete happened.
''' </summary>
Public Class lorlaVia_TaoHocKyDangKy
    Inherits System.Windows.Forms.Form
#Region "Khai bao bien"
    ''' <summary>
    ''' Replaced with a new instance in every handler that uses it, so no state carries over between
    ''' clicks.
    ''' </summary>
    Private mcls As ESS.Bussines.HocKyDangKy_Bussines
    ''' <summary>
    ''' The prefill values are written by the ShowDialog overload and read only in Load; the
    ''' controls are filled only when mDot &gt; 0 and mNam_hoc is non-blank.
    ''' </summary>
    Private mHoc_ky As Integer = 0
    Private mDot As Integer = 0
    Private mNam_hoc As String
    Private mTu_ngay As Date
    Private mDen_ngay As Date
    Private mKy_phu As Boolean = False
    ''' <summary>
    ''' Set to True after an insert or a delete, but not after an update of an existing record.
    ''' </summary>
    Private mAddNew As Boolean = False
    ''' <summary>
    ''' Week list that cmdAdd reads by index, so it needs at least one entry; with none,
    ''' KeHoachTuan(0) throws and the catch shows the message.
    ''' </summary>
    Private bllKeHoachTuan As ESS.Bussines.KeHoachTuan_BLL = New ESS.Bussines.KeHoachTuan_BLL
    ''' <summary>
    ''' Stays False while Load fills the combos, so the SelectedIndexChanged handlers skip their
    ''' queries until setup ends.
    ''' </summary>
    Private mLoader As Boolean = False
#End Region
#Region "Property"

    Public Property AddNew() As Boolean
        Get
            Return mAddNew
        End Get
        Set(ByVal value As Boolean)
            mAddNew = value
        End Set
    End Property
#End Region
#Region "Procedure"
    ''' <summary>
    ''' Every value must be stored before MyBase.ShowDialog, because Load runs inside that call and
    ''' reads them; the sub returns nothing, so callers read AddNew afterwards.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal Dot As Integer, ByVal Hoc_ky As Integer, Nam_hoc As String, Tu_ngay As Date, Den_ngay As Date, Ky_phu As Boolean)
        Me.mDot = Dot
        Me.mHoc_ky = Hoc_ky
        Me.mNam_hoc = Nam_hoc
        Me.mTu_ngay = Tu_ngay
        Me.mDen_ngay = Den_ngay
        Me.mKy_phu = Ky_phu
        MyBase.ShowDialog()
    End Sub
#End Region
#Region "Development Event"
    Private Sub lorlaVia_HocKyDangKyAdd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillComboHocky(cmbHoc_ky)
        FillComboNamhoc(cmbNam_hoc)
        If (mDot > 0 And mNam_hoc.Trim <> "") Then
            cmbDot.Text = mDot
            ' Assumes semester numbers start at 1 and follow the combo order, e.g. Hoc_ky 2
            ' selects index 1.
            cmbHoc_ky.SelectedIndex = mHoc_ky - 1
            cmbNam_hoc.Text = mNam_hoc
            dtpTu_ngay.Value = mTu_ngay
            dtpDen_ngay.Value = mDen_ngay
            chkKy_phu.Checked = mKy_phu
        End If
        Call SetQuyenTruyCap(cmdAdd, Nothing, Nothing, Nothing)
        bllKeHoachTuan = New ESS.Bussines.KeHoachTuan_BLL(mNam_hoc)
        mLoader = True
        ' Only this handler runs here, not cmbHoc_ky_SelectedIndexChanged, so the week combos stay
        ' empty until the user changes a combo.
        cmbNam_hoc_SelectedIndexChanged(Nothing, Nothing)
    End Sub
    Private Sub lorlaVia_HocKyDangKyAdd_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim mbr As System.Drawing.Brush
        ' An angle of 90 runs the gradient top to bottom, from gBgColor1 to gBgColor2; the brush
        ' is disposed after every paint.
        mbr = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(mbr, 0, 0, Me.Width, Me.Height)
        mbr.Dispose()
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        Try
            If CheckData() = True Then
                mcls = New ESS.Bussines.HocKyDangKy_Bussines
                Dim itemHocKyDangKy As ESS.Objects.ESSHocKyDangKy = New ESS.Objects.ESSHocKyDangKy
                itemHocKyDangKy.Dot = cmbDot.Text
                itemHocKyDangKy.Hoc_ky = cmbHoc_ky.Text
                itemHocKyDangKy.Nam_hoc = cmbNam_hoc.Text
                itemHocKyDangKy.Tu_ngay = dtpTu_ngay.Value
                itemHocKyDangKy.Den_ngay = dtpDen_ngay.Value
                itemHocKyDangKy.Ky_phu = chkKy_phu.Checked
                ' Defaults to the first and last week; these stay in place when a date falls
                ' before every week's Tu_ngay.
                itemHocKyDangKy.Tu_tuan = bllKeHoachTuan.KeHoachTuan(0).Tuan_thu
                itemHocKyDangKy.Den_tuan = bllKeHoachTuan.KeHoachTuan(bllKeHoachTuan.Count - 1).Tuan_thu
                itemHocKyDangKy.Mo_ta_chi_tiet = txtMo_ta_chi_tiet.Text.Trim
                ' Scanning from the end finds the last week that starts on or before the date,
                ' which assumes the list is in ascending order. With weeks starting on days 0, 7
                ' and 14, a date on day 10 skips day 14 and stops at day 7.
                For i As Integer = bllKeHoachTuan.Count - 1 To 0 Step -1
                    If (itemHocKyDangKy.Tu_ngay >= bllKeHoachTuan.KeHoachTuan(i).Tu_ngay) Then
                        itemHocKyDangKy.Tu_tuan = bllKeHoachTuan.KeHoachTuan(i).Tuan_thu
                        Exit For
                    End If
                Next
                ' Also compared against week start dates, so an end date in the middle of a week
                ' maps to that week.
                For i As Integer = bllKeHoachTuan.Count - 1 To 0 Step -1
                    If (itemHocKyDangKy.Den_ngay >= bllKeHoachTuan.KeHoachTuan(i).Tu_ngay) Then
                        itemHocKyDangKy.Den_tuan = bllKeHoachTuan.KeHoachTuan(i).Tuan_thu
                        Exit For
                    End If
                Next
                ' A True result means a matching record already exists; answering No exits with
                ' the form still open and nothing saved.
                If (mcls.KiemTra_HocKyDangKy(itemHocKyDangKy) = True) Then
                    If (Thongbao("Thời gian học kỳ này đã tồn tại bạn có muốn cập nhật thời gian học cho học kỳ này không ?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes) Then
                        mcls.CapNhat_ESSHocKyDangKy(itemHocKyDangKy)
                    Else
                        Exit Sub
                    End If
                Else
                    mcls.ThemMoi_ESSHocKyDangKy(itemHocKyDangKy)
                    AddNew = True
                End If
                ' The success message and the close happen only after a save; any exception shows
                ' its message and leaves the form open.
                Call Thongbao("Cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Me.Close()
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Runs every check, so all invalid controls are marked; FoscoCtrl keeps only the first one, in
    ''' check order, for focus.
    ''' </summary>
    Private Function CheckData() As Boolean
        Dim FoscoCtrl As Control = Nothing
        'Nếu có thông báo lỗi đang hiển thị thì xóa đi và check lại
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()

        If cmbHoc_ky.Text.Trim = "" Then
            SetErrPro(cmbHoc_ky, ErrorProvider1, "Bạn hãy chọn học kỳ !", ErrorIconAlignment.MiddleLeft)
            If FoscoCtrl Is Nothing Then FoscoCtrl = cmbHoc_ky
        End If
        If cmbNam_hoc.Text.Trim = "" Then
            SetErrPro(cmbNam_hoc, ErrorProvider1, "Bạn hãy chọn năm học !", ErrorIconAlignment.MiddleLeft)
            If FoscoCtrl Is Nothing Then FoscoCtrl = cmbNam_hoc
        End If
        If cmbDot.Text.Trim = "" Then
            SetErrPro(cmbDot, ErrorProvider1, "Bạn hãy chọn đợt đăng ký !", ErrorIconAlignment.MiddleLeft)
            If FoscoCtrl Is Nothing Then FoscoCtrl = cmbDot
        End If
        If Not dtpTu_ngay.Checked Then
            SetErrPro(dtpTu_ngay, ErrorProvider1, "Bạn hãy chọn ngày bắt đầu !", ErrorIconAlignment.MiddleLeft)
            If FoscoCtrl Is Nothing Then FoscoCtrl = dtpTu_ngay
        End If
        If Not dtpDen_ngay.Checked Then
            SetErrPro(dtpDen_ngay, ErrorProvider1, "Bạn hãy chọn ngày kết thúc !", ErrorIconAlignment.MiddleLeft)
            If FoscoCtrl Is Nothing Then FoscoCtrl = dtpDen_ngay
        End If
        ' Compares the range only when both pickers are checked; equal dates pass because the test
        ' is strict.
        If (dtpDen_ngay.Checked And dtpTu_ngay.Checked) Then
            If (dtpDen_ngay.Value < dtpTu_ngay.Value) Then
                SetErrPro(dtpTu_ngay, ErrorProvider1, "Bạn hãy chọn ngày bắt đầu trước ngày kết thúc !", ErrorIconAlignment.MiddleLeft)
                If FoscoCtrl Is Nothing Then FoscoCtrl = dtpTu_ngay
                SetErrPro(dtpDen_ngay, ErrorProvider1, "Bạn hãy chọn ngày kết thúc phải sau ngày bắt đầu !", ErrorIconAlignment.MiddleLeft)
                If FoscoCtrl Is Nothing Then FoscoCtrl = dtpDen_ngay
            End If
        End If
        'Neu tat ca dieu kien la dung
        If FoscoCtrl Is Nothing Then
            CheckData = True
        Else
            ' On failure the caller gets False and focus moves to the first invalid control.
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckData = False
            FoscoCtrl.Focus()
        End If
    End Function

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only Dot is required here; Hoc_ky and Nam_hoc are copied as they are, even when blank.
    ''' </summary>
    Private Sub cmdXoa_ESSClick(sender As Object, e As EventArgs) Handles cmdDelete.Click
        Try
            mcls = New ESS.Bussines.HocKyDangKy_Bussines
            If (cmbDot.Text.Trim = "") Then
                Call Thongbao("Chọn đợt đăng kỹ cần xoá !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Dim itemHocKyDangKy As ESS.Objects.ESSHocKyDangKy = New ESS.Objects.ESSHocKyDangKy
                itemHocKyDangKy.Dot = cmbDot.Text
                itemHocKyDangKy.Hoc_ky = cmbHoc_ky.Text
                itemHocKyDangKy.Nam_hoc = cmbNam_hoc.Text
                ' Both branches delete; the existence check only decides whether to ask first, and
                ' No exits without deleting.
                If (mcls.KiemTra_HocKyDangKy_TonTai(itemHocKyDangKy) = True) Then
                    If (Thongbao("Dữ liệu đợt này đã tạo, bạn có muốn xoá thông tin đợt đăng ký này không ?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes) Then
                        mcls.Xoa_ESSHocKyDangKy(itemHocKyDangKy)
                    Else
                        Exit Sub
                    End If
                Else
                    mcls.Xoa_ESSHocKyDangKy(itemHocKyDangKy)
                End If
                Call Thongbao("Xoá thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                AddNew = True
                Me.Close()
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the week list used by cmdAdd for the selected year; after a failure it falls back
    ''' to the parameterless constructor.
    ''' </summary>
    Private Sub cmbNam_hoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNam_hoc.SelectedIndexChanged
        Try
            If mLoader = True Then
                bllKeHoachTuan = New ESS.Bussines.KeHoachTuan_BLL(cmbNam_hoc.Text)
            End If
        Catch ex As Exception
            bllKeHoachTuan = New ESS.Bussines.KeHoachTuan_BLL
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Also runs on year changes and selects the year's weeks whose Tuan_thu lies within the
    ''' semester's Tu_tuan..Den_tuan range.
    ''' </summary>
    Private Sub cmbHoc_ky_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNam_hoc.SelectedIndexChanged, cmbHoc_ky.SelectedIndexChanged
        Try
            If mLoader = True Then
                If cmbNam_hoc.Text.Trim = "" Or cmbHoc_ky.Text.Trim = "" Then Exit Sub
                Dim sql As String = "SELECT ID_kh_tuan,Tuan_thu FROM PLAN_KeHoachTuan a " & _
                    "INNER JOIN PLAN_KeHoachNam b ON a.ID_kh=b.ID_kh " & _
                    "INNER JOIN PLAN_KeHoachKy c ON b.Nam_hoc=c.Nam_hoc AND Tuan_thu>=Tu_tuan AND Tuan_thu<=Den_tuan " & _
                    " AND c.Nam_hoc='" & cmbNam_hoc.Text.Replace("'", "''") & "' AND Hoc_ky=" & CInt(cmbHoc_ky.Text) & ""
                Dim clsDM As ESS.Bussines.DanhMuc_Bussines = New ESS.Bussines.DanhMuc_Bussines
                Dim tbl As DataTable = clsDM.LoadDanhMuc(sql)
                ' Gives each combo its own table, because two combos bound to one DataTable share
                ' a binding position and would move together.
                Dim tbl2 As DataTable = tbl.Copy
                ' An empty result leaves both week combos unchanged.
                If (tbl.Rows.Count > 0) Then
                    FillCombo(cmbTu_tuan, tbl)
                    FillCombo(cmbDen_tuan, tbl2)
                End If
                getGlobalHocKy = cmbHoc_ky.SelectedValue
                getGlobalNamHoc = cmbNam_hoc.SelectedValue
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Picking a start week copies that week's Tu_ngay, looked up by its ID_kh_tuan, into
    ''' dtpTu_ngay; errors are ignored silently.
    ''' </summary>
    Private Sub cmbTu_tuan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTu_tuan.SelectedIndexChanged
        Try
            If mLoader = True Then
                If cmbNam_hoc.Text.Trim = "" Or cmbHoc_ky.Text.Trim = "" Then Exit Sub
                If cmbTu_tuan.Text.Trim = "" Then Exit Sub
                Dim sql As String = "SELECT Tu_ngay FROM PLAN_KeHoachTuan WHERE ID_kh_tuan=" & CInt(cmbTu_tuan.SelectedValue)
                Dim clsDM As ESS.Bussines.DanhMuc_Bussines = New ESS.Bussines.DanhMuc_Bussines
                Dim tbl As DataTable = clsDM.LoadDanhMuc(sql)
                If (tbl.Rows.Count > 0) Then
                    dtpTu_ngay.Value = tbl.Rows(0).Item("Tu_ngay")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the start-week handler, copying the chosen week's Den_ngay into dtpDen_ngay.
    ''' </summary>
    Private Sub cmbDen_tuan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDen_tuan.SelectedIndexChanged
        Try
            If mLoader = True Then
                If cmbNam_hoc.Text.Trim = "" Or cmbHoc_ky.Text.Trim = "" Then Exit Sub
                If cmbDen_tuan.Text.Trim = "" Then Exit Sub
                Dim sql As String = "SELECT Den_ngay FROM PLAN_KeHoachTuan WHERE ID_kh_tuan=" & CInt(cmbDen_tuan.SelectedValue)
                Dim clsDM As ESS.Bussines.DanhMuc_Bussines = New ESS.Bussines.DanhMuc_Bussines
                Dim tbl As DataTable = clsDM.LoadDanhMuc(sql)
                If (tbl.Rows.Count > 0) Then
                    dtpDen_ngay.Value = tbl.Rows(0).Item("Den_ngay")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
