' Helpers of the timetable grids (C1FlexGrid): labels of days, shifts and periods, and the look of the
' fixed (header) region. Global, as the callers write fonction.X or X unqualified.
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid

Public Module fonction

    ''' <summary>Name of a day as Su_kienModel.Thu numbers it: 0 gives "Thứ 2", 6 gives "Chủ nhật".</summary>
    Public Function Get_Thu(ByVal thu As Integer) As String
        If thu = eTHU.CHU_NHAT Then Return "Chủ nhật"
        Return "Thứ " & (thu + 2)
    End Function

    ''' <summary>Shift of a (zero-based) period: blocks of EnumNConst.So_tiet_ca_NC periods are Sáng, Chiều, Tối.</summary>
    Public Function Get_Ca(ByVal tiet As Integer) As String
        Dim perShift As Integer = If(EnumNConst.So_tiet_ca_NC > 0, EnumNConst.So_tiet_ca_NC, 5)
        Select Case tiet \ perShift
            Case eCA_HOC.S : Return "Sáng"
            Case eCA_HOC.C : Return "Chiều"
            Case Else : Return "Tối"
        End Select
    End Function

    ''' <summary>Shift of a (zero-based) period of the credit timetable (blocks of EnumNConst.So_tiet_ca_TC).</summary>
    Public Function Get_Ca_TheoTinChi(ByVal tiet As Integer) As String
        Dim perShift As Integer = If(EnumNConst.So_tiet_ca_TC > 0, EnumNConst.So_tiet_ca_TC, 5)
        Select Case tiet \ perShift
            Case eCA_HOC.S : Return "Sáng"
            Case eCA_HOC.C : Return "Chiều"
            Case Else : Return "Tối"
        End Select
    End Function

    ''' <summary>Number of a (zero-based) period within its shift, from 1.</summary>
    Public Function Get_Nhom_tiet(ByVal tiet As Integer) As String
        Dim perShift As Integer = If(EnumNConst.So_tiet_ca_NC > 0, EnumNConst.So_tiet_ca_NC, 5)
        Return CStr(tiet Mod perShift + 1)
    End Function

    ''' <summary>Number of a (zero-based) period within the day, from 1.</summary>
    Public Function Get_tiet(ByVal tiet As Integer) As String
        Return CStr(tiet + 1)
    End Function

    ''' <summary>First and last date (dd/MM/yyyy) of week Tuan_thu of the latest year plan (PLAN_KeHoachTuan);
    ''' both empty when the week is not planned.</summary>
    Public Sub getNgay_kh_tuan(ByVal Tuan_thu As Integer, ByRef Tu_ngay As String, ByRef Den_ngay As String)
        Tu_ngay = ""
        Den_ngay = ""
        Dim dt As DataTable = ESSConnect.Connect.SelectTable(
            "SELECT TOP 1 Tu_ngay, Den_ngay FROM PLAN_KeHoachTuan WHERE Tuan_thu = @Tuan_thu ORDER BY ID_kh DESC",
            {New SqlParameter("@Tuan_thu", Tuan_thu)})
        If dt.Rows.Count = 0 Then Return
        If Not IsDBNull(dt.Rows(0)("Tu_ngay")) Then Tu_ngay = CDate(dt.Rows(0)("Tu_ngay")).ToString("dd/MM/yyyy")
        If Not IsDBNull(dt.Rows(0)("Den_ngay")) Then Den_ngay = CDate(dt.Rows(0)("Den_ngay")).ToString("dd/MM/yyyy")
    End Sub

    ''' <summary>Common settings of a timetable grid: read-only, cells merge where neighbours are equal,
    ''' text wraps, cell selection.</summary>
    Public Sub Flexgrid_setup(ByVal fg As C1FlexGrid)
        fg.AllowEditing = False
        fg.AllowMerging = AllowMergingEnum.Free
        fg.AllowSorting = AllowSortingEnum.None
        fg.SelectionMode = SelectionModeEnum.CellRange
        fg.Styles.Normal.WordWrap = True
        fg.Styles.Normal.TextAlign = TextAlignEnum.CenterCenter
        fg.Styles.Fixed.WordWrap = True
        fg.Styles.Fixed.TextAlign = TextAlignEnum.CenterCenter
    End Sub

    ''' <summary>The fixed rows and columns (headers) merge equal neighbours and are centred in bold.</summary>
    Public Sub Format_fix_region(ByVal fg As C1FlexGrid)
        For r As Integer = 0 To Math.Min(fg.Rows.Fixed, fg.Rows.Count) - 1
            fg.Rows(r).AllowMerging = True
            fg.Rows(r).TextAlign = TextAlignEnum.CenterCenter
        Next
        For c As Integer = 0 To Math.Min(fg.Cols.Fixed, fg.Cols.Count) - 1
            fg.Cols(c).AllowMerging = True
            fg.Cols(c).TextAlign = TextAlignEnum.CenterCenter
        Next
        Dim f As Font = fg.Styles.Fixed.Font
        If f IsNot Nothing Then fg.Styles.Fixed.Font = New Font(f, FontStyle.Bold)
    End Sub

End Module
