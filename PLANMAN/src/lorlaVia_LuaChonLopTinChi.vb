''' <summary>
''' Lets the user tick rows of a given table and returns the ticked IDs. Load adds a Boolean "Chon"
''' column defaulting to False when it is missing, then binds the table to the grid. Saving joins
''' each ticked row's ID_lop_tc with commas into Me.Tag and closes the form, so Tag stays empty if
''' nothing is ticked or reading the grid fails.
''' </summary>
Public Class lorlaVia_LuaChonLopTinChi
    Dim mdt As DataTable
    Public Sub New(ByVal dt As DataTable)
        InitializeComponent()
        mdt = dt
    End Sub
    Private Sub lorlaVia_LuaChonLopTinChi_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Tag = ""
        If mdt.Columns.Contains("Chon") = False Then
            Dim dcccc As New DataColumn
            With dcccc
                .DataType = GetType(Boolean)
                .ColumnName = "Chon"
                .DefaultValue = False
            End With
            mdt.Columns.Add(dcccc)
        End If
        grcDanhSach.DataSource = mdt
    End Sub

    Private Sub btnLuu_Click(sender As Object, e As EventArgs) Handles btnLuu.Click
        Try
            Dim dv As DataView = grvDanhSach.DataSource
            Dim s As String = ""
            For i As Integer = 0 To dv.Count - 1 Step 1
                If Not IsDBNull(dv(i)("Chon")) AndAlso dv(i)("Chon") Then
                    s = s & dv(i)("ID_lop_tc") & ","
                End If
            Next
            ' Drops the trailing comma, so "5,9," becomes "5,9".
            If s.Length > 1 Then
                s = s.Substring(0, s.Length - 1)
            End If
            Me.Tag = s
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub
End Class
