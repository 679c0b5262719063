' Lists rows of the table from LoadThoiKhoaBieu_SortByMon in a banded grid and lets the user pick
' one, handing its ID_lop_tc back through the form's Tag. On load, the rows are filtered by the
' comma lists of ID_khoa and ID_bm values given to the constructor, then bound to the grid. If an
' ID_lop_tc was given, its row is focused. Choosing sets Tag to the focused row's ID and Exit sets
' it to 0, so the caller reads Tag once the form closes.
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing
Imports DevExpress.XtraTreeList

Imports DevExpress.XtraGrid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraExport
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports ESS.Bussines

Public Class frmXepThoiKhoaBieuTinChi_View
    Private bllTKB As ESS.Bussines.ThoiKhoaBieu_OISP
    Public Sub New(bllTKB As ThoiKhoaBieu_OISP, ID_khoas As String, ID_bms As String, Optional ID_lop_tc As Int32 = 0)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.bllTKB = bllTKB
        Me.ID_bms = ID_bms
        Me.ID_khoas = ID_khoas
        Me.ID_lop_tc = ID_lop_tc
    End Sub
    ''' <summary>
    ''' "-1" means no filter on this column. The constructor always overwrites these defaults.
    ''' </summary>
    Private ID_khoas As  String = "-1"
    Private ID_bms As  String = "-1"
    ''' <summary>
    ''' Zero or less means no row is focused on load.
    ''' </summary>
    Private ID_lop_tc As Int32
    Private Sub frmXepThoiKhoaBieuTinChi_View_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadData()
    End Sub
    Private Sub LoadData()
        Try
            Dim tb As DataTable = bllTKB.LoadThoiKhoaBieu_SortByMon("0")
            Dim dv As DataView = tb.DefaultView
            ' Starting with "1=1" lets each condition join with AND either way. For example,
            ' ID_khoas "3,5" and ID_bms "-1" give "1=1  AND ID_khoa IN (3,5)".
            Dim filt As String = "1=1 "
            If ID_khoas <> "-1" Then
                filt = filt + " AND ID_khoa IN (" & ID_khoas & ")"
            End If
            If ID_bms <> "-1" Then
                filt = filt + " AND ID_bm IN (" & ID_bms & ")"
            End If
            dv.RowFilter = filt
            ' ToTable keeps only the rows that pass the filter.
            tb = dv.ToTable
            grcDanhSach.DataSource = tb
            bgrvDanhSach.BestFitColumns()
            If ID_lop_tc > 0 Then
                Dim i As Integer
                ' The scan stops at the first matching row.
                For i = 0 To bgrvDanhSach.RowCount - 1
                    If bgrvDanhSach.GetRowCellValue(i, "ID_lop_tc") = ID_lop_tc Then
                        bgrvDanhSach.FocusedRowHandle = bgrvDanhSach.GetRowHandle(i)
                        bgrvDanhSach.FocusedColumn = colTenLop
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            ' A failure shows its message and leaves the grid unbound.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally

        End Try
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        ' A Tag of 0 tells the caller that nothing was chosen.
        Tag = 0
        Me.Close()
    End Sub

    Private Sub btnCHon_Click(sender As Object, e As EventArgs) Handles btnCHon.Click
        Try
            Dim row As DataRow
            Dim key As Integer
            row = bgrvDanhSach.GetFocusedDataRow
            ' With no focused row, the error is swallowed and the form stays open.
            key = row.Item("ID_lop_tc")
            Tag = key
            Me.Close()
        Catch ex As Exception

        End Try
        
    End Sub
End Class
