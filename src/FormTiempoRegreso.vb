' Lists today's delivery trips that have left but not yet come back, and records a driver's
' return. llenaRegresos fills an all-string DataTable from two queries, first delivery sales and
' then at most one special order, and binds it to the grid. btnRegreso_Click gets the driver from
' FormAutorizacionesSimples through the shared IDRepartidor and IDRepartidorSuc, optionally checks
' the fingerprint, and passes each of that driver's rows to actualizarTiempo. actualizarTiempo
' enforces a minimum trip time before it stamps the return and updates the linked call-center
' sale. The formulario field decides which form FormClosing brings back.
Imports MySql.Data.MySqlClient

Public Class FormTiempoRegreso
    ''' <summary>
    ''' Shared connection helper used for every query, update and log call. Several methods call
    ''' Desconecta after reading, so the calls share its connection state.
    ''' </summary>
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    ''' <summary>
    ''' Used only to ask whether the driver's cash amount calls for a withdrawal after returns are
    ''' recorded.
    ''' </summary>
    Dim venta As New ClassVenta

    ''' <summary>
    ''' Fingerprint validator, used only when the LECTOR_HUELLA setting is on.
    ''' </summary>
    Dim huella As New ClassHuella
    Dim valor As Boolean = True
    ''' <summary>
    ''' Name of the form FormClosing reopens. It stays empty when the user leaves through btnSalir
    ''' or Escape, and then nothing is reopened.
    ''' </summary>
    Public formulario As String = ""

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub btnArmados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArmados.Click
        ' Setting formulario before Close lets FormClosing show the order-assembly form again.
        formulario = "FormArmadoPedido"
        Me.Close()
    End Sub

    Private Sub btnSalida_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalida.Click
        ' Setting formulario before Close lets FormClosing reload and show FormTiempos.
        formulario = "FormTiempos"
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid contents from scratch. The setting read below picks the query variant: "0"
    ''' matches users by id and branch, and any other value matches the driver by id only. Errors
    ''' are logged and the grid keeps whatever it showed before.
    ''' </summary>
    Sub llenaRegresos()
        Dim columnBtn As DataGridViewColumn = New DataGridViewTextBoxColumn
        Try
            Dim permisoSalidaRepartidor As String = cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'OPERATIVO COMO REPARTIDOR';")
            ' The table is new on every call, so each Contains check passes and every column is
            ' added. The order of these Add calls sets the column positions that the readers below
            ' and btnRegreso_Click's Cells(n) indexes depend on.
            Dim dtProductos As New DataTable

            If dtProductos.Columns.Contains("id_tiempo") = False Then
                dtProductos.Columns.Add("id_tiempo", Type.GetType("System.String"))
            End If
            If dtProductos.Columns.Contains("FOLIO") = False Then
                dtProductos.Columns.Add("FOLIO", Type.GetType("System.String"))
            End If
            If dtProductos.Columns.Contains("VENTA") = False Then
                dtProductos.Columns.Add("VENTA", Type.GetType("System.String"))
            End If
            If dtProductos.Columns.Contains("CAJERO") = False Then
                dtProductos.Columns.Add("CAJERO", Type.GetType("System.String"))
            End If
            If dtProductos.Columns.Contains("COLONIA") = False Then
                dtProductos.Columns.Add("COLONIA", Type.GetType("System.String"))
            End If
            If dtProductos.Columns.Contains("cp") = False Then
                dtProductos.Columns.Add("cp", Type.GetType("System.String"))
            End If
            If dtProductos.Columns.Contains("STEAMER") = False Then
                dtProductos.Columns.Add("STEAMER", Type.GetType("System.String"))
            End If
            If dtProductos.Columns.Contains("PAQUETE") = False Then
                dtProductos.Columns.Add("PAQUETE", Type.GetType("System.String"))
            End If

            If dtProductos.Columns.Contains("DOMICILIO") = False Then
                dtProductos.Columns.Add("DOMICILIO", Type.GetType("System.String"))
            End If

            If dtProductos.Columns.Contains("id_usuariorepartidor") = False Then
                dtProductos.Columns.Add("id_usuariorepartidor", Type.GetType("System.String"))
            End If
            If dtProductos.Columns.Contains("REPARTIDOR") = False Then
                dtProductos.Columns.Add("REPARTIDOR", Type.GetType("System.String"))
            End If
            If dtProductos.Columns.Contains("HORASALIDA") = False Then
                dtProductos.Columns.Add("HORASALIDA", Type.GetType("System.String"))
            End If
            If dtProductos.Columns.Contains("HORAVUELTA") = False Then
                dtProductos.Columns.Add("HORAVUELTA", Type.GetType("System.String"))
            End If
            ' Filled by the query's 'TIEMPO TRANSCURRIDO' column. Values are added by position,
            ' not by name.
            If dtProductos.Columns.Contains("TIEMPO") = False Then
                dtProductos.Columns.Add("TIEMPO", Type.GetType("System.String"))
            End If
            If dtProductos.Columns.Contains("id_usuariorepartidorsucursal") = False Then
                dtProductos.Columns.Add("id_usuariorepartidorsucursal", Type.GetType("System.String"))
            End If
            If dtProductos.Columns.Contains("BOLSA") = False Then
                dtProductos.Columns.Add("BOLSA", Type.GetType("System.String"))
            End If
            ' Column 16. The readers below pass only 16 values, for columns 0 to 15, so this
            ' column is never filled.
            If dtProductos.Columns.Contains("CONSUMO") = False Then
                dtProductos.Columns.Add("CONSUMO", Type.GetType("System.String"))
            End If

            Dim rowProd As MySql.Data.MySqlClient.MySqlDataReader
            ' Delivery sales. The query keeps sales and trips with status 1, of sale type 2 or of
            ' type 3 with payment type 1 or 2, created today in this branch, assembled (armado=1),
            ' with a departure and no return. For example, a trip that left at 13:40 and is read
            ' at 14:05 shows 00:25:00 elapsed. DOMICILIO uses the app client's name, phone and
            ' v.direccion when the regular client has no name.
            If permisoSalidaRepartidor = "0" Then
                rowProd = cnx.consulta("SELECT id_tiempo, v.id_venta as FOLIO, HORAVENTA as VENTA, uv.nombre as CAJERO, co.nombre as COLONIA, cp, up.nombre as STEAMER, HORAPAQUETE as PAQUETE, " +
                                           " if(c.nombre is null,concat(upper(c2.nombre),' TEL. ',te2.telefono,', ',upper(v.direccion)),concat(upper(c.nombre),' TEL. ',te.telefono,', ',upper(c.CALLE),' #',upper(c.numero),' ', " +
                                           " upper(c.interior),', ',upper(co.nombre),', ',upper(c.detalles))) as 'DOMICILIO', " +
                                           " id_usuariorepartidor, u.nombre as REPARTIDOR,HORASALIDA,HORAVUELTA,TIMEDIFF(CURTIME(),HORASALIDA) as 'TIEMPO TRANSCURRIDO', " +
                                           " id_usuariorepartidorsucursal, T.BOLSA, " +
                                           " /*concat((SELECT group_concat(TRUNCATE(vd.CANTIDAD,0),' ',concat(A.NOMBRE,' ',if((SELECT " +
                                           " group_concat(TRUNCATE(vds.CANTIDAD,0),' ',A.NOMBRE,' ',vds.observacion)  " +
                                           " FROM ventadetalle vd2 " +
                                           " inner join ventadetallesub vds on (vds.id_ventadetalle = vd2.id_ventadetalle and vds.ID_VENTADETALLESUCURSAL = vd2.id_sucursal) " +
                                           " INNER JOIN ARTICULO A ON (A.ID_ARTICULO=vds.ID_ARTICULO) " +
                                           " WHERE vd2.ID_VENTAdetalle=vd.ID_VENTAdetalle AND vd2.ID_SUCURSAL=vd.ID_SUCURSAL and vds.cambio <> 0 GROUP BY vd2.ID_VENTA) " +
                                           " is null,'',concat('(',(SELECT group_concat(TRUNCATE(vds.CANTIDAD,0),' ',A.NOMBRE,' ',vds.observacion) " +
                                           " FROM ventadetalle vd2 " +
                                           " inner join ventadetallesub vds on (vds.id_ventadetalle = vd2.id_ventadetalle and vds.ID_VENTADETALLESUCURSAL = vd2.id_sucursal) " +
                                           " INNER JOIN ARTICULO A ON (A.ID_ARTICULO=vds.ID_ARTICULO) " +
                                           " WHERE vd2.ID_VENTAdetalle=vd.ID_VENTAdetalle AND vd2.ID_SUCURSAL=vd.ID_SUCURSAL and vds.cambio <> 0 GROUP BY vd2.ID_VENTA),')')))) " +
                                           " FROM ventadetalle vd " +
                                           " INNER JOIN ARTICULO A ON (A.ID_ARTICULO=vd.ID_ARTICULO) " +
                                           " WHERE vd.ID_VENTA=v.ID_VENTA AND vd.ID_VENTASUCURSAL=v.ID_SUCURSAL GROUP BY vd.ID_VENTA),if(v.observacion is null or v.observacion='','',concat(' *DETALLES: ',v.observacion)))*/ null as CONSUMO " +
                                           " FROM tiempo t " +
                                           " inner join venta v on (v.id_venta = t.id_venta AND v.id_sucursal = t.id_ventasucursal)  " +
                                           " left join cliente c on (c.id_cliente = v.id_cliente AND v.id_clientesucursal = c.id_sucursal) " +
                                           " left join cliente_app c2 on (c2.id_clienteremoto = v.id_clienteremoto AND v.id_clientesucursal = c2.id_sucursal) " +
                                           " left join telefono te on (te.id_telefono=c.id_telefono AND te.id_sucursal = c.id_telefonosucursal) " +
                                           " left join telefono_app te2 on (te2.id_telefonoremoto=c2.id_telefonoremoto AND te2.id_sucursal = c2.id_telefonosucursal) " +
                                           " left join colonia co on (co.id_colonia=c.id_colonia AND c.id_coloniasucursal = co.id_sucursal) " +
                                           " left join cp on (cp.id_cp = co.id_cp AND cp.id_sucursalalta = co.id_cpsucursal) " +
                                           " inner join usuario uv on (uv.id_usuario=v.id_usuario AND uv.id_sucursal = v.id_usuariosucursal) " +
                                           " left join usuario up on (up.id_usuario=t.id_usuariopaquete AND up.id_sucursal = t.id_usuariopaquetesucursal) " +
                                           " left join usuario u on (u.id_usuario = t.ID_USUARIOREPARTIDOR AND u.id_sucursal = t.id_usuariorepartidorsucursal) " +
                                           " Where v.status=1 and t.status=1 and (v.id_tipoventa =2 or (v.id_tipoventa=3 and v.id_tipopagoventa in (1,2))) " +
                                           " AND date(v.FECHAALTA) = curdate() and v.id_sucursal='" & IDSucursal & "' AND v.armado=1  AND (horasalida is not  null or horasalida <> '')  " +
                                           " AND (horavuelta is null or horavuelta = '') order by v.fechaalta, cp asc;")
            Else
                ' Same as the branch above, except the driver join matches usuario by id only, so
                ' the driver's name is found whatever branch the user belongs to.
                rowProd = cnx.consulta("SELECT id_tiempo, v.id_venta as FOLIO, HORAVENTA as VENTA, uv.nombre as CAJERO, co.nombre as COLONIA, cp, up.nombre as STEAMER, HORAPAQUETE as PAQUETE, " +
                                           " if(c.nombre is null,concat(upper(c2.nombre),' TEL. ',te2.telefono,', ',upper(v.direccion)),concat(upper(c.nombre),' TEL. ',te.telefono,', ',upper(c.CALLE),' #',upper(c.numero),' ', " +
                                           " upper(c.interior),', ',upper(co.nombre),', ',upper(c.detalles))) as 'DOMICILIO', " +
                                           " id_usuariorepartidor, u.nombre as REPARTIDOR,HORASALIDA,HORAVUELTA,TIMEDIFF(CURTIME(),HORASALIDA) as 'TIEMPO TRANSCURRIDO', " +
                                           " id_usuariorepartidorsucursal, T.BOLSA, " +
                                           " /*concat((SELECT group_concat(TRUNCATE(vd.CANTIDAD,0),' ',concat(A.NOMBRE,' ',if((SELECT " +
                                           " group_concat(TRUNCATE(vds.CANTIDAD,0),' ',A.NOMBRE,' ',vds.observacion)  " +
                                           " FROM ventadetalle vd2 " +
                                           " inner join ventadetallesub vds on (vds.id_ventadetalle = vd2.id_ventadetalle and vds.ID_VENTADETALLESUCURSAL = vd2.id_sucursal) " +
                                           " INNER JOIN ARTICULO A ON (A.ID_ARTICULO=vds.ID_ARTICULO) " +
                                           " WHERE vd2.ID_VENTAdetalle=vd.ID_VENTAdetalle AND vd2.ID_SUCURSAL=vd.ID_SUCURSAL and vds.cambio <> 0 GROUP BY vd2.ID_VENTA) " +
                                           " is null,'',concat('(',(SELECT group_concat(TRUNCATE(vds.CANTIDAD,0),' ',A.NOMBRE,' ',vds.observacion) " +
                                           " FROM ventadetalle vd2 " +
                                           " inner join ventadetallesub vds on (vds.id_ventadetalle = vd2.id_ventadetalle and vds.ID_VENTADETALLESUCURSAL = vd2.id_sucursal) " +
                                           " INNER JOIN ARTICULO A ON (A.ID_ARTICULO=vds.ID_ARTICULO) " +
                                           " WHERE vd2.ID_VENTAdetalle=vd.ID_VENTAdetalle AND vd2.ID_SUCURSAL=vd.ID_SUCURSAL and vds.cambio <> 0 GROUP BY vd2.ID_VENTA),')')))) " +
                                           " FROM ventadetalle vd " +
                                           " INNER JOIN ARTICULO A ON (A.ID_ARTICULO=vd.ID_ARTICULO) " +
                                           " WHERE vd.ID_VENTA=v.ID_VENTA AND vd.ID_VENTASUCURSAL=v.ID_SUCURSAL GROUP BY vd.ID_VENTA),if(v.observacion is null or v.observacion='','',concat(' *DETALLES: ',v.observacion)))*/ null as CONSUMO " +
                                           " FROM tiempo t " +
                                           " inner join venta v on (v.id_venta = t.id_venta AND v.id_sucursal = t.id_ventasucursal)  " +
                                           " left join cliente c on (c.id_cliente = v.id_cliente AND v.id_clientesucursal = c.id_sucursal) " +
                                           " left join cliente_app c2 on (c2.id_clienteremoto = v.id_clienteremoto AND v.id_clientesucursal = c2.id_sucursal) " +
                                           " left join telefono te on (te.id_telefono=c.id_telefono AND te.id_sucursal = c.id_telefonosucursal) " +
                                           " left join telefono_app te2 on (te2.id_telefonoremoto=c2.id_telefonoremoto AND te2.id_sucursal = c2.id_telefonosucursal) " +
                                           " left join colonia co on (co.id_colonia=c.id_colonia AND c.id_coloniasucursal = co.id_sucursal) " +
                                           " left join cp on (cp.id_cp = co.id_cp AND cp.id_sucursalalta = co.id_cpsucursal) " +
                                           " inner join usuario uv on (uv.id_usuario=v.id_usuario AND uv.id_sucursal = v.id_usuariosucursal) " +
                                           " left join usuario up on (up.id_usuario=t.id_usuariopaquete AND up.id_sucursal = t.id_usuariopaquetesucursal) " +
                                           " left join usuario u on (u.id_usuario = t.ID_USUARIOREPARTIDOR) " +
                                           " Where v.status=1 and t.status=1 and (v.id_tipoventa =2 or (v.id_tipoventa=3 and v.id_tipopagoventa in (1,2))) " +
                                           " AND date(v.FECHAALTA) = curdate() and v.id_sucursal='" & IDSucursal & "' AND v.armado=1  AND (horasalida is not  null or horasalida <> '')  " +
                                           " AND (horavuelta is null or horavuelta = '') order by v.fechaalta, cp asc;")
            End If

            While rowProd.Read
                dtProductos.Rows.Add(rowProd.GetValue(0), rowProd.GetValue(1), rowProd.GetValue(2), rowProd.GetValue(3), rowProd.GetValue(4), rowProd.GetValue(5), rowProd.GetValue(6), rowProd.GetValue(7), rowProd.GetValue(8), rowProd.GetValue(9), rowProd.GetValue(10), rowProd.GetValue(11), rowProd.GetValue(12), rowProd.GetValue(13), rowProd.GetValue(14), rowProd.GetValue(15))
            End While
            rowProd.Close()
            ' The reader is closed and the connection released before the second query reuses
            ' rowProd.
            cnx.Desconecta()


            ' Special orders. The query adds at most one row, the tiempo row with the highest
            ' id_tiempo among active orders with recordatorio = 2 and no return time. It is not
            ' limited to today or to this branch. Its elapsed time runs from package time to
            ' departure rather than to now. Its literal '1' fills BOLSA.
            If (permisoSalidaRepartidor = "0") Then
                rowProd = cnx.consulta("SELECT ti.id_tiempo, p.id_pedidoespecial AS FOLIO,'-' AS VENTA,'-' AS CAJERO,co.nombre,'CP' AS CP,'PEDIDO ESPECIAL' AS STEAMER,ti.horapaquete, " +
                        " CONCAT(UPPER(CONCAT(c.nombre, ' ', c.apellido)),' TEL.',t.telefono,'. ', UPPER(c.calle),' #',c.numero,' .', UPPER(co.nombre),' ',UPPER(c.detalles)) ,ti.id_usuariorepartidor,CONCAT(u.nombre,' ',u.apellido) AS REPARTIDOR,ti.horasalida,'-' AS HORAVUELTA,TIMEDIFF(ti.horasalida,ti.horapaquete) AS 'TIEMPO TRANSCURRIDO',ti.id_usuariorepartidorsucursal,'1','' as consumo " +
                        "    FROM pedidoespecial p" +
                        " INNER JOIN cliente c ON c.id_cliente = p.id_cliente AND c.id_sucursal = p.id_clientesucursal" +
                        " LEFT JOIN colonia co ON co.id_colonia = c.id_colonia AND co.id_sucursal = c.id_coloniasucursal" +
                        " INNER JOIN telefono t ON t.id_telefono = c.id_telefono" +
                        " INNER JOIN tiempo ti ON ti.id_venta = p.id_pedidoespecial" +
                        " INNER JOIN usuario u ON u.id_usuario = ti.id_usuariorepartidor AND u.id_sucursal = ti.id_usuariorepartidorsucursal" +
                        " WHERE p.recordatorio = 2 AND p.status = 1 AND (ti.horavuelta IS NULL)" +
                        " ORDER BY ti.id_tiempo DESC LIMIT 1;")

            Else
                ' Same as above, with the driver joined on id only.
                rowProd = cnx.consulta("SELECT ti.id_tiempo, p.id_pedidoespecial AS FOLIO,'-' AS VENTA,'-' AS CAJERO,co.nombre,'CP' AS CP,'PEDIDO ESPECIAL' AS STEAMER,ti.horapaquete, " +
                        " CONCAT(UPPER(CONCAT(c.nombre, ' ', c.apellido)),' TEL.',t.telefono,'. ', UPPER(c.calle),' #',c.numero,' .', UPPER(co.nombre),' ',UPPER(c.detalles)) ,ti.id_usuariorepartidor,CONCAT(u.nombre,' ',u.apellido) AS REPARTIDOR,ti.horasalida,'-' AS HORAVUELTA,TIMEDIFF(ti.horasalida,ti.horapaquete) AS 'TIEMPO TRANSCURRIDO',ti.id_usuariorepartidorsucursal,'1','' as consumo " +
                        "    FROM pedidoespecial p" +
                        " INNER JOIN cliente c ON c.id_cliente = p.id_cliente AND c.id_sucursal = p.id_clientesucursal" +
                        " LEFT JOIN colonia co ON co.id_colonia = c.id_colonia AND co.id_sucursal = c.id_coloniasucursal" +
                        " INNER JOIN telefono t ON t.id_telefono = c.id_telefono" +
                        " INNER JOIN tiempo ti ON ti.id_venta = p.id_pedidoespecial" +
                        " INNER JOIN usuario u ON u.id_usuario = ti.id_usuariorepartidor" +
                        " WHERE p.recordatorio = 2 AND p.status = 1 AND (ti.horavuelta IS NULL)" +
                        " ORDER BY ti.id_tiempo DESC LIMIT 1;")
            End If

            While rowProd.Read
                dtProductos.Rows.Add(rowProd.GetValue(0), rowProd.GetValue(1), rowProd.GetValue(2), rowProd.GetValue(3), rowProd.GetValue(4), rowProd.GetValue(5), rowProd.GetValue(6), rowProd.GetValue(7), rowProd.GetValue(8), rowProd.GetValue(9), rowProd.GetValue(10), rowProd.GetValue(11), rowProd.GetValue(12), rowProd.GetValue(13), rowProd.GetValue(14), rowProd.GetValue(15))
            End While
            rowProd.Close()
            cnx.Desconecta()

            ' Binding after both loads means the grid shows delivery sales first, followed by any
            ' special-order row.
            DataGridView1.DataSource = dtProductos
            With DataGridView1

                ' The hidden id columns stay in the table, because btnRegreso_Click still reads
                ' them by index.
                .Columns("id_tiempo").Visible = False
                .Columns("CAJERO").Visible = False
                .Columns("COLONIA").Visible = False
                .Columns("cp").Visible = False
                .Columns("id_usuariorepartidor").Visible = False
                .Columns("id_usuariorepartidorsucursal").Visible = False


                .Columns("HORAVUELTA").Visible = False
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells

                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                .DefaultCellStyle.WrapMode = DataGridViewTriState.[True]

                .RowsDefaultCellStyle.BackColor = Color.LightBlue
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            End With
        Catch ex As Exception
            ' Any failure in either query or in the binding ends up here. The grid keeps its
            ' previous DataSource in that case.
            cnx.Log(ex.Message, Me.Name, "llenaRegresos()")
        End Try
    End Sub

    ''' <summary>
    ''' Records the return of every listed trip that belongs to the identified driver, then may open
    ''' a cash withdrawal for that driver. The grid is reloaded first so the matching uses current
    ''' data.
    ''' </summary>
    Private Sub btnRegreso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegreso.Click
        Dim permisoSalidaRepartidor As String
        Dim idTipoVenta As String = ""
        Try
            permisoSalidaRepartidor = cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'OPERATIVO COMO REPARTIDOR';")
            llenaRegresos()
            If (DataGridView1.RowCount > 0) Then
                ' The shared ids are zeroed before the dialog. If both are still 0 afterwards, the
                ' dialog was left without choosing a driver.
                IDRepartidor = 0
                IDRepartidorSuc = 0
                FormAutorizacionesSimples.opcion = "REPARTIDOR"
                If FormAutorizacionesSimples.Visible = False Then
                    FormAutorizacionesSimples.ShowDialog()
                End If

                If IDRepartidor = 0 And IDRepartidorSuc = 0 Then
                    Exit Sub
                End If
                '////////////////////////huella
                If cnx.devolverRegistro(Me.Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;") And IDRepartidor <> 202 Then
                    If (huella.validarHuella(CStr(IDRepartidor), CStr(IDRepartidorSuc)) = False) Then
                        Exit Sub
                    End If
                End If

                ' Rows are walked from the last to the first so that RemoveAt does not shift rows
                ' still to be visited. Cells 9 and 14 are id_usuariorepartidor and
                ' id_usuariorepartidorsucursal, and cells 0 and 1 are id_tiempo and FOLIO.
                For index As Integer = Me.DataGridView1.Rows.Count - 1 To 0 Step -1 'hago el recorrido de las filas
                    If DataGridView1.Rows(index).Cells(9).Value = IDRepartidor And DataGridView1.Rows(index).Cells(14).Value = IDRepartidorSuc Then
                        actualizarTiempo(CInt(Me.DataGridView1.Rows(index).Cells(0).Value), CInt(Me.DataGridView1.Rows(index).Cells(1).Value))
                        ' The row is removed even when actualizarTiempo refuses the return because
                        ' too little time has passed. The reload at the end shows that trip again,
                        ' because it still has no horavuelta.
                        DataGridView1.Rows.RemoveAt(index)
                    End If
                Next

                ' Picks the first active sale type flagged as home delivery, to pass to the
                ' withdrawal alert.
                idTipoVenta = cnx.DevolverCAMPO("FormTiempoRegreso", "SELECT id_tipoventa FROM tipoventa where domicilio=1 and status=1 limit 0,1;")

                If permisoSalidaRepartidor = "0" Then
                    ' Reads the driver's current cash balance (the caja field) into the shared
                    ' monto_repartidor. The "0" setting also filters by the driver's branch.
                    monto_repartidor = CDec(cnx.DevolverCAMPO(Me.Name, "select caja from usuario where id_usuario='" & IDRepartidor & "' and id_sucursal='" & IDRepartidorSuc & "' and status=1 limit 0,1;"))
                Else
                    monto_repartidor = CDec(cnx.DevolverCAMPO(Me.Name, "select caja from usuario where id_usuario='" & IDRepartidor & "'  and status=1 limit 0,1;"))
                End If

                ' When the alert returns True, the withdrawal form opens prefilled with the
                ' driver's name, ids and full balance. The form's fields are set before ShowDialog
                ' so they are in place when it appears.
                If venta.AlertaRetiroRepartidor(monto_repartidor, idTipoVenta, 1) Then

                    If (permisoSalidaRepartidor = "0") Then
                        FormCajaRetiro.user = cnx.DevolverCAMPO(Me.Name, "select nombre from usuario where id_usuario='" & IDRepartidor & "'  and id_sucursal='" & IDRepartidorSuc & "' AND STATUS=1 LIMIT 0,1;")
                    Else
                        FormCajaRetiro.user = cnx.DevolverCAMPO(Me.Name, "select nombre from usuario where id_usuario='" & IDRepartidor & "'  AND STATUS=1 LIMIT 0,1;")
                    End If

                    FormCajaRetiro.Regreso = 1
                    FormCajaRetiro.tipoVenta = "TELSINVALIDAR"
                    FormCajaRetiro.txtCantidadRetiro.Text = CStr(monto_repartidor)
                    If FormCajaRetiro.Visible = False Then
                        FormCajaRetiro.lbIDUsuario.Text = CStr(IDRepartidor)
                        FormCajaRetiro.lbIDUsuarioSucursal.Text = CStr(IDRepartidorSuc)
                        FormCajaRetiro.ShowDialog()
                    End If
                End If

            End If
            ' Runs on every path that does not exit early, so the grid shows the trips still
            ' pending. The shared driver ids are then cleared for the next return.
            llenaRegresos()
            IDRepartidor = 0
            IDRepartidorSuc = 0
        Catch ex As Exception
            ' On error the connection is released before logging, so a reader left open by a
            ' failed step does not hold it.
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "btnRegreso_Click()")
        End Try
    End Sub

    ''' <summary>
    ''' Stamps the return time on one tiempo row, but only after the configured minimum number of
    ''' minutes since departure. It relies on IDRepartidor having been set by btnRegreso_Click,
    ''' because the lookup and the update both filter on it.
    ''' </summary>
    Sub actualizarTiempo(idTiempo As Integer, folio As Integer)
        Try
            Dim tiempo_regreso As String = "0"
            Dim tiempo_transcurrido As String = "0"

            tiempo_regreso = cnx.DevolverCAMPO(Me.Name, "SELECT valor FROM configuracionesauditoria WHERE configuracion = 'TIEMPO REGRESO REPARTIDOR';")
            ' Whole minutes since departure. For example, 7 min 59 s gives 479 s, and 479 DIV 60 =
            ' 7.
            tiempo_transcurrido = cnx.DevolverCAMPO(Me.Name, "SELECT (TIME_TO_SEC(TIMEDIFF(CURTIME(), horasalida)) DIV 60) AS DIFERENCIA_MINUTOS FROM tiempo WHERE ID_USUARIOREPARTIDOR='" & IDRepartidor & "'   AND id_sucursal='" & IDSucursal & "' AND status=1 AND id_tiempo='" & idTiempo & "';")
            ' For example, with TIEMPO REGRESO REPARTIDOR = 10 and 7 minutes elapsed, the message
            ' asks for 3 more minutes and no update is made. If either value does not convert to
            ' an integer, CInt throws and the Catch logs it, again with no update.
            If CInt(tiempo_transcurrido) < CInt(tiempo_regreso) Then
                ShowMessage.ShowMsg("Se Necesita esperar " & CInt(tiempo_regreso) - CInt(tiempo_transcurrido) & " minuto(s) para dar regreso al Folio: " & folio, ShowMsgImage.Alert)
                Exit Sub
            End If

            ' Stamps horavuelta only on the row whose id, driver, branch and active status all
            ' match. The call-center update that follows uses the same id_tiempo.
            cnx.manipuladorDatos(" UPDATE tiempo SET horavuelta=curtime() WHERE ID_USUARIOREPARTIDOR='" & IDRepartidor & "'   AND id_sucursal='" & IDSucursal & "' AND status=1 AND id_tiempo='" & idTiempo & "';", False)
            actualizaStatusVentaCallCenterFinalizada(idTiempo, IDSucursal)
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "actualizarTiempo()")
        End Try
    End Sub

    ''' <summary>
    ''' Marks the call-center temporary sale linked to this trip as finished (status 3). The update
    ''' applies only when that sale is at status 2 and already collected. It returns False only if
    ''' the update throws. actualizarTiempo ignores the result.
    ''' </summary>
    Public Function actualizaStatusVentaCallCenterFinalizada(idTiempo As Integer, idSucursal As Integer)
        'Function created for the call center
        Try
            cnx.manipuladorDatos("update tiempo ti inner join ventatmp v on (v.id_tabla=ti.id_venta and v.id_tablasucursal=ti.id_ventasucursal) set v.status=3, v.detalle='VENTA REALIZADA', v.actualizacion=now(), v.ID_SUCURSALACTUALIZA='" & idSucursal & "' where ti.id_tiempo='" & idTiempo & "' and ti.id_sucursal='" & idSucursal & "' and v.status=2 AND V.COBRADO=1;", False)
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    Private Sub FormTiempoRegreso_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            btnSalir_Click(sender, e)
        ElseIf e.KeyCode = Keys.S Then
            btnSalida.PerformClick()
        ElseIf e.KeyCode = Keys.B Then
            btnArmados.PerformClick()
        ElseIf e.KeyCode = Keys.R Then
            btnRegreso.PerformClick()
        End If

        If (e.KeyCode = Keys.I) And (e.Modifiers = Keys.Control) Then
            btnIncidencias.PerformClick()
            e.Handled = True
        End If
        If e.KeyCode = Keys.F5 Then
            llenaRegresos()
        End If
    End Sub

    ''' <summary>
    ''' Shown fires on the form's first display, so the list loads once the form is on screen.
    ''' </summary>
    Private Sub FormTiempoRegreso_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        llenaRegresos()
    End Sub

    ''' <summary>
    ''' Commits an edit as soon as the current cell becomes dirty, so the new value reaches the
    ''' bound DataTable without the user leaving the cell.
    ''' </summary>
    Private Sub DataGridView1_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.CurrentCellDirtyStateChanged
        Try
            If DataGridView1.IsCurrentCellDirty Then
                DataGridView1.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        Catch x As MySqlException
            cnx.Log(x.Message, Me.Name, "DataGridView1_CurrentCellDirtyStateChanged")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataGridView1_CurrentCellDirtyStateChanged")
        End Try
    End Sub

    Private Sub btnRefrescar_Click(sender As Object, e As EventArgs) Handles btnRefrescar.Click
        Try
            llenaRegresos()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnRefrescar_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Brings back the form named by formulario. FormTiempos has its gridSalidas rows cleared
    ''' before llenadoRegistros reloads them, so rows are not duplicated. FormArmadoPedido gets
    ''' Timer1 re-enabled before it is shown.
    ''' </summary>
    Private Sub FormTiempoRegreso_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Select Case formulario
            Case "FormTiempos"
                FormTiempos.gridSalidas.Rows.Clear()
                FormTiempos.llenadoRegistros()
                FormTiempos.Show()
            Case "FormArmadoPedido"
                FormArmadoPedido.Timer1.Enabled = True
                FormArmadoPedido.Show()
        End Select
    End Sub

    ''' <summary>
    ''' Incidents are handled in a modal dialog. The list is reloaded afterwards, because recorded
    ''' incidents may change which trips are still pending.
    ''' </summary>
    Private Sub btnIncidencias_Click(sender As Object, e As EventArgs) Handles btnIncidencias.Click
        Try
            FormIncidenciasReparto.ShowDialog()
            llenaRegresos()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnIncidencias_Click")
        End Try
    End Sub
End Class
