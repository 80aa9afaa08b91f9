' Declares a Windows Forms window's controls, grid columns and per-instance working state, and
' handles its construction and disposal. The constructor runs InitializeComponent, which builds
' the controls, before anything else can use them. Dispose releases the components container only
' when called with disposing true, and always passes on to the base Form. The helper objects near
' the end are created by field initializers, so each form instance gets its own set.
Imports System.Math
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormVentaNew
    Inherits System.Windows.Forms.Form 'clase heredada

    ''' <summary>
    ''' Field initializers run before this body, so the helper objects and default values already
    ''' exist when InitializeComponent creates the controls and attaches their WithEvents handlers.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components can be Nothing, so it is checked before use. With disposing false, on the
            ' finalizer path, managed objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base Form still disposes its own resources even if releasing
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls. Assigning a new object to one of
    ''' these fields moves the handlers to that object.
    ''' </summary>
    Friend WithEvents btnCliente As System.Windows.Forms.Button
    Friend WithEvents txtMotivoCortesia As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents checkCortesia As System.Windows.Forms.CheckBox
    Friend WithEvents btnLimpiaLista As System.Windows.Forms.Button
    Friend WithEvents lbIDCortesia As System.Windows.Forms.Label
    Friend WithEvents fechaEntrega As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents panelhora As System.Windows.Forms.Panel
    Friend WithEvents checkHora As System.Windows.Forms.CheckBox
    Friend WithEvents chkRegalo As System.Windows.Forms.CheckBox
    Friend WithEvents chkParaLlevar As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_IDClienteRemoto As System.Windows.Forms.Label
    ''' <summary>
    ''' The grid's columns are held as fields so code can reference them directly by these names
    ''' rather than by index.
    ''' </summary>
    Friend WithEvents Cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cantidad_extra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cantidad_extra_detalle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID_ARTICULO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Precio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PRECIOUNITARIO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents compuesto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_depende As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_cambio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cantidadProducto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents puntos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents promo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_promocion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents observacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COMPRAMINIMA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents APLICA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cortesia_Promo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDUserConsumo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDUserConsumoSuc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents existencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents especial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cantidadespecial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_depende_extra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CANTIDADXTICKET As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbl_ID_VentaWeb As System.Windows.Forms.Label
    Friend WithEvents lbl_ESVENTAAPP As System.Windows.Forms.Label
    Friend WithEvents txt_ComisionTarjeta As System.Windows.Forms.Label

    ''' <summary>
    ''' Helper objects created once per form instance and kept for its whole lifetime.
    ''' </summary>
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Dim ventas As New ClassVenta
    Dim cliente As New ClassCliente
    Dim perfil As New ClassPerfiles
    Dim huella As New ClassHuella
    ''' <summary>
    ''' A single WithEvents field. Only the button currently assigned here raises its Handles
    ''' events, so assigning another button detaches the previous one.
    ''' </summary>
    Friend WithEvents BOTON As Button
    ''' <summary>
    ''' Declared without bounds, so these arrays are Nothing until code allocates them. Indexing
    ''' them before that throws.
    ''' </summary>
    Dim BotonFamilia(,) As String
    Dim BotonImagen() As System.Drawing.Image
    Dim BotonArticulo(,) As String
    Dim Recorrer As Integer
    Dim Digito As String = "" 'variable para iniciarlizar codigo artículo
    Dim palabra As String = ""
    Dim RecordCount As Integer
    Dim id_producto_cambio As Integer
    Dim id_padre As Integer
    ''' <summary>
    ''' Public, so other code can read or set it on the form instance.
    ''' </summary>
    Public num_tarjeta As String = ""
    Dim caja As TextBox
    Dim promocion As Boolean = False
    Dim consumo As Boolean = False
    Dim ArregloIdArticulo As String
    Dim codigoCortesia As String
    Dim IDPromo As String = ""
    Dim NombreConsumo As String
    Public horaCierreSucursal As String
    Public horaCierreSucursal2 As String
    ''' <summary>
    ''' Booleans start False and the Integer and Decimal fields start at 0 unless given an
    ''' initializer.
    ''' </summary>
    Dim blink As Boolean
    Dim cantidadPromo As Decimal
    Dim CortesiaVenta As String = ""
    Dim UserConsumo As Integer = 0
    Dim UserConsumoSuc As Integer = 0
    ''' <summary>
    ''' A Short starting at 0, public so callers can set it on the instance.
    ''' </summary>
    Public esVentaNoTeBajes As Short = 0
    Public modoAmbiente As String = ""
End Class
