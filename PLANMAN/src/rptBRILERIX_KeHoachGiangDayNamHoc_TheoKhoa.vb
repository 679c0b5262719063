Imports System.Drawing.Printing
''' <summary>
''' Teaching plan of the year by cohort: one row per system, cohort and subject with its total periods and
''' one column T_&lt;ID_kh_tuan&gt; per week of the year (headed by the week number Tuan_thu of dtTuan).
''' </summary>
Public Class rptBRILERIX_KeHoachGiangDayNamHoc_TheoKhoa
    Inherits rptExcel

    Public Sub New(ByVal dt As DataTable, ByVal dtTuan As DataTable, ByVal title As String)
        MyBase.New(Layout(dt, dtTuan), Captions(dtTuan), PaperKind.A3, True, True, {title})
    End Sub

    Private Shared Function Layout(ByVal dt As DataTable, ByVal dtTuan As DataTable) As DataTable
        Dim cols As New List(Of String) From {"Ten_he", "Khoa_hoc", "Ten_mon", "Tong_tiet"}
        cols.AddRange(dtTuan.Rows.Cast(Of DataRow).Select(Function(r) "T_" & r("ID_kh_tuan").ToString()))
        Return dt.DefaultView.ToTable(False, cols.ToArray())
    End Function

    Private Shared Function Captions(ByVal dtTuan As DataTable) As List(Of String)
        Dim list As New List(Of String) From {"Hệ", "Khóa", "Môn học", "Tổng tiết"}
        list.AddRange(dtTuan.Rows.Cast(Of DataRow).Select(Function(r) r("Tuan_thu").ToString()))
        Return list
    End Function
End Class
