''' <summary>
''' Windows form that counts, per branch and per day, the items that carry valuables (cash-box
''' withdrawals, consumption sales, fully paid temporary sales and advances) and records how many
''' were actually handed over. MostrarTotales picks one of two queries depending on whether an
''' active valoresretiros row already exists for the chosen date, and fills the text boxes from the
''' result. Guardar asks for confirmation, then two authorizations, inserts the valoresretiros row,
''' logs the authorization and calls MostrarTotales again, so the form then shows the saved record's
''' figures. Changing the date only clears the fields; totals reload on F5 or the generate button.
''' </summary>
Public Class FormTotalRetiros
    ''' <summary>
    ''' Every query goes through this one object, and each read closes its reader and then calls
    ''' Desconecta before the method moves on.
    ''' </summary>
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Dim huella As New ClassHuella

    Private Sub TSSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    Private Sub FormTotalRetiros_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The form opens on the fechaHora date; MostrarTotales clears the fields again before it
        ' loads.
        date1.Value = fechaHora
        limpiar()
        MostrarTotales()
    End Sub

    ''' <summary>
    ''' Resets the inputs for a new count: the received total starts at "0" and the user box shows
    ''' the logged-in Nombre.
    ''' </summary>
    Private Sub limpiar()
        txtRetiros.Text = ""
        txtConsumos.Text = ""
        txtTodoPagado.Text = ""
        txtTotal.Text = ""
        txtTotalRecibido.Text = "0"
        txtRetirar.Text = ""
        txtObservacion.Text = ""
        txtUsuario.Text = Nombre
        lbMensaje.Text = ""
    End Sub

#Region "TOTAL DE RETIROS QUE LLEVAN 3 BILLETES DE MILLON"
    Private Sub MostrarTotales()
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader
        Dim fecha As String = ""
        Try
            limpiar()
            lbMensaje.Text = ""

            ' Date-only string, compared with date(...) in the SQL, so the time of day in date1
            ' plays no part.
            fecha = funciones.ConvertirFechaaMysql(date1.Value)

            ' An active (status=1) collection for this branch and day means the count was already
            ' saved, so its stored received total is subtracted below.
            If (cnx.devolverRegistro(Me.Name, "select id_valoresretiros from valoresretiros where date(fecharecoleccion)='" & fecha & "' and status=1 and id_sucursal='" & IDSucursal & "';")) = True Then
                'Consultar Información
                dr = cnx.consulta("select @retiros := ifnull((select count(id_movimientocaja) from cajamovimiento where date(fechaalta)='" & fecha & "' and id_sucursal=s.id_sucursal and status=1 and id_tipomovimientocaja=1 and id_tipoventa <> 9) ,0) as RETIROS, " & _
                                  "@consumos := ifnull((select COUNT(id_venta) FROM (select v.id_venta from venta v inner join ventadetallepago vdp on vdp.id_venta = v.id_venta where v.status=1 and vdp.status = 1 and v.id_tipoventa=3 and date(v.fechaalta) = '" & fecha & "' and vdp.ID_TIPOPAGOVENTA in (1,3) and v.id_sucursal='" & IDSucursal & "' GROUP BY v.id_venta) T),0) AS CONSUMOS, " & _
                                  "@todopagado := ifnull((select count(id_venta) from ventatmp v inner join ventatmpdetallepago vd on vd.ID_VENTATMP = v.ID_VENTA and vd.ID_VENTATMPSUCURSAL = v.ID_SUCURSAL where date(v.fechaalta)='" & fecha & "' and v.id_sucursal=s.id_sucursal and v.cobrado=1 and v.todopagado=1 and vd.id_tipopagoventa in(0, 1, 3)),0) AS TODOPAGADO, " & _
                                  "@totalrecibido := sum(ifnull(v.TOTALRECIBIDO,0)) as totalrecibido, " & _
                                  "@anticipos := ifnull((select count(id_anticipos) from anticipos where date(fechaalta)= '" & fecha & "' and id_sucursal = s.id_sucursal and status = 1 and anticipo > 0),0) as anticipos," & _
                                  "@total := (ifnull(@retiros,0) + ifnull(@consumos,0) + ifnull(@todopagado,0)) + ifnull(@anticipos,0) - ifnull(sum(v.TOTALRECIBIDO),0)  AS TOTAL, v.observacion," & _
                                  "concat(u.nombre,' ',ifnull(u.apellido,'')) as usuario, @falta := 0 as faltaretirar,   max(v.fechaalta) from sucursal s inner join valoresretiros v on (v.id_sucursal=s.id_sucursal) inner join usuario u on (u.id_usuario=v.id_usuario and u.id_sucursal=v.id_usuariosucursal)" & _
                                  " where s.id_sucursal='" & IDSucursal & "' and v.status=1 and date(fecharecoleccion)='" & fecha & "' group by date(fecharecoleccion) ")
                If dr.HasRows = True Then
                    While dr.Read
                        txtRetiros.Text = dr.GetValue(0)
                        txtConsumos.Text = dr.GetValue(1)
                        txtTodoPagado.Text = dr.GetValue(2)
                        txtAnticipos.Text = dr.GetValue(4)
                        If dr.GetValue(5) < 0 Then
                            txtTotal.Text = 0
                        Else
                            txtTotal.Text = dr.GetValue(5)
                        End If
                        txtTotalRecibido.Text = dr.GetValue(3)
                        txtObservacion.Text = dr.GetValue(6)
                        txtRetirar.Text = 0
                        ' The max(fechaalta) of the grouped collections tells when values were
                        ' last collected; without one the message says nothing was collected.
                        If Not dr.GetValue(9) Is DBNull.Value Then
                            lbMensaje.Text = "Última recolección de valores: " & dr.GetValue(9) & vbNewLine & "Reponsable de valores: " & dr.GetValue(7)
                        Else
                            lbMensaje.Text = "No se ha recolectado ningún valor."
                        End If

                    End While
                End If
                dr.Close()
                cnx.Desconecta()
                txtUsuario.Text = Nombre
            Else
                ' With no saved collection the save button is enabled and the total is the plain
                ' sum of the four counts, with nothing received to subtract.
                lbMensaje.Text = "No se ha registrado ningún retiro de valores."
                TSGuardar.Enabled = True
                ' Runs against the single sucursal row, so it returns one row even when every
                ' count is zero.
                dr = cnx.consulta("select @retiros := (SELECT COUNT(id_movimientocaja) FROM cajamovimiento WHERE DATE(fechaalta)='" & fecha & "' AND id_sucursal=s.id_sucursal AND status=1 AND id_tipomovimientocaja=1 AND id_tipoventa <> 9) AS RETIROS, " & _
                                  "@consumos := ifnull((select COUNT(id_venta) FROM (select v.id_venta from venta v inner join ventadetallepago vdp on vdp.id_venta = v.id_venta where v.status=1 and vdp.status = 1 and v.id_tipoventa=3 and date(v.fechaalta) = '" & fecha & "' and vdp.ID_TIPOPAGOVENTA in (1,3) and v.id_sucursal='" & IDSucursal & "' GROUP BY v.id_venta) T),0) AS CONSUMOS, " & _
                                  "@todopagado := (SELECT COUNT(id_venta) FROM ventatmp v inner join ventatmpdetallepago vd on vd.ID_VENTATMP = v.ID_VENTA and vd.ID_VENTATMPSUCURSAL = v.ID_SUCURSAL WHERE DATE(v.fechaalta)='" & fecha & "' AND v.id_sucursal = s.id_sucursal AND v.cobrado=1 AND v.todopagado=1 and vd.id_tipopagoventa in (0, 1, 3)) AS TODOPAGADO, " & _
                                  "@anticipos :=(SELECT COUNT(id_anticipos) FROM anticipos WHERE DATE(Fechaalta) = '" & fecha & "' AND id_sucursal = s.id_sucursal AND status = 1 AND anticipo > 0) AS ANTICIPOS," & _
                                  "(@retiros + @consumos + @todopagado + @anticipos) AS TOTAL " & _
                                  " FROM sucursal s WHERE s.id_sucursal='" & IDSucursal & "'")
                If dr.HasRows = True Then
                    While dr.Read
                        txtRetiros.Text = dr.GetValue(0)
                        txtConsumos.Text = dr.GetValue(1)
                        txtTodoPagado.Text = dr.GetValue(2)
                        txtAnticipos.Text = dr.GetValue(3)
                        txtTotal.Text = dr.GetValue(4)
                        txtTotalRecibido.Text = ""
                        txtObservacion.Text = ""
                        txtUsuario.Text = Nombre
                        txtTotalRecibido.Text = 0
                    End While
                End If
                dr.Close()
                cnx.Desconecta()
            End If
            ' Focus goes to the box where the number of items handed over is typed.
            txtRetirar.Focus()
        Catch ex As Exception
            ' Errors are only logged; the fields keep whatever limpiar or the partial read left in
            ' them.
            cnx.Log(ex.Message, Me.Name, "MostrarTotales()")
        End Try
    End Sub

    Private Sub btnGenerar_Click(sender As Object, e As EventArgs) Handles btnGenerar.Click
        MostrarTotales()
    End Sub

    Private Sub TSGuardar_Click(sender As Object, e As EventArgs) Handles TSGuardar.Click
        Guardar()
    End Sub

    ''' <summary>
    ''' Saving needs a nonblank count, a Yes to the tickets question and two authorizations; any of
    ''' them failing exits without inserting.
    ''' </summary>
    Private Sub Guardar()
        Dim observ As String = "", fecha As String = "", idretiro As Integer = 0
        Try
            ' Stored with date and time, while MostrarTotales matches on date(fecharecoleccion),
            ' so the row is found again for the same day.
            fecha = funciones.ConvertirFechaHoraaMysql(date1.Value)
            If Trim(txtObservacion.Text).Length > 0 Then
                ' The note is upper-cased and its line breaks replaced by spaces before it is
                ' escaped into the insert.
                observ = funciones.quitarSaltosLinea(Trim(txtObservacion.Text).ToUpper, " ")
            Else
                observ = ""
            End If

            If Trim(txtRetirar.Text).Length = 0 Then
                ShowMessage.ShowMsg("ES NECESARIO ESPECIFICAR CUANTOS RETIROS ESTA RECIBIENDO,POR FAVOR", ShowMsgImage.Alert)
                txtRetirar.Focus()
                Exit Sub
            End If

            ' Answering No ends the save before any authorization is asked for.
            If (ShowMessage.ShowMsg("¿SE HAN RECIBIDO TODOS LOS TICKETS DE COMPRAS DE REFRESCO, PAN Y TORTILLA? ", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes) Then
                ShowMessage.ShowMsg("ES NECESARIA LA AUTORIZACIÓN DE UN USUARIO DE VALORES", ShowMsgImage.Security)
                ' The LECTOR_HUELLA setting chooses between the fingerprint form and the
                ' credentials form for both authorizations.
                If (cnx.devolverRegistro(Me.Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;")) = True Then
                    FormAutorizacionesSimples.opcion = "VALORES"
                    If FormAutorizacionesSimples.Visible = False Then
                        FormAutorizacionesSimples.ShowDialog()
                    End If
                    ' With VB's And both IDs must be zero to abort; a nonzero ID from either one
                    ' lets the save continue.
                    If IDUsuariopaquete = 0 And IDUsuariopaqueteSuc = 0 Then
                        Exit Sub
                    End If
                Else
                    FormAutorizaciones.opcion = "VALORES"
                    FormAutorizaciones.ShowDialog()
                    If IDUsuarioValores = 0 And IDUsuarioValores = 0 Then
                        ShowMessage.ShowMsg("LOS DATOS SON INCORRECTOS.", ShowMsgImage.Alert)
                        Exit Sub
                    End If
                End If
            Else
                Exit Sub
            End If

            ' The second authorization, from a branch user, is required in both paths.
            ShowMessage.ShowMsg("ES NECESARIA LA AUTORIZACIÓN DE UN USUARIO DE SUCURSAL", ShowMsgImage.Security)
            If (cnx.devolverRegistro(Me.Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;")) = True Then
                FormAutorizacionesSimples.opcion = "GENERAL"
                If FormAutorizacionesSimples.Visible = False Then
                    FormAutorizacionesSimples.ShowDialog()
                End If
                If IDUsuariopaquete = 0 And IDUsuariopaqueteSuc = 0 Then
                    Exit Sub
                End If
                ' The fingerprint path copies its IDs into the supervisor globals, so the
                ' Autorizaciones call below uses the same variables whichever form was used.
                IDUsuarioSupervisor = IDUsuariopaquete
                IDUsuarioSupervisorSuc = IDUsuariopaqueteSuc
            Else
                FormAutorizaciones.opcion = "VIDEOS"
                FormAutorizaciones.ShowDialog()
                If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
                    ShowMessage.ShowMsg("LOS DATOS SON INCORRECTOS.", ShowMsgImage.Alert)
                    Exit Sub
                End If
            End If

            ' The computed total is stored as totalentregado and the typed count as totalrecibido;
            ' the last argument True makes the call return the new row's id.
            idretiro = cnx.manipuladorDatos("insert into valoresretiros set id_sucursalalta='" & IDSucursal & "', id_sucursal='" & IDSucursal & "', id_usuario='" & IDUsuario & "', id_usuariosucursal='" & IDUsuarioSuc & "', totalentregado='" & Trim(txtTotal.Text) & "', totalrecibido='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Trim(txtRetirar.Text)) & "', observacion='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(observ) & "', fecharecoleccion='" & fecha & "', fechaalta=now(), status=1;", True)
            ' The authorization log and success message are only written when the insert gave back
            ' an id above zero.
            If idretiro > 0 Then
                cnx.Autorizaciones(IDUsuarioSupervisor, IDUsuarioSupervisorSuc, idretiro, "valoresretiros", "AUTORIZA EL NÚMERO DE RETIROS QUE LLEVA VALORES.", IDUsuario, IDUsuarioSuc)
                ShowMessage.ShowMsg("SE GUARDÓ CON ÉXITO", ShowMsgImage.Info)
            End If
            ' Reloads the totals, which now take the saved-record branch for this date.
            MostrarTotales()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "guardar()")
            ShowMessage.ShowMsg("NO SE PUDO GUARDAR LA INFORMACIÓN: " & ex.Message, ShowMsgImage.Alert)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Escape closes, F1 saves only while the save button is enabled, and F5 recalculates the
    ''' totals.
    ''' </summary>
    Private Sub FormTotalRetiros_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            TSSalir_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If TSGuardar.Enabled Then
                TSGuardar_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F5 Then
            btnGenerar_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Clearing on a date change keeps figures for one day from being shown or saved under another
    ''' until the totals are recalculated.
    ''' </summary>
    Private Sub date1_ValueChanged(sender As Object, e As EventArgs) Handles date1.ValueChanged
        limpiar()
    End Sub


End Class
