' Opens the day's cash drawer at a branch. The user picks a cashier and a coordinator through
' FormAutorizaciones, types the opening float (plus a second float when the 'VENTAS NO TE BAJES'
' setting is "1"), and confirms. TSAceptar_Click checks this input and refuses while
' VerificarTurnoAbierto reports an open shift. It then either creates today's caja row with its
' first CAJATURNO shift, or, if an active caja already exists for today, asks for a new
' coordinator authorization and adds only a shift. Both paths write opening cajamovimiento rows,
' reset shift counters, send a Telegram notice and may request a PIN pad key; the form closes only
' once cerrar is set.
Imports System.Security.Cryptography

Public Class FormCajaInicio
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Dim telegram As New ClassTelegram
    Dim venta As New ClassVenta
    Dim huella As New ClassHuella
    Dim banorte As New ClassPinPadBanorte
    ''' <summary>
    ''' Gate read by FormClosing: while False, every close attempt is cancelled, so the form can
    ''' only be left through the handlers that set it to True first.
    ''' </summary>
    Dim cerrar As Boolean = False
    ''' <summary>
    ''' Raw text of the 'VENTAS NO TE BAJES' setting, read on Shown; the code compares it to "0"
    ''' (hide the second float) and "1" (require and record the second float).
    ''' </summary>
    Dim usaNoTeBajes As String
    Private Sub txtInicioCaja_Leave(sender As Object, e As EventArgs) Handles txtInicioCaja.Leave
        If Trim(txtInicioCaja.Text) <> "" Then
            If Trim(txtInicioCaja.Text) = "." Then
                ' A lone point becomes "0.00"; other text is formatted, e.g. 1500 becomes "1,500.00". Later
                ' CDec calls read that grouped text back, and the "###0.00" format strips the
                ' grouping again before it goes into SQL.
                txtInicioCaja.Text = Format(0D, "##,##0.00")
            Else
                ' A typed 1500 leaves the box as "1,500.00"; the same happens to the second float
                ' box below.
                txtInicioCaja.Text = Format(CDec(txtInicioCaja.Text), "##,##0.00")
            End If
        End If
    End Sub

    Private Sub txtInicioCaja_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInicioCaja.KeyPress
        funciones.SoloUnPunto(txtInicioCaja.Text, e, True)
        funciones.SoloNumeros(e)
    End Sub

    Private Sub txtInicioCajaNTB_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInicioCajaNTB.KeyPress
        funciones.SoloUnPunto(txtInicioCajaNTB.Text, e, True)
        funciones.SoloNumeros(e)
    End Sub

    Private Sub txtInicioCajaNTB_Leave(sender As Object, e As EventArgs) Handles txtInicioCajaNTB.Leave
        If Trim(txtInicioCajaNTB.Text) <> "" Then
            If Trim(txtInicioCajaNTB.Text) = "." Then
                txtInicioCajaNTB.Text = Format(0D, "##,##0.00")
            Else
                txtInicioCajaNTB.Text = Format(CDec(txtInicioCajaNTB.Text), "##,##0.00")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Blocks the window close button, Alt+F4 and similar, so the user must either finish opening
    ''' the drawer or use Salir/Escape.
    ''' </summary>
    Private Sub FormInicioCaja_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If cerrar = False Then
            e.Cancel = True
        End If
    End Sub
    Private Sub FormInicioCaja_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Read here rather than at construction so each showing of the form picks up the current
        ' setting; every later branch on the second float depends on this value.
        usaNoTeBajes = cnx.DevolverCAMPO(Me.Name, "select valor from configuracionesauditoria where configuracion like 'VENTAS NO TE BAJES';")

        ' The hidden box is set to "0.00" because the shift insert parses txtInicioCajaNTB with
        ' CDec even when the feature is off, and empty text would not convert. A value other than
        ' "0" or "1" leaves the box visible, yet the validations below treat it like "0".
        If usaNoTeBajes = "0" Then
            txtInicioCajaNTB.Visible = False
            lblInicioCajaNTB.Visible = False
            txtInicioCajaNTB.Text = "0.00"
        End If

        ' Resets the form on every showing so a previous cashier or coordinator choice isn't
        ' carried over; the blank ID labels are what TSAceptar_Click checks to demand new
        ' selections.
        cerrar = False
        Me.Text = "CAJA DEL DÍA " + funciones.fechaLarga(fecha)
        lbIdCajero.Text = ""
        lbIdCajeroSuc.Text = ""
        lbIdCoordinador.Text = ""
        lbIdCoordinadorSuc.Text = ""
        lbCajero.Text = "USUARIO RESPONSABLE EN CAJA"
        lbCoordinador.Text = "COORDINADOR DE SUCURSAL"
        txtInicioCaja.Text = ""
        txtInicioCaja.Focus()
    End Sub

    Private Sub txtInicioCaja_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInicioCaja.KeyDown
        ' With no second float, Enter in the first box submits at once; otherwise Enter moves to
        ' the second box, and Enter there submits.
        If usaNoTeBajes = "0" Then
            If e.KeyCode = Keys.Enter Then
                If TSAceptar.Enabled = True And TSAceptar.Visible = True Then
                    TSAceptar_Click(sender, e)
                End If
            End If
        Else
            If e.KeyCode = Keys.Enter Then
                txtInicioCajaNTB.Focus()
            End If
        End If
    End Sub

    Private Sub txtInicioCajaNTB_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInicioCajaNTB.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TSAceptar.Enabled = True And TSAceptar.Visible = True Then
                TSAceptar_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the close gate before closing so FormClosing lets this close go through.
    ''' </summary>
    Private Sub btnCerrarCaja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cerrar = True
        Me.Close()
    End Sub
    Private Sub TSAceptar_Click(sender As Object, e As EventArgs) Handles TSAceptar.Click
        Dim respuesta As Boolean = False
        Dim mensaje As String = ""
        Dim telegrammsj As String = ""
        Dim usapinpad As String = ""
        Dim bclase As String = ""
        Dim bmodo As String = ""
        Dim horaLocal As String
        Dim datosTicket As New DataSetTicketVenta.dtRespuestaPinpadDataTable

        Try

            ' Checks run in a fixed order (cashier, coordinator, first float present, second float
            ' present, floats above zero, no open shift), and each one focuses the control to fix
            ' before it shows its message.
            If Trim(lbIdCajero.Text).Length = 0 Then
                btnCajero.Focus()
                ShowMessage.ShowMsg("INGRESE DATOS DEL REPONSABLE EN CAJA, " & ControlChars.NewLine & "DE CLICK EN EL BOTON CAJERO O " & ControlChars.NewLine & "PRESIONE LA TECLA F1", ShowMsgImage.Info)
                Exit Sub
            End If

            If Trim(lbIdCoordinador.Text).Length = 0 Then
                btnCoordinador.Focus()
                ShowMessage.ShowMsg("INGRESE DATOS DEL COORDINADOR RESPONSABLE, " & ControlChars.NewLine & "DE CLICK EN EL BOTON COORDINADOR O " & ControlChars.NewLine & "PRESIONE LA TECLA F5", ShowMsgImage.Info)
                Exit Sub
            End If

            If Trim(txtInicioCaja.Text) = "" Then
                txtInicioCaja.Focus()
                cerrar = False
                ShowMessage.ShowMsg("INGRESA LA CANTIDAD DE PUNTERO RECIBIDO, " & ControlChars.NewLine & "POR FAVOR.", ShowMsgImage.Alert)
                Exit Sub
            End If

            If usaNoTeBajes = "1" And Trim(txtInicioCajaNTB.Text) = "" Then
                txtInicioCajaNTB.Focus()
                cerrar = False
                ShowMessage.ShowMsg("INGRESA LA CANTIDAD DE PUNTERO DE NO TE BAJES RECIBIDO, " & ControlChars.NewLine & "POR FAVOR.", ShowMsgImage.Alert)
                Exit Sub
            End If

            ' A zero float is rejected here. That includes a lone point, which the Leave handler
            ' turns into "0.00".
            If CDec(Trim(txtInicioCaja.Text)) <= 0 Then
                txtInicioCaja.Focus()
                ShowMessage.ShowMsg("LA CANTIDAD DE PUNTERO DEBE SER MAYOR DE 0 (CERO) PESOS.", ShowMsgImage.Info)
                Exit Sub
            End If

            If usaNoTeBajes = "1" Then
                If CDec(Trim(txtInicioCajaNTB.Text)) <= 0 Then
                    txtInicioCajaNTB.Focus()
                    ShowMessage.ShowMsg("LA CANTIDAD DE PUNTERO DE NO TE BAJES DEBE SER MAYOR DE 0 (CERO) PESOS.", ShowMsgImage.Info)
                    Exit Sub
                End If
            End If


            ' Checked before asking for confirmation so the user isn't asked to confirm an opening
            ' that can't happen.
            If venta.VerificarTurnoAbierto(Me.Name) = True Then
                ShowMessage.ShowMsg("HAY UN TURNO ABIERTO, " & ControlChars.NewLine & "PARA CONTINUAR HAGA SU CORTE DE CAJA", ShowMsgImage.Alert)
                Exit Sub
            End If
            respuesta = False

            If usaNoTeBajes = "1" Then
                mensaje = "RECIBO DE PUNTERO DE CAJA $ " + Trim(txtInicioCaja.Text) + ControlChars.NewLine + "RECIBO DE PUNTERO DE NO TE BAJES $ " + Trim(txtInicioCajaNTB.Text) + ControlChars.NewLine + "DEL COORDINADOR: " + Trim(lbCoordinador.Text) + ControlChars.NewLine + "YO: " + Trim(lbCajero.Text) + ControlChars.NewLine + "ME HAGO RESPONSABLE DEL TURNO EN CAJA, " + ControlChars.NewLine + "¿DESEA CONTINUAR? "
            Else
                mensaje = "RECIBO DE PUNTERO DE CAJA $ " + Trim(txtInicioCaja.Text) + ControlChars.NewLine + "DEL COORDINADOR: " + Trim(lbCoordinador.Text) + ControlChars.NewLine + "YO: " + Trim(lbCajero.Text) + ControlChars.NewLine + "ME HAGO RESPONSABLE DEL TURNO EN CAJA, " + ControlChars.NewLine + "¿DESEA CONTINUAR? "
            End If

            If ShowMessage.ShowMsg(mensaje, "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then
                ' Checked again after the Yes answer, since time passes while the dialog is open
                ' and a shift could have been opened in the meantime.
                If venta.VerificarTurnoAbierto(Me.Name) = True Then
                    ShowMessage.ShowMsg("HAY UN TURNO ABIERTO, " & ControlChars.NewLine & "PARA CONTINUAR HAGA SU CORTE DE CAJA", ShowMsgImage.Alert)
                    Exit Sub
                End If
                respuesta = False
                ' Picks the path. If no active caja exists for this branch today, the full opening
                ' below runs; otherwise the Else branch reuses that caja and only adds a shift.
                If cnx.devolverRegistro(Me.Name, "select id_caja from caja where date(fechaalta)=date(now()) and status=1 and id_sucursal='" & IDSucursal & "';") = False Then
                    ' The value returned by this insert becomes IDCaja, the key that the shift row
                    ' and the movement rows below point to. The float goes in as, for example,
                    ' "1500.00" from the displayed "1,500.00".
                    IDCaja = cnx.manipuladorDatos(" INSERT INTO caja SET FECHAALTA=now(), ID_USUARIO='" & Trim(lbIdCajero.Text) & "',  ID_USUARIOSUCURSAL='" & Trim(lbIdCajeroSuc.Text) & "',  ID_AUTORIZA='" & Trim(lbIdCoordinador.Text) & "', ID_AUTORIZASUCURSAL='" & Trim(lbIdCoordinadorSuc.Text) & "',  CAJAINICIO='" & Format(CDec(Trim(txtInicioCaja.Text)), "###0.00") & "',  ID_SUCURSAL='" & IDSucursal & "',  STATUS=1;", True)
                    IDCajaSuc = IDSucursal

                    ' The shift row stores both floats and the caja it belongs to; its returned
                    ' value becomes ID_TURNO, which the movement rows and the Telegram text
                    ' reference.
                    ID_TURNO = cnx.manipuladorDatos("INSERT INTO CAJATURNO SET ID_SUCURSAL='" & IDSucursal & "', STATUS=1, FINTURNO=0, FECHAALTA=NOW(), ID_CAJA='" & IDCaja & "', ID_CAJASUCURSAL='" & IDCajaSuc & "', ID_USUARIO='" & Trim(lbIdCajero.Text) & "', ID_USUARIOSUCURSAL='" & Trim(lbIdCajeroSuc.Text) & "', PUNTEROINICIAL='" & Format(CDec(Trim(txtInicioCaja.Text)), "") & "',ID_AUTORIZA='" & Trim(lbIdCoordinador.Text) & "', PUNTEROINICIALNTB='" & Format(CDec(Trim(txtInicioCajaNTB.Text)), "") & "',ID_AUTORIZASUCURSAL='" & Trim(lbIdCoordinadorSuc.Text) & "';", True)
                    ID_TURNOSUCURSAL = IDSucursal

                    ' Opening movement for the main float, type 6 with id_tipoventa=1, tied to
                    ' both the caja and the new shift.
                    cnx.manipuladorDatos("insert into cajamovimiento set id_sucursal='" & IDSucursal & "',id_tipomovimientocaja=6, cantidad='" & Format(CDec(Trim(txtInicioCaja.Text)), "###0.00") & "',fechaalta=now(), id_usuario='" & Trim(lbIdCajero.Text) & "',id_usuariosucursal='" & Trim(lbIdCajeroSuc.Text) & "',  status=1,id_caja='" & IDCaja & "',id_cajasucursal='" & IDCajaSuc & "', id_autoriza='" & Trim(lbIdCoordinador.Text) & "',id_autorizasucursal='" & Trim(lbIdCoordinadorSuc.Text) & "',id_tipoventa=1, id_cajaturno='" & ID_TURNO & "', id_cajaturnosucursal='" & ID_TURNOSUCURSAL & "';", False)
                    If usaNoTeBajes = "1" Then
                        ' The second float gets its own type 6 movement but with id_tipoventa=8,
                        ' so the two floats can be told apart on the same shift.
                        cnx.manipuladorDatos("insert into cajamovimiento set id_sucursal='" & IDSucursal & "',id_tipomovimientocaja=6, cantidad='" & Format(CDec(Trim(txtInicioCajaNTB.Text)), "###0.00") & "',fechaalta=now(), id_usuario='" & Trim(lbIdCajero.Text) & "',id_usuariosucursal='" & Trim(lbIdCajeroSuc.Text) & "',  status=1,id_caja='" & IDCaja & "',id_cajasucursal='" & IDCajaSuc & "', id_autoriza='" & Trim(lbIdCoordinador.Text) & "',id_autorizasucursal='" & Trim(lbIdCoordinadorSuc.Text) & "',id_tipoventa=8, id_cajaturno='" & ID_TURNO & "', id_cajaturnosucursal='" & ID_TURNOSUCURSAL & "';", False)
                    End If
                    ' Tells FormPrincipal the drawer is open; every failure path and the exception
                    ' handler set this back to False.
                    FormPrincipal.cajainiciada = True

                    ' Sets these configuration counters and Telegram sent-flags to 0 so that
                    ' numbering and once-per-shift notices start over for the new shift.
                    cnx.manipuladorDatos("update configuracionesauditoria set valor = 0 where configuracion like '%NUMERO DE RETIRO%'", False)
                    cnx.manipuladorDatos("update configuracionesauditoria set valor = 0 where configuracion like '%NUMERO DE RETIRO NO TE BAJES%'", False)
                    cnx.manipuladorDatos("update configuracionesauditoria set valor = 0 where configuracion like '%NUMERO DE RETIRO TELEFONO%'", False)
                    cnx.manipuladorDatos("UPDATE configuracionesauditoria SET VALOR = 0 WHERE CONFIGURACION = 'HORARIO MSJ TELEGRAM CORTE';", False)
                    cnx.manipuladorDatos("UPDATE configuracionesauditoria SET VALOR = 0 WHERE CONFIGURACION = 'MSJ TELEGRAM COMPRA PENDEINTE ENVIADO';", False)
                    cnx.manipuladorDatos("UPDATE configuracionesauditoria SET VALOR = 0 WHERE CONFIGURACION = 'MSJ TELEGRAM CAMBIO DE ACEITE ENVIADO';", False)
                    cnx.manipuladorDatos("UPDATE configuracionesauditoria SET VALOR = 0 WHERE CONFIGURACION = 'MSJ TELEGRAM PLANTILLA ENVIADO';", False)

                    ' The time is read from the database's NOW(), the same clock that stamped
                    ' fechaalta on the rows just inserted, so the message matches the stored
                    ' records.
                    horaLocal = cnx.DevolverCAMPO(Me.Name, "SELECT NOW();")
                    telegrammsj = "INICIO DE TURNO NO. " & ID_TURNO & " POR COORDINADOR: " & lbCoordinador.Text & " Y CAJERO: " & lbCajero.Text & " POR LA CANTIDAD DE: " & Format(CDec(Trim(txtInicioCaja.Text)), "###0.00") & " A LA HORA: " & horaLocal & "."
                    ' Sends the opening notice through the operational channel that ClassTelegram
                    ' exposes as prOperativo.
                    telegram.configuraMensaje(telegram.prOperativo, "", telegrammsj)
                Else
                    ' Unlike the existence check above, this lookup also requires corte=0, so only
                    ' a caja that hasn't been cut is reused.
                    IDCaja = cnx.DevolverCAMPO(Me.Name, "select id_caja from caja where date(fechaalta)=date(now()) and status=1 and corte=0 and id_sucursal='" & IDSucursal & "' limit 1;")
                    IDCajaSuc = IDSucursal

                    ' IDCajaSuc was just copied from IDSucursal, so this check also stops when the
                    ' branch ID is 0.
                    If IDCaja = 0 Or IDCajaSuc = 0 Then
                        ShowMessage.ShowMsg("SURGIÓ UN ERROR AL INTENTAR ABRIR LA CAJA, VUELVA INTENTARLO POR FAVOR.", ShowMsgImage.Critical)
                        FormPrincipal.cajainiciada = False
                        Exit Sub
                    End If

                    ' respuesta is still False from the reset above, so this block runs every time
                    ' this branch is reached.
                    If respuesta = False Then
                        If usaNoTeBajes = "1" Then
                            mensaje = "SE INICIARÁ UN NUEVO TURNO DE CAJA " + ControlChars.NewLine + ControlChars.NewLine + "Y SE INICIARÁ UN NUEVO TURNO DE NO TE BAJES. " + ControlChars.NewLine + ControlChars.NewLine + "CANTIDAD DE PUNTERO CAJA $ " + Trim(txtInicioCaja.Text) + ControlChars.NewLine + "CANTIDAD DE PUNTERO NO TE BAJES $ " + Trim(txtInicioCajaNTB.Text) + ControlChars.NewLine + "RESPONSABLE DE CAJA: " + Trim(lbCajero.Text) + " " + ControlChars.NewLine + "RECIBE DEL COORDINADOR: " + Trim(lbCoordinador.Text) + ControlChars.NewLine + ControlChars.NewLine + "VERIFIQUE QUE LOS DATOS SEAN CORRECTOS, " + ControlChars.NewLine + "¿DESEA CONTINUAR?"
                        Else
                            mensaje = "SE INICIARÁ UN NUEVO TURNO DE CAJA. " + ControlChars.NewLine + ControlChars.NewLine + "CANTIDAD DE PUNTERO $ " + Trim(txtInicioCaja.Text) + ControlChars.NewLine + "RESPONSABLE DE CAJA: " + Trim(lbCajero.Text) + " " + ControlChars.NewLine + "RECIBE DEL COORDINADOR: " + Trim(lbCoordinador.Text) + ControlChars.NewLine + ControlChars.NewLine + "VERIFIQUE QUE LOS DATOS SEAN CORRECTOS, " + ControlChars.NewLine + "¿DESEA CONTINUAR?"
                        End If

                        ' Opening another shift in an existing caja needs a second confirmation,
                        ' then a fresh coordinator authorization.
                        If ShowMessage.ShowMsg(mensaje, "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.No Then Exit Sub
                        FormAutorizaciones.opcion = "COORDINADOR"
                        FormAutorizaciones.ShowDialog()

                        ' The dialog's result is read from the shared supervisor IDs; only both
                        ' being 0 aborts. The shift row still takes its authorizer from
                        ' lbIdCoordinador, not from this new login.
                        If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
                            Exit Sub
                        End If

                        ' Same shift insert as on the first-opening path. ID_TURNO is checked
                        ' right after, so a 0 result stops the process before any movement rows
                        ' are written.
                        ID_TURNO = cnx.manipuladorDatos("INSERT INTO CAJATURNO SET ID_SUCURSAL='" & IDSucursal & "', STATUS=1, FINTURNO=0, FECHAALTA=NOW(), ID_CAJA='" & IDCaja & "', ID_CAJASUCURSAL='" & IDCajaSuc & "', ID_USUARIO='" & Trim(lbIdCajero.Text) & "', ID_USUARIOSUCURSAL='" & Trim(lbIdCajeroSuc.Text) & "', PUNTEROINICIAL='" & Format(CDec(Trim(txtInicioCaja.Text)), "") & "',ID_AUTORIZA='" & Trim(lbIdCoordinador.Text) & "', PUNTEROINICIALNTB='" & Format(CDec(Trim(txtInicioCajaNTB.Text)), "") & "',ID_AUTORIZASUCURSAL='" & Trim(lbIdCoordinadorSuc.Text) & "';", True)
                        ID_TURNOSUCURSAL = IDSucursal

                        If ID_TURNO = 0 Or ID_TURNOSUCURSAL = 0 Then
                            ShowMessage.ShowMsg("SURGIÓ UN ERROR AL INTENTAR ABRIR SU TURNO, " & ControlChars.NewLine & "VUELVA INTENTARLO POR FAVOR.", ShowMsgImage.Critical)
                            FormPrincipal.cajainiciada = False
                            Exit Sub
                        End If

                        ' Movement rows, the flag, the counter resets and the notice follow the
                        ' first-opening path; only the Telegram text starts with "NUEVO".
                        cnx.manipuladorDatos("insert into cajamovimiento set id_sucursal='" & IDSucursal & "',id_tipomovimientocaja=6, cantidad='" & Format(CDec(Trim(txtInicioCaja.Text)), "###0.00") & "',fechaalta=now(), id_usuario='" & Trim(lbIdCajero.Text) & "',id_usuariosucursal='" & Trim(lbIdCajeroSuc.Text) & "',  status=1,id_caja='" & IDCaja & "',id_cajasucursal='" & IDCajaSuc & "', id_autoriza='" & Trim(lbIdCoordinador.Text) & "',id_autorizasucursal='" & Trim(lbIdCoordinadorSuc.Text) & "',id_tipoventa=1, id_cajaturno='" & ID_TURNO & "', id_cajaturnosucursal='" & ID_TURNOSUCURSAL & "';", False)
                        If usaNoTeBajes = "1" Then
                            cnx.manipuladorDatos("insert into cajamovimiento set id_sucursal='" & IDSucursal & "',id_tipomovimientocaja=6, cantidad='" & Format(CDec(Trim(txtInicioCajaNTB.Text)), "###0.00") & "',fechaalta=now(), id_usuario='" & Trim(lbIdCajero.Text) & "',id_usuariosucursal='" & Trim(lbIdCajeroSuc.Text) & "',  status=1,id_caja='" & IDCaja & "',id_cajasucursal='" & IDCajaSuc & "', id_autoriza='" & Trim(lbIdCoordinador.Text) & "',id_autorizasucursal='" & Trim(lbIdCoordinadorSuc.Text) & "',id_tipoventa=8, id_cajaturno='" & ID_TURNO & "', id_cajaturnosucursal='" & ID_TURNOSUCURSAL & "';", False)
                        End If
                        FormPrincipal.cajainiciada = True

                        cnx.manipuladorDatos("update configuracionesauditoria set valor = 0 where configuracion like '%NUMERO DE RETIRO%'", False)
                        cnx.manipuladorDatos("update configuracionesauditoria set valor = 0 where configuracion like '%NUMERO DE RETIRO NO TE BAJES%'", False)
                        cnx.manipuladorDatos("update configuracionesauditoria set valor = 0 where configuracion like '%NUMERO DE RETIRO TELEFONO%'", False)
                        cnx.manipuladorDatos("UPDATE configuracionesauditoria SET VALOR = 0 WHERE CONFIGURACION = 'HORARIO MSJ TELEGRAM CORTE';", False)
                        cnx.manipuladorDatos("UPDATE configuracionesauditoria SET VALOR = 0 WHERE CONFIGURACION = 'MSJ TELEGRAM COMPRA PENDEINTE ENVIADO';", False)
                        cnx.manipuladorDatos("UPDATE configuracionesauditoria SET VALOR = 0 WHERE CONFIGURACION = 'MSJ TELEGRAM CAMBIO DE ACEITE ENVIADO';", False)
                        cnx.manipuladorDatos("UPDATE configuracionesauditoria SET VALOR = 0 WHERE CONFIGURACION = 'MSJ TELEGRAM PLANTILLA ENVIADO';", False)
                        horaLocal = cnx.DevolverCAMPO(Me.Name, "SELECT NOW();")
                        telegrammsj = "NUEVO INICIO DE TURNO NO. " & ID_TURNO & " POR COORDINADOR: " & lbCoordinador.Text & " Y CAJERO: " & lbCajero.Text & " POR LA CANTIDAD DE: " & Format(CDec(Trim(txtInicioCaja.Text)), "###0.00") & " A LA HORA: " & horaLocal & "."
                        telegram.configuraMensaje(telegram.prOperativo, "", telegrammsj)
                    End If
                End If

                ' Checked after either opening path. A value of "1" makes the form request a key
                ' from the Banorte PIN pad before closing.
                usapinpad = cnx.DevolverCAMPO("ClassVenta", "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'USA PINPAD';")
                If usapinpad = "1" Then
                    bclase = cnx.DevolverCAMPO("ClassPinPadBanorte", "SELECT VALOR FROM CONFIGURACIONESAUDITORIA WHERE CONFIGURACION = 'AMBIENTE PINPAD';")
                    ' Only "0" selects AUT; any other value, including an empty one, selects PRD.
                    If bclase = "0" Then bmodo = "AUT" Else bmodo = "PRD"

                    ' Only the OBTENER_LLAVE operation and the mode are meaningful here; the zero
                    ' and empty arguments fill the remaining amount and reference slots of
                    ' fnTransaccion. The returned table is passed to LogPinPad.
                    datosTicket = banorte.fnTransaccion(bmodo, ClassPinPadBanorte.OpcionesBanorte.OBTENER_LLAVE.ToString, 0, "", 0, "", 0, "", "")
                    cnx.LogPinPad(datosTicket, "0", "FormCajaInicio", "TSAceptar_Click")

                End If

                ' Setting the gate first lets FormClosing allow this close.
                cerrar = True
                Me.Close()
            Else
                ' Reached when the user answers No to the first confirmation; the form stays open
                ' with focus on the float.
                cerrar = False
                txtInicioCaja.Focus()
                FormPrincipal.cajainiciada = False
            End If

        Catch ex As Exception
            ' Any exception in the flow, such as a CDec that fails on text the Leave handler never
            ' formatted, ends here. The drawer is marked not started and the form stays open.
            FormPrincipal.cajainiciada = False
            cnx.Log(ex.Message, Me.Name, "btnIniciarCaja_Click")
        End Try
    End Sub

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        cerrar = True
        Me.Close()
    End Sub


    ''' <summary>
    ''' The COORDINADOR dialog leaves its result in the shared IDUsuarioSupervisor,
    ''' IDUsuarioSupervisorSuc and nombre_usuario. Both IDs at 0 counts as cancelled and clears any
    ''' earlier selection.
    ''' </summary>
    Private Sub btnCoordinador_Click(sender As Object, e As EventArgs) Handles btnCoordinador.Click
        Try
            FormAutorizaciones.opcion = "COORDINADOR"
            FormAutorizaciones.ShowDialog()
            If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
                lbIdCoordinador.Text = ""
                lbIdCoordinadorSuc.Text = ""
                lbCoordinador.Text = ""
                btnCoordinador.Focus()
            Else
                lbIdCoordinador.Text = IDUsuarioSupervisor
                lbIdCoordinadorSuc.Text = IDUsuarioSupervisorSuc
                lbCoordinador.Text = nombre_usuario
                txtInicioCaja.Focus()
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnCoordinador_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as the coordinator button, but opens the dialog with opcion "VIDEOS" and fills
    ''' the cashier labels. On success, focus moves to the coordinator button, which continues the
    ''' cashier, coordinator, float order.
    ''' </summary>
    Private Sub btnCajero_Click(sender As Object, e As EventArgs) Handles btnCajero.Click
        Try
            FormAutorizaciones.opcion = "VIDEOS"
            FormAutorizaciones.ShowDialog()
            If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
                lbIdCajero.Text = ""
                lbIdCajeroSuc.Text = ""
                lbCajero.Text = ""
                btnCajero.Focus()
            Else
                lbIdCajero.Text = IDUsuarioSupervisor
                lbIdCajeroSuc.Text = IDUsuarioSupervisorSuc
                lbCajero.Text = nombre_usuario
                btnCoordinador.Focus()
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnCoordinador_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Keyboard shortcuts: F1 picks the cashier, F5 the coordinator, Escape exits. Under WinForms,
    ''' a form-level KeyDown reaches this handler while a child control has focus only if the form's
    ''' KeyPreview is enabled.
    ''' </summary>
    Private Sub _KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                btnCajero_Click(sender, e)
            Case Keys.F5
                btnCoordinador_Click(sender, e)
            Case Keys.Escape
                TSSalir_Click(sender, e)
        End Select
    End Sub

End Class
