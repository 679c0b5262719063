' Shows credit-class rows handed in by the caller, split into theory and practice rows by
' isThuc_hanh. Reload looks up related class names for each row, binds the table to the grid and
' sets a caption saying whether the practice rows point at the theory row. Approval links every
' practice row to the single theory row, in the database and in the table, then runs Reload again.
Imports ESSConnect

Public Class lorlaVia_KiemTraLopLyThuyetThucHanh
    ''' <summary>
    ''' This is the caller's own table, so the added column and changed values show up for the
    ''' caller too.
    ''' </summary>
    Dim mdt As DataTable

    Public Sub New(dt As DataTable)
        InitializeComponent()
        mdt = dt

    End Sub

    Private Sub lorlaVia_KiemTraLopLyThuyetThucHanh_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Reload()
    End Sub

    Private Sub Reload()
        Try
            ' Adding the column only once lets Reload run again after approval without a
            ' duplicate-column error.
            If mdt.Columns.Contains("Ten_lop_truc_thuoc") = False Then
                mdt.Columns.Add("Ten_lop_truc_thuoc")
            End If
            ' This ends up holding the ID of the last theory row seen, and zero means there was no
            ' theory row.
            Dim iIDLopLT As Integer = 0
            For Each dr As DataRow In mdt.Rows
                If dr("isThuc_hanh") Then
                    If IsDBNull(dr("ID_lop_lt")) Then
                        dr("Ten_lop_truc_thuoc") = DBNull.Value
                    Else
                        ' For a practice row this fetches its parent theory class name, counting
                        ' only rows with Huy_lop = 0; STUFF drops the leading comma left by the
                        ' FOR XML join.
                        dr("Ten_lop_truc_thuoc") = Connect.SelectTable("SELECT STUFF((SELECT ','+ Ten_lop_hp FROM dbo.PLAN_LopTinChi_TC WHERE Huy_lop = 0 AND ID_lop_tc = " & CLng(dr("ID_lop_lt")) & " FOR XML PATH('')),1,1,'') AS Full__", False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)
                    End If
                Else
                    iIDLopLT = dr("ID_lop_tc")
                    ' For a theory row this joins the names of every class whose ID_lop_lt points
                    ' at it, so children A and B give "A,B".
                    dr("Ten_lop_truc_thuoc") = Connect.SelectTable("SELECT STUFF((SELECT ','+ Ten_lop_hp FROM dbo.PLAN_LopTinChi_TC WHERE Huy_lop = 0 AND ID_lop_lt = " & CLng(dr("ID_lop_tc")) & " FOR XML PATH('')),1,1,'') AS Full__", False, CacheConnect.CacheExpiryTime.FiveMinutes).Rows(0)(0)
                End If

            Next
            grcDanhSach.DataSource = mdt
            If iIDLopLT = 0 Then
                grvDanhSach.ViewCaption = "Không có lớp lý thuyết trong danh sách"
            Else
                grvDanhSach.ViewCaption = "Các lớp thực hành thuộc lớp lý thuyết"
            End If

            For Each dr As DataRow In mdt.Rows
                If dr("isThuc_hanh") Then
                    ' With theory ID 10, a practice row that has no link or links to 11 switches
                    ' the caption to "not belonging".
                    If IsDBNull(dr("ID_lop_lt")) OrElse iIDLopLT <> dr("ID_lop_lt") Then
                        grvDanhSach.ViewCaption = "Các lớp thực hành không thuộc lớp lý thuyết"
                        Exit For
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnThoat_Click(sender As Object, e As EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub btnDuyet_Click(sender As Object, e As EventArgs) Handles btnDuyet.Click
        Try
            ' Approval needs exactly one theory row and at least one practice row.
            Dim drLT() As DataRow = mdt.Select("isThuc_hanh = False")
            Dim drTH() As DataRow = mdt.Select("isThuc_hanh = True")
            If drLT.Length = 0 Then
                Thongbao("Không có lớp lý thuyết nào! Không thực hiện được chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If drLT.Length > 1 Then
                Thongbao("Có nhiều hơn 1 lớp lý thuyết! Không thực hiện được chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If drTH.Length = 0 Then
                Thongbao("Không có lớp thực hành nào! Không thực hiện được chức năng này", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If MessageBox.Show("Thao tác này sẽ duyệt " & drTH.Length & " lớp thực hành trên trực thuộc lớp lý thuyết. Xác nhận", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                For Each dr As DataRow In drTH
                    Connect.Execute("UPDATE PLAN_LopTinChi_TC SET ID_lop_lt = " & CLng(drLT(0)("ID_lop_tc")) & " WHERE ID_lop_tc = " & CLng(dr("ID_lop_tc")))
                    ' The same link is written into the row so that Reload's caption check sees
                    ' it.
                    dr("ID_lop_lt") = drLT(0)("ID_lop_tc")
                Next
                Thongbao("Hoàn thành", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Reload()
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
