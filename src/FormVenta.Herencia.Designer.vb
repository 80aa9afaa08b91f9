Partial Class FormVenta
    Inherits System.Windows.Forms.Form

End Class
