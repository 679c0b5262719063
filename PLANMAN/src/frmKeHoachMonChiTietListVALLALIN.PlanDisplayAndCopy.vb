' Code-behind for the course-plan form: showing the per-class plan grid, copying a plan from one
' class to others, scheduling selected courses by hand, printing the semester plan and setting up
' grid styles. The plan data lives in the business object mkhMonCT, and most actions go through it
' and then refresh the grid. The grid refresh runs HienThiKeHoach, which fills _dtSouce and hands
' it to FormatGridView. LuuKeHoach saves mkhMonCT and then replaces it with a new object for class
' list "0". Any caller that later needs the shown classes must therefore rebuild mkhMonCT first,
' as cmdCopy_Click does.
Imports ESS.Bussines
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports System.Data
Imports System.Text.RegularExpressions
Partial Public Class frmKeHoachMonChiTietListVALLALIN
    Inherits System.Windows.Forms.Form

#Region "Copy kế hoạch" 'Copy kế hoạch cũ sang kế hoạch mới
    ''' <summary>
    ''' Asks for confirmation and saves the current plan. It then reads the focused row to seed the
    ''' copy dialog and copies the source class's plan into each chosen target class. Finally it
    ''' saves again, rebuilds mkhMonCT for the displayed classes and reloads the grid.
    ''' </summary>
    Private Sub cmdCopy_Click(sender As System.Object, e As System.EventArgs) Handles cmdCopy.Click
        If DialogResult.No = MessageBox.Show("Lưu kế hoạch hiện tại trước khi coppy, Bạn có muốn tiếp tục", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
            Return
        End If
        LuuKeHoach("Lưu kế hoạch thành công")
        Dim ID_lop1, ID_lop2 As Integer
        ' Needs a focused row in grvDanhSach; its ID_he, Khoa_hoc, ID_chuyen_nganh and ID_lop
        ' values preset the copy dialog.
        Dim ID_he As Integer = grvDanhSach.GetFocusedDataRow()("ID_he")
        Dim Khoa_hoc As Integer = grvDanhSach.GetFocusedDataRow()("Khoa_hoc")
        Dim ID_chuyen_nganh As Integer = grvDanhSach.GetFocusedDataRow()("ID_chuyen_nganh")
        Dim ID_lop As Integer = grvDanhSach.GetFocusedDataRow()("ID_lop")
        Dim dlgCopy As New frmKeHoachMonChiTietCopy
        dlgCopy.ShowDialog(ID_he, Khoa_hoc, ID_chuyen_nganh, ID_lop)
        If dlgCopy.Copy Then
            ID_lop1 = dlgCopy.ID_lop1
            ' With no target classes chosen, nothing is copied and no second save or reload
            ' happens, even though Copy was confirmed.
            If dlgCopy.ListID_lop_copy.Count > 0 Then
                For Each copy_lop As Integer In dlgCopy.ListID_lop_copy
                    SaoChepKeHoach(ID_lop1, copy_lop)
                Next
                MessageBox.Show("Đã sao chép kế hoạch xong", "Thành công", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The copies were made through the object that LuuKeHoach created, so they are
                ' saved here before mkhMonCT is replaced.
                LuuKeHoach("Lưu kế hoạch thành công")
                ' LuuKeHoach leaves mkhMonCT bound to class list "0", so it is rebuilt for
                ' mdsID_lops before HienThiKeHoach reads from it.
                mkhMonCT = New KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)
                HienThiKeHoach()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies every course plan of class ID_lop1 to class ID_lop2 over the week range running from
    ''' the first to the last entry of _khTuan. _khTuan must hold at least one week.
    ''' </summary>
    Private Sub SaoChepKeHoach(ByVal ID_lop1 As Integer, ByVal ID_lop2 As Integer)
        Me.Cursor = Cursors.WaitCursor
        Dim ID_kh_tuan_from As Integer = _khTuan.KeHoachTuan(0).ID_kh_tuan
        Dim ID_kh_tuan_to As Integer = _khTuan.KeHoachTuan(_khTuan.Count - 1).ID_kh_tuan
        mkhMonCT.SaoChepKeHoachMon(ID_kh_tuan_from, ID_kh_tuan_to, ID_lop1, ID_lop2)
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Same week range as SaoChepKeHoach, but only the plan of the single course ID_mon is copied
    ''' between the two classes.
    ''' </summary>
    Private Sub SaoChepKeHoachLopMon(ByVal ID_lop1 As Integer, ByVal ID_lop2 As Integer, ByVal ID_mon As Integer)
        Me.Cursor = Cursors.WaitCursor
        Dim ID_kh_tuan_from As Integer = _khTuan.KeHoachTuan(0).ID_kh_tuan
        Dim ID_kh_tuan_to As Integer = _khTuan.KeHoachTuan(_khTuan.Count - 1).ID_kh_tuan
        mkhMonCT.SaoChepKeHoachLopMon(ID_kh_tuan_from, ID_kh_tuan_to, ID_lop1, ID_lop2, ID_mon)
        Me.Cursor = Cursors.Default
    End Sub
#End Region 'Copy kế hoạch
    ''' <summary>
    ''' InKeHoachHocKy catches its own exceptions, so the cursor is always restored here.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Me.Cursor = Cursors.WaitCursor
        InKeHoachHocKy()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Close()
    End Sub
    ''' <summary>
    ''' Only the Delete key does anything; it hands off to XoaKeHoach, which asks before acting.
    ''' </summary>
    Private Sub fg_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Delete
                XoaKeHoach()
        End Select
    End Sub
    ''' <summary>
    ''' Schedules the selected grid rows by hand through frmKeHoachMonChiTietXepTiet. The chosen
    ''' periods are written into the grid's own DataTable, one selected cell at a time. A positive
    ''' So_tiet_xep_tuan presets the theory period count shown in the dialog.
    ''' </summary>
    Private Sub XepKeHoachThuCong(Optional ByVal So_tiet_xep_tuan As Integer = 0)
        Try
            Dim ID_kh_mon As Integer
            Dim ID_lop As Integer
            ' The faculty check applies only to users tied to a faculty when cross-faculty editing
            ' is off. The message box offers only OK, so once it appears the method always exits.
            If gobjUser.ID_khoa > 0 Then
                Dim ID_khoa_lop As Integer = grvDanhSach.GetFocusedDataRow()("ID_khoa")
                If Not misChoPhepThaoTacKhacKhoa Then
                    If gobjUser.ID_khoa <> ID_khoa_lop Then
                        If MessageBox.Show("Môn bạn đang kéo không thuộc khoa bạn trực thuộc", "Xác nhận", MessageBoxButtons.OK, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
                            Exit Sub
                        End If
                    End If
                End If
            End If
            Dim dlg As New frmKeHoachMonChiTietXepTiet()
            ID_lop = 0
            Dim lstKh_mon As New ArrayList
            Dim dtPrtKH As DataTable = grcDanhSach.DataSource
            Dim arrSelectedRows() As Integer = grvDanhSach.GetSelectedRows
            For Each index As Integer In arrSelectedRows
                ' ID_lop comes from the first selected row only, and every selected ID_kh_mon is
                ' looked up under that class.
                If ID_lop = 0 Then
                    ID_lop = grvDanhSach.GetRowCellValue(index, "ID_lop").ToString
                End If
                ID_kh_mon = grvDanhSach.GetRowCellValue(index, "ID_kh_mon").ToString
                lstKh_mon.Add(ID_kh_mon)
            Next
            Dim dt As DataTable = mkhMonCT.ThongTinKeHoachMon(ID_lop, lstKh_mon)
            ' With zero or a negative value, So_tiet_ly_thuyet keeps the values loaded from the
            ' data.
            If So_tiet_xep_tuan > 0 Then
                For index As Integer = 0 To dt.Rows.Count - 1
                    dt.Rows(index)("So_tiet_ly_thuyet") = So_tiet_xep_tuan
                Next
            End If
            dlg.ShowDialog(dt)
            If dlg.OK Then
                Dim dtChon As DataTable = dlg.dtKH
                For Each index As Integer In arrSelectedRows
                    Dim cmS = grvDanhSach.GetSelectedCells(index)
                    'Lấy ID_kh_mon
                    ID_kh_mon = grvDanhSach.GetRowCellValue(index, "ID_kh_mon").ToString
                    Dim dvData As DataView = dtChon.DefaultView
                    dtChon = dvData.ToTable
                    ' Each selected row filters a fresh copy, so dtChon keeps all its rows for the
                    ' next selected row.
                    dvData = dtChon.Copy.DefaultView
                    dvData.RowFilter = "ID_kh_mon=" & ID_kh_mon
                    If dvData.Count > 0 Then
                        For idc As Integer = 0 To cmS.Length - 1
                            Dim key As String = cmS(idc).FieldName
                            ' Only cells whose field name contains a dot are scheduled, and the
                            ' text after the first dot is passed on. For example, "T.12" sends
                            ' "12", while a plain field such as Ten_mon is skipped.
                            If key.Split(".").Length > 1 Then
                                mkhMonCT.XepKeHoachThuCong_New(dtPrtKH, dvData.ToTable.Rows(0), key.Split(".")(1))
                            End If

                        Next
                    End If
                    ' A log entry is written for each selected row, whether or not the dialog
                    ' returned a matching row for it.
                    SaveLog(733, mdlEnumNConst.LoaiSuKien.Them, gobjUser.UserName & " rải tiến độ cho lớp " & grvDanhSach.GetRowCellValue(index, "Ten_lop").ToString & " môn " & grvDanhSach.GetRowCellValue(index, "Ten_mon").ToString)
                Next
                ' dtPrtKH was updated in place, and assigning it again makes the grid show the new
                ' values.
                grcDanhSach.DataSource = dtPrtKH
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub HienThiKeHoach()
        Try
            ' Reloads the detail report for the current terms, classes and week range;
            ' optLichThi.Checked is part of the query.
            Dim dt As DataTable = mkhMonCT.Baocao_KehoachMon_Chitiet_new3(mTu_nam, mDen_nam, mHoc_ky, mNam_hoc, mdsID_lops, Tu_tuan, Den_tuan, optLichThi.Checked, mID_he, mKhoa_hoc)
            _dtSouce = dt
            Dim filterText As String = ""
            ' Turns the grid's active filter criteria into a DataSet-style where string.
            If Not (grvDanhSach.ActiveFilter Is Nothing AndAlso Not grvDanhSach.ActiveFilterEnabled) OrElse grvDanhSach.ActiveFilter.Expression <> "" Then
                filterText = DevExpress.Data.Filtering.CriteriaToWhereClauseHelper.GetDataSetWhere(grvDanhSach.ActiveFilterCriteria)
            End If

            ' isCheckGen is only set when Ky_dang_ky is above 0 and the column exists. A row
            ' becomes True when dtLop_tin_chi has a row with the same ID_mon whose ID_lops text
            ' lists this ID_lop as one of its numbers.
            If Ky_dang_ky > 0 Then
                For Each row As DataRow In _dtSouce.Rows
                    If _dtSouce.Columns.Contains("isCheckGen") Then
                        row("isCheckGen") = False
                        If dtLop_tin_chi IsNot Nothing Then
                            For Each rLtc As DataRow In dtLop_tin_chi.Select("ID_mon=" & row("ID_mon"))
                                ' Regex.Split on \D+ breaks ID_lops at every run of non-digits.
                                ' For example, "12, 15;7" becomes 12, 15 and 7, so ID_lop 15
                                ' matches but ID_lop 1 does not.
                                If Array.IndexOf(Regex.Split(rLtc("ID_lops").ToString, "\D+"), row("ID_lop").ToString) >= 0 Then
                                    row("isCheckGen") = True
                                End If
                            Next
                        End If
                    End If
                Next
            End If
            FormatGridView(_dtSouce)
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Creates a band with a centred caption and attaches it to parentBand when one is given. A
    ''' band without a parent is returned unattached, and the caller must add it to the view.
    ''' </summary>
    Private Function CreatGridBand(ByVal Caption As String, Optional ByVal rowCount As Integer = 1, Optional ByVal parentBand As GridBand = Nothing) As GridBand
        Dim newBand As New GridBand
        newBand.Caption = Caption
        newBand.RowCount = rowCount
        newBand.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
        If Not IsNothing(parentBand) Then
            parentBand.Children.Add(newBand)
        End If
        Return newBand
    End Function
    ''' <summary>
    ''' Adds the column to gridView before assigning its band. When creatSum is set it also adds a
    ''' group footer summary and best-fits the column. Field names containing "T." get an average
    ''' (for example "T.3"), and all others get a sum (for example "So_tiet").
    ''' </summary>
    Private Function CreateGridColumn(ByVal Caption As String, ByVal FieldName As String, ByVal gridView As GridView, ByVal ownerBand As GridBand, Optional ByVal hAligment As HorzAlignment = DevExpress.Utils.HorzAlignment.Center, Optional ByVal creatSum As Boolean = True) As BandedGridColumn
        Dim newColumn As New BandedGridColumn
        newColumn.Caption = Caption
        newColumn.FieldName = FieldName
        gridView.Columns.Add(newColumn)
        newColumn.OwnerBand = ownerBand
        newColumn.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
        newColumn.AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap

        newColumn.Visible = True
        If creatSum Then
            Dim groupSum As New DevExpress.XtraGrid.GridGroupSummaryItem
            groupSum.FieldName = FieldName
            groupSum.Tag = FieldName

            If FieldName.Contains("T.") Then
                groupSum.SummaryType = DevExpress.Data.SummaryItemType.Average
            Else
                groupSum.SummaryType = DevExpress.Data.SummaryItemType.Sum
            End If
            groupSum.ShowInGroupColumnFooter = newColumn
            gridView.GroupSummary.Add(groupSum)
            newColumn.BestFit()
        End If

        Return newColumn
    End Function
    ''' <summary>
    ''' Shows Noi_dung and writes a log entry only when the save succeeds; any exception is shown
    ''' instead. After saving, mkhMonCT is bound to class list "0".
    ''' </summary>
    Private Sub LuuKeHoach(Optional ByVal Noi_dung As String = "Lưu kế hoạch thành công")
        Try
            mkhMonCT.LuuKeHoach()
            mkhMonCT = New KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, "0")
            Thongbao(Noi_dung)
            SaveLog(733, mdlEnumNConst.LoaiSuKien.Sua, gobjUser.UserName & " lưu kế hoạch học kì " & mHoc_ky & " năm" & mNam_hoc)
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub XoaKeHoach()
        Try
            ' On Yes the grid is reloaded from mkhMonCT through HienThiKeHoach; on No nothing
            ' changes.
            If Thongbao("Chắc chắn bạn muốn xóa kế hoạch không?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical) = MsgBoxResult.Yes Then
                HienThiKeHoach()
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the semester plan report, narrowed by system, intake and department when those
    ''' lookups hold numbers, and opens it in frmReportView together with the week list.
    ''' </summary>
    Private Sub InKeHoachHocKy()
        Try
            Dim _rpt As New frmReportView
            Dim dt As DataTable = mkhMonCT.Baocao_KehoachMon_Chitiet_Report(mID_khs, mHoc_ky, mNam_hoc, mdsID_lops, Tu_tuan, Den_tuan, mID_he, mKhoa_hoc)
            ' Starting from "1=1" lets every clause begin with " And". For example, system 2 and
            ' department 5 with no intake give "1=1 And ID_he=2 And ID_bo_mon=5".
            Dim filter As String = "1=1"
            If IsNumeric(luID_he.EditValue) Then
                filter += " And ID_he=" & luID_he.EditValue
            End If
            If IsNumeric(luKhoaHoc.EditValue) Then
                filter += " And Khoa_hoc=" & luKhoaHoc.EditValue
            End If
            If IsNumeric(luID_bm.EditValue) Then
                filter += " And ID_bo_mon=" & luID_bm.EditValue
            End If
            dt.DefaultView.RowFilter = filter
            Dim _kh As New KeHoachLop_BLL
            Dim dtKHT As DataTable = _kh.Load_KeHoachTuan_List(mID_khs, Tu_tuan, Den_tuan)
            Dim Report_Header As String = "KẾ HOẠCH HỌC TẬP"
            Dim Report_Header2 As String = "Học kỳ " & mHoc_ky.ToString & " - Năm học " & mNam_hoc
            Dim Tieu_de3 As String = ""
            If IsNumeric(luID_bm.EditValue) Then
                Tieu_de3 = "Đơn vị: " & luID_bm.Text
            End If
            dt.DefaultView.Sort = "Ma_he,Khoa_hoc,Ten_lop"
            Dim Print_Code As String = "KEHOACH_DAOTAO_HOCKY_TOANTRUONG"
            ' When a department is chosen, the department report code is used. A Tieu_de3 column
            ' is added and filled only for the rows that pass the view filter, because the loop
            ' walks DefaultView.
            If IsNumeric(luID_bm.EditValue) Then
                Print_Code = "KEHOACH_DAOTAO_HOCKY"
                dt.Columns.Add("Tieu_de3", GetType(System.String))
                For i As Integer = 0 To dt.DefaultView.Count - 1
                    dt.DefaultView(i)("Tieu_de3") = Tieu_de3
                Next
            End If


            _rpt.ShowDialog(Print_Code, dt.DefaultView, Report_Header, Report_Header2, "", Nothing, "", Nothing, "", Nothing, dtKHT)
        Catch ex As Exception


            Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Turns the save, plan, auto-split and print buttons on or off together.
    ''' </summary>
    Private Sub SetControlForm(ByVal flag As Boolean)
        cmdSave.Enabled = flag
        cmdKeHoach.Enabled = flag
        cmdChiaTietTuDong.Enabled = flag

        cmdPrint.Enabled = flag
    End Sub
    ''' <summary>
    ''' Registers the named cell styles on a FlexGrid. The font is switched to bold before
    ''' Tong_Style, so Tong, Lop, LyThuyet, ThucHanh, Chon and ReadOnly all use bold. Hoc and Normal
    ''' keep the regular font, and Free_Style sets no font.
    ''' </summary>
    Public Shared Sub Flexgrid_setup(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim fnt As Font
        fnt = New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point)

        Dim stHoc As CellStyle
        Dim stFree As CellStyle
        Dim stNormal As CellStyle
        Dim stTong As CellStyle
        Dim stLop As CellStyle
        Dim stLyThuyet As CellStyle
        Dim stThucHanh As CellStyle
        Dim stChon As CellStyle
        Dim stReadOnly As CellStyle

        stHoc = fg.Styles.Add("Hoc_Style")
        stHoc.BackColor = Color.Green
        stHoc.Border.Style = BorderStyleEnum.Dotted
        stHoc.Border.Color = Color.Gray
        stHoc.ForeColor = Color.Red
        stHoc.Font = fnt
        stHoc.TextAlign = TextAlignEnum.CenterCenter

        stFree = fg.Styles.Add("Free_Style")
        stFree.Border.Style = BorderStyleEnum.Dotted
        stFree.BackColor = Color.Coral

        stNormal = fg.Styles.Add("Normal_Style")
        stNormal.BackColor = Color.Coral
        stNormal.Border.Style = BorderStyleEnum.Dotted
        stNormal.ForeColor = Color.Coral
        stNormal.Font = fnt
        stNormal.TextAlign = TextAlignEnum.CenterCenter

        stTong = fg.Styles.Add("Tong_Style")
        stTong.BackColor = Color.Coral
        stTong.Border.Style = BorderStyleEnum.Dotted
        stTong.ForeColor = Color.BlueViolet
        fnt = New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point)
        stTong.Font = fnt
        stTong.TextAlign = TextAlignEnum.CenterCenter

        stLop = fg.Styles.Add("Lop_Style")
        stLop.BackColor = Color.Gainsboro
        stLop.Border.Style = BorderStyleEnum.Dotted
        stLop.ForeColor = Color.Black
        stLop.Font = fnt
        stLop.TextAlign = TextAlignEnum.CenterCenter
        stLop.ImageAlign = ImageAlignEnum.RightBottom
        stLop.Border.Color = Color.Red

        stLyThuyet = fg.Styles.Add("LyThuyet_Style")
        stLyThuyet.BackColor = Color.Coral
        stLyThuyet.Border.Style = BorderStyleEnum.Dotted
        stLyThuyet.ForeColor = Color.Coral
        stLyThuyet.Font = fnt
        stLyThuyet.TextAlign = TextAlignEnum.CenterCenter
        stLyThuyet.ImageAlign = ImageAlignEnum.RightBottom
        stLyThuyet.Border.Color = Color.Coral

        stThucHanh = fg.Styles.Add("ThucHanh_Style")
        stThucHanh.BackColor = Color.Coral
        stThucHanh.Border.Style = BorderStyleEnum.Dotted
        stThucHanh.ForeColor = Color.Coral
        stThucHanh.Font = fnt
        stThucHanh.TextAlign = TextAlignEnum.CenterCenter
        stThucHanh.ImageAlign = ImageAlignEnum.RightBottom
        stThucHanh.Border.Color = Color.Coral


        stChon = fg.Styles.Add("Chon_Style")
        stChon.BackColor = Color.Tomato
        stChon.Border.Style = BorderStyleEnum.Dotted
        stChon.ForeColor = Color.White
        stChon.Font = fnt
        stChon.TextAlign = TextAlignEnum.CenterCenter
        stChon.ImageAlign = ImageAlignEnum.RightBottom
        stChon.Border.Color = Color.Coral

        stReadOnly = fg.Styles.Add("ReadOnly_Style")
        stReadOnly.BackColor = Color.Gainsboro
        stReadOnly.Border.Style = BorderStyleEnum.Dotted
        stReadOnly.ForeColor = Color.Coral
        stReadOnly.Font = fnt
        stReadOnly.TextAlign = TextAlignEnum.CenterCenter
        stReadOnly.ImageAlign = ImageAlignEnum.RightBottom


    End Sub

#Region "2.Định dạng"
    ''' <summary>
    ''' Styles the grid's fixed rows and columns with a yellow-green background and centred regular
    ''' Arial 10.
    ''' </summary>
    Public Shared Sub Format_fix_region(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        fg.Styles.Fixed.BackColor = Color.YellowGreen
        fg.Styles.Fixed.Font = New Font("Arial", 10, FontStyle.Regular)
        fg.Styles.Fixed.TextAlign = TextAlignEnum.CenterCenter
    End Sub
#End Region 'Mod Định dạng
    ''' <summary>
    ''' The option's state is passed to the report query, so the grid is reloaded whenever it
    ''' changes.
    ''' </summary>
    Private Sub optLichThi_CheckedChanged(sender As Object, e As EventArgs) Handles optLichThi.CheckedChanged
        HienThiKeHoach()
    End Sub



    Private Sub cmdLayHp_Theo_CTrDT_Click(sender As Object, e As EventArgs) Handles cmdLayHp_Theo_CTrDT.Click
        ' Errors from the dialog are shown, and the grid is not reloaded afterwards.
        Try
            Dim dlgFrm As New frmLayHocPhan_TheoCTrDT_Ky_KeHoachMon()
            ' The dialog receives only the current semester and school year.
            dlgFrm.ShowDialog(mHoc_ky, mNam_hoc)
        Catch ex As Exception
            Thongbao(ex.Message)

        End Try
    End Sub

    Private Sub cmdXepTuDongKeHoach_Click(sender As Object, e As EventArgs) Handles cmdXepTuDongKeHoach.Click
        ' Errors from the dialog are shown, and the grid is not reloaded afterwards.
        Try
            Dim dlgFrm As New frmXepKeHoachTuDong()
            ' The current semester and school year are the dialog's only inputs.
            dlgFrm.ShowDialog(mHoc_ky, mNam_hoc)
        Catch ex As Exception
            Thongbao(ex.Message)

        End Try
    End Sub

End Class
