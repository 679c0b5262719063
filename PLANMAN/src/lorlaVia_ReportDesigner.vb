Imports DevExpress.XtraReports.UI

''' <summary>
''' The report layout window that PrintXtraReport opens when design is allowed: the report's bands and
''' controls in a tree, the chosen one's properties to edit, a preview, and the layout saved to the
''' file that PrintXtraReport loads it from (gPath + report type name + ".xml") or to the file given.
''' </summary>
Public Class lorlaVia_ReportDesigner
    Inherits Form

    Private ReadOnly mReport As XtraReport
    Private ReadOnly mLayoutFile As String
    Private ReadOnly trvControls As New TreeView With {.Dock = DockStyle.Fill, .HideSelection = False}
    Private ReadOnly pgProperties As New PropertyGrid With {.Dock = DockStyle.Fill}

    Public Sub New(ByVal report As XtraReport, ByVal layoutFile As String)
        mReport = report
        mLayoutFile = If(String.IsNullOrEmpty(layoutFile), gPath & TypeName(report) & ".xml", layoutFile)
        Me.Text = "Thiết kế mẫu báo cáo - " & TypeName(report)
        Me.Size = New Size(900, 640)
        Me.StartPosition = FormStartPosition.CenterScreen
        Dim split As New SplitContainer With {.Dock = DockStyle.Fill, .SplitterDistance = 300}
        split.Panel1.Controls.Add(trvControls)
        split.Panel2.Controls.Add(pgProperties)
        Dim bar As New ToolStrip
        bar.Items.Add("Xem trước", Nothing, Sub() mReport.ShowPreviewDialog())
        bar.Items.Add("Lưu mẫu", Nothing, Sub() SaveLayout())
        bar.Items.Add("Đóng", Nothing, Sub() Me.Close())
        Me.Controls.Add(split)
        Me.Controls.Add(bar)
        For Each band As Band In mReport.Bands
            Dim node As TreeNode = trvControls.Nodes.Add(band.Name & " (" & band.GetType().Name & ")")
            node.Tag = band
            For Each ctrl As XRControl In band.Controls
                node.Nodes.Add(New TreeNode(ctrl.Name & " (" & ctrl.GetType().Name & ")") With {.Tag = ctrl})
            Next
        Next
        trvControls.ExpandAll()
        AddHandler trvControls.AfterSelect, Sub(s, e) pgProperties.SelectedObject = e.Node.Tag
        pgProperties.SelectedObject = mReport
    End Sub

    Public Sub SaveLayout()
        Try
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(mLayoutFile))
            mReport.SaveLayoutToXml(mLayoutFile)
            Thongbao("Đã lưu mẫu báo cáo: " & mLayoutFile, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Critical, "Lỗi", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
