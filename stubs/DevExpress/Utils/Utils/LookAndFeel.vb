' Stand-in for DevExpress.LookAndFeel (UserLookAndFeel, LookAndFeelStyle, DXSkinColors) and DevExpress.Skins, written from
' the program's use. Skins are not drawn: a look-and-feel keeps its settings.
Namespace DevExpress.LookAndFeel

    Public Enum LookAndFeelStyle
        Flat = 0
        UltraFlat = 1
        Style3D = 2
        Office2003 = 3
        Skin = 4
    End Enum

    Public Class UserLookAndFeel
        Public ReadOnly Property Owner As Object
        Public Property Style As LookAndFeelStyle = LookAndFeelStyle.Skin
        Public Property UseDefaultLookAndFeel As Boolean = True
        Public Property SkinName As String = ""
        Public Sub New(owner As Object)
            Me.Owner = owner
        End Sub
        Public Shared ReadOnly Property [Default] As New UserLookAndFeel(Nothing)
        Public Sub Assign(source As UserLookAndFeel)
            Style = source.Style : UseDefaultLookAndFeel = source.UseDefaultLookAndFeel : SkinName = source.SkinName
        End Sub
    End Class

    ''' <summary>Named colours of the skin's palette.</summary>
    Public NotInheritable Class DXSkinColors
        Private Sub New()
        End Sub
        Public NotInheritable Class ForeColors
            Private Sub New()
            End Sub
            ''' <summary>
            ''' These colours are fixed RGB values in this stub, as are the fill colours below,
            ''' whereas DevExpress reads them from the active skin, so they change when the skin
            ''' changes.
            ''' </summary>
            Public Shared ReadOnly Property Question As Color = Color.FromArgb(0, 114, 198)
            Public Shared ReadOnly Property Information As Color = Color.FromArgb(0, 114, 198)
            Public Shared ReadOnly Property Warning As Color = Color.FromArgb(214, 120, 0)
            Public Shared ReadOnly Property Critical As Color = Color.FromArgb(196, 43, 28)
            Public Shared ReadOnly Property ControlText As Color = SystemColors.ControlText
        End Class
        Public NotInheritable Class FillColors
            Private Sub New()
            End Sub
            Public Shared ReadOnly Property Question As Color = Color.FromArgb(204, 227, 244)
            Public Shared ReadOnly Property Warning As Color = Color.FromArgb(255, 236, 200)
            Public Shared ReadOnly Property Critical As Color = Color.FromArgb(245, 210, 206)
            Public Shared ReadOnly Property Success As Color = Color.FromArgb(214, 238, 214)
        End Class
    End Class

End Namespace
