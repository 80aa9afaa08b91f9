''' <summary>
''' Lets the user choose a date range, lists the sent, active orders of the current IDSucursal in
''' that range, and shows the detail lines of the chosen order in a grid. btnBuscar_Click binds
''' listaPedidos with FOLIO as the value and INFO as the visible text. A click or Enter on the list
''' passes the selected FOLIO to MostrarPedido, which rebuilds gridPedido. All queries go through
''' the shared cnx object, and errors are written with cnx.Log rather than shown to the user.
''' </summary>
Public Class FormConsultaPedidos

    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    Private Sub FormConsultaPedidos_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyValue = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub MostrarPedido(idPedido As Integer)
        Try
            ' The grid is emptied first so that rows from the previously shown order never mix
            ' with the new one.
            gridPedido.Rows.Clear()
            Dim reader As MySql.Data.MySqlClient.MySqlDataReader
            ' Whole quantities and totals drop their decimals (5.000 shows as 5) and other values
            ' are rounded to three places. Detail rows must match both the order id and the branch
            ' id, and only lines with a total above zero are listed.
            reader = cnx.consulta("select a.id_articulo, a.nombre, if(MOD(pd.cantidad,1)=0,truncate(pd.cantidad,0),round(pd.cantidad,3)) as cantidad, pd.rango, pd.unidad, if(MOD(pd.total,1)=0,truncate(pd.total,0),round(pd.total,3)) as total, p.id_sucursalpedido " _
                 & " from pedidosucursal p " _
                 & " inner join sucursal s on (s.id_sucursal = p.id_sucursalpedido) " _
                 & " inner join pedidosucursaldetalle pd on  (pd.id_pedidosucursal = p.id_pedidosucursal and pd.ID_PEDIDOSUCURSALSUCURSAL = p.id_sucursal) " _
                 & " inner join articulo a on (a.id_articulo = pd.id_articulo) " _
                 & " where p.status=1 and pd.status=1 " _
                 & " and p.id_sucursal='" & IDSucursal & "' and p.id_pedidosucursal='" & idPedido & "' and pd.total> 0;")
            Dim idSucPedido As Integer
            If reader.HasRows Then
                While reader.Read
                    idSucPedido = reader.GetValue(6)
                    ' Cells follow the query's column order 0 to 6, and the eighth cell is left
                    ' empty.
                    Me.gridPedido.Rows.Add(reader.GetValue(0),
                                           reader.GetValue(1),
                                           reader.GetValue(2),
                                           reader.GetValue(3),
                                           reader.GetValue(4),
                                           reader.GetValue(5),
                                           reader.GetValue(6),
                                           Nothing)
                End While
            End If
            ' The reader is closed before disconnecting so the connection is free for the next
            ' query.
            reader.Close()
            cnx.Desconecta()

            With gridPedido
                .RowsDefaultCellStyle.BackColor = Color.LightBlue
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            End With

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataTablePedidos")
        End Try
    End Sub

    ''' <summary>
    ''' On a MySqlException it logs the error and returns the empty table, so the caller gets no
    ''' rows instead of an exception. Other exception types still propagate.
    ''' </summary>
    Private Function DataTablePedidos() As DataTable
        Dim dt As New DataTable
        Try
            dt = cnx.DataTable(" select id_pedidosucursal as FOLIO, s.nombre as AREA, p.fechaalta, if(p.extra = 1,'EXTRA O PREVIO','') as 'TIPO DE PEDIDO'" _
                      & " from pedidosucursal p " _
                      & " inner join sucursal s on (s.id_sucursal = p.id_sucursalpedido) " _
                      & " where p.status=1 and p.enviado=1 " _
                      & " and p.id_sucursal='" & IDSucursal & "' order by p.fechaalta desc;")
            Return dt
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, Me.Name, "DataTablePedidos")
            Return dt
        End Try
    End Function

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Dim dtpedidos As New DataTable
        Try
            gridPedido.Rows.Clear()
            ' The list is unbound before the new query, so if the query fails it stays empty
            ' instead of showing the previous results.
            listaPedidos.DataSource = Nothing
            ' INFO is built as FECHA dd-mm-yyyy, then FOLIO, then the area name, with " EXTRA"
            ' added for extra=1 and " PREVIO" for extra=2. BETWEEN on date(fechaalta) includes
            ' both end days, and results are sorted oldest first.
            dtpedidos = cnx.DataTable("select p.id_pedidosucursal as FOLIO," _
                                      & "concat('FECHA: ',date_format(p.fechaalta,'%d-%m-%Y'),' *FOLIO: ', p.id_pedidosucursal,' - ',s.nombre,case p.extra " _
                                      & "when 1 then ' EXTRA' when 2 then ' PREVIO'" _
                                      & "else '' end) as INFO " _
                                      & " from pedidosucursal p" _
                                      & " inner join sucursal s on (p.id_sucursalpedido = s.id_sucursal) " _
                                      & " where p.status=1 and p.enviado=1" _
                                      & " and date(p.fechaalta) between '" & funciones.ConvertirFechaaMysql(fecha1.Value) & "' " _
                                      & " and '" & funciones.ConvertirFechaaMysql(fecha2.Value) & "'" _
                                      & " and p.id_sucursal='" & IDSucursal & "' order by p.fechaalta;")
            listaPedidos.DataSource = dtpedidos
            listaPedidos.DisplayMember = "INFO"
            ' With ValueMember set to FOLIO, SelectedValue in the list handlers returns the order
            ' id that MostrarPedido expects.
            listaPedidos.ValueMember = "FOLIO"
            listaPedidos.Focus()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnBuscar_Click")
        End Try

    End Sub

    Private Sub listaPedidos_Click(sender As Object, e As EventArgs) Handles listaPedidos.Click
        MostrarPedido(listaPedidos.SelectedValue)
    End Sub

    Private Sub listaPedidos_KeyDown(sender As Object, e As KeyEventArgs) Handles listaPedidos.KeyDown
        Try
            ' Enter does the same as a click, so after the list gets focus in btnBuscar_Click an
            ' order can be opened from the keyboard.
            If e.KeyValue = Keys.Enter Then
                MostrarPedido(listaPedidos.SelectedValue)
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "listaPedidos_KeyDown()")
        End Try
    End Sub

    Private Sub FormConsultaPedidos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Each time the form is shown, stale results are cleared and focus starts on the first
        ' date picker.
        gridPedido.Rows.Clear()
        listaPedidos.DataSource = Nothing
        fecha1.Focus()
    End Sub

    Private Sub TSVerificar_Click(sender As Object, e As EventArgs)
        cnx.checarPedidos()
    End Sub

End Class
