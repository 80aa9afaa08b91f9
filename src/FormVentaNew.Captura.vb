' Handles the cashier's taps on article buttons while a sale is being captured. Each tap adds a
' new line, raises a quantity, swaps a product inside a promotion, or opens the consumption panel,
' and the sale total is then recomputed. BotonArticuloClick reads the tapped Button's Name, Tag,
' AccessibleName and AccessibleDescription as article id, article name, extra flag and parent id.
' It reads and changes the form-level state id_padre, id_producto_cambio, IDPromo, promocion and
' consumo. The code reads CurrentRow right after each funciones search call, so those calls are
' relied on to leave the matching line selected, while promotion counters are kept on rows of
' ventas.VentaTable. The add and swap branches end with CalcularTotalVenta, which sums prices and
' points and passes the current article list to EliminaPromoVenta.
Imports System.Data.SqlClient
Imports System.Linq.Queryable
Imports MySql.Data.MySqlClient
Imports System.Drawing.Color
Imports System.Windows
Imports System.Attribute
Imports System.Windows.Forms

Partial Public Class FormVentaNew
    Inherits System.Windows.Forms.Form

    'Table que almacenara todos los registros de la venta
    'Variable para saber que id es el padre
    'Variable para saber si es un Producto Promocional

#Region "CAPTURA VENTA"

    ''' <summary>
    ''' Click handler shared by the article buttons. Both Catch blocks disconnect cnx and log the
    ''' message under this method's name, so an error ends the click without any message to the
    ''' cashier.
    ''' </summary>
    Private Sub BotonArticuloClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim idArticulo As String = ""
        Dim CambioProducto As Boolean = False
        Dim cantidad_detalle As Decimal = 0
        ' Stays False unless the button's AccessibleName holds Boolean text; True selects the
        ' extra-article paths below.
        Dim aux_extra As Boolean = False
        Try
            Dim ACTITUD_REPARTIDOR As String

            ' Read on every click. Only the text "0" makes the duplicate alert for article 1311
            ' visible; with any other value that click still ends, but silently.
            ACTITUD_REPARTIDOR = cnx.DevolverCampo(Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'OPERATIVO COMO REPARTIDOR';")

            'Obtenemos la ID del Articulo
            idArticulo = CType(sender, Button).Name
            ' The Tag carries the article name used by the name-based grid searches further down.
            Dim nombreArticulo As String = CType(sender, Button).Tag
            ' idArticulo is a String compared with a number, so it is converted here. A Name
            ' that is not numeric throws, and the general Catch logs it.
            If idArticulo = 1311 Then
                ' When fnValidarSAD returns True the click ends here, and a checked checkPasoporel
                ' also ends it, so article 1311 is never added in either case.
                If fnValidarSAD() = True Then
                    If ACTITUD_REPARTIDOR = "0" Then
                        ShowMessage.ShowMsg("YA ESTA CAPTURADO EL SERVICIO A DOMICILIO", ShowMsgImage.Alert)
                    End If
                    Exit Sub
                End If
                If checkPasoporel.Checked Then
                    Exit Sub
                End If
            End If

            'Verificamos si es un articulo extra
            If CType(sender, Button).AccessibleName <> "" Then
                ' CType accepts "True"/"False" and numeric text, where 0 is False; any other text
                ' throws into the general Catch.
                aux_extra = CType(CType(sender, Button).AccessibleName, Boolean)
            End If
            'Si eso es verdadero, buscamos cual es su Padre
            If CType(sender, Button).AccessibleDescription <> "0" And aux_extra = True Then
                ' id_padre is form state, not a local. It is overwritten only for an extra with a
                ' non-zero parent, so a value left by an earlier click otherwise carries into this
                ' one.
                id_padre = CType(CType(sender, Button).AccessibleDescription, Int32)
            End If

            'Validamos si existe un Cambio de articulo
            If id_producto_cambio <> 0 Then
                ' A non-zero id_producto_cambio means a swap is pending: the line of that product
                ' gives up units and the tapped article receives them. cantidadExtra starts at one
                ' unit.
                Dim cantidadExtra As Decimal = 1
                'Si ya existe el registro del cliente cambia la cantidad y los puntos en el GridView, si no existe se crea uno nuevo
                If funciones.BuscarGridVentaCambio(idArticulo, "ID_ARTICULO", "ID_DEPENDE", id_padre, IDPromo, DataGridVenta, promocion, False) = False Then

                    'Pregunta al cajero si desea hacer un cambio del producto
                    If funciones.MensajeRespuesta("¿Desea hacer cambio del producto?") = MsgBoxResult.Ok Then
                        ' The tapped article had no line yet and is not an extra: its whole
                        ' composite is added, then the swapped-out product's line is selected and
                        ' reduced.
                        If aux_extra = False Then

                            'mandamos llamar a la funcion que carga todos los hijos del articulo
                            AgregaCompuestoCambio(idArticulo, id_padre, IDPromo, False, 0)

                            ' Reselects the swapped-out product's line so the reads below hit its
                            ' cells.
                            funciones.BuscarGridVentaCambio(id_producto_cambio, "ID_ARTICULO", "ID_DEPENDE", id_padre, IDPromo, DataGridVenta, promocion, False)

                            ' A value above 1 divided by itself gives 1, so column 9 holding 3
                            ' moves one unit; a value of 1 or less is used as it stands.
                            If DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value > 1 Then
                                cantidadExtra = DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value / DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value
                            Else
                                cantidadExtra = DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value
                            End If

                            ' Column 1 of the swapped-out line drops by that amount, e.g. from 2
                            ' to 1 when one unit moves.
                            DataGridVenta.Item(1, DataGridVenta.CurrentRow.Index).Value = DataGridVenta.Item(1, DataGridVenta.CurrentRow.Index).Value - cantidadExtra

                            ' Marks the swap so the tapped article's line is reselected after the
                            ' totals are recomputed.
                            CambioProducto = True

                        Else
                            Dim iddepende As Integer

                            ' Stays 0 when no row of the swapped-out product is found under this
                            ' parent, and is then passed to AgregaCompuestoCambio as the parent
                            ' link.
                            iddepende = 0

                            'Buscamos Uno de los productos Nuevos para saber que otro iddepende tiene esa venta
                            Dim arr_venta() As DataRow = ventas.VentaTable.Select("id_articulo = '" & idArticulo & "' AND especial = '1' AND id_promocion = '" & IDPromo & "' AND id_depende_extra = '" & CType(id_padre, String) & "'")
                            Dim arr_repetidos() As DataRow

                            'Si existe otro producto extra
                            If arr_venta.Length > 0 Then
                                'Revisamos si existe mas de un producto extra
                                arr_repetidos = ventas.VentaTable.Select("id_articulo = '" & arr_venta(0)("id_depende_extra") & "' AND especial = '1' AND id_promocion = '" & IDPromo & "' AND id_depende = '" & arr_venta(0)("id_depende") & "'")

                                ' An extra row for idArticulo already exists. No line is added;
                                ' its cantidad_extra_detalle rises by its own cantidadproducto,
                                ' and the matching row of the swapped-out product falls by the
                                ' same amount.
                                If arr_repetidos.Length > 0 Then
                                    'Le sumamos la cantidad del producto a su detalle extra
                                    arr_venta(0)("cantidad_extra_detalle") += arr_venta(0)("cantidadproducto")

                                    Dim arr_padre() As DataRow = ventas.VentaTable.Select("id_articulo = '" & CType(id_producto_cambio, String) & "' AND especial = '1' AND id_promocion = '" & IDPromo & "' AND id_depende_extra = '" & arr_venta(0)("id_depende_extra") & "' AND id_depende = '" & arr_venta(0)("id_depende") & "'")

                                    ' If the swapped-out product has no row under the same
                                    ' id_depende_extra and id_depende, only the tapped article's
                                    ' counter moves.
                                    If arr_padre.Length > 0 Then
                                        arr_padre(0)("cantidad_extra_detalle") = arr_padre(0)("cantidad_extra_detalle") - arr_venta(0)("cantidadproducto")
                                    End If
                                End If
                            Else
                                'Buscamos el id del articulo para ver si existe otro registro con su cantidad

                                Dim arr_venta_cambio() As DataRow = ventas.VentaTable.Select("id_articulo = '" & id_producto_cambio & "' AND especial = '1' AND id_promocion = '" & IDPromo & "' AND id_depende_extra = '" & CType(id_padre, String) & "'")

                                If arr_venta_cambio.Length > 0 Then
                                    ' Only the first matching row's id_depende is used; later
                                    ' matches are ignored.
                                    iddepende = arr_venta_cambio(0)("id_depende")
                                End If
                                AgregaCompuestoCambio(idArticulo, id_padre, IDPromo, aux_extra, iddepende)

                                ' Searches by ID_DEPENDE_EXTRA, unlike the non-extra path, so the
                                ' swapped-out extra line is the one selected.
                                funciones.BuscarGridVentaCambio(id_producto_cambio, "ID_ARTICULO", "ID_DEPENDE_EXTRA", id_padre, IDPromo, DataGridVenta, promocion, False)

                                ' Same one-unit rule, read from the named cantidadProducto cell: 4
                                ' gives 1, while 0.5 gives 0.5.
                                If DataGridVenta.Item("cantidadProducto", DataGridVenta.CurrentRow.Index).Value > 1 Then
                                    cantidadExtra = DataGridVenta.Item("cantidadProducto", DataGridVenta.CurrentRow.Index).Value / DataGridVenta.Item("cantidadProducto", DataGridVenta.CurrentRow.Index).Value

                                Else
                                    cantidadExtra = DataGridVenta.Item("cantidadProducto", DataGridVenta.CurrentRow.Index).Value

                                End If

                                ' Looks up the row just added for idArticulo so the detail
                                ' counters can be moved between it and the swapped-out product.
                                Dim arr_extra() As DataRow = ventas.VentaTable.Select("id_articulo = '" & idArticulo & "' AND especial = '1' AND id_promocion = '" & IDPromo & "' AND id_depende_extra = '" & CType(id_padre, String) & "'")

                                If arr_extra.Length > 0 Then

                                    Dim arr_repetidos_extra() As DataRow = ventas.VentaTable.Select("id_articulo = '" & arr_extra(0)("id_depende_extra") & "' AND especial = '1' AND id_promocion = '" & IDPromo & "' AND id_depende = '" & arr_extra(0)("id_depende") & "'")

                                    If arr_repetidos_extra.Length > 0 Then

                                        ' Here the counter is set, not added to, so it equals the
                                        ' new row's cantidadproducto.
                                        arr_extra(0)("cantidad_extra_detalle") = arr_extra(0)("cantidadproducto")

                                        Dim arr_venta_padre() As DataRow = ventas.VentaTable.Select("id_articulo = '" & CType(id_producto_cambio, String) & "' AND especial = '1' AND id_promocion = '" & IDPromo & "' AND id_depende_extra = '" & arr_repetidos_extra(0)("id_articulo") & "'")

                                        If arr_venta_padre.Length > 0 Then
                                            ' The swapped-out product's counter falls by
                                            ' cantidadExtra, e.g. 3 becomes 2 when cantidadExtra
                                            ' is 1.
                                            arr_venta_padre(0)("cantidad_extra_detalle") = arr_venta_padre(0)("cantidad_extra_detalle") - cantidadExtra
                                        End If
                                    End If
                                End If
                            End If
                            CambioProducto = True

                        End If
                    Else
                        ' Declining clears both pieces of swap state, so the next tap takes the
                        ' ordinary add path.
                        id_producto_cambio = 0 'Si se presiona "No" se sale del Cambiar Producto
                        id_padre = 0  'Si se presiona "No" se sale del Cambiar Producto
                    End If
                Else

                    ' The tapped article already has a line, so units move onto it from the
                    ' swapped-out product and no composite is added.
                    If funciones.MensajeRespuesta("¿Desea hacer cambio del producto?") = MsgBoxResult.Ok Then

                        funciones.BuscarGridVentaCambio(idArticulo, "ID_ARTICULO", "ID_DEPENDE", id_padre, IDPromo, DataGridVenta, promocion, False)

                        If DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value > 1 Then
                            cantidadExtra = DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value / DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value
                        Else
                            cantidadExtra = DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value


                        End If

                        ' Raises the tapped line by cantidadExtra, e.g. 1 becomes 2, and then
                        ' stores id_producto_cambio in column 8 of that same line.
                        DataGridVenta.Item(1, DataGridVenta.CurrentRow.Index).Value = DataGridVenta.Item(1, DataGridVenta.CurrentRow.Index).Value + cantidadExtra
                        DataGridVenta.Item(8, DataGridVenta.CurrentRow.Index).Value = id_producto_cambio

                        ' Switches CurrentRow to the swapped-out product, whose own column 9
                        ' decides how much it loses.
                        funciones.BuscarGridVentaCambio(id_producto_cambio, "ID_ARTICULO", "ID_DEPENDE", id_padre, IDPromo, DataGridVenta, promocion, False)

                        If DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value > 1 Then
                            cantidadExtra = DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value / DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value
                        Else
                            cantidadExtra = DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value

                        End If

                        DataGridVenta.Item(1, DataGridVenta.CurrentRow.Index).Value = DataGridVenta.Item(1, DataGridVenta.CurrentRow.Index).Value - cantidadExtra

                        CambioProducto = True

                    Else
                        id_producto_cambio = 0 'Si se presiona "No" se sale del Cambiar Producto
                        id_padre = 0  'Si se presiona "No" se sale del Cambiar Producto
                    End If

                End If

                ' Runs after every swap path, including a declined one: family buttons are rebuilt
                ' from 0, totals recomputed and the grid recoloured.
                MostrarBotonesFamilia(0)
                CalcularTotalVenta()
                ventas.colorearGrid("CANTIDAD", DataGridVenta)

                ' Reselection comes last, so the tapped line, not the swapped-out one, ends up
                ' current. The search column matches the one used for an extra or non-extra line.
                If CambioProducto = True Then
                    If aux_extra = False Then
                        funciones.BuscarGridVentaCambio(idArticulo, "ID_ARTICULO", "ID_DEPENDE", id_padre, IDPromo, DataGridVenta, promocion, False)
                    Else
                        funciones.BuscarGridVentaCambio(idArticulo, "ID_ARTICULO", "ID_DEPENDE_EXTRA", id_padre, IDPromo, DataGridVenta, promocion, False)
                    End If
                End If

                'Reiniciamos el Id de promocion a vacio
                IDPromo = ""
            Else

                ' No swap pending. If the article has no line under the current parent, a line or
                ' promotion handling follows; otherwise the existing line grows or the consumption
                ' panel opens.
                If funciones.BuscarTextoGridVenta(idArticulo, "ID_ARTICULO", "ID_DEPENDE", id_padre, DataGridVenta, promocion) = False Then
                    If promocion = True And promocion = True And consumo = False Then

                        ' Inside a promotion with a known parent, the search is by article name
                        ' under that parent; with id_padre 0 the name-only search below is used.
                        If id_padre <> 0 Then
                            Dim idPromoExtra As Int32

                            idPromoExtra = id_padre
                            'Buscamos que si no se encuentra el articulo La primera Vez agregue todo el combo (Familia)
                            If funciones.BuscarPromocion(nombreArticulo, "ARTICULO", "id_depende", idPromoExtra, DataGridVenta, promocion) = False Then
                                'Selecciona todo el contenido para meterlo ala promocion
                                If aux_extra = True Then

                                    Dim cant_extra_grid As Decimal = 0

                                    ' Sums cantidad_extra over the parent's other child rows,
                                    ' excluding the parent row itself and the tapped article;
                                    ' blank values are skipped.
                                    Dim ARR_DEPENDE() As DataRow = ventas.VentaTable.Select("id_depende = '" & idPromoExtra & "' AND id_articulo <> '" & idPromoExtra & "' AND id_articulo <> '" & idArticulo & "'")

                                    If ARR_DEPENDE.Length > 0 Then

                                        For i As Integer = 0 To ARR_DEPENDE.Length - 1
                                            If ARR_DEPENDE(i)("cantidad_extra").ToString() <> "" Then
                                                cant_extra_grid = cant_extra_grid + ARR_DEPENDE(i)("cantidad_extra")
                                            End If
                                        Next
                                    End If

                                    Dim cant_grid As Decimal = 0
                                    Dim cant_extra As Decimal = 0

                                    ' The parent row, whose id_articulo equals id_depende,
                                    ' supplies cantidad and cantidadespecial. Without it both stay
                                    ' 0, the limit is 0 and every extra tap is refused.
                                    Dim ARR_DEPENDE_MAXIMO() As DataRow = ventas.VentaTable.Select("id_depende = '" & idPromoExtra & "' AND id_articulo = '" & idPromoExtra & "'")

                                    If ARR_DEPENDE_MAXIMO.Length > 0 Then
                                        cant_grid = ARR_DEPENDE_MAXIMO(0)("cantidad")
                                        cant_extra = ARR_DEPENDE_MAXIMO(0)("cantidadespecial")
                                    End If

                                    ' The allowance is cantidad times cantidadespecial. Cantidad 2
                                    ' and cantidadespecial 3 allow 6 extras; with 6 already
                                    ' counted the alert shows and nothing is added.
                                    If cant_extra_grid >= cant_grid * cant_extra Then
                                        ShowMessage.ShowMsg("YA SE LLEGÓ AL LÍMITE DE PRODUCTOS DE LA PROMOCIÓN", ShowMsgImage.Alert, "RESTAURANTE DEMO")

                                    Else
                                        ' id_producto_cambio is 0 here, since any non-zero value
                                        ' took the swap branch above.
                                        AgregaArticuloyCompuesto(idArticulo, id_producto_cambio, 1, False, aux_extra)

                                    End If
                                Else
                                    AgregaArticuloyCompuesto(idArticulo, id_producto_cambio, 1, False, aux_extra)
                                End If
                            Else
                                'AUMENTO Y DISMINUCION DE PRODUCTOS DEL COMBO
                                If aux_extra = True Then
                                    ' Article already in the promotion: a parent line grows only
                                    ' while its Cantidad is below cantidadPromo, while a child
                                    ' extra line always grows by one.
                                    If DataGridVenta.Item("compuesto", DataGridVenta.CurrentRow.Index).Value.ToString() = "padre" Then

                                        cantidad_detalle = DataGridVenta.Item("Cantidad", DataGridVenta.CurrentRow.Index).Value

                                        If cantidadPromo > cantidad_detalle Then
                                            AumentaDisminuyeCantidad(1, True)
                                        End If

                                    Else
                                        cantidad_detalle = DataGridVenta.Item("cantidad_extra", DataGridVenta.CurrentRow.Index).Value
                                        AumentaDisminuyeCantidad(1, True)
                                    End If

                                Else
                                    ' Column 0 is compared with cantidadPromo; with cantidadPromo
                                    ' 2 and column 0 at 2 the line stays unchanged.
                                    cantidad_detalle = DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value

                                    If cantidadPromo > cantidad_detalle Then
                                        AumentaDisminuyeCantidad(1, True)
                                    End If
                                End If
                            End If
                        Else

                            ' Without a parent the search is by name alone. A hit grows the line
                            ' when columns 2 and 7 hold equal values, otherwise only while column
                            ' 0 is below cantidadPromo.
                            If funciones.BuscarTextoGridVenta(nombreArticulo, "ARTICULO", Nothing, 0, DataGridVenta, promocion) = False Then
                                AgregaArticuloyCompuesto(idArticulo, id_producto_cambio, 1, False, aux_extra)
                            Else
                                cantidad_detalle = DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value
                                If DataGridVenta.Item(2, DataGridVenta.CurrentRow.Index).Value = DataGridVenta.Item(7, DataGridVenta.CurrentRow.Index).Value Then

                                    AumentaDisminuyeCantidad(1, True)

                                Else
                                    If cantidadPromo > cantidad_detalle Then
                                        AumentaDisminuyeCantidad(1, True)
                                    End If
                                End If

                            End If

                        End If

                        ' After a non-extra promotion article, id_padre and promocion are cleared
                        ' and the family buttons rebuilt, so the next tap starts outside the
                        ' combo. Extras keep the parent, so several can be added in a row.
                        If id_padre <> 0 Then
                            If aux_extra = False Then
                                id_padre = 0
                                promocion = False
                                CrearBotonesFamilia()
                            End If
                        End If

                    ElseIf consumo = True Then
                        ' Consumption mode hands the article to the consumption panel instead of
                        ' adding a line here.
                        mostrarOcultarPanelConsumo(idArticulo, id_producto_cambio, nombreArticulo, True)
                    Else 'Caso Normal
                        ' Plain sale: one unit of the article together with its composite.
                        AgregaArticuloyCompuesto(idArticulo, id_producto_cambio, 1, False, aux_extra)

                    End If
                    CalcularTotalVenta()
                    'Colorea el grid 
                    ventas.colorearGrid("CANTIDAD", DataGridVenta)

                    ' Reselects the tapped article by name under id_padre, which may already have
                    ' been cleared above.
                    funciones.BuscarTextoGridVenta(nombreArticulo, "ARTICULO", "ID_DEPENDE", id_padre, DataGridVenta, promocion)

                Else
                    ' In consumption mode the panel opens for the current line, passing that row's
                    ' cells 2 and 3 and 0 as the swap id; otherwise the line grows by one.
                    If consumo = True Then
                        mostrarOcultarPanelConsumo(DataGridVenta.Rows(DataGridVenta.CurrentRow.Index).Cells(2).Value, 0, DataGridVenta.Rows(DataGridVenta.CurrentRow.Index).Cells(3).Value, True)
                    Else
                        AumentaDisminuyeCantidad(1, True)
                    End If
                End If
            End If

        Catch ex As MySql.Data.MySqlClient.MySqlException
            ' The click ends here without reaching CalcularTotalVenta, so totals shown may not
            ' reflect changes made before the error.
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "BotonArticuloClick")
        Catch ex As Exception
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "BotonArticuloClick")
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the totals from every grid row, so it can be called after any capture change
    ''' regardless of which path made it.
    ''' </summary>
    Public Sub CalcularTotalVenta()
        Try
            Dim totalPagar As Decimal = 0
            Dim puntosUsados As Int32 = 0

            Dim dr As Object
            For Each dr In DataGridVenta.Rows
                ' PRECIO is added as it stands, not multiplied by a quantity; blank cells are
                ' skipped.
                If dr.Cells("PRECIO").Value.ToString() <> "" Then
                    totalPagar += dr.Cells("PRECIO").Value
                End If

                ' Only rows whose COMPUESTO is "puntos" count points: PUNTOS times
                ' CANTIDADPRODUCTO, so 50 points on 2 units adds 100.
                If dr.Cells("COMPUESTO").value.ToString() = "puntos" Then
                    puntosUsados += dr.Cells("PUNTOS").Value * dr.Cells("CANTIDADPRODUCTO").Value
                Else
                    puntosUsados += 0
                End If
            Next
            ' Shows two decimals with group separators, e.g. 1234.5 appears as 1,234.50 under a
            ' culture that groups with commas.
            txtTotalVenta.Text = Format(totalPagar, "##,##0.00")
            txtPuntosGastados.Text = puntosUsados

            ' The article id list is rebuilt from the grid after the totals and handed to
            ' EliminaPromoVenta, so promotions are checked against what the sale currently holds.
            ArregloIdArticulo = ventas.arregloArticulosVenta(DataGridVenta)
            EliminaPromoVenta(ArregloIdArticulo)
        Catch ex As MySql.Data.MySqlClient.MySqlException
            ' Errors here are only logged; unlike BotonArticuloClick, cnx is not disconnected.
            cnx.Log(ex.Message, Me.Name, "CalcularTotalVenta")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "CalcularTotalVenta")
        End Try
    End Sub

#End Region

End Class
