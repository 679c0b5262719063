' Loads plan detail rows through mkhMonCT, filters them by the values chosen in the he, Khoa_hoc,
' bo mon, co so and mon combo boxes, and passes them to FormatFlexgrid or to report classes for
' preview or printing. The form-level _source table is shared state: the two plan-report handlers
' replace it with a filtered copy, and cmbID_co_so_SelectedIndexChanged filters its DefaultView in
' place, so _source must be loaded before that handler runs. BackgroundWorker1 runs HienThi off
' the UI thread, and its completion handler binds _source to fg, restores the scroll position and
' re-applies the filters through cmbID_he_SelectedIndexChanged. fg_MouseMove restyles cells around
' the pointer, and FormClosing offers to save through LuuKeHoach while Saved is false.
Imports System.ComponentModel
Imports C1.Win.C1FlexGrid
Imports DevExpress.XtraReports.UI
Imports ESS.Bussines
Imports ESSConnect
Partial Public Class frmKeHoachThi_MILAREX
    Inherits System.Windows.Forms.Form

    Private Sub HienThiKeHoach_BoMon_MonHoc()
        Try
            ' The scroll position is saved first and restored at the end, so reloading does not
            ' jump back to the top.
            Dim vpos As Point = fg.ScrollPosition
            Dim dt As DataTable = mkhMonCT.HienThi_KehoachMon_Chitiet_Theo_BoMon_MonHoc(mID_kh, mHoc_ky, mNam_hoc, mID_lops, Tu_tuan, Den_tuan, optLichThi.Checked, mID_he, mKhoa_hoc, cmbID_bo_mon.SelectedValue, cmbID_mon.SelectedValue)
            Dim dtNienKhoa As New DataTable
            Dim ro As DataRow
            If dt.Rows.Count > 0 Then
                dtNienKhoa.Columns.Add("Nien_khoa")
                dtNienKhoa.Columns.Add("Nien_khoa1")
                Dim str As String
                ' Sorting puts equal Nien_khoa values next to each other, so comparing each value
                ' with the last one added gives a distinct list. For example, sorted values A, A,
                ' B add two rows, A and B. Because str starts as "", a blank Nien_khoa in the
                ' first sorted row is never added.
                dt.DefaultView.Sort = "Nien_khoa"
                str = ""
                For i = 0 To dt.DefaultView.Count - 1
                    If str <> dt.DefaultView.Item(i)("Nien_khoa").ToString Then
                        ro = dtNienKhoa.NewRow()
                        ro("Nien_khoa") = dt.DefaultView.Item(i)("Nien_khoa").ToString
                        ro("Nien_khoa1") = dt.DefaultView.Item(i)("Nien_khoa").ToString
                        dtNienKhoa.Rows.Add(ro)
                        str = dt.DefaultView.Item(i)("Nien_khoa").ToString
                    End If
                Next
                ' loader1 is set only when the query returned at least one row.
                loader1 = True
            End If
            ' The display sort is applied after the distinct pass, which needed the Nien_khoa
            ' sort.
            dt.DefaultView.Sort = "Khoa_hoc,ID_nganh,ID_chuyen_nganh"
            FormatFlexgrid(dt.DefaultView)
            Set_Style(fg)
            fg.ScrollPosition = vpos
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnKeHoachHocTap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim _KeHoachTuanBLL As New KeHoachTuan_BLL
            ' dtCt holds the week list for Tu_tuan through Den_tuan and is the report's first
            ' table.
            Dim dtCt As DataTable = _KeHoachTuanBLL.Load_KeHoachTuan_List(mID_kh, Tu_tuan, Den_tuan)
            _source = mkhMonCT.HienThi_KehoachMon_Chitiet_KeHoachThi(mID_kh, mHoc_ky, mNam_hoc, mID_lops, Tu_tuan, Den_tuan, optLichThi.Checked, mID_he, mKhoa_hoc, True)
            ' Tong_tiet is added as an Integer column only when the query did not return one.
            If _source.Columns.Contains("Tong_tiet") = False Then
                _source.Columns.Add("Tong_tiet", GetType(Integer))
            End If
            For i As Integer = 0 To _source.Rows.Count - 1
                ' Tong_tiet becomes Ly_thuyet plus Thuc_hanh. Val turns an empty cell into 0. For
                ' example, 30 and 15 give 45, and a blank Ly_thuyet with 15 gives 0 + 15 = 15.
                If _source.Rows(i)("Ly_thuyet").ToString <> "" Then
                    _source.Rows(i).Item("Tong_tiet") = _source.Rows(i).Item("Ly_thuyet")
                End If
                If _source.Rows(i)("Thuc_hanh").ToString <> "" Then
                    _source.Rows(i).Item("Tong_tiet") = Val(_source.Rows(i).Item("Tong_tiet").ToString) + _source.Rows(i).Item("Thuc_hanh")
                End If
            Next
            ' "1=1" lets each condition be appended the same way. A selected value of 0 or less
            ' adds no condition. For example, he 2, khoa 0 and bo mon 5 give "1=1 And ID_he=2 And
            ' ID_bo_mon=5".
            Dim flt As String = "1=1"
            If cmbID_he.SelectedValue > 0 Then
                flt += " And ID_he=" & cmbID_he.SelectedValue
            End If
            If cmbKhoa_hoc.SelectedValue > 0 Then
                flt += " And Khoa_hoc=" & cmbKhoa_hoc.SelectedValue
            End If
            If cmbID_bo_mon.SelectedValue > 0 Then
                flt += " And ID_bo_mon=" & cmbID_bo_mon.SelectedValue
            End If
            Dim dff As DataView = _source.DefaultView
            If dff Is Nothing Then Exit Sub
            dff.RowFilter = flt
            ' ToTable copies only the matching rows, so from here on _source itself holds just the
            ' filtered rows, and later filtering in cmbID_co_so_SelectedIndexChanged starts from
            ' this reduced table.
            _source = dff.ToTable()

            Dim dtK As New DataTable
            dtK.Columns.Add("ID_lop")
            dtK.Columns.Add("ID_kh_tuan")
            dtK.Columns.Add("Sum", GetType(Integer))
            ' The loop runs backwards so that RemoveAt does not shift rows that have not been
            ' checked yet. Rows without an ID_kh_mon are dropped.
            For iCol As Integer = _source.Rows.Count - 1 To 0 Step -1
                If _source.Rows(iCol).Item("ID_kh_mon").ToString = "" Then
                    _source.Rows.RemoveAt(iCol)
                End If
            Next

            Dim _header As String = "HỌC KỲ " & mHoc_ky & " NĂM HỌC " & mNam_hoc
            Dim _title As String = ""
            ' The unit line appears only when a bo mon is shown in the combo box.
            If cmbID_bo_mon.Text <> "" Then
                _title = "ĐƠN VỊ : " & cmbID_bo_mon.Text
            End If

            Dim rpt As rptKeHoachMonChiTiet = New rptKeHoachMonChiTiet(dtCt, _source, _header, _title, dtK)
            rpt.ShowPreview()

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Only rows from max(Fixed, pointer row − 15) up to min(Count, pointer row + 12) − 1 are
    ''' restyled. For example, with pointer row 40, Fixed 2 and Count 100, rows 25 through 51 are
    ''' restyled. Rows with an empty ID_lop are skipped, and only numeric or empty cells change. The
    ''' pointer row turns fully Active, rows above keep only the pointer's column Active, and rows
    ''' below return to Normal.
    ''' </summary>
    Private Sub fg_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles fg.MouseMove
        Try
            Dim htInfo As HitTestInfo = fg.HitTest(e.X, e.Y)
            Dim rf, rt As Integer
            rf = fg.Rows.Fixed
            If htInfo.Row - 15 > rf Then
                rf = htInfo.Row - 15
            End If
            rt = fg.Rows.Count
            If htInfo.Row + 12 < rt Then
                rt = htInfo.Row + 12
            End If
            For i = rf To rt - 1
                If fg.Item(i, "ID_lop").ToString <> "" Then
                    Dim cStart As Integer
                    cStart = fg.Cols.Fixed
                    For k As Integer = cStart To fg.Cols.Count - 1
                        If IsNumeric(fg.GetData(i, k).ToString) Or fg.GetData(i, k).ToString = "" Then
                            If i = htInfo.Row Then
                                fg.SetCellStyle(i, k, fg.Styles("Active"))
                            ElseIf i < htInfo.Row Then
                                If k = htInfo.Column Then
                                    fg.SetCellStyle(i, k, fg.Styles("Active"))
                                Else
                                    fg.SetCellStyle(i, k, fg.Styles("Normal"))
                                End If
                            ElseIf i > htInfo.Row Then
                                fg.SetCellStyle(i, k, fg.Styles("Normal"))
                            End If
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' HienThi runs on the worker thread. Any exception it throws is caught here, so e.Error in
    ''' RunWorkerCompleted stays Nothing.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            HienThi()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' This runs on the UI thread, so PnLoading can be shown from here.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        PnLoading.Show()
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        PnLoading.Hide()
        ' When _source is Nothing the handler returns right after hiding the panel, so
        ' SetControlForm(True) and the filter refresh do not run.
        If _source Is Nothing Then Exit Sub
        Ket_thuc = Date.Now
        fg.DataSource = _source.DefaultView
        fg.ScrollPosition = p
        SetControlForm(True)
        ' Calling the he handler with Nothing arguments re-applies the current combo box filters
        ' to the newly bound data.
        cmbID_he_SelectedIndexChanged(Nothing, Nothing)
    End Sub


    Private Sub frmKeHoachMonChiTiet_MonHoc_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try

            ' The prompt appears only while Saved is false. e.Cancel is never set, so the form
            ' closes whichever answer is given.
            If Not Saved Then
                If Windows.Forms.DialogResult.Yes = MessageBox.Show("Bạn có muốn lưu kế hoạch không ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then
                    LuuKeHoach()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnKeHoachThi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKeHoachThi.Click
        Try
            ' The exam report data and the week list share the same plan and week range. The title
            ' shows mNam_hoc in upper case.
            Dim dt As DataTable = mkhMonCT.BaoCao_KeHoachTHi(mID_kh, Tu_tuan, Den_tuan, mHoc_ky)
            Dim _KeHoachTuanBLL As New KeHoachTuan_BLL
            Dim dtCt As DataTable = _KeHoachTuanBLL.Load_KeHoachTuan_List(mID_kh, Tu_tuan, Den_tuan)
            Dim rpt As rptLichThiTongQuat = New rptLichThiTongQuat(dt, dtCt, "KẾ HOẠCH THI TỔNG QUÁT HỌC KỲ " & mHoc_ky & " NĂM HỌC " & mNam_hoc.ToUpper, "")
            PrintXtraReport(rpt)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Prints the exam report for one bo mon, ID_bm. It returns 0 when printing succeeds and
    ''' rethrows any failure to the caller.
    ''' </summary>
    Function khoaClick(ByVal ID_bm As Integer) As Integer
        Try
            Dim dt As DataTable = mkhMonCT.LichThi_BoMon(mID_kh, Tu_tuan, Den_tuan, mHoc_ky, ID_bm)
            Dim rpt As rptLichThiBoMon = New rptLichThiBoMon(dt, "KẾ HOẠCH THI TỔNG QUÁT HỌC KỲ " & mHoc_ky & " NĂM HỌC " & mNam_hoc.ToUpper, "")
            PrintXtraReport(rpt)
            Return 0
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Sub btnLichThi_Click(sender As System.Object, e As System.EventArgs) Handles btnLichThi.Click
        Dim dt As New DataTable
        ' prm(2) declares three parameters, indexes 0 to 2, matching the three the stored
        ' procedure receives.
        Dim prm(2) As SqlClient.SqlParameter
        prm(0) = New SqlClient.SqlParameter("@Hoc_ky", mHoc_ky)
        prm(1) = New SqlClient.SqlParameter("@Nam_hoc", mNam_hoc)
        prm(2) = New SqlClient.SqlParameter("@ID_bo_mon", gobjUser.ID_Bomon)
        dt = Connect.SelectTableSP("PLAN_KehoachMonChiTiet_Thi_LoadByHocKy", prm)
        Dim dv As DataView = dt.DefaultView
        ' The Khoa_hoc filter applies only when mKhoa_hoc is positive. Otherwise every row the
        ' procedure returned is printed.
        If mKhoa_hoc > 0 Then
            dv.RowFilter = "Khoa_hoc=" & mKhoa_hoc.ToString
            dt = dv.ToTable()
        End If
        Dim strBomon As String = ""
        If gobjUser.ID_Bomon > 0 Then
            ' This lookup needs a PLAN_BoMon row for the user's ID_Bomon. If no such row exists,
            ' Rows(0) throws, and nothing in this handler catches it.
            strBomon = Connect.SelectTable("Select Bo_mon FROM PLAN_BoMon WHERE ID_bm=" & gobjUser.ID_Bomon).Rows(0).Item("Bo_mon").ToString
        End If
        Dim title As String = "LỊCH KIỂM TRA HỌC KỲ " & mHoc_ky & " NĂM HỌC " & mNam_hoc
        Dim rpt As rptLichThi = New rptLichThi(dt, title, strBomon)
        PrintXtraReport(rpt)
    End Sub

    Private Sub nuWidth_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nuWidth.ValueChanged
        ' Wid holds the numeric box value converted to an Int32.
        Wid = Convert.ToInt32(nuWidth.Value)
    End Sub

    Private Sub btnXepPhongThi_Click(sender As System.Object, e As System.EventArgs) Handles btnXepPhongThi.Click
        Try
            Dim frm As New lorlaVia_ToChucThiChonPhong
            ' ShowDialog blocks this form until the room dialog closes.
            frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            Dim _KeHoachTuanBLL As New KeHoachTuan_BLL
            Dim dtCt As DataTable = _KeHoachTuanBLL.Load_KeHoachTuan_List(mID_kh, Tu_tuan, Den_tuan)
            ' Runs the same Tong_tiet, filter and report steps as btnKeHoachHocTap_Click, but the
            ' rows come from Baocao_KehoachMon_Chitiet_KeHoachThi.
            _source = mkhMonCT.Baocao_KehoachMon_Chitiet_KeHoachThi(mID_kh, mHoc_ky, mNam_hoc, mID_lops, Tu_tuan, Den_tuan, optLichThi.Checked, mID_he, mKhoa_hoc, True)
            If _source.Columns.Contains("Tong_tiet") = False Then
                _source.Columns.Add("Tong_tiet", GetType(Integer))
            End If
            For i As Integer = 0 To _source.Rows.Count - 1
                If _source.Rows(i)("Ly_thuyet").ToString <> "" Then
                    _source.Rows(i).Item("Tong_tiet") = _source.Rows(i).Item("Ly_thuyet")
                End If
                If _source.Rows(i)("Thuc_hanh").ToString <> "" Then
                    _source.Rows(i).Item("Tong_tiet") = Val(_source.Rows(i).Item("Tong_tiet").ToString) + _source.Rows(i).Item("Thuc_hanh")

                End If
            Next

            Dim flt As String = "1=1"
            If cmbID_he.SelectedValue > 0 Then
                flt += " And ID_he=" & cmbID_he.SelectedValue
            End If
            If cmbKhoa_hoc.SelectedValue > 0 Then
                flt += " And Khoa_hoc=" & cmbKhoa_hoc.SelectedValue
            End If
            If cmbID_bo_mon.SelectedValue > 0 Then
                flt += " And ID_bo_mon=" & cmbID_bo_mon.SelectedValue
            End If
            Dim dff As DataView = _source.DefaultView
            If dff Is Nothing Then Exit Sub
            dff.RowFilter = flt
            _source = dff.ToTable()

            Dim dtK As New DataTable
            dtK.Columns.Add("ID_lop")
            dtK.Columns.Add("ID_kh_tuan")
            dtK.Columns.Add("Sum", GetType(Integer))
            For iCol As Integer = _source.Rows.Count - 1 To 0 Step -1
                If _source.Rows(iCol).Item("ID_kh_mon").ToString = "" Then
                    _source.Rows.RemoveAt(iCol)
                End If
            Next

            Dim _header As String = "HỌC KỲ " & mHoc_ky & " NĂM HỌC " & mNam_hoc
            Dim _title As String = ""
            If cmbID_bo_mon.Text <> "" Then
                _title = "ĐƠN VỊ : " & cmbID_bo_mon.Text
            End If

            Dim rpt As rptKeHoachMonChiTiet = New rptKeHoachMonChiTiet(dtCt, _source, _header, _title, dtK)
            rpt.ShowPreview()

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Handles changes to both cmbID_co_so and cmbID_mon, and does nothing until loader is set.
    ''' </summary>
    Private Sub cmbID_co_so_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbID_co_so.SelectedIndexChanged, cmbID_mon.SelectedIndexChanged
        Try
            If Not loader Then Exit Sub
            Dim flt As String = "1=1"
            ' Each SelectedValue is checked for Nothing before the numeric comparison, because the
            ' combo boxes may not have a selection yet.
            If cmbID_he.SelectedValue IsNot Nothing Then
                If cmbID_he.SelectedValue > 0 Then
                    flt += " And ID_he=" & cmbID_he.SelectedValue
                End If
            End If
            If cmbKhoa_hoc.SelectedValue IsNot Nothing Then
                If cmbKhoa_hoc.SelectedValue > 0 Then
                    flt += " And Khoa_hoc=" & cmbKhoa_hoc.SelectedValue
                End If
            End If
            If cmbID_bo_mon.SelectedValue IsNot Nothing Then
                If cmbID_bo_mon.SelectedValue > 0 Then
                    flt += " And ID_bo_mon=" & cmbID_bo_mon.SelectedValue
                End If
            End If
            ' Co so and mon are filtered whenever their Text is non-empty, rather than by a
            ' positive value.
            If cmbID_co_so.Text <> "" Then
                flt += " AND ID_co_so =" & cmbID_co_so.SelectedValue
            End If
            If cmbID_mon.Text <> "" Then
                flt += " AND ID_mon =" & cmbID_mon.SelectedValue
            End If

            Dim dff As DataView = _source.DefaultView
            ' This filter and sort are set on _source's own DefaultView, so they stay in force for
            ' anything else that uses that view.
            dff.RowFilter = flt
            dff.Sort = "ID_he,Khoa_hoc"
            If cmbID_mon.Text.Trim = "" Then
                FormatFlexgrid(dff)
                Set_Style(fg)
            Else
                Dim ds As DataTable
                ds = dff.ToTable()
                Dim dt As New DataTable
                dt = ds.Clone()
                For Each r As DataRow In ds.Rows
                    ' For each filtered row, the first _source row with the same ID_lop is
                    ' imported just before it. For example, filtered rows r1 and r2 that both have
                    ' ID_lop 7 give first7, r1, first7, r2. If r is itself that first row, it
                    ' appears twice in a row. A blank ID_lop makes the Select expression invalid,
                    ' and the resulting error is shown through Thongbao.
                    Dim dr As DataRow() = _source.Select("ID_lop = " & r.Item("ID_lop"))
                    If dr.Length > 0 Then
                        dt.ImportRow(dr(0))
                        dt.ImportRow(r)
                    End If
                Next

                FormatFlexgrid(dt.DefaultView)
                Set_Style(fg)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
