' Supports a timetable scheduler. Three conflict checks search the shared table mdtSuKienDaXep of
' already placed events for a clash in teacher, room or class group. The Map routines write a
' chosen slot, teacher or room back onto one event row. The list helpers build and adjust
' CapThuTiet day/period candidate lists, whose Ty_le weights rise to 100 for preferred slots.
' Periods, shifts and times all come from the shared table mdtTiet.
Imports System.Drawing.Imaging
Imports System.Net.Http.Headers
Imports ADODB
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports ESS.Business
Imports ESS.Business.Util
Imports ESS.DBManager
Imports ESS.Objects
Imports ESS.Utility
Imports ESSConnect
Imports HttpDownload
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports Spire.DataExport.Common
Imports PLANMAN.ThamSoHocThuatThoiKhoaBieus
Partial Public Class ThongKes


    ''' <summary>
    ''' A placed row clashes when it has the same teacher, a different event id and the same day,
    ''' and the queried Tiet falls inside its span Tiet..Tiet+So_tiet-1, and its date range overlaps
    ''' drSk's. For example, a row at Tiet 3 with So_tiet 3 covers 3–5, so Tiet 5 clashes and Tiet 6
    ''' does not. Rows with negative Thu or Tiet never match.
    ''' </summary>
    Private Function isTrungGiaoVien(ByVal ID_cb As String, ByVal drSk As DataRow, ByVal Thu As Integer, ByVal Tiet As Integer) As Boolean
        Try
            ' Dates go between # marks in MM-dd-yyyy form as DataTable expression literals, and
            ' single quotes in ID_cb are doubled so the filter string stays valid.
            Dim ar() As DataRow = mdtSuKienDaXep.Select($"Thu >=0 AND Tiet >= 0 AND ID_cb = '{Replace(ID_cb, "'", "''")}' AND ID_su_kien <> {drSk("ID_su_kien")} AND Thu = {Thu} AND {Tiet} >= Tiet AND (Tiet + So_tiet -1 ) >= {Tiet} AND (Tu_ngay <= #{CDate(drSk("Den_ngay").ToString()).ToString("MM-dd-yyyy")}# AND Den_ngay >= #{CDate(drSk("Tu_ngay").ToString()).ToString("MM-dd-yyyy")}#)")
            If ar.Length > 0 Then
                Return True
            End If
            Return False

        Catch ex As Exception
            ' Any failure, such as an unparseable date in drSk, is reported as a clash, so the
            ' slot is not used.
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Uses the same overlap test as the teacher check, keyed on room, with ID_phong compared as
    ''' quoted text; errors also count as a clash.
    ''' </summary>
    Private Function isTrungPhongHoc(ByVal ID_phong As Integer, ByVal drSk As DataRow, ByVal Thu As Integer, ByVal Tiet As Integer) As Boolean
        Try
            Dim ar() As DataRow = mdtSuKienDaXep.Select($"Thu >=0 AND Tiet >= 0 AND ID_phong = '{ID_phong}' AND ID_su_kien <> {drSk("ID_su_kien")} AND Thu = {Thu} AND {Tiet} >= Tiet AND (Tiet + So_tiet -1 ) >= {Tiet} AND (Tu_ngay <= #{CDate(drSk("Den_ngay").ToString()).ToString("MM-dd-yyyy")}# AND Den_ngay >= #{CDate(drSk("Tu_ngay").ToString()).ToString("MM-dd-yyyy")}#)")
            If ar.Length > 0 Then
                Return True
            End If
            Return False

        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Class groups clash only when the whole ID_lops strings are equal, so partly shared group
    ''' lists are not detected here.
    ''' </summary>
    Private Function isTrungLichHocLopTC(ByVal drSk As DataRow, ByVal Thu As Integer, ByVal Tiet As Integer) As Boolean
        Try
            Dim ar() As DataRow = mdtSuKienDaXep.Select($"Thu >=0 AND Tiet >= 0 AND ID_su_kien <> {drSk("ID_su_kien")} AND Thu = {Thu} AND {Tiet} >= Tiet AND (Tiet + So_tiet -1 ) >= {Tiet} AND (Tu_ngay <= #{CDate(drSk("Den_ngay").ToString()).ToString("MM-dd-yyyy")}# AND Den_ngay >= #{CDate(drSk("Tu_ngay").ToString()).ToString("MM-dd-yyyy")}#) AND ID_lops = '{Replace(drSk("ID_lops").ToString(), "'", "''")}'")
            If ar.Length > 0 Then
                Return True
            End If
            Return False

        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Changes are made only when exactly one row has the id; zero or duplicate matches leave the
    ''' table as it was.
    ''' </summary>
    Private Sub MapLich(dtSk As DataTable, ByVal ID_su_kien As Integer, ByVal item As ThamSoHocThuatThoiKhoaBieus.CapThuTiet)
        Dim ar() As DataRow = dtSk.Select("ID_su_kien = " & ID_su_kien)
        If ar.Length = 1 Then
            If dtSk.Columns.Contains("isDa_xep_lich") Then
                ar(0)("isDa_xep_lich") = True
            End If
            ar(0)("Thu") = item.Thu
            ar(0)("Tiet") = item.Tiet
            If IsNumeric(ar(0)("So_tiet").ToString()) And dtSk.Columns.Contains("Tu_tiet") And dtSk.Columns.Contains("Den_tiet") Then
                ' Tu_tiet is Tiet+1 and Den_tiet is Tiet+So_tiet, which treats Tiet as zero-based:
                ' Tiet 2 with So_tiet 3 gives periods 3 to 5.
                ar(0)("Tu_tiet") = (item.Tiet + 1)
                ar(0)("Den_tiet") = (item.Tiet + CInt(ar(0)("So_tiet").ToString()))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Updates only when exactly one row matches, like MapLich.
    ''' </summary>
    Private Sub MapGiaoVien(dtSk As DataTable, ByVal ID_su_kien As Integer, ByVal ID_cb As String)
        Dim ar() As DataRow = dtSk.Select("ID_su_kien = " & ID_su_kien)
        If ar.Length = 1 Then
            If dtSk.Columns.Contains("isDa_xep_gv") Then
                ar(0)("isDa_xep_gv") = True
            End If
            ar(0)("ID_cb") = ID_cb
        End If
    End Sub
    ''' <summary>
    ''' Updates only when exactly one row matches, like MapLich.
    ''' </summary>
    Private Sub MapPhongHoc(dtSk As DataTable, ByVal ID_su_kien As Integer, ByVal ID_phong As Integer)
        Dim ar() As DataRow = dtSk.Select("ID_su_kien = " & ID_su_kien)
        If ar.Length = 1 Then
            If dtSk.Columns.Contains("isDa_xep_phong") Then
                ar(0)("isDa_xep_phong") = True
            End If
            ar(0)("ID_phong") = ID_phong
        End If
    End Sub
    ''' <summary>
    ''' Each row's Json holds a list of day/period pairs, and matching entries already in li are
    ''' raised to weight 100. Pairs missing from li are ignored.
    ''' </summary>
    Private Sub GetCapThuTietUuTien(li As List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet), ar() As DataRow)
        For Each item As DataRow In ar
            Dim li_o As New List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet)
            li_o = JsonConvert.DeserializeObject(Of List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet))(item("Json"))
            For Each item1 As ThamSoHocThuatThoiKhoaBieus.CapThuTiet In li_o
                Dim o2 = li.Where(Function(x) x.Thu = item1.Thu And x.Tiet = item1.Tiet).FirstOrDefault
                If Not IsNothing(o2) Then
                    o2.Ty_le = 100
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Works like GetCapThuTietUuTien, except that pairs missing from li are appended with weight
    ''' 100 using the deserialized object itself.
    ''' </summary>
    Private Sub MapGvCapThuTiet(li As List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet), ar() As DataRow)
        For Each item As DataRow In ar
            Dim li_o As New List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet)
            li_o = JsonConvert.DeserializeObject(Of List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet))(item("Json"))
            For Each item1 As ThamSoHocThuatThoiKhoaBieus.CapThuTiet In li_o
                Dim o2 = li.Where(Function(x) x.Thu = item1.Thu And x.Tiet = item1.Tiet).FirstOrDefault
                If Not IsNothing(o2) Then
                    o2.Ty_le = 100
                Else
                    item1.Ty_le = 100
                    li.Add(item1)
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Merges by ID_cb. Unknown teachers are appended as the same object, and known ones take the
    ''' incoming Ty_le, so a later duplicate in liThongKe wins.
    ''' </summary>
    Private Sub GetMonGiaoVienThongKe(li As List(Of ThamSoHocThuatThoiKhoaBieus.MonGiaoVien), liThongKe As List(Of ThamSoHocThuatThoiKhoaBieus.MonGiaoVien))
        For Each item In liThongKe
            Dim i = li.Where(Function(x) x.ID_cb = item.ID_cb).FirstOrDefault
            If IsNothing(i) Then
                li.Add(item)
            Else
                i.Ty_le = item.Ty_le
            End If
        Next
    End Sub
    ''' <summary>
    ''' Rooms are only updated, never added, so the result is limited to rooms already in li.
    ''' </summary>
    Private Sub GetMonPhongHocThongKe(li As List(Of ThamSoHocThuatThoiKhoaBieus.PhongHocCoSoAll), liThongKe As List(Of ThamSoHocThuatThoiKhoaBieus.MonPhong))
        For Each item In liThongKe
            Dim i = li.Where(Function(x) x.ID_phong = item.ID_phong).FirstOrDefault
            If Not IsNothing(i) Then
                i.Ty_le = item.Ty_le
            End If
        Next
    End Sub
    ''' <summary>
    ''' Adds only day/period pairs not yet present, and the weights of existing entries are kept.
    ''' </summary>
    Private Sub GetCapThuTietThongKe(li As List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet), liThongKe As List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet))
        For Each item In liThongKe
            If li.Where(Function(x) x.Thu = item.Thu And x.Tiet = item.Tiet).Count() = 0 Then
                li.Add(item)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Covers each day from Tu_thu to Den_thu inclusive with each period in mdtTiet, adding missing
    ''' pairs at weight 0. Days 2–3 with 5 periods yield at most 10 entries.
    ''' </summary>
    Private Shared Sub FillCapThuTiet(li As List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet), Tu_thu As Integer, Den_thu As Integer)
        For thu = Tu_thu To Den_thu
            For Each dr As DataRow In mdtTiet.Rows
                If li.Where(Function(x) x.Thu = thu And x.Tiet = dr("Tiet")).Count = 0 Then
                    Dim item As New ThamSoHocThuatThoiKhoaBieus.CapThuTiet
                    item.Thu = thu
                    item.Tiet = CInt(dr("Tiet"))
                    item.Ty_le = 0
                    li.Add(item)
                End If
            Next
        Next
    End Sub
    Private Shared Sub ChuanHoaCapThuTiet(li As List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet), Tiet_max As Integer, Thu_max As Integer)
        ' Bounds are inclusive. Matches are collected first because removing from li while
        ' enumerating it would throw.
        Dim li_o = li.Where(Function(x) x.Thu > Thu_max Or x.Tiet > Tiet_max).ToList
        If li_o.Count > 0 Then
            For Each item In li_o
                li.Remove(item)
            Next
        End If
    End Sub
    Private Shared Sub AddThuTietDaXep(ByRef liThuTietDaXep As List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet), Thu As Integer, Tiet As Integer, SoTiet As Integer)
        ' The loop variable steps through periods, not days, giving one entry per period from Tiet
        ' to Tiet+SoTiet-1 on day Thu; a SoTiet of 0 adds nothing. The duplicate check depends on
        ' how CapThuTiet defines equality.
        For thu1 = Tiet To (Tiet + SoTiet - 1)
            Dim o As New ThamSoHocThuatThoiKhoaBieus.CapThuTiet
            o.Thu = Thu
            o.Tiet = thu1
            If Not liThuTietDaXep.Contains(o) Then
                liThuTietDaXep.Add(o)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Copies Ca, and TimeStart and TimeEnd when they are not empty, from the single mdtTiet row
    ''' for each entry's period. Entries whose period has no row or several rows stay unchanged.
    ''' </summary>
    Private Shared Sub MapCapThuTiet(ByRef liThuTietDaXep As List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet))
        For Each item In liThuTietDaXep
            Dim ar As DataRow() = mdtTiet.Select("Tiet = '" & item.Tiet & "'")
            If ar.Length = 1 Then
                item.Ca = ar(0)("Ca")
                If ar(0)("TimeStart").ToString() <> "" Then
                    item.TimeStart = ar(0)("TimeStart")
                End If
                If ar(0)("TimeEnd").ToString() <> "" Then
                    item.TimeEnd = ar(0)("TimeEnd")
                End If
            End If
        Next
    End Sub

End Class
