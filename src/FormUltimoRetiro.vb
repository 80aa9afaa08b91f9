Imports System.Drawing.Printing
Public Class FormUltimoRetiro
    ''' <summary>
    ''' Holds the confirmation phrase. Shown loads it from the ULTIMO_RETIRO setting in
    ''' configuracionesauditoria, or uses "ESTOY DE ACUERDO" when that setting is empty.
    ''' btnRetiro_Click compares the typed phrase against it.
    ''' </summary>
    Dim respuestabd As String
    Dim cnx As New ClassConexion()
    Private funciones As New ClassFunciones()
    Private ventas As New ClassVenta()
    Private huella As New ClassHuella()
    ''' <summary>
    ''' Shown sets this to 0 when no audit row exists for this turn today, and to 1 otherwise.
    ''' btnContinuar_Click increments it after the first capture, so the difference check and audit
    ''' insert run at most once.
    ''' </summary>
    Dim intentos As Integer
    ''' <summary>
    ''' Shown code adds no items to this menu. Assigning it in quitarClickDerecho replaces the
    ''' default right-click menu of both text boxes.
    ''' </summary>
    Private WithEvents contextmenusts As New ContextMenuStrip
    Private Sub btnContinuar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinuar.Click
        Try
            ' Or evaluates all four ids. Any zero id for caja or turno stops the flow, because the
            ' inserts in btnRetiro_Click write these ids.
            If (IDCaja = 0 Or IDCajaSuc = 0 Or ID_TURNO = 0 Or ID_TURNOSUCURSAL = 0) Then
                ShowMessage.ShowMsg("SURGIÓ UN ERROR, CIERRE LA VENTANA " & vbCrLf & "HE INTENTELO DE NUEVO. POR FAVOR", ShowMsgImage.Alert)
                Return
            End If


            If (Trim(txtCantidad.Text).Length = 0) Then
                ShowMessage.ShowMsg("INTRODUCE LA CANTIDAD DEL ÚLTIMO RETIRO.", ShowMsgImage.Alert)
                txtCantidad.Focus()
                Exit Sub
            End If
            ' On the first capture, the difference is computed and an audit row is written with
            ' ventana 'ULTIMORETIRO' plus the turn id. Shown searches for that same key, so
            ' reopening the form on the same day skips this block. A nonzero difference only shows
            ' a warning and the flow continues.
            If intentos = 0 Then
                ' CDec fails on text such as "." alone. The Catch then logs the error without any
                ' message to the user, and the confirmation panel stays hidden.
                Dim tipodif As Integer = CInt(ventas.diferenciaRetiros(Me.Name, CDec(Trim(txtCantidad.Text)), False))

                cnx.manipuladorDatos("insert into auditoria set id_sucursal='" & IDSucursal & "', ventana='ULTIMORETIRO" & ID_TURNO & "', id_usuario='" & IDUsuario & "', id_usuariosucursal='" & IDUsuarioSuc & "', sistema='PUNTO DE VENTA', movimiento='INTENTO DE ÚLTIMO RETIRO, SE CAPTURA LA CANTIDAD DE RETIRO " & Trim(txtCantidad.Text) & "' ,fechaalta=now(),status=1;", False)
                If Not (tipodif = 0) Then
                    ShowMessage.ShowMsg("REVISA BIEN LA CANTIDAD DE TU RETIRO FINAL, HAY UNA DIFERENCIA.", ShowMsgImage.Alert)
                End If
                intentos = intentos + 1
            End If

            ' The confirmation panel shows the amount in figures and in words. The user must then
            ' type the phrase into txtRespuesta.
            panelConfirmacion.BringToFront()
            lbCantidad.Text = txtCantidad.Text
            lbCantidadLetra.Text = ventas.CantidadALetras(Trim(txtCantidad.Text))
            funciones.CentrarHorizontal(lbFrase)
            panelConfirmacion.Visible = True
            txtRespuesta.Focus()

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnContinuar_Click")
        End Try
    End Sub

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub btnVolver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVolver.Click
        panelConfirmacion.Visible = False
        txtCantidad.Focus()
    End Sub

    Private Sub btnRetiro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetiro.Click
        Try
            If Trim(respuestabd).Length = 0 Or Trim(txtRespuesta.Text).Length = 0 Then
                txtRespuesta.Focus()
                ShowMessage.ShowMsg("INTRODUCE LA FRASE POR FAVOR.", ShowMsgImage.Alert)
                Exit Sub
            End If
            ' Only the stored phrase is upper-cased and both sides are only trimmed. A stored
            ' "Estoy de acuerdo" therefore matches only the typed text "ESTOY DE ACUERDO".
            If Trim(respuestabd.ToUpper) = Trim(txtRespuesta.Text) Then
                Dim Mensaje As String = "ÚLTIMO RETIRO DE: $ " & Trim(lbCantidad.Text) & ", " & vbCrLf &
                    "UNA VEZ CONFIRMADO POR EL COORDINADOR" & vbCrLf &
                    "SE REGISTRARÁ EL ÚLTIMO RETIRO. " & vbCrLf &
                    "¿DESEA CONTINUAR?"
                ' Answering No leaves the panel open with nothing recorded.
                If ShowMessage.ShowMsg(Mensaje, "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub


                ' When the LECTOR_HUELLA setting has valor=1, the coordinator is authorized
                ' through FormAutorizacionesSimples followed by a fingerprint check. Otherwise
                ' FormAutorizaciones is used.
                If cnx.devolverRegistro(Me.Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;") Then
                    FormAutorizacionesSimples.opcion = "COORDINADOR"
                    ' ShowDialog is only called when the form is hidden, because calling it on a
                    ' form that is already visible throws InvalidOperationException.
                    If (FormAutorizacionesSimples.Visible = False) Then
                        FormAutorizacionesSimples.ShowDialog()
                    End If

                    ' With And, the method exits only when both supervisor ids are zero. A single
                    ' nonzero id lets the withdrawal proceed.
                    If (IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0) Then
                        Exit Sub
                    End If

                    If Not huella.validarHuella(CStr(IDUsuarioSupervisor), CStr(IDUsuarioSupervisorSuc)) Then
                        Exit Sub

                    End If
                Else
                    FormAutorizaciones.opcion = "COORDINADOR"
                    If (FormAutorizaciones.Visible = False) Then
                        FormAutorizaciones.ShowDialog()
                    End If

                    If (IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0) Then
                        Exit Sub
                    End If
                End If


                ' The amount is written as type-1 cash movement formatted to two decimals, so
                ' "1500" becomes "1500.00". The value this call returns is used as the movement id
                ' for the ticket.
                Dim iddeventa As Integer = cnx.manipuladorDatos("INSERT INTO cajamovimiento SET ID_TIPOMOVIMIENTOCAJA=1, CANTIDAD='" & Format(CDec(Trim(lbCantidad.Text)), "###0.00") & "',  FECHAALTA=now(), ID_USUARIO='" & IDUsuario & "', STATUS=1,  ID_USUARIOSUCURSAL='" & IDUsuarioSuc & "',  ID_SUCURSAL='" & IDSucursal & "', ID_CAJA='" & IDCaja & "',  ID_CAJASUCURSAL='" & IDCajaSuc & "',  ID_AUTORIZA='" & IDUsuarioSupervisor & "',  ID_AUTORIZASUCURSAL='" & IDUsuarioSupervisorSuc & "',  ID_TIPOVENTA='1',  ID_CAJATURNO='" & ID_TURNO & "',  ID_CAJATURNOSUCURSAL='" & ID_TURNOSUCURSAL & "';", True)
                ' Flags the active turn as having its last withdrawal. The turn is matched by both
                ' its id and its branch.
                cnx.manipuladorDatos("UPDATE CAJATURNO SET ULTIMORETIRO=1, ACTUALIZACION=NOW(), ID_SUCURSALACTUALIZA='" & IDSucursal & "' WHERE  ID_CAJATURNO='" & ID_TURNO & "' AND ID_SUCURSAL='" & ID_TURNOSUCURSAL & "' AND STATUS=1;", False)

                ' Printing happens after both writes. A print failure lands in the Catch even
                ' though the movement is already stored.
                ventas.ImprimirTicketRetiro(iddeventa, "")
                ShowMessage.ShowMsg("SE REGISTRÓ EL ÚLTIMO RETIRO CORRECTAMENTE.", ShowMsgImage.Info, "IDENTIFICACIÓN DE USUARIO")
                limpiar()
                Me.Close()
            Else
                ShowMessage.ShowMsg("LA FRASE QUE INGRESÓ NO ES LA CORRECTA, VUELVA A INTENTARLO POR FAVOR", ShowMsgImage.Alert)
                txtRespuesta.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            ' The message tells the user to verify with the coordinator because the failure may
            ' come after the movement was already inserted.
            cnx.Log(ex.Message, Me.Name, "btnRetiro_Click")
            ShowMessage.ShowMsg("NO SE PUDO COMPLETAR EL ÚLTIMO RETIRO." & vbCrLf & "VERIFIQUE EL MOVIMIENTO CON SU COORDINADOR ANTES DE INTENTARLO DE NUEVO.", ShowMsgImage.Alert)
        End Try
    End Sub

    Private Sub FormUltimoRetiro_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim existeRetiro As String = ""
        ' Any audit row from today with this turn's window key and status 1 means a capture was
        ' already audited. In that case intentos becomes 1.
        existeRetiro = cnx.DevolverCAMPO(Me.Name, "select * from auditoria WHERE ventana='ULTIMORETIRO" & ID_TURNO & "' AND STATUS=1 AND ID_SUCURSAL='" & IDSucursal & "' AND DATE(FECHAALTA)=DATE(NOW());")

        If Trim(existeRetiro).Length = 0 Then
            intentos = 0
        Else
            intentos = 1
        End If

        funciones.CentrarHorizontal(Panel2)
        funciones.CentrarHorizontal(lbUsuario)
        panelConfirmacion.Visible = False
        Panel1.BringToFront()
        ' Trim on the result also copes with a missing setting, which the default below then
        ' covers.
        respuestabd = cnx.DevolverCAMPO(Me.Name, "SELECT valor FROM configuracionesauditoria WHERE configuracion='ULTIMO_RETIRO';")

        If Trim(respuestabd).Length = 0 Then
            respuestabd = "ESTOY DE ACUERDO"
        End If
        lbUsuario.Text = "USUARIO: " & Nombre
        ' btnContinuar_Click centres this label again when the panel opens.
        lbFrase.Text = """" & Trim(respuestabd) & """"
        txtCantidad.Focus()
    End Sub
    ''' <summary>
    ''' Clears only the two text boxes. The labels and intentos keep their values.
    ''' </summary>
    Private Sub limpiar()
        txtCantidad.Text = ""
        txtRespuesta.Text = ""
    End Sub

    Private Sub btnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
        limpiar()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Keystrokes pass through SoloNumeros and then SoloUnPunto. The current trimmed text is given
    ''' to the point check.
    ''' </summary>
    Private Sub txtCantidad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCantidad.KeyPress
        funciones.SoloNumeros(e)
        funciones.SoloUnPunto(Trim(txtCantidad.Text), e, True)
    End Sub
    Private Sub quitarClickDerecho()
        txtCantidad.ContextMenuStrip = contextmenusts
        txtRespuesta.ContextMenuStrip = contextmenusts
    End Sub

    ''' <summary>
    ''' Load only replaces the context menus. All database reads wait for the Shown event.
    ''' </summary>
    Private Sub FormUltimoRetiro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        quitarClickDerecho()
    End Sub
End Class
