' When the focused subject row in grvDanhSach changes, the handler refreshes only the detail tab
' that is currently selected. The teacher tab shows teachers, the room tab shows rooms filtered by
' the subject's campus, and the credit-class tab shows that subject's credit classes, one row per
' linked class. A wait form stays up for the whole refresh and is closed in Finally, and errors
' are shown through Thongbao. The form-level tables it reads, such as mdtPhongHoc, mdtLop_tin_chi,
' mdtDuBao and mdtLopPhamVi, must already be loaded when focus moves.
Imports DevExpress.XtraSplashScreen

Partial Public Class frmKeHoachMonChiTietList_New
    Inherits Form

#Region "combo"




    Private Sub grvDanhSach_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvDanhSach.FocusedRowChanged
        Try
            If IsNothing(grvDanhSach.GetFocusedRow) Then Exit Sub
            If grvDanhSach.DataSource Is Nothing Then Exit Sub
            ' When focus lands on the "Chon" checkbox column, the refresh is skipped, so ticking a
            ' row does not bring up the wait form or reload the details.
            If grvDanhSach.FocusedColumn.FieldName = "Chon" Then Exit Sub
            SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")
            ' An empty luDot hides the credit-class tab and switches to the teacher tab, so the
            ' tbloptinchi branch below cannot run without a round selected.
            If luDot.Text = "" Then
                tbLopTinChi.PageVisible = False
                tb_GiaoVien_LopTC.SelectedPage = tbGiaoVien
            Else
                tbLopTinChi.PageVisible = True
            End If

            Dim monID As Integer = grvDanhSach.GetFocusedRow.Item("ID_mon")


            ' Tabs are matched by their lower-cased control Name, so renaming a tab page quietly
            ' stops its branch from running.
            If tb_GiaoVien_LopTC.SelectedPage.Name.ToString.ToLower = "tbgiaovien" Then
                LoadDanhSachGiaoVien()
            End If

            If tb_GiaoVien_LopTC.SelectedPage.Name.ToString.ToLower = "tbphonghoc" Then
                ' A campus value that is not numeric becomes 0, so the filter then keeps only
                ' rooms whose ID_co_so is 0.
                Dim coso As Integer = IIf(IsNumeric(grvDanhSach.GetFocusedRow.Item("ID_co_so")), grvDanhSach.GetFocusedRow.Item("ID_co_so"), 0)
                ' Filtering a copy leaves the default view of mdtPhongHoc itself unfiltered.
                Dim dv As DataView = mdtPhongHoc.Copy.DefaultView
                dv.RowFilter = "ID_co_so=" & coso
                grcPhongHoc.DataSource = dv.ToTable
                grvPhongHoc.ExpandAllGroups()
            End If
            If tb_GiaoVien_LopTC.SelectedPage.Name.ToString.ToLower = "tbloptinchi" Then

                If Not IsNothing(mdtLop_tin_chi) Then


                    Dim Ky_hieu As String = Me.grvDanhSach.GetFocusedDataRow.Item("Ky_hieu").ToString
                    lbMaMon.Text = Ky_hieu
                    ' Each of these three lookups uses only its first match for the subject, and a
                    ' lookup with no match shows "..." in its labels.
                    Dim rows() As DataRow = mdtDuBao.Select("ID_mon='" & monID & "'")
                    Dim ke_hoach() As DataRow = mdtTongSoTheoKeHoach.Select("ID_mon='" & monID & "'")
                    Dim lop() As DataRow = mdtSoLop.Select("ID_mon='" & monID & "'")

                    If ke_hoach.Length > 0 Then
                        Me.lbHocMoi.Text = ke_hoach(0).Item("So_luong").ToString
                    Else
                        Me.lbHocMoi.Text = "..."

                    End If


                    If lop.Length > 0 Then
                        Me.lbSoLopKeHoach.Text = lop(0).Item("So_lop").ToString
                    Else
                        Me.lbSoLopKeHoach.Text = "..."

                    End If


                    If rows.Length > 0 Then
                        Me.lbHocLai.Text = rows(0).Item("Tong_so_hoc_lai").ToString
                        ' New and retake counts are added, and either one counts as 0 when it is
                        ' not numeric. For example, lbHocMoi "40" plus Tong_so_hoc_lai 5 gives 45,
                        ' while "..." plus 5 gives 5.
                        Me.lbTongSV.Text = IIf(IsNumeric(lbHocMoi.Text), lbHocMoi.Text, 0) + IIf(IsNumeric(rows(0).Item("Tong_so_hoc_lai")), rows(0).Item("Tong_so_hoc_lai"), 0)

                        Me.lbSoLop.Text = rows(0).Item("So_lop_dukien_mo").ToString
                    Else
                        Me.lbHocLai.Text = "..."

                        Me.lbTongSV.Text = "..."
                        Me.lbSoLop.Text = "..."
                    End If
                    ' This view is the shared DefaultView of mdtLop_tin_chi, not a copy, so the
                    ' subject filter stays on that view after the handler returns. lbDaMo gets the
                    ' number of credit classes found.
                    Dim dv2 As DataView = mdtLop_tin_chi.DefaultView
                    dv2.RowFilter = "ID_mon=" & monID
                    lbDaMo.Text = dv2.Count
                    Dim mdtLTC As New DataTable

                    mdtLTC.Columns.Add("ID_mon")
                    mdtLTC.Columns.Add("ID_lop")
                    mdtLTC.Columns.Add("ID_lop_tc")
                    mdtLTC.Columns.Add("Ten_lop_tc")
                    mdtLTC.Columns.Add("So_nhom_th")
                    mdtLTC.Columns.Add("Ten_lop")
                    For Zz = 0 To (dv2.Count - 1)
                        Dim ID_Lops As String = dv2.Item(Zz).Item("ID_lops").ToString
                        If ID_Lops.Trim = String.Empty Then
                            ID_Lops = "0"
                        End If
                        Dim dv3 As DataView = mdtLopPhamVi.Copy.DefaultView
                        ' ID_lops is placed as a comma list inside IN(...), and an empty value
                        ' becomes "0". For example, "12,15" gives IN(12,15) and one output row for
                        ' each of those classes found in mdtLopPhamVi.
                        dv3.RowFilter = "ID_lop IN(" & ID_Lops & ")"
                        ' When no linked class is found, a single row with ID_lop 0 and an empty
                        ' Ten_lop still lists the credit class.
                        If dv3.Count = 0 Then
                            Dim n = mdtLTC.NewRow
                            n("ID_mon") = monID
                            n("ID_lop") = 0
                            n("ID_lop_tc") = dv2.Item(Zz).Item("ID_lop_tc")
                            n("Ten_lop_tc") = dv2.Item(Zz).Item("Ten_lop_tc")
                            n("So_nhom_th") = dv2.Item(Zz).Item("So_nhom")
                            n("Ten_lop") = String.Empty

                            mdtLTC.Rows.Add(n)
                        Else
                            For j = 0 To (dv3.Count - 1)
                                Dim n = mdtLTC.NewRow
                                n("ID_mon") = monID
                                n("ID_lop") = dv3(j).Item("ID_lop")
                                n("ID_lop_tc") = dv2.Item(Zz).Item("ID_lop_tc")
                                n("Ten_lop_tc") = dv2.Item(Zz).Item("Ten_lop_tc")
                                n("So_nhom_th") = dv2.Item(Zz).Item("So_nhom")

                                n("Ten_lop") = dv3(j).Item("Ten_lop")
                                mdtLTC.Rows.Add(n)
                            Next
                        End If

                    Next

                    grcLopTinChi.DataSource = mdtLTC

                End If
            End If

        Catch ex As Exception
            ' Any failure during the refresh is reported as an information message, and the grids
            ' keep whatever they showed before.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally

            ' Runs even when loading fails, so the wait form always closes. The Catch above
            ' reports any error, and the pane keeps its previous data.
            SplashScreenManager.CloseForm(False)
        End Try

    End Sub
    Private Sub LoadDanhSachGiaoVien()
        Try
            If IsNothing(grvDanhSach.GetFocusedRow) Then Exit Sub
            ' With chkGiaoVien ticked, only teachers whose ID_bm matches the focused row's
            ' department are shown, using 0 when that value is missing. Unticked, the grid is
            ' bound to the whole teacher table.
            If chkGiaoVien.Checked = True Then
                Dim bomonID As Integer = IIf(IsNumeric(grvDanhSach.GetFocusedRow.Item("ID_bo_mon")), grvDanhSach.GetFocusedRow.Item("ID_bo_mon"), 0)
                Dim dv As DataView = mdtGiaoVienMain.Copy.DefaultView
                dv.RowFilter = "ID_bm=" & bomonID
                grcGiaoVien.DataSource = dv.ToTable
                grvGiaoVien.ExpandAllGroups()
            Else
                grcGiaoVien.DataSource = mdtGiaoVienMain
                grvGiaoVien.ExpandAllGroups()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

#End Region

End Class
