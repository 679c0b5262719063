' Sets up the exam-scheduling form for one exam round and prepares the round's subject data before
' scheduling. On load, the semester and year lookups are filled first, then teacher and room lists
' are bound to their grids and a multi-select faculty lookup is built, before the semester handler
' runs. Choosing a round or pressing the load button both go through Reload. The scan button
' changes the round's subjects in a fixed order: it copies credits from the credit classes,
' resolves subjects that have conflicting credits, and rebuilds each subject's scope. It then
' refreshes rooms that are not marked as edited and reloads the form.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraSplashScreen
Imports System.Xml
Imports ESSConnect
Imports ESS.DBManager

Partial Public Class lorlaVia_XepLichThiTheoDot
    Inherits System.Windows.Forms.Form

#Region "Load Form"

    Private Async Sub lorlaVia_XepLichThiThoDot_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call mdlCommon.FillLuHocKy(luHocKy)
        Call mdlCommon.FillLuNamHoc(luNamHoc)
        ' Runs after both lookups are filled, because it reads the selected semester and the year
        ' text from them.
        mDanhSachKeHoachThiKhoa = mdlCommon.DanhSachKeHoachThiKhoa(luHocKy.EditValue, luNamHoc.Text, 0)
        ' The teacher list comes from the stored procedure with no caching and goes through the
        ' mdlCommon filter before it is bound to the grid.
        mDsGiaoVien = mdlCommon.LocTrangThaiGiaoVien(Connect.SelectTableSP("PLAN_GiaoVien_SelectAll", True, CacheConnect.CacheExpiryTime.NoCache))
        ' Cached for five minutes. The inner join drops rooms with no campus, and the left join
        ' keeps rooms that have no exam form. Rows are ordered by campus, building, floor and
        ' room.
        mDsPhongHoc = Connect.SelectTable("SELECT a.ID_phong, b.ID_co_so, b.Ten_co_so, a.So_phong, a.ID_hinh_thuc, c.Ten_hinh_thuc, a.Suc_chua " + vbNewLine +
                                  "FROM dmPhongHoc a JOIN " + vbNewLine +
                                  "dmCoSoDaoTao b ON b.ID_co_so = a.ID_co_so LEFT JOIN " + vbNewLine +
                                  "dmHinhThucThi c ON c.ID_hinh_thuc = a.ID_hinh_thuc " + vbNewLine +
                                  "ORDER BY a.ID_co_so, a.ID_nha, a.ID_tang, a.So_phong", False, CacheConnect.CacheExpiryTime.FiveMinutes)
        grcGiaoVien.DataSource = mDsGiaoVien
        grcPhongHoc.DataSource = mDsPhongHoc

        Dim dt As DataTable
        dt = ESS.DBManager.mdlCommon.GetKhoa()
        luID_khoa.Properties.DataSource = dt.DefaultView.ToTable
        luID_khoa.Properties.DataSource = dt.DefaultView.ToTable
        AddHandler luID_khoa.CustomDisplayText, AddressOf luID_khoa_CustomColumnDisplayText
        luID_khoa.Properties.PopulateViewColumns()

        ' The check-mark selection wraps the lookup's properties and is stored in their Tag, so
        ' code holding only the properties can reach it.
        gridID_khoa = New GridCheckMarksSelection(luID_khoa.Properties)
        AddHandler gridID_khoa.SelectionChanged, AddressOf luID_khoa_SelectionChanged

        luID_khoa.Properties.Tag = gridID_khoa
        ' With EditValue cleared, the lookup shows this placeholder until faculties are checked.
        luID_khoa.Properties.NullText = "Chọn khoa"
        luID_khoa.Text = "Chọn khoa"
        luID_khoa.EditValue = Nothing
        mLoadHocKyNamHoc = True
        ' Permissions are applied before the semester handler is invoked directly, so the first
        ' load runs with the bar items already set.
        Await mdlCommon.SetPermissBarManager(BarManager1)
        luHocKy_EditValueChanged(Nothing, Nothing)

        ' The caption changes only for this school code.
        If gMa_truong = "VELVORIA" Then
            grvDanhSachPhong.ViewCaption = "DANH SÁCH LỊCH THI"
        End If
    End Sub

    ''' <summary>
    ''' Every round change reloads the form's data.
    ''' </summary>
    Private Async Sub luDot_EditValueChanged(sender As Object, e As EventArgs) Handles luDot.EditValueChanged
        Await Reload()
    End Sub

    Private Async Sub btnQuetPhamVi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnQuetPhamVi.ItemClick
        Try
            ' Answering No leaves the data unchanged.
            If MessageBox.Show("Chức năng này dùng để quét các phạm vi các môn trong đợt thi và chuẩn hóa các thông tin của môn thi. Nếu bạn thêm môn hay bớt môn hoặc chia thêm sinh viên thì sẽ phải quét lại trước khi xếp lịch. Còn nếu môn không thay đổi thì chỉ cần quét 1 lần, các lần sau không phải quét lại", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                If luDot.EditValue <= 0 Then
                    MessageBox.Show("Chưa chọn đợt", "Thông báo", MessageBoxButtons.OK)
                    Exit Sub
                End If

                ' The Finally block closes this wait form on every path, including errors and the
                ' early exit.
                SplashScreenManager.ShowForm(Me, GetType(waitForm), False, False, False)
                SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu...")

                ' Each subject row in the round takes the credits of the subject behind its credit
                ' class.
                Connect.Execute("UPDATE TCT_DotThi_Mon SET So_tin_chi = c.So_tin_chi " + vbNewLine +
                        "FROM TCT_DotThi_Mon a JOIN " + vbNewLine +
                        "PLAN_LopTinChi_TC b ON b.ID_lop_tc = a.ID_lop_tc JOIN " + vbNewLine +
                        "PLAN_MonTinChi_TC c ON c.ID_mon_tc = b.ID_mon_tc " + vbNewLine +
                        "WHERE ID_dot_thi = " & luDot.EditValue)

                ' Lists subjects that still have more than one credit value in this round. For
                ' example, rows with 3, 3 and 2 credits give two distinct values, so that subject
                ' is listed.
                Dim tb As DataTable = Connect.SelectTable("SELECT ID_mon, COUNT(ID_mon) AS So_tin_khac_nhau FROM " + vbNewLine +
                                                  "( " + vbNewLine +
                                                  "    SELECT ID_mon, So_tin_chi FROM TCT_DotThi_Mon WHERE ID_dot_thi = " & luDot.EditValue & vbNewLine +
                                                  "    GROUP BY ID_mon, So_tin_chi " + vbNewLine +
                                                  ") x GROUP BY ID_mon " + vbNewLine +
                                                  "HAVING COUNT(ID_mon) > 1", False, CacheConnect.CacheExpiryTime.NoCache)
                Dim nRow As DataRow
                For i = 0 To tb.Rows.Count - 1
                    nRow = tb.Rows(i)
                    ' Sets every row of the subject to its most frequent credit value, and the
                    ' larger value wins a tie. For example, 3, 3, 2 gives 3, and 2, 3 also gives
                    ' 3.
                    Connect.Execute("UPDATE TCT_DotThi_Mon SET So_tin_chi = " + vbNewLine +
                            "( " + vbNewLine +
                            "     SELECT TOP 1 So_tin_chi " + vbNewLine +
                            "     FROM TCT_DotThi_Mon " + vbNewLine +
                            "     WHERE ID_dot_thi = " & luDot.EditValue & " AND ID_mon = " & nRow("ID_mon") & vbNewLine +
                            "     GROUP BY ID_mon, So_tin_chi " + vbNewLine +
                            "     ORDER BY COUNT(ID_dot_thi_mon) DESC, So_tin_chi DESC " + vbNewLine +
                            " ) " + vbNewLine +
                            " WHERE ID_dot_thi = " & luDot.EditValue & " AND ID_mon = " & nRow("ID_mon"))
                Next
                ' After the step above, each subject normally has one credit value here, so there
                ' is one pass per subject.
                Dim tbMons As DataTable = Connect.SelectTable(" SELECT DISTINCT ID_mon, So_tin_chi FROM TCT_DotThi_Mon WHERE ID_dot_thi =" & luDot.EditValue, False, CacheConnect.CacheExpiryTime.NoCache)
                For j = 0 To tbMons.Rows.Count - 1
                    SplashScreenManager.Default.SetWaitFormDescription("Chuẩn hóa môn: " & (j + 1) & " / " & tbMons.Rows.Count)
                    Dim dr As DataRow = tbMons.Rows(j)
                    Try
                        ' Pham_vi_mon becomes a comma list of subjects in this round whose classes
                        ' share a student with this subject's classes. STUFF strips the leading
                        ' comma, so ",12,15" becomes "12,15".
                        Connect.Execute("UPDATE TCT_DotThi_Mon SET Pham_vi_mon = " + vbNewLine +
                                "( " + vbNewLine +
                                "   SELECT STUFF((SELECT CONCAT(',', ID_mon) FROM " + vbNewLine +
                                "   ( " + vbNewLine +
                                "       SELECT DISTINCT d.ID_mon FROM TCT_DotThi_Mon a JOIN " + vbNewLine +
                                "       STU_DanhSachLopTinChi b ON b.ID_lop_tc = a.ID_lop_tc JOIN " + vbNewLine +
                                "       PLAN_LopTinChi_TC e ON b.ID_lop_tc = a.ID_lop_tc JOIN " & vbNewLine &
                                "       Plan_MonTinChi_TC f ON b.ID_lop_tc = a.ID_lop_tc JOIN " & vbNewLine &
                                "       STU_DanhSachLopTinChi c ON b.ID_sv = c.ID_sv JOIN " + vbNewLine +
                                "       TCT_DotThi_Mon d ON c.ID_lop_tc = d.ID_lop_tc JOIN " + vbNewLine +
                                "       PLAN_LopTinChi_TC g ON g.ID_lop_tc = d.ID_lop_tc JOIN " + vbNewLine +
                                "       PLAN_MonTinChi_TC h ON g.ID_mon_tc = h.ID_mon_tc " + vbNewLine +
                                "       WHERE a.ID_dot_thi = " & luDot.EditValue & " AND a.ID_mon = " & dr("ID_mon") & " AND h.So_tin_chi = " & CInt(dr("So_tin_chi")) & " " & vbNewLine + "       And EXISTS(SELECT ID_dot_thi_mon FROM TCT_DotThi_Mon WHERE ID_dot_thi = " & luDot.EditValue & " And ID_lop_tc = c.ID_lop_tc) " + vbNewLine +
                                "   ) x FOR XML PATH('')),1,1,'') AS Full__ " + vbNewLine +
                                ") " + vbNewLine +
                                "WHERE ID_mon = " & dr("ID_mon") & " AND ID_dot_thi = " & luDot.EditValue & " AND So_tin_chi = " & CInt(dr("So_tin_chi")))
                    Catch ex As Exception
                        ' Rethrowing sends the error to the outer handler. The remaining subjects
                        ' are skipped, but the updates already made stay.
                        Throw
                    End Try
                Next

                ' Kiểm tra hoán đổi phòng thi
                Dim tbPT As DataTable = Connect.SelectTable("SELECT ID_dot_thi_phong, ID_dot_thi, ID_mons FROM TCT_DotThi_Phong WHERE isEdit = 0 AND ID_dot_thi = " & luDot.EditValue, False, CacheConnect.CacheExpiryTime.NoCache)
                ' Only rooms with isEdit = 0 are refreshed, one at a time and in order.
                For i = 0 To tbPT.Rows.Count - 1
                    Dim Rows As DataRow = tbPT.Rows(i)
                    Await UpdateThongTinPhongThi(Rows("ID_dot_thi"), Rows("ID_mons"), Rows("ID_dot_thi_phong"))

                Next

                SplashScreenManager.CloseForm(False)
                ' The round handler is called directly to reload. Because it is an Async Sub, it
                ' is not awaited, and the message below can appear before the reload finishes.
                luDot_EditValueChanged(Nothing, Nothing)
                MessageBox.Show("Hoàn thành", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

        Catch ex As Exception
            ' Any failure in the steps above is shown to the user instead of propagating.
            MessageBox.Show(ex.Message, "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Performs the same reload as a round change.
    ''' </summary>
    Private Async Sub btnTaiDuLieu_Click(sender As Object, e As EventArgs) Handles btnTaiDuLieu.Click
        Await Reload()
    End Sub

#End Region

End Class
