' Adds to the current term's plan, for one or more classes, every subject that each class's
' training programme schedules for that term but that the plan does not yet hold, then reloads the
' plan view. After a confirmation, a class picker seeded with the focused class returns the chosen
' IDs. One query then fetches each class's Nien_khoa, from which the term number within the
' programme is worked out. Missing subjects go through KeHoachMon_BLL, and mkhMonCT is rebuilt
' before HienThiKeHoach redraws the view.
Imports ESS.Bussines
Imports ESS.Objects
Imports ESSConnect
Imports ESSUtility
Imports ESS.Library
Imports DevExpress.XtraEditors
Imports C1.Win.C1FlexGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraBars


Partial Public Class frmKeHoachMonChiTietListVALLALIN
    Inherits System.Windows.Forms.Form

    ' Chọn môn theo chương trình đào tạo sử dụng cho phân cấp quản lý
    Private Sub btnMnChonMonHocTuDong_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnMnChonMonHocTuDong.ItemClick
        Try
            Dim mFocus As Integer = 0
            Dim mStt As Integer = 0
            ' Answering No leaves before anything is read or written.
            If DialogResult.No = MessageBox.Show("Chọn tự động môn học cho những môn chưa được chọn theo chương trình đào tạo của 1 hoặc nhiều lớp, Bạn có muốn tiếp tục ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then Exit Sub

            Try
                ' The focused row's class preselects the picker; with no focused row this throws
                ' into the inner Catch.
                Dim mID_lop As Integer = grvDanhSach.GetFocusedRow()("ID_lop")

                Using frmchonlop As lorlaVia_ChonLops = New lorlaVia_ChonLops(mID_lop.ToString, mdsID_lops)
                frmchonlop.ShowDialog()

                ' Only a Tag that converts to True goes on to insert anything.
                If CBool(frmchonlop.Tag) Then
                    Dim mdsIDLops As String = frmchonlop.ID_lops
                    Dim mID_lop2 As Integer = 0


                    Dim arrstr As String() = mdsIDLops.Split(","c)
                    ' Each ID goes through CInt before joining, so a non-integer entry throws here
                    ' instead of entering the SQL text, and one query serves every class.
                    Dim lopTable As DataTable = Connect.SelectTable("Select ID_lop,Nien_khoa FROM STU_Lop WHERE ID_lop IN (" + String.Join(",", arrstr.Select(Function(idLop) CInt(idLop).ToString())) + ")", False, CacheConnect.CacheExpiryTime.Short)

                    Dim mkehoachmonBLL As New KeHoachMon_BLL(mHoc_ky, mNam_hoc, "0")

                    For Each str As String In arrstr
                        mFocus = CInt(str)

                        ' With no cohort found, mKyThu stays -1, and the filter then keeps only
                        ' programme rows whose Ky_thu is -1.
                        Dim mKyThu = -1
                        Dim nienkhoa As String = ""
                        If (CDbl(str) > 0) Then
                            nienkhoa = IIf(lopTable.Select("ID_lop='" + str + "'").Length > 0, lopTable.Select("ID_lop='" + str + "'")(0)("Nien_khoa"), "")
                        End If
                        If nienkhoa <> "" Then
                            ' There are two terms per year since the cohort's first year: with
                            ' mHoc_ky 1 and a year starting 3 years after the cohort, mKyThu = 1 +
                            ' 2*3 = 7.
                            mKyThu = mHoc_ky + 2 * ((Integer.Parse(mNam_hoc.Substring(0, 4)) - Integer.Parse(nienkhoa.Substring(0, 4))))
                        End If

                        Dim chuongtrinhTable As DataTable = mkehoachmonBLL.ChuongtrinhDaotaoLop(CInt(str))

                        Dim dataView As DataView = chuongtrinhTable.DefaultView
                        ' Keeps only the programme subjects set for the computed term.
                        dataView.RowFilter = "Ky_thu=" + CStr(mKyThu)
                        For i = 0 To dataView.Count - 1
                            mStt = i
                            ' A negative result counts as "not yet in the plan", so running again
                            ' does not duplicate existing subjects.
                            Dim mContains As Integer = mkehoachmonBLL.Tim_mon_hoc(CInt(dataView(i)("ID_mon")), CInt(str))
                            If mContains < 0 Then
                                Dim mKehoachMon As New KeHoachMon
                                mKehoachMon.Hoc_ky = mHoc_ky
                                mKehoachMon.Nam_hoc = mNam_hoc
                                mKehoachMon.ID_lop = CInt(str)
                                mKehoachMon.ID_mon = CInt(dataView(i)("ID_mon"))

                                Dim ly_thuyet As Double = 0
                                If (IsNumeric(dataView(i)("Ly_thuyet"))) Then
                                    mKehoachMon.Ly_thuyet = CDbl(dataView(i)("Ly_thuyet"))
                                End If

                                ' Each field is copied only when numeric, so a null or blank value
                                ' leaves the KeHoachMon default in place.
                                If IsNumeric(dataView(i)("Thuc_hanh").ToString()) Then mKehoachMon.Thuc_hanh = CDbl(dataView(i)("Thuc_hanh"))
                                If IsNumeric(dataView(i)("Bai_tap").ToString()) Then mKehoachMon.Bai_tap = CDbl(dataView(i)("Bai_tap"))
                                If IsNumeric(dataView(i)("Bai_tap_lon").ToString()) Then mKehoachMon.Bai_tap_lon = CDbl(dataView(i)("Bai_tap_lon"))
                                If IsNumeric(dataView(i)("Thuc_tap").ToString()) Then mKehoachMon.Thuc_tap = CDbl(dataView(i)("Thuc_tap"))
                                If IsNumeric(dataView(i)("So_hoc_trinh").ToString()) Then mKehoachMon.So_hoc_trinh = CDbl(dataView(i)("So_hoc_trinh"))
                                If IsNumeric(dataView(i)("So_top").ToString()) Then mKehoachMon.So_top = CInt(dataView(i)("So_top"))
                                If IsNumeric(dataView(i)("STT_mon").ToString()) Then mKehoachMon.STT_mon = CInt(dataView(i)("STT_mon"))
                                ' Each insert is issued at once, so subjects added before a later
                                ' exception remain.
                                mkehoachmonBLL.Insert_KeHoachMon(mKehoachMon)
                            End If
                        Next
                    Next

                    Thongbao("Chọn môn học tự động dựa trên chương trình đào tạo thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    ' A fresh detail BLL is built so that HienThiKeHoach shows the newly inserted
                    ' subjects.
                    mkhMonCT = New KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, "0")
                    HienThiKeHoach()
                End If
                End Using

            Catch ex As Exception
                mFocus = mFocus
                mStt = mStt
                ' mFocus names the class being processed when the failure happened, or 0 if the
                ' loop never started.
                Thongbao("Lỗi khi chọn môn học tự động (ID_lop " & mFocus.ToString() & "): " & ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
                ' The view is reloaded on failure too, so any inserts made before the error are
                ' shown.
                mkhMonCT = New KehoachMonChiTiet_BLL(mHoc_ky, mNam_hoc, "0")
                HienThiKeHoach()
            End Try

        Catch ex As Exception
        End Try
    End Sub
End Class
