' Builds and saves one branch's daily order to a supplier branch. On Shown, the form creates the
' fixed string columns of InventarioTable and fills the supplier combo, then Iniciar loads the
' grid. If today's order to the selected supplier exists, its lines are copied into
' InventarioTable; otherwise the grid is bound to a fresh suggestion query. Guardar and Enviar
' require at least one PEDIDO above zero, then GuardarPedido inserts or updates the header and one
' detail per grid row through the inventario object and reloads. Column index 4 is PEDIDO in both
' grid layouts, which is what the keystroke and end-edit handlers rely on.
Imports MySql.Data.MySqlClient
Imports System.Data
Imports System.Data.DataTable
Public Class FormPedidos
    ''' <summary>
    ''' cnx runs the queries and logging; reader-based queries here are followed by Desconecta.
    ''' inventario carries the order being saved: its properties are set before each AltaPedido,
    ''' AltaPedidoDetalle, ActualizarPedido or ActualizarPedidoDetalle call.
    ''' </summary>
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Dim inventario As New ClassInventario

    ''' <summary>
    ''' Set to True around programmatic changes of CheckCeros so its handler skips its work; that
    ''' handler sets it back to False each time it runs.
    ''' </summary>
    Dim cargar As Boolean = False

    Private Sub TSSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSSalir.Click
        Try
            Me.Close()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "TSSalir_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Holds the lines of an already existing order. Columns are added once by
    ''' CrearDataTablePedidos and all hold strings, so quantities read back from it are text.
    ''' </summary>
    Private InventarioTable As New DataTable("Inventario")
    ''' <summary>
    ''' The Contains check keeps repeated calls from adding duplicate columns. Column order is
    ''' significant: PedidoHistorico adds rows by position, so ID_ARTICULO, NOMBRE, EXISTENCIA,
    ''' REORDEN, PEDIDO, PEDIDO2, UNIDAD, RANGO, UNIDAD2, UNIDADC must stay in this sequence.
    ''' </summary>
    Private Sub CrearDataTablePedidos()
        With InventarioTable
            If Not .Columns.Contains("ID_ARTICULO") Then
                .Columns.Add("ID_ARTICULO", Type.GetType("System.String"))
                .Columns.Add("NOMBRE", Type.GetType("System.String"))
                .Columns.Add("EXISTENCIA", Type.GetType("System.String")) '2
                .Columns.Add("REORDEN", Type.GetType("System.String"))
                .Columns.Add("PEDIDO", Type.GetType("System.String"))
                .Columns.Add("PEDIDO2", Type.GetType("System.String"))
                .Columns.Add("UNIDAD", Type.GetType("System.String"))
                .Columns.Add("RANGO", Type.GetType("System.String"))
                .Columns.Add("UNIDAD2", Type.GetType("System.String"))
                .Columns.Add("UNIDADC", Type.GetType("System.String"))

            End If
        End With
    End Sub

    Private Sub txtCantidad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        funciones.SoloNumeros(e)
    End Sub

    ''' <summary>
    ''' Saves without sending: GuardarPedido(False) keeps the header's sent flag at 0, so the order
    ''' can still be edited today.
    ''' </summary>
    Private Sub TSGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSGuardar.Click
        If validarCeros() = True Then
            GuardarPedido(False)
        Else
            ShowMessage.ShowMsg("REVISA BIEN TU PEDIDO, LAS CANTIDADES ESTAN EN CERO.", ShowMsgImage.Alert)
        End If


    End Sub
    ''' <summary>
    ''' Resets the form for the selected supplier. MostrarIDPedido fills the folio first, and
    ''' MostrarArticulosPedido may then overwrite it with the folio of today's existing order.
    ''' </summary>
    Private Sub Iniciar()
        Limpiar()
        CheckBusquedaPedido.Checked = False
        ComboFolio.DataSource = Nothing
        btnBuscarPedido.Enabled = False

        MostrarIDPedido()

        MostrarArticulosPedido()

    End Sub
    Private Sub Limpiar()
        ' Rebinding to InventarioTable before clearing means the cast on the next line yields that
        ' same table. Any query table bound by a previous load is dropped from the grid rather
        ' than cleared.
        funciones.RecorrerControles(Me, False)
        DataGridPedidos.DataSource = InventarioTable
        Dim dt As DataTable = DataGridPedidos.DataSource
        dt.Rows.Clear()

    End Sub

    Private Sub txtFolio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFolio.KeyPress
        funciones.SoloNumeros(e)
    End Sub

    ''' <summary>
    ''' Order matters here. The columns must exist before Limpiar binds InventarioTable, and the
    ''' supplier combo must be filled before MostrarArticulosPedido reads
    ''' ComboPedidos.SelectedValue.
    ''' </summary>
    Private Sub FormPedidos_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        CrearDataTablePedidos()
        MostrarSucursalPedido()

        Iniciar()
        With DataGridPedidos
            .RowsDefaultCellStyle.BackColor = Color.LightBlue
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        End With
        cargar = True
        CheckCeros.Checked = False
        cargar = False
    End Sub
    Private Sub MostrarSucursalPedido()
        Try
            ' Lists each branch that supplies at least one area, once per branch through GROUP BY.
            ' NOMBRE is shown and ID_SUCURSAL becomes SelectedValue, which is the value later
            ' queries embed.
            cnx.LlenarCombo("select s.NOMBRE AS NOMBRE, S.ID_SUCURSAL AS ID_SUCURSAL from area a " &
                            "inner join sucursal s on (a.id_sucursalproveedor = s.ID_SUCURSAL) " &
                            "GROUP BY S.ID_SUCURSAL;", Me.ComboPedidos, "NOMBRE", "ID_SUCURSAL")
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "MostrarSucursalPedido")
        End Try
    End Sub

    Private Sub btnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevo.Click
        Iniciar()
    End Sub

    Private Sub MostrarIDPedido()
        Try
            ' The folio shown for a new order comes from cnx.ultimo_id on the pedidosucursal
            ' table.
            txtFolio.Text = cnx.ultimo_id("pedidosucursal", "lannenex")
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "MostrarIDPedido")
        End Try
    End Sub

    ''' <summary>
    ''' Accepts digits, backspace, and a dot only while the text has none. And binds tighter than
    ''' Or, so the dot test is a single term. Only column 4 (PEDIDO) is filtered.
    ''' </summary>
    Private Sub validar_Keypress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Dim index As Int32 = DataGridPedidos.CurrentCell.ColumnIndex
        If index = 4 Then
            Dim caracter As Char = e.KeyChar
            Dim textBox As TextBox = sender
            If Char.IsNumber(caracter) Or caracter = ChrW(Keys.Back) Or (caracter = ".") And (textBox.Text.Contains(".") = False) Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Declared WithEvents so cellTextBox_KeyPress follows whichever editor the grid is currently
    ''' showing.
    ''' </summary>
    Private WithEvents cellTextBox As DataGridViewTextBoxEditingControl
    Private Sub DataGridPedidos_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridPedidos.EditingControlShowing

        Try
            ' Reassigned each time editing starts. TryCast gives Nothing for non-text editors,
            ' which detaches the key handler for those cells.
            cellTextBox = TryCast(e.Control, DataGridViewTextBoxEditingControl)
            Dim cellStyle As DataGridViewCellStyle = e.CellStyle
            With cellStyle
                .Font = New Font(cellStyle.Font.FontFamily, 10, FontStyle.Bold)
                .BackColor = Color.Beige
            End With
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataGridPedidos_EditingControlShowing")
        End Try

    End Sub

    ''' <summary>
    ''' Filters keystrokes typed into the PEDIDO column so the value stays a non-negative decimal
    ''' with at most one dot. Digits and control keys such as backspace pass, a second dot is
    ''' refused, and any other key is swallowed. Other columns are not filtered.
    ''' </summary>
    Private Sub cellTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cellTextBox.KeyPress
        Dim index As Int32 = DataGridPedidos.CurrentCell.ColumnIndex
        Dim entrytxt As System.Windows.Forms.TextBox = TryCast(sender, System.Windows.Forms.TextBox)
        Dim fourDecimal As String
        Dim noDecimales As Boolean
        Dim validKeyOnDgv As Boolean
        Dim validBackSpaceKey As Boolean

        Try
            If index = 4 Then

                If (entrytxt Is Nothing) Then
                    e.Handled = True
                    Return
                End If

                fourDecimal = Nothing
                ' A dot typed into an empty cell is replaced by the keystrokes "0" then ".", so
                ' the cell reads "0." instead of ".". Those sent keys come back through this
                ' handler: "0" passes as a digit, and the dot then finds text "0" with no dot and
                ' is accepted.
                If (e.KeyChar = "."c) Then
                    fourDecimal = "."
                    If entrytxt.TextLength = 0 Then
                        SendKeys.Send("{0}")
                        SendKeys.Send("{" & fourDecimal & "}")
                        e.Handled = True
                        Return
                    End If
                    noDecimales = True
                    validKeyOnDgv = True
                Else

                    validKeyOnDgv = Char.IsDigit(e.KeyChar)

                    validBackSpaceKey = Char.IsControl(e.KeyChar)

                    If (validKeyOnDgv = True) OrElse (validBackSpaceKey = True) Then
                        validKeyOnDgv = True
                    Else
                        e.Handled = True
                        Return
                    End If

                End If

                ' When the whole text is selected, a typed digit or dot replaces it instead of
                ' being appended. Control keys are excluded so backspace keeps its normal
                ' behaviour.
                If (validKeyOnDgv = True) And (entrytxt.SelectionLength = entrytxt.TextLength) And Not Char.IsControl(e.KeyChar) Then
                    entrytxt.Text = String.Empty

                End If

                If (noDecimales) Then
                    If (entrytxt.Text.Length <= 0) And (fourDecimal = ".") Then
                        SendKeys.Send("{0}")
                        SendKeys.Send("{" & fourDecimal & "}")
                        e.Handled = True
                        Return

                    End If

                    ' Rejects a second dot: with "1.5" in the cell, another "." is swallowed.
                    If (entrytxt.Text.IndexOf(fourDecimal) >= 0) Then
                        e.Handled = True
                        Return
                    End If
                End If

            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "cellTextBox_KeyPress")
        End Try
    End Sub

    ''' <summary>
    ''' Fills the folio search combo only while the search box is checked. It uses the chosen date
    ''' converted by ConvertirFechaaMysql, the current branch IDSucursal, and extra = 0.
    ''' </summary>
    Private Sub llenarCombo()
        Try

            Dim ff As String
            If CheckBusquedaPedido.Checked = True Then
                ff = funciones.ConvertirFechaaMysql(DateTimePedido.Value)
                cnx.LlenarCombo("SELECT ID_PEDIDOSUCURSAL FROM pedidosucursal WHERE date(FECHAALTA) = '" & ff & "' and id_sucursal='" & IDSucursal & "' and extra = 0;", Me.ComboFolio, "ID_PEDIDOSUCURSAL", "ID_PEDIDOSUCURSAL")

            End If

        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "llenarCombo")
        End Try
    End Sub

    Private Sub CheckBusquedaPedido_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBusquedaPedido.CheckedChanged
        PedidoSucursal()
    End Sub
    ''' <summary>
    ''' Shared by the checkbox and the date picker, so changing the date while searching refreshes
    ''' the folio list. Unchecking disables the search button and clears the folio label and combo.
    ''' </summary>
    Private Sub PedidoSucursal()
        If (CheckBusquedaPedido.Checked = True) Then
            llenarCombo()
            btnBuscarPedido.Enabled = True
        Else
            btnBuscarPedido.Enabled = False
            lblFolio.Text = ""
            ComboFolio.DataSource = Nothing

        End If
    End Sub

    Private Sub DataGridPedidos_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridPedidos.CellEndEdit
        Dim index As Int32
        index = DataGridPedidos.CurrentCell.ColumnIndex
        ' An erased PEDIDO cell is reset to 0, so the grid shows zero instead of an empty value.
        If index = 4 Then
            If (DataGridPedidos.Item(4, DataGridPedidos.CurrentRow.Index).Value Is DBNull.Value) Then
                DataGridPedidos.Item(4, DataGridPedidos.CurrentRow.Index).Value = 0
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same check as Guardar, but GuardarPedido(True) marks the header as sent, after which the
    ''' loaded order shows no save buttons.
    ''' </summary>
    Private Sub TSEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSEnviar.Click
        If validarCeros() = True Then
            GuardarPedido(True)
        Else
            MsgBox("REVISA BIEN TU PEDIDO, LAS CANTIDADES ESTAN EN CERO.", vbExclamation, "Puro Pollo")
        End If

    End Sub

    Private Sub DataGridPedidos_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridPedidos.CurrentCellDirtyStateChanged
        Try
            ' Commits the edit as soon as the cell turns dirty, so the cell's Value already holds
            ' what was typed when rows are read.
            If DataGridPedidos.IsCurrentCellDirty Then
                DataGridPedidos.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "DataGridPedidos_CurrentCellDirtyStateChanged")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataGridPedidos_CurrentCellDirtyStateChanged")
        End Try

    End Sub

    Private Sub DateTimePedido_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePedido.ValueChanged
        PedidoSucursal()
    End Sub

    ''' <summary>
    ''' Looks for today's active order (status 1, extra 0) from this branch to the selected
    ''' supplier. If one exists, its lines are shown through PedidoHistorico, and the buttons stay
    ''' visible only while it is unsent. If none exists, the grid shows the computed suggestion for
    ''' every eligible article.
    ''' </summary>
    Private Sub MostrarArticulosPedido()
        Dim idpedido As Integer
        Dim enviado As Integer
        Dim existe As Boolean
        Dim fecha_enviado As String = ""
        Limpiar()
        Try
            DataGridPedidos.Focus()

            Dim registro = cnx.consulta("SELECT ID_PEDIDOSUCURSAL,ENVIADO,STATUS,SURTIDO,FECHAALTA FROM pedidosucursal " &
                                        "WHERE DATE(FECHAALTA) = DATE(NOW()) AND ID_SUCURSALPEDIDO=" & ComboPedidos.SelectedValue & " and status=1 " &
                                        "and extra=0 and id_sucursal='" & IDSucursal & "';")
            If (registro.HasRows) Then
                ' Only the first matching row is read. Any further rows for the same day and
                ' supplier are ignored.
                registro.Read()

                idpedido = CInt(registro.GetValue(0))
                enviado = CInt(registro.GetValue(1))

                Dim estatus As Integer = CInt(registro.GetValue(2))
                fecha_enviado = CStr(registro.GetValue(4))
                existe = True
                txtFolio.Text = idpedido
            End If
            ' The reader is closed and the connection released before PedidoHistorico or
            ' cnx.DataTable issue their own queries.
            registro.Close()
            cnx.Desconecta()
            If (existe = True) Then
                If enviado = 0 Then
                    lblPedidoEnviado.Text = "Pedido guardado, con el folio: " & txtFolio.Text & ", Si ya termino su pedido de click en: ENVIAR"
                    PedidoHistorico(idpedido, enviado)

                    MostrarBotones(True)
                Else
                    lblPedidoEnviado.Text = "Pedido Enviado el dia de hoy: " & fecha_enviado & ", con el folio: " & txtFolio.Text

                    PedidoHistorico(idpedido, enviado)

                    MostrarBotones(False)
                End If
            Else
                MostrarIDPedido()
                lblPedidoEnviado.Text = "Pedido no enviado"
                ' EXISTENCIA comes from InventarioFisico. REORDEN is today's planned
                ' CANTIDAD*RANGO when planning exists, else the inventory REORDEN. PEDIDO is fixed
                ' at 0 for the user to fill. PEDIDO2 is CEIL(max(REORDEN-EXISTENCIA,0)/rango),
                ' with rango taken from the active branch range, then the article range, then 1.
                ' Example: REORDEN 10, EXISTENCIA 3.5, rango 2 gives CEIL(6.5/2)=4; EXISTENCIA 12
                ' gives 0. The grid is rebound to this query's table, not InventarioTable.
                DataGridPedidos.DataSource = cnx.DataTable(" select I.ID_ARTICULO,NOMBRE,  " &
                    "@existe := (select InventarioFisico(I.ID_SUCURSAL,i.id_articulo)) as EXISTENCIA ,  " &
                    "@reorde :=  if((select truncate(CANTIDAD * RANGO,4) from pedidoplaneacion pp " &
                    " inner join pedidoconfiguracion pc on (pp.ID_CONFIGURACIONPEDIDO = pc.ID_PEDIDOCONFIGURACION and pp.id_sucursal = pc.id_sucursal) " &
                    " inner join pedidoconfiguraciondetalle pcd on (pcd.ID_PEDIDOCONFIGURACION = pc.ID_PEDIDOCONFIGURACION and pc.ID_SUCURSAL = pcd.ID_SUCURSAL) " &
                    " where pcd.ID_ARTICULO = I.ID_ARTICULO AND pp.FECHAPLANEACION=date(now())) is null,REORDEN,   " &
                    "(select truncate(CANTIDAD * RANGO,4) from pedidoplaneacion pp " &
                    " inner join pedidoconfiguracion pc on (pp.ID_CONFIGURACIONPEDIDO = pc.ID_PEDIDOCONFIGURACION and pp.id_sucursal = pc.id_sucursal) " &
                    " inner join pedidoconfiguraciondetalle pcd on (pcd.ID_PEDIDOCONFIGURACION = pc.ID_PEDIDOCONFIGURACION and pc.ID_SUCURSAL = pcd.ID_SUCURSAL) " &
                    " where pcd.ID_ARTICULO = I.ID_ARTICULO AND pp.FECHAPLANEACION=date(now())) )  as REORDEN,   /*CEIL(if(@reorde - @existe < 0,0,@reorde - @existe) / ROUND(if(RANGO is null,1,RANGO), 4))*/ 0 AS PEDIDO, " &
                    " CEIL(if(@reorde - @existe < 0,0,@reorde - @existe) / ROUND(if(ars.RANGO is null,ifnull(ar.rango,1),ars.RANGO), 4)) AS PEDIDO2, " &
                    " ifnull(urs.unidad,ur.unidad) as UNIDAD, if(ars.rango is null, ifnull(ar.rango,1), ars.rango) as rango, " &
                    " U.unidad as unidad2,  " &
                    " trim(CONCAT(ifnull(urs.unidad,ifnull(ur.unidad,'')),' ',if(ars.rango is null,ifnull(ar.rango,''),concat(ifnull(ars.rango,ar.rango), ' ')), ' ' , U.unidad)) AS UNIDADC " &
                    " from inventario I " &
                    " inner join articulo a on (a.ID_ARTICULO = i.ID_ARTICULO) " &
                    " inner join linea l on (l.ID_LINEA = a.ID_linea)  " &
                    " inner join area are on (are.id_area = l.id_area)  " &
                    " inner join unidad u on (a.ID_UNIDAD = u.ID_UNIDAD)  " &
                    " left join articulorangosucursal ars on (ars.id_articulo=i.id_articulo and ars.status=1 and ars.id_sucursal=i.id_sucursal) " &
                    " left join unidad urs on (urs.ID_UNIDAD = ars.id_unidad) " &
                    " left join articulorango ar on (ar.ID_ARTICULO = i.ID_ARTICULO)  " &
                    " left join unidad ur on (ur.ID_UNIDAD = AR.id_unidad)  " &
                    " where i.ID_SUCURSAL= " & IDSucursal &
                    "  and a.produccionsucursal=0 and i.status=1 " &
                    " and are.id_sucursalproveedor=" & ComboPedidos.SelectedValue & " " &
                    " AND A.COMPRAPROVEEDORSUC = 0 " &
                    " order by a.clave; ")
                ' A new order has not been saved yet, so both Guardar and Enviar are offered.
                MostrarBotones(True)

            End If

        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "MostrarArticulosPedido")
        End Try
    End Sub
    Private Sub MostrarBotones(Optional Mostrar As Boolean = False)

        ' Hides both toolbar buttons together. A sent order can no longer be saved or sent from
        ' this form.
        TSEnviar.Visible = Mostrar
        TSGuardar.Visible = Mostrar
    End Sub


    Private Sub ComboPedidos_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboPedidos.SelectionChangeCommitted
        ' If the box was checked, unchecking it runs Iniciar through its handler, which reloads
        ' the grid before the explicit reload below.
        CheckCeros.Checked = False

        MostrarArticulosPedido()

    End Sub

    ''' <summary>
    ''' Chooses between insert and update by asking whether today's order to this supplier is still
    ''' active, unsent and unsupplied. With no such order, a new header is created and each grid row
    ''' is added as a detail. With one, the header whose id is in txtFolio is updated and each row's
    ''' detail updated. Both paths reload the grid afterwards. The function returns True on every
    ''' path.
    ''' </summary>
    Private Function GuardarPedido(ByVal Enviado As Boolean) As Boolean



        ' Receives the id returned by AltaPedido, which is stored on every detail line. It stays 0
        ' on the update path.
        Dim Estado As Integer


        Dim envi As Integer = 0
        Dim msg As String = ""

        Try
            If Enviado = True Then
                envi = 1
                msg = "UNA VEZ ENVIADO EL PEDIDO YA NO PODRÁ SER MODIFICADO, ¿DESEA ENVIARLO?"
            Else
                msg = "¿DESEA GUARDAR EL PEDIDO?"
            End If
            ' devolverRegistro returning False means no editable order exists today, so a new one
            ' is created.
            If cnx.devolverRegistro(Me.Name, "SELECT ID_PEDIDOSUCURSAL,ENVIADO,STATUS,SURTIDO,FECHAALTA FROM pedidosucursal " &
                                    "WHERE DATE(FECHAALTA) = DATE(NOW()) AND ID_SUCURSALPEDIDO=" & ComboPedidos.SelectedValue & " and status=1 and enviado = 0 and surtido=0 and extra=0 and id_sucursal='" & IDSucursal & "';") = False Then
                If ShowMessage.ShowMsg(msg, "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                    With inventario
                        .FechaRegistroPedido = funciones.ConvertirFechaHoraaMysql(Date.Now)
                        .iID_SUCURSALPEDIDO = CInt(ComboPedidos.SelectedValue)

                        ' A positive return is treated as the new order id. Zero or less shows the
                        ' error and writes no detail lines.
                        Estado = .AltaPedido(envi, 0, 0)

                        If Estado > 0 Then



                            ' One detail line is written per grid row, including rows whose PEDIDO
                            ' is 0.
                            For Each Registro As DataGridViewRow In DataGridPedidos.Rows

                                .iID_PEDIDOSUCURSAL = Estado
                                .iID_ARTICULO = Registro.Cells("ID_ARTICULO").Value
                                'LA CANTIDAD QUE PIDE INVENTARIO
                                If Registro.Cells("PEDIDO").Value Is DBNull.Value Then
                                    .dCANTIDAD = 0
                                Else
                                    .dCANTIDAD = Registro.Cells("PEDIDO").Value
                                End If

                                'LA UNIDAD QUE PIDE INVENTARIO
                                If Registro.Cells("UNIDADC").Value Is DBNull.Value Then
                                    .sUnidad = ""
                                Else
                                    .sUnidad = Registro.Cells("UNIDADC").Value
                                End If

                                'LA CANTIDAD SUGERIDA QUE PIDIÓ EL SISTEMA
                                If Registro.Cells("PEDIDO2").Value Is DBNull.Value Then
                                    .dCANTIDADSUGERIDA = 0
                                Else
                                    .dCANTIDADSUGERIDA = Registro.Cells("PEDIDO2").Value
                                End If


                                'LA CANTIDAD TOTAL DE LISTA UNIDAD.
                                If Registro.Cells("PEDIDO").Value Is DBNull.Value Then
                                    .dCANTIDADTOTAL = 0
                                Else
                                    ' Total in the base unit: PEDIDO 3 with RANGO 12 gives 36.
                                    ' Rows loaded from InventarioTable hold strings, and late
                                    ' binding converts "3" * "12" numerically to 36.
                                    .dCANTIDADTOTAL = Registro.Cells("RANGO").Value * Registro.Cells("PEDIDO").Value
                                End If

                                'CANTIDAD DE RANGO.
                                If Registro.Cells("RANGO").Value Is DBNull.Value Then
                                    .dRango = 1
                                Else
                                    .dRango = Registro.Cells("RANGO").Value
                                End If

                                .AltaPedidoDetalle(envi)

                            Next

                            Limpiar()
                            MostrarArticulosPedido()
                        Else
                            ShowMessage.ShowMsg("SURGIÓ UN ERROR: NO SE GUARDÓ EL PEDIDO", ShowMsgImage.Critical)
                        End If


                    End With
                End If
            Else
                If ShowMessage.ShowMsg(msg, "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then


                    With inventario
                        .FechaRegistroPedido = funciones.ConvertirFechaHoraaMysql(Date.Now)
                        .iID_SUCURSALPEDIDO = CInt(ComboPedidos.SelectedValue)
                        ' The update targets the folio shown in txtFolio, which
                        ' MostrarArticulosPedido set from today's order.
                        .iID_PEDIDOSUCURSAL = CInt(txtFolio.Text)
                        .ActualizarPedido(envi)


                        For Each Registro As DataGridViewRow In DataGridPedidos.Rows

                            .iID_ARTICULO = Registro.Cells("ID_ARTICULO").Value
                            'LA CANTIDAD QUE PIDE INVENTARIO
                            If Registro.Cells("PEDIDO").Value Is DBNull.Value Then
                                .dCANTIDAD = 0
                            Else
                                .dCANTIDAD = Registro.Cells("PEDIDO").Value
                            End If

                            'LA UNIDAD QUE PIDE INVENTARIO
                            If Registro.Cells("UNIDADC").Value Is DBNull.Value Then
                                .sUnidad = ""
                            Else
                                .sUnidad = Registro.Cells("UNIDADC").Value
                            End If

                            'LA CANTIDAD SUGERIDA QUE PIDIÓ EL SISTEMA
                            If Registro.Cells("PEDIDO2").Value Is DBNull.Value Then
                                .dCANTIDADSUGERIDA = 0
                            Else
                                .dCANTIDADSUGERIDA = Registro.Cells("PEDIDO2").Value
                            End If


                            'LA CANTIDAD TOTAL DE LISTA UNIDAD.
                            If Registro.Cells("PEDIDO").Value Is DBNull.Value Then
                                .dCANTIDADTOTAL = 0
                            Else
                                .dCANTIDADTOTAL = Registro.Cells("RANGO").Value * Registro.Cells("PEDIDO").Value
                            End If

                            'CANTIDAD DE RANGO.
                            If Registro.Cells("RANGO").Value Is DBNull.Value Then
                                .dRango = 1
                            Else
                                .dRango = Registro.Cells("RANGO").Value
                            End If

                            ' Details are always updated with 0, while the header above received
                            ' envi.
                            .ActualizarPedidoDetalle(0)

                        Next

                        MostrarArticulosPedido()
                    End With

                End If
            End If


        Catch ex As MySqlException
            ' The log names the call with its argument, for example "GuardarPedido(True)".
            cnx.Log(ex.Message, Me.Name, "GuardarPedido(" & Enviado & ")")
            ' A line that failed after the order was created cancels the whole order.
            If Estado > 0 Then
                inventario.CancelarPedido(Estado)
            End If
            ShowMessage.ShowMsg("SURGIÓ UN ERROR: NO SE GUARDÓ EL PEDIDO", ShowMsgImage.Critical)
        Catch ex As Exception
            ' Other exceptions are only logged. Nothing is cancelled and no message is shown.
            cnx.Log(ex.Message, Me.Name, "GuardarPedido(" & Enviado & ")")
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Appends the saved lines of order ID to InventarioTable and binds it to the grid. The table
    ''' was already emptied by the Limpiar call in MostrarArticulosPedido. For a sent order, the
    ''' stored CANTIDADSUGERIDA is shown. For an unsent one, the suggestion is recomputed per line
    ''' from today's planning and stock, using the PEDIDO2 formula but with rango taken only from
    ''' the article's own range or 1.
    ''' </summary>
    Private Sub PedidoHistorico(ByVal ID As Integer, ByVal Enviado As Integer)
        Dim cantidad As String = ""


        Try

            If Enviado = 1 Then
                cantidad = " CANTIDADSUGERIDA,"
            Else
                ' A correlated subquery keyed on psd.ID_ARTICULO, so it returns one value per
                ' detail row of the outer query.
                cantidad = " (select CEIL(if( /*@reorde :=*/if((select truncate(CANTIDAD * RANGO,4) from pedidoplaneacion pp " &
                           " inner join pedidoconfiguracion pc on (pp.ID_CONFIGURACIONPEDIDO = pc.ID_PEDIDOCONFIGURACION and pp.id_sucursal = pc.id_sucursal) " &
                           " inner join pedidoconfiguraciondetalle pcd on (pcd.ID_PEDIDOCONFIGURACION = pc.ID_PEDIDOCONFIGURACION and pc.ID_SUCURSAL = pcd.ID_SUCURSAL) " &
                           " where pcd.ID_ARTICULO = I.ID_ARTICULO AND pp.FECHAPLANEACION=date(now())) is null,REORDEN,   " &
                            "(select truncate(CANTIDAD * RANGO,4) from pedidoplaneacion pp " &
                           " inner join pedidoconfiguracion pc on (pp.ID_CONFIGURACIONPEDIDO = pc.ID_PEDIDOCONFIGURACION and pp.id_sucursal = pc.id_sucursal) " &
                           " inner join pedidoconfiguraciondetalle pcd on (pcd.ID_PEDIDOCONFIGURACION = pc.ID_PEDIDOCONFIGURACION and pc.ID_SUCURSAL = pcd.ID_SUCURSAL) " &
                           " where pcd.ID_ARTICULO = I.ID_ARTICULO AND pp.FECHAPLANEACION=date(now())) ) - /*@existe :=*/ (select InventarioFisico(I.ID_SUCURSAL,i.id_articulo)) < 0,0, " &
                           " /*@reorde*/ if((select truncate(CANTIDAD * RANGO,4) from pedidoplaneacion pp " &
                           " inner join pedidoconfiguracion pc on (pp.ID_CONFIGURACIONPEDIDO = pc.ID_PEDIDOCONFIGURACION and pp.id_sucursal = pc.id_sucursal) " &
                            " inner join pedidoconfiguraciondetalle pcd on (pcd.ID_PEDIDOCONFIGURACION = pc.ID_PEDIDOCONFIGURACION and pc.ID_SUCURSAL = pcd.ID_SUCURSAL) " &
                           " where pcd.ID_ARTICULO = I.ID_ARTICULO AND pp.FECHAPLANEACION=date(now())) is null,REORDEN,   " &
                           "(select truncate(CANTIDAD * RANGO,4) from pedidoplaneacion pp  " &
                           "inner join pedidoconfiguracion pc on (pp.ID_CONFIGURACIONPEDIDO = pc.ID_PEDIDOCONFIGURACION and pp.id_sucursal = pc.id_sucursal) " &
                           " inner join pedidoconfiguraciondetalle pcd on (pcd.ID_PEDIDOCONFIGURACION = pc.ID_PEDIDOCONFIGURACION and pc.ID_SUCURSAL = pcd.ID_SUCURSAL) " &
                           " where pcd.ID_ARTICULO = I.ID_ARTICULO AND pp.FECHAPLANEACION=date(now())) ) - /*@existe*/(select InventarioFisico(I.ID_SUCURSAL,i.id_articulo))) / ROUND(if(RANGO is null,1,RANGO), 4)) AS PEDIDO " &
                      "  from inventario I " &
                            " inner join articulo a on (a.ID_ARTICULO = i.ID_ARTICULO)  " &
                            " inner join linea l on (l.ID_LINEA = a.ID_linea)   " &
                            " inner join area are on (are.id_area = l.id_area) " &
                            " inner join unidad u on (a.ID_UNIDAD = u.ID_UNIDAD)  " &
                            " left join articulorango ar on (ar.ID_ARTICULO = i.ID_ARTICULO)  " &
                            " left join unidad ur on (ur.ID_UNIDAD = AR.id_unidad)  " &
                            "  where i.ID_SUCURSAL= " & IDSucursal &
                            "  and a.produccionsucursal=0  and i.id_articulo = psd.ID_ARTICULO " &
                            " and are.id_sucursalproveedor=" & ComboPedidos.SelectedValue & "  " &
                            " AND A.COMPRAPROVEEDORSUC = 0 ) " &
                            " as CANTIDADSUGERIDA,"
            End If
            ' Result positions: 0 ID_ARTICULO, 1 NOMBRE, 2 CANTIDAD, 3 suggestion, 4 UNIDAD, 5
            ' rango.
            Dim registro = cnx.consulta("  select psd.ID_ARTICULO,NOMBRE,CANTIDAD, " & cantidad & " UNIDAD, psd.rango " &
                             " from pedidosucursal ps  " &
                             " inner join pedidosucursaldetalle psd on (ps.ID_PEDIDOSUCURSAL = psd.ID_PEDIDOSUCURSAL)  " &
                             " INNER JOIN articulo a on (a.ID_ARTICULO = psd.ID_aRTICULO) " &
                             " where ps.id_pedidosucursal= " & ID &
                             " and extra=0 and ps.id_sucursal='" & IDSucursal & "';")

            If (registro.HasRows) Then

                While registro.Read()
                    ' Maps by position into the table's columns. CANTIDAD goes to PEDIDO, the
                    ' suggestion to PEDIDO2, rango to RANGO and UNIDAD to UNIDADC. EXISTENCIA,
                    ' REORDEN, UNIDAD and UNIDAD2 are left empty.
                    InventarioTable.Rows.Add(registro.GetValue(0), registro.GetValue(1), "", "", registro.GetValue(2), registro.GetValue(3), "", registro.GetValue(5), "", registro.GetValue(4))
                End While
            End If
            registro.Close()
            cnx.Desconecta()
            DataGridPedidos.DataSource = InventarioTable


        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "PedidoHistorico()")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "PedidoHistorico()")
        End Try
    End Sub

    Private Sub FormPedidos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape reuses the Salir handler, so closing goes through the same logged path.
        If e.KeyValue = Keys.Escape Then
            TSSalir_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Checking the box sets every PEDIDO to 0. Unchecking reloads through Iniciar, which discards
    ''' any quantities typed since the last save. Both are skipped while cargar is True.
    ''' </summary>
    Private Sub CheckCeros_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckCeros.CheckedChanged
        If cargar = False Then
            If CheckCeros.Checked = True Then

                For Each Registro As DataGridViewRow In DataGridPedidos.Rows
                    Registro.Cells("PEDIDO").Value = 0
                Next
            Else
                Iniciar()
            End If
        End If
        cargar = False
    End Sub

    Private Sub TSVerificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSVerificar.Click
        ' Delegates to cnx.checarPedidos; the form itself does nothing more.
        cnx.checarPedidos()
    End Sub


    ''' <summary>
    ''' Returns True when at least one row has PEDIDO above 0. For example, rows with 0, 0 and 2
    ''' pass, while an empty grid or all zeros fails. A conversion error on a cell is logged and
    ''' counts as failure.
    ''' </summary>
    Private Function validarCeros() As Boolean
        Dim existeItem As Boolean = False
        Dim Cantidad As Decimal
        Try
            For Each Registro As DataGridViewRow In DataGridPedidos.Rows
                If Registro.Cells("PEDIDO").Value Is DBNull.Value Then
                    Cantidad = 0
                Else
                    ' String values from InventarioTable are converted to Decimal here, so "2.5"
                    ' becomes 2.5.
                    Cantidad = Registro.Cells("PEDIDO").Value
                End If
                If Cantidad > 0 Then existeItem = True
            Next

            If existeItem = False Then
                Return False
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "validarCeros()")
            Return False
        End Try

        Return True
    End Function
    Private Sub ComboPedidos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboPedidos.KeyDown
        ' Keeps these keys from changing the supplier, since each committed supplier change
        ' reloads the grid.
        Select Case e.KeyCode
            Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Tab
                e.Handled = True
        End Select
    End Sub
End Class
