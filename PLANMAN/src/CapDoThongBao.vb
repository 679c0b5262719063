''' <summary>
''' Three levels valued 1 to 3; zero, the default, matches no member.
''' </summary>
Public Enum CapDoThongBao
    BinhThuong = 1
    Gap = 2
    RatGap = 3
End Enum
