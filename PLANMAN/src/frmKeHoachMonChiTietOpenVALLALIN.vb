' Modal dialog that lets the user pick one row from the list returned by
' KeHoachLop_BLL.Load_KeHoachKy_List, narrow it with optional filter lookups and week ranges, and
' hand the choice back through public properties. The caller passes starting values to the
' ShowDialog overload. Load then binds the list and preselects the matching row, and that row's
' change handler rebuilds clsLop for it and refills every filter lookup from it. The filter
' handlers keep the m* fields in step with the lookups, using 0 for no filter. On Open,
' MoKeHoachMon turns those fields into a comma-separated ID_lop list, copies the selected row and
' week values into the properties and sets OK to True; the exit button sets OK to False.
Imports C1.Win.C1FlexGrid
Imports ESS
Imports ESS.Bussines
Imports ESS.DBManager
Imports TorvoLor
Imports IdentityModel.OidcClient
Imports Newtonsoft.Json
Imports Spire.Xls

Imports System.Net.Http
Imports ESSConnect


Public Class frmKeHoachMonChiTietOpenVALLALIN
    Dim mkhLop As KeHoachLop_BLL
    Private Loader As Boolean = False
    Private mID_kh As Integer = 0
    ''' <summary>
    ''' Starts as "0". After Open it holds the distinct numeric values of luTuNam and luDenNam
    ''' joined by commas.
    ''' </summary>
    Private mID_khs As String = "0"
    Private mHoc_ky As Integer = 0
    Private mNam_hoc As String = ""
    Private mID_he As Integer = 0
    Private mKhoa_hoc As Integer = 0
    Private mID_khoa As Integer = 0
    Private mID_chuyen_nganh As Integer = 0
    Private mTu_tuan As Integer = 0
    Private mDen_tuan As Integer = 0

    Private mTu_nam As Integer = 0
    Private mDen_nam As Integer = 0
    Private misChoPhepNhinMonKhacKhoa As Boolean = False
    ''' <summary>
    ''' MoKeHoachMon rebuilds this from "0" and appends to it. It therefore stays "0", not empty,
    ''' when no ID_lop passes the filters.
    ''' </summary>
    Public mdsID_lops As String = "0"
    ''' <summary>
    ''' Stores the caller's starting values before the form loads, because FromLoad and LoadComboBox
    ''' read these fields to preselect the lookups. Integer arguments that are left out arrive as 0,
    ''' which the form treats as no filter.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal khLop As KeHoachLop_BLL, Optional Hoc_ky As Integer = Nothing, Optional Nam_hoc As String = "",
         Optional ID_he As Integer = Nothing, Optional Khoa_hoc As Integer = Nothing,
         Optional ID_khoa As Integer = Nothing, Optional ID_chuyen_nganh As Integer = Nothing, Optional ID_kh As Integer = Nothing)
        mkhLop = khLop
        Me.mHoc_ky = Hoc_ky
        Me.mNam_hoc = Nam_hoc
        Me.mID_he = ID_he
        Me.mID_khoa = ID_khoa
        Me.mID_chuyen_nganh = ID_chuyen_nganh
        Me.mKhoa_hoc = Khoa_hoc
        Me.mID_kh = ID_kh

        MyBase.ShowDialog()
    End Sub
    ''' <summary>
    ''' Den_nam through OK are plain wrappers over the m* fields. MoKeHoachMon writes the results
    ''' through them, and the caller reads them after the dialog returns.
    ''' </summary>
    Public Property Den_nam As Integer
        Get
            Return Me.mDen_nam
        End Get
        Set(ByVal value As Integer)
            Me.mDen_nam = value
        End Set
    End Property

   
    Public Property Tu_nam As Integer
        Get
            Return Me.mTu_nam
        End Get
        Set(ByVal value As Integer)
            Me.mTu_nam = value
        End Set
    End Property
    Public Property Den_tuan As Integer
        Get
            Return Me.mDen_tuan
        End Get
        Set(ByVal value As Integer)
            Me.mDen_tuan = value
        End Set
    End Property
    Public Property Tu_tuan As Integer
        Get
            Return Me.mTu_tuan
        End Get
        Set(ByVal value As Integer)
            Me.mTu_tuan = value
        End Set
    End Property
    Public Property ID_khs As String
        Get
            Return Me.mID_khs
        End Get
        Set(ByVal value As String)
            Me.mID_khs = value
        End Set
    End Property
    Public Property ID_kh As Integer
        Get
            Return Me.mID_kh
        End Get
        Set(ByVal value As Integer)
            Me.mID_kh = value
        End Set
    End Property
    Public Property Nam_hoc As String
        Get
            Return Me.mNam_hoc
        End Get
        Set(ByVal value As String)
            Me.mNam_hoc = value
        End Set
    End Property
    Public Property Hoc_ky As Integer
        Get
            Return Me.mHoc_ky
        End Get
        Set(ByVal value As Integer)
            Me.mHoc_ky = value
        End Set
    End Property

    Public Property ID_he As Integer
        Get
            Return Me.mID_he
        End Get
        Set(ByVal value As Integer)
            Me.mID_he = value
        End Set
    End Property

    Public Property ID_chuyen_nganh As Integer
        Get
            Return Me.mID_chuyen_nganh
        End Get
        Set(ByVal value As Integer)
            Me.mID_chuyen_nganh = value
        End Set
    End Property

    Public Property ID_khoa As Integer
        Get
            Return Me.mID_khoa
        End Get
        Set(ByVal value As Integer)
            Me.mID_khoa = value
        End Set
    End Property

    Public Property isChoPhepNhinMonKhacKhoa As Boolean
        Get
            Return Me.misChoPhepNhinMonKhacKhoa
        End Get
        Set(ByVal value As Boolean)
            Me.misChoPhepNhinMonKhacKhoa = value
        End Set
    End Property

    Public Property Khoa_hoc As Integer
        Get
            Return Me.mKhoa_hoc
        End Get
        Set(ByVal value As Integer)
            Me.mKhoa_hoc = value
        End Set
    End Property
    Public Property dsID_lops As String
        Get
            Return Me.mdsID_lops
        End Get
        Set(ByVal value As String)
            Me.mdsID_lops = value
        End Set
    End Property
    Private mOK As Boolean = False
    Public Property OK As Boolean
        Get
            Return Me.mOK
        End Get
        Set(ByVal value As Boolean)
            Me.mOK = value
        End Set
    End Property
    ''' <summary>
    ''' This default instance is used only until a row is chosen. luHocKyNamHoc_EditValueChanged
    ''' replaces it with one built for that row, and every later lookup list and the ID_lop table
    ''' come from the replacement.
    ''' </summary>
    Public clsLop As Lop_BLL = New Lop_BLL()
    Private Sub frmLapKeHoachNamCreate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FromLoad()
    End Sub
    ''' <summary>
    ''' When the list is empty, a placeholder row with ID_kh 0 and an empty Value is added so the
    ''' lookup still shows one entry. Each column written here must exist in the returned table, or
    ''' DataRow.Item throws.
    ''' </summary>
    Private Sub FromLoad()
        Dim dtKHNam = mkhLop.Load_KeHoachKy_List()
        If dtKHNam.Rows.Count = 0 Then
            Dim dr = dtKHNam.NewRow
            dr.Item("ID_kh") = 0
            dr.Item("Hoc_ky") = 0
            dr.Item("Nam_hoc") = "Chưa tạo kế hoạch nào"
            dr.Item("Display") = "Chưa tạo kế hoạch nào"
            dr.Item("Value") = String.Empty
            dr.Item("Tu_tuan") = 0
            dr.Item("Den_tuan") = 0
            dtKHNam.Rows.Add(dr)
        End If

        luHocKyNamHoc.Properties.DataSource = dtKHNam

        ' Hoc_ky is converted to text here, so that half of the test holds for any value,
        ' including 0, and only an empty Nam_hoc skips the preselection. Hoc_ky 2 and Nam_hoc "N"
        ' give "2-N", which selects a row only if it equals a value in the bound list. Assigning
        ' it raises luHocKyNamHoc_EditValueChanged.
        If Not String.IsNullOrEmpty(Nam_hoc) And Not String.IsNullOrEmpty(Hoc_ky) Then

            Dim Hoc_ky_Nam_hoc = String.Format("{0}-{1}", Hoc_ky, Nam_hoc)

            luHocKyNamHoc.EditValue = Hoc_ky_Nam_hoc
        End If
        FillLuNamKeHoach(luTuNam)
        FillLuNamKeHoach(luDenNam)

        Loader = True
    End Sub

    ''' <summary>
    ''' Only the row selection is validated, so all filters may be empty, and MoKeHoachMon then
    ''' keeps every ID_lop. Exceptions from MoKeHoachMon are not caught here, so when it fails, OK
    ''' is left unchanged and the form stays open.
    ''' </summary>
    Private Sub cmdOpen_Click(sender As Object, e As EventArgs) Handles cmdOpen.Click
        If Not ValidDate() Then
            Thongbao("Bạn hãy kiểm tra các lỗi nhập liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        MoKeHoachMon(mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh)
        OK = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Clearing Nam_hoc and OK tells the caller nothing was chosen. The other properties keep
    ''' whatever values they last held.
    ''' </summary>
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Nam_hoc = ""
        OK = False
        Me.Close()
    End Sub
    ''' <summary>
    ''' Filters the table from clsLop.Danh_sach_lop_dang_hoc("0") by every argument above 0, then
    ''' collects the ID_lop values. With ID_he 3 and the rest 0, the filter is "1=1 AND ID_he=3".
    ''' The "1=1" prefix lets each condition start with AND whether or not an earlier one was added.
    ''' </summary>
    Private Sub MoKeHoachMon(ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_chuyen_nganh As Integer)
        Try


            Dim dv_Lop As DataView = clsLop.Danh_sach_lop_dang_hoc("0").DefaultView
            Dim strExpr As String = "1=1"
            If ID_he > 0 Then strExpr &= " AND ID_he=" & ID_he.ToString
            If ID_khoa > 0 Then strExpr &= " AND ID_khoa=" & ID_khoa.ToString
            If Khoa_hoc > 0 Then strExpr &= " AND Khoa_hoc=" & Khoa_hoc.ToString
            If ID_chuyen_nganh > 0 Then strExpr &= " AND ID_chuyen_nganh=" & ID_chuyen_nganh.ToString
            dv_Lop.RowFilter = strExpr
            Me.dsID_lops = "0"
            ' Unless chkChoPhepKhacKhoa is checked, an ID_lop is kept only when
            ' gobjUser.dsID_lop.Contains finds its text. If the kept values are 12 and 15, the
            ' result is "0,12,15".
            For i = 0 To dv_Lop.Count - 1
                If chkChoPhepKhacKhoa.Checked Then
                    Me.dsID_lops = Me.dsID_lops & "," & dv_Lop(i).Item("ID_lop").ToString
                Else
                    If gobjUser.dsID_lop.Contains(dv_Lop(i).Item("ID_lop").ToString) Then
                        Me.dsID_lops = Me.dsID_lops & "," & dv_Lop(i).Item("ID_lop").ToString
                    End If
                End If
            Next
            ' These reads rely on ValidDate having required a selection first. If the placeholder
            ' row is chosen, ID_kh comes back as 0.
            Me.ID_kh = luHocKyNamHoc.GetSelectedDataRow.Item("ID_kh")
            Me.Hoc_ky = luHocKyNamHoc.GetSelectedDataRow.Item("Hoc_ky")
            Me.Nam_hoc = luHocKyNamHoc.GetSelectedDataRow.Item("Nam_hoc")

            ' A non-numeric or empty lookup leaves its property at the previous value rather than
            ' resetting it.
            If IsNumeric(luTuTuan.EditValue) Then Me.Tu_tuan = luTuTuan.EditValue
            If IsNumeric(luDenTuan.EditValue) Then Me.Den_tuan = luDenTuan.EditValue

            If IsNumeric(luTuNam.EditValue) Then Me.Tu_nam = luTuNam.EditValue
            If IsNumeric(luDenNam.EditValue) Then Me.Den_nam = luDenNam.EditValue

            ' The list removes duplicates. luTuNam 5 and luDenNam 7 give "5,7", both at 5 give
            ' "5", and neither numeric gives an empty string.
            Dim arrNam As New List(Of Integer)

            If IsNumeric(luTuNam.EditValue) AndAlso Not arrNam.Contains(luTuNam.EditValue) Then

                arrNam.Add(luTuNam.EditValue)

            End If

            If IsNumeric(luDenNam.EditValue) AndAlso Not arrNam.Contains(luDenNam.EditValue) Then

                arrNam.Add(luDenNam.EditValue)

            End If

            Me.ID_khs = String.Join(",", arrNam)

            Me.isChoPhepNhinMonKhacKhoa = chkChoPhepKhacKhoa.Checked
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Refills the filter lookups from the row-specific clsLop and restores the fields as
    ''' selections; it does nothing until a row is selected. Each EditValue assignment raises that
    ''' lookup's own change handler, which may replace a dependent list. Keeping the order luID_he,
    ''' luID_khoa, luKhoaHoc, luID_chuyen_nganh means each list is built from the selection above
    ''' it. On error, a message is shown and the lookups stay partly filled.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            If IsNothing(luHocKyNamHoc.EditValue) Then Exit Sub
            Loader = False

            Dim dt As New DataTable
            luID_he.Properties.DataSource = clsLop.He_dao_tao()
            If mID_he > 0 Then luID_he.EditValue = mID_he

            If mID_he > 0 Then luID_khoa.Properties.DataSource = clsLop.Khoa(mID_he) Else luID_khoa.Properties.DataSource = clsLop.Khoa
            If mID_khoa > 0 Then luID_khoa.EditValue = mID_khoa
            FillLuKhoahoc(luKhoaHoc, 0, 0)
            If mKhoa_hoc > 0 Then luKhoaHoc.EditValue = mKhoa_hoc

            ' The luID_chuyen_nganh list is narrowed only when both mID_khoa and mID_he are set.
            ' If either is 0, the full list is used.
            If mID_khoa > 0 And mID_he > 0 Then luID_chuyen_nganh.Properties.DataSource = clsLop.Chuyen_nganh_dao_tao_theo_khoa(mID_khoa, mID_he) Else luID_chuyen_nganh.Properties.DataSource = clsLop.Chuyen_nganh_dao_tao
            If mID_chuyen_nganh > 0 Then luID_chuyen_nganh.EditValue = mID_chuyen_nganh
            ' Both lookups are given mID_kh. Their handlers are then called directly, so the week
            ' lookups are refilled and preselected whether or not the assignment raised a change
            ' event.
            If Not IsNothing(luHocKyNamHoc.EditValue) Then
                Me.luTuNam.EditValue = Me.mID_kh
                Me.luDenNam.EditValue = Me.mID_kh
                luTuNam_EditValueChanged(Nothing, Nothing)
                luDenNam_EditValueChanged(Nothing, Nothing)
            End If
            Loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Only checks that a row is selected, and the placeholder row with ID_kh 0 passes. The message
    ''' shown here is followed by a second, general one in cmdOpen_Click.
    ''' </summary>
    Public Function ValidDate() As Boolean
        Dim bIsOK = True
        If IsNothing(luHocKyNamHoc.EditValue) Then
            Thongbao("Bạn phải nhập năm học !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            luHocKyNamHoc.Focus()
            bIsOK = False

        End If
        Return bIsOK

    End Function
    ''' <summary>
    ''' Copies the chosen row into the fields, overwriting the Hoc_ky, Nam_hoc, ID_kh and week
    ''' values the caller passed, so the row wins over the ShowDialog arguments. Single quotes in
    ''' Nam_hoc are doubled, turning "A'B" into 'A''B'. Hoc_ky is an integer, so it needs no
    ''' quoting. The new Lop_BLL replaces clsLop before LoadComboBox refills the lookups from it.
    ''' </summary>
    Private Sub luHocKyNamHoc_EditValueChanged(sender As Object, e As EventArgs) Handles luHocKyNamHoc.EditValueChanged
        Try
            If Not IsNothing(luHocKyNamHoc.EditValue) Then
                Dim dsplay = CStr(luHocKyNamHoc.EditValue)

                mHoc_ky = luHocKyNamHoc.GetSelectedDataRow.Item("Hoc_ky")
                mNam_hoc = luHocKyNamHoc.GetSelectedDataRow.Item("Nam_hoc")
                mID_kh = luHocKyNamHoc.GetSelectedDataRow.Item("ID_kh")
                mTu_tuan = luHocKyNamHoc.GetSelectedDataRow.Item("Tu_tuan")
                mDen_tuan = luHocKyNamHoc.GetSelectedDataRow.Item("Den_tuan")
                Dim sql = String.Format("SELECT DISTINCT ID_lop FROM PLAN_KeHoachLop a INNER JOIN PLAN_KeHoachTuan b ON a.ID_kh_tuan=b.ID_kh_tuan INNER JOIN PLAN_KeHoachKy c ON b.Tuan_thu>=Tu_tuan AND b.Tuan_thu<=Den_tuan WHERE Nam_hoc='{0}' AND Hoc_ky={1}", Replace(mNam_hoc, "'", "''"), mHoc_ky)
                clsLop = New Lop_BLL(mNam_hoc, sql)
                LoadComboBox()
            End If
        Catch ex As Exception
            ' Clearing the selection raises this handler again with Nothing, which the If above
            ' skips, so a failure does not repeat.
            luHocKyNamHoc.EditValue = Nothing
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' A cleared or non-numeric value maps to 0, so MoKeHoachMon drops that filter. The other
    ''' filter handlers below follow the same rule.
    ''' </summary>
    Private Sub luKhoaHoc_EditValueChanged(sender As Object, e As EventArgs) Handles luKhoaHoc.EditValueChanged
        If IsNumeric(luKhoaHoc.EditValue) Then
            mKhoa_hoc = luKhoaHoc.EditValue
        Else
            mKhoa_hoc = 0
        End If
    End Sub
    Private Sub luID_he_EditValueChanged(sender As Object, e As EventArgs) Handles luID_he.EditValueChanged

        ' Changing luID_he refills luID_khoa for the new value. Clearing luID_he sets 0 but leaves
        ' the previous luID_khoa list in place.
        If IsNumeric(luID_he.EditValue) Then
            mID_he = luID_he.EditValue
            luID_khoa.Properties.DataSource = clsLop.Khoa(mID_he)

        Else
            mID_he = 0
        End If

    End Sub
    Private Sub luID_khoa_EditValueChanged(sender As Object, e As EventArgs) Handles luID_khoa.EditValueChanged
        If IsNumeric(luID_khoa.EditValue) Then
            mID_khoa = luID_khoa.EditValue
        Else
            mID_khoa = 0
        End If
        ' If either value is 0, the luID_chuyen_nganh list is left as it was.
        If mID_khoa > 0 And mID_he > 0 Then
            luID_chuyen_nganh.Properties.DataSource = clsLop.Chuyen_nganh_dao_tao_theo_khoa(mID_khoa, mID_he)
        End If

    End Sub

    Private Sub luID_chuyen_nganh_EditValueChanged(sender As Object, e As EventArgs) Handles luID_chuyen_nganh.EditValueChanged
        If IsNumeric(luID_chuyen_nganh.EditValue) Then
            mID_chuyen_nganh = luID_chuyen_nganh.EditValue
        Else
            mID_chuyen_nganh = 0
        End If
    End Sub

    ''' <summary>
    ''' After a successful create, the event is logged. FromLoad then rebinds the list and tries to
    ''' reselect the row matching the current Hoc_ky and Nam_hoc, which can rerun the lookup refill.
    ''' </summary>
    Private Sub cmdCreate_Click(sender As Object, e As EventArgs) Handles cmdCreate.Click
        Dim frm = New frmKeHoachMonChiTietCreate()

        frm.ShowDialog()
        If frm.OK Then
            SaveLog(733, LoaiSuKien.Them, gobjUser.UserName & " tạo mới kế hoạch " & frm.luHocKy.EditValue & " năm" & frm.luNamHoc.Text)
            FromLoad()

            System.Windows.Forms.MessageBox.Show("Tạo thành công!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Delete clears the lookup, and its change handler then resets the matching field to 0,
    ''' removing that filter. The same holds for the three KeyDown handlers below.
    ''' </summary>
    Private Sub luKhoaHoc_KeyDown(sender As Object, e As KeyEventArgs) Handles luKhoaHoc.KeyDown
        If e.KeyCode = Keys.Delete Then
            luKhoaHoc.EditValue = Nothing
        End If
    End Sub

    Private Sub luID_chuyen_nganh_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_chuyen_nganh.KeyDown
        If e.KeyCode = Keys.Delete Then
            luID_chuyen_nganh.EditValue = Nothing
        End If
    End Sub

    Private Sub luID_he_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_he.KeyDown
        If e.KeyCode = Keys.Delete Then
            luID_he.EditValue = Nothing
        End If
    End Sub

    Private Sub luID_khoa_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_khoa.KeyDown
        If e.KeyCode = Keys.Delete Then
            luID_khoa.EditValue = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Fills luTuTuan for the chosen luTuNam value and preselects mTu_tuan, taken from the selected
    ''' row, when it is above 0. Any exception is discarded without a message, leaving luTuTuan as
    ''' the fill left it.
    ''' </summary>
    Private Sub luTuNam_EditValueChanged(sender As Object, e As EventArgs) Handles luTuNam.EditValueChanged
        Try
            If Not IsNothing(luTuNam.EditValue) Then
                FillLuTuanThu(luTuTuan, luTuNam.EditValue)
                If mTu_tuan > 0 Then
                    luTuTuan.EditValue = mTu_tuan
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Works like luTuNam_EditValueChanged for the end of the range, filling luDenTuan and
    ''' preselecting mDen_tuan.
    ''' </summary>
    Private Sub luDenNam_EditValueChanged(sender As Object, e As EventArgs) Handles luDenNam.EditValueChanged
        Try
            If Not IsNothing(luDenNam.EditValue) Then
                FillLuTuanThu(luDenTuan, luDenNam.EditValue)
                If mDen_tuan > 0 Then
                    luDenTuan.EditValue = mDen_tuan
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
