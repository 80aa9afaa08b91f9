Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class FormMovimientoInventarioSalida
    Inherits System.Windows.Forms.Form

    'VARIABLE PARA VERIFICAR QUE PEDIDO AUTOMÁTICO VAMOS A VER

    Private Sub VerificarPedidoAutomaticoCongelados()
        ' Puts the form in mode 3, which btnAceptar_Click and btnBuscar_Click branch on, and loads
        ' today's congelados order into grdPedidoDetalles.
        Dim dtPedidos As New DataTable
        Try
            verificapedidoalmacen = 3
            btnAceptar.Text = "Aceptar Pedido Congelados"
            grdPedidoDetalles.Rows.Clear()
            lblTitulo.Text = "Verificación de Pedido Automático de Congelados"
            GroupArticulosDetalle.Text = "Artículo de Pedido de Congelados"
            ' Only today's active orders for supplying branch 51 that are neither filled nor extra
            ' and have a detail TOTAL above 0 are read. MAXIMO_AUTOMATICO is scaled by 1.5, so 10
            ' becomes 15. PORCENTAJE_EXTRA is divided by 100, so 20 becomes 0.2. ID_UsuarioMaximo
            ' always starts at 0, and CANTIDADREAL repeats CANTIDAD as its own column.
            dtPedidos = cnx.DataTable("SELECT p.ID_PEDIDOSUCURSAL folioPedido, a.id_articulo, a.nombre articulo,pd.CANTIDAD,pd.UNIDAD UnidadPedido,pd.RANGO,pd.TOTAL CantidadTotal,pd.ARTICULOCANTIDADEXTRA,IFNULL(pd.ID_UsuarioModifica,0) ID_UsuarioModifica,IFNULL(pd.ID_UsuarioElimina,0) ID_UsuarioElimina,(I.MAXIMO_AUTOMATICO * 1.5) AS MAXIMO_AUTOMATICO, (I.PORCENTAJE_EXTRA/100) AS PORCENTAJE_EXTRA,0 ID_UsuarioMaximo,pd.CANTIDAD AS CANTIDADREAL
FROM pedidosucursal p
INNER JOIN pedidosucursaldetalle pd on pd.ID_PEDIDOSUCURSAL = p.id_pedidosucursal
INNER JOIN articulo a on a.ID_ARTICULO = pd.ID_ARTICULO
INNER JOIN inventario I on i.id_articulo = pd.id_articulo
WHERE p.status = 1 AND pd.status = 1 AND DATE(p.FECHAALTA) = CURDATE() AND p.ID_SUCURSALPEDIDO = 51 AND p.SURTIDO = 0 AND p.EXTRA = 0 AND pd.TOTAL > 0
ORDER BY a.nombre;")
            For i = 0 To dtPedidos.Rows.Count - 1
                ' The argument order must match the grid's column order. The two literal zeros
                ' fill the columns between CantidadTotal and ARTICULOCANTIDADEXTRA.
                grdPedidoDetalles.Rows.Add(dtPedidos.Rows(i)("folioPedido"), dtPedidos.Rows(i)("id_articulo"), dtPedidos.Rows(i)("articulo"), dtPedidos.Rows(i)("CANTIDAD"), dtPedidos.Rows(i)("UnidadPedido"), dtPedidos.Rows(i)("RANGO"), dtPedidos.Rows(i)("CantidadTotal"), 0, 0, dtPedidos.Rows(i)("ARTICULOCANTIDADEXTRA"), dtPedidos.Rows(i)("ID_UsuarioModifica"), dtPedidos.Rows(i)("ID_UsuarioElimina"), dtPedidos.Rows(i)("MAXIMO_AUTOMATICO"), dtPedidos.Rows(i)("PORCENTAJE_EXTRA"), dtPedidos.Rows(i)("ID_UsuarioMaximo"), dtPedidos.Rows(i)("CANTIDADREAL"))
            Next
            funciones.AlternarColoresGrid(grdPedidoDetalles)
            ShowMessage.ShowMsg("FAVOR DE VERIFICAR EL PEDIDO AUTOMÁTICO DE CONGELADOS.", ShowMsgImage.Info, "PEDIDOS SUCURSAL")

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' Each entry of dias that is not Nothing adds one to the form field NumeroPedidos, and the
    ''' field's updated value is returned. With the array from NumPedidos, that counts the delivery
    ''' days found.
    ''' </summary>
    Private Function CantidadPedido(ByVal dias() As String)
        'DETERMINAMOS EL NÚMERO DE PEDIDOS QUE HAY A HACER PARA EL DÍA DE MAÑANA
        For i = 0 To dias.Length - 1
            If dias(i) IsNot Nothing Then
                NumeroPedidos = NumeroPedidos + 1
            End If
        Next
        Return NumeroPedidos
    End Function
    ''' <summary>
    ''' Bandera True starts the spinner and shows Panel4 centered. False stops the spinner and hides
    ''' the panel. tsEnviar_Click calls it with True right after starting the order thread.
    ''' </summary>
    Private Sub Progress(Bandera As Boolean)
        If Bandera Then
            CircularProgress1.IsRunning = True
            funciones.Centrar(Panel4)
            Panel4.Visible = True
        Else
            CircularProgress1.IsRunning = False
            Panel4.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Builds an array of up to seven dates, kept as strings, starting from tomorrow. Unused slots
    ''' stay Nothing, which is what CantidadPedido counts on.
    ''' </summary>
    Private Function NumPedidos()
        Dim dia As Date = Date.Now.Date
        Dim diaSemana As Integer
        Dim diaPedido As String = ""
        Dim Dias(6) As String
        Dim Flag As Integer = 0
        Dim Automatico As String
        Dim Sabado As String
        Dim NumDiaPedido As Integer
        Try
            Automatico = cnx.DevolverCAMPO(Me.Name, "select valor from configuracionesauditoria where configuracion like '%PEDIDO AUTOMATICO TIPO SURTIDO%'")

            diaSemana = dia.DayOfWeek
            'Obtenemos el día de la semana
            If diaSemana = DayOfWeek.Sunday Then diaPedido = "Domingo"
            If diaSemana = DayOfWeek.Monday Then diaPedido = "Lunes"
            If diaSemana = DayOfWeek.Tuesday Then diaPedido = "Martes"
            If diaSemana = DayOfWeek.Wednesday Then diaPedido = "Miercoles"
            If diaSemana = DayOfWeek.Thursday Then diaPedido = "Jueves"
            If diaSemana = DayOfWeek.Friday Then diaPedido = "Viernes"
            If diaSemana = DayOfWeek.Saturday Then diaPedido = "Sabado"

            ' Today's day number is kept because diaSemana is overwritten in the loop, and the
            ' Friday rule below needs today's value.
            NumDiaPedido = diaSemana

            Dim DIADESCANSO As String
            DIADESCANSO = cnx.DevolverCAMPO("ClassComplementosPedido", "Select valor From configuracionesauditoria where configuracion like '%DIA SURTIDO QUIMICOS%'")
            'BUSCAMOS SI MAÑANA HAY PEDIDO, SI NO HAY, BUSCAMOS EL SIGUIENTE DÍA HABIL
            Dim Flag1 As Integer
            ' The day name is used directly as a column of surtido_pedidoautomatico, so it must
            ' match a column name exactly (Miercoles and Sabado without accents). A value other
            ' than 1 for today leaves Dias empty.
            Flag1 = cnx.DevolverCAMPO(Me.Name, "Select " & diaPedido & " From surtido_pedidoautomatico Where id_sucursal = " & IDSucursal)

            ' While the flag is 1, the loop moves one day ahead, stores that date and reads that
            ' day's column. A day whose column is 1 ends the walk after being stored. Example:
            ' today 1, tomorrow 0, the day after 1 gives two dates. Today 1, tomorrow 1 gives only
            ' tomorrow.
            For i = 0 To 6
                If Flag1 = 1 Then
                    dia = dia.AddDays(+1)
                    Dias(i) = dia
                    diaSemana = dia.DayOfWeek
                    diaPedido = RetornaDiaPedido(diaSemana)
                    Flag1 = cnx.DevolverCAMPO(Me.Name, "Select " & diaPedido & " From surtido_pedidoautomatico Where id_sucursal = " & IDSucursal)
                    If Flag1 = 1 Then
                        Flag1 = 0
                    Else
                        Flag1 = 1
                    End If
                Else
                    Exit For
                End If
            Next
            ' On a Friday with the PEDIDO AUTOMATICO TIPO SURTIDO setting at 1 and the branch's
            ' sabado column at 0, the second date is cleared, so CantidadPedido counts one day
            ' fewer.
            If NumDiaPedido = DayOfWeek.Friday And Automatico = 1 Then
                Sabado = cnx.DevolverCAMPO(Me.Name, "Select sabado from surtido_pedidoautomatico where id_sucursal = " & IDSucursal)
                If Sabado = 0 Then
                    Dias(1) = Nothing
                End If
            End If
        Catch ex As Exception
            ' On an error, the dates gathered so far are still returned.
            cnx.Log(ex.Message, Me.Name, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
        Return Dias

    End Function
    Private Sub gridInventarioFisico_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles gridInventarioFisico.CurrentCellDirtyStateChanged
        Try
            If gridInventarioFisico.IsCurrentCellDirty Then
                ' The pending edit is committed as soon as the cell turns dirty, so its Value
                ' holds the edited content without waiting for the user to leave the cell.
                gridInventarioFisico.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, System.Reflection.MethodBase.GetCurrentMethod.Name)
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub textoBuscar_TextChanged(sender As Object, e As EventArgs) Handles textoBuscar.TextChanged
        ' The grid is filtered on its nombre column at every keystroke in the search box.
        funciones.filtraTextoGrid(textoBuscar.Text, "nombre", gridInventarioFisico)
    End Sub
    Private Sub textoBuscar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles textoBuscar.KeyPress
        ' Enter moves focus to the grid, so the user can start typing counts right after
        ' searching.
        If e.KeyChar = Chr(Keys.Enter) Then
            gridInventarioFisico.Focus()
        End If
    End Sub
    Private Sub FormMovimientoInventarioSalida_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape returns at once. F9 acts as the save button, but only while that button is both
        ' visible and enabled. Alt+F4 is marked handled.
        If e.KeyCode = Keys.Escape Then Exit Sub

        If e.KeyCode = Keys.F9 Then
            If TSGuardar.Visible = True And TSGuardar.Enabled Then
                TSGuardar_Click(sender, e)
            End If
        ElseIf e.Alt And e.KeyCode = Keys.F4 Then
            e.Handled = True
        End If
    End Sub
    Private Sub TSExcel_Click(sender As Object, e As EventArgs) Handles TSExcel.Click
        funciones.GuardarExcel(ProgressBarAreas, gridInventarioFisico, lblPorcentaje)
    End Sub
    Private Sub gridInventarioFisico_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles gridInventarioFisico.CellEndEdit
        Try
            Dim columnIndex As Integer = gridInventarioFisico.CurrentCell.ColumnIndex
            Dim rowIndex As Integer = gridInventarioFisico.CurrentCell.RowIndex
            ' Only an edit that ends in the count column recomputes that row's TOTAL. Example:
            ' FISICO 3 and COSTO 12.5 give "$37.50". A DBNull in either cell leaves TOTAL
            ' unchanged, and an empty string gives "$0.00". totales runs after edits in any
            ' column.
            If columnIndex = 5 Then
                If gridInventarioFisico.Rows(rowIndex).Cells("FISICO").Value Is DBNull.Value Or gridInventarioFisico.Rows(rowIndex).Cells("COSTO").Value Is DBNull.Value Then
                Else
                    If gridInventarioFisico.Rows(rowIndex).Cells("FISICO").Value = "" Or gridInventarioFisico.Rows(rowIndex).Cells("COSTO").Value = "" Then
                        gridInventarioFisico.Rows(rowIndex).Cells("TOTAL").Value = Format(0, "$#,##0.00")
                    Else
                        gridInventarioFisico.Rows(rowIndex).Cells("TOTAL").Value = Format(gridInventarioFisico.Rows(rowIndex).Cells("FISICO").Value * CDec(gridInventarioFisico.Rows(rowIndex).Cells("COSTO").Value), "$#,##0.00")
                    End If
                End If
            End If
            totales()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' Adds every non-DBNull TOTAL cell, converting the formatted text back through CDec. The sum
    ''' is rounded to two decimals and shown without the currency sign. A conversion error is logged
    ''' and leaves txtTotal as it was.
    ''' </summary>
    Private Sub totales()
        Try
            Dim Total As Double
            For Each row As DataGridViewRow In gridInventarioFisico.Rows
                If row.Cells("TOTAL").Value Is DBNull.Value Then
                Else
                    If row.Cells("TOTAL").Value IsNot "" Then
                        Total = Total + Convert.ToDouble(CDec(row.Cells("TOTAL").Value))
                    End If
                End If
            Next
            txtTotal.Text = Format(funciones.redondearDecimal(Total, 2), "#,##0.00")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' Recomputes TOTAL for every row in one pass with the same FISICO times COSTO rule as
    ''' CellEndEdit. Here a FISICO that is Nothing or empty gives "$0.00", and a DBNull FISICO
    ''' leaves the row untouched.
    ''' </summary>
    Private Sub columnaTotal()
        For Each row As DataGridViewRow In gridInventarioFisico.Rows
            If gridInventarioFisico.Rows(row.Index).Cells("FISICO").Value Is DBNull.Value Then
            Else
                If gridInventarioFisico.Rows(row.Index).Cells("FISICO").Value Is Nothing OrElse gridInventarioFisico.Rows(row.Index).Cells("FISICO").Value.ToString() = "" Then
                    gridInventarioFisico.Rows(row.Index).Cells("TOTAL").Value = Format(0, "$#,##0.00")
                Else
                    gridInventarioFisico.Rows(row.Index).Cells("TOTAL").Value = Format(gridInventarioFisico.Rows(row.Index).Cells("FISICO").Value * CDec(gridInventarioFisico.Rows(row.Index).Cells("COSTO").Value), "$#,##0.00")
                End If
            End If
        Next
    End Sub
#Region "CODIGO ALMACMACEN"
    
    ''' <summary>
    ''' Copies each of today's inventariofisico fisico values into inventario.existencia for the
    ''' same article. Negative counts are written as 0, so -2 becomes 0.
    ''' </summary>
    Public Sub InventarioCuadre()
        Dim dtInventario As DataTable = cnx.DataTable("select id_articulo,fisico,captura from inventariofisico where date(fechaalta) = date(now())")
        Try
            For Each row As DataRow In dtInventario.Rows
                If (row(1) < 0) Then : row(1) = 0 : End If
                cnx.Desconecta()
                cnx.manipuladorDatos("update inventario set existencia = " & row(1) & " where id_articulo = " & row(0), False)
            Next
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' Maps a DayOfWeek number to the Spanish column name used in surtido_pedidoautomatico. Any
    ''' other number returns "", which would make the column query in NumPedidos invalid.
    ''' </summary>
    Private Function RetornaDiaPedido(ByVal NumeroDia As Integer)
        Dim diaPedido As String = ""
        If NumeroDia = DayOfWeek.Sunday Then diaPedido = "Domingo"
        If NumeroDia = DayOfWeek.Monday Then diaPedido = "Lunes"
        If NumeroDia = DayOfWeek.Tuesday Then diaPedido = "Martes"
        If NumeroDia = DayOfWeek.Wednesday Then diaPedido = "Miercoles"
        If NumeroDia = DayOfWeek.Thursday Then diaPedido = "Jueves"
        If NumeroDia = DayOfWeek.Friday Then diaPedido = "Viernes"
        If NumeroDia = DayOfWeek.Saturday Then diaPedido = "Sabado"
        Return diaPedido
    End Function
    '/* SOLICITUD DE BOX KIDS TIENE QUE IR UN PAQUETE DE JUGUETE NIÑO Y OTRO DE JUGUETE NIÑA POR PAQUETE DE BOX KIDS
    Private Function fnValidaPolloBox() As Boolean
        Try
            Dim CantidadBox As Integer = 0, CantidadJuguetesNino As Integer = 0, CantidadJuguetesNina As Integer = 0
            Dim strBox As String = "BOX KIDS", strBoxNino As String = "JUGUETE NIÑO", strBoxNiña As String = "JUGUETE NIÑA"
            Dim Bandera$ = cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM CONFIGURACIONESAUDITORIA WHERE CONFIGURACION = 'POLLO BOX Y JUGUETES SUCURSAL';")
            ' A setting of "0" or an empty setting turns the check off, and the order passes.
            If Bandera = "0" Or Bandera = "" Then
                Return True
            End If
            'CARGAMOS INFORMACION DE GRID EXISTENCIA MAXIMA
            For i = 0 To grdPedidoDetalles.Rows.Count - 1
                ' Rows for article 1744 add to the box total, and rows for 1904 and 1905 add to
                ' the two toy totals. Each match also replaces the default label with the grid's
                ' article name for the message.
                If grdPedidoDetalles.Rows(i).Cells("ID_ARTICULO").Value = 1744 Then
                    CantidadBox = CantidadBox + grdPedidoDetalles.Rows(i).Cells("CANTIDAD").Value
                    strBox = grdPedidoDetalles.Rows(i).Cells("ARTICULO").Value
                End If
                If grdPedidoDetalles.Rows(i).Cells("ID_ARTICULO").Value = 1904 Then
                    CantidadJuguetesNino = CantidadJuguetesNino + grdPedidoDetalles.Rows(i).Cells("CANTIDAD").Value
                    strBoxNino = grdPedidoDetalles.Rows(i).Cells("ARTICULO").Value
                End If
                If grdPedidoDetalles.Rows(i).Cells("ID_ARTICULO").Value = 1905 Then
                    CantidadJuguetesNina = CantidadJuguetesNina + grdPedidoDetalles.Rows(i).Cells("CANTIDAD").Value
                    strBoxNiña = grdPedidoDetalles.Rows(i).Cells("ARTICULO").Value
                End If
            Next
            ' All three totals must be equal. Four boxes need four of each toy, so 4, 4, 3 is
            ' rejected. An exception is logged and leaves the function at its default False, which
            ' also blocks the order.
            If CantidadBox <> CantidadJuguetesNino Or CantidadBox <> CantidadJuguetesNina Then

                ShowMessage.ShowMsg("LA CANTIDAD DE PAQUETES DE " & strBoxNino & " Y " & strBoxNiña & " DEBE SER IGUAL QUE LA CANTIDAD DE " & strBox & " VERIFIQUE POR FAVOR...")
                Return False
            End If
            Return True
        Catch ex As Exception
            cnx.Log(ex.ToString(), Me.Name, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Function
    ''' <summary>
    ''' The three modes run as a chain. Accepting mode 1 updates with 16 and loads the comisariato
    ''' order. Accepting mode 2 updates with 17 and loads the congelados order, which sets mode 3.
    ''' Button2 makes No the default answer, so a stray Enter does not accept.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        'CONDICIONAMOS POR EL TIPO DE PEDIDO AUTOMÁTICO
        If verificapedidoalmacen = 1 Then
            If ShowMessage.ShowMsg("SE ACTUALIZARÁ EL PEDIDO AUTOMÁTICO DE ALMACÉN", "¿DESEA ACEPTAR EL PEDIDO?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                ActualizarPedidoAutomatico(16)
                txtArticuloPedido.Text = ""
                txtCantidadPedida.Text = ""
                lblIDArticuloPedido.Text = ""
                lblRango.Text = ""
                lblUnidad.Text = ""
                VerificarPedidoAutomaticoComisariato()
            End If
        ElseIf verificapedidoalmacen = 2 Then
            If ShowMessage.ShowMsg("SE ACTUALIZARÁ EL PEDIDO AUTOMÁTICO DE COMISARIATO", "¿DESEA ACEPTAR EL PEDIDO?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                ActualizarPedidoAutomatico(17)
                lblIDArticuloPedido.Text = ""
                lblRango.Text = ""
                lblUnidad.Text = ""
                grdPedidoDetalles.Rows.Clear()
                VerificarPedidoAutomaticoCongelados()
            End If
        ElseIf verificapedidoalmacen = 3 Then
            If ShowMessage.ShowMsg("SE ACTUALIZARÁ EL PEDIDO AUTOMÁTICO DE CONGELADOS", "¿DESEA ACEPTAR EL PEDIDO?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                ActualizarPedidoAutomatico(51)
                lblIDArticuloPedido.Text = ""
                lblRango.Text = ""
                lblUnidad.Text = ""
                PanelDetalles.Visible = False
                grdPedidoDetalles.Rows.Clear()
                ' In mode 3 the order is updated before authorization is asked. When authorization
                ' is given, the authorizing user is stamped on today's active extra-article detail
                ' rows.
                If (Autorizar("AUTORIZAPEDIDOAUTOMATICO")) Then
                    cnx.manipuladorDatos("UPDATE pedidosucursaldetalle SET ID_USUARIOEXTRA = " & id_usuarioautorizo & " WHERE DATE(FECHAALTA) = CURDATE() AND ARTICULOEXTRA = 1 AND STATUS = 1", False)
                    ShowMessage.ShowMsg("SE ENVIÓ LA INFORMACIÓN CON ÉXITO", ShowMsgImage.Info)
                End If
            End If
        End If
    End Sub
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        ' The article list depends on the mode, so the search only offers articles of the order
        ' under review.
        Dim dtProductos As New DataTable, maximo_automatico As String = "", porcentaje_extra As String = ""
        'CONDICIONAMOS POR EL TIPO DE PEDIDO AUTOMÁTICO
        If verificapedidoalmacen = 1 Then
            dtProductos = inventario.InventarioArticuloPedidoAutomatico(16, " AND i.status = 1 ")
        ElseIf verificapedidoalmacen = 2 Then
            dtProductos = inventario.InventarioArticuloPedidoAutomatico(17, " AND i.status = 1 ")
        ElseIf verificapedidoalmacen = 3 Then
            dtProductos = inventario.InventarioArticuloPedidoAutomatico(51, " AND i.status = 1 ")
        End If
        ClassBusquedas.MuestraMovimientoInventario(dtProductos, lblIDArticuloPedido, txtArticuloPedido, 0, 1, Me, 5, 1)
        ' The chosen article is found through the NUM column of the list, using the id that
        ' MuestraMovimientoInventario placed in lblIDArticuloPedido.
        Dim drProductosEncontrados() As DataRow = dtProductos.Select("NUM = '" & lblIDArticuloPedido.Text & "'")
        ' The maximum is scaled by 1.5 here as well, the same as in the congelados query. Only the
        ' maximum falls back to "0" when empty; the percentage is shown exactly as read.
        maximo_automatico = cnx.DevolverCAMPO(Me.Name, "SELECT MAXIMO_AUTOMATICO * 1.5 FROM INVENTARIO WHERE ID_ARTICULO = " & lblIDArticuloPedido.Text & ";")
        porcentaje_extra = cnx.DevolverCAMPO(Me.Name, "SELECT PORCENTAJE_EXTRA FROM INVENTARIO WHERE ID_ARTICULO = " & lblIDArticuloPedido.Text & ";")

        If maximo_automatico = "" Then : maximo_automatico = "0" : End If
        If drProductosEncontrados.Length > 0 Then
            lblRango.Text = drProductosEncontrados(0)("Rango")
            lblUnidad.Text = drProductosEncontrados(0)("Unidad")
            lblMaximo_Automatico.Text = maximo_automatico
            lblPorcentaje_Extra.Text = porcentaje_extra
        Else
            lblRango.Text = ""
            lblUnidad.Text = ""
        End If
        ' Focus moves to the quantity box only when an article was actually chosen.
        If lblIDArticuloPedido.Text.Length > 0 Then
            txtCantidadPedida.Focus()
        End If
    End Sub
    Private Sub btnAgregarArticuloRevisado_Click(sender As Object, e As EventArgs) Handles btnAgregarArticuloRevisado.Click
        ' All of the work is left to AgregarArticulosDetalles.
        AgregarArticulosDetalles()
    End Sub
#End Region
End Class
