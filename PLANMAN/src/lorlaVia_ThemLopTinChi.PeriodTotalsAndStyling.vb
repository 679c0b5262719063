' Recomputes scheduled periods for a credit class and highlights rows whose scheduled periods
' exceed the class total. TinhTongTiet reads the class grid and the weekly plan grid, then writes
' the totals back into the class view. The row style handler compares those two total columns.
Imports API
Partial Public Class lorlaVia_ThemLopTinChi
    Inherits System.Windows.Forms.Form

    Private Sub TinhTongTiet(ByVal ID_lop_tc As Integer)
        Try
            ' Select filters a copy of the rows; the results are written back through the DataView
            ' below.
            Dim dtDanhSachLop As DataTable = DirectCast(grvDanhSachLopSuKien.DataSource, DataView).ToTable
            Dim droLop As DataRow() = dtDanhSachLop.Select("ID_lop_tc = " & ID_lop_tc)
            If droLop.Length > 0 Then
                Dim dtKeHoachHoc As DataTable = DirectCast(grvKeHoachTuan.DataSource, DataView).ToTable
                Dim thaotac As Integer = 0
                Dim thaotactuan As Integer = 0
                For Each dr In droLop
                    ' Rows missing any numeric week value or date are skipped and add nothing.
                    If IsNumeric(dr("So_tiet").ToString) And IsNumeric(dr("Tu_tuan").ToString) And IsNumeric(dr("Den_tuan").ToString) And IsDate(dr("Tu_ngay").ToString) And IsDate(dr("Den_ngay").ToString) Then
                        If dr("So_tiet") > 0 Then
                            thaotactuan = dr("So_tiet")
                            For Each drhoc As DataRow In dtKeHoachHoc.Rows
                                ' Each plan week whose dates overlap the row's span, bounds
                                ' included, adds the row's So_tiet once. For example, 3 periods
                                ' over 4 overlapping weeks gives 12; several rows with the same ID
                                ' add together.
                                If dr("Tu_ngay") <= drhoc("Den_ngay") And dr("Den_ngay") >= drhoc("Tu_ngay") Then
                                    thaotac = thaotac + thaotactuan
                                End If
                            Next
                        End If
                    End If
                Next
                With DirectCast(grvDanhSachLopSuKien.DataSource, DataView)
                    For indexRow As Integer = 0 To .Count - 1
                        ' Every view row for this class receives the same summed value.
                        If .Item(indexRow)("ID_lop_tc") = ID_lop_tc Then
                            .Item(indexRow)("Tong_tiet_da_xep") = thaotac
                            .Item(indexRow)("Tong_tiet") = .Item(indexRow)("Ly_thuyet") + .Item(indexRow)("Thuc_hanh")
                        End If
                    Next
                End With
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub grvDanhSachLopSuKien_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grvDanhSachLopSuKien.RowCellStyle
        Dim tongtiet As Integer = Convert.ToInt32(grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "Tong_tiet"))
        Dim khtiet As Integer = Convert.ToInt32(grvDanhSachLopSuKien.GetRowCellValue(e.RowHandle, "Tong_tiet_da_xep"))
        ' Only rows with more scheduled periods than the total are colored; equal counts are not.
        If tongtiet < khtiet Then
            If (e.Column.FieldName = "Tong_tiet") Or (e.Column.FieldName = "Tong_tiet_da_xep") Then
                e.Appearance.BackColor = Color.LightCoral
            End If
        End If
    End Sub
    Private Sub grvDanhSachLopSuKien_CustomDrawColumnHeader(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.ColumnHeaderCustomDrawEventArgs) Handles grvDanhSachLopSuKien.CustomDrawColumnHeader
        If e.Column Is Nothing Then
            Return
        End If
        ' Headers with no explicit back color keep the default drawing.
        If e.Column.AppearanceHeader.BackColor <> Color.Empty Then
            CType(e.Info, DevExpress.Utils.Drawing.HeaderObjectInfoArgs).AllowColoring = True
        End If
    End Sub

End Class
