<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lorlaVia_GenBangVaCauTrucBang
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnTachCauTrucBang = New DevExpress.XtraEditors.SimpleButton()
        Me.btnTachData = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'btnTachCauTrucBang
        '
        Me.btnTachCauTrucBang.Appearance.Options.UseTextOptions = True
        Me.btnTachCauTrucBang.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnTachCauTrucBang.Location = New System.Drawing.Point(12, 12)
        Me.btnTachCauTrucBang.Name = "btnTachCauTrucBang"
        Me.btnTachCauTrucBang.Size = New System.Drawing.Size(282, 23)
        Me.btnTachCauTrucBang.TabIndex = 0
        Me.btnTachCauTrucBang.Text = "B1: Tách cấu trúc bảng và kiểm tra cấu trúc thiếu"
        '
        'btnTachData
        '
        Me.btnTachData.Appearance.Options.UseTextOptions = True
        Me.btnTachData.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnTachData.Location = New System.Drawing.Point(12, 41)
        Me.btnTachData.Name = "btnTachData"
        Me.btnTachData.Size = New System.Drawing.Size(282, 23)
        Me.btnTachData.TabIndex = 0
        Me.btnTachData.Text = "B2: Tách dữ liệu về các bảng thành viên"
        '
        'lorlaVia_GenBangVaCauTrucBang
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(811, 82)
        Me.Controls.Add(Me.btnTachData)
        Me.Controls.Add(Me.btnTachCauTrucBang)
        Me.Name = "lorlaVia_GenBangVaCauTrucBang"
        Me.Text = "lorlaVia_GenBangVaCauTrucBang"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnTachCauTrucBang As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnTachData As DevExpress.XtraEditors.SimpleButton
End Class
