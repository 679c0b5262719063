' Manages a set of module and class pairs shown in two grids, driven by the class tree. Selecting
' tree nodes records the program id and class ids. It then loads that program's allocated modules
' into the left grid, optionally filtered by semester, and the modules already chosen for a single
' class into the right grid. Add copies checked left rows into the right grid and saves each pair
' through the business object. Remove deletes checked right rows from the database and the grid.
' Both loop over the comma-separated class ids, so a tree selection must come first.
Imports ESS.Bussines

Public Class lorlaVia_PhamViDangKyHocPhan
    Dim clsMonTC As New MonTinChi_Bussines
    ''' <summary>
    ''' Stays False until Load finishes, so tree selection events raised while the tree is filled do
    ''' not query data.
    ''' </summary>
    Dim Loader As Boolean = False

    ''' <summary>
    ''' Comma-separated class ids from the tree, split by Add and Remove. Reset to empty when more
    ''' than one program is selected.
    ''' </summary>
    Private mID_lops As String = ""
    Private mID_dt As Integer
    Private mID_lop As Integer
    Private Sub lorlaVia_PhamViDangKyHocPhan_Load(sender As Object, e As EventArgs) Handles Me.Load
        trvLop.HienThi_ESSTreeView()
        Call SetQuyenTruyCap(Nothing, cmdAdd, Nothing, cmdRemove)

        Loader = True
    End Sub

    Private Sub lorlaVia_PhamViDangKyHocPhan_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim br As Brush
        br = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        br.Dispose()
    End Sub

    Private Sub trvLop_Select() Handles trvLop.TreeNodeSelected_
        Try
            If Loader = True Then
                ' Ids are taken only for a single program. For example, ID_dt_list "5" gives
                ' mID_dt 5, while "5,7" resets everything to 0 and empty. mID_lop is set only when
                ' exactly one class is selected, otherwise 0.
                If trvLop.ID_dt_list.Split(",").Length = 1 Then
                    mID_dt = trvLop.ID_dt_list
                    If trvLop.ID_lop_list.Split(",").Length = 1 Then
                        mID_lop = trvLop.ID_lop_list
                    Else : mID_lop = 0
                    End If
                    mID_lops = trvLop.ID_lop_list
                Else : mID_dt = 0 : mID_lop = 0 : mID_lops = ""
                End If

                Dim dvLHP1 As DataView = clsMonTC.HienThi_ESStkbPhamViDangKyHocPhanPhanBo_DanhSach(mID_dt).DefaultView
                If cmbHoc_ky.Text <> "" Then
                    ' The filter is built from the combo text, so semester "2" becomes "Ky_thu=2".
                    dvLHP1.RowFilter = "Ky_thu=" & cmbHoc_ky.Text
                End If

                grcHocPhan.DataSource = dvLHP1

                grcHocPhanChon.DataSource = clsMonTC.HienThi_ESStkbPhamViDangKyHocPhanChon_DanhSach(mID_lop).DefaultView
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub chkSelectAll1_CheckedChanged(sender As Object, e As EventArgs) Handles optAll1.CheckedChanged
        Dim dv As New DataView
        dv = grvHocPhan.DataSource
        Dim i As Integer
        ' Sets Chon on the underlying row of every row visible in the view, so rows hidden by the
        ' semester filter keep their value.
        If dv Is Nothing OrElse dv.Count = 0 Then Exit Sub
        For i = 0 To dv.Count - 1
            dv(i).Row("Chon") = optAll1.Checked
        Next
        grcHocPhan.DataSource = dv
    End Sub

    Private Sub optAll2_CheckedChanged(sender As Object, e As EventArgs) Handles optAll2.CheckedChanged
        Dim dv As New DataView
        dv = grvHocPhanChon.DataSource
        Dim i As Integer
        If dv Is Nothing OrElse dv.Count = 0 Then Exit Sub
        For i = 0 To dv.Count - 1
            dv(i).Row("Chon") = optAll2.Checked
        Next
        grcHocPhanChon.DataSource = dv
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub cmbHoc_ky_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHoc_ky.SelectedIndexChanged
        Dim dvLHP1 As DataView = clsMonTC.HienThi_ESStkbPhamViDangKyHocPhanPhanBo_DanhSach(mID_dt).DefaultView

        If cmbHoc_ky.Text <> "" Then
            dvLHP1.RowFilter = "Ky_thu=" & cmbHoc_ky.Text
        End If

        grcHocPhan.DataSource = dvLHP1

        grcHocPhanChon.DataSource = clsMonTC.HienThi_ESStkbPhamViDangKyHocPhanChon_DanhSach(mID_lop).DefaultView

        ' Val turns non-numeric or empty text into 0 before it is stored globally.
        getGlobalHocKy = CInt(Val(cmbHoc_ky.Text))
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        If trvLop.ID_chuyen_nganh > 0 Then

            Dim arrID_lop As String() = mID_lops.Split(",")
            Dim dvLHP As New DataView
            Dim dvLHPC As New DataView
            Dim row As DataRow
            Dim i, j As Integer

            dvLHP = grvHocPhan.DataSource
            dvLHPC = grvHocPhanChon.DataSource

            For j = 0 To arrID_lop.Length - 1
                ' Each element is converted implicitly to Integer, so every id in mID_lops must be
                ' numeric.
                Dim mIIDlop As Integer = arrID_lop(j)

                For i = dvLHP.Count - 1 To 0 Step -1
                    ' A null Chon is written back as 0, making the row count as unchecked.
                    If IsDBNull(dvLHP(i)("Chon")) = True Then dvLHP(i)("Chon") = 0

                    ' A row is copied only when it is checked and the module/class pair is not
                    ' already stored, so repeated Add does not duplicate pairs.
                    If dvLHP(i)("Chon") And (clsMonTC.CheckExist_tkbPhamViDangKyHocPhan(CInt(dvLHP(i)("ID_mon")), mIIDlop) = False) Then
                        row = dvLHPC.Table.NewRow
                        row("Chon") = False
                        row("ID_mon") = dvLHP(i)("ID_mon")
                        row("Ky_hieu") = dvLHP(i)("Ky_hieu")
                        row("Ten_mon") = dvLHP(i)("Ten_mon")

                        row("ID_lop") = mIIDlop
                        dvLHPC.Table.Rows.Add(row)

                        Try
                            ' The grid row is added even for class id 0, but only ids above 0 are
                            ' saved.
                            If mIIDlop > 0 Then
                                clsMonTC.ThemMoi_ESStkbPhamViDangKyHocPhan(dvLHP(i)("ID_mon"), mIIDlop)
                            End If
                        Catch ex As Exception
                            ' If the save throws, the new grid row is removed again so the grid
                            ' matches what was stored.
                            dvLHPC.Table.Rows.Remove(row)
                            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
                        End Try
                    End If
                Next
                ' Changes are committed after each class id is processed.
                dvLHP.Table.AcceptChanges()
                dvLHPC.Table.AcceptChanges()
            Next
        Else
            Thongbao("Bạn hãy chọn đối tượng để bổ sung", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If

    End Sub

    Private Sub cmdRemove_Click(sender As Object, e As EventArgs) Handles cmdRemove.Click
        If trvLop.ID_chuyen_nganh > 0 Then

            Dim arrID_lop As String() = mID_lops.Split(",")

            For j = 0 To arrID_lop.Length - 1
                Dim mIIDlop As Integer = arrID_lop(j)
                Dim dvLHPC As New DataView
                Dim dvLHP As New DataView

                dvLHPC = grvHocPhanChon.DataSource

                ' An empty right grid ends the whole Remove, skipping any remaining class ids.
                If dvLHPC.Count = 0 Then Exit Sub
                dvLHP = grvHocPhan.DataSource
                Dim row As DataRow

                Dim i As Integer
                ' Loops backward because a deleted row leaves the view, and removing it shifts the
                ' indexes of the rows after it.
                For i = dvLHPC.Count - 1 To 0 Step -1
                    If dvLHPC(i)("Chon") Then
                        row = dvLHP.Table.NewRow
                        row("Chon") = False
                        row("ID_mon") = dvLHPC(i)("ID_mon")
                        row("Ky_hieu") = dvLHPC(i)("Ky_hieu")
                        row("Ten_mon") = dvLHPC(i)("Ten_mon")


                        ' Deletion uses the class id stored on the grid row itself, not the
                        ' current loop id.
                        clsMonTC.Xoa_ESStkbPhamViDangKyHocPhan(dvLHPC(i)("ID_mon"), dvLHPC(i)("ID_lop"))

                        dvLHPC(i).Row.Delete()
                    End If
                Next

                dvLHPC.Table.AcceptChanges()
                dvLHP.Table.AcceptChanges()
            Next
        Else
            Thongbao("Bạn hãy chọn đối tượng để xóa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub
End Class
