' Collects the filters for opening a class plan and hands them back to the caller, who reads the
' public properties after the modal dialog closes. ShowDialog seeds the fields, and Load fills the
' Hoc_ky/Nam_hoc lookup. Picking an entry there rebuilds clsLop from a query over that period, and
' LoadComboBox then refills the cascading ID_he, ID_khoa, Khoa_hoc and ID_chuyen_nganh lookups.
' Each lookup's change handler keeps its matching m field in step, with 0 meaning no filter.
' cmdOpen turns those fields and the checkboxes into a comma list of ID_lop values plus flag
' properties, then sets OK.
Imports ESS
Imports ESS.Bussines
Imports ESS.Lib
Imports ESS.Objects
Imports System.Data.SqlClient
Public Class frmKeHoachMonChiTietOpen
    ''' <summary>
    ''' Supplies the Hoc_ky/Nam_hoc list, and is set only through ShowDialog, so the form must be
    ''' opened that way before Load runs.
    ''' </summary>
    Dim mkhLop As KeHoachLop_BLL
    ''' <summary>
    ''' Cleared while LoadComboBox rebinds the lookups and set again at the end; it stays False if
    ''' that method fails.
    ''' </summary>
    Dim Loader As Boolean = False
    Dim mID_kh As Integer = 0
    Dim mHoc_ky As Integer = 0
    Dim mNam_hoc As String = ""
    Dim mID_he As Integer = 0
    Dim mKhoa_hoc As Integer = 0
    Dim mID_khoa As Integer = 0
    Dim mID_chuyen_nganh As Integer = 0
    Dim misChoPhepThaoTacMonKhacKhoa As Boolean = False
    Dim misChoPhepThaoTacLopKhacKhoa As Boolean = False
    Dim misChiHienThiCacMonThuocKhoa As Boolean = False
    Dim misChiHienThiCacLopThuocKhoa As Boolean = False
    ''' <summary>
    ''' Always starts with "0", so the list is never empty even when no class passes the filters.
    ''' </summary>
    Public mdsID_lops As String = "0"
    Dim mOK As Boolean = False
    ''' <summary>
    ''' Stores the caller's filters before the form is shown, so Load and the EditValueChanged
    ''' handlers start from them. It returns only when the form closes, after which the caller
    ''' checks OK and reads the properties.
    ''' </summary>
    Public Sub ShowDialog(ByVal khLop As KeHoachLop_BLL, Optional ByVal Hoc_ky As Integer = 0, Optional ByVal Nam_hoc As String = "", Optional ByVal ID_he As Integer = 0, Optional ByVal Khoa_hoc As Integer = 0, Optional ByVal ID_khoa As Integer = 0, Optional ByVal ID_chuyen_nganh As Integer = 0, Optional ByVal ID_kh As Integer = 0)

        mkhLop = khLop
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
        mID_he = ID_he
        mID_khoa = ID_khoa
        mID_chuyen_nganh = ID_chuyen_nganh
        mKhoa_hoc = Khoa_hoc
        mID_kh = ID_kh
        MyBase.ShowDialog()
    End Sub
    Dim mQuyen As ESSUsersQuyen
    Public Property Quyen() As ESSUsersQuyen
        Get
            Return mQuyen
        End Get
        Set(ByVal value As ESSUsersQuyen)
            mQuyen = value
        End Set
    End Property
    ''' <summary>
    ''' Mã Kế hoạch
    ''' </summary>
    Public Property ID_kh() As Integer
        Get
            Return mID_kh
        End Get
        Set(ByVal value As Integer)
            mID_kh = value
        End Set
    End Property
    ''' <summary>
    ''' Năm học của tuần
    ''' </summary>
    Public Property Nam_hoc() As String
        Get
            Return mNam_hoc
        End Get
        Set(ByVal value As String)
            mNam_hoc = value
        End Set
    End Property
    Public Property Hoc_ky() As Integer
        Get
            Return mHoc_ky
        End Get
        Set(ByVal value As Integer)
            mHoc_ky = value
        End Set
    End Property
    ''' <summary>
    ''' Hệ đào tạo
    ''' </summary>
    Public Property ID_he() As Integer
        Get
            Return mID_he
        End Get
        Set(ByVal value As Integer)
            mID_he = value
        End Set
    End Property
    ''' <summary>
    ''' Chuyên ngành đào tạo
    ''' </summary>
    Public Property ID_chuyen_nganh() As Integer
        Get
            Return mID_chuyen_nganh
        End Get
        Set(ByVal value As Integer)
            mID_chuyen_nganh = value
        End Set
    End Property
    ''' <summary>
    '''Mã khoa
    ''' </summary>
    Public Property ID_khoa() As Integer
        Get
            Return mID_khoa
        End Get
        Set(ByVal value As Integer)
            mID_khoa = value
        End Set
    End Property

    Public Property isChoPhepThaoTacLopKhacKhoa() As Boolean
        Get
            Return misChoPhepThaoTacLopKhacKhoa
        End Get
        Set(ByVal value As Boolean)
            misChoPhepThaoTacLopKhacKhoa = value
        End Set
    End Property
    Public Property isChoPhepThaoTacMonKhacKhoa() As Boolean
        Get
            Return misChoPhepThaoTacMonKhacKhoa
        End Get
        Set(ByVal value As Boolean)
            misChoPhepThaoTacMonKhacKhoa = value
        End Set
    End Property
    Public Property isChiHienThiCacMonThuocKhoa() As Boolean
        Get
            Return misChiHienThiCacMonThuocKhoa
        End Get
        Set(ByVal value As Boolean)
            misChiHienThiCacMonThuocKhoa = value
        End Set
    End Property
    Public Property isChiHienThiCacLopThuocKhoa() As Boolean
        Get
            Return misChiHienThiCacLopThuocKhoa
        End Get
        Set(ByVal value As Boolean)
            misChiHienThiCacLopThuocKhoa = value
        End Set
    End Property
    ''' <summary>
    '''Khoá học
    ''' </summary>
    Public Property Khoa_hoc() As Integer
        Get
            Return mKhoa_hoc
        End Get
        Set(ByVal value As Integer)
            mKhoa_hoc = value
        End Set
    End Property

    Public Property dsID_lops() As String
        Get
            Return mdsID_lops
        End Get
        Set(ByVal value As String)
            mdsID_lops = value
        End Set
    End Property
    Public Property OK() As Boolean
        Get
            Return mOK
        End Get
        Set(ByVal value As Boolean)
            mOK = value
        End Set
    End Property

    Private Sub frmLapKeHoachNamCreate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Binds the Hoc_ky/Nam_hoc list before the permission for cmdCreate is applied.
        FromLoad()
        '-----------------------------
        SetQuyenTruyCapByQuyen(CheckQuyen(733), Me.cmdCreate, Nothing, Nothing, Nothing)
    End Sub
    Private Sub FromLoad()
        Dim dtNamHoc As DataTable = mkhLop.Load_KeHoachKy_List()
        ' An empty table gets one placeholder row with zero IDs and weeks, so the lookup always
        ' has something to show.
        If dtNamHoc.Rows.Count = 0 Then
            Dim der As DataRow = dtNamHoc.NewRow()
            der("ID_kh") = 0
            der("Hoc_ky") = 0
            der("Nam_hoc") = "Chưa tạo kế hoạch nào"
            der("Display") = "Chưa tạo kế hoạch nào"
            der("Value") = String.Empty
            der("Tu_tuan") = 0
            der("Den_tuan") = 0
            dtNamHoc.Rows.Add(der)
        End If
        luHocKyNamHoc.Properties.DataSource = dtNamHoc

        '-----------------------------
        If Not String.IsNullOrEmpty(Nam_hoc) And Not String.IsNullOrEmpty(Hoc_ky) Then
            ' Builds the key in the form Hoc_ky-Nam_hoc. For example, Hoc_ky 2 and Nam_hoc "N"
            ' give "2-N". The key must match the lookup's value for a row to be selected, and
            ' selecting it raises luHocKyNamHoc_EditValueChanged.
            Dim _value As String = String.Format("{0}-{1}", Hoc_ky, Nam_hoc)
            luHocKyNamHoc.EditValue = _value
        End If
        Loader = True

    End Sub

    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        If Not ValidDate() Then
            Thongbao("Bạn hãy kiểm tra các lỗi nhập liệu !", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        ' Passes the fields rather than reading the lookups, because each lookup's handler has
        ' already copied its value, or 0, into them.
        MoKeHoachMon(mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh)
        ' Not reached if MoKeHoachMon throws, so OK stays False and the form stays open.
        OK = True
        Me.Close()

    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        ' Clears Nam_hoc together with OK, so a caller that reads the properties after a cancel
        ' sees no selection.
        Nam_hoc = ""
        OK = False
        Me.Close()
    End Sub
    ''' <summary>
    ''' Replaced with a new Lop_BLL each time a Hoc_ky/Nam_hoc entry is picked. Every list filled
    ''' afterwards comes from that new instance.
    ''' </summary>
    Public clsLop As New Lop_BLL

    Private Sub MoKeHoachMon(ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_chuyen_nganh As Integer)
        Try
            Dim dt1 As DataView = clsLop.Danh_sach_lop_dang_hoc("0").DefaultView
            ' Starting from "1=1" lets each filter be added as " AND ..." without checking whether
            ' it is the first. For example, ID_he 3 and Khoa_hoc 5 give "1=1 AND ID_he=3 AND
            ' Khoa_hoc=5". A value of 0 or less adds nothing.
            Dim _Where As String = "1=1"
            If ID_he > 0 Then
                _Where = _Where + " AND ID_he=" + ID_he.ToString
            End If
            If ID_khoa > 0 Then
                _Where = _Where + " AND ID_khoa=" + ID_khoa.ToString
            End If
            If Khoa_hoc > 0 Then
                _Where = _Where + " AND Khoa_hoc=" + Khoa_hoc.ToString
            End If
            If ID_chuyen_nganh > 0 Then
                _Where = _Where + " AND ID_chuyen_nganh=" + ID_chuyen_nganh.ToString
            End If
            dt1.RowFilter = _Where
            '---------------------
            dsID_lops = "0"
            For i As Integer = 0 To dt1.Count - 1
                ' With the checkbox ticked, a class is kept only if it appears in the user's
                ' dsID_lop and, when the user has an ID_khoa, its own numeric ID_khoa equals the
                ' user's. A row with a non-numeric ID_khoa passes the second test.
                If chkChiHienThiLopThuocKhoa.Checked = True Then
                    If Not gobjUser.dsID_lop.Contains(dt1(i)("ID_lop").ToString) Then
                        Continue For
                    End If
                    If gobjUser.ID_khoa > 0 And IsNumeric(dt1(i)("ID_khoa").ToString) Then
                        If CDbl(dt1(i)("ID_khoa").ToString) <> gobjUser.ID_khoa Then
                            Continue For
                        End If
                    End If
                End If
                ' For example, kept classes 12 and 15 give "0,12,15".
                dsID_lops = dsID_lops + "," + dt1(i)("ID_lop").ToString()
            Next
            ' Reads these columns from the row currently selected in the lookup. The values go
            ' into the public properties the caller reads.
            ID_kh = luHocKyNamHoc.GetSelectedDataRow("ID_kh")
            Hoc_ky = luHocKyNamHoc.GetSelectedDataRow("Hoc_ky")
            Nam_hoc = luHocKyNamHoc.GetSelectedDataRow("Nam_hoc")
            isChoPhepThaoTacLopKhacKhoa = chkChoPhepThaoTacLopKhacKhoa.Checked
            isChoPhepThaoTacMonKhacKhoa = chkChoPhepThaoTacMonKhacKhoa.Checked
            isChiHienThiCacLopThuocKhoa = chkChiHienThiLopThuocKhoa.Checked
            isChiHienThiCacMonThuocKhoa = chkChiHienThiMonThuocKhoa.Checked
        Catch ex As Exception
            ' Passes the error on to cmdOpen_Click, which then skips setting OK and closing the
            ' form.
            Throw ex
        End Try
    End Sub
    Private Sub LoadComboBox()
        Try
            ' No Hoc_ky/Nam_hoc entry means no clsLop built for a period yet, so nothing is
            ' loaded.
            If IsNothing(luHocKyNamHoc.EditValue) Then Exit Sub
            Loader = False

            Dim luDonVi As New DataTable
            '--------------------------
            luID_he.Properties.DataSource = clsLop.He_dao_tao()
            If mID_he > 0 Then
                ' Setting EditValue raises luID_he_EditValueChanged, which copies the value back
                ' into mID_he and rebinds luID_khoa.
                luID_he.EditValue = mID_he
            End If
            '---------------------------
            If mID_he > 0 Then
                luID_khoa.Properties.DataSource = clsLop.Khoa(mID_he)
            Else
                luID_khoa.Properties.DataSource = clsLop.Khoa()
            End If
            If mID_khoa > 0 Then
                luID_khoa.EditValue = mID_khoa
            End If
            '---------------------------
            FillLuKhoahoc(luKhoaHoc, 0, 0)
            If mKhoa_hoc > 0 Then
                luKhoaHoc.EditValue = mKhoa_hoc
            End If
            '---------------------------
            If mID_khoa > 0 And mID_he > 0 Then
                luID_chuyen_nganh.Properties.DataSource = clsLop.Chuyen_nganh_dao_tao_theo_khoa(mID_khoa, mID_he)
            Else
                luID_chuyen_nganh.Properties.DataSource = clsLop.Chuyen_nganh_dao_tao()
            End If
            If mID_chuyen_nganh > 0 Then
                luID_chuyen_nganh.EditValue = mID_chuyen_nganh
            End If
            '---------------------------
            Loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Passes whenever the Hoc_ky/Nam_hoc lookup holds any value. The other lookups are optional
    ''' because 0 means no filter.
    ''' </summary>
    Public Function ValidDate() As Boolean
        ValidDate = True
        If IsNothing(luHocKyNamHoc.EditValue) Then
            Thongbao("Bạn phải nhập năm học !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            luHocKyNamHoc.Focus()
            ValidDate = False
            Exit Function
        End If

    End Function

    Private Sub luHocKyNamHoc_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles luHocKyNamHoc.EditValueChanged
        Try
            If IsNothing(luHocKyNamHoc.EditValue) Then Exit Sub
            Dim _value As String = luHocKyNamHoc.EditValue
            ' These fields are copied before the query is built, because the query and the new
            ' Lop_BLL depend on them.
            mHoc_ky = luHocKyNamHoc.GetSelectedDataRow("Hoc_ky")
            mNam_hoc = luHocKyNamHoc.GetSelectedDataRow("Nam_hoc")
            mID_kh = luHocKyNamHoc.GetSelectedDataRow("ID_kh")

            ' Selects each distinct ID_lop whose week falls inside the week range of the matching
            ' period. Doubling single quotes keeps Nam_hoc a literal inside the SQL text, and If()
            ' turns Nothing into an empty string first.
            Dim _sqlGet_LopID As String = String.Format("SELECT DISTINCT ID_lop FROM PLAN_KeHoachLop a " +
                                                              "INNER JOIN PLAN_KeHoachTuan b ON a.ID_kh_tuan=b.ID_kh_tuan " +
                                                              "INNER JOIN PLAN_KeHoachKy c ON b.Tuan_thu>=Tu_tuan AND b.Tuan_thu<=Den_tuan " +
                                                              "WHERE Nam_hoc='{0}' AND Hoc_ky={1}", If(mNam_hoc, "").Replace("'", "''"), mHoc_ky)
            clsLop = New Lop_BLL(mNam_hoc, _sqlGet_LopID)
            ' Rebuilds the dependent lookups from the new clsLop and reapplies the stored IDs.
            LoadComboBox()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub luKhoaHoc_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles luKhoaHoc.EditValueChanged
        ' A cleared or non-numeric value becomes 0, so MoKeHoachMon leaves Khoa_hoc out of the
        ' filter.
        If IsNumeric(luKhoaHoc.EditValue) Then
            mKhoa_hoc = luKhoaHoc.EditValue
        Else
            mKhoa_hoc = 0
        End If
    End Sub

    Private Sub luID_he_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles luID_he.EditValueChanged
        If IsNumeric(luID_he.EditValue) Then
            mID_he = luID_he.EditValue
            ' The ID_khoa list is rebound only for a numeric value. Clearing ID_he leaves the
            ' current list in place.
            luID_khoa.Properties.DataSource = clsLop.Khoa(mID_he)
        Else
            mID_he = 0
        End If
    End Sub

    Private Sub luID_khoa_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles luID_khoa.EditValueChanged
        If IsNumeric(luID_khoa.EditValue) Then
            mID_khoa = luID_khoa.EditValue
        Else
            mID_khoa = 0
        End If
        ' The ID_chuyen_nganh list is narrowed only when both ID_khoa and ID_he are set. Otherwise
        ' the existing list remains.
        If mID_khoa > 0 And mID_he > 0 Then
            luID_chuyen_nganh.Properties.DataSource = clsLop.Chuyen_nganh_dao_tao_theo_khoa(mID_khoa, mID_he)
        End If

    End Sub

    Private Sub luID_chuyen_nganh_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles luID_chuyen_nganh.EditValueChanged
        ' A non-numeric value becomes 0, which drops ID_chuyen_nganh from the class filter.
        If IsNumeric(luID_chuyen_nganh.EditValue) Then
            mID_chuyen_nganh = luID_chuyen_nganh.EditValue
        Else
            mID_chuyen_nganh = 0
        End If
    End Sub

    Private Sub cmdCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreate.Click
        Dim frm As New frmKeHoachMonChiTietCreate
        frm.ShowDialog()
        ' The Hoc_ky/Nam_hoc list is reloaded only after a successful create. FromLoad rebinds it
        ' and reapplies the stored Nam_hoc selection.
        If frm.OK Then
            '--------Nhật ký truy cập----------------
            SaveLog(733, mdlEnumNConst.LoaiSuKien.Them, gobjUser.UserName + " tạo mới kế hoạch " & frm.luHocKy.EditValue & " năm" & frm.luNamHoc.Text)
            '----------------------------------------
            FromLoad()
            MessageBox.Show("Tạo thành công!", "Thông báo",
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub luKhoaHoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles luKhoaHoc.KeyDown
        ' Delete clears the lookup, and its EditValueChanged handler then resets the matching
        ' field to 0, removing that filter.
        If e.KeyCode = Keys.Delete Then luKhoaHoc.EditValue = Nothing
    End Sub

    Private Sub luID_chuyen_nganh_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles luID_chuyen_nganh.KeyDown
        If e.KeyCode = Keys.Delete Then luID_chuyen_nganh.EditValue = Nothing
    End Sub

    Private Sub luID_he_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles luID_he.KeyDown
        ' Clearing ID_he resets mID_he to 0 but keeps the current ID_khoa list, because its
        ' handler rebinds only on numeric values.
        If e.KeyCode = Keys.Delete Then luID_he.EditValue = Nothing
    End Sub

    Private Sub luID_khoa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles luID_khoa.KeyDown
        If e.KeyCode = Keys.Delete Then luID_khoa.EditValue = Nothing
    End Sub
End Class
