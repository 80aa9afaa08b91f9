Imports DevComponents.DotNetBar
Imports MySql.Data.MySqlClient
Imports System.Text.RegularExpressions

Partial Public Class FormVentaTelefonoNew
    Inherits System.Windows.Forms.Form

    ' Imágenes (array) que estarán contenidoo los botones 
    Private BotonImagen() As Image
    ' Información (información) que estarán contenidoo los botones 
    Private BotonArticulo(,) As String

    ''' <summary>
    ''' Public and filled in by other code; cobrarVentaTelefono copies it onto ventas before
    ''' charging a pending phone sale.
    ''' </summary>
    Public modoAmbiente As String

    ''' <summary>
    ''' Procedimiento para realización de cobro en ventas enviadas a telefono
    ''' </summary>
    ''' <param name="totalEfectivo">Monto pagado en efectivo</param>
    Public Sub cobrarVentaTelefono(ByVal totalEfectivo As Decimal, ByVal operacion As String, Optional ByVal fechatmp As String = "")
        ' Both customer ids come from datosCliente in either branch and are also written back to
        ' the customer labels.
        Dim idCliente As String = ""
        Dim idClienteSuc As String = ""
        ' The three points-card values stay empty for a pending phone sale. They are filled from
        ' the customer's active tarjetapuntos row only when a new sale is charged.
        Dim tarjeta As String
        Dim numero As String
        Dim sucursal_tarjeta As String
        Dim cliente_tarjeta As Boolean
        Dim lista As New ArrayList
        Dim idRemoto As String
        Dim codigoOut As String
        ' Becomes 1 when checkHora is checked. Only the pending-sale branch passes it on; the
        ' new-sale branch always sends 0.
        Dim descuento As Integer
        Dim direccion As String
        ' Stays 0 unless the sale is a consumption, which switches it to 1.
        Dim idTipoPago As Integer = 0
        tarjeta = ""
        numero = ""
        sucursal_tarjeta = ""
        cliente_tarjeta = False
        idRemoto = ""
        codigoOut = ""
        descuento = 0
        Dim respuestaWS As String = ""

        Try
            respuestaWS = cnx.DevolverCAMPO(Me.Name, "SELECT ID_PLATAFORMA FROM PLATAFORMA WHERE ID_PLATAFORMA NOT IN(0,1,2,7,8) AND ID_PLATAFORMA = " & cmbPlataformas.SelectedValue & " LIMIT 1;")

            ' The pending sale is checked twice before anything is charged: first whether it is
            ' already charged (cobrado=1), then whether it is cancelled (cobrado=0, status=0).
            ' Each early exit re-enables btnCobrar so the operator can act again.
            If cnx.devolverRegistro(Me.Name, "select id_venta from ventatmp where id_venta='" + Trim(lblD_Venta.Text) + "' and id_sucursal='" + Trim(lbIDVentaSuc.Text) + "' and cobrado=1;") = True Then
                ShowMessage.ShowMsg("LA VENTA PENDIENTE CON FOLIO " + Trim(lblD_Venta.Text) + " YA SE HA COBRADO.", ShowMsgImage.Alert)
                btnCobrar.Enabled = True
                Exit Sub
            ElseIf cnx.devolverRegistro(Me.Name, "select id_venta from ventatmp where id_venta='" + Trim(lblD_Venta.Text) + "' and id_sucursal='" + Trim(lbIDVentaSuc.Text) + "' and cobrado=0 and status=0;") = True Then
                ShowMessage.ShowMsg("LA VENTA PENDIENTE CON FOLIO " + Trim(lblD_Venta.Text) + " YA HA SIDO CANCELADA.", ShowMsgImage.Critical)
                btnCobrar.Enabled = True
                Exit Sub
            End If
            ' lista is emptied before datosCliente replaces it in either branch.
            lista.Clear()

            ' A consumption forces sale type 3. lbTipoVenta is later passed through CInt, so it
            ' must always hold a number.
            If consumo = True Then
                idTipoPago = 1
                lbTipoVenta.Text = "3"
            End If

            ' A sale with a remote customer id but no local one is treated as a remote-customer
            ' payment. This makes the pending-sale branch read the remote id, codigoout and app
            ' log from ventatmp.
            If Trim(lbIDCliente.Text) = "" And Trim(lbl_IDClienteremoto.Text) <> "" Then
                cliente_tarjeta = True
            End If

            If checkHora.Checked = True Then
                descuento = 1
            Else
                descuento = 0
            End If

            ' A loaded folio in lblD_Venta means a pending phone sale is being charged. An empty
            ' folio means the sale in the grid is charged directly.
            If Not Trim(lblD_Venta.Text) = "" Then
                With ventas
                    'Folio de Venta y Sucursal Telefono
                    .id_venta = Trim(lblD_Venta.Text)
                    .id_ventasucursal = Trim(lbIDVentaSuc.Text)
                    .modoAmbiente = modoAmbiente

                    'Obtener el ID_REMOTO y los datos del pago del cliente remoto
                    If cliente_tarjeta = True Then
                        idRemoto = cnx.DevolverCAMPO(Me.Name, "Select id_remoto from ventatmp where id_venta = " & .id_venta & " and id_sucursal = " & .id_ventasucursal)
                        codigoOut = cnx.DevolverCAMPO(Me.Name, "Select codigoout from ventatmpdetallepago where id_ventatmp = " & .id_venta & " and id_ventatmpsucursal = " & .id_ventasucursal)

                        ' This overwrites the operacion argument whenever the customer is remote.
                        ' If LOG_APP is empty, the caller's value is replaced by an empty string;
                        ' if it holds "X", operacion becomes "APROBACIÓN STRIPE: X".
                        operacion = cnx.DevolverCAMPO(Me.Name, "Select LOG_APP from ventatmpdetallepago where id_ventatmp = " & .id_venta & " and id_ventatmpsucursal = " & .id_ventasucursal)
                        If operacion <> "" Then
                            operacion = "APROBACIÓN STRIPE: " + operacion
                        End If
                    End If

                    'Obtener id cliente y colonia
                    lista = datosCliente()

                    ' datosCliente must return at least two items (customer id, then its branch).
                    ' With fewer, the indexing throws and the catch below reports the failure.
                    lbIDCliente.Text = lista(0)
                    idCliente = lbIDCliente.Text
                    lbIDClienteSuc.Text = lista(1)
                    idClienteSuc = lbIDClienteSuc.Text

                    ' Only rows with a remote customer yield an address, so for local customers
                    ' direccion is passed as whatever DevolverCAMPO returns for no row.
                    direccion = cnx.DevolverCAMPO(Me.Name, "Select direccion from ventatmp where id_venta = " & lblD_Venta.Text & " and id_sucursal = " & lbIDVentaSuc.Text & " and id_clienteremoto is not null")

                    ' The web-sale flag is True only when lbl_ID_VentaWeb is neither empty nor
                    ' "0". For example, "0" gives False and "154" gives True. The three zero
                    ' amounts follow the cash total.
                    If .CobrarVenta(idTipoPago, tarjeta, numero, sucursal_tarjeta, idCliente, idClienteSuc, Trim(txtNombre.Text) + " " + Trim(txtApellido.Text), txtTotalVenta.Text, totalEfectivo, 0, 0, 0, CInt(lbTipoVenta.Text), operacion, DataGridVenta, Me.Name, 0, False, cliente_tarjeta, direccion, "", fechatmp, idRemoto, codigoOut, descuento, chkRappi.Checked, cmbPlataformas.SelectedValue, lbl_ID_VentaWeb.Text, lbl_ESVENTAAPP.Text, IIf(lbl_ID_VentaWeb.Text <> "" And lbl_ID_VentaWeb.Text <> "0", True, False), txt_ComisionTarjeta.Text) = True Then
                        ' This must follow a successful CobrarVenta, because FolioConfirmacion is
                        ' read from ventas after the charge to link the pending record to the new
                        ' sale.
                        .ActualizarVentaPendiente("VENTA", .FolioConfirmacion, IDSucursal, "VENTA PENDIENTE COBRADA.")

                        'GUARDA LA COLONIA PARA REGISTRO.
                        .ventaColonia(.FolioConfirmacion, IDSucursal, Trim(lbIDColonia.Text), Trim(lbIDColSuc.Text))

                        ' The form is cleared only on success. When CobrarVenta returns False,
                        ' every field and the grid keep their data and no message is shown here.
                        Call Limpiar(False)
                        Call limpiaDatosCliente()
                    End If
                End With
            Else
                ' A direct sale looks up the customer's active points card (status=1) with three
                ' separate queries on the same filter. If the customer has no such card, whatever
                ' DevolverCAMPO returns for no row is passed to CobrarVenta.
                lista = datosCliente()

                lbIDCliente.Text = lista(0)
                idCliente = lbIDCliente.Text

                lbIDClienteSuc.Text = lista(1)
                idClienteSuc = lbIDClienteSuc.Text

                tarjeta = cnx.DevolverCAMPO(Me.Name, "Select id_tarjetapuntos From tarjetapuntos Where id_cliente = " & idCliente & " And id_clientesucursal = " & idClienteSuc & " And status = 1")
                sucursal_tarjeta = cnx.DevolverCAMPO(Me.Name, "Select id_sucursal From tarjetapuntos Where id_cliente = " & idCliente & " And id_clientesucursal = " & idClienteSuc & " And status = 1")
                numero = cnx.DevolverCAMPO(Me.Name, "Select numero From tarjetapuntos Where id_cliente = " & idCliente & " And id_clientesucursal = " & idClienteSuc & " And status = 1")

                With ventas
                    ' The remote-customer arguments are fixed here: False for cliente_tarjeta,
                    ' empty remote id, code, address and date, and descuento 0.
                    If .CobrarVenta(idTipoPago, tarjeta, numero, sucursal_tarjeta, idCliente, idClienteSuc, Trim(txtNombre.Text) + " " + Trim(txtApellido.Text), txtTotalVenta.Text, totalEfectivo, 0, 0, 0, CInt(lbTipoVenta.Text), operacion, DataGridVenta, Me.Name, 0, False, False, "", "", "", "", "", 0, chkRappi.Checked, cmbPlataformas.SelectedValue, lbl_ID_VentaWeb.Text, lbl_ESVENTAAPP.Text, IIf(lbl_ID_VentaWeb.Text <> "" And lbl_ID_VentaWeb.Text <> "0", True, False), txt_ComisionTarjeta.Text) = True Then
                        ventas.ventaColonia(ventas.FolioConfirmacion, IDSucursal, Trim(lbIDColonia.Text), Trim(lbIDColSuc.Text))

                        Call Limpiar(False)
                        Call limpiaDatosCliente()
                    End If
                End With

                ' The pending list is emptied in this branch whether or not the charge succeeded.
                tablaPendientes.Rows.Clear()
            End If
        Catch ex As Exception
            ' Any exception, including a non-numeric lbTipoVenta or a short lista, ends here. It
            ' is logged and btnCobrar is re-enabled.
            cnx.Log(ex.Message, Me.Name, "cobrarVentaTelefono()")
            ShowMessage.ShowMsg("NO SE PUDO COBRAR LA VENTA. VERIFIQUE E INTENTE DE NUEVO.", ShowMsgImage.Critical)
            btnCobrar.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' If a pending sale is loaded, the sale and the payment data are cleared before the folio
    ''' dialog opens modally, so the dialog starts from an empty sale.
    ''' </summary>
    Private Sub btnBuscaVenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscaVenta.Click
        Try
            If Trim(lblD_Venta.Text).Length > 0 And Trim(lbIDVentaSuc.Text).Length > 0 Then
                Limpiar(False)
                FormPagoVenta.limpiarDatosPago()
            End If

            FormCancelarFolioVenta.ShowDialog()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "BotonBuscaVenta_Click")
        End Try
    End Sub

    Private Sub EliminaPuntosLista(ByVal numero As Integer)
        Try
            ' The loop walks backwards so that removing a row does not shift the indexes still to
            ' be visited. A row whose COMPUESTO value is null throws here, and then the total is
            ' not recalculated.
            For w As Integer = DataGridVenta.Rows.Count - 1 To 0 Step -1
                If DataGridVenta.Rows(w).Cells("COMPUESTO").Value.ToString = "puntos" Then
                    DataGridVenta.Rows.RemoveAt(w)
                End If
            Next
            ' Recalculated once after all "puntos" rows are gone.
            CalcularTotalVenta()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "EliminaPuntosLista()")
        End Try
    End Sub

    ''' <summary>
    ''' CONSULTA PUNTOS DEL CLIENTE
    ''' </summary>
    Private Sub btnConsultaPuntos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsultaPuntos.Click
        ' A card number is checked first against cancelled cards (status=0), then against active
        ' ones (status=1). Only a number matching neither offers registration.
        Dim bandera As Boolean = False
        Try
            If Trim(txtNumTarjeta.Text) <> "" Then
                bandera = cnx.devolverRegistro("FormVenta", "select id_tarjetapuntos from tarjetapuntos where numero='" + MySqlHelper.EscapeString(Trim(txtNumTarjeta.Text)) + "' and status=0")
                If bandera = True Then
                    funciones.RecorrerControles(panelConsultaPuntos, False)
                    txtNumTarjeta.Focus()
                    ShowMessage.ShowMsg("LA TARJETA DE PUNTOS HA SIDO CANCELADA.", ShowMsgImage.Info)
                    Exit Sub
                Else
                    bandera = cnx.devolverRegistro(Me.Name, "SELECT id_tarjetapuntos FROM tarjetapuntos WHERE numero='" + MySqlHelper.EscapeString(Trim(txtNumTarjeta.Text)) + "' AND status=1;")

                    If bandera = True Then
                        With ventas
                            ' The card's owner, balance, registration date and branch are copied
                            ' only when BuscarTarjeta returns True.
                            If ventas.BuscarTarjeta(Trim(txtNumTarjeta.Text)) Then
                                txtClientePuntos.Text = .sNOMBRE
                                txtSaldoActual.Text = .dSALDO
                                fechaAltaPuntos.Text = .fechaAltaTarjeta
                                txtSucursalPuntos.Text = .sSUCURSALTARJETA
                            End If
                        End With

                        ' The card already exists, so registering it is blocked.
                        btnAltaTarjeta.Enabled = False
                    Else
                        ' Yes runs the registration handler with the same sender; No disables
                        ' registration and resets the panel. Either way the registration date
                        ' shows the current time.
                        If ShowMessage.ShowMsg("EL NÚMERO DE TARJETA NO SE ENCONTRÓ.", "¿DESEA DARLO DE ALTA?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                            Call btnAltaTarjeta_Click(sender, e)
                        Else
                            btnAltaTarjeta.Enabled = False
                            funciones.RecorrerControles(panelConsultaPuntos, False)
                        End If
                        fechaAltaPuntos.Text = Now()
                    End If
                End If
            Else
                ShowMessage.ShowMsg("EL CAMPO DEL NÚMERO DE TARJETA ES OBLIGATORIO")
                funciones.RecorrerControles(panelConsultaPuntos, False)
                fechaAltaPuntos.Text = Now()
            End If
            txtNumTarjeta.Focus()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnConsultaPuntos_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Closing the panel and OK do the same thing: hide it and reset its controls.
    ''' </summary>
    Private Sub cerrarConsultaPuntos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closeConsultaPuntos.Click
        panelConsultaPuntos.Visible = False
        funciones.RecorrerControles(panelConsultaPuntos, False)
    End Sub

    Private Sub btnOkPuntos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOkPuntos.Click
        panelConsultaPuntos.Visible = False
        funciones.RecorrerControles(panelConsultaPuntos, False)
    End Sub

    ''' <summary>
    ''' Enter runs the same lookup as the button, through PerformClick.
    ''' </summary>
    Private Sub txtNumTarjeta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNumTarjeta.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnConsultaPuntos.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Before promotions are shown, a loaded pending sale is cleared, the consumption panel is
    ''' closed, and the final-sale panel is left if the grid is still editable.
    ''' </summary>
    Private Sub btnPromociones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPromociones.Click
        Try
            If Trim(lblD_Venta.Text).Length > 0 And Trim(lbIDVentaSuc.Text).Length > 0 Then
                Limpiar(False)
                FormPagoVenta.limpiarDatosPago()
            End If

            If PanelPideConsumo.Visible = True Then
                Call mostrarOcultarPanelConsumo(0, 0, Nothing, False)
            End If

            If PanelVentaFinal.Visible = True And DataGridVenta.Enabled = True Then
                Call btnVolver_Click(sender, e)
            End If

            promocion = True

            ' Clears the change and parent context that DataGridVenta_CellClick may have left from
            ' a component row, so the buttons shown next start from no selected row.
            id_producto_cambio = 0
            id_padre = 0

            Call CrearBotonesPromocion()
            panelArticulosGral.Visible = True
            panelArticulosGral.BringToFront()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnPromociones_Click")
        End Try
    End Sub

    ''' <summary>
    ''' MUESTRA EL PANEL DE LISTA DE PRODUCTOS DE CONSUMO.
    ''' </summary>
    Private Sub btnConsumos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsumos.Click
        Try
            Dim TurnoActual As TimeSpan
            Dim HoraActual As TimeSpan
            Dim respuesta As Boolean
            Dim id_familia As Integer

            ' Platform ids above 2 are the same delivery platforms that check chkRappi.
            ' Consumptions are refused for them.
            If cmbPlataformas.SelectedValue > 2 Then
                ShowMessage.ShowMsg("LOS CONSUMOS NO PUEDEN ESTAR MARCADAS COMO PLATAFORMA, FAVOR DE VERIFICAR...", ShowMsgImage.Alert, "ASADERO DEMO")
                Exit Sub
            End If

            ' The limit and the current time both come from the database server and are parsed as
            ' TimeSpan. With a limit of 17:00:00 and a server time of 17:00:00, capture is already
            ' refused. A missing or unparsable value throws and is only logged.
            TurnoActual = TimeSpan.Parse(cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'HORARIO LIMITE CONSUMOS';"))
            HoraActual = TimeSpan.Parse(cnx.DevolverCAMPO(Me.Name, "SELECT CONCAT(TIME(NOW())) HORA;"))

            If HoraActual >= TurnoActual Then
                ShowMessage.ShowMsg("NO SE PUEDEN CAPTURAR CONSUMOS DESPUES DE LAS " & TurnoActual.ToString & " HORAS", ShowMsgImage.Critical)
                Exit Sub
            End If

            If panelCortesias.Visible = True Then
                Call Limpiar(False)
            End If

            ' A sale already in progress is discarded only after confirmation. If the answer is
            ' No, the mode does not change, but the articles panel below is still shown.
            If DataGridVenta.RowCount > 0 And consumo = False Then
                respuesta = (ShowMessage.ShowMsg("SE BORRARÁ LA VENTA EN PROCESO", "¿DESEA CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes)
                If respuesta Then
                    Call Limpiar(False)
                    FormPagoVenta.limpiarDatosPago()

                    consumo = True
                    lbTitulo.Text = "PRODUCTOS DE CONSUMO"

                    ' The family is first checked for existence and then fetched. With no active
                    ' consumption family, no buttons are built, yet consumption mode and sale type
                    ' 3 are still set.
                    respuesta = cnx.devolverRegistro(Me.Name, "SELECT id_familia FROM FAMILIA WHERE status=1 AND consumo=1;")
                    If respuesta = True Then
                        id_familia = cnx.DevolverCAMPO(Me.Name, "SELECT id_familia FROM FAMILIA WHERE status=1 AND consumo=1;")
                        Call CrearBotonesArticulos(id_familia, 0, False, False)
                    End If
                    ' Type 3 is the consumption sale type that cobrarVentaTelefono also sets.
                    lbTipoVenta.Text = "3"
                End If
            Else
                consumo = True
                lbTitulo.Text = "PRODUCTOS DE CONSUMO"

                respuesta = cnx.devolverRegistro(Me.Name, "SELECT id_familia FROM FAMILIA WHERE status=1 AND consumo=1;")
                If respuesta = True Then
                    id_familia = cnx.DevolverCAMPO(Me.Name, "SELECT id_familia FROM FAMILIA WHERE status=1 AND consumo=1;")
                    Call CrearBotonesArticulos(id_familia, 0, False, False)
                End If
                lbTipoVenta.Text = "3"
            End If
            panelArticulosGral.Visible = True
            panelArticulosGral.BringToFront()

        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "btnConsumos_Click")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnConsumos_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Funcion para crear botones de promociones
    ''' </summary>
    ''' <param name="id_articulo">Identificador de artículo</param>
    Private Sub CrearBotonesPromocion(Optional ByVal id_articulo As Integer = 0)
        ' contador counts the promotions read. It sizes both button arrays and decides whether
        ' buttons are shown.
        Dim contador As Integer = 0
        Dim blob As Byte()

        Dim dr As MySqlDataReader
        Try
            ' The same delivery-platform guard as for consumptions.
            If cmbPlataformas.SelectedValue > 2 Then
                ShowMessage.ShowMsg("NO SE PUEDEN CAPTURAR PROMOCIONES PARA PLATAFORMAS, VERIFIQUE POR FAVOR...", ShowMsgImage.Alert, "ASADERO DEMO")
                Exit Sub
            End If

            lbTitulo.Text = "ARTÍCULOS DE PROMOCIÓN"
            ' Old buttons and both arrays are discarded before the rebuild, because the arrays
            ' grow one slot per row below.
            funciones.LiberarControles(PanelArticulos)
            PanelArticulos.Controls.Clear()

            Me.BotonArticulo = Nothing
            Me.BotonImagen = Nothing

            ' With no article, the list holds the general promotions (ligadoarticulo=1) that apply
            ' today. The promotion must be active at this branch, within its date range, allowed
            ' on today's weekday or on any day, reached by the current total, and unrestricted or
            ' restricted to an article in ArregloIdArticulo. A non-numeric total makes CDec throw.
            If id_articulo = 0 Then
                dr = cnx.consulta(" SELECT p.id_promocion, p.nombre, p.imagen " & _
                                  " FROM promocion p  " & _
                                  " INNER JOIN promocionsucursal ps ON (p.id_promocion = ps.id_promocion) " & _
                                  " left join promocionaplica pa on (pa.ID_PROMOCION = p.ID_PROMOCION) " & _
                                  " LEFT JOIN promociondias pd ON (pd.ID_PROMOCION = p.ID_PROMOCION AND pd.STATUS = 1) " & _
                                  " WHERE (curdate() BETWEEN p.FECHAINICIO AND p.FECHAFIN) AND p.status=1 " & _
                                  " AND ps.status=1 AND ps.id_sucursal='" & IDSucursal & "' " & _
                                  " AND '" & CDec(txtTotalVenta.Text) & "' >= p.compraminima AND /*pa.id_articulo is null AND*/ if(pa.ID_ARTICULO IS NULL, 1, pa.ID_ARTICULO IN (" & ArregloIdArticulo & ")) = 1 and ligadoarticulo=1 AND (p.MOSTDOM = 0 OR p.MOSTDOM = 2) " &
                                  " AND IF(pd.ID_DIA IS NULL,1,pd.ID_DIA = DAYOFWEEK(NOW())) = 1 GROUP BY p.id_promocion;")
            Else
                ' With an article, only promotions tied to that article (ligadoarticulo=0) are
                ' listed. DataGridVenta_CellClick uses this mode while a promotion row still has
                ' quantity left.
                promocion = True

                dr = cnx.consulta(" SELECT p.id_promocion, p.nombre, p.imagen " & _
                                  " FROM promocion p  " & _
                                  " INNER JOIN promocionsucursal ps ON (p.id_promocion = ps.id_promocion) " & _
                                  " INNER JOIN promociondetalle pdet on (pdet.id_promocion = p.id_promocion) " & _
                                  " left join promocionaplica pa on (pa.ID_PROMOCION = p.ID_PROMOCION) " & _
                                  " LEFT JOIN promociondias pd ON (pd.ID_PROMOCION = p.ID_PROMOCION AND pd.STATUS = 1) " & _
                                  " WHERE (curdate() BETWEEN p.FECHAINICIO AND p.FECHAFIN) AND p.status=1 " & _
                                  " AND ps.status=1 AND ps.id_sucursal='" & IDSucursal & "' " & _
                                  " AND '" & CDec(txtTotalVenta.Text) & "' >= p.compraminima  AND if(pa.ID_ARTICULO IS NULL, 1, pa.ID_ARTICULO IN (" & ArregloIdArticulo & ")) = 1 AND pa.id_articulo ='" & id_articulo & "' and ligadoarticulo=0 AND (p.MOSTDOM = 0 OR p.MOSTDOM = 2) " &
                                  " AND IF(pd.ID_DIA IS NULL,1,pd.ID_DIA = DAYOFWEEK(NOW())) = 1 " &
                                  " GROUP BY p.id_promocion;")
            End If

            If dr.HasRows Then
                While (dr.Read())   'Agregary mostrar los botones agregado.
                    ' ReDim Preserve can only resize the last dimension, so each promotion is a
                    ' column: (0,i) holds the id and (1,i) the name. After three rows,
                    ' BotonArticulo is (2,2) and BotonImagen is (2).
                    ReDim Preserve BotonArticulo(2, contador)
                    ReDim Preserve BotonImagen(contador)

                    BotonArticulo(0, contador) = dr.GetValue(0) 'id_asociado
                    BotonArticulo(1, contador) = dr.GetValue(1) 'descripcion

                    ' A null image leaves that button without a picture, keeping both arrays
                    ' aligned by index.
                    If Not dr.GetValue(2) Is DBNull.Value Then  'imagen
                        blob = dr.GetValue(2)
                        Me.BotonImagen(contador) = funciones.Bytes_Imagen(blob)
                    Else
                        Me.BotonImagen(contador) = Nothing
                    End If

                    contador = contador + 1
                End While
            Else
                ' With no matching promotions, the family buttons are shown instead, and contador
                ' stays 0.
                MostrarBotonesFamilia(0)
            End If
            ' The reader is closed and the connection released before the buttons are drawn.
            dr.Close()
            cnx.Desconecta()

            ' Buttons are drawn only when at least one promotion was read.
            If contador > 0 Then
                Call MostrarBotonesArticulos(0, True)
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "CrearBotonesPromociones")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "CrearBotonesPromociones")
        End Try
    End Sub
End Class
