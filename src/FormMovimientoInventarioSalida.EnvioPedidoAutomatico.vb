' Generates the day's automatic supply orders for three supplier branches and lets the user review
' and save edits to them. EnviarPedidoAutomatico changes controls only through Invoke, so it can
' run on a worker thread, and for each supplier in turn (17, then 16, then 51) it deactivates
' today's open order and rebuilds it date by date through PedidoAutomatico.
' VerificarPedidoAutomaticoAlmacen and VerificarPedidoAutomaticoComisariato load today's active
' lines for supplier 16 or 17 into grdPedidoDetalles and record which one is shown in
' verificapedidoalmacen. ActualizarPedidoAutomatico writes the grid back, choosing insert, update
' or soft delete per row from its Nuevo and Modificado cells, with ValorNumerico formatting each
' number for the SQL text.
Partial Public Class FormMovimientoInventarioSalida
    Inherits System.Windows.Forms.Form

    Private Sub EnviarPedidoAutomatico()
        Dim TipoPedido As Integer
        Dim i As Integer

        Dim FECHA(6) As String
        Dim sucursal As String

        Try

            ' TipoPedido is read here and again at the end of each pass, because the first date of
            ' a pass resets it to 0.
            TipoPedido = cnx.DevolverCAMPO(Me.Name, "Select valor from configuracionesauditoria where configuracion like '%PEDIDO AUTOMATICO TIPO SURTIDO%'")

            ' The seven-slot declaration is replaced by whatever array NumPedidos returns; slots
            ' left as Nothing are skipped below.
            FECHA = NumPedidos() 'se genera arreglo de fechas para los pedidos

            InventarioCuadre()

            ' IDSucursaltmp is copied only here, so it keeps 17 while SucursalProveedor moves on
            ' to 16 and 51 in later passes.
            PedidoAutomatico.SucursalProveedor = 17
            PedidoAutomatico.IDSucursaltmp = PedidoAutomatico.SucursalProveedor

            sucursal = cnx.DevolverCAMPO(Me.Name, "Select nombre from sucursal where id_sucursal = " & PedidoAutomatico.SucursalProveedor)

            ' Windows Forms controls may only be touched from the thread that created them, hence
            ' every UI change in this method goes through Invoke.
            lblTexto.Invoke(Sub() lblTexto.Text = "Este proceso puede demorar unos minutos." & vbCrLf & "Favor de no apagar el equipo ni interrumpir el proceso." & vbCrLf & "Generando Información del pedido de '" & sucursal & "'")

            ' NumeroPedidos is computed once from the first supplier's dates and passed unchanged
            ' to setPedidoDetalles in all three passes.
            NumeroPedidos = CantidadPedido(FECHA) 'se devuelve el numero de pedidos que hay por día

            ' When the flag is not 1 no order is generated, but the cleanup after the Try still
            ' hides the progress UI and closes the form.
            If PedidosAutomatico = 1 Then
                ' Three passes, one per supplier: j=0 sends 17, j=1 sends 16, j=2 sends 51; after
                ' the last pass the Else branch just sets 51 again.
                For j As Integer = 0 To 2
                    ' Today's unsurtido, non-extra orders from this branch to the current supplier
                    ' are set to status 0 before new ones are generated for it.
                    cnx.manipuladorDatos("update pedidosucursal set status = 0, id_sucursalactualiza = " & IDSucursal & " Where id_sucursalpedido = " & PedidoAutomatico.SucursalProveedor & " And id_sucursal = " & IDSucursal & " and date(Fechaalta) = CURDATE() and extra = 0 and surtido = 0", False)

                    For i = 0 To FECHA.Length - 1
                        If Not FECHA(i) Is Nothing Then
                            ' Each slot is converted in place just before use, so a slot rewritten
                            ' below is converted when the loop reaches it.
                            FECHA(i) = funciones.ConvertirFechaaMysql(FECHA(i))

                            PedidoAutomatico.setPedidoDetalles(FECHA(i), True, TipoPedido, funciones.ConvertirFechaHoraaMysql(Date.Now), NumeroPedidos)

                            ' With type 1 only the first date is sent with that type; the rest of
                            ' the pass uses 0. Example: {d0, d1, d2} sends d0 as type 1, then d1
                            ' is replaced by today plus three days and sent with d2 as type 0.
                            If TipoPedido = 1 Then
                                TipoPedido = 0
                                If i + 1 < FECHA.Length AndAlso Not FECHA(i + 1) = Nothing Then
                                    ' The Date is stored in the String array by implicit
                                    ' conversion and turned into MySQL format on the next
                                    ' iteration.
                                    FECHA(i + 1) = Date.Now.AddDays(3)
                                End If
                            End If
                        End If

                    Next

                    'CAMBIO DE SUCURSAL
                    If PedidoAutomatico.SucursalProveedor = 17 Then     'se envio comisariato, ahora hay que enviar almacen
                        ' 17 goes to 16, and any other value (16 or 51) goes to 51.
                        PedidoAutomatico.SucursalProveedor = 16
                    Else                                                'se envio almacen, ahora hay que enviar a cedis
                        PedidoAutomatico.SucursalProveedor = 51
                    End If

                    sucursal = cnx.DevolverCAMPO(Me.Name, "Select nombre from sucursal where id_sucursal = " & PedidoAutomatico.SucursalProveedor)

                    lblTexto.Invoke(Sub() lblTexto.Text = "Este proceso puede demorar unos minutos." & vbCrLf & "Favor de no apagar el equipo ni interrumpir el proceso." & vbCrLf & "Generando Información del pedido de '" & sucursal & "'")
                    sucursal = cnx.DevolverCAMPO(Me.Name, "Select nombre from sucursal where id_sucursal = " & PedidoAutomatico.SucursalProveedor)

                    ' Emptying the slots keeps no dates from this supplier once NumPedidos builds
                    ' the array for the next one.
                    For i = 0 To FECHA.Length - 1
                        FECHA(i) = Nothing
                    Next

                    FECHA = NumPedidos() 'se obtiene nuevamente el arreglo de fechas para la sucursal siguiente

                    ' Restores the configured type that the first date of this pass may have
                    ' cleared.
                    TipoPedido = cnx.DevolverCAMPO(Me.Name, "Select valor from configuracionesauditoria where configuracion like '%PEDIDO AUTOMATICO TIPO SURTIDO%'") 'aqui se vuelve a verificar el tipo de ciclo

                Next

                ' The special-rows table is emptied only once, after all three suppliers.
                PedidoAutomatico.dtEspecial.Rows.Clear()

            End If

        Catch ex As Exception
            ' After logging, control falls through to the shared cleanup below instead of leaving
            ' the method.
            cnx.Log(ex.Message, Me.Name, "tsEnviar_Click()")
            ShowMessage.ShowMsg("SURGIÓ UN ERROR AL TRATAR DE ENVIAR INVENTARIO FÍSICO", ShowMsgImage.Critical)
        End Try

        ' This cleanup runs after both a completed run and a caught exception.
        CircularProgress1.Invoke(Sub() CircularProgress1.Visible = False)

        Panel4.Invoke(Sub() Panel4.Visible = False)

        ' No WHERE clause, so aviso is reset on every inventory row.
        cnx.manipuladorDatos("Update inventario set aviso = 0", False)

        ToolStrip.Invoke(Sub() ToolStrip.Enabled = True)

        ' The label gets the success text on both paths, right before the form closes.
        Me.Invoke(Sub()
                      sucursal = cnx.DevolverCAMPO(Me.Name, "Select nombre from sucursal where id_sucursal = " & PedidoAutomatico.SucursalProveedor)
                      lblTexto.Text = "Pedido automático generado correctamente."
                      CircularProgress1.Visible = False
                      Panel4.Visible = False
                  End Sub)
        Me.Invoke(Sub() Me.Close())
    End Sub

    Private Sub VerificarPedidoAutomaticoAlmacen()
        Dim dt As New DataTable

        Try
            ' Marks the grid as holding the almacén order (1); the comisariato view uses 2.
            verificapedidoalmacen = 1
            btnAceptar.Text = "Aceptar Pedido Almacén"
            PanelDetalles.Visible = True
            grdPedidoDetalles.Rows.Clear()
            lblTitulo.Text = "Verificación de Pedido Automático Almacén"
            GroupArticulosDetalle.Text = "Artículo de Pedido Almacén"
            ' Today's active, unsurtido, non-extra lines ordered from supplier 16 with a positive
            ' total. The inventory join scales values: MAXIMO_AUTOMATICO 40 becomes 60, and
            ' PORCENTAJE_EXTRA 15 becomes 0.15.
            dt = cnx.DataTable("SELECT p.ID_PEDIDOSUCURSAL folioPedido, a.id_articulo, a.nombre articulo,pd.CANTIDAD,pd.UNIDAD UnidadPedido,pd.RANGO,pd.TOTAL CantidadTotal,pd.ARTICULOCANTIDADEXTRA,IFNULL(pd.ID_UsuarioModifica,0) ID_UsuarioModifica,IFNULL(pd.ID_UsuarioElimina,0) ID_UsuarioElimina,(I.MAXIMO_AUTOMATICO * 1.5) AS MAXIMO_AUTOMATICO, (I.PORCENTAJE_EXTRA/100) AS PORCENTAJE_EXTRA,0 ID_UsuarioMaximo,pd.CANTIDAD AS CANTIDADREAL" & vbCrLf &
"FROM pedidosucursal p" & vbCrLf &
"INNER JOIN pedidosucursaldetalle pd on pd.ID_PEDIDOSUCURSAL = p.id_pedidosucursal" & vbCrLf &
"INNER JOIN articulo a on a.ID_ARTICULO = pd.ID_ARTICULO" & vbCrLf &
"INNER JOIN inventario i on i.ID_ARTICULO = pd.ID_ARTICULO" & vbCrLf &
"WHERE p.status = 1 AND pd.status = 1 AND DATE(p.FECHAALTA) = CURDATE() AND p.ID_SUCURSALPEDIDO = 16 AND p.SURTIDO = 0 AND p.EXTRA = 0 AND pd.TOTAL > 0" & vbCrLf &
"ORDER BY a.nombre;")
            For i As Integer = 0 To dt.Rows.Count - 1
                ' Values are added by position, so this argument order must match the grid's
                ' column order. The two literal zeros start the row between CantidadTotal and
                ' ARTICULOCANTIDADEXTRA, ID_UsuarioMaximo starts at 0, and CANTIDADREAL keeps the
                ' loaded quantity.
                grdPedidoDetalles.Rows.Add(dt.Rows(i)("folioPedido"), dt.Rows(i)("id_articulo"), dt.Rows(i)("articulo"), dt.Rows(i)("CANTIDAD"), dt.Rows(i)("UnidadPedido"), dt.Rows(i)("RANGO"), dt.Rows(i)("CantidadTotal"), 0, 0, dt.Rows(i)("ARTICULOCANTIDADEXTRA"), dt.Rows(i)("ID_UsuarioModifica"), dt.Rows(i)("ID_UsuarioElimina"), dt.Rows(i)("MAXIMO_AUTOMATICO"), dt.Rows(i)("PORCENTAJE_EXTRA"), dt.Rows(i)("ID_UsuarioMaximo"), dt.Rows(i)("CANTIDADREAL"))
            Next
            funciones.AlternarColoresGrid(Me.grdPedidoDetalles)
            ShowMessage.ShowMsg("FAVOR DE VERIFICAR EL PEDIDO AUTOMÁTICO DE ALMACÉN.", ShowMsgImage.Info, "CASA CENTRAL")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "VerificarPedidoAutomaticoAlmacen")
        End Try
    End Sub

    ''' <summary>
    ''' CDbl parses with the current culture and the result is printed with the invariant culture,
    ''' so "2,5" under a comma-decimal culture becomes "2.5" in the SQL. A Nothing value or
    ''' non-numeric text throws, which the caller's Catch logs.
    ''' </summary>
    Private Function ValorNumerico(valor As Object) As String
        Return CDbl(valor.ToString()).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub ActualizarPedidoAutomatico(id_sucursal As Int16)
        Dim dtValidacionFolio As DataRow()
        Dim dtFolio As New DataTable
        ' Holds the order id as text; it is written into the log if any row fails.
        Dim folio As String = 0
        Dim proceso As String = ""

        Try

            If Not dtFolio.Columns.Contains("FOLIOPEDIDO") Then
                ' The Int64 type makes the Select below compare numbers instead of text, so 95
                ' sorts before 102.
                dtFolio.Columns.Add("FOLIOPEDIDO", Type.GetType("System.Int64"))
            End If

            For i As Int32 = 0 To grdPedidoDetalles.Rows.Count - 1
                dtFolio.Rows.Add(grdPedidoDetalles.Rows(i).Cells("FOLIOPEDIDO").Value.ToString)
            Next
            ' Rows whose folio is 0 or negative are dropped; ascending order puts the smallest
            ' folio first.
            dtValidacionFolio = dtFolio.Select("FOLIOPEDIDO > 0", "FOLIOPEDIDO ASC")

            If dtValidacionFolio.Length > 0 Then
                ' The smallest positive folio in the grid becomes the order that new lines are
                ' inserted into.
                folio = dtValidacionFolio(0)("FOLIOPEDIDO")
                If CDbl(folio) = 0 Then
                    folio = cnx.DevolverCAMPO(Me.Name, "SELECT MIN(p.ID_PEDIDOSUCURSAL) folioPedido FROM pedidosucursal p WHERE p.status = 1 AND DATE(p.FECHAALTA) = CURDATE() AND p.ID_SUCURSALPEDIDO = " & id_sucursal & " AND p.SURTIDO = 0 AND p.EXTRA = 0;")
                End If
            Else
                ' With no positive folio in the grid, the lowest id of today's open, non-extra
                ' order to this supplier is used instead.
                folio = cnx.DevolverCAMPO(Me.Name, "SELECT MIN(p.ID_PEDIDOSUCURSAL) folioPedido FROM pedidosucursal p WHERE p.status = 1 AND DATE(p.FECHAALTA) = CURDATE() AND p.ID_SUCURSALPEDIDO = " & id_sucursal & " AND p.SURTIDO = 0 AND p.EXTRA = 0;")
            End If

            For i As Integer = 0 To grdPedidoDetalles.Rows.Count - 1

                ' A new row is inserted unless it was also marked for deletion (Modificado "2"),
                ' in which case it falls to the delete branch.
                If grdPedidoDetalles.Rows(i).Cells("Nuevo").Value.ToString = "1" And grdPedidoDetalles.Rows(i).Cells("Modificado").Value.ToString() <> "2" Then 'INSERT
                    proceso = "NUEVO"
                    ' New lines are attached to folio and flagged ARTICULOEXTRA = 1;
                    ' CANTIDADSUGERIDA equals CANTIDAD and TOTAL is CANTIDAD × RANGO, e.g. 3 × 12
                    ' = 36.
                    cnx.manipuladorDatos("INSERT INTO pedidosucursaldetalle" & vbCrLf &
"SET ID_SUCURSAL = " & IDSucursal & "," & vbCrLf &
"ID_PEDIDOSUCURSAL = " & ValorNumerico(folio) & "," & vbCrLf &
"ID_PEDIDOSUCURSALSUCURSAL = " & IDSucursal & "," & vbCrLf &
"ID_ARTICULO = " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("ID_ARTICULO").Value) & "," & vbCrLf &
"CANTIDAD = " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("CANTIDAD").Value) & "," & vbCrLf &
"CANTIDADSUGERIDA = " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("CANTIDAD").Value) & "," & vbCrLf &
"UNIDAD = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(grdPedidoDetalles.Rows(i).Cells("UNIDADPEDIDO").Value.ToString()) & "'," & vbCrLf &
"ENVIADO = 1," & vbCrLf &
"SURTIDO = 0," & vbCrLf &
"RANGO = " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("RANGO").Value) & "," & vbCrLf &
"TOTAL = " & ValorNumerico(CDbl(grdPedidoDetalles.Rows(i).Cells("CANTIDAD").Value.ToString()) * CDbl(grdPedidoDetalles.Rows(i).Cells("RANGO").Value.ToString())) & "," & vbCrLf &
"FECHAALTA = NOW()," & vbCrLf &
"STATUS = 1," & vbCrLf &
"ID_SUCURSALACTUALIZA = " & IDSucursal & "," & vbCrLf &
"ARTICULOEXTRA = 1," & vbCrLf &
"ID_UsuarioModifica = " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("ID_UsuarioModifica").Value) & "," & vbCrLf &
"ID_UsuarioElimina = " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("ID_UsuarioElimina").Value) & "," & vbCrLf &
"MAXIMO_AUTOMATICO = " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("MAXIMOAUTOMATICO").Value) & "," & vbCrLf &
"PORCENTAJE_EXTRA = " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("PORCENTAJEEXTRA").Value) & "," & vbCrLf &
"ID_USUARIOMAXIMO = " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("ID_UsuarioMaximo").Value) & "," & vbCrLf &
"ARTICULOCANTIDADEXTRA = " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("ARTICULOCANTIDADEXTRA").Value) & ";", True)
                ElseIf grdPedidoDetalles.Rows(i).Cells("Modificado").Value.ToString() = "1" Then 'UPDATE
                    ' Updates are keyed by the row's own FOLIOPEDIDO and ID_ARTICULO, not by
                    ' folio, and recompute TOTAL the same way as the insert.
                    proceso = "ACTUALIZACION"
                    cnx.manipuladorDatos("UPDATE pedidosucursaldetalle" & vbCrLf &
"SET" & vbCrLf &
"CANTIDAD = " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("CANTIDAD").Value) & "," & vbCrLf &
"CANTIDADSUGERIDA = " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("CANTIDAD").Value) & "," & vbCrLf &
"RANGO = " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("RANGO").Value) & "," & vbCrLf &
"TOTAL = " & ValorNumerico(CDbl(grdPedidoDetalles.Rows(i).Cells("CANTIDAD").Value.ToString()) * CDbl(grdPedidoDetalles.Rows(i).Cells("RANGO").Value.ToString())) & "," & vbCrLf &
"ARTICULOEXTRA = 1," & vbCrLf &
"ID_SUCURSALACTUALIZA = " & IDSucursal & "," & vbCrLf &
"ARTICULOCANTIDADEXTRA = " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("ARTICULOCANTIDADEXTRA").Value) & "," & vbCrLf &
"ID_UsuarioModifica = " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("ID_UsuarioModifica").Value) & "," & vbCrLf &
"ID_UsuarioElimina = " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("ID_UsuarioElimina").Value) & "," & vbCrLf &
"MAXIMO_AUTOMATICO = " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("MAXIMOAUTOMATICO").Value) & "," & vbCrLf &
"PORCENTAJE_EXTRA = " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("PORCENTAJEEXTRA").Value) & "," & vbCrLf &
"ID_USUARIOMAXIMO = " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("ID_UsuarioMaximo").Value) & vbCrLf &
"WHERE ID_PEDIDOSUCURSAL =  " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("FOLIOPEDIDO").Value) & vbCrLf &
"AND ID_ARTICULO =  " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("ID_ARTICULO").Value) & ";", False)
                ElseIf grdPedidoDetalles.Rows(i).Cells("Modificado").Value.ToString() = "2" Then 'DELETE
                    ' A deleted row keeps ARTICULOEXTRA 1 only if it was added in the grid; loaded
                    ' rows get 0.
                    Dim ARTICULOEXTRA As Int16 = 0
                    If grdPedidoDetalles.Rows(i).Cells("Nuevo").Value.ToString() = "1" Then ARTICULOEXTRA = 1
                    proceso = "ELIMINACION"
                    ' Soft delete: CANTIDAD and TOTAL become 0 and status 0 while CANTIDADSUGERIDA
                    ' keeps the grid quantity. Rows with Nuevo not "1" and Modificado "0" reach no
                    ' branch and are not written.
                    cnx.manipuladorDatos("UPDATE pedidosucursaldetalle" & vbCrLf &
"SET" & vbCrLf &
"CANTIDAD = 0," & vbCrLf &
"CANTIDADSUGERIDA = " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("CANTIDAD").Value) & "," & vbCrLf &
"RANGO = " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("RANGO").Value) & "," & vbCrLf &
"TOTAL = 0," & vbCrLf &
"ARTICULOEXTRA = " & ARTICULOEXTRA & "," & vbCrLf &
"ID_SUCURSALACTUALIZA = " & IDSucursal & "," & vbCrLf &
"ARTICULOCANTIDADEXTRA = " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("ARTICULOCANTIDADEXTRA").Value) & "," & vbCrLf &
"ID_UsuarioModifica = " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("ID_UsuarioModifica").Value) & "," & vbCrLf &
"ID_UsuarioElimina = " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("ID_UsuarioElimina").Value) & "," & vbCrLf &
"MAXIMO_AUTOMATICO = " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("MAXIMOAUTOMATICO").Value) & "," & vbCrLf &
"PORCENTAJE_EXTRA = " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("PORCENTAJEEXTRA").Value) & "," & vbCrLf &
"ID_USUARIOMAXIMO = " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("ID_UsuarioMaximo").Value) & "," & vbCrLf &
"status = 0" & vbCrLf &
"WHERE ID_PEDIDOSUCURSAL =  " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("FOLIOPEDIDO").Value) & vbCrLf &
"AND ID_ARTICULO =  " & ValorNumerico(grdPedidoDetalles.Rows(i).Cells("ID_ARTICULO").Value) & ";", False)
                End If
            Next
        Catch ex As Exception
            ' The first failing row stops the loop; statements already run for earlier rows stay
            ' applied, and proceso tells which kind of write failed.
            cnx.Log(ex.Message & vbCrLf & ex.ToString & vbCrLf & " Folio Pedido: " & folio & " Error en: " & proceso, Me.Name, "ActualizarPedidoAutomatico")
        End Try
    End Sub

    Private Sub VerificarPedidoAutomaticoComisariato()
        Dim dt As New DataTable

        Try
            ' Marks the grid as holding the comisariato order (2). Unlike the almacén view,
            ' PanelDetalles visibility is not changed here.
            verificapedidoalmacen = 2
            btnAceptar.Text = "Aceptar Pedido Comisariato"
            grdPedidoDetalles.Rows.Clear()
            lblTitulo.Text = "Verificación de Pedido Automático Comisariato"
            GroupArticulosDetalle.Text = "Artículo de Pedido Comisariato"
            ' Same query as the almacén view but for supplier 17, so the columns and the 1.5 and
            ' /100 scaling are identical.
            dt = cnx.DataTable("SELECT p.ID_PEDIDOSUCURSAL folioPedido, a.id_articulo, a.nombre articulo,pd.CANTIDAD,pd.UNIDAD UnidadPedido,pd.RANGO,pd.TOTAL CantidadTotal,pd.ARTICULOCANTIDADEXTRA,IFNULL(pd.ID_UsuarioModifica,0) ID_UsuarioModifica,IFNULL(pd.ID_UsuarioElimina,0) ID_UsuarioElimina,(I.MAXIMO_AUTOMATICO * 1.5) AS MAXIMO_AUTOMATICO, (I.PORCENTAJE_EXTRA/100) AS PORCENTAJE_EXTRA,0 ID_UsuarioMaximo,pd.CANTIDAD AS CANTIDADREAL" & vbCrLf &
"FROM pedidosucursal p" & vbCrLf &
"INNER JOIN pedidosucursaldetalle pd on pd.ID_PEDIDOSUCURSAL = p.id_pedidosucursal" & vbCrLf &
"INNER JOIN articulo a on a.ID_ARTICULO = pd.ID_ARTICULO" & vbCrLf &
"INNER JOIN inventario I on i.id_articulo = pd.id_articulo" & vbCrLf &
"WHERE p.status = 1 AND pd.status = 1 AND DATE(p.FECHAALTA) = CURDATE() AND p.ID_SUCURSALPEDIDO = 17 AND p.SURTIDO = 0 AND p.EXTRA = 0 AND pd.TOTAL > 0" & vbCrLf &
"ORDER BY a.nombre;")
            For i As Integer = 0 To dt.Rows.Count - 1
                ' Same positional layout as the almacén load, so both views feed
                ' ActualizarPedidoAutomatico the same named cells.
                grdPedidoDetalles.Rows.Add(dt.Rows(i)("folioPedido"), dt.Rows(i)("id_articulo"), dt.Rows(i)("articulo"), dt.Rows(i)("CANTIDAD"), dt.Rows(i)("UnidadPedido"), dt.Rows(i)("RANGO"), dt.Rows(i)("CantidadTotal"), 0, 0, dt.Rows(i)("ARTICULOCANTIDADEXTRA"), dt.Rows(i)("ID_UsuarioModifica"), dt.Rows(i)("ID_UsuarioElimina"), dt.Rows(i)("MAXIMO_AUTOMATICO"), dt.Rows(i)("PORCENTAJE_EXTRA"), dt.Rows(i)("ID_UsuarioMaximo"), dt.Rows(i)("CANTIDADREAL"))
            Next
            funciones.AlternarColoresGrid(Me.grdPedidoDetalles)
            ShowMessage.ShowMsg("FAVOR DE VERIFICAR EL PEDIDO AUTOMÁTICO DE COMISARIATO.", ShowMsgImage.Info, "CASA CENTRAL")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "VerificarPedidoAutomaticoComisariato")
        End Try
    End Sub
End Class
