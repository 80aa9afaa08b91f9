' Records a payment made for an event as a cash withdrawal and lets today's payments be looked up,
' reprinted or cancelled. Saving inserts a cajamovimiento row first, because the gastosucursal row
' stores that movement's id, then prints both tickets and resets the form. A lookup puts the
' record key, in the form "id-sucursal", into lbIDEvento. It then refills the fields from the
' stored comma-joined observation and switches the form to a read-only view where cancel and
' reprint work. totalVenta is shared with the percentage field, which derives the amount from
' today's sales.
Imports MySql.Data.MySqlClient
Public Class FormPagoxEvento

    Private cnx As New ClassConexion
    Private funciones As New ClassFunciones
    Private venta As New ClassVenta
    ''' <summary>
    ''' Assigned to every text box in quitarClickDerecho; no items are added to it in this form, so
    ''' right-clicking shows no usable menu in place of the standard edit menu.
    ''' </summary>
    Private WithEvents contextmenusts As New ContextMenuStrip
    ''' <summary>
    ''' Today's total of active sales of types 1 and 2 for this branch, reloaded by limpiar; it is
    ''' the base that txtPorcentaje_TextChanged multiplies.
    ''' </summary>
    Public totalVenta As Decimal

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns the form to new-entry mode and is run on Shown, after a save, cancel or reprint, and
    ''' from TSLimpiar. It requeries totalVenta and the coordinator name on every call, so the
    ''' percentage base includes sales made since the last reset.
    ''' </summary>
    Private Sub limpiar()

        readonlytext(False)
        totalVenta = 0
        TSCancelar.Enabled = False
        TSReimprimir.Enabled = False
        TSGuardar.Enabled = True
        txtEvento.Text = ""
        txtRecibePago.Text = ""
        CheckBox1.Checked = False
        panelPorcentaje.Visible = False
        txtCantidad.Text = ""
        txtDescripcion.Text = ""
        lbIDEvento.Text = ""
        txtEvento.Focus()
        ' ifnull makes a day with no matching sales yield 0 instead of a null total.
        totalVenta = cnx.DevolverCAMPO(Me.Name, "select ifnull(sum(pagototal),0) from venta where date(fechaalta)=date(now()) and id_sucursal='" & IDSucursal & "' and status=1 and id_tipoventa in(1,2);")
        ' The coordinator is the logged-in user; a null apellido leaves just the name followed by
        ' a space.
        txtCoordinador.Text = cnx.DevolverCAMPO(Me.Name, "select concat(nombre,' ',ifnull(apellido,'')) from usuario where id_usuario='" & IDUsuario & "' and id_sucursal='" & IDUsuarioSuc & "'")

    End Sub
    ''' <summary>
    ''' Switches between entering a percentage and entering the amount directly. Clearing
    ''' txtPorcentaje fires its TextChanged, which writes 0 into txtCantidad, so txtCantidad is
    ''' cleared afterwards in both branches to leave it empty.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then
            panelPorcentaje.Visible = True
            txtPorcentaje.Text = ""
            txtPorcentaje.Focus()
            txtCantidad.Text = ""
        Else
            panelPorcentaje.Visible = False
            txtPorcentaje.Text = ""
            txtCantidad.Text = ""
            txtCantidad.Focus()
        End If
    End Sub

    Private Sub TSGuardar_Click(sender As Object, e As EventArgs) Handles TSGuardar.Click
        If guardar() Then ShowMessage.ShowMsg("PAGO GUARDADO CON ÉXITO", ShowMsgImage.Info)
    End Sub
    ''' <summary>
    ''' Inserts a cash movement of type 5 for the given amount and prints its withdrawal ticket. The
    ''' value manipuladorDatos returns with True is used as the new movement id. On an exception RS
    ''' keeps whatever it held, which is 0 if the insert itself failed, and guardar treats 0 as
    ''' nothing saved.
    ''' </summary>
    Private Function guardaRetiroGasto(can As String) As Integer

        Dim RS As Integer = 0

        Try
            RS = cnx.manipuladorDatos(" INSERT INTO cajamovimiento SET ID_TIPOMOVIMIENTOCAJA=5, CANTIDAD='" & MySqlHelper.EscapeString(can) & "',  FECHAALTA=now(), ID_USUARIO='" & IDUsuario & "', STATUS=1,  ID_USUARIOSUCURSAL='" & IDUsuarioSuc & "',  ID_SUCURSAL='" & IDSucursal & "', ID_CAJA='" & IDCaja & "',  ID_CAJASUCURSAL='" & IDCajaSuc & "',  ID_AUTORIZA='" & IDUsuario & "',  ID_AUTORIZASUCURSAL='" & IDUsuarioSuc & "',  ID_TIPOVENTA=1;", True)
            venta.ImprimirTicketRetiroGasto(RS)
        Catch ex As Exception
            ShowMessage.ShowMsg("SURGIÓ UN ERROR AL INTENTAR GUARDAR EL PAGO, " & vbCrLf & "INTÉNTELO DE NUEVO PORFAVOR." & vbCrLf & "SI EL ERROR PERSISTE CONTÁCTE AL DPTO. DE  SISTEMAS.", ShowMsgImage.Critical)
            cnx.Log(ex.Message, Me.Name, "guardarRetiroGasto")
            Return RS
        End Try

        Return RS

    End Function
    ''' <summary>
    ''' Validates event, recipient, amount and description in that order; the first empty one gets
    ''' focus and a message, and False is returned before anything is written.
    ''' </summary>
    Private Function guardar() As Boolean

        Dim idmovimiento As String = ""
        Dim vltDescripcion As String

        vltDescripcion = ""

        Dim obs As String = ""

        Try

            If Trim(txtEvento.Text).Length = 0 Then
                txtEvento.Focus()
                ShowMessage.ShowMsg("ESCRIBE EL NOMBRE DEL EVENTO O EL LUGAR " & vbCrLf & "DONDE ESTA EL EVENTO, POR FAVOR.", ShowMsgImage.Alert)
                Return False
            End If

            If Trim(txtRecibePago.Text).Length = 0 Then
                txtRecibePago.Focus()
                ShowMessage.ShowMsg("ESCRIBE EL NOMBRE DE LA PERSONA " & vbCrLf & "RECIBIRÁ EL PAGO, POR FAVOR.", ShowMsgImage.Alert)
                Return False
            End If

            If Trim(txtCantidad.Text).Length = 0 Then
                txtCantidad.Focus()
                ShowMessage.ShowMsg("ESCRIBE LA CANTIDAD DEL PAGO, POR FAVOR.", ShowMsgImage.Alert)
                Return False
            End If

            If Trim(txtDescripcion.Text).Length = 0 Then
                txtDescripcion.Focus()
                ShowMessage.ShowMsg("ESCRIBE EL CONCEPTO O UNA BREVE " & vbCrLf & "DESCRIPCION DEL PAGO, POR FAVOR.", ShowMsgImage.Alert)
                Return False
            End If

            If Trim(txtDescripcion.Text).Length > 0 Then
                ' The description is upper-cased and its line breaks become spaces, so the
                ' observation and the ticket stay on one line.
                vltDescripcion = funciones.quitarSaltosLinea(Trim(txtDescripcion.Text).ToUpper, " ")
            Else
                vltDescripcion = ""
            End If

            ' The Integer id is converted to a String here, so the failure check compares against
            ' "0".
            idmovimiento = guardaRetiroGasto(Trim(txtCantidad.Text))
            If idmovimiento = "0" Then Return False

            ' Four fields joined by commas; mostrardetallepago splits on commas to refill them.
            ' That is why the key-press handlers block commas. For example, "SALON
            ' A,PEDRO,150.50,FLORES" splits back into four parts.
            obs = Trim(txtEvento.Text) & "," & Trim(txtRecibePago.Text) & "," & Trim(txtCantidad.Text) & "," & vltDescripcion

            ' id_gasto is stored as 0, which is the value btnBuscar filters on to list event
            ' payments.
            cnx.manipuladorDatos("insert into gastosucursal set id_sucursalalta='" & IDSucursal & "', id_caja='" & IDCaja & "', id_cajasucursal='" & IDCajaSuc & "', id_sucursal='" & IDSucursal & "',id_gasto='0', gasto='" & MySqlHelper.EscapeString(Trim(txtCantidad.Text)) & "',observacion='" & MySqlHelper.EscapeString(obs) & "',fechaalta=now(),status=1, id_movimientocaja='" & idmovimiento & "',id_movimientocajasucursal='" & IDSucursal & "';", False)
            venta.ImprimirTicketPago(Trim(txtEvento.Text), Trim(txtRecibePago.Text), Trim(txtCoordinador.Text), Trim(vltDescripcion), Trim(txtCantidad.Text))
            limpiar()

        Catch ex As Exception
            ShowMessage.ShowMsg("SURGIÓ UN ERROR AL INTENTAR GUARDAR EL PAGO, " & vbCrLf & "INTÉNTELO DE NUEVO PORFAVOR." & vbCrLf & "SI EL ERROR PERSISTE CONTÁCTE AL DPTO. DE  SISTEMAS.", ShowMsgImage.Critical)
            cnx.Log(ex.Message, Me.Name, "guardar()")
            Return False
        End Try

        Return True

    End Function
    Private Sub FormPagoxEvento_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        limpiar()
    End Sub

    Private Sub FormPagoxEvento_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        quitarClickDerecho()
    End Sub

    Private Sub quitarClickDerecho()
        txtEvento.ContextMenuStrip = contextmenusts
        txtRecibePago.ContextMenuStrip = contextmenusts
        txtCantidad.ContextMenuStrip = contextmenusts
        txtDescripcion.ContextMenuStrip = contextmenusts
        txtPorcentaje.ContextMenuStrip = contextmenusts

    End Sub

    Private Sub txtPorcentaje_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPorcentaje.KeyPress

        ' Keeps the percentage numeric with at most one decimal point, since
        ' txtPorcentaje_TextChanged converts it with CDec.
        funciones.TAB(e)
        funciones.SinComillas(Trim(txtPorcentaje.Text), e)
        funciones.SoloNumeros(e)
        funciones.SoloUnPunto(Trim(txtPorcentaje.Text), e, True)

    End Sub
    Private Sub txtCantidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCantidad.KeyPress

        funciones.TAB(e)
        funciones.SinComillas(Trim(txtCantidad.Text), e)
        ' The amount also rejects commas because it is stored inside the comma-separated
        ' observation.
        funciones.SinComas(Trim(txtCantidad.Text), e)
        funciones.SoloNumeros(e)
        funciones.SoloUnPunto(Trim(txtCantidad.Text), e, True)

    End Sub

    Private Sub txtEvento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEvento.KeyPress

        funciones.SinComillas(Trim(txtPorcentaje.Text), e)
        funciones.SinComas(Trim(txtPorcentaje.Text), e)

    End Sub

    Private Sub txtRecibePago_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRecibePago.KeyPress

        funciones.SinComillas(Trim(txtRecibePago.Text), e)
        funciones.SinComas(Trim(txtRecibePago.Text), e)

    End Sub

    ''' <summary>
    ''' Lists only today's active records with id_gasto 0, keyed as
    ''' "id_gastosucursal-id_sucursalalta". The chosen key lands in lbIDEvento; an empty label
    ''' afterwards means nothing was picked and the form stays in entry mode.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        lbIDEvento.Text = ""
        ClassBusquedas.MuestraUsuario(cnx.DataTable("select concat(id_gastosucursal,'-',id_sucursalalta) as ID, OBSERVACION from gastosucursal where id_gasto=0 and date(fechaalta)=date(now()) and status=1"), txtEvento, txtEvento, lbIDEvento, 1, 1, 0, Me, 0, False)
        txtEvento.Text = ""
        If Trim(lbIDEvento.Text).Length > 0 Then
            mostrardetallepago()
        End If
    End Sub

    ''' <summary>
    ''' Reads the observation for the key in lbIDEvento, splits it back into the four fields and
    ''' puts the form into view mode: save disabled, cancel and reprint enabled, fields read-only.
    ''' Errors are only logged.
    ''' </summary>
    Private Sub mostrardetallepago()

        Dim vtlGastos() As String
        Dim longitud As Integer = 0
        Dim obs As String = ""

        Try

            obs = cnx.DevolverCAMPO(Me.Name, "select observacion from gastosucursal where concat(id_gastosucursal,'-',id_sucursalalta)='" & Trim(lbIDEvento.Text) & "';")

            vtlGastos = obs.Split(",")
            longitud = vtlGastos.Length

            If longitud > 1 Then
                txtEvento.Text = vtlGastos(0)
                txtRecibePago.Text = vtlGastos(1)
                txtCantidad.Text = vtlGastos(2)
                txtDescripcion.Text = vtlGastos(3)
            End If

            TSCancelar.Enabled = True
            TSReimprimir.Enabled = True
            TSGuardar.Enabled = False
            readonlytext(True)

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "mostrardetallepago()")
        End Try

    End Sub

    ''' <summary>
    ''' True locks the entry fields; the check box has no ReadOnly property, so it is disabled with
    ''' the inverse value.
    ''' </summary>
    Public Sub readonlytext(ByVal opcion As Boolean)

        txtEvento.ReadOnly = opcion
        txtRecibePago.ReadOnly = opcion
        txtPorcentaje.ReadOnly = opcion
        txtCantidad.ReadOnly = opcion
        txtCoordinador.ReadOnly = opcion
        txtDescripcion.ReadOnly = opcion
        CheckBox1.Enabled = Not opcion

    End Sub

    ''' <summary>
    ''' Acts only when a record was loaded by btnBuscar. FormAutorizaciones is expected to set the
    ''' supervisor ids, and both being 0 is treated as no authorization.
    ''' </summary>
    Private Sub TSCancelar_Click(sender As Object, e As EventArgs) Handles TSCancelar.Click

        Try
            If Trim(lbIDEvento.Text).Length > 0 Then
                FormAutorizaciones.opcion = "COORDINADOR"
                FormAutorizaciones.ShowDialog()

                If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
                    ShowMessage.ShowMsg("NO TIENE PERMISO DE COORDINADOR PARA CANCELAR EL PAGO", ShowMsgImage.Alert)
                    Exit Sub
                End If

                ' A single joined update sets status 0 on the expense and on its linked cash
                ' movement together, so lookups by status 1 no longer return either of them.
                cnx.manipuladorDatos("update gastosucursal g inner join cajamovimiento mc on (mc.id_movimientocaja=g.id_movimientocaja and mc.id_sucursal=g.id_movimientocajasucursal) set g.id_sucursalactualiza='" & IDSucursal & "', g.status=0, g.actualizacion=now(), mc.status=0, mc.actualizacion=now() where concat(g.id_gastosucursal,'-',g.id_sucursalalta)='" & Trim(lbIDEvento.Text) & "';", False)
                ' The authorization is logged with the key's hyphen removed, so "12-3" is recorded
                ' as "123".
                cnx.Autorizaciones(IDUsuarioSupervisor, IDUsuarioSupervisorSuc, Replace(Trim(lbIDEvento.Text), "-", ""), "GASTOSUCURSAL", "CANCELADO", IDUsuario, IDUsuarioSuc)
                limpiar()
                ShowMessage.ShowMsg("SE CANCELÓ EL REGISTRO", ShowMsgImage.Confirm)
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "TSCancelar_Click")
        End Try
    End Sub

    Private Sub TSLimpiar_Click(sender As Object, e As EventArgs) Handles TSLimpiar.Click
        limpiar()
    End Sub

    ''' <summary>
    ''' With the box checked and a percentage below 50, the amount is totalVenta times the
    ''' percentage over 100. For example, 2000 at 10 gives 200. A value of 50 or more, an empty
    ''' field or an unchecked box gives 0. Text CDec cannot convert throws and is only logged.
    ''' </summary>
    Private Sub txtPorcentaje_TextChanged(sender As Object, e As EventArgs) Handles txtPorcentaje.TextChanged
        Try

            If Trim(txtPorcentaje.Text).Length > 0 And CheckBox1.Checked Then

                If CDec(txtPorcentaje.Text) < 50 Then
                    txtCantidad.Text = (totalVenta * CDec(txtPorcentaje.Text) / 100)
                Else
                    txtCantidad.Text = 0
                End If
            Else
                txtCantidad.Text = 0
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "txtPorcentaje_TextChanged")
        End Try

    End Sub

    ''' <summary>
    ''' After reprinting, the form returns to entry mode, so the record must be looked up again for
    ''' another reprint or a cancel.
    ''' </summary>
    Private Sub TSReimprimir_Click(sender As Object, e As EventArgs) Handles TSReimprimir.Click
        reimprimirTicketPago()
        limpiar()
    End Sub

    Private Sub txtDescripcion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescripcion.KeyPress
        funciones.SinComillas(Trim(txtDescripcion.Text), e)
        funciones.SinComas(Trim(txtDescripcion.Text), e)
    End Sub

    ''' <summary>
    ''' Prints the withdrawal ticket again using the movement id stored on the active record, then
    ''' the payment ticket from the fields currently shown. The description gets the same one-line,
    ''' upper-case treatment as in guardar.
    ''' </summary>
    Private Sub reimprimirTicketPago()

        Dim idmovimiento As Integer
        Dim vltDescripcion As String
        vltDescripcion = ""

        Dim obs As String = ""

        Try

            If Trim(txtDescripcion.Text).Length > 0 Then
                vltDescripcion = funciones.quitarSaltosLinea(Trim(txtDescripcion.Text).ToUpper, " ")
            Else
                vltDescripcion = ""
            End If

            idmovimiento = cnx.DevolverCAMPO(Me.Name, "select id_movimientocaja from gastosucursal where concat(id_gastosucursal,'-',id_sucursalalta)='" & Trim(lbIDEvento.Text) & "' and status=1")

            venta.ImprimirTicketRetiroGasto(idmovimiento)
            venta.ImprimirTicketPago(Trim(txtEvento.Text), Trim(txtRecibePago.Text), Trim(txtCoordinador.Text), Trim(vltDescripcion), Trim(txtCantidad.Text))
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "reimprimirTicketPago")
        End Try

    End Sub

    Private Sub FormPagoxEvento_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        ' Escape runs the same handler as the exit button and closes the form.
        If e.KeyCode = Keys.Escape Then TSSalir_Click(sender, e)

    End Sub

End Class
