' On form load, fills the term and school-year lists, reads the exam period table, takes one
' period's length in minutes from it, then runs the school-year handler once.
Imports ESSConnect
Partial Public Class lorlaVia_ChiaSoLuongPhong
    Inherits System.Windows.Forms.Form

    Private Sub lorlaVia_GopTachMon_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Add_Hocky(cmbHoc_ky)
        Call Add_Namhoc(cmbNam_hoc)
        mdtThoiGian = Connect.SelectTable("SELECT a.Tiet AS Tiet_ID, a.Tiet +1 AS Tiet, a.Gio_bat_dau, a.Gio_ket_thuc, a.TimeStart, a.TimeEnd FROM dmGioThi a", False, CacheConnect.CacheExpiryTime.FiveMinutes)

        For Each dr As DataRow In mdtThoiGian.Rows
            ' Rows whose start or end is not a TimeSpan, such as null values, are skipped. Only
            ' the first usable row sets the length: 07:00 to 07:45 gives 45.
            If dr("TimeStart").GetType Is GetType(TimeSpan) And dr("TimeEnd").GetType Is GetType(TimeSpan) Then
                mSoPhutMotTiet = CInt((CType(dr("TimeEnd"), TimeSpan) - CType(dr("TimeStart"), TimeSpan)).TotalMinutes)
                Exit For
            End If
        Next
        ' The flag is set before the handler is called directly, so that call sees the lists as
        ' loaded.
        mLoadHocKyNamHoc = True
        cmbNam_hoc_SelectedIndexChanged(Nothing, Nothing)
    End Sub
End Class
