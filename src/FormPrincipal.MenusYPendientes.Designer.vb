Partial Class FormPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents tFormCajaCierre As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormFaltantesSucursal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormPagoxEvento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormTotalRetiros As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormCorteParcial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormFormatoCancelarFolioVenta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SupervisorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormResporteCortesiasSucursal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormVentasCortesias As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormReporteMovimientoArticulosSucursal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormConfiguracionesSucursal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormIncidenciasSucursal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSPrestamo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tFormPrestamosCajaSucursal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSPendientes As System.Windows.Forms.ToolStripButton
    Friend WithEvents tFormProyeccionesVentaSucursal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormReporteCompensacionesSucursal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormPedidosAutomatico As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormMermaSucursal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSCosto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormDeterminacionCostoporSucursal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormReporteTraspasos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormReporteComprasArticulos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormMovimientoArticulosSucursal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormReporteValorInventarioSucursal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormActualizacionUsuario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrdenDeServicioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents AumentoDePedidosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerBackup As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gridPendientes As System.Windows.Forms.DataGridView
    Friend WithEvents PENDIENTES As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pbtnCerrar As System.Windows.Forms.PictureBox
    Friend WithEvents pbtnRefrescar As System.Windows.Forms.PictureBox
    Friend WithEvents PanelPendiente As System.Windows.Forms.Panel
    Friend WithEvents tFormPedidosEspeciales As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormInventarioActual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActualizarPantallasDeVentaTelefonoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormGuiaUsuario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormDescansoCambio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormAcidezFreidora As ToolStripMenuItem
    Friend WithEvents tFormPedidoAutomatico As ToolStripMenuItem
End Class
