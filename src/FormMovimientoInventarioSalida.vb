' Designer-generated part of a Windows Forms form that owns a component container released when
' the form is disposed. It declares four data grid columns for event binding, plus per-instance
' helper objects, data tables, flags and counters.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormMovimientoInventarioSalida
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form still releases its own resources even if
        ' disposing the container throws.
        Try
            ' The container is disposed only on explicit disposal, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MAXIMOAUTOMATICO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PORCENTAJEEXTRA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID_UsuarioMaximo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CANTIDADREAL As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Field initializers run before the constructor body, so each new form gets its own helper
    ''' instances before InitializeComponent.
    ''' </summary>
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Dim inventario As New ClassInventario
    Dim perfil As New ClassPerfiles
    Dim Pedido As New ClassPedidoAutomaticoNuevo
    Dim PedidoAutomatico As New ClassPedido
    Dim existe As Boolean = False
    Dim PedidosAutomatico As Integer = 0
    Dim correo As New ClassCorreoSucesos
    Private sendPedido As Threading.Thread
    Private NumeroPedidos As Integer = 0
    Dim contadorInvFisico As Integer = 0
    ''' <summary>
    ''' Public tables start empty with no columns.
    ''' </summary>
    Public DTListaArticulos As New DataTable
    Public DTListaArticulosDif As New DataTable
    Public DTIventarioFinal As New DataTable
    Dim fechaLocal As String = ""
    Public abortachange As Boolean = False
    Private iIntentosMax As Integer = 0
    Dim id_usuarioautorizo As Integer
    Dim verificapedidoalmacen As Integer

    ''' <summary>
    ''' InitializeComponent must run before any designer control is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
