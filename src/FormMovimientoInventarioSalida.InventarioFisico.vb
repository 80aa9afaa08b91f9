' Manages the physical inventory grid on the outgoing-movement form: it checks the captured
' counts, writes them to the inventariofisico table, limits what can be typed while a cell is
' edited, and runs the final send step. tsEnviar_Click drives the flow. validarInvFisico must pass
' first, then guardarInvFisico saves and sets invFisicoGuardado, which the send step checks before
' it compares differences and asks for authorization. After that it marks the rows ENVIADO=1, may
' write a final inventory movement through guardarInventarioFinal and starts
' EnviarPedidoAutomatico on its own thread. Grid cells are read by position: 0 is the
' inventariofisico id, 1 the article id, 4 and 5 the quantities, 6 the cost and 8 the observation.
Imports MySql.Data.MySqlClient
Partial Public Class FormMovimientoInventarioSalida
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to False at the start of every save and to True only once the row loop finishes without
    ''' an exception. tsEnviar_Click reads it after saving, because guardarInvFisico catches its own
    ''' errors and never rethrows them.
    ''' </summary>
    Private invFisicoGuardado As Boolean

    Private Sub guardarInvFisico(sender As System.Object, e As System.EventArgs)
        invFisicoGuardado = False
        Try
            ' The background worker starts before the save button is disabled.
            ' funciones.quitarSplashEspera runs on both the success path and the error path so the
            ' two calls stay paired.
            FormPrincipal.bgwEspera.RunWorkerAsync()
            TSGuardar.Enabled = False
            Dim fechaMysql As String = funciones.ConvertirFechaaMysql(fecha)
            Dim idArticulo As Integer = 0
            Dim cantidadFisica As Decimal
            Dim cantidadMerma As Decimal
            For i As Integer = 0 To gridInventarioFisico.Rows.Count - 1
                ' An empty article id becomes 0. Calling .Value.ToString on a cell with no value
                ' throws, which lands in the outer Catch, ends the whole save and leaves
                ' invFisicoGuardado False.
                If gridInventarioFisico.Rows(i).Cells(1).Value.ToString = "" Then
                    idArticulo = 0
                Else
                    idArticulo = gridInventarioFisico.Rows(i).Cells(1).Value
                End If

                ' An empty cell or a lone "." counts as 0. A lone "." can be left behind by the
                ' KeyPress handlers, which allow a dot on its own. Any other text that fails the
                ' implicit Decimal conversion also falls back to 0 instead of stopping the save.
                ' For example, "3.5" gives 3.5 and "." gives 0.
                If gridInventarioFisico.Rows(i).Cells(4).Value.ToString = "" Then
                    cantidadMerma = 0
                ElseIf gridInventarioFisico.Rows(i).Cells(4).Value.ToString = "." Then
                    cantidadMerma = 0
                Else
                    Try
                        cantidadMerma = gridInventarioFisico.Rows(i).Cells(4).Value
                    Catch ex As Exception
                        cantidadMerma = 0
                    End Try
                End If

                ' Column 5 follows the same rules. Its value is the one written to both captura
                ' and fisico.
                If gridInventarioFisico.Rows(i).Cells(5).Value.ToString = "" Then
                    cantidadFisica = 0
                ElseIf gridInventarioFisico.Rows(i).Cells(5).Value.ToString = "." Then
                    cantidadFisica = 0
                Else
                    Try
                        cantidadFisica = gridInventarioFisico.Rows(i).Cells(5).Value
                    Catch ex As Exception
                        cantidadFisica = 0
                    End Try
                End If

                ' While existe is False, every row takes the insert-if-absent path. While it is
                ' True, a row with an id in column 0 is updated by that id and a row without one
                ' is inserted.
                If Not existe Then

                    ' Inserts only when no active record exists for this article and branch with
                    ' today's date. If one already exists, the row is skipped and not updated.
                    If Not cnx.devolverRegistro(Me.Name, "select id_articulo from inventariofisico where id_articulo='" & idArticulo & "' and  date(fechaalta)=date(now()) and status=1 and id_sucursal='" & IDSucursal & "';") Then
                        ' CDec on the cost cell throws when that cell is empty or not numeric. The
                        ' outer Catch then reports the error and invFisicoGuardado stays False.
                        cnx.manipuladorDatos(" INSERT INTO inventariofisico SET ID_ARTICULO='" & idArticulo & "', " & _
                                             " captura='" & cantidadFisica & "',fisico='" & cantidadFisica & "', FECHAALTA=NOW(), STATUS=1, " & _
                                             " ID_USUARIO='" & IDUsuario & "', ID_USUARIOSUCURSAL='" & IDUsuarioSuc & "', " & _
                                             " COSTO='" & CDec(gridInventarioFisico.Rows(i).Cells(6).Value) & "', " & _
                            " OBSERVACION='" & MySqlHelper.EscapeString("" & gridInventarioFisico.Rows(i).Cells(8).Value) & "', " & _
                            " ID_SUCURSAL='" & IDSucursal & "'; ", False)

                    End If

                Else
                    ' An empty column 0 means this row has no inventariofisico record yet, so it
                    ' goes through the same insert-if-absent check.
                    If Trim(gridInventarioFisico.Rows(i).Cells(0).Value.ToString) = "" Then
                        If Not cnx.devolverRegistro(Me.Name, "select id_articulo from inventariofisico where id_articulo='" & idArticulo & "' and  date(fechaalta)=date(now()) and status=1 and id_sucursal='" & IDSucursal & "';") Then
                            cnx.manipuladorDatos(" INSERT INTO inventariofisico SET ID_ARTICULO='" & idArticulo & "', " & _
                                                 " captura='" & cantidadFisica & "', fisico='" & cantidadFisica & "', FECHAALTA=NOW(), STATUS=1, " & _
                                                 " ID_USUARIO='" & IDUsuario & "', ID_USUARIOSUCURSAL='" & IDUsuarioSuc & "', " & _
                                                 " COSTO='" & CDec(gridInventarioFisico.Rows(i).Cells(6).Value) & "', " & _
                                " OBSERVACION='" & MySqlHelper.EscapeString("" & gridInventarioFisico.Rows(i).Cells(8).Value) & "', " & _
                                " ID_SUCURSAL='" & IDSucursal & "'; ", False)
                        End If
                    Else
                        ' The ENVIADO=0 and STATUS=1 conditions stop rows already marked as sent
                        ' by tsEnviar_Click from changing. Unlike the inserts, this statement
                        ' leaves COSTO as it is.
                        cnx.manipuladorDatos(" UPDATE inventariofisico SET   captura='" & cantidadFisica & "',fisico='" & cantidadFisica & "', ACTUALIZACION=now(), " & _
                        " ID_USUARIO='" & IDUsuario & "', ID_USUARIOSUCURSAL='" & IDUsuarioSuc & "', " & _
                        " OBSERVACION='" & MySqlHelper.EscapeString("" & gridInventarioFisico.Rows(i).Cells(8).Value) & "' " & _
                        " WHERE ID_ARTICULO='" & idArticulo & "' AND ID_SUCURSAL='" & IDSucursal & "' " & _
                        " AND ENVIADO=0 AND " & _
                        " STATUS=1 AND ID_INVENTARIOFISICO='" & MySqlHelper.EscapeString("" & gridInventarioFisico.Rows(i).Cells(0).Value) & "'; ", False)
                    End If
                End If
            Next
            ' Reached only after every grid row has gone through without an exception.
            invFisicoGuardado = True

            ' Calls the form's Shown handler directly, so its setup runs again once the data has
            ' been written.
            FormMovimientoInventarioSalida_Shown(sender, e)
            funciones.quitarSplashEspera()
            ShowMessage.ShowMsg("SE GUARDÓ LA INFORMACIÓN CON ÉXITO", ShowMsgImage.Info)
            TSGuardar.Enabled = True
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "guardarInvFisico")
            funciones.quitarSplashEspera()
            TSGuardar.Enabled = True
            ShowMessage.ShowMsg("SURGIÓ UN ERROR AL TRATAR DE GUARDAR EL INVENTARIO FÍSICO", ShowMsgImage.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Goes through every row instead of stopping at the first bad one, so all offending rows are
    ''' highlighted before the single warning. A row fails when FISICO is above MAXIMO_AUTOMATICO *
    ''' (1 + PORCENTAJE_EXTRA). For example, with a maximum of 10 and an extra of 0.2 the limit is
    ''' 12: 12 passes and 12.5 fails. A maximum of 0 skips the check.
    ''' </summary>
    Private Function validarInvFisico() As Boolean
        Dim valido As Boolean = True
        Try
            For Each row As DataGridViewRow In gridInventarioFisico.Rows
                ' An empty or "." value is written back into the cell as 0, so the later save
                ' reads a number. Or evaluates both sides, so a cell with no value throws and the
                ' Catch returns False with the capture-error message.
                If row.Cells("FISICO").Value.ToString = "" Or row.Cells("FISICO").Value.ToString = "." Then
                    row.Cells("FISICO").Value = 0
                ElseIf row.Cells("MAXIMO_AUTOMATICO").Value = 0.0 Then
                ElseIf row.Cells("FISICO").Value > (row.Cells("MAXIMO_AUTOMATICO").Value + (row.Cells("MAXIMO_AUTOMATICO").Value * row.Cells("PORCENTAJE_EXTRA").Value)) Then
                    ' The whole row turns red with white text, while the FISICO cell stays white
                    ' on black so the value to correct stands out.
                    row.DefaultCellStyle.BackColor = Color.Red
                    row.DefaultCellStyle.ForeColor = Color.White
                    row.Cells("FISICO").Style.ForeColor = Color.Black
                    row.Cells("FISICO").Style.BackColor = Color.White
                    valido = False
                End If
            Next
            If valido Then
                Return valido
            Else
                ShowMessage.ShowMsg("EXISTEN ARTICULOS CON INVENTARIO INCORRECTO, VERIFIQUE POR FAVOR.", ShowMsgImage.Alert)
                Return valido
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "validarInvFisico")
            ShowMessage.ShowMsg("ERROR DE CAPTURA, FAVOR DE VERIFICAR LOS DATOS CAPTURADOS.", ShowMsgImage.Critical)
            Return False
        End Try
    End Function

    Private Sub gridInventarioFisico_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles gridInventarioFisico.EditingControlShowing
        Try
            ' Storing the editing control in cellTextBox connects cellTextBox_KeyPress to
            ' whichever cell is being edited. TryCast gives Nothing for an editor that is not a
            ' text box, so no KeyPress handler stays attached in that case.
            cellTextBox = TryCast(e.Control, DataGridViewTextBoxEditingControl)
            Dim style As DataGridViewCellStyle = e.CellStyle
            With style
                .Font = New Font(e.CellStyle.Font.FontFamily, 10, FontStyle.Bold)
                .BackColor = Color.Beige
            End With
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "gridInventarioFisico_EditingControlShowing")
        End Try
    End Sub

    ''' <summary>
    ''' In column 5 only digits, control keys and a single decimal point are accepted. Column 7 is
    ''' passed to funciones.SinComillas together with the value of cell 6.
    ''' </summary>
    Private Sub cellTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cellTextBox.KeyPress
        Dim columnaIndex As Integer = gridInventarioFisico.CurrentCell.ColumnIndex
        Dim textBox As TextBox = TryCast(sender, TextBox)
        Dim allowIfFloat, allowIfControl As Boolean
        Try

            If columnaIndex = 5 Then
                If textBox Is Nothing Then

                    e.Handled = True

                    Return

                End If


                Dim separator As String = Nothing

                Dim keyChar As Char = e.KeyChar

                ' Typing "." into an empty box sends "0" and then "." with SendKeys and swallows
                ' the original key, so the box reads "0.". Those sent keys come back through this
                ' same handler: the "0" passes the digit check, and the "." then finds text
                ' already in the box.
                If keyChar = "." Then

                    separator = "."

                    If textBox.TextLength = 0 Then
                        SendKeys.Send("{0}")
                        SendKeys.Send("{" + separator + "}")

                        e.Handled = True
                        Exit Sub
                    End If

                    allowIfFloat = True
                    allowIfControl = True
                Else
                    ' Any key other than the dot must be a digit or a control key such as
                    ' Backspace, or it is rejected.
                    allowIfControl = Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar)
                    If Not allowIfControl Then
                        e.Handled = True
                        Exit Sub
                    End If
                End If

                ' When the whole text is selected, typing a digit or a dot clears it first so the
                ' new character replaces it. Control keys are left alone so Backspace and similar
                ' keys keep their normal behaviour.
                If allowIfControl AndAlso (textBox.SelectionLength = textBox.TextLength) AndAlso Not Char.IsControl(e.KeyChar) Then
                    textBox.Text = String.Empty
                End If

                If allowIfFloat Then

                    ' Once a full selection has been cleared, the box is empty again, so a dot
                    ' gets the same "0." treatment.
                    If textBox.Text.Length <= 0 And separator = "." Then
                        SendKeys.Send("{0}")
                        SendKeys.Send("{" + separator + "}")

                        e.Handled = True
                        Exit Sub
                    End If


                    ' Rejects a second decimal point. For example, typing "." into "1.5" is
                    ' swallowed.
                    If textBox.Text.IndexOf(separator) >= 0 Then
                        e.Handled = True

                    End If
                End If
            ElseIf columnaIndex = 7 Then
                funciones.SinComillas(gridInventarioFisico.Rows(gridInventarioFisico.CurrentCell.RowIndex).Cells(6).Value, e)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "cellTextBox_KeyPress")
        End Try
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only where it is attached with AddHandler. For columns 4
    ''' and 5 it accepts digits, Backspace and a dot only when the text has none yet. Char.IsNumber
    ''' also accepts Unicode numeric characters other than 0 through 9.
    ''' </summary>
    Private Sub validar_Keypress(sender As Object, e As KeyPressEventArgs)
        Dim columnaIndex As Integer = gridInventarioFisico.CurrentCell.ColumnIndex
        Try
            If columnaIndex = 4 Or columnaIndex = 5 Then

                Dim kc As Char = e.KeyChar
                Dim txtb As TextBox
                ' CType throws when the sender is not a TextBox, and the Catch only logs that.
                txtb = CType(sender, TextBox)

                If Char.IsNumber(kc) Or AscW(kc) = Keys.Back Or (kc = "." And Not txtb.Text.Contains(".")) Then
                    e.Handled = False
                Else
                    e.Handled = True
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "validar_Keypress()")
        End Try
    End Sub

    Private Sub tsEnviar_Click(sender As System.Object, e As System.EventArgs) Handles TSEnviar.Click
        Dim listaPedidos As New ArrayList
        Dim bResultAutoriz, buenFolio As Boolean
        Dim tipoarticulo As String = ""
        Dim resultadoerror(6) As String
        Dim DTInventario As DataTable = Nothing
        bResultAutoriz = False
        buenFolio = False
        Dim actualizarInvFinal As String = ""
        Dim msgvalidar As formMsgValidar
        Try

            ' Saving runs only when validation passes. The flag check afterwards matters because
            ' guardarInvFisico catches its own exceptions and returns normally even when it fails.
            If validarInvFisico() Then : Call guardarInvFisico(sender, e) : Else : Exit Sub : End If
            If Not invFisicoGuardado Then Exit Sub

            FormPrincipal.bgwEspera.RunWorkerAsync()

            PedidosAutomatico = cnx.DevolverCAMPO("", "SELECT valor FROM configuracionesauditoria WHERE id_configuracionesauditoria = 19")
            Dim fechaMysql As String = funciones.ConvertirFechaaMysql(fecha)

            listaPedidos.Clear()

            ' Reminders pile up in FormMensajes.lbPendientes and are shown together in one dialog
            ' further down.
            If Not inventario.dioProduccion() Then
                FormMensajes.lbPendientes.Items.Add(" * No se ha registrado la producción de pure, col, salsas y aderezos del día.")
                FormMensajes.lbPendientes.Items.Add("")
            End If
            ' The report fills gridDiferencias, and crearCadArtDif2 builds the differences text
            ' from it. An empty string skips the differences dialog and the authorization step
            ' entirely.
            listaPedidos = inventario.ReporteInventarioFisico(gridDiferencias, fechaMysql, IDSucursal)
            Dim sArticulosCaptDiff As String = crearCadArtDif2()
            funciones.quitarSplashEspera()
            If sArticulosCaptDiff <> "" Then
                ' Below iIntentosMax the dialog gets False as its third argument, and from the
                ' limit on it gets True. The counter is raised on every attempt and saved as the
                ' current date, the count and the limit joined by commas, such as a count of 2 and
                ' a limit of 3 ending in ",2,3".
                If contadorInvFisico < iIntentosMax Then
                    msgvalidar = New formMsgValidar(sArticulosCaptDiff, "ARTICULOS CON DIFERENCIAS", False)
                Else
                    msgvalidar = New formMsgValidar(sArticulosCaptDiff, "ARTICULOS CON DIFERENCIAS", True)
                End If
                contadorInvFisico = contadorInvFisico + 1
                ' actualizar registro tiempo de contador
                cnx.manipuladorDatos("UPDATE CONFIGURACIONESAUDITORIA SET VALOR=CONCAT(CURDATE(), '," & contadorInvFisico & "', '," & iIntentosMax & "') WHERE CONFIGURACION LIKE 'CONTADOR INTENTOS INVENTARIO FISICO';", False)

                msgvalidar.ShowDialog()
                ' Accepting the dialog requires COORDINADOR-SUPLENTE authorization. Whether
                ' authorization is refused or the dialog is declined, the method returns with the
                ' send button enabled again, leaving the rows saved but not marked as sent.
                If msgvalidar.bValor Then
                    bResultAutoriz = autorizarGuardarInvFisico("COORDINADOR-SUPLENTE")
                    If bResultAutoriz Then

                    Else
                        TSEnviar.Enabled = True
                        TSGuardar.Enabled = False
                        Exit Sub
                    End If
                ElseIf Not msgvalidar.bValor Then
                    TSEnviar.Enabled = True
                    Exit Sub
                End If
            End If

            If DTListaArticulos.Rows.Count > 0 Then

            End If

            If Not cnx.devolverRegistro(Me.Name, "select id_compra from compra where date(fechaalta)=date(now()) and status=1 AND ID_SUCURSAL='" & IDSucursal & "';") Then
                FormMensajes.lbPendientes.Items.Add(" * No olvides cargar las compras de pan, refresco y tortilla.")
                FormMensajes.lbPendientes.Items.Add("")
            End If
            If Not cnx.devolverRegistro(Me.Name, "select id_comprainterna from comprainterna where date(fechaalta)=date(now()) and status=1 AND ID_SUCURSAL='" & IDSucursal & "';") Then
                FormMensajes.lbPendientes.Items.Add(" * No olvides cargar los folios de comisariato y almacén.")
                FormMensajes.lbPendientes.Items.Add("")
            End If
            FormMensajes.lbPendientes.Items.Add(" * No olvides revisar y capturar la MERMA del día.")
            FormMensajes.lbPendientes.Items.Add("")
            FormMensajes.btnCerrar.Focus()
            FormMensajes.ShowDialog()

            ' Marks each saved row ENVIADO=1. Rows with no id in column 0 or with article 0 are
            ' skipped. After this step the UPDATE in guardarInvFisico no longer matches these
            ' rows.
            For r As Integer = 0 To gridInventarioFisico.Rows.Count - 1
                Dim id_articulo As Integer
                id_articulo = If(gridInventarioFisico.Rows(r).Cells(1).Value.ToString = "", 0, CInt(gridInventarioFisico.Rows(r).Cells(1).Value))
                If id_articulo <> 0 And gridInventarioFisico.Rows(r).Cells(0).Value.ToString <> "" Then
                    cnx.manipuladorDatos(" UPDATE inventariofisico SET   ACTUALIZACION=NOW(),  ID_USUARIO='" & IDUsuario & "', ID_USUARIOSUCURSAL='" & IDUsuarioSuc & "',  ENVIADO=1  WHERE " & _
                    "ID_ARTICULO='" & id_articulo & "' AND ID_SUCURSAL='" & IDSucursal & "'  AND STATUS=1 AND ID_INVENTARIOFISICO='" & MySqlHelper.EscapeString(gridInventarioFisico.Rows(r).Cells(0).Value.ToString) & "'; ", False)
                End If
            Next
            ' The final inventory movement is written only when the branch's invperpetuo value is
            ' "1" and DTIventarioFinal has rows.
            actualizarInvFinal = cnx.DevolverCAMPO("ClassInventario", "SELECT invperpetuo FROM sucursal WHERE id_sucursal = " & IDSucursal)
            If actualizarInvFinal = "1" And DTIventarioFinal.Rows.Count > 0 Then
                guardarInventarioFinal()
            End If
            ' The grid is cleared and both buttons are disabled before the order thread starts, so
            ' the same data cannot be saved or sent twice from this screen.
            gridInventarioFisico.Rows.Clear()
            TSGuardar.Enabled = False
            TSEnviar.Enabled = False

            Try
                ToolStrip.Enabled = False
                ' EnviarPedidoAutomatico runs on a separate thread while the tool strip is
                ' disabled. This Catch covers only creating and starting the thread, not errors
                ' raised inside it.
                sendPedido = New System.Threading.Thread(AddressOf EnviarPedidoAutomatico)
                sendPedido.Start()
                Progress(True)
            Catch ex As Exception
                cnx.Log(ex.Message, Me.Name, "Envio_pedido_automatico")
                ShowMessage.ShowMsg("SURGIÓ UN ERROR AL TRATAR DE ENVIAR EL PEDIDO AUTOMATICO." & vbNewLine & "FAVOR DE INFORMAR AL DPTO. DE SISTEMAS", ShowMsgImage.Critical)
            End Try

        Catch ex As Exception
            funciones.quitarSplashEspera()
            cnx.Log(ex.Message, Name, "tsEnviar_Click()")
            ShowMessage.ShowMsg("SURGIÓ UN ERROR AL TRATAR DE ENVIAR INVENTARIO FÍSICO", ShowMsgImage.Critical)
        End Try
    End Sub



    ''' <summary>
    ''' Any active initial-inventory movement from today is set to STATUS 0, both header and
    ''' details, and then a new one is created from DTIventarioFinal. Repeated sends on the same day
    ''' therefore leave only the latest one active. Because of LIMIT 1, one earlier movement is
    ''' deactivated per call.
    ''' </summary>
    Private Sub guardarInventarioFinal()
        Try
            Dim id_inventarioanterior As String = ""
            id_inventarioanterior = cnx.DevolverCAMPO(Me.Name, "SELECT ID_INVENTARIOMOVIMIENTO " & _
                        "FROM inventariomovimiento " & _
                    "WHERE DATE(FECHAALTA) = CURDATE() AND STATUS = 1 AND " & _
                    "ID_TIPOMOVIMIENTOINVENTARIO = " & _
                        "(SELECT id_tipomovimientoinventario FROM tipomovimientoinventario WHERE inventarioinicial = 1 AND status = 1) " & _
                    "LIMIT 1;")
            If id_inventarioanterior <> "" Then
                cnx.manipuladorDatos("UPDATE inventariomovimiento SET STATUS = 0 WHERE ID_INVENTARIOMOVIMIENTO = " & id_inventarioanterior & " AND DATE(FECHAALTA) = CURDATE() AND STATUS = 1;", False)
                cnx.manipuladorDatos("UPDATE inventariomovimientodetalle SET STATUS = 0 WHERE ID_INVENTARIOMOVIMIENTO = " & id_inventarioanterior & " AND DATE(FECHAALTA) = CURDATE() AND STATUS = 1;", False)
            End If

            ' The inventario object carries the state between calls. The type id is set first,
            ' AltaMovimientoInventario returns the new movement id that is kept on the object, and
            ' each detail then sets iID_ARTICULO and dCANTIDAD before calling
            ' AltaDetallesMovimientoInventario.
            With inventario
                ''INVENTARIO
                .iID_TIPOMOVIMIENTOINVENTARIO = cnx.DevolverCAMPO(Me.Name, "SELECT id_tipomovimientoinventario FROM tipomovimientoinventario WHERE inventarioinicial = 1 AND status = 1")
                .iID_INVENTARIOMOVIMIENTO = .AltaMovimientoInventario("", "", 0, 0)
                For Each filaInv In DTIventarioFinal.Rows
                    ''DETALLE DE INVENTARIO
                    .iID_ARTICULO = filaInv("id_articulo")
                    .dCANTIDAD = filaInv("cantidad")
                    .AltaDetallesMovimientoInventario("", 0, False, "")
                Next
            End With
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "guardarInventarioFinal()")
            ShowMessage.ShowMsg("SURGIÓ UN ERROR AL TRATAR DE GUARDAR EL INVENTARIO FINAL", ShowMsgImage.Critical)
        End Try
    End Sub

End Class
