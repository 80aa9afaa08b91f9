<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormVentaTelefonoNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The helper objects are created before InitializeComponent, because control events raised
    ''' while the designer code runs already use them.
    ''' </summary>
    Public Sub New()
        cnx = New ClassConexion
        funciones = New ClassFunciones
        ventas = New ClassVenta
        cliente = New ClassCliente
        huella = New ClassHuella
        perfil = New ClassPerfiles
        num_tarjeta = "0"
        InitializeComponent()
    End Sub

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

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Set by BusquedaGrid when a row of one of its lists is chosen, so the text change it makes
    ''' does not open the list again.
    ''' </summary>
    Public busquedaGrid As Boolean
    Dim encontrado As Boolean
    Dim actualizar As Boolean
    Dim registroNuevo As Boolean
    Dim busquedaColonia As Boolean
    Dim codigoCortesia As String = ""
    Dim palabra As String = ""
    Dim Recorrer As Integer
    Dim RecordCount As Integer
    Dim BotonFamilia(,) As String
    Dim tablaClientes As DataTable
    Dim perfil As ClassPerfiles

    ''' <summary>
    ''' A sale needs a platform chosen from the list loaded for the branch.
    ''' </summary>
    Private Function fnValidaSucursalPlataforma() As Boolean
        If cmbPlataformas.SelectedIndex < 0 Then
            ShowMessage.ShowMsg("SELECCIONE LA PLATAFORMA DE LA VENTA, POR FAVOR.", ShowMsgImage.Alert)
            cmbPlataformas.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The grid declares only part of the sale table's columns; the rest are generated when it is
    ''' bound and are hidden here.
    ''' </summary>
    Private Sub sbOcultarColumnasGrid()
        For Each columna As String In {"Cortesia_Promo", "IDUserConsumo", "IDUserConsumoSuc", "EXISTENCIA", "ESPECIAL", "CANTIDADESPECIAL", "CANTIDAD_EXTRA_DETALLE", "ID_DEPENDE_EXTRA", "CANTIDADXTICKET"}
            If DataGridVenta.Columns.Contains(columna) Then DataGridVenta.Columns(columna).Visible = False
        Next
    End Sub

    ''' <summary>
    ''' The order goes to this branch unless "Enviar a Suc" is checked; then the branch chosen (or
    ''' taken from the colony's postal code) stays.
    ''' </summary>
    Public Sub llenarSucursalQueCorresponde()
        If Not ckbSucursales.Checked Then cmbSucursales.SelectedValue = IDSucursal
    End Sub

    Public Sub sbActualizarCmbPlataforma(ByVal id_plataforma As Integer)
        cmbPlataformas.SelectedValue = id_plataforma
    End Sub

    Private Sub CortesiaPromo()
        panelCortesias.Visible = False
        panelModal(True)
    End Sub

    Private Sub TimerCreaPendientes_Tick(sender As Object, e As EventArgs) Handles TimerCreaPendientes.Tick
        crearVentasPendientes()
    End Sub

    Private Sub BtnApartado_Click(sender As Object, e As EventArgs) Handles BtnApartado.Click
        FormPedidosEspeciales.Show()
    End Sub

    Private Sub btnLimpiaLista_Click(sender As Object, e As EventArgs) Handles btnLimpiaLista.Click
        Try
            DataGridVenta.DataSource = ventas.VentaTable
            ventas.VentaTable.Rows.Clear()
            sbOcultarColumnasGrid()
            CalcularTotalVenta()
            txtTotalVenta.Text = "0.00"
            FormPagoVenta.limpiarDatosPago()
            MostrarBotonesFamilia(0)
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnLimpiaLista_Click")
        End Try
    End Sub

    Private Sub checkHora_CheckedChanged(sender As Object, e As EventArgs) Handles checkHora.CheckedChanged
        panelHora.Enabled = checkHora.Checked
        If checkHora.Checked Then txtHora.Focus()
    End Sub

    Private Sub ckbSucursales_CheckedChanged(sender As Object, e As EventArgs) Handles ckbSucursales.CheckedChanged
        llenarSucursalQueCorresponde()
    End Sub

    ''' <summary>
    ''' Platforms above 2 are delivery platforms, which bring their own delivery.
    ''' </summary>
    Private Sub cmbPlataformas_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbPlataformas.SelectedValueChanged
        Try
            If abortaChange Or cmbPlataformas.SelectedIndex < 0 Then Exit Sub
            chkRappi.Checked = CInt(cmbPlataformas.SelectedValue) > 2
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "cmbPlataformas_SelectedValueChanged")
        End Try
    End Sub

    Private Sub DataGridVenta_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridVenta.CellClick
        Dim cambio As Boolean = False
        Dim totalPromo As Decimal = 0
        Dim id_articulo As Integer
        Try
            If e.RowIndex = -1 Then Exit Sub
            id_producto_cambio = 0
            id_padre = 0
            Dim fila As DataGridViewRow = DataGridVenta.Rows(e.RowIndex)
            If fila.Cells(0).Value.ToString() = "" Then
                ' A component row: offer the articles it can be changed for.
                If fila.Cells(1).Value.ToString() <> "" AndAlso fila.Cells(1).Value > 0 Then
                    id_articulo = fila.Cells(2).Value
                    id_padre = fila.Cells(7).Value
                    IDPromo = fila.Cells(12).Value.ToString()
                    If fila.Cells(8).Value.ToString() <> "" Then
                        id_articulo = fila.Cells(8).Value
                        id_producto_cambio = fila.Cells(2).Value
                        cambio = True
                    Else
                        id_producto_cambio = id_articulo
                    End If
                    promocion = (fila.Cells(11).Value = 1)
                    CrearBotonesArticulos(id_articulo, id_padre, promocion, cambio)
                Else
                    MostrarBotonesFamilia(0)
                End If
            Else
                ' A promotion row: offer its articles while fewer than its quantity are chosen.
                cantidadPromo = fila.Cells(0).Value
                id_articulo = fila.Cells(2).Value
                If fila.Cells(11).Value = 1 Then Exit Sub
                For i As Integer = 0 To DataGridVenta.RowCount - 1
                    If id_articulo = DataGridVenta.Rows(i).Cells(7).Value And DataGridVenta.Rows(i).Cells(11).Value = 1 Then
                        totalPromo += DataGridVenta.Rows(i).Cells(0).Value
                    End If
                Next
                If cantidadPromo > totalPromo Then
                    CrearBotonesPromocion(id_articulo)
                    If PanelArticulos.Controls.Count > 0 Then id_padre = fila.Cells(7).Value
                Else
                    MostrarBotonesFamilia(0)
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataGridVenta_CellClick")
        End Try
    End Sub

    ''' <summary>
    ''' Deleting text from a found customer's data marks the record for update, as typing does in
    ''' the KeyPress handlers.
    ''' </summary>
    Private Sub DatosCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTelefono.KeyDown, txtExtension.KeyDown, txtNombre.KeyDown, txtApellido.KeyDown,
        txtCalle.KeyDown, txtNumero.KeyDown, txtnumInt.KeyDown, txtColonia.KeyDown, txtDetalles.KeyDown, txtComentarios.KeyDown
        If (e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back) And encontrado = True And Trim(lbIDCliente.Text) <> "" Then
            actualizar = True
        End If
    End Sub

    Private Sub txtDetalles_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDetalles.KeyPress, txtComentarios.KeyPress
        funciones.SinComillas(CType(sender, TextBox).Text, e)
        If Char.IsLetterOrDigit(e.KeyChar) And encontrado = True And Trim(lbIDCliente.Text) <> "" Then
            actualizar = True
        End If
    End Sub

    Private Sub txtMotivoCortesia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMotivoCortesia.KeyPress, txtObservacion.KeyPress
        funciones.SinComillas(CType(sender, TextBox).Text, e)
    End Sub

    ''' <summary>
    ''' Leaving a typed phone number searches the customer, as Enter does.
    ''' </summary>
    Private Sub txtTelefono_Leave(sender As Object, e As EventArgs) Handles txtTelefono.Leave
        If Trim(lbIDCliente.Text) = "" And Not registroNuevo And Trim(txtTelefono.Text).Length >= 6 Then
            BusquedaCliente(cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'OPERATIVO COMO REPARTIDOR';"))
        End If
    End Sub

End Class
