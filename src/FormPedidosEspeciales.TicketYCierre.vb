' Builds the data for a special order's printed ticket, closes fully paid special orders and
' handles the payment, advance-payment and product-grid controls of the form. Closing runs in a
' fixed order: the user confirms, the paid total is checked, product edits are rejected, the sale
' is charged, and only then is the order marked delivered and logged. Edits made with the product
' grid's plus and minus cells set each row's "modificado" flag, and that flag is what the closing
' step checks. The grid's plus cell and a timer both read the roll stock held in the global system
' variables table. Every query is built as MySQL text, with form and parameter values passed
' through EscaparValorSql before they go inside quotes.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Gma.QrCodeNet.Encoding
Imports System.Data.SqlClient
Imports System
Imports MySql.Data.MySqlClient


Partial Public Class FormPedidosEspeciales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns an empty string for Nothing, so callers can concatenate the result without a null
    ''' check. Otherwise the value is escaped for use inside a single-quoted MySQL literal in the
    ''' queries below.
    ''' </summary>
    Private Function EscaparValorSql(ByVal valor As String) As String
        If valor Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(valor)
    End Function

    ''' <summary>
    ''' Fills the typed dataset's tables in order: Sucursal, SucursalEnvio, Cliente,
    ''' PedidosEspeciales, FechaEntrega. If any query throws, the error is logged and the dataset is
    ''' returned with only the tables filled so far. The first query uses the form-wide IDSucursal,
    ''' the current branch, not the sucursal parameter.
    ''' </summary>
    Private Function llenarTicket(ByVal IDpedido As String, ByVal sucursal As String, Optional ByVal reimpresion As Boolean = False) As DataSet
        Dim ESCategoria As String
        Dim consulta As String = ""
        Dim ds As New DSPedidoEspecial
        ESCategoria = ""

        Try
            Dim dado As String = ""
            consulta = "SELECT UPPER(s.nombre) nombre,UPPER(CONCAT(s.calle, ' ','#', s.numero)) AS direccion,UPPER(CONCAT(c.nombre, ' ','CP: ', cp.cp)) AS colonia, UPPER(CONCAT(cd.ciudad,',',est.estado,'  ','TEL',':',s.telefono)) AS ciudad FROM sucursal s INNER JOIN colonia c ON c.id_colonia = s.id_colonia INNER JOIN cp ON cp.id_cp = c.id_cp INNER JOIN ciudad cd ON cd.id_ciudad = cp.id_ciudad INNER JOIN estado est ON est.id_estado = cd.id_estado WHERE venta = 1 AND s.id_sucursal = '" & IDSucursal & "';"
            cnx.DataAdapter(consulta).Fill(ds, "Sucursal")

            consulta = "SELECT s.nombre AS nombre FROM  pedidoespecial p INNER JOIN sucursal s ON s.id_sucursal = p.id_sucursalenviar WHERE p.id_pedidoespecial = '" & EscaparValorSql(IDpedido) & "' AND p.id_sucursal = '" & EscaparValorSql(sucursal) & "';"
            cnx.DataAdapter(consulta).Fill(ds, "SucursalEnvio")

            consulta = "SELECT CONCAT(c.nombre, ' ', c.apellido) AS nombre,t.telefono AS telefono, CONCAT(c.calle,' ',CONCAT('#',c.numero),' ',UPPER(col.nombre)) AS direccion FROM cliente c  INNER JOIN telefono t ON t.id_telefono = c.id_telefono INNER JOIN colonia col ON col.id_colonia = c.id_colonia AND col.id_sucursal = c.ID_COLONIASUCURSAL WHERE c.id_cliente = '" & EscaparValorSql(lblIdCliente.Text) & "' and c.id_sucursal = '" & EscaparValorSql(lblIdClienteSucursal.Text) & "' LIMIT 1;"
            cnx.DataAdapter(consulta).Fill(ds, "Cliente")

            'SI ES REIMPRESION
            If reimpresion Then
                If txtAnticipoDado.Text <> "0.00" Then
                    dado = txtAnticipoDado.Text.Replace(",", "")
                Else
                    dado = "0.00"
                End If
            Else
                If txtAnticipoDado.Text <> "0.00" Then
                    dado = txtAnticipoDado.Text.Replace(",", "")
                End If
            End If


            ' Grouped by article, so the result has one row per article, and the order totals
            ' repeat on every row. Only rows with status 1 in the order, detail and advance tables
            ' are counted. Because the advances are an inner join, an order with no active advance
            ' returns no rows. fecha and hora are the server's current date and time, not the
            ' order's.
            consulta = "SELECT FORMAT(p.pagototal, 2) AS 'pagototal',FORMAT('" & EscaparValorSql(dado) & "',2) AS 'dado',FORMAT(SUM(ant.anticipo), 2) AS 'total_anticipos',p.pagototal - SUM(ant.anticipo) AS faltante ,a.nombre AS articulo,FORMAT(pd.cantidad,0) AS cantidad,pd.costo,FORMAT(TRUNCATE(pd.cantidad * pd.costo, 2),2) AS total,CONCAT(c.nombre, ' ', c.apellido) AS cliente ,DATE_FORMAT(CURDATE(), '%d/%m/%Y') AS fecha,TIME(NOW()) AS hora,CONCAT(p.id_pedidoespecial, '-', p.id_sucursal) AS folio FROM pedidoespecial p INNER JOIN anticipos ant ON ant.id_pedidoespecial = p.id_pedidoespecial AND ant.id_pedidoespecialsucursal = p.id_sucursal INNER JOIN pedidoespecialdetalle pd ON pd.id_pedidoespecial = p.id_pedidoespecial AND pd.id_pedidoespecialsucursal = p.id_sucursal INNER JOIN articulo a ON a.id_articulo = pd.id_articulo  INNER JOIN cliente c ON c.id_cliente = p.id_cliente AND c.id_sucursal = p.id_clientesucursal WHERE p.id_pedidoespecial = '" & EscaparValorSql(IDpedido) & "' AND p.id_sucursal = '" & EscaparValorSql(sucursal) & "' AND p.status = 1 AND pd.status = 1 AND ant.status = 1 GROUP BY pd.id_articulo;"
            cnx.DataAdapter(consulta).Fill(ds, "PedidosEspeciales")

            consulta = "SELECT fechaentrega as Fecha_Entrega FROM pedidoespecial WHERE id_pedidoespecial = '" & EscaparValorSql(IDpedido) & "' AND id_sucursal = '" & EscaparValorSql(sucursal) & "';"
            cnx.DataAdapter(consulta).Fill(ds, "FechaEntrega")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "llenarTicket")
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Enter with an empty cash box and at least one payment row saves the sale. Enter with an
    ''' amount applies it through whichever of the cash and card buttons is enabled. If both are
    ''' enabled, both handlers run.
    ''' </summary>
    Private Sub txtEfectivo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEfectivo.KeyDown
        If e.KeyCode = Keys.Enter And gridPagos.RowCount > 0 And txtEfectivo.Text = "" Then
            btnGuardar_Click(sender, e)
        End If
        If e.KeyCode = Keys.Enter And txtEfectivo.Text <> "" Then
            If btnEfectivo.Enabled = True Then
                btnEfectivo_Click(sender, e)
            End If
            If btnTarjeta.Enabled = True Then
                btnTarjeta_Click_1(sender, e)
            End If

        End If
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        pnlFormaPago.Visible = False
    End Sub

    Private Sub btnAnticipos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnticipos.Click
        anticiposClientes()
    End Sub
    ''' <summary>
    ''' Shows the advances panel centered and lists the order's active advances, newest first. The
    ''' order is identified by lblIdOrden and txtIdOrdenSucursal. A query failure is logged, and the
    ''' panel stays visible with its previous contents.
    ''' </summary>
    Private Sub anticiposClientes()
        Dim qry As String
        Dim Resultado As DataTable

        Try

            pnlAnticipos.Visible = True
            funciones.Centrar(pnlAnticipos)
            qry = "SELECT a.anticipo AS ANTICIPO,DATE(a.fechaalta) AS FECHA,TIME(a.fechaalta) AS HORA,tp.tipo AS 'TIPO PAGO' FROM pedidoespecial p INNER JOIN anticipos a ON a.id_pedidoespecial = p.id_pedidoespecial AND a.id_pedidoespecialsucursal = p.id_sucursal INNER JOIN tipopagoventa tp ON tp.id_tipopagoventa = a.id_tipopagoventa WHERE a.status = 1 AND p.status = 1 AND a.id_pedidoespecial = '" & EscaparValorSql(lblIdOrden.Text) & "' AND a.id_pedidoespecialsucursal= '" & EscaparValorSql(txtIdOrdenSucursal.Text) & "' ORDER BY a.id_anticipos DESC;"
            Resultado = cnx.DataTable(qry)
            gridAnticipos.DataSource = Resultado
            funciones.AlternarColoresGrid(gridAnticipos)
            gridAnticipos.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "anticiposClientes")
        End Try
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        pnlAnticipos.Visible = False
    End Sub

    ''' <summary>
    ''' If closing fails, the error message is shown and the form keeps its data. Once closing
    ''' succeeds, the form is cleared even if the ticket does not print.
    ''' </summary>
    Private Sub TSTerminarVenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSTerminarVenta.Click

        If Not TerminarVenta() Then
            ShowMessage.ShowMsg("HUBO UN ERROR AL TERMINAR LA VENTA PORFAVOR COMUNIQUESE CON EL DEPARTAMENTO DE SISTEMAS")
            Exit Sub
        End If

        If imprimirTicket(txtOrden.Text, txtIdOrdenSucursal.Text, True, True) Then
            ShowMessage.ShowMsg("IMPRESION EXITOSA", ShowMsgImage.Info)
        End If

        limpiar()
    End Sub

    ''' <summary>
    ''' Returns True only after the order has been charged and marked delivered. Declining the
    ''' prompt, an unpaid balance, an edited product row, a failed charge or any exception all
    ''' return False without the UPDATE. Non-numeric totals make CDec throw, and that ends in the
    ''' Catch.
    ''' </summary>
    Private Function TerminarVenta() As Boolean
        Try
            If ShowMessage.ShowMsg("TERMINAR VENTA ESPECIAL", "¿DESEA TERMINAR ESTE PEDIDO?" & Chr(13) & Chr(10) & "EL PEDIDO SERA MARCADO COMO TERMINADO DE PAGAR" & Chr(13) & Chr(10) & "Y ENTREGADO AL CLIENTE", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.No Then Return False

            ' An exact decimal comparison, so "1500.00" and "1500" match, but any remaining cent
            ' blocks closing.
            If CDec(txtAnticipoTotales.Text) <> CDec(txtTotal.Text) Then
                ShowMessage.ShowMsg("SE DEBE TERMINAR DE PAGAR EL PEDIDO PARA DARLO COMO TERMINADO.")
                Return False
            End If

            Dim qry As String = ""
            Dim direccion As String = ""

            Dim condicion As String = " ID_CLIENTE =  '" & lblIdCliente.Text & "', ID_CLIENTESUCURSAL='" & lblIdClienteSucursal.Text & "', "
            Dim condicion2 As String = " ALIAS_CLIENTE = '" & Trim(txtCliente.Text) & "', "
            Dim hayModificacion As Boolean = False

            ' gridProducto_CellClick sets "modificado" to "2" on any plus or minus edit. A single
            ' edited row therefore blocks closing until the order is reloaded.
            For Each Row As DataGridViewRow In Me.gridProducto.Rows
                If Row.Cells("MODIFICADO").Value <> 0 Then
                    hayModificacion = True
                End If
            Next

            If hayModificacion = True Then
                ShowMessage.ShowMsg("ATENCION,HUBO UNA MODIFICACION EN LOS PRODUCTOS Y NO SE PUEDE GUARDAR PORFAVOR VUELVA A CARGAR EL PEDIDO.")
                Return False
            End If

            ' The sale is charged before the order is closed. A failed charge makes the
            ' function return False with the order still open.
            If Not hacerDescuento() Then Return False

            ' entregado = 2 marks the order as finished and records the acting user and branch.
            ' The integer returned by manipuladorDatos is passed to Bitacora to log the update.
            qry = "UPDATE pedidoespecial SET entregado = 2, actualizacion = NOW(), id_usuarioactualiza = '" & IDUsuario & "' ,id_sucursalactualiza = '" & IDSucursal & "' WHERE id_pedidoespecial = '" & EscaparValorSql(txtOrden.Text) & "' AND id_sucursal = '" & EscaparValorSql(txtIdOrdenSucursal.Text) & "'"
            Dim idbitacora As Integer = cnx.manipuladorDatos(qry, True)
            cnx.Bitacora(idbitacora, "pedidoespecial", "UPDATE")

            ShowMessage.ShowMsg("EL PEDIDO HA SIDO TERMINADO")
            Return True
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "TerminarVenta")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Takes the payment type id and name from the order's advance with the highest id_anticipos
    ''' and passes them to the charge. If the order has no advances, Rows(0) throws; inside
    ''' TerminarVenta that is caught and reported as failure.
    ''' </summary>
    Private Function hacerDescuento() As Boolean
        Dim cVenta As New ClassVenta()
        Dim InfoUltimoAnticipo As DataTable = cnx.DataTable("SELECT a.id_tipopagoventa, t.tipo FROM anticipos a INNER JOIN tipopagoventa t on t.id_tipopagoventa = a.id_tipopagoventa WHERE a.id_pedidoespecial = '" & EscaparValorSql(lblIdOrden.Text) & "' AND a.id_pedidoespecialsucursal = '" & EscaparValorSql(txtIdOrdenSucursal.Text) & "' ORDER BY a.id_anticipos DESC LIMIT 1;")

        Return cVenta.CobrarVentaEspecial(1, lblIdCliente.Text, lblIdClienteSucursal.Text, txtNombre.Text, txtTotalVenta.Text, txtAnticipoTotales.Text, 9, gridProducto, Me.Name, InfoUltimoAnticipo.Rows(0).Item(0), InfoUltimoAnticipo.Rows(0).Item(1), txtTotal.Text, txtAnticipoTotales.Text, False, "")
    End Function

    ''' <summary>
    ''' When the delivery date is today, the chosen time slot must be at least two whole hours after
    ''' now. Any other date passes. For example, at 10:30:00 a 12:15 slot gives 01:45, so Hours is 1
    ''' and the check fails; a 12:30 slot gives 02:00 and passes. A slot earlier than now gives
    ''' negative hours and fails. If the slot text cannot be converted, the error is logged and the
    ''' function returns Nothing.
    ''' </summary>
    Function ValidateHora()
        Try
            Dim Horaactual As Integer = Date.Now.Hour
            Dim hora As New Date()
            Dim horaAux As New Date()
            Dim TSalto As TimeSpan
            Dim TActual As TimeSpan
            Dim Resultado As TimeSpan

            ' Converts the combo text to a Date, and the next line keeps only its time of day, so
            ' only hours, minutes and seconds are compared.
            hora = cmbHorarios.Text
            horaAux = hora.ToString("HH:mm:ss")

            TActual = New TimeSpan(Date.Now.Hour, Date.Now.Minute, Date.Now.Second)
            TSalto = New TimeSpan(horaAux.ToString("HH"), horaAux.ToString("mm"), horaAux.ToString("ss"))
            Resultado = TSalto.Subtract(TActual)

            Dim diferencia As String = String.Format("{0:00}:{1:00}:{2:00}", Resultado.Hours, Resultado.Minutes, Resultado.Seconds)

            If dtFechaEntrega.Value.Date = Date.Now.Date Then
                If Resultado.Hours >= 2 Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return True
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "ValidateHora")
        End Try
    End Function

    ''' <summary>
    ''' Column 6 is the plus cell and column 7 the minus cell, and both act on the current row. Each
    ''' edit recomputes precioTotal as precio × cantidad, for example 3 × 45.50 = 136.50, and then
    ''' recomputes the order total. A row already flagged 1 keeps that value; otherwise it is
    ''' flagged "2".
    ''' </summary>
    Private Sub gridProducto_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridProducto.CellClick
        If e.ColumnIndex = 6 And e.RowIndex > -1 Then
            ' The stock check gets the quantity as it would be after the increment. When it
            ' returns True, nothing changes.
            If validarExistenciaGrid(gridProducto.Rows(gridProducto.CurrentRow.Index).Cells("Cantidad").Value + 1) = True Then
                Exit Sub
            End If
            gridProducto.Rows(gridProducto.CurrentRow.Index).Cells("Cantidad").Value += 1

            If Not gridProducto.Rows(gridProducto.CurrentRow.Index).Cells("modificado").Value = 1 Then
                gridProducto.Rows(gridProducto.CurrentRow.Index).Cells("modificado").Value = "2"
            End If
            gridProducto.Rows(gridProducto.CurrentRow.Index).Cells("precioTotal").Value = gridProducto.Rows(gridProducto.CurrentRow.Index).Cells("precio").Value * gridProducto.Rows(gridProducto.CurrentRow.Index).Cells("cantidad").Value
            calcularTotal()

        ElseIf e.ColumnIndex = 7 And e.RowIndex > -1 Then
            ' Pressing minus at a quantity of 1 or less removes the article instead of leaving it
            ' at zero.
            If gridProducto.Rows(gridProducto.CurrentRow.Index).Cells("Cantidad").Value <= 1 Then
                deleteArticulo()
                calcularTotal()
            Else
                gridProducto.Rows(gridProducto.CurrentRow.Index).Cells("Cantidad").Value -= 1
                gridProducto.Rows(gridProducto.CurrentRow.Index).Cells("precioTotal").Value = gridProducto.Rows(gridProducto.CurrentRow.Index).Cells("precio").Value * gridProducto.Rows(gridProducto.CurrentRow.Index).Cells("cantidad").Value
                calcularTotal()
                If Not gridProducto.Rows(gridProducto.CurrentRow.Index).Cells("modificado").Value = 1 Then
                    gridProducto.Rows(gridProducto.CurrentRow.Index).Cells("modificado").Value = "2"
                End If

            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True to block the change when the requested quantity is over the rolls available.
    ''' Only the current row is checked, and only when its article is "598", otherwise it returns False. The
    ''' limit is the global stock plus ValorOriginalRollos: a stock of 10 and an original 4 allows
    ''' up to 14.
    ''' </summary>
    Private Function validarExistenciaGrid(ByVal cantidad As String) As Boolean
        Dim idArticulo As String = lblIdArticulo.Text
        Dim ExistenciaDB As String
        ' Matches the stock variable with LIKE, while Timer1_Tick uses an exact match on the same
        ' setting. A missing or non-numeric value makes CInt throw, and nothing in this function
        ' catches it.
        ExistenciaDB = cnx.DevolverCAMPO(Me.Name, "SELECT valor FROM variablessistemaglobales WHERE configuracion LIKE '%ROLLOS PARA VENTA%' AND status = 1;")
        Dim rollosTotales As Integer = CInt(ExistenciaDB) + CInt(ValorOriginalRollos)
        For Each Row As DataGridViewRow In Me.gridProducto.Rows
            If Row.Cells("id_articulo").Value = "598" AndAlso Row.Index = gridProducto.CurrentRow.Index Then
                ' Used only in the warning text, and floored at zero: a stock of 10 with 12 in the
                ' row shows 0, not -2.
                Dim rollosDisponibles As Integer = CInt(ExistenciaDB) - CInt(Row.Cells("cantidad").Value)
                If rollosDisponibles < 0 Then
                    rollosDisponibles = 0
                End If
                If CDbl(cantidad) > rollosTotales Then
                    ShowMessage.ShowMsg("ATENCION, EL NUMERO DE ROLLOS QUE SE QUIERE VENDER " & Chr(10) & _
                    "ES MAYOR AL NUMERO DE ROLLOS DISPONIBLES." & Chr(10) & _
                    "                     ROLLOS DISPONIBLES : " & rollosDisponibles & "")
                    Return True
                End If
            End If
        Next
        Return False
    End Function

    Private Sub txtCantidad_KeyDown_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCantidad.KeyDown

    End Sub

    ''' <summary>
    ''' A blank box is allowed. A value of zero or below is cleared and the box takes focus again,
    ''' so the user cannot leave it with that value.
    ''' </summary>
    Private Sub txtCantidad_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCantidad.Leave
        If txtCantidad.Text = "" Then
            Exit Sub
        End If
        If Decimal.Parse(txtCantidad.Text) <= 0 Then
            ShowMessage.ShowMsg("SOLO SON PERMITIDOS VALORES MAYORES A 0", ShowMsgImage.Info)
            txtCantidad.Text = ""
            txtCantidad.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Refreshes the roll count label on every tick. If the query returns an empty string, the last
    ''' value shown stays. Errors are logged and do not stop the timer.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            Dim ExistenciaDB As String = ""
            ExistenciaDB = cnx.DevolverCAMPO(Me.Name, "SELECT valor FROM variablessistemaglobales WHERE configuracion = 'ROLLOS PARA VENTA';")
            If ExistenciaDB <> "" Then
                lblCantidadRollos.Text = ExistenciaDB
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "Timer1_Tick")
        End Try
    End Sub


End Class
