Partial Class lorlaVia_SaoChepLopTinChiOption
    Inherits System.Windows.Forms.Form

End Class
