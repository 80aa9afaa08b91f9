Imports MySql.Data.MySqlClient
Imports System.Drawing.Image
Partial Public Class FormVentaNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the 'OPERATIVO COMO REPARTIDOR' setting is anything other than "0". When
    ''' it is "0", returns True only if some grid row has ID_ARTICULO 1311. An empty grid under that
    ''' setting gives False.
    ''' </summary>
    Private Function fnValidarSAD() As Boolean
        Dim Estatus As Boolean = False
        Try
            Dim SAD As String = cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'OPERATIVO COMO REPARTIDOR';")

            If SAD = "0" Then
                If DataGridVenta.RowCount > 0 Then

                    ' The scan stops at the first matching row, so duplicates of the article
                    ' change nothing.
                    For u As Integer = 0 To DataGridVenta.RowCount - 1 Step +1
                        If DataGridVenta.Rows(u).Cells("ID_ARTICULO").Value = 1311 Then
                            Estatus = True
                            Exit For
                        End If
                    Next
                End If
            Else
                Estatus = True
            End If
            Return Estatus
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "fnValidarSAD()")
            ' On an error the value found so far is returned, which is False unless a match was
            ' already seen.
            Return Estatus
        End Try
    End Function

    ''' <summary>
    ''' Adds one grid entry for an article or promotion, then its composite components, into
    ''' ventas.VentaTable. The query used depends on the form-level promocion and id_padre and on
    ''' especial. The bound view is then rebuilt.
    ''' </summary>
    Private Sub AgregaArticuloyCompuesto(ByVal id_articulo As Integer, ByVal id_cambio As Integer, Optional ByVal cantidad As Decimal = 1, Optional ByVal Cortesia As Boolean = False, Optional ByVal especial As Boolean = False)
        Dim idsArticulos As New ArrayList
        Dim id_depende As Integer
        Dim cdr As MySqlDataReader
        Dim nom_articulo As String = ""
        Dim id_promo As String = ""
        Dim precio As Double = 0
        Dim precioSP As Double = 0
        Dim idPromoCambio As Integer = 0
        Dim dtConsulta As DataTable = New DataTable()
        ' Drops the first three digits of id_padre when it has four or more. For example, 9995
        ' gives 5 and 999123 gives 123. Shorter values are used whole as the promotion id.
        If id_padre.ToString.Length >= 4 Then
            idPromoCambio = CInt(id_padre.ToString.Substring(3, id_padre.ToString.Length - 3))
        Else
            idPromoCambio = id_padre
        End If

        Try

            ' The promotion row's price is the promotion's fixed price when it is not zero.
            ' Otherwise it is the detail sum less the discount percent. For example, 2×50 + 1×30 =
            ' 130 with descuento 10 gives 130 − 13.00 = 117.00. If neither applies, it is the
            ' plain sum.
            If promocion = True And especial = False Then
                cdr = cnx.consulta(" SELECT pd.id_articulo, p.nombre, a.compuesto, " &
                                   " case " &
                                   " when p.precio != 0.00  then p.precio " &
                                   " when p.descuento != 0.00  " &
                                   "  then sum(pd.cantidad*a.precioventa) - ROUND((sum(pd.cantidad*a.precioventa) * (p.descuento/100)), 2) " &
                                   " Else " &
                                   " sum(pd.cantidad*ifnull(p.precio,a.precioventa)) " &
                                   " End as precio, if(a.puntos is not null,0,0) as puntos, p.id_promocion, p.compraminima, " &
                                   " (SELECT GROUP_CONCAT(id_articulo) FROM promocionaplica where id_promocion='" & id_articulo & "') as aplica, p.especial, p.cantidadespecial,p.cantidadxticket " &
                                   "FROM promocion p  " &
                                   " inner join promociondetalle pd on (pd.id_promocion = p.id_promocion) " &
                                   " inner join articulo a on (pd.ID_ARTICULO = a.ID_ARTICULO) " &
                                   " where p.status=1 AND a.status=1 AND p.id_promocion='" & id_articulo & "';")
                id_promo = id_articulo
            Else
                If promocion = True And especial = True Then
                    If id_padre = 0 Then

                        cdr = cnx.consulta(" SELECT CASE WHEN p.especial = 1 THEN CONCAT('999',pd.ID_PROMOCION) ELSE a.id_articulo END as id_articulo, p.nombre, a.compuesto, " &
                                           " case " &
                                           " when p.precio != 0.00  then p.precio " &
                                           " when p.descuento != 0.00  " &
                                           "  then sum(pd.cantidad*a.precioventa) - ROUND((sum(pd.cantidad*a.precioventa) * (p.descuento/100)), 2) " &
                                           " Else " &
                                           " sum(pd.cantidad*ifnull(p.precio,a.precioventa)) " &
                                           " End as precio, if(a.puntos is not null,0,0) as puntos, p.id_promocion, p.compraminima, " &
                                           " (SELECT GROUP_CONCAT(id_articulo) FROM promocionaplica where id_promocion='" & id_articulo & "') as aplica, p.especial, p.cantidadespecial,p.cantidadxticket " &
                                           "FROM promocion p  " &
                                           " inner join promociondetalle pd on (pd.id_promocion = p.id_promocion) " &
                                           " inner join articulo a on (pd.ID_ARTICULO = a.ID_ARTICULO) " &
                                           " where p.status=1 AND a.status=1 AND p.id_promocion='" & id_articulo & "';")
                        id_promo = id_articulo
                    Else

                        ' Inside a special promotion, this loads the chosen component as a
                        ' zero-priced row. It reads from the promotion decoded from id_padre, and
                        ' the component must be active in that promotion's detail.
                        cdr = cnx.consulta(" SELECT a.id_articulo, IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE) as NOMBRE, a.compuesto, " &
                                           " 0 precio, 0 as puntos, p.id_promocion, p.compraminima, " &
                                           " NULL as aplica, p.especial, p.cantidadespecial,p.cantidadxticket " &
                                           "FROM promocion p  " &
                                           " inner join promociondetalle pd on (pd.id_promocion = p.id_promocion) " &
                                           " inner join articulo a on (pd.ID_ARTICULO = a.ID_ARTICULO) " &
                                           " where p.status=1 AND a.status=1 AND pd.status = 1 AND pd.id_articulo = " & id_articulo & " AND p.id_promocion='" & idPromoCambio & "';")
                        id_promo = idPromoCambio
                    End If
                Else
                    'PRODUCTO NO TIENE PROMOCION
                    cdr = cnx.consulta("SELECT ID_ARTICULO, IFNULL(DESCRIPCION_TICKET, NOMBRE) as NOMBRE, compuesto, if(precioventa is null or precioventa=0,ifnull((select precio from promocion p inner join promociondetalle pd on (pd.id_promocion=p.id_promocion) where pd.id_articulo='" & id_articulo & "' LIMIT 1),0),precioventa) as precio, PUNTOS FROM articulo WHERE ID_ARTICULO ='" & id_articulo & "' AND status=1 LIMIT 0,1;")

                End If
            End If

            ' Only the first row is read. In the promotion queries the column order is id, name,
            ' compuesto, price, points, promotion id, compraminima, aplica, especial,
            ' cantidadespecial, cantidadxticket.
            If cdr.HasRows Then
                cdr.Read()
                If promocion = True Then

                    If id_padre = 0 Then
                        id_depende = CInt(cdr.GetValue(0))
                    Else
                        id_depende = id_padre
                    End If
                    ' especial is overwritten from the promotion row, and this value decides which
                    ' component query the loop below runs.
                    especial = cdr.GetValue(8)

                    ' A component picked inside a special promotion becomes a "hijo" row under
                    ' id_padre, with the quantity in the second slot. Only this branch and the
                    ' plain-article branch queue ids for the component loop.
                    If id_padre > 0 And especial = True Then
                        idsArticulos.Add(cdr.GetValue(0))
                        ventas.VentaTable.Rows.Add(Nothing, cantidad, cdr.GetValue(0), cdr.GetValue(1), cdr.GetValue(3) * cantidad, cdr.GetValue(3), "hijo", id_depende, Nothing, 1, cdr.GetValue(4), Convert.ToInt32(promocion), id_promo, txtNombreConsumo.Text, cdr.GetValue(6), cdr.GetValue(7), Nothing, Nothing, Nothing, Nothing, cdr.GetValue(8), cdr.GetValue(9), Nothing, cdr.GetValue(0))
                    Else
                        ventas.VentaTable.Rows.Add(cantidad, Nothing, cdr.GetValue(0), cdr.GetValue(1), cdr.GetValue(3) * cantidad, cdr.GetValue(3), "padre", id_depende, Nothing, 1, cdr.GetValue(4), Convert.ToInt32(promocion), id_promo, txtNombreConsumo.Text, cdr.GetValue(6), cdr.GetValue(7), Nothing, Nothing, Nothing, Nothing, cdr.GetValue(8), cdr.GetValue(9), Nothing, Nothing, cdr.GetValue(10))
                    End If
                Else

                    ' A courtesy line keeps CortesiaVenta and has price and subtotal 0. Otherwise
                    ' the subtotal is price × quantity (45.50 × 2 = 91.00) and CortesiaVenta is
                    ' cleared.
                    If Cortesia = True Then
                        precio = 0
                        precioSP = 0
                    Else
                        precio = cdr.GetValue(3)
                        precioSP = cdr.GetValue(3) * cantidad
                        CortesiaVenta = ""
                    End If

                    idsArticulos.Add(cdr.GetValue(0))
                    ' A plain article depends on its own id, which makes it the head of its group
                    ' in the sorted view.
                    ventas.VentaTable.Rows.Add(cantidad, Nothing, cdr.GetValue(0), cdr.GetValue(1), precioSP, precio, "padre", cdr.GetValue(0), Nothing, 1, cdr.GetValue(4), Convert.ToInt32(promocion), id_promo, txtNombreConsumo.Text, Nothing, Nothing, CortesiaVenta, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                End If

            End If
            ' The reader is closed and the connection released before the component queries below
            ' run.
            cdr.Close()
            cnx.Desconecta()

            ' idsArticulos holds at most one id, because only one row is read above.
            For Each id_articulo_foreach As String In idsArticulos
                If promocion = True And id_padre > 0 And especial = True Then
                    ' Components of the composite whose family is extra or drink, all active and
                    ' either for sale or swappable. They are added as zero-priced "hijo" rows.
                    cdr = cnx.consulta(" SELECT a2.ID_ARTICULO, IFNULL(a2.DESCRIPCION_TICKET, a2.NOMBRE) as compuesto, ac.CANTIDAD " &
                                       " FROM compuestodetalle ac " &
                                       " INNER JOIN articulo a ON (a.id_articulo=ac.ID_ARTICULOCOMPUESTO) " &
                                       " INNER JOIN articulo a2 ON (a2.ID_ARTICULO = ac.id_articulo) " &
                                       " INNER JOIN familia f ON (a2.id_familia = f.id_familia ) WHERE a.id_articulo= " & id_articulo_foreach & " AND ( f.extra=1 OR f.bebida=1)  AND a.STATUS=1 AND a2.status=1 AND ac.status=1 AND (a2.venta = 1 OR a2.PARACAMBIO = 1);")


                    If cdr.HasRows Then
                        ' Special-promotion components show their quantity in the
                        ' cantidad_extra_detalle column, so the Articulo column is narrowed to
                        ' make room.
                        DataGridVenta.Columns("cantidad_extra_detalle").Visible = True
                        DataGridVenta.Columns("Articulo").Width = 205
                        Do While cdr.Read()
                            ' The child hangs under id_padre, and its total quantity is the
                            ' per-unit CANTIDAD × cantidad, placed in a later slot. For example, 2
                            ' per unit with cantidad 3 gives 6.
                            ventas.VentaTable.Rows.Add(Nothing, Nothing, cdr.GetValue(0), cdr.GetValue(1), 0, 0, "hijo", id_padre, Nothing, cdr.GetValue(2), 0, Convert.ToInt32(promocion), id_promo, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, especial, Nothing, cdr.GetValue(2) * cantidad, id_articulo_foreach)
                        Loop
                    End If
                    cdr.Close()
                    cnx.Desconecta()

                Else
                    cdr = cnx.consulta(" SELECT a2.ID_ARTICULO, IFNULL(a2.DESCRIPCION_TICKET, a2.NOMBRE) as compuesto, ac.CANTIDAD " &
                                       " FROM compuestodetalle ac " &
                                       " INNER JOIN articulo a ON (a.id_articulo=ac.ID_ARTICULOCOMPUESTO) " &
                                       " INNER JOIN articulo a2 ON (a2.ID_ARTICULO = ac.id_articulo) " &
                                       " INNER JOIN familia f ON (a2.id_familia = f.id_familia ) WHERE a.id_articulo= " & id_articulo_foreach & " AND ( f.extra=1 OR f.bebida=1)  AND a.STATUS=1 AND a2.status=1 AND ac.status=1 AND (a2.venta = 1 OR a2.PARACAMBIO = 1);")

                    If cdr.HasRows Then
                        Do While cdr.Read()
                            ' Outside special promotions, the child quantity (CANTIDAD × cantidad)
                            ' goes in the second slot and the parent is the composite's own id.
                            ventas.VentaTable.Rows.Add(Nothing, cdr.GetValue(2) * cantidad, cdr.GetValue(0), cdr.GetValue(1), 0, 0, "hijo", id_articulo_foreach, Nothing, cdr.GetValue(2), 0, Convert.ToInt32(promocion), id_promo, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, id_articulo_foreach)
                        Loop
                    End If
                    cdr.Close()
                    cnx.Desconecta()

                End If

            Next
            Dim dv As DataView = New DataView(ventas.VentaTable)
            ' Sorting on id_depende first keeps each parent next to its children, since both carry
            ' the same id_depende.
            dv.Sort = "id_depende ASC, id_depende_extra ASC, promo asc"
            DataGridVenta.DataSource = dv

            ' The article id list is rebuilt from the grid after every addition so it matches what
            ' is shown.
            ArregloIdArticulo = ventas.arregloArticulosVenta(DataGridVenta)

        Catch ex As MySqlException
            ' Errors are only logged. Rows added before the failure stay in VentaTable.
            cnx.Log(ex.Message, Me.Name, "AgregaArticuloyCompuesto()")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "AgregaArticuloyCompuesto()")
        End Try
    End Sub

    ''' <summary>
    ''' Adds the swap chosen for a component of composite id_padre as a zero-priced "hijoCambio"
    ''' row. Only the first matching swap option is used.
    ''' </summary>
    Private Sub AgregaCompuestoCambio(ByVal id_articulo As Integer, ByVal id_padre As Integer, Optional ByVal id_promo As String = "", Optional ByVal especial As Boolean = False, Optional ByVal id_depende As Integer = 0)
        Dim cdr As MySqlDataReader
        Dim nom_articulo As String = ""

        Try

            cdr = cnx.consulta(" SELECT cdc.CANTIDAD, cdc.ID_ARTICULO as art_cambiar, IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE) as NOMBRE, cd.ID_ARTICULOCOMPUESTO as id_depende, cd.id_articulo as id_cambio " &
                               " FROM compuestodetallecambio cdc " &
                               " INNER JOIN compuestodetalle cd ON (cdc.ID_COMPUESTODETALLE=cd.id_compuestodetalle) " &
                               " INNER JOIN articulo a ON (cdc.ID_ARTICULO=a.id_articulo) " &
                               " WHERE cdc.status=1 AND a.status=1 and cdc.ID_ARTICULO='" & id_articulo & "' AND cd.ID_ARTICULOCOMPUESTO='" & id_padre & "';")

            If cdr.HasRows Then
                cdr.Read()
                If especial = False Then
                    ' Ordinary case: the quantity is cdc.CANTIDAD in the second slot. The row
                    ' depends on the composite id from the query, and the replaced component id
                    ' comes from column 4.
                    ventas.VentaTable.Rows.Add(Nothing, cdr.Item(0), cdr.GetValue(1), cdr.GetValue(2), 0, 0, "hijoCambio", cdr.GetValue(3), cdr.GetValue(4), cdr.Item(0), 0, Convert.ToInt32(promocion), id_promo, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, id_padre)

                Else
                    ' Special-promotion case: the row depends on the id_depende passed in, the
                    ' promotion flag comes from especial, and the quantity goes in the later slot.
                    ventas.VentaTable.Rows.Add(Nothing, Nothing, cdr.GetValue(1), cdr.GetValue(2), 0, 0, "hijoCambio", id_depende, cdr.GetValue(4), cdr.Item(0), 0, Convert.ToInt32(especial), id_promo, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, especial, Nothing, cdr.Item(0), id_padre)
                End If

            End If

            cdr.Close()
            cnx.Desconecta()

            ' The view is rebuilt with the same sort as AgregaArticuloyCompuesto so the swap lands
            ' inside its parent's group.
            Dim dv As DataView = New DataView(ventas.VentaTable)
            dv.Sort = "id_depende ASC, id_depende_extra ASC, promo asc"
            DataGridVenta.DataSource = dv

            ArregloIdArticulo = ventas.arregloArticulosVenta(DataGridVenta)

        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "AgregaArticuloyCompuesto()")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "AgregaArticuloyCompuesto()")
        End Try
    End Sub

    Private Sub btnRecorrerIzq_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Moves the family menu start one step back. MostrarBotonesFamilia clamps a negative start
        ' to 0 and resets Recorrer.
        Recorrer -= 1
        MostrarBotonesFamilia(Recorrer)
    End Sub
    Private Sub btnRecorrerDer_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Recorrer += 1
        MostrarBotonesFamilia(Recorrer)
    End Sub

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Try
            ' Confirmation is asked only when the sale has rows. Controls are released and cleared
            ' before the form closes.
            If DataGridVenta.RowCount > 0 Then
                If ShowMessage.ShowMsg("SE BORRARÁ LA VENTA EN PROCESO", "¿DESEA CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then
                    funciones.LiberarControles(Me)
                    Controls.Clear()
                    Me.Close()
                End If
            Else
                funciones.LiberarControles(Me)
                Controls.Clear()
                Me.Close()
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnSalir_Click")
        End Try

    End Sub

    ''' <summary>
    ''' Opens the payment panel for a non-empty, enabled grid, after the special-promotion check
    ''' passes.
    ''' </summary>
    Private Sub btnPagar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPagar.Click

        Try
            If panelConsultaPuntos.Visible = True Then panelConsultaPuntos.Visible = False
            If fnvalidarpromocionespecial() = False Then Exit Sub

            ' Promotion and swap navigation state is reset so no later addition is treated as a
            ' promotion child.
            promocion = False
            id_producto_cambio = 0
            id_padre = 0

            If DataGridVenta.RowCount > 0 And DataGridVenta.Enabled = True Then
                MostrarBotonesFamilia(0)
                PanelArticulosGral.Enabled = False
                PanelVentaFinal.BringToFront()
                PanelVentaFinal.Visible = True

                ' In consumo mode the card labels are emptied, the points card is computed, and
                ' the final panel is hidden again before charging straight through
                ' btnCobrar_Click.
                If consumo = True Then
                    lbIDTarjeta.Text = ""
                    lbIDTarjetaPuntosSuc.Text = ""
                    calcularTarjetadePuntos()
                    txtTarjetaPuntos.Enabled = False
                    txtCliente.Focus()
                    PanelVentaFinal.Visible = False
                    PanelArticulosGral.Enabled = True
                    btnCobrar_Click(sender, e)
                Else
                    txtTarjetaPuntos.Enabled = True
                    ' Focus goes to the customer box only when both card labels are filled.
                    ' Otherwise it goes to the card entry box.
                    If Trim(lbIDTarjeta.Text).Length > 0 And Trim(lbIDTarjetaPuntosSuc.Text).Length > 0 Then
                        txtCliente.Focus()
                    Else
                        txtTarjetaPuntos.Focus()
                    End If

                End If
                ' Points are computed in both branches, after the panel state is set.
                GenerarPuntos()
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnPagar_Click()")
        End Try
    End Sub

    Private Sub GenerarPuntos()
        Try
            ' The SQL computes the total × PORCENTAJEPUNTOS / 100. A non-numeric total text makes
            ' CDec throw, and that error is logged.
            Dim puntosGenerados As Decimal = cnx.DevolverCAMPO(Me.Name, "SELECT (PORCENTAJEPUNTOS /100) * " & CDec(txtTotalVenta.Text) & " AS PORCENTAJE FROM configuraciones;")

            ' Rounds to a whole number with Decimal.Round's default to-even rule. For example, 5%
            ' of 250.00 = 12.5, which shows as 12.
            txtPuntosGenerados.Text = Decimal.Round(puntosGenerados, 0)
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "GenerarPuntos")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "GenerarPuntos")
        End Try
    End Sub

    Private Sub btnLimpiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimpiar.Click

        ' Answering No leaves both the sale and the payment data untouched.
        If ShowMessage.ShowMsg("SE LIMPIARÁ LA VENTA", "¿DESEA CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then
            Limpiar(False)
        Else
            Exit Sub
        End If
        ' Payment data is cleared only after the sale itself has been cleared.
        FormPagoVenta.limpiarDatosPago()

    End Sub

End Class
