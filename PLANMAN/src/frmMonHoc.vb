''' <summary>
''' A modal dialog that edits one ESS.Objects.ESSMonHoc. setValueToUI copies an object into text
''' boxes, combos and a one-row grid of hour counts, and getValueFromUI reads those controls back
''' into a new object. Both setValueToUI and the Load handler call LoadCombox, and the
''' LoaderCombobox flag keeps the lists from being filled twice, so values can be set before the
''' form is shown. Save runs CheckData and closes with Thoat False only when every check passes.
''' Close, or closing the window any other way, leaves Thoat at its default True, so Thoat tells the
''' caller whether the user confirmed.
''' </summary>
Public Class frmMonHoc
    ''' <summary>
    ''' khai báo bien private
    ''' </summary>
    ''' <remarks></remarks>
    Private mThoat As Boolean = True
    Private mID_he As Integer = 0
    ''' <summary>
    ''' Set to True at the end of the first full LoadCombox and never reset, so later calls in the
    ''' same form's life return at once without refreshing the lists.
    ''' </summary>
    Private LoaderCombobox As Boolean = False

    ''' <summary>
    ''' Khởi tạo dữ liệu khi khỏi tạo Sub new của form
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Columns added by name alone are string columns, so the zero hours below are stored as
        ' text and later read back through ToString and CDbl.
        Dim DBDetail As New DataTable
        DBDetail.Columns.Add("Ly_thuyet")
        DBDetail.Columns.Add("Thuc_hanh")
        DBDetail.Columns.Add("Bai_tap")
        DBDetail.Columns.Add("Bai_tap_lon")
        DBDetail.Columns.Add("Thuc_tap")
        DBDetail.Columns.Add("Thao_luan")
        DBDetail.Columns.Add("Thi_nghiem")
        DBDetail.Columns.Add("Tu_hoc")
        DBDetail.Columns.Add("Kiem_tra")
        DBDetail.Columns.Add("Tich_hop")
        DBDetail.Columns.Add("Huong_dan_hoc_tap")

        ' A single row of zeros means the grid always shows exactly one editable row, and every
        ' other method reads or writes only row 0.
        Dim row As DataRow = DBDetail.NewRow()
        row("Ly_thuyet") = 0
        row("Thuc_hanh") = 0
        row("Bai_tap") = 0
        row("Bai_tap_lon") = 0
        row("Thuc_tap") = 0
        row("Thao_luan") = 0
        row("Thi_nghiem") = 0
        row("Tu_hoc") = 0
        row("Kiem_tra") = 0
        row("Tich_hop") = 0
        row("Huong_dan_hoc_tap") = 0
        DBDetail.Rows.Add(row)
        ' The other methods cast grvDanhSach.DataSource to DataView, relying on this bound table
        ' being presented through a view.
        grcDanhSach.DataSource = DBDetail
    End Sub
    ''' <summary>
    ''' khai báo cac thuộc tính
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Thoat() As Boolean
        Get
            Return mThoat
        End Get
        Set(ByVal Value As Boolean)
            mThoat = Value
        End Set
    End Property

    ''' <summary>
    ''' save dư liệu tiến hành thêm hoặc sửa
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Commits a value still held in an open cell editor; without this, the last hour typed
        ' would be missing from the table that CheckData reads.
        grvDanhSach.CloseEditor()
        If CheckData() = True Then
            ' Thoat is cleared only after validation passes; on failure the form stays open with
            ' the invalid controls marked.
            Me.Thoat = False
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' đóng màn hình không
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Thoat = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' hiển thị form 
    ''' </summary>
    ''' <remarks></remarks>
    Public Overloads Sub ShowDialog(ByVal ID_he As Integer)
        Try
            mID_he = ID_he
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        ' Shows the form modally and discards the DialogResult, so the caller learns the outcome
        ' only from Thoat.
        MyBase.ShowDialog()
    End Sub
    ''' <summary>
    ''' load form 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ''Cập nhật data lên combobox
        LoadCombox()
        ' The connection layer caches this metadata for five minutes, so caption or visibility
        ' edits made in the database can take that long to appear here.
        Dim dtbRes As DataTable = ESSConnect.Connect.SelectTable("SELECT * FROM dbo.PLAN_ChuongTrinhDaoTaoFieldName", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
        ' Only columns tagged "ChuongTrinhDaoTaoFieldName" are relabelled. The first row whose
        ' FieldName matches sets the caption and visibility, so a match with isActive 0 hides the
        ' column, and a column with no match keeps its designer settings.
        For Each objGridColumn As DevExpress.XtraGrid.Columns.GridColumn In grvDanhSach.Columns
            If Not IsNothing(objGridColumn.Tag) Then
                If objGridColumn.Tag = "ChuongTrinhDaoTaoFieldName" Then
                    Dim arrDR() As DataRow = dtbRes.Select("FieldName = '" & objGridColumn.FieldName & "'")
                    If arrDR.Length > 0 Then
                        objGridColumn.Caption = arrDR(0)("Caption").ToString
                        objGridColumn.Visible = CBool(arrDR(0)("isActive"))
                    End If

                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' lấy tất cả dữ liệu trên GUI
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getValueFromUI() As ESS.Objects.ESSMonHoc
        Dim objMonhoc As New ESS.Objects.ESSMonHoc
        Try
            ' ID_he and ID_nhom are always set to -1 here rather than taken from the form.
            objMonhoc.ID_he = -1
            objMonhoc.ID_nhom = -1
            ' CInt of an empty SelectedValue (Nothing) yields 0, so a combo with no selection
            ' gives ID 0 rather than an error.
            objMonhoc.ID_bm = CInt(cmbID_bm.SelectedValue)
            objMonhoc.Ky_hieu = txtKy_hieu.Text
            objMonhoc.Ten_mon = txtTen_mon.Text
            objMonhoc.Ten_tieng_anh = txtTen_tieng_anh.Text
            objMonhoc.Viet_tat = txtViet_tat.Text
            ' CDbl throws on text that is not a number. The Catch then shows the message and
            ' returns the object only partly filled, with every later field left at its default.
            objMonhoc.So_tin_chi = CDbl(txtSo_tin_chi.Text)
            objMonhoc.isMonChung = ckMonChung.Checked
            objMonhoc.Tinh_chat_mon = CInt(cmbTinh_chat_mon.SelectedValue)
            objMonhoc.ID_hinh_thuc_thi = CInt(cmbID_hinh_thuc_thi.SelectedValue)
            objMonhoc.ID_hinh_thuc_thi_khac = CInt(cmbID_hinh_thuc_thi_khac.SelectedValue)

            ' Convert.ToInt32 on a Decimal rounds half to even, so 90.5 becomes 90 and 91.5
            ' becomes 92.
            objMonhoc.So_phut_thi = Convert.ToInt32(nrSo_phut_thi.Value)
            objMonhoc.isActive = chkisActive.Checked
            objMonhoc.Ghi_chu = txtGhi_chu.Text
            objMonhoc.TinhChatHocPhiRieng = chkTinhChatHocPhiRieng.Checked

            ' ToTable returns a copy, so the hours come from a snapshot of the view; an empty cell
            ' gives "" and makes CDbl throw into the Catch.
            Dim dtb As DataTable = DirectCast(grvDanhSach.DataSource, DataView).ToTable()
            If dtb.Rows.Count > 0 Then
                objMonhoc.Ly_thuyet = CDbl(dtb.Rows(0).Item("Ly_thuyet").ToString())
                objMonhoc.Thuc_hanh = CDbl(dtb.Rows(0).Item("Thuc_hanh").ToString())
                objMonhoc.Bai_tap = CDbl(dtb.Rows(0).Item("Bai_tap").ToString())
                objMonhoc.Bai_tap_lon = CDbl(dtb.Rows(0).Item("Bai_tap_lon").ToString())
                objMonhoc.Thuc_tap = CDbl(dtb.Rows(0).Item("Thuc_tap").ToString())
                objMonhoc.Thao_luan = CDbl(dtb.Rows(0).Item("Thao_luan").ToString())
                objMonhoc.Thi_nghiem = CDbl(dtb.Rows(0).Item("Thi_nghiem").ToString())
                objMonhoc.Tu_hoc = CDbl(dtb.Rows(0).Item("Tu_hoc").ToString())
                objMonhoc.Kiem_tra = CDbl(dtb.Rows(0).Item("Kiem_tra").ToString())
                objMonhoc.Tich_hop = CDbl(dtb.Rows(0).Item("Tich_hop").ToString())
                objMonhoc.Huong_dan_hoc_tap = CDbl(dtb.Rows(0).Item("Huong_dan_hoc_tap").ToString())
            End If

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Return objMonhoc
    End Function

    ''' <summary>
    ''' set giá trị lên GUI
    ''' </summary>
    ''' <param name="objMonHoc"></param>
    ''' <remarks></remarks>
    Public Sub setValueToUI(ByVal objMonHoc As ESS.Objects.ESSMonHoc)
        Try
            ''Cập nhật data lên combobox
            LoadCombox()
            cmbID_bm.SelectedValue = objMonHoc.ID_bm
            txtKy_hieu.Text = objMonHoc.Ky_hieu
            txtTen_mon.Text = objMonHoc.Ten_mon
            txtViet_tat.Text = objMonHoc.Viet_tat
            txtTen_tieng_anh.Text = objMonHoc.Ten_tieng_anh
            txtGhi_chu.Text = objMonHoc.Ghi_chu
            txtSo_tin_chi.Text = CStr(objMonHoc.So_tin_chi)
            ckMonChung.Checked = objMonHoc.isMonChung
            cmbTinh_chat_mon.SelectedValue = objMonHoc.Tinh_chat_mon
            cmbID_hinh_thuc_thi.SelectedValue = objMonHoc.ID_hinh_thuc_thi
            cmbID_hinh_thuc_thi_khac.SelectedValue = objMonHoc.ID_hinh_thuc_thi_khac
            ' The designer sets no range, so the control accepts 0 to 100. A larger So_phut_thi
            ' raises the maximum first so the value can be shown.
            If objMonHoc.So_phut_thi > nrSo_phut_thi.Maximum Then nrSo_phut_thi.Maximum = objMonHoc.So_phut_thi
            nrSo_phut_thi.Value = objMonHoc.So_phut_thi
            chkisActive.Checked = objMonHoc.isActive
            chkTinhChatHocPhiRieng.Checked = objMonHoc.TinhChatHocPhiRieng

            ' The edits go into a copy made by ToTable, so the copy is bound as the new
            ' DataSource; writing to the copy alone would leave the grid unchanged.
            Dim dtb As DataTable = DirectCast(grvDanhSach.DataSource, DataView).ToTable()
            If dtb.Rows.Count > 0 Then
                dtb.Rows(0).Item("Ly_thuyet") = objMonHoc.Ly_thuyet
                dtb.Rows(0).Item("Thuc_hanh") = objMonHoc.Thuc_hanh
                dtb.Rows(0).Item("Bai_tap") = objMonHoc.Bai_tap
                dtb.Rows(0).Item("Bai_tap_lon") = objMonHoc.Bai_tap_lon
                dtb.Rows(0).Item("Thuc_tap") = objMonHoc.Thuc_tap
                dtb.Rows(0).Item("Thao_luan") = objMonHoc.Thao_luan
                dtb.Rows(0).Item("Thi_nghiem") = objMonHoc.Thi_nghiem
                dtb.Rows(0).Item("Tu_hoc") = objMonHoc.Tu_hoc
                dtb.Rows(0).Item("Kiem_tra") = objMonHoc.Kiem_tra
                dtb.Rows(0).Item("Tich_hop") = objMonHoc.Tich_hop
                dtb.Rows(0).Item("Huong_dan_hoc_tap") = objMonHoc.Huong_dan_hoc_tap
                grcDanhSach.DataSource = dtb
            End If

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' lấy giá trị cho combox
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadCombox()
        If LoaderCombobox = True Then
            Exit Sub
        End If
        ' The static lists are filled straight from SQL text, while the exam-form list is loaded
        ' once through DanhMuc_Load and reused for both of its combos.
        Dim objBussines As New ESS.Bussines.DanhMuc_Bussines
        ''Combo Bộ Môn
        mdlCommon.FillCombo(cmbID_bm, "SELECT ID_bm, Bo_mon FROM dbo.dmBoMon")

        ''Combo Tính chất 
        mdlCommon.FillCombo(cmbTinh_chat_mon, "SELECT ID, Ten_tinh_chat FROM Mark_TinhChatMon")

        ''Combo hinh thuc thi
        Dim dtc As DataTable
        dtc = objBussines.DanhMuc_Load("SELECT ID_hinh_thuc,Ten_hinh_thuc FROM dmHinhThucThi ORDER BY Ten_hinh_thuc")
        mdlCommon.FillCombo(cmbID_hinh_thuc_thi, dtc)
        ' The second combo gets its own copy of the table, so the two exam-form combos do not
        ' share one data source.
        mdlCommon.FillCombo(cmbID_hinh_thuc_thi_khac, dtc.DefaultView.ToTable())

        ' The flag is set only after every fill succeeds, so if a query throws, the next call
        ' tries all of them again.
        LoaderCombobox = True
    End Sub

    ''' <summary>
    ''' kiểm tra điều kiện
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckData() As Boolean
        ' Holds the first invalid control. The checks still run to the end so every error is
        ' marked at once, while focus goes to the first one in the order code, name, credits,
        ' grid.
        Dim objFoCus As Control = Nothing

        ' Disposing the provider removes error icons left by an earlier Save attempt before the
        ' fields are checked again.
        If (Not ErrorProvider1 Is Nothing) Then ErrorProvider1.Dispose()

        If txtKy_hieu.Text.Trim = "" Then
            mdlCommon.SetErrPro(txtKy_hieu, ErrorProvider1, "Bạn hãy nhập ký hiệu học phần !", ErrorIconAlignment.MiddleLeft)
            If objFoCus Is Nothing Then
                objFoCus = txtKy_hieu
            End If
        End If

        ' The name is trimmed like the code, so a name made only of spaces counts as empty.
        If txtTen_mon.Text.Trim = "" Then
            mdlCommon.SetErrPro(txtTen_mon, ErrorProvider1, "Bạn hãy nhập tên học phần !", ErrorIconAlignment.MiddleLeft)
            If objFoCus Is Nothing Then
                objFoCus = txtTen_mon
            End If
        End If

        ' IsNumeric rejects "" and "abc" but accepts values such as "3.5", "0" or "-1", since no
        ' range is checked.
        If Not IsNumeric(txtSo_tin_chi.Text) Then
            mdlCommon.SetErrPro(txtSo_tin_chi, ErrorProvider1, "Bạn hãy nhập số tín chỉ !", ErrorIconAlignment.MiddleLeft)
            If objFoCus Is Nothing Then
                objFoCus = txtSo_tin_chi
            End If
        End If

        Dim dtbGio As DataTable = DirectCast(grvDanhSach.DataSource, DataView).ToTable()
        If dtbGio.Rows.Count > 0 Then
            ' Every hour column of row 0 is checked. The first non-numeric cell, such as a blank
            ' Tu_hoc, marks the grid once and stops the loop.
            For Each col As DataColumn In dtbGio.Columns
                If Not IsNumeric(dtbGio.Rows(0).Item(col).ToString()) Then
                    mdlCommon.SetErrPro(grcDanhSach, ErrorProvider1, "Bạn hãy nhập số giờ !", ErrorIconAlignment.MiddleLeft)
                    If objFoCus Is Nothing Then
                        objFoCus = grcDanhSach
                    End If
                    Exit For
                End If
            Next
        End If

        ' Returns True only when no check recorded a control; otherwise it beeps, shows a summary
        ' message and moves focus to the first invalid control.
        If objFoCus Is Nothing Then
            Return True
        Else
            Beep()
            mdlMsg.Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            objFoCus.Focus()
            Return False
        End If
    End Function
End Class
