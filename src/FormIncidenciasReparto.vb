''' <summary>
''' Records an incident for the orders a delivery driver has on route today. In one case the driver
''' returns: each open route row gets its return time and paid sales are closed. In the other case
''' the orders move to a second driver. Each driver picker opens FormAutorizacionesSimples and reads
''' back the shared IDRepartidor and IDRepartidorSuc to build an "id-branch" key in a label. Saving
''' checks the reason, loads the open rows, requires coordinator authorization and, if configured, a
''' fingerprint, updates the rows, audits, and sends a summary through telegram.
''' </summary>
Public Class FormIncidenciasReparto

    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Dim huella As New ClassHuella
    Dim telegram As New ClassTelegram

    ''' <summary>
    ''' If the box was checked, unchecking it also raises checkCambio_CheckedChanged, which disables
    ''' the second-driver group.
    ''' </summary>
    Private Sub limpiar()
        checkCambio.Checked = False
        txtRepa1.Clear()
        txtRepa2.Clear()
        lbIDRepa1.Text = ""
        lbIDRepa2.Text = ""
        pbBien.Visible = False
        pbBien1.Visible = False
        pbMal.Visible = False
        pbMal1.Visible = False
        txtMotivo.Clear()
    End Sub

    Private Sub TSSalir_Click(sender As System.Object, e As System.EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The check box sets the mode for TSGuardar_Click. Checked means reassign to a second driver.
    ''' Unchecked means the first driver returns, and re-checking starts with no second driver
    ''' selected.
    ''' </summary>
    Private Sub checkCambio_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles checkCambio.CheckedChanged
        If checkCambio.Checked = True Then
            GroupBox1.Enabled = True
        Else
            GroupBox1.Enabled = False
            limpiarRepa()
        End If
    End Sub

    Private Sub limpiarRepa()
        txtRepa2.Clear()
        lbIDRepa2.Text = ""
        pbBien.Visible = False
        pbMal.Visible = False
    End Sub

    Private Sub TSGuardar_Click(sender As System.Object, e As System.EventArgs) Handles TSGuardar.Click
        ' permison is True for a return and False for a reassignment. It picks both the update
        ' branch and the notification text.
        Dim permison As Boolean = False
        Dim dt As New DataTable() : Dim IDsRepartidor() As String : Dim Re1, ReSuc1 As String
        Dim motivo As String = "" : Dim IDventas As String = "" : Dim AutorizacionNombre As String = ""
        Try
            ' A blank reason gets its own message first. Any trimmed reason under 20 characters,
            ' such as 19, is rejected next.
            If Trim(txtMotivo.Text).Length = 0 Then
                ShowMessage.ShowMsg("INTRODUCE EL MOTIVO DE INCIDENCIA DEL REPARTIDOR", ShowMsgImage.Alert)
                txtMotivo.Focus() : Exit Sub
            End If
            If Trim(txtMotivo.Text).Length < 20 Then
                ShowMessage.ShowMsg("DEBES CAPTURAR MINIMO 20 CARACTERES EN EL MOTIVO DE LA INCIDENCIA.", ShowMsgImage.Alert)
                txtMotivo.Focus() : Exit Sub
            End If
            ' Change mode checks only the second driver here. An unvalidated first driver leaves
            ' lbIDRepa1 empty, so the query below finds no rows and saving stops with the
            ' no-orders message.
            If checkCambio.Checked = False Then
                If Trim(lbIDRepa1.Text).Length = 0 Then
                    ShowMessage.ShowMsg("VALIDA CORRECTAMENTE EL USUARIO QUE LLEVO LOS PEDIDOS.", ShowMsgImage.Alert)
                    txtRepa1.Focus() : Exit Sub
                End If
                permison = True
            Else
                If Trim(lbIDRepa2.Text).Length = 0 Then
                    ShowMessage.ShowMsg("VALIDA CORRECTAMENTE EL REPARTIDOR QUE HARA EL CAMBIO.", ShowMsgImage.Alert)
                    txtRepa2.Focus() : Exit Sub
                End If
                permison = False
            End If

            ' Loads the first driver's rows still on route today: status 1, no return time,
            ' created today. The label text is compared with the concatenated driver columns, so
            ' "15-3" matches driver 15 of branch 3. Columns 0, 1, 4 and 5 are read by position
            ' below.
            dt = cnx.DataTable("select id_tiempo,id_sucursal,id_venta,id_ventasucursal,id_usuariorepartidor,ID_USUARIOREPARTIDORSUCURSAL from tiempo where concat(ID_USUARIOREPARTIDOR,'-',ID_USUARIOREPARTIDORSUCURSAL)='" & Trim(lbIDRepa1.Text) & "' and status=1 and horavuelta is null and date(fechaalta)=date(now());")
            If dt.Rows.Count <= 0 Then
                ShowMessage.ShowMsg("EL REPARTIDOR NO TIENE PEDIDOS EN RUTA", ShowMsgImage.Alert) : Exit Sub
            End If

            If permison = True Then
                ShowMessage.ShowMsg("SE REQUIERE AUTORIZACIÓN DEL COORDINADOR " & vbCrLf & "PARA DAR REGRESO AL REPARTIDOR DE LA INCIDENCIA", ShowMsgImage.Security)
            Else
                ShowMessage.ShowMsg("SE REQUIERE AUTORIZACION DEL COORDINADOR " & vbCrLf & "PARA CAMBIAR LOS PEDIDOS DE REPARTIDOR.", ShowMsgImage.Security)
            End If
            ' permisoCoordinador leaves the coordinator in the shared IDUsuarioSupervisor and
            ' IDUsuarioSupervisorSuc. If both are zero nothing is authorized, so the shared driver
            ' IDs are reset and nothing is written.
            cnx.permisoCoordinador()
            If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
                IDRepartidor = 0 : IDRepartidorSuc = 0 : Exit Sub
            End If
            ' The coordinator's fingerprint is required only when LECTOR_HUELLA is set to 1. A
            ' failed check stops before any update.
            If cnx.devolverRegistro(Me.Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;") = True Then
                If huella.validarHuella(IDUsuarioSupervisor, IDUsuarioSupervisorSuc) = False Then
                    Exit Sub
                End If
            End If

            If permison = True Then 'SI LLEVO LOS PEDIDOS
                ' Each route row gets its return time. The linked ventatmp sale becomes status 3
                ' only if it is at status 2 and marked paid; other sales keep their state. The
                ' repeated driver columns in the WHERE limit the update to the rows just read.
                For Each drventas As DataRow In dt.Rows
                    cnx.manipuladorDatos(" UPDATE tiempo SET horavuelta=curtime(), actualizacion=now() WHERE id_tiempo='" & drventas(0) & "' and id_sucursal='" & drventas(1) & "' " & _
                                         "and id_usuariorepartidor='" & drventas(4) & "' and id_usuariorepartidorsucursal='" & drventas(5) & "'; ", False)
                    cnx.manipuladorDatos("update tiempo ti inner join ventatmp v on (v.id_tabla=ti.id_venta and v.id_tablasucursal=ti.id_ventasucursal) set v.status=3, v.detalle='VENTA REALIZADA', v.actualizacion=now(), v.ID_SUCURSALACTUALIZA='" & IDSucursal & "' " & _
                                         "where ti.id_tiempo='" & drventas(0) & "' and ti.id_sucursal='" & drventas(1) & "' and v.status=2 AND V.COBRADO=1;", False)
                    ' Builds the sale list for the message: id_venta 101 and 102 give "101,102".
                    If IDventas = "" Then
                        IDventas = drventas("id_venta")
                    Else
                        IDventas &= "," & drventas("id_venta")
                    End If

                Next
            Else 'SI CAMBIO LOS PEDIDOS DE REPARTIDOR O SOLO HUBO CAMBIO DE REPARTIDOR
                ' btnRepa2_Click always writes the key as two parts joined by a dash, so "15-3"
                ' splits into Re1 "15" and ReSuc1 "3".
                IDsRepartidor = lbIDRepa2.Text.Split("-"c)
                Re1 = IDsRepartidor(0)
                ReSuc1 = IDsRepartidor(1)
                ' Only the driver columns and actualizacion change, so the orders stay on route
                ' under the new driver.
                For Each drventas As DataRow In dt.Rows
                    cnx.manipuladorDatos(" UPDATE tiempo SET " & _
                                         "id_usuariorepartidor='" & Re1 & "', " & _
                                         "id_usuariorepartidorsucursal='" & ReSuc1 & "', actualizacion=now() WHERE " & _
                                         "id_tiempo='" & drventas(0) & "' and id_sucursal='" & drventas(1) & "' " & _
                                         "and id_usuariorepartidor='" & drventas(4) & "' and id_usuariorepartidorsucursal='" & drventas(5) & "'; ", False)

                    If IDventas = "" Then
                        IDventas = drventas("id_venta")
                    Else
                        IDventas &= "," & drventas("id_venta")
                    End If
                Next
            End If
            ' Auditing and notifying happen only after every row was updated. An exception
            ' anywhere jumps to the log call, keeps any updates already run, and shows no success
            ' message.
            cnx.auditoriaSystem(Me.Name, "PUNTODEVENTA", "AUTORIZACIÓN DE COORDINADOR PARA CAMBIO O REGRESO DE REPARTIDOR, MOTIVO: " & Trim(txtMotivo.Text))
            ' The approver's name is looked up by IDUsuarioSupervisor alone, without the branch.
            AutorizacionNombre = cnx.DevolverCAMPO(Me.Name, "SELECT CONCAT(NOMBRE,' ',APELLIDO) FROM USUARIO WHERE ID_USUARIO = " & IDUsuarioSupervisor & ";")
            If permison = True Then
                motivo = "REGRESO DEL REPARTIDOR " & txtRepa1.Text & " TICKETS: " & IDventas & " AUTORIZADO POR: " & AutorizacionNombre & " MOTIVO: " & txtMotivo.Text
            Else
                motivo = "CAMBIO DE REPARTIDOR DE PEDIDOS DE " & txtRepa1.Text & " A " & txtRepa2.Text & " TICKETS: " & IDventas & " AUTORIZADO POR: " & AutorizacionNombre & " MOTIVO: " & txtMotivo.Text
            End If
            ' The same text is sent twice, to telegram.prOperativo and telegram.prGerencia.
            telegram.configuraMensaje(telegram.prOperativo, "", motivo)
            telegram.configuraMensaje(telegram.prGerencia, "", motivo)

            ShowMessage.ShowMsg("SE GUARDÓ LA INFORMACIÓN CORRECTAMENTE.", ShowMsgImage.Info)
            limpiar()
            Me.Close()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "TSGuardar_Click")
        End Try
    End Sub

    Private Sub btnRepa1_Click(sender As System.Object, e As System.EventArgs) Handles btnRepa1.Click
        Try
            ' Clearing the label and shared IDs first means a cancelled pick leaves both IDs at
            ' zero and shows the red icon, instead of keeping the previous driver.
            lbIDRepa1.Text = ""
            pbBien1.Visible = False : pbMal1.Visible = False
            IDRepartidor = 0 : IDRepartidorSuc = 0
            FormAutorizacionesSimples.opcion = "REPARTIDOR"
            FormAutorizacionesSimples.ShowDialog()
            If IDRepartidor = 0 And IDRepartidorSuc = 0 Then
                pbBien1.Visible = False : pbMal1.Visible = True : Exit Sub
            End If

            lbIDRepa1.Text = IDRepartidor & "-" & IDRepartidorSuc
            pbBien1.Visible = True : pbMal1.Visible = False
            ' The name lookup uses the same "id-branch" key and matches only active users.
            txtRepa1.Text = cnx.DevolverCAMPO(Me.Name, "select CONCAT(nombre,' ',apellido) from usuario where concat(id_usuario,'-',id_sucursal) = '" & Trim(lbIDRepa1.Text) & "' and status=1 limit 1;")
            btnRepa2.Focus()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnRepa1_Click")
        End Try
    End Sub

    Private Sub btnRepa2_Click(sender As System.Object, e As System.EventArgs) Handles btnRepa2.Click
        Try
            lbIDRepa2.Text = ""
            pbBien.Visible = False : pbMal.Visible = False
            IDRepartidor = 0 : IDRepartidorSuc = 0
            FormAutorizacionesSimples.opcion = "REPARTIDOR"
            FormAutorizacionesSimples.ShowDialog()
            If IDRepartidor = 0 And IDRepartidorSuc = 0 Then
                pbBien.Visible = False : pbMal.Visible = True : Exit Sub
            End If
            ' The replacement driver must also pass the fingerprint check when LECTOR_HUELLA is
            ' on. A failure leaves lbIDRepa2 empty, so saving in change mode is refused.
            If cnx.devolverRegistro(Me.Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;") = True Then
                If huella.validarHuella(IDRepartidor, IDRepartidorSuc) = False Then
                    pbBien.Visible = False : pbMal.Visible = True : Exit Sub
                End If
            End If

            lbIDRepa2.Text = IDRepartidor & "-" & IDRepartidorSuc
            pbBien.Visible = True : pbMal.Visible = False
            txtRepa2.Text = cnx.DevolverCAMPO(Me.Name, "select CONCAT(nombre,' ',apellido) from usuario where concat(id_usuario,'-',id_sucursal) = '" & Trim(lbIDRepa2.Text) & "' and status=1 limit 1;")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnRepa2_Click")
        End Try
    End Sub

    Private Sub FormIncidenciasReparto_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Try
            limpiar()
            btnRepa1.Focus()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "FormIncidenciasReparto_Shown")
        End Try

    End Sub

    Private Sub FormIncidenciasReparto_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F5, F9 and Escape run the same handlers as the two picker buttons and the exit button.
        Select Case e.KeyCode
            Case Keys.F5
                btnRepa1.PerformClick()
            Case Keys.F9
                btnRepa2.PerformClick()
            Case Keys.Escape
                TSSalir.PerformClick()
        End Select
    End Sub

    Private Sub txtMotivo_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtMotivo.KeyDown
        ' The clipboard is emptied on every key pressed here, so a Ctrl+V into the reason finds
        ' nothing to paste.
        Clipboard.Clear()
    End Sub

    Private Sub txtMotivo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtMotivo.KeyPress
        ' SinComillas receives the current text and the key event, so it can handle the typed
        ' character.
        funciones.SinComillas(txtMotivo.Text, e)
    End Sub
End Class
