' Lets the user pick an Excel workbook, lists its sheet names in a combo box, and exports the
' chosen sheet into the public table dt for the calling form to read. btnImport_Click must run
' first, because it loads the shared workbook that the sheet selection reads from. Tag starts
' False when the form loads and becomes True only through btnDong_bo, so the caller can tell how
' the form was closed.
Imports Spire.Xls

Public Class frmImport
    Private xlsFileName As String = ""
    Public dt As New DataTable
    Dim workbook As New Workbook
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        With dlgOpenFile
            .InitialDirectory = Application.StartupPath
            .Filter = "Excel Files|*.xls;*.xlsx;*.xlsm|Excel Cũ (*.xls)|*.xls|Excel Mới (*.xlsx)|*.xlsx"
            .FilterIndex = 1
        End With
        If dlgOpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            Try
                xlsFileName = dlgOpenFile.FileName
                ' Dropping the old table keeps a sheet exported from the previous workbook from
                ' being returned for the new file.
                dt = New DataTable
                ' Clearing the list can set the selected index to -1, which the handler below
                ' ignores.
                cmbChonFile.Items.Clear()
                workbook.LoadFromFile(xlsFileName)
                For i As Int32 = 0 To workbook.Worksheets.Count - 1
                    cmbChonFile.Items.Add(workbook.Worksheets.Item(i).Name)
                Next
            Catch ex As Exception
                Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub
   
    Private Sub cmbChonFile_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbChonFile.SelectedIndexChanged
        If cmbChonFile.SelectedIndex < 0 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
       
        If xlsFileName.Trim <> "" Then
            Try
                dt = New DataTable
                ' The sheet is looked up by the name shown in the combo box. If lookup or export
                ' fails, dt stays empty.
                Dim worksh As Worksheet = workbook.Worksheets.Item(cmbChonFile.SelectedItem)
                dt = worksh.ExportDataTable
            Catch
            End Try
        End If
        Me.Cursor = Cursors.Default
    End Sub


    Private Sub btnDong_bo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDong_bo.Click
        Try

            ' Tag = True marks that the user confirmed the import.
            Me.Tag = True
            Me.Close()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns "" when dt has no rows, and a missing-column message when Ma_sv is absent. Otherwise
    ''' each row with a null Ma_sv appends a notice, so two such rows give the notice twice,
    ''' comma-joined.
    ''' </summary>
    Private Function Check_file_excel() As String
        Dim chuoi As String = "File Excel không có cột"

        If dt.Rows.Count > 0 Then

            If Not dt.Columns.Contains("Ma_sv") Then
                chuoi = If(chuoi = "File Excel không có cột", chuoi & " Ma_sv ", chuoi & ", Ma_sv ")
                Return chuoi
            Else
                chuoi = ""
            End If

            For i = 0 To dt.Rows.Count - 1
                If IsDBNull(dt.Rows(i)("Ma_sv")) Then
                    chuoi = If(chuoi = "", "Có cột dữ liệu đang trống", chuoi & ",Có cột dữ liệu đang trống ")
                End If
            Next
            Return chuoi
        Else
            Return ""
        End If

    End Function

    Private Sub frmImport_sv_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Tag = False
    End Sub
  
End Class
