' Shows the classes as a four-level checkbox tree (ID_he, Khoa_hoc, ID_chuyen_nganh, then class)
' and exposes the selected and checked IDs through read-only properties. HienThi_ESSTreeView loads
' the classes the current user may access, fills the search box's autocomplete list and calls
' TreeView_Lop to build the nodes. Each node's Tag joins the IDs of its own level and every level
' above with "#". On selection, trvLop_AfterSelect parses that Tag, sets the shared fields behind
' the properties, collects the checked class IDs and only then raises TreeNodeSelected_, so
' handlers can read the properties inside the event.
Imports ESS.Bussines

Public Class TreeViewLopHanhChinhWithCheckbox
    Public Event TreeNodeSelected_()
    ''' <summary>
    ''' Table that the selection handler scans through dtLop; it is set by HienThi_ESSTreeView or by
    ''' the dtLop setter.
    ''' </summary>
    Private mdtLop As DataTable

    Private mID_he As Integer = 0
    Private mID_lop As Integer = 0
    Private mID_khoa As Integer = 0
    Private mKhoa_hoc As Integer = 0
    Private mID_chuyen_nganh As Integer = 0
    Private mNien_khoa As String = ""
    ''' <summary>
    ''' Selecting an ID_he or Khoa_hoc node resets these lists to "0"; a specialization node with no
    ''' matching rows leaves them as "".
    ''' </summary>
    Private mID_lop_list As String = "0"
    ''' <summary>
    ''' Stays "0" until the first selection or CallReloadChecked, and becomes "" when no class is
    ''' checked.
    ''' </summary>
    Private mID_lop_chon As String = "0"
    Private mID_dt_list As String = "0"
    ''' <summary>
    ''' Starts as a node that is not in the tree, so the first restore of BackColor changes nothing
    ''' visible.
    ''' </summary>
    Private mNode As New TreeNode
    Private Sub trvLop_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles trvLop.AfterSelect
        If e.Node Is Nothing Then Exit Sub

        ' Tag part counts by level: 1 for ID_he, 2 for Khoa_hoc, 3 for specialization and 5 for a
        ' class.
        Dim strNodeTag As String() = Split(e.Node.Tag, "#")

        ' Restores the previously highlighted node before the new one takes over the highlight.
        mNode.BackColor = trvLop.BackColor
        mNode = e.Node
        mNode.BackColor = Color.DeepSkyBlue
        e.Node.BackColor = Color.FromArgb(100, 0, 102, 204)
        'Check Selected Node is not class and select all class child
        If strNodeTag.Length <= 2 Then
            ' Lower-level IDs are cleared, but mNien_khoa, mID_lop and Ten_lop keep their values
            ' from earlier selections.
            If strNodeTag.Length >= 1 Then mID_he = CInt(strNodeTag(0)) Else mID_he = 0
            If strNodeTag.Length >= 2 Then mKhoa_hoc = CInt(strNodeTag(1)) Else mKhoa_hoc = 0
            mID_chuyen_nganh = 0
            mID_lop_list = "0"
            mID_dt_list = "0"
            mID_khoa = 0
        ElseIf strNodeTag.Length <= 3 Then
            'Select all last Nodes
            mID_he = strNodeTag(0)
            mKhoa_hoc = strNodeTag(1)
            mID_chuyen_nganh = strNodeTag(2)
            mID_lop_list = ""
            mID_dt_list = ""
            ' Collects every class under the specialization; mNien_khoa and mID_khoa end up with
            ' the values of the last matching row.
            For i As Integer = 0 To dtLop.Rows.Count - 1
                If dtLop.Rows(i)("ID_he").ToString = mID_he And dtLop.Rows(i)("Khoa_hoc").ToString = mKhoa_hoc And dtLop.Rows(i)("ID_chuyen_nganh").ToString = mID_chuyen_nganh Then
                    mNien_khoa = dtLop.Rows(i)("Nien_khoa").ToString
                    mID_khoa = CInt(dtLop.Rows(i)("ID_khoa").ToString)
                    mID_lop_list &= dtLop.Rows(i)("ID_lop").ToString & ","
                    ' Each entry ends with a comma, so a leading comma makes an exact match, e.g.
                    ' list "5,7," becomes ",5,7,", which contains ",7," but not ",75,".
                    If InStr("," & mID_dt_list, "," & dtLop.Rows(i)("ID_dt").ToString & ",") <= 0 Then
                        mID_dt_list &= dtLop.Rows(i)("ID_dt").ToString & ","
                    End If
                End If
            Next
            ' Drops the trailing comma, e.g. "3,8," becomes "3,8".
            If mID_lop_list <> "" Then mID_lop_list = Mid(mID_lop_list, 1, Len(mID_lop_list) - 1)
            If mID_dt_list <> "" Then mID_dt_list = Mid(mID_dt_list, 1, Len(mID_dt_list) - 1)
            'Check selected node is class
        Else
            'Select all last node
            mID_lop_list = strNodeTag(3).ToString
            mID_dt_list = strNodeTag(4).ToString

            For i As Integer = 0 To dtLop.Rows.Count - 1
                If dtLop.Rows(i)("ID_lop").ToString = strNodeTag(3).ToString Then
                    mNien_khoa = dtLop.Rows(i)("Nien_khoa").ToString
                    mID_he = CInt(dtLop.Rows(i)("ID_he").ToString)
                    mID_khoa = CInt(dtLop.Rows(i)("ID_khoa").ToString)
                    mKhoa_hoc = CInt(dtLop.Rows(i)("Khoa_hoc").ToString)
                    mID_chuyen_nganh = CInt(dtLop.Rows(i)("ID_chuyen_nganh").ToString)
                    mID_lop = dtLop.Rows(i)("ID_lop")
                    Ten_lop = dtLop.Rows(i)("Ten_lop").ToString
                End If
            Next
        End If
        'Get Checked ID_lop
        Dim aryCheckNodes As New ArrayList
        aryCheckNodes = trvLop.GetCheckedNodeChildsData
        Dim listOfIDLop As New List(Of String)
        For Each node As TreeNode In aryCheckNodes
            Dim arrNodeTag() = node.Tag.ToString.Split("#")
            ' Only class nodes have four or more Tag parts, so checked parent nodes add nothing,
            ' and each ID_lop is kept once.
            If arrNodeTag.Length >= 4 Then
                Dim idLop = arrNodeTag(3)
                If Not (listOfIDLop.Contains(idLop)) Then
                    listOfIDLop.Add(idLop)
                End If
            End If
        Next
        mID_lop_chon = String.Join(",", listOfIDLop)
        ' Raised only after every field is updated, so handlers see a consistent selection.
        RaiseEvent TreeNodeSelected_()
    End Sub
    ''' <summary>
    ''' Recomputes mID_lop_chon the same way as the selection handler but raises no event; callers
    ''' use it when checks change without a new selection.
    ''' </summary>
    Public Sub CallReloadChecked()
        'Get Checked ID_lop
        Dim aryCheckNodes As New ArrayList
        aryCheckNodes = trvLop.GetCheckedNodeChildsData
        Dim listOfIDLop As New List(Of String)
        For Each node As TreeNode In aryCheckNodes
            Dim arrNodeTag() = node.Tag.ToString.Split("#")
            If arrNodeTag.Length >= 4 Then
                Dim idLop = arrNodeTag(3)
                If Not (listOfIDLop.Contains(idLop)) Then
                    listOfIDLop.Add(idLop)
                End If
            End If
        Next
        mID_lop_chon = String.Join(",", listOfIDLop)
    End Sub
#Region "DANH MỤC LỚP"
    Public Sub HienThi_ESSTreeView()
        If Me.trvLop IsNot Nothing Then
            ' The leading "0" keeps the list non-empty, e.g. "0,12,15" for two accessible classes.
            Dim idLopAccess As String = "0"
            For i As Integer = 0 To gobjUser.LopAaccess.Count - 1
                idLopAccess &= "," & gobjUser.LopAaccess.UsersLopAcess(i).ToString
            Next
            Dim Lop As New Lop_BLL(idLopAccess)
            mdtLop = Lop.Danh_sach_lop_dang_hoc()
            Dim acs As New AutoCompleteStringCollection()
            For k = 0 To mdtLop.Rows.Count - 1
                Dim tenLop As String = mdtLop.Rows(k)("Ten_lop")
                acs.Add(tenLop)
            Next
            ' Autocomplete offers every Ten_lop, which btnSearch_Click then matches by exact text.
            txtTimKiem.AutoCompleteCustomSource = acs
            TreeView_Lop(trvLop, mdtLop)
        End If
    End Sub

    ''' <summary>
    ''' Rows must arrive grouped by ID_he, then Khoa_hoc, then ID_chuyen_nganh, because a new parent
    ''' node is created whenever one of these changes from the previous row. The I_ counters hold
    ''' the index of the current node at each level.
    ''' </summary>
    Protected Sub TreeView_Lop(ByVal trvLop As TreeView, ByVal dtLop As DataTable, Optional ByVal SelectAll As Boolean = False)
        trvLop.Nodes.Clear()
        Dim ID_he_last As Integer = 0
        Dim Khoa_hoc_last As Integer = 0
        Dim ID_chuyen_nganh_last As Integer = 0
        Dim I_he As Integer = -1
        Dim I_khoa_hoc As Integer = -1
        Dim I_chuyen_nganh As Integer = -1
        Dim I_lop As Integer = -1
        Dim checked As Boolean = False
        Dim nodeTemp As TreeNode = Nothing
        For Each dr As DataRow In dtLop.Rows
            ' A change at any level creates that node, resets the lower "last" values and jumps
            ' back into the next check down. A new ID_he therefore cascades into a new Khoa_hoc
            ' node, a new specialization node and the class node.
            If ID_he_last = dr("ID_he") Then
TTT:
                If Khoa_hoc_last = dr("Khoa_hoc") Then
TTT1:
                    If ID_chuyen_nganh_last = dr("ID_chuyen_nganh") Then
TTT2:
                        '4 is class Node index
                        'Add the ID_lop to the tag
                        trvLop.Nodes(I_he).Nodes(I_khoa_hoc).Nodes(I_chuyen_nganh).Nodes.Add(dr("Ten_lop"))
                        ' I_lop points at the node just added and is advanced afterwards, so it
                        ' always equals the child count before the next Add.
                        trvLop.Nodes(I_he).Nodes(I_khoa_hoc).Nodes(I_chuyen_nganh).Nodes(I_lop).Tag = dr("ID_he") & "#" & dr("Khoa_hoc") & "#" & dr("ID_chuyen_nganh") & "#" & dr("ID_lop") & "#" & dr("ID_dt")
                        I_lop += 1
                    Else
TTT3:
                        I_chuyen_nganh += 1
                        trvLop.Nodes(I_he).Nodes(I_khoa_hoc).Nodes.Add("C.Ngành: " & dr("Chuyen_nganh"))
                        trvLop.Nodes(I_he).Nodes(I_khoa_hoc).Nodes(I_chuyen_nganh).Tag = dr("ID_he") & "#" & dr("Khoa_hoc") & "#" & dr("ID_chuyen_nganh")
                        ' The first class under a new specialization goes in at index 0.
                        I_lop = 0
                        GoTo TTT2
                    End If
                Else
TTT4:
                    I_khoa_hoc += 1
                    trvLop.Nodes(I_he).Nodes.Add("Khoá: " & dr("Khoa_hoc"))
                    trvLop.Nodes(I_he).Nodes(I_khoa_hoc).Tag = dr("ID_he") & "#" & dr("Khoa_hoc")
                    I_chuyen_nganh = -1
                    ' Zero marks "no previous value", so the next check always adds a
                    ' specialization node; this assumes IDs are never 0.
                    ID_chuyen_nganh_last = 0
                    GoTo TTT1
                End If
            Else
TTT5:
                I_he += 1
                trvLop.Nodes.Add("Hệ: " & dr("Ten_he"))
                trvLop.Nodes(I_he).Tag = dr("ID_he")
                trvLop.Nodes(I_he).Expand()
                I_khoa_hoc = -1
                ' Reset to 0 so the jump to TTT always adds a Khoa_hoc node under the new ID_he.
                Khoa_hoc_last = 0
                GoTo TTT
            End If
            ' Remembered only after all nodes for this row exist, so the next row is compared with
            ' this one.
            ID_he_last = CInt(dr("ID_he"))
            Khoa_hoc_last = CInt(dr("khoa_hoc"))
            ID_chuyen_nganh_last = CInt(dr("ID_chuyen_nganh"))
        Next
    End Sub

    Public Sub FocusANode(tenLop As String)
        Try
            ' The search walks the fourth level of the tree by exact node text.
            Dim nodes As TreeNode() = trvLop.Nodes.Find(tenLop, True)
            For Each node As TreeNode In trvLop.Nodes
                For Each node_lev2 As TreeNode In node.Nodes
                    For Each node_lev3 As TreeNode In node_lev2.Nodes
                        For Each node_lev4 As TreeNode In node_lev3.Nodes
                            If node_lev4.Text = tenLop Then
                                ' Setting SelectedNode fires AfterSelect, which updates every
                                ' property and raises TreeNodeSelected_; when several classes
                                ' share the name, the last one found stays selected.
                                trvLop.SelectedNode = node_lev4
                            End If
                        Next
                    Next
                Next
            Next
        Catch ex As Exception
            Thongbao(ex.ToString)
        End Try
    End Sub

    Private Sub txtTimKiem_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTimKiem.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the search box runs the same search as the button; the handler ignores its
            ' arguments.
            btnSearch_Click(Nothing, Nothing)
        End If
    End Sub
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        FocusANode(txtTimKiem.Text.Trim)
    End Sub

#End Region

#Region "THUỘC TÍNH"
    Public Property Ten_lop As String = ""
    Public Property dtLop As DataTable
        Set(value As DataTable)
            ' Only replaces the table that selections are looked up in; the tree is not rebuilt.
            mdtLop = value
        End Set
        Get
            Return mdtLop
        End Get
    End Property
    Public ReadOnly Property ID_he As Integer
        Get
            Return mID_he
        End Get
    End Property
    Public ReadOnly Property ID_khoa As Integer
        Get
            Return mID_khoa
        End Get
    End Property
    Public ReadOnly Property Khoa_hoc As Integer
        Get
            Return mKhoa_hoc
        End Get
    End Property
    Public ReadOnly Property ID_chuyen_nganh As Integer
        Get
            Return mID_chuyen_nganh
        End Get
    End Property
    Public ReadOnly Property Nien_khoa As String
        Get
            Return mNien_khoa
        End Get
    End Property
    Public ReadOnly Property ID_lop_list As String
        Get
            Return mID_lop_list
        End Get
    End Property
    Public ReadOnly Property ID_lop As String
        Get
            ' Comes from the last class node selected and is not cleared when a higher-level node
            ' is selected.
            Return mID_lop
        End Get
    End Property
    Public ReadOnly Property ID_lop_chon As String
        Get
            Return mID_lop_chon
        End Get
    End Property
    Public ReadOnly Property ID_dt_list As String
        Get
            Return mID_dt_list
        End Get
    End Property

    'Tieu_de => lớp nếu select lớp or khóa nếu là khóa => hệ nếu là hệ
    Public ReadOnly Property Tieu_de As String
        Get
            Dim title_ As String = ""
            '0 là Hệ khác 0 (is class index)
            Dim path() As String = Split(Me.trvLop.SelectedNode.FullPath(), "\")
            If path.Length > 3 Then  'Là Lớp
                title_ = "Lớp: " & path(3)
            Else 'Khác Lớp
                For j As Integer = 0 To path.Length - 1
                    title_ &= path(j) & ", "
                Next
                If title_ <> "" Then title_ = Mid(title_, 1, Len(title_) - 2)
            End If
            Return title_
        End Get
    End Property
    Public ReadOnly Property Tieu_de_KhoaHoc As String
        Get
            Dim title_ As String = ""
            '0 là Hệ khác 0 (is class index)
            Dim path() As String = Split(Me.trvLop.SelectedNode.FullPath(), "\")
            If path.Length > 3 Then  'Là Lớp
                title_ = "Lớp: " & path(3)
            ElseIf path.Length > 1 Then 'Khóa
                ' Starts at index 2, so a specialization node yields its own text, while ID_he and
                ' Khoa_hoc nodes yield "".
                For j As Integer = 2 To path.Length - 1
                    title_ &= path(j) & ", "
                Next
                If title_ <> "" Then title_ = Mid(title_, 1, Len(title_) - 2)
            End If
            Return title_
        End Get
    End Property
    Public ReadOnly Property Tieu_de_Lop As String
        Get
            Dim title_ As String = ""
            '0 là Hệ khác 0 (is class index)
            Dim path() As String = Split(Me.trvLop.SelectedNode.FullPath(), "\")
            If path.Length > 3 Then  'Là Lớp
                ' Adds the specialization text after the class name, e.g. "Lớp: L1 C.Ngành: B";
                ' any node above class level gives "".
                title_ = "Lớp: " & path(3) & " " & path(2)
                Return title_
            Else
                Return title_
            End If
        End Get
    End Property
#End Region
End Class
