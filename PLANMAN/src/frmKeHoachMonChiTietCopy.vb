' Dialog that collects a source class and a set of target classes for a copy. The caller passes
' filter values through the ShowDialog overload, and Load uses them to fill the combos. Copy
' validates the choices, stores them in ID_lop1, ID_lop2 and ListID_lop_copy, sets Copy to True
' and closes. Exit closes with Copy False, so the caller should check Copy before reading the IDs.
Imports ESS.Bussines
Public Class frmKeHoachMonChiTietCopy
    Dim Loader As Boolean = False
    Dim mID_lop1 As Integer = 0
    Dim mID_lop2 As Integer = 0
    Dim mID_lop As Integer = 0
    Dim mID_he As Integer = 0
    Dim mKhoa_hoc As Integer = 0
    Dim mID_chuyen_nganh As Integer = 0
    Dim mCopy As Boolean = False
    ''' <summary>
    ''' Replaced with a new empty list on every Load, so a list assigned before the dialog is shown
    ''' is discarded.
    ''' </summary>
    Dim mListID_lop_copy As List(Of Integer)

    Private Sub LoadComboBox()
        Try
            Dim objBll As New Lop_BLL
            ' Each combo gets its own view from a separate call, so the two combos are bound to
            ' distinct sources.
            Dim dtTable As DataView = objBll.Danh_sach_lop_dang_hoc("0").DefaultView
            Dim dtTableList As DataView = objBll.Danh_sach_lop_dang_hoc("0").DefaultView
            ' Starting from "1=1" lets every condition be appended with AND, and a zero argument
            ' adds no condition. For example, mID_he=2 with the other two at 0 gives "1=1 AND
            ' ID_he=2".
            Dim FilterString As String = "1=1"
            If mID_he > 0 Then
                FilterString += " AND ID_he=" & mID_he.ToString
            End If
            If mKhoa_hoc > 0 Then
                FilterString += " AND Khoa_hoc=" & mKhoa_hoc.ToString
            End If
            If mID_chuyen_nganh > 0 Then
                FilterString += " AND ID_chuyen_nganh=" & mID_chuyen_nganh.ToString
            End If
            dtTable.RowFilter = FilterString
            dtTableList.RowFilter = FilterString
            FillCombo(cmbID_lop1, dtTable, "ID_lop", "Ten_lop")
            FillCombo(cmbID_lop2, dtTableList, "ID_lop", "Ten_lop")

            cmbLopList.Properties.DataSource = dtTableList.ToTable()
            cmbLopList.Properties.ValueMember = "ID_lop"
            cmbLopList.Properties.DisplayMember = "Ten_lop"
            cmbID_lop1.SelectedValue = mID_lop
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' A value of "-1" from the multi-select list counts as nothing chosen. The list value is
    ''' comma-separated, so with source 5 and targets "3, 5" the trimmed "5" matches and validation
    ''' fails.
    ''' </summary>
    Public Function ValidDate() As Boolean
        Dim bReturn As Boolean = True
        If cmbID_lop1.SelectedIndex < 0 Or GetSelectedValue(cmbLopList) = "-1" Then
            Thongbao("Bạn phải chọn từ lớp, đến lớp để sao chép !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            cmbID_lop1.Focus()
            bReturn = False
        ElseIf Array.Exists(GetSelectedValue(cmbLopList).Split(","c), Function(s As String) s.Trim() = cmbID_lop1.SelectedValue.ToString) Then
            Thongbao("Bạn phải chọn 2 lớp khác nhau để sao chép !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            cmbID_lop1.Focus()
            bReturn = False
        End If
        Return bReturn
    End Function
    ''' <summary>
    ''' The filters must be stored before MyBase.ShowDialog, because Load runs during that call and
    ''' reads them.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal ID_he As Integer, ByVal Khoa_hoc As Integer, ByVal ID_chuyen_nganh As Integer, ByVal ID_lop As Integer)
        mID_he = ID_he
        mKhoa_hoc = Khoa_hoc
        mID_chuyen_nganh = ID_chuyen_nganh
        mID_lop = ID_lop
        MyBase.ShowDialog()
    End Sub

    Private Sub frmKeHoachMonChiTietCopy_Load(sender As Object, e As EventArgs) Handles Me.Load
        ListID_lop_copy = New List(Of Integer)
        LoadComboBox()
        Loader = True
    End Sub

    Private Sub cmdCopy_Click(sender As Object, e As EventArgs) Handles cmdCopy.Click
        If ValidDate() Then
            ID_lop1 = CInt(cmbID_lop1.SelectedValue)
            ID_lop2 = CInt(cmbID_lop2.SelectedValue)

            Dim list_lop As String = GetSelectedValue(cmbLopList)
            Dim ListArr As String()
            ListArr = list_lop.Split(","c)
            For I As Integer = 0 To ListArr.Length - 1
                ' Only positive numeric entries are kept, so "3,-1,x,7" adds 3 and 7.
                If IsNumeric(ListArr(I)) AndAlso CDbl(ListArr(I)) > 0 Then
                    mListID_lop_copy.Add(CInt(ListArr(I)))
                End If
            Next
            Copy = True
            Me.Close()
        End If
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Copy = False
        Me.Close()
    End Sub

    Public Property ID_lop1() As Integer
        Get
            Return mID_lop1
        End Get
        Set(ByVal Value As Integer)
            mID_lop1 = Value
        End Set
    End Property

    Public Property ID_lop2() As Integer
        Get
            Return mID_lop2
        End Get
        Set(ByVal Value As Integer)
            mID_lop2 = Value
        End Set
    End Property

    Public Property ListID_lop_copy() As List(Of Integer)
        Get
            Return mListID_lop_copy
        End Get
        Set(ByVal Value As List(Of Integer))
            mListID_lop_copy = Value
        End Set
    End Property
    ''' <summary>
    ''' Set only by the two buttons, to True by Copy and False by Exit, and read by the caller after
    ''' the dialog returns.
    ''' </summary>
    Public Property Copy() As Boolean
        Get
            Return mCopy
        End Get
        Set(ByVal Value As Boolean)
            mCopy = Value
        End Set
    End Property

End Class
