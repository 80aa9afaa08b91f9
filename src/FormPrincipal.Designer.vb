Partial Class FormPrincipal
    Inherits System.Windows.Forms.Form


    Friend WithEvents MenuPrincipal As System.Windows.Forms.MenuStrip
    Friend WithEvents CatalogosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovimientosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents T25 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UtileriasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripFecha As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents T26 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormProduccion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormAltaUsuarios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripNombreUsuario As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tFormConsultaInventario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormAltaInventario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents TSVentaMostrador As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSTiempos As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSteamer As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TSCaja As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormCajaRetiro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormCortedeCaja As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TSCalculadora As System.Windows.Forms.ToolStripButton
    Friend WithEvents tFormAltaClientes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSRetiro As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSCambiarUsuario As System.Windows.Forms.ToolStripButton
    Friend WithEvents tFormMovimientoInventarioEntrada As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormMovimientoInventarioSalida As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripNombreSucursal As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SoporteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSVentaTelefono As System.Windows.Forms.ToolStripButton
    Friend WithEvents tFormTiempos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormConsultaTiempos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormVentaNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormVentaTelefonoNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents dtHora As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolStripHora As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ComprasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormPedidos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormConfirmarCompra As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents timerPendientes As System.Windows.Forms.Timer
    Friend WithEvents TimerPermisos As System.Windows.Forms.Timer
    Friend WithEvents Timer_Update As System.Windows.Forms.Timer
    Friend WithEvents TraspasosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormTraspasoEntradaConfirmar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormVentasInternas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormCompraProveedor As System.Windows.Forms.ToolStripMenuItem

End Class
