' Declares the controls and private state of a Windows Forms form and ties its lifetime to the
' designer's component container. Every control is a Friend WithEvents field, so event handlers
' elsewhere in the partial class can bind to it with Handles clauses, and code in the same
' assembly can reach it. The constructor builds the control tree through InitializeComponent,
' after the field initializers below have already created the helper objects and default values.
' Dispose releases the component container first and then hands off to the base form, so
' non-visual components and the window are torn down together.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormPedidosEspeciales
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block guarantees the base form's Dispose still runs if disposing the
        ' container throws, so the window handle and base resources are released in every case.
        Try
            ' When disposing is False the call comes from the finalizer, where other managed
            ' objects may already be collected, so the container is only touched on an explicit
            ' Dispose; components stays Nothing when no component needing a container was ever
            ' added.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This runs whether or not the container existed or failed, and passes the same flag
            ' so the base class applies the same managed/unmanaged distinction.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents makes each assignment to these fields rewire any Handles-bound handlers to the
    ''' new instance, so replacing a control at run time keeps its events connected without
    ''' AddHandler calls.
    ''' </summary>
    Friend WithEvents pnlFormaPago As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents grpArticulo As System.Windows.Forms.GroupBox
    Friend WithEvents btnAgregarProducto As System.Windows.Forms.Button
    Friend WithEvents txtCantidad As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPrecio As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnProducto As System.Windows.Forms.Button
    Friend WithEvents txtProducto As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents gridProducto As System.Windows.Forms.DataGridView
    Friend WithEvents btnCobrar As System.Windows.Forms.Button
    Friend WithEvents txtAnticipoTotales As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents grpCliente As System.Windows.Forms.GroupBox
    Friend WithEvents txtNumero As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtColonia As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtCalle As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtTelefono As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chkEntrega As System.Windows.Forms.CheckBox
    Friend WithEvents gridTelefono As System.Windows.Forms.DataGridView
    Friend WithEvents btnLimpiar As System.Windows.Forms.Button
    Friend WithEvents btnbuscarPedido As System.Windows.Forms.Button
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents btnAgregarCliente As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtOrden As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSModificar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtFechaEntrega As System.Windows.Forms.DateTimePicker
    Friend WithEvents DataGridBusquedaCodigo As System.Windows.Forms.DataGridView
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblIdOrden As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents btnEfectivoTarjeta As System.Windows.Forms.Button
    Friend WithEvents btnPagoSalir As System.Windows.Forms.Button
    Friend WithEvents btnPagoTarjeta As System.Windows.Forms.Button
    Friend WithEvents btnPagoEfectivo As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents pnlTarjeta As System.Windows.Forms.Panel
    Friend WithEvents gbPago As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtFaltante As System.Windows.Forms.TextBox
    Friend WithEvents gridPagos As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' These four text box columns are declared separately from their grid, so handlers can refer
    ''' to a column object directly instead of looking it up by name or index.
    ''' </summary>
    Friend WithEvents ID_TIPOPAGOVENTA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FORMADEPAGO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IMPORTE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IMPORTEREAL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtOperacion As System.Windows.Forms.TextBox
    Friend WithEvents lbOperacion As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtTotalVenta As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalRecibido As System.Windows.Forms.TextBox
    Friend WithEvents txtCambio As System.Windows.Forms.TextBox
    Friend WithEvents btnTarjeta As System.Windows.Forms.Button
    Friend WithEvents btnEfectivo As System.Windows.Forms.Button
    Friend WithEvents txtEfectivo As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnLimpiarPago As System.Windows.Forms.Button
    Friend WithEvents btnRegresar As System.Windows.Forms.Button
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblFormaPago As System.Windows.Forms.Label
    Friend WithEvents lblAvisoTel As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTotalPagado As System.Windows.Forms.Label
    Friend WithEvents lblIdCliente As System.Windows.Forms.Label
    Friend WithEvents lblIdTipoPago As System.Windows.Forms.Label
    Friend WithEvents lblIdClienteSucursal As System.Windows.Forms.Label
    Friend WithEvents txtIdOrdenSucursal As System.Windows.Forms.TextBox
    Friend WithEvents lblIdPedidoSucursal As System.Windows.Forms.Label
    Friend WithEvents lblIdArticulo As System.Windows.Forms.Label
    Friend WithEvents lblMensajeSurtir As System.Windows.Forms.Label
    Friend WithEvents cmbSucursal As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents txtAnticipoDado As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents pnlAnticipos As System.Windows.Forms.Panel
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents gridAnticipos As System.Windows.Forms.DataGridView
    Friend WithEvents btnAnticipos As System.Windows.Forms.Button
    ''' <summary>
    ''' These later fields use unqualified type names, which resolve only through the project's
    ''' imports, unlike the fully qualified declarations above.
    ''' </summary>
    Friend WithEvents Label27 As Label
    Friend WithEvents TSTerminarVenta As ToolStripButton
    Friend WithEvents chkEntregados As CheckBox
    ''' <summary>
    ''' The grid columns are fields in their own right; the two button columns do not raise click
    ''' events of their own, and presses on them arrive through the owning grid's cell events.
    ''' </summary>
    Friend WithEvents id_articulo As DataGridViewTextBoxColumn
    Friend WithEvents articulo As DataGridViewTextBoxColumn
    Friend WithEvents cantidad As DataGridViewTextBoxColumn
    Friend WithEvents precio As DataGridViewTextBoxColumn
    Friend WithEvents precioTotal As DataGridViewTextBoxColumn
    Friend WithEvents modificado As DataGridViewTextBoxColumn
    Friend WithEvents Agregar As DataGridViewButtonColumn
    Friend WithEvents quitar As DataGridViewButtonColumn
    Friend WithEvents cmbHorarios As ComboBox
    Friend WithEvents lblCantidadRollos As Label
    Friend WithEvents lblRollosDisponibles As Label
    ''' <summary>
    ''' As a WithEvents field, this timer's events can likewise be handled through a Handles clause
    ''' in the partial class.
    ''' </summary>
    Friend WithEvents Timer1 As Timer

    ''' <summary>
    ''' Starts as False for every new form instance and is private, so only code in this class can
    ''' change it.
    ''' </summary>
    Private Registrado As Boolean = False
    ''' <summary>
    ''' Field initializers run after the base constructor and before the body of New, so this helper
    ''' and the connection object below exist before InitializeComponent and before any control
    ''' event can fire.
    ''' </summary>
    Private funciones As New ClassFunciones
    ''' <summary>
    ''' Each form instance creates its own ClassConexion, so two open copies of this form do not
    ''' share this object.
    ''' </summary>
    Private cnx As New ClassConexion
    ''' <summary>
    ''' These public fields can be set by other code before or after the form is shown; their
    ''' initial values are False or an empty string until that happens.
    ''' </summary>
    Public BusquedaArt As Boolean = False
    Public anticiposDados As String = ""
    Public cambioAnticipo As Boolean = False
    Public quitarPendientes As Boolean = False
    ''' <summary>
    ''' Kept as a string rather than a number, so any comparison or arithmetic with it needs an
    ''' explicit conversion; the initial text is "0".
    ''' </summary>
    Private ValorOriginalRollos As String = "0"
    ''' <summary>
    ''' Private and initialized per instance, so its value never carries over from a previously
    ''' opened form.
    ''' </summary>
    Private sIDUNICO As String = ""

    ''' <summary>
    ''' InitializeComponent must be the first call here, because any control field is Nothing until
    ''' it runs, and touching one earlier would throw a NullReferenceException.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
