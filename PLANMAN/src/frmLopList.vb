' Shows the rows of Lop_BLL.Danh_sach_lop in grdViewLop, narrowed by the node chosen in
' TreeViewChuyenNganh and by the chkRa_truong checkbox. Selecting a node copies its IDs into the
' form's fields, and Load_data turns those fields into a DataView RowFilter. The add, edit,
' delete, cmdOut and cmdIn handlers all call Load_data after changing data, and add, edit and
' delete also reload the tree. cmdOut and cmdIn act on every row in the current filtered view, not
' just the selected one. Handlers that call the business layer catch exceptions and show the
' message through Thongbao.
Imports ESS.Objects
Imports ESS.Bussines
Imports System.Drawing.Drawing2D

Public Class frmLopList

    ''' <summary>
    ''' These four fields are the filter criteria from the selected node; Load_data only adds a
    ''' criterion when its value is above zero, so both 0 and -1 leave it out.
    ''' </summary>
    Private ID_he As Integer = 0
    Private ID_khoa As Integer = 0
    Private Khoa_hoc As Integer = 0
    Private ID_chuyen_nganh As Integer = 0
    ''' <summary>
    ''' Taken from the tree's ID_lop_list or extended by cmdAdd; Load_data exits early only when
    ''' this is an empty string.
    ''' </summary>
    Private ID_lops As String = "0"

    Private Sub frmLopList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TreeViewChuyenNganh.Load_TreeView_ChuyenNganh(chkRa_truong.Checked)
        SetUpDataGridView(grdViewLop)
        SetQuyenTruyCap(Nothing, cmdAdd, cmdEdit, cmdDelete)
        SetQuyenTruyCap(cmdOut, cmdIn, Nothing, Nothing)
    End Sub

    Private Sub frmLop_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' An angle of 90 draws the gradient vertically across the whole client size, from
        ' gBgColor1 to gBgColor2; the brush is disposed right after the fill because it holds a
        ' GDI handle.
        Dim myBrush As Brush = New LinearGradientBrush(New Rectangle(0, 0, Width, Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(myBrush, 0, 0, Width, Height)
        myBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Any non-positive ID from the node becomes -1, so a node for a higher level (for example one
    ''' with only ID_he set) clears the deeper criteria instead of keeping stale values from an
    ''' earlier selection.
    ''' </summary>
    Private Sub TreeViewChuyenNganh_Select() Handles TreeViewChuyenNganh.TreeNodeSelected_
        If TreeViewChuyenNganh.ID_he > 0 Then
            ID_he = TreeViewChuyenNganh.ID_he
        Else
            ID_he = -1
        End If
        If TreeViewChuyenNganh.ID_khoa > 0 Then
            ID_khoa = TreeViewChuyenNganh.ID_khoa
        Else
            ID_khoa = -1
        End If
        If TreeViewChuyenNganh.Khoa_hoc > 0 Then
            Khoa_hoc = TreeViewChuyenNganh.Khoa_hoc
        Else
            Khoa_hoc = -1
        End If
        If TreeViewChuyenNganh.ID_chuyen_nganh > 0 Then
            ID_chuyen_nganh = TreeViewChuyenNganh.ID_chuyen_nganh
        Else
            ID_chuyen_nganh = -1
        End If
        If TreeViewChuyenNganh.ID_lop_list <> "" AndAlso TreeViewChuyenNganh.ID_lop_list <> "0" Then
            ID_lops = TreeViewChuyenNganh.ID_lop_list
        Else
            ID_lops = "0"
        End If

        ' The grid reloads only for nodes with a positive ID_he; otherwise the fields change but
        ' the grid keeps its previous rows.
        If TreeViewChuyenNganh.ID_he > 0 Then
            Load_data()
        End If
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        Try
            Dim frmLop As New frmLop

            frmLop.ShowDialog()

            ' The new ID is appended even if the dialog returned "0"; for example ID_lops "0" and
            ' mID_lop "12" give "0,12".
            ID_lops += "," & frmLop.mID_lop

            ' The tree is rebuilt only when the dialog reports a new ID other than "0".
            If frmLop.mID_lop <> "0" Then
                TreeViewChuyenNganh.Load_TreeView_ChuyenNganh(chkRa_truong.Checked)
            End If
            Load_data()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click
        Try
            Dim Lop_Data_view As New DataView
            Dim lop_data As New ESSLop
            Dim frmLop As frmLop
            Dim i As Integer = 0

            Lop_Data_view = CType(grdViewLop.DataSource, DataView)
            If Lop_Data_view.Count = 0 Then Exit Sub
            ' The grid's CurrentRow index is used directly as the DataView index, so the grid's
            ' row order must match the view's order.
            i = grdViewLop.CurrentRow.Index

            lop_data.ID_lop = Lop_Data_view(i).Item("ID_lop")
            lop_data.ID_he = Lop_Data_view(i).Item("ID_he")
            lop_data.ID_khoa = Lop_Data_view(i).Item("ID_khoa")
            lop_data.Khoa_hoc = Lop_Data_view(i).Item("Khoa_hoc")
            lop_data.ID_nganh = Lop_Data_view(i).Item("ID_nganh")
            lop_data.ID_chuyen_nganh = Lop_Data_view(i).Item("ID_chuyen_nganh")
            lop_data.Nien_khoa = Lop_Data_view(i).Item("Nien_khoa")
            lop_data.Ten_lop = Lop_Data_view(i).Item("Ten_lop")
            lop_data.So_sv = Lop_Data_view(i).Item("So_sv")
            lop_data.Ten_lop = Lop_Data_view(i).Item("Ten_lop")

            ' The dialog is given an ESSLop filled from the selected row; after it closes, the
            ' grid and the tree are both reloaded to show any change.
            frmLop = New frmLop(lop_data)
            frmLop.ShowDialog()
            Load_data()
            TreeViewChuyenNganh.Load_TreeView_ChuyenNganh(chkRa_truong.Checked)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        Dim dtview As New DataView
        Dim dt As DataTable
        Try
            dtview = CType(grdViewLop.DataSource, DataView)
            If dtview.Count = 0 Then Exit Sub

            ' The student list for the selected class is fetched first so that a class with
            ' students is never passed to Delete_STU_LOP.
            Dim sv_BLL As New DanhSachSinhVien_BLL(dtview(grdViewLop.CurrentRow.Index)("ID_lop"))
            dt = sv_BLL.Danh_sach_sinh_vien

            If dt.Rows.Count > 0 Then
                Thongbao("Lớp đã có sinh viên. Bạn không thể xóa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            ' A No answer ends the handler before anything is deleted.
            If Thongbao("Bạn có muốn xóa lớp không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then Exit Sub

            Dim lopBLL As New Lop_BLL
            lopBLL.Delete_STU_LOP(dtview(grdViewLop.CurrentRow.Index)("ID_lop"))

            Thongbao("Đã xóa thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Load_data()
            TreeViewChuyenNganh.Load_TreeView_ChuyenNganh(chkRa_truong.Checked)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdOut_Click(sender As Object, e As EventArgs) Handles cmdOut.Click
        Try
            Dim Lop_Data_view As DataView = CType(grdViewLop.DataSource, DataView)
            ' The Nothing check covers the case where no DataSource has been bound yet.
            If Lop_Data_view Is Nothing Then Exit Sub
            Dim lop_Bll As New Lop_BLL

            ' The loop covers the filtered view, so one click updates every class currently
            ' listed; the calls are made one at a time, and an exception partway through leaves
            ' the earlier rows already updated.
            For i = 0 To Lop_Data_view.Count - 1
                lop_Bll.Update_Lop_RaTruong(Lop_Data_view(i)("ID_lop"))
            Next
            Load_data()
            Thongbao("Đã cho ra trường thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdIn_Click(sender As Object, e As EventArgs) Handles cmdIn.Click
        Try
            Dim Lop_Data_view As DataView = CType(grdViewLop.DataSource, DataView)
            If Lop_Data_view Is Nothing Then Exit Sub
            Dim lop_Bll As New Lop_BLL

            ' Mirrors cmdOut, calling Update_Lop_VaoTruong for each listed class.
            For i = 0 To Lop_Data_view.Count - 1
                lop_Bll.Update_Lop_VaoTruong(Lop_Data_view(i)("ID_lop"))
            Next
            Load_data()
            Thongbao("Đã cho nhập trường thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub chkRa_truong_CheckedChanged(sender As Object, e As EventArgs) Handles chkRa_truong.CheckedChanged
        Try
            TreeViewChuyenNganh.Load_TreeView_ChuyenNganh(chkRa_truong.Checked)
            Dim dtview As New DataView
            ' An empty DataView clears the grid, because the rows shown under the old checkbox
            ' state belong to the other Ra_truong group until a node is selected again.
            grdViewLop.DataSource = dtview
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub Load_data()
        Try
            If ID_lops = "" Then Exit Sub
            Dim lopBLL As New Lop_BLL
            ' The table is fetched anew on every call, so the filter always runs against current
            ' data.
            Dim dtview As DataView = lopBLL.Danh_sach_lop.DefaultView
            ' The checkbox picks Ra_truong=1 or Ra_truong=0, so exactly one of the two groups is
            ' ever listed.
            If chkRa_truong.Checked Then
                dtview.RowFilter = "Ra_truong=1"
            Else
                dtview.RowFilter = "Ra_truong=0"
            End If

            ' Starting from the Ra_truong filter lets each criterion be appended with " And". For example, ID_he 2
            ' and Khoa_hoc 15 give "Ra_truong=0 And ID_he=2 And Khoa_hoc=15".
            Dim filter As String = dtview.RowFilter
            If ID_he > 0 Then filter &= " And ID_he=" & ID_he
            If ID_khoa > 0 Then filter &= " And ID_khoa=" & ID_khoa
            If Khoa_hoc > 0 Then filter &= " And Khoa_hoc=" & Khoa_hoc
            If ID_chuyen_nganh > 0 Then filter &= " And ID_chuyen_nganh=" & ID_chuyen_nganh
            dtview.RowFilter = filter
            grdViewLop.DataSource = dtview

            ' Count is read after the final filter is applied, so the label shows the number of
            ' rows actually displayed.
            labSo_lop.Text = dtview.Count
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
