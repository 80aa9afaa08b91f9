<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormVenta
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents panelCarrucel As System.Windows.Forms.Panel
    Friend WithEvents panelBotonesMenu As System.Windows.Forms.Panel
    Friend WithEvents panelListaVenta As System.Windows.Forms.Panel
    Friend WithEvents PanelSaldoVenta As System.Windows.Forms.Panel
    Friend WithEvents PanelBotonesArribaAbajo As System.Windows.Forms.Panel
    Friend WithEvents btnRecorrerDer As System.Windows.Forms.Button
    Friend WithEvents btnRecorrerIzq As System.Windows.Forms.Button
    Friend WithEvents txtTotalVenta As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents btnUltimo As System.Windows.Forms.Button
    Friend WithEvents btnAgrega As System.Windows.Forms.Button
    Friend WithEvents btnArriba As System.Windows.Forms.Button
    Friend WithEvents btnAbajo As System.Windows.Forms.Button
    Friend WithEvents btnPrimero As System.Windows.Forms.Button
    Friend WithEvents DataGridVenta As System.Windows.Forms.DataGridView
    Friend WithEvents btn0 As System.Windows.Forms.Button
    Friend WithEvents btn9 As System.Windows.Forms.Button
    Friend WithEvents btn8 As System.Windows.Forms.Button
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btn7 As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btn5 As System.Windows.Forms.Button
    Friend WithEvents btn6 As System.Windows.Forms.Button
    Friend WithEvents btn4 As System.Windows.Forms.Button
    Friend WithEvents btn3 As System.Windows.Forms.Button
    Friend WithEvents btn2 As System.Windows.Forms.Button
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents btnLimpiar As System.Windows.Forms.Button
    Friend WithEvents btnCerrarCaja As System.Windows.Forms.Button
    Friend WithEvents btnCortesias As System.Windows.Forms.Button
    Friend WithEvents btnRetiroCaja As System.Windows.Forms.Button
    Friend WithEvents btnConsumos As System.Windows.Forms.Button
    Friend WithEvents btnPromociones As System.Windows.Forms.Button
    Friend WithEvents btnBuscaVenta As System.Windows.Forms.Button
    Friend WithEvents btnPuntos As System.Windows.Forms.Button
    Friend WithEvents btnPagar As System.Windows.Forms.Button
    Friend WithEvents btnElimina As System.Windows.Forms.Button
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents PanelBotones As System.Windows.Forms.Panel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button41 As System.Windows.Forms.Button
    Friend WithEvents Button35 As System.Windows.Forms.Button
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents PanelTotalVenta As System.Windows.Forms.Panel
    Friend WithEvents txtEfectivo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnAplicaPuntos As System.Windows.Forms.Button
    Friend WithEvents lblFeria As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalVenta As System.Windows.Forms.TextBox
    Friend WithEvents btnVolver As System.Windows.Forms.Button
    Friend WithEvents btnCobrar As System.Windows.Forms.Button
    Friend WithEvents txtPuntosGenerados As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPuntosGastados As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents txtTarjetaPuntos As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents txtSaldo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelVentaFinal As System.Windows.Forms.Panel
    Friend WithEvents lbIDCliente As System.Windows.Forms.Label
    Friend WithEvents lbIDTarjeta As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents panelConsultaPuntos As System.Windows.Forms.Panel
    Friend WithEvents fechaAltaPuntos As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtSaldoActual As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtClientePuntos As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents btnConsultaPuntos As System.Windows.Forms.Button
    Friend WithEvents txtNumTarjeta As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents closeConsultaPuntos As System.Windows.Forms.PictureBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents closeConsultaVenta As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtFolio As System.Windows.Forms.TextBox
    Friend WithEvents btnBuscaFolio As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtClienteVenta As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtNtarjeta As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnReimprimir As System.Windows.Forms.Button
    Friend WithEvents btnCancelaVenta As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtTotalVentaR As System.Windows.Forms.TextBox
    Friend WithEvents txtPGastados As System.Windows.Forms.TextBox
    Friend WithEvents txtPGenerados As System.Windows.Forms.TextBox
    Friend WithEvents panelConsulta As System.Windows.Forms.Panel
    Friend WithEvents btnOkPuntos As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtSucursalPuntos As System.Windows.Forms.TextBox
    Friend WithEvents PanelArticulos As System.Windows.Forms.Panel
    Friend WithEvents PanelPideConsumo As System.Windows.Forms.Panel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents btnAgregaConsumo As System.Windows.Forms.Button
    Friend WithEvents txtNombreConsumo As System.Windows.Forms.TextBox
    Friend WithEvents lbIDCambio As System.Windows.Forms.Label
    Friend WithEvents lbIDArticulo As System.Windows.Forms.Label
    Friend WithEvents lbArticulo As System.Windows.Forms.Label
    Friend WithEvents btnCancelarConsumo As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lbTipoVenta As System.Windows.Forms.Label
    Friend WithEvents panelCortesias As System.Windows.Forms.Panel
    Friend WithEvents btnCancelarCortesía As System.Windows.Forms.Button
    Friend WithEvents btnAplicaCortesia As System.Windows.Forms.Button
    Friend WithEvents txtFolioCortesia As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents panel9 As System.Windows.Forms.Panel
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents imgCerrarCortesia As System.Windows.Forms.PictureBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents imgCerrarClienteConsumo As System.Windows.Forms.PictureBox
    Friend WithEvents txtMotivo As System.Windows.Forms.RichTextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSupervisor As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSConsumo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSBucarFolio As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSRetiro As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSCortesia As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSCerrarCaja As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtTipoVenta As System.Windows.Forms.TextBox
    Friend WithEvents lbFolio As System.Windows.Forms.Label
    Friend WithEvents txtAutoriza As System.Windows.Forms.TextBox
    Friend WithEvents txtPara As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents btnAltaTarjeta As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents panelBotonesSupervisor As System.Windows.Forms.Panel
    Friend WithEvents btnSigSupervisor As System.Windows.Forms.Button
    Friend WithEvents btnAntSupervisor As System.Windows.Forms.Button
    Friend WithEvents ListaImagenes As System.Windows.Forms.ImageList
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
    Friend WithEvents lbIDClienteSuc As System.Windows.Forms.Label
    Friend WithEvents lbIDTarjetaPuntosSuc As System.Windows.Forms.Label
    Friend WithEvents lbTipoPago As System.Windows.Forms.Label

End Class
