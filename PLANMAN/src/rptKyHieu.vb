' Loads the plan symbol list and reshapes it so each report row holds up to four symbols side by
' side. It then adds table cells bound to the reshaped table, which is why DataSource is set
' before Drawing runs.
Imports ESSConnect

Public Class rptKyHieu
    Private So_cot As Integer = 4
    Public Sub New()
        InitializeComponent()
        Dim dt As DataTable = Connect.SelectTable("Select ID_ky_hieu,Ky_hieu + ' : ' AS Ky_hieu,Ten_ky_hieu FROM dmKeHoachKyHieu", False, CType(300, CacheConnect.CacheExpiryTime))
        Dim dtNew As New DataTable
        For i = 0 To So_cot - 1
            dtNew.Columns.Add("ID_ky_hieu_" & i.ToString)
            dtNew.Columns.Add("Ky_hieu_" & i.ToString)
            dtNew.Columns.Add("Ten_ky_hieu_" & i.ToString)
        Next
        For i = 0 To dt.Rows.Count - 1
            ' Item i goes to row i/4 truncated and group i Mod 4; for example, i=5 fills row 1,
            ' group 1.
            Dim Hang As Integer = Fix(i / So_cot)
            Dim Cot As Integer = i Mod So_cot
            ' A row is added only when its index first appears, so a partial last row leaves its
            ' later groups empty.
            If Hang + 1 > dtNew.Rows.Count Then dtNew.Rows.Add(dtNew.NewRow)
            dtNew.Rows(Hang)("ID_ky_hieu_" & Cot) = dt.Rows(i)("ID_ky_hieu")
            dtNew.Rows(Hang)("Ky_hieu_" & Cot) = dt.Rows(i)("Ky_hieu")
            dtNew.Rows(Hang)("Ten_ky_hieu_" & Cot) = dt.Rows(i)("Ten_ky_hieu")
        Next
        Me.DataSource = dtNew
        Drawing(dtNew)
    End Sub

    Private Sub Drawing(dt As DataTable)
        With Ghi_chu
            .WidthF -= 10
        End With
        ' Each group gets an equal share of the narrowed Ghi_chu width, split 30% for the code
        ' cell and 70% for the name cell.
        Dim WidthTemp As Decimal = Ghi_chu.WidthF / So_cot
        Dim tyle1, tyle2 As Integer
        tyle1 = 30 : tyle2 = 70
        For i = 0 To So_cot - 1
            Dim Ky_hieu As New DevExpress.XtraReports.UI.XRTableCell()
            rowDetail.InsertCell(Ky_hieu, Ghi_chu.Index)
            Ky_hieu.WidthF = tyle1 * WidthTemp / 100
            Ky_hieu.DataBindings.Add("Text", Me.DataSource, "Ky_hieu_" & i)
            Dim Ten_ky_hieu As New DevExpress.XtraReports.UI.XRTableCell()
            rowDetail.InsertCell(Ten_ky_hieu, Ghi_chu.Index)
            Ten_ky_hieu.WidthF = tyle2 * WidthTemp / 100
            Ten_ky_hieu.DataBindings.Add("Text", Me.DataSource, "Ten_ky_hieu_" & i)
            Ten_ky_hieu.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Next
    End Sub
End Class
