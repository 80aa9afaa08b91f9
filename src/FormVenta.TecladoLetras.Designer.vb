Partial Class FormVenta
    Inherits System.Windows.Forms.Form

    Public WithEvents PanelTeclado As System.Windows.Forms.Panel
End Class
