Partial Class FormVentaTelefono
    Inherits System.Windows.Forms.Form

    Private WithEvents PanelTecladoNumerico As System.Windows.Forms.Panel

End Class
