' Stand-in for DevExpress.Utils.Menu (DXPopupMenu, DXMenuItem, DXSubMenuItem, DXMenuCheckItem), written from the program's use:
' a popup menu shown as a Windows Forms ContextMenuStrip.
Namespace DevExpress.Utils.Menu

    Public Class DXMenuItem
        Public Property Caption As String
        Public Property Image As Image
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property BeginGroup As Boolean
        Public Property Tag As Object
        Public Event Click As EventHandler

        Public Sub New()
        End Sub
        Public Sub New(caption As String)
            Me.Caption = caption
        End Sub
        Public Sub New(caption As String, click As EventHandler)
            Me.Caption = caption
            If click IsNot Nothing Then AddHandler Me.Click, click
        End Sub
        Public Sub New(caption As String, click As EventHandler, image As Image)
            Me.New(caption, click)
            Me.Image = image
        End Sub

        Public Sub PerformClick()
            If Enabled Then OnClick()
        End Sub
        Protected Overridable Sub OnClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub

        Friend Overridable Function CreateStripItem() As ToolStripItem
            Dim t As New ToolStripMenuItem(Caption, Image)
            t.Enabled = Enabled
            AddHandler t.Click, Sub() PerformClick()
            Return t
        End Function
    End Class

    Public Class DXMenuCheckItem
        Inherits DXMenuItem
        ''' <summary>
        ''' Setting Checked in code raises no CheckedChanged in this stub, since only a click raises
        ''' it; in DevExpress, the Checked setter raises CheckedChanged whenever the value changes.
        ''' </summary>
        Public Property Checked As Boolean
        Public Event CheckedChanged As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(caption As String, check As Boolean)
            MyBase.New(caption)
            Checked = check
        End Sub
        Protected Overrides Sub OnClick()
            Checked = Not Checked
            RaiseEvent CheckedChanged(Me, EventArgs.Empty)
            MyBase.OnClick()
        End Sub
        Friend Overrides Function CreateStripItem() As ToolStripItem
            Dim t = CType(MyBase.CreateStripItem(), ToolStripMenuItem)
            t.Checked = Checked
            Return t
        End Function
    End Class

    Public Class DXMenuItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of DXMenuItem)
    End Class

    Public Class DXSubMenuItem
        Inherits DXMenuItem
        Public ReadOnly Property Items As New DXMenuItemCollection
        Public Sub New()
        End Sub
        Public Sub New(caption As String)
            MyBase.New(caption)
        End Sub
        Friend Overrides Function CreateStripItem() As ToolStripItem
            Dim t As New ToolStripMenuItem(Caption, Image)
            t.Enabled = Enabled
            DXPopupMenu.Fill(t.DropDownItems, Items)
            Return t
        End Function
    End Class

    Public Class DXPopupMenu
        Inherits DXSubMenuItem

        Friend Shared Sub Fill(target As ToolStripItemCollection, items As DXMenuItemCollection)
            For Each it In items
                If Not it.Visible Then Continue For
                If it.BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator())
                target.Add(it.CreateStripItem())
            Next
        End Sub

        ''' <summary>Shows the menu at a point of a control.</summary>
        Public Sub ShowPopup(control As Control, pt As Point)
            Dim cm As New ContextMenuStrip()
            Fill(cm.Items, Items)
            If cm.Items.Count > 0 Then cm.Show(control, pt)
        End Sub
    End Class

End Namespace
