' Holds the state of the main form: menu items, a sales-projection panel with its grid, timers, a
' background worker, shared helper objects, message flags and sales tables. Public fields such as
' the user ID and code, the pending-items table and the phone and counter sales tables can be read
' and set by other forms through this instance. The constructor only builds the designer controls.
Imports DevComponents.DotNetBar.Controls
Imports System.Threading
Imports MySql.Data.MySqlClient


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TiempoDeProduccionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormProyeccionVentas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormLecturas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormHojaCorte As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripVersion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ConfigurarFreidoraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSHorneados As System.Windows.Forms.ToolStripButton
    Friend WithEvents PnlProyeccionSucursales As System.Windows.Forms.Panel
    Friend WithEvents btnBuscarProySuc As System.Windows.Forms.PictureBox
    Friend WithEvents btnCerrarProySuc As System.Windows.Forms.PictureBox
    Friend WithEvents lblProySuc As System.Windows.Forms.Label
    Friend WithEvents dgvProyeccionSucursales As System.Windows.Forms.DataGridView
    Friend WithEvents timerVentas As System.Windows.Forms.Timer
    Friend WithEvents bgwEspera As System.ComponentModel.BackgroundWorker
    Friend WithEvents tFormUltimoRetiro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tiempoSolicitaPollo As System.Windows.Forms.Timer
    Friend WithEvents PedidoPrevioYExtrasSupervisorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tFormReportePaquetesOperativos As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Each form instance creates its own helper objects when it is constructed, so they exist
    ''' before any event handler runs.
    ''' </summary>
    Public Funciones As ClassFunciones = New ClassFunciones
    Public venta As ClassVenta = New ClassVenta
    Public huella As ClassHuella = New ClassHuella
    Public cliente As ClassCliente = New ClassCliente
    'Usuario y código firmados en FormFirmasUsuarios para FormConfirmarCompra
    Public idUser As String = ""
    Public codigo As String = ""
    Dim cnx As ClassConexion = New ClassConexion
    Public perfil As ClassPerfiles = New ClassPerfiles

    Dim telegram As New ClassTelegram
    Dim bandera As Boolean
    Dim bMsgBaguette As Boolean = False
    Public cajainiciada As Boolean = False
    Public tablaPendientes As DataTable = New DataTable
    Public actualizoCliente As Boolean
    Public finProceso As Boolean = False

    ''' <summary>
    ''' Win32 ShowWindow from user32; used with SW_SHOWNA it shows a window in its current state
    ''' without activating it.
    ''' </summary>
    Private Declare Function ShowWindow Lib "user32" (ByVal handle As IntPtr, _
            ByVal nCmdShow As Integer) As Integer

    ''' <summary>
    ''' Win32 Beep from kernel32: the frequency is in hertz and the duration in milliseconds.
    ''' </summary>
    Declare Function Beep Lib "kernel32" (ByVal soundFrequency As Integer, _
           ByVal soundDuration As Integer) As Integer


    ''' <summary>
    ''' These notifiers are declared WithEvents, so handlers can attach to them with Handles
    ''' clauses.
    ''' </summary>
    Private WithEvents taskbarNotifier1 As New TaskBarNotifier
    Private WithEvents taskrecibidos As New TaskBarNotifier
    Private WithEvents taskbarNotifier3 As New TaskBarNotifier

    ''' <summary>
    ''' The Win32 value of SW_SHOWNA, passed as nCmdShow to ShowWindow.
    ''' </summary>
    Const SW_SHOWNA As Integer = 8

    ''' <summary>
    ''' All of these flags start False and the counter starts at zero for each new form.
    ''' </summary>
    Dim strFreidoras As String = ""
    Private bMsgAceite As Boolean = False
    Private bMsgAceiteUnaVez As Boolean = False
    Private bMsgRetirosTombola As Boolean = False
    Private bMsgRetirosTombola2 As Boolean = False
    Dim bAlarmaPendiente As Boolean = False
    Dim milisegundosSolicitaPollo As Integer = 0

    'generando la logica para que la informacion no desaparezca
    Public dtVentaTelefono As DataTable = New DataTable
    ''' <summary>
    ''' Both tables are public and start empty with no columns, so callers must add columns before
    ''' adding rows.
    ''' </summary>
    Public dtVentaMostrador As DataTable = New DataTable

    ''' <summary>
    ''' Any setup added here must come after InitializeComponent, because the WithEvents controls
    ''' are Nothing until it runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
