''' <summary>
''' Declares a public class whose body here defines no members, fields or behavior.
''' </summary>
Public Class lorlaVia_GopTachMonChon

End Class
