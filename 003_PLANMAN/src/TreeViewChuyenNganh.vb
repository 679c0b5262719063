Imports ESS.Bussines

''' <summary>
''' The class tree of the class list (programme, intake, specialisation, class), filled with the
''' classes that have or have not graduated.
''' </summary>
Public Class TreeViewChuyenNganh
    Inherits TreeViewLopHanhChinhWithCheckbox

    Public Sub Load_TreeView_ChuyenNganh(ByVal Ra_truong As Boolean)
        Dim dv As DataView = New Lop_BLL().Danh_sach_lop.DefaultView
        dv.RowFilter = "Ra_truong=" & If(Ra_truong, 1, 0)
        dtLop = dv.ToTable()
        HienThi_ESSTreeView()
    End Sub

    ''' <summary>
    ''' The training programme of the chosen class, or of the first class under the chosen node.
    ''' </summary>
    Public ReadOnly Property ID_dt As Integer
        Get
            Dim first As String = ID_dt_list.Split(","c)(0)
            Return If(IsNumeric(first), CInt(first), 0)
        End Get
    End Property
End Class
