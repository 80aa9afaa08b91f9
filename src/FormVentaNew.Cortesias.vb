' Runs two flows of the sales form: recording a consumption under a typed name, and registering a
' courtesy sale. The courtesy flow has a fixed order. btnCortesias_Click opens the panel, then
' txtFolioCortesia_KeyDown resolves the typed code into codigoCortesia, lbIDSuc and lbIDCortesia,
' possibly loading its products into the grid. Finally btnAplicaCortesia_Click validates, asks for
' coordinator authorization, charges the sale and links it to the card or code. panelModal
' disables the main sale panels while an overlay panel is open, and the close paths enable them
' again or run Limpiar.
Imports MySql.Data.MySqlClient
Partial Public Class FormVentaNew
    Inherits System.Windows.Forms.Form

#Region "Consumo"


    ''' <summary>
    ''' With mostrar True, a simple authorization is required first. It then rejects the name if a
    ''' grid row's observacion already holds it, or if the database has a status-1 sale for it
    ''' today. Otherwise the article data goes into labels and btnAgregaConsumo_Click runs. With
    ''' mostrar False it re-enables the panels, clears the labels and hides the panel.
    ''' </summary>
    Public Sub mostrarOcultarPanelConsumo(ByVal IDArticulo As Integer, ByVal id_producto_cambio As Integer, ByVal producto As String, ByVal mostrar As Boolean)
        ' These placeholder sender and argument objects exist only so btnAgregaConsumo_Click can
        ' be called directly.
        Dim fila As New Object()
        Dim e As New System.EventArgs()
        If mostrar = True Then
            ' The dialog is modal, so permiso is read only after it closes; when it is not
            ' granted, only the grid recoloring at the end runs.
            FormAutorizacionesSimples.opcion = "GENERAL"
            FormAutorizacionesSimples.ShowDialog()
            If FormAutorizacionesSimples.permiso = True Then
                If DataGridVenta.Rows.Count > 0 Then
                    For i As Integer = 0 To DataGridVenta.Rows.Count - 1 'el ciclo
                        ' Rows whose observacion is a database null are skipped, so only rows that
                        ' carry a name are compared with the typed one.
                        If Not DataGridVenta.Rows(i).Cells("observacion").Value Is DBNull.Value Then
                            ' A match exits before any label is set and before the final
                            ' recoloring.
                            If txtNombreConsumo.Text = DataGridVenta.Rows(i).Cells("observacion").Value Then
                                ShowMessage.ShowMsg("Ya hay un consumo del usuario ingresado", ShowMsgImage.Security)
                                Exit Sub
                            End If
                        End If
                    Next
                End If
                ' The Integer ids are stored as label text, so an id of 15 becomes "15".
                lbIDArticulo.Text = IDArticulo
                lbIDCambio.Text = id_producto_cambio
                lbArticulo.Text = producto
                ' The Boolean result is used as "a sale already exists". The date comparison uses
                ' the database's now(), so "today" follows the server's clock, not the
                ' workstation's.
                Dim consumoRealizado As Boolean = cnx.devolverRegistro(Me.Name, "Select id_venta From Venta Where Alias_Cliente = '" & MySqlHelper.EscapeString(txtNombreConsumo.Text) & "' and status = 1 and date(fechaalta) = date(now())")
                If consumoRealizado Then
                    ShowMessage.ShowMsg("Este cliente ya ha realizado un consumo en el dia", ShowMsgImage.Security)
                    Exit Sub
                End If
                ' This is reached only when authorization was granted and both duplicate checks
                ' passed.
                btnAgregaConsumo_Click(fila, e)
            End If
        Else
            ' This undoes panelModal(False) so the main sale area is usable again once the
            ' consumption panel hides.
            panelModal(True)
            lbIDArticulo.Text = ""
            lbIDCambio.Text = ""
            lbArticulo.Text = ""
            txtNombreConsumo.Text = ""
            PanelPideConsumo.Visible = mostrar
        End If
        ' It runs on both branches, except where an Exit Sub above has already returned.
        ventas.colorearGrid("CANTIDAD", DataGridVenta)
    End Sub

    ''' <summary>
    ''' The order matters: id_padre is reset to 0 before btnConsumos_Click runs, and the panel is
    ''' hidden last.
    ''' </summary>
    Private Sub btnCancelarConsumo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelarConsumo.Click
        id_padre = 0
        btnConsumos_Click(sender, e)
        mostrarOcultarPanelConsumo(0, 0, Nothing, False)
    End Sub
    ''' <summary>
    ''' Three filters are applied in turn to the same key event on the name box.
    ''' </summary>
    Private Sub txtNombreConsumo_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtNombreConsumo.KeyPress
        funciones.TAB(e)
        funciones.SinComillas(txtNombreConsumo.Text, e)
        funciones.SoloLetras(e)
    End Sub
#End Region

#Region "CORTESÍAS"
    Private Sub btnCortesias_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCortesias.Click
        Try
            If fnValidaVtatmpNoTeBajes() Then
                Exit Sub
            End If
            If checkTodoPagado.Checked = True Then
                ShowMessage.ShowMsg("LAS CORTESÍAS NO PUEDEN ESTAR MARCADAS COMO TODO PAGADO, FAVOR DE VERIFICAR...", ShowMsgImage.Alert, "PURO POLLO")
                Exit Sub
            End If
            ' Both sale-id labels holding text means a sale is still on screen, so it is cleared
            ' before the courtesy starts.
            If lblD_Venta.Text.Trim.Length > 0 And lbIDVentaSuc.Text.Trim.Length > 0 Then
                Limpiar(False)
                FormPagoVenta.limpiarDatosPago()
            End If
            promocion = False
            If panelConsultaPuntos.Visible = True Then
                panelConsultaPuntos.Visible = False
            End If
            If PanelVentaFinal.Visible = True Then
                PanelVentaFinal.Visible = False
            End If
            If PanelVentasPendientes.Visible = True Then
                PanelVentasPendientes.Visible = False
            End If
            ' The same value 6 is passed as the payment form id when the courtesy is charged in
            ' btnAplicaCortesia_Click.
            lbTipoVenta.Text = "6"
            panelCortesias.Visible = True
            panelCortesias.BringToFront()
            txtFolioCortesia.Focus()
            ' The main sale panels stay disabled until a later panelModal(True) or a cleanup
            ' re-enables them.
            panelModal(False)
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnCortesias_Click()")
        End Try
    End Sub

    Private Sub txtFolioCortesia_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtFolioCortesia.KeyPress
        funciones.TAB(e)
    End Sub

    Private Sub imgCerrarClienteConsumo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles imgCerrarClienteConsumo.Click
        btnCancelarConsumo_Click(sender, e)
    End Sub
    ''' <summary>
    ''' All four main panels are toggled together; False locks the sale area behind an overlay
    ''' panel.
    ''' </summary>
    Public Sub panelModal(ByVal habilitar As Boolean)
        PanelSaldoVenta.Enabled = habilitar
        PanelBotonesArribaAbajo.Enabled = habilitar
        PanelArticulosGral.Enabled = habilitar
        panelListaVenta.Enabled = habilitar
    End Sub
    ''' <summary>
    ''' The cancel button reuses this handler, so both close paths clear the same way.
    ''' </summary>
    Private Sub imgCerrarCortesia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgCerrarCortesia.Click
        Limpiar(False)
    End Sub

    Private Sub btnCancelarCortesía_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelarCortesía.Click
        imgCerrarCortesia_Click(sender, e)
    End Sub

    ''' <summary>
    ''' There are three paths. A code that is an active points card with CLAVE 1 is charged as a
    ''' card courtesy. Any other code must be an unredeemed courtesy for this branch. With no code,
    ''' checkCortesia must be checked. Each path validates the name, authorizer and reason, needs
    ''' coordinator approval, charges with payment form 6, then links the sale, records the
    ''' authorization and clears.
    ''' </summary>
    Private Sub btnAplicaCortesia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAplicaCortesia.Click
        Dim tieneCoord As Boolean = False
        ' This becomes True right after CobrarVenta returns, so the Catch block knows whether
        ' money was already recorded.
        Dim ventaCobrada As Boolean = False
        Dim IDVenta As Integer = 0
        Dim FpagoID As Integer = 6
        Try
            If Me.DataGridVenta.RowCount > 0 Then
                ' Once the cash register has been closed for the day, no courtesy can be charged.
                If ventas.cajaTieneCorte(Me.Name) Then
                    ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE, NO PUEDE REGISTRAR CORTESIAS", ShowMsgImage.Security)
                    Exit Sub
                End If
                IDVenta = 0
                ' A non-empty codigoCortesia means txtFolioCortesia_KeyDown already resolved a
                ' code or card.
                If Not Trim(codigoCortesia) = "" Then
                    If DataGridVenta.RowCount > 0 Then
                        If Trim(txtPara.Text).Length <= 0 Then
                            ShowMessage.ShowMsg("INTRODUCE EL NOMBRE DEL CLIENTE POR FAVOR.", ShowMsgImage.Alert)
                            txtPara.Focus()
                            Exit Sub
                        End If
                        If Trim(txtAutoriza.Text).Length <= 0 Then
                            ShowMessage.ShowMsg("INTRODUCE EL NOMBRE DEL USUARIO " & vbNewLine & "QUE AUTORIZA LA CORTESIA." & vbNewLine & "NO OLVIDES MANDAR EL TICKET EN LA PAPELERÍA.", ShowMsgImage.Alert)
                            txtAutoriza.Focus()
                            Exit Sub
                        End If
                        If Trim(txtMotivoCortesia.Text) = "" Then
                            ShowMessage.ShowMsg("DEBE ESPECIFICAR EL MOTIVO DE LA CORTESÍA", ShowMsgImage.Alert)
                            txtMotivoCortesia.Focus()
                            Exit Sub
                        End If

                        ' For a gift courtesy, where KeyDown checked chkRegalo because
                        ' buscaCortesia reported a non-zero Cortesia_Venta, CortesiaPromo does the
                        ' whole application after the same three validations.
                        If chkRegalo.Checked Then
                            CortesiaPromo()
                        Else
                            ' This repeats the KeyDown card lookup, so a code that matched a card
                            ' then is checked again at apply time.
                            tieneCoord = cnx.devolverRegistro(Me.Name, "SELECT CONCAT(NOMBRE,' ',IF(APELLIDO IS NULL,'',APELLIDO)) AS CLIENTE FROM TARJETAPUNTOS T  INNER JOIN CLIENTE C ON (T.ID_CLIENTE = C.ID_CLIENTE AND T.ID_CLIENTESUCURSAL = C.ID_SUCURSAL)  WHERE T.STATUS=1 AND T.CLAVE=1 AND T.NUMERO='" & MySqlHelper.EscapeString(Trim(codigoCortesia)) & "' LIMIT 1;")
                            If tieneCoord Then
                                ' LIMIT 1 means the loop reads at most one row. It overwrites
                                ' txtPara with the card holder's name and stores the card and
                                ' branch ids used in RelacionVentaCortesia.
                                Dim rdr As MySqlDataReader = cnx.consulta("SELECT T.ID_TARJETAPUNTOS,T.ID_SUCURSAL,CONCAT(NOMBRE,' ',IF(APELLIDO IS NULL,'',APELLIDO)) AS CLIENTE FROM TARJETAPUNTOS T  INNER JOIN CLIENTE C ON (T.ID_CLIENTE = C.ID_CLIENTE AND T.ID_CLIENTESUCURSAL = C.ID_SUCURSAL)  WHERE T.STATUS=1 AND T.CLAVE=1 AND T.NUMERO='" & MySqlHelper.EscapeString(Trim(codigoCortesia)) & "' LIMIT 1;")
                                If rdr.HasRows Then
                                    While rdr.Read
                                        lbIDSuc.Text = rdr.GetValue(1)
                                        lbIDCortesia.Text = rdr.GetValue(0)
                                        txtPara.Text = rdr.GetValue(2)
                                    End While
                                End If
                                ' The reader and connection are closed before the modal dialog
                                ' opens.
                                rdr.Close()
                                cnx.Desconecta()

                                FormAutorizaciones.opcion = "COORDINADOR"
                                FormAutorizaciones.ShowDialog()

                                ' The dialog sets the supervisor ids, and the method stops only
                                ' when both are still 0.
                                If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
                                    Exit Sub
                                End If

                                ventas.consumo = 1
                                ventas.observacionVenta = Trim(txtMotivoCortesia.Text)

                                ' IDVenta is 0 and the total is passed twice as both amounts. The
                                ' customer text joins name and authorizer, for example "CLIENTE
                                ' AUTORIZA: GERENTE", and the card number is the reference.
                                ventas.CobrarVenta(IDVenta,
                                                   Nothing, Nothing, Nothing, Nothing, Nothing,
                                                   Trim(txtPara.Text) & " AUTORIZA: " & Trim(txtAutoriza.Text),
                                                   txtTotalVenta.Text, txtTotalVenta.Text, 0, 0, 0, FpagoID, codigoCortesia, DataGridVenta, "FormVenta",
                                                   0, False, False, "", "", "", "", "", 0, False, 0, 0, 0, False, 0D)
                                ventaCobrada = True
                                ' FolioConfirmacion is filled by CobrarVenta, so this call must
                                ' come after it. The card ids go in the fifth and sixth positions
                                ' with Nothing in the third and fourth; the code path swaps this,
                                ' and the manual path passes Nothing for all four.
                                ventas.RelacionVentaCortesia(ventas.FolioConfirmacion, IDSucursal, Nothing, Nothing, Trim(lbIDCortesia.Text), Trim(lbIDSuc.Text), IDUsuarioSupervisor, IDUsuarioSupervisorSuc)
                                cnx.Autorizaciones(IDUsuarioSupervisor, IDUsuarioSupervisorSuc, ventas.FolioConfirmacion, "CORTESIA", Trim(txtMotivoCortesia.Text), IDUsuario, IDUsuarioSuc)
                                Limpiar(False)
                                Exit Sub
                            Else
                                ' The code must be active in both tables for this branch and still
                                ' have canjeado=0. It is matched against id_sucursal joined to
                                ' codigo, so branch 12 with codigo 345 matches "12345". If nothing
                                ' matches, the method ends without a message.
                                If cnx.devolverRegistro(" FormVenta", "Select c.id_cortesia FROM cortesia c  inner join cortesiasucursal cs on (cs.id_cortesia=c.id_cortesia AND c.id_sucursal = cs.id_cortesiasuc)  where cs.id_sucursal='" & IDSucursal & "'  AND c.status=1 AND cs.status=1 AND c.canjeado=0 AND  concat(c.id_sucursal,c.codigo) ='" & MySqlHelper.EscapeString(codigoCortesia) & "';") Then

                                    FormAutorizaciones.opcion = "COORDINADOR"
                                    FormAutorizaciones.ShowDialog()

                                    If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
                                        Exit Sub
                                    End If

                                    ventas.consumo = 1
                                    ventas.observacionVenta = Trim(txtMotivoCortesia.Text)

                                    ' Here the reference text is prefixed with " CÓDIGO DE
                                    ' CORTESÍA: " instead of being the bare code.
                                    ventas.CobrarVenta(IDVenta,
                                                       Nothing, Nothing, Nothing, Nothing, Nothing,
                                                       Trim(txtPara.Text) & " AUTORIZA: " & Trim(txtAutoriza.Text),
                                                       txtTotalVenta.Text, txtTotalVenta.Text, 0, 0, 0, FpagoID, " CÓDIGO DE CORTESÍA: " & codigoCortesia, DataGridVenta, "FormVenta",
                                                       0, False, False, "", "", "", "", "", 0, False, 0, 0, 0, False, 0D)
                                    ventaCobrada = True
                                    ventas.RelacionVentaCortesia(ventas.FolioConfirmacion, IDSucursal, Trim(lbIDCortesia.Text), Trim(lbIDSuc.Text), Nothing, Nothing, IDUsuarioSupervisor, IDUsuarioSupervisorSuc)
                                    ' Redeeming after the charge makes the canjeado=0 check fail
                                    ' for this code next time. It uses the branch id that KeyDown
                                    ' stored in lbIDSuc.
                                    ventas.canjearCortesia(Trim(codigoCortesia), Trim(lbIDSuc.Text))
                                    cnx.Autorizaciones(IDUsuarioSupervisor, IDUsuarioSupervisorSuc, ventas.FolioConfirmacion, "CORTESIA", Trim(txtMotivoCortesia.Text), IDUsuario, IDUsuarioSuc)
                                    Limpiar(False)
                                End If
                            End If
                        End If
                    Else
                        ShowMessage.ShowMsg("AGREGAR PRODUCTOS A LA LISTA POR FAVOR.", ShowMsgImage.Alert)
                    End If
                Else
                    ' With no code and checkCortesia unchecked, nothing happens and no message
                    ' appears.
                    If checkCortesia.Checked = True Then
                        If Trim(txtPara.Text).Length <= 0 Then
                            ShowMessage.ShowMsg("INTRODUCE EL NOMBRE DEL CLIENTE POR FAVOR.", ShowMsgImage.Alert)
                            txtPara.Focus()
                            Exit Sub
                        End If
                        If Trim(txtAutoriza.Text).Length <= 0 Then
                            ShowMessage.ShowMsg("INTRODUCE EL NOMBRE DEL USUARIO " & vbNewLine & "QUE AUTORIZA LA CORTESIA." & vbNewLine & "NO OLVIDES MANDAR EL TICKET EN LA PAPELERÍA.", ShowMsgImage.Alert)
                            txtAutoriza.Focus()
                            Exit Sub
                        End If
                        If Trim(txtMotivoCortesia.Text) = "" Then
                            ShowMessage.ShowMsg("DEBE ESPECIFICAR EL MOTIVO DE LA CORTESÍA", ShowMsgImage.Alert)
                            txtMotivoCortesia.Focus()
                            Exit Sub
                        End If

                        FormAutorizaciones.opcion = "COORDINADOR"
                        FormAutorizaciones.ShowDialog()

                        If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
                            Exit Sub
                        End If

                        ventas.consumo = 1
                        ventas.observacionVenta = Trim(txtMotivoCortesia.Text)

                        ventas.CobrarVenta(IDVenta,
                                           Nothing, Nothing, Nothing, Nothing, Nothing,
                                           Trim(txtPara.Text) & " AUTORIZA: " & Trim(txtAutoriza.Text),
                                           txtTotalVenta.Text, txtTotalVenta.Text, 0, 0, 0, FpagoID, codigoCortesia, DataGridVenta, "FormVenta",
                                           0, False, False, "", "", "", "", "", 0, False, 0, 0, 0, False, 0D)
                        ventaCobrada = True
                        ' A manual courtesy has no card or code, so only the sale, branch and
                        ' supervisors are linked.
                        ventas.RelacionVentaCortesia(ventas.FolioConfirmacion, IDSucursal, Nothing, Nothing, Nothing, Nothing, IDUsuarioSupervisor, IDUsuarioSupervisorSuc)

                        cnx.Autorizaciones(IDUsuarioSupervisor, IDUsuarioSupervisorSuc, ventas.FolioConfirmacion, "CORTESIA", Trim(txtMotivoCortesia.Text), IDUsuario, IDUsuarioSuc)
                        Limpiar(False)

                        Exit Sub
                    End If

                End If
            Else
                ShowMessage.ShowMsg("AGREGA PRODUCTOS A LA LISTA, POR FAVOR.", ShowMsgImage.Alert)
            End If

        Catch ex As Exception
            ' Steps that finished before the error are not undone here. If the sale was already
            ' charged, the user is told and the panel is cleared so it is not applied twice.
            cnx.Log(ex.Message, Me.Name, "btnAplicaCortesia_Click()")
            If ventaCobrada Then
                ShowMessage.ShowMsg("LA CORTESÍA SE REGISTRÓ PERO OCURRIÓ UN ERROR AL COMPLETARLA." & vbNewLine & "VERIFICA LA VENTA ANTES DE VOLVER A APLICARLA.", ShowMsgImage.Alert)
                Limpiar(False)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' On Enter with text, the code is first looked up as an active points card with CLAVE 1. If
    ''' that fails, ventas.buscaCortesia is asked and its result fields are copied into the form. A
    ''' returned product replaces the sale contents, and an empty box only shows a warning.
    ''' </summary>
    Private Sub txtFolioCortesia_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFolioCortesia.KeyDown
        Dim registroEncontrado As Boolean = False
        Dim encotroCortesia As Boolean = False
        Try
            If (e.KeyCode = Keys.Return) Then
                Dim idproducto As String = ""
                Dim cantidad As Double = 0
                If Trim(txtFolioCortesia.Text) <> "" Then
                    promocion = False
                    ' The gift state is reset here so a previous code's flag does not carry over;
                    ' it is set again below only for a non-zero Cortesia_Venta.
                    chkRegalo.Checked = False
                    registroEncontrado = cnx.devolverRegistro(Me.Name, "SELECT CONCAT(NOMBRE,' ',IF(APELLIDO IS NULL,'',APELLIDO)) AS CLIENTE FROM TARJETAPUNTOS T  INNER JOIN CLIENTE C ON (T.ID_CLIENTE = C.ID_CLIENTE AND T.ID_CLIENTESUCURSAL = C.ID_SUCURSAL)  WHERE T.STATUS=1 AND T.CLAVE=1 AND T.NUMERO='" & MySqlHelper.EscapeString(Trim(txtFolioCortesia.Text)) & "' LIMIT 1;")
                    If registroEncontrado Then
                        ' The holder's name comes from a second query with the same filter as the
                        ' check above.
                        txtPara.Text = cnx.DevolverCAMPO(Me.Name, "SELECT CONCAT(NOMBRE,' ',IF(APELLIDO IS NULL,'',APELLIDO)) AS CLIENTE FROM TARJETAPUNTOS T  INNER JOIN CLIENTE C ON (T.ID_CLIENTE = C.ID_CLIENTE AND T.ID_CLIENTESUCURSAL = C.ID_SUCURSAL)  WHERE T.STATUS=1 AND T.CLAVE=1 AND T.NUMERO='" & MySqlHelper.EscapeString(Trim(txtFolioCortesia.Text)) & "' LIMIT 1;")
                        codigoCortesia = Trim(txtFolioCortesia.Text)
                        btnAplicaCortesia.Enabled = True
                        btnAplicaCortesia.Focus()
                    Else
                        With ventas
                            idproducto = .buscaCortesia(Trim(txtFolioCortesia.Text))
                            txtPara.Text = .cortesia_empresa
                            txtAutoriza.Text = .cortesia_autoriza
                            cantidad = .cortesia_cantidad
                            ' codigoCortesia takes cortesia_id from the lookup, not the typed
                            ' text, and that value is matched later in btnAplicaCortesia_Click.
                            codigoCortesia = .cortesia_id
                            lbIDSuc.Text = .cortesia_idsucursal
                            lbIDCortesia.Text = .cortesia_idcortesia
                            encotroCortesia = .encontroCortesia
                            If Not (.Cortesia_Venta = 0) Then
                                CortesiaVenta = .Cortesia_Venta
                                chkRegalo.Checked = True
                                txtMotivoCortesia.Text = "REGALO CLIENTE FRECUENTE"
                            End If
                        End With
                        If Not Trim(idproducto) = "" Then
                            ' Clearing the table means the courtesy's product replaces anything
                            ' already in the sale.
                            ventas.VentaTable.Clear()
                            If chkRegalo.Checked Then
                                ' The fourth argument is True only for a gift courtesy.
                                AgregaArticuloyCompuesto(idproducto, 0, cantidad, True, False) ' agrega lo que dice la cortesia
                            Else
                                AgregaArticuloyCompuesto(idproducto, 0, cantidad, False, False) ' agrega lo que dice la cortesia
                            End If

                            ' The total is recalculated because btnAplicaCortesia_Click charges
                            ' txtTotalVenta.
                            CalcularTotalVenta()
                            ventas.colorearGrid("cantidad", DataGridVenta)
                            btnAplicaCortesia.Enabled = True
                        Else
                            ' When the lookup reports nothing found, the code box is cleared and
                            ' Apply is disabled.
                            If Not encotroCortesia Then
                                ventas.VentaTable.Clear()
                                txtFolioCortesia.Text = ""
                                txtFolioCortesia.Focus()
                                btnAplicaCortesia.Enabled = False
                                ShowMessage.ShowMsg("LA CORTESÍA NO SE ENCONTRÓ, " & vbCrLf & "HA SIDO CANJEADA, " & vbCrLf & "O NO PERTENECE A LA SUCURSAL", ShowMsgImage.Alert)
                            Else
                                ' A courtesy found without its own product can apply only to items
                                ' already in the grid, so Apply is enabled only when rows exist.
                                If DataGridVenta.RowCount > 0 Then
                                    btnAplicaCortesia.Enabled = True
                                Else
                                    ShowMessage.ShowMsg("AGREGA PRODUCTOS A LA VENTA, " & vbCrLf & "DESPUÉS INGRESA EL CÓDIGO Y PRESIONA" & vbCrLf & "EL BOTÓN ""APLICAR CORTESIA"".", ShowMsgImage.Alert)

                                End If
                            End If
                        End If
                    End If
                Else
                    txtFolioCortesia.Focus()
                    ShowMessage.ShowMsg("EL CAMPO ES OBLIGATORIO: CÓDIGO", ShowMsgImage.Alert)
                End If
            End If
        Catch ex As Exception
            ' Errors are only logged; fields set before the failure keep their values.
            cnx.Log(ex.Message, Me.Name, "txtFolioCortesia_KeyDown()")
        End Try
    End Sub
#End Region
End Class
