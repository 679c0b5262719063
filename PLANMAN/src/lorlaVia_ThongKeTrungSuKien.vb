' Finds scheduling clashes among already placed events for a chosen set of classes. It shows them
' in three grids, by class scope, by teacher and by room, and can export all three to one Excel
' workbook. The constructor receives the full event list and the credit-class list. The load
' handler fills the class picker, and its selection is tracked in mID_lops. The summary button
' walks each chosen class's events, filters mListSuKien for clashes and passes each matched event
' to InsertRow, which joins it with its credit class and writes one grid row; rows of one clash
' share a Nhip group number, and Beat 1 marks the event being checked.
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Public Class lorlaVia_ThongKeTrungSuKien
    ''' <summary>
    ''' Every event and credit class passed in. The clash scan filters mListSuKien for each checked
    ''' event and InsertRow looks up mListLopTinChi, so both must be set before the summary button
    ''' is used.
    ''' </summary>
    Public mListSuKien As List(Of ESS.Bussines.Su_kienModel)
    Public mListLopTinChi As List(Of ESS.Bussines.LopTinChiModel)
    Dim mHoc_ky As Integer = 0
    Dim mNam_hoc As String = ""
    ''' <summary>
    ''' Comma-separated class IDs picked in cmbLop, copied from its EditValue on each change. Empty
    ''' means nothing is picked, and the scan then uses every token the picker offers.
    ''' </summary>
    Dim mID_lops As String = ""
    Public Sub New(ByVal ListSuKien As List(Of ESS.Bussines.Su_kienModel), ListLopTinChi As List(Of ESS.Bussines.LopTinChiModel), Hoc_ky As Integer, Nam_hoc As String)
        InitializeComponent()
        mListSuKien = ListSuKien
        mListLopTinChi = ListLopTinChi
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
    End Sub
    Private Sub lorlaVia_ThongKeTrungSuKien_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Loads the picker's tokens, which also serve as the class list scanned when nothing is
        ' picked.
        FillTokenEditLopHanhChinhTKB(cmbLop, 0, 0, 0, 0, 0)
    End Sub

    Private Sub btnTongHopTrungPhamVi_Click(sender As Object, e As EventArgs) Handles btnTongHopTrungPhamVi.Click
        Try
            ' The wait form opens before any work and is closed in Finally, so it goes away on
            ' success and on error alike.
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(waitForm), True, True, False)
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption("Loading ...")
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Đang khởi tạo dữ liệu ...")
            Dim ListIDLops As New List(Of String)
            ' A cleared picker leaves mID_lops as Nothing. VB string equality treats Nothing as
            ' equal to the empty string, so that case also falls back to all tokens.
            If mID_lops = "" Then
                For i = 0 To cmbLop.Properties.Tokens.Count - 1
                    ListIDLops.Add(cmbLop.Properties.Tokens.Item(i).Value)
                Next
            Else
                Dim ListSplit As String() = mID_lops.Split(",")
                For i = 0 To ListSplit.Count - 1
                    ListIDLops.Add(ListSplit(i))
                Next
            End If
            ' The three result tables share one schema because the other two are cloned from this
            ' one, so a column added here appears in all three grids.
            Dim dtSuKienPhamVi As New DataTable
            dtSuKienPhamVi.TableName = "dtSuKienPhamVi"
            dtSuKienPhamVi.Columns.Add("ID_lop_tc", GetType(Integer))
            dtSuKienPhamVi.Columns.Add("Loai_lop", GetType(String))
            dtSuKienPhamVi.Columns.Add("Ten_lop_tc", GetType(String))
            dtSuKienPhamVi.Columns.Add("ID", GetType(Integer))
            dtSuKienPhamVi.Columns.Add("Tu_tuan", GetType(Integer))
            dtSuKienPhamVi.Columns.Add("Den_tuan", GetType(Integer))
            dtSuKienPhamVi.Columns.Add("ID_cb", GetType(String))
            dtSuKienPhamVi.Columns.Add("ID_phong", GetType(Integer))
            dtSuKienPhamVi.Columns.Add("So_tiet", GetType(Integer))
            dtSuKienPhamVi.Columns.Add("Buoi_hoc", GetType(String))
            dtSuKienPhamVi.Columns.Add("So_phong", GetType(String))
            dtSuKienPhamVi.Columns.Add("Ma_cb", GetType(String))
            dtSuKienPhamVi.Columns.Add("Ho_ten", GetType(String))
            dtSuKienPhamVi.Columns.Add("Ten_mon", GetType(String))
            dtSuKienPhamVi.Columns.Add("ID_mon", GetType(Integer))
            dtSuKienPhamVi.Columns.Add("Thu", GetType(String))
            dtSuKienPhamVi.Columns.Add("Tiet", GetType(String))
            dtSuKienPhamVi.Columns.Add("Nhip", GetType(Integer))
            dtSuKienPhamVi.Columns.Add("Beat", GetType(Integer))
            dtSuKienPhamVi.Columns.Add("Dien_giai", GetType(String))
            dtSuKienPhamVi.Columns.Add("Nhom_tu_chon", GetType(Integer))
            Dim dtSuKienGiaoVien As New DataTable
            dtSuKienGiaoVien.TableName = "dtSuKienGiaoVien"
            dtSuKienGiaoVien = dtSuKienPhamVi.Clone
            Dim dtSuKienPhongHoc As New DataTable
            dtSuKienPhongHoc.TableName = "dtSuKienPhongHoc"
            dtSuKienPhongHoc = dtSuKienPhamVi.Clone
            ' Each Nhip counter numbers the clash groups of its own table. It starts at 1 and
            ' rises by one for each checked event that found at least one clash.
            Dim ID_lop As Integer = 0
            Dim NhipPhamVi As Integer = 1
            Dim NhipGiaoVien As Integer = 1
            Dim NhipPhongHoc As Integer = 1
            For i = 0 To ListIDLops.Count - 1
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption("Duyệt lớp: " & i + 1 & " / " & ListIDLops.Count)
                ID_lop = CInt(ListIDLops.Item(i))
                ' Events of the current class in session order; each becomes sk, the event whose
                ' clashes are looked for.
                Dim ListSuKienLop = mListSuKien.Where(Function(x) x.ID_lops.Contains(ID_lop)).OrderBy(Function(x) x.Buoi_so).ToList
                For Each sk In ListSuKienLop
                    DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Tìm trùng phạm vi")
                    ' A scope clash is another scheduled event of the same class from a different
                    ' credit class, on the same day, whose period range contains sk's start period
                    ' and whose dates overlap. The four Or terms cover x holding sk's start date,
                    ' x holding its end date, x lying inside sk and x covering sk, so any
                    ' inclusive date overlap counts. Example: x at period 0 with 3 periods spans 0
                    ' to 2, so sk at period 2 matches and sk at 3 does not. Two events starting on
                    ' the same period each list the other, which gives two groups.
                    Dim ListSuKien = mListSuKien.Where(Function(x) x.isXep = True And x.ID_lops.Contains(ID_lop) And x.ID_lop_tc <> sk.ID_lop_tc And x.ID <> sk.ID And x.Thu = sk.Thu And sk.Tiet >= x.Tiet And x.Tiet + x.So_tiet - 1 >= sk.Tiet And x.Thu >= 0 And x.Tiet >= 0 And (x.Tu_ngay <= sk.Tu_ngay And x.Den_ngay >= sk.Tu_ngay Or x.Tu_ngay <= sk.Den_ngay And x.Den_ngay >= sk.Den_ngay Or x.Tu_ngay >= sk.Tu_ngay And x.Den_ngay <= sk.Den_ngay Or x.Tu_ngay <= sk.Tu_ngay And x.Den_ngay >= sk.Den_ngay)).ToList
                    If ListSuKien.Count > 0 Then
                        ' The checked event is written first with Beat 1, then each clashing event
                        ' with Beat 0, all under the same Nhip so the grid can group them.
                        Call InsertRow(dtSuKienPhamVi, sk, NhipPhamVi, 1, "Sự kiện check")
                        For Each x In ListSuKien
                            Call InsertRow(dtSuKienPhamVi, x, NhipPhamVi, 0, "Sự kiện trùng")
                        Next
                        NhipPhamVi += 1
                    End If
                    ' The teacher and room checks also take an event that starts within sk's later
                    ' periods when it lies outside the chosen groups; one inside them is checked on
                    ' its own turn.
                    ' The teacher check runs only when ID_cb is exactly 36 characters long. If
                    ' ID_cb is Nothing, Length throws, and the whole scan ends in the Catch
                    ' without filling the grids.
                    If sk.ID_cb.Length = 36 Then
                        DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Tìm trùng giáo viên")
                        ' Matches the same teacher id on the same day, with dates overlapping as
                        ' in the scope check. And binds tighter than Or, so the Not ListIDLops.Any
                        ' part applies only to the second way of matching the periods.
                        Dim ListSuKienGV = mListSuKien.Where(Function(x) x.isXep = True And x.ID_cb = sk.ID_cb And x.ID <> sk.ID And x.Thu = sk.Thu And (sk.Tiet >= x.Tiet Or sk.Tiet + sk.So_tiet - 1 >= x.Tiet And Not ListIDLops.Any(Function(l) x.ID_lops.Contains(CInt(l)))) And x.Tiet + x.So_tiet - 1 >= sk.Tiet And x.Thu >= 0 And x.Tiet >= 0 And (x.Tu_ngay <= sk.Tu_ngay And x.Den_ngay >= sk.Tu_ngay Or x.Tu_ngay <= sk.Den_ngay And x.Den_ngay >= sk.Den_ngay Or x.Tu_ngay >= sk.Tu_ngay And x.Den_ngay <= sk.Den_ngay Or x.Tu_ngay <= sk.Tu_ngay And x.Den_ngay >= sk.Den_ngay)).ToList
                        If ListSuKienGV.Count > 0 Then
                            Call InsertRow(dtSuKienGiaoVien, sk, NhipGiaoVien, 1, "Sự kiện check")
                            For Each x In ListSuKienGV
                                Call InsertRow(dtSuKienGiaoVien, x, NhipGiaoVien, 0, "Sự kiện trùng")
                            Next
                            NhipGiaoVien += 1
                        End If
                    End If
                    ' The room check runs only for events with a positive room id; zero or
                    ' negative means there is no room to compare.
                    If sk.ID_phong > 0 Then
                        DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Tìm trùng phòng học")
                        Dim ListSuKienPH = mListSuKien.Where(Function(x) x.isXep = True And x.ID_phong = sk.ID_phong And x.ID <> sk.ID And x.Thu = sk.Thu And (sk.Tiet >= x.Tiet Or sk.Tiet + sk.So_tiet - 1 >= x.Tiet And Not ListIDLops.Any(Function(l) x.ID_lops.Contains(CInt(l)))) And x.Tiet + x.So_tiet - 1 >= sk.Tiet And x.Thu >= 0 And x.Tiet >= 0 And (x.Tu_ngay <= sk.Tu_ngay And x.Den_ngay >= sk.Tu_ngay Or x.Tu_ngay <= sk.Den_ngay And x.Den_ngay >= sk.Den_ngay Or x.Tu_ngay >= sk.Tu_ngay And x.Den_ngay <= sk.Den_ngay Or x.Tu_ngay <= sk.Tu_ngay And x.Den_ngay >= sk.Den_ngay)).ToList
                        If ListSuKienPH.Count > 0 Then
                            Call InsertRow(dtSuKienPhongHoc, sk, NhipPhongHoc, 1, "Sự kiện check")
                            For Each x In ListSuKienPH
                                Call InsertRow(dtSuKienPhongHoc, x, NhipPhongHoc, 0, "Sự kiện trùng")
                            Next
                            NhipPhongHoc += 1
                        End If
                    End If
                Next
            Next
            ' The grids are bound only after the whole scan succeeds, so an exception anywhere
            ' leaves their previous data in place.
            grcTrungPhamVi.DataSource = dtSuKienPhamVi
            grcTrungGiaoVien.DataSource = dtSuKienGiaoVien
            grcTrungPhongHoc.DataSource = dtSuKienPhongHoc
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one row for event sk to dt, tagged with group Nhip, Beat and a label. If the event's
    ''' credit class is missing from mListLopTinChi, the method returns without adding a row, yet
    ''' the caller still advances its Nhip counter. Errors are shown in a message box and the row is
    ''' dropped, since Rows.Add is the last step.
    ''' </summary>
    Private Sub InsertRow(dt As DataTable, sk As ESS.Bussines.Su_kienModel, Nhip As Integer, Beat As Integer, Dien_giai As String)
        Try
            Dim _sk = sk
            Dim dr As DataRow = dt.NewRow
            Dim mLopTinChi = mListLopTinChi.Where(Function(x) x.ID_lop_tc = _sk.ID_lop_tc).FirstOrDefault
            If IsNothing(mLopTinChi) Then Return
            If mLopTinChi.isThuc_hanh Then
                dr("Loai_lop") = "TH"
            Else
                dr("Loai_lop") = "LT"
            End If
            dr("ID_lop_tc") = _sk.ID_lop_tc
            dr("Ten_lop_tc") = mLopTinChi.Ten_lop_tc
            dr("ID_cb") = _sk.ID_cb
            dr("ID_phong") = _sk.ID_phong
            dr("Ho_ten") = _sk.Ho_ten
            dr("Ma_cb") = _sk.Ma_cb
            ' The subject name is followed by its credit, theory and practice counts; for example,
            ' values 3, 2 and 1 give the name followed by "( TC: 3/ LT: 2/ TH: 1 )".
            dr("Ten_mon") = mLopTinChi.Ten_mon & " ( TC: " & mLopTinChi.So_tin_chi & "/ LT: " & mLopTinChi.Ly_thuyet & "/ TH: " & mLopTinChi.Thuc_hanh & " )"
            dr("ID_mon") = mLopTinChi.ID_mon
            ' A zero or negative group leaves Nhom_tu_chon as DBNull.
            If mLopTinChi.Nhom_tu_chon > 0 Then dr("Nhom_tu_chon") = mLopTinChi.Nhom_tu_chon
            dr("ID") = _sk.ID
            dr("Buoi_hoc") = "#" & _sk.Buoi_so
            dr("Tu_tuan") = _sk.Tu_tuan_trong_dot
            dr("Den_tuan") = _sk.Den_tuan_trong_dot
            dr("So_tiet") = _sk.So_tiet
            dr("So_phong") = _sk.So_phong
            ' Periods are stored from 0 and shown from 1 as an inclusive range, so Tiet 0 with 3
            ' periods becomes "1-3". A negative Tiet or Thu leaves its cell DBNull.
            If _sk.Tiet > -1 Then dr("Tiet") = _sk.Tiet + 1 & "-" & _sk.Tiet + _sk.So_tiet
            ' The day number is shifted by two, so Thu 0 shows 2 and Thu 6 would show 8, which the
            ' next line replaces with CN.
            If _sk.Thu > -1 Then dr("Thu") = _sk.Thu + 2
            If _sk.Thu + 2 = 8 Then dr("Thu") = "CN"
            dr("Nhip") = Nhip
            dr("Beat") = Beat
            dr("Dien_giai") = Dien_giai
            dt.Rows.Add(dr)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    Private Sub cmbLop_EditValueChanged(sender As Object, e As EventArgs) Handles cmbLop.EditValueChanged
        ' EditValue is converted to the comma-separated ID string that the summary button splits;
        ' a cleared picker stores Nothing.
        mID_lops = CType(sender, DevExpress.XtraEditors.BaseEdit).EditValue
    End Sub

    ''' <summary>
    ''' Builds one workbook with three sheets in the order scope, room, teacher. Each sheet is
    ''' copied from the workbook that ExportToStream makes from a grid, and the result is saved as
    ''' .xlsx and opened.
    ''' </summary>
    Private Sub btnXuat_Click(sender As Object, e As EventArgs) Handles btnXuat.Click
        Try
            Dim wb As New Spire.Xls.Workbook
            wb.Version = Spire.Xls.ExcelVersion.Version2013
            ' The new workbook's default sheets are removed so only the copied sheets remain.
            wb.Worksheets.Clear()
            Dim tempwb As New Spire.Xls.Workbook
            tempwb = ExportToStream(grcTrungPhamVi)
            For Each sheet As Spire.Xls.Worksheet In tempwb.Worksheets
                sheet.Name = "Trùng phạm vi"
                wb.Worksheets.AddCopy(sheet)
            Next
            tempwb = ExportToStream(grcTrungPhongHoc)
            For Each sheet As Spire.Xls.Worksheet In tempwb.Worksheets
                sheet.Name = "Trùng phòng"
                wb.Worksheets.AddCopy(sheet)
            Next
            tempwb = ExportToStream(grcTrungGiaoVien)
            For Each sheet As Spire.Xls.Worksheet In tempwb.Worksheets
                sheet.Name = "Trùng giáo viên"
                wb.Worksheets.AddCopy(sheet)
            Next
            Dim file As New System.Windows.Forms.SaveFileDialog
            file.Filter = "Excel Files (*.xlsx*)|*.xlsx"
            ' Cancelling the dialog saves nothing. After saving, Process.Start opens the file with
            ' the program registered for .xlsx.
            If file.ShowDialog = DialogResult.OK Then
                wb.SaveToFile(file.FileName, Spire.Xls.ExcelVersion.Version2013)
                System.Diagnostics.Process.Start(file.FileName)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
