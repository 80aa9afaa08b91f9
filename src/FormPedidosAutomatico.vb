' Builds a branch's daily order to a supplying branch, either by reloading the order already saved
' today or by suggesting quantities from stock and past consumption. On show the form fills the
' supplier combo, then Iniciar resets the screen and calls MostrarArticulosPedido, which builds
' MySQL queries through cnx from the combo's selected value and IDSucursal and fills
' DataGridPedidos row by row. The user edits the order quantity in grid column index 4, and
' keystrokes there are filtered through the captured editing TextBox. Guardar and Enviar then pass
' validarCeros and GuardarPedido, which write the header and lines through the shared inventario
' object and reload the grid. The cargar flag lets code change CheckCeros without its handler
' reloading the grid.
Imports MySql.Data.MySqlClient

Public Class FormPedidosAutomatico
    ''' <summary>
    ''' Shared connection helper used for queries, combo fills, folio lookup and error logging;
    ''' after each reader is read, the form closes it and then calls Desconecta.
    ''' </summary>
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    ''' <summary>
    ''' Carrier for order data: GuardarPedido sets its properties row by row and then calls
    ''' AltaPedidoDetalle or ActualizarPedidoDetalle, so every property for the current row must be
    ''' set before that call.
    ''' </summary>
    Dim inventario As New ClassInventario
    ''' <summary>
    ''' When True, the next CheckCeros change is ignored by its handler, which resets the flag to
    ''' False each time it runs.
    ''' </summary>
    Dim cargar As Boolean = False
    Dim InventarioTable As New DataTable("Inventario")

    Private Sub TSSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSSalir.Click
        Try
            Me.Close()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "TSSalir_Click")
        End Try

    End Sub

    ''' <summary>
    ''' Adds the ten text columns to InventarioTable once; the Contains check makes repeated calls
    ''' harmless, since adding a duplicate column name would throw. The column order matches the
    ''' order of values that MostrarArticulosPedido and PedidoHistorico pass to
    ''' DataGridPedidos.Rows.Add.
    ''' </summary>
    Private Sub CrearDataTablePedidos()
        If (Me.InventarioTable.Columns.Contains("ID_ARTICULO")) Then
            Exit Sub
        End If

        With Me.InventarioTable
            'traera id_articulo,nombre,existencia,reorden,cantidad de pedido,unidad
            .Columns.Add("ID_ARTICULO", Type.GetType("System.String"))
            .Columns.Add("NOMBRE", Type.GetType("System.String"))
            .Columns.Add("EXISTENCIA", Type.GetType("System.String"))
            .Columns.Add("REORDEN", Type.GetType("System.String"))
            .Columns.Add("PEDIDO", Type.GetType("System.String"))
            .Columns.Add("PEDIDO2", Type.GetType("System.String"))
            .Columns.Add("UNIDAD", Type.GetType("System.String"))
            .Columns.Add("RANGO", Type.GetType("System.String"))
            .Columns.Add("UNIDAD2", Type.GetType("System.String"))
            .Columns.Add("UNIDADC", Type.GetType("System.String"))

        End With
    End Sub

    Private Sub txtCantidad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        funciones.SoloNumeros(e)
    End Sub

    Private Sub TSGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSGuardar.Click
        ' Saving keeps the order editable: GuardarPedido(False) writes status 0, while TSEnviar
        ' passes True.
        If validarCeros() Then
            GuardarPedido(False)
        Else
            ShowMessage.ShowMsg("REVISA BIEN TU PEDIDO, LAS CANTIDADES ESTAN EN CERO.", ShowMsgImage.Alert)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Resets the screen to today's order for the selected supplier. Unchecking CheckBusquedaPedido
    ''' fires PedidoSucursal, which disables the search button and clears the folio list.
    ''' MostrarIDPedido runs before MostrarArticulosPedido so that the folio of an existing order
    ''' can overwrite the next id.
    ''' </summary>
    Private Sub Iniciar()
        Me.Limpiar()
        Me.CheckBusquedaPedido.Checked = False
        Me.ComboFolio.DataSource = Nothing
        Me.btnBuscarPedido.Enabled = False
        Me.MostrarIDPedido()
        Me.MostrarArticulosPedido()
    End Sub

    Private Sub Limpiar()
        Me.funciones.RecorrerControles(Me, False)
        ' The grid is filled with Rows.Add rather than through a data source, so its rows are
        ' cleared here explicitly.
        Me.DataGridPedidos.Rows.Clear()
    End Sub

    Private Sub txtFolio_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFolio.KeyPress
        Me.funciones.SoloNumeros(e)
    End Sub

    ''' <summary>
    ''' Order matters: the supplier combo must be filled before Iniciar, because
    ''' MostrarArticulosPedido builds its queries from ComboPedidos.SelectedValue.
    ''' </summary>
    Private Sub FormPedidos_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.CrearDataTablePedidos()
        Me.MostrarSucursalPedido()
        Me.Iniciar()
        With (Me.DataGridPedidos)
            .RowsDefaultCellStyle.BackColor = Color.LightBlue
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        End With
        ' Raising cargar around the uncheck keeps CheckCeros_CheckedChanged from running Iniciar a
        ' second time; if the box was already unchecked, no event fires, so the next statement
        ' clears the flag instead.
        cargar = True
        Me.CheckCeros.Checked = False
        cargar = False
    End Sub

    Private Sub MostrarSucursalPedido()
        Try
            ' Lists each branch that supplies at least one area, once per branch because of the
            ' GROUP BY; ID_SUCURSAL becomes the SelectedValue used as ID_SUCURSALPEDIDO and as the
            ' area supplier filter.
            Me.cnx.LlenarCombo("select s.NOMBRE AS NOMBRE, S.ID_SUCURSAL AS ID_SUCURSAL from area a inner join sucursal s on (a.id_sucursalproveedor = s.ID_SUCURSAL) GROUP BY S.ID_SUCURSAL;", Me.ComboPedidos, "NOMBRE", "ID_SUCURSAL")
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "MostrarSucursalPedido")
        End Try
    End Sub

    Private Sub btnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevo.Click
        Me.Iniciar()
    End Sub

    Private Sub MostrarIDPedido()
        Try
            ' Shows the id that cnx.ultimo_id returns for the pedidosucursal table as the folio;
            ' MostrarArticulosPedido replaces it with the stored folio when an order for today
            ' already exists.
            Me.txtFolio.Text = Me.cnx.ultimo_id("pedidosucursal", "lannenex")
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "MostrarIDPedido")
        End Try
    End Sub
    'valida que solo se escriban numeros
    Private Sub validar_Keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim indice As Integer = Me.DataGridPedidos.CurrentCell.ColumnIndex
        If indice = 4 Then

            Dim caracter As Char = e.KeyChar
            Dim txtpedido As TextBox = CType(sender, TextBox)
            ' comprobamos si el caracter ingresado es un numero, la tecla de borrar o el punto decimal (solo uno)
            If (Char.IsNumber(caracter)) Or (caracter = ChrW(Keys.Back)) Or ((caracter = ".") And (Not txtpedido.Text.Contains(".")) = True) Then
                e.Handled = False
            Else
                e.Handled = True
            End If

        End If

    End Sub
    Private Sub DataGridPedidos_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles DataGridPedidos.EditingControlShowing
        Try
            ' Keeps a reference to the active editing TextBox so its KeyPress events reach
            ' cellTextBox_KeyPress; TryCast leaves Nothing for editors that are not text boxes,
            ' and then no KeyPress is wired.
            cellTextBox = TryCast(e.Control, DataGridViewTextBoxEditingControl)
            ' e.CellStyle applies only while the cell is being edited, so the bold 10-point font
            ' and beige background mark the cell in edit mode.
            Dim bold As DataGridViewCellStyle = e.CellStyle
            With bold
                .Font = New Font(bold.Font.FontFamily, 10, FontStyle.Bold)
                .BackColor = Color.Beige

            End With
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataGridPedidos_EditingControlShowing")
        End Try
    End Sub

    ''' <summary>
    ''' Declared WithEvents so that assigning a new editing control moves the Handles clause below
    ''' to that control.
    ''' </summary>
    Private WithEvents cellTextBox As DataGridViewTextBoxEditingControl
    ''' <summary>
    ''' Filters keys typed into the order quantity cell (column index 4) so it holds a non-negative
    ''' decimal with at most one point; other columns receive every key. Digits and control keys
    ''' such as Backspace pass, while letters and signs are swallowed through e.Handled.
    ''' </summary>
    Private Sub cellTextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles cellTextBox.KeyPress
        Dim indice As Integer = Me.DataGridPedidos.CurrentCell.ColumnIndex
        Dim txtNumero As TextBox = TryCast(sender, TextBox)
        Dim sep As String
        Dim sepEsPunto As Boolean = False
        Dim sepEscENTERO As Boolean
        Dim digit As Boolean
        Dim control As Boolean
        Try

            ' obtiene la columna actual y el índice de su número de fila.
            If indice = 4 Then
                ' verifica si el cuadro de texto es una Referencia de objeto nulo(Nothing ),
                ' lo cual puede suceder si las filas ocultas han sido recolectadas.
                If txtNumero Is Nothing Then
                    e.Handled = True
                    Exit Sub
                End If
                ' restringe cuadro de texto a sólo números.
                Dim c As Char
                sep = Nothing
                c = e.KeyChar
                If c = "."c Then
                    sep = "."
                    ' autocompleta el separador decimal si el cuadro de texto está vacío.
                    If txtNumero.TextLength = 0 Then
                        ' Typing a point into an empty cell sends '0' and '.' as fresh keystrokes
                        ' and swallows the original, so the cell reads '0.'; the resent point
                        ' comes back through this handler with the text '0' and is accepted.
                        SendKeys.Send("{0}") ' inserta cero en el cuadro de texto y luego el punto decimal.
                        SendKeys.Send("{" & sep & "}")
                        e.Handled = True
                        Exit Sub
                    End If
                    sepEsPunto = True
                    sepEscENTERO = True
                Else
                    ' si no es el separador decimal, sólo se permiten números y pulsaciones de teclas de control.
                    digit = Char.IsDigit(e.KeyChar)
                    control = Char.IsControl(e.KeyChar)
                    If digit OrElse control Then
                        sepEscENTERO = True
                    Else
                        e.Handled = True
                        Exit Sub
                    End If
                End If
                ' borra el texto cuando el contenido completo del cuadro de texto ya ha sido seleccionado y el usuario continúa escribiendo.
                If sepEscENTERO And txtNumero.SelectionLength = txtNumero.TextLength And Not Char.IsControl(e.KeyChar) Then
                    txtNumero.Text = String.Empty
                End If
                ' verifica si el separador decimal ya se ha incluido en el cuadro de texto.
                If sepEsPunto Then
                    ' autocompleta el separador decimal si el cuadro de texto está vacío.
                    If txtNumero.Text.Length <= 0 And sep = "." Then
                        SendKeys.Send("{0}") ' inserta cero en el cuadro de texto y luego el punto decimal.
                        SendKeys.Send("{" & sep & "}")
                        e.Handled = True
                        Exit Sub
                    ElseIf txtNumero.Text.IndexOf(sep) >= 0 Then
                        ' ignora la pulsación de tecla si ya se ha añadido.
                        e.Handled = True
                        Exit Sub
                    End If
                End If
                'se le agrego eso para que solo pueda se numeros.
                'lo dejo asi por si quieres validar otras columnas
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "cellTextBox_KeyPress")
        End Try
    End Sub

    Private Sub llenarCombo()
        Try
            ' Runs only in search mode. The picked date is converted by ConvertirFechaaMysql and
            ' compared with the date part of FECHAALTA, listing this branch's non-extra order ids
            ' for that day.
            If Me.CheckBusquedaPedido.Checked Then
                Dim fecha As String

                fecha = Me.funciones.ConvertirFechaaMysql(Me.DateTimePedido.Value)
                cnx.LlenarCombo("SELECT ID_PEDIDOSUCURSAL FROM pedidosucursal WHERE date(FECHAALTA) = '" & fecha & "' and id_sucursal='" & IDSucursal & "' and extra = 0;", Me.ComboFolio, "ID_PEDIDOSUCURSAL", "ID_PEDIDOSUCURSAL")

            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "llenarCombo")
        End Try
    End Sub

    Private Sub CheckBusquedaPedido_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBusquedaPedido.CheckedChanged
        Me.PedidoSucursal()
    End Sub

    'pone el botón de búsqueda de pedidos realizados solo si ya hay pedidos
    Private Sub PedidoSucursal()
        ' Both the search checkbox and the date picker call this, so changing the date while
        ' searching refreshes the folio list.
        If Me.CheckBusquedaPedido.Checked = True Then
            Me.llenarCombo()
            Me.btnBuscarPedido.Enabled = True
        Else
            Me.btnBuscarPedido.Enabled = False
            Me.lblFolio.Text = ""
            Me.ComboFolio.DataSource = Nothing
        End If
    End Sub
    'valida que no se guarden valores nulos en la cantidad de pedido que se esta editando. solo se guarda si hay un numero
    Private Sub DataGridPedidos_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridPedidos.CellEndEdit
        ' An emptied quantity cell holding DBNull is set to 0 so that validarCeros and
        ' GuardarPedido read a number.
        Dim indice As Integer = Me.DataGridPedidos.CurrentCell.ColumnIndex

        If indice = 4 Then

            If (Me.DataGridPedidos(4, Me.DataGridPedidos.CurrentRow.Index).Value Is DBNull.Value) Then
                Me.DataGridPedidos(4, Me.DataGridPedidos.CurrentRow.Index).Value = 0
            End If
        End If

    End Sub

    Private Sub TSEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSEnviar.Click
        ' Sending writes status 1 through GuardarPedido(True) and, like saving, needs at least one
        ' positive quantity.
        If validarCeros() Then
            Me.GuardarPedido(True)
        Else
            MsgBox("REVISA BIEN TU PEDIDO, LAS CANTIDADES ESTAN EN CERO.", MsgBoxStyle.Exclamation, "Puro Pollo")
            Exit Sub
        End If
    End Sub

    'sirve para actualizar la informacion en el datagrid. cuando se cambia primero el pedido y de ahi en el mismo dato 
    Private Sub DataGridPedidos_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridPedidos.CurrentCellDirtyStateChanged
        Try
            ' Commits each pending edit as soon as the cell turns dirty, so the cell's Value
            ' already holds the edited value for code that reads it.
            If (Me.DataGridPedidos.IsCurrentCellDirty) Then
                Me.DataGridPedidos.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "DataGridPedidos_CurrentCellDirtyStateChanged")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataGridPedidos_CurrentCellDirtyStateChanged")
        End Try
    End Sub

    Private Sub DateTimePedido_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePedido.ValueChanged
        Me.PedidoSucursal()
    End Sub

    ''' <summary>
    ''' Fills the grid for the supplier in ComboPedidos. If this branch already has an active
    ''' non-extra order to that supplier dated today, its saved lines are shown, and the buttons
    ''' stay visible only while it is unsent. Otherwise each article is listed with a quantity
    ''' suggested from computed stock and from consumption on past days with tomorrow's weekday.
    ''' </summary>
    Private Sub MostrarArticulosPedido()
        Dim cantidadPedido As Double = 0
        Dim folio As Integer
        Dim consumoDiario As Double
        Dim consumoMinimo As Double
        Dim existencia As Boolean
        Dim verEstablecido As Integer
        Dim promedio As Double
        Dim FechaPedido As String = ""
        Dim configDiasVentas As String
        Dim configPedidos As Integer
        Dim reordenSug As Double = 0
        Dim rango As Double
        Dim dt As New DataTable
        Dim fechalista As String = ""

        Try
            Me.Limpiar()
            Me.DataGridPedidos.Focus()

            'obtenemos la configuracion de cuantos dias se toman como base para sacar los pedidos
            'de los ultimos dias, ejemplo mañana es miercoles,
            'la consulta busca todos los miercoles del año hacia atras ordenados descendentemente y limita X resultados
            configDiasVentas = cnx.DevolverCAMPO(Me.Name, "select valor from configuracionesauditoria where configuracion='DIAS_PEDIDO' limit 1;")
            ' When no value comes back, one past date is used.
            If configDiasVentas.Length = 0 Then
                configDiasVentas = "1"
            End If

            ' Only the first matching row is read, giving the folio, the ENVIADO flag and
            ' FECHAALTA for the label.
            Dim dr As MySqlDataReader = cnx.consulta("SELECT ID_PEDIDOSUCURSAL,ENVIADO,STATUS,SURTIDO,FECHAALTA FROM pedidosucursal WHERE DATE(FECHAALTA) = DATE(NOW()) AND ID_SUCURSALPEDIDO=" & Me.ComboPedidos.SelectedValue & " and status=1 " & "and extra=0 and id_sucursal='" & IDSucursal & "';")
            If dr.HasRows Then

                dr.Read()
                folio = CInt(dr.GetValue(0))
                verEstablecido = CInt(dr.GetValue(1))
                configPedidos = CInt(dr.GetValue(2))
                FechaPedido = CStr(dr.GetValue(4))
                'ver si ya se envio o no el pedido
                existencia = True
                Me.txtFolio.Text = CStr(folio)
            End If
            ' The reader is closed before Desconecta and before dr is reused for the next query.
            dr.Close()
            cnx.Desconecta()

            If existencia Then
                ' An order with ENVIADO 0 keeps Guardar and Enviar visible so it can still be
                ' changed; a sent order hides them, so it cannot be saved again from this screen.
                If verEstablecido = 0 Then
                    Me.lblPedidoEnviado.Text = "Pedido guardado, con el folio: " & Me.txtFolio.Text & ", Si ya termino su pedido de click en: ENVIAR"
                    Me.PedidoHistorico(folio, verEstablecido)
                    Me.MostrarBotones(True)
                Else
                    Me.lblPedidoEnviado.Text = "Pedido Enviado el dia de hoy: " & FechaPedido & ", con el folio: " & Me.txtFolio.Text
                    Me.PedidoHistorico(folio, verEstablecido)
                    Me.MostrarBotones()
                End If
            Else

                'ver fechas ultimas en el tiempo para usarlas al traer las ventas,inventarios etc.
                dt = cnx.DataTable("select fechas from (select adddate('1900-01-01',t4.i*10000 + t3.i*1000 + t2.i*100 + t1.i*10 + t0.i) fechas from " & "(select 0 i union select 1 union select 2 union select 3 union select 4 union select 5 union select 6 union select 7 union select 8 union select 9) t0, (select 0 i union select 1 union select 2 union " & "select 3 union select 4 union select 5 union select 6 union select 7 union select 8 union select 9) t1, (select 0 i union select 1 union select 2 union select 3 union select 4 union select 5 union select 6 union select 7 union select 8 union select 9) t2, (select 0 i union select 1 union select 2 union select 3 union select 4 union select 5 union select 6 union select 7 union select 8 union select 9) t3, (select 0 i union select 1 union select 2 union select 3 union select 4 union select 5 union select 6 union select 7 union select 8 union select 9) t4) v where fechas <  DATE_ADD(date(now()),INTERVAL 1 day) and " & "dayofweek(fechas) = dayofweek(DATE_ADD(date(now()),INTERVAL 1 day)) order by fechas desc limit " + configDiasVentas + ";")

                MostrarIDPedido()
                Me.lblPedidoEnviado.Text = "Pedido no enviado"

                'creamos una cadena para el filtro de las consultas
                For Each row As DataRow In dt.Rows
                    ' Joins the dates into a quoted, comma-separated list for the IN filter; rows
                    ' A and B give 'A','B'.
                    If fechalista.Length > 0 Then
                        fechalista += ","
                    End If
                    fechalista += "'" & row(0) & "'"
                Next

                'consulta para obtener los articulos que existen en las sucursales,existencia,reorden,ventas,compras, etc
                'where solo toma los articulos que no son de produccion
                dr = cnx.consulta("select " + "a.id_articulo," + "a.nombre, " + "truncate(" + "ifnull(" + "(select sum(fisico) from inventariofisico where id_sucursal=i.id_sucursal and id_articulo=a.id_articulo " + " and date(fechaalta) =DATE_ADD(date(now()),INTERVAL -1 day) and status=1 ), ifnull" + "(" + "(select sum(fisico) from inventariofisico where id_sucursal=i.id_sucursal and id_articulo=a.id_articulo " + " and date(fechaalta) =DATE_ADD(date(now()),INTERVAL -2 day) and status=1),0)) + ifnull(f.inicial,0) - ifnull(f.ventas,0) + ifnull(f.compras,0)" + " + ifnull(f.traspasos_de_entrada,0) - ifnull(f.traspasos_de_salida,0) - ifnull(f.merma,0) + ifnull(f.produccion_aumenta,0) " + "- ifnull(f.produccion_descuenta,0) + ifnull(f.conversion_aumenta,0) - ifnull(f.conversion_descuenta,0) + ifnull(f.ajuste_aumenta,0) " + "- ifnull(f.ajuste_descuenta,0),3) as EXISTENCIA, i.reorden,  null as pedido, null as sugerido, ifnull(urs.unidad,ur.unidad) as unidad, ifnull(ar.rango,ifnull(arr.rango,1)) as rango, " + "u.unidad as unidad2,  " + " trim(CONCAT(ifnull(urs.unidad,ifnull(ur.unidad,'')),' ',if(ar.rango is null,ifnull(arr.rango,''), concat(ifnull(ar.rango,arr.rango), ' ')), ' ' , u.unidad)) AS UNIDADC, " + "SUM(IFNULL(c.consumido,0)) as consumo, " + " SUM(IFNULL(c.consumido,0))/ " & configDiasVentas & " as promedioconsumo, " + "ifnull(MAX(C.CONSUMIDO),0) as 'CONSUMO MAXIMO DIARIO', " & "IFNULL(MIN(C.CONSUMIDO),0) AS 'CONSUMO MINIMO DIARIO',  " + "a.id_tipoarticulo, " & "dayofweek(DATE_ADD(date(now()),INTERVAL 1 day)) as dia " &
                                    "from inventario i  " &
                                    "inner join articulo a on a.id_articulo=i.id_articulo " &
                                    "inner join linea l on (l.ID_LINEA = a.ID_linea)  " &
                                    "inner join area are on (are.id_area = l.id_area)  " &
                                    "inner join unidad u on u.id_unidad =a.id_unidad " &
                                    "left join articulorangosucursal ar on ar.id_articulo=a.id_articulo and ar.id_sucursal=i.id_sucursal and ar.status=1 " &
                                    "left join unidad urs on (urs.ID_UNIDAD = ar.id_unidad) " &
                                    "left join articulorango arr on arr.id_articulo=a.id_articulo and arr.status=1 " &
                                    "left join unidad ur on (ur.ID_UNIDAD = arr.id_unidad) " &
                                    "left join (select imd.ID_ARTICULO, " &
                                    "/*inicial*/ " &
                                    "sum(case when im.ID_TIPOMOVIMIENTOINVENTARIO=8 then ifnull(imd.cantidad,0) else 0 end) as 'INICIAL',  " & "/*ventas*/ " &
                                    "sum(case when im.ID_TIPOMOVIMIENTOINVENTARIO=15 or im.id_tipomovimientoinventario=19 then ifnull(imd.cantidad,0) else 0 end) as 'VENTAS', " &
                                    "/*compras*/ " &
                                    "sum(case when im.ID_TIPOMOVIMIENTOINVENTARIO=16 OR im.ID_TIPOMOVIMIENTOINVENTARIO=18  then ifnull(imd.cantidad,0) else 0 end) as 'COMPRAS', " & "/*traspasos entrada*/ " & "sum(case when im.ID_TIPOMOVIMIENTOINVENTARIO=2 then ifnull(imd.cantidad,0) else 0 end) as 'TRASPASOS_DE_ENTRADA', " & "/*traspasos salida*/ " &
                                    "sum(case when im.ID_TIPOMOVIMIENTOINVENTARIO=1 then ifnull(imd.cantidad,0) else 0 end) as 'TRASPASOS_DE_SALIDA', " & "/*merma*/ " &
                                    "sum(case when im.ID_TIPOMOVIMIENTOINVENTARIO=10 then ifnull(imd.cantidad,0) else 0 end) as 'MERMA', " & "/*produccion aumenta*/ " &
                                    "sum(case when im.ID_TIPOMOVIMIENTOINVENTARIO=12 and imd.produccion=1 then ifnull(imd.cantidad,0) else 0 end) as 'PRODUCCION_AUMENTA', " & "/*produccion disminuye*/ " &
                                    "sum(case when im.ID_TIPOMOVIMIENTOINVENTARIO=12 and imd.produccion=0 then ifnull(imd.cantidad,0) else 0 end) as 'PRODUCCION_DESCUENTA', " & "/*conversion aumenta */ " &
                                    "sum(case when im.ID_TIPOMOVIMIENTOINVENTARIO=11 and imd.conversion=1 then ifnull(imd.cantidad,0) else 0 end) as 'CONVERSION_AUMENTA', " & "/*conversion disminuye*/ " & "sum(case when im.ID_TIPOMOVIMIENTOINVENTARIO=11 and imd.conversion=0 then ifnull(imd.cantidad,0) else 0 end) as 'CONVERSION_DESCUENTA', " & "/*ajuste de suma*/ " & "sum(case when im.ID_TIPOMOVIMIENTOINVENTARIO=14 then ifnull(imd.cantidad,0) else 0 end) as 'AJUSTE_AUMENTA', " & "/*ajuste de resta*/ " &
                                    "sum(case when im.ID_TIPOMOVIMIENTOINVENTARIO=17 then ifnull(imd.cantidad,0) else 0 end) as 'AJUSTE_DESCUENTA' " &
                                    "from inventariomovimiento im " &
                                    "inner join inventariomovimientodetalle imd on imd.id_inventariomovimiento=im.id_inventariomovimiento and " &
                                    "imd.id_inventariomovimientosucursal=im.id_sucursal " &
                                    "where im.id_sucursal='" & IDSucursal & "' and date(im.fechaalta) = date(now()) and imd.status=1 " & "group by imd.id_articulo) as f on f.id_articulo=a.id_articulo " & "left join (select imd.ID_ARTICULO, " & "/*ventas*/ " & "ifnull(sum(case when im.ID_TIPOMOVIMIENTOINVENTARIO=15 or im.id_tipomovimientoinventario=19 then ifnull(imd.cantidad,0) else 0 end),0) + " & "/*produccion disminuye*/ " & "ifnull(sum(case when im.ID_TIPOMOVIMIENTOINVENTARIO=12 and imd.produccion=0 then ifnull(imd.cantidad,0) else 0 end),0) + " & "/*conversion disminuye*/ " &
                                    "ifnull(sum(case when im.ID_TIPOMOVIMIENTOINVENTARIO=11 and imd.conversion=0 then ifnull(imd.cantidad,0) else 0 end),0) " & "as consumido " & "from inventariomovimiento im " & "inner join inventariomovimientodetalle imd on imd.id_inventariomovimiento=im.id_inventariomovimiento " & "and imd.id_inventariomovimientosucursal=im.id_sucursal " & "where im.id_sucursal='" & IDSucursal & "' and date(im.fechaalta) " & "in (" & fechalista & ") and imd.status=1 " & "group by imd.id_articulo,DATE(IMD.FECHAALTA)) as c on c.id_articulo=a.id_articulo " & "where i.id_sucursal='" & IDSucursal & "' and i.status=1 " & "and a.produccionsucursal=0 and are.id_sucursalproveedor='" & Me.ComboPedidos.SelectedValue & "' AND A.COMPRAPROVEEDORSUC = 0 " & " " & "group by a.id_articulo order by a.nombre;")

                ' Reader columns by index: 2 EXISTENCIA, 3 reorden, 6 unit, 7 rango, 9 UNIDADC, 10
                ' total consumption, 11 average, 12 daily maximum, 13 daily minimum, 14
                ' id_tipoarticulo.
                If dr.HasRows Then
                    Do While (dr.Read())
                        reordenSug = 0
                        cantidadPedido = 0
                        ' Guards the division by total consumption: column 13 (daily minimum)
                        ' divided by column 10 (total) gives a ratio, and no consumption leaves
                        ' the ratio at 0.
                        If dr.GetValue(10) > 0 Then
                            promedio = CDbl(dr.GetValue(13) / dr.GetValue(10))
                        Else
                            promedio = 0
                        End If
                        ' The target level is the average raised by that ratio. For example, a
                        ' total of 30 over 3 days gives an average of 10; with a minimum of 6, the
                        ' ratio is 6/30 = 0.2 and the target is 10 + 10 × 0.2 = 12.
                        promedio = dr.GetValue(11) + (dr.GetValue(11) * promedio)
                        ' consumoMinimo takes column 12, the daily maximum, and consumoDiario
                        ' takes column 2, the computed stock; the cases below compare the stock
                        ' against the target and that maximum.
                        consumoMinimo = dr.GetValue(12)
                        consumoDiario = dr.GetValue(2)
                        ' Stock at or below zero orders the whole target. Stock below the target
                        ' orders up to the maximum when the target exceeds it, and otherwise up to
                        ' the target. Continuing the example with stock 5 and maximum 14: 5 < 12
                        ' and 12 < 14, so 12 − 5 = 7. When no case matches, such as stock above
                        ' the target, the quantity stays 0.
                        Select Case True
                            Case consumoDiario <= 0
                                cantidadPedido = promedio
                            Case consumoDiario < promedio AndAlso promedio > consumoMinimo
                                cantidadPedido = consumoMinimo - consumoDiario
                            Case consumoDiario < promedio AndAlso promedio < consumoMinimo
                                cantidadPedido = promedio - consumoDiario
                            Case consumoDiario = promedio AndAlso promedio < consumoMinimo
                                cantidadPedido = consumoMinimo - promedio
                            Case consumoDiario = promedio AndAlso promedio > consumoMinimo
                                cantidadPedido = 0
                        End Select
                        ' Quantities are divided by rango and rounded up; a zero or negative rango
                        ' is treated as 1 so the division stays valid.
                        rango = dr.GetValue(7)
                        If rango <= 0 Then rango = 1
                        ' Only articles with id_tipoarticulo 1 get a suggestion; others are listed
                        ' with an empty PEDIDO and 0 in PEDIDO2. For example, 7 with rango 3 gives
                        ' Ceiling(7/3) = 3, placed in both PEDIDO and PEDIDO2 so the edited amount
                        ' is later saved next to the suggestion.
                        If cantidadPedido > 0 And dr.GetValue(14) = 1 Then
                            reordenSug = Math.Ceiling(cantidadPedido / rango)
                            If cantidadPedido > 0 And reordenSug = 0 Then
                                reordenSug = 1
                            End If
                            If reordenSug > 0 Then
                                Me.DataGridPedidos.Rows.Add(dr.GetValue(0), dr.GetValue(1), dr.GetValue(2), dr.GetValue(3), reordenSug, reordenSug, dr.GetValue(6), dr.GetValue(7), dr.GetValue(8), dr.GetValue(9))
                            Else
                                Me.DataGridPedidos.Rows.Add(dr.GetValue(0), dr.GetValue(1), dr.GetValue(2), dr.GetValue(3), Nothing, reordenSug, dr.GetValue(6), dr.GetValue(7), dr.GetValue(8), dr.GetValue(9))
                            End If
                        Else
                            Me.DataGridPedidos.Rows.Add(dr.GetValue(0), dr.GetValue(1), dr.GetValue(2), dr.GetValue(3), Nothing, reordenSug, dr.GetValue(6), dr.GetValue(7), dr.GetValue(8), dr.GetValue(9))

                        End If
                    Loop
                End If
                dr.Close()
                cnx.Desconecta()

                ' With no saved order for today, the buttons are shown so the suggestion can be
                ' stored or sent.
                Me.MostrarBotones(True)
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "MostrarArticulosPedido")
        End Try

    End Sub

    ''' <summary>
    ''' Shows or hides Guardar and Enviar together; calling without an argument hides both.
    ''' </summary>
    Private Sub MostrarBotones(Optional Mostrar As Boolean = False)
        Me.TSEnviar.Visible = Mostrar
        Me.TSGuardar.Visible = Mostrar
    End Sub

    Private Sub ComboPedidos_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboPedidos.SelectionChangeCommitted
        ' With cargar False, unchecking CheckCeros here runs Iniciar through its handler when the
        ' box was checked, before the reload below.
        Me.CheckCeros.Checked = False
        Me.MostrarArticulosPedido()
    End Sub

    ''' <summary>
    ''' Writes the grid as an order to the supplier in ComboPedidos, with status 1 when Enviado is
    ''' True and 0 otherwise. A lookup decides between inserting a new header with its lines and
    ''' updating today's existing order, whose id is in txtFolio. On either path the user confirms
    ''' first, and the grid is reloaded afterwards.
    ''' </summary>
    Private Function GuardarPedido(ByVal Enviado As Boolean) As Boolean
        Dim IDPedidoSucursal As Integer
        Dim estatus As Integer = 0
        Dim MensajeMsgBox As String = ""

        Try
            If Enviado Then
                estatus = 1
                MensajeMsgBox = "UNA VEZ ENVIADO EL PEDIDO YA NO PODRÁ SER MODIFICADO, ¿DESEA ENVIARLO?"
            Else
                MensajeMsgBox = "¿DESEA GUARDAR EL PEDIDO?"
            End If

            ' The path is chosen here: when no unsent, unfilled, non-extra order to this supplier
            ' exists for today, the order is inserted; otherwise the existing one is updated.
            If Not cnx.devolverRegistro(Me.Name, "SELECT ID_PEDIDOSUCURSAL,ENVIADO,STATUS,SURTIDO,FECHAALTA FROM pedidosucursal WHERE DATE(FECHAALTA) = DATE(NOW()) AND ID_SUCURSALPEDIDO=" & Me.ComboPedidos.SelectedValue & " and status=1 and enviado = 0 and surtido=0 and extra=0 and id_sucursal='" & IDSucursal & "';") Then

                If ShowMessage.ShowMsg(MensajeMsgBox, "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then

                    With inventario
                        ' The timestamp and supplier are set before AltaPedido, which returns the
                        ' new id; a value of 0 or less is treated as a failure, and no lines are
                        ' written.
                        .FechaRegistroPedido = Me.funciones.ConvertirFechaHoraaMysql(Date.Now)
                        .iID_SUCURSALPEDIDO = Me.ComboPedidos.SelectedValue
                        'obtenemos el ultimo id del pedido
                        IDPedidoSucursal = .AltaPedido(estatus, 0, 0)
                        If (IDPedidoSucursal > 0) Then
                            For Each ROW As DataGridViewRow In Me.DataGridPedidos.Rows
                                ' The id is set again for each row, together with every line
                                ' field, because inventario is one object reused for all lines.
                                .iID_PEDIDOSUCURSAL = IDPedidoSucursal
                                .iID_ARTICULO = (ROW.Cells.Item("ID_ARTICULO").Value)

                                If (ROW.Cells.Item("PEDIDO").Value Is DBNull.Value) Then
                                    .dCANTIDAD = 0
                                Else
                                    .dCANTIDAD = ROW.Cells.Item("PEDIDO").Value
                                End If
                                If (ROW.Cells.Item("UNIDADC").Value Is DBNull.Value) Then
                                    .sUnidad = ""
                                Else
                                    .sUnidad = ROW.Cells.Item("UNIDADC").Value
                                End If
                                If (ROW.Cells.Item("PEDIDO2").Value Is DBNull.Value) Then
                                    .dCANTIDADSUGERIDA = 0
                                Else
                                    .dCANTIDADSUGERIDA = ROW.Cells.Item("PEDIDO2").Value
                                End If
                                If (ROW.Cells.Item("PEDIDO").Value Is DBNull.Value) Then
                                    .dCANTIDADTOTAL = 0
                                Else
                                    ' The stored total is RANGO times PEDIDO: PEDIDO 3 with RANGO
                                    ' 2.5 gives 7.5.
                                    .dCANTIDADTOTAL = ROW.Cells.Item("RANGO").Value * ROW.Cells.Item("PEDIDO").Value
                                End If
                                ' A missing rango is stored as 1.
                                If (ROW.Cells.Item("RANGO").Value Is DBNull.Value) Then
                                    .dRango = 1
                                Else
                                    .dRango = ROW.Cells.Item("RANGO").Value
                                End If
                                .AltaPedidoDetalle(estatus)
                            Next
                            Me.Limpiar()
                            Me.MostrarArticulosPedido()
                        Else
                            ShowMessage.ShowMsg("SURGIÓ UN ERROR: NO SE GUARDÓ EL PEDIDO", ShowMsgImage.Critical)
                        End If
                    End With
                End If

            Else
                If ShowMessage.ShowMsg(MensajeMsgBox, "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then

                    With inventario
                        .iID_SUCURSALPEDIDO = Me.ComboPedidos.SelectedValue
                        ' The update path takes the order id from txtFolio, which
                        ' MostrarArticulosPedido set from the existing order, and leaves
                        ' IDPedidoSucursal at 0, so a database error here is logged and reported
                        ' without cancelling anything.
                        .iID_PEDIDOSUCURSAL = Me.txtFolio.Text
                        .ActualizarPedido(estatus)

                        For Each ROW As DataGridViewRow In Me.DataGridPedidos.Rows
                            .iID_ARTICULO = (ROW.Cells.Item("ID_ARTICULO").Value)

                            If (ROW.Cells.Item("PEDIDO").Value Is DBNull.Value) Then
                                .dCANTIDAD = 0
                            Else
                                .dCANTIDAD = ROW.Cells.Item("PEDIDO").Value
                            End If
                            If (ROW.Cells.Item("UNIDADC").Value Is DBNull.Value) Then
                                .sUnidad = ""
                            Else
                                .sUnidad = ROW.Cells.Item("UNIDADC").Value
                            End If
                            If (ROW.Cells.Item("PEDIDO2").Value Is DBNull.Value) Then
                                .dCANTIDADSUGERIDA = 0
                            Else
                                .dCANTIDADSUGERIDA = ROW.Cells.Item("PEDIDO2").Value
                            End If
                            If (ROW.Cells.Item("PEDIDO").Value Is DBNull.Value) Then
                                .dCANTIDADTOTAL = 0
                            Else
                                .dCANTIDADTOTAL = ROW.Cells.Item("RANGO").Value * ROW.Cells.Item("PEDIDO").Value
                            End If
                            If (ROW.Cells.Item("RANGO").Value Is DBNull.Value) Then
                                .dRango = 1
                            Else
                                .dRango = ROW.Cells.Item("RANGO").Value
                            End If
                            ' The header receives estatus through ActualizarPedido, while each
                            ' line is written with ActualizarPedidoDetalle(0).
                            .ActualizarPedidoDetalle(0)

                        Next
                        'se recarga el datagrid de pedidos SIN TOMAR EN CUENTA LOS ARTICULOS QUE SE ACABAN DE AGREGAR
                        Me.MostrarArticulosPedido()
                    End With
                End If
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "GuardarPedido(" & Enviado & ")")
            ' A line that failed after the order was created cancels the whole order.
            If IDPedidoSucursal > 0 Then
                inventario.CancelarPedido(IDPedidoSucursal)
            End If
            ShowMessage.ShowMsg("SURGIÓ UN ERROR: NO SE GUARDÓ EL PEDIDO", ShowMsgImage.Critical)
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "GuardarPedido(" & Enviado & ")")
        End Try
        Return True
    End Function
    'este devuelve la informacion del pedido para saber que fue lo ultimo que se mando
    Private Sub PedidoHistorico(ByVal ID As Integer, ByVal Enviado As Integer)
        Dim columnaAUsar As String = ""
        Dim dr As MySqlDataReader

        Try
            columnaAUsar = " CANTIDADSUGERIDA,"
            'se traen los articulos del pedido con sus cantidades
            dr = cnx.consulta("  select psd.ID_ARTICULO,NOMBRE,CANTIDAD, " & columnaAUsar & " UNIDAD, psd.rango " & " from pedidosucursal ps  " & " inner join pedidosucursaldetalle psd on (ps.ID_PEDIDOSUCURSAL = psd.ID_PEDIDOSUCURSAL)  " & " INNER JOIN articulo a on (a.ID_ARTICULO = psd.ID_aRTICULO) " & " where ps.id_pedidosucursal= " & ID & " and extra=0 and ps.id_sucursal='" & IDSucursal & "';")

            If dr.HasRows Then

                Do While (dr.Read())
                    Me.DataGridPedidos.Rows.Add(dr.GetValue(0), dr.GetValue(1), "", "", dr.GetValue(2), dr.GetValue(3), "", dr.GetValue(5), "", dr.GetValue(4))
                Loop

            End If
            dr.Close()
            cnx.Desconecta()
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "PedidoHistorico()")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "PedidoHistorico()")
        End Try
    End Sub

    Private Sub FormPedidos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' KeyPreview is on, so the form sees the key before the focused control.
        If e.KeyValue = Keys.Escape Then
            ' Escape closes the form through the same path as the exit button.
            Me.TSSalir_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Checking the box sets every row's PEDIDO to 0 so the user types only the amounts wanted;
    ''' unchecking it reloads the suggested quantities through Iniciar. The flag is reset at the
    ''' end, so only one change is skipped each time it is raised.
    ''' </summary>
    Private Sub CheckCeros_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckCeros.CheckedChanged
        If Not cargar Then
            If Me.CheckCeros.Checked Then
                For Each ROW As DataGridViewRow In Me.DataGridPedidos.Rows
                    ROW.Cells.Item("PEDIDO").Value = 0
                Next
            Else
                Me.Iniciar()
            End If

        End If
        cargar = False
    End Sub

    Private Sub TSVerificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSVerificar.Click
        Me.cnx.checarPedidos()
    End Sub

    'valida que haya mas de un solo valor mayor de cero para poder mandar el pedido
    Private Function validarCeros() As Boolean
        Dim CANTIDAD As Decimal
        Dim aceptado As Boolean = False

        Try
            For Each rowHijo As DataGridViewRow In Me.DataGridPedidos.Rows
                If (rowHijo.Cells("PEDIDO").Value Is DBNull.Value) Then
                    CANTIDAD = 0
                Else
                    CANTIDAD = rowHijo.Cells("PEDIDO").Value
                End If
                If CANTIDAD > 0 Then
                    aceptado = True
                End If
            Next
            If aceptado = False Then Return False
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "validarCeros()")
            Return False
        End Try
        Return True

    End Function

    'valida que no se muevan las teclas cuando se quiere mover el buscar el pedido
    Private Sub ComboPedidos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboPedidos.KeyDown

        ' Arrow and Tab key presses are marked as handled so they do not change the selected
        ' supplier; changes come from the drop-down list and SelectionChangeCommitted.
        Select Case e.KeyCode
            Case Keys.Down, Keys.Up, Keys.Left, Keys.Right, Keys.Tab : e.Handled = True

        End Select

    End Sub
End Class
