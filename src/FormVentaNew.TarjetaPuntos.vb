' Handles the points card on the sales form, plus card-only promotions, the points lookup panel,
' and switching into sale search, promotions or consumption mode. On Leave, the card number in
' txtTarjetaPuntos goes to calcularTarjetadePuntos. It rejects courtesy and cancelled cards, loads
' the card through ventas.BuscarTarjeta, checks the daily movement limit in movTarjeta, and fills
' in the customer, balance and id labels. Form state links these steps: num_tarjeta holds the
' loaded card number ("0" when none), the lbID labels hold the card and customer keys, and
' txtSaldo decides whether btnAplicaPuntos stays enabled. Before a card is replaced or rejected,
' the points rows and card-only promotion rows are taken out of DataGridVenta and the total is
' recalculated.
Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices
Imports AxWMPLib
Imports System.Runtime.CompilerServices

Partial Public Class FormVentaNew
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Marks the temporary sale row for this sale id and branch as status 3 with detail 'VENTA
    ''' REALIZADA', and records IDSucursal as the branch that updated it. Any exception from the
    ''' update is swallowed and turned into False; otherwise it returns True. No return type is
    ''' declared, so the Boolean comes back as Object.
    ''' </summary>
    Public Function actualizaStatusPasoPorElFinalizada(ByVal idVenta As Int32, ByVal idVentaSucursal As Int32)

        Try
            cnx.manipuladorDatos("update ventatmp v set v.status=3, v.detalle='VENTA REALIZADA', v.ID_SUCURSALACTUALIZA='" & IDSucursal & "' where v.id_venta='" & idVenta & "' and v.id_sucursal='" & idVentaSucursal & "';", False)
        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function

#Region " Venta "

    ''' <summary>
    ''' Only ever disables btnAplicaPuntos; enabling happens in calcularTarjetadePuntos. A zero
    ''' balance formatted with "##,##0" becomes "0", so it also disables the button.
    ''' </summary>
    Private Sub txtSaldo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSaldo.TextChanged

        If txtSaldo.Text = "" Or txtSaldo.Text = "0" Then

            btnAplicaPuntos.Enabled = False

        End If

    End Sub



#Region " Botones "

    ''' <summary>
    ''' Sale search runs only when the fnValidaVtatmpNoTeBajes guard returns False. If a sale is
    ''' already loaded (both sale id labels set), the form and the payment data are cleared before
    ''' FormCancelarFolioVenta opens, so the dialog starts from an empty form.
    ''' </summary>
    Private Sub btnBuscaVenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscaVenta.Click

        Try

            If fnValidaVtatmpNoTeBajes() Then Exit Sub
            If Trim(lblD_Venta.Text).Length > 0 And Trim(lbIDVentaSuc.Text).Length > 0 Then

                Limpiar(False)
                FormPagoVenta.limpiarDatosPago()

            End If

            FormCancelarFolioVenta.ShowDialog()

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "BotonBuscaVenta_Click")
        End Try

    End Sub

    ''' <summary>
    ''' Closes the sale lookup by turning the button panel and grid back on, then clears the form
    ''' without the confirmation path that Limpiar(False) skips.
    ''' </summary>
    Private Sub closeConsultaVenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        PanelBotonesArribaAbajo.Enabled = True

        DataGridVenta.Enabled = True

        Limpiar(False)

    End Sub

    ''' <summary>
    ''' numero is only checked for being positive; it does not pick the rows. Callers pass
    ''' Trim(num_tarjeta), so a num_tarjeta of "0" (no card loaded) becomes 0 and nothing is
    ''' removed.
    ''' </summary>
    Public Sub EliminaPuntosLista(ByVal numero As Integer)

        Try

            If numero <= 0 Then Exit Sub

            If DataGridVenta.RowCount > 0 Then

                ' Walks from the last row to the first, so RemoveAt does not shift a row that has
                ' not been checked yet into the current index.
                For i = DataGridVenta.Rows.Count - 1 To 0 Step -1

                    ' Rows whose COMPUESTO cell is Nothing or DBNull are skipped rather than
                    ' compared, so ordinary item rows are left alone.
                    If DataGridVenta.Rows(i).Cells("COMPUESTO").Value IsNot Nothing AndAlso DataGridVenta.Rows(i).Cells("COMPUESTO").Value IsNot DBNull.Value Then

                        If DataGridVenta.Rows(i).Cells("COMPUESTO").Value.ToString = "puntos" Then

                            DataGridVenta.Rows.RemoveAt(i)

                        End If

                    End If

                Next

                CalcularTotalVenta()

                ' Resetting the balance to "0" also fires txtSaldo_TextChanged, which disables
                ' btnAplicaPuntos.
                txtSaldo.Text = "0"

            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "EliminaPuntosLista()")
        End Try

    End Sub

    ''' <summary>
    ''' Removes the head row of each promotion in the grid (promo = "1" and id_depende equal to
    ''' id_articulo) when that promotion is marked solotarjeta=1. Promotions that do not need a card
    ''' stay. The total is recalculated once after the loop.
    ''' </summary>
    Public Sub EliminaPromoTarjeta()

        Try

            If DataGridVenta.RowCount > 0 Then

                For i = DataGridVenta.Rows.Count - 1 To 0 Step -1

                    ' And evaluates both sides, so a row with an empty promo, id_depende or
                    ' id_articulo cell throws on ToString. The catch below then logs it, and the
                    ' loop and CalcularTotalVenta are abandoned.
                    If DataGridVenta.Rows(i).Cells("promo").Value.ToString = "1" And DataGridVenta.Rows(i).Cells("id_depende").Value.ToString = DataGridVenta.Rows(i).Cells("id_articulo").Value.ToString Then
                        'PREGUNTO SI EL QUE QUIERO ELIMINAR NO SI TIENE LA LEYENDA SOLO TARJETA
                        If cnx.devolverRegistro(Me.Name, "SELECT id_promocion from promocion where solotarjeta=1 and id_promocion='" + MySqlHelper.EscapeString(DataGridVenta.Rows(i).Cells("id_promocion").Value.ToString) + "'") Then 'EN ESTE CASO SI LA TIENE
                            ' The row is removed only when devolverRegistro finds a matching
                            ' solotarjeta promotion.
                            DataGridVenta.Rows.RemoveAt(i)
                        End If
                    End If

                Next

                CalcularTotalVenta()


            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "EliminaPromoTarjeta()")
        End Try

    End Sub

    ''' <summary>
    ''' Leaving the card box reruns the whole card check, so tabbing out with the same number
    ''' reloads that card's balance.
    ''' </summary>
    Private Sub txtTarjetaPuntos_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtTarjetaPuntos.Leave
        calcularTarjetadePuntos()
    End Sub
    ''' <summary>
    ''' Decides what to do with the card number in txtTarjetaPuntos compared with num_tarjeta. A
    ''' blank box clears the card state. Courtesy and cancelled cards are refused. A card different
    ''' from the loaded one is looked up with a way back to the previous number. The first card, or
    ''' the same card again, is looked up and its balance is reduced by txtPuntosGastados. Accepted
    ''' cards pass the daily movement limit before the labels are filled.
    ''' </summary>
    Private Sub calcularTarjetadePuntos()

        Dim numTarjetaAnterior As String

        Dim esCortesia As Boolean = False
        Dim esTarjetaCancelada As Boolean = False

        Try

            ' Any points rows from a card that was already loaded are removed first, so each path
            ' below starts without them.
            EliminaPuntosLista(Trim(num_tarjeta))

            If Trim(txtTarjetaPuntos.Text) <> "" Then

                'PREGUNTAMOS SI ES DE CORTESIA 
                esCortesia = cnx.devolverRegistro(Me.Name, "SELECT CONCAT(NOMBRE,' ',IF(APELLIDO IS NULL,'',APELLIDO)) AS CLIENTE FROM TARJETAPUNTOS T  INNER JOIN CLIENTE C ON (T.ID_CLIENTE = C.ID_CLIENTE AND T.ID_CLIENTESUCURSAL = C.ID_SUCURSAL)  WHERE T.STATUS=1 AND T.CLAVE=1 AND T.NUMERO='" & MySqlHelper.EscapeString(Trim(txtTarjetaPuntos.Text)) & "' LIMIT 1;")

                ' A courtesy card (active, CLAVE=1, joined to a client) is refused outright. Its
                ' promotion and points rows are cleared so nothing from it stays in the sale.
                If esCortesia Then

                    txtTarjetaPuntos.Text = ""
                    EliminaPromoTarjeta()
                    EliminaPuntosLista(Trim(num_tarjeta))

                    ShowMessage.ShowMsg("LA TARJETA ES DE CORTESIA, " & vbNewLine & _
                                        "VAYA AL APARTADO DE CORTESIAS", ShowMsgImage.Alert)

                    Exit Sub

                End If

                ' status=0 means a cancelled card. All card and customer fields are reset, and
                ' num_tarjeta goes back to "0" so later calls see no card.
                esTarjetaCancelada = cnx.devolverRegistro(Me.Name, "select id_tarjetapuntos from tarjetapuntos where numero='" & MySqlHelper.EscapeString(Trim(txtTarjetaPuntos.Text)) & "' and status=0")

                If esTarjetaCancelada Then

                    EliminaPromoTarjeta()
                    EliminaPuntosLista(Trim(num_tarjeta))
                    txtTarjetaPuntos.Text = ""
                    txtTarjetaPuntos.Focus()
                    num_tarjeta = "0"
                    lbIDCliente.Text = ""
                    lbIDTarjeta.Text = ""
                    txtSaldo.Text = "0"
                    txtCliente.Text = ""

                    ShowMessage.ShowMsg("LA TARJETA DE PUNTOS HA SIDO CANCELADA.", ShowMsgImage.Alert)

                    Exit Sub

                End If

                ' This branch runs only when a card is already loaded and the typed number differs
                ' from it. The else branch handles no card yet ("0") or retyping the same card.
                If num_tarjeta <> "0" And num_tarjeta <> Trim(txtTarjetaPuntos.Text) Then

                    'ESTA PRIMERA ACCION SE EJECUTA POR SI AL AVANZAR SU TARJETA RESULTA QUE EL NÚMERO SIGUE SIENDO EL MISMO
                    numTarjetaAnterior = num_tarjeta

                    ' num_tarjeta takes the new number before the lookup, and numTarjetaAnterior
                    ' keeps the old one so declining registration can restore it.
                    num_tarjeta = txtTarjetaPuntos.Text

                    With ventas

                        If ventas.BuscarTarjeta(Trim(num_tarjeta)) Then 'aqui se puede calcular si la nueva será introducido es la misma que obtuvimos al traerlo desde fuera 

                            ' The limit counts today's movements only. If fechamovimiento is not
                            ' today, the count is taken as 1. With movTarjeta = 3: three movements
                            ' today gives 3 < 3, which returns "0" and refuses the card. A last
                            ' movement yesterday gives 1 < 3, which returns "1" and accepts it.
                            If cnx.DevolverCAMPO(Me.Name, "select if(if(date(fechamovimiento)=date(now()), movimientos, 1) < " & movTarjeta & ",1,0) as movimientos  from tarjetapuntos where id_tarjetapuntos='" & ventas.iID_tarjeta & "' and id_sucursal='" & ventas.iID_tarjetaSuc & "' and status=1;") = "1" Then 'si es menor de los movimientos permitidos

                                txtCliente.Text = .sNOMBRE
                                txtSaldo.Text = .dSALDO
                                lbIDCliente.Text = .iID_Cliente
                                lbIDClienteSuc.Text = .iID_ClienteSuc
                                lbIDTarjeta.Text = .iID_tarjeta
                                lbIDTarjetaPuntosSuc.Text = .iID_tarjetaSuc
                                num_tarjeta = .sNUMTARJETA
                                btnAplicaPuntos.Enabled = True

                            Else 'sino, se le notifica y pausamos el registro de información

                                ' Over the limit: the card promotions and points are removed and
                                ' the ids are blanked. Only the customer name stays on screen, for
                                ' the message.
                                EliminaPromoTarjeta()
                                EliminaPuntosLista(Trim(num_tarjeta))

                                txtCliente.Text = .sNOMBRE
                                txtSaldo.Text = "0"


                                lbIDCliente.Text = ""
                                lbIDClienteSuc.Text = ""
                                lbIDTarjeta.Text = ""
                                lbIDTarjetaPuntosSuc.Text = ""

                                ' Assigning the integer 0 to the string num_tarjeta stores "0",
                                ' the same no-card marker used elsewhere.
                                num_tarjeta = 0
                                btnAplicaPuntos.Enabled = False
                                txtTarjetaPuntos.Text = ""

                                ShowMessage.ShowMsg("EL NÚMERO DE MOVIMIENTOS DE LA TARJETA " & vbNewLine & _
                                                    "ES MAYOR A LOS PERMITIDOS, NO PODRÁ " & vbNewLine & _
                                                    "SER UTILIZADA POR EL DÍA DE HOY", ShowMsgImage.Alert)

                            End If

                        Else
                            'Mandar a pantalla de creación de cientes con la tarjeta insertada
                            If ShowMessage.ShowMsg("NO SE ENCONTRÓ LA TARJETA QUE QUIERE UTILIZAR.", "¿DESEA REGISTRARLA?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                                ' Card not found and registration accepted: FormAltaClientes gets
                                ' the new number and is told to return to this form. The labels
                                ' are filled from whatever BuscarTarjeta left in ventas after the
                                ' failed lookup.
                                EliminaPromoTarjeta()

                                EliminaPuntosLista(Trim(num_tarjeta))

                                FormAltaClientes.TarjetaPuntos = num_tarjeta

                                txtCliente.Text = .sNOMBRE
                                txtSaldo.Text = .dSALDO

                                lbIDCliente.Text = .iID_Cliente
                                lbIDTarjeta.Text = .iID_tarjeta
                                lbIDClienteSuc.Text = .iID_ClienteSuc
                                lbIDTarjetaPuntosSuc.Text = .iID_tarjetaSuc

                                num_tarjeta = .sNUMTARJETA
                                txtTarjetaPuntos.Text = ""
                                btnAplicaPuntos.Enabled = False

                                FormAltaClientes.formularioRetorna = Me.Name

                                funciones.Centrar(FormAltaClientes)
                                FormAltaClientes.ShowDialog()

                            Else
                                'deshecha todo lo que tuvo que ver con esta tarjeta nueva y regresa el mismo número de tarjeta, si es que lo había. 
                                num_tarjeta = numTarjetaAnterior
                                txtTarjetaPuntos.Text = num_tarjeta

                            End If
                        End If

                    End With 'ventas


                Else

                    With ventas

                        ' First card, or the same card again: not found leads to the registration
                        ' offer, and the card promotions are removed before asking.
                        If Not ventas.BuscarTarjeta(Trim(txtTarjetaPuntos.Text)) Then
                            EliminaPromoTarjeta()
                            'Mandar a pantalla de creación de cientes con la tarjeta insertada

                            If ShowMessage.ShowMsg("NO SE ENCONTRÓ LA TARJETA QUE QUIERE UTILIZAR.", "¿DESEA REGISTRARLA?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                                EliminaPuntosLista(Trim(num_tarjeta))
                                FormAltaClientes.TarjetaPuntos = txtTarjetaPuntos.Text
                                FormAltaClientes.formularioRetorna = Me.Name

                                txtCliente.Text = .sNOMBRE
                                txtSaldo.Text = .dSALDO

                                lbIDCliente.Text = .iID_Cliente
                                lbIDTarjeta.Text = .iID_tarjeta
                                lbIDClienteSuc.Text = .iID_ClienteSuc
                                lbIDTarjetaPuntosSuc.Text = .iID_tarjetaSuc

                                num_tarjeta = .sNUMTARJETA
                                txtTarjetaPuntos.Text = ""
                                txtTarjetaPuntos.Focus()
                                btnAplicaPuntos.Enabled = False

                                funciones.Centrar(FormAltaClientes)
                                FormAltaClientes.ShowDialog()
                            Else
                                ' Declined: num_tarjeta takes what the failed lookup left in
                                ' ventas.sNUMTARJETA, and the box is emptied.
                                num_tarjeta = .sNUMTARJETA
                                txtTarjetaPuntos.Text = ""
                            End If
                        Else

                            ' Same daily movement check as for a changed card, using the ids
                            ' BuscarTarjeta has just loaded into ventas.
                            If cnx.DevolverCAMPO(Me.Name, "select if(if(date(fechamovimiento)=date(now()), movimientos, 1) < " & movTarjeta & ",1,0) as movimientos  from tarjetapuntos where id_tarjetapuntos='" & ventas.iID_tarjeta & "' and id_sucursal='" & ventas.iID_tarjetaSuc & "' and status=1;") = "1" Then 'si es menor de los movimientos permitidos

                                txtCliente.Text = .sNOMBRE
                                txtSaldo.Text = .dSALDO
                                lbIDCliente.Text = .iID_Cliente
                                lbIDTarjeta.Text = .iID_tarjeta
                                lbIDClienteSuc.Text = .iID_ClienteSuc
                                lbIDTarjetaPuntosSuc.Text = .iID_tarjetaSuc
                                num_tarjeta = .sNUMTARJETA
                                btnAplicaPuntos.Enabled = True
                                ' Only this path subtracts the points already spent in this sale.
                                ' Example: a balance of 1500 with 200 in txtPuntosGastados shows
                                ' "1,300".
                                txtSaldo.Text = Format(CDec(CDbl(txtSaldo.Text) - CDbl(txtPuntosGastados.Text)), "##,##0")

                            Else 'sino, se le notifica y pausamos el registro de información

                                ' Points rows were already removed at the start of the method, so
                                ' only the card-only promotions are cleared here.
                                EliminaPromoTarjeta()

                                txtCliente.Text = .sNOMBRE
                                txtSaldo.Text = "0"

                                lbIDCliente.Text = ""
                                lbIDTarjeta.Text = ""
                                lbIDClienteSuc.Text = ""
                                lbIDTarjetaPuntosSuc.Text = ""


                                num_tarjeta = 0
                                btnAplicaPuntos.Enabled = False
                                txtTarjetaPuntos.Text = ""

                                ShowMessage.ShowMsg("EL NÚMERO DE MOVIMIENTOS DE LA TARJETA " & vbNewLine & _
                                                    "ES MAYOR A LOS PERMITIDOS, NO PODRÁ SER " & vbNewLine & _
                                                    "UTILIZADA POR EL DÍA DE HOY", ShowMsgImage.Alert)

                            End If

                        End If

                    End With 'ventas


                End If

            Else

                ' Empty box: card-only promotions always go. The card fields are reset only if a
                ' card was loaded; otherwise focus moves to the customer box.
                EliminaPromoTarjeta()

                If num_tarjeta <> "0" Then

                    num_tarjeta = "0"
                    txtTarjetaPuntos.Text = ""
                    lbIDCliente.Text = ""
                    lbIDTarjeta.Text = ""
                    lbIDClienteSuc.Text = ""
                    lbIDTarjetaPuntosSuc.Text = ""
                    txtSaldo.Text = "0"
                    txtCliente.Text = ""

                Else

                    txtCliente.Focus()

                End If

            End If

            ' Recolors the grid after rows may have been removed. The early Exit Sub paths for
            ' courtesy and cancelled cards return before this.
            ventas.colorearGrid("cantidad", DataGridVenta)


        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "txtTarjetaPuntos_Leave")
        End Try

    End Sub

    ''' <summary>
    ''' Looks up a card for the consultation panel. Cancelled cards are reported. Active cards have
    ''' their name, balance, creation date and branch loaded. An unknown number offers registration
    ''' through btnAltaTarjeta_Click.
    ''' </summary>
    Private Sub btnConsultaPuntos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsultaPuntos.Click
        Dim esTarjetaCancelada As Boolean = False
        Try

            'validacion 1
            'verificacion 1: si el textbox de numero de tarjeta tiene texto; se procededería a buscar; de lo contrario dejaría buscar.
            If Trim(txtNumTarjeta.Text) <> "" Then

                'validacion 2
                'verificacion 2: si el número de tarjeta realmente exite; si no existe avisa con una alerta; si existe muestra los datos deseados.

                esTarjetaCancelada = cnx.devolverRegistro("FormVenta", "select id_tarjetapuntos from tarjetapuntos where numero='" & MySqlHelper.EscapeString(Trim(txtNumTarjeta.Text)) & "' and status=0")

                ' A cancelled card stops the lookup, so none of its data is shown in the panel.
                If esTarjetaCancelada Then

                    funciones.RecorrerControles(panelConsultaPuntos, False)
                    txtNumTarjeta.Focus()

                    ShowMessage.ShowMsg("LA TARJETA DE PUNTOS HA SIDO CANCELADA.", ShowMsgImage.Alert)
                    Exit Sub

                End If

                ' Existence is checked with status=1 before BuscarTarjeta fills the fields. The
                ' registration offer is reached only when no active card matches, and cancelled
                ' cards never reach it.
                If cnx.devolverRegistro(Me.Name, "SELECT id_tarjetapuntos FROM tarjetapuntos WHERE numero='" & MySqlHelper.EscapeString(Trim(txtNumTarjeta.Text)) & "' AND status=1;") Then

                    With ventas
                        If ventas.BuscarTarjeta(Trim(txtNumTarjeta.Text)) Then
                            txtClientePuntos.Text = .sNOMBRE
                            txtSaldoActual.Text = .dSALDO
                            fechaAltaPuntos.Value = .fechaAltaTarjeta
                            txtSucursalPuntos.Text = .sSUCURSALTARJETA
                        End If
                    End With

                    btnAltaTarjeta.Enabled = False


                Else

                    If ShowMessage.ShowMsg("EL NÚMERO DE TARJETA INTRODUCIDO NO SE ENCONTRÓ", "¿DESEA DARLO DE ALTA?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                        ' Reuses the registration button's handler, passing this click's sender
                        ' and event arguments.
                        btnAltaTarjeta_Click(sender, e)

                    Else

                        btnAltaTarjeta.Enabled = False
                        funciones.RecorrerControles(panelConsultaPuntos, False)

                    End If

                    ' The creation date shows the current time whenever no card was loaded,
                    ' whether or not the user chose to register.
                    fechaAltaPuntos.Value = Now

                End If

            Else

                ShowMessage.ShowMsg("EL CAMPO DEL NÚMERO DE TARJETA ES OBLIGATORIO.", ShowMsgImage.Alert)
                funciones.RecorrerControles(panelConsultaPuntos, False)
                fechaAltaPuntos.Value = Now

            End If

            ' Every path except the cancelled card returns focus to the number box, so the next
            ' card can be scanned straight away.
            txtNumTarjeta.Focus()

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnConsultaPuntos_Click")
        End Try

    End Sub

    ''' <summary>
    ''' Closing and OK both hide the panel and pass it to funciones.RecorrerControles with False, so
    ''' they behave the same.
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
    ''' Enter runs the same path as clicking the lookup button.
    ''' </summary>
    Private Sub txtNumTarjeta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNumTarjeta.KeyDown

        If e.KeyCode = Keys.Enter Then

            btnConsultaPuntos.PerformClick()

        End If

    End Sub


    ''' <summary>
    ''' Switches the item area to promotion buttons. The guard goes first, any loaded sale is
    ''' cleared, the consumption panel is hidden, and the view returns from the final-sale panel
    ''' when the grid is still enabled.
    ''' </summary>
    Private Sub btnPromociones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPromociones.Click

        Try

            If fnValidaVtatmpNoTeBajes() Then Exit Sub

            If Trim(lblD_Venta.Text).Length > 0 And Trim(lbIDVentaSuc.Text).Length > 0 Then

                Limpiar(False)
                FormPagoVenta.limpiarDatosPago()

            End If

            If PanelPideConsumo.Visible Then ' Oculta 
                mostrarOcultarPanelConsumo(0, 0, Nothing, False)
            End If

            If PanelVentaFinal.Visible And DataGridVenta.Enabled = True Then 'si están habilitados los artículos del grid muestra los productos al menudeo
                btnVolver_Click(sender, e)
            End If

            ' promocion is set, and the replacement product and parent ids are reset to 0, before
            ' the buttons are built, so the new buttons start without an item from an earlier
            ' promotion.
            promocion = True
            id_producto_cambio = 0
            id_padre = 0

            CrearBotonesPromocion(0, False, 0, False, 0)

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnPromociones_Click")
        End Try

    End Sub

    ''' <summary>
    ''' Switches the form into consumption mode. It is blocked after the configured cutoff time and
    ''' while a points card is loaded. It asks before discarding a sale that has rows and is not
    ''' already a consumption.
    ''' </summary>
    Private Sub btnConsumos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsumos.Click

        Try

            'HORA DE LA CONFIGURACION DEL HORARIO LIMITE DE CONSUMOS ---------
            Dim horarioConfig As TimeSpan = TimeSpan.Parse(cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'HORARIO LIMITE CONSUMOS';"))

            'HORA DE AHORITA ---------------------------------------------------
            Dim horaActual As TimeSpan = TimeSpan.Parse(cnx.DevolverCAMPO(Me.Name, "SELECT CONCAT(TIME(NOW())) HORA;"))

            ' Both times are parsed from database text, and the current time comes from the
            ' server's NOW(). Example: a limit of "18:00:00" and a server time of 18:05:12 block
            ' the switch. A value TimeSpan.Parse cannot read throws and is logged by the general
            ' catch.
            If horaActual >= horarioConfig Then
                ShowMessage.ShowMsg("NO SE PUEDEN CAPTURAR CONSUMOS DESPUES DE LAS " & horarioConfig.ToString & " HORAS", ShowMsgImage.Critical)
                Exit Sub
            End If


            If fnValidaVtatmpNoTeBajes() Then Exit Sub

            ' A loaded points card cancels the switch. Its ids and number are blanked, then
            ' calcularTarjetadePuntos runs with an empty box to remove the card promotions and
            ' reset the card state. The user must press the button again.
            If Trim(lbIDTarjeta.Text).Length > 0 And Trim(lbIDTarjetaPuntosSuc.Text).Length > 0 Then

                ShowMessage.ShowMsg("NO ESTA PERMITIDO EL USO DE TARJETA DE PUNTOS EN CONSUMOS, " & vbNewLine & _
                                    "SE LIMPIARÁ LA INFORMACIÓN", ShowMsgImage.Critical)

                lbIDTarjeta.Text = ""
                lbIDTarjetaPuntosSuc.Text = ""
                txtTarjetaPuntos.Text = ""
                calcularTarjetadePuntos()

                Exit Sub

            End If

            ' Confirmation is needed only when the grid has rows and the form is not already in
            ' consumption mode. Answering No leaves everything as it was.
            If DataGridVenta.RowCount > 0 And consumo = False Then
                If ShowMessage.ShowMsg("SE BORRARÁ LA VENTA EN PROCESO", "¿DESEA CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    Limpiar(False)
                    consumo = True
                    lbTitulo.Text = "PRODUCTOS DE CONSUMO"

                    Dim idFamilia As Int32

                    ' The first query checks that an active consumption family exists. The second
                    ' query reads its id, which is converted to Int32 for CrearBotonesArticulos.
                    If cnx.devolverRegistro(Me.Name, "SELECT id_familia FROM FAMILIA WHERE status=1 AND consumo=1;") = True Then

                        idFamilia = cnx.DevolverCAMPO(Me.Name, "SELECT id_familia FROM FAMILIA WHERE status=1 AND consumo=1;")
                        CrearBotonesArticulos(idFamilia, 0, False, False)
                    End If

                    lbTipoVenta.Text = cnx.DevolverCAMPO("FormVenta", "SELECT id_tipoventa FROM tipoventa where consumo=1 and status=1 limit 0,1;")
                End If
            Else
                ' With an empty grid, or when already in consumption mode, nothing is cleared. The
                ' sale type is set only when a consumption family exists.
                consumo = True
                lbTitulo.Text = "PRODUCTOS DE CONSUMO"
                Dim idFamilia As Int32
                If cnx.devolverRegistro(Me.Name, "SELECT id_familia FROM FAMILIA WHERE status=1 AND consumo=1;") = True Then

                    idFamilia = cnx.DevolverCAMPO(Me.Name, "SELECT id_familia FROM FAMILIA WHERE status=1 AND consumo=1;")
                    CrearBotonesArticulos(idFamilia, 0, False, False)
                    lbTipoVenta.Text = cnx.DevolverCAMPO("FormVenta", "SELECT id_tipoventa FROM tipoventa where consumo=1 and status=1 limit 0,1;")
                End If
            End If

        Catch es As MySqlException
            cnx.Log(es.Message, Me.Name, "btnConsumos_Click")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnConsumos_Click")
        End Try

    End Sub

#End Region

#End Region

End Class
