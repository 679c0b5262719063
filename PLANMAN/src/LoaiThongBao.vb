''' <summary>
''' Five kinds valued 1 to 5; zero, the default, matches no member.
''' </summary>
Public Enum LoaiThongBao
    ThongBao = 1
    CanhBao = 2
    NhacNho = 3
    ChuY = 4
    NguyHiem = 5
End Enum
