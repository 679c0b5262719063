Imports ESS.Bussines

''' <summary>
''' The class tree of the class list (programme, intake, specialisation, class), filled with the
''' classes that have or have not graduated.
''' </summary>
Public Class TreeViewChuyenNganh
    Inherits TreeViewLopHanhChinhWithCheckbox

    Public Sub Load_TreeView_ChuyenNganh(ByVal Ra_truong As Boolean)
        Dim dv As DataView = New Lop_BLL().Danh_sach_lop.DefaultView
        dv.RowFilter = "ISNULL(Ra_truong, False) = " & Ra_truong.ToString
        ' TreeView_Lop opens a new node whenever programme, intake or specialisation changes.
        dv.Sort = "ID_he, Khoa_hoc, ID_chuyen_nganh, Ten_lop"
        dtLop = dv.ToTable()
        TreeView_Lop(trvLop, dtLop)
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
