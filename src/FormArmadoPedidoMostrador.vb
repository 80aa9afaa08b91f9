Imports MySql.Data.MySqlClient

Public Class FormArmadoPedidoMostrador
    ''' <summary>
    ''' One connection helper serves every method here: listaPedidos reads through it and then calls
    ''' Desconecta, and Bolsa writes through it before reloading the grid.
    ''' </summary>
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Dim huella As New ClassHuella
    ''' <summary>
    ''' Fills gridPedidoMostrador with today's orders for the current branch (IDSucursal) that are
    ''' active, not yet assembled (ARMADO = 0), not of a delivery sale type and have
    ''' id_tipopagoventa 0. With Bolsa False it only appends orders whose folio is not already in
    ''' the grid, so rows already shown are never removed; Bolsa True clears the grid first and
    ''' gives a full reload.
    ''' </summary>
    Public Sub listaPedidos(Optional Bolsa As Boolean = False)
        Dim drDetalle As MySqlDataReader = Nothing
        Dim queryFiltro As String, venta As String
        Dim agrega As Boolean
        Dim fila As Boolean
        venta = ""
        queryFiltro = ""
        agrega = False
        fila = False

        Try
            ' The branch setting decides between two paths: with a screen, orders are first
            ' filtered by their production state; without one, every pending order is listed.
            Dim tienePantalla As Boolean = funciones.verificarUsaPantalla
            If Bolsa Then
                gridPedidoMostrador.Rows.Clear()
                gridPedidoMostrador.Focus()
            End If
            If tienePantalla = True Then
                Dim tieneProduccionEntera() As String
                ' Returns one row per order line, not per order: column 2 is "article-produccion"
                ' and column 3 is 1 when the article has an active tiempoproduccion entry. The
                ' date window covers today from 00:00:00 to 23:59:59.
                Dim sqlPendientes As String = "SELECT v.id_venta,v.id_sucursal, " &
                                        "concat(vd.id_articulo, '-', vd.produccion), " &
                                        "if(tp.id_articulo is not null, 1, 0) as produccion " &
                                        "FROM venta v " &
                                        "inner Join ventadetalle vd ON vd.id_venta = v.id_venta and " &
                                        "vd.id_ventasucursal = v.id_sucursal " &
                                        "inner Join tipoventa tv on v.id_tipoventa = tv.id_tipoventa " &
                                        "inner Join articulo a ON a.id_articulo = vd.id_articulo " &
                                        "Left Join promocion p ON p.id_promocion = vd.id_promocion " &
                                        "left join tiempoproduccion tp ON (vd.id_articulo = tp.id_articulo and tp.status = 1) " &
                                        "where  v.id_sucursal = " & IDSucursal & " AND v.STATUS = 1 and V.ARMADO = 0 " &
                                        "and tv.domicilio <> 1 and tv.status = 1 AND v.fechaalta " &
                                        "between '" & funciones.ConvertirFechaaMysql(Date.Now) & " 00:00:00' and '" & funciones.ConvertirFechaaMysql(Date.Now) & " 23:59:59' " &
                                        "and v.id_tipopagoventa = 0;"
                Dim dtPendientes As DataTable = cnx.DataTable(sqlPendientes)
                If dtPendientes.Rows.Count > 0 Then
                    ' An order is kept unless one of its lines has a timed article (flag 1) whose
                    ' produccion part is 0; that line sets agrega False and ends the scan. For
                    ' example, order 10 with lines "5-1" flag 1 and "7-0" flag 0 is kept, while
                    ' order 11 with a line "5-0" flag 1 is dropped.
                    For Each rowPend As DataRow In dtPendientes.Rows
                        Dim idventa As String = rowPend.Item(0)
                        For Each rowPend1 As DataRow In dtPendientes.Rows
                            tieneProduccionEntera = rowPend1.Item(2).ToString.Split("-")
                            If idventa = rowPend1.Item(0) And tieneProduccionEntera(1) = 1 And rowPend1.Item(3) = 1 Then
                                agrega = True
                            Else
                                If idventa = rowPend1.Item(0) And rowPend1.Item(3) = 0 Then
                                    agrega = True
                                Else
                                    If idventa = rowPend1.Item(0) And tieneProduccionEntera(1) = 0 And rowPend1.Item(3) = 1 Then
                                        agrega = False
                                        Exit For
                                    End If
                                End If
                            End If
                        Next
                        ' The outer loop runs once per line, so an order with three lines is
                        ' appended three times, e.g. "10,10,10,". The duplicates do no harm inside
                        ' the SQL IN list. Resetting agrega keeps one order's result from carrying
                        ' into the next.
                        If agrega Then venta += rowPend.Item(0) & ","
                        agrega = False
                    Next
                End If

                ' If no order passes the filter, the detail query is skipped and the grid keeps
                ' whatever rows it already had.
                If venta <> "" Then
                    venta = venta.TrimEnd(",")
                    queryFiltro = " and v.id_venta in (" & venta & ")"
                    ' Groups the lines to one row per order. PEDIDO joins "quantity name
                    ' observation" for each line, using the promotion name when the line belongs
                    ' to a promotion. The hour is shown as HH:MM:SS.
                    Dim sqlDetalle As String = "SELECT v.id_venta,DATE_FORMAT(v.fechaalta, '%T') as hora, v.ALIAS_CLIENTE, " &
                "group_concat(truncate(vd.cantidad, 0),' ', " &
                                    "case when vd.id_promocion is null then " &
                                        "a.nombre else p.nombre end, ' ', " &
                                    "ifnull(vd.observacion, '')) as PEDIDO " &
                "FROM venta v " &
                "inner Join ventadetalle vd ON vd.id_venta = v.id_venta and " &
                                         "vd.id_ventasucursal = v.id_sucursal " &
                "inner Join tipoventa tv on v.id_tipoventa = tv.id_tipoventa " &
                "inner Join articulo a ON a.id_articulo = vd.id_articulo " &
                "Left Join promocion p ON p.id_promocion = vd.id_promocion " &
                "where  v.id_sucursal = '" & IDSucursal &
                    "' AND v.STATUS = 1 and V.ARMADO = 0 and tv.domicilio <> 1 and tv.status = 1 AND v.fechaalta " &
                    "between '" & funciones.ConvertirFechaaMysql(Date.Now) & " 00:00:00' " &
                    "and '" & funciones.ConvertirFechaaMysql(Date.Now) & " 23:59:59' " &
                    "and v.id_tipopagoventa = 0 " &
                                     queryFiltro &
                                    " group by v.id_venta;"

                    drDetalle = cnx.consulta(sqlDetalle)
                    If drDetalle IsNot Nothing Then
                        If drDetalle.HasRows Then
                            Do While drDetalle.Read()
                                ' Looks for the folio in column 2 of every current row so an order
                                ' already on screen is not added twice; fila is reset after each
                                ' order.
                                For Each rowDetalle As DataGridViewRow In gridPedidoMostrador.Rows
                                    If rowDetalle.Cells(2).Value = drDetalle.GetValue(0) Then
                                        fila = True
                                    End If
                                Next
                                If fila = False Then
                                    ' The columns are: first cell 0 (unchecked, the cell that
                                    ' clicks and Enter/Space toggle), bag count defaulting to 1,
                                    ' folio, hour, customer alias and the order text.
                                    gridPedidoMostrador.Rows.Add(
                                        0,
                                        1,
                                        drDetalle.GetValue(0),
                                        drDetalle.GetValue(1),
                                        drDetalle.GetValue(2),
                                        drDetalle.GetValue(3)
                                    )
                                End If
                                fila = False
                            Loop
                            drDetalle.Close()
                        End If
                    End If
                End If
            Else 'no tiene pantalla
                ' Same query and grid fill as the screen path, but without the IN filter, so every
                ' pending order of today is listed.
                drDetalle = cnx.consulta("SELECT v.id_venta,DATE_FORMAT(v.fechaalta, '%T') as hora, v.ALIAS_CLIENTE, " &
                "group_concat(truncate(vd.cantidad, 0),' ', " &
                                    "case when vd.id_promocion is null then " &
                                        "a.nombre else p.nombre end, ' ', " &
                                    "ifnull(vd.observacion, '')) as PEDIDO " &
                "FROM venta v " &
                "inner Join ventadetalle vd ON vd.id_venta = v.id_venta and " &
                                         "vd.id_ventasucursal = v.id_sucursal " &
                "inner Join tipoventa tv on v.id_tipoventa = tv.id_tipoventa " &
                "inner Join articulo a ON a.id_articulo = vd.id_articulo " &
                "Left Join promocion p ON p.id_promocion = vd.id_promocion " &
                "where  v.id_sucursal = '" & IDSucursal &
                    "' AND v.STATUS = 1 and V.ARMADO = 0 and tv.domicilio <> 1 and tv.status = 1 AND v.fechaalta " &
                    "between '" & funciones.ConvertirFechaaMysql(Date.Now) & " 00:00:00' " &
                    "and '" & funciones.ConvertirFechaaMysql(Date.Now) & " 23:59:59' " &
                    "and v.id_tipopagoventa = 0 " &
                                     "group by v.id_venta;")
                If drDetalle IsNot Nothing Then
                    If drDetalle.HasRows Then
                        Do While drDetalle.Read()
                            For Each rowDetalle As DataGridViewRow In gridPedidoMostrador.Rows
                                If rowDetalle.Cells(2).Value = drDetalle.GetValue(0) Then
                                    fila = True
                                End If
                            Next
                            If fila = False Then
                                gridPedidoMostrador.Rows.Add(
                                        0,
                                        1,
                                        drDetalle.GetValue(0),
                                        drDetalle.GetValue(1),
                                        drDetalle.GetValue(2),
                                        drDetalle.GetValue(3)
                                    )
                            End If
                            fila = False
                        Loop
                        drDetalle.Close()
                    End If
                End If
            End If
            cnx.Desconecta()

            ' The row colours are set again after each load, matching those applied in the Shown
            ' handler.
            With gridPedidoMostrador
                .RowsDefaultCellStyle.BackColor = Color.LightBlue
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            End With
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "listaPedidos")
        End Try
    End Sub
    ''' <summary>
    ''' The grid sizes rows and columns to their content and wraps text, so long PEDIDO texts stay
    ''' readable. The first load then runs without clearing the grid.
    ''' </summary>
    Private Sub FormArmadoPedidoMostrador_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        With gridPedidoMostrador 'Aqui se ajusta el tamaño del control datagrid y su contenido 
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
            'Establece alternancia de colores en el fondo de las filas
            .RowsDefaultCellStyle.BackColor = Color.LightBlue
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        End With
        listaPedidos()

    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Close()
    End Sub

    Private Sub gridPedidoMostrador_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles gridPedidoMostrador.CurrentCellDirtyStateChanged
        Try
            If gridPedidoMostrador.IsCurrentCellDirty Then
                ' Confirma el cambio tan pronto como se produce para  
                ' activar el evento CellValueChanged.
                gridPedidoMostrador.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If

        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "DataGridFacturas_CurrentCellDirtyStateChanged")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataGridFacturas_CurrentCellDirtyStateChanged")
        End Try
    End Sub

    Private Sub btnArmado_Click(sender As Object, e As EventArgs) Handles btnArmado.Click
        ' With an empty grid nothing is marked and no authorization is asked for.
        If gridPedidoMostrador.Rows.Count > 0 Then
            Bolsa()
        End If
    End Sub

    ''' <summary>
    ''' Asks for an authorizing user, then marks every checked order as assembled and stores its bag
    ''' count and who packed it and when. Finally it reloads the grid from scratch, so the marked
    ''' orders disappear.
    ''' </summary>
    Private Sub Bolsa()
        Try
            Dim bolsas As Decimal = 1

            ' When the LECTOR_HUELLA configuration is set to 1, the simple authorization dialog is
            ' used and the fingerprint must be confirmed. Otherwise the full authorization dialog
            ' alone is enough.
            If cnx.devolverRegistro(Me.Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;") Then

                FormAutorizacionesSimples.opcion = "STEAMER"
                If FormAutorizacionesSimples.Visible = False Then FormAutorizacionesSimples.ShowDialog()
                ' The user ids are read after the dialog closes. Only both being 0 counts as
                ' cancelled, and it ends the method before any update.
                If IDUsuariopaquete = 0 And IDUsuariopaqueteSuc = 0 Then
                    Exit Sub
                Else
                    If Not (huella.validarHuella(IDUsuariopaquete, IDUsuariopaqueteSuc)) Then
                        Exit Sub
                    End If
                End If
            Else
                FormAutorizaciones.opcion = "STEAMER"
                If FormAutorizaciones.Visible = False Then FormAutorizaciones.ShowDialog()
                ' No fingerprint check on this path: a non-zero user id from the dialog is enough
                ' to continue.
                If IDUsuariopaquete = 0 And IDUsuariopaqueteSuc = 0 Then
                    Exit Sub
                End If
            End If

            Dim celChk As DataGridViewCheckBoxCell
            For Each row As DataGridViewRow In gridPedidoMostrador.Rows
                celChk = TryCast(row.Cells("ARMADO"), DataGridViewCheckBoxCell)
                If Convert.ToBoolean(celChk.Value) Then
                    ' The bag count is reset for each row. A blank cell keeps 1, "3" gives 3, and
                    ' an empty (Nothing) or non-numeric cell raises an error that the inner Catch
                    ' turns back into 1.
                    bolsas = 1
                    Try
                        If Trim(row.Cells("bolsas").Value.ToString).Length > 0 Then bolsas = row.Cells("bolsas").Value
                    Catch ex As Exception
                        bolsas = 1
                    End Try

                    ' Sets armado = 1, which takes the order out of listaPedidos' ARMADO = 0
                    ' filter. Because of the inner join, an order with no tiempo row is matched by
                    ' nothing, so it is not marked at all.
                    cnx.manipuladorDatos(" update tiempo t inner join venta v on (v.id_venta=t.id_venta) " &
                                         "set t.bolsa='" & bolsas &
                                         "',  t.id_usuariopaquete='" & IDUsuariopaquete &
                                         "', t.id_usuariopaquetesucursal='" & IDUsuariopaqueteSuc &
                                         "',  t.horapaquete=now(), v.armado=1 " &
                                         " WHERE v.id_venta ='" & Trim(row.Cells("folio").Value) & "' " &
                                         "and v.id_sucursal =" & IDSucursal & " ;", False)
                End If
            Next
            ' Clears and reloads the grid so orders marked as assembled vanish and the focus
            ' returns to the grid.
            listaPedidos(True)

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "Bolsa()")
        End Try
    End Sub

    Private Sub gridPedidoMostrador_KeyDown(sender As Object, e As KeyEventArgs) Handles gridPedidoMostrador.KeyDown
        If gridPedidoMostrador.RowCount > 0 Then
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Space Then
                ' Suppressing the key keeps the grid from handling Enter itself, such as moving to
                ' the next row, so the key only flips the current row's first cell between 0 and
                ' 1.
                e.SuppressKeyPress = True
                If Convert.ToInt32(gridPedidoMostrador.Rows.Item(gridPedidoMostrador.CurrentRow.Index).Cells(0).Value) = 0 Then
                    gridPedidoMostrador.Rows.Item(gridPedidoMostrador.CurrentRow.Index).Cells(0).Value = 1
                Else
                    gridPedidoMostrador.Rows.Item(gridPedidoMostrador.CurrentRow.Index).Cells(0).Value = 0
                End If
            End If
        End If
    End Sub

    Private Sub gridPedidoMostrador_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridPedidoMostrador.CellClick
        ' A click on any cell of a data row flips the first cell. RowIndex -1 is the header row
        ' and is ignored.
        If gridPedidoMostrador.RowCount > 0 AndAlso e.RowIndex >= 0 Then
            If Convert.ToInt32(gridPedidoMostrador.Rows.Item(e.RowIndex).Cells(0).Value) = 0 Then
                gridPedidoMostrador.Rows.Item(e.RowIndex).Cells(0).Value = 1
            Else
                gridPedidoMostrador.Rows.Item(e.RowIndex).Cells(0).Value = 0
            End If
        End If
    End Sub

    Private Sub btnRefrescar_Click(sender As Object, e As EventArgs) Handles btnRefrescar.Click
        listaPedidos(True)
    End Sub

    Private Sub FormArmadoPedidoMostrador_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Keyboard shortcuts: Escape closes, F5 clears and reloads, and B marks the checked orders
        ' as assembled, the same as the buttons.
        If e.KeyCode = Keys.Escape Then
            btnSalir_Click(sender, e)
        ElseIf e.KeyCode = Keys.F5 Then
            btnRefrescar_Click(sender, e)
        ElseIf e.KeyCode = Keys.B Then
            btnArmado_Click(sender, e)
        End If
    End Sub
End Class
