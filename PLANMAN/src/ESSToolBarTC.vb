' Four linked drop-downs choose programme type, school year, term and registration period. On
' load, the programme types come from Lop_BLL, and all periods from PLAN_HocKyDangKy_TC are read
' once into mdtKy. The year list is taken from mdtKy; choosing a year fills that year's terms, and
' choosing a term binds that year and term's periods. The loaded flag keeps the change handlers
' idle until the data is in. ToolBarSelected_ is raised when the period or programme type changes,
' or when a term has no period, so the screen can reload from the read-only properties.
Imports ESS.Bussines
Imports ESSConnect

''' <summary>
''' The tool bar of the credit-registration screens: programme type, school year, term and the
''' registration period of that term. ToolBarSelected_ is raised when the period is chosen.
''' </summary>
Public Class ESSToolBarTC
    Inherits UserControl

    Public Event ToolBarSelected_()

    Private WithEvents ToolStrip As New ToolStrip With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden, .RenderMode = ToolStripRenderMode.System}
    Public WithEvents cmbID_he As New ToolStripComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Size = New Size(150, 25)}
    Public WithEvents cmbNam_hoc As New ToolStripComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Size = New Size(100, 25)}
    Public WithEvents cmbHoc_ky As New ToolStripComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Size = New Size(60, 25)}
    Public WithEvents cmbKy_dang_ky As New ToolStripComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Size = New Size(280, 25)}
    ''' <summary>
    ''' Every registration period, newest year, term and round first; the year, term and period
    ''' lists are all filtered from this one table.
    ''' </summary>
    Private mdtKy As DataTable
    ''' <summary>
    ''' False until Load has read the data, so the handlers below do nothing while the combos are
    ''' being filled, e.g. when cmbID_he is cleared.
    ''' </summary>
    Private loaded As Boolean = False

    Public Sub New()
        ToolStrip.Items.AddRange(New ToolStripItem() {New ToolStripLabel("Hệ"), cmbID_he, New ToolStripLabel("Năm học"), cmbNam_hoc,
                                                      New ToolStripLabel("Học kỳ"), cmbHoc_ky, New ToolStripLabel("Đợt đăng ký"), cmbKy_dang_ky})
        Me.Controls.Add(ToolStrip)
        Me.Size = New Size(800, 33)
    End Sub

    Public ReadOnly Property ID_he As Integer
        Get
            ' 0 when nothing is selected or the selected value is not numeric.
            Return If(IsNumeric(cmbID_he.ComboBox.SelectedValue), CInt(cmbID_he.ComboBox.SelectedValue), 0)
        End Get
    End Property
    Public ReadOnly Property Nam_hoc As String
        Get
            Return cmbNam_hoc.Text
        End Get
    End Property
    Public ReadOnly Property Hoc_ky As Integer
        Get
            ' The term is read from the combo's text; 0 when it is empty.
            Return If(IsNumeric(cmbHoc_ky.Text), CInt(cmbHoc_ky.Text), 0)
        End Get
    End Property
    Public ReadOnly Property Ky_dang_ky As Integer
        Get
            Return If(IsNumeric(cmbKy_dang_ky.ComboBox.SelectedValue), CInt(cmbKy_dang_ky.ComboBox.SelectedValue), 0)
        End Get
    End Property

    Private Sub ESSToolBarTC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If DesignMode Then Exit Sub
        Try
            Dim clsLop As New Lop_BLL(gobjUser.dsID_lop, 0, 1, -1)
            FillCombo(cmbID_he.ComboBox, clsLop.He_dao_tao())
            cmbID_he.ComboBox.SelectedIndex = -1
            mdtKy = Connect.SelectTable("SELECT Ky_dang_ky, Dot, Hoc_ky, Nam_hoc, N'Đợt ' + CONVERT(nvarchar, Dot) AS Ten_dot FROM PLAN_HocKyDangKy_TC ORDER BY Nam_hoc DESC, Hoc_ky DESC, Dot DESC", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Years are added in the query's order, newest first, each only once.
            For Each nam As String In mdtKy.AsEnumerable().Select(Function(r) r("Nam_hoc").ToString()).Distinct()
                cmbNam_hoc.Items.Add(nam)
            Next
            ' loaded is set before the first year is selected, so that selection runs the handlers
            ' that fill the terms and then the periods.
            loaded = True
            If cmbNam_hoc.Items.Count > 0 Then cmbNam_hoc.SelectedIndex = 0
        Catch ex As Exception
            ' If loading fails, the message is shown and loaded may stay False, leaving all
            ' handlers inactive.
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbNam_hoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNam_hoc.SelectedIndexChanged
        If Not loaded Then Exit Sub
        ' The term list is rebuilt for the chosen year; selecting its first item runs cmbHoc_ky's
        ' handler.
        cmbHoc_ky.Items.Clear()
        For Each ky As String In mdtKy.AsEnumerable().Where(Function(r) r("Nam_hoc").ToString() = Nam_hoc).Select(Function(r) r("Hoc_ky").ToString()).Distinct()
            cmbHoc_ky.Items.Add(ky)
        Next
        If cmbHoc_ky.Items.Count > 0 Then cmbHoc_ky.SelectedIndex = 0
    End Sub

    Private Sub cmbHoc_ky_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHoc_ky.SelectedIndexChanged
        If Not loaded Then Exit Sub
        ' Filters mdtKy on year and term, with any quote in the year doubled for the filter
        ' expression, and sorts the rounds by Dot.
        Dim dv As New DataView(mdtKy, "Nam_hoc = '" & Nam_hoc.Replace("'", "''") & "' AND Hoc_ky = " & Hoc_ky, "Dot", DataViewRowState.CurrentRows)
        ' ToTable gives the combo its own copy of the matching rows to bind to.
        cmbKy_dang_ky.ComboBox.DataSource = dv.ToTable()
        cmbKy_dang_ky.ComboBox.DisplayMember = "Ten_dot"
        cmbKy_dang_ky.ComboBox.ValueMember = "Ky_dang_ky"
        ' With no period for the term, the selection does not change, so the event is raised here
        ' and the screen still refreshes with Ky_dang_ky 0.
        If cmbKy_dang_ky.Items.Count = 0 Then RaiseEvent ToolBarSelected_()
    End Sub

    ''' <summary>
    ''' A single handler serves both the period and the programme-type combo.
    ''' </summary>
    Private Sub cmbKy_dang_ky_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbKy_dang_ky.SelectedIndexChanged, cmbID_he.SelectedIndexChanged
        If Not loaded Then Exit Sub
        RaiseEvent ToolBarSelected_()
    End Sub
End Class
