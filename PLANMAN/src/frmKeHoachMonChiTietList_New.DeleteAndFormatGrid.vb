' Lets the user delete credit classes, filter the weekly teaching plan, rebuild its banded grid
' and total its week columns, all on one form. The delete and normalize handlers write through
' business objects and then reload mdtLop_tin_chi with the PLAN_LopTinChi_Load_TongHop_ByKy
' procedure for mKy_dang_ky. Filter narrows _dtSouce through its DefaultView, and FormatGridView
' builds bands and columns for dt, including one "T.<ID_kh_tuan>" column per week of _khTuan.
' grvDanhSach_CustomSummaryCalculate relies on that same "T.<id>" naming and keeps each week's
' running total in arrSum. Both FormatGridView and the delete handler lean on
' grvDanhSach_FocusedRowChanged to refresh what depends on the focused row.
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting.Native
Imports ESS.Bussines
Imports ESSLib.System

Partial Public Class frmKeHoachMonChiTietList_New
    Inherits System.Windows.Forms.Form



#Region "Bind data"


#End Region
#Region "Xử lý sự kiện btn cũ"

    Private Sub btnXoaLopTinChi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXoaLopTinChi.Click
        Try
            ' Nothing happens unless the user answers Yes, and every error below ends in a
            ' critical message box instead of escaping the handler.
            If DialogResult.Yes = MessageBox.Show("Bạn có chắc chắn muốn xóa lớp tín chỉ này ?", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then

                ' The class to delete is the one on the focused row of grvLopTinChi, so a row must
                ' be focused there before this handler runs.
                Dim ID_lop_tc As Integer = grvLopTinChi.GetFocusedDataRow()("ID_lop_tc")
                'Kiểm tra xem đã có sinh viên đăng ký lớp chưa ?
                Dim sql As String = "Select COUNT(ID_sv) AS SL FROM STU_DanhSachLopTinChi WHERE ID_lop_tc=" & ID_lop_tc
                ' The count query returns a single SL row, which holds 0 when no student is
                ' registered in the class.
                Dim dtSL As DataTable = ESSConnect.Connect.SelectTable(sql)

                ' The three nested checks make sure a row exists and SL is numeric before
                ' comparing it. Deletion goes ahead only when SL is 0 or cannot be read.
                If dtSL.Rows.Count > 0 Then
                    If IsNumeric(dtSL.Rows(0)("SL")) Then
                        If dtSL.Rows(0)("SL") > 0 Then
                            ' A class that already has registered students is not deleted, and the
                            ' user is asked to cancel it instead.
                            mdlMsg.Thongbao("Lớp này đã có sinh viên đăng ký, bạn hãy hủy lớp thay vì xóa", MsgBoxStyle.Information)
                            Return
                        End If
                    End If
                End If

                Dim bll As New MonTinChi_Bussines()
                bll.Xoa_ESSLopTinChi(ID_lop_tc)


                ' The log text reads the class name from the focused row again, and it is written
                ' after the delete call.
                SaveLog(733, mdlEnumNConst.LoaiSuKien.Xoa, gobjUser.UserName & " xóa lớp tín chỉ " & grvLopTinChi.GetFocusedDataRow()("Ten_lop_tc") & " ID_lop_tc " & ID_lop_tc)

                'Load lại lớp tín chỉ
                Dim prm(0) As SqlClient.SqlParameter
                prm(0) = New SqlClient.SqlParameter("@Ky_dang_ky", mKy_dang_ky)
                ' Reloading for the current registration term keeps mdtLop_tin_chi in step with
                ' the database after the delete.
                mdtLop_tin_chi = ESSConnect.Connect.SelectTableSP("PLAN_LopTinChi_Load_TongHop_ByKy", prm)

                ' Calling the focus handler with Nothing arguments reruns the refresh that depends
                ' on the focused plan row, so the credit-class list reflects the reload.
                grvDanhSach_FocusedRowChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub


    ''' <summary>
    ''' Looks up the quantity for one class in mdtLopPhamVi. Only the first matching row is used,
    ''' and a class with no row returns 0.
    ''' </summary>
    Private Function GetSoLuongBYID_lop(ByVal ID_lop As Integer) As Integer
        Dim dtPhamVi() As DataRow = mdtLopPhamVi.Select("ID_lop='" & ID_lop & "'")
        If dtPhamVi.Length > 0 Then
            Return dtPhamVi(0)("So_luong")
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Appends one row to dt built from the course object. ID_co_so_dao_tao and Ky_hieu_lop_tc are
    ''' set only when dt has those columns, so tables that lack them still work.
    ''' </summary>
    Private Sub ImportMonTinChi(ByVal objMonTC As ESS.Objects.ESSMonTinChi, ByVal dt As DataTable)
        Dim r As DataRow = dt.NewRow()
        r("ID_mon_tc") = objMonTC.ID_mon_tc
        r("Ky_dang_ky") = objMonTC.Ky_dang_ky
        r("ID_mon") = objMonTC.ID_mon
        r("So_tin_chi") = objMonTC.So_tin_chi
        If dt.Columns.Contains("ID_co_so_dao_tao") Then
            r("ID_co_so_dao_tao") = objMonTC.ID_co_so
        End If
        If dt.Columns.Contains("Ky_hieu_lop_tc") Then
            r("Ky_hieu_lop_tc") = objMonTC.Ky_hieu_lop_tc
        End If


        dt.Rows.Add(r)
        ' AcceptChanges marks the new row as Unchanged, so later change tracking on dt will not
        ' treat it as an insert.
        dt.AcceptChanges()

    End Sub
    ''' <summary>
    ''' Copies a credit class into a new row of dt. All the listed columns must exist in dt, because
    ''' none of them is checked first.
    ''' </summary>
    Private Sub ImportLopTinChi(ByVal obj As ESS.Objects.ESSLopTinChi, ByVal dt As DataTable)
        Dim r As DataRow = dt.NewRow()
        r("ID_mon_tc") = obj.ID_mon_tc
        ' The term comes from the form's mKy_dang_ky, not from the object.
        r("Ky_dang_ky") = mKy_dang_ky
        r("ID_mon") = obj.ID_mon
        r("STT_lop") = obj.STT_lop
        r("ID_cb") = obj.ID_cb
        r("ID_lop_tc") = obj.ID_lop_tc
        r("ID_dts") = obj.ID_dts
        r("ID_lops") = obj.ID_lops
        r("Tu_tuan") = obj.Tu_tuan
        r("Den_tuan") = obj.Den_tuan
        r("Tu_ngay") = obj.Tu_ngay
        r("Den_ngay") = obj.Den_ngay
        r("Ten_lop_hp") = obj.Ten_lop_hp
        r("isThuc_hanh") = obj.isThuc_hanh
        dt.Rows.Add(r)
        ' As in ImportMonTinChi, the row is accepted right away, so it does not show up as pending
        ' in dt.GetChanges.
        dt.AcceptChanges()

    End Sub

    Private Sub btnFull_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFull.Click
        ' Showing only Panel1 lets the first panel fill the split container, and btnSmall brings
        ' both panels back.
        SplitContainerControl1.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel1

    End Sub
    Private Sub btnSmall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSmall.Click
        SplitContainerControl1.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Both
    End Sub
#End Region
#Region "Filter function"

    ''' <summary>
    ''' Applies the lookup selections to _dtSouce.DefaultView. It does nothing until mloader is set
    ''' and a source table exists, and any error is ignored silently.
    ''' </summary>
    Private Sub Filter()
        Try
            If Not mloader Then
                Exit Sub
            End If
            If IsNothing(_dtSouce) Then
                Exit Sub
            End If

            ' Starting from "1=1" lets every later condition be added with " AND". Lookups with no
            ' numeric value add nothing, so with every lookup empty all rows show.
            Dim rowFilter As String = "1=1 "
            ' Only numeric values are put into the filter text. For example, He 3 and Mon 12 give
            ' "1=1  AND ID_he =3 AND ID_mon =12".
            If IsNumeric(luID_co_so.EditValue) Then
                rowFilter += " AND ID_co_so =" & luID_co_so.EditValue

            End If
            If IsNumeric(luID_he.EditValue) Then
                rowFilter += " AND ID_he =" & luID_he.EditValue

            End If
            If IsNumeric(luKhoaHoc.EditValue) Then
                rowFilter += " AND Khoa_hoc =" & luKhoaHoc.EditValue
            End If
            If IsNumeric(luID_chuyen_nganh.EditValue) Then
                rowFilter += " AND ID_chuyen_nganh =" & luID_chuyen_nganh.EditValue

            End If


            If IsNumeric(luID_khoa.EditValue) Then
                rowFilter += " AND ID_khoa =" & luID_khoa.EditValue

            End If
            If IsNumeric(luID_bm.EditValue) Then
                ' The bộ môn lookup filters the ID_bo_mon column, whose name differs from the
                ' control's.
                rowFilter += " AND ID_bo_mon =" & luID_bm.EditValue

            End If

            If IsNumeric(luID_mon.EditValue) Then
                rowFilter += " AND ID_mon =" & luID_mon.EditValue

            End If


            With _dtSouce.DefaultView
                ' Setting RowFilter changes only the default view. Rows stay in _dtSouce, and
                ' controls bound to other views of the table do not change.
                .RowFilter = rowFilter
            End With
        Catch ex As Exception

        End Try

    End Sub

#End Region
    ''' <summary>
    ''' Rebuilds the grvDanhSach bands and columns, then binds dt and restores the scroll position
    ''' and the focused row.
    ''' </summary>
    Private Sub FormatGridView(ByVal dt As DataTable)

        ' The top row and focused handle are saved before unbinding and put back at the end, so
        ' the user keeps their place across a refresh.
        Dim idxtop = grvDanhSach.TopRowIndex
        Dim idxFocus = grvDanhSach.FocusedRowHandle

        grcDanhSach.DataSource = Nothing
        ' The focus handler is detached while the grid is unbound and rebuilt, so focus changes
        ' along the way do not fire it. It is attached again at the end.
        RemoveHandler grvDanhSach.FocusedRowChanged, AddressOf grvDanhSach_FocusedRowChanged

        'Cờ xác định xem có load lại các dot và xây lại gridline không

        Dim isReBuildGrid As Boolean = True
        Dim listTuan As New List(Of Integer)
        Dim listTuanCurrent As New List(Of Integer)

        ' The target list holds the week IDs of the current term mHoc_ky, or every week when
        ' misChoPhepHienThiPhamViTuanTheoDot is set.
        For index = 0 To _khTuan.Count - 1
            If Not misChoPhepHienThiPhamViTuanTheoDot Then
                If _khTuan.KeHoachTuan(index).Hoc_ky <> mHoc_ky Then Continue For
            End If

            listTuan.Add(_khTuan.KeHoachTuan(index).ID_kh_tuan)
        Next
        ' The current week list is read back from the existing column field names. For example,
        ' "T.57" gives 57.
        For Each k As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn In grvDanhSach.Columns
            If k.FieldName.StartsWith("T.") Then
                listTuanCurrent.Add(CInt(k.FieldName.Split(CChar("."))(1)))
            End If
        Next
        'Kiểm tra danh sách tuần trong grid
        'Nếu Có tuần không có trong listTuanCurrent thì rebuid lại grid

        If Not listTuan.SequenceEqual(listTuanCurrent) Then
            isReBuildGrid = True
        End If

        If isReBuildGrid Then

            ' Clearing bands and columns before adding any means every rebuild starts from an
            ' empty layout.
            Me.grvDanhSach.Bands.Clear()
            Me.grvDanhSach.Columns.Clear()
            Me.grvDanhSach.ColumnPanelRowHeight = 40


            grvDanhSach.OptionsView.GroupFooterShowMode = GroupFooterShowMode.VisibleAlways
            Me.grvDanhSach.BestFitColumns()

            'Add group filed

            Dim bdHocphan As DevExpress.XtraGrid.Views.BandedGrid.GridBand = CreatGridBand("Học phần", 2, Nothing)
            grvDanhSach.Bands.Add(bdHocphan)
            'Add lock and check column

            Dim colLock As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Chọn", "Chon", grvDanhSach, bdHocphan, DevExpress.Utils.HorzAlignment.Center, False)
            Dim colCheck As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Khóa", "Lock", grvDanhSach, bdHocphan, DevExpress.Utils.HorzAlignment.Center, False)

            Dim colCoSo As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Cơ sở", "Ten_co_so", grvDanhSach, bdHocphan, DevExpress.Utils.HorzAlignment.Near, False)


            Dim colTenLop As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Tên lớp", "Ten_lop", grvDanhSach, bdHocphan, DevExpress.Utils.HorzAlignment.Near, False)
            Dim colBuoiHoc As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Buổi học", "Buoi_hoc", grvDanhSach, bdHocphan, DevExpress.Utils.HorzAlignment.Near, False)
            ' Setting GroupIndex 0 groups the rows by class name, and the group footers set to
            ' VisibleAlways above show the week summaries for each class.
            colTenLop.GroupIndex = 0
            Dim colSiSo As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Sĩ số", "Si_so", grvDanhSach, bdHocphan, DevExpress.Utils.HorzAlignment.Center, False)

            Dim colBoMon As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Bộ môn", "Ten_bo_mon", grvDanhSach, bdHocphan, DevExpress.Utils.HorzAlignment.Near, False)
            Dim colKyHieu As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Ký hiệu", "Ky_hieu", grvDanhSach, bdHocphan, DevExpress.Utils.HorzAlignment.Near, False)
            Dim colTenMon As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Tên môn", "Ten_mon", grvDanhSach, bdHocphan, DevExpress.Utils.HorzAlignment.Near, False)
            Dim colIsCheckGen As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Đã tạo lớp tín chỉ", "isCheckGen", grvDanhSach, bdHocphan, DevExpress.Utils.HorzAlignment.Near, False)

            Dim colSoTc As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Số tc", "So_hoc_trinh", grvDanhSach, bdHocphan, DevExpress.Utils.HorzAlignment.Center, True)
            Dim colLopGhep As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Lớp ghép", "Ten_lop_ghep", grvDanhSach, bdHocphan, DevExpress.Utils.HorzAlignment.Near, False)
            Dim collop_tu_chon As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Nhóm tự chọn", "Nhom_tu_chon", grvDanhSach, bdHocphan, DevExpress.Utils.HorzAlignment.Center, False)

            Dim colID_cb As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("ID_cb", "ID_cb", grvDanhSach, bdHocphan, DevExpress.Utils.HorzAlignment.Near, False)
            Dim colMaCB As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Mã cán bộ", "Ma_cb", grvDanhSach, bdHocphan, DevExpress.Utils.HorzAlignment.Near, False)
            Dim colHoTen As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Họ tên", "Ho_ten", grvDanhSach, bdHocphan, DevExpress.Utils.HorzAlignment.Near, False)

            Dim colID_cb2 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("ID_cb2", "ID_cb2", grvDanhSach, bdHocphan, DevExpress.Utils.HorzAlignment.Near, False)
            Dim colMaCB2 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Mã cán bộ 2", "Ma_cb2", grvDanhSach, bdHocphan, DevExpress.Utils.HorzAlignment.Near, False)
            Dim colHoTen2 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Họ tên 2", "Ho_ten2", grvDanhSach, bdHocphan, DevExpress.Utils.HorzAlignment.Near, False)

            Dim colID_cb3 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("ID_cb3", "ID_cb3", grvDanhSach, bdHocphan, DevExpress.Utils.HorzAlignment.Near, False)
            Dim colMaCB3 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Mã cán bộ 3", "Ma_cb3", grvDanhSach, bdHocphan, DevExpress.Utils.HorzAlignment.Near, False)
            Dim colHoTen3 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Họ tên 3", "Ho_ten3", grvDanhSach, bdHocphan, DevExpress.Utils.HorzAlignment.Near, False)

            Dim colID_phong_hoc As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("ID_phong_hoc", "ID_phong_hoc", grvDanhSach, bdHocphan, DevExpress.Utils.HorzAlignment.Near, False)
            Dim colSo_phong As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Số phòng", "So_phong", grvDanhSach, bdHocphan, DevExpress.Utils.HorzAlignment.Near, False)

            ' The ID columns stay in the column set but are hidden, so their values can be read
            ' from rows without being shown.
            colID_cb.Visible = False
            colID_cb2.Visible = False
            colID_cb3.Visible = False

            colID_phong_hoc.Visible = False


            'Add group Khai báo KH
            Dim bdKH As DevExpress.XtraGrid.Views.BandedGrid.GridBand = CreatGridBand("Kế hoạch", 2, Nothing)
            grvDanhSach.Bands.Add(bdKH)

            ' Each row of the lesson-type table adds one plan column whose field is its Loai_tiet
            ' value. The same rows then drive the remaining band, where the field gets a
            ' "_con_lai" suffix.
            Dim dtLoaiTiet As DataTable = mdlCommon.KhoiTaoThanhPhanMon()

            For Each dr As DataRow In dtLoaiTiet.Rows
                Dim coltmp As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn(dr("Ten_loai_tiet").ToString(), dr("Loai_tiet").ToString(), grvDanhSach, bdKH, DevExpress.Utils.HorzAlignment.Center, True)
            Next
            Dim colTong_tiet As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Tổng tiết", "Tong_tiet", grvDanhSach, bdKH, DevExpress.Utils.HorzAlignment.Center, True)

            'Add group conlai

            Dim bdconlai As DevExpress.XtraGrid.Views.BandedGrid.GridBand = CreatGridBand("Còn lại", 2, Nothing)
            grvDanhSach.Bands.Add(bdconlai)
            For Each dr As DataRow In dtLoaiTiet.Rows
                Dim coltmp As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn(dr("Ten_loai_tiet").ToString() & " còn lại", dr("Loai_tiet").ToString() & "_con_lai", grvDanhSach, bdconlai, DevExpress.Utils.HorzAlignment.Center, True)
            Next
            Dim colTong_tiet_con_lai As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Tổng tiết còn lại", "Tong_tiet_con_lai", grvDanhSach, bdconlai, DevExpress.Utils.HorzAlignment.Center, True)

            Dim colSoLopLT As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Số lớp LT", "So_lop_LT", grvDanhSach, bdHocphan, DevExpress.Utils.HorzAlignment.Center, False)
            Dim colSoLopTH As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn("Số lớp TH", "So_top", grvDanhSach, bdHocphan, DevExpress.Utils.HorzAlignment.Center, False)

            'add columm Tuần theo group tháng
            Dim arrMonth As String = "0"


            ' Week columns are filtered by Hoc_kys, a comma list of terms checked against mHoc_ky.
            ' This is not the single Hoc_ky test used to build listTuan.
            For index = 0 To _khTuan.Count - 1
                If Not misChoPhepHienThiPhamViTuanTheoDot Then
                    If Not _khTuan.KeHoachTuan(index).Hoc_kys.Split(CChar(",")).Contains(CStr(mHoc_ky)) Then
                        Continue For
                    End If
                End If

                Dim grbTuan As DevExpress.XtraGrid.Views.BandedGrid.GridBand = CreatGridBand(_khTuan.KeHoachTuan(index).Tuan_thu_trong_dot, 1, Nothing)
                ' The header shows the week's start and end day, zero-padded, on two lines. For
                ' example, days 3 and 9 give "03" over "09".
                Dim strDay As String = _khTuan.KeHoachTuan(index).Tu_ngay.Day.ToString.PadLeft(2, CChar("0")) & vbNewLine & _khTuan.KeHoachTuan(index).Den_ngay.Day.ToString.PadLeft(2, CChar("0"))
                ' The field name "T.<ID_kh_tuan>" is what the rebuild check and the custom summary
                ' later parse back into a week ID.
                Dim colTuan As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn = CreateGridColumn(strDay, "T." & _khTuan.KeHoachTuan(index).ID_kh_tuan, grvDanhSach, grbTuan, DevExpress.Utils.HorzAlignment.Center, True)
                colTuan.BestFit()

                ' Weeks are grouped under month bands keyed by "year_month" of their start day.
                ' The first week of a month creates the band, named by the key, and later weeks of
                ' that month attach to it by Name.
                Dim strMonth As String = _khTuan.KeHoachTuan(index).Tu_ngay.Year.ToString() & "_" & _khTuan.KeHoachTuan(index).Tu_ngay.Month.ToString()
                If Not arrMonth.Contains(strMonth) Then
                    arrMonth &= "," & strMonth
                    'tao columgroup month tương ứng

                    Dim grbmonth = CreatGridBand("Tháng " & _khTuan.KeHoachTuan(index).Tu_ngay.Month.ToString, 1, Nothing)
                    grbmonth.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
                    grbmonth.Name = strMonth

                    grvDanhSach.Bands.Add(grbmonth)
                    grbmonth.Children.Add(grbTuan)
                Else
                    For Each k As DevExpress.XtraGrid.Views.BandedGrid.GridBand In grvDanhSach.Bands
                        If k.Name = strMonth Then
                            k.Children.Add(grbTuan)
                        End If
                    Next
                End If


            Next

        End If

        ' The data is bound only after the layout is complete, so the columns that now exist pick
        ' up their matching dt fields.
        grcDanhSach.DataSource = dt

        grvDanhSach.TopRowIndex = idxtop
        grvDanhSach.FocusedRowHandle = idxFocus
        AddHandler grvDanhSach.FocusedRowChanged, AddressOf grvDanhSach_FocusedRowChanged
    End Sub
    ''' <summary>
    ''' Sums each week column per group. A cell such as "4/2" adds 4+2=6, "3" adds 3, and "x/2" adds
    ''' 2. A value with more than two parts adds 0.
    ''' </summary>
    Private Sub grvDanhSach_CustomSummaryCalculate(sender As Object, e As DevExpress.Data.CustomSummaryEventArgs) Handles grvDanhSach.CustomSummaryCalculate
        Try
            Dim colTuong As Int32 = 0
            If IsNothing(_khTuan) Then
                Exit Sub
            End If

            ' Week columns map to arrSum by their offset from the first week's ID. For example,
            ' with a first ID of 50, "T.53" uses slot 3, and IDs below 50 are skipped.
            Dim id_begin = _khTuan.KeHoachTuan(0).ID_kh_tuan

            Dim fieldname As String = CType(e.Item, DevExpress.XtraGrid.GridSummaryItem).FieldName

            ' Stripping "T." must leave a number. Otherwise the conversion throws and the catch
            ' shows the message.
            Dim i_ID_kh_tuan = Convert.ToInt32(fieldname.Replace("T.", String.Empty))


            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)

            Dim dataview As DataView = CType(view.DataSource, DataView)

            If i_ID_kh_tuan < id_begin Then
                Exit Sub
            End If
            ' The DevExpress summary runs Start, then Calculate once per row, then Finalize, and
            ' the week's arrSum slot carries the total between those calls.
            If e.SummaryProcess = CustomSummaryProcess.Start Then
                ' Initializing the total value.

                arrSum(i_ID_kh_tuan - id_begin) = 0
            End If
            If e.SummaryProcess = CustomSummaryProcess.Calculate Then
                ' Rows are summed only when the bound table really has the week column, so a week
                ' without data keeps a total of 0.
                If dataview.Table.Columns.Contains(fieldname) Then


                    Dim tmpArr() As String = view.GetRowCellValue(e.RowHandle, fieldname).ToString().Split(CChar("/"))

                    Dim sum As Int32 = 0
                    If tmpArr.Length <= 2 Then
                        If tmpArr.Length > 0 Then
                            sum += IIf(IsNumeric(tmpArr(0)), tmpArr(0), 0)
                        End If
                        If tmpArr.Length > 1 Then
                            sum += IIf(IsNumeric(tmpArr(1)), tmpArr(1), 0)
                        End If
                    End If
                    arrSum(i_ID_kh_tuan - id_begin) += sum

                End If
            End If
            If e.SummaryProcess = CustomSummaryProcess.Finalize Then
                ' Total values of all rows in the group are calculated.

                e.TotalValue = arrSum(i_ID_kh_tuan - id_begin)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information)


        End Try

    End Sub
    ''' <summary>
    ''' Runs three normalization steps, in order, for every credit class the business object lists
    ''' for the term and week range, then reloads mdtLop_tin_chi.
    ''' </summary>
    Private Sub btnChuanhoa_Click(sender As Object, e As EventArgs)
        Dim bll As New ThoiKhoaBieu_OISP(mKy_dang_ky, mTu_tuan, mDen_tuan)

        Dim arrID_lop_tc As New List(Of Integer)
        ' The class IDs are copied into a separate list first, so the loop below works through a
        ' fixed set of IDs.
        For Each it In bll.bllLopTinChi.GetListLopTinChi
            arrID_lop_tc.Add(it.ID_lop_tc)
        Next

        For Each idlop In arrID_lop_tc
            bll.ChuanHoaSuKienLopTinChi(idlop, mNam_hoc)

            bll.ChuanHoaMonTinChi(idlop)

            bll.CapNhatPhamViDangKy(idlop)

        Next
        MessageBox.Show("Tạo tự động hoàn thành.", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Dim prm(0) As Data.SqlClient.SqlParameter
        prm(0) = New SqlClient.SqlParameter("@Ky_dang_ky", mKy_dang_ky)
        ' The reload happens after the completion message, so the term's data reflects all the
        ' normalization writes.
        mdtLop_tin_chi = ESSConnect.Connect.SelectTableSP("PLAN_LopTinChi_Load_TongHop_ByKy", prm)
    End Sub


    Private Sub btnImport_Click(sender As Object, e As EventArgs)
        Dim frm As New frmImportTKB
        ' The import dialog opens modally, and this handler reloads nothing after it closes.
        frm.ShowDialog()
    End Sub

End Class
