' Builds a printable term timetable for the class selected in fgLop, and lets the current user
' lock or unlock the selected week or create that week's missing events. For printing, one query
' lists the term's weeks, and one query per week fills twelve day-and-session cells with subject,
' teacher and room text. A term curriculum table is then split into two subject lists, and both go
' with the week grid into an XtraReport. The handlers read shared form state: Hoc_ky, Nam_hoc,
' tuan_no, the week combo and the current user.
Imports ESS.Bussines
Imports ESS.Objects
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraCharts
Imports Spire.Xls
Imports ESSUtility.clsConverter
Imports ESS.DBManager.Data
Imports C1.Win.C1FlexGrid

Partial Public Class frmThoiKhoaBieuMain
    Inherits System.Windows.Forms.Form

    Private Sub Print_TKB_CaKy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Print_TKB_CaKy.Click
        Try
            Dim objList As New DanhMuc_Bussines

            ' One row per week inside the term's Tu_tuan..Den_tuan range, with Thoi_gian shown as
            ' day/month pairs (a week from 5 Sep to 11 Sep gives "5/9 - 11/9") and twelve blank
            ' text cells, T21 to T72, that the loop below fills; a non-numeric Hoc_ky makes
            ' Integer.Parse throw, which the Catch reports.
            Dim str As String = "SELECT Tuan_thu,convert(nvarchar(2),day(c.Tu_ngay))+'/'+convert(nvarchar(2),MONTH(c.Tu_ngay)) +' - '+convert(nvarchar(2),day(c.Den_ngay))+'/'+convert(nvarchar(2),MONTH(c.Den_ngay)) AS Thoi_gian,ID_kh_tuan " & _
            ",'' T21,'' T22,'' T31,'' T32,'' T41,'' T42,'' T51,'' T52,'' T61,'' T62,'' T71,'' T72 " & _
            "FROM PLAN_KeHoachKy a " & _
            "INNER JOIN PLAN_KeHoachNam b ON a.Nam_hoc=b.Nam_hoc " & _
            "INNER JOIN PLAN_KeHoachTuan c ON b.ID_kh=c.ID_kh AND (a.Tu_tuan<=c.Tuan_thu AND a.Den_tuan>=c.Tuan_thu) " & _
            "WHERE Hoc_ky=" & Integer.Parse(Hoc_ky) & " AND a.Nam_hoc='" & Replace(Nam_hoc, "'", "''") & "' " & _
            "ORDER BY Tuan_thu"

            Dim dtTable As DataTable = objList.LoadDanhMuc(str)
            Dim lop As String = fgLop(fgLop.RowSel, "Ten_lop")

            Dim nien_khoa As String = ""
            Dim ten_mon As String = ""

            For i As Integer = 0 To dtTable.Rows.Count - 1
                ' Only scheduled events (Da_xep_lich>0) of this class in this week are loaded,
                ' matched on upper-cased class name with quotes doubled so the name stays inside
                ' the N'' literal.
                str = "SELECT Nien_khoa,So_tiet,Thu,Tiet,Ho_ten,Ky_hieu,b.Ten_mon,So_phong,a.ID_lop,a.ID_mon,a.ID_phong FROM PLAN_SuKiens a INNER JOIN dmMonHoc b ON a.ID_mon=b.ID_mon LEFT JOIN PLAN_GiaoVien c ON a.ID_cb=c.ID_cb LEFT JOIN dmPhongHoc d ON a.ID_phong=d.ID_phong INNER JOIN STU_Lop l on a.ID_lop=l.ID_lop WHERE Da_xep_lich>0 AND upper(Ten_lop)=N'" & lop.ToUpper().Replace("'", "''") & "' AND ID_kh_tuan=" & dtTable.Rows(i)("ID_kh_tuan") & " ORDER BY Ten_lop,Thu,Tiet,Ten_mon"

                Dim dvLop As DataView = objList.LoadDanhMuc(str).DefaultView

                ' nien_khoa is overwritten by every week that has events, so the last such week
                ' supplies it; if no week has events it stays empty and no subject lists are
                ' built.
                If dvLop.Count > 0 Then
                    'Lay nien khoa
                    nien_khoa = dvLop(0)("Nien_khoa")
                    ' Thu 0..5 maps to column "T" & (j+2), so Thu=0 fills T2x and Thu=5 fills T7x;
                    ' events with other Thu values never appear.
                    For j As Integer = 0 To 5         'Lặp theo thứ
                        ' Tiet=0 goes to the cell ending in 1 and Tiet=1 (below) to the cell
                        ' ending in 2; setting RowFilter replaces the previous filter on the same
                        ' view.
                        dvLop.RowFilter = "Thu=" & j & " AND (Tiet=0)"

                        ten_mon = ""
                        ' Each event adds its subject, then a "GV:" line and a "Phòng:" line only
                        ' when those fields are non-blank; events in one cell are joined by line
                        ' breaks in the query's sort order, and the two branches differ only in
                        ' whether a break precedes the subject.
                        For k As Integer = 0 To dvLop.Count - 1
                            If ten_mon <> "" Then
                                ten_mon = ten_mon & vbCrLf & dvLop(k)("Ten_mon")
                                If dvLop(k)("Ho_ten").ToString().Trim() <> "" Then
                                    ten_mon = ten_mon & vbCrLf & "GV:" & dvLop(k)("Ho_ten").ToString()
                                End If
                                If dvLop(k)("So_phong").ToString().Trim() <> "" Then
                                    ten_mon = ten_mon & vbCrLf & "Phòng:" & dvLop(k)("So_phong").ToString()
                                End If
                            Else
                                ten_mon = dvLop(k)("Ten_mon")
                                If dvLop(k)("Ho_ten").ToString().Trim() <> "" Then
                                    ten_mon = ten_mon & vbCrLf & "GV:" & dvLop(k)("Ho_ten").ToString()
                                End If
                                If dvLop(k)("So_phong").ToString().Trim() <> "" Then
                                    ten_mon = ten_mon & vbCrLf & "Phòng:" & dvLop(k)("So_phong").ToString()
                                End If
                            End If

                        Next
                        ' Cells with no events keep the empty string from the week query.
                        If ten_mon <> "" Then
                            dtTable.Rows(i)("T" & (j + 2) & "1") = ten_mon                                                    'G1 - B1
                        End If

                        dvLop.RowFilter = "Thu=" & j & " AND (Tiet=1)"

                        ten_mon = ""
                        For k As Integer = 0 To dvLop.Count - 1
                            If ten_mon <> "" Then
                                ten_mon = ten_mon & vbCrLf & dvLop(k)("Ten_mon")
                                If dvLop(k)("Ho_ten").ToString().Trim() <> "" Then
                                    ten_mon = ten_mon & vbCrLf & "GV:" & dvLop(k)("Ho_ten").ToString()
                                End If
                                If dvLop(k)("So_phong").ToString().Trim() <> "" Then
                                    ten_mon = ten_mon & vbCrLf & "Phòng:" & dvLop(k)("So_phong").ToString()
                                End If
                            Else
                                ten_mon = dvLop(k)("Ten_mon")
                                If dvLop(k)("Ho_ten").ToString().Trim() <> "" Then
                                    ten_mon = ten_mon & vbCrLf & "GV:" & dvLop(k)("Ho_ten").ToString()
                                End If
                                If dvLop(k)("So_phong").ToString().Trim() <> "" Then
                                    ten_mon = ten_mon & vbCrLf & "Phòng:" & dvLop(k)("So_phong").ToString()
                                End If
                            End If
                        Next
                        If ten_mon <> "" Then
                            dtTable.Rows(i)("T" & (j + 2) & "2") = ten_mon                                                    'G2 - B2
                        End If
                    Next
                End If
            Next

            Dim dtB As New DataTable         'Ki hieu- Mon- So tiet
            Dim dtG As New DataTable         'Ki hieu- Mon- So tiet
            If nien_khoa <> "" Then
                ' The converted term number is what matches Ky_thu in the class's curriculum
                ' details.
                Dim Ky As Integer = mdlCommon.Ky2to10(Hoc_ky, Nam_hoc, nien_khoa)
                str = "SELECT Ky_hieu,Ten_mon,a.Ly_thuyet,a.So_hoc_trinh FROM PLAN_ChuongTrinhDaoTaoChiTiet a INNER JOIN STU_Lop b ON a.ID_dt=b.ID_dt" & _
                       " INNER JOIN dmMonHoc c ON a.ID_mon=c.ID_mon WHERE upper(Ten_lop)=N'" & lop.ToUpper().Replace("'", "''") & "' AND Ky_thu=" & Ky
                Dim data As DataTable = objList.LoadDanhMuc(str)
                ' "/" gives a Double that is rounded on assignment to Integer (round half to
                ' even): 5 rows give 2.5, rounded to 2, so dtB gets 2 and dtG 3; 7 rows give 3.5,
                ' rounded to 4, so dtB gets 4 and dtG 3.
                Dim i As Integer = data.Rows.Count / 2

                dtB.Columns.Add("Ky_hieu")
                dtB.Columns.Add("Ten_mon")
                dtB.Columns.Add("So_tiet")

                dtG.Columns.Add("Ky_hieu")
                dtG.Columns.Add("Ten_mon")
                dtG.Columns.Add("So_tiet")

                For j As Integer = 0 To i - 1
                    Dim dr As DataRow = dtB.NewRow()
                    dr("Ky_hieu") = data.Rows(j)("Ky_hieu").ToString.Trim
                    dr("Ten_mon") = data.Rows(j)("Ten_mon").ToString.Trim
                    ' Shown as theory hours followed by credits, e.g. 30 and 2 become "30(2 TC)".
                    dr("So_tiet") = data.Rows(j)("Ly_thuyet").ToString.Trim & "(" & data.Rows(j)("So_hoc_trinh").ToString.Trim & " TC)"
                    dtB.Rows.Add(dr)
                Next

                For k As Integer = i To data.Rows.Count - 1
                    Dim dr As DataRow = dtG.NewRow()
                    dr("Ky_hieu") = data.Rows(k)("Ky_hieu").ToString.Trim
                    dr("Ten_mon") = data.Rows(k)("Ten_mon").ToString.Trim
                    dr("So_tiet") = data.Rows(k)("Ly_thuyet").ToString.Trim & "(" & data.Rows(k)("So_hoc_trinh").ToString.Trim & " TC)"
                    dtG.Rows.Add(dr)
                Next
            End If

            Dim ten_hv As String = "TRƯỜNG ĐÀO TẠO MẪU"
            Dim ten_bm As String = ""

            ' A chosen department switches the header to the branch name and adds an upper-cased
            ' department line.
            If cmbID_bo_mon.Text <> "" Then
                ten_hv = "PHÂN HIỆU ĐÀO TẠO MẪU"
                ten_bm = "KHOA/ BỘ MÔN: " & cmbID_bo_mon.Text.ToUpper()
            End If

            ' The week grid, both subject halves and the header texts go to the report; the
            ' selected week text is passed too, though the grid covers the whole term.
            Dim rpt As New rptPlan_TKB_Tuan_TheoThu_TheoLop_CaKy(dtTable.DefaultView, dtB, dtG, ten_hv, Hoc_ky, Nam_hoc, cmbTuan.Text, ten_bm, lop)
            mdlCommon.PrintXtraReport(rpt)
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, vbCritical, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    Private Sub cmdLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLock.Click
        ' Without a selected week, tuan_no is not used and nothing is written.
        If cmbTuan.Text.Trim() = "" Then Exit Sub

        Dim objList As New DanhMuc_Bussines
        ' Deleting first means these handlers leave at most one lock row per user and week,
        ' whatever state came before.
        Dim str As String = "DELETE PLAN_KeHoachTuan_Lock WHERE UserID=" & gobjUser.UserID & " AND ID_kh_tuan=" & tuan_no
        objList.Execute(str)

        ' Lock=1 marks the week locked for this user only; other users' rows are untouched.
        str = "INSERT INTO PLAN_KeHoachTuan_Lock (ID_kh_tuan,UserID,Lock) VALUES (" & tuan_no & "," & gobjUser.UserID & ",1)"
        objList.Execute(str)

        Call mdlMsg.Thongbao("Khóa thành công !", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
    End Sub

    Private Sub cmdUnLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnlock.Click
        If cmbTuan.Text.Trim() = "" Then Exit Sub

        Dim objList As New DanhMuc_Bussines
        Dim str As String = "DELETE PLAN_KeHoachTuan_Lock WHERE UserID=" & gobjUser.UserID & " AND ID_kh_tuan=" & tuan_no
        objList.Execute(str)

        ' Unlocking stores an explicit Lock=0 row instead of leaving the week with no row.
        str = "INSERT INTO PLAN_KeHoachTuan_Lock (ID_kh_tuan,UserID,Lock) VALUES (" & tuan_no & "," & gobjUser.UserID & ",0)"
        objList.Execute(str)

        Call mdlMsg.Thongbao("Mở Khóa thành công !", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
    End Sub

    Private Sub cmdTaoSuKienTuan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTaoSuKienTuan.Click
        Try
            ' Events must be created before the refresh below so that the reloaded week shows
            ' them.
            CapNhat_SuKien_ConThieu_Tuan_HocVienBaoChi_TheoTuan()
            ' Re-running the week selection handler reloads the current week's display; the
            ' success message appears only if both calls finish without an exception.
            cmbTuan_SelectedIndexChanged(sender, e)

            Call mdlMsg.Thongbao("Tạo sự kiện thành công !", vbInformation, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message, vbCritical, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

End Class
