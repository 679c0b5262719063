' A dialog for one subject, term and year that records week-range plans, attaches classes to the
' chosen plan and then writes per-class weekly plan rows. ShowDialog stores its arguments in the
' m-fields, which every query filters on. It then fills the start and end week combos, loads the
' plan grid and loads both class lists before showing the form. Picking a plan row in
' grdDanhSach_Tuan reloads the unselected and selected class lists. The add and delete buttons
' change the selected-class table for that plan and refresh both lists. cmdKeHoach_ChiTiet turns
' the current plan into PLAN_KehoachMon and PLAN_KehoachMonChiTiet rows for every attached class.
Imports ESS.Bussines
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout
Imports System.Windows
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' Every query and insert here is scoped by the subject, term and year held in the fields below, so
''' they must be set before any loader runs.
''' </summary>
Public Class lorlaVia_TaoLopTinChi_ThongKe
    ''' <summary>
    ''' Set to True only after ShowDialog has finished its initial loads.
    ''' </summary>
    Dim Loader As Boolean = False
    Public mHoc_ky As Integer = 0
    Public mNam_hoc As String = ""
    Public mID_mon As Integer = 0, mSo_hoc_trinh As Integer = 0, mLy_thuyet As Integer = 0
    ''' <summary>
    ''' The order matters. Load_DanhSachLopSinhHoat_DaChon reads the DataView that
    ''' Load_DanhSach_Main binds to grdDanhSach_Tuan. Assigning that data source also raises
    ''' DataSourceChanged, which reloads both class lists.
    ''' </summary>
    Overloads Sub ShowDialog(ByVal ID_mon As Integer, ByVal So_hoc_trinh As Integer, ByVal Ly_thuyet As Integer, ByVal Hoc_Ky As Integer, ByVal Nam_hoc As String)
        Try
            mID_mon = ID_mon
            mSo_hoc_trinh = So_hoc_trinh
            mLy_thuyet = Ly_thuyet
            mHoc_ky = Hoc_Ky
            mNam_hoc = Nam_hoc

            SetUpDataGridView(grdDanhSach_Tuan)
            Load_ID_kh_tuan()
            Load_DanhSach_Main()
            Load_DanhSachLopSinhHoat_DaChon()
            Load_DanhSachLopSinhHoat_ChuaChon()
            Loader = True


            ' The base ShowDialog blocks until the form closes, so all fields and grids are filled
            ' before the user can act.
            MyBase.ShowDialog()

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' The query keeps the week rows of the year plan whose Tuan_thu lies between the term's
    ''' Tu_Tuan and Den_tuan. It adds an empty mTuan_thu column that the loop fills as display text.
    ''' </summary>
    Private Sub Load_ID_kh_tuan()
        Try
            Dim objDanhMuc As New DanhMuc_Bussines
            Dim sSQL As String = "SELECT c.*,'' AS mTuan_thu" & _
                " FROM PLAN_KeHoachKy a" & _
                " INNER JOIN PLAN_KeHoachNam b ON a.Nam_hoc=b.Nam_hoc" & _
                " INNER JOIN PLAN_KeHoachTuan c ON b.ID_kh=c.ID_kh AND Tu_Tuan<=c.Tuan_thu AND Den_tuan>=c.Tuan_thu" & _
                " WHERE Hoc_ky=" & mHoc_ky & " AND a.Nam_hoc='" & mNam_hoc & "'"
            Dim dt As DataTable = objDanhMuc.LoadDanhMuc(sSQL)
            For i As Integer = 0 To dt.Rows.Count - 1
                ' Builds the text as Tuan_thu(d/m/yyyy-d/m/yyyy). Day and Month return integers,
                ' so there are no leading zeros. For example, week 5 yields 5(2/9/yyyy-8/9/yyyy).
                dt.Rows(i)("mTuan_thu") = dt.Rows(i)("Tuan_thu").ToString & "(" & dt.Rows(i)("Tu_ngay").day & "/" & Month(dt.Rows(i)("Tu_ngay")) & "/" & Year(dt.Rows(i)("Tu_ngay")) & "-" & dt.Rows(i)("Den_ngay").day & "/" & Month(dt.Rows(i)("Den_ngay")) & "/" & Year(dt.Rows(i)("Den_ngay")) & ")"
            Next
            ' The end-week combo gets its own copy of the table rather than the same one as the
            ' start-week combo.
            Dim dt1 As DataTable = dt.Copy
            FillCombo(cmbTu_tuan, dt, "ID_kh_tuan", "mTuan_thu")
            FillCombo(cmbDen_tuan, dt1, "ID_kh_tuan", "mTuan_thu")
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Lists forecast classes for this subject, term and year that are not yet attached to any plan
    ''' of the same subject, term and year. Only rows with Dung_ky=1 or a nonzero retake count in
    ''' either major are kept. A new Chon column, set to False, backs the selection checkbox.
    ''' </summary>
    Private Sub Load_DanhSachLopSinhHoat_ChuaChon()
        Try
            Dim sSQL As String = "SELECT a.*,Chuyen_nganh,Ten_lop,Ten_nganh,a.Khoa_hoc" & _
                " FROM PLAN_THONGKE_SOLIEU_DUBAO_LOPHANHCHINH a" & _
                " INNER JOIN STU_Lop b ON a.ID_lop=b.ID_lop" & _
                " INNER JOIN dmChuyenNganh c ON b.ID_chuyen_nganh=c.ID_chuyen_nganh" & _
                " INNER JOIN dmNganh d ON c.ID_nganh=d.ID_nganh" & _
                " WHERE b.ID_lop not in (SELECT ID_lop FROM PLAN_THONGKE_SOLIEU_DUBAO_LOPHANHCHINH_DACHON" & _
                                       " WHERE ID_mon=" & mID_mon & " AND Hoc_ky=" & mHoc_ky & " AND Nam_hoc='" & mNam_hoc & "') AND ID_mon=" & mID_mon & " AND Hoc_ky=" & mHoc_ky & " AND Nam_hoc='" & mNam_hoc & "' AND (Dung_ky=1 or So_sv_hoc_lai_nganh1<>0 or So_sv_hoc_lai_nganh2<>0)" & _
                " ORDER BY Chuyen_nganh,Ten_nganh,a.Khoa_hoc,Ten_lop"
            Dim objDanhMuc As New DanhMuc_Bussines
            Dim dt As DataTable = objDanhMuc.LoadDanhMuc(sSQL)
            dt.Columns.Add("Chon", GetType(Boolean))
            For i As Integer = 0 To dt.Rows.Count - 1
                dt.Rows(i)("Chon") = False
            Next
            ' The DefaultView is bound so that btnAdd_Click can read it back as a DataView and
            ' check Chon row by row.
            Me.grcDanhSachLop.DataSource = dt.DefaultView

            ' The caption shows the number of classes listed, taken from the row count of the
            ' loaded table.
            Me.grvDanhSachLop.ViewCaption = "DANH SÁCH CÁC LỚP CÓ SINH VIÊN HỌC THEO HỌC PHẦN THỐNG KÊ" & _
            "             " & "TỔNG SỐ LỚP: " & dt.Rows.Count
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub
    ''' <summary>
    ''' Joins the plan table twice to PLAN_KeHoachTuan to show the start and end week numbers.
    ''' Because the joins are inner joins, a plan whose week IDs have no matching week row is not
    ''' listed.
    ''' </summary>
    Private Sub Load_DanhSach_Main()
        Try
            Dim sSQL As String = "SELECT a.*,b.Tuan_thu Tu_tuan,c.Tuan_thu Den_tuan " & _
                                " FROM PLAN_THONGKE_SOLIEU_DUBAO_KEHOACH_MONTINCHI a" & _
                                " INNER JOIN PLAN_KeHoachTuan b ON a.ID_kh_tu_tuan=b.ID_kh_tuan" & _
                                " INNER JOIN PLAN_KeHoachTuan c ON a.ID_kh_den_tuan=c.ID_kh_tuan" & _
                                " WHERE ID_mon=" & mID_mon & " AND Hoc_ky=" & mHoc_ky & " AND Nam_hoc='" & mNam_hoc & "'"
            Dim objDanhMuc As New DanhMuc_Bussines
            Dim dt As DataTable = objDanhMuc.LoadDanhMuc(sSQL)
            Me.grdDanhSach_Tuan.DataSource = dt.DefaultView
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub
    ''' <summary>
    ''' Loads the classes attached to the plan in the current row of grdDanhSach_Tuan. With no plans
    ''' it exits early and leaves the previously bound list in place. Any exception, such as having
    ''' no current row yet, ends the method without a message.
    ''' </summary>
    Private Sub Load_DanhSachLopSinhHoat_DaChon()
        Try
            Dim dvw As DataView = CType(Me.grdDanhSach_Tuan.DataSource, DataView)
            If dvw.Count = 0 Then
                Exit Sub
            End If

            ' The filter uses the ID_kh_lop_tc of the current plan row. Hoc_ky and Nam_hoc come
            ' from the joined plan table, together with the same Dung_ky or retake condition as
            ' the unselected list.
            Dim sSQL As String = "SELECT a.*,Chuyen_nganh,Ten_lop,Ten_nganh,Khoa_hoc,ID_kh_tu_tuan,ID_kh_den_tuan" & _
                                " FROM PLAN_THONGKE_SOLIEU_DUBAO_LOPHANHCHINH_DACHON a" & _
                                " INNER JOIN STU_Lop b ON a.ID_lop=b.ID_lop" & _
                                " INNER JOIN dmChuyenNganh c ON b.ID_chuyen_nganh=c.ID_chuyen_nganh" & _
                                " INNER JOIN dmNganh d ON c.ID_nganh=d.ID_nganh" & _
                                " INNER JOIN PLAN_THONGKE_SOLIEU_DUBAO_KEHOACH_MONTINCHI e ON a.ID_kh_lop_tc=e.ID_kh_lop_tc" & _
                                " WHERE a.ID_kh_lop_tc=" & dvw(Me.grdDanhSach_Tuan.CurrentRow.Index)("ID_kh_lop_tc") & " AND Hoc_ky=" & mHoc_ky & " AND Nam_hoc='" & mNam_hoc & "' AND (Dung_ky=1 or So_sv_hoc_lai_nganh1<>0 or So_sv_hoc_lai_nganh2<>0)" & _
                                " ORDER BY Chuyen_nganh,Ten_nganh,Khoa_hoc,Ten_lop"
            Dim objDanhMuc As New DanhMuc_Bussines
            Dim dt As DataTable = objDanhMuc.LoadDanhMuc(sSQL)
            dt.Columns.Add("Chon", GetType(Boolean))
            For i As Integer = 0 To dt.Rows.Count - 1
                dt.Rows(i)("Chon") = False
            Next
            Me.grcDanhsachLop_DaChon.DataSource = dt.DefaultView

            Me.grvDanhSachLop_DaChon.ViewCaption = "DANH SÁCH CÁC LỚP CÓ SINH VIÊN HỌC THEO HỌC PHẦN THỐNG KÊ" & _
            "             " & "TỔNG SỐ LỚP: " & dt.Rows.Count
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Inserts one attached-class row for each checked class in the unselected list. It copies that
    ''' row's student counts and links it to the current plan's ID_kh_lop_tc. Each insert runs on
    ''' its own, so if one fails, earlier inserts remain and the refresh is skipped.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Try
            Dim sSQL As String = ""
            Dim objDanhMuc As New DanhMuc_Bussines
            Dim dvw As DataView = CType(Me.grdDanhSach_Tuan.DataSource, DataView)
            If dvw.Count = 0 Then Exit Sub
            Dim dt As DataView = CType(Me.grvDanhSachLop.DataSource, DataView)

            For i As Integer = 0 To dt.Count - 1
                If dt(i)("Chon") = True Then
                    sSQL = "INSERT INTO PLAN_THONGKE_SOLIEU_DUBAO_LOPHANHCHINH_DACHON" & _
                            " (ID_lop,ID_kh_lop_tc,So_sv_nganh1,So_sv_hoc_lai_nganh1,So_sv_du_dieu_kien_hoc_nganh1,So_sv_nganh2,So_sv_hoc_lai_nganh2,So_sv_du_dieu_kien_hoc_nganh2,Tong_so,Dung_ky)" & _
                            " VALUES (" & dt(i)("ID_lop") & "," & dvw(Me.grdDanhSach_Tuan.CurrentRow.Index)("ID_kh_lop_tc") & "," & dt(i)("So_sv_nganh1") & "," & dt(i)("So_sv_hoc_lai_nganh1") & "," & dt(i)("So_sv_du_dieu_kien_hoc_nganh1") & "," & dt(i)("So_sv_nganh2") & "," & dt(i)("So_sv_hoc_lai_nganh2") & "," & dt(i)("So_sv_du_dieu_kien_hoc_nganh2") & "," & dt(i)("Tong_so") & "," & IIf(CType(dt(i)("Dung_ky"), Boolean), 1, 0) & ")"
                    objDanhMuc.Execute(sSQL)
                End If
            Next
            ' The success message appears even when no row was checked.
            Thongbao("Cập nhật bổ sung thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' Calling the grid handler directly reloads both lists, so added classes move from the
            ' unselected list to the selected list.
            grdDanhSach_Tuan_DataSourceChanged(sender, e)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    ''' <summary>
    ''' Inserts a new plan row from the selected start and end week IDs, the two text boxes and the
    ''' stored subject fields. Val turns the text into a number, so "3 x" gives 3 and empty text
    ''' gives 0.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles cndCapNhat.Click
        Try
            Dim sSQL As String = ""
            Dim objDanhMuc As New DanhMuc_Bussines

            'Lưu lại thông tin phân công

            sSQL = "INSERT INTO PLAN_THONGKE_SOLIEU_DUBAO_KEHOACH_MONTINCHI (ID_kh_tu_tuan,ID_kh_den_tuan,So_tiet_tuan,So_lop_tc,Hoc_ky,Nam_hoc,id_mon,So_hoc_trinh,Ly_thuyet)" & _
                    " VALUES (" & Me.cmbTu_tuan.SelectedValue & "," & Me.cmbDen_tuan.SelectedValue & "," & Val(Me.txtSo_tiet_tuan.Text) & "," & Val(Me.txtSo_lop_tc.Text) & "," & mHoc_ky & ",'" & mNam_hoc & "'," & mID_mon & "," & mSo_hoc_trinh & "," & mLy_thuyet & ")"
            objDanhMuc.Execute(sSQL)
            Thongbao("Cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' Reloading the plan grid rebinds its data source, which also refreshes both class
            ' lists through the DataSourceChanged handler.
            Load_DanhSach_Main()


        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub lorlaVia_TaoLopTinChi_ThongKe_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs whenever the plan grid is rebound or its current cell moves, and is also called
    ''' directly after add and delete. The unselected list is loaded first and the selected list
    ''' second.
    ''' </summary>
    Private Sub grdDanhSach_Tuan_DataSourceChanged(sender As Object, e As EventArgs) Handles grdDanhSach_Tuan.DataSourceChanged, grdDanhSach_Tuan.CurrentCellChanged
        Try
            Load_DanhSachLopSinhHoat_ChuaChon()
            Load_DanhSachLopSinhHoat_DaChon()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Deletes each checked row of the selected list. Both keys come from the row itself, so the
    ''' current plan row is only checked for existence.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Try
            Dim sSQL As String = ""
            Dim objDanhMuc As New DanhMuc_Bussines
            Dim dvw As DataView = CType(Me.grdDanhSach_Tuan.DataSource, DataView)
            If dvw.Count = 0 Then Exit Sub
            Dim dt As DataView = CType(Me.grvDanhSachLop_DaChon.DataSource, DataView)

            For i As Integer = 0 To dt.Count - 1
                If dt(i)("Chon") = True Then
                    sSQL = "DELETE PLAN_THONGKE_SOLIEU_DUBAO_LOPHANHCHINH_DACHON WHERE ID_lop=" & dt(i)("ID_lop") & " AND ID_kh_lop_tc=" & dt(i)("ID_kh_lop_tc")
                    objDanhMuc.Execute(sSQL)
                End If
            Next
            Thongbao("Xóa thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' Refreshing puts the removed classes back in the unselected list.
            grdDanhSach_Tuan_DataSourceChanged(sender, e)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    ''' <summary>
    ''' Applies the current plan to every class in the selected list, whether or not Chon is
    ''' checked. An existing PLAN_KehoachMon row for the class, subject, term and year is updated.
    ''' Otherwise a new one is created. Either way, weekly detail rows are written for the plan's
    ''' week range.
    ''' </summary>
    Private Sub cmdKeHoach_ChiTiet_Click(sender As Object, e As EventArgs) Handles cmdKeHoach_ChiTiet.Click
        Try
            Dim sSQL As String = ""
            Dim objDanhMuc As New DanhMuc_Bussines
            Dim dvw As DataView = CType(Me.grdDanhSach_Tuan.DataSource, DataView)
            If dvw.Count = 0 Then Exit Sub
            ' These are week row IDs, not week numbers. The loops below visit every integer
            ' between them. For example, IDs 101 and 104 give the rows 101, 102, 103 and 104.
            Dim dTu_tuan As Integer = dvw(Me.grdDanhSach_Tuan.CurrentRow.Index)("ID_kh_tu_tuan")
            Dim dDen_tuan As Integer = dvw(Me.grdDanhSach_Tuan.CurrentRow.Index)("ID_kh_den_tuan")
            Dim dt As DataView = CType(Me.grvDanhSachLop_DaChon.DataSource, DataView)

            For i As Integer = 0 To dt.Count - 1
                'Kiểm tra xem kế hoạch môn học đã lập hay chưa
                sSQL = "SELECT ID_kh_mon FROM PLAN_KehoachMon WHERE ID_mon=" & mID_mon & " AND ID_LOP=" & dt(i)("ID_lop") & " AND Hoc_ky=" & mHoc_ky & " AND Nam_hoc='" & mNam_hoc & "'"
                Dim dt_KH_Mon As DataTable = objDanhMuc.LoadDanhMuc(sSQL)
                If dt_KH_Mon.Rows.Count > 0 Then
                    'UPDATE THÔNG TIN CHI TIẾT THEO TUẦN
                    sSQL = "UPDATE PLAN_KehoachMon SET Ly_thuyet=" & dvw(Me.grdDanhSach_Tuan.CurrentRow.Index)("Ly_thuyet") & ",So_hoc_trinh=" & dvw(Me.grdDanhSach_Tuan.CurrentRow.Index)("So_hoc_trinh") & " WHERE ID_kh_mon= " & dt_KH_Mon.Rows(0)("ID_kh_mon")
                    objDanhMuc.Execute(sSQL)

                    ' First removes detail rows whose week ID lies outside the new range, so only
                    ' weeks within the plan remain.
                    sSQL = "DELETE PLAN_KehoachMonChiTiet WHERE (ID_kh_tuan<" & dTu_tuan & " OR ID_kh_tuan>" & dDen_tuan & ") AND ID_kh_mon=" & dt_KH_Mon.Rows(0)("ID_kh_mon")
                    objDanhMuc.Execute(sSQL)
                    ' For each week ID, updates an existing detail row with the plan's
                    ' So_tiet_tuan or inserts one. Running the button twice therefore does not
                    ' duplicate rows.
                    For j As Integer = dTu_tuan To dDen_tuan
                        sSQL = "SELECT ID_kh_mon_ct FROM PLAN_KehoachMonChiTiet WHERE ID_kh_tuan=" & j & " AND ID_kh_mon=" & dt_KH_Mon.Rows(0)("ID_kh_mon")
                        Dim dt_ChiTiet As DataTable = objDanhMuc.LoadDanhMuc(sSQL)
                        If dt_ChiTiet.Rows.Count > 0 Then
                            sSQL = "UPDATE PLAN_KehoachMonChiTiet SET So_tiet_ly_thuyet=" & dvw(Me.grdDanhSach_Tuan.CurrentRow.Index)("So_tiet_tuan") & " WHERE ID_kh_tuan=" & j & " AND ID_kh_mon= " & dt_KH_Mon.Rows(0)("ID_kh_mon")
                            objDanhMuc.Execute(sSQL)
                        Else
                            sSQL = "INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_tuan,ID_kh_mon,So_tiet_ly_thuyet,So_tiet_thuc_hanh,Phan_doan,Ghi_chu,Ca_thi,Thoi_gian_thi,So_tiet_thi,Tiet)" & _
                                    " VALUES (" & j & "," & dt_KH_Mon.Rows(0)("ID_kh_mon") & "," & dvw(Me.grdDanhSach_Tuan.CurrentRow.Index)("So_tiet_tuan") & ",0,0,'',0,'',0,0)"
                            objDanhMuc.Execute(sSQL)
                        End If
                    Next
                Else
                    'INSERT KẾ HOẠCH MÔN HỌC MỚI VÀO
                    sSQL = "INSERT INTO PLAN_KeHoachMon (Hoc_ky,Nam_hoc,ID_lop,ID_mon,ly_thuyet,So_hoc_trinh,So_top,STT_mon,Fix)" & _
                            " VALUES (" & mHoc_ky & ",'" & mNam_hoc & "'," & dt(i)("ID_lop") & "," & mID_mon & "," & dvw(Me.grdDanhSach_Tuan.CurrentRow.Index)("Ly_thuyet") & "," & dvw(Me.grdDanhSach_Tuan.CurrentRow.Index)("So_hoc_trinh") & ",0,0,1)"
                    objDanhMuc.Execute(sSQL)
                    'INSERT KẾ HOẠCH MÔN HỌC CHI TIẾT 
                    sSQL = "SELECT Max(ID_kh_mon) ID_kh_mon FROM PLAN_KehoachMon WHERE ID_mon=" & mID_mon & " AND ID_LOP=" & dt(i)("ID_lop") & " AND Hoc_ky=" & mHoc_ky & " AND Nam_hoc='" & mNam_hoc & "'"
                    dt_KH_mon = objDanhMuc.LoadDanhMuc(sSQL)

                    For j As Integer = dTu_tuan To dDen_tuan
                        ' New detail rows carry only So_tiet_ly_thuyet from the plan. Every other
                        ' column is set to 0 or an empty string.
                        sSQL = "INSERT INTO PLAN_KehoachMonChiTiet (ID_kh_tuan,ID_kh_mon,So_tiet_ly_thuyet,So_tiet_thuc_hanh,Phan_doan,Ghi_chu,Ca_thi,Thoi_gian_thi,So_tiet_thi,Tiet)" & _
                                    " VALUES (" & j & "," & dt_KH_mon.Rows(0)("ID_kh_mon") & "," & dvw(Me.grdDanhSach_Tuan.CurrentRow.Index)("So_tiet_tuan") & ",0,0,'',0,'',0,0)"
                        objDanhMuc.Execute(sSQL)
                    Next
                End If
            Next
            ' The message appears once, after every attached class has been processed.
            Thongbao("Đã tạo kế hoạch chi tiết học phần thành công, bạn vào chức năng kế hoạch chi tiết để xem số tiết/ tuần theo lớp sinh hoạt !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub lorlaVia_TaoLopTinChi_ThongKe_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint

    End Sub
End Class
