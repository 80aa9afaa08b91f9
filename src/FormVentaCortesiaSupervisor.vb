' Holds the designer-managed half of a Windows Forms screen and the form's working state. It
' declares the panels, buttons, text boxes, the sale grid with its typed columns and an image
' list, plus helper objects and scalar fields that the rest of the partial class shares. The
' constructor calls InitializeComponent, which by the designer convention creates and places the
' controls. Until it runs, every control field is Nothing, so nothing may touch them before
' construction finishes. Dispose releases the designer's component container and then hands off to
' the base form.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports Gma.QrCodeNet.Encoding
Imports MySql.Data.MySqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FormVentaCortesiaSupervisor
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Form's Dispose run even when disposing the container
        ' throws, so the window handle and child controls are still released.
        Try
            ' The container is disposed only on an explicit Dispose (disposing is True), not from
            ' finalization, where other managed objects may already be gone. The Nothing check
            ' covers a form whose designer code created no container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class attach to these controls. Assigning a
    ''' different instance to a field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents panelListaVenta As System.Windows.Forms.Panel
    Friend WithEvents PanelSaldoVenta As System.Windows.Forms.Panel
    Friend WithEvents PanelBotonesArribaAbajo As System.Windows.Forms.Panel
    Friend WithEvents txtTotalVenta As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents btnUltimo As System.Windows.Forms.Button
    Friend WithEvents btnAgrega As System.Windows.Forms.Button
    Friend WithEvents btnArriba As System.Windows.Forms.Button
    Friend WithEvents btnAbajo As System.Windows.Forms.Button
    Friend WithEvents btnPrimero As System.Windows.Forms.Button
    Friend WithEvents DataGridVenta As System.Windows.Forms.DataGridView
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents btnLimpiar As System.Windows.Forms.Button
    Friend WithEvents btnCerrarSesion As System.Windows.Forms.Button
    Friend WithEvents btnElimina As System.Windows.Forms.Button
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents PanelVentaFinal As System.Windows.Forms.Panel
    Friend WithEvents lbIDCliente As System.Windows.Forms.Label
    Friend WithEvents PanelArticulosGral As System.Windows.Forms.Panel
    Friend WithEvents lbTipoVenta As System.Windows.Forms.Label
    Friend WithEvents ListaImagenes As System.Windows.Forms.ImageList
    Friend WithEvents btnInicio As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LineShape4 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lbTitulo As System.Windows.Forms.Label
    Friend WithEvents panelArticulos As System.Windows.Forms.Panel
    Friend WithEvents lbIDClienteSuc As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents cmbSucursales As System.Windows.Forms.ComboBox
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents btnCliente As System.Windows.Forms.Button
    Friend WithEvents btnContinuar As System.Windows.Forms.Button
    ''' <summary>
    ''' Typed grid column objects let code refer to a column through its field rather than a
    ''' hard-coded index or name string.
    ''' </summary>
    Friend WithEvents Cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cantidad_extra As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents txtObservacion As System.Windows.Forms.TextBox
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMotivo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label

    ''' <summary>
    ''' These helper objects are created by field initializers, which run before the constructor
    ''' body. They therefore already exist when InitializeComponent runs, and each form instance
    ''' gets its own copies.
    ''' </summary>
    Dim cnx As New ClassConexion ' Conexion de la base
    Dim funciones As New ClassFunciones
    Dim ventas As New ClassVenta
    Dim cliente As New ClassCliente
    ''' <summary>
    ''' Only the Button most recently assigned to BOTON raises events into its Handles BOTON
    ''' handlers. Reassigning the field detaches the previous button from those handlers.
    ''' </summary>
    Dim WithEvents BOTON As Button

    ''' <summary>
    ''' These arrays have no bounds yet and stay Nothing until dimensioned, so reading them before a
    ''' ReDim throws.
    ''' </summary>
    Dim BotonFamilia(,) As String ' Almacena los valores de los botones de familia
    Dim BotonImagen() As Image
    Dim BotonArticulo(,) As String

    Dim Recorrer As Integer 'Sirve para Recorrer arreglos 
    ''' <summary>
    ''' Starting these as empty strings rather than Nothing lets concatenation and comparisons work
    ''' without null checks.
    ''' </summary>
    Dim Digito As String = "" 'Recoje el Digito del Teclado
    Dim palabra As String = ""
    Dim RecordCount As Integer
    Dim id_producto_cambio As Integer
    ''' <summary>
    ''' Public fields can be set by the code that creates the form before it is shown. num_tarjeta
    ''' defaults to an empty string.
    ''' </summary>
    Public num_tarjeta As String = ""
    Dim caja As TextBox
    Dim id_padre As Integer
    ''' <summary>
    ''' Both flags start False and keep their value for the life of this form instance unless code
    ''' resets them.
    ''' </summary>
    Dim promocion As Boolean = False
    Dim consumo As Boolean = False
    Dim ArregloIdArticulo As String
    Dim codigoCortesia As String
    Dim IDPromo As String = ""
    Public horaCierreSucursal As String
    Public horaCierreSucursal2 As String
    Dim blink As Boolean
    ''' <summary>
    ''' As a Decimal, cantidadPromo starts at 0 and keeps fractional quantities exact, with no
    ''' binary rounding.
    ''' </summary>
    Dim cantidadPromo As Decimal

    ''' <summary>
    ''' InitializeComponent must stay the first statement here. Any setup added to the constructor
    ''' that reads a control field belongs after it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
