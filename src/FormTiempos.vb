' Lists today's assembled delivery orders that have not left yet, lets the operator tick some of
' them, and records their departure with a delivery driver. llenadoRegistros fills gridSalidas
' from MySQL when the form is shown, on each Timer1 tick while the form is visible, and after each
' dispatch. It also keeps a per-folio table, dtPedidoActivo, whose inactivo flag marks orders held
' back with the Delete key; that flag is mirrored in a configuracionesauditoria setting.
' btnSalida_Click checks limits, sale-time order and authorizations, then calls actualizarTiempo
' per chosen row. Orders flagged PEDIDO_MAS_TARDE are tracked in the shared
' ModuloVariablesGlobales.pedidosMasTarde list, announced once, and removed from it when
' dispatched.
Imports MySql.Data.MySqlClient

Public Class FormTiempos

    ''' <summary>
    ''' All queries, updates, logging, coordinator permission and audit records go through this one
    ''' ClassConexion instance, and dr is closed before each cnx.Desconecta call.
    ''' </summary>
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Dim venta As New ClassVenta
    Dim huella As New ClassHuella
    Dim telegram As New ClassTelegram

    ''' <summary>
    ''' One row per folio seen in gridSalidas (id_venta, inactivo 0/1, salida). Rows are added but
    ''' never removed, so an inactivo flag survives timer refreshes and grid clears for as long as
    ''' the form instance lives.
    ''' </summary>
    Dim dtPedidoActivo As New DataTable
    ''' <summary>
    ''' Comma-separated list of every folio whose inactivo flag is 1. desacivarpedido rebuilds it
    ''' and writes it to the 'FOLIOS SALIDAS REPARTO DESACTIVADAS' setting.
    ''' </summary>
    Dim listafolios As String = ""
    ''' <summary>
    ''' FormClosing reads this to decide which form to show next: "FormTiempoRegreso" or
    ''' "FormArmadoPedido"; any other value shows nothing.
    ''' </summary>
    Public formulario As String = ""

    ''' <summary>
    ''' Filled by llenadoRegistros from the "id-sucursal" key of the special-order row.
    ''' btnSalida_Click uses it to set recordatorio = 2 on that order when it is dispatched.
    ''' </summary>
    Dim idPedidoEspecial As String = ""
    Dim idPedidoEspecialSucursal As String = ""

    ''' <summary>
    ''' Scratch flag for the pedidosMasTarde duplicate search. It is reset to False after every row
    ''' read.
    ''' </summary>
    Dim encontroPedidoMasTarde As Boolean = False
    ''' <summary>
    ''' Folios waiting to be taken out of pedidosMasTarde. guardarFoliosEliminar fills it during a
    ''' dispatch and eliminarFoliosMasTarde empties it afterwards, so the shared list is not changed
    ''' while it is being enumerated.
    ''' </summary>
    Dim listAux As ArrayList = New ArrayList

    ''' <summary>
    ''' Gives dtPedidoActivo its three columns before any row is added, because fnAgregarVentaDT and
    ''' the Select filters depend on the id_venta and inactivo names.
    ''' </summary>
    Sub New()

        InitializeComponent()

        If Not dtPedidoActivo.Columns.Contains("id_venta") Then
            dtPedidoActivo.Columns.Add("id_venta", Type.GetType("System.Int32"))
            dtPedidoActivo.Columns.Add("inactivo", Type.GetType("System.Int16"))
            dtPedidoActivo.Columns.Add("salida", Type.GetType("System.Int16"))
        End If

    End Sub

    ''' <summary>
    ''' Loads the grid for the first time; llenadoRegistros starts Timer1 when it finishes.
    ''' </summary>
    Sub FormTiempos_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try

            llenadoRegistros()

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "FormTiempos_Shown()")
        End Try

    End Sub


    ''' <summary>
    ''' Adds pending delivery rows to gridSalidas without removing rows already there. Then it
    ''' reapplies the deactivated folios, appends at most one special order and sets the column
    ''' layout. Timer1 is stopped for the duration, so a tick cannot start a second fill while this
    ''' one runs. If an exception is caught, Timer1.Start is skipped and the timer stays stopped
    ''' until another call to this method succeeds.
    ''' </summary>
    Sub llenadoRegistros()
        Dim registroAgregado As Boolean = False
        Dim existe As Boolean = False
        Dim rowCount As Integer = 0

        Dim fondo As Double
        Dim letra As Double

        Try
            ' A value of "0" selects the larger query, which also joins web clients and matches
            ' the driver by id and branch; any other value uses the shorter query.
            Dim conOperativo = cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'OPERATIVO COMO REPARTIDOR';")
            Dim dr As MySqlDataReader

            gridSalidas.Refresh()
            Timer1.Stop()
            existe = False


            ' Both queries return the same 18 columns in the same order: 0 id_tiempo, 1 folio, 2
            ' HORAVENTA, … 14 CONSUMO, 15 fondo, 16 letra, 17 PEDIDO_MAS_TARDE. They only return
            ' today's active, assembled (armado = 1) orders of this branch that have no departure
            ' or return time, ordered by sale time and then postal code.
            If conOperativo = "0" Then
                dr = cnx.consulta("SELECT id_tiempo,v.id_venta as FOLIO,HORAVENTA,uv.nombre as CAJERO,IFNULL(co.nombre, co2.nombre) as COLONIA,IFNULL(cp.cp,cp2.cp) CP,up.nombre as STEAMER, HORAPAQUETE,if (v.id_ventaweb = 0, if(c.nombre is null,concat(upper(c2.nombre),' TEL. ',te2.telefono,if(c.extension is null or c.extension = '', '',concat(' ext.', '')),', ',upper(v.direccion)),concat(upper(c.nombre),' TEL. ',te.telefono, if(c.extension is null or c.extension = '','',concat(' ext.', c.extension)),', ',upper(c.CALLE),' #',upper(c.numero), ' ',upper(c.interior),', ',upper(co.nombre),', ',upper(c.detalles))),UPPER(CONCAT(c3.nombre, ' ', c3.apellido, ', ', t3.tipo,' ',t3.telefono,', ETIQUETA: ',d3.etiqueta,' COLFRACC: ',co2.nombre,' CALLE: ',d3.calle,' NUMINT: ',d3.numinterior,' NUMEXT: ',d3.numexterior))) as 'DOMICILIO',id_usuariorepartidor,u.nombre as REPARTIDOR, HORASALIDA,HORAVUELTA,T.BOLSA,null as CONSUMO,ifnull(col.fondo, 0) as fondo,ifnull(col.fuente, 0) as letra, v.PEDIDO_MAS_TARDE FROM tiempo t inner join venta v ON (v.id_venta = t.id_venta AND v.id_sucursal = t.id_ventasucursal) left join cliente c ON (c.id_cliente = v.id_cliente AND c.id_sucursal = v.id_clientesucursal) left join cliente_app c2 ON (c2.id_clienteremoto = v.id_clienteremoto AND c2.id_sucursal = v.id_clientesucursal) left join telefono te ON (te.id_telefono = c.id_telefono AND te.id_sucursal = c.id_telefonosucursal) left join telefono_app te2 ON (te2.id_telefonoremoto = c2.id_telefonoremoto AND te2.id_sucursal = c2.id_telefonosucursal) left join colonia co ON (co.id_colonia = c.id_colonia AND co.id_sucursal = c.id_coloniasucursal) left join cp ON (cp.id_cp = co.id_cp AND cp.id_sucursalalta = co.id_cpsucursal) inner join usuario uv ON (uv.id_usuario = v.id_usuario AND uv.id_sucursal = v.id_usuariosucursal) left join usuario up ON (up.id_usuario = t.id_usuariopaquete AND up.id_sucursal = t.id_usuariopaquetesucursal) left join usuario u ON (u.id_usuario = t.ID_USUARIOREPARTIDOR AND u.id_sucursal = t.id_usuariorepartidorsucursal) left join color col ON col.id_color = co.id_color left join cliente_web c3 ON (c3.id_cliente_web = v.id_cliente) left join telefono_web t3 ON (c3.id_cliente_web = t3.id_cliente_web and t3.TELEFONO_PRINCIPAL = 1) left join direccion_web d3 ON (c3.id_cliente_web = d3.id_cliente_web and d3.DIRECCION_PRINCIPAL = 1)  left join colonia co2 ON (co2.id_colonia = d3.id_sis_colonia AND co2.id_sucursal = 1)  left join cp cp2 ON (cp2.id_cp = co2.id_cp AND cp2.id_sucursalalta = co2.id_cpsucursal)  Where v.status = 1 and t.status = 1 and (v.id_tipoventa = 2 or (v.id_tipoventa = 3 and v.id_tipopagoventa in (1,2))) AND date(v.FECHAALTA) = curdate() and v.id_sucursal = '" & IDSucursal & "' AND v.armado = 1 AND (horasalida is null or horasalida = '') AND (horavuelta is null or horavuelta = '') order by v.fechaalta , cp asc;")
            Else
                dr = cnx.consulta("SELECT id_tiempo,v.id_venta as FOLIO,HORAVENTA,uv.nombre as CAJERO,co.nombre as COLONIA,cp,up.nombre as STEAMER, HORAPAQUETE,if(c.nombre is null,concat(upper(c2.nombre),' TEL. ',te2.telefono,if(c.extension is null or c.extension = '', '',concat(' ext.', '')),', ',upper(v.direccion)),concat(upper(c.nombre),' TEL. ',te.telefono, if(c.extension is null or c.extension = '','',concat(' ext.', c.extension)),', ',upper(c.CALLE),' #',upper(c.numero), ' ',upper(c.interior),', ',upper(co.nombre),', ',upper(c.detalles))) as 'DOMICILIO',id_usuariorepartidor,u.nombre as REPARTIDOR, HORASALIDA,HORAVUELTA,T.BOLSA,null as CONSUMO,ifnull(col.fondo, 0) as fondo,ifnull(col.fuente, 0) as letra, v.PEDIDO_MAS_TARDE FROM tiempo t inner join venta v ON (v.id_venta = t.id_venta AND v.id_sucursal = t.id_ventasucursal) left join cliente c ON (c.id_cliente = v.id_cliente AND c.id_sucursal = v.id_clientesucursal) left join cliente_app c2 ON (c2.id_clienteremoto = v.id_clienteremoto AND c2.id_sucursal = v.id_clientesucursal) left join telefono te ON (te.id_telefono = c.id_telefono AND te.id_sucursal = c.id_telefonosucursal) left join telefono_app te2 ON (te2.id_telefonoremoto = c2.id_telefonoremoto AND te2.id_sucursal = c2.id_telefonosucursal) left join colonia co ON (co.id_colonia = c.id_colonia AND co.id_sucursal = c.id_coloniasucursal) left join cp ON (cp.id_cp = co.id_cp AND cp.id_sucursalalta = co.id_cpsucursal) inner join usuario uv ON (uv.id_usuario = v.id_usuario AND uv.id_sucursal = v.id_usuariosucursal) left join usuario up ON (up.id_usuario = t.id_usuariopaquete AND up.id_sucursal = t.id_usuariopaquetesucursal) left join usuario u ON (u.id_usuario = t.ID_USUARIOREPARTIDOR) left join color col ON col.id_color = co.id_color Where v.status = 1 and t.status = 1 and (v.id_tipoventa = 2 or (v.id_tipoventa = 3 and v.id_tipopagoventa in (1,2))) AND date(v.FECHAALTA) = curdate() and v.id_sucursal = '" & IDSucursal & "' AND v.armado = 1 AND (horasalida is null or horasalida = '') AND (horavuelta is null or horavuelta = '') order by v.fechaalta , cp asc;")

            End If

            If dr.HasRows = True Then

                While dr.Read = True
                    ' fondo and letra are packed ARGB values taken from the colonia's color. A
                    ' missing color (0) falls back to -1, which Color.FromArgb reads as opaque
                    ' white.
                    If dr.GetValue(15) <> 0 Then
                        fondo = dr.GetValue(15)
                    Else
                        fondo = -1
                    End If
                    ' -1.6777216E+7 equals -16777216, which Color.FromArgb reads as opaque black.
                    ' A colonia without a text color therefore gets black text on white by
                    ' default.
                    If dr.GetValue(16) <> 0 Then
                        letra = dr.GetValue(16)
                    Else
                        letra = -1.6777216E+7
                    End If

                    ' When the grid already has rows, a new row is added only if no row carries
                    ' the same id_tiempo in cell 1. That keeps timer refreshes from duplicating
                    ' rows. The first row read into an empty grid skips the check, and later rows
                    ' in the same read go through it.
                    If gridSalidas.RowCount > 0 Then
                        ' The folio is registered in dtPedidoActivo even when the grid row already
                        ' exists. fnAgregarVentaDT ignores folios it already holds.
                        fnAgregarVentaDT(dr.GetValue(1))
                        For Each rrObj As DataGridViewRow In gridSalidas.Rows
                            If rrObj.Cells(1).Value = dr.GetValue(0) Then
                                existe = True
                            End If
                        Next
                        If existe = False Then
                            ' Cell layout: cell 0 is the selection flag (starts at 0), cells 1–15
                            ' hold query columns 0–14, and cell 16 is left empty. Cell 16 is the
                            ' column CellClick treats as the map link, and cell 17 holds
                            ' PEDIDO_MAS_TARDE. fondo and letra are not stored in cells.
                            gridSalidas.Rows.Add(0, dr.GetValue(0),
dr.GetValue(1),
dr.GetValue(2),
dr.GetValue(3),
dr.GetValue(4),
dr.GetValue(5),
dr.GetValue(6),
dr.GetValue(7),
dr.GetValue(8),
dr.GetValue(9),
dr.GetValue(10),
dr.GetValue(11),
dr.GetValue(12),
dr.GetValue(13),
dr.GetValue(14),
Nothing,
dr.GetValue(17))
                            registroAgregado = True
                        End If

                    Else

                        fnAgregarVentaDT(dr.GetValue(1))

                        gridSalidas.Rows.Add(0, dr.GetValue(0),
dr.GetValue(1),
dr.GetValue(2),
dr.GetValue(3),
dr.GetValue(4),
dr.GetValue(5),
dr.GetValue(6),
dr.GetValue(7),
dr.GetValue(8),
dr.GetValue(9),
dr.GetValue(10),
dr.GetValue(11),
dr.GetValue(12),
dr.GetValue(13),
dr.GetValue(14),
Nothing,
dr.GetValue(17))
                        registroAgregado = True
                    End If
                    'Pintado de pedido por tiempo/horario de entrega
                    If registroAgregado Then
                        ' The row just added is the last one, so RowCount - 1 addresses it. Rows
                        ' that already existed keep the colors they were given earlier.
                        rowCount = gridSalidas.RowCount - 1
                        gridSalidas.Rows.Item(rowCount).DefaultCellStyle.BackColor = Color.FromArgb(fondo)
                        gridSalidas.Rows.Item(rowCount).DefaultCellStyle.ForeColor = Color.FromArgb(letra)
                    End If
                    ' Both flags are per-row, so they are reset before the next record is read.
                    registroAgregado = False
                    existe = False

                    ' A later-order folio is added to the shared list only once. nuevoMasTarde
                    ' stays True until btnSalida_Click shows the alert. For example, if folio 120
                    ' is already listed, a refresh does not raise the flag again; a new folio 121
                    ' does.
                    If dr.GetValue(17) = 1 Then

                        If ModuloVariablesGlobales.pedidosMasTarde.Count > 0 Then

                            For Each p In ModuloVariablesGlobales.pedidosMasTarde
                                If p = dr.GetValue(1) Then
                                    encontroPedidoMasTarde = True
                                End If
                            Next

                            If encontroPedidoMasTarde = False Then
                                ModuloVariablesGlobales.pedidosMasTarde.Add(dr.GetValue(1))
                                ModuloVariablesGlobales.nuevoMasTarde = True
                            End If

                        Else

                            ModuloVariablesGlobales.pedidosMasTarde.Add(dr.GetValue(1))
                            ModuloVariablesGlobales.nuevoMasTarde = True

                        End If

                    End If

                    encontroPedidoMasTarde = False

                End While

            Else
                ' An empty result is the only case where rows are removed here. Otherwise
                ' dispatched or vanished orders stay in the grid until something clears it (F5,
                ' btnRefrescar or a dispatch).
                gridSalidas.Rows.Clear()
            End If

            ' The reader has to be closed before the next query reuses cnx.
            dr.Close()
            cnx.Desconecta()

            ' The setting holds folios such as "105,112". An empty value splits into a single ""
            ' entry, which the check below skips.
            Dim listaDesactivadas = cnx.DevolverCAMPO(Me.Name, "SELECT IFNULL(VALOR,'') FROM configuracionesauditoria WHERE configuracion = 'FOLIOS SALIDAS REPARTO DESACTIVADAS';")
            Dim folios As String() = listaDesactivadas.Split(New Char() {","c})
            Dim FoliosDesactivados() As DataRow
            If folios.Length > 0 Then
                For i = 0 To folios.Length - 1

                    If folios(i) <> "" Then
                        ' Only folios already registered in dtPedidoActivo are marked. The flag is
                        ' only ever set to 1 here; clearing it is left to desacivarpedido.
                        FoliosDesactivados = dtPedidoActivo.Select("id_venta = " & folios(i))

                        If FoliosDesactivados.Length > 0 Then
                            FoliosDesactivados(0).Item("inactivo") = 1

                            For j = 0 To gridSalidas.RowCount - 1

                                ' Cell 2 holds the folio. The first matching row is painted black
                                ' with white text, the same inverted colors desacivarpedido uses
                                ' for a held-back order.
                                If folios(i) = gridSalidas.Rows(j).Cells(2).Value Then
                                    gridSalidas.Rows(j).DefaultCellStyle.BackColor = Color.FromArgb(-16777216)
                                    gridSalidas.Rows(j).DefaultCellStyle.ForeColor = Color.FromArgb(-1)
                                    Exit For
                                End If

                            Next

                        End If

                    End If

                Next
            End If
            'PEDIDOS ESPECIALES
            dr = cnx.consulta(" SELECT ti.id_tiempo,CONCAT(p.id_pedidoespecial,'-',p.id_sucursal),CONCAT(UPPER(CONCAT(c.nombre,' ',c.apellido)),' TEL.',t.telefono,'. ',UPPER(c.calle),' #',c.numero,' .',UPPER(co.nombre),' ',UPPER(c.detalles)) FROM pedidoespecial p INNER JOIN cliente c ON c.id_cliente = p.id_cliente AND c.id_sucursal = p.id_clientesucursal LEFT JOIN colonia co ON co.id_colonia = c.id_colonia AND co.id_sucursal = c.id_coloniasucursal INNER JOIN telefono t ON t.id_telefono = c.id_telefono INNER JOIN tiempo ti ON ti.id_venta = p.id_pedidoespecial LEFT JOIN anticipos a on a.id_pedidoespecial = p.id_pedidoespecial AND a.status = 1 and a.oxxo = 1 WHERE p.recordatorio = 1 AND p.status = 1 AND a.id_anticipos IS NULL /*AND p.id_pedidoespecial NOT IN (SELECT id_pedidoespecial FROM anticipos WHERE status = 1 AND oxxo = 1)*/ ORDER BY ti.id_tiempo DESC LIMIT 1;")

            ' The special-order query returns at most one row: the newest tiempo of a special
            ' order with recordatorio = 1 and status 1 that has no active anticipo with oxxo = 1.
            If dr.HasRows = True Then
                While dr.Read = True

                    If gridSalidas.RowCount > 0 Then
                        For Each rrObj As DataGridViewRow In gridSalidas.Rows
                            If rrObj.Cells(1).Value = dr.GetValue(0) Then
                                existe = True
                            End If
                        Next
                        If existe = False Then
                            ' Special orders reuse the grid layout: the "folio-branch" key goes in
                            ' cell 2, "PEDIDO ESPECIAL" goes in cell 7 (the STEAMER column) as a
                            ' marker that btnSalida_Click tests, and the address goes in cell 9.
                            ' HORAVENTA in cell 3 stays empty.
                            gridSalidas.Rows.Add(0, dr.GetValue(0), dr.GetValue(1), Nothing, Nothing, Nothing, Nothing, "PEDIDO ESPECIAL", Nothing, dr.GetValue(2), "-", "-", "-", "-", "-", "-")
                        End If
                    Else
                        gridSalidas.Rows.Add(0, dr.GetValue(0), dr.GetValue(1), Nothing, Nothing, Nothing, Nothing, "PEDIDO ESPECIAL", Nothing, dr.GetValue(2), "-", "-", "-", "-", "-", "-")
                    End If

                    ' The key was built as CONCAT(id_pedidoespecial,'-',id_sucursal). For example,
                    ' "57-2" gives idPedidoEspecial "57" and idPedidoEspecialSucursal "2".
                    Dim PARTIR As String() = dr.GetValue(1).ToString().Split("-")
                    idPedidoEspecial = PARTIR(0)
                    idPedidoEspecialSucursal = PARTIR(1)

                End While
            End If
            dr.Close()
            cnx.Desconecta()

            ' The named columns (id_tiempo, colonia, cp, id_usuariorepartidor, pedido_mas_tarde,
            ' datos) are assumed to exist on gridSalidas. A missing name throws, and the Catch
            ' then leaves Timer1 stopped.
            gridSalidas.ClearSelection()
            With gridSalidas
                .Columns("id_tiempo").Visible = False
                .Columns("colonia").Visible = False
                .Columns("cp").Visible = False
                .Columns("id_usuariorepartidor").Visible = False
                .Columns("pedido_mas_tarde").Visible = False
                .Columns("datos").MinimumWidth = 400

                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells

                .DefaultCellStyle.WrapMode = DataGridViewTriState.True
            End With

            ' Restarting here is the normal way the refresh cycle continues. Every caller that
            ' stopped the timer relies on this line or on the end of btnSalida_Click.
            Timer1.Start()

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "llenadoRegistros()")
        End Try
    End Sub

    ''' <summary>
    ''' A click on any column except 16 toggles the selection flag of the current row. A click on
    ''' column 16 opens Formapas for that row's colonia.
    ''' </summary>
    Private Sub gridSalidas_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridSalidas.CellClick
        If gridSalidas.RowCount <= 0 Then
            Exit Sub
        End If
        'SI DA CLICK EN LOS MAPAS
        If (e.ColumnIndex <> 16) Then
            ' Convert.ToInt32 accepts both the Integer 0/1 written by code and the Boolean a
            ' checkbox edit leaves, so either form toggles correctly.
            If Convert.ToInt32(gridSalidas.Rows(gridSalidas.CurrentRow.Index).Cells(0).Value) = 0 Then
                gridSalidas.Rows(gridSalidas.CurrentRow.Index).Cells(0).Value = 1
            Else
                gridSalidas.Rows(gridSalidas.CurrentRow.Index).Cells(0).Value = 0
            End If

        Else

            ' A header click (RowIndex -1) has no row to take a colonia from.
            If e.RowIndex < 0 Then
                Exit Sub
            End If
            Dim token = ""
            ' A row without a colonia (for example the special order, whose cell is Nothing)
            ' passes an empty string to Formapas.
            token = IIf(gridSalidas("colonia", e.RowIndex).Value Is DBNull.Value, "", gridSalidas("colonia", e.RowIndex).Value)
            Formapas.strColonia = token
            Formapas.Show()
        End If
    End Sub

    ''' <summary>
    ''' Returns False when a ticked order has a later HORAVENTA than an active order that was left
    ''' unticked, so orders leave roughly in sale order. It returns True when no such conflict
    ''' exists, or when every unticked active order has a zero sale time.
    ''' </summary>
    Private Function validarSalida()
        ' One slot per grid row. Slots for ticked or inactive rows keep TimeSpan.Zero, which the
        ' search below treats as "no constraint". With zero rows the array is empty and the method
        ' returns True.
        Dim horasVentasSeleccionadas(gridSalidas.Rows.Count - 1) As TimeSpan
        Dim posHoraMin As Integer = 0
        Dim VentaTmp() As DataRow
        Dim siEs As Boolean = True
        Dim siPuedoSalir As Boolean = True

        If gridSalidas.Rows.Count > 0 Then
            For i = 0 To gridSalidas.Rows.Count - 1
                ' Rows without a dtPedidoActivo entry always count as waiting, ticked or not.
                ' Registered rows count only when they are active and unticked.
                VentaTmp = dtPedidoActivo.Select("id_venta = " & gridSalidas.Rows(i).Cells(2).Value)
                If VentaTmp.Length = 0 Then
                    horasVentasSeleccionadas(i) = gridSalidas.Rows(i).Cells(3).Value
                Else
                    If VentaTmp(0).Item("INACTIVO") = 0 Then
                        ' The flag may be Boolean (checkbox edit) or Integer (set in code), so
                        ' both False and 0 mean unticked.
                        If gridSalidas.Rows(i).Cells(0).Value = False Or gridSalidas.Rows(i).Cells(0).Value = 0 Then
                            horasVentasSeleccionadas(i) = gridSalidas.Rows(i).Cells(3).Value
                        End If
                    End If
                End If
            Next

            For r = 0 To horasVentasSeleccionadas.Length - 1
                ' Finds the first non-zero slot, which is the earliest waiting order in grid order
                ' (the grid is sorted by sale time). If there is none, siEs stays True and nothing
                ' can block the dispatch.
                If horasVentasSeleccionadas(r).TotalHours <> 0 And horasVentasSeleccionadas(r).TotalMinutes <> 0 And horasVentasSeleccionadas(r).TotalSeconds <> 0 Then
                    posHoraMin = r
                    siEs = False
                    Exit For
                End If
            Next

            If siEs Then
                Return siPuedoSalir
            End If

        End If

        ' Walks the ticked rows in grid order against the waiting times, moving one slot forward
        ' after each pass. Example: A 10:00 ticked, B 10:05 unticked, C 10:10 ticked gives slots
        ' [0, 10:05, 0], so the walk starts at 1. A passes (10:00 ≤ 10:05) and the walk moves to
        ' slot 2. C is compared with 0 and fails, so the result is False.
        For i = 0 To gridSalidas.Rows.Count - 1
            If gridSalidas.Rows(i).Cells(0).Value = True Or gridSalidas.Rows(i).Cells(0).Value = 1 Then
                VentaTmp = dtPedidoActivo.Select("id_venta = " & gridSalidas.Rows(i).Cells(2).Value)
                If VentaTmp.Length = 0 Then
                    ' This guard stops the index from running past the last slot once more rows
                    ' are ticked than slots remain.
                    If posHoraMin <= horasVentasSeleccionadas.Length - 1 Then
                        ' The code expects HORAVENTA in cell 3 to convert to a TimeSpan. A row
                        ' whose cell is Nothing or non-convertible would throw, and the exception
                        ' reaches the caller's Catch.
                        If CType(gridSalidas.Rows(i).Cells(3).Value, TimeSpan) > horasVentasSeleccionadas(posHoraMin) Then
                            siPuedoSalir = False
                            Exit For
                        Else
                            posHoraMin += 1
                        End If
                    End If
                Else
                    If posHoraMin <= horasVentasSeleccionadas.Length - 1 Then
                        If CType(gridSalidas.Rows(i).Cells(3).Value, TimeSpan) > horasVentasSeleccionadas(posHoraMin) Then
                            siPuedoSalir = False
                            Exit For
                        Else
                            posHoraMin += 1
                        End If
                    End If
                End If
            End If
        Next

        Return siPuedoSalir

    End Function


    ''' <summary>
    ''' Registers a folio in dtPedidoActivo as active (inactivo 0, salida 0) unless it is already
    ''' there. It returns True on success and False when the Select or Add fails; the error is
    ''' logged.
    ''' </summary>
    Private Function fnAgregarVentaDT(ByVal idventa As Integer)
        Try

            Dim VentaTmp() As DataRow = dtPedidoActivo.Select("id_venta = " & idventa)
            If VentaTmp.Length = 0 Then
                dtPedidoActivo.Rows.Add(idventa, 0, 0)
            End If
            Return True
        Catch ex As Exception
            cnx.Log(ex.ToString, Me.Name, "validarVentasDesactivadas")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Dispatches the ticked rows. In order it shows the later-orders alert, enforces the
    ''' order-count limit, the sale-time order and the platform/driver rules, asks for the driver
    ''' and the needed authorizations, then stamps each row's departure and reloads the grid. Every
    ''' Exit Sub after Timer1.Stop returns with the timer still stopped; only the normal end of this
    ''' method and llenadoRegistros start it again.
    ''' </summary>
    Private Sub btnSalida_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalida.Click
        Dim siEs As String = ""
        Dim siEsta = ""
        Dim heredaTipo = False
        Dim mandoAutorizacionCoord = False
        Dim totalPedidos = 0
        Dim totalPedidosDescontar As String
        Dim listPedidosDescontar = ""
        Dim siEsta2 As String
        Dim foliosNormales As String
        Dim pedido_mas_tarde As String

        Try
            Dim conOperativo = cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'OPERATIVO COMO REPARTIDOR';")

            Dim repartidoraux = 0
            Dim repartidorsucaux = 0

            Timer1.Stop()

            If gridSalidas.RowCount > 0 Then

                ' The alert lists every folio in pedidosMasTarde, not only new ones. The trailing
                ' ", " is trimmed with TrimEnd on both characters, so "120, 121, " becomes "120,
                ' 121".
                If ModuloVariablesGlobales.nuevoMasTarde Then

                    pedido_mas_tarde = ""

                    Dim spliter(1) As Char, sp As Char = ","c, sp2 As Char = " "c
                    spliter(0) = sp
                    spliter(1) = sp2

                    For Each p In ModuloVariablesGlobales.pedidosMasTarde
                        pedido_mas_tarde &= CStr(p) & ", "
                    Next

                    ShowMessage.ShowMsg("TIENES NUEVOS PEDIDOS PENDIENTES PARA MAS TARDE. " & vbNewLine & "FOLIO(S): " & pedido_mas_tarde.TrimEnd(spliter) & ".", ShowMsgImage.Alert)
                    ModuloVariablesGlobales.nuevoMasTarde = False
                    pedido_mas_tarde = ""

                End If

            End If

            ' Builds the folio list from cell 2 of ticked rows, for example "118,115". Rows are
            ' walked from the bottom up, so the list comes out in reverse grid order.
            For i = gridSalidas.Rows.Count - 1 To 0 Step -1

                If gridSalidas.Rows(i).Cells(0).Value = True Or gridSalidas.Rows(i).Cells(0).Value = 1 Then
                    heredaTipo = True
                    totalPedidos += 1
                    If listPedidosDescontar = "" Then
                        listPedidosDescontar = gridSalidas.Rows(i).Cells(2).Value
                    Else
                        listPedidosDescontar &= "," & gridSalidas.Rows(i).Cells(2).Value
                    End If
                End If


            Next

            ' The query finds folios whose ID_PLATAFORMA is outside (0,1,2,7,8), and the next
            ' query finds those inside it. Later checks only test whether each result is empty, to
            ' detect platform orders, normal orders, or a mix of both.
            siEsta2 = cnx.DevolverCAMPO(Me.Name, "SELECT ID_VENTA FROM VENTA WHERE DATE(FECHAALTA) = CURDATE() AND NOT ID_PLATAFORMA IN (0,1,2,7,8) AND ID_VENTA IN (" & listPedidosDescontar & ");")
            foliosNormales = cnx.DevolverCAMPO(Me.Name, "SELECT ID_VENTA FROM VENTA WHERE DATE(FECHAALTA) = CURDATE() AND ID_PLATAFORMA IN (0,1,2,7,8) AND ID_VENTA IN (" & listPedidosDescontar & ");")

            ' The maximum number of orders a driver may take without authorization. An unset value
            ' becomes "0", and then any selection needs coordinator approval.
            totalPedidosDescontar = cnx.DevolverCAMPO(Me.Name, "select valor from configuracionesauditoria where configuracion='CANTIDAD PEDIDO REPARTIDOR';")
            If totalPedidosDescontar = "" Then
                totalPedidosDescontar = "0"
            End If

            ' Integer is compared with String here, so VB converts the string to a number. With a
            ' limit of "3", ticking 4 orders opens the authorization prompt, while ticking 3 does
            ' not.
            If totalPedidos > totalPedidosDescontar Then

                If ShowMessage.ShowMsg("SOLO PUEDES LLEVAR MÁXIMO " & totalPedidosDescontar & " PEDIDOS", "¿DESEA AUTORIZAR LLEVARSE MÁS PEDIDOS?", ShowMsgButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then

                    ' permisoCoordinador leaves IDUsuarioSupervisor and IDUsuarioSupervisorSuc at
                    ' 0 when no coordinator was accepted. Only when both are 0 does the dispatch
                    ' stop.
                    cnx.permisoCoordinador()

                    If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
                        gridSalidas.Focus()
                        Exit Sub
                    End If

                    ' With LECTOR_HUELLA = 1, the coordinator's fingerprint must also match.
                    ' Either way, the same authorization message is sent through
                    ' telegram.configuraMensaje to prOperativo and prCallCenter.
                    If cnx.devolverRegistro(Me.Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;") Then

                        If huella.validarHuella(IDUsuarioSupervisor, IDUsuarioSupervisorSuc) = False Then
                            Exit Sub
                        End If

                        Dim takeNameAurizaP = cnx.DevolverCAMPO(Me.Name, "SELECT CONCAT(NOMBRE,' ',APELLIDO) FROM usuario WHERE ID_USUARIO = " & IDUsuarioSupervisor & ";")
                        Dim mensajeTelegramP = "SE AUTORIZÓ POR EL USUARIO: " & takeNameAurizaP & " LA SALIDA DE " & totalPedidos & " PEDIDOS DE REPARTO"

                        telegram.configuraMensaje(telegram.prOperativo, "", mensajeTelegramP)
                        telegram.configuraMensaje(telegram.prCallCenter, "", mensajeTelegramP)

                    Else

                        Dim takeNameAurizaP = cnx.DevolverCAMPO(Me.Name, "SELECT CONCAT(NOMBRE,' ',APELLIDO) FROM usuario WHERE ID_USUARIO = " & IDUsuarioSupervisor & ";")
                        Dim mensajeTelegramP = "SE AUTORIZÓ POR EL USUARIO: " & takeNameAurizaP & " LA SALIDA DE " & totalPedidos & " PEDIDOS DE REPARTO"

                        telegram.configuraMensaje(telegram.prOperativo, "", mensajeTelegramP)
                        telegram.configuraMensaje(telegram.prCallCenter, "", mensajeTelegramP)

                    End If

                Else
                    gridSalidas.Focus()
                    Exit Sub
                End If

            End If

            ' An out-of-order selection only needs confirmation here. The coordinator check it
            ' requires runs later, once it is known that something was ticked.
            If validarSalida() = False Then
                If ShowMessage.ShowMsg("ES NECESARIO PEDIR AUTORIZACIÓN DE COORINADOR " & vbNewLine & "PARA DAR SALIDA SIN SELECCIONARLOS POR HORA DE VENTA. " & vbNewLine & "¿DESEA CONTINUAR?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.No Then

                    Exit Sub
                End If
                mandoAutorizacionCoord = True
            End If
            ' heredaTipo is True when at least one row is ticked; otherwise the operator is told
            ' nothing was selected.
            If heredaTipo Then

                If mandoAutorizacionCoord Then
                    cnx.permisoCoordinador()

                    If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
                        IDRepartidor = 0
                        IDRepartidorSuc = 0
                        Exit Sub
                    End If

                    If cnx.devolverRegistro(Me.Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;") Then
                        If huella.validarHuella(IDUsuarioSupervisor, IDUsuarioSupervisorSuc) = False Then
                            Exit Sub
                        End If
                    End If
                End If

                ' The globals are cleared first, so a 0/0 pair after FormAutorizacionesSimples
                ' means no driver was chosen.
                IDRepartidor = 0
                IDRepartidorSuc = 0
                FormAutorizacionesSimples.opcion = "REPARTIDOR"
                FormAutorizacionesSimples.ShowDialog()
                If IDRepartidor = 0 And IDRepartidorSuc = 0 Then
                    Exit Sub
                End If

                ' Driver 202 is the only one allowed to take platform folios, and only when no
                ' normal folios are ticked with them. Any other driver can take only non-platform
                ' folios.
                If siEsta2 <> "" And foliosNormales <> "" Then
                    ShowMessage.ShowMsg("HAY FOLIOS MEZCLADOS DE PLATAFORMA Y NORMALES SELECCIONADOS, EL USUARIO REPARTIDOR NO TIENE PERMISOS PARA DAR SALIDA, VERIFIQUE POR FAVOR... ", ShowMsgImage.Alert, "RESTAURANTE DEMO")
                    Exit Sub
                End If

                If siEsta2 <> "" And IDRepartidor <> 202 Then
                    ShowMessage.ShowMsg("HAY FOLIOS DE PLATAFORMA SELECCIONADOS, EL USUARIO REPARTIDOR NO TIENE PERMISOS PARA DAR SALIDA, VERIFIQUE POR FAVOR... ", ShowMsgImage.Alert, "RESTAURANTE DEMO")
                    Exit Sub
                End If

                If siEsta2 = "" And IDRepartidor = 202 Then
                    ShowMessage.ShowMsg("HAY FOLIOS QUE NO SON DE PLATAFORMA SELECCIONADOS, EL USUARIO RAPPI NO TIENE PERMISOS PARA DAR SALIDA, VERIFIQUE POR FAVOR... ", ShowMsgImage.Alert, "RESTAURANTE DEMO")
                    Exit Sub
                End If

                ' When conOperativo is "0", the driver must have an active check-in for today in
                ' asistencias_repartidores. Driver 202 at branch 4 is exempt.
                If conOperativo = "0" Then
                    If Not (IDRepartidor = 202 And IDRepartidorSuc = 4) Then
                        If Not cnx.devolverRegistro(Me.Name, "SELECT id_asistencias_repartidores FROM asistencias_repartidores WHERE DATE(FECHAALTA) = CURDATE() AND STATUS = 1 AND ID_USUARIO = " & IDRepartidor & " AND ID_USUARIOSUCURSAL = " & IDRepartidorSuc & " LIMIT 1;") Then
                            ShowMessage.ShowMsg("EL REPARTIDOR NO HA CHECADO ENTRADA, VERIFIQUE POR FAVOR... ", ShowMsgImage.Alert, "RESTAURANTE DEMO")
                            Exit Sub
                        End If
                    End If

                End If

                ' A copy of the chosen driver is kept because the coordinator prompt and the
                ' cash-withdrawal dialog come before the rows are stamped. The ids are restored
                ' from this copy just before actualizarTiempo uses them.
                repartidoraux = IDRepartidor
                repartidorsucaux = IDRepartidorSuc

                ' The driver's fingerprint is required when LECTOR_HUELLA is on, except for driver
                ' 202.
                If cnx.devolverRegistro(Me.Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1 limit 1;") And IDRepartidor <> 202 Then
                    If huella.validarHuella(IDRepartidor, IDRepartidorSuc) = False Then
                        Exit Sub
                    End If
                End If

                ' Counts this driver's departures today that have not come back yet. Any such
                ' departure needs a coordinator's approval before more orders go out, and that
                ' path skips the cash-withdrawal check.
                totalPedidos = Convert.ToInt32(cnx.DevolverCAMPO("FormTiempos", " SELECT count(ID_TIEMPO) FROM TIEMPO  WHERE id_usuariorepartidor = '" & IDRepartidor & "'  AND ID_USUARIOREPARTIDORSUCURSAL = '" & IDRepartidorSuc & "'  AND (HORASALIDA <> '' OR HORASALIDA IS NOT NULL)  AND (HORAVUELTA = '' OR HORAVUELTA IS NULL)  AND STATUS = 1 AND ID_SUCURSAL = '" & IDSucursal & "'  AND DATE(FECHAALTA)=CURDATE();"))

                If totalPedidos > 0 Then
                    If ShowMessage.ShowMsg("TIENE PEDIDOS PENDIENTES DE DAR REGRESO, " & vbNewLine & "SOLICITA AL COORDINADOR AUTORIZACION PARA DAR SALIDA " & vbNewLine & "¿DESEA CONTINUAR?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                    cnx.permisoCoordinador()
                    If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
                        IDRepartidor = 0
                        IDRepartidorSuc = 0
                        Exit Sub
                    End If

                    If cnx.devolverRegistro(Me.Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;") Then

                        If huella.validarHuella(IDUsuarioSupervisor, IDUsuarioSupervisorSuc) = False Then
                            Exit Sub
                        End If

                    End If

                    IDRepartidor = repartidoraux
                    IDRepartidorSuc = repartidorsucaux

                    If (IDRepartidor = 0 And IDRepartidorSuc = 0) Then Return

                    ' Rows are removed while walking backwards, so RemoveAt never shifts a row
                    ' that has not been visited yet.
                    For i = gridSalidas.Rows.Count - 1 To 0 Step -1
                        If gridSalidas.Rows(i).Cells(0).Value = True Or gridSalidas.Rows(i).Cells(0).Value = 1 Then
                            If gridSalidas.Rows(i).Cells(7).Value = "PEDIDO ESPECIAL" Then
                                ' idPedidoEspecial refers to the single special order loaded by
                                ' llenadoRegistros, which is the only row marked "PEDIDO
                                ' ESPECIAL".
                                cnx.manipuladorDatos("UPDATE pedidoespecial SET recordatorio = 2 WHERE id_pedidoespecial = '" & idPedidoEspecial & "' AND id_sucursal = '" & idPedidoEspecialSucursal & "'", False)
                            End If
                            ' Cell 1 is id_tiempo; actualizarTiempo stamps the departure with the
                            ' restored driver ids. siEsta collects these ids for the audit entry.
                            actualizarTiempo(Nothing, gridSalidas.Rows(i).Cells(1).Value)
                            siEsta = siEsta & gridSalidas.Rows(i).Cells(1).Value & ", "

                            guardarFoliosEliminar(gridSalidas.Rows(i).Cells(2).Value)

                            gridSalidas.Rows.RemoveAt(i)
                        End If
                    Next
                    cnx.auditoriaSystem("SALIDA DE PEDIDOS", "PUNTO DE VENTA", "COORDINADOR AUTORIZA A REPARTIDOR LLEVAR MAS PEDIDOS: " & siEsta & " TENIENDO PEDIDOS PENDIENTES DE REGRESO")
                Else
                    IDRepartidor = repartidoraux
                    IDRepartidorSuc = repartidorsucaux
                    ' siEs receives the first active home-delivery tipoventa. It is passed,
                    ' together with the driver's current caja amount, to
                    ' venta.AlertaRetiroRepartidor.
                    siEs = cnx.DevolverCAMPO("FormTiempoRegreso", "SELECT id_tipoventa FROM tipoventa where domicilio=1 and status=1 limit 0,1;")

                    ' The caja lookup matches user id and branch only when conOperativo is "0";
                    ' otherwise it matches the user id alone.
                    If conOperativo = "0" Then

                        monto_repartidor = cnx.DevolverCAMPO(Me.Name, "select caja from usuario where id_usuario='" & IDRepartidor & "' and id_sucursal='" & IDRepartidorSuc & "' and status=1 limit 0,1;")

                    Else

                        monto_repartidor = cnx.DevolverCAMPO(Me.Name, "select caja from usuario where id_usuario='" & IDRepartidor & "'  and status=1 limit 0,1;")

                    End If

                    ' When AlertaRetiroRepartidor returns True, FormCajaRetiro opens modally,
                    ' prefilled with the driver's name, ids and current caja amount as the
                    ' withdrawal.
                    If venta.AlertaRetiroRepartidor(monto_repartidor, siEs, 1) Then

                        If conOperativo = "0" Then

                            FormCajaRetiro.user = cnx.DevolverCAMPO(Me.Name, "select nombre from usuario where id_usuario='" & IDRepartidor & "'  and id_sucursal='" & IDRepartidorSuc & "' AND STATUS=1 LIMIT 0,1;")

                        Else

                            FormCajaRetiro.user = cnx.DevolverCAMPO(Me.Name, "select nombre from usuario where id_usuario='" & IDRepartidor & "'  AND STATUS=1 LIMIT 0,1;")

                        End If

                        FormCajaRetiro.Regreso = 1
                        FormCajaRetiro.tipoVenta = "TELEFONO"
                        FormCajaRetiro.txtCantidadRetiro.Text = monto_repartidor
                        FormCajaRetiro.lbIDUsuario.Text = IDRepartidor
                        FormCajaRetiro.lbIDUsuarioSucursal.Text = IDRepartidorSuc
                        FormCajaRetiro.ShowDialog()

                    End If

                    IDRepartidor = repartidoraux
                    IDRepartidorSuc = repartidorsucaux

                    ' Both branches stamp the departure, queue the folio for removal from
                    ' pedidosMasTarde, and drop the row. Special orders are also marked
                    ' recordatorio = 2 first.
                    For i = gridSalidas.Rows.Count - 1 To 0 Step -1
                        If gridSalidas.Rows(i).Cells(0).Value = True Or gridSalidas.Rows(i).Cells(0).Value = 1 Then
                            ' Se cancela el pedido especial.
                            If gridSalidas.Rows(i).Cells(7).Value = "PEDIDO ESPECIAL" Then
                                Dim query As String = "UPDATE pedidoespecial SET recordatorio = 2 WHERE id_pedidoespecial = '" & idPedidoEspecial & "' AND id_sucursal = '" & idPedidoEspecialSucursal & "'"
                                cnx.manipuladorDatos(query, False)


                                actualizarTiempo(Nothing, gridSalidas.Rows(i).Cells(1).Value)
                                guardarFoliosEliminar(gridSalidas.Rows(i).Cells(2).Value)

                                gridSalidas.Rows.RemoveAt(i)

                            Else
                                actualizarTiempo(Nothing, gridSalidas.Rows(i).Cells(1).Value)
                                guardarFoliosEliminar(gridSalidas.Rows(i).Cells(2).Value)

                                gridSalidas.Rows.RemoveAt(i)
                            End If
                        End If
                    Next

                End If
                ' The queued folios leave the later list only after the loop, then the grid is
                ' rebuilt from the database so that rows and colors match the new state.
                eliminarFoliosMasTarde()
                gridSalidas.Rows.Clear()
                llenadoRegistros()
            Else
                gridSalidas.Focus()
                ShowMessage.ShowMsg("NO SE SELECCIONO NINGÚN PEDIDO PARA DAR SALIDA", ShowMsgImage.Alert)
            End If

            gridSalidas.Focus()

            ' The driver globals are cleared, so a later actualizarTiempo call without a fresh
            ' driver choice shows "NO SE DETECTO EL REPARTIDOR".
            IDRepartidor = 0
            IDRepartidorSuc = 0

            Timer1.Start()

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnSalida_Click()")
        End Try

    End Sub
    ''' <summary>
    ''' Queues every pedidosMasTarde entry equal to the given folio into listAux. The entry is not
    ''' removed here, because this method is enumerating that list.
    ''' </summary>
    Public Sub guardarFoliosEliminar(ByVal pedidoParaEliminar As Object)
        If ModuloVariablesGlobales.pedidosMasTarde.Count > 0 Then
            For Each p In ModuloVariablesGlobales.pedidosMasTarde
                If p = pedidoParaEliminar Then
                    listAux.Add(p)
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Removes the queued folios from the shared list and always empties listAux, even when nothing
    ''' was queued.
    ''' </summary>
    Public Sub eliminarFoliosMasTarde()
        If listAux.Count > 0 Then
            For Each p In listAux
                ModuloVariablesGlobales.pedidosMasTarde.Remove(p)
            Next
        End If
        listAux.Clear()
    End Sub
    ''' <summary>
    ''' Records the departure of one tiempo row with the driver held in the global
    ''' IDRepartidor/IDRepartidorSuc. Both ids must be non-zero.
    ''' </summary>
    Public Sub actualizarTiempo(ByVal hora As String, ByVal idTiempo As Integer)
        Try

            If ModuloVariablesGlobales.IDRepartidor <> 0 And ModuloVariablesGlobales.IDRepartidorSuc <> 0 Then

                ' The update runs only while the row has no driver yet, so a tiempo that was
                ' already dispatched keeps its original driver and departure time. horasalida is
                ' taken from the database clock (CURTIME()).
                If cnx.devolverRegistro(Me.Name, "select id_tiempo from tiempo where id_tiempo='" & idTiempo & "' and id_sucursal='" & IDSucursal & "' and id_usuariorepartidor is null") Then
                    cnx.manipuladorDatos(" UPDATE tiempo SET horasalida=CURTIME(), ID_USUARIOREPARTIDOR='" & ModuloVariablesGlobales.IDRepartidor & "',   ID_USUARIOREPARTIDORSUCURSAL='" & ModuloVariablesGlobales.IDRepartidorSuc & "'  WHERE id_sucursal='" & IDSucursal & "' AND status=1 AND id_tiempo='" & idTiempo & "';", False)
                    ' The linked call-center record is updated only after the tiempo row has been
                    ' stamped.
                    actualizaStatusVentaCallCenter(idTiempo, IDSucursal)
                End If

            Else
                ShowMessage.ShowMsg("NO SE DETECTO EL REPARTIDOR", ShowMsgImage.Critical)
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "actualizarTiempo()")
        End Try

    End Sub
    ''' <summary>
    ''' Moves the ventatmp record linked to this tiempo to status 2 "PEDIDO EN RUTA". Only records
    ''' that are paid (COBRADO = 1), have status 4 and tipoventa 2 change. It returns False when the
    ''' update throws and True otherwise.
    ''' </summary>
    Function actualizaStatusVentaCallCenter(ByVal idTiempo As Integer, ByVal idSucursal As Integer)
        Try
            cnx.manipuladorDatos("update tiempo ti inner join ventatmp v on (v.id_tabla=ti.id_venta and v.id_tablasucursal=ti.id_ventasucursal) set v.status=2, V.DETALLE='PEDIDO EN RUTA', v.actualizacion=now(), v.ID_SUCURSALACTUALIZA='" & idSucursal & "' where ti.id_tiempo='" & idTiempo & "' and ti.id_sucursal='" & idSucursal & "' AND V.COBRADO=1 and v.status=4 and v.id_tipoventa=2;", False)
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Only sets formulario and closes the form; FormClosing then refreshes and shows
    ''' FormTiempoRegreso.
    ''' </summary>
    Private Sub btnRegreso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegreso.Click

        gridSalidas.Rows.Clear()
        Timer1.Stop()
        formulario = "FormTiempoRegreso"

        Me.Close()

    End Sub

    ''' <summary>
    ''' Ticks while the form is hidden are ignored. VisibleChanged also stops the timer when the
    ''' form hides.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        If Me.Visible Then
            llenadoRegistros()
        End If

    End Sub

    Private Sub btnArmados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArmados.Click
        gridSalidas.Rows.Clear()
        ' Order matters: FormTiempos_Shown reloads the grid and restarts Timer1, so the timer is
        ' stopped again afterwards, before the form closes.
        FormTiempos_Shown(sender, e)
        Timer1.Stop()
        formulario = "FormArmadoPedido"
        Me.Close()

    End Sub

    ''' <summary>
    ''' Closes the form without setting formulario, so FormClosing opens a follow-up form only if
    ''' formulario already held a name.
    ''' </summary>
    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        gridSalidas.Rows.Clear()
        Timer1.Enabled = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Keyboard shortcuts: Esc closes, S dispatches, B goes to assembly, R goes to returns, and F5
    ''' clears and reloads the grid. Focus moves to the grid first, so later keys reach gridSalidas.
    ''' </summary>
    Private Sub FormTiempos_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        gridSalidas.Focus()

        If e.KeyCode = Keys.Escape Then
            btnSalir_Click(sender, e)
        ElseIf e.KeyCode = Keys.S Then
            btnSalida.PerformClick()
        ElseIf e.KeyCode = Keys.B Then
            btnArmados.PerformClick()
        ElseIf e.KeyCode = Keys.R Then
            btnRegreso.PerformClick()
        End If
        If e.KeyCode = Keys.F5 Then
            gridSalidas.Rows.Clear()
            llenadoRegistros()
        End If
    End Sub
    ''' <summary>
    ''' Commits an edit as soon as the cell changes, so the selection flag's Value is already
    ''' updated when CellClick or validarSalida reads it.
    ''' </summary>
    Private Sub gridSalidas_CurrentCellDirtyStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gridSalidas.CurrentCellDirtyStateChanged
        Try
            If gridSalidas.IsCurrentCellDirty Then
                gridSalidas.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "gridSalidas_CurrentCellDirtyStateChanged")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "gridSalidas_CurrentCellDirtyStateChanged")
        End Try
    End Sub

    ''' <summary>
    ''' Enter toggles the current row's flag, like a click. Delete toggles whether the current order
    ''' is held back, which needs coordinator approval and, when LECTOR_HUELLA is on, the
    ''' coordinator's fingerprint.
    ''' </summary>
    Private Sub gridSalidas_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gridSalidas.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                If gridSalidas.RowCount > 0 Then
                    If Convert.ToInt32(gridSalidas.Rows(gridSalidas.CurrentRow.Index).Cells(0).Value) = 0 Then
                        gridSalidas.Rows(gridSalidas.CurrentRow.Index).Cells(0).Value = 1
                    Else
                        gridSalidas.Rows(gridSalidas.CurrentRow.Index).Cells(0).Value = 0
                    End If
                End If
                ' Suppressing the key press stops the DataGridView from moving to the next row on
                ' Enter, so the toggled row stays current.
                e.SuppressKeyPress = True
            ElseIf e.KeyCode = Keys.Delete Then
                If gridSalidas.RowCount > 0 Then
                    If gridSalidas.CurrentRow.Index >= 0 Then

                        cnx.permisoCoordinador()

                        If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
                            gridSalidas.Focus()
                            Exit Sub
                        End If

                        If cnx.devolverRegistro(Me.Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;") Then

                            If huella.validarHuella(IDUsuarioSupervisor, IDUsuarioSupervisorSuc) = False Then
                                Exit Sub
                            End If

                            desacivarpedido()

                        Else
                            desacivarpedido()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "gridSalidas_KeyDown")
        End Try
    End Sub

    ''' <summary>
    ''' Clearing first makes llenadoRegistros repaint every row from scratch. This also drops the
    ''' white/black colors left by a reactivation.
    ''' </summary>
    Private Sub btnRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefrescar.Click
        Try
            gridSalidas.Rows.Clear()
            llenadoRegistros()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "gridSalidas_KeyDown")
        End Try
    End Sub


    ''' <summary>
    ''' Stops refreshing as soon as the form is hidden; the timer restarts only through
    ''' llenadoRegistros.
    ''' </summary>
    Private Sub FormTiempos_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = False Then
            Timer1.Stop()
        End If
    End Sub
    ''' <summary>
    ''' Opens the next screen chosen by formulario. FormTiempoRegreso is reloaded with llenaRegresos
    ''' before it is shown, and FormArmadoPedido gets its timer re-enabled.
    ''' </summary>
    Private Sub FormTiempos_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Timer1.Stop()

        Select Case formulario
            Case "FormTiempoRegreso"
                FormTiempoRegreso.llenaRegresos()
                FormTiempoRegreso.Show()
            Case "FormArmadoPedido"
                FormArmadoPedido.Timer1.Enabled = True
                FormArmadoPedido.Show()
        End Select

    End Sub

    ''' <summary>
    ''' Keeps every row unselected, so the selection highlight never covers the per-row background
    ''' colors.
    ''' </summary>
    Private Sub gridSalidas_SelectionChanged(sender As Object, e As EventArgs) Handles gridSalidas.SelectionChanged
        gridSalidas.ClearSelection()
    End Sub

    ''' <summary>
    ''' Toggles the inactivo flag of the current row's folio in dtPedidoActivo, repaints the row,
    ''' and writes the full list of inactive folios to the shared setting that llenadoRegistros
    ''' reads back. Folios without a dtPedidoActivo entry are left unchanged.
    ''' </summary>
    Private Sub desacivarpedido()
        Try

            Dim findVentasDesactivadas() As DataRow
            findVentasDesactivadas = dtPedidoActivo.Select("id_venta = " & Convert.ToInt32(gridSalidas.Rows(gridSalidas.CurrentRow.Index).Cells(2).Value))
            If findVentasDesactivadas.Length > 0 Then
                If findVentasDesactivadas(0).Item("inactivo") = 0 Then

                    findVentasDesactivadas(0).Item("inactivo") = 1

                    ' The whole list is rebuilt from dtPedidoActivo instead of appending, so the
                    ' setting always equals the current set of inactive folios. For example,
                    ' folios 105 and 112 give "105,112".
                    listafolios = ""

                    For i = 0 To dtPedidoActivo.Rows.Count - 1
                        If dtPedidoActivo.Rows(i).Item("inactivo") = 1 Then
                            If listafolios = "" Then
                                listafolios = dtPedidoActivo.Rows(i).Item("id_venta")
                            Else
                                listafolios += "," & dtPedidoActivo.Rows(i).Item("id_venta")
                            End If
                        End If
                    Next

                    ' After a deactivation the list holds at least the folio just marked, so this
                    ' check only skips a write of an empty value.
                    If listafolios.ToString().Trim().Length > 0 Then
                        cnx.manipuladorDatos("UPDATE configuracionesauditoria SET VALOR = '" & listafolios & "' WHERE configuracion = 'FOLIOS SALIDAS REPARTO DESACTIVADAS';", False)
                    End If
                    gridSalidas.Rows(gridSalidas.CurrentRow.Index).DefaultCellStyle.BackColor = Color.FromArgb(-16777216)
                    gridSalidas.Rows(gridSalidas.CurrentRow.Index).DefaultCellStyle.ForeColor = Color.FromArgb(-1)
                Else
                    ' On reactivation the setting is written even when the list comes out empty,
                    ' which clears it once no folio is held back.
                    findVentasDesactivadas(0).Item("inactivo") = 0
                    listafolios = ""

                    For i = 0 To dtPedidoActivo.Rows.Count - 1
                        If dtPedidoActivo.Rows(i).Item("inactivo") = 1 Then
                            If listafolios = "" Then
                                listafolios = dtPedidoActivo.Rows(i).Item("id_venta")
                            Else
                                listafolios += "," & dtPedidoActivo.Rows(i).Item("id_venta")
                            End If
                        End If
                    Next
                    ' A reactivated row is painted plain white with black text; its colonia colors
                    ' return only when the grid is cleared and filled again.
                    gridSalidas.Rows(gridSalidas.CurrentRow.Index).DefaultCellStyle.BackColor = Color.FromArgb(-1)
                    gridSalidas.Rows(gridSalidas.CurrentRow.Index).DefaultCellStyle.ForeColor = Color.FromArgb(-16777216)
                    cnx.manipuladorDatos("UPDATE configuracionesauditoria SET VALOR = '" & listafolios & "' WHERE configuracion = 'FOLIOS SALIDAS REPARTO DESACTIVADAS';", False)
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "desacivarpedido")
        End Try
    End Sub

End Class
