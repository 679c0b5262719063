' Shows, as a read-only grid, the teaching schedule entries of one event whose ID is given to the
' constructor. When the form loads, one query fetches those entries with their room, lesson and up
' to three teachers, ordered by week. The result is bound to the grid, and the caption reports the
' row count or says that none exist.
Imports ESSConnect.Connect
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports ESSUtility.OleDb
Public Class lorlaVia_XemLichGiangSuKien
    ''' <summary>
    ''' Event ID stored by the constructor and concatenated into the Load query's WHERE clause.
    ''' </summary>
    Dim mID As Integer
    Public Sub New(ByVal ID As Integer)
        ' This call is required by the designer.
        InitializeComponent()
        mID = ID
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub lorlaVia_XemLichGiangSuKien_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Thu -1 shows blank, 6 shows CN, and other values show value+2, so 0 becomes "2".
            ' Tiet 2 with So_tiet 3 gives Tiet 3 and Tiets "3-5". LEFT JOINs keep entries that
            ' lack a room, teacher or lesson.
            Dim mTable As DataTable = SelectTable(" SELECT a.Tuan_thu, CASE b.Thu " & _
             "WHEN -1 THEN '' " & _
             "WHEN 6 THEN N'CN' " & _
             "ELSE CONVERT(NVARCHAR(4),(b.Thu + 2)) END AS Thu, b.So_tiet, " & _
             " CASE b.Tiet WHEN -1 THEN '' ELSE b.Tiet + 1 END AS Tiet, " & _
             "CASE b.Tiet WHEN -1 THEN '' ELSE CONVERT(NVARCHAR(4),(b.Tiet + 1)) + " & _
             "'-' + CONVERT(NVARCHAR(4),(b.Tiet + b.So_tiet)) END AS Tiets, " & _
             " a.So_tiet_lt, a.So_tiet_th, d.Ten_bai, c.So_phong, gv1.Ho_ten AS Giao_vien1, " & _
             "gv2.Ho_ten AS Giao_vien2 , gv3.Ho_ten AS Giao_vien3  FROM " & _
             "PLAN_SuKienTinChi_TC_KhauBai a JOIN  PLAN_SukiensTinChi_TC b ON " & _
             "a.ID_su_kien = b.ID LEFT JOIN  PLAN_PhongHoc c ON a.ID_phong_lich_giang = " & _
             "c.ID_phong " & _
             "LEFT JOIN  PLAN_GiaoVien gv1 ON a.ID_cb = gv1.ID_cb " & _
             "LEFT JOIN  PLAN_GiaoVien gv2 ON a.ID_cb_2 = gv2.ID_cb " & _
             "LEFT JOIN  PLAN_GiaoVien gv3 ON a.ID_cb_3 = gv3.ID_cb " & _
             "LEFT JOIN  PLAN_ChuongTrinhDaoTaoChiTiet_KhauBai d ON " & _
             "a.ID_khau_bai = d.ID  WHERE b.ID = " & mID & " ORDER BY a.Tuan_thu")
            grcDanhSach.DataSource = mTable
            If mTable.Rows.Count > 0 Then
                grvDanhSach.ViewCaption = "Có " & mTable.Rows.Count & " lịch giảng phân bổ trong sự kiện này"
            Else
                grvDanhSach.ViewCaption = "Giảng viên chưa phân bổ lịch giảng cho sự kiện này!!"
            End If
            grvDanhSach.BestFitColumns()
        Catch ex As Exception
            ' A failed query or binding is only reported, and the form stays open.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
