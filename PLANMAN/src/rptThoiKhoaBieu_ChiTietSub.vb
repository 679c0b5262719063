''' <summary>
''' Lays out a timetable detail subreport as four side-by-side class columns, each headed by the
''' class name and followed by one line per subject with its content. GetSource reshapes the
''' incoming rows into a four-column table, and Bingding attaches the labels Lop_1 to Lop_4 to those
''' columns. At print time each label is set bold when its text starts with "Lớp" (a header) and
''' italic otherwise.
''' </summary>
Public Class rptThoiKhoaBieu_ChiTietSub
    ''' <summary>
    ''' These two fonts are shared by all four BeforePrint handlers.
    ''' </summary>
    Dim fontB As New Font("Times New Roman", 11, FontStyle.Bold)
    Dim fontI As New Font("Times New Roman", 10, FontStyle.Italic)
    Public Sub New()
        InitializeComponent()
    End Sub
    Public Sub New(ByVal dt As DataTable)
        InitializeComponent()
        ' DataSource must be assigned before Bingding runs, because the bindings read
        ' Me.DataSource.
        Me.DataSource = GetSource(dt)
        Bingding()
    End Sub
    Public Function GetSource(ByVal source As DataTable) As DataTable
        Dim dt As New DataTable
        For i = 1 To 4
            dt.Columns.Add("Lop_" & i.ToString)
        Next
        Dim index As Integer = 1
        ' Lists each distinct ID_lop/Ten_lop pair once, and these become the columns.
        Dim dtGroup As DataTable = source.DefaultView.ToTable(True, "ID_lop", "Ten_lop")
        ' Classes are laid out in blocks of four, and each block's rows are appended below the
        ' previous block.
        For row = 0 To dtGroup.Rows.Count - 1 Step 4
            Dim dtTemp As DataTable = dt.Clone
            For col = row To row + 3
                ' If the class list ends partway through a block, the filled columns are flushed
                ' and the method returns. With 6 classes, the second block fills Lop_1 and Lop_2
                ' and stops at col 6.
                If col >= dtGroup.Rows.Count Then
                    For i = 0 To dtTemp.Rows.Count - 1
                        dt.ImportRow(dtTemp.Rows(i))
                    Next
                    Return dt
                End If
                Dim intID_Lop As Integer = dtGroup.Rows(col).Item("ID_lop")
                Dim rows() As DataRow = source.Select("ID_lop='" & intID_Lop & "'")
                ' The loop is inclusive, so it builds rows.Length+1 rows: row 0 holds the header
                ' and rows 1 onward hold the subjects. The block's height is set by its longest
                ' class.
                For t = 0 To rows.Length
                    If t >= dtTemp.Rows.Count Then
                        dtTemp.Rows.Add(dtTemp.NewRow)
                    End If

                    If t = 0 Then
                        dtTemp.Rows(t).Item("Lop_" & index.ToString) = "Lớp: " & dtGroup.Rows(col).Item("Ten_lop")
                    Else
                        dtTemp.Rows(t).Item("Lop_" & index.ToString) = "Môn: " & rows(t - 1).Item("Ten_mon") & " : " & rows(t - 1).Item("Noi_dung")
                    End If
                Next

                index += 1
                ' This keeps index cycling through 1 to 4, so each new block starts again at
                ' Lop_1.
                If index > 4 Then index -= 4
            Next
            For t = 0 To dtTemp.Rows.Count - 1
                dt.ImportRow(dtTemp.Rows(t))
            Next
        Next

        Return dt
    End Function
    Public Sub Bingding()
        Lop_1.DataBindings.Add("Text", Me.DataSource, "Lop_1")
        Lop_2.DataBindings.Add("Text", Me.DataSource, "Lop_2")
        Lop_3.DataBindings.Add("Text", Me.DataSource, "Lop_3")
        Lop_4.DataBindings.Add("Text", Me.DataSource, "Lop_4")
    End Sub
    Private Sub Lop_1_BeforePrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Lop_1.BeforePrint
        Try
            ' Text shorter than three characters, such as an empty cell, makes Substring throw.
            ' The Catch then leaves the font unchanged.
            Dim str As String = Lop_1.Text.Substring(0, 3)
            If str = "Lớp" Then
                Lop_1.Font = fontB
            Else
                Lop_1.Font = fontI
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Lop_2_BeforePrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Lop_2.BeforePrint
        Try
            Dim str As String = Lop_2.Text.Substring(0, 3)
            If str = "Lớp" Then
                Lop_2.Font = fontB
            Else
                Lop_2.Font = fontI
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Lop_3_BeforePrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Lop_3.BeforePrint
        Try
            Dim str As String = Lop_3.Text.Substring(0, 3)
            If str = "Lớp" Then
                Lop_3.Font = fontB
            Else
                Lop_3.Font = fontI
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Lop_4_BeforePrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Lop_4.BeforePrint
        Try
            Dim str As String = Lop_4.Text.Substring(0, 3)
            If str = "Lớp" Then
                Lop_4.Font = fontB
            Else
                Lop_4.Font = fontI
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
