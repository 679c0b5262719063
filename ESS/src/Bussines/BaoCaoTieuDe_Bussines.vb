' Reads the report heading and signer rows of SYS_BaoCaoTieuDe that apply to one unit and user
' into an in-memory list, once, in the constructor. Callers then read Count and fetch rows by
' index, with row 0 being the most specific heading found. The two fetch functions return the same
' row.
Namespace ESS.Bussines
    ' Report heading lines and signers.
    Public Class BaoCaoTieuDe
        Public Property Tieu_de_ten_bo As String = ""
        Public Property Tieu_de_Ten_truong As String = ""
        Public Property Tieu_de_chuc_danh1 As String = ""
        Public Property Tieu_de_chuc_danh2 As String = ""
        Public Property Tieu_de_chuc_danh3 As String = ""
        Public Property Tieu_de_chuc_danh4 As String = ""
        Public Property Tieu_de_chuc_danh5 As String = ""
        Public Property Tieu_de_chuc_danh6 As String = ""
        Public Property Tieu_de_nguoi_ky5 As String = ""
        Public Property Tieu_de_nguoi_ky6 As String = ""
        Public Property Tieu_de_nguoi_ky1 As String = ""
        Public Property Tieu_de_nguoi_ky2 As String = ""
        Public Property Tieu_de_nguoi_ky3 As String = ""
        Public Property Tieu_de_nguoi_ky4 As String = ""
        Public Property Tieu_de_noi_ky As String = ""
    End Class

    ' The headings of SYS_BaoCaoTieuDe that apply to a unit and user: the user's own row first, then the unit's, then the school's.
    Public Class BaoCaoTieuDe_Bussines
        ''' <summary>
        ''' Filled only by the constructor, in the order the query returns. Nothing later adds,
        ''' removes or reorders rows.
        ''' </summary>
        Private ReadOnly mList As New List(Of BaoCaoTieuDe)

        Public Sub New(ID_dv As Object, UserID As String)
            ' The WHERE keeps rows for this user or for no user, and for this unit or for no unit.
            ' The CASE then ranks the user's row 0, the unit's row 1 and a blank row 2, and rows
            ' of equal rank come in no set order. When UserID is Nothing, @u is "", so rows whose
            ' UserID is '' also rank 0.
            Dim dt As DataTable = Q("SELECT * FROM SYS_BaoCaoTieuDe WHERE (UserID = @u OR UserID IS NULL OR UserID = '') AND (ID_dv = @dv OR ID_dv IS NULL OR ID_dv = '') " &
                                    "ORDER BY CASE WHEN UserID = @u THEN 0 WHEN ID_dv = @dv THEN 1 ELSE 2 END", P("@u", If(UserID, "")), P("@dv", Str(ID_dv)))
            For Each r As DataRow In dt.Rows
                ' Every column is read by name, so the table must have all fifteen heading
                ' columns.
                mList.Add(New BaoCaoTieuDe With {.Tieu_de_ten_bo = Str(r("Tieu_de_ten_bo")), .Tieu_de_Ten_truong = Str(r("Tieu_de_Ten_truong")),
                    .Tieu_de_chuc_danh1 = Str(r("Tieu_de_chuc_danh1")), .Tieu_de_chuc_danh2 = Str(r("Tieu_de_chuc_danh2")), .Tieu_de_chuc_danh3 = Str(r("Tieu_de_chuc_danh3")),
                    .Tieu_de_chuc_danh4 = Str(r("Tieu_de_chuc_danh4")), .Tieu_de_nguoi_ky1 = Str(r("Tieu_de_nguoi_ky1")), .Tieu_de_nguoi_ky2 = Str(r("Tieu_de_nguoi_ky2")),
                    .Tieu_de_nguoi_ky3 = Str(r("Tieu_de_nguoi_ky3")), .Tieu_de_nguoi_ky4 = Str(r("Tieu_de_nguoi_ky4")), .Tieu_de_noi_ky = Str(r("Tieu_de_noi_ky")),
                    .Tieu_de_chuc_danh5 = Str(r("Tieu_de_chuc_danh5")), .Tieu_de_chuc_danh6 = Str(r("Tieu_de_chuc_danh6")), .Tieu_de_nguoi_ky5 = Str(r("Tieu_de_nguoi_ky5")), .Tieu_de_nguoi_ky6 = Str(r("Tieu_de_nguoi_ky6"))})
            Next
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        ''' <summary>
        ''' i runs from 0 to Count - 1. With no matching rows Count is 0, and any index raises
        ''' ArgumentOutOfRangeException from the list.
        ''' </summary>
        Public Function BaoCaoTieuDe(i As Integer) As BaoCaoTieuDe
            Return mList(i)
        End Function

        ''' <summary>
        ''' Returns the same element as BaoCaoTieuDe(i).
        ''' </summary>
        Public Function get_BaoCaoTieuDe(i As Integer) As BaoCaoTieuDe
            Return mList(i)
        End Function
    End Class
End Namespace
