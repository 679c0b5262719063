' Shows a DevExpress grid whose rows can be dragged out as DataRow objects, and publishes the
' focused row's ID_lop_tc and ID through the shared gID_lop_tc and gID. MouseDown records a
' left-button press on a data row, and MouseMove starts the drag once the pointer leaves the
' system drag rectangle around that press. After Load sets mLoad, each focus change copies the
' row's keys, or the mID_lop_tc_goc and mID_goc fallbacks when no row is focused. It then starts a
' background thread that posts a UI-thread call setting gStart, and closing the form restores the
' fallback keys.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns

Public Class lorlaVia_ShowSuKien
    ''' <summary>
    ''' Fallback written to gID_lop_tc and gID when no row is focused and when the form closes; 0
    ''' unless the caller sets it.
    ''' </summary>
    Public Property mID_lop_tc_goc As Integer = 0
    Public Property mID_goc As Integer = 0
    ''' <summary>
    ''' Stays False until Load runs, so focus changes raised before Load are ignored.
    ''' </summary>
    Private mLoad As Boolean = False
    ''' <summary>
    ''' Hit info of a left-button press on a data row; Nothing means no drag may start.
    ''' </summary>
    Private downHitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = Nothing
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub lorlaVia_ShowSuKien_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        mLoad = True

    End Sub
    ''' <summary>
    ''' Copies the grid-computed insert type, indicator location and action into e, so the grid
    ''' decides where a dragged row would land.
    ''' </summary>
    Private Sub DragDropEvents1_DragOver(ByVal sender As Object, ByVal e As DevExpress.Utils.DragDrop.DragOverEventArgs) Handles DragDropEvents1.DragOver
        Dim destView As DevExpress.XtraGrid.Views.Grid.DragOverGridEventArgs = DevExpress.XtraGrid.Views.Grid.DragOverGridEventArgs.GetDragOverGridEventArgs(e)

        e.InsertType = destView.InsertType
        e.InsertIndicatorLocation = destView.InsertIndicatorLocation
        e.Action = destView.Action

        System.Windows.Forms.Cursor.Current = destView.Cursor
        destView.Handled = True
    End Sub

    Private Sub grcDanhSach_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles grcDanhSach.DragOver
        ' Only a DataRow payload, as MouseMove produces, is accepted.
        If e.Data.GetDataPresent(GetType(System.Data.DataRow)) Then e.Effect = DragDropEffects.Move Else e.Effect = DragDropEffects.None
    End Sub


    Private Sub grcDanhSach_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles grcDanhSach.DragDrop
        If e.Data.GetDataPresent(GetType(System.Data.DataRow)) Then
            Dim dropControl = TryCast(sender, DevExpress.XtraGrid.GridControl)
            Dim dropTable = TryCast(dropControl.DataSource, DataTable)
            Dim dragRow = TryCast(e.Data.GetData(GetType(System.Data.DataRow)), DataRow)


            Dim objName As String = dropControl.Name.ToLower()
        End If
    End Sub

    Private Sub grcDanhSach_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles grvDanhSach.MouseDown
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        Me.downHitInfo = Nothing

        Dim hi As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))
        If Control.ModifierKeys <> Keys.None Then
            Return
        End If
        ' Negative row handles, such as group rows or empty space, don't arm a drag.
        If e.Button = MouseButtons.Left AndAlso hi.RowHandle >= 0 Then
            Me.downHitInfo = hi
        End If
    End Sub

    Private Sub grcDanhSach_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles grvDanhSach.MouseMove
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        If e.Button = MouseButtons.Left AndAlso Me.downHitInfo IsNot Nothing Then
            Dim dragSize As Size = SystemInformation.DragSize
            ' The rectangle is centred on the press; with a 4x4 drag size at (100,50) it spans x
            ' 98..101, so moving to x=102 starts the drag.
            Dim dragRect As New Rectangle(New Point(CInt(Me.downHitInfo.HitPoint.X - dragSize.Width / 2), CInt(Me.downHitInfo.HitPoint.Y - dragSize.Height / 2)), dragSize)

            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                Dim dragRow As DataRow = view.GetDataRow(Me.downHitInfo.RowHandle)
                view.GridControl.DoDragDrop(dragRow, DragDropEffects.Move)
                ' DoDragDrop blocks until the drop ends; clearing afterwards stops the same press
                ' from starting a second drag.
                Me.downHitInfo = Nothing
                ' Marks the move handled so the grid does not also process it.
                DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
    End Sub
    Private Sub grvDanhSach_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvDanhSach.FocusedRowChanged
        Try

            If mLoad Then
                If Not IsNothing(grvDanhSach.GetFocusedDataRow) Then
                    Dim row = grvDanhSach.GetFocusedDataRow

                    ' CInt throws on DBNull, and the empty Catch then drops the change, possibly
                    ' after gID_lop_tc was already updated but before gID was.
                    gID_lop_tc = CInt(row.Item("ID_lop_tc"))
                    gID = CInt(row.Item("ID"))

                Else

                    gID_lop_tc = mID_lop_tc_goc
                    gID = mID_goc

                End If
                f = True
                ' Each focus change starts a new thread.
                startThearing()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lorlaVia_ShowSuKien_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Closing restores the fallback keys, so shared state no longer points at this form's last
        ' focused row.
        gID_lop_tc = mID_lop_tc_goc
        gID = mID_goc
    End Sub

    Private thGoiDuLieu As Threading.Thread
    Private f As Boolean
    Sub startThearing()
        thGoiDuLieu = New Threading.Thread(AddressOf XuLyGoiDuLieu)
        thGoiDuLieu.IsBackground = True
        thGoiDuLieu.Start()
    End Sub
    Delegate Sub GoiDuLieuXuLy()
    Sub XuLyGoiDuLieu()
        ' Exit While makes the body run once: one check of f, one posted call, a 300 ms sleep,
        ' then the thread ends.
        While True
            If f Then
                ' BeginInvoke runs GoiDuLieu on the form's UI thread without waiting, so gStart is
                ' set there rather than on this thread.
                BeginInvoke(New GoiDuLieuXuLy(AddressOf GoiDuLieu))
            End If
            Threading.Thread.Sleep(300)
            Exit While
        End While
    End Sub
    Sub GoiDuLieu()
        gStart = True
    End Sub
End Class
