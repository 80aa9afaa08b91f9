Partial Class FormVentaTelefono
    Inherits System.Windows.Forms.Form

End Class
