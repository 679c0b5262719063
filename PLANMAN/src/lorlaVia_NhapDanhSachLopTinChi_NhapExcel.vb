' Loads the student list for one credit class from an Excel workbook and inserts each student into
' that class. Opening a file lists its worksheets in cmbChonFile. Choosing a sheet reads it into
' the grid and copies its column names into cmbCot_ma. The user can optionally convert the font,
' then pick the student-code column and save. The Loader flag gates the sheet handler so that
' refilling the combos does not trigger reads part-way through.
Imports ESS.Bussines
Imports ESS.Objects
Imports System.Data.OleDb
Imports ADODB
Public Class lorlaVia_NhapDanhSachLopTinChi_NhapExcel

    ''' <summary>
    ''' Class ID taken from the constructor; it is stamped on every record inserted by
    ''' cmdSave_Click.
    ''' </summary>
    Private mID_lop_tc As Integer = 0
    ''' <summary>
    ''' Gate for cmbChonFile_SelectedIndexChanged: while it is False, selection changes are ignored.
    ''' Load sets it True, and each reading path sets it True again on success and on error.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' Path of the chosen workbook; it stays empty until a file is opened, and the sheet handler
    ''' reads nothing while it is empty.
    ''' </summary>
    Private xlsFileName As String = ""
    Private clsLTC As New DanhSachLopTinChi_Bussines
    Private dt As DataTable

    Public Sub New(ByVal _ID_lop_tc As Integer)
        InitializeComponent()
        mID_lop_tc = _ID_lop_tc

    End Sub

    Private Sub lorlaVia_NhapDiemExcel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            mdlCommon.HandleCombo_Delkey(Me)
        End If
    End Sub

    Private Sub lorlaVia_NhapDanhSachLopTinChi_NhapExcel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only cmdSave is passed for access control. Loader is turned on after that, so sheet
        ' selections made from now on are acted upon.
        Call mdlCommon.SetQuyenTruyCap(Nothing, cmdSave, Nothing, Nothing)
        Loader = True
    End Sub

    Private Sub lorlaVia_NhapDiemExcel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim brsh As Brush
        ' Angle 90 draws the gradient from gBgColor1 to gBgColor2 across the form's full size. A
        ' new brush is made on every paint, so it is disposed right after the fill.
        brsh = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(brsh, 0, 0, Me.Width, Me.Height)
        brsh.Dispose()
    End Sub

    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        With dlgOpenFile
            .InitialDirectory = System.Windows.Forms.Application.StartupPath
            .Filter = "Tệp Excel|*.xls"
            .FilterIndex = 1
        End With

        If dlgOpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            xlsFileName = dlgOpenFile.FileName

            ' Compares the last three characters of the trimmed, lower-cased path. For example
            ' "D:\Lop.XLS" gives "xls". Any other extension matches no case, so nothing is loaded
            ' and only the cursor is reset.
            Select Case xlsFileName.Trim.ToLower.Substring(xlsFileName.Trim.Length - 3, 3)
                Case "xls"
                    ' Loader is off while the sheet list is cleared and refilled, so those changes
                    ' don't start a read of a half-built list.
                    Loader = False
                    ' HDR=YES makes the first worksheet row supply the column names, which later
                    ' fill cmbCot_ma.
                    Dim oConn As New ADODB.Connection
                    Try
                        cmbChonFile.Items.Clear()
                        Dim oRS As New ADODB.Recordset
                        'Open connection
                        oConn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + xlsFileName + ";Extended Properties=""Excel 8.0;HDR=YES;""")
                        'Get schema (tables) of the workbook
                        oRS = oConn.OpenSchema(SchemaEnum.adSchemaTables)
                        Do Until oRS.EOF
                            'check if it is a sheet
                            If oRS.Fields("TABLE_NAME").Value.ToString.Length > 0 Then
                                ' Only table names ending in "$" (or "$'" when the name is quoted)
                                ' are listed, because the Jet Excel provider gives worksheets that suffix.
                                If oRS.Fields("TABLE_NAME").Value.ToString.EndsWith("$") OrElse oRS.Fields("TABLE_NAME").Value.ToString.EndsWith("$'") Then
                                    cmbChonFile.Items.Add(oRS.Fields("TABLE_NAME").Value)
                                End If
                            End If
                            oRS.MoveNext()
                        Loop
                        oRS.Close()
                        oConn.Close()
                        ' Loader is restored before index 0 is selected, so that selection fires
                        ' the sheet handler and loads the first sheet automatically.
                        Loader = True
                        If cmbChonFile.Items.Count > 0 Then
                            cmbChonFile.SelectedIndex = 0
                        End If
                    Catch ex As Exception
                        ' On failure Loader is still restored, so later sheet picks work, and the
                        ' provider's error text is shown.
                        Loader = True
                        Call mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Finally
                        ' A state other than 0 (closed) means an exception left the connection
                        ' open, so it is closed here.
                        If oConn.State <> 0 Then oConn.Close()
                    End Try
            End Select
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub cmbChonFile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbChonFile.SelectedIndexChanged
        ' Skips changes made while the sheet list is being rebuilt, and skips a cleared selection.
        If Loader = False Then Exit Sub
        If cmbChonFile.SelectedIndex < 0 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        If xlsFileName.Trim <> "" Then
            Try
                ' Blocks re-entry until the sheet is bound.
                Loader = False
                ' The grid and column list are emptied first, so a failed read leaves nothing
                ' stale for cmdSave_Click to use.
                grdViewDanhSach.DataSource = Nothing
                cmbCot_ma.Items.Clear()

                Dim cnStr As String
                Dim olecn As OleDbConnection
                Dim da As OleDbDataAdapter
                Dim ssql As String
                Dim dt As DataTable
                cnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + xlsFileName + ";Extended Properties=""Excel 8.0;HDR=YES;"""
                olecn = New OleDbConnection(cnStr)
                ' The selected worksheet name goes in brackets, e.g. Sheet1$ gives SELECT * FROM
                ' [Sheet1$].
                ssql = "SELECT * FROM [" & cmbChonFile.Text & "]"
                da = New OleDbDataAdapter(ssql, olecn)
                dt = New DataTable
                ' The adapter opens and closes the connection itself around Fill.
                da.Fill(dt)

                grdViewDanhSach.DataSource = dt
                If dt.Columns.Count > 0 Then
                    For i As Integer = 0 To dt.Columns.Count - 1
                        cmbCot_ma.Items.Add(dt.Columns(i).ColumnName)
                        ' Columns are made writable so their values can be changed after binding.
                        dt.Columns(i).ReadOnly = False
                    Next
                End If
                Loader = True

            Catch
                ' Any read error restores Loader and shows a fixed message, not the exception
                ' text.
                Loader = True
                Call mdlMsg.Thongbao("Không đọc được dữ liệu của sheet", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdFontFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFontFile.Click
        If cmbFont.Text <> "" Then
            If grdViewDanhSach.DataSource IsNot Nothing Then
                Me.Cursor = Cursors.WaitCursor
                Dim Strfont As String = cmbFont.Text
                ' Works on whatever table is bound to the grid. The button is then disabled, and
                ' nothing in this class enables it again.
                Call mdlCommon.Convert_font(Strfont, grdViewDanhSach.DataSource)
                cmdFontFile.Enabled = False
                Me.Cursor = Cursors.Default
            Else
                Call mdlMsg.Thongbao("Không có dữ liệu để chuyển đổi, bạn hãy mở file dữ liệu để chuyển đổi ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
        Else
            Call mdlMsg.Thongbao("Bạn hãy chọn font chữ của file dữ liệu nguồn !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            cmbFont.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' Stops if no sheet or code column is selected.
        If Not Check_valid() Then Exit Sub
        Try
            Dim strIDsv As String = ""
            Dim strMasv As String = ""
            Dim strMaSVCol As String = cmbCot_ma.Text
            Dim hsBus As New HoSo_BLL
            ' The grid's source is the DataTable bound by the sheet handler, so the chosen column
            ' name exists in it.
            Dim dt_data As DataTable = grdViewDanhSach.DataSource

            For i As Integer = 0 To dt_data.Rows.Count - 1
                ' DBNull cells become empty strings. Empty or blank codes are skipped without a
                ' lookup.
                strMasv = IIf(IsDBNull(dt_data.Rows(i)(strMaSVCol)), "", dt_data.Rows(i)(strMaSVCol))
                If strMasv.Trim = "" Then
                    Continue For
                End If
                ' One lookup per row. Only a 36-character result, the length of a hyphenated GUID
                ' string, is inserted; any other result skips the row without a message.
                strIDsv = hsBus.GetID_SV(Trim(strMasv))
                If strIDsv.Length = 36 Then
                    Dim ltc As New ESSDanhSachLopTinChi
                    ltc.ID_sv = strIDsv
                    ltc.ID_lop_tc = mID_lop_tc
                    ltc.Hoc_lai = 0
                    ltc.Huy_dang_ky = False
                    ltc.Ly_do = ""
                    ltc.Rut_bot_hoc_phan = False
                    ' Major 1 selected gives 0; otherwise 1 is stored.
                    ltc.Chuyen_nganh2 = IIf(radNganh1.Checked, 0, 1)
                    ' An exception from any insert ends the loop, so later rows are not processed,
                    ' and control jumps to the Catch.
                    clsLTC.ThemMoi_ESSDanhSachLopTinChi_Import(ltc)
                End If
            Next
            ' Tag tells the caller the outcome: 1 on success, 0 in the Catch. Finally closes the
            ' form either way.
            Me.Tag = 1
            Call mdlMsg.Thongbao("Nhập dữ liệu sinh viên lớp tín chỉ thành công", MsgBoxStyle.Information, "Nhập dữ liệu sinh viên lớp tín chỉ", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Call mdlMsg.Thongbao("Lỗi nhập dữ liệu sinh viên lớp tín chỉ", MsgBoxStyle.Information, "Nhập dữ liệu sinh viên lớp tín chỉ", ContentAlignment.MiddleCenter)
            Me.Tag = 0
        Finally
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when both a sheet and a code column are selected. Otherwise it marks each
    ''' missing combo, shows one message and focuses the first failing control.
    ''' </summary>
    Private Function Check_valid() As Boolean
        Dim objErr As Control = Nothing
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()
        If cmbChonFile.SelectedIndex < 0 Then
            Call mdlCommon.SetErrPro(cmbChonFile, ErrorProvider1, "Bạn phải chọn Sheet ", System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
            ' objErr keeps only the first failure, so the sheet combo takes focus ahead of the
            ' column combo.
            If objErr Is Nothing Then objErr = cmbChonFile
        End If

        If cmbCot_ma.SelectedIndex < 0 Then
            Call mdlCommon.SetErrPro(cmbCot_ma, ErrorProvider1, "Bạn phải chọn cột mã sinh viên", System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
            If objErr Is Nothing Then objErr = cmbCot_ma
        End If

        If Not objErr Is Nothing Then
            Beep()
            Call mdlMsg.Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", _
                                 MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ' Assigning the function name sets the return value to False; the function still runs
            ' the Focus call before returning.
            Check_valid = False
            objErr.Focus()
        Else
            Return True
        End If
    End Function

    Private Sub cmbCot_ma_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCot_ma.SelectedIndexChanged

    End Sub
End Class
