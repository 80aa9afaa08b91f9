Partial Class FormPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents tFormConsultaSaldosRepartidor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormCargarComprasManual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormMiUsuario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormTraspasoEntradaManual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormCancelarTicket As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormPedidoConfiguracion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormPlaneacionPedidoDias As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormReporteVentaPaquetes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormRetiros As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSSteamerMostrador As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSMenuAuditoria As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormCajaArqueo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormInventarioAuditoria As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormInventarioFisicoHistorico As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSsteamr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormReporteTiempo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormManualTecnico As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormAcercade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CerrarSesiónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormAltaClienteFactura As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormAltaColonias As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormTarjetaEmpleados As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormExtras As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSVentasPendientes As System.Windows.Forms.ToolStripButton
    Friend WithEvents tFormConsultaPedidos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormReporteMovInventario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormArmadoPedido As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormArmadoPedidoMostrador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormDatosVentasPend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkerRespaldos As System.ComponentModel.BackgroundWorker
    Friend WithEvents tFormVideos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tRespaldoBD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormCajaInicio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSInicioCaja As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsAvisos As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ListaPendientes As System.ComponentModel.BackgroundWorker
    Friend WithEvents timerBuscaPendientes As System.Windows.Forms.Timer
    Friend WithEvents tFormActualizacion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSActivarSincronizador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormRepartidoresSucursal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormRespaldoInformacion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormModificarFormaPago As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormGastos As System.Windows.Forms.ToolStripMenuItem
End Class
