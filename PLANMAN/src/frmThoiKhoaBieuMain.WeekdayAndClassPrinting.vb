' Prints the weekly timetable as DevExpress reports, using the week combo, the unit combo and the
' class grid fgLop. The first handler picks the layout by rptType. For classes it copies every
' grid row into a flat table of 24 slot columns; for teachers or rooms it takes a ready table from
' us4. The second handler prints only the class selected in the grid, folding slot pairs into
' twelve columns. Both parse the week first and add the same seven note and weekday columns before
' passing the table's default view to a report constructor and PrintXtraReport. Empty results and
' exceptions end in a Thongbao message instead of a report.
Imports C1.Win.C1FlexGrid
Imports DevExpress.XtraReports.UI
Imports ESS.Bussines

Partial Public Class frmThoiKhoaBieuMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints the week in the layout chosen by rptType. It returns silently when us4 is Nothing,
    ''' because the exam-schedule lookup and the teacher and room tables all come from it. Any
    ''' rptType other than the three handled cases leaves dt as the empty table created below, so
    ''' the run ends with the no-data message.
    ''' </summary>
    Private Sub InTheoMẫuTKBTheoThứToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InTheoMẫuTKBTheoThứToolStripMenuItem.Click
        Try
            If us4 Is Nothing Then
                Return
            End If

            Dim dt As New DataTable()
            Dim rptIntance As XtraReport
            Dim reportTypeBaoCaoTuan As Integer = 0
            Dim TitleOfReport As String = ""

            ' Tách tuần và ngày học
            Dim Tuan As Integer
            Dim Begin_Date, End_Date As Date
            Dim objCTH As New KeHoachTuan_BLL()
            ' Splits the week combo text into the week number and its start and end dates. Tuan is
            ' what the report titles show, and it is also passed to the period-count lookup below.
            objCTH.Tach_Tuan_Ngay(cmbTuan.Text, Tuan, Begin_Date, End_Date)

            '***********************************Lấy thông tin số tiết đã thực hiện ở Bộ Môn**************************
            Dim strThongtinSoTiet As String = ""
            Dim BoMon As String = ""
            ' BoMon gets the unit label only when a unit is chosen; otherwise it stays empty.
            ' BoMon is used as the report subtitle and as Tieu_de. This branch also queries the
            ' periods already taught before this week and the unit's exam schedule for the
            ' semester, and puts them into strThongtinSoTiet.
            If cmbID_bo_mon.Text.Trim() <> "" Then

                BoMon = "Đơn vị: " + cmbID_bo_mon.Text.Trim()
                Dim kehoachmonchitiet As New KehoachMonChiTiet_BLL()
                strThongtinSoTiet = "Số tiết đã thực hiện trước tuần này: Tên lớp - Tên môn - Số tiết đã thực hiện/ tổng số tiết" + vbCrLf + kehoachmonchitiet.Get_SoTiet_BoMon(Hoc_ky, Nam_hoc, Tuan, cmbID_bo_mon.SelectedValue)
                strThongtinSoTiet += vbCrLf 'lay thong tin thi
                strThongtinSoTiet += "Thông tin lịch thi: " + us4.ThongTin_LichThi_TungBM_HKNam(cmbID_bo_mon.SelectedValue, Hoc_ky, Nam_hoc, cmbTuan.SelectedValue)
            End If


            Select Case rptType
                Case REPORT_TYPE.THEO_LOP

                    ' Reads the grid's bound table, whose rows carry Ten_lop and slot columns
                    ' named group.slot from 0.0 to 5.3. A missing column makes the indexers below
                    ' throw into the catch.
                    Dim tb As DataTable = Me.fgLop.DataSource
                    'THÔNG TIN ĐƠN VỊ QUẢN  LÝ

                    dt.Columns.Add("Ten_lop")
                    dt.Columns.Add("Tieu_de")
                    ' N1 to N24 number the 6 x 4 slot grid in a flat sequence, using the mapping
                    ' in the loop below.
                    dt.Columns.Add("N1")
                    dt.Columns.Add("N2")
                    dt.Columns.Add("N3")
                    dt.Columns.Add("N4")
                    dt.Columns.Add("N5")
                    dt.Columns.Add("N6")
                    dt.Columns.Add("N7")
                    dt.Columns.Add("N8")
                    dt.Columns.Add("N9")
                    dt.Columns.Add("N10")
                    dt.Columns.Add("N11")
                    dt.Columns.Add("N12")
                    dt.Columns.Add("N13")
                    dt.Columns.Add("N14")
                    dt.Columns.Add("N15")
                    dt.Columns.Add("N16")
                    dt.Columns.Add("N17")
                    dt.Columns.Add("N18")
                    dt.Columns.Add("N19")
                    dt.Columns.Add("N20")
                    dt.Columns.Add("N21")
                    dt.Columns.Add("N22")
                    dt.Columns.Add("N23")
                    dt.Columns.Add("N24")

                    For Each dor As DataRow In tb.Rows
                        Dim dr As DataRow = dt.NewRow
                        dr("Ten_lop") = dor("Ten_lop")
                        dr("Tieu_de") = BoMon
                        ' Column d.s lands in N(d*4 + s + 1). For example, 2.1 gives 2*4 + 1 + 1 =
                        ' 10, so it fills N10, and 5.3 fills the last column, N24. Values are
                        ' copied unchanged, including DBNull.
                        dr("N1") = dor("0.0")
                        dr("N2") = dor("0.1")
                        dr("N3") = dor("0.2")
                        dr("N4") = dor("0.3")
                        dr("N5") = dor("1.0")
                        dr("N6") = dor("1.1")
                        dr("N7") = dor("1.2")
                        dr("N8") = dor("1.3")
                        dr("N9") = dor("2.0")
                        dr("N10") = dor("2.1")
                        dr("N11") = dor("2.2")
                        dr("N12") = dor("2.3")
                        dr("N13") = dor("3.0")
                        dr("N14") = dor("3.1")
                        dr("N15") = dor("3.2")
                        dr("N16") = dor("3.3")
                        dr("N17") = dor("4.0")
                        dr("N18") = dor("4.1")
                        dr("N19") = dor("4.2")
                        dr("N20") = dor("4.3")
                        dr("N21") = dor("5.0")
                        dr("N22") = dor("5.1")
                        dr("N23") = dor("5.2")
                        dr("N24") = dor("5.3")
                        dt.Rows.Add(dr)
                    Next
                    TitleOfReport = "THỜI KHÓA BIỂU TUẦN THỨ " & Tuan

                Case REPORT_TYPE.THEO_GIAOVIEN
                    ' reportTypeBaoCaoTuan records 1 for teachers and 2 for rooms; it stays 0 for
                    ' classes.
                    reportTypeBaoCaoTuan = 1
                    If cmbID_bo_mon.Text.Trim() <> "" Then
                        ' With a unit chosen, its SelectedValue is passed to the teacher query;
                        ' otherwise Nothing is passed in its place.
                        dt = us4.Baocao_PLAN__giaovien_Print(cmbID_bo_mon.SelectedValue)
                    Else
                        dt = us4.Baocao_PLAN__giaovien_Print(Nothing)
                    End If
                    TitleOfReport = "THỜI KHÓA BIỂU THEO GIÁO VIÊN TUẦN THỨ " & Tuan

                Case REPORT_TYPE.THEO_PHONG
                    reportTypeBaoCaoTuan = 2
                    ' Rooms take no unit filter, so BoMon only affects the subtitle here.
                    dt = us4.Baocao_PLAN__phong_Print()

                    TitleOfReport = "THỜI KHÓA BIỂU THEO PHÒNG TUẦN THỨ " & Tuan

            End Select
            ' These seven columns are added for every report type, after the data columns. If a
            ' table returned by us4 already has a column with one of these names, Add throws and
            ' the catch shows the message.
            dt.Columns.Add("Ghi_chu")
            dt.Columns.Add("Thu2")
            dt.Columns.Add("Thu3")
            dt.Columns.Add("Thu4")
            dt.Columns.Add("Thu5")
            dt.Columns.Add("Thu6")
            dt.Columns.Add("Thu7")
            ' Zero rows shows the no-data message instead of printing. This happens with an empty
            ' grid, an empty us4 result or an unhandled rptType.
            If dt.Rows.Count > 0 Then
                If rptType = REPORT_TYPE.THEO_LOP Then
                    ' Only the class layout receives the faculty combo text and a combined
                    ' semester and year line; the teacher and room layouts get the raw week combo
                    ' text instead.
                    rptIntance = New rptPlan_TKB_Tuan_NEW(dt.DefaultView, cmbID_Khoa.Text, Hoc_ky, Nam_hoc, "HỌC KỲ: " & Hoc_ky & " - NĂM HỌC: " & Nam_hoc, BoMon, TitleOfReport)
                    PrintXtraReport(rptIntance)
                ElseIf rptType = REPORT_TYPE.THEO_GIAOVIEN Then
                    ' The title is set again here, with the same text as in the Select Case.
                    TitleOfReport = "THỜI KHÓA BIỂU THEO GIÁO VIÊN TUẦN THỨ " & Tuan
                    rptIntance = New rptPlan_TKB_Tuan_GiangVien(dt.DefaultView, Hoc_ky, Nam_hoc, cmbTuan.Text, BoMon, TitleOfReport)
                    PrintXtraReport(rptIntance)
                ElseIf rptType = REPORT_TYPE.THEO_PHONG Then
                    TitleOfReport = "THỜI KHÓA BIỂU THEO PHÒNG TUẦN THỨ " & Tuan
                    rptIntance = New rptPlan_TKB_Tuan_Phong(dt.DefaultView, Hoc_ky, Nam_hoc, cmbTuan.Text, BoMon, TitleOfReport)
                    PrintXtraReport(rptIntance)
                End If

            Else
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' Any failure, including those raised by the BLL calls or the report constructors, is
            ' shown as an informational message, so nothing propagates past the handler.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the timetable of the single class selected in fgLop. Each matching grid row becomes
    ''' one report row, and each of its twelve columns holds two adjacent slots.
    ''' </summary>
    Private Sub print_TKB_Lop_Click(sender As Object, e As EventArgs) Handles print_TKB_Lop.Click
        Try
            If us4 Is Nothing Then
                Return
            End If

            Dim dt As New DataTable()
            Dim reportTypeBaoCaoTuan As Integer = 0
            Dim TitleOfReport As String = ""

            ' Tách tuần và ngày học
            Dim Tuan As Integer
            Dim Begin_Date, End_Date As Date
            Dim objCTH As New KeHoachTuan_BLL()
            objCTH.Tach_Tuan_Ngay(cmbTuan.Text, Tuan, Begin_Date, End_Date)

            '***********************************Lấy thông tin số tiết đã thực hiện ở Bộ Môn**************************
            Dim strThongtinSoTiet As String = ""
            Dim BoMon As String = ""
            If cmbID_bo_mon.Text.Trim() <> "" Then

                BoMon = "Đơn vị: " + cmbID_bo_mon.Text.Trim()
                Dim kehoachmonchitiet As New KehoachMonChiTiet_BLL()
                strThongtinSoTiet = "Số tiết đã thực hiện trước tuần này: Tên lớp - Tên môn - Số tiết đã thực hiện/ tổng số tiết" + vbCrLf + kehoachmonchitiet.Get_SoTiet_BoMon(Hoc_ky, Nam_hoc, Tuan, cmbID_bo_mon.SelectedValue)
                strThongtinSoTiet += vbCrLf 'lay thong tin thi
                strThongtinSoTiet += "Thông tin lịch thi: " + us4.ThongTin_LichThi_TungBM_HKNam(cmbID_bo_mon.SelectedValue, Hoc_ky, Nam_hoc, cmbTuan.SelectedValue)
            End If
            Dim dtTKBLop As New DataTable
            ' dtTKBLop becomes the grid's bound table itself, which is scanned below for the
            ' selected class.
            dtTKBLop = fgLop.DataSource
            'THÔNG TIN ĐƠN VỊ QUẢN  LÝ
            dt.Columns.Add("Tieu_de")
            ' Only odd-numbered columns exist because each one takes a pair of slots: d.0 and d.1
            ' go to N(4d+1), and d.2 and d.3 go to N(4d+3).
            dt.Columns.Add("N1")
            dt.Columns.Add("N3")
            dt.Columns.Add("N5")
            dt.Columns.Add("N7")
            dt.Columns.Add("N9")
            dt.Columns.Add("N11")
            dt.Columns.Add("N13")
            dt.Columns.Add("N15")
            dt.Columns.Add("N17")
            dt.Columns.Add("N19")
            dt.Columns.Add("N21")
            dt.Columns.Add("N23")
            Dim Ten_Lop As String
            Ten_Lop = ""
            Dim drNoteTKb As DataRow
            ' The class name comes from the Ten_lop cell of the selected row. Bound-table rows are
            ' matched by that name rather than by position, so every row with that name adds a
            ' report row.
            Ten_Lop = CStr(fgLop.Item(fgLop.RowSel, "Ten_lop"))
            For Each rrT As DataRow In dtTKBLop.Rows
                If Ten_Lop = rrT("Ten_lop") Then
                    drNoteTKb = dt.NewRow()
                    drNoteTKb("Tieu_de") = BoMon

                    Dim txt As String = ""
                    ' Each non-empty slot text is appended after a line break, so a filled cell
                    ' starts with vbCrLf. For example, 0.0 = A with 0.1 empty gives N1 = vbCrLf &
                    ' A, and two empty slots leave N1 as an empty string. DBNull slots become an
                    ' empty string through ToString and are skipped.
                    If rrT("0.0").ToString <> "" Then
                        txt = txt + vbCrLf + rrT("0.0").ToString
                    End If
                    If rrT("0.1").ToString <> "" Then
                        txt = txt + vbCrLf + rrT("0.1").ToString
                    End If
                    drNoteTKb("N1") = txt
                    txt = ""
                    If rrT("0.2").ToString <> "" Then
                        txt = txt + vbCrLf + rrT("0.2").ToString
                    End If
                    If rrT("0.3").ToString <> "" Then
                        txt = txt + vbCrLf + rrT("0.3").ToString
                    End If
                    ' The second pair of group 0, 0.2 and 0.3, goes to N3, from 4*0 + 3.
                    drNoteTKb("N3") = txt

                    txt = ""
                    If rrT("1.0").ToString <> "" Then
                        txt = txt + vbCrLf + rrT("1.0").ToString
                    End If
                    If rrT("1.1").ToString <> "" Then
                        txt = txt + vbCrLf + rrT("1.1").ToString
                    End If
                    drNoteTKb("N5") = txt

                    txt = ""
                    If rrT("1.2").ToString <> "" Then
                        txt = txt + vbCrLf + rrT("1.2").ToString
                    End If
                    If rrT("1.3").ToString <> "" Then
                        txt = txt + vbCrLf + rrT("1.3").ToString
                    End If
                    drNoteTKb("N7") = txt

                    txt = ""
                    If rrT("2.0").ToString <> "" Then
                        txt = txt + vbCrLf + rrT("2.0").ToString
                    End If
                    If rrT("2.1").ToString <> "" Then
                        txt = txt + vbCrLf + rrT("2.1").ToString
                    End If
                    drNoteTKb("N9") = txt

                    txt = ""
                    If rrT("2.2").ToString <> "" Then
                        txt = txt + vbCrLf + rrT("2.2").ToString
                    End If
                    If rrT("2.3").ToString <> "" Then
                        txt = txt + vbCrLf + rrT("2.3").ToString
                    End If
                    drNoteTKb("N11") = txt

                    txt = ""
                    If rrT("3.0").ToString <> "" Then
                        txt = txt + vbCrLf + rrT("3.0").ToString
                    End If
                    If rrT("3.1").ToString <> "" Then
                        txt = txt + vbCrLf + rrT("3.1").ToString
                    End If
                    drNoteTKb("N13") = txt

                    txt = ""
                    If rrT("3.2").ToString <> "" Then
                        txt = txt + vbCrLf + rrT("3.2").ToString
                    End If
                    If rrT("3.3").ToString <> "" Then
                        txt = txt + vbCrLf + rrT("3.3").ToString
                    End If
                    drNoteTKb("N15") = txt

                    txt = ""
                    If rrT("4.0").ToString <> "" Then
                        txt = txt + vbCrLf + rrT("4.0").ToString
                    End If
                    If rrT("4.1").ToString <> "" Then
                        txt = txt + vbCrLf + rrT("4.1").ToString
                    End If
                    drNoteTKb("N17") = txt

                    txt = ""
                    If rrT("4.2").ToString <> "" Then
                        txt = txt + vbCrLf + rrT("4.2").ToString
                    End If
                    If rrT("4.3").ToString <> "" Then
                        txt = txt + vbCrLf + rrT("4.3").ToString
                    End If
                    drNoteTKb("N19") = txt

                    txt = ""
                    If rrT("5.0").ToString <> "" Then
                        txt = txt + vbCrLf + rrT("5.0").ToString
                    End If
                    If rrT("5.1").ToString <> "" Then
                        txt = txt + vbCrLf + rrT("5.1").ToString
                    End If
                    drNoteTKb("N21") = txt

                    txt = ""
                    If rrT("5.2").ToString <> "" Then
                        txt = txt + vbCrLf + rrT("5.2").ToString
                    End If
                    If rrT("5.3").ToString <> "" Then
                        txt = txt + vbCrLf + rrT("5.3").ToString
                    End If
                    ' The last pair, 5.2 and 5.3, fills N23, from 4*5 + 3.
                    drNoteTKb("N23") = txt
                    dt.Rows.Add(drNoteTKb)
                End If
            Next

            TitleOfReport = "THỜI KHÓA BIỂU TUẦN THỨ " & Tuan
            ' These are the same seven trailing columns the first handler adds, added here after
            ' the rows are filled.
            dt.Columns.Add("Ghi_chu")
            dt.Columns.Add("Thu2")
            dt.Columns.Add("Thu3")
            dt.Columns.Add("Thu4")
            dt.Columns.Add("Thu5")
            dt.Columns.Add("Thu6")
            dt.Columns.Add("Thu7")
            If dt.Rows.Count > 0 Then
                Dim rptIntance As rptPlan_TKB_Tuan_TheoThu_TheoLop
                ' The label LỚP plus the selected class name goes to the report, along with the
                ' week combo text and BoMon.
                rptIntance = New rptPlan_TKB_Tuan_TheoThu_TheoLop(dt.DefaultView, "LỚP: " + Ten_Lop, Hoc_ky, Nam_hoc, cmbTuan.Text, BoMon, TitleOfReport)

                PrintXtraReport(rptIntance)

            Else
                ' Reached when no row of the bound table carried the selected class name.
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' Errors such as a missing slot column or an invalid selected row end here as a
            ' message instead of a report.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
