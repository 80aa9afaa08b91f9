Partial Class FormVenta
    Inherits System.Windows.Forms.Form

    Private WithEvents PanelTecladoNumerico As Panel
End Class
