' Dialog for choosing a scheduling scope: it takes a scope as a JSON string, shows a grid of class
' periods against seven weekday columns, and lets the user mark or clear cells before returning
' the scope as JSON. On load, ReLoad builds the period table and pre-marks cells from the input.
' Enter and Delete edit hidden marker columns, and RowCellStyle paints marked cells red. btnDuyet
' rebuilds the scope from the controls and the markers, stores it in mobjRe and sets Tag to True.
Imports DevExpress.XtraEditors
Imports Newtonsoft.Json
Public Class lorlaVia_XacDinhPhamVi
    ''' <summary>
    ''' Result JSON. It is set only by btnDuyet, so it stays Nothing when the dialog closes any
    ''' other way.
    ''' </summary>
    Public mobjRe As String
    Private mobjIn As String
    Public Sub New(JsonIn As String)
        InitializeComponent()
        mobjIn = JsonIn
    End Sub
    Private Sub lorlaVia_XacDinhPhamVi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ReLoad()
            ' Called with Nothing so the custom-range group's visibility matches the radio value
            ' that ReLoad restored.
            rdCustomGiaiDoan_SelectedIndexChanged(Nothing, Nothing)
            ' Tag stays False unless confirmation succeeds, which lets the caller tell a confirm
            ' from a cancel.
            Me.Tag = False
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ReLoad()
        Try
            ' Tiet_ID keeps the raw period number used for matching and saving. Tiet shows that
            ' number plus one, so period 0 appears as 1.
            Dim dtSource = ESSConnect.Connect.SelectTable("SELECT a.Tiet AS Tiet_ID, a.Tiet +1 AS Tiet, CONCAT(a.Gio_bat_dau, ' - ', a.Gio_ket_thuc) AS Thoi_gian, b.Ten_ca FROM dbo.dmGioHoc a JOIN " & vbCrLf &
                "dbo.dmCaHoc b ON b.Ca = a.Ca " & vbCrLf &
                "ORDER BY a.Tiet", False, ESSConnect.CacheConnect.CacheExpiryTime.FiveMinutes)
            ' Each weekday index 0 to 6 gets a display column "T.w" and a marker column
            ' "T.w.Value". The marker column holds "." when the cell is selected and is empty
            ' otherwise.
            For i = 0 To 6
                dtSource.Columns.Add("T." & i)
                dtSource.Columns.Add("T." & i & ".Value")
            Next
            If Not IsNothing(mobjIn) Then
                Dim objIn As New ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi
                objIn = JsonConvert.DeserializeObject(Of ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi)(mobjIn)
                rdCustomGiaiDoan.EditValue = objIn.isGiai_doan

                If IsDate(objIn.Tu_ngay) Then
                    ' A date of 01/01/0001, the DateTime default, counts as unset, so the picker
                    ' keeps its current value.
                    If objIn.Tu_ngay.ToString("dd/MM/yyyy") <> "01/01/0001" Then dtpTuNgay.Value = objIn.Tu_ngay
                End If
                If IsDate(objIn.Den_ngay) Then
                    If objIn.Den_ngay.ToString("dd/MM/yyyy") <> "01/01/0001" Then dtpDenNgay.Value = objIn.Den_ngay
                End If
                If objIn.Ghi_chu <> "" Then txtGhi_chu.Text = objIn.Ghi_chu
                If Not IsNothing(objIn.liPham_vi) Then
                    For Each row As DataRow In dtSource.Rows
                        For w = 0 To 6
                            ' A cell is marked when any saved pair matches its weekday and its
                            ' Tiet_ID. For example, Thu=2 with Tiet=3 sets "T.2.Value" on the row
                            ' whose Tiet_ID is 3.
                            Dim liTmp = objIn.liPham_vi.Where(Function(x) x.Thu = w And x.Tiet = row("Tiet_ID")).ToList
                            If liTmp.Count > 0 Then
                                row("T." & w & ".Value") = "."
                            End If
                        Next
                    Next
                End If
            End If
            grcDanhSach.DataSource = dtSource
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub rdCustomGiaiDoan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rdCustomGiaiDoan.SelectedIndexChanged
        Try
            ' The custom date-range group is visible only while the radio value converts to True.
            grCustomGiaiDoan.Visible = CBool(rdCustomGiaiDoan.EditValue)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub grvDanhSach_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grvDanhSach.RowCellStyle
        Try
            Dim gv = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            If e.Column.Visible And e.Column.FieldName.Contains("T.") Then
                ' Reads the marker column that pairs with the painted column, so "T.4" is coloured
                ' from "T.4.Value".
                Dim objValue = gv.GetRowCellValue(e.RowHandle, gv.Columns(e.Column.FieldName & ".Value"))
                If Not IsNothing(objValue) Then
                    If objValue.ToString <> "" Then
                        e.Appearance.BackColor = System.Drawing.ColorTranslator.FromHtml("#fd6b6b")
                        e.Appearance.BackColor2 = System.Drawing.ColorTranslator.FromHtml("#fd6b6b")
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub grvDanhSach_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles grvDanhSach.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                Add()
            ElseIf e.KeyCode = Keys.Delete Then
                Remove()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Add()
        Try
            Dim arr = grvDanhSach.GetSelectedCells()
            For i = 0 To arr.Length - 1
                ' Writes "." into each selected cell's marker column. The red colour then comes
                ' from RowCellStyle, not from the cell itself.
                grvDanhSach.SetRowCellValue(arr(i).RowHandle, arr(i).Column.FieldName & ".Value", ".")
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Remove()
        Try
            Dim arr = grvDanhSach.GetSelectedCells()
            For i = 0 To arr.Length - 1
                ' Clearing the marker to an empty string removes the red colour and drops the cell
                ' from the saved scope.
                grvDanhSach.SetRowCellValue(arr(i).RowHandle, arr(i).Column.FieldName & ".Value", String.Empty)
            Next
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnDuyet_Click(sender As Object, e As EventArgs) Handles btnDuyet.Click
        Try
            Dim objIn As New ThamSoHocThuatThoiKhoaBieus.ThamSoPhamVi
            objIn.isGiai_doan = CBool(rdCustomGiaiDoan.EditValue)
            objIn.Tu_ngay = dtpTuNgay.Value
            objIn.Den_ngay = dtpDenNgay.Value
            objIn.Ghi_chu = txtGhi_chu.Text.Trim
            Dim liTemp As New List(Of ThamSoHocThuatThoiKhoaBieus.CapThuTiet)
            ' Walks a copy of the grid's view with the weekday as the outer loop, so the list is
            ' ordered by weekday and then by period row order.
            With CType(Me.grvDanhSach.DataSource, DataView).ToTable
                For w As Integer = 0 To 6
                    For Each item As DataRow In .Rows
                        If item("T." & w & ".Value").ToString = "." Then
                            Dim objTemp As New ThamSoHocThuatThoiKhoaBieus.CapThuTiet
                            objTemp.Thu = w
                            objTemp.Tiet = item("Tiet_ID")
                            If Not liTemp.Contains(objTemp) Then
                                liTemp.Add(objTemp)
                            End If
                        End If
                    Next
                Next
            End With
            objIn.liPham_vi = liTemp
            ' Serializing here makes mobjRe hold exactly what the controls show at confirmation
            ' time.
            mobjRe = JsonConvert.SerializeObject(objIn)
            Me.Tag = True
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub
End Class
