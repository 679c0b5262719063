''' <summary>
''' Seven codes valued 1 to 7; zero, the default, names no member.
''' </summary>
Public Enum OsVersion
    Window7 = 1
    Window8 = 2
    Window81 = 3
    Window10 = 4
    Window11 = 5
    Other = 6
    Unknow = 7
End Enum
