' Edits one expected registration period record, or creates one when no DataRow is given. On load
' it fills the semester and school-year lookups, copies whichever columns the row has into the
' controls, and locks each key it found. Changing the semester or year refills the period lookup
' and stores the pair in shared globals. Saving validates the fields, then calls the update
' procedure when a row was passed or the insert procedure otherwise. Me.Tag stays False until a
' save succeeds, so the caller can tell whether anything changed.
Imports System.Data.SqlClient
Imports ESSConnect
Public Class lorlaVia_DanhSachDotDangKyDuKien_Item
    ''' <summary>
    ''' Nothing for a new entry; when set, it selects update over insert and supplies the
    ''' Ky_dang_ky_du_kien key.
    ''' </summary>
    Dim mdr As DataRow
    Public Sub New(dr As DataRow)
        InitializeComponent()
        mdr = dr
    End Sub

    Private Sub lorlaVia_DanhSachDotDangKyDuKien_Item_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Tag = False
        Call FillLuHocKy(luHocKy)
        Call FillLuNamHoc(luNamHoc)
        If Not IsNothing(mdr) Then
            If mdr.Table.Columns.Contains("Hoc_ky") Then
                ' A locked lookup keeps an existing record from being moved to another semester
                ' while it is edited.
                If Not String.IsNullOrEmpty(mdr!Hoc_ky) Then
                    luHocKy.EditValue = CInt(mdr!Hoc_ky)
                    luHocKy.Enabled = False
                End If
            End If
            If mdr.Table.Columns.Contains("Nam_hoc") Then
                If Not String.IsNullOrEmpty(mdr!Nam_hoc) Then
                    ' Only the text before the first hyphen is used as the lookup key, e.g.
                    ' "10-11" gives 10.
                    luNamHoc.EditValue = CInt(mdr!Nam_hoc.ToString().Split("-"c)(0))
                    luNamHoc.Enabled = False
                End If
            End If
            If mdr.Table.Columns.Contains("Ky_dang_ky") Then
                If Not String.IsNullOrEmpty(mdr!Ky_dang_ky) Then
                    ' Semester and year are assigned first so their change handler can fill luDot
                    ' before this value is set.
                    luDot.EditValue = CInt(mdr!Ky_dang_ky)
                    luDot.Enabled = False
                End If
            End If
            If mdr.Table.Columns.Contains("Dot") Then
                ' A non-numeric Dot leaves nrDot at its default.
                If IsNumeric(mdr!Dot) Then nrDot.Value = CInt(mdr!Dot)
            End If
            If mdr.Table.Columns.Contains("Mo_ta_chi_tiet") Then txtMo_ta_chi_tiet.Text = mdr!Mo_ta_chi_tiet.ToString()
            If mdr.Table.Columns.Contains("Chon_dang_ky") Then
                If Not String.IsNullOrEmpty(mdr!Chon_dang_ky) Then chkChon_dang_ky.Checked = CBool(mdr!Chon_dang_ky)
            End If
            If mdr.Table.Columns.Contains("Tu_ngay") Then
                ' ToString turns DBNull into an empty string, so a null date leaves the picker
                ' unchecked.
                If Not String.IsNullOrEmpty(mdr!Tu_ngay.ToString()) Then
                    dtpTu_ngay.Checked = True
                    dtpTu_ngay.Value = CDate(mdr!Tu_ngay)
                Else
                    dtpTu_ngay.Checked = False
                End If
            End If
            If mdr.Table.Columns.Contains("Den_ngay") Then
                If Not String.IsNullOrEmpty(mdr!Den_ngay.ToString()) Then
                    dtpDen_ngay.Checked = True
                    dtpDen_ngay.Value = CDate(mdr!Den_ngay)
                Else
                    dtpDen_ngay.Checked = False
                End If
            End If
        End If
    End Sub

    Private Sub luHocKy_EditValueChanged(sender As Object, e As EventArgs) Handles luNamHoc.EditValueChanged, luHocKy.EditValueChanged
        Try
            ' The handler serves both lookups, so during load the first assignment finds the other
            ' lookup still empty and skips the refill.
            If IsNumeric(luHocKy.EditValue) And IsNumeric(luNamHoc.EditValue) Then
                Call FillLuKyDangKy(luDot, CInt(luHocKy.EditValue), luNamHoc.Text)
                ' The year global receives EditValue, while the refill above is given the lookup's
                ' display Text.
                getGlobalHocKy = CInt(luHocKy.EditValue)
                getGlobalNamHoc = CStr(luNamHoc.EditValue)
            End If
        Catch ex As Exception
            MessageBox.Show("Lỗi: " & ex.ToString(), "Erro", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            ' Earlier markers are cleared, and validation stops at the first empty required field.
            ErrorProvider1.Clear()
            If Not IsNumeric(luDot.EditValue) Then
                ErrorProvider1.SetError(luDot, "Không được bỏ trống")
                Exit Sub
            End If
            If String.IsNullOrEmpty(txtMo_ta_chi_tiet.Text) Then
                ErrorProvider1.SetError(txtMo_ta_chi_tiet, "Không được bỏ trống")
                Exit Sub
            End If
            ' Both branches build the same six leading parameters in the same order; only the
            ' update adds the key as a seventh.
            Dim obj() As SqlParameter
            If Not IsNothing(mdr) Then
                ReDim obj(6)
                obj(0) = New SqlParameter("@Ky_dang_ky", luDot.EditValue)
                obj(1) = New SqlParameter("@Dot", nrDot.Value)
                obj(2) = New SqlParameter("@Mo_ta_chi_tiet", txtMo_ta_chi_tiet.Text)
                obj(3) = New SqlParameter("@Chon_dang_ky", chkChon_dang_ky.Checked)
                ' An unchecked picker sends DBNull, so the stored date becomes null.
                If dtpTu_ngay.Checked Then
                    obj(4) = New SqlParameter("@Tu_ngay", dtpTu_ngay.Value)
                Else
                    obj(4) = New SqlParameter("@Tu_ngay", DBNull.Value)
                End If

                If dtpDen_ngay.Checked Then
                    obj(5) = New SqlParameter("@Den_ngay", dtpDen_ngay.Value)
                Else
                    obj(5) = New SqlParameter("@Den_ngay", DBNull.Value)
                End If
                ' The key comes from the original row, not from any control, so editing never
                ' changes which record is updated.
                obj(6) = New SqlParameter("@Ky_dang_ky_du_kien", mdr!Ky_dang_ky_du_kien)
                Call Connect.ExecuteSP("Plan_HocKyDangKyDuKien_TC_Update", obj)
            Else
                ReDim obj(5)
                obj(0) = New SqlParameter("@Ky_dang_ky", luDot.EditValue)
                obj(1) = New SqlParameter("@Dot", nrDot.Value)
                obj(2) = New SqlParameter("@Mo_ta_chi_tiet", txtMo_ta_chi_tiet.Text)
                obj(3) = New SqlParameter("@Chon_dang_ky", chkChon_dang_ky.Checked)
                If dtpTu_ngay.Checked Then
                    obj(4) = New SqlParameter("@Tu_ngay", dtpTu_ngay.Value)
                Else
                    obj(4) = New SqlParameter("@Tu_ngay", DBNull.Value)
                End If

                If dtpDen_ngay.Checked Then
                    obj(5) = New SqlParameter("@Den_ngay", dtpDen_ngay.Value)
                Else
                    obj(5) = New SqlParameter("@Den_ngay", DBNull.Value)
                End If
                Call Connect.ExecuteSP("Plan_HocKyDangKyDuKien_TC_Insert", obj)
            End If
            ' Reached only if the stored procedure call did not throw.
            Me.Tag = True
            MessageBox.Show("Thành công ./.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Catch ex As Exception
            ' On failure the form stays open with Tag still False.
            MessageBox.Show("Lỗi: " & ex.ToString(), "Erro", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
