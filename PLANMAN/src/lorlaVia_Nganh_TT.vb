Public Class lorlaVia_Nganh_TT
    Private _dtNganh As DataTable
    Private _dtNganhTT As DataTable
    Private _idHe As Integer
    Private _namThu As Integer
    ''' <summary>
    ''' Builds the two lists this form shows: it reads the education level's name for the heading,
    ''' loads the majors whose IDs are in dsID_nganh, and looks up each one's internship plan record
    ''' for the same level and year. Majors with a record go to the right grid and the others stay
    ''' in the left grid.
    ''' </summary>
    Public Sub New(ByVal dsID_nganh As String, ByVal ID_he As Integer, ByVal Nam_thu As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _idHe = ID_he
        _namThu = Nam_thu

        ' If the level ID matches no row, the heading is left empty.
        Dim sSQL As String = "Select * FROM dmHe WHERE ID_he =" + ID_he.ToString()
        Dim dtHe As DataTable = ESSConnect.Connect.SelectTable(sSQL, False, ESSConnect.CacheConnect.CacheExpiryTime.Second_05_Min)
        Dim Tieude As String
        If dtHe.Rows.Count > 0 Then
            Tieude = dtHe.Rows(0).Item("Ten_he").ToString.ToUpper + " NĂM " + Nam_thu.ToString
            Label1.Text = Tieude
        Else
            Label1.Text = ""
        End If

        ' ToIdList turns each entry into an integer first, so the IN list holds only numbers. For
        ' example, "'3', 5" becomes "3,5".
        sSQL = "Select *  FROM dmNganh n  WHERE  n.ID_nganh IN (" + ToIdList(dsID_nganh) + ")"
        _dtNganh = ESSConnect.Connect.SelectTable(sSQL, False, ESSConnect.CacheConnect.CacheExpiryTime.Second_05_Min)

        ' The ID column is added when dmNganh lacks it, so that the split loop below can read it
        ' for every row.
        If _dtNganh.Columns.Contains("ID") = False Then
            _dtNganh.Columns.Add("ID", GetType(System.Int32))
        End If

        For i = 0 To _dtNganh.Rows.Count - 1
            Dim id_Nganh As Integer = _dtNganh.Rows(i)("ID_nganh")
            ' This runs one query per major. Only the first matching plan row's ID is copied, so a
            ' major with several records is still put in the right grid once.
            Dim dt As DataTable = ESSConnect.Connect.SelectTable("Select * FROM PLAN_KeHoach_Nganh_ThucTap WHERE ID_nganh=" & id_Nganh & " AND ID_he=" & ID_he.ToString() & " AND Nam_thu=" & Nam_thu.ToString(), False, ESSConnect.CacheConnect.CacheExpiryTime.Second_05_Min)
            If dt.Rows.Count > 0 Then
                _dtNganh.Rows(i)("ID") = dt.Rows(0)("ID")

            End If
        Next

        ' Clone copies only the schema, so the right table starts empty with the same columns.
        _dtNganhTT = _dtNganh.Clone
        ' The loop runs backwards because RemoveAt shifts the later rows down, and a forward loop
        ' would skip the row after each removal. An ID that was never set is DBNull, whose
        ' ToString is "", so such majors stay on the left.
        For i = _dtNganh.Rows.Count - 1 To 0 Step -1
            If _dtNganh.Rows(i)("ID").ToString() <> "" Then
                _dtNganhTT.ImportRow(_dtNganh.Rows(i))
                _dtNganh.Rows.RemoveAt(i)
            End If
        Next
        grcNganh.DataSource = _dtNganh
        grcNganhTT.DataSource = _dtNganhTT
    End Sub
    ''' <summary>
    ''' Quotes and spaces around each comma-separated entry are stripped before Integer.Parse. Any
    ''' entry that is not a whole number, including an empty input string, makes Parse throw.
    ''' </summary>
    Private Shared Function ToIdList(ByVal ids As String) As String
        Dim parts As New System.Collections.Generic.List(Of String)
        For Each s As String In ids.Split(","c)
            parts.Add(Integer.Parse(s.Trim().Trim("'"c).Trim()).ToString())
        Next
        Return String.Join(",", parts)
    End Function
    ''' <summary>
    ''' MouseDown sets this and MouseMove reads it, so a drag can only start from a row that was
    ''' pressed in the same grid gesture.
    ''' </summary>
    Private downHitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = Nothing
    Private Sub grvDanhSachHocPhan_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grvNganhTT.MouseDown, grvNganh.MouseDown
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        downHitInfo = Nothing

        Dim hitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))
        ' The hit info has already been cleared, so a press with Shift, Ctrl or Alt held never
        ' starts a drag.
        If ModifierKeys <> Keys.None Then
            Return
        End If
        ' Only a left press on a row with a non-negative handle is kept as a drag start.
        If e.Button = Windows.Forms.MouseButtons.Left AndAlso hitInfo.RowHandle >= 0 Then
            downHitInfo = hitInfo
        End If
    End Sub
    Private Sub grvDanhSachPhong_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grvNganhTT.MouseMove, grvNganh.MouseMove
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        If e.Button = Windows.Forms.MouseButtons.Left AndAlso downHitInfo IsNot Nothing Then
            Dim dragSize As Size = SystemInformation.DragSize
            ' This rectangle has the system drag size and is centred on the press point. With a
            ' 4x4 size and a press at (100,50), it spans from (98,48) to (102,52), and the drag
            ' begins once the pointer leaves it.
            Dim dragRect As Rectangle = New Rectangle(New Point(CInt(downHitInfo.HitPoint.X - dragSize.Width / 2), CInt(downHitInfo.HitPoint.Y - dragSize.Height / 2)), dragSize)

            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                Dim row As DataRow = view.GetDataRow(downHitInfo.RowHandle)
                ' The DataRow itself is the drag payload, and both grids' DragDrop handler reads
                ' it.
                view.GridControl.DoDragDrop(row, DragDropEffects.Move)

                downHitInfo = Nothing
                ' Marking the event handled stops the grid from also treating this move as its own
                ' mouse action.
                DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
    End Sub

    Private Sub grcDanhSachPhong_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles grcNganhTT.DragOver, grcNganh.DragOver
        ' Only a DataRow payload shows the move cursor; anything else is refused.
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub grcDanhSachPhong_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles grcNganhTT.DragDrop, grcNganh.DragDrop
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            Dim grc As DevExpress.XtraGrid.GridControl = TryCast(sender, DevExpress.XtraGrid.GridControl)
            Dim dt As DataTable = TryCast(grc.DataSource, DataTable)
            Dim row As DataRow = TryCast(e.Data.GetData(GetType(DataRow)), DataRow)
            ' The target grid is chosen by its control name, not by its data.
            Dim TenBang As String = grc.Name
            Dim id_nganh As Integer = row("ID_nganh")
            If TenBang = "grcNganhTT" Then
                ' The row must come from the other table, so dropping a row on its own grid does
                ' nothing.
                If row IsNot Nothing AndAlso dt IsNot Nothing AndAlso row.Table IsNot dt Then
                    ' Deleting first and then inserting leaves exactly one plan record for this
                    ' major, level and year.
                    Dim sSQL As String = "DELETE PLAN_KeHoach_Nganh_ThucTap WHERE ID_nganh = " & id_nganh & " AND ID_he=" & _idHe & " AND Nam_thu=" & _namThu
                    ESSConnect.Connect.Execute(sSQL)

                    sSQL = "INSERT INTO PLAN_KeHoach_Nganh_ThucTap(ID_nganh,ID_he,Nam_thu) VALUES(" & id_nganh & "," & _idHe & "," & _namThu & ")"
                    ESSConnect.Connect.Execute(sSQL)
                    ' The row is copied into the target table and then deleted from the source, so
                    ' it moves between the grids.
                    dt.ImportRow(row)
                    row.Delete()
                End If
            Else
                If row IsNot Nothing AndAlso dt IsNot Nothing AndAlso row.Table IsNot dt Then
                    ' Moving a major back to the left grid only removes its plan record.
                    Dim sSQL As String = "DELETE PLAN_KeHoach_Nganh_ThucTap WHERE ID_nganh = " & id_nganh & " AND ID_he=" & _idHe & " AND Nam_thu=" & _namThu
                    ESSConnect.Connect.Execute(sSQL)

                    dt.ImportRow(row)
                    row.Delete()
                End If
            End If

        End If
    End Sub

    Private Sub btnThoat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnThoat.Click
        Me.Close()
    End Sub

    Private Sub lorlaVia_Nganh_TT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
