' Builds the pending-order button board for the current branch. CrearBotonesVentasPendientes
' queries today's open temporary sales and call-center special orders. It fills the shared
' BotonArticulo array with one column per order, holding its key, its caption and a colour name.
' MostrarBotonesVentasPendientes then reads that array in column order and places one coloured
' button per column into the panel, wiring each to BotonVentaPendienteClick. The array is the only
' hand-off between the two methods, so it must be fully built before the display step runs.
Imports MySql.Data.MySqlClient

Partial Public Class ClassVenta

    ''' <summary>
    ''' Rebuilds the board from scratch on each call. Columns are appended in a fixed order: the
    ''' form-specific sales query, then special orders, then the NOTEBAJES sales (skipped for
    ''' FormVentaTelefonoNew), so buttons appear in that order. marcador counts the columns added so
    ''' far and doubles as the next index. Database and other errors are logged and swallowed, which
    ''' can leave the panel empty or the array partly filled.
    ''' </summary>
    Public Sub CrearBotonesVentasPendientes(panel As Panel, formulario As String, ByRef grid As DataGridView)
        Dim hora_inicio_porGrid As Date
        Dim hora_entrega_porGrid As Date
        Dim marcador As Integer = 0
        Dim minutosRestantes As Integer
        Dim rs As MySqlDataReader
        Dim hora_inicio As String = ""
        minutosRestantes = 0
        Try
            ' Walking backwards keeps the indices valid, since disposing a WinForms control
            ' removes it from its parent's Controls collection.
            For indice As Integer = panel.Controls.Count - 1 To 0 Step -1
                panel.Controls(indice).Dispose()
            Next
            panel.Controls.Clear()

            'LIMPIAMOS EL ARREGLO DE LOS BOTONES
            BotonArticulo = Nothing

            ' Taken from the database server rather than the local clock, so the minute count
            ' below uses the same clock as the SQL MAYOR/MENOR test.
            hora_inicio = cnx.DevolverCampo("formPrincipal", "SELECT DATE_FORMAT(now(), '%H:%i:%s');")
            'VENTAS SUCURSALES
            If formulario = "FormVentaTelefonoNew" Then
                ' Phone-sale form: today's active, uncollected sales this branch must send, with
                ' PASOPOREL = 0 and Notebajes = 0. Columns by position: key, delivery time,
                ' display name (alias, else cliente name, else cliente_app name), folio, origin
                ' (APLICACION MOVIL for remote orders), paid tag, MAYOR when more than 20 minutes
                ' remain, pedido_mas_tarde, enviado_por_telefono and the web tag.
                rs = cnx.consulta("select concat(vt.id_venta, '-', vt.id_sucursal), DATE_FORMAT(vt.FECHAENTREGA, '%H:%i:%s'), if(vt.ALIAS_CLIENTE is null or vt.alias_cliente = '', if(c.nombre is null or c.nombre = '', c2.nombre, concat(c.nombre, ' ', c.apellido)), vt.alias_cliente) as nombre, vt.id_venta, " &
                                  "if(vt.id_remoto <> 0,'APLICACION MOVIL',s.nombre) AS nombre, " &
                                  "IF(vt.todopagado = 1, 'TODO PAGADO', ''), " &
                                  "if(TIMEDIFF(DATE_FORMAT(vt.FECHAENTREGA, '%H:%i:%s'), DATE_FORMAT(now(), '%H:%i:%s')) > '00:20:00', 'MAYOR', 'MENOR') AS diferencia, " &
                                  "vt.PEDIDO_MAS_TARDE as pedido_mas_tarde, vt.ENVIADO_POR_TELEFONO AS enviado_por_telefono, IF(vt.id_ventaweb > 0, 'ES WEB', '') esVentaWeb " &
                                  "from ventatmp vt " &
                                  "Left Join cliente c ON (c.id_cliente = vt.id_cliente and c.id_sucursal = vt.id_clientesucursal) " &
                                  "Left Join cliente_app c2 ON (c2.id_clienteremoto = vt.id_clienteremoto And c2.id_sucursal = vt.id_clientesucursal And vt.id_remoto is not null) " &
                                  "inner Join sucursal s ON (s.id_sucursal = vt.id_sucursal) " &
                                  "where vt.id_sucursalenvia = '" & ModuloVariablesGlobales.IDSucursal & "' AND vt.status = 1 AND " &
                                  "date(vt.FECHAENTREGA) = curdate() AND PASOPOREL = 0 and cobrado = 0 and vt.Notebajes = 0 " &
                                  "order by vt.FECHAENTREGA asc;")
            Else
                ' Other forms use the same column positions, since the loop below reads by index.
                ' This query selects sales with PASOPOREL = 1 instead, without the Notebajes
                ' filter or the cliente_app name fallback.
                rs = cnx.consulta(" select concat(vt.id_venta,'-',vt.id_sucursal), DATE_FORMAT(vt.FECHAENTREGA, '%H:%i:%s'), if(vt.ALIAS_CLIENTE is null or vt.alias_cliente='', " &
                                  " concat(c.nombre,' ',c.apellido),vt.alias_cliente) as nombre, vt.id_venta,s.nombre, IF(vt.todopagado=1,'TODO PAGADO',''), " &
                                  " if(TIMEDIFF(DATE_FORMAT(vt.FECHAENTREGA, '%H:%i:%s'), DATE_FORMAT(now(), '%H:%i:%s')) > '00:20:00','MAYOR','MENOR') AS diferencia, " &
                                  " vt.PEDIDO_MAS_TARDE as pedido_mas_tarde, vt.ENVIADO_POR_TELEFONO AS enviado_por_telefono, IF(vt.id_ventaweb > 0, 'ES WEB', '') esVentaWeb" &
                                  " from ventatmp vt " &
                                  " left join cliente c on (c.id_cliente=vt.id_cliente and c.id_sucursal = vt.id_clientesucursal) " &
                                  " inner join sucursal s on (s.id_sucursal=vt.id_sucursal) " &
                                  " where vt.id_sucursalenvia='" & ModuloVariablesGlobales.IDSucursal & "' AND vt.status=1 AND " &
                                  " date(vt.FECHAENTREGA)=curdate()  AND PASOPOREL=1 and cobrado=0 order by vt.FECHAENTREGA asc;")
            End If

            While rs.Read
                'Luego creamos los botones dinámicamente.
                'Generamos una nueva línea de botones
                ReDim Preserve BotonArticulo(2, marcador)
                ' ReDim Preserve can grow only the last dimension, so each order is a column: row
                ' 0 holds the key, row 1 the caption and row 2 the colour name read by
                ' MostrarBotonesVentasPendientes.
                BotonArticulo(0, marcador) = rs.GetValue(0) 'ID
                BotonArticulo(1, marcador) = "FOLIO: " & rs.GetValue(3) & vbCr & _
                                             rs.GetValue(2) & vbCr &
                                             "H. ENTREGA:" & rs.GetValue(1) & vbCr &
                                             "SUC: " & rs.GetValue(4) & vbCr & rs.GetValue(5) & rs.GetValue(7)

                hora_inicio_porGrid = DateTime.Parse(hora_inicio)
                hora_entrega_porGrid = DateTime.Parse(rs.GetValue(1))
                ' Both times are parsed on today's date. A delivery already past gives a negative
                ' count, which lands in the <= 10 branch.
                minutosRestantes = DateDiff(DateInterval.Minute, hora_inicio_porGrid, hora_entrega_porGrid)

                ' Web orders get the WEB colour and their own caption. They skip every other
                ' colour rule, including the NEGRO override.
                If rs.GetValue(9) = "ES WEB" Then
                    BotonArticulo(2, marcador) = "WEB"
                    BotonArticulo(1, marcador) = "FOLIO WEB: " & rs.GetValue(3) & vbCr & _
                                             rs.GetValue(2) & vbCr & _
                                             "H. ENTREGA:" & rs.GetValue(1) & vbCr & _
                                             "SUC: " & rs.GetValue(4) & vbCr & rs.GetValue(5) & rs.GetValue(7)
                Else
                    'si ya se le cobro todo el pedido
                    If rs.GetValue(5) = "TODO PAGADO" Then
                        ' Precedence is paid first, then the pedido_mas_tarde windows, then the
                        ' SQL 20-minute flag. Example: pedido_mas_tarde 1 with 15 minutes left
                        ' gives LIMON. With 45 minutes left no window matches, so MAYOR gives
                        ' AMARILLO.
                        BotonArticulo(2, marcador) = "ANARANJADO"
                    ElseIf rs.GetValue(7) = 1 And (minutosRestantes >= 21 And minutosRestantes <= 30) Then
                        BotonArticulo(2, marcador) = "AMARILLO"
                        'PEDIDO MAS TARDE
                    ElseIf rs.GetValue(7) = 1 And (minutosRestantes >= 11 And minutosRestantes <= 20) Then
                        BotonArticulo(2, marcador) = "LIMON"
                        'pedido mas tarde
                    ElseIf rs.GetValue(7) = 1 And (minutosRestantes <= 10) Then
                        BotonArticulo(2, marcador) = "LILA"
                        'PEDIDO MAS TARDE
                    ElseIf rs.GetValue(6) = "MAYOR" Then
                        BotonArticulo(2, marcador) = "AMARILLO"
                    ElseIf rs.GetValue(6) = "MENOR" Then
                        BotonArticulo(2, marcador) = "VERDE"
                    Else
                        BotonArticulo(2, marcador) = "VERDE"
                    End If
                    ' enviado_por_telefono = 1 overrides whatever colour was picked above, the
                    ' paid colour included.
                    If rs.GetValue(8) = 1 Then
                        BotonArticulo(2, marcador) = "NEGRO"
                    End If
                End If
                marcador = marcador + 1
                'Si la venta es mayor a 20 minutos mostramos los botones en amarillo                
            End While
            ' Each reader is closed and the connection released before the next query is issued.
            rs.Close()
            cnx.Desconecta()

            'Ventas buscar clientes
            rs = cnx.consulta("SELECT CONCAT(p.id_pedidoespecial, '-', p.id_sucursal), CONCAT(c.nombre, ' ', c.apellido), '-', s.nombre,p.recordatorio,p.id_sucursalenviar " &
                           "FROM pedidoespecial p " &
                           "INNER JOIN cliente c ON c.id_cliente = p.id_cliente AND c.id_sucursal = p.id_clientesucursal " &
                           "INNER JOIN sucursal s ON s.id_sucursal = p.id_sucursal " &
                           " WHERE p.status = 1 AND entregado = 0 AND callcenter = 1 " &
                           "AND DATE(p.fechaalta) = DATE(NOW()) AND p.id_sucursalenviar = '" & ModuloVariablesGlobales.IDSucursal & "';")
            ' Special orders are today's active, undelivered call-center orders for this branch.
            ' They are all shown in AZUL with a PEDIR ANTICIPO line and no time-based colouring.
            While rs.Read
                ' Skipped rows take no column, so marcador advances only for orders that are
                ' shown.
                If rs.GetValue(4) = "1" Then
                    'NO MUESTRA RECORDATORIOS
                ElseIf rs.GetValue(5) <> ModuloVariablesGlobales.IDSucursal Then
                    'NO ES LA SUCURSAL A LA QUE LE TOCA BUSCAR
                Else
                    'Generamos una nueva línea de botones
                    ReDim Preserve BotonArticulo(2, marcador)
                    BotonArticulo(0, marcador) = rs.GetValue(0) 'ID
                    ' Unlike the sales captions, the folio shown here is the full id-branch key
                    ' from column 0.
                    Dim descripcion As String = "FOLIO: " & rs.GetValue(0) & vbCr & _
                                                 rs.GetValue(1) & vbCr &
                                                 "PEDIR ANTICIPO" & vbCr &
                                                 "SUC: " & rs.GetValue(3)
                    BotonArticulo(1, marcador) = descripcion
                    BotonArticulo(2, marcador) = "AZUL"
                    marcador = marcador + 1
                End If
            End While
            rs.Close()
            cnx.Desconecta()

            'VENTAS CALL CENTER
            If formulario <> "FormVentaTelefonoNew" Then
                ' Adds NOTEBAJES = 1 sales with PASOPOREL = 0, captioned NO TE BAJES. These get
                ' only the paid, MAYOR and MENOR colours.
                rs = cnx.consulta(" select concat(vt.id_venta,'-',vt.id_sucursal), DATE_FORMAT(vt.FECHAENTREGA, '%H:%i:%s'), if(vt.ALIAS_CLIENTE is null or vt.alias_cliente='', " &
                                  " concat(c.nombre,' ',c.apellido),vt.alias_cliente) as nombre, vt.id_venta,s.nombre, IF(vt.todopagado=1,'TODO PAGADO',''), " &
                                  " if(TIMEDIFF(DATE_FORMAT(vt.FECHAENTREGA, '%H:%i:%s'), DATE_FORMAT(now(), '%H:%i:%s')) > '00:20:00','MAYOR','MENOR') AS diferencia " &
                                  " from ventatmp vt " &
                                  " left join cliente c on (c.id_cliente=vt.id_cliente and c.id_sucursal = vt.id_clientesucursal) " &
                                  " inner join sucursal s on (s.id_sucursal=vt.id_sucursal) " &
                                  " where vt.id_sucursalenvia='" & ModuloVariablesGlobales.IDSucursal & "' AND vt.status=1 AND " &
                                  " date(vt.FECHAENTREGA)=curdate()  AND PASOPOREL=0 and cobrado=0 and vt.NOTEBAJES = 1 order by vt.FECHAENTREGA asc;")
                While rs.Read
                    'Luego creamos los botones dinámicamente.
                    'Generamos una nueva línea de botones
                    ReDim Preserve BotonArticulo(2, marcador)
                    BotonArticulo(0, marcador) = rs.GetValue(0) 'ID
                    BotonArticulo(1, marcador) = "FOLIO: " & rs.GetValue(3) & vbCr &
                                                 rs.GetValue(2) & vbCr &
                                                 "H. ENTREGA:" & rs.GetValue(1) & vbCr &
                                                 "SUC: " & rs.GetValue(4) & vbCr & rs.GetValue(5) & " NO TE BAJES"
                    If rs.GetValue(5) = "TODO PAGADO" Then
                        BotonArticulo(2, marcador) = "ANARANJADO"
                    ElseIf rs.GetValue(6) = "MAYOR" Then
                        BotonArticulo(2, marcador) = "AMARILLO"
                    ElseIf rs.GetValue(6) = "MENOR" Then
                        BotonArticulo(2, marcador) = "VERDE"
                    Else
                        BotonArticulo(2, marcador) = "VERDE"
                    End If
                    marcador = marcador + 1
                End While
                rs.Close()
                cnx.Desconecta()
            End If

            ' Stored on the instance for use outside this method.
            datagridVenta = grid
            ' With no orders the array stays Nothing and the panel stays empty from the disposal
            ' above.
            If marcador > 0 Then
                MostrarBotonesVentasPendientes(panel, formulario)
            End If
        Catch err As MySqlException
            cnx.Log(err.Message, formulario, "ClassVenta - CrearBotonesVentasPendientes()")
        Catch ex As Exception
            cnx.Log(ex.Message, formulario, "ClassVenta - CrearBotonesVentasPendientes()")
        End Try
    End Sub
    ''' <summary>
    ''' Lays out buttons three per row, 160x90 each, 168 px apart across and 98 px down.
    ''' </summary>
    Private Sub MostrarBotonesVentasPendientes(panel As Panel, formulario As String)
        ' limite is the last column index of the current row, from 0 to 2.
        Dim limite As Integer
        Dim posicion_Y As Integer = 2
        Dim marcador As Integer = 0
        Dim residuo_campo As Decimal
        Try
            'Limpiamos el panel
            panel.Controls.Clear()

            ' Also covers a call made before any array was built.
            If BotonArticulo Is Nothing Then
                Exit Sub
            End If

            If BotonArticulo.GetLength(1) - 1 <= 2 Then
                limite = BotonArticulo.GetLength(1) - 1
            Else
                limite = 2
            End If

            ' itera_limite is the number of remaining buttons minus one. It drops by 3 per row and
            ' sets limite for the final, shorter row.
            Dim itera_limite As Integer = BotonArticulo.GetLength(1) - 1
            'VARIABLE PARA VALIDAR QUE ITERACIONRESIDUO NO SEA "0"
            Dim itera As Decimal = BotonArticulo.GetLength(1) / 3
            'VARIABLE PARA VALIDAR QUE NO SEA 0.0000
            residuo_campo = itera Mod 1
            ' Rounds the row count up: 7 buttons give 7/3 = 2.333, so 3 rows, while 6 buttons give
            ' exactly 2.
            If residuo_campo <> 0 Then
                'SI ES DIFERENTE DE CERO, LE SUMAMOS 1 A LA DIVISION PARA EVITAR NEGATIVOS
                itera = Math.Truncate(itera) + 1
            End If

            ' Trace for 7 buttons: itera_limite starts at 6. Row 0 places buttons 0-2 and
            ' itera_limite becomes 3, so limite stays 2. Row 1 places 3-5 and itera_limite becomes
            ' 0, so limite becomes 0. Row 2 places button 6 alone.
            For i As Decimal = 0 To itera - 1 Step 1
                For fila As Integer = 0 To limite Step 1
                    ' BOTON is a shared field reassigned for every button. Each instance stays
                    ' reachable through the panel's Controls collection.
                    BOTON = New Button
                    ' The key from row 0 becomes the control name, so each button carries its
                    ' order's id-branch key.
                    BOTON.Name = BotonArticulo(0, marcador)
                    BOTON.Text = BotonArticulo(1, marcador)
                    BOTON.TextAlign = ContentAlignment.TopCenter
                    BOTON.Font = New Font("Arial", 9, FontStyle.Bold)
                    BOTON.BackColor = Color.White
                    BOTON.Parent = panel
                    BOTON.Height = 90
                    BOTON.Width = 160
                    BOTON.Location = New Point(1 + (fila * 168), posicion_Y)
                    BOTON.Cursor = Cursors.Hand
                    ' A colour name not listed here leaves the white default set above.
                    Select Case BotonArticulo(2, marcador)
                        Case "ANARANJADO"
                            'todo pagado
                            BOTON.BackColor = Color.Orange
                        Case "VERDE"
                            BOTON.BackColor = Color.LightGreen
                        Case "AMARILLO"
                            BOTON.BackColor = Color.Gold
                        Case "AZUL"
                            'Pedido Especial
                            BOTON.BackColor = Color.LightBlue
                        Case "LIMON"
                            BOTON.BackColor = Color.LawnGreen
                        Case "LILA"
                            BOTON.BackColor = Color.DeepPink
                        Case "NEGRO"
                            BOTON.ForeColor = Color.White
                            BOTON.BackColor = Color.Black
                        Case "WEB"
                            BOTON.BackColor = Color.FromArgb(51, 255, 246)
                    End Select
                    panel.Controls.Add(BOTON)
                    BOTON.Show()
                    marcador = marcador + 1
                    ' Every button shares one handler. The buttons are disposed by
                    ' CrearBotonesVentasPendientes on the next rebuild.
                    AddHandler BOTON.Click, AddressOf BotonVentaPendienteClick
                Next
                posicion_Y = posicion_Y + 98
                itera_limite = itera_limite - 3
                If itera_limite <= 2 Then
                    limite = itera_limite
                End If
            Next

        Catch ex As Exception
            ' Errors during layout are logged, and buttons already added stay on the panel.
            cnx.Log(ex.Message, formulario, "ClassVenta - MostrarBotonesVentasPendientes()")
        End Try

    End Sub
End Class
