' Shows the classrooms as a four-level tree of training site, building, floor and room, and
' reports which part the user picked. HienThi_ESSTreeView queries the rooms into mdtPhongHoc,
' feeds the room numbers to the search box's autocomplete list and has TreeViewPhong build the
' nodes, each tagged with its ancestors' IDs joined by "#". When a node is selected,
' trvPhong_AfterSelect splits that tag, sets the ID fields that the public properties expose, and
' raises TreeNodeSelected_ so the host can read them. Searching and SetNodeSelect act by selecting
' a node, so they go through the same handler. isExitTreeView answers from the loaded table
' without touching the tree.
Imports ESSConnect

Public Class TreeViewPhongHoc
    ''' <summary>
    ''' Rows from the latest load, or assigned through dtPhongHoc. Tree building, the AfterSelect ID
    ''' lookups and isExitTreeView all read this table, so it must be loaded before a floor or room
    ''' is selected.
    ''' </summary>
    Private mdtPhongHoc As DataTable
    ''' <summary>
    ''' IDs of the last selected node. For a site, building or floor node, the levels below it are
    ''' set to 0.
    ''' </summary>
    Private mID_phong, mID_co_so, mID_nha, mID_tang As Integer
    ''' <summary>
    ''' Holds "0" for a site or building, the floor's room IDs joined by commas for a floor, or the
    ''' room's own ID for a room.
    ''' </summary>
    Dim mID_phongs As String
    Private misExitTreeView As Boolean = False
    ''' <summary>
    ''' Node currently painted as selected. It starts as a detached node, so the first reset in
    ''' AfterSelect changes nothing in the tree.
    ''' </summary>
    Dim mNode As New TreeNode
    ''' <summary>
    ''' Raised at the end of AfterSelect after every ID field is updated, so handlers can read the
    ''' properties directly.
    ''' </summary>
    Event TreeNodeSelected_()
    Private Sub trvPhong_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles trvPhong.AfterSelect
        If e.Node Is Nothing Then
            Return
        End If
        ' The number of tag parts gives the level, as written by TreeViewPhong: 1 for a site, 2
        ' for a building, 3 for a floor and 4 for a room.
        Dim NodeString As String() = Split(e.Node.Tag, "#")
        ' Restores the old node's background before highlighting the new one, so only one node
        ' stays highlighted.
        mNode.BackColor = trvPhong.BackColor
        mNode = e.Node
        mNode.BackColor = Color.DeepSkyBlue
        e.Node.BackColor = Color.FromArgb(100, 0, 102, 204)

        ' Site and building nodes fill missing parts with 0. For example, tag "2#7" gives site 2,
        ' building 7, floor 0 and room 0.
        If NodeString.Length <= 2 Then
            If NodeString.Length >= 1 Then mID_co_so = NodeString(0) Else mID_co_so = 0
            If NodeString.Length >= 2 Then mID_nha = NodeString(1) Else mID_nha = 0
            mID_tang = 0
            mID_phong = 0
            mID_phongs = "0"
        ElseIf NodeString.Length <= 3 Then
            mID_co_so = NodeString(0)
            mID_nha = NodeString(1)
            mID_tang = NodeString(2)
            mID_phong = 0
            mID_phongs = "0"
            For Each r As DataRow In mdtPhongHoc.Rows
                If (r("ID_co_so").ToString() = mID_co_so And r("ID_nha").ToString() = mID_nha And r("ID_tang").ToString() = mID_tang) Then
                    mID_phongs &= r("ID_phong").ToString & ","
                End If
            Next
            ' Drops the comma left after the last appended room ID.
            If mID_phongs <> "" Then mID_phongs = Mid(mID_phongs, 1, Len(mID_phongs) - 1)
        Else
            ' Room node: the fourth tag part is the room ID, and the matching row supplies the
            ' other IDs. If no row matches, those fields keep their values from the previous
            ' selection.
            mID_phongs = NodeString(3).ToString
            For Each r As DataRow In mdtPhongHoc.Rows
                If r("ID_phong").ToString() = NodeString(3).ToString Then
                    mID_co_so = r("ID_co_so").ToString()
                    mID_nha = r("ID_nha").ToString()
                    mID_tang = r("ID_tang").ToString()
                    mID_phong = r("ID_phong").ToString()
                End If
            Next
        End If
        RaiseEvent TreeNodeSelected_()
    End Sub

    ''' <summary>
    ''' Does nothing when trvPhong is Nothing.
    ''' </summary>
    Public Sub HienThi_ESSTreeView()
        If trvPhong IsNot Nothing Then
            Dim sSQL As String
            sSQL = "SELECT DISTINCT a.ID_co_so, a.ID_nha, a.ID_tang, a.So_phong, a.ID_phong, b.Ten_co_so, d.Ten_nha, c.Ma_tang, c.Ten_tang " & vbNewLine
            ' The inner joins keep only rooms whose site, floor and building rows exist, and
            ' DISTINCT drops repeated rows.
            sSQL &= "FROM dbo.dmPhongHoc a JOIN  " & vbNewLine
            sSQL &= "dbo.dmCoSoDaoTao b ON b.ID_co_so = a.ID_co_so JOIN " & vbNewLine
            sSQL &= "dbo.dmTang c ON c.ID_TANG = a.ID_tang JOIN  " & vbNewLine
            sSQL &= "dbo.dmToaNha d ON d.ID_nha = a.ID_nha LEFT JOIN  " & vbNewLine
            sSQL &= "dbo.dmLoaiPhong e ON e.ID_loai_phong = a.ID_loai_phong LEFT JOIN  " & vbNewLine
            sSQL &= "dbo.dmHinhThucThi f ON f.ID_hinh_thuc = a.ID_hinh_thuc " & vbNewLine
            sSQL &= "WHERE 1=1 " & vbNewLine
            ' Sorting by each name and then by its ID keeps the rows of each site, building and
            ' floor adjacent, even when two of them share a name. TreeViewPhong's grouping relies
            ' on this order.
            sSQL &= "ORDER BY b.Ten_co_so, a.ID_co_so, d.Ten_nha, a.ID_nha, c.Ten_tang, a.ID_tang, a.So_phong"
            mdtPhongHoc = Connect.SelectTable(sSQL)
            ' A room number is added once per row, so numbers repeated on other floors are added
            ' again.
            Dim AutoList As New AutoCompleteStringCollection
            For i As Integer = 0 To mdtPhongHoc.Rows.Count - 1 Step 1
                Dim nextValue As String = mdtPhongHoc.Rows(i).Item("So_phong")
                AutoList.Add(nextValue)
            Next
            txtTimKiem.AutoCompleteCustomSource = AutoList

            TreeViewPhong(trvPhong, mdtPhongHoc)
        End If
    End Sub

    ''' <summary>
    ''' Builds the tree from mdtPhongHoc in one pass. The four index variables track the position of
    ''' the current site, building, floor and room nodes, so each new child is added under the right
    ''' parent.
    ''' </summary>
    Private Sub TreeViewPhong(ByVal trvLop As Windows.Forms.TreeView, ByVal dtPhong As DataTable, Optional ByVal SelectAll As Boolean = False)

        ' Clears first, so a second call replaces the tree rather than appending to it.
        trvPhong.Nodes.Clear()
        Dim objit As DataRow
        Dim mID_co_so_old As Integer = 0
        Dim mID_tang_old As Integer = 0
        Dim mID_nha_old As Integer = 0
        Dim mNhomIndex As Integer = -1
        Dim mLopIndex As Integer = -1
        Dim mChuyenNganhIndex As Integer = 0
        Dim mPhongIndex As Integer = 0

        ' With no table loaded, the tree stays empty.
        If mdtPhongHoc Is Nothing Then Exit Sub

        ' Building a new node only when the site, building or floor ID differs from the previous
        ' row assumes each group's rows are adjacent, which the ORDER BY in
        ' HienThi_ESSTreeView provides. Zero means "no previous row", so the first row always
        ' opens new nodes.
        For Each objit In mdtPhongHoc.Rows
            If mID_co_so_old <> objit("ID_co_so") Then
                mNhomIndex += 1
                trvPhong.Nodes.Add("Cơ sở đào tạo: " & objit("Ten_co_so"))
                trvPhong.Nodes.Item(mNhomIndex).Tag = objit("ID_co_so")
                trvPhong.Nodes.Item(mNhomIndex).ImageIndex = 0
                trvPhong.Nodes.Item(mNhomIndex).SelectedImageIndex = 0
                ' A new site resets the building index and the previous building ID. The first
                ' building under it then always gets a new node, even if its ID equals the last
                ' building of the previous site.
                mLopIndex = -1
                mID_nha_old = 0
            End If
            If mID_nha_old <> objit("ID_nha") Then
                mLopIndex += 1
                trvPhong.Nodes.Item(mNhomIndex).Nodes.Add("Nhà: " & objit("Ten_nha"))
                trvPhong.Nodes.Item(mNhomIndex).Nodes.Item(mLopIndex).Tag = objit("ID_co_so") & "#" & objit("ID_nha")
                trvPhong.Nodes.Item(mNhomIndex).Nodes.Item(mLopIndex).ImageIndex = 1
                trvPhong.Nodes.Item(mNhomIndex).Nodes.Item(mLopIndex).SelectedImageIndex = 1
                ' A new building likewise resets the floor tracking, so its first floor always
                ' opens a new node.
                mChuyenNganhIndex = -1
                mID_tang_old = 0
            End If
            If mID_tang_old <> objit("ID_tang") Then
                mChuyenNganhIndex += 1
                Dim hienThiTang As String = ""
                ' A floor name that already contains "TẦNG" (checked upper-cased), such as "Tầng
                ' 3", is shown as it is. Otherwise the code is prefixed, so Ma_tang "3" shows as
                ' "Tầng: 3".
                If objit("Ten_tang").ToString().ToUpper().Contains("TẦNG") Then
                    hienThiTang = objit("Ten_tang").ToString()
                Else
                    hienThiTang = String.Format("Tầng: {0}", objit("Ma_tang").ToString())
                End If
                trvPhong.Nodes.Item(mNhomIndex).Nodes.Item(mLopIndex).Nodes.Add(hienThiTang)
                trvPhong.Nodes.Item(mNhomIndex).Nodes.Item(mLopIndex).Nodes.Item(mChuyenNganhIndex).Tag = objit("ID_co_so") & "#" & objit("ID_nha") & "#" & objit("ID_tang")
                trvPhong.Nodes.Item(mNhomIndex).Nodes.Item(mLopIndex).Nodes.Item(mChuyenNganhIndex).ImageIndex = 2
                trvPhong.Nodes.Item(mNhomIndex).Nodes.Item(mLopIndex).Nodes.Item(mChuyenNganhIndex).SelectedImageIndex = 2
                mPhongIndex = -1
            End If
            ' Each row adds exactly one room leaf.
            mPhongIndex += 1
            trvPhong.Nodes(mNhomIndex).Nodes(mLopIndex).Nodes.Item(mChuyenNganhIndex).Nodes.Add(objit("So_phong"))
            trvPhong.Nodes.Item(mNhomIndex).Nodes.Item(mLopIndex).Nodes.Item(mChuyenNganhIndex).Nodes.Item(mPhongIndex).Tag = objit("ID_co_so") & "#" & objit("ID_nha") & "#" & objit("ID_tang") & "#" & objit("ID_phong")
            ' Room nodes show image 5, and image 6 while selected.
            trvPhong.Nodes.Item(mNhomIndex).Nodes.Item(mLopIndex).Nodes.Item(mChuyenNganhIndex).Nodes.Item(mPhongIndex).ImageIndex = 5
            trvPhong.Nodes.Item(mNhomIndex).Nodes.Item(mLopIndex).Nodes.Item(mChuyenNganhIndex).Nodes.Item(mPhongIndex).SelectedImageIndex = 6
            ' Remembers this row's IDs for the next row's comparisons.
            mID_co_so_old = objit("ID_co_so")
            mID_nha_old = objit("ID_nha")
            mID_tang_old = objit("ID_tang")
        Next
    End Sub

    ''' <summary>
    ''' Tells whether the loaded table has any room with the given site, building and floor, using
    ''' DataTable.Select, and returns False when nothing is loaded. Each Get recomputes and
    ''' overwrites the stored flag, so a value given to Set is lost on the next read.
    ''' </summary>
    Public Property isExitTreeView(ByVal ID_co_so As Integer, ByVal ID_nha As Integer, ByVal ID_tang As Integer) As Boolean
        Get
            If IsNothing(mdtPhongHoc) Then
                misExitTreeView = False
                isExitTreeView = False
            Else
                Dim dr() As DataRow = mdtPhongHoc.Select(String.Format("ID_co_so = {0} AND ID_nha = {1} AND ID_tang = {2}",
                                                                       ID_co_so, ID_nha, ID_tang))
                If dr.Length > 0 Then
                    misExitTreeView = True
                Else
                    misExitTreeView = False
                End If
                isExitTreeView = misExitTreeView
            End If
        End Get
        Set(ByVal Value As Boolean)
            misExitTreeView = Value
        End Set
    End Property
    ''' <summary>
    ''' These properties expose the fields that AfterSelect fills. Setting them changes only the
    ''' stored values, not the tree's selection.
    ''' </summary>
    Public Property ID_phongs() As String
        Get
            ID_phongs = mID_phongs
        End Get
        Set(ByVal Value As String)
            mID_phongs = Value
        End Set
    End Property
    Public Property ID_tang() As Integer
        Get
            ID_tang = mID_tang
        End Get
        Set(ByVal Value As Integer)
            mID_tang = Value
        End Set
    End Property
    Public Property ID_nha() As Integer
        Get
            ID_nha = mID_nha
        End Get
        Set(ByVal Value As Integer)
            mID_nha = Value
        End Set
    End Property
    Public Property ID_co_so() As Integer
        Get
            ID_co_so = mID_co_so
        End Get
        Set(ByVal Value As Integer)
            mID_co_so = Value
        End Set
    End Property
    Public Property ID_phong() As Integer
        Get
            ID_phong = mID_phong
        End Get
        Set(ByVal Value As Integer)
            mID_phong = Value
        End Set
    End Property
    ''' <summary>
    ''' Replacing the table changes what AfterSelect and isExitTreeView look up. The tree itself is
    ''' rebuilt only by HienThi_ESSTreeView, which reloads from the database.
    ''' </summary>
    Public Property dtPhongHoc() As DataTable
        Get
            dtPhongHoc = mdtPhongHoc
        End Get
        Set(ByVal Value As DataTable)
            mdtPhongHoc = Value
        End Set
    End Property

    Private Sub txtTimKiem_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTimKiem.KeyDown
        ' Enter runs the same search as the button, and btnSearch_Click ignores the Nothing
        ' arguments.
        If e.KeyCode = Keys.Enter Then
            btnSearch_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        FocusANode(txtTimKiem.Text.Trim)
    End Sub

    ''' <summary>
    ''' Walks all four levels and selects each room whose text equals tenLop exactly, so when
    ''' several rooms share a number the last one in tree order stays selected. Selecting fires
    ''' AfterSelect, which updates the IDs and raises TreeNodeSelected_. With no match, the
    ''' selection is left unchanged.
    ''' </summary>
    Public Sub FocusANode(tenLop As String)
        Try
            Dim nd As TreeNode()
            nd = trvPhong.Nodes.Find(tenLop, True)

            For Each node As TreeNode In trvPhong.Nodes
                For Each n As TreeNode In node.Nodes
                    For Each i As TreeNode In n.Nodes
                        For Each nu As TreeNode In i.Nodes
                            If nu.Text = tenLop Then
                                trvPhong.SelectedNode = nu
                            End If
                        Next
                    Next
                Next
            Next

        Catch ex As Exception
            ' Errors are shown through Thongbao instead of being passed to the caller.
            Thongbao(ex.ToString)
        End Try
    End Sub
    ''' <summary>Reloads the rooms and selects the floor node of the given site, building and floor (AfterSelect then
    ''' raises TreeNodeSelected_ with the floor's rooms as they are now); False when the tree has no such floor.</summary>
    Public Function SetNodeSelect(ByVal ID_co_so As Integer, ByVal ID_nha As Integer, ByVal ID_tang As Integer) As Boolean
        HienThi_ESSTreeView()
        ' Uses the same "#"-joined format as the floor tags in TreeViewPhong; for example, 1, 4
        ' and 9 give "1#4#9". Only third-level nodes are compared.
        Dim tag As String = ID_co_so & "#" & ID_nha & "#" & ID_tang
        For Each nCoSo As TreeNode In trvPhong.Nodes
            For Each nNha As TreeNode In nCoSo.Nodes
                For Each nTang As TreeNode In nNha.Nodes
                    If CStr(nTang.Tag) = tag Then
                        trvPhong.SelectedNode = nTang
                        ' EnsureVisible expands the parent nodes and scrolls so the floor is in
                        ' view.
                        nTang.EnsureVisible()
                        Return True
                    End If
                Next
            Next
        Next
        Return False
    End Function
End Class
