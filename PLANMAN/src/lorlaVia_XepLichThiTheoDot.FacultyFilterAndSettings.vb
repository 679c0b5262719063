' Lets the user pick several faculties through a check-mark selection attached to a grid lookup
' editor, and restores this form's saved scheduling parameters and option checkboxes. Both
' selection handlers walk the selected rows in the same way: they join the "Ten_khoa" values with
' ", " to form the visible text and the "ID_khoa" values with "," to form mID_khoas, which is the
' state they share. SetSettingForm reads each control's stored value through FormManager, keyed by
' this form and the control's name.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Partial Public Class lorlaVia_XepLichThiTheoDot
    Inherits System.Windows.Forms.Form

    Private Sub luID_khoa_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs)

        Try
            Dim sb, sb2 As New System.Text.StringBuilder()
            ' The selection object is kept in the Tag of the standalone editor or of the
            ' repository item. When that Tag holds no GridCheckMarksSelection, the method returns
            ' and leaves both the display text and mID_khoas unchanged.
            Dim obj = If(TypeOf sender Is GridLookUpEdit, DirectCast(sender, GridLookUpEdit).Properties.Tag, TryCast(sender, RepositoryItemGridLookUpEdit).Tag)
            Dim selection1 As GridCheckMarksSelection = TryCast(obj, GridCheckMarksSelection)
            If selection1 Is Nothing Then
                Return
            End If
            For Each row As DataRowView In selection1.Selection
                ' A separator goes before every item except the first. For example, rows (A, 1)
                ' and (B, 2) give "A, B" and "1,2".
                If sb.ToString().Length > 0 Then
                    sb.Append(", ")
                    sb2.Append(",")
                End If
                Dim dr = row.Row
                sb.Append(dr.Item("Ten_khoa"))
                sb2.Append(dr.Item("ID_khoa"))
            Next
            ' With nothing selected, the placeholder "Chọn khoa" is shown and mID_khoas becomes an
            ' empty string.
            If (String.IsNullOrEmpty(sb.ToString())) Then
                e.DisplayText = "Chọn khoa"
            Else
                e.DisplayText = sb.ToString()

            End If
            mID_khoas = sb2.ToString()

        Catch ex As Exception

        End Try


    End Sub

    Private Sub luID_khoa_SelectionChanged(sender As Object, e As EventArgs)
        Try
            ' The text is written only while a GridLookUpEdit has focus. It goes into whichever
            ' GridLookUpEdit is active, so a selection change at any other time does not update
            ' mID_khoas.
            If TypeOf Me.ActiveControl Is GridLookUpEdit Then
                Dim sb, sb2 As New System.Text.StringBuilder()

                For Each row As DataRowView In TryCast(sender, GridCheckMarksSelection).Selection
                    If sb.ToString().Length > 0 Then
                        sb.Append(", ")
                        sb2.Append(",")
                    End If
                    Dim dr = row.Row
                    sb.Append(dr.Item("Ten_khoa"))
                    sb2.Append(dr.Item("ID_khoa"))
                Next

                DirectCast(Me.ActiveControl, GridLookUpEdit).Text = sb.ToString()
                mID_khoas = sb2.ToString()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SetSettingForm()
        Dim sValue As New Object
        ' Each text parameter is replaced only when a stored value exists, so a control with
        ' nothing saved keeps its designer text.
        sValue = FormManager.GetSettingForm(Me, ThamSoGianCach1Tc.Name)
        If (Not IsNothing(sValue)) Then
            ThamSoGianCach1Tc.Text = sValue
        End If
        sValue = FormManager.GetSettingForm(Me, ThamSoGianCach2Tc.Name)
        If (Not IsNothing(sValue)) Then
            ThamSoGianCach2Tc.Text = sValue
        End If
        sValue = FormManager.GetSettingForm(Me, ThamSoGianCach3Tc.Name)
        If (Not IsNothing(sValue)) Then
            ThamSoGianCach3Tc.Text = sValue
        End If
        sValue = FormManager.GetSettingForm(Me, ThamSoGianCach4Tc.Name)
        If (Not IsNothing(sValue)) Then
            ThamSoGianCach4Tc.Text = sValue
        End If
        sValue = FormManager.GetSettingForm(Me, ThamSoTietDuocXep1Tc.Name)
        If (Not IsNothing(sValue)) Then
            ThamSoTietDuocXep1Tc.Text = sValue
        End If
        sValue = FormManager.GetSettingForm(Me, ThamSoTietDuocXep3Tc.Name)
        If (Not IsNothing(sValue)) Then
            ThamSoTietDuocXep3Tc.Text = sValue
        End If
        sValue = FormManager.GetSettingForm(Me, ThamSoTietDuocXep2Tc.Name)
        If (Not IsNothing(sValue)) Then
            ThamSoTietDuocXep2Tc.Text = sValue
        End If
        sValue = FormManager.GetSettingForm(Me, ThamSoTietDuocXep4Tc.Name)
        If (Not IsNothing(sValue)) Then
            ThamSoTietDuocXep4Tc.Text = sValue
        End If
        ' The checkbox values are assigned without a Nothing check. Under VB's late-bound
        ' conversion, a missing value becomes False, which unchecks the box.
        chkChoPhepXepLich.Checked = FormManager.GetSettingForm(Me, chkChoPhepXepLich.Name)
        chkChoPhepXepT7.Checked = FormManager.GetSettingForm(Me, chkChoPhepXepT7.Name)
        chkChoPhepXepPhong.Checked = FormManager.GetSettingForm(Me, chkChoPhepXepPhong.Name)
        chkUuTienCungHocPhanThiCungCoSo.Checked = FormManager.GetSettingForm(Me, chkUuTienCungHocPhanThiCungCoSo.Name)
        chkChoPhepXepGiaoVien1.Checked = FormManager.GetSettingForm(Me, chkChoPhepXepGiaoVien1.Name)
        chkChoPhepXepGiaoVien2.Checked = FormManager.GetSettingForm(Me, chkChoPhepXepGiaoVien2.Name)
        chkChoPhepTimGiaoVienKhacNgoaiDuKien.Checked = FormManager.GetSettingForm(Me, chkChoPhepTimGiaoVienKhacNgoaiDuKien.Name)
        chkChoPhepXepCN.Checked = FormManager.GetSettingForm(Me, chkChoPhepXepCN.Name)
        chkChoPhepTimPhongKhacTinhChat.Checked = FormManager.GetSettingForm(Me, chkChoPhepTimPhongKhacTinhChat.Name)
        chkChoPhepTimGv1KhacTinhChat.Checked = FormManager.GetSettingForm(Me, chkChoPhepTimGv1KhacTinhChat.Name)
        chkChoPhepTimGv2KhacTinhChat.Checked = FormManager.GetSettingForm(Me, chkChoPhepTimGv2KhacTinhChat.Name)
    End Sub


End Class
