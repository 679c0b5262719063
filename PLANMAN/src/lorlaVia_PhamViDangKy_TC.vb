' Shows the registration scope rows that belong to the one registration ID given to the
' constructor, and lets the user add, edit or remove them. Load reads the non-deleted sub rows for
' that ID and turns each comma-separated ID list into a comma-separated list of names for display.
' Add and delete both call Load again afterwards, so the grid shows the new state. The stored
' mID_dk filters every query and is passed on to the editor form.
Imports System.Windows.Forms
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports ESSConnect

Public Class lorlaVia_PhamViDangKy_TC

    ''' <summary>
    ''' Parent registration ID, set once in the constructor and used both to filter Load and to open
    ''' the editor.
    ''' </summary>
    Dim mID_dk As Integer
    Sub New(ID_dk As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mID_dk = ID_dk
    End Sub

    Private Sub lorlaVia_PhamViDangKy_TC_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Load() 'Gọi Sub Load bản ghi vào Grid.
    End Sub

    Private Sub Load()
        Try
           
            ' The name columns start as empty strings so the loop below can overwrite them, and
            ' Chon starts as an unticked check for every row.
            Dim _dt As DataTable = Connect.SelectTable(" SELECT CONVERT(BIT,0) AS Chon, a.*, '' Ten_hes , '' Ten_khoas, '' Ten_nganhs, '' Chuyen_nganhs,'' Ten_lops,'' Ma_svs " _
                                                      & " FROM Plan_ThietLapThongTinDangKy_TC_Sub a " _
                                                      & " WHERE a.isDelete = 0 " _
                                                      & "AND ID_dk = " & mID_dk)
            For Each row As DataRow In _dt.Rows
                ' An empty ID list skips the lookup and leaves the name as ''. Otherwise single
                ' quotes are doubled, dbo.SplitString breaks the list on commas, and FOR XML PATH
                ' joins the matching names with a leading comma that STUFF cuts off. For example,
                ' "1,3" gives ",A,C" and then "A,C". If no ID matches, the result is NULL.
                If row("ID_hes").ToString <> "" Then
                    row("Ten_hes") = Connect.SelectTable("SELECT STUFF((SELECT ','+ Ten_he FROM STU_He WHERE ID_he IN (SELECT ID_ FROM dbo.SplitString('" & Replace(row("ID_hes").ToString, "'", "''") & "',',')) FOR XML PATH('')),1,1,'') AS Full__").Rows(0)(0)
                End If
                If row("ID_khoas").ToString <> "" Then
                    row("Ten_khoas") = Connect.SelectTable("SELECT STUFF((SELECT ','+ Ten_khoa FROM STU_Khoa WHERE ID_khoa IN (SELECT ID_ FROM dbo.SplitString('" & Replace(row("ID_khoas").ToString, "'", "''") & "',',')) FOR XML PATH('')),1,1,'') AS Full__").Rows(0)(0)
                End If
                If row("ID_nganhs").ToString <> "" Then
                    row("Ten_nganhs") = Connect.SelectTable("SELECT STUFF((SELECT ','+ Ten_nganh FROM STU_Nganh WHERE ID_nganh IN (SELECT ID_ FROM dbo.SplitString('" & Replace(row("ID_nganhs").ToString, "'", "''") & "',',')) FOR XML PATH('')),1,1,'') AS Full__").Rows(0)(0)
                End If
                If row("ID_chuyen_nganhs").ToString <> "" Then
                    row("Chuyen_nganhs") = Connect.SelectTable("SELECT STUFF((SELECT ','+ Chuyen_nganh FROM STU_ChuyenNganh WHERE ID_chuyen_nganh IN (SELECT ID_ FROM dbo.SplitString('" & Replace(row("ID_chuyen_nganhs").ToString, "'", "''") & "',',')) FOR XML PATH('')),1,1,'') AS Full__").Rows(0)(0)
                End If
                If row("ID_lops").ToString <> "" Then
                    row("Ten_lops") = Connect.SelectTable("SELECT STUFF((SELECT ','+ Ten_lop FROM STU_Lop WHERE ID_lop IN (SELECT ID_ FROM dbo.SplitString('" & Replace(row("ID_lops").ToString, "'", "''") & "',',')) FOR XML PATH('')),1,1,'') AS Full__").Rows(0)(0)
                End If
                If row("ID_svs").ToString <> "" Then
                    row("Ma_svs") = Connect.SelectTable("SELECT STUFF((SELECT ','+ Ma_sv FROM STU_HoSoSinhVien WHERE ID_sv IN (SELECT ID_ FROM dbo.SplitString('" & Replace(row("ID_svs").ToString, "'", "''") & "',',')) FOR XML PATH('')),1,1,'') AS Full__").Rows(0)(0)
                End If
            Next
            ' When the query finds nothing, a placeholder row with ID 0 carries the hint text in
            ' Ten_hes. BestFit widens that column so the whole message shows.
            If _dt.Rows.Count = 0 Then
                Dim row As DataRow = _dt.NewRow()
                row("ID") = 0
                row("Ten_hes") = ("<Chưa có bản ghi, click để thêm phạm vi>")
                _dt.Rows.Add(row)
                grvDanhSach.ViewCaption = ("Chưa có bản ghi, click để thêm phạm vi")
                colTen_he.BestFit()
            Else
                ' For example, three scope rows give the caption "Tổng số phạm vi: 3".
                grvDanhSach.ViewCaption = ("Tổng số phạm vi: ") & _dt.Rows.Count
            End If
            grcDanhSach.DataSource = _dt
        Catch ex As Exception
            ' Any failure while querying is shown as a message box, and the grid keeps its
            ' previous data source.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    Private Sub btnThem_Click(sender As Object, e As System.EventArgs) Handles btnThem.Click
        Try
            ' False with no row opens the editor in add mode for this registration. Load then
            ' refreshes the list after the dialog closes.
            Dim frm As New lorlaVia_PhamViDangKy_TC_Edit(mID_dk, False, Nothing)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            Load()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnSua_Click(sender As Object, e As System.EventArgs) Handles btnSua.Click
        Try
            ' True with the focused row opens the editor in edit mode. This row can be the ID 0
            ' placeholder.
            Dim frm As New lorlaVia_PhamViDangKy_TC_Edit(mID_dk, True, grvDanhSach.GetFocusedDataRow())
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnXoa_Click(sender As Object, e As System.EventArgs) Handles btnXoa.Click
        Try
            If MessageBox.Show("Xác nhận xóa phạm vi này ?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' This is a soft delete: setting isDelete to 1 hides the row from the isDelete = 0
                ' filter in Load, while the record stays in the table.
                Connect.Execute("UPDATE Plan_ThietLapThongTinDangKy_TC_Sub SET isDelete = 1 WHERE ID= " & grvDanhSach.GetFocusedDataRow()("ID"))
                SaveLog(73737, LoaiSuKien.Xoa, gobjUser.UserName & " xóa phạm vi đăng ký " & grvDanhSach.GetFocusedDataRow()("ID"))
                Load()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
