' Lets the user pick a yearly plan (semester and school year) and narrow classes by training
' system, faculty, course year and major, then hands the choice back to the caller. The caller
' passes context through the ShowDialog overload. On close it reads OK, ID_kh, Nam_hoc and
' dsID_lops. Choosing a plan rebuilds clsLop for that semester and year, and LoadComboBox refills
' the four filter lookups from it. Each lookup's EditValueChanged handler copies its value into
' the matching m field, and those fields later build the class query when Open is clicked.
Imports DevExpress.XtraReports.UI
Imports ESS.Bussines
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports ESSUtility
Public Class frmKeHoachNamOpen_New
    ''' <summary>
    ''' Data source for the plan list, supplied by the caller and passed on unchanged to the create
    ''' form.
    ''' </summary>
    Dim mkhLop As KeHoachLop_BLL
    Private Loader As Boolean = False
    Dim mID_kh As Integer = 0

    Private mHoc_ky As Integer = 0
    Private mNam_hoc As String = ""
    Private mID_he As Integer = 0
    Private mKhoa_hoc As Integer = 0
    Private mID_khoa As Integer = 0
    Private mID_chuyen_nganh As Integer = 0
    Private misChoPhepNhinMonKhacKhoa As Boolean = False
    ''' <summary>
    ''' Holds SQL text selecting class IDs once Open succeeds, not a list of IDs. It stays "0" if
    ''' the dialog is cancelled.
    ''' </summary>
    Public mdsID_lops As String = "0"
    ''' <summary>
    ''' Set True only by a successful Open. The caller checks it to tell Open from Exit.
    ''' </summary>
    Private mOK As Boolean = False
    ''' <summary>
    ''' Replaced with a Lop_BLL scoped to the chosen year and semester each time a plan is selected.
    ''' All four filter lookups draw their lists from it.
    ''' </summary>
    Public clsLop As New Lop_BLL
    ''' <summary>
    ''' Stores the caller's context in the m fields before showing the form modally, so FromLoad and
    ''' LoadComboBox can preselect those values.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal khLop As KeHoachLop_BLL, Optional ByVal Hoc_ky As Integer = 0, Optional ByVal Nam_hoc As String = "", Optional ByVal ID_he As Integer = 0, Optional ByVal Khoa_hoc As Integer = 0, Optional ByVal ID_khoa As Integer = 0, Optional ByVal ID_chuyen_nganh As Integer = 0, Optional ByVal ID_kh As Integer = 0)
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
    Public Property ID_kh() As Integer
        Get
            Return mID_kh
        End Get
        Set(ByVal Value As Integer)
            mID_kh = Value
        End Set
    End Property
    Public Property Nam_hoc() As String
        Get
            Return mNam_hoc
        End Get
        Set(ByVal Value As String)
            mNam_hoc = Value
        End Set
    End Property
    Public Property Hoc_ky() As Integer
        Get
            Return mHoc_ky
        End Get
        Set(ByVal Value As Integer)
            mHoc_ky = Value
        End Set
    End Property
    Public Property ID_he() As Integer
        Get
            Return mID_he
        End Get
        Set(ByVal Value As Integer)
            mID_he = Value
        End Set
    End Property

    Public Property ID_chuyen_nganh() As Integer
        Get
            Return mID_chuyen_nganh
        End Get
        Set(ByVal Value As Integer)
            mID_chuyen_nganh = Value
        End Set
    End Property
    Public Property ID_khoa() As Integer
        Get
            Return mID_khoa
        End Get
        Set(ByVal Value As Integer)
            mID_khoa = Value
        End Set
    End Property
    Public Property isChoPhepNhinMonKhacKhoa() As Boolean
        Get
            Return misChoPhepNhinMonKhacKhoa
        End Get
        Set(ByVal Value As Boolean)
            misChoPhepNhinMonKhacKhoa = Value
        End Set
    End Property
    Public Property Khoa_hoc() As Integer
        Get
            Return mKhoa_hoc
        End Get
        Set(ByVal Value As Integer)
            mKhoa_hoc = Value
        End Set
    End Property
    Public Property dsID_lops() As String
        Get
            Return mdsID_lops
        End Get
        Set(ByVal Value As String)
            mdsID_lops = Value
        End Set
    End Property
    Public Property OK() As Boolean
        Get
            Return mOK
        End Get
        Set(ByVal Value As Boolean)
            mOK = Value
        End Set
    End Property
    Private Sub frmLapKeHoachNamCreate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call FromLoad()
    End Sub
    Private Sub FromLoad()
        ' With no plans yet, a placeholder row with ID_kh 0 is added so the lookup shows a message
        ' instead of an empty list.
        Dim dtTemp As DataTable = mkhLop.Load_KeHoachNam_List
        If dtTemp.Rows.Count = 0 Then
            Dim r As DataRow = dtTemp.NewRow
            r("ID_kh") = 0
            r("Nam_hoc") = "Chưa tạo kế hoạch nào"
            r("Tu_ngay") = String.Empty
            r("Den_ngay") = String.Empty
            dtTemp.Rows.Add(r)
        End If
        luNamHoc.Properties.DataSource = dtTemp
        ' Preselects the caller's plan by building the combined key, e.g. Hoc_ky 2 and Nam_hoc "N"
        ' give "2-N". Assigning it raises luNamHoc_EditValueChanged, which loads the filter lists.
        If Not String.IsNullOrEmpty(Nam_hoc) And Not String.IsNullOrEmpty(Hoc_ky) Then
            Dim ValueStr As String = String.Format("{0}-{1}", Hoc_ky, Nam_hoc)
            luNamHoc.EditValue = ValueStr
        End If
        ' Loader is False while LoadComboBox refills the lists and True once loading has finished.
        Loader = True
    End Sub


    Private Sub cmdOpen_Click(sender As System.Object, e As System.EventArgs) Handles cmdOpen.Click
        If Not ValidDate() Then
            Call Thongbao("Bạn hãy kiểm tra các lỗi nhập liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        ' The class query is built from the m fields that the lookup handlers keep current, not
        ' from the lookups themselves.
        MoKeHoachMon(mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh)
        OK = True
        Me.Close()
    End Sub

    Private Sub cmdExit_Click(sender As System.Object, e As System.EventArgs) Handles cmdExit.Click
        ' Clearing Nam_hoc and OK lets the caller tell a cancel apart from an opened plan.
        Nam_hoc = ""
        OK = False
        Me.Close()

    End Sub

    Private Sub MoKeHoachMon(ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_chuyen_nganh As Integer)
        Try
            ' Starting from "1=1" lets each condition be appended with " AND ". A value of zero or
            ' less adds no condition. For example, ID_he 2, ID_khoa 5 and the rest 0 give "1=1 AND
            ' ID_he=2 AND ID_khoa=5".
            Dim filter As String = "1=1"
            If ID_he > 0 Then
                filter &= " AND ID_he=" & ID_he.ToString
            End If
            If ID_khoa > 0 Then
                filter &= " AND ID_khoa=" & ID_khoa.ToString
            End If
            If Khoa_hoc > 0 Then
                filter &= " AND Khoa_hoc=" & Khoa_hoc.ToString
            End If
            If ID_chuyen_nganh > 0 Then
                filter &= " AND ID_chuyen_nganh=" & ID_chuyen_nganh.ToString
            End If
            ' The IDs are integers, so they are concatenated directly into the SQL text.
            dsID_lops = "SELECT ID_lop FROM STU_LOP WHERE " & filter
            ' ID_kh and Nam_hoc are read from the selected plan row, so they match what the user
            ' picked in the lookup.
            ID_kh = luNamHoc.GetSelectedDataRow("ID_kh")
            Nam_hoc = luNamHoc.GetSelectedDataRow("Nam_hoc")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub LoadComboBox()
        Try
            ' Without a chosen plan clsLop has not been rebuilt, so the lists are left untouched.
            If IsNothing(luNamHoc.EditValue) Then Exit Sub
            Loader = False
            Dim dt As New DataTable
            ' Each EditValue assigned below raises its EditValueChanged handler, which copies the
            ' value back into the m field. The faculty and major lists are narrowed as the
            ' handlers narrow them.
            luID_he.Properties.DataSource = clsLop.He_dao_tao
            ' The training system is set first because the faculty list depends on it, and the
            ' faculty is set before the major list, which needs both.
            If mID_he > 0 Then
                luID_he.EditValue = mID_he
            End If
            If mID_he > 0 Then
                luID_khoa.Properties.DataSource = clsLop.Khoa(mID_he)
            Else
                luID_khoa.Properties.DataSource = clsLop.Khoa
            End If
            If mID_khoa > 0 Then
                luID_khoa.EditValue = mID_khoa
            End If
            ' The course-year list is filled with both arguments 0, so it is not narrowed by the
            ' other choices.
            FillLuKhoahoc(luKhoaHoc, 0, 0)

            If mKhoa_hoc > 0 Then
                luKhoaHoc.EditValue = mKhoa_hoc
            End If
            ' With either ID missing, the full major list is shown instead of the narrowed one.
            If mID_khoa > 0 And mID_he > 0 Then
                luID_chuyen_nganh.Properties.DataSource = clsLop.Chuyen_nganh_dao_tao_theo_khoa(mID_khoa, mID_he)
            Else
                luID_chuyen_nganh.Properties.DataSource = clsLop.Chuyen_nganh_dao_tao
            End If
            If mID_chuyen_nganh > 0 Then
                luID_chuyen_nganh.EditValue = mID_chuyen_nganh
            End If
            Loader = True
        Catch ex As Exception
            ' Errors are shown to the user rather than raised, so a failed reload leaves the form
            ' open.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Only checks that a plan is chosen; it shows its own message and moves focus to the plan
    ''' lookup.
    ''' </summary>
    Function ValidDate() As Boolean
        Dim IsValnid As Boolean = True
        If IsNothing(luNamHoc.EditValue) Then
            Call Thongbao("Bạn phải nhập năm học !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            luNamHoc.Focus()
            IsValnid = False
        End If
        Return IsValnid
    End Function
    Private Sub luNamHoc_EditValueChanged(sender As Object, e As EventArgs) Handles luNamHoc.EditValueChanged
        Try
            If Not IsNothing(luNamHoc.EditValue) Then
                Dim Value As String = luNamHoc.EditValue
                ' Semester, year and plan ID all come from the same selected row, so they stay
                ' consistent with each other.
                mHoc_ky = luNamHoc.GetSelectedDataRow("Hoc_ky")
                mNam_hoc = luNamHoc.GetSelectedDataRow("Nam_hoc")
                mID_kh = luNamHoc.GetSelectedDataRow("ID_kh")
                ' Selects each class once that has a week plan falling inside the week range of
                ' this year and semester. Single quotes in the year are doubled (a'b becomes a''b)
                ' so the text stays one SQL literal.
                Dim filterStr As String = String.Format("SELECT DISTINCT ID_lop FROM PLAN_KeHoachLop a INNER JOIN PLAN_KeHoachTuan b ON a.ID_kh_tuan=b.ID_kh_tuan INNER JOIN PLAN_KeHoachKy c ON b.Tuan_thu>=Tu_tuan AND b.Tuan_thu<=Den_tuan WHERE Nam_hoc='{0}' AND Hoc_ky={1}", Replace(mNam_hoc, "'", "''"), mHoc_ky)
                clsLop = New Lop_BLL(mNam_hoc, filterStr)
                LoadComboBox()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    Private Sub luKhoaHoc_EditValueChanged(sender As Object, e As EventArgs) Handles luKhoaHoc.EditValueChanged
        If IsNumeric(luKhoaHoc.EditValue) Then
            ' A non-numeric value, including Nothing after Delete is pressed, becomes 0, which
            ' MoKeHoachMon treats as no filter.
            mKhoa_hoc = luKhoaHoc.EditValue

        Else
            mKhoa_hoc = 0
        End If
    End Sub
    Private Sub luID_he_EditValueChanged(sender As Object, e As EventArgs) Handles luID_he.EditValueChanged
        If IsNumeric(luID_he.EditValue) Then
            mID_he = luID_he.EditValue
            ' The faculty list is narrowed to the chosen system. Clearing the system sets mID_he
            ' to 0 but leaves the faculty list as it was.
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
        ' The major list is narrowed only when both a faculty and a system are set. Otherwise it
        ' keeps its current contents.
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

    Private Sub cmdCreate_Click(sender As Object, e As EventArgs) Handles cmdCreate.Click
        Dim f As New frmLapKeHoachNamCreate
        ' The create form gets the same data source, so FromLoad can re-read the list and show the
        ' new plan.
        f.ShowDialog(mkhLop)
        If f.OK Then
            ' Logging and reloading happen only when the create form reports success.
            Call SaveLog(731, LoaiSuKien.Them, "Tạo kế hoạch năm " & mNam_hoc)
            Call FromLoad()
            MessageBox.Show("Tạo thành công!", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub luKhoaHoc_KeyDown(sender As Object, e As KeyEventArgs) Handles luKhoaHoc.KeyDown
        ' Clearing EditValue raises luKhoaHoc_EditValueChanged, which resets mKhoa_hoc to 0 and
        ' drops the course-year filter.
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
        ' Clearing the system resets mID_he to 0 through its handler, so the class query no longer
        ' filters on it.
        If e.KeyCode = Keys.Delete Then
            luID_he.EditValue = Nothing
        End If
    End Sub

    Private Sub luID_khoa_KeyDown(sender As Object, e As KeyEventArgs) Handles luID_khoa.KeyDown
        ' Clearing the faculty resets mID_khoa to 0 through its handler, and the major list is
        ' then not re-narrowed.
        If e.KeyCode = Keys.Delete Then
            luID_khoa.EditValue = Nothing
        End If
    End Sub
End Class
