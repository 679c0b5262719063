' A picker form that lists plan symbol rows with a Chon tick column, using a table assigned
' through dmKyHieu or, if none was assigned, one loaded with Chon set to 0 for every row. A
' select-all box ticks or unticks only the rows that pass the grid's current filter. Closing via
' btnChon sets Tag to True when any row is in the Modified state; btnThoat closes with Tag left
' False.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.Data
Imports ESSConnect

Public Class lorlaVia_KeHoachNamDanhSach
    Private mdt As DataTable
    Public Property dmKyHieu() As DataTable
        Get
            dmKyHieu = mdt
        End Get
        Set(ByVal value As DataTable)
            mdt = value
        End Set
    End Property
    Private Sub lorlaVia_KeHoachNamDanhSach_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' A table assigned through dmKyHieu before Load is shown as is, keeping its Chon
            ' values and row states.
            If IsNothing(mdt) Then
                mdt = Connect.SelectTable("SELECT CONVERT(BIT,0) AS Chon, * FROM dmKeHoachKyHieu", False, CacheConnect.CacheExpiryTime.FiveMinutes)
            End If
            grcDanhSach.DataSource = mdt
            Tag = False
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Close()
    End Sub

    Private Sub btnChon_Click(sender As Object, e As EventArgs) Handles btnChon.Click
        Try
            Dim dataView As DataView = grvDanhSach.DataSource
            For i As Integer = 0 To dataView.Count - 1
                ' Only the Modified state counts, so added or deleted rows alone leave Tag False.
                If dataView(i).Row.RowState = DataRowState.Modified Then
                    Tag = True
                    Exit For
                End If
            Next
            Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub chkChonTatCa_CheckedChanged(sender As Object, e As EventArgs) Handles chkChonTatCa.CheckedChanged
        Try
            Dim dataView As DataView = grvDanhSach.DataSource
            Dim dt As DataTable = mdlCommon.GetFilteredGirdView(grvDanhSach).ToTable
            For i As Integer = 0 To dataView.Count - 1
                ' Rows are matched by ID_ky_hieu against the filtered copy, so with a filter
                ' showing only IDs 3 and 5, only those two rows change.
                Dim rowArr() As DataRow = dt.Select("ID_ky_hieu = " & dataView(i).Item("ID_ky_hieu"))
                If rowArr.Length > 0 Then
                    dataView(i).Item("Chon") = chkChonTatCa.Checked
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
End Class
