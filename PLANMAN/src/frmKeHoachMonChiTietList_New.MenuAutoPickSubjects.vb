' Adds subjects to the semester plan of one or more classes from each class's training program,
' skipping subjects the plan already has. After the user confirms and picks classes in a dialog,
' the handler reads each class's cohort, works out which term of the program the current semester
' is, and inserts a plan row for each missing subject in that term. The grid is then reloaded from
' a new detail object.
Imports ESS
Imports CKNL = ESS.Objects
Imports NS = ESS.OSS.Objects
Imports BLL = ESS.Bussines
Imports ESSLib
Imports System.Resources
Imports ESS.Utils
Imports ESSConnect
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Partial Public Class frmKeHoachMonChiTietList_New
    Inherits System.Windows.Forms.Form

    Private Sub btnMnChonMonHocTuDong_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnMnChonMonHocTuDong.ItemClick
        Try
            Dim idlop As Integer = 0
            Dim i As Integer = 0
            ' Answering No stops here before any dialog opens or any data is read.
            If DialogResult.No = MessageBox.Show("Chọn tự động môn học cho những môn chưa được chọn theo chương trình đào tạo của 1 hoặc nhiều lớp, Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then Exit Sub

            Try
                Dim id_lopx As Integer = grvDanhSach.GetFocusedRow()!ID_lop
                ' The dialog starts from the focused row's class and the classes already loaded,
                ' and it reports the user's choice through its Tag and ID_lops.
                Using frmchonlop As New lorlaVia_ChonLops(id_lopx.ToString, mdsID_lops)
                frmchonlop.ShowDialog()
                If CBool(frmchonlop.Tag) Then
                    Dim mdsID_lop = frmchonlop.ID_lops
                    Dim mNam_hocBatDau As Integer = 0
                    Dim mds_id_lop() As String = mdsID_lop.Split(",")
                    Dim safeIds As New List(Of String)
                    For Each v In mds_id_lop
                        Dim n As Integer
                        ' Only entries that parse as integers go into the SQL IN list, so the
                        ' query text holds nothing but numbers.
                        If Integer.TryParse(v.Trim(), n) Then safeIds.Add(n.ToString())
                    Next
                    Dim dtLop = Connect.SelectTable("Select ID_lop,Nien_khoa FROM STU_Lop WHERE ID_lop IN (" & String.Join(",", safeIds) & ")", False, CacheConnect.CacheExpiryTime.FiveMinutes)
                    Dim kh_mon As New BLL.KeHoachMon_BLL(mHoc_ky, mNam_hoc, "0")
                    ' This loop walks the raw split list, not safeIds, so a non-numeric entry
                    ' makes CType throw. The inner catch then shows the message, and rows already
                    ' inserted for earlier classes stay.
                    For Each strid_lop In mds_id_lop
                        idlop = CType(strid_lop, Integer)
                        Dim mKy_thu = -1
                        Dim mNien_khoa As String = ""
                        ' The cohort is looked up only for positive IDs. When none is found,
                        ' mKy_thu stays -1, so the filter below keeps only rows whose Ky_thu is
                        ' -1.
                        If CDbl(strid_lop) > 0 Then
                            mNien_khoa = If(dtLop.Select("ID_lop='" & strid_lop & "'").Length > 0, dtLop.Select("ID_lop='" & strid_lop & "'")(0)("Nien_khoa").ToString, "")
                        End If
                        If mNien_khoa <> "" Then
                            ' Each school year holds two semesters, so the term number is the
                            ' semester plus twice the years since the cohort began. For example,
                            ' semester 2 with a year prefix one above the cohort's gives 2 + 2*1 =
                            ' 4.
                            mKy_thu = mHoc_ky + 2 * (Integer.Parse(mNam_hoc.Substring(0, 4)) - Integer.Parse(mNien_khoa.Substring(0, 4)))
                        End If

                        Dim dts = kh_mon.ChuongtrinhDaotaoLop(CType(strid_lop, Integer))
                        Dim dv1 = dts.DefaultView
                        ' Keeps only the program subjects planned for the computed term.
                        dv1.RowFilter = "Ky_thu=" & mKy_thu
                        For j = 0 To dv1.Count - 1
                            i = j
                            Dim mem = kh_mon.Tim_mon_hoc(dv1.Item(j)("ID_mon"), CType(strid_lop, Integer))
                            ' A negative result from Tim_mon_hoc means the class's plan lacks this
                            ' subject, so only missing subjects are inserted and existing ones are
                            ' left as they are.
                            If mem < 0 Then
                                Dim monhoc = New CKNL.KeHoachMon
                                monhoc.Hoc_ky = mHoc_ky
                                monhoc.Nam_hoc = mNam_hoc
                                monhoc.ID_lop = CType(strid_lop, Integer)
                                monhoc.ID_mon = dv1.Item(j)("ID_mon")
                                ' Each hour or credit field is copied only when its value is
                                ' numeric. Otherwise the new object's own default stays.
                                If IsNumeric(dv1.Item(j)("Ly_thuyet")) Then monhoc.Ly_thuyet = dv1.Item(j)("Ly_thuyet")
                                If IsNumeric(dv1.Item(j)("Thuc_hanh").ToString) Then monhoc.Thuc_hanh = dv1.Item(j)("Thuc_hanh")
                                If IsNumeric(dv1.Item(j)("Bai_tap").ToString) Then monhoc.Bai_tap = dv1.Item(j)("Bai_tap")
                                If IsNumeric(dv1.Item(j)("Bai_tap_lon").ToString) Then monhoc.Bai_tap_lon = dv1.Item(j)("Bai_tap_lon")
                                If IsNumeric(dv1.Item(j)("Thuc_tap").ToString) Then monhoc.Thuc_tap = dv1.Item(j)("Thuc_tap")
                                If IsNumeric(dv1.Item(j)("So_hoc_trinh").ToString) Then monhoc.So_hoc_trinh = dv1.Item(j)("So_hoc_trinh")
                                If IsNumeric(dv1.Item(j)("So_top").ToString) Then monhoc.So_top = dv1.Item(j)("So_top")
                                If IsNumeric(dv1.Item(j)("STT_mon").ToString) Then monhoc.STT_mon = dv1.Item(j)("STT_mon")
                                kh_mon.Insert_KeHoachMon(monhoc)
                            End If
                        Next
                    Next
                    mdlMsg.Thongbao("Chọn môn học tự động dựa trên chương trình đào tạo thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    ' The detail object is rebuilt from the stored class list so HienThiKeHoach
                    ' shows the inserted subjects.
                    mkhMonCT = New BLL.KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, mdsID_lops)
                    Me.HienThiKeHoach()
                End If
                End Using
            Catch ex As Exception
                idlop = idlop
                i = i
                mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            End Try

        Catch ex As Exception

        End Try
    End Sub

End Class
