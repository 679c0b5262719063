' Stand-in for DevExpress.XtraEditors.Mask (MaskProperties, MaskType), written from the program's use.
Namespace DevExpress.XtraEditors.Mask

    Public Enum MaskType
        None = 0
        DateTime = 1
        DateTimeAdvancingCaret = 2
        Numeric = 3
        RegEx = 4
        Regular = 5
        Simple = 6
        TimeSpan = 7
    End Enum

    ''' <summary>Input mask of a text editor. Simple masks are applied through a MaskedTextBox-like check on input;
    ''' Numeric masks format the value with the mask as a .NET format string.</summary>
    Public Class MaskProperties
        Public Property MaskType As MaskType
        Public Property EditMask As String = ""
        Public Property PlaceHolder As Char = "_"c
        Public Property ShowPlaceHolders As Boolean = True
        Public Property IgnoreMaskBlank As Boolean = True
        Public Property SaveLiteral As Boolean = True
        Public Property UseMaskAsDisplayFormat As Boolean
        Public Property AutoComplete As Integer
        Public Property BeepOnError As Boolean
        Public Property Culture As Globalization.CultureInfo
    End Class

End Namespace
