' Handles the product buttons of a phone-sale form: a click adds an article, a promotion, or one
' side of a product exchange to the sale grid. BotonArticuloClick picks the path from form-level
' state (id_producto_cambio, id_padre, promocion, consumo, IDPromo) and hands plain inserts to
' AgregaArticuloyCompuesto. That method reads price and components from MySQL into
' ventas.VentaTable and rebinds DataGridVenta through a sorted view. CalcularTotalVenta runs after
' grid changes: it sums PRECIO into txtTotalVenta and refreshes ArregloIdArticulo before
' EliminaPromoVenta. Errors in all three methods are logged with cnx.Log and not rethrown.
Imports MySql.Data.MySqlClient
Partial Public Class FormVentaTelefonoNew
    Inherits System.Windows.Forms.Form

    Dim cnx As ClassConexion
    Dim funciones As ClassFunciones
    Dim ventas As ClassVenta
    ''' <summary>
    ''' Non-zero puts the next click in exchange mode for this article instead of a plain add; it is
    ''' reset to 0 when the user declines the exchange.
    ''' </summary>
    Dim id_producto_cambio As Integer
    ''' <summary>
    ''' Parent row id that new rows are searched and placed under (ID_DEPENDE); 0 means top level.
    ''' It is reset to 0, with promocion, once a promotion item has been placed.
    ''' </summary>
    Dim id_padre As Integer
    ''' <summary>
    ''' When True, the clicked id is treated as a promotion id, and AgregaArticuloyCompuesto queries
    ''' the promocion tables instead of articulo.
    ''' </summary>
    Dim promocion As Boolean
    ''' <summary>
    ''' When True, a new or repeated article opens the consumption panel instead of being added
    ''' directly, and the promotion branch is skipped.
    ''' </summary>
    Dim consumo As Boolean
    ''' <summary>
    ''' Rebuilt from the grid by ventas.arregloArticulosVenta after each rebind and each total, and
    ''' passed to EliminaPromoVenta.
    ''' </summary>
    Dim ArregloIdArticulo As String
    Dim IDPromo As String
    ''' <summary>
    ''' Upper bound on the quantity in column 0 of a found promotion row; the quantity is only
    ''' raised while this value is greater.
    ''' </summary>
    Dim cantidadPromo As Decimal


#Region "Botones de productos"

    Private Sub BotonArticuloClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim idArticulo As String = ""
        Dim compuestoCambio As Boolean = False
        Dim cantidadAgregada As Decimal = 0.0
        Try
            ' Read once per click; a value of "0" is one of the conditions for showing the
            ' duplicate home-delivery alert below.
            Dim repartidor As String = cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'OPERATIVO COMO REPARTIDOR';")

            idArticulo = DirectCast(sender, Button).Name 'Continuamente manejamos el nomb
            Dim nombreArticulo As String = DirectCast(sender, Button).Tag

            'Aquí agregamos la validación de Cambios
            If idArticulo = 1311 Then
                ' Article 1311 gets extra checks. If fnValidarSAD returns True, the click is
                ' dropped, with an alert only when repartidor is "0" and the platform value is not
                ' above 2. Otherwise the click is also dropped when checkPasoporel is checked, or
                ' when consumo is on in branch 9.
                If fnValidarSAD() Then
                    If repartidor = "0" And Not cmbPlataformas.SelectedValue > 2 Then
                        ShowMessage.ShowMsg("YA ESTA CAPTURADO EL SERVICIO A DOMICILIO", ShowMsgImage.Alert)
                    End If
                    Exit Sub
                Else
                    If checkPasoporel.Checked Then
                        Exit Sub
                    End If

                    If consumo And IDSucursal = 9 Then
                        Exit Sub
                    End If
                End If
            End If


            ' Amount moved between rows in the exchange path; it is recomputed from column 9 of
            ' whichever row is current.
            Dim cantidad As Decimal = 1.0
            If id_producto_cambio <> 0 Then
                ' The code after each BuscarGridVentaCambio call reads DataGridVenta.CurrentRow,
                ' so it relies on the search leaving the matched row selected. When the clicked
                ' article is not found, it is added through AgregaCompuestoCambio, and then the
                ' exchanged article's row is selected and reduced.
                If funciones.BuscarGridVentaCambio(idArticulo, "ID_ARTICULO", "ID_DEPENDE", id_padre, IDPromo, DataGridVenta, promocion, False) = False Then
                    If funciones.MensajeRespuesta("¿Desea hacer cambio del producto?") = MsgBoxResult.Ok Then
                        AgregaCompuestoCambio(idArticulo, id_padre, IDPromo)
                        funciones.BuscarGridVentaCambio(id_producto_cambio, "ID_ARTICULO", "ID_DEPENDE", id_padre, IDPromo, DataGridVenta, promocion, False)

                        ' Worked example: column 9 = 3 gives 3/3 = 1, and column 9 = 0.5 gives
                        ' 0.5. The amount moved per click is therefore 1 whenever column 9 exceeds
                        ' 1.
                        If DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value > 1 Then
                            cantidad = DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value / DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value
                        Else
                            cantidad = DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value
                        End If

                        DataGridVenta.Item(1, DataGridVenta.CurrentRow.Index).Value = DataGridVenta.Item(1, DataGridVenta.CurrentRow.Index).Value - cantidad
                        'Validar si en realidad se hizo un cambio!
                        compuestoCambio = True
                    Else
                        ' Declining leaves the grid untouched and ends exchange mode.
                        id_producto_cambio = 0
                        id_padre = 0
                    End If
                Else
                    ' The clicked article is already in the grid, so its column 1 is raised by its
                    ' own column-9 amount. Column 8 records the article it replaces. The exchanged
                    ' row is then lowered by an amount recomputed from its own column 9.
                    If funciones.MensajeRespuesta("¿Desea hacer cambio del producto?") = MsgBoxResult.Ok Then

                        funciones.BuscarGridVentaCambio(idArticulo, "ID_ARTICULO", "ID_DEPENDE", id_padre, IDPromo, DataGridVenta, promocion, False)


                        If DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value > 1 Then
                            cantidad = DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value / DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value
                        Else
                            cantidad = DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value
                        End If

                        DataGridVenta.Item(1, DataGridVenta.CurrentRow.Index).Value = _
                            DataGridVenta.Item(1, DataGridVenta.CurrentRow.Index).Value + cantidad
                        DataGridVenta.Item(8, DataGridVenta.CurrentRow.Index).Value = id_producto_cambio

                        funciones.BuscarGridVentaCambio(id_producto_cambio, "ID_ARTICULO", "ID_DEPENDE", id_padre, IDPromo, DataGridVenta, promocion, False)

                        If DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value > 1 Then
                            cantidad = DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value / DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value
                        Else
                            cantidad = DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value
                        End If
                        DataGridVenta.Item(1, DataGridVenta.CurrentRow.Index).Value = DataGridVenta.Item(1, DataGridVenta.CurrentRow.Index).Value - cantidad

                        compuestoCambio = True


                    Else
                        id_producto_cambio = 0
                        id_padre = 0
                    End If
                End If
                ' Both exchange outcomes end by resetting the family buttons, recomputing the
                ' total and recolouring the grid by CANTIDAD.
                MostrarBotonesFamilia(0)
                CalcularTotalVenta()
                ventas.colorearGrid("CANTIDAD", DataGridVenta)
                'Ocultamos los compuestos del producto que hizo "cambios"

                If compuestoCambio Then
                    ' Searching again for the clicked article moves the selection back onto it
                    ' after the other row was edited.
                    funciones.BuscarGridVentaCambio(idArticulo, "ID_ARTICULO", "ID_DEPENDE", id_padre, IDPromo, DataGridVenta, promocion, False)
                End If
                ' Cleared so the next exchange starts without a promotion id.
                IDPromo = ""
            Else
                ' Normal path: False means no row for this id under id_padre. True means the row
                ' exists and is current, so its quantity is raised or the consumption panel is
                ' opened.
                If funciones.BuscarTextoGridVenta(idArticulo, "ID_ARTICULO", "ID_DEPENDE", id_padre, DataGridVenta, promocion) = False Then
                    If promocion And promocion And Not consumo Then
                        ' Inside a parent, the lookup is by name through BuscarPromocion. Example:
                        ' with cantidadPromo 2, a row showing 1 is raised and a row showing 2 is
                        ' left unchanged.
                        If id_padre <> 0 Then
                            'No está agregado el articulo
                            If funciones.BuscarPromocion(nombreArticulo, "ARTICULO", "id_depende", id_padre, DataGridVenta, promocion) = False Then
                                AgregaArticuloyCompuesto(idArticulo, id_producto_cambio)
                            Else
                                cantidadAgregada = DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value
                                If cantidadPromo > cantidadAgregada Then
                                    AumentaDisminuyeCantidad(1, True)
                                End If
                            End If
                        Else
                            'No está agregado el articulo
                            If funciones.BuscarTextoGridVenta(nombreArticulo, "ARTICULO", Nothing, 0, DataGridVenta, promocion) = False Then
                                AgregaArticuloyCompuesto(idArticulo, id_producto_cambio)
                            Else
                                cantidadAgregada = DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value
                                ' In the column order AgregaArticuloyCompuesto uses, positions 2
                                ' and 7 both hold the article id for a plain article. Such rows
                                ' are always raised, while other rows are capped by cantidadPromo.
                                If DataGridVenta.Item(2, DataGridVenta.CurrentRow.Index).Value = DataGridVenta.Item(7, DataGridVenta.CurrentRow.Index).Value Then
                                    AumentaDisminuyeCantidad(1, True)
                                Else
                                    If cantidadPromo > cantidadAgregada Then
                                        AumentaDisminuyeCantidad(1, True)
                                    End If
                                End If
                            End If
                        End If

                        ' After a promotion item is placed under a parent, parent mode ends and
                        ' the family buttons are rebuilt.
                        If id_padre <> 0 Then
                            id_padre = 0
                            promocion = False
                            CrearBotonesFamilia()
                        End If
                    Else
                        If consumo Then
                            mostrarOcultarPanelConsumo(idArticulo, id_producto_cambio, nombreArticulo, True)
                        Else
                            AgregaArticuloyCompuesto(idArticulo, id_producto_cambio)
                        End If
                    End If
                    ' After the add, the total and colours are refreshed, and the name search
                    ' selects the new row.
                    CalcularTotalVenta()
                    ventas.colorearGrid("CANTIDAD", DataGridVenta)
                    'Ocultamos los compuestos del producto que hizo "cambios"

                    funciones.BuscarTextoGridVenta(nombreArticulo, "ARTICULO", "ID_DEPENDE", id_padre, DataGridVenta, promocion)
                Else
                    If consumo Then
                        ' An existing row in consumo mode opens the panel with that row's article
                        ' id (cell 2) and name (cell 3), and no exchange id.
                        mostrarOcultarPanelConsumo(DataGridVenta.Rows(DataGridVenta.CurrentRow.Index).Cells(2).Value, 0, DataGridVenta.Rows(DataGridVenta.CurrentRow.Index).Cells(3).Value, True)
                    Else
                        AumentaDisminuyeCantidad(1, True)
                    End If
                End If
            End If

        Catch ex As MySqlException
            ' The connection is closed before logging, so a failed click does not leave it open.
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "BotonArticuloClick")
        Catch ex As Exception
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "BotonArticuloClick")
        End Try

    End Sub

#Region "Calcular total venta"
    ''' <summary>
    ''' Hides the final-sale panel when the grid is empty, then totals the PRECIO column whether or
    ''' not the grid is empty.
    ''' </summary>
    Sub CalcularTotalVenta()
        Dim cont As Integer
        Try
            If DataGridVenta.RowCount <= 0 Then
                If PanelVentaFinal.Visible Then
                    PanelVentaFinal.Visible = False
                End If
            End If
            Dim total As Decimal = 0.0
            cont = 0
            For Each Row In DataGridVenta.Rows
                ' Cells whose PRECIO text is empty are skipped. Component rows are stored with
                ' price 0, so they add nothing.
                If Row.Cells("PRECIO").Value.ToString() <> "" Then
                    total = total + Row.Cells("PRECIO").Value

                Else
                End If
            Next
            ' Example: rows of 50 and 1250.5 display as "1,300.50".
            txtTotalVenta.Text = Format(total, "##,##0.00")
            ' The article list is rebuilt before EliminaPromoVenta so that promotion removal works
            ' on the current grid contents.
            ArregloIdArticulo = ventas.arregloArticulosVenta(DataGridVenta)
            EliminaPromoVenta(ArregloIdArticulo)

        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "CalcularTotalVenta")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "CalcularTotalVenta")
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Adds one "padre" row from the promotion or article query, then, for plain articles only, one
    ''' "hijo" row per qualifying component. cantidad multiplies the row total and the component
    ''' quantities, and Cortesia sets the price to 0.
    ''' </summary>
    Private Sub AgregaArticuloyCompuesto(ByVal id_articulo As Integer, ByVal id_cambio As Integer, Optional ByVal cantidad As Double = 1, Optional ByVal Cortesia As Boolean = False)

        Dim idPadre As Integer
        Dim data As MySqlDataReader
        Dim array_id As New ArrayList
        Dim padre As String = ""
        Dim id_plataforma As Integer = 0
        Try

            Dim precio As Double = 0
            Dim precioTotal As Double = 0

            ' The platform id feeds the LEFT JOIN for a platform-specific price; it stays 0 when
            ' the selected value is not positive.
            If cmbPlataformas.SelectedValue > 0 Then
                id_plataforma = cmbPlataformas.SelectedValue
            End If

            'Checamos si existe compuesto
            If promocion Then
                ' The aggregate without GROUP BY yields one row. The price is p.precio when it is
                ' non-zero. Otherwise, with a discount, it is the sum of quantity × precioventa
                ' minus the discount percent rounded to 2 places, so 200 with 10% gives 180.00. In
                ' the remaining case it is the sum of quantity × ifnull(p.precio, precioventa).
                ' Columns read later are 0 id, 1 name, 3 price, 4 puntos (always 0), 6
                ' compraminima, 7 aplica and 10 cantidadxticket.
                data = cnx.consulta(" SELECT pd.id_articulo, p.nombre, a.compuesto, " & _
                                    " case " & _
                                    " when p.precio != 0.00 " & _
                                    " then p.precio " & _
                                    " when p.descuento != 0.00  " & _
                                    " then sum(pd.cantidad*a.precioventa) - ROUND((sum(pd.cantidad*a.precioventa) * (p.descuento/100)), 2) " & _
                                    " Else " & _
                                    " sum(pd.cantidad*ifnull(p.precio,a.precioventa)) " & _
                                    " End as precio, " & _
                                    "if(a.puntos is not null,0,0) as puntos, p.id_promocion, p.compraminima, " & _
                                    " (SELECT GROUP_CONCAT(id_articulo) FROM promocionaplica where id_promocion='" & id_articulo & "') as aplica, p.especial, p.cantidadespecial,p.cantidadxticket" & _
                                    " FROM promocion p  " & _
                                    " inner join promociondetalle pd on (pd.id_promocion = p.id_promocion) " & _
                                    " inner join articulo a on (pd.ID_ARTICULO = a.ID_ARTICULO) " & _
                                    " where p.status=1 AND a.status=1 AND p.id_promocion='" & id_articulo & "';")
                ' The promotion id is kept in padre and stored on the row; for plain articles
                ' padre stays "".
                padre = id_articulo
            Else

                ' An active platform price wins. Otherwise the base is precioventa or, when that
                ' is null or 0, the first matching promotion price (0 if none). The base is raised
                ' by porcentaje and rounded to whole units: 45.50 at 10% gives ROUND(50.05) = 50.
                ' A null porcentaje falls back to the base.
                data = cnx.consulta("SELECT " & _
                                        "a.ID_ARTICULO, " & _
                                        "IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE) as NOMBRE, " & _
                                        "a.compuesto, " &
                                        "IFNULL(p.precio,IfNULL(ROUND((if(precioventa is null or precioventa=0,ifnull((select precio from promocion p inner join promociondetalle pd on (pd.id_promocion=p.id_promocion) where pd.id_articulo='" & id_articulo & "' LIMIT 1),0),precioventa) * (porcentaje/100))+if(precioventa is null or precioventa=0,ifnull((select precio from promocion p inner join promociondetalle pd on (pd.id_promocion=p.id_promocion) where pd.id_articulo='" & id_articulo & "' LIMIT 1),0),precioventa)),if(precioventa is null or precioventa=0,ifnull((select precio from promocion p inner join promociondetalle pd on (pd.id_promocion=p.id_promocion) where pd.id_articulo='" & id_articulo & "' LIMIT 1),0),precioventa))) PRECIO, " & _
                                        "a.PUNTOS " & _
                                        "FROM articulo a " & _
                                        "LEFT JOIN plataforma_articulo_precio p on p.id_articulo = a.id_articulo AND p.id_plataforma = " & id_plataforma & " AND p.status = 1 " & _
                                        "WHERE a.ID_ARTICULO = " & id_articulo & " AND a.status=1 LIMIT 0,1;")
            End If

            If data.HasRows Then
                data.Read()

                If promocion Then

                    ' A promotion row depends on the current parent, or on its own id at top
                    ' level.
                    If id_padre = 0 Then
                        idPadre = data.GetValue(0)
                    Else
                        idPadre = id_padre
                    End If
                    ' array_id is not filled here, so component rows are never looked up for
                    ' promotions.
                    ventas.VentaTable.Rows.Add(cantidad, Nothing, data.GetValue(0), data.GetValue(1), data.GetValue(3) * cantidad, data.GetValue(3), "padre", idPadre, Nothing, 1, data.GetValue(4), Convert.ToInt32(promocion), padre, txtNombreConsumo.Text, data.GetValue(6), data.GetValue(7), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, data.GetValue(10))

                Else
                    If Cortesia Then
                        precio = 0
                        precioTotal = 0
                    Else
                        ' Home delivery (1311) takes its price from lblPrecioColonia. An empty or
                        ' zero value aborts; the reader is closed first because Exit Sub skips the
                        ' close below.
                        If data.GetValue(0) = 1311 Then
                            If lblPrecioColonia.Text <> "" Then
                                If CDec(lblPrecioColonia.Text) = 0 Then
                                    data.Close()
                                    Call ShowMessage.ShowMsg("ES NECESARIO CAPTURAR LOS DATOS DEL CLIENTE ANTES DEL SERVICIO A DOMICILIO")
                                    Exit Sub
                                Else
                                    precio = lblPrecioColonia.Text
                                    precioTotal = lblPrecioColonia.Text * cantidad
                                End If
                            Else
                                data.Close()
                                Call ShowMessage.ShowMsg("ES NECESARIO CAPTURAR LOS DATOS DEL CLIENTE ANTES DEL SERVICIO A DOMICILIO")
                                Exit Sub
                            End If

                        Else
                            precio = data.GetValue(3)
                            precioTotal = data.GetValue(3) * cantidad
                        End If

                    End If

                    array_id.Add(data.GetValue(0))
                    ' A plain article row uses its own id as id_depende, which groups it with its
                    ' components after sorting.
                    ventas.VentaTable.Rows.Add(cantidad, Nothing, data.GetValue(0), data.GetValue(1), precioTotal, precio, "padre", data.GetValue(0), Nothing, 1, data.GetValue(4), Convert.ToInt32(promocion), padre, txtNombreConsumo.Text, Nothing, Nothing)

                End If

            End If
            data.Close()

            ' Only components from families flagged extra or bebida are added, and only when
            ' active and sellable or marked for exchange. Each becomes a "hijo" row priced 0, with
            ' quantity ac.CANTIDAD × cantidad in column 1; for example, 2 per unit × 3 units gives
            ' 6.
            For Each padre_id As String In array_id
                data = cnx.consulta(" SELECT a2.ID_ARTICULO, IFNULL(a2.DESCRIPCION_TICKET, a2.NOMBRE) as compuesto, ac.CANTIDAD " & _
                                    " FROM compuestodetalle ac " & _
                                    " INNER JOIN articulo a ON (a.id_articulo=ac.ID_ARTICULOCOMPUESTO) " & _
                                    " INNER JOIN articulo a2 ON (a2.ID_ARTICULO = ac.id_articulo) " & _
                                    " INNER JOIN familia f ON (a2.id_familia = f.id_familia )" & _
                                    " WHERE a.id_articulo= " & padre_id & " AND ( f.extra=1 OR f.bebida=1) " & _
                                    " AND a.STATUS=1 AND a2.status=1 AND ac.status=1 AND (a2.venta = 1 OR a2.PARACAMBIO = 1);")

                If data.HasRows Then
                    While data.Read


                        ventas.VentaTable.Rows.Add(Nothing, data.GetValue(2) * cantidad, data.GetValue(0), data.GetValue(1), 0, 0, "hijo", padre_id, Nothing, data.GetValue(2), 0, Convert.ToInt32(promocion), padre, Nothing, Nothing, Nothing)
                    End While

                End If
                data.Close()
                ' The connection is closed after each component query.
                cnx.Desconecta()
            Next

            ' The grid is rebound to a view sorted by id_depende, then promo, so children sit
            ' beside their parent. The article list and hidden columns are then refreshed for the
            ' new binding.
            Dim dv As New DataView(ventas.VentaTable)
            dv.Sort = "id_depende ASC, promo asc"
            DataGridVenta.DataSource = dv
            ArregloIdArticulo = ventas.arregloArticulosVenta(DataGridVenta)
            sbOcultarColumnasGrid()
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "AgregaArticuloyCompuesto()")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "AgregaArticuloyCompuesto()")
        End Try
    End Sub

#End Region

End Class
