' A Windows Forms screen that maintains the rows of table TGQuyDoiHeSo, each holding a from/to
' student count, a coefficient and a school year. The grid lists the rows, and focusing one copies
' its cells into the Value fields and from there into the inputs. Add and Edit unlock the inputs,
' swap the button sets, lock the grid and raise the add or edit flag. Save validates, reads the
' inputs back into the Value fields, then inserts or updates through the DanhMuc_Bussines object
' and reloads. Cancel only reloads and lowers both flags.
Imports System.Drawing.Drawing2D
Public Class frmHeSo_GiangDay
    ''' <summary>
    ''' Despite its name, this writes the four Value fields into the inputs, the opposite direction
    ''' of GetValueFromUI.
    ''' </summary>
    Private Sub SetValueFromUI()

        txtTu_SV.Text = ValueTuSV
        txtDen_SV.Text = ValueDenSV
        txtHe_so.Text = ValueHeSo
        cmbNam_hoc.Text = ValueNam_hoc
    End Sub

    ''' <summary>
    ''' Must run only after ValidateForm passes, because assigning the text to the Integer ValueTuSV
    ''' converts it implicitly and throws on non-numeric text.
    ''' </summary>
    Private Sub GetValueFromUI()
        ValueTuSV = txtTu_SV.Text.Trim
        ValueDenSV = txtDen_SV.Text.Trim
        ValueHeSo = txtHe_so.Text.Trim
        ValueNam_hoc = cmbNam_hoc.Text
    End Sub

    ''' <summary>
    ''' True gives browse mode (Add, Edit, Delete, Close); False gives entry mode (Save, Cancel
    ''' only), so the two sets are never shown together.
    ''' </summary>
    Private Sub VisibleCmd(ByVal status As Boolean)
        cmdAdd.Visible = status
        cmdEdit.Visible = status
        cmdDelete.Visible = status
        cmdClose.Visible = status
        cmdSave.Visible = Not status
        cmdHuy.Visible = Not status
    End Sub
    Private Sub EnableTextBox(ByVal status As Boolean)
        txtTu_SV.Enabled = status
        txtDen_SV.Enabled = status
        txtHe_so.Enabled = status
        cmbNam_hoc.Enabled = status
    End Sub
    ''' <summary>
    ''' Toggles the same four inputs as EnableTextBox, so an edit can also change the school year.
    ''' </summary>
    Private Sub EnableTextBox_Edit(ByVal status As Boolean)
        txtTu_SV.Enabled = status
        txtDen_SV.Enabled = status
        txtHe_so.Enabled = status
        cmbNam_hoc.Enabled = status
    End Sub
    ''' <summary>
    ''' Returns the form to browse mode after a load, save, delete or cancel, then refills the
    ''' inputs from the Value fields.
    ''' </summary>
    Private Sub ReloadDataGridView()


        grcDanhSach.DataSource = cls.DanhMuc_Load("SELECT * FROM " & TableName).DefaultView
        VisibleCmd(True)
        EnableTextBox(False)
        grcDanhSach.Enabled = True
        SetValueFromUI()
    End Sub
    ''' <summary>
    ''' Loads the focused row into CurrentID and the Value fields and shows it in the inputs; Edit
    ''' and Delete depend on the CurrentID it sets.
    ''' </summary>
    Private Function CheckSelectedGridView() As Boolean
        If grvDanhSach.GetSelectedRows().Length > 0 Then
            Me.CurrentID = grvDanhSach.GetRowCellValue(grvDanhSach.FocusedRowHandle, FieldID).ToString()
            ValueTuSV = grvDanhSach.GetRowCellValue(grvDanhSach.FocusedRowHandle, FieldTuSV).ToString()
            ValueDenSV = grvDanhSach.GetRowCellValue(grvDanhSach.FocusedRowHandle, FieldDenSV).ToString()
            ValueHeSo = grvDanhSach.GetRowCellValue(grvDanhSach.FocusedRowHandle, FieldHeSo).ToString()
            ValueNam_hoc = grvDanhSach.GetRowCellValue(grvDanhSach.FocusedRowHandle, FieldNam_hoc).ToString()
            SetValueFromUI()
            Return True
        End If
        mdlMsg.Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        Return False
    End Function
    Private Function CheckExist1(ByVal Nam_hoc As String) As Boolean
        Dim tbl As New DataTable
        tbl = cls.DanhMuc_Load("Select * from TGQuyDoiHeSo where   Nam_hoc='" & Replace(Nam_hoc, "'", "''") & "'")

        If tbl.Rows.Count > 0 Then
            mdlMsg.Thongbao("Năm học " & cmbNam_hoc.Text & " đã tồn tại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        Else
            Return False
        End If
    End Function
    Private Const TableName As String = "TGQuyDoiHeSo"
    Private Const FieldID As String = "ID_he_so"
    Private Const FieldTuSV As String = "Tu_sinh_vien"
    Private Const FieldDenSV As String = "Den_sinh_vien"
    Private Const FieldHeSo As String = "He_so"
    Private Const FieldNam_hoc As String = "Nam_hoc"

    Private cls As New ESS.Bussines.DanhMuc_Bussines
    ''' <summary>
    ''' Key of the focused row, used by Update and Delete to target a single record.
    ''' </summary>
    Private CurrentID As String = ""
    Private Index As Integer = -1

    ''' <summary>
    ''' Integer, unlike its string siblings, so setting it from text forces a numeric conversion.
    ''' </summary>
    Private ValueTuSV As Integer = 0
    Private ValueDenSV As String = ""
    Private ValueHeSo As String = ""
    Private ValueNam_hoc As String = ""


    ''' <summary>
    ''' At most one of these is raised at a time, and it chooses between insert and update in
    ''' cmdSave_Click.
    ''' </summary>
    Dim add As Boolean = False
    Dim edit As Boolean = False
    ''' <summary>
    ''' Keeps grid selection events from loading rows before the form's Load handler has run.
    ''' </summary>
    Dim loaded As Boolean = False
    Private Sub frmHeSo_GiangDay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loaded = True
        ReloadDataGridView()
        VisibleCmd(True)
        Add_Namhoc(cmbNam_hoc)


    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            EnableTextBox(True)
            VisibleCmd(False)
            grcDanhSach.Enabled = False
            txtTu_SV.Text = ""
            txtDen_SV.Text = ""
            txtHe_so.Text = ""
            ' SelectedIndex -1 clears the school-year choice, so ValidateForm rejects a save until
            ' one is picked.
            cmbNam_hoc.SelectedIndex = -1
            add = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            If CheckSelectedGridView() = False Then
                Exit Sub
            End If
            EnableTextBox_Edit(True)
            VisibleCmd(False)
            grcDanhSach.Enabled = False
            edit = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try

            If CheckSelectedGridView() = True Then
                ' Runs only after CheckSelectedGridView has refreshed CurrentID from the focused
                ' row.
                cls.DanhMuc_Delete(TableName, FieldID, Me.CurrentID)
                ReloadDataGridView()

            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Every field is checked, without stopping at the first failure, so each bad input gets its
    ''' own error. Focus ends on the last failing field; for example, a bad from-count and an empty
    ''' coefficient leave focus on txtHe_so.
    ''' </summary>
    Private Function ValidateForm() As Boolean
        Dim re As Boolean = True
        ErrorProvider1.Dispose()
        ' Length is measured before trimming, so "  " passes this check and then fails TryParse
        ' with the "must be a number" message.
        If txtTu_SV.Text.Length <= 0 Then
            ErrorProvider1.SetError(txtTu_SV, "Từ sinh viên không được để trống")
            txtTu_SV.Focus()
            re = False

        ElseIf Not Integer.TryParse(txtTu_SV.Text.Trim, Nothing) Then
            ErrorProvider1.SetError(txtTu_SV, "Từ sinh viên phải là số")
            txtTu_SV.Focus()
            re = False
        ElseIf Not Convert.ToInt32(txtTu_SV.Text.Trim) > 0 Then
            ErrorProvider1.SetError(txtTu_SV, "Từ sinh viên phải là số lớn hơn 0")
            txtTu_SV.Focus()
            re = False
        End If

        If txtDen_SV.Text.Length <= 0 Then
            ErrorProvider1.SetError(txtDen_SV, "Đến sinh viên không được để trống")
            txtDen_SV.Focus()
            re = False

        ElseIf Not Integer.TryParse(txtDen_SV.Text.Trim, Nothing) Then
            ErrorProvider1.SetError(txtDen_SV, "Đến sinh viên phải là số")
            txtDen_SV.Focus()
            re = False
        ElseIf Not Convert.ToInt32(txtDen_SV.Text.Trim) > 0 Then
            ErrorProvider1.SetError(txtDen_SV, "Đến sinh viên phải là số lớn hơn 0")
            txtDen_SV.Focus()
            re = False
        End If


        If txtHe_so.Text.Length <= 0 Then
            ErrorProvider1.SetError(txtHe_so, "Hệ số không được để trống")
            txtHe_so.Focus()
            re = False

        ElseIf Not IsNumeric(txtHe_so.Text.Trim) Then
            ErrorProvider1.SetError(txtHe_so, "Hệ số phải là số")
            txtHe_so.Focus()
            re = False
        End If

        If cmbNam_hoc.Text = "" Then
            ErrorProvider1.SetError(cmbNam_hoc, "Năm không được để trống")
            cmbNam_hoc.Focus()
            re = False
        End If
        Return re

    End Function

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Try
            If Not ValidateForm() Then
                Exit Sub
            End If
            ' When neither flag is raised, Save does nothing; normally the button is visible only
            ' after Add or Edit has raised one.
            If add Then
                GetValueFromUI()
                ' The field-name and value pairs are passed in the order Nam_hoc, Tu_sinh_vien,
                ' Den_sinh_vien, He_so.
                cls.DanhMuc_Insert(TableName, FieldNam_hoc, ValueNam_hoc, FieldTuSV, ValueTuSV, FieldDenSV, ValueDenSV, FieldHeSo, ValueHeSo)
                ReloadDataGridView()
                mdlMsg.Thongbao("Cập nhật thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                ' The flag is lowered only after a successful insert, so a failed save leaves the
                ' form in add mode for another try.
                add = False
            ElseIf edit Then
                GetValueFromUI()
                cls.DanhMuc_Update(TableName, FieldID, Me.CurrentID, FieldTuSV, ValueTuSV, FieldDenSV, ValueDenSV, FieldHeSo, ValueHeSo, FieldNam_hoc, ValueNam_hoc)
                ReloadDataGridView()
                mdlMsg.Thongbao("Cập nhật thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                edit = False
            End If

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdHuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHuy.Click
        ' Reloading discards the edits, because SetValueFromUI puts back the Value fields from the
        ' last selected row.
        ReloadDataGridView()
        edit = False
        add = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub grvDanhSach_SelectionChanged(ByVal sender As Object, ByVal e As DevExpress.Data.SelectionChangedEventArgs) Handles grvDanhSach.SelectionChanged
        If Not loaded Then Exit Sub
        ' If the selection becomes empty, this shows the "no record selected" message.
        CheckSelectedGridView()
    End Sub

    Private Sub frmHeSo_GiangDay_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' The 90-degree angle makes the gradient run top to bottom, from gBgColor1 to gBgColor2,
        ' over the whole form.
        Using linearBrush As Brush = New LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(linearBrush, 0, 0, Me.Width, Me.Height)
        End Using

    End Sub

End Class
