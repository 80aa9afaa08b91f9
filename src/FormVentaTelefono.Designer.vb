<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormVentaTelefono
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents PanelVentaFinal As System.Windows.Forms.Panel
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
    Friend WithEvents ListaImagenes As System.Windows.Forms.ImageList
    Friend WithEvents txtApellido As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTelefono As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnPendiente As System.Windows.Forms.Button
    Friend WithEvents btnVolver As System.Windows.Forms.Button
    Friend WithEvents btnCobrar As System.Windows.Forms.Button
    Friend WithEvents txtEfectivo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtnumInt As System.Windows.Forms.TextBox
    Friend WithEvents txtNumero As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbLocalidad As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtColonia As System.Windows.Forms.TextBox
    Friend WithEvents txtDetalles As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtCP As System.Windows.Forms.TextBox
    Friend WithEvents txtCalle As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents gridColonia As System.Windows.Forms.DataGridView
    Friend WithEvents gridTelefono As System.Windows.Forms.DataGridView
    Friend WithEvents lbIDColonia As System.Windows.Forms.Label
    Friend WithEvents lbIDCliente As System.Windows.Forms.Label
    Friend WithEvents btnLimpiarCliente As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtExtension As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents PanelVentasPendientes As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents imgCerrarVentasPendientes As System.Windows.Forms.PictureBox
    Friend WithEvents panelMuestraVentasPendientes As System.Windows.Forms.Panel
    Friend WithEvents lblD_Venta As System.Windows.Forms.Label
    Friend WithEvents cmbSucursales As System.Windows.Forms.ComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents horaPedido As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnCancelarPendiente As System.Windows.Forms.Button
    Friend WithEvents checkTodoPagado As System.Windows.Forms.CheckBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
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
    Friend WithEvents gridCalles As System.Windows.Forms.DataGridView
    Friend WithEvents lbIDClienteSuc As System.Windows.Forms.Label
    Friend WithEvents lbTipoPago As System.Windows.Forms.Label
End Class
