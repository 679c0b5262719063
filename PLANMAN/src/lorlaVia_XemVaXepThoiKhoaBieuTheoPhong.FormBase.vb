Partial Public Class lorlaVia_XemVaXepThoiKhoaBieuTheoPhong
    Inherits System.Windows.Forms.Form

End Class
