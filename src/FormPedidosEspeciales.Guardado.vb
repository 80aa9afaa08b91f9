' Persists special orders for this form, and validates, clears and soft-deletes them.
' guardarPedido inserts the order header and assigns sIDUNICO. guardarArticulo and guardarAnticipo
' write that same sIDUNICO on detail and advance rows, so calling them after guardarPedido ties
' every row to one value; limpiar clears it. validaciones gates a sale and returns True when a
' check fails, not when it passes. All SQL is built by string concatenation, with text passed
' through textoSql or MySqlHelper.EscapeString, and exceptions are written with cnx.Log instead of
' being rethrown.
Imports MySql.Data.MySqlClient

Partial Public Class FormPedidosEspeciales
    Inherits System.Windows.Forms.Form

    '///////////////////////////////////////////////////////////////////////////////////////////
    '############################################################################################
    '/////////////////////guarda los anticipos de un  pedido en la bd//////////////////////////
    '############################################################################################
    '///////////////////////////////////////////////////////////////////////////////////////////
    Private Sub guardarAnticipo(ByVal IDPedidoEspecial As String, ByVal anticipo As String, ByVal idSucursalPedido As String, Optional ByVal accion As Boolean = True)
        Try

            Dim consulta As String = ""
            Dim detalles As String = ""
            Dim pagado As String = ""
            ' Thousands separators are stripped before the amount is stored, so "1,250.00" is
            ' written as 1250.00.
            Dim sPagototal As String = " ,anticipo = '" & textoSql(anticipo.Replace(",", "")) & "'"
            Dim sucursalActual As String = ""

            If sucursalActual = "" Then
                sucursalActual = IDSucursal
            End If

            ' IDPedidoEspecial is a String here, so this comparison relies on Visual Basic
            ' converting it to a number; an ID of zero or below stops the insert after warning the
            ' user.
            If IDPedidoEspecial <= 0 Then

                ShowMessage.ShowMsg("SE HA PRESENTADO UN PROBLEMA CON LOS ANTICIPOS, PORFAVOR CONTACTE AL DEPARTAMENTO DE SISTEMAS.")

                Exit Sub
            End If

            ' Only payment types 1, 2 and 3 add an id_tipopagoventa column; any other label text
            ' leaves that column out of the INSERT.
            Select Case Me.lblIdTipoPago.Text
                Case "1"
                    pagado = ",id_tipopagoventa = 1"
                Case "2"
                    pagado = ",id_tipopagoventa = 2"
                Case "3"
                    pagado = ",id_tipopagoventa = 3"
            End Select

            If Trim(Me.txtOperacion.Text).Length > 0 Then

                ' The operation text is saved with an "APROBACION " prefix, and only when it has
                ' non-blank content after trimming.
                detalles = ",detalles = 'APROBACION " & MySqlHelper.EscapeString(Trim(Me.txtOperacion.Text)) & "'"

            End If

            Select Case accion

                Case True
                    ' MySQL's INSERT ... SET form is used, so the optional fragments (amount,
                    ' details, payment type) can simply be appended. id_sucursal comes from the
                    ' global IDSucursal, while the order's own branch goes in
                    ' id_pedidoespecialsucursal.
                    consulta = "INSERT INTO anticipos SET id_sucursal = '" & IDSucursal & "',id_pedidoespecial = '" & textoSql(IDPedidoEspecial) & _
                    "', id_pedidoespecialsucursal = '" & textoSql(idSucursalPedido) & "' ,id_usuario = '" & IDUsuario & "',id_usuariosucursal = '" & IDUsuarioSuc & "',fechaalta = NOW()" + sPagototal + detalles + pagado & " ,IDUNICO = '" & textoSql(sIDUNICO) & "'"
            End Select

            cnx.manipuladorDatos(consulta, False)

            ' The audit entry is keyed by the order ID, not by the new advance's row ID.
            cnx.Bitacora(IDPedidoEspecial, "anticipos", "INSERT")
        Catch ex As Exception

            cnx.Log(ex.Message, Me.Name, "guardarAnticipo")

        End Try
    End Sub
    '///////////////////////////////////////////////////////////////////////////////////////////
    '############################################################################################
    '/////////////////////limpa los controles necesarios///////////////////////////////////////
    '############################################################################################
    '///////////////////////////////////////////////////////////////////////////////////////////
    Public Sub limpiar()
        Try
            ' Resets the form's controls before individual fields are given explicit defaults
            ' below.
            funciones.RecorrerControles(Me, False)
            obtenerID()
            ' Clearing sIDUNICO here means the next guardarPedido call must generate a fresh value
            ' before details or advances are saved.
            Me.sIDUNICO = ""
            Me.lblIdArticulo.Text = ""

            Me.lblIdCliente.Text = ""
            Me.lblIdClienteSucursal.Text = ""
            Me.lblTotalPagado.Text = ""
            Me.txtAnticipoTotales.Text = "0.00"
            Me.txtAnticipoDado.Text = "0.00"
            Me.txtTotal.Text = "0.00"

            Me.lblAvisoTel.Visible = False

            ' The DataSource is unbound first because rows cannot be cleared while the grid is
            ' data-bound.
            gridProducto.DataSource = Nothing
            gridProducto.Rows.Clear()

            chkEntrega.Checked = False
            TSGuardar.Visible = True
            TSModificar.Visible = False
            TSImprimir.Visible = False
            TSTerminarVenta.Visible = False


            btnCobrar.Enabled = False
            btnAnticipos.Enabled = False
            dtFechaEntrega.Value = Date.Now

            cmbSucursal.SelectedValue = 0

            cmbHorarios.SelectedValue = 0
            cmbHorarios.Enabled = False
            lblMensajeSurtir.Text = ""

            ' The combo is unbound before being rebuilt, so the old horarios table is not
            ' displayed while the new one is filled.
            cmbHorarios.DataSource = Nothing

            'obtenemos horarios de venta de la bd

            Dim configHoras() As String = Split(cnx.DevolverCAMPO(Me.Name, "SELECT valor FROM configuracionesauditoria WHERE configuracion = 'HORARIOS VENTA';"), ",")


            ' The table gets a placeholder row with id 0, then one row per configured time. For
            ' example, a configured value of "10:00,12:00" yields ids 0, 1 and 2, with 1 = "10:00"
            ' and 2 = "12:00". validaciones treats id 0 as no time chosen.
            Dim dtHorarios As New DataTable

            dtHorarios.Columns.Add("id")
            dtHorarios.Columns.Add("horario")

            dtHorarios.Rows.Add("0", "SELECCIONE HORARIO")

            Dim i As Integer = 0
            For i = 0 To configHoras.Length - 1
                dtHorarios.Rows.Add(i + 1, configHoras(i))
            Next

            cmbHorarios.DataSource = dtHorarios

            cmbHorarios.DisplayMember = "horario"
            cmbHorarios.ValueMember = "id"
            sbBloquearControles(True)


        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "limpiar")
        End Try
    End Sub
    '///////////////////////////////////////////////////////////////////////////////////////////
    '############################################################################################
    '/////////////////////elimina el pedido//////////////////////////////////////////////////////
    '############################################################################################
    '///////////////////////////////////////////////////////////////////////////////////////////
    Private Sub eliminarPedido()
        Try
            ' Nothing is changed unless the user confirms; Button1 is the default choice of the
            ' dialog.
            If ShowMessage.ShowMsg("ELIMINAR PEDIDO ESPECIAL", "¿DESEA ELIMINAR ESTE PEDIDO?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.No Then
                Exit Sub
            End If

            Dim consulta As String = ""
            Dim idOrden As String = textoSql(lblIdOrden.Text)
            Dim idOrdenSucursal As String = textoSql(txtIdOrdenSucursal.Text)

            ' This is a soft delete: it sets status = 0 and stamps the updating user, branch and
            ' time on the order, its detail rows and its advances in one UPDATE. Because the WHERE
            ' clause requires pd and ant rows with status 1, the LEFT JOINs act like inner joins.
            ' Rows change only when the order has at least one active detail and one active
            ' advance.
            consulta = "UPDATE pedidoespecial p LEFT JOIN pedidoespecialdetalle pd ON pd.id_pedidoespecial = p.id_pedidoespecial AND pd.id_sucursal = p.id_sucursal" & _
            " LEFT JOIN  anticipos ant ON ant.id_pedidoespecial = p.id_pedidoespecial AND ant.id_sucursal = p.id_sucursal" +
            " SET p.status = 0, pd.status = 0, ant.status = 0, p.id_usuarioactualiza = '" & ModuloVariablesGlobales.IDUsuario & "' ,p.id_sucursalactualiza = '" & ModuloVariablesGlobales.IDSucursal & "', p.actualizacion = NOW() ," &
            "pd.id_usuarioactualiza = '" & ModuloVariablesGlobales.IDUsuario & "', pd.id_sucursalactualiza = '" & ModuloVariablesGlobales.IDSucursal & "' ,pd.actualizacion = NOW() ," &
            "ant.id_usuarioactualiza = '" & ModuloVariablesGlobales.IDUsuario & "', ant.id_sucursalactualiza = '" & ModuloVariablesGlobales.IDSucursal & "' ,ant.actualizacion = NOW()" &
            " WHERE p.id_pedidoespecial = '" & idOrden & "' AND p.id_sucursal = '" & idOrdenSucursal & "'" &
            " AND pd.id_pedidoespecial = '" & idOrden & "' AND pd.id_sucursal = '" & idOrdenSucursal & "'" &
            " AND ant.id_pedidoespecial = '" & idOrden & "' AND ant.id_sucursal = '" & idOrdenSucursal & "'" &
            " AND p.status =1 AND pd.status = 1 AND ant.status = 1"

            cnx.manipuladorDatos(consulta, False)


            ' The confirmation and the following reset run without checking how many rows the
            ' UPDATE affected.
            ShowMessage.ShowMsg("EL PEDIDO HA SIDO ELIMINADO")


            limpiar()


        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "eliminarPedido")
        End Try
    End Sub
    '///////////////////////////////////////////////////////////////////////////////////////////
    '############################################################################################
    '/////////////////////guarda el pedido en la bd//////////////////////////////////////////////
    '############################################################################################
    '///////////////////////////////////////////////////////////////////////////////////////////
    Private Function guardarPedido() As Integer
        Try


            Dim id As Integer

            Dim consulta As String = ""
            Dim pagoTotal As String = " ,pagado = 0"

            ' A fresh MD5 of branch, current server time and user is assigned to the shared
            ' sIDUNICO field. That same value is then written on this header and on the detail and
            ' advance rows saved afterward.
            sIDUNICO = cnx.DevolverCAMPO("ClassInventario", "SELECT MD5(CONCAT('" & IDSucursal & "',NOW(),'" & IDUsuario & "'));")

            'generar un id unico enla primera  

            If CDec(txtAnticipoDado.Text) >= CDec(txtTotal.Text) Then
                pagoTotal = " ,pagado = 1"
            End If

            ' fechaentrega is built by joining the picker's date and the selected schedule text,
            ' each converted to MySQL format, into one quoted value.
            consulta = "INSERT INTO pedidoespecial SET id_sucursal = '" & IDSucursal & "'" + _
                       " ,id_cliente = '" + textoSql(lblIdCliente.Text) & "'" + _
                       " ,id_clientesucursal = '" + textoSql(lblIdClienteSucursal.Text) + "'" + _
                       " ,pagototal = '" & textoSql(txtTotal.Text.Replace(",", "")) & "'" + _
                       " ,id_usuario = '" & IDUsuario & "'" + _
                       " ,id_usuariosucursal = '" & IDUsuarioSuc & "'" + _
                       " ,observaciones= '" + MySqlHelper.EscapeString(txtObservaciones.Text) + "'" + _
                       " ,fechaalta = NOW()" + _
                " ,fechaentrega = '" & textoSql(funciones.ConvertirFechaaMysql(dtFechaEntrega.Value)) & " " + textoSql(funciones.ConvertirHoraaMysql(cmbHorarios.Text)) + "'" +
                       " ,id_sucursalenviar = '" & textoSql(cmbSucursal.SelectedValue) & "'" & _
                       " ,IDUNICO = '" & textoSql(sIDUNICO) & "'" & pagoTotal


            ' The True argument asks manipuladorDatos for a result that is used as the new order's
            ' ID.
            id = cnx.manipuladorDatos(consulta, True)


            ' The audit call runs before the ID check, so a failed insert is still logged with
            ' whatever value came back.
            cnx.Bitacora(id, "pedidoespecial", "INSERT")

            ' Any non-positive result is normalized to 0, the same value returned on an exception.
            ' Callers therefore need to test only for 0.
            If id <= 0 Then
                id = 0
            End If


            Return id
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "guardarPedido")
            Return 0
        End Try
    End Function
    '///////////////////////////////////////////////////////////////////////////////////////////
    '############################################################################################
    '/////////////////////guarda cada uno de los reglones ala base de datos//////////////////////
    '############################################################################################
    '///////////////////////////////////////////////////////////////////////////////////////////
    Private Sub guardarArticulo(ByVal ID As Integer, Optional ByVal sucursal As String = "")
        Try

            Dim consulta As String = ""
            Dim resp As Integer
            Dim totalRollos As Integer = 0

            ' With no branch given, the detail rows' order-branch column falls back to the current
            ' branch.
            If sucursal = "" Then
                sucursal = IDSucursal
            End If

            For Each fila As DataGridViewRow In gridProducto.Rows


                ' Only grid rows flagged with modificado = "1" are inserted; other rows are
                ' skipped.
                If fila.Cells("modificado").Value = "1" Then
                    consulta = "INSERT INTO pedidoespecialdetalle SET id_sucursal = '" & IDSucursal & "'" + _
                                           " ,id_pedidoespecial = '" & ID & "'" + _
                                            " ,id_pedidoespecialsucursal = '" & textoSql(sucursal) & "'" + _
                                            " ,id_articulo = '" & textoSql(fila.Cells("id_articulo").Value) & "'" & _
                                            " ,cantidad = '" & textoSql(fila.Cells("cantidad").Value) & "'" & _
                                            " ,costo = '" & textoSql(fila.Cells("precio").Value) & "'" & _
                                              " ,fechaalta = NOW()" & _
                                               " ,IDUNICO = '" & textoSql(sIDUNICO) & "'"
                    resp = cnx.manipuladorDatos(consulta, True)

                    ' Quantities of article 598 are accumulated. Example: rows of 3 and 2 give
                    ' totalRollos = 5.
                    If fila.Cells("id_articulo").Value = 598 Then
                        totalRollos = totalRollos + CInt(fila.Cells("cantidad").Value)
                    End If
                    cnx.Bitacora(resp, "pedidoespecialdetalle", "INSERT")
                End If

            Next


            ' Runs once after the loop with the summed quantity, including when it is 0. An
            ' exception during the loop skips this call.
            ReducirExistenciaRollos(totalRollos)


        Catch ex As Exception

            cnx.Log(ex.Message, Me.Name, "guardarArticulo")

        End Try
    End Sub
    '///////////////////////////////////////////////////////////////////////////////////////////
    '############################################################################################
    '/////////////////////Validaciones antes de hacer una venta//////////////////////////////////
    '############################################################################################
    '///////////////////////////////////////////////////////////////////////////////////////////
    Private Function validaciones()
        ' Declared outside the Try so the Catch can close the reader if it is still open.
        Dim dr2 As MySqlDataReader = Nothing

        Try


            ' The checks run in a fixed order, and the first failing one shows its message and
            ' returns True.
            If gridProducto.Rows.Count <= 0 Then

                ShowMessage.ShowMsg("DEBE HABER ARTICULOS AGREGADOS PARA SU VENTA EN EL PEDIDO." & vbNewLine & "PORFAVOR AGREGUE UNO O MAS ARTICULOS.")

                Return True

            End If


            If Trim(txtNombre.Text).Length <= 0 Then

                ShowMessage.ShowMsg("PORFAVOR SELECCIONE UN CLIENTE PARA REALIZAR LA VENTA")

                Return True
            End If

            If cmbSucursal.SelectedValue <= 0 Then

                ShowMessage.ShowMsg("PORFAVOR SELECCIONE LA SUCURSAL DONDE ENVIARA EL PEDIDO." & _
                                    "RECUERDE PREGUNTARLE AL CLIENTE DONDE QUIERE RECOGER SU PEDIDO")

                Return True

            End If

            If chkEntrega.Checked = False Then
                ShowMessage.ShowMsg("PORFAVOR SELECCIONE UNA FECHA Y HORA DE ENTREGA DEL PEDIDO")

                Return True
            End If

            If cmbHorarios.SelectedValue = 0 Then
                ShowMessage.ShowMsg("PORFAVOR SELEECIONE UNA HORA DE ENTREGA DEL PEDIDO")
                Return True
            End If


            If ValidateHora() = False Then
                ShowMessage.ShowMsg("LA HORA DE ENTREGA SE DEBE REALIZAR EN UN LAPSO DE DOS HORAS. FAVOR DE VERIFICAR")
                Return True
            End If

            ' The minimum advance is read as a per-piece amount from the audit configuration. If
            ' no row matches, no minimum-advance check is made.
            dr2 = cnx.consulta(" SELECT valor FROM configuracionesauditoria WHERE configuracion LIKE '%PEDIDO_ESPECIAL_ANTICIPO_MINIMO%'")
            Dim anticipoMinimo As Decimal = 0
            Dim piezasVendidas As Decimal = 0
            Dim total As Decimal = 0

            If txtTotal.Text.Trim <> "" Then total = txtTotal.Text

            If dr2.HasRows Then
                dr2.Read()

                anticipoMinimo = dr2.GetValue(0)

                For i As Integer = 0 To gridProducto.Rows.Count - 1
                    If gridProducto.Rows(i).Cells("id_articulo").Value = 598 Then
                        piezasVendidas = piezasVendidas + gridProducto.Rows(i).Cells("cantidad").Value
                    End If
                Next

                ' Without article 598 in the grid, the multiplier is 1, so the configured value
                ' acts as a flat minimum.
                If piezasVendidas = 0 Then piezasVendidas = 1

                'si el total es menor que el anticipo minimo se toma el total para calcular el 60%
                If total < anticipoMinimo * piezasVendidas Then anticipoMinimo = total * 0.6D : piezasVendidas = 1

                If CDec(txtAnticipoDado.Text) < (anticipoMinimo * piezasVendidas) Then
                    ShowMessage.ShowMsg("EL ANTICIPO MINIMO TIENE QUE SER DE " & (anticipoMinimo * piezasVendidas))
                    ' The reader is closed and the connection released on each exit path, so later
                    ' queries through cnx do not collide with an open reader.
                    dr2.Close()
                    cnx.Desconecta()
                    Return True
                End If
                dr2.Close()
                cnx.Desconecta()
            Else
                dr2.Close()
                cnx.Desconecta()
            End If

            Return False

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "validaciones")
            If dr2 IsNot Nothing AndAlso Not dr2.IsClosed Then
                dr2.Close()
                cnx.Desconecta()
            End If
            ' An unexpected error counts as a failed validation, so the sale is blocked.
            Return True
        End Try

    End Function

    Private Function textoSql(ByVal valor As Object) As String
        ' Convert.ToString turns Nothing into an empty string, and EscapeString escapes quotes and
        ' other special characters. Cell values of any type can therefore be placed inside the
        ' quoted SQL literals.
        Return MySqlHelper.EscapeString(Convert.ToString(valor))
    End Function

End Class
