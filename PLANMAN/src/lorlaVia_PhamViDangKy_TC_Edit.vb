' Edits one scope row of a registration setup: the systems, faculties, intake years, majors,
' specializations, classes and students that the record identified by ID_dk applies to. On load
' the form fills every token editor from lookup queries and then, when a row was passed in,
' restores that row's comma-separated values. Each editor's change handler copies its value into a
' matching string field, and the major and class handlers also reload the dependent specialization
' and student lists. Saving inserts a new row or updates the given row, sets Tag to True and
' closes the form.
Imports ESSConnect

Public Class lorlaVia_PhamViDangKy_TC_Edit
    Dim mLoad As Boolean = False
    ''' <summary>
    ''' Chooses between UPDATE and INSERT when saving; when True, mdr must be a row with an "ID"
    ''' column.
    ''' </summary>
    Dim mEdit As Boolean = False
    ''' <summary>
    ''' Row being edited; Nothing means the editors start empty.
    ''' </summary>
    Dim mdr As DataRow
    Dim mID_dk As Integer = 0
    ''' <summary>
    ''' These fields mirror the editors' EditValue as strings and are written to the database
    ''' exactly as held when saving.
    ''' </summary>
    Dim mID_hes As String = ""
    Dim mID_khoas As String = ""
    Dim mKhoa_hocs As String = ""
    Dim mID_nganhs As String = ""
    Dim mID_chuyen_nganhs As String = ""
    Dim mID_lops As String = ""
    Dim mID_svs As String = ""
    ''' <summary>
    ''' Only stores the arguments; the editors are filled later, in the Load handler.
    ''' </summary>
    Sub New(ByVal ID_dk As Integer, ByVal Edit As Boolean, ByVal dr As DataRow)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mID_dk = ID_dk
        mEdit = Edit
        mdr = dr
    End Sub

    Private Sub lorlaVia_PhamViDangKy_TC_Edit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lookup lists are filled first, so the stored values are assigned to editors that already
        ' hold their tokens.
        Call FillCombo()
        mLoad = True
        If mdr IsNot Nothing Then
            tkID_hes.EditValue = mdr("ID_hes").ToString
            tkID_khoas.EditValue = mdr("ID_khoas").ToString
            tkKhoa_hocs.EditValue = mdr("Khoa_hocs").ToString
            tkID_nganhs.EditValue = mdr("ID_nganhs").ToString
            tkID_chuyen_nganhs.EditValue = mdr("ID_chuyen_nganhs").ToString
            tkID_lops.EditValue = mdr("ID_lops")
            ' The student list depends on the stored classes, so it is rebuilt from mdr("ID_lops")
            ' before the stored students are assigned.
            If mdr("ID_svs").ToString <> "" Then
                Dim sSQL As String = "SELECT b.ID_sv, b.Ma_sv FROM STU_DanhSach a JOIN STU_HoSoSinhVien b On b.ID_sv = a.ID_sv WHERE a.ID_lop IN (" & ToIdList(mdr("ID_lops")) & ")"
                FillTokenEdit(tkID_svs, sSQL)
                tkID_svs.EditValue = mdr("ID_svs")
            End If
        End If
        ' Tag stays False unless a save succeeds.
        Me.Tag = False
    End Sub

    ''' <summary>
    ''' Splits the value on commas and keeps only parts that parse as whole numbers, re-written in
    ''' invariant form, so the result can be placed inside an SQL IN list. For example, "12, x ,7"
    ''' gives "12,7".
    ''' </summary>
    Private Function ToIdList(ByVal value As Object) As String
        Dim ids As New System.Collections.Generic.List(Of String)
        For Each part As String In Convert.ToString(value).Split(","c)
            Dim id As Long
            If Long.TryParse(part.Trim(), System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, id) Then
                ids.Add(id.ToString(System.Globalization.CultureInfo.InvariantCulture))
            End If
        Next
        ' With no numeric part, "IN (NULL)" keeps the query valid while matching no rows.
        If ids.Count = 0 Then Return "NULL"
        Return String.Join(",", ids.ToArray())
    End Function

    ''' <summary>
    ''' Each query returns a value column followed by a display column. For intake years, the same
    ''' column serves as both. Faculties are limited to Khoa = 1, and years to classes with
    ''' Ra_truong = 0.
    ''' </summary>
    Private Sub FillCombo()
        'He
        FillTokenEdit(tkID_hes, "SELECT ID_he,Ten_he FROM STU_He")
        'Khoa
        FillTokenEdit(tkID_khoas, "SELECT ID_khoa, Ten_khoa FROM STU_Khoa WHERE Khoa = 1")
        'Khoa hoc
        FillTokenEdit(tkKhoa_hocs, "SELECT DISTINCT Khoa_hoc AS Value, Khoa_hoc AS Dislay FROM STU_Lop WHERE Ra_truong = 0 ORDER BY Khoa_hoc")
        'Nganh
        FillTokenEdit(tkID_nganhs, "SELECT ID_nganh, Ten_nganh FROM STU_Nganh")
        'Chuyen nganh
        FillTokenEdit(tkID_chuyen_nganhs, "SELECT ID_chuyen_nganh, Chuyen_nganh FROM STU_ChuyenNganh")
        'lop
        FillTokenEdit(tkID_lops, "SELECT ID_lop, Ten_lop FROM STU_Lop")
    End Sub

    Private Sub tkID_hes_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tkID_hes.EditValueChanged
        Try
            ' Any conversion error is swallowed, leaving the field at its previous value.
            mID_hes = CType(sender, DevExpress.XtraEditors.BaseEdit).EditValue
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tkID_khoas_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tkID_khoas.EditValueChanged
        Try
            mID_khoas = CType(sender, DevExpress.XtraEditors.BaseEdit).EditValue
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tkKhoa_hocs_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tkKhoa_hocs.EditValueChanged
        Try
            mKhoa_hocs = CType(sender, DevExpress.XtraEditors.BaseEdit).EditValue
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tkID_nganhs_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tkID_nganhs.EditValueChanged
        Dim sSQL As String = ""
        Try
            mID_nganhs = CType(sender, DevExpress.XtraEditors.BaseEdit).EditValue
            ' Selected majors narrow the specialization list. Clearing them restores the full
            ' list.
            If mID_nganhs <> "" Then
                sSQL = "SELECT ID_chuyen_nganh, Chuyen_nganh FROM STU_ChuyenNganh WHERE ID_nganh IN (" & ToIdList(mID_nganhs) & ")"
                FillTokenEdit(tkID_chuyen_nganhs, sSQL)
            Else
                FillTokenEdit(tkID_chuyen_nganhs, "SELECT ID_chuyen_nganh, Chuyen_nganh FROM STU_ChuyenNganh")
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tkID_chuyen_nganhs_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tkID_chuyen_nganhs.EditValueChanged
        Try
            mID_chuyen_nganhs = CType(sender, DevExpress.XtraEditors.BaseEdit).EditValue
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tkID_lops_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tkID_lops.EditValueChanged
        Dim sSQL As String
        Try
            mID_lops = CType(sender, DevExpress.XtraEditors.BaseEdit).EditValue
            ' Selected classes limit the student list to students enrolled in those classes. With
            ' no class selected, the student tokens are cleared instead.
            If mID_lops <> "" Then
                sSQL = "SELECT b.ID_sv, b.Ma_sv FROM STU_DanhSach a JOIN STU_HoSoSinhVien b On b.ID_sv = a.ID_sv WHERE a.ID_lop IN (" & ToIdList(mID_lops) & ")"
                FillTokenEdit(tkID_svs, sSQL)
            Else
                tkID_svs.Properties.Tokens.Clear()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tkID_svs_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tkID_svs.EditValueChanged
        Try
            mID_svs = CType(sender, DevExpress.XtraEditors.BaseEdit).EditValue
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnLuu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLuu.Click
        Dim sSQL As String
        Try
            If Not mEdit Then
                ' Every value, including the numeric ID_dk, is written as a quoted text literal
                ' with embedded single quotes doubled.
                sSQL = " INSERT INTO Plan_ThietLapThongTinDangKy_TC_Sub (" & _
                "ID_dk,ID_hes,ID_khoas,Khoa_hocs,ID_nganhs,ID_chuyen_nganhs,ID_lops,ID_svs" & _
                ")  VALUES ('" & mID_dk & "','" & Replace(mID_hes, "'", "''") & "','" & Replace(mID_khoas, "'", "''") & "','" & Replace(mKhoa_hocs, "'", "''") & "','" & Replace(mID_nganhs, "'", "''") & "','" & Replace(mID_chuyen_nganhs, "'", "''") & "','" & Replace(mID_lops, "'", "''") & "','" & Replace(mID_svs, "'", "''") & "')"
                Connect.Execute(sSQL)
            Else
                ' The row is found by mdr("ID"), and its ID_dk is left unchanged.
                sSQL = "UPDATE Plan_ThietLapThongTinDangKy_TC_Sub " & _
                        "SET ID_hes = '" & Replace(mID_hes, "'", "''") & "', " & _
                        "ID_khoas = '" & Replace(mID_khoas, "'", "''") & "', " & _
                        "Khoa_hocs= '" & Replace(mKhoa_hocs, "'", "''") & "', " & _
                        "ID_nganhs = '" & Replace(mID_nganhs, "'", "''") & "', " & _
                        "ID_chuyen_nganhs = '" & Replace(mID_chuyen_nganhs, "'", "''") & "', " & _
                        "ID_lops = '" & Replace(mID_lops, "'", "''") & "', " & _
                        "ID_svs = '" & Replace(mID_svs, "'", "''") & "' WHERE ID = " & mdr("ID")
                Connect.Execute(sSQL)
            End If
            Thongbao("Thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' This point is reached only when Execute did not throw. On error the message is
            ' shown, and the form stays open with Tag still False.
            Me.Tag = True
            Me.Close()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
