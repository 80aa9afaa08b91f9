' Lets a user pick a delivery courier and re-split the cash and card payments of that courier's
' sales from today. A courier is found by user name (buscarRepartidor) or from a lookup list
' (btnNewCliente_Click), and either path fills txtID and then calls BuscarVentas to fill the grid.
' The user edits the cash and card cells, which the KeyPress filter limits to decimal input. The
' Actualizar column or the Enter key then runs cellClick, which checks the amounts, replaces the
' payment rows and reloads the grid. All database work and error logging go through the shared cnx
' object.
Imports MySql.Data.MySqlClient

Public Class FormModificarFormaPago
    ''' <summary>
    ''' Shared by every method here for queries, writes, the change log, error logging and releasing
    ''' the connection.
    ''' </summary>
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    ''' <summary>
    ''' Supplies the cash-register closing check and the amount-in-words text used by cellClick.
    ''' </summary>
    Dim venta As New ClassVenta
#Region "EventosGridTextBoxControl"
    ''' <summary>
    ''' Holds whichever text editor the grid is showing. It is declared WithEvents so the KeyPress
    ''' handler below follows it each time gridVentas_EditingControlShowing replaces it.
    ''' </summary>
    Private WithEvents cellTextBox As DataGridViewTextBoxEditingControl
    ''' <summary>
    ''' Only lets digits, control keys and a single dot into the cash and card columns.
    ''' BuselectVentas adds its fourth and fifth query values to these columns, which have indexes 3
    ''' and 4.
    ''' </summary>
    Private Sub cellTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cellTextBox.KeyPress
        Dim colum As Int32 = gridVentas.CurrentCell.ColumnIndex
        Dim txt = TryCast(sender, TextBox)
        Try
            If colum = 3 Or colum = 4 Then

                If txt Is Nothing Then
                    e.Handled = True
                    Return
                End If

                Dim dotPressed As String = Nothing
                Dim dotOrPointPressed As Boolean
                Dim charAccepted As Boolean

                Select Case e.KeyChar
                    ' A dot typed into an empty editor is turned into "0.". The "0" and the dot
                    ' are sent as new keystrokes and the original key is dropped. When the sent
                    ' dot comes back here, the text is "0", so it is accepted.
                    Case "."
                        dotPressed = "."
                        If txt.TextLength = 0 Then
                            SendKeys.Send("{0}")
                            SendKeys.Send("{" + dotPressed + "}")
                            e.Handled = True
                            Return
                        End If
                        charAccepted = True
                        dotOrPointPressed = True
                    Case Else
                        Dim isDigit As Boolean = Char.IsDigit(e.KeyChar)
                        Dim isControl As Boolean = Char.IsControl(e.KeyChar)

                        If isDigit OrElse isControl Then
                            charAccepted = True
                        Else
                            e.Handled = True
                            Return
                        End If
                End Select

                ' When the whole text is selected, a typed character replaces it instead of being
                ' inserted. For example, with "150.00" fully selected, typing "2" first clears the
                ' box. Backspace and other control keys skip this step.
                If charAccepted = True And txt.SelectionLength = txt.TextLength And Not Char.IsControl(e.KeyChar) Then
                    txt.Text = String.Empty
                End If

                ' This runs after the clearing above, so a dot typed over a fully selected value
                ' also becomes "0.". A second dot is rejected. For example, "12.5" plus "." stays
                ' "12.5".
                If dotOrPointPressed Then
                    If txt.Text.Length <= 0 And dotPressed = "." Then
                        SendKeys.Send("{0}")
                        SendKeys.Send("{" + dotPressed + "}")
                        e.Handled = True
                        Return
                    ElseIf txt.Text.IndexOf(dotPressed) >= 0 Then
                        e.Handled = True
                        Return
                    End If
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "cellTextBox_KeyPress")
        End Try
    End Sub
#End Region

#Region "METODOS"
    ''' <summary>
    ''' Fills the grid with today's active deliveries for the courier whose "user-branch" key is in
    ''' txtID, newest sale first. Cash sums only active payment rows of type 1 and card sums only
    ''' active rows of type 2. IFNULL turns a sale with no such rows into 0.0, so both cells always
    ''' hold a number.
    ''' </summary>
    Sub BuscarVentas()
        Try
            gridVentas.Rows.Clear()
            Dim CON As MySqlDataReader
            ' The folio is the sale id padded with zeros to 8 digits. For example, sale 42 becomes
            ' "00000042".
            CON = cnx.consulta("select lpad(v.id_venta,8,0) as folio, u.nombre as repartidor, v.pagototal, ifnull((select sum(IMPORTEREAL) from ventadetallepago where id_venta=v.id_venta and id_ventasucursal=v.id_sucursal and id_tipopagoventa=1 and status=1),0.0) as efectivo, ifnull((select sum(IMPORTEREAL) from ventadetallepago where id_venta=v.id_venta and id_ventasucursal=v.id_sucursal and id_tipopagoventa=2 and status=1),0.0) as tarjeta from tiempo t inner join venta v on (v.id_venta=t.id_venta and v.id_sucursal=t.id_ventasucursal) inner join usuario u on (t.id_usuariorepartidor=u.id_usuario and t.id_usuariorepartidorsucursal=u.id_sucursal) where concat(t.id_usuariorepartidor,'-',t.id_usuariorepartidorsucursal)='" & MySqlHelper.EscapeString(Trim(txtID.Text)) & "' and t.status=1 and date(t.fechaalta)=date(now()) order by v.id_venta desc")
            If CON.HasRows Then
                While CON.Read
                    ' Values are added by position, so the grid's column order must match the
                    ' SELECT order: folio, courier, total, cash, card.
                    gridVentas.Rows.Add(CON.GetValue(0), CON.GetValue(1), CON.GetValue(2), CON.GetValue(3), CON.GetValue(4))
                End While
                gridVentas.Focus()
            End If
            CON.Close()
            cnx.Desconecta()
            With gridVentas
                If .RowCount > 0 Then
                    .RowsDefaultCellStyle.BackColor = Color.LightBlue
                    .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
                End If
            End With
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "BuscarVentas()")
        End Try
    End Sub

    ''' <summary>
    ''' Clears the courier and the grid, and puts the cursor back in the user-name box for the next
    ''' search.
    ''' </summary>
    Sub limpiar()
        txtUsuario.Focus()
        txtID.Text = ""
        txtUsuario.Text = ""
        LbNombreRepartidor.Text = ""
        gridVentas.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Looks up an active user of the current branch who has the courier user type. LIMIT 1 means
    ''' the loop runs at most once. When no row comes back, limpiar empties the form, txtID stays
    ''' blank and no sales are loaded.
    ''' </summary>
    Sub buscarRepartidor(usuario As String)
        Try
            Dim rsUsuarios As MySqlDataReader
            rsUsuarios = cnx.consulta(" SELECT concat(u.id_usuario,'-',u.id_sucursal) as id, u.nombre FROM usuario u INNER JOIN tipousuario tu on (u.id_tipousuario = tu.id_tipousuario)  inner join usuariosucursal us on (u.id_usuario = us.id_usuario)  WHERE us.id_sucursal='" & IDSucursal & "' and us.status=1  AND u.usuario ='" & MySqlHelper.EscapeString(Trim(usuario)) & "'  and tu.id_tipousuario = (select id_tipousuario from tipousuario where repartidor=1 and status=1 limit 0,1) limit 0,1; ")
            If rsUsuarios.HasRows Then
                While rsUsuarios.Read
                    If Not rsUsuarios.GetValue(0) Is DBNull.Value Then
                        txtID.Text = rsUsuarios.GetValue(0)
                    Else
                        txtID.Text = ""
                    End If
                    txtUsuario.Text = usuario
                    If Not rsUsuarios.GetValue(1) Is DBNull.Value Then
                        LbNombreRepartidor.Text = rsUsuarios.GetValue(1)
                    Else
                        LbNombreRepartidor.Text = ""
                    End If
                End While
            Else
                limpiar()
            End If
            ' The reader is closed and the connection released before BuscarVentas runs its own
            ' query through the same cnx.
            rsUsuarios.Close()
            cnx.Desconecta()
            If Trim(txtID.Text).Length > 0 Then
                BuscarVentas()
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "buscarRepartidor()")
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites the payment split of the current row. Cells that are not numeric leave cash or card
    ''' at 0. The split must match the sale total exactly. For example, with a total of 250, cash
    ''' 100 plus card 150 passes, while 100 plus 100 gives 200 and is rejected. Nothing is written
    ''' once the register has been closed.
    ''' </summary>
    Sub cellClick()
        Dim efectivo, tarjeta As Decimal
        Dim total As Decimal
        Dim folio As Integer
        Try
            If venta.cajaTieneCorte(Me.Name) Then
                ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE, NO PUEDE MODIFICAR LA FORMA DE PAGO.", ShowMsgImage.Security)
            Else
                total = gridVentas.Item("pagototal", gridVentas.CurrentRow.Index).Value
                folio = gridVentas.Item("id_venta", gridVentas.CurrentRow.Index).Value
                If IsNumeric(gridVentas.Item("efectivo", gridVentas.CurrentRow.Index).Value) Then
                    efectivo = gridVentas.Item("efectivo", gridVentas.CurrentRow.Index).Value
                End If
                If IsNumeric(gridVentas.Item("tarjeta", gridVentas.CurrentRow.Index).Value) Then
                    tarjeta = gridVentas.Item("tarjeta", gridVentas.CurrentRow.Index).Value
                End If
                If tarjeta > total Then
                    ShowMessage.ShowMsg("EL PAGO CON TARJETA NO PUEDE SER MAYOR AL TOTAL DE LA VENTA", ShowMsgImage.Alert)
                    Return
                End If
                If efectivo + tarjeta > total Then
                    ShowMessage.ShowMsg("EL TOTAL DE EFECTIVO Y TARJETA " & vbCrLf & "NO PUEDE SER MAYOR AL TOTAL DE LA VENTA", ShowMsgImage.Alert)
                    Return
                ElseIf efectivo + tarjeta < total Then
                    ShowMessage.ShowMsg("EL TOTAL DE EFECTIVO Y TARJETA " & vbCrLf & "NO PUEDE SER MENOR AL TOTAL DE LA VENTA", ShowMsgImage.Alert)
                    Return
                End If
                If ShowMessage.ShowMsg("EL FOLIO DE VENTA " & folio & vbCrLf & "CON UN TOTAL DE $ " & total & " SE ACTUALIZARÁ CON LOS SIGUIENTES DATOS: " & vbCrLf & "* RECIBO EN EFECTIVO: $ " & efectivo & " " & venta.CantidadALetras(efectivo) & "." & vbCrLf &
                                             "* RECIBO EN TARJETA: $ " & tarjeta & " " & venta.CantidadALetras(tarjeta) & "." & vbCrLf & vbCrLf & "SI ES CORRECTA LA INFORMACIÓN, " & vbCrLf &
                                             "DE CLICK EN ACEPTAR PARA CONTINUAR", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then
                    ' Old payment rows are never deleted. They are switched to status 0 so
                    ' BuscarVentas no longer counts them, and then the new split is inserted as
                    ' active rows.
                    cnx.manipuladorDatos("update ventadetallepago set status=0, actualizacion=now(), id_sucursalactualiza='" & IDSucursal & "' where id_venta='" & folio & "' and id_ventasucursal='" & IDSucursal & "';", False)
                    ' Only nonzero amounts get a row. A sale paid fully by card ends up with just
                    ' one type 2 row.
                    If efectivo > 0 Then
                        cnx.manipuladorDatos("insert into ventadetallepago set id_venta='" & folio & "',id_sucursal='" & IDSucursal & "', id_ventasucursal='" & IDSucursal & "', id_tipopagoventa='1', detalle='PAGO EN EFECTIVO', importe='" & efectivo & "', importereal='" & efectivo & "', status=1, fechaalta=now();", False)
                    End If
                    If tarjeta > 0 Then
                        cnx.manipuladorDatos("insert into ventadetallepago set id_venta='" & folio & "',id_sucursal='" & IDSucursal & "', id_ventasucursal='" & IDSucursal & "', id_tipopagoventa='2', detalle='PAGO CON TARJETA', importe='" & tarjeta & "', importereal='" & tarjeta & "', status=1, fechaalta=now();", False)
                    End If
                    ' The change is logged against the folio, and the grid is reloaded so it shows
                    ' the totals just saved.
                    cnx.Bitacora(folio, "VENTADETALLEPAGO", "UPDATE")
                    BuscarVentas()
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "cellClick()")
        End Try
    End Sub
#End Region

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens a lookup of active couriers of this branch, which writes its choice into the three
    ''' controls passed to it. Sales load only when both the ID and the user name come back
    ''' non-blank.
    ''' </summary>
    Private Sub btnNewCliente_Click(sender As Object, e As EventArgs) Handles btnNewCliente.Click
        Try
            limpiar()
            ClassBusquedas.MuestraUsuario(cnx.DataTable(" select concat(U.ID_USUARIO,'-',u.ID_SUCURSAL) as ID, " &
            " U.NOMBRE as NOMBRE, U.APELLIDO AS APELLIDO, U.USUARIO AS USUARIO, U.CAJA , TU.TIPO, " &
            " if(US.STATUS=0,'INACTIVO','ACTIVO') AS STATUS  " &
            " from usuario U  " &
            " inner join tipousuario tu on (tu.ID_TIPOUSUARIO = u.ID_TIPOUSUARIO) " &
            " INNER JOIN USUARIOSUCURSAL US" &
            " ON (US.ID_USUARIO = U.ID_USUARIO AND US.ID_USUARIOSUCURSALALTA = U.ID_SUCURSAL) " &
            " INNER JOIN SUCURSAL S ON (S.ID_SUCURSAL = US.ID_SUCURSAL) WHERE US.ID_SUCURSAL= " & IDSucursal & "  AND REPARTIDOR=1 and US.STATUS=1 and u.status=1;"), txtID, txtUsuario, LbNombreRepartidor, 0, 3, 2, Me, 5, False)
            If Trim(txtID.Text).Length > 0 And Trim(txtUsuario.Text).Length > 0 Then
                BuscarVentas()
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnNewCliente_Click()")
        End Try
    End Sub

    ''' <summary>
    ''' Enter (character 13) in a non-blank user-name box starts the courier lookup.
    ''' </summary>
    Private Sub txtUsuario_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtUsuario.KeyPress
        If Trim(txtUsuario.Text).Length > 0 Then
            If e.KeyChar = Chr(13) Then buscarRepartidor(Trim(txtUsuario.Text))
        End If
    End Sub

    Private Sub FormModificarFormaPago_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        limpiar()
    End Sub

    ''' <summary>
    ''' Commits each edit as soon as the cell becomes dirty. This way the cell's Value already holds
    ''' the typed amount when cellClick reads it.
    ''' </summary>
    Private Sub gridVentas_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles gridVentas.CurrentCellDirtyStateChanged
        Try
            If gridVentas.IsCurrentCellDirty Then
                gridVentas.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "gridVentas_CurrentCellDirtyStateChanged")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "gridVentas_CurrentCellDirtyStateChanged")
        End Try
    End Sub

    ''' <summary>
    ''' Captures the editor so the KeyPress filter applies to it. For non-text editors TryCast gives
    ''' Nothing, which detaches the filter. The editing cell is also shown in bold 10-point text on
    ''' a beige background.
    ''' </summary>
    Private Sub gridVentas_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles gridVentas.EditingControlShowing
        Try
            cellTextBox = TryCast(e.Control, DataGridViewTextBoxEditingControl)
            Dim style As DataGridViewCellStyle = e.CellStyle
            With style
                .Font = New Font(style.Font.FontFamily, 10, FontStyle.Bold)
                .BackColor = Color.Beige
            End With
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "gridInventarioFisico_EditingControlShowing")
        End Try
    End Sub

    ''' <summary>
    ''' Clicks are ignored everywhere except the column named "actualizar". That column starts the
    ''' update for the clicked row, which is then the current row.
    ''' </summary>
    Private Sub gridVentas_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridVentas.CellClick
        Try
            If gridVentas.Rows.Count > 0 Then
                If gridVentas.Columns(e.ColumnIndex).Name = "actualizar" Then cellClick()
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "gridVentas_CellClick")
        End Try
    End Sub

    Private Sub TSLimpiar_Click(sender As Object, e As EventArgs) Handles TSLimpiar.Click
        limpiar()
    End Sub

    ''' <summary>
    ''' Enter updates the current row. The key is suppressed so the grid does not move to the next
    ''' row, which keeps the current row on the sale that was just handled.
    ''' </summary>
    Private Sub gridVentas_KeyDown(sender As Object, e As KeyEventArgs) Handles gridVentas.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                If gridVentas.RowCount > 0 Then
                    cellClick()
                End If
                e.SuppressKeyPress = True
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "gridVentas_KeyDown")
        End Try
    End Sub
End Class
