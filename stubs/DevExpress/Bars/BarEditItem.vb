' Stands in for DevExpress.XtraBars.BarEditItem: an editor on a bar (the exam lists' "Sắp xếp theo" combo box).
' The editor is made from the item's repository item (Edit) and hosted in the ToolStrip; its value is the
' item's EditValue and a change raises EditValueChanged.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraBars

    Public Class BarEditItem
        Inherits BarItem

        Private _value As Object
        Private ReadOnly _editors As New List(Of BaseEdit)

        Public Property Edit As RepositoryItem
        Public Property EditWidth As Integer = 100
        Public Property EditHeight As Integer
        Public Property AutoFillWidthInMenu As DevExpress.Utils.DefaultBoolean
        Public Event EditValueChanged As EventHandler

        Public Property EditValue As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                If Object.Equals(_value, value) Then Return
                _value = value
                For Each ed In _editors
                    If Not Object.Equals(ed.EditValue, value) Then ed.EditValue = value
                Next
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Function MakeView(link As BarItemLink, inMenu As Boolean) As ToolStripItem
            Dim ed As BaseEdit = If(Edit IsNot Nothing, Edit.CreateEditor(), New TextEdit())
            ed.Width = EditWidth
            ed.EditValue = _value
            AddHandler ed.EditValueChanged, Sub() EditValue = ed.EditValue
            AddHandler ed.Disposed, Sub() _editors.Remove(ed)
            _editors.Add(ed)
            ' the caption stands before the editor, as on a bar
            Dim lbl As New Label() With {.Text = Caption, .AutoSize = True, .Dock = DockStyle.Left, .TextAlign = ContentAlignment.MiddleLeft}
            Dim pnl As New Panel() With {.Height = Math.Max(ed.Height, 22)}
            ed.Dock = DockStyle.Fill
            pnl.Controls.Add(ed)
            pnl.Controls.Add(lbl)
            pnl.Width = lbl.PreferredWidth + 4 + EditWidth
            Dim host As New EditorHost(pnl)
            Return host
        End Function

        Protected Overrides Sub ApplyTo(v As ToolStripItem)
            Dim host = TryCast(v, ToolStripControlHost)
            If host Is Nothing Then
                MyBase.ApplyTo(v)
                Return
            End If
            host.Enabled = Enabled
            host.Visible = IsShown
            If host.Control.Controls.Count > 1 Then
                Dim lbl = host.Control.Controls(1)
                lbl.Text = Caption
                host.Control.Width = lbl.PreferredSize.Width + 4 + EditWidth
            End If
        End Sub
    End Class

    ''' <summary>Hosts a caption and editor at the size the panel asks for, not the strip's guess.</summary>
    Friend Class EditorHost
        Inherits ToolStripControlHost
        Public Sub New(c As Control)
            MyBase.New(c)
            AutoSize = False
            Size = c.Size
        End Sub
        Public Overrides Function GetPreferredSize(constrainingSize As Size) As Size
            Return Control.Size
        End Function
    End Class

End Namespace
