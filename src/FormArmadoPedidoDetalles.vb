' Shows the line items of one sale, whose id is read from lbIdVenta, and lets a user record that
' sale as packed. On load, consultaDetallesVenta stages today's active detail rows in
' VentaTableSub, then copies each one into VentaTable followed by its sub-item rows, and binds
' VentaTable to gridDetalles. horaVenta holds the time elapsed since the sale was created, and
' Timer1 advances it one second per tick. btnArmado asks for authorization, stamps the bag count
' and authorizing user ids, marks the sale armado, updates the call-center record, and then
' refreshes FormArmadoPedido before closing.
Imports MySql.Data.MySqlClient
Public Class FormArmadoPedidoDetalles
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Dim ventas As New ClassVenta
    ''' <summary>
    ''' Both tables share the same seven-column layout, so a staged row in VentaTableSub can be
    ''' copied into VentaTable position by position.
    ''' </summary>
    Public VentaTable As New DataTable("Venta")
    Public VentaTableSub As New DataTable("VentaSub")
    ''' <summary>
    ''' Taken from the TIMEDIFF column of the detail query and then advanced by Timer1_Tick.
    ''' </summary>
    Dim horaVenta As TimeSpan
    Dim Service As New ClassWebService
    Dim huella As New ClassHuella

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        ' The timer is stopped first so it does not keep ticking after the form closes.
        Timer1.Stop()
        ' Both package lists are emptied before listaPedidos runs, the same sequence btnArmado
        ' follows after saving.
        FormArmadoPedido.listaPaquetes.Rows.Clear()
        FormArmadoPedido.listaPaquetesMostrador.Rows.Clear()
        FormArmadoPedido.listaPedidos()
        FormArmadoPedido.listaPaquetes.Focus()
        Me.Close()
    End Sub

    ''' <summary>
    ''' A sub-item row is added with Nothing in CANTIDAD, which is stored as DBNull, and
    ''' DBNull.ToString gives "", so it turns light blue. A main row has a quantity and COMPUESTO 0,
    ''' so it turns light goldenrod; only a row with a quantity and a nonzero COMPUESTO turns green.
    ''' </summary>
    Sub colorearGrid()
        For Each fila In gridDetalles.Rows
            If fila.Cells("CANTIDAD").value.ToString = "" Then
                fila.DefaultCellStyle.BackColor = Color.LightBlue
            ElseIf fila.Cells("compuesto").Value <> 0 Then
                fila.DefaultCellStyle.BackColor = Color.LightGreen
                fila.DefaultCellStyle.ForeColor = Color.Black
            Else
                fila.DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            End If
        Next
    End Sub

    Private Sub btnArmado_Click(sender As Object, e As EventArgs) Handles btnArmado.Click
        Try
            Timer1.Stop()
            ' When the configuration query finds LECTOR_HUELLA set to 1, the simple authorization
            ' form is shown and the fingerprint must also validate. Otherwise the regular
            ' authorization form alone decides.
            If cnx.devolverRegistro(Me.Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;") Then
                FormAutorizacionesSimples.opcion = "STEAMER"
                If Not FormAutorizacionesSimples.Visible Then
                    FormAutorizacionesSimples.ShowDialog()
                End If
                ' The two user ids are read after the dialog closes. When both are 0, the click
                ' ends without saving anything.
                If IDUsuariopaquete = 0 And IDUsuariopaqueteSuc = 0 Then
                    Return
                End If
                If Not huella.validarHuella(IDUsuariopaquete, IDUsuariopaqueteSuc) Then
                    Return
                End If
            Else

                FormAutorizaciones.opcion = "STEAMER"
                If Not FormAutorizaciones.Visible Then
                    FormAutorizaciones.ShowDialog()
                End If
                If IDUsuariopaquete = 0 And IDUsuariopaqueteSuc = 0 Then
                    Return
                End If

            End If

            If Trim(lbIdVenta.Text) <> "" Then
                ' The armado=0 condition means a sale already marked as packed is left untouched,
                ' so a second click does not overwrite the first stamp. The bag text and sale id
                ' are escaped because they are spliced into the SQL.
                cnx.manipuladorDatos(" update tiempo t inner join venta v on (v.id_venta=t.id_venta) set t.bolsa='" & EscaparSql(txtBolsa.Text) & "',  t.id_usuariopaquete='" & IDUsuariopaquete & "', t.id_usuariopaquetesucursal='" & IDUsuariopaqueteSuc & "',  t.horapaquete=now(), v.armado=1  WHERE v.id_venta ='" & EscaparSql(Trim(lbIdVenta.Text)) & "' and v.armado=0;", False)
                ' The label text is converted to Integer here. A non-numeric value raises an
                ' exception that the Catch logs, after the update above has already run.
                actualizaStatusVentaCallCenter(Trim(lbIdVenta.Text), IDSucursal)
                FormArmadoPedido.listaPaquetes.Rows.Clear()
                FormArmadoPedido.listaPaquetesMostrador.Rows.Clear()
                FormArmadoPedido.listaPedidos()
                FormArmadoPedido.listaPaquetes.Focus()
                Me.Close()
            End If

        Catch ex As Exception
            ' Failures are only logged, and the form stays open with the timer stopped.
            cnx.Log(ex.Message, Me.Name, "btnArmado_Click()")
        End Try
    End Sub


    ''' <summary>
    ''' Marks the matching ventatmp row as processed, but only while its status is 0 and it is
    ''' cobrado. For example, id_tipoventa 2 gets status 4 and 'EN BOLSA', and any other type gets
    ''' status 3 and 'VENTA REALIZADA'. Returns False on an exception and True otherwise; with no As
    ''' clause the result is typed Object, and the caller ignores it.
    ''' </summary>
    Function actualizaStatusVentaCallCenter(ByVal idVenta As Integer, ByVal idSucursal As Integer)
        'CALLCENTER
        Try
            cnx.manipuladorDatos("update tiempo ti inner join ventatmp v on (v.id_tabla=ti.id_venta and v.id_tablasucursal=ti.id_ventasucursal) set v.status=if(v.id_tipoventa=2,4,3),v.detalle = if(v.id_tipoventa=2,'EN BOLSA','VENTA REALIZADA'), v.actualizacion=now(), v.ID_SUCURSALACTUALIZA='" & idSucursal & "' where ti.id_venta='" & idVenta & "' and ti.id_ventasucursal='" & idSucursal & "' and v.status=0 AND V.COBRADO=1;", False)
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' The ID_ARTICULO check makes column creation run once, so a later call does not fail by
    ''' adding duplicate columns.
    ''' </summary>
    Sub CrearDataTableVenta()
        Try
            If Not VentaTable.Columns.Contains("ID_ARTICULO") Then
                With VentaTable
                    .Columns.Add("ID_DETALLE", Type.GetType("System.Int32"))
                    .Columns.Add("CANTIDAD", Type.GetType("System.Int32"))
                    .Columns.Add("CANTIDAD_EXTRA", Type.GetType("System.Int32"))
                    .Columns.Add("ID_ARTICULO", Type.GetType("System.Int32"))
                    .Columns.Add("ARTICULO", Type.GetType("System.String"))
                    .Columns.Add("OBSERVACION", Type.GetType("System.String"))
                    .Columns.Add("COMPUESTO", Type.GetType("System.Int32"))
                End With
            End If

            If Not VentaTableSub.Columns.Contains("ID_ARTICULO") Then
                With VentaTableSub
                    .Columns.Add("ID_DETALLE", Type.GetType("System.Int32"))
                    .Columns.Add("CANTIDAD", Type.GetType("System.Int32"))
                    .Columns.Add("CANTIDAD_EXTRA", Type.GetType("System.Int32"))
                    .Columns.Add("ID_ARTICULO", Type.GetType("System.Int32"))
                    .Columns.Add("ARTICULO", Type.GetType("System.String"))
                    .Columns.Add("OBSERVACION", Type.GetType("System.String"))
                    .Columns.Add("COMPUESTO", Type.GetType("System.Int32"))
                End With
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "CrearDataTableVenta()")
        End Try
    End Sub

    Sub consultaDetallesVenta()
        Try
            Dim Reader As MySqlDataReader
            Dim IDventadetalle As Integer
            CrearDataTableVenta()
            If Trim(lbIdVenta.Text) <> "" Then
                '===================================================================================================
                '================ SE OBTIENES LOS DETALLES DE VENTA ================================================
                '===================================================================================================
                Reader = cnx.consulta(" SELECT vd.ID_VENTADETALLE, vd.cantidad, vd.id_articulo, case " &
                                        " when vd.id_promocion is null then a.nombre " &
                                        " else (select nombre from promocion where id_promocion=vd.id_promocion and status=1) " &
                                        " end as nombre, " &
                                        " vd.observacion, v.fechaalta, TIMEDIFF(now(),v.fechaalta) as diferencia " &
                                        " FROM ventadetalle vd " &
                                        " inner join venta v on (v.id_venta = vd.id_venta and v.id_sucursal = vd.id_ventasucursal) " &
                                        " inner join articulo a on (vd.id_articulo = a.ID_ARTICULO) " &
                                        " where vd.ID_VENTA ='" & EscaparSql(Trim(lbIdVenta.Text)) & "' AND vd.STATUS = 1 " &
                                        " AND vd.id_sucursal='" & IDSucursal & "' " &
                                        " AND date(vd.fechaalta) = curdate();")

                If Reader.HasRows Then
                    While Reader.Read
                        ' Main rows get CANTIDAD_EXTRA Nothing and COMPUESTO 0. Column 5,
                        ' fechaalta, is read but not stored.
                        VentaTableSub.Rows.Add(Reader.GetValue(0), Reader.GetValue(1), Nothing, Reader.GetValue(2), Reader.GetValue(3), Reader.GetValue(4), 0)
                        ' horaVenta is overwritten on every row, so the value from the last row
                        ' read is the one that remains.
                        horaVenta = If(Reader.GetValue(6) Is Nothing, Nothing, Reader.GetValue(6))
                    End While
                End If
                ' Each reader is closed and the connection released before the next query is
                ' issued in the loop below.
                Reader.Close()
                cnx.Desconecta()
                ' Each main row is copied and then immediately followed by its own sub-item rows,
                ' which keeps every sub-item grouped under its parent in the grid.
                For Each venta As DataRow In VentaTableSub.Rows
                    IDventadetalle = venta.Item(0)
                    ' Main item rows carry COMPUESTO 0, which colorearGrid compares.
                    VentaTable.Rows.Add(venta.Item(0), venta.Item(1), venta.Item(2), venta.Item(3), venta.Item(4), venta.Item(5), venta.Item(6))
                    '===================================================================================================
                    '================ SE OBTIENES LOS DETALLES DE LA VENTA DE LOS SUBPRODUCTOS =========================
                    '===================================================================================================
                    Reader = cnx.consulta("select vds.id_ventadetalle, vds.cantidad, vds.id_articulo, a.nombre, vds.observacion,vds.cambio " &
                                        " from ventadetallesub vds " &
                                        " inner join articulo a on (a.id_articulo = vds.id_articulo) " &
                                        " where vds.id_ventadetalle='" & IDventadetalle & "'" &
                                        " and vds.id_sucursal='" & IDSucursal & "' and vds.status=1;")
                    If Reader.HasRows Then
                        While Reader.Read
                            ' Sub-item rows leave CANTIDAD empty and put the quantity in
                            ' CANTIDAD_EXTRA and vds.cambio in COMPUESTO. ID_DETALLE holds the
                            ' parent's id_ventadetalle.
                            VentaTable.Rows.Add(Reader.GetValue(0), Nothing, Reader.GetValue(1), Reader.GetValue(2), Reader.GetValue(3), Reader.GetValue(4), Reader.GetValue(5))
                        End While
                    End If
                    Reader.Close()
                    cnx.Desconecta()
                Next

                gridDetalles.DataSource = VentaTable
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "consultaDetallesVenta()")
        End Try
    End Sub

    Private Sub FormDetallesPedido_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        consultaDetallesVenta()
    End Sub

    Private Sub btnAumenta_Click(sender As Object, e As EventArgs) Handles btnAumenta.Click
        ' Val yields 0 for an empty or non-numeric box, so the count only grows once it is at
        ' least 1.
        If Val(txtBolsa.Text) >= 1 Then
            txtBolsa.Text = Convert.ToInt32(txtBolsa.Text) + 1
        End If
    End Sub

    Private Sub btnDisminuye_Click(sender As Object, e As EventArgs) Handles btnDisminuye.Click
        ' The floor is 1: a value of 2 becomes 1, while a value of 1 stays unchanged.
        If Val(txtBolsa.Text) > 1 Then
            txtBolsa.Text = Convert.ToInt32(txtBolsa.Text) - 1
        End If
    End Sub

    Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim t As New TimeSpan(0, 0, 1)
        Try
            ' The elapsed time grows by a fixed one second per tick, whatever interval the timer
            ' is set to.
            horaVenta = horaVenta + t
            lbTiempo.Text = horaVenta.ToString("T")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "Timer1_Tick()")
        End Try
    End Sub

    ''' <summary>
    ''' Esc exits, B packs, and numeric-keypad plus and minus change the bag count. S and R hide
    ''' this form rather than close it, so its loaded data stays in memory while the other form is
    ''' shown.
    ''' </summary>
    Sub FormArmadoPedidoDetalles_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            btnSalir_Click(sender, e)
        ElseIf e.KeyCode = Keys.B Then
            btnArmado.PerformClick()
        ElseIf e.KeyCode = Keys.Add Then
            btnAumenta.PerformClick()
        ElseIf e.KeyCode = Keys.Subtract Then
            btnDisminuye.PerformClick()
        ElseIf e.KeyCode = Keys.S Then
            Me.Hide()
            FormTiempos.Show()
        ElseIf e.KeyCode = Keys.R Then
            Me.Hide()
            FormTiempoRegreso.Show()
        End If
    End Sub

    Private Sub txtBolsa_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBolsa.KeyPress
        funciones.SoloNumeros(e)
    End Sub

    ''' <summary>
    ''' Nothing becomes "". Otherwise backslashes and single quotes are doubled, so O'Neil becomes
    ''' O''Neil and a\b becomes a\\b.
    ''' </summary>
    Private Shared Function EscaparSql(ByVal valor As String) As String
        If valor Is Nothing Then Return ""
        Return valor.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Returns at most one row, with the uppercased colony, street and number joined into Direccion
    ''' plus the client's phone. Each join matches both the id and its sucursal column. On failure
    ''' the error is logged and Nothing is returned.
    ''' </summary>
    Function GetCliente(ByVal IDsucursal As Integer, ByVal IdVenta As Integer)
        Dim dt As DataTable = Nothing
        Dim query As String = "select V.id_VENTA, V.ID_SUCURSAL, V.FECHAALTA, upper(concat(Col.nombre, ' ', C.calle, ' ', C.numero)) as Direccion, T.telefono from Venta V " +
            "inner Join cliente C ON v.id_cliente = C.id_cliente AND V.ID_CLIENTESUCURSAL = c.id_sucursal " +
            "inner Join Colonia Col ON C.id_colonia = Col.ID_COLONIA AND C.id_coloniasucursal = Col.id_sucursal " +
            "inner Join Telefono T ON C.ID_TELEFONO = T.id_telefono AND C.id_telefonosucursal = T.ID_SUCURSAL " +
            "where id_Venta = " & IdVenta & " AND V.id_sucursal =  " & IDsucursal & " limit 1;"
        Try
            dt = cnx.DataTable(query)
        Catch ex As Exception
            cnx.Log(ex.Message, "FormVentaTelefonoNew", "GetCliente")
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Counts seconds from 1970-01-01 00:00 without converting the time zone, so 1970-01-02 00:00
    ''' gives 86400.
    ''' </summary>
    Public Shared Function GetUnixTimestamp(ByVal Timestamp As DateTime) As Double
        Dim ComparedDate As DateTime = New DateTime(1970, 1, 1, 0, 0, 0, 0)
        Dim timespan As TimeSpan = (Timestamp - ComparedDate)
        Return timespan.TotalSeconds
    End Function

End Class
