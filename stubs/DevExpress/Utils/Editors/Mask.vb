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
        Public Property AutoComplete As Integer
        Public Property Culture As Globalization.CultureInfo

        ''' <summary>For a Simple mask: whether a typed character fits the mask at a position
        ''' (0 and 9 digits, L and ? letters, A and a letters or digits, &amp; and C any character).</summary>
        Public Function FitsSimple(position As Integer, c As Char) As Boolean
            If position >= EditMask.Length Then Return False
            Select Case EditMask(position)
                Case "0"c : Return Char.IsDigit(c)
                Case "9"c : Return Char.IsDigit(c) OrElse c = " "c
                Case "L"c, "?"c : Return Char.IsLetter(c)
                Case "A"c, "a"c : Return Char.IsLetterOrDigit(c)
                Case "&"c, "C"c : Return True
                Case Else : Return c = EditMask(position)
            End Select
        End Function

        ''' <summary>For a Simple mask: whether the mask character at a position is a literal (shown as is).</summary>
        Public Function IsLiteral(position As Integer) As Boolean
            Return position < EditMask.Length AndAlso "09L?Aa&C".IndexOf(EditMask(position)) < 0
        End Function
    End Class

End Namespace
