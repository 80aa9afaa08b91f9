''' <summary>
''' Shares process-wide state among the program's forms: session and branch ids, dates, printer
''' kind, flags, running amounts, a pending-orders table and one ticket report object per ticket
''' kind and printer layout. All members are Public module fields, so any code reads or overwrites
''' them directly, and a value lasts until it is replaced or the process ends. The report objects
''' are created once, on first use of the module, and every print of that kind reuses the same
''' instance.
''' </summary>
Module ModuloVariablesGlobales

    'Sesion y sucursal
    Public IDSucursal As Integer
    ''' <summary>
    ''' Integer fields without an initializer start at 0, so an id reads 0 until something assigns
    ''' it.
    ''' </summary>
    Public IDUsuario As Integer
    Public IDUsuarioSuc As Integer
    Public IDUsuarioSucursal As Integer
    Public IDUsuarioSupervisor As Integer
    Public IDUsuarioSupervisorSuc As Integer
    Public IDUsuariopaquete As Integer
    Public IDUsuariopaqueteSuc As Integer
    Public IDUsuarioPedidoAutomatico As Integer
    Public IDUsuarioMerma As Integer
    Public IDUsuarioValores As Integer
    Public IDSteamer As Integer
    Public IDSteamerSuc As Integer
    Public IDRepartidor As Integer
    Public IDRepartidorSuc As Integer
    Public IDCaja As Integer
    Public IDCajaSuc As Integer
    Public ID_TURNO As Integer
    Public ID_TURNOSUCURSAL As Integer
    Public IDPerfil As Integer
    Public SucesosID As Integer
    Public IDSucesosMotivo As Integer

    ''' <summary>
    ''' An unassigned Date field holds Date.MinValue, not the current date.
    ''' </summary>
    Public fecha As Date
    Public fechaHora As Date

    ''' <summary>
    ''' Strings below with no initializer start as Nothing: VB's = operator treats that as equal to
    ''' "", but calling a method such as Trim on it throws.
    ''' </summary>
    Public tipoImpresora As String = "NORMAL"
    Public nombre_usuario As String
    Public nSucursalCompleto As String
    Public nombreSuc As String
    Public Usuario As String
    Public Nombre As String
    Public Version_System As String
    Public VersionSiguiente As String = ""
    Public IP_System As String
    Public KeyService As String
    Public datos As String
    Public consultasql As String

    Public validar As Boolean
    Public Sucesos As Boolean
    Public PagoTarjeta As Boolean
    Public mostrarAlerta As Boolean
    ''' <summary>
    ''' The only Boolean here that starts True; the rest start False.
    ''' </summary>
    Public mostrarAviso As Boolean = True
    Public bandera_cnx As Boolean
    Public nuevoMasTarde As Boolean

    Public Monto_Caja As Decimal
    Public monto_repartidor As Decimal
    Public movTarjeta As Integer
    'Minutos antes de la entrega en que un pedido recibido vuelve a avisarse
    Public minutosAviso As Integer = 10
    Public pendMostrador As Integer
    Public pendTelefono As Integer
    ''' <summary>
    ''' Written by VerificationForm while its dialog is open; read it after Verify returns, using
    ''' the codes that class documents.
    ''' </summary>
    Public validoHuella As Integer

    ''' <summary>
    ''' Starts as an empty table with no columns, whereas tableClientes stays Nothing until
    ''' assigned.
    ''' </summary>
    Public tablaPendientes As New DataTable
    Public tableClientes As DataTable
    Public pedidosMasTarde As New ArrayList

    'Ticket reports: normal printer, O = EPSON copy layout, T = thermal printer
    Public infoVenta As New CrystalReportTicketVenta
    Public infoVentaO As New CopiaCrystalReportTicketVenta
    Public infoVentaT As New TicketVentaTermica
    Public infoVentaT_2 As New TicketTermica2
    Public infoVentaBanorteT As New TicketVentaBanorteTermica
    Public infoCancelacion As New CrystalReportTicketCancelacion
    Public infoTelefono As New CrystalReportTicketTelefono
    Public infoTelefonoO As New CopiaCrystalReportTicketTelefono
    Public infoTelefonoT As New TicketVentaTelTermica
    Public infoConsumo As New CrystalReportTicketConsumo
    Public infoConsumoO As New CopiaCrystalReportTicketConsumo
    Public infoConsumoT As New TicketConsumoTermica
    Public infoRetiro As New CrystalReportTicketRetiro
    Public infoRetiroO As New CopiaCrystalReportTicketRetiro
    Public infoRetiroT As New TicketRetiroTermica
    Public infoCorte As New CrystalReportCorte
    Public infoCorteT As New CrystalReportCorteTermica
    Public infoTodoPagado As New CrystalReportTicketTodoPagado
    Public infoTodoPagadoO As New CopiaCrystalReportTicketTodoPagado
    Public infoTodoPagadoT As New TicketTodoPagadoTermica
    Public infoPagoEvento As New CrystalReportTicketPagoPorEvento
    Public infoPagoEventoO As New CopiaCrystalReportTicketPagoPorEvento
    Public infoPagoEventoT As New TicketPagoPorEventoTermica
    Public infoCompraProveedor As New CrystalReportTicketCompraProveedor
    Public infoCompraProveedorO As New CopiaCrystalReportTicketCompraProveedor
    Public infoCompraProveedorT As New TicketCompraProveedorTermica
    Public infoTraspaso As New CrystalReportTicketTraspasoEntrada
    Public infoTraspasoO As New CopiaCrystalReportTicketTraspasoEntrada
    Public infoTraspasoT As New TicketTraspasoEntradaTermica

End Module
