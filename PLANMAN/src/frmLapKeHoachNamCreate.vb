' Proposes a school year and a first-week start date from today's date, then, on Tạo, writes the
' year plan with its weeks and terms. btnTao_Click runs in strict order: it checks that the year
' is not already planned, inserts the year row, inserts one row per week under the new id, and
' inserts the term ranges. The public result fields are filled only after every insert has
' succeeded. Each insert is a separate call, so rows written before a failure stay in the
' database.
Imports ESS.Bussines
Imports ESSConnect
Imports System.Data.SqlClient
''' <summary>
''' Creates the plan of a school year: PLAN_KeHoachNam, its weeks (PLAN_KeHoachTuan, numbered from the
''' first Monday given) and the week ranges of its two terms (PLAN_KeHoachKy). OK, ID_kh and Nam_hoc are
''' read by the callers (frmLapKeHoachNamList_New, frmKeHoachNamOpen_New, lorlaVia_DanhSachKeHoachNam).
''' </summary>
Public Class frmLapKeHoachNamCreate
    Inherits Form

    Public OK As Boolean = False
    Public ID_kh As Integer = 0
    Public Nam_hoc As String = ""
    Private mkhLop As KeHoachLop_BLL
    Private ReadOnly txtNam_hoc As New TextBox
    Private ReadOnly dtpTu_ngay As New DateTimePicker With {.Format = DateTimePickerFormat.Short}
    Private ReadOnly nuSo_tuan As New NumericUpDown With {.Minimum = 1, .Maximum = 60, .Value = 52}
    Private ReadOnly nuHK1_den As New NumericUpDown With {.Minimum = 1, .Maximum = 60, .Value = 22}

    Public Sub New()
        Text = "Tạo kế hoạch năm học"
        ClientSize = New Size(360, 200)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ' From August on, the current calendar year starts the school year; before August, the
        ' previous year does.
        Dim nam As Integer = If(Date.Today.Month >= 8, Date.Today.Year, Date.Today.Year - 1)
        txtNam_hoc.Text = nam & "-" & (nam + 1)
        Dim d As New Date(nam, 9, 1)
        ' This moves to the first Monday on or after the first of September. Sunday (0) adds 1,
        ' Monday (1) adds 0 and Tuesday (2) adds 6.
        dtpTu_ngay.Value = d.AddDays((8 - CInt(d.DayOfWeek)) Mod 7)
        Dim y As Integer = 12
        For Each p In {Tuple.Create("Năm học", CType(txtNam_hoc, Control)), Tuple.Create("Tuần 1 bắt đầu", CType(dtpTu_ngay, Control)),
                       Tuple.Create("Số tuần", CType(nuSo_tuan, Control)), Tuple.Create("Học kỳ 1 đến tuần", CType(nuHK1_den, Control))}
            Controls.Add(New Label With {.Text = p.Item1, .Location = New Point(12, y + 3), .AutoSize = True})
            p.Item2.Location = New Point(140, y)
            p.Item2.Width = 200
            Controls.Add(p.Item2)
            y += 32
        Next
        Dim btnTao As New Button With {.Text = "Tạo", .Location = New Point(180, y + 5)}
        Dim btnThoat As New Button With {.Text = "Thoát", .Location = New Point(265, y + 5), .DialogResult = DialogResult.Cancel}
        Controls.AddRange({btnTao, btnThoat})
        CancelButton = btnThoat
        AddHandler btnTao.Click, AddressOf btnTao_Click
    End Sub

    Public Overloads Sub ShowDialog(ByVal khLop As KeHoachLop_BLL)
        mkhLop = khLop
        MyBase.ShowDialog()
    End Sub

    Private Sub btnTao_Click(sender As Object, e As EventArgs)
        Try
            Dim nam As String = txtNam_hoc.Text.Trim
            If nam = "" Then Exit Sub
            ' A year that already has a plan is refused before anything is written.
            If CInt(Connect.ExecuteScalar("SELECT COUNT(*) FROM PLAN_KeHoachNam WHERE Nam_hoc = @Nam_hoc", New SqlParameter("@Nam_hoc", nam))) > 0 Then
                Thongbao("Kế hoạch năm học " & nam & " đã có", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' @@IDENTITY returns the new year row's identity, and CInt converts it to an integer.
            ' The weeks are linked to the year through this id.
            Dim id As Integer = CInt(Connect.ExecuteScalar("INSERT INTO PLAN_KeHoachNam (Nam_hoc) VALUES (@Nam_hoc); SELECT @@IDENTITY", New SqlParameter("@Nam_hoc", nam)))
            Dim tuan1 As Date = dtpTu_ngay.Value.Date
            ' Week i runs from 7*(i-1) to 7*(i-1)+6 days after week 1, so week 3 covers days 14 to
            ' 20.
            For i As Integer = 1 To CInt(nuSo_tuan.Value)
                Connect.Execute("INSERT INTO PLAN_KeHoachTuan (ID_kh, Tuan_thu, Tu_ngay, Den_ngay) VALUES (@ID_kh, @Tuan_thu, @Tu_ngay, @Den_ngay)",
                                New SqlParameter("@ID_kh", id), New SqlParameter("@Tuan_thu", i),
                                New SqlParameter("@Tu_ngay", tuan1.AddDays(7 * (i - 1))), New SqlParameter("@Den_ngay", tuan1.AddDays(7 * (i - 1) + 6)))
            Next
            ' The end of term 1 is capped at the week count. With 52 weeks and 22 entered, term 1
            ' is weeks 1 to 22 and term 2 is weeks 23 to 52.
            Dim hk1 As Integer = Math.Min(CInt(nuHK1_den.Value), CInt(nuSo_tuan.Value))
            For Each k In {Tuple.Create(1, 1, hk1), Tuple.Create(2, hk1 + 1, CInt(nuSo_tuan.Value))}
                ' If term 1 takes every week, term 2 starts after its end and is not written.
                If k.Item2 > k.Item3 Then Continue For
                Connect.Execute("INSERT INTO PLAN_KeHoachKy (Hoc_ky, Nam_hoc, Tu_tuan, Den_tuan) VALUES (@Hoc_ky, @Nam_hoc, @Tu_tuan, @Den_tuan)",
                                New SqlParameter("@Hoc_ky", k.Item1), New SqlParameter("@Nam_hoc", nam),
                                New SqlParameter("@Tu_tuan", k.Item2), New SqlParameter("@Den_tuan", k.Item3))
            Next
            ID_kh = id
            Nam_hoc = nam
            OK = True
            Close()
        Catch ex As Exception
            ' On error the dialog stays open with OK False.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
