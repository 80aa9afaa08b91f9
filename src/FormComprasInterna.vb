''' <summary>
''' The form receives an internal sale (venta interna) as an internal purchase at the current
''' branch. It loads the folio's lines into DataGridCompra and lets the user mark each line green,
''' either by scanning its barcode or by clicking or pressing Enter on the row. On save it writes a
''' purchase header, one detail per grid row, label updates and stock increases, then marks the
''' folio as supplied and prints it. The caller must set ID_SUCURSALSurte, ID_SUCURSAL,
''' pedidoespecial and txtIDVenta before Shown fires, because CargarCompra reads them there. A scan
''' whose label type is 2 opens PanelDetalles, where each component code is scanned and counted in
''' CantidadMarcada until every row is marked. PanelNota reads and writes the folio's observation in
''' rutadetalleventa, and TSManual completes the folio without scanning after a coordinator
''' authorizes it.
''' </summary>
Public Class FormComprasInterna
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Dim perfil As New ClassPerfiles
    ''' <summary>
    ''' One shared instance used by CargarCompra, AltaCompraInterna and TSManual_Click. Its
    ''' properties are set one by one before each call, so any property not set again keeps the
    ''' value from the previous call.
    ''' </summary>
    Dim compra As New ClassCompra
    Dim inventario As New ClassInventario
    ''' <summary>
    ''' Counts the DataDetalles rows turned green while PanelDetalles is open. txtCodigo_KeyDown
    ''' compares it with the grid's row count, and it returns to 0 when the panel closes by
    ''' completion or through Button1.
    ''' </summary>
    Dim CantidadMarcada As Integer = 0

    ''' <summary>
    ''' Set by the caller before the form is shown. It selects the special-order variant of
    ''' CargarCompraInterna and of the surtido update. It is set back to False after a successful
    ''' save and in FormClosing.
    ''' </summary>
    Public pedidoespecial As Boolean = False

    ''' <summary>
    ''' Supplying branch, used only to fill ComboSucursal with that single branch.
    ''' </summary>
    Public ID_SUCURSALSurte As Integer
    ''' <summary>
    ''' Branch id used as the folio's sucursal when loading, saving, printing, authorizing manually
    ''' and editing the note.
    ''' </summary>
    Public ID_SUCURSAL As Integer

    ''' <summary>
    ''' Fills ComboSucursal with the supplying branch, then asks compra to load the lines of folio
    ''' txtIDVenta into DataGridCompra. The last argument passes pedidoespecial. Both catch blocks
    ''' only log the error, so on failure the grid can stay empty with no message to the user.
    ''' </summary>
    Sub CargarCompra()
        Try
            ''Llenar las Sucursales
            cnx.LlenarCombo("select * from SUCURSAL where ID_SUCURSAL=" & ID_SUCURSALSurte & ";", ComboSucursal, "NOMBRE", "ID_SUCURSAL")

            With compra
                .iID_SUCURSAL = ID_SUCURSAL
                .iID_COMPRAINTERNA = txtIDVenta.Text
                If pedidoespecial Then
                    .CargarCompraInterna(DataGridCompra, False, True)
                Else
                    .CargarCompraInterna(DataGridCompra, False, False)
                End If
            End With
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, Me.Name, "CargarCompra")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "CargarCompra")
        End Try
    End Sub

    ''' <summary>
    ''' Hides the note panel, shows the next COMPRAINTERNA id and the server date, loads the lines,
    ''' and puts focus in the barcode box so a scanner can type at once. Only MySQL exceptions are
    ''' caught here; any other exception goes on to the Shown event.
    ''' </summary>
    Private Sub FormComprasInterna_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            ' Starting with the panel hidden means the first Escape in FormComprasInterna_KeyDown
            ' closes the form rather than the panel.
            PanelNota.Visible = False

            ''Obtenemos el ID_COMPRA
            txtIDCompra.Text = cnx.ultimo_id("COMPRAINTERNA", "lannenex")

            ''Obtenemos la fecha del servidor
            txtFechaActual.Text = cnx.DevolverCAMPO(Me.Name, "select DATE(NOW());")

            ''En esta funcion se mostrará el detalle de la compra
            ''Se llena tanto combobox de sucursales como el grid de detalles de compra interna
            CargarCompra()

            ''Alterna colores del grid
            funciones.AlternarColoresGrid(DataGridCompra)

            ''iniciamos con el foco en el textbox de CONFIRMACION DE CÓDIGO de barra
            txtCodigoBarra.Focus()

            ''Habilita el botón de guardar por si se bloqueaba
            TSGuardar.Enabled = True
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, Me.Name, "FormComprasInterna_Shown")
        End Try

    End Sub

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    Private Sub TSGuardar_Click(sender As Object, e As EventArgs) Handles TSGuardar.Click
        ' The button is disabled while AltaCompraInterna runs so it cannot be clicked again during
        ' the save. It is enabled again afterwards in every case, because AltaCompraInterna
        ' catches its own exceptions.
        TSGuardar.Enabled = False
        AltaCompraInterna()
        TSGuardar.Enabled = True
    End Sub

    ''' <summary>
    ''' Saves the receipt after the user confirms. It fills the header on compra, looks up the
    ''' active internal-purchase movement type and inserts the header. Then, for each grid row, it
    ''' makes sure an inventario row exists at IDSucursal, inserts the detail, updates the barcode
    ''' label when both lot and code are present, and adds CANTIDADTOTAL to stock. After the loop it
    ''' updates the folio's surtido status, prints and refreshes FormConfirmarCompra. Only when res
    ''' ends up True does the form close.
    ''' </summary>
    Private Sub AltaCompraInterna()
        Dim UltimoID As Integer
        Dim res As Boolean = False
        Dim UltimoIDMov As Integer

        Dim iID_SUCURSALVENTA As Integer
        Dim iID_VENTAINTERNA As Integer

        Dim iID_LOTE As String = ""
        Dim iID_CODIGO As String = ""
        Dim idTipoEtiq = ""
        Dim idTipoMov = ""
        Dim error_local As String = ""

        Try
            ' Answering No skips everything; res stays False and the form stays open.
            If ShowMessage.ShowMsg("REVISA BIEN LOS ARTÍCULOS DE LA COMPRA," + vbNewLine _
                                   + "¿SON CORRECTOS?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then
                ''INSERTA EL ENCABEZADO DE COMPRA
                With compra
                    ' For a special order, iID_VENTAINTERNA on compra is not assigned here, so it
                    ' keeps whatever value compra already holds.
                    If Not pedidoespecial Then
                        .iID_VENTAINTERNA = txtIDVenta.Text
                    End If

                    .iID_SUCURSALVENTA = ID_SUCURSAL
                    ' The trimmed text is converted implicitly to Integer. A non-numeric folio
                    ' throws here, and the outer Catch only logs it. This local value and the
                    ' branch on the next line are what the print call uses at the end.
                    iID_VENTAINTERNA = Trim(txtIDVenta.Text)
                    iID_SUCURSALVENTA = ID_SUCURSAL
                    .sDETALLE = txtDetalles.Text
                    .iID_VENTAINTERNASUCURSAL = ID_SUCURSAL

                    ''NECESITAMOS OBTENER: Tipo de Movimiento de Insumo (COMPRA)
                    idTipoMov = cnx.DevolverCAMPO(Me.Name, "select id_tipomovimientoinventario from tipomovimientoinventario where comprainterna=1 and status=1 limit 1;")
                    ' An empty result means no active movement type has comprainterna=1. The save
                    ' stops here, before anything is inserted.
                    If Trim(idTipoMov).Length = 0 Then
                        .iID_TIPOMOVIMIENTOINVENTARIO = 0
                        ShowMessage.ShowMsg("Error al guardar el folio, " & vbNewLine _
                                            & "comuniquese con el Dpto de Sistemas por favor." & vbNewLine _
                                            & "Nota: No se encontró el tipo de movimiento COMPRA INTERNA. ", ShowMsgImage.Critical)
                        Exit Sub
                    Else
                        .iID_TIPOMOVIMIENTOINVENTARIO = idTipoMov
                    End If

                    ''GUARDAR y devolver el último id de COMPRAINTERNA y último id movimiento inventario
                    UltimoID = .AltaCompraInterna()
                    ' Read right after the header insert. Both this id and UltimoID must be above
                    ' zero for any detail to be written; otherwise the user is asked to try again.
                    UltimoIDMov = .iID_INVENTARIOMOVIMIENTO
                End With

                ''Si el encabezado se guardó
                If UltimoID > 0 Then
                    If UltimoIDMov > 0 Then
                        'Cargar el registro y grabarlo en la tabla de detalles de compras
                        With compra
                            Try
                                ' Every grid row is saved whether or not it was marked green; the
                                ' marking does not filter what is stored.
                                For Each row As DataGridViewRow In DataGridCompra.Rows
                                    .iID_ARTICULO = row.Cells("ID_ARTICULO").Value
                                    ' A DBNull lot or barcode becomes an empty string, which later
                                    ' skips the label update for that row.
                                    iID_LOTE = IIf(row.Cells("ID_LOTE").Value Is DBNull.Value, "", row.Cells("ID_LOTE").Value)
                                    iID_CODIGO = IIf(row.Cells("ID_CODIGOBARRA").Value Is DBNull.Value, "", row.Cells("ID_CODIGOBARRA").Value)

                                    'hacemos un select de existencias si no hay registro de existencias para ese producto
                                    'hacemos un insert con existencias en 0 para que no pase desperdicio de producto
                                    If Not cnx.devolverRegistro(Me.Name, "select id_inventario from inventario where ID_SUCURSAL = " & IDSucursal & "   AND ID_ARTICULO = " & .iID_ARTICULO & " limit 1 ") Then
                                        ' Creates a zero-stock inventario row for the article at
                                        ' IDSucursal when none exists. This gives the UPDATE in
                                        ' AumentaInventario a row to add to; without it, that
                                        ' update would match no row.
                                        cnx.manipuladorDatos(" INSERT INTO INVENTARIO SET " _
                                                                & " ID_SUCURSAL = " & IDSucursal & ", " _
                                                                & " ID_ARTICULO = " & .iID_ARTICULO & ", " _
                                                                & " EXISTENCIA = 0, " _
                                                                & " ID_TIPOSALIDA =1, " _
                                                                & " REORDEN = 1, " _
                                                                & " MINIMO = 1, " _
                                                                & " MAXIMO = 1, " _
                                                                & " STATUS = 1, " _
                                                                & " FECHAALTA = NOW(), " _
                                                                & " RECORDAR = 1;", False)
                                    End If

                                    .iID_LOTE = iID_LOTE
                                    .iID_CODIGO = iID_CODIGO
                                    ' Each detail points at the header just inserted.
                                    .iID_COMPRAINTERNA = UltimoID
                                    ' CANTIDAD is stored as the entered quantity, while
                                    ' CANTIDADTOTAL is the amount later added to stock.
                                    .dCANTIDADENTRADA = row.Cells("CANTIDAD").Value
                                    .dCANTIDADTOTAL = row.Cells("CANTIDADTOTAL").Value
                                    .iID_COMPRAINTERNASUCURSAL = IDSucursal

                                    .AltaCompraInternaDetalle()

                                    'actualizamos inventario
                                    If .dCANTIDADENTRADA = 0 Or .dCANTIDADENTRADA = 0.0 Then
                                        .dCANTIDADENTRADA = 0.0
                                    End If

                                    ''ACTUALIZA ETIQUETA SI TIENE LOTE Y CODIGO BARRA
                                    If iID_LOTE <> "" And iID_CODIGO <> "" Then
                                        ' The code id is placed in the query without quotes, so it
                                        ' must be numeric for the lookup to run.
                                        idTipoEtiq = cnx.DevolverCAMPO(Me.Name, "select id_tipoetiqueta from codigobarra where id_codigobarra = " & iID_CODIGO)

                                        .ActualizarCodigoBarra(iID_CODIGO, iID_LOTE, idTipoEtiq)
                                    End If

                                    ''ACTUALIZAMOS EXISTENCIAS DEL INVENTARIO
                                    AumentaInventario(.iID_ARTICULO, .dCANTIDADTOTAL)
                                Next

                                ''VERIFICAR SI CONSIDERAN PEDIDO COMPLETO
                                ''Si la fila seleccionada contiene el artículo ROLLO NAVIDEÑO --- Se considerará como pedido especial
                                If DataGridCompra.Rows(DataGridCompra.CurrentRow.Index).Cells("nombre").Value = "ROLLO NAVIDEÑO" And pedidoespecial Then
                                    .ActualizarVentaSurtidoPedidoEspecial(1)
                                Else
                                    ''Actualiza el status de surtido del Pedido
                                    .ActualizarVentaSurtido(1)
                                End If

                                ''aqui se manda imprimir la venta interna ... 
                                .imprimirVentaInterna(iID_VENTAINTERNA, iID_SUCURSALVENTA)

                                ShowMessage.ShowMsg("COMPRA GUARDADA CORRECTAMENTE", ShowMsgImage.Info)

                                ''Mostrar ventas en el form de venta resultante
                                FormConfirmarCompra.MostrarVentas()

                                ' This is the only place res becomes True, which is what closes
                                ' the form below.
                                res = True
                            Catch ex As Exception
                                ' Any exception in the loop skips the remaining rows, the status
                                ' update and the print, and leaves the form open.
                                cnx.Log(ex.Message, Me.Name, "AltaCompraInterna() recorriendo detalles")
                                res = False
                            End Try
                        End With
                    Else
                        ' The header id was positive, but no inventory movement id came back, so
                        ' no detail is written.
                        ShowMessage.ShowMsg("NO SE GUARDÓ LA COMPRA, INTENTELO DE NUEVO. POR FAVOR", ShowMsgImage.Critical)
                        Exit Sub
                    End If
                Else
                    ' The header insert did not return a positive id.
                    ShowMessage.ShowMsg("NO SE GUARDÓ LA COMPRA, INTENTELO DE NUEVO. POR FAVOR", ShowMsgImage.Critical)
                    Exit Sub
                End If
            End If

            ' res is False after No, after any early exit and after a logged failure; in those
            ' cases the grid stays as it was for another try.
            If res Then
                ''cambiamos la variable de pedidoespecial de nuevo a false para evitar errores en el sistema
                pedidoespecial = False
                Me.Close()
            End If
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, Me.Name, "AltaCompraInterna()")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "AltaCompraInterna()")
        End Try
    End Sub

    ''' <summary>
    ''' Completes the folio without scanning. After confirmation, a coordinator must authorize in
    ''' FormAutorizaciones, and the authorization is recorded against the folio. The venta interna
    ''' is then marked surtido 2, printed and refreshed in FormConfirmarCompra. No compra, detail or
    ''' inventory rows are written on this path.
    ''' </summary>
    Private Sub TSManual_Click(sender As Object, e As EventArgs) Handles TSManual.Click
        Try
            If ShowMessage.ShowMsg("¿ESTÁ SEGURO QUE EL FOLIO SE HA CARGADO MANUALMENTE?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then
                ''ABRE EL FORM DE AUTORIZACION
                FormAutorizaciones.opcion = "COORDINADOR"
                FormAutorizaciones.ShowDialog()
                ' Both global supervisor ids at 0 is taken as no authorization, and the process
                ' stops without changes.
                If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then Exit Sub

                'Mandamos guardar la autorizacion 
                cnx.Autorizaciones(IDUsuarioSupervisor, IDUsuarioSupervisorSuc, Trim(txtIDVenta.Text), "VENTAINTERNA", "CLICK BOTON CARGADO MANUAL", IDUsuario, IDUsuarioSuc)

                ''MARCAR VENTA INTERNA COMO COMPLETA     ACTUALIZAR Y MARCAR VENTA COMO SURTIDO = 2 SURTIDO MANUAL PARA SEGUIMIENTO      ''
                With compra
                    .iID_VENTAINTERNA = Trim(txtIDVenta.Text)
                    .iID_SUCURSAL = ID_SUCURSAL
                    ' Status 2 tells manual completion apart from the scan-and-save path, which
                    ' uses 1.
                    .ActualizarVentaSurtido(2)

                    ''Imprimimos la venta interna completa
                    .imprimirVentaInterna(Trim(txtIDVenta.Text), ID_SUCURSAL)

                    ''Mostrar ventas en el form de venta resultante
                    FormConfirmarCompra.MostrarVentas()

                    ''cerrar venta
                    Me.Close()
                End With
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "TSManual_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the clicked row between green (checked) and its stripe colour. Odd rows go back to
    ''' LightGoldenrodYellow and even rows to LightBlue; for example, a green row 3 returns to
    ''' LightGoldenrodYellow. The test is made per cell, so a row whose cells have mixed colours is
    ''' toggled cell by cell.
    ''' </summary>
    Private Sub DataGridCompra_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridCompra.CellClick
        Try
            ' Clicks on the column header report row -1 and are ignored.
            If e.RowIndex < 0 Then Exit Sub

            If DataGridCompra.RowCount > 0 Then
                Dim colorFila As Color

                If e.RowIndex Mod 2 = 1 Then
                    colorFila = Color.LightGoldenrodYellow
                Else
                    colorFila = Color.LightBlue
                End If

                For Each celda As DataGridViewCell In DataGridCompra.Rows(e.RowIndex).Cells
                    If celda.Style.BackColor = Color.Green Then
                        celda.Style.BackColor = colorFila
                    Else
                        celda.Style.BackColor = Color.Green
                    End If
                Next
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataGridCompra_CellClick")
        End Try
    End Sub

    ''' <summary>
    ''' Does the same toggle as CellClick for the current row when Enter or Space is pressed.
    ''' </summary>
    Private Sub DataGridCompra_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridCompra.KeyDown
        Try

            If DataGridCompra.CurrentRow.Index = -1 Then Exit Sub

            ''Ponemos a color verde la fila marcada con el teclado
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Space Then
                If DataGridCompra.RowCount > 0 Then
                    Dim colorFila As Color

                    If DataGridCompra.CurrentRow.Index Mod 2 = 1 Then
                        colorFila = Color.LightGoldenrodYellow
                    Else
                        colorFila = Color.LightBlue
                    End If


                    For Each celda As DataGridViewCell In DataGridCompra.Rows(DataGridCompra.CurrentRow.Index).Cells
                        If celda.Style.BackColor = Color.Green Then
                            celda.Style.BackColor = colorFila
                        Else
                            celda.Style.BackColor = Color.Green
                        End If
                    Next

                End If
                ' SuppressKeyPress also sets Handled, so no KeyPress follows for the key used to
                ' mark the row.
                e.SuppressKeyPress = True
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataGridCompra_KeyDown")
        End Try
    End Sub

    Private Sub FormComprasInterna_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ''aqui evitamos que un escape salga de la ventana de compras en caso de querer cancelar la pestaña de nota
            ''si el panel de nota está abierto el escape solo lo cierra
            ''en caso contrario el escape cierra la ventana de compra
            If PanelNota.Visible Then
                PanelNota.Visible = False
            Else : TSSalir_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the folio, branch name and branch id into the panel labels, loads the stored
    ''' observation for that folio and branch, and then toggles the panel. btnGuardar_Click later
    ''' uses these labels, not txtIDVenta, in its WHERE clause. The lookup also runs when the click
    ''' is hiding the panel.
    ''' </summary>
    Private Sub TSNota_Click(sender As Object, e As EventArgs) Handles TSNota.Click
        ''Cargamos aqui los datos del folio (venta interna sucursal, folio y observación de nota)
        lbFolio.Text = Trim(txtIDVenta.Text)
        lbSurte.Text = Trim(ComboSucursal.Text)
        lbIdSurte.Text = ID_SUCURSAL
        txtNota.Text = cnx.DevolverCAMPO(Me.Name, "select observacion from rutadetalleventa where id_ventainterna='" & EscaparTexto(lbFolio.Text) & "' and id_ventainternasucursal='" & EscaparTexto(lbIdSurte.Text) & "';")
        txtNota.Focus()

        ''al abrir la ventana esta se pone al frente 
        ''si ya esta visible con el clic se cierra
        PanelNota.BringToFront()

        'AL DAR CLICK CON EL MOUSE EL SIGUIENTE CÓDIGO DECIDE QUE ES LO QUE SUCEDE
        If PanelNota.Visible Then
            PanelNota.Visible = False
        Else
            PanelNota.Visible = True
        End If
    End Sub

    Private Sub btnLimpiar_Click(sender As Object, e As EventArgs) Handles btnLimpiar.Click
        txtNota.Text = ""
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        ' Closing clears unsaved text; the observation is read again from the database the next
        ' time TSNota opens the panel.
        btnLimpiar_Click(sender, e)
        PanelNota.Visible = False
    End Sub

    ''' <summary>
    ''' Saves the note as one upper-case line. Blank input is rejected, line breaks are replaced
    ''' through quitarSaltosLinea, and the update also records the acting branch, user and time. The
    ''' row is chosen by the folio and branch shown in the panel labels.
    ''' </summary>
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        Dim textoLimpio As String = ""

        Try
            ''validamos que si se vaya a guardar una nota que no esté vacia
            If Trim(txtNota.Text).Length = 0 Then
                ShowMessage.ShowMsg("ES NECESARIO CAPTURAR LA NOTA U OBSERVACIÓN DEL FOLIO, POR FAVOR.", ShowMsgImage.Alert)
                Exit Sub
            End If

            ''Quitamos los saltos de linea en caso de que se pulse enter dentro de la nota
            textoLimpio = funciones.quitarSaltosLinea(Trim(txtNota.Text).ToUpper(), " ")
            cnx.manipuladorDatos("update rutadetalleventa set observacion='" & EscaparTexto(textoLimpio) & "', id_sucursalactualiza='" _
                                 & IDSucursal & "', actualizacion=now(),id_usuarioactualiza='" _
                                 & IDUsuario & "', id_usuarioactualizasucursal='" & IDUsuarioSuc & "' where id_ventainterna='" & EscaparTexto(Trim(lbFolio.Text)) & "' and id_ventainternasucursal='" _
                                 & EscaparTexto(Trim(lbIdSurte.Text)) & "';", False)
            ShowMessage.ShowMsg("SE GUARDÓ LA NOTA CON ÉXITO.", ShowMsgImage.Info)
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnGuardar_Click")
        End Try

    End Sub

    Private Sub txtNota_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNota.KeyDown
        ' The system clipboard is emptied on every key pressed in the note box, so its contents
        ' are lost while the user types here.
        Clipboard.Clear()
    End Sub

    Private Sub txtNota_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNota.KeyPress
        ''Función que evita se tecleen comillas (simples, dobles, invertidas y diagonales de hasta 4 tipos) 
        Clipboard.Clear()

        ' SinComillas receives the KeyPressEventArgs, which lets it reject the typed character.
        funciones.SinComillas(Trim(txtNota.Text), e)
    End Sub

    ''' <summary>
    ''' Adds Cantidad to existencia for one article at IDSucursal and stamps the client's clock, not
    ''' the server's. The Double is turned into text using the current culture, so a quantity such
    ''' as 2.5 forms valid SQL only where the decimal separator is a period.
    ''' </summary>
    Public Sub AumentaInventario(idArticulo As Integer, Cantidad As Double)
        cnx.manipuladorDatos("UPDATE inventario SET Existencia = Existencia + " & Cantidad & ",actualizacion = '" & Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & "' WHERE id_articulo = " & idArticulo & " AND id_sucursal = " & IDSucursal, False)
    End Sub

    Public Sub DisminuyeInventario(idArticulo As Integer, Cantidad As Double)
        cnx.manipuladorDatos("UPDATE inventario SET Existencia = Existencia - " & Cantidad & " WHERE id_articulo = " & idArticulo, False)
    End Sub

    Private Sub ToolStrip_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip.ItemClicked
    End Sub

    ''' <summary>
    ''' Runs on every close, including Escape, TSSalir and a successful save, so the next opening is
    ''' a normal order unless the caller sets the flag again.
    ''' </summary>
    Private Sub FormComprasInterna_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ''cambiamos la variable de pedidoespecial de nuevo a false para evitar errores en el sistema
        pedidoespecial = False
    End Sub

    ''' <summary>
    ''' On Enter, takes the first 7 characters of the scan as a lot number and finds the barcode id
    ''' within that lot whose codigo contains the whole scan. It then turns green the grid row
    ''' holding both ids; a row already green is reported as scanned before. For example, a scan of
    ''' ABC1234XYZ looks for lots containing ABC1234 and codes containing ABC1234XYZ. If the code's
    ''' label type is 2, PanelDetalles opens with its components.
    ''' </summary>
    Private Sub txtCodigoBarra_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigoBarra.KeyPress
        Dim IDCodigoBarra As String = ""

        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                ' A scan shorter than 7 characters makes Substring throw, and the Catch only logs
                ' it.
                Dim CodigoBarra As String = txtCodigoBarra.Text.Substring(0, 7)

                ' Because of the % on both sides, the prefix can match anywhere inside num_lote,
                ' not only at its start.
                Dim IDLote As String = cnx.DevolverCAMPO(Me.Name, "Select id_lote from lote where num_lote like '%" & EscaparTexto(CodigoBarra) & "%'")
                If Not IDLote = "" Then
                    IDCodigoBarra = cnx.DevolverCAMPO(Me.Name, "Select id_codigobarra From codigobarra where codigo like '%" & EscaparTexto(txtCodigoBarra.Text) & "%' And id_lote = " & IDLote)
                Else
                    ShowMessage.ShowMsg("El código ingresado no se encuentra en el Folio.", ShowMsgImage.Alert)
                    txtCodigoBarra.Clear()
                    txtCodigoBarra.Focus()
                    Exit Sub
                End If

                ''Tipo de etiqueta para mostrar detalles por cada lote más codigo de barra 
                Dim idTipoEtiq = cnx.DevolverCAMPO(Me.Name, "Select id_tipoetiqueta from codigobarra where id_codigobarra = " & IDCodigoBarra & " and id_lote = " & IDLote)

                ' If either BuscarTextoGrid check fails, no row is marked and no message is shown;
                ' the box is only cleared.
                If funciones.BuscarTextoGrid(IDLote, "ID_LOTE", DataGridCompra) Then
                    If funciones.BuscarTextoGrid(IDCodigoBarra, "ID_CODIGOBARRA", DataGridCompra) Then
                        Dim resultado As String = MarcarRegistro(IDLote, IDCodigoBarra, "ID_LOTE", "ID_CODIGOBARRA")

                        ' MarcarRegistro returns False for empty input, which this comparison
                        ' reads as the text "False", or "" when no row matched. Either case means
                        ' the scan is not in this folio.
                        If resultado = "False" Or resultado = "" Then
                            ShowMessage.ShowMsg("El código ingresado no se encuentra en el Folio.", ShowMsgImage.Alert)
                            txtCodigoBarra.Clear()
                            txtCodigoBarra.Focus()
                            Exit Sub
                        End If

                        If DataGridCompra.RowCount > 0 Then
                            ' resultado holds the row index as text and is converted implicitly to
                            ' pick the row. The first green cell found ends the handler, so a
                            ' marked row is reported rather than toggled back.
                            For Each celda As DataGridViewCell In DataGridCompra.Rows(resultado).Cells
                                If celda.Style.BackColor = Color.Green Then
                                    ShowMessage.ShowMsg("El código escaneado ya ha sido marcado. Favor de verificar", ShowMsgImage.Alert)
                                    txtCodigoBarra.Clear()
                                    txtCodigoBarra.Focus()
                                    Exit Sub
                                Else
                                    celda.Style.BackColor = Color.Green

                                End If
                            Next
                        End If
                    End If
                End If

                ' Reached after a successful mark and also when a BuscarTextoGrid check failed;
                ' the label-type check below runs in both cases.
                txtCodigoBarra.Clear()
                txtCodigoBarra.Focus()

                ''Mostrar detalles por cada lote más codigo de barra 
                If idTipoEtiq = 2 Then
                    LlenarDetalles(IDLote, IDCodigoBarra)
                    PanelDetalles.Visible = True
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "txtCodigoBarra_KeyPress")
        End Try
    End Sub

    ''' <summary>
    ''' Returns, as text, the index of the last visible row whose lot and code columns equal the
    ''' given values, and selects each match. It returns False for empty arguments or an empty grid,
    ''' or as soon as the loop reaches the new-row placeholder, even after an earlier match; it
    ''' returns "" when nothing matched. With no As clause the result is Object. When ColumnaLote is
    ''' empty it checks each cell instead, and a single cell must equal both values.
    ''' </summary>
    Private Function MarcarRegistro(BuscarLote As String, BuscarCodigo As String, ColumnaLote As String, ColumnaCodigo As String)
        Dim IdFila As String = ""
        Dim bandera As Boolean = False

        If BuscarLote = String.Empty Then
            Return False
        End If

        If BuscarCodigo = String.Empty Then
            Return False
        End If

        If DataGridCompra.RowCount = 0 Then
            Return False
        End If

        DataGridCompra.ClearSelection()

        If ColumnaLote = String.Empty Then
            For Each fila As DataGridViewRow In DataGridCompra.Rows
                For Each Celda As DataGridViewCell In fila.Cells
                    If Celda.Value.ToString = BuscarLote And fila.Visible Then

                        If Celda.Value.ToString = BuscarCodigo And fila.Visible Then
                            fila.Selected = True
                            IdFila = fila.Index
                        End If

                    End If

                Next
            Next
        Else
            For Each Fila As DataGridViewRow In DataGridCompra.Rows
                If Fila.IsNewRow Then
                    Return False
                End If

                If Fila.Cells(ColumnaLote).Value.ToString = BuscarLote And Fila.Visible Then

                    If Fila.Cells(ColumnaCodigo).Value.ToString = BuscarCodigo And Fila.Visible Then
                        Fila.Selected = True
                        IdFila = Fila.Index
                        bandera = True
                    End If

                End If
            Next
        End If

        Return IdFila
    End Function

    ''' <summary>
    ''' Runs the same search as MarcarRegistro over DataDetalles, the component grid in
    ''' PanelDetalles, with the columns txtCodigo_KeyDown passes. It follows the same return rules:
    ''' False, "" or the row index as text.
    ''' </summary>
    Private Function MarcarRegistro2(BuscarLote As String, BuscarCodigo As String, ColumnaLote As String, ColumnaCodigo As String)
        Dim IdFila As String = ""
        Dim bandera As Boolean = False

        If BuscarLote = String.Empty Then
            Return False
        End If

        If BuscarCodigo = String.Empty Then
            Return False
        End If

        If DataDetalles.RowCount = 0 Then
            Return False
        End If

        DataDetalles.ClearSelection()

        If ColumnaLote = String.Empty Then
            For Each fila As DataGridViewRow In DataDetalles.Rows
                For Each Celda As DataGridViewCell In fila.Cells
                    If Celda.Value.ToString = BuscarLote And fila.Visible Then

                        If Celda.Value.ToString = BuscarCodigo And fila.Visible Then
                            fila.Selected = True
                            IdFila = fila.Index
                        End If

                    End If

                Next
            Next
        Else
            For Each Fila As DataGridViewRow In DataDetalles.Rows
                If Fila.IsNewRow Then
                    Return False
                End If

                If Fila.Cells(ColumnaLote).Value.ToString = BuscarLote And Fila.Visible Then

                    If Fila.Cells(ColumnaCodigo).Value.ToString = BuscarCodigo And Fila.Visible Then
                        Fila.Selected = True
                        IdFila = Fila.Index
                        bandera = True
                    End If

                End If
            Next

        End If

        Return IdFila
    End Function

    ''' <summary>
    ''' Opens PanelDetalles with the component codes for the clicked row's lot and barcode, but only
    ''' when both are present. The ids go into the query unquoted. Focus moves to txtCodigo even
    ''' when the panel stays closed.
    ''' </summary>
    Private Sub DataGridCompra_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridCompra.CellDoubleClick
        Dim query As String

        If e.RowIndex < 0 Then
            Exit Sub
        Else
            If Not IsDBNull(DataGridCompra.Rows(e.RowIndex).Cells("ID_LOTE").Value) AndAlso _
                Not IsDBNull(DataGridCompra.Rows(e.RowIndex).Cells("ID_CODIGOBARRA").Value) AndAlso _
                DataGridCompra.Rows(e.RowIndex).Cells("ID_LOTE").Value <> Nothing AndAlso _
                DataGridCompra.Rows(e.RowIndex).Cells("ID_CODIGOBARRA").Value <> Nothing Then
                query = "SELECT c.id_articulo as IDARTICULO, cd.codigobarracompone as CODIGO, a.nombre as ARTICULO, " & _
                "c.id_lote, cd.id_codigobarracompone as CODIGOBARRA " & _
                "FROM codigobarra c INNER JOIN codigobarra_detalle cd ON c.id_codigobarra = cd.id_codigobarra " & _
                "INNER JOIN articulo a ON c.id_articulo = a.id_articulo " & _
                "WHERE c.id_lote = " & DataGridCompra.Rows(e.RowIndex).Cells("ID_LOTE").Value & " AND c.id_codigobarra = " & DataGridCompra.Rows(e.RowIndex).Cells("ID_CODIGOBARRA").Value & " Order By id_codigobarracompone" & ";"

                ' Setting a new DataSource rebuilds the rows, so earlier green marks in
                ' DataDetalles are gone.
                DataDetalles.DataSource = cnx.DataTable(query)

                PanelDetalles.Visible = True
            End If
            txtCodigo.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Loads one row per codigobarra_detalle component of the given barcode in the given lot,
    ''' ordered by component id, then shows the panel. Each row is one code that txtCodigo_KeyDown
    ''' must match. IDLote is Integer, so the lot id text from the scan is converted at the call.
    ''' </summary>
    Private Sub LlenarDetalles(IDLote As Integer, IDCodigoBarra As String)
        Dim query As String = "SELECT c.id_articulo as IDARTICULO, cd.codigobarracompone as CODIGO, a.nombre as ARTICULO, " & _
                            "c.id_lote, cd.id_codigobarracompone as CODIGOBARRA " & _
                            "FROM codigobarra c INNER JOIN codigobarra_detalle cd ON c.id_codigobarra = cd.id_codigobarra " & _
                            "INNER JOIN articulo a ON c.id_articulo = a.id_articulo " & _
                            "WHERE c.id_lote = " & IDLote & " AND c.id_codigobarra = " & IDCodigoBarra & _
                            " Order By id_codigobarracompone;"

        DataDetalles.DataSource = cnx.DataTable(query)
        PanelDetalles.Visible = True
        txtCodigo.Focus()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        PanelDetalles.Hide()
        ' Resets the count so a reopened panel starts counting from zero.
        CantidadMarcada = 0
    End Sub

    ''' <summary>
    ''' On Enter, resolves a component scan the same way as txtCodigoBarra_KeyPress, marks the
    ''' matching DataDetalles row green and adds one to CantidadMarcada. When the count equals the
    ''' row count read at the start, the panel closes, the counter resets and focus returns to
    ''' txtCodigoBarra. For example, with 3 components, three distinct successful scans bring the
    ''' count to 3, which closes the panel; a repeated scan is rejected and not counted.
    ''' </summary>
    Private Sub txtCodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyDown
        Dim contador As Integer
        Dim Codigo As String
        Dim IDCodigoBarra As String
        Dim resultado As String = ""

        If e.KeyCode = Keys.Enter Then

            ' Read before marking. Rows.Count includes the new-row placeholder when the grid
            ' allows adding rows.
            contador = DataDetalles.Rows.Count

            ' Scans shorter than 7 characters are rejected here, before Substring is called.
            If txtCodigo.Text.Length < 7 Then
                ShowMessage.ShowMsg("El código ingresado no se encuentra en el Folio.", ShowMsgImage.Alert)
                txtCodigo.Clear()
                txtCodigo.Focus()
                Exit Sub
            End If

            Dim CodigoBarra As String = txtCodigo.Text.Substring(0, 7)

            Dim IDLote As String = cnx.DevolverCAMPO(Me.Name, "Select id_lote from lote where num_lote like '%" & EscaparTexto(CodigoBarra) & "%'")
            If Not IDLote = "" Then
                Codigo = cnx.DevolverCAMPO(Me.Name, "Select id_codigobarra From codigobarra where codigo like '%" & EscaparTexto(txtCodigo.Text) & "%' And id_lote = " & IDLote)
            Else
                ShowMessage.ShowMsg("El código ingresado no se encuentra en el Folio.", ShowMsgImage.Alert)
                txtCodigo.Clear()
                txtCodigo.Focus()
                Exit Sub
            End If

            ' If the lot is not found in the LOTE column, nothing is marked and no message
            ' appears; a code that is missing gets the not-in-folio message.
            If funciones.BuscarTextoGrid(IDLote, "LOTE", DataDetalles) Then
                If funciones.BuscarTextoGrid(Codigo, "CODIGOBARRA", DataDetalles) Then
                    resultado = MarcarRegistro2(IDLote, Codigo, "LOTE", "CODIGOBARRA")

                    If resultado = "False" Or resultado = "" Then
                        ShowMessage.ShowMsg("El código ingresado no se encuentra en el Folio.", ShowMsgImage.Alert)
                        txtCodigo.Clear()
                        txtCodigo.Focus()
                        Exit Sub
                    End If

                    If DataDetalles.RowCount > 0 Then
                        For Each celda As DataGridViewCell In DataDetalles.Rows(resultado).Cells
                            If celda.Style.BackColor = Color.Green Then
                                ShowMessage.ShowMsg("El código escaneado ya ha sido marcado. Favor de verificar", ShowMsgImage.Alert)
                                txtCodigo.Clear()
                                txtCodigo.Focus()
                                Exit Sub
                            Else
                                celda.Style.BackColor = Color.Green
                            End If
                        Next
                        ' Counted once per row, only after all its cells turned green. A repeated
                        ' scan exits earlier, so it never adds to the count.
                        CantidadMarcada += 1
                    End If
                Else
                    ShowMessage.ShowMsg("El código ingresado no se encuentra en el Folio.", ShowMsgImage.Alert)
                    txtCodigo.Clear()
                    txtCodigo.Focus()
                    Exit Sub
                End If
            End If

            If contador = CantidadMarcada Then
                PanelDetalles.Hide()
                CantidadMarcada = 0
                txtCodigoBarra.Focus()
            End If

            ' Clears the selection MarcarRegistro2 made, so the next scan starts with no
            ' highlighted row.
            DataDetalles.ClearSelection()
            txtCodigo.Clear()
            txtCodigo.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Prepares a value for a single-quoted MySQL string literal by doubling each backslash and
    ''' each single quote. For example, O'Neil\x becomes O''Neil\\x. Nothing returns an empty
    ''' string.
    ''' </summary>
    Private Function EscaparTexto(valor As String) As String
        If valor Is Nothing Then Return ""
        Return valor.Replace("\", "\\").Replace("'", "''")
    End Function

End Class
