' A form that lists the change log of scheduled class sessions and can restore a session from a
' chosen log entry. The constructor stores the schedule business object and two filter ids. The
' Load handler sets Tag to False and calls LoadData, which queries the log joined to room,
' teacher, period-type and audience-type lookups and binds the result to the grid. The restore
' button maps the focused log row back onto a session model, saves it through the business object,
' sets Tag to True and closes, so the caller can read Tag to learn whether a restore happened.
Imports ESS
Imports ESS.Bussines
Imports ESS.Objects
Public Class lorlaVia_LogSuKien
    Private mbllThoiKhoaBieu As ThoiKhoaBieu_OISP
    ''' <summary>
    ''' Log RecID to filter by. Zero means no filter on this field.
    ''' </summary>
    Private mID As Integer = 0
    ''' <summary>
    ''' Class id to filter by. Zero means no filter on this field.
    ''' </summary>
    Private mID_lop_tc As Integer = 0
    Public Sub New(bllThoiKhoaBieu As ThoiKhoaBieu_OISP, ID_lop_tc As Integer, ID As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mID_lop_tc = ID_lop_tc
        mID = ID
        ' A new business object is created when none is passed, so the field is set after
        ' construction.
        If IsNothing(bllThoiKhoaBieu) Then
            mbllThoiKhoaBieu = New ThoiKhoaBieu_OISP()
        Else
            mbllThoiKhoaBieu = bllThoiKhoaBieu
        End If


    End Sub
    Private Sub lorlaVia_LogSuKien_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' False is the default result and stays unless a restore completes.
        Tag = False
        LoadData()

    End Sub

    Private Sub LoadData()
        Try
            ' Stored zero-based Thu and Tiet are shifted for display: Thu 0 shows as "2" and Tiet
            ' 0 shows as "1". Negative values show as an empty string. ActionFlag 0 labels the row
            ' as a create, 1 as an edit, and any other value as a delete. WHERE 1=1 lets the
            ' filters below be appended with AND.
            Dim Sql As String = String.Format("SELECT CASE WHEN a.Thu < 0 THEN '' ELSE convert(NVARCHAR(1),(a.Thu + 2)) END AS Thu, CASE WHEN a.Tiet < 0 THEN '' ELSE convert(NVARCHAR(10),(a.Tiet +1)) END AS Tiet, 
a.*, b.So_phong, c.Ma_cb, c.Ho_ten, d.Ten_loai As Ten_loai_tiet, e.Ten_loai As Ten_loai_doi_tuong_giang_day, 
CASE a.ActionFlag WHEN 0 THEN N'Khởi tạo' WHEN 1 THEN N'Sửa' ELSE N'Xóa' END AS Loai_log 
FROM PLAN_SukiensTinChi_TC_Log a LEFT JOIN 
dmPhongHoc b ON a.ID_phong = b.ID_phong LEFT JOIN 
PLAN_GiaoVien c ON a.ID_cb = c.ID_cb LEFT JOIN 
dmLoaiTiet d ON a.Loai_tiet = d.ID_loai_tiet LEFT JOIN 
dmLoaiDoiTuongGiangDay e ON a.ID_loai_doi_tuong = e.ID_loai_doi_tuong 
WHERE 1=1")
            ' A filter is applied only when exactly one id is positive. If both are zero or both
            ' are positive, every log row is listed and the restore column keeps its designed
            ' visibility.
            If mID_lop_tc > 0 And mID = 0 Then
                Sql += " AND a.ID_lop_tc = " & mID_lop_tc
                colKhoiPhuc.Visible = False
            ElseIf mID_lop_tc = 0 And mID > 0 Then
                Sql += " AND a.RecID = " & mID
                colKhoiPhuc.Visible = False
            End If
            ' The value 300 is passed as the cache expiry argument.
            Dim DOS As DataTable = ESSConnect.Connect.SelectTable(Sql, False, CType(300, ESSConnect.CacheConnect.CacheExpiryTime))
            grcDanhSach.DataSource = DOS
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnKhoiPhuc_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnKhoiPhuc.ButtonClick
        Try
            If MessageBox.Show("Xác nhận phục hồi thông tin lịch học theo sự kiện này?", "Xác nhận", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim row As DataRow = grvDanhSach.GetFocusedDataRow()
                Dim su_kien As ESS.Bussines.Su_kienModel
                If Not IsNothing(mbllThoiKhoaBieu) Then
                    ' The session to restore is found in the business object's list by matching
                    ' its ID to the log row's RecID.
                    su_kien = mbllThoiKhoaBieu.GetListSuKien.Where(Function(x) x.ID = row("RecID")).FirstOrDefault
                Else
                    su_kien = New Su_kienModel
                End If
                ' The display shift is reversed: "2" becomes Thu 0. An empty cell becomes -1,
                ' matching the query's negative case.
                If String.IsNullOrEmpty(row("Thu").ToString) Then
                    su_kien.Thu = -1
                Else
                    su_kien.Thu = CInt(row("Thu").ToString) - 2
                End If
                ' "1" becomes Tiet 0, and an empty cell becomes -1.
                If String.IsNullOrEmpty(row("Tiet").ToString) Then
                    su_kien.Tiet = -1
                Else
                    su_kien.Tiet = CInt(row("Tiet").ToString) - 1
                End If
                ' Empty id and count cells become 0.
                If String.IsNullOrEmpty(row("ID_phong").ToString) Then
                    su_kien.ID_phong = 0
                Else
                    su_kien.ID_phong = CInt(row("ID_phong").ToString)
                End If
                If String.IsNullOrEmpty(row("So_tiet").ToString) Then
                    su_kien.So_tiet = 0
                Else
                    su_kien.So_tiet = CInt(row("So_tiet").ToString)
                End If
                If String.IsNullOrEmpty(row("ID_phong").ToString) Then
                    su_kien.ID_phong = 0
                Else
                    su_kien.ID_phong = CInt(row("ID_phong").ToString)
                End If
                If String.IsNullOrEmpty(row("ID_cb").ToString) Then
                    su_kien.ID_cb = 0
                Else
                    su_kien.ID_cb = CInt(row("ID_cb").ToString)
                End If
                If String.IsNullOrEmpty(row("Loai_tiet").ToString) Then
                    su_kien.Loai_tiet = 0
                Else
                    su_kien.Loai_tiet = CInt(row("Loai_tiet").ToString)
                End If
                If String.IsNullOrEmpty(row("ID_loai_doi_tuong").ToString) Then
                    su_kien.ID_loai_doi_tuong = 0
                Else
                    su_kien.ID_loai_doi_tuong = CInt(row("ID_loai_doi_tuong").ToString)
                End If
                If String.IsNullOrEmpty(row("Tu_tuan").ToString) Then
                    su_kien.Tu_tuan = 0
                Else
                    su_kien.Tu_tuan = CInt(row("Tu_tuan").ToString)
                End If
                If String.IsNullOrEmpty(row("Den_tuan").ToString) Then
                    su_kien.Den_tuan = 0
                Else
                    su_kien.Den_tuan = CInt(row("Den_tuan").ToString)
                End If
                If String.IsNullOrEmpty(row("Tu_nam").ToString) Then
                    su_kien.Tu_nam = 0
                Else
                    su_kien.Tu_nam = CInt(row("Tu_nam").ToString)
                End If
                If String.IsNullOrEmpty(row("Den_nam").ToString) Then
                    su_kien.Den_nam = 0
                Else
                    su_kien.Den_nam = CInt(row("Den_nam").ToString)
                End If
                ' Dates are assigned only when the cell has a value. Otherwise the model keeps its
                ' existing dates.
                If Not String.IsNullOrEmpty(row("Tu_ngay").ToString) Then su_kien.Tu_ngay = CDate(row("Tu_ngay").ToString)
                If Not String.IsNullOrEmpty(row("Den_ngay").ToString) Then su_kien.Den_ngay = CDate(row("Den_ngay").ToString)
                su_kien.Ghi_chu = row("Ghi_chu").ToString
                ' The session's Tu_nam is passed as the second argument to the update.
                mbllThoiKhoaBieu.bllSuKienTinChi.UpdateVALLALIN(su_kien, su_kien.Tu_nam)
                ' True tells the caller that the session was restored.
                Me.Tag = True
                Me.Close()
            End If
        Catch ex As Exception
            ' Any failure in confirmation, mapping or saving is shown as an information message,
            ' and the form stays open.
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
