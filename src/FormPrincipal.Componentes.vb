Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form

#Region "Codigo Diseñador"
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPrincipal))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MenuPrincipal = New System.Windows.Forms.MenuStrip()
        Me.UtileriasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormAltaUsuarios = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormActualizacionUsuario = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormMiUsuario = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormPedidoConfiguracion = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormPlaneacionPedidoDias = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormVideos = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormRepartidoresSucursal = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrdenDeServicioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfigurarFreidoraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormDescansoCambio = New System.Windows.Forms.ToolStripMenuItem()
        Me.CatalogosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormAltaClientes = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormAltaClienteFactura = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormAltaColonias = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormTarjetaEmpleados = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormIncidenciasSucursal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormLecturas = New System.Windows.Forms.ToolStripMenuItem()
        Me.AaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormAltaInventario = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormMovimientoInventarioEntrada = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormMermaSucursal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormMovimientoInventarioSalida = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormProduccion = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormConsultaInventario = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormReporteVentaPaquetes = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormReporteMovimientoArticulosSucursal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormReporteMovInventario = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormProyeccionesVentaSucursal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormReporteCompensacionesSucursal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormMovimientoArticulosSucursal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormInventarioActual = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormAcidezFreidora = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComprasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormPedidos = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormExtras = New System.Windows.Forms.ToolStripMenuItem()
        Me.PedidoPrevioYExtrasSupervisorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AumentoDePedidosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormPedidosAutomatico = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormConfirmarCompra = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormCompraProveedor = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormCargarComprasManual = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormConsultaPedidos = New System.Windows.Forms.ToolStripMenuItem()
        Me.TraspasosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormTraspasoEntradaConfirmar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormVentasInternas = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormTraspasoEntradaManual = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimientosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.T25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormVentaNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormVentaTelefonoNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormDatosVentasPend = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormFormatoCancelarFolioVenta = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormPedidosEspeciales = New System.Windows.Forms.ToolStripMenuItem()
        Me.T26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormTiempos = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormConsultaTiempos = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormReporteTiempo = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSsteamr = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormArmadoPedido = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormArmadoPedidoMostrador = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupervisorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormVentasCortesias = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormResporteCortesiasSucursal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormCancelarTicket = New System.Windows.Forms.ToolStripMenuItem()
        Me.TiempoDeProduccionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormProyeccionVentas = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSCaja = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormCajaInicio = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormCajaRetiro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormPrestamosCajaSucursal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormGastos = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormPagoxEvento = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormConsultaSaldosRepartidor = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormModificarFormaPago = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormRetiros = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormCajaCierre = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormUltimoRetiro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormCorteParcial = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormCortedeCaja = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormFaltantesSucursal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormTotalRetiros = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormHojaCorte = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormReportePaquetesOperativos = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMenuAuditoria = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormCajaArqueo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormInventarioAuditoria = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormInventarioFisicoHistorico = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSCosto = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormDeterminacionCostoporSucursal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormReporteTraspasos = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormReporteComprasArticulos = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormReporteValorInventarioSucursal = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoporteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormActualizacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSActivarSincronizador = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormPedidoAutomatico = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormRespaldoInformacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActualizarPantallasDeVentaTelefonoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tRespaldoBD = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormGuiaUsuario = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormAcercade = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormManualTecnico = New System.Windows.Forms.ToolStripMenuItem()
        Me.tFormConfiguracionesSucursal = New System.Windows.Forms.ToolStripMenuItem()
        Me.CerrarSesiónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMenuSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripNombreSucursal = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripNombreUsuario = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripFecha = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripHora = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripVersion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsAvisos = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TSInicioCaja = New System.Windows.Forms.ToolStripButton()
        Me.TSVentaMostrador = New System.Windows.Forms.ToolStripButton()
        Me.TSVentaTelefono = New System.Windows.Forms.ToolStripButton()
        Me.TSSteamer = New System.Windows.Forms.ToolStripButton()
        Me.TSSteamerMostrador = New System.Windows.Forms.ToolStripButton()
        Me.TSTiempos = New System.Windows.Forms.ToolStripButton()
        Me.TSRetiro = New System.Windows.Forms.ToolStripButton()
        Me.TSPrestamo = New System.Windows.Forms.ToolStripButton()
        Me.TSHorneados = New System.Windows.Forms.ToolStripButton()
        Me.TSPendientes = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TSCalculadora = New System.Windows.Forms.ToolStripButton()
        Me.TSCambiarUsuario = New System.Windows.Forms.ToolStripButton()
        Me.TSVentasPendientes = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.timerPendientes = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.dtHora = New System.Windows.Forms.DateTimePicker()
        Me.TimerPermisos = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Update = New System.Windows.Forms.Timer(Me.components)
        Me.WorkerRespaldos = New System.ComponentModel.BackgroundWorker()
        Me.ListaPendientes = New System.ComponentModel.BackgroundWorker()
        Me.timerBuscaPendientes = New System.Windows.Forms.Timer(Me.components)
        Me.TimerBackup = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gridPendientes = New System.Windows.Forms.DataGridView()
        Me.PENDIENTES = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pbtnCerrar = New System.Windows.Forms.PictureBox()
        Me.pbtnRefrescar = New System.Windows.Forms.PictureBox()
        Me.PanelPendiente = New System.Windows.Forms.Panel()
        Me.PnlProyeccionSucursales = New System.Windows.Forms.Panel()
        Me.dgvProyeccionSucursales = New System.Windows.Forms.DataGridView()
        Me.btnBuscarProySuc = New System.Windows.Forms.PictureBox()
        Me.btnCerrarProySuc = New System.Windows.Forms.PictureBox()
        Me.lblProySuc = New System.Windows.Forms.Label()
        Me.timerVentas = New System.Windows.Forms.Timer(Me.components)
        Me.bgwEspera = New System.ComponentModel.BackgroundWorker()
        Me.tiempoSolicitaPollo = New System.Windows.Forms.Timer(Me.components)
        Me.MenuPrincipal.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.gridPendientes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbtnCerrar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbtnRefrescar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelPendiente.SuspendLayout()
        Me.PnlProyeccionSucursales.SuspendLayout()
        CType(Me.dgvProyeccionSucursales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnBuscarProySuc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnCerrarProySuc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuPrincipal
        '
        Me.MenuPrincipal.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UtileriasToolStripMenuItem, Me.CatalogosToolStripMenuItem, Me.AaToolStripMenuItem, Me.ComprasToolStripMenuItem, Me.TraspasosToolStripMenuItem, Me.MovimientosToolStripMenuItem, Me.TSCaja, Me.TSMenuAuditoria, Me.TSCosto, Me.SoporteToolStripMenuItem, Me.CerrarSesiónToolStripMenuItem, Me.TSMenuSalir})
        Me.MenuPrincipal.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.MenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.MenuPrincipal.Name = "MenuPrincipal"
        Me.MenuPrincipal.Size = New System.Drawing.Size(1077, 29)
        Me.MenuPrincipal.TabIndex = 0
        Me.MenuPrincipal.Text = "MenuStrip1"
        '
        'UtileriasToolStripMenuItem
        '
        Me.UtileriasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tFormAltaUsuarios, Me.tFormActualizacionUsuario, Me.tFormMiUsuario, Me.tFormPedidoConfiguracion, Me.tFormPlaneacionPedidoDias, Me.tFormVideos, Me.tFormRepartidoresSucursal, Me.OrdenDeServicioToolStripMenuItem, Me.ConfigurarFreidoraToolStripMenuItem, Me.tFormDescansoCambio})
        Me.UtileriasToolStripMenuItem.Name = "UtileriasToolStripMenuItem"
        Me.UtileriasToolStripMenuItem.Size = New System.Drawing.Size(120, 25)
        Me.UtileriasToolStripMenuItem.Text = "C&onfiguración"
        '
        'tFormAltaUsuarios
        '
        Me.tFormAltaUsuarios.Enabled = False
        Me.tFormAltaUsuarios.Name = "tFormAltaUsuarios"
        Me.tFormAltaUsuarios.Size = New System.Drawing.Size(283, 26)
        Me.tFormAltaUsuarios.Text = "Usuarios"
        '
        'tFormActualizacionUsuario
        '
        Me.tFormActualizacionUsuario.Name = "tFormActualizacionUsuario"
        Me.tFormActualizacionUsuario.Size = New System.Drawing.Size(283, 26)
        Me.tFormActualizacionUsuario.Text = "Actualizacion de usuario"
        '
        'tFormMiUsuario
        '
        Me.tFormMiUsuario.Name = "tFormMiUsuario"
        Me.tFormMiUsuario.Size = New System.Drawing.Size(283, 26)
        Me.tFormMiUsuario.Text = "Mi Usuario"
        '
        'tFormPedidoConfiguracion
        '
        Me.tFormPedidoConfiguracion.Enabled = False
        Me.tFormPedidoConfiguracion.Name = "tFormPedidoConfiguracion"
        Me.tFormPedidoConfiguracion.Size = New System.Drawing.Size(283, 26)
        Me.tFormPedidoConfiguracion.Text = "Configuración Pedidos"
        '
        'tFormPlaneacionPedidoDias
        '
        Me.tFormPlaneacionPedidoDias.Enabled = False
        Me.tFormPlaneacionPedidoDias.Name = "tFormPlaneacionPedidoDias"
        Me.tFormPlaneacionPedidoDias.Size = New System.Drawing.Size(283, 26)
        Me.tFormPlaneacionPedidoDias.Text = "Programar pedidos por fecha"
        '
        'tFormVideos
        '
        Me.tFormVideos.Enabled = False
        Me.tFormVideos.Name = "tFormVideos"
        Me.tFormVideos.Size = New System.Drawing.Size(283, 26)
        Me.tFormVideos.Text = "Video Tutoriales"
        '
        'tFormRepartidoresSucursal
        '
        Me.tFormRepartidoresSucursal.Enabled = False
        Me.tFormRepartidoresSucursal.Name = "tFormRepartidoresSucursal"
        Me.tFormRepartidoresSucursal.Size = New System.Drawing.Size(283, 26)
        Me.tFormRepartidoresSucursal.Text = "Repartidores en Sucursal"
        '
        'OrdenDeServicioToolStripMenuItem
        '
        Me.OrdenDeServicioToolStripMenuItem.Name = "OrdenDeServicioToolStripMenuItem"
        Me.OrdenDeServicioToolStripMenuItem.Size = New System.Drawing.Size(283, 26)
        Me.OrdenDeServicioToolStripMenuItem.Text = "Orden de Servicio"
        '
        'ConfigurarFreidoraToolStripMenuItem
        '
        Me.ConfigurarFreidoraToolStripMenuItem.Name = "ConfigurarFreidoraToolStripMenuItem"
        Me.ConfigurarFreidoraToolStripMenuItem.Size = New System.Drawing.Size(283, 26)
        Me.ConfigurarFreidoraToolStripMenuItem.Text = "Configurar Freidora"
        '
        'tFormDescansoCambio
        '
        Me.tFormDescansoCambio.Enabled = False
        Me.tFormDescansoCambio.Name = "tFormDescansoCambio"
        Me.tFormDescansoCambio.Size = New System.Drawing.Size(283, 26)
        Me.tFormDescansoCambio.Text = "Cambio dia descanso"
        '
        'CatalogosToolStripMenuItem
        '
        Me.CatalogosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClientesToolStripMenuItem, Me.tFormAltaColonias, Me.tFormTarjetaEmpleados, Me.tFormIncidenciasSucursal, Me.tFormLecturas})
        Me.CatalogosToolStripMenuItem.Name = "CatalogosToolStripMenuItem"
        Me.CatalogosToolStripMenuItem.Size = New System.Drawing.Size(91, 25)
        Me.CatalogosToolStripMenuItem.Text = "&Catalogos"
        '
        'ClientesToolStripMenuItem
        '
        Me.ClientesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tFormAltaClientes, Me.tFormAltaClienteFactura})
        Me.ClientesToolStripMenuItem.Name = "ClientesToolStripMenuItem"
        Me.ClientesToolStripMenuItem.Size = New System.Drawing.Size(320, 26)
        Me.ClientesToolStripMenuItem.Text = "&Clientes"
        '
        'tFormAltaClientes
        '
        Me.tFormAltaClientes.Enabled = False
        Me.tFormAltaClientes.Name = "tFormAltaClientes"
        Me.tFormAltaClientes.Size = New System.Drawing.Size(224, 26)
        Me.tFormAltaClientes.Text = "Cliente"
        '
        'tFormAltaClienteFactura
        '
        Me.tFormAltaClienteFactura.Enabled = False
        Me.tFormAltaClienteFactura.Name = "tFormAltaClienteFactura"
        Me.tFormAltaClienteFactura.Size = New System.Drawing.Size(224, 26)
        Me.tFormAltaClienteFactura.Text = "Datos de Facturación"
        Me.tFormAltaClienteFactura.Visible = False
        '
        'tFormAltaColonias
        '
        Me.tFormAltaColonias.Enabled = False
        Me.tFormAltaColonias.Name = "tFormAltaColonias"
        Me.tFormAltaColonias.Size = New System.Drawing.Size(320, 26)
        Me.tFormAltaColonias.Text = "Colonias"
        Me.tFormAltaColonias.Visible = False
        '
        'tFormTarjetaEmpleados
        '
        Me.tFormTarjetaEmpleados.Enabled = False
        Me.tFormTarjetaEmpleados.Name = "tFormTarjetaEmpleados"
        Me.tFormTarjetaEmpleados.Size = New System.Drawing.Size(320, 26)
        Me.tFormTarjetaEmpleados.Text = "Tarjeta Empleados"
        Me.tFormTarjetaEmpleados.Visible = False
        '
        'tFormIncidenciasSucursal
        '
        Me.tFormIncidenciasSucursal.Enabled = False
        Me.tFormIncidenciasSucursal.Name = "tFormIncidenciasSucursal"
        Me.tFormIncidenciasSucursal.Size = New System.Drawing.Size(320, 26)
        Me.tFormIncidenciasSucursal.Text = "Checador - Incidencias de Personal"
        Me.tFormIncidenciasSucursal.Visible = False
        '
        'tFormLecturas
        '
        Me.tFormLecturas.Enabled = False
        Me.tFormLecturas.Name = "tFormLecturas"
        Me.tFormLecturas.Size = New System.Drawing.Size(320, 26)
        Me.tFormLecturas.Text = "Mediciones (Luz, Aguas, Gas)"
        '
        'AaToolStripMenuItem
        '
        Me.AaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tFormAltaInventario, Me.tFormMovimientoInventarioEntrada, Me.tFormMermaSucursal, Me.tFormMovimientoInventarioSalida, Me.tFormProduccion, Me.tFormConsultaInventario, Me.tFormReporteVentaPaquetes, Me.tFormReporteMovimientoArticulosSucursal, Me.tFormReporteMovInventario, Me.tFormProyeccionesVentaSucursal, Me.tFormReporteCompensacionesSucursal, Me.tFormMovimientoArticulosSucursal, Me.tFormInventarioActual, Me.tFormAcidezFreidora})
        Me.AaToolStripMenuItem.Name = "AaToolStripMenuItem"
        Me.AaToolStripMenuItem.Size = New System.Drawing.Size(92, 25)
        Me.AaToolStripMenuItem.Text = "&Inventario"
        '
        'tFormAltaInventario
        '
        Me.tFormAltaInventario.Enabled = False
        Me.tFormAltaInventario.Name = "tFormAltaInventario"
        Me.tFormAltaInventario.Size = New System.Drawing.Size(391, 26)
        Me.tFormAltaInventario.Text = "Alta Inventario"
        '
        'tFormMovimientoInventarioEntrada
        '
        Me.tFormMovimientoInventarioEntrada.Enabled = False
        Me.tFormMovimientoInventarioEntrada.Name = "tFormMovimientoInventarioEntrada"
        Me.tFormMovimientoInventarioEntrada.Size = New System.Drawing.Size(391, 26)
        Me.tFormMovimientoInventarioEntrada.Text = "Inventario Inicial"
        '
        'tFormMermaSucursal
        '
        Me.tFormMermaSucursal.Enabled = False
        Me.tFormMermaSucursal.Name = "tFormMermaSucursal"
        Me.tFormMermaSucursal.Size = New System.Drawing.Size(391, 26)
        Me.tFormMermaSucursal.Text = "Captura de Merma"
        '
        'tFormMovimientoInventarioSalida
        '
        Me.tFormMovimientoInventarioSalida.Enabled = False
        Me.tFormMovimientoInventarioSalida.Name = "tFormMovimientoInventarioSalida"
        Me.tFormMovimientoInventarioSalida.Size = New System.Drawing.Size(391, 26)
        Me.tFormMovimientoInventarioSalida.Text = "Captura de Inventario Fisico"
        '
        'tFormProduccion
        '
        Me.tFormProduccion.Enabled = False
        Me.tFormProduccion.Name = "tFormProduccion"
        Me.tFormProduccion.Size = New System.Drawing.Size(391, 26)
        Me.tFormProduccion.Text = "Producción"
        '
        'tFormConsultaInventario
        '
        Me.tFormConsultaInventario.Enabled = False
        Me.tFormConsultaInventario.Name = "tFormConsultaInventario"
        Me.tFormConsultaInventario.Size = New System.Drawing.Size(391, 26)
        Me.tFormConsultaInventario.Text = "Consulta Inventario Anterior"
        '
        'tFormReporteVentaPaquetes
        '
        Me.tFormReporteVentaPaquetes.Enabled = False
        Me.tFormReporteVentaPaquetes.Name = "tFormReporteVentaPaquetes"
        Me.tFormReporteVentaPaquetes.Size = New System.Drawing.Size(391, 26)
        Me.tFormReporteVentaPaquetes.Text = "Consulta Venta Paquetes"
        '
        'tFormReporteMovimientoArticulosSucursal
        '
        Me.tFormReporteMovimientoArticulosSucursal.Enabled = False
        Me.tFormReporteMovimientoArticulosSucursal.Name = "tFormReporteMovimientoArticulosSucursal"
        Me.tFormReporteMovimientoArticulosSucursal.Size = New System.Drawing.Size(391, 26)
        Me.tFormReporteMovimientoArticulosSucursal.Text = "Desplazamiento de Ventas por Piezas "
        '
        'tFormReporteMovInventario
        '
        Me.tFormReporteMovInventario.Enabled = False
        Me.tFormReporteMovInventario.Name = "tFormReporteMovInventario"
        Me.tFormReporteMovInventario.Size = New System.Drawing.Size(391, 26)
        Me.tFormReporteMovInventario.Text = "Movimientos de Inventario"
        '
        'tFormProyeccionesVentaSucursal
        '
        Me.tFormProyeccionesVentaSucursal.Name = "tFormProyeccionesVentaSucursal"
        Me.tFormProyeccionesVentaSucursal.Size = New System.Drawing.Size(391, 26)
        Me.tFormProyeccionesVentaSucursal.Text = "Proyecciones de Venta"
        '
        'tFormReporteCompensacionesSucursal
        '
        Me.tFormReporteCompensacionesSucursal.Enabled = False
        Me.tFormReporteCompensacionesSucursal.Name = "tFormReporteCompensacionesSucursal"
        Me.tFormReporteCompensacionesSucursal.Size = New System.Drawing.Size(391, 26)
        Me.tFormReporteCompensacionesSucursal.Text = "Reporte de Faltante de inventario de sucursal"
        '
        'tFormMovimientoArticulosSucursal
        '
        Me.tFormMovimientoArticulosSucursal.Enabled = False
        Me.tFormMovimientoArticulosSucursal.Name = "tFormMovimientoArticulosSucursal"
        Me.tFormMovimientoArticulosSucursal.Size = New System.Drawing.Size(391, 26)
        Me.tFormMovimientoArticulosSucursal.Text = "Reporte de movimiento de artículos"
        '
        'tFormInventarioActual
        '
        Me.tFormInventarioActual.Name = "tFormInventarioActual"
        Me.tFormInventarioActual.Size = New System.Drawing.Size(391, 26)
        Me.tFormInventarioActual.Text = "Inventario Actual"
        Me.tFormInventarioActual.Visible = False
        '
        'tFormAcidezFreidora
        '
        Me.tFormAcidezFreidora.Enabled = False
        Me.tFormAcidezFreidora.Name = "tFormAcidezFreidora"
        Me.tFormAcidezFreidora.Size = New System.Drawing.Size(391, 26)
        Me.tFormAcidezFreidora.Text = "Acidez Freidoras"
        '
        'ComprasToolStripMenuItem
        '
        Me.ComprasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tFormPedidos, Me.tFormExtras, Me.PedidoPrevioYExtrasSupervisorToolStripMenuItem, Me.AumentoDePedidosToolStripMenuItem, Me.tFormPedidosAutomatico, Me.tFormConfirmarCompra, Me.tFormCompraProveedor, Me.tFormCargarComprasManual, Me.tFormConsultaPedidos})
        Me.ComprasToolStripMenuItem.Name = "ComprasToolStripMenuItem"
        Me.ComprasToolStripMenuItem.Size = New System.Drawing.Size(85, 25)
        Me.ComprasToolStripMenuItem.Text = "Compras"
        '
        'tFormPedidos
        '
        Me.tFormPedidos.Enabled = False
        Me.tFormPedidos.Name = "tFormPedidos"
        Me.tFormPedidos.Size = New System.Drawing.Size(370, 26)
        Me.tFormPedidos.Text = "Pedidos"
        '
        'tFormExtras
        '
        Me.tFormExtras.Enabled = False
        Me.tFormExtras.Name = "tFormExtras"
        Me.tFormExtras.Size = New System.Drawing.Size(370, 26)
        Me.tFormExtras.Text = "Pedido Previo y Extras"
        '
        'PedidoPrevioYExtrasSupervisorToolStripMenuItem
        '
        Me.PedidoPrevioYExtrasSupervisorToolStripMenuItem.Name = "PedidoPrevioYExtrasSupervisorToolStripMenuItem"
        Me.PedidoPrevioYExtrasSupervisorToolStripMenuItem.Size = New System.Drawing.Size(370, 26)
        Me.PedidoPrevioYExtrasSupervisorToolStripMenuItem.Text = "Pedido Previo y Extras Supervisor"
        '
        'AumentoDePedidosToolStripMenuItem
        '
        Me.AumentoDePedidosToolStripMenuItem.Name = "AumentoDePedidosToolStripMenuItem"
        Me.AumentoDePedidosToolStripMenuItem.Size = New System.Drawing.Size(370, 26)
        Me.AumentoDePedidosToolStripMenuItem.Text = "Aumento de Pedidos"
        '
        'tFormPedidosAutomatico
        '
        Me.tFormPedidosAutomatico.Enabled = False
        Me.tFormPedidosAutomatico.Name = "tFormPedidosAutomatico"
        Me.tFormPedidosAutomatico.Size = New System.Drawing.Size(370, 26)
        Me.tFormPedidosAutomatico.Text = "Pedidos Automaticos"
        '
        'tFormConfirmarCompra
        '
        Me.tFormConfirmarCompra.Enabled = False
        Me.tFormConfirmarCompra.Name = "tFormConfirmarCompra"
        Me.tFormConfirmarCompra.Size = New System.Drawing.Size(370, 26)
        Me.tFormConfirmarCompra.Text = "Folio de Compra de Almacén/Comisariato"
        '
        'tFormCompraProveedor
        '
        Me.tFormCompraProveedor.Enabled = False
        Me.tFormCompraProveedor.Name = "tFormCompraProveedor"
        Me.tFormCompraProveedor.Size = New System.Drawing.Size(370, 26)
        Me.tFormCompraProveedor.Text = "Compra de Pan, Refresco y Tortilla"
        '
        'tFormCargarComprasManual
        '
        Me.tFormCargarComprasManual.Enabled = False
        Me.tFormCargarComprasManual.Name = "tFormCargarComprasManual"
        Me.tFormCargarComprasManual.Size = New System.Drawing.Size(370, 26)
        Me.tFormCargarComprasManual.Text = "Cargar Compra Manual"
        '
        'tFormConsultaPedidos
        '
        Me.tFormConsultaPedidos.Enabled = False
        Me.tFormConsultaPedidos.Name = "tFormConsultaPedidos"
        Me.tFormConsultaPedidos.Size = New System.Drawing.Size(370, 26)
        Me.tFormConsultaPedidos.Text = "Historico de pedidos"
        '
        'TraspasosToolStripMenuItem
        '
        Me.TraspasosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tFormTraspasoEntradaConfirmar, Me.tFormVentasInternas, Me.tFormTraspasoEntradaManual})
        Me.TraspasosToolStripMenuItem.Name = "TraspasosToolStripMenuItem"
        Me.TraspasosToolStripMenuItem.Size = New System.Drawing.Size(90, 25)
        Me.TraspasosToolStripMenuItem.Text = "Traspasos"
        '
        'tFormTraspasoEntradaConfirmar
        '
        Me.tFormTraspasoEntradaConfirmar.Enabled = False
        Me.tFormTraspasoEntradaConfirmar.Name = "tFormTraspasoEntradaConfirmar"
        Me.tFormTraspasoEntradaConfirmar.Size = New System.Drawing.Size(254, 26)
        Me.tFormTraspasoEntradaConfirmar.Text = "Traspaso Entrada"
        '
        'tFormVentasInternas
        '
        Me.tFormVentasInternas.Enabled = False
        Me.tFormVentasInternas.Name = "tFormVentasInternas"
        Me.tFormVentasInternas.Size = New System.Drawing.Size(254, 26)
        Me.tFormVentasInternas.Text = "Traspaso Salida"
        '
        'tFormTraspasoEntradaManual
        '
        Me.tFormTraspasoEntradaManual.Enabled = False
        Me.tFormTraspasoEntradaManual.Name = "tFormTraspasoEntradaManual"
        Me.tFormTraspasoEntradaManual.Size = New System.Drawing.Size(254, 26)
        Me.tFormTraspasoEntradaManual.Text = "Traspaso Entrada Manual"
        '
        'MovimientosToolStripMenuItem
        '
        Me.MovimientosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.T25, Me.T26, Me.TSsteamr, Me.SupervisorToolStripMenuItem, Me.tFormCancelarTicket, Me.TiempoDeProduccionToolStripMenuItem, Me.tFormProyeccionVentas})
        Me.MovimientosToolStripMenuItem.Name = "MovimientosToolStripMenuItem"
        Me.MovimientosToolStripMenuItem.Size = New System.Drawing.Size(68, 25)
        Me.MovimientosToolStripMenuItem.Text = "&Ventas"
        '
        'T25
        '
        Me.T25.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tFormVentaNew, Me.tFormVentaTelefonoNew, Me.tFormDatosVentasPend, Me.tFormFormatoCancelarFolioVenta, Me.tFormPedidosEspeciales})
        Me.T25.Name = "T25"
        Me.T25.Size = New System.Drawing.Size(235, 26)
        Me.T25.Text = "Ventas"
        '
        'tFormVentaNew
        '
        Me.tFormVentaNew.Enabled = False
        Me.tFormVentaNew.Name = "tFormVentaNew"
        Me.tFormVentaNew.Size = New System.Drawing.Size(264, 26)
        Me.tFormVentaNew.Text = "Venta Mostrador"
        '
        'tFormVentaTelefonoNew
        '
        Me.tFormVentaTelefonoNew.Enabled = False
        Me.tFormVentaTelefonoNew.Name = "tFormVentaTelefonoNew"
        Me.tFormVentaTelefonoNew.Size = New System.Drawing.Size(264, 26)
        Me.tFormVentaTelefonoNew.Text = "Venta Teléfono"
        '
        'tFormDatosVentasPend
        '
        Me.tFormDatosVentasPend.Enabled = False
        Me.tFormDatosVentasPend.Name = "tFormDatosVentasPend"
        Me.tFormDatosVentasPend.Size = New System.Drawing.Size(264, 26)
        Me.tFormDatosVentasPend.Text = "Detalles Ventas Pendientes"
        '
        'tFormFormatoCancelarFolioVenta
        '
        Me.tFormFormatoCancelarFolioVenta.Enabled = False
        Me.tFormFormatoCancelarFolioVenta.Name = "tFormFormatoCancelarFolioVenta"
        Me.tFormFormatoCancelarFolioVenta.Size = New System.Drawing.Size(264, 26)
        Me.tFormFormatoCancelarFolioVenta.Text = "Cancelar Tickets"
        '
        'tFormPedidosEspeciales
        '
        Me.tFormPedidosEspeciales.Name = "tFormPedidosEspeciales"
        Me.tFormPedidosEspeciales.Size = New System.Drawing.Size(264, 26)
        Me.tFormPedidosEspeciales.Text = "Pedidos Especiales"
        '
        'T26
        '
        Me.T26.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tFormTiempos, Me.tFormConsultaTiempos, Me.tFormReporteTiempo})
        Me.T26.Name = "T26"
        Me.T26.Size = New System.Drawing.Size(235, 26)
        Me.T26.Text = "Tiempos"
        '
        'tFormTiempos
        '
        Me.tFormTiempos.Name = "tFormTiempos"
        Me.tFormTiempos.Size = New System.Drawing.Size(218, 26)
        Me.tFormTiempos.Text = "Salidas y Regresos"
        '
        'tFormConsultaTiempos
        '
        Me.tFormConsultaTiempos.Enabled = False
        Me.tFormConsultaTiempos.Name = "tFormConsultaTiempos"
        Me.tFormConsultaTiempos.Size = New System.Drawing.Size(218, 26)
        Me.tFormConsultaTiempos.Text = "Consulta de Tickets"
        '
        'tFormReporteTiempo
        '
        Me.tFormReporteTiempo.Enabled = False
        Me.tFormReporteTiempo.Name = "tFormReporteTiempo"
        Me.tFormReporteTiempo.Size = New System.Drawing.Size(218, 26)
        Me.tFormReporteTiempo.Text = "Consulta de Tiempo"
        '
        'TSsteamr
        '
        Me.TSsteamr.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tFormArmadoPedido, Me.tFormArmadoPedidoMostrador})
        Me.TSsteamr.Name = "TSsteamr"
        Me.TSsteamr.Size = New System.Drawing.Size(235, 26)
        Me.TSsteamr.Text = "Steamer"
        '
        'tFormArmadoPedido
        '
        Me.tFormArmadoPedido.Name = "tFormArmadoPedido"
        Me.tFormArmadoPedido.Size = New System.Drawing.Size(243, 26)
        Me.tFormArmadoPedido.Text = "Bolsa ventas Domicilio"
        '
        'tFormArmadoPedidoMostrador
        '
        Me.tFormArmadoPedidoMostrador.Name = "tFormArmadoPedidoMostrador"
        Me.tFormArmadoPedidoMostrador.Size = New System.Drawing.Size(243, 26)
        Me.tFormArmadoPedidoMostrador.Text = "Bolsa ventas Mostrador"
        '
        'SupervisorToolStripMenuItem
        '
        Me.SupervisorToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tFormVentasCortesias, Me.tFormResporteCortesiasSucursal})
        Me.SupervisorToolStripMenuItem.Name = "SupervisorToolStripMenuItem"
        Me.SupervisorToolStripMenuItem.Size = New System.Drawing.Size(235, 26)
        Me.SupervisorToolStripMenuItem.Text = "Supervisor"
        '
        'tFormVentasCortesias
        '
        Me.tFormVentasCortesias.Enabled = False
        Me.tFormVentasCortesias.Name = "tFormVentasCortesias"
        Me.tFormVentasCortesias.Size = New System.Drawing.Size(244, 26)
        Me.tFormVentasCortesias.Text = "Cortesias de Supervisor"
        '
        'tFormResporteCortesiasSucursal
        '
        Me.tFormResporteCortesiasSucursal.Enabled = False
        Me.tFormResporteCortesiasSucursal.Name = "tFormResporteCortesiasSucursal"
        Me.tFormResporteCortesiasSucursal.Size = New System.Drawing.Size(244, 26)
        Me.tFormResporteCortesiasSucursal.Text = "Reporte Cortesías"
        '
        'tFormCancelarTicket
        '
        Me.tFormCancelarTicket.Enabled = False
        Me.tFormCancelarTicket.Name = "tFormCancelarTicket"
        Me.tFormCancelarTicket.Size = New System.Drawing.Size(235, 26)
        Me.tFormCancelarTicket.Text = "Cancelar Ticket"
        Me.tFormCancelarTicket.Visible = False
        '
        'TiempoDeProduccionToolStripMenuItem
        '
        Me.TiempoDeProduccionToolStripMenuItem.Enabled = False
        Me.TiempoDeProduccionToolStripMenuItem.Name = "TiempoDeProduccionToolStripMenuItem"
        Me.TiempoDeProduccionToolStripMenuItem.Size = New System.Drawing.Size(235, 26)
        Me.TiempoDeProduccionToolStripMenuItem.Text = "Tiempo de Produccion"
        Me.TiempoDeProduccionToolStripMenuItem.Visible = False
        '
        'tFormProyeccionVentas
        '
        Me.tFormProyeccionVentas.Enabled = False
        Me.tFormProyeccionVentas.Name = "tFormProyeccionVentas"
        Me.tFormProyeccionVentas.Size = New System.Drawing.Size(235, 26)
        Me.tFormProyeccionVentas.Text = "Proyección de ventas"
        '
        'TSCaja
        '
        Me.TSCaja.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tFormCajaInicio, Me.tFormCajaRetiro, Me.tFormPrestamosCajaSucursal, Me.tFormGastos, Me.tFormPagoxEvento, Me.tFormConsultaSaldosRepartidor, Me.tFormModificarFormaPago, Me.tFormRetiros, Me.tFormCajaCierre, Me.tFormUltimoRetiro, Me.tFormCorteParcial, Me.tFormCortedeCaja, Me.tFormFaltantesSucursal, Me.tFormTotalRetiros, Me.tFormHojaCorte, Me.tFormReportePaquetesOperativos})
        Me.TSCaja.Name = "TSCaja"
        Me.TSCaja.Size = New System.Drawing.Size(52, 25)
        Me.TSCaja.Text = "C&aja"
        '
        'tFormCajaInicio
        '
        Me.tFormCajaInicio.Enabled = False
        Me.tFormCajaInicio.Name = "tFormCajaInicio"
        Me.tFormCajaInicio.Size = New System.Drawing.Size(387, 26)
        Me.tFormCajaInicio.Text = "Iniciar Turno de Caja (Recibir Puntero)"
        '
        'tFormCajaRetiro
        '
        Me.tFormCajaRetiro.Enabled = False
        Me.tFormCajaRetiro.Name = "tFormCajaRetiro"
        Me.tFormCajaRetiro.Size = New System.Drawing.Size(387, 26)
        Me.tFormCajaRetiro.Text = "Retiro de Caja"
        '
        'tFormPrestamosCajaSucursal
        '
        Me.tFormPrestamosCajaSucursal.Enabled = False
        Me.tFormPrestamosCajaSucursal.Name = "tFormPrestamosCajaSucursal"
        Me.tFormPrestamosCajaSucursal.Size = New System.Drawing.Size(387, 26)
        Me.tFormPrestamosCajaSucursal.Text = "Préstamo de caja"
        '
        'tFormGastos
        '
        Me.tFormGastos.Enabled = False
        Me.tFormGastos.Name = "tFormGastos"
        Me.tFormGastos.Size = New System.Drawing.Size(387, 26)
        Me.tFormGastos.Text = "Gasto de Sucursal"
        '
        'tFormPagoxEvento
        '
        Me.tFormPagoxEvento.Enabled = False
        Me.tFormPagoxEvento.Name = "tFormPagoxEvento"
        Me.tFormPagoxEvento.Size = New System.Drawing.Size(387, 26)
        Me.tFormPagoxEvento.Text = "Pago por Evento"
        '
        'tFormConsultaSaldosRepartidor
        '
        Me.tFormConsultaSaldosRepartidor.Enabled = False
        Me.tFormConsultaSaldosRepartidor.Name = "tFormConsultaSaldosRepartidor"
        Me.tFormConsultaSaldosRepartidor.Size = New System.Drawing.Size(387, 26)
        Me.tFormConsultaSaldosRepartidor.Text = "Retiros Repartidores"
        '
        'tFormModificarFormaPago
        '
        Me.tFormModificarFormaPago.Enabled = False
        Me.tFormModificarFormaPago.Name = "tFormModificarFormaPago"
        Me.tFormModificarFormaPago.Size = New System.Drawing.Size(387, 26)
        Me.tFormModificarFormaPago.Text = "Modificar Forma de Pago de Repartidor"
        '
        'tFormRetiros
        '
        Me.tFormRetiros.Enabled = False
        Me.tFormRetiros.Name = "tFormRetiros"
        Me.tFormRetiros.Size = New System.Drawing.Size(387, 26)
        Me.tFormRetiros.Text = "Consulta de Retiros"
        '
        'tFormCajaCierre
        '
        Me.tFormCajaCierre.Enabled = False
        Me.tFormCajaCierre.Name = "tFormCajaCierre"
        Me.tFormCajaCierre.Size = New System.Drawing.Size(387, 26)
        Me.tFormCajaCierre.Text = "Retiro de Puntero de Caja"
        '
        'tFormUltimoRetiro
        '
        Me.tFormUltimoRetiro.Name = "tFormUltimoRetiro"
        Me.tFormUltimoRetiro.Size = New System.Drawing.Size(387, 26)
        Me.tFormUltimoRetiro.Text = "Ultimo Retiro de Caja"
        Me.tFormUltimoRetiro.Visible = False
        '
        'tFormCorteParcial
        '
        Me.tFormCorteParcial.Enabled = False
        Me.tFormCorteParcial.Name = "tFormCorteParcial"
        Me.tFormCorteParcial.Size = New System.Drawing.Size(387, 26)
        Me.tFormCorteParcial.Text = "Corte de Caja"
        '
        'tFormCortedeCaja
        '
        Me.tFormCortedeCaja.Enabled = False
        Me.tFormCortedeCaja.Name = "tFormCortedeCaja"
        Me.tFormCortedeCaja.Size = New System.Drawing.Size(387, 26)
        Me.tFormCortedeCaja.Text = "Corte Final del día"
        '
        'tFormFaltantesSucursal
        '
        Me.tFormFaltantesSucursal.Enabled = False
        Me.tFormFaltantesSucursal.Name = "tFormFaltantesSucursal"
        Me.tFormFaltantesSucursal.Size = New System.Drawing.Size(387, 26)
        Me.tFormFaltantesSucursal.Text = "Faltantes de Sucursal"
        '
        'tFormTotalRetiros
        '
        Me.tFormTotalRetiros.Enabled = False
        Me.tFormTotalRetiros.Name = "tFormTotalRetiros"
        Me.tFormTotalRetiros.Size = New System.Drawing.Size(387, 26)
        Me.tFormTotalRetiros.Text = "Entrega de Retiros a Valores"
        '
        'tFormHojaCorte
        '
        Me.tFormHojaCorte.Name = "tFormHojaCorte"
        Me.tFormHojaCorte.Size = New System.Drawing.Size(387, 26)
        Me.tFormHojaCorte.Text = "Hoja de Corte"
        '
        'tFormReportePaquetesOperativos
        '
        Me.tFormReportePaquetesOperativos.Enabled = False
        Me.tFormReportePaquetesOperativos.Name = "tFormReportePaquetesOperativos"
        Me.tFormReportePaquetesOperativos.Size = New System.Drawing.Size(387, 26)
        Me.tFormReportePaquetesOperativos.Text = "Reporte de Venta de Paquetes por Operativo"
        '
        'TSMenuAuditoria
        '
        Me.TSMenuAuditoria.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tFormCajaArqueo, Me.tFormInventarioAuditoria, Me.tFormInventarioFisicoHistorico})
        Me.TSMenuAuditoria.Name = "TSMenuAuditoria"
        Me.TSMenuAuditoria.Size = New System.Drawing.Size(86, 25)
        Me.TSMenuAuditoria.Text = "Auditoría"
        '
        'tFormCajaArqueo
        '
        Me.tFormCajaArqueo.Enabled = False
        Me.tFormCajaArqueo.Name = "tFormCajaArqueo"
        Me.tFormCajaArqueo.Size = New System.Drawing.Size(186, 26)
        Me.tFormCajaArqueo.Text = "Arqueo de Caja"
        '
        'tFormInventarioAuditoria
        '
        Me.tFormInventarioAuditoria.Enabled = False
        Me.tFormInventarioAuditoria.Name = "tFormInventarioAuditoria"
        Me.tFormInventarioAuditoria.Size = New System.Drawing.Size(186, 26)
        Me.tFormInventarioAuditoria.Text = "Inventario"
        '
        'tFormInventarioFisicoHistorico
        '
        Me.tFormInventarioFisicoHistorico.Enabled = False
        Me.tFormInventarioFisicoHistorico.Name = "tFormInventarioFisicoHistorico"
        Me.tFormInventarioFisicoHistorico.Size = New System.Drawing.Size(186, 26)
        Me.tFormInventarioFisicoHistorico.Text = "Físico Historico"
        '
        'TSCosto
        '
        Me.TSCosto.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tFormDeterminacionCostoporSucursal, Me.tFormReporteTraspasos, Me.tFormReporteComprasArticulos, Me.tFormReporteValorInventarioSucursal})
        Me.TSCosto.Name = "TSCosto"
        Me.TSCosto.Size = New System.Drawing.Size(62, 25)
        Me.TSCosto.Text = "Costo"
        '
        'tFormDeterminacionCostoporSucursal
        '
        Me.tFormDeterminacionCostoporSucursal.Enabled = False
        Me.tFormDeterminacionCostoporSucursal.Name = "tFormDeterminacionCostoporSucursal"
        Me.tFormDeterminacionCostoporSucursal.Size = New System.Drawing.Size(310, 26)
        Me.tFormDeterminacionCostoporSucursal.Text = "Determinación Costo de Sucursal"
        '
        'tFormReporteTraspasos
        '
        Me.tFormReporteTraspasos.Enabled = False
        Me.tFormReporteTraspasos.Name = "tFormReporteTraspasos"
        Me.tFormReporteTraspasos.Size = New System.Drawing.Size(310, 26)
        Me.tFormReporteTraspasos.Text = "Reporte de Traspasos"
        '
        'tFormReporteComprasArticulos
        '
        Me.tFormReporteComprasArticulos.Enabled = False
        Me.tFormReporteComprasArticulos.Name = "tFormReporteComprasArticulos"
        Me.tFormReporteComprasArticulos.Size = New System.Drawing.Size(310, 26)
        Me.tFormReporteComprasArticulos.Text = "Reporte de Compras "
        '
        'tFormReporteValorInventarioSucursal
        '
        Me.tFormReporteValorInventarioSucursal.Enabled = False
        Me.tFormReporteValorInventarioSucursal.Name = "tFormReporteValorInventarioSucursal"
        Me.tFormReporteValorInventarioSucursal.Size = New System.Drawing.Size(310, 26)
        Me.tFormReporteValorInventarioSucursal.Text = "Reporte de valor de inventario"
        '
        'SoporteToolStripMenuItem
        '
        Me.SoporteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tFormActualizacion, Me.TSActivarSincronizador, Me.tFormPedidoAutomatico, Me.tFormRespaldoInformacion, Me.ActualizarPantallasDeVentaTelefonoToolStripMenuItem, Me.tRespaldoBD, Me.tFormGuiaUsuario, Me.tFormAcercade, Me.tFormManualTecnico, Me.tFormConfiguracionesSucursal})
        Me.SoporteToolStripMenuItem.Name = "SoporteToolStripMenuItem"
        Me.SoporteToolStripMenuItem.Size = New System.Drawing.Size(77, 25)
        Me.SoporteToolStripMenuItem.Text = "Soporte"
        '
        'tFormActualizacion
        '
        Me.tFormActualizacion.Name = "tFormActualizacion"
        Me.tFormActualizacion.Size = New System.Drawing.Size(339, 26)
        Me.tFormActualizacion.Text = "Actualización del Sistema"
        '
        'TSActivarSincronizador
        '
        Me.TSActivarSincronizador.Name = "TSActivarSincronizador"
        Me.TSActivarSincronizador.Size = New System.Drawing.Size(339, 26)
        Me.TSActivarSincronizador.Text = "Activar y/o Reiniciar Sincronizador"
        '
        'tFormPedidoAutomatico
        '
        Me.tFormPedidoAutomatico.Enabled = False
        Me.tFormPedidoAutomatico.Name = "tFormPedidoAutomatico"
        Me.tFormPedidoAutomatico.Size = New System.Drawing.Size(339, 26)
        Me.tFormPedidoAutomatico.Text = "Generar Pedido Automatico"
        '
        'tFormRespaldoInformacion
        '
        Me.tFormRespaldoInformacion.Enabled = False
        Me.tFormRespaldoInformacion.Name = "tFormRespaldoInformacion"
        Me.tFormRespaldoInformacion.Size = New System.Drawing.Size(339, 26)
        Me.tFormRespaldoInformacion.Text = "Respaldo de Información Manual"
        '
        'ActualizarPantallasDeVentaTelefonoToolStripMenuItem
        '
        Me.ActualizarPantallasDeVentaTelefonoToolStripMenuItem.Name = "ActualizarPantallasDeVentaTelefonoToolStripMenuItem"
        Me.ActualizarPantallasDeVentaTelefonoToolStripMenuItem.Size = New System.Drawing.Size(339, 26)
        Me.ActualizarPantallasDeVentaTelefonoToolStripMenuItem.Text = "Actualizar Pantallas de Venta Telefono"
        '
        'tRespaldoBD
        '
        Me.tRespaldoBD.Name = "tRespaldoBD"
        Me.tRespaldoBD.Size = New System.Drawing.Size(339, 26)
        Me.tRespaldoBD.Text = "Respaldo de Base de Datos"
        '
        'tFormGuiaUsuario
        '
        Me.tFormGuiaUsuario.Name = "tFormGuiaUsuario"
        Me.tFormGuiaUsuario.Size = New System.Drawing.Size(339, 26)
        Me.tFormGuiaUsuario.Text = "Guia de Usuario"
        '
        'tFormAcercade
        '
        Me.tFormAcercade.Name = "tFormAcercade"
        Me.tFormAcercade.Size = New System.Drawing.Size(339, 26)
        Me.tFormAcercade.Text = "Acerca de"
        '
        'tFormManualTecnico
        '
        Me.tFormManualTecnico.Name = "tFormManualTecnico"
        Me.tFormManualTecnico.Size = New System.Drawing.Size(339, 26)
        Me.tFormManualTecnico.Text = "Ayuda"
        '
        'tFormConfiguracionesSucursal
        '
        Me.tFormConfiguracionesSucursal.Enabled = False
        Me.tFormConfiguracionesSucursal.Name = "tFormConfiguracionesSucursal"
        Me.tFormConfiguracionesSucursal.Size = New System.Drawing.Size(339, 26)
        Me.tFormConfiguracionesSucursal.Text = "Configuracion de Variables Globales"
        '
        'CerrarSesiónToolStripMenuItem
        '
        Me.CerrarSesiónToolStripMenuItem.Name = "CerrarSesiónToolStripMenuItem"
        Me.CerrarSesiónToolStripMenuItem.Size = New System.Drawing.Size(116, 25)
        Me.CerrarSesiónToolStripMenuItem.Text = "Cerrar Sesión"
        '
        'TSMenuSalir
        '
        Me.TSMenuSalir.Name = "TSMenuSalir"
        Me.TSMenuSalir.Size = New System.Drawing.Size(53, 25)
        Me.TSMenuSalir.Text = "&Salir"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripNombreSucursal, Me.ToolStripNombreUsuario, Me.ToolStripFecha, Me.ToolStripHora, Me.ToolStripVersion, Me.tsAvisos})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 702)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1077, 30)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripNombreSucursal
        '
        Me.ToolStripNombreSucursal.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripNombreSucursal.Name = "ToolStripNombreSucursal"
        Me.ToolStripNombreSucursal.Size = New System.Drawing.Size(83, 25)
        Me.ToolStripNombreSucursal.Text = "Sucursal"
        '
        'ToolStripNombreUsuario
        '
        Me.ToolStripNombreUsuario.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripNombreUsuario.Name = "ToolStripNombreUsuario"
        Me.ToolStripNombreUsuario.Size = New System.Drawing.Size(77, 25)
        Me.ToolStripNombreUsuario.Text = "Usuario"
        '
        'ToolStripFecha
        '
        Me.ToolStripFecha.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripFecha.Name = "ToolStripFecha"
        Me.ToolStripFecha.Size = New System.Drawing.Size(61, 25)
        Me.ToolStripFecha.Text = "Fecha"
        '
        'ToolStripHora
        '
        Me.ToolStripHora.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripHora.Name = "ToolStripHora"
        Me.ToolStripHora.Size = New System.Drawing.Size(53, 25)
        Me.ToolStripHora.Text = "Hora"
        '
        'ToolStripVersion
        '
        Me.ToolStripVersion.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripVersion.Name = "ToolStripVersion"
        Me.ToolStripVersion.Size = New System.Drawing.Size(75, 25)
        Me.ToolStripVersion.Text = "Version"
        '
        'tsAvisos
        '
        Me.tsAvisos.Name = "tsAvisos"
        Me.tsAvisos.Size = New System.Drawing.Size(0, 25)
        '
        'ToolStrip
        '
        Me.ToolStrip.AutoSize = False
        Me.ToolStrip.BackColor = System.Drawing.Color.White
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSInicioCaja, Me.TSVentaMostrador, Me.TSVentaTelefono, Me.TSSteamer, Me.TSSteamerMostrador, Me.TSTiempos, Me.TSRetiro, Me.TSPrestamo, Me.TSHorneados, Me.TSPendientes, Me.TSSalir})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip.Location = New System.Drawing.Point(0, 29)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1077, 96)
        Me.ToolStrip.TabIndex = 9
        Me.ToolStrip.Text = "ToolStrip"
        '
        'TSInicioCaja
        '
        Me.TSInicioCaja.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSInicioCaja.Image = CType(resources.GetObject("TSInicioCaja.Image"), System.Drawing.Image)
        Me.TSInicioCaja.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TSInicioCaja.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSInicioCaja.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSInicioCaja.Name = "TSInicioCaja"
        Me.TSInicioCaja.Size = New System.Drawing.Size(93, 93)
        Me.TSInicioCaja.Tag = ""
        Me.TSInicioCaja.Text = "Inicio de Caja"
        Me.TSInicioCaja.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TSInicioCaja.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSInicioCaja.ToolTipText = "Iniciar Caja para comenzar la venta"
        '
        'TSVentaMostrador
        '
        Me.TSVentaMostrador.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSVentaMostrador.Image = CType(resources.GetObject("TSVentaMostrador.Image"), System.Drawing.Image)
        Me.TSVentaMostrador.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSVentaMostrador.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSVentaMostrador.Name = "TSVentaMostrador"
        Me.TSVentaMostrador.Size = New System.Drawing.Size(115, 93)
        Me.TSVentaMostrador.Tag = ""
        Me.TSVentaMostrador.Text = "Venta Mostrador"
        Me.TSVentaMostrador.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSVentaMostrador.ToolTipText = "Realizar Ventas"
        '
        'TSVentaTelefono
        '
        Me.TSVentaTelefono.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TSVentaTelefono.Image = My.Resources.Resources.tel72x72
        Me.TSVentaTelefono.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TSVentaTelefono.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSVentaTelefono.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSVentaTelefono.Name = "TSVentaTelefono"
        Me.TSVentaTelefono.Size = New System.Drawing.Size(104, 93)
        Me.TSVentaTelefono.Text = "Venta Teléfono"
        Me.TSVentaTelefono.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TSVentaTelefono.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TSSteamer
        '
        Me.TSSteamer.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSSteamer.Image = CType(resources.GetObject("TSSteamer.Image"), System.Drawing.Image)
        Me.TSSteamer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSSteamer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSteamer.Name = "TSSteamer"
        Me.TSSteamer.Size = New System.Drawing.Size(91, 93)
        Me.TSSteamer.Text = "Steamer"
        Me.TSSteamer.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSSteamer.ToolTipText = "Steamer Mostrador"
        '
        'TSSteamerMostrador
        '
        Me.TSSteamerMostrador.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSSteamerMostrador.Image = CType(resources.GetObject("TSSteamerMostrador.Image"), System.Drawing.Image)
        Me.TSSteamerMostrador.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSSteamerMostrador.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSteamerMostrador.Name = "TSSteamerMostrador"
        Me.TSSteamerMostrador.Size = New System.Drawing.Size(111, 93)
        Me.TSSteamerMostrador.Text = "Bolsa Mostrador"
        Me.TSSteamerMostrador.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSSteamerMostrador.ToolTipText = "Bolsa a pedidos de mostrador"
        '
        'TSTiempos
        '
        Me.TSTiempos.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSTiempos.Image = CType(resources.GetObject("TSTiempos.Image"), System.Drawing.Image)
        Me.TSTiempos.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSTiempos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSTiempos.Name = "TSTiempos"
        Me.TSTiempos.Size = New System.Drawing.Size(124, 93)
        Me.TSTiempos.Text = "Salidas y Regresos"
        Me.TSTiempos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSTiempos.ToolTipText = "Verificar tiempos de Venta"
        '
        'TSRetiro
        '
        Me.TSRetiro.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSRetiro.Image = My.Resources.Resources.ultimo_retiro
        Me.TSRetiro.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TSRetiro.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSRetiro.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSRetiro.Name = "TSRetiro"
        Me.TSRetiro.Size = New System.Drawing.Size(141, 93)
        Me.TSRetiro.Text = "Último Retiro de Caja"
        Me.TSRetiro.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TSRetiro.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSRetiro.ToolTipText = "Último retiro del día."
        Me.TSRetiro.Visible = False
        '
        'TSPrestamo
        '
        Me.TSPrestamo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPrestamo.Image = My.Resources.Resources.exchange
        Me.TSPrestamo.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TSPrestamo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSPrestamo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSPrestamo.Name = "TSPrestamo"
        Me.TSPrestamo.Size = New System.Drawing.Size(87, 93)
        Me.TSPrestamo.Text = "Prestamo F9"
        Me.TSPrestamo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TSPrestamo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSPrestamo.ToolTipText = "Préstamo de caja"
        '
        'TSHorneados
        '
        Me.TSHorneados.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TSHorneados.Image = CType(resources.GetObject("TSHorneados.Image"), System.Drawing.Image)
        Me.TSHorneados.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TSHorneados.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSHorneados.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSHorneados.Name = "TSHorneados"
        Me.TSHorneados.Size = New System.Drawing.Size(167, 93)
        Me.TSHorneados.Text = "Pronostico Horneado F11"
        Me.TSHorneados.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TSHorneados.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TSPendientes
        '
        Me.TSPendientes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPendientes.Image = My.Resources.Resources.checklist72x72
        Me.TSPendientes.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TSPendientes.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSPendientes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSPendientes.Name = "TSPendientes"
        Me.TSPendientes.Size = New System.Drawing.Size(105, 90)
        Me.TSPendientes.Text = "Pendientes F10"
        Me.TSPendientes.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TSPendientes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSPendientes.ToolTipText = "Listado de Pendientes"
        '
        'TSSalir
        '
        Me.TSSalir.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSSalir.Image = CType(resources.GetObject("TSSalir.Image"), System.Drawing.Image)
        Me.TSSalir.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TSSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSalir.Name = "TSSalir"
        Me.TSSalir.Size = New System.Drawing.Size(68, 82)
        Me.TSSalir.Text = "Salir"
        Me.TSSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TSSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSSalir.ToolTipText = "Salir del Sistema"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Yellow
        Me.Panel2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel2.Location = New System.Drawing.Point(0, 136)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1086, 5)
        Me.Panel2.TabIndex = 44
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel1.Location = New System.Drawing.Point(0, 124)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1086, 13)
        Me.Panel1.TabIndex = 43
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSCalculadora, Me.TSCambiarUsuario, Me.TSVentasPendientes, Me.ToolStripButton1})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(979, 142)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(142, 581)
        Me.ToolStrip1.TabIndex = 45
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TSCalculadora
        '
        Me.TSCalculadora.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSCalculadora.Image = CType(resources.GetObject("TSCalculadora.Image"), System.Drawing.Image)
        Me.TSCalculadora.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSCalculadora.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSCalculadora.Name = "TSCalculadora"
        Me.TSCalculadora.Size = New System.Drawing.Size(140, 98)
        Me.TSCalculadora.Tag = ""
        Me.TSCalculadora.Text = "Calculadora"
        Me.TSCalculadora.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSCalculadora.ToolTipText = "Realizar Ventas"
        '
        'TSCambiarUsuario
        '
        Me.TSCambiarUsuario.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSCambiarUsuario.Image = CType(resources.GetObject("TSCambiarUsuario.Image"), System.Drawing.Image)
        Me.TSCambiarUsuario.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSCambiarUsuario.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSCambiarUsuario.Name = "TSCambiarUsuario"
        Me.TSCambiarUsuario.Size = New System.Drawing.Size(140, 105)
        Me.TSCambiarUsuario.Tag = ""
        Me.TSCambiarUsuario.Text = "Cambiar Usuario"
        Me.TSCambiarUsuario.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSCambiarUsuario.ToolTipText = "Cerrar Sesión"
        '
        'TSVentasPendientes
        '
        Me.TSVentasPendientes.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSVentasPendientes.Image = CType(resources.GetObject("TSVentasPendientes.Image"), System.Drawing.Image)
        Me.TSVentasPendientes.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSVentasPendientes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSVentasPendientes.Name = "TSVentasPendientes"
        Me.TSVentasPendientes.Size = New System.Drawing.Size(140, 79)
        Me.TSVentasPendientes.Tag = ""
        Me.TSVentasPendientes.Text = "Detalles Ventas Pendientes"
        Me.TSVentasPendientes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSVentasPendientes.ToolTipText = "Detalles de Ventas Pendientes"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(140, 87)
        Me.ToolStripButton1.Tag = ""
        Me.ToolStripButton1.Text = "Produccion(Control + A)"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton1.ToolTipText = "Realizar Ventas"
        '
        'timerPendientes
        '
        Me.timerPendientes.Enabled = True
        Me.timerPendientes.Interval = 120000
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'dtHora
        '
        Me.dtHora.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtHora.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtHora.Location = New System.Drawing.Point(959, 709)
        Me.dtHora.Name = "dtHora"
        Me.dtHora.ShowUpDown = True
        Me.dtHora.Size = New System.Drawing.Size(106, 20)
        Me.dtHora.TabIndex = 51
        Me.dtHora.Visible = False
        '
        'TimerPermisos
        '
        Me.TimerPermisos.Enabled = True
        Me.TimerPermisos.Interval = 120000
        '
        'Timer_Update
        '
        Me.Timer_Update.Enabled = True
        Me.Timer_Update.Interval = 600000
        '
        'timerBuscaPendientes
        '
        Me.timerBuscaPendientes.Enabled = True
        Me.timerBuscaPendientes.Interval = 15000
        '
        'TimerBackup
        '
        Me.TimerBackup.Interval = 1800000
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Window
        Me.Label1.Location = New System.Drawing.Point(25, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(326, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Lista de Pendientes y Recordatorios"
        '
        'gridPendientes
        '
        Me.gridPendientes.AllowUserToAddRows = False
        Me.gridPendientes.AllowUserToDeleteRows = False
        Me.gridPendientes.AllowUserToResizeColumns = False
        Me.gridPendientes.AllowUserToResizeRows = False
        Me.gridPendientes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridPendientes.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gridPendientes.BackgroundColor = System.Drawing.SystemColors.Window
        Me.gridPendientes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gridPendientes.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.gridPendientes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridPendientes.ColumnHeadersVisible = False
        Me.gridPendientes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PENDIENTES})
        Me.gridPendientes.Location = New System.Drawing.Point(10, 46)
        Me.gridPendientes.MultiSelect = False
        Me.gridPendientes.Name = "gridPendientes"
        Me.gridPendientes.ReadOnly = True
        Me.gridPendientes.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.gridPendientes.RowHeadersVisible = False
        Me.gridPendientes.RowHeadersWidth = 30
        Me.gridPendientes.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.gridPendientes.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.gridPendientes.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gridPendientes.RowTemplate.DefaultCellStyle.Padding = New System.Windows.Forms.Padding(5)
        Me.gridPendientes.RowTemplate.Height = 30
        Me.gridPendientes.RowTemplate.ReadOnly = True
        Me.gridPendientes.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridPendientes.Size = New System.Drawing.Size(530, 492)
        Me.gridPendientes.TabIndex = 1
        '
        'PENDIENTES
        '
        Me.PENDIENTES.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.PENDIENTES.HeaderText = "PENDIENTES"
        Me.PENDIENTES.Name = "PENDIENTES"
        Me.PENDIENTES.ReadOnly = True
        '
        'pbtnCerrar
        '
        Me.pbtnCerrar.Image = My.Resources.Resources.cerrar24x24
        Me.pbtnCerrar.Location = New System.Drawing.Point(500, 9)
        Me.pbtnCerrar.Name = "pbtnCerrar"
        Me.pbtnCerrar.Size = New System.Drawing.Size(25, 28)
        Me.pbtnCerrar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbtnCerrar.TabIndex = 2
        Me.pbtnCerrar.TabStop = False
        '
        'pbtnRefrescar
        '
        Me.pbtnRefrescar.Image = My.Resources.Resources.refrescar24x24
        Me.pbtnRefrescar.Location = New System.Drawing.Point(457, 9)
        Me.pbtnRefrescar.Name = "pbtnRefrescar"
        Me.pbtnRefrescar.Size = New System.Drawing.Size(29, 28)
        Me.pbtnRefrescar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbtnRefrescar.TabIndex = 3
        Me.pbtnRefrescar.TabStop = False
        '
        'PanelPendiente
        '
        Me.PanelPendiente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelPendiente.BackColor = System.Drawing.Color.Transparent
        Me.PanelPendiente.BackgroundImage = My.Resources.Resources.bgazul2
        Me.PanelPendiente.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PanelPendiente.Controls.Add(Me.pbtnRefrescar)
        Me.PanelPendiente.Controls.Add(Me.pbtnCerrar)
        Me.PanelPendiente.Controls.Add(Me.gridPendientes)
        Me.PanelPendiente.Controls.Add(Me.Label1)
        Me.PanelPendiente.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelPendiente.Location = New System.Drawing.Point(382, 149)
        Me.PanelPendiente.Name = "PanelPendiente"
        Me.PanelPendiente.Size = New System.Drawing.Size(550, 550)
        Me.PanelPendiente.TabIndex = 52
        Me.PanelPendiente.Visible = False
        '
        'PnlProyeccionSucursales
        '
        Me.PnlProyeccionSucursales.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlProyeccionSucursales.BackColor = System.Drawing.Color.Transparent
        Me.PnlProyeccionSucursales.BackgroundImage = My.Resources.Resources.bgazul2
        Me.PnlProyeccionSucursales.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PnlProyeccionSucursales.Controls.Add(Me.dgvProyeccionSucursales)
        Me.PnlProyeccionSucursales.Controls.Add(Me.btnBuscarProySuc)
        Me.PnlProyeccionSucursales.Controls.Add(Me.btnCerrarProySuc)
        Me.PnlProyeccionSucursales.Controls.Add(Me.lblProySuc)
        Me.PnlProyeccionSucursales.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PnlProyeccionSucursales.Location = New System.Drawing.Point(81, 152)
        Me.PnlProyeccionSucursales.Name = "PnlProyeccionSucursales"
        Me.PnlProyeccionSucursales.Size = New System.Drawing.Size(325, 535)
        Me.PnlProyeccionSucursales.TabIndex = 53
        Me.PnlProyeccionSucursales.Visible = False
        '
        'dgvProyeccionSucursales
        '
        Me.dgvProyeccionSucursales.AllowUserToAddRows = False
        Me.dgvProyeccionSucursales.AllowUserToDeleteRows = False
        Me.dgvProyeccionSucursales.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvProyeccionSucursales.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvProyeccionSucursales.BackgroundColor = System.Drawing.Color.White
        Me.dgvProyeccionSucursales.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProyeccionSucursales.ColumnHeadersVisible = False
        Me.dgvProyeccionSucursales.Location = New System.Drawing.Point(12, 53)
        Me.dgvProyeccionSucursales.MultiSelect = False
        Me.dgvProyeccionSucursales.Name = "dgvProyeccionSucursales"
        Me.dgvProyeccionSucursales.ReadOnly = True
        Me.dgvProyeccionSucursales.RowHeadersVisible = False
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvProyeccionSucursales.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvProyeccionSucursales.RowTemplate.Height = 30
        Me.dgvProyeccionSucursales.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvProyeccionSucursales.Size = New System.Drawing.Size(302, 467)
        Me.dgvProyeccionSucursales.TabIndex = 185
        '
        'btnBuscarProySuc
        '
        Me.btnBuscarProySuc.Image = My.Resources.Resources.refrescar24x24
        Me.btnBuscarProySuc.Location = New System.Drawing.Point(254, 9)
        Me.btnBuscarProySuc.Name = "btnBuscarProySuc"
        Me.btnBuscarProySuc.Size = New System.Drawing.Size(29, 28)
        Me.btnBuscarProySuc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.btnBuscarProySuc.TabIndex = 3
        Me.btnBuscarProySuc.TabStop = False
        '
        'btnCerrarProySuc
        '
        Me.btnCerrarProySuc.Image = My.Resources.Resources.cerrar24x24
        Me.btnCerrarProySuc.Location = New System.Drawing.Point(289, 9)
        Me.btnCerrarProySuc.Name = "btnCerrarProySuc"
        Me.btnCerrarProySuc.Size = New System.Drawing.Size(25, 28)
        Me.btnCerrarProySuc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.btnCerrarProySuc.TabIndex = 2
        Me.btnCerrarProySuc.TabStop = False
        '
        'lblProySuc
        '
        Me.lblProySuc.AutoSize = True
        Me.lblProySuc.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProySuc.ForeColor = System.Drawing.SystemColors.Window
        Me.lblProySuc.Location = New System.Drawing.Point(2, 11)
        Me.lblProySuc.Name = "lblProySuc"
        Me.lblProySuc.Size = New System.Drawing.Size(253, 25)
        Me.lblProySuc.TabIndex = 0
        Me.lblProySuc.Text = "HORNEADOS SUCURSALES"
        '
        'timerVentas
        '
        Me.timerVentas.Enabled = True
        Me.timerVentas.Interval = 15000
        '
        'bgwEspera
        '
        Me.bgwEspera.WorkerSupportsCancellation = True
        '
        'tiempoSolicitaPollo
        '
        Me.tiempoSolicitaPollo.Enabled = True
        Me.tiempoSolicitaPollo.Interval = 1800000
        '
        'FormPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackgroundImage = My.Resources.Resources.gold
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1077, 732)
        Me.ControlBox = False
        Me.Controls.Add(Me.PnlProyeccionSucursales)
        Me.Controls.Add(Me.PanelPendiente)
        Me.Controls.Add(Me.dtHora)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuPrincipal)
        Me.Controls.Add(Me.ToolStrip1)
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuPrincipal
        Me.Name = "FormPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " "
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuPrincipal.ResumeLayout(False)
        Me.MenuPrincipal.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.gridPendientes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbtnCerrar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbtnRefrescar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelPendiente.ResumeLayout(False)
        Me.PanelPendiente.PerformLayout()
        Me.PnlProyeccionSucursales.ResumeLayout(False)
        Me.PnlProyeccionSucursales.PerformLayout()
        CType(Me.dgvProyeccionSucursales, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnBuscarProySuc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnCerrarProySuc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
