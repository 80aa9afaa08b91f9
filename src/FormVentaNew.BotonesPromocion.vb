' Builds the sale screen's promotion and swap buttons from database queries, and handles its
' keyboard shortcuts, the switch to pending sales and the adding of named consumptions.
' CrearBotonesPromocion picks one of five queries from its arguments. It fills the form-level
' arrays BotonArticulo and BotonImagen one row at a time, then passes them to
' MostrarBotonesArticulos, or falls back to MostrarBotonesFamilia when nothing matches. The key
' handler sends keys to the button handlers in this class. btnAgregaConsumo_Click reads id_padre
' and the form-level promocion flag that CrearBotonesPromocion sets, and resets id_padre after
' use.
Imports MySql.Data.MySqlClient
Imports DevComponents.DotNetBar
Imports Gma.QrCodeNet.Encoding.Windows.Render
Imports System.Drawing.Imaging
Imports DPFP
Imports DPFP.Verification
Imports DPFP.Capture
Imports System.Threading


Partial Public Class FormVentaNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in promotion mode when id_articulo_depende is 0 and in swap mode otherwise. Every row
    ''' read is appended with ReDim Preserve. VB can only grow the last dimension of a preserved
    ''' array, so BotonArticulo keeps its four fields in the first dimension and the button count in
    ''' the last.
    ''' </summary>
    Private Sub CrearBotonesPromocion(Optional ByVal id_articulo As Integer = 0, Optional ByVal especial As Boolean = False, Optional ByVal id_promocion As Integer = 0, Optional ByVal cambio As Boolean = False, Optional ByVal id_articulo_depende As Integer = 0)
        Dim contBotones As Integer = 0
        Dim filtro As String = ""
        Dim paraFor As Boolean = False


        '2019-02-08
        Dim id_a_buscar As Integer
        ' Chooses the article passed on to MostrarBotonesArticulos at the end. For example,
        ' id_articulo 5 with id_articulo_depende 12 passes 12, and id_articulo 5 with
        ' id_articulo_depende 0 passes 5.
        If id_articulo_depende = 0 Then
            id_a_buscar = id_articulo
        Else
            id_a_buscar = id_articulo_depende
        End If

        Try
            lbTitulo.Text = "ARTÍCULOS DE PROMOCIÓN"

            ' Clears the panel and drops both arrays so no buttons from an earlier call remain.
            ' The first ReDim Preserve below then creates new arrays from Nothing.
            funciones.LiberarControles(panelArticulos)
            BotonArticulo = Nothing
            BotonImagen = Nothing

            ' With a card number entered, the linked-article test becomes "(ligadoarticulo = 1 or
            ' p.solotarjeta=1)", so card-only promotions are also listed. Without one it stays
            ' "(ligadoarticulo = 1)".
            If num_tarjeta <> "0" Then
                filtro = " or p.solotarjeta=1"
            Else
                filtro = ""
            End If

            Dim dr As MySqlDataReader
            If id_articulo_depende = 0 Then


                ' Tells the read loop that the rows have the promotion column layout: column 3
                ' holds especial, column 5 holds aplicahora, columns 6 and 7 hold the hours, and
                ' column 8 holds cantidadxticket.
                paraFor = True
                ' Lists the general promotions. Both halves of the UNION ALL require the current
                ' date within the validity range and an active promotion at this branch. The sale
                ' total must reach compraminima. If the promotion has article rules, one of its
                ' articles must be in ArregloIdArticulo. If days are set, today's weekday must be
                ' one of them. MOSTDOM must be 0, 1 or 4. The first half takes promotions without
                ' an hour window, and the second takes those whose window contains the current
                ' time.
                If id_articulo = 0 And id_promocion = 0 Then
                    dr = cnx.consulta("SELECT p.id_promocion,p.nombre,p.imagen,p.especial,p.cantidadespecial,p.aplicahora,p.horainicio,p.horafin,p.cantidadxticket
FROM promocion p
INNER JOIN promocionsucursal ps ON (p.id_promocion = ps.id_promocion)
LEFT JOIN promocionaplica pa ON (pa.ID_PROMOCION = p.ID_PROMOCION)
LEFT JOIN promociondias pd ON (pd.ID_PROMOCION = p.ID_PROMOCION AND pd.STATUS = 1)
WHERE (CURDATE() BETWEEN p.FECHAINICIO AND p.FECHAFIN)
AND p.status = 1 AND ps.status = 1 AND ps.id_sucursal = '" & IDSucursal & "' AND '" & CDec(txtTotalVenta.Text) & "' >= p.compraminima
AND IF(pa.ID_ARTICULO IS NULL,1,pa.ID_ARTICULO IN (" & ArregloIdArticulo & ")) = 1 AND (ligadoarticulo = 1" & filtro & ")
AND IF(pd.ID_DIA IS NULL,1,pd.ID_DIA = DAYOFWEEK(NOW())) = 1
AND aplicahora = 0 AND (p.MOSTDOM = 0 OR p.MOSTDOM = 1 OR p.MOSTDOM = 4)
 GROUP BY p.id_promocion
UNION ALL
SELECT p.id_promocion,p.nombre,p.imagen,p.especial,p.cantidadespecial,p.aplicahora,p.horainicio,p.horafin,p.cantidadxticket
FROM promocion p
INNER JOIN promocionsucursal ps ON (p.id_promocion = ps.id_promocion)
LEFT JOIN promocionaplica pa ON (pa.ID_PROMOCION = p.ID_PROMOCION)
LEFT JOIN promociondias pd ON (pd.ID_PROMOCION = p.ID_PROMOCION AND pd.STATUS = 1)
WHERE (CURDATE() BETWEEN p.FECHAINICIO AND p.FECHAFIN)
AND p.status = 1 AND ps.status = 1 AND ps.id_sucursal = '" & IDSucursal & "' AND '" & CDec(txtTotalVenta.Text) & "' >= p.compraminima
AND IF(pa.ID_ARTICULO IS NULL,1,pa.ID_ARTICULO IN (" & ArregloIdArticulo & ")) = 1 AND (ligadoarticulo = 1" & filtro & ")
AND IF(pd.ID_DIA IS NULL,1,pd.ID_DIA = DAYOFWEEK(NOW())) = 1
AND aplicahora = 1 AND TIME(NOW()) >= TIME(p.horainicio) AND TIME(NOW()) <= TIME(p.horafin) AND (p.MOSTDOM = 0 OR p.MOSTDOM = 1 OR p.MOSTDOM = 4)
 GROUP BY p.id_promocion;")
                ElseIf id_promocion > 0 And especial = True Then

                    ' Marks that a promotion is being built. btnAgregaConsumo_Click passes this
                    ' flag to the grid search functions.
                    promocion = True
                    ' Lists the detail articles of the single special promotion id_promocion. Here
                    ' column 0 is an article id, not a promotion id. The UNION is wrapped as the
                    ' derived table T so that both halves return the same column list.
                    dr = cnx.consulta("SELECT ID_ARTICULO,nombre,imagen,especial,cantidadespecial,aplicahora,horainicio,horafin,cantidadxticket
FROM (
SELECT pd.ID_ARTICULO,IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE) as NOMBRE,p.imagen,p.especial,p.cantidadespecial,p.aplicahora,p.horainicio,p.horafin,p.cantidadxticket
FROM promocion p
INNER JOIN promocionsucursal ps ON (p.id_promocion = ps.id_promocion)
INNER JOIN promociondetalle pd ON (pd.id_promocion = p.id_promocion)
INNER JOIN articulo a ON (a.id_articulo = pd.id_articulo)
LEFT JOIN promociondias pds ON (pds.ID_PROMOCION = p.ID_PROMOCION AND pds.STATUS = 1)
WHERE (CURDATE() BETWEEN p.FECHAINICIO AND p.FECHAFIN)
AND p.status = 1 AND pd.status = 1 AND ps.status = 1 AND ps.id_sucursal = '" & IDSucursal & "' 
AND IF(pds.ID_DIA IS NULL,1,pds.ID_DIA = DAYOFWEEK(NOW())) = 1 AND (p.MOSTDOM = 0 OR p.MOSTDOM = 1 OR p.MOSTDOM = 4)
AND '" & CDec(txtTotalVenta.Text) & "' >= p.compraminima AND aplicahora = 0 AND p.id_promocion = " & id_promocion & "
UNION ALL
SELECT pd.ID_ARTICULO,IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE) as NOMBRE,p.imagen,p.especial,p.cantidadespecial,p.aplicahora,p.horainicio,p.horafin,p.cantidadxticket
FROM promocion p
INNER JOIN promocionsucursal ps ON (p.id_promocion = ps.id_promocion)
INNER JOIN promociondetalle pd ON (pd.id_promocion = p.id_promocion)
INNER JOIN articulo a ON (a.id_articulo = pd.id_articulo)
LEFT JOIN promociondias pds ON (pds.ID_PROMOCION = p.ID_PROMOCION AND pds.STATUS = 1)
WHERE (CURDATE() BETWEEN p.FECHAINICIO AND p.FECHAFIN)
AND p.status = 1 AND pd.status = 1 AND ps.status = 1 AND ps.id_sucursal = '" & IDSucursal & "' 
AND '" & CDec(txtTotalVenta.Text) & "' >= p.compraminima AND aplicahora = 1
AND IF(pds.ID_DIA IS NULL,1,pds.ID_DIA = DAYOFWEEK(NOW())) = 1 AND (p.MOSTDOM = 0 OR p.MOSTDOM = 1 OR p.MOSTDOM = 4)
AND TIME(NOW()) >= TIME(horainicio) AND TIME(NOW()) <= TIME(horafin) AND p.id_promocion = " & id_promocion & "
)T;")

                Else


                    promocion = True
                    ' Lists promotions attached to the given article (ligadoarticulo=0 and
                    ' pa.id_articulo = id_articulo). This query has no hour condition, so for rows
                    ' with aplicahora = 1 the read loop applies the hour window itself.
                    dr = cnx.consulta(" SELECT p.id_promocion, p.nombre, p.imagen, p.especial, p.cantidadespecial, " &
                                   "aplicahora, horainicio, horafin, p.cantidadxticket " &
                                   "FROM promocion p  " &
                                   " INNER JOIN promocionsucursal ps ON (p.id_promocion = ps.id_promocion) " &
                                   " INNER JOIN promociondetalle pd on (pd.id_promocion = p.id_promocion) " &
                                   " left join promocionaplica pa on (pa.ID_PROMOCION = p.ID_PROMOCION) " &
                                   " LEFT JOIN promociondias pds ON (pds.ID_PROMOCION = p.ID_PROMOCION AND pds.STATUS = 1) " &
                                   " WHERE (curdate() BETWEEN p.FECHAINICIO AND p.FECHAFIN) AND p.status=1 " &
                                   " AND ps.status=1 AND ps.id_sucursal='" & IDSucursal & "' " &
                                   " AND '" & CDec(txtTotalVenta.Text) & "' >= p.compraminima AND if(pa.ID_ARTICULO IS NULL, 1, pa.ID_ARTICULO IN (" & ArregloIdArticulo & ")) = 1" &
                                   " AND pa.status = 1 " &
                                   " AND pa.id_articulo ='" & id_articulo & "' AND ligadoarticulo=0 " &
                                   " AND IF(pds.ID_DIA IS NULL,1,pds.ID_DIA = DAYOFWEEK(NOW())) = 1 AND (p.MOSTDOM = 0 OR p.MOSTDOM = 1 OR p.MOSTDOM = 4) " &
                                   " GROUP BY p.id_promocion;")
                End If


            Else

                ' Swap mode: the buttons offer articles that can replace id_articulo inside the
                ' composite article id_articulo_depende.
                lbTitulo.Text = "PRODUCTOS POR LOS QUE SE PUEDE CAMBIAR EL ARTÍCULO"

                ' With cambio set, the only candidate is the article itself, and only if it is
                ' active and is either for sale or allowed for swaps.
                If cambio Then

                    dr = cnx.consulta("select ID_ARTICULO, IFNULL(DESCRIPCION_TICKET, NOMBRE) as NOMBRE, imagen, precioventa, puntos " &
                                   " from articulo where status=1 AND ID_ARTICULO='" & id_articulo & "' AND (venta = 1 OR PARACAMBIO = 1);")
                Else
                    ' Otherwise the candidates are the active alternatives listed in
                    ' compuestodetallecambio for this component within the composite.
                    dr = cnx.consulta("select cdc.ID_ARTICULO, IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE) as NOMBRE, a.imagen, cd.ID_ARTICULO, a.PUNTOS " &
                                   "from compuestodetalle cd inner join compuestodetallecambio cdc on (cd.id_compuestodetalle = cdc.ID_COMPUESTODETALLE) " &
                                   "inner join articulo a on (a.id_articulo = cdc.id_articulo) " &
                                   "where cd.id_articulo=" & id_articulo & " AND CD.ID_ARTICULOCOMPUESTO=" & id_articulo_depende & " AND cdc.status=1 AND (a.venta = 1 OR a.PARACAMBIO = 1) AND a.status=1;")

                End If

            End If

            If dr.HasRows Then

                While dr.Read

                    If paraFor = True Then


                        ' Column 5 is aplicahora. Rows with an hour window are checked again
                        ' against the local clock.
                        If dr.GetValue(5) = 1 Then

                            ' Keeps only the hour and minute of each bound. For example, a horafin
                            ' of 18:45:30 becomes 18:45, so a sale at 18:45:10 falls outside the
                            ' window and that row gets no button.
                            Dim hInicio As TimeSpan = TimeSpan.Parse(Date.Parse(dr.GetValue(6)).Hour.ToString & ":" & Date.Parse(dr.GetValue(6)).Minute.ToString)
                            Dim hFin As TimeSpan = TimeSpan.Parse(Date.Parse(dr.GetValue(7)).Hour.ToString & ":" & Date.Parse(dr.GetValue(7)).Minute.ToString)

                            If Now.TimeOfDay >= hInicio And Now.TimeOfDay <= hFin Then

                                ' Each button stores the id in slot 0, the name in slot 1, the
                                ' especial flag in slot 2 and cantidadxticket in slot 3. The image
                                ' sits at the same index in BotonImagen.
                                ReDim Preserve BotonArticulo(3, contBotones)
                                ReDim Preserve BotonImagen(contBotones)
                                BotonArticulo(0, contBotones) = dr.GetValue(0)
                                BotonArticulo(1, contBotones) = dr.GetValue(1)
                                BotonArticulo(2, contBotones) = dr.GetValue(3)
                                BotonArticulo(3, contBotones) = dr.GetValue(8)

                                ' Overwritten on every accepted row, so the especial value passed
                                ' to MostrarBotonesArticulos comes from the last row kept.
                                especial = dr.GetValue(3)

                                ' A NULL image column leaves the button without a picture instead
                                ' of failing the byte conversion.
                                If dr.GetValue(2) IsNot DBNull.Value Then

                                    Dim bytes As Byte()
                                    bytes = dr.GetValue(2)
                                    BotonImagen(contBotones) = funciones.Bytes_Imagen(bytes)

                                Else
                                    BotonImagen(contBotones) = Nothing
                                End If
                                contBotones = contBotones + 1

                            End If
                        Else
                            ' Rows with no hour window are added with no time check. The steps
                            ' match the branch above.
                            ReDim Preserve BotonArticulo(3, contBotones)
                            ReDim Preserve BotonImagen(contBotones)
                            BotonArticulo(0, contBotones) = dr.GetValue(0)
                            BotonArticulo(1, contBotones) = dr.GetValue(1)
                            BotonArticulo(2, contBotones) = dr.GetValue(3)
                            BotonArticulo(3, contBotones) = dr.GetValue(8)

                            especial = dr.GetValue(3)

                            If dr.GetValue(2) IsNot DBNull.Value Then

                                Dim bytes As Byte()
                                bytes = dr.GetValue(2)
                                BotonImagen(contBotones) = funciones.Bytes_Imagen(bytes)

                            Else
                                BotonImagen(contBotones) = Nothing
                            End If
                            contBotones = contBotones + 1

                        End If

                    Else

                        ' Swap rows have a different column layout, so slot 2 takes the caller's
                        ' especial argument and slot 3 is left empty.
                        ReDim Preserve BotonArticulo(3, contBotones)
                        ReDim Preserve BotonImagen(contBotones)
                        BotonArticulo(0, contBotones) = dr.GetValue(0)
                        BotonArticulo(1, contBotones) = dr.GetValue(1)
                        BotonArticulo(2, contBotones) = especial

                        If dr.GetValue(2) IsNot DBNull.Value Then

                            Dim bytes As Byte()
                            bytes = dr.GetValue(2)
                            BotonImagen(contBotones) = funciones.Bytes_Imagen(bytes)

                        Else
                            BotonImagen(contBotones) = Nothing
                        End If
                        contBotones = contBotones + 1

                    End If

                End While

            Else
                ' An empty result shows the family buttons instead. If rows exist but the hour
                ' check rejects every one, contBotones stays 0 and neither set of buttons is
                ' shown.
                MostrarBotonesFamilia(0)
            End If

            ' The reader is closed and the connection released before the buttons are drawn.
            dr.Close()
            cnx.Desconecta()

            ' Only draws when at least one row was kept, passing True, the especial value and the
            ' article chosen at the top.
            If contBotones > 0 Then
                MostrarBotonesArticulos(0, True, especial, id_a_buscar)
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Name, "CrearBotonesPromociones")
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "CrearBotonesPromociones")
        End Try
    End Sub

    ''' <summary>
    ''' Form-level shortcuts. The Escape, F5, F8 and Alt+F4 checks run one after another, so one key
    ''' press can only match the one its code fits.
    ''' </summary>
    Private Sub FormVenta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try

            If e.KeyCode = Keys.F9 Then
                ' F9 opens the loan option only when that menu item is enabled for the user. It
                ' then exits, so no other key check runs for this press.
                If FormPrincipal.TSPrestamo.Enabled = True Then ''CONDICION AGREGADA PARA EVALUAR FUNCIONES DEL USUARIO - 2019-01-16 
                    FormPrincipal.TSPrestamo.PerformClick()
                    e.Handled = True
                    Exit Sub
                End If
            End If
            If e.KeyCode = Keys.Escape Then
                ' Escape closes the first visible overlay in this order: points lookup, final sale
                ' panel, consumption prompt, courtesies. Only when none is open does it close the
                ' form, asking first if the sale grid has rows.
                If panelConsultaPuntos.Visible = True Then
                    cerrarConsultaPuntos_Click(sender, e)
                ElseIf PanelVentaFinal.Visible = True Then

                    btnVolver_Click(sender, e)
                ElseIf PanelPideConsumo.Visible = True Then
                    mostrarOcultarPanelConsumo(0, 0, Nothing, False)
                ElseIf panelCortesias.Visible = True Then
                    imgCerrarCortesia_Click(sender, e)
                ElseIf DataGridVenta.RowCount > 0 Then
                    If ShowMessage.ShowMsg("SE BORRARÁ LA VENTA QUE ESTA EN PROCESO", "¿DESEA CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then
                        Close()
                    End If
                Else
                    Close()
                End If
            End If

            If e.KeyCode = Keys.F5 Then
                btnPagar_Click(sender, e)
            End If
            If e.KeyCode = Keys.F8 Then
                btnPendientes_Click(sender, e)
            End If
            ' Alt+F4 releases and removes all controls before closing. e.Handled is set whether or
            ' not the user confirms, so declining keeps the form open.
            If e.KeyCode = Keys.F4 And e.Modifiers = Keys.Alt Then
                If DataGridVenta.RowCount > 0 Then
                    If ShowMessage.ShowMsg("SE BORRARÁ LA VENTA EN PROCESO", "¿DESEA CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then
                        funciones.LiberarControles(Me)
                        Me.Controls.Clear()
                        Me.Close()
                        e.Handled = True
                    Else
                        e.Handled = True
                    End If
                Else
                    funciones.LiberarControles(Me)
                    Me.Controls.Clear()
                    Me.Close()
                    e.Handled = True
                End If
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Name, "FormVenta_KeyDown")
        End Try
    End Sub

    ''' <summary>
    ''' Switches to the pending-sales panel. A sale in progress is discarded only after the user
    ''' confirms, and answering No leaves everything unchanged.
    ''' </summary>
    Private Sub btnPendientes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPendientes.Click

        If DataGridVenta.RowCount > 0 Then

            If ShowMessage.ShowMsg("SE BORRARÁ LA VENTA QUE ESTA EN PROCESO", "¿DESEA CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then 'SI SE ACEPTA PUEDE PASAR A VENTAS PENDIENTES, SINO SE TERMINA EL METODO
            Else : Exit Sub

            End If

        End If

        ' Clears the payment form and the current sale before the pending list is shown over it.
        FormPagoVenta.limpiarDatosPago()
        Limpiar(True)
        If PanelVentaFinal.Visible = True Then
            PanelVentaFinal.Visible = False
        End If

        PanelVentasPendientes.BringToFront()
        PanelVentasPendientes.Visible = True

        With ventas
            .formulario = Name
            ' The timer is stopped while the buttons are built and the rows are updated, so
            ' timerPendientes cannot fire partway through, and it restarts afterwards.
            timerPendientes.Stop()
            .CrearBotonesVentasPendientes(panelMuestraVentasPendientes, Name, DataGridVenta)
            ' Marks today's active, not-yet-received temporary sales sent by this branch as
            ' received, and records the time, branch and user. Rows from other dates or already
            ' received are left alone.
            cnx.manipuladorDatos(" UPDATE VENTATMP SET RECIBIDO=1, ACTUALIZACION=NOW(), ID_SUCURSALACTUALIZA='" & IDSucursal & "', " &
                             " ID_USUARIO='" & IDUsuario & "', ID_USUARIOSUCURSAL='" & IDUsuarioSuc & "' " &
                             " WHERE ID_SUCURSALENVIA='" & IDSucursal & "' AND  DATE(FECHAALTA)='" & funciones.ConvertirFechaaMysql(fecha) & "' AND STATUS=1 AND RECIBIDO=0;", False)
            timerPendientes.Start()
        End With


    End Sub

    Private Sub btnCerrarCaja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrarCaja.Click

        ' When fnValidaVtatmpNoTeBajes returns True nothing happens. Otherwise
        ' FormPedidosEspeciales is shown.
        If fnValidaVtatmpNoTeBajes() Then
        Else
            FormPedidosEspeciales.Show()
        End If

    End Sub


    Private Sub txtCliente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCliente.KeyPress
        ' Filters the typed key with the shared helpers: Tab handling, no quote characters and
        ' letters only.
        funciones.TAB(e)
        funciones.SinComillas(txtCliente.Text, e)
        funciones.SoloLetras(e)
    End Sub

    Private Sub txtNumTarjeta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumTarjeta.KeyPress
        funciones.TAB(e)
        funciones.SoloNumeros(e)
    End Sub

    ''' <summary>
    ''' Adds an article with a consumption name. A blank name keeps the prompt open and moves focus
    ''' back to the field.
    ''' </summary>
    Private Sub btnAgregaConsumo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregaConsumo.Click
        Try
            If Trim(txtNombreConsumo.Text) <> "" Then
                NombreConsumo = txtNombreConsumo.Text
                ' With id_padre 0 the article is looked up by name in the sale grid. Otherwise it
                ' is looked up inside the promotion whose rows depend on id_padre.
                If id_padre = 0 Then
                    If funciones.BuscarTextoGridVenta(lbArticulo.Text, "ARTICULO", Nothing, 0, DataGridVenta, promocion) = False Then
                        AgregaArticuloyCompuesto(lbIDArticulo.Text, 0, 1, False, False)
                    Else
                        ' An existing row gains one unit, and the new name is appended to column
                        ' 13. For example, a value of "X" becomes "X, Y" when "Y" is added.
                        AumentaDisminuyeCantidad(1, True)
                        DataGridVenta.Item(13, DataGridVenta.CurrentRow.Index).Value = DataGridVenta.Item(13, DataGridVenta.CurrentRow.Index).Value & ", " & Trim(txtNombreConsumo.Text)
                    End If
                Else
                    If funciones.BuscarPromocion(lbArticulo.Text, "ARTICULO", "id_depende", id_padre, DataGridVenta, promocion) = False Then
                        AgregaArticuloyCompuesto(lbIDArticulo.Text, 0, 1, False, False)
                    Else
                        AumentaDisminuyeCantidad(1, True)
                        DataGridVenta.Item(13, DataGridVenta.CurrentRow.Index).Value = DataGridVenta.Item(13, DataGridVenta.CurrentRow.Index).Value & ", " & Trim(txtNombreConsumo.Text)
                    End If
                End If
                ' Reset after each add so the next consumption is not attached to the same parent.
                id_padre = 0

                btnConsumos_Click(sender, e)
                mostrarOcultarPanelConsumo(0, 0, Nothing, False)

                ' Totals and row colours are refreshed after the grid changes.
                CalcularTotalVenta()
                ventas.colorearGrid("cantidad", DataGridVenta)
            Else
                txtNombreConsumo.Focus()
                ShowMessage.ShowMsg("EL CAMPO ES REQUERIDO: NOMBRE", ShowMsgImage.Alert)
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Name, "btnAgregaConsumo_Click()")
        End Try
    End Sub

End Class
