' Compares a subject list that the caller passes in against subjects read from an Excel worksheet,
' matching rows on the Ky_hieu column. ShowDialog_DuLieu stores the caller's view and opens the
' form modally. Opening a workbook lists its worksheets, and choosing one loads it into dv_Exell.
' The check button then deletes each matched pair from both views, so the two grids show only the
' rows unique to each side, which the two export buttons can save.
Imports System
Imports System.Data
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports ADODB
Imports ESS.Bussines
Public Class lorlaVia_CheckMonHoc_TheoBoMon
    Inherits System.Windows.Forms.Form
    Dim Loader As Boolean = False
    Dim xlsFileName As String = ""
    Dim clsDM As New DanhMuc_Bussines
    Dim dv_Exell As DataView
    Dim mdv_mon_CSDL As DataView

    Public Sub ShowDialog_DuLieu(ByVal dv As DataView, ByVal Ten_bo_mon As String)
        ' The caller's DataView is kept as is, so deletions made by the check button act on the
        ' caller's underlying table as well.
        Me.mdv_mon_CSDL = dv
        Me.lblTen_bomon.Text = Ten_bo_mon.ToUpper
        Me.Loader = True
        Me.ShowDialog()
    End Sub
    Private Sub lorlaVia_CheckMonHoc_TheoBoMon_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' The 90-degree angle runs the gradient from top to bottom; a new brush is built and
        ' disposed on every repaint.
        Dim bgBrush As System.Drawing.Brush = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(bgBrush, 0, 0, Me.Width, Me.Height)
        bgBrush.Dispose()
    End Sub

    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        With dlgOpenFile
            .InitialDirectory = Application.StartupPath
            .Filter = "Tệp Excel|*.xls"
            .FilterIndex = 1
        End With
        If dlgOpenFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            xlsFileName = dlgOpenFile.FileName
            ' The last three characters are lowercased before the test, so "C:\data\Mon.XLS" gives
            ' "xls" and is accepted.
            Dim Extension As String = xlsFileName.Trim.ToLower.Substring(xlsFileName.Trim.Length - 3, 3)
            If Extension = "xls" Then
                Loader = False
                Dim Cn As ADODB.Connection = New Connection
                Dim Rs As ADODB.Recordset = New Recordset
                Try
                    cmbChonFile.Items.Clear()
                    Cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & xlsFileName & ";" & _
                        "Extended Properties=""Excel 8.0;HDR=YES;""")
                    ' The tables schema lists both worksheets and named ranges; the filter below
                    ' keeps only the sheets.
                    Rs = Cn.OpenSchema(SchemaEnum.adSchemaTables)
                    While Rs.EOF = False
                        If Rs.Fields("TABLE_NAME").Value.ToString.Length > 0 Then
                            ' Only schema entries ending in "$" (or "$'" when the name is quoted)
                            ' are whole worksheets; the others are named ranges.
                            If Rs.Fields("TABLE_NAME").Value.ToString.EndsWith("$") OrElse Rs.Fields("TABLE_NAME").Value.ToString.EndsWith("$'") Then
                                cmbChonFile.Items.Add(Rs.Fields("TABLE_NAME").Value)
                            End If
                        End If
                        Rs.MoveNext()
                    End While
                    Rs.Close()
                    Loader = True
                    If cmbChonFile.Items.Count > 0 Then
                        ' Setting the index fires SelectedIndexChanged, so the first sheet is
                        ' loaded at once without a second click.
                        cmbChonFile.SelectedIndex = 0
                    End If
                Catch ex As Exception
                    Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Finally
                    ' Closing is guarded by State, because the recordset may already be closed by
                    ' the normal path, or never opened if the connection failed.
                    If Rs.State <> 0 Then Rs.Close()
                    If Cn.State <> 0 Then Cn.Close()
                End Try
            End If
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub cmbChonFile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbChonFile.SelectedIndexChanged
        If cmbChonFile.SelectedIndex >= 0 Then
            Me.Cursor = Cursors.WaitCursor
            If xlsFileName.Trim <> "" Then
                Try
                    Loader = False
                    Dim strConn As String = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & xlsFileName & ";" & "Extended Properties=""Excel 8.0;HDR=YES;"""
                    Dim MyConnection As OleDbConnection = New OleDbConnection(strConn)
                    ' The sheet name contains "$", so it must be bracketed to be used as a table
                    ' name.
                    Dim DataAdapter As OleDbDataAdapter = New OleDbDataAdapter("SELECT * FROM [" & cmbChonFile.Text & "]", MyConnection)
                    Dim tbl As DataTable = New DataTable
                    ' Fill opens and closes the closed connection by itself; HDR=YES makes the
                    ' sheet's first row the column names, so the sheet needs a Ky_hieu header.
                    DataAdapter.Fill(tbl)
                    dv_Exell = tbl.DefaultView
                Catch ex As Exception
                    ' Clearing the view makes Button3 exit early, and makes the check button raise
                    ' an error that its own handler reports.
                    dv_Exell = Nothing
                    Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End Try
            End If
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub cmdCheckExcell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheckExcell.Click
        Try
            dv_Exell.Sort = "Ky_hieu"
            ' The loop runs backwards so that deleting row i leaves the indexes of rows not yet
            ' visited unchanged.
            For i As Integer = dv_Exell.Count - 1 To 0 Step -1

                If dv_Exell.Item(i)("Ky_hieu").ToString.Trim() = "931508" Then
                    dv_Exell.Item(i)("Ky_hieu") = "931508"
                End If

                mdv_mon_CSDL.RowFilter = "1=1"
                ' Single quotes are doubled for the filter syntax, so a code A'1 becomes
                ' Ky_hieu='A''1'.
                mdv_mon_CSDL.RowFilter = "Ky_hieu='" & dv_Exell.Item(i)("Ky_hieu").ToString.Trim().Replace("'", "''") & "'"
                If mdv_mon_CSDL.Count > 0 Then
                    dv_Exell.Delete(i)
                    ' Only the first database match is removed, so each Excel row cancels one
                    ' database row. For example, two Excel rows with the same code against one
                    ' database row leave one Excel row behind.
                    mdv_mon_CSDL.Delete(0)
                End If
            Next
            ' Clearing both filters lets the grids show every row that survived the matching.
            mdv_mon_CSDL.RowFilter = "1=1"
            dv_Exell.RowFilter = "1=1"
            grdMonHoc.DataSource = mdv_mon_CSDL
            grdMonTuExell.DataSource = dv_Exell
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            ' Before any check has run, the grid has no DataSource, and the resulting error is
            ' shown as a message.
            ExportDataTableToExcel(CType(grdMonHoc.DataSource, DataView).ToTable())
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If dv_Exell Is Nothing Then Exit Sub
        Dim mtb As DataTable = dv_Exell.ToTable()
        ExportDataTableToExcel(mtb)
    End Sub

    Private Sub lorlaVia_CheckMonHoc_TheoBoMon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpDataGridView(Me.grdMonHoc)

        SetUpDataGridView(Me.grdMonTuExell)
    End Sub
End Class
