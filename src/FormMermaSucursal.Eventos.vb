' Handles the events of a branch form for merma movements of inventory. Typing in the two article
' boxes re-runs a LIKE search whose results feed a list, and the search buttons fill a hidden ID
' label, with the lookups scoped by setting inventario.iID_SUCURSAL from IDSucursal. On Shown, the
' form loads the merma-only movement types, the next folio and the stored merma lines of the
' branch for the date in dtpFecha. Deleting a stored line sets its status to 0 and adds its
' quantity back to existencia. The visibility of TSCancelar and TSGuardar decides whether grid
' rows may still be removed or saved.
Imports MySql.Data.MySqlClient

Partial Public Class FormMermaSucursal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The folio box gets only the numeric filter, with none of the TAB handling that the quantity
    ''' boxes run first.
    ''' </summary>
    Private Sub txtID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtID.KeyPress
        funciones.SoloNumeros(e)
    End Sub

    Private Sub txtCantidad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCantidad.KeyPress
        funciones.TAB(e)
        funciones.SoloNumeros(e)
        ' KeyPress fires before the typed character is inserted, so SoloUnPunto checks the trimmed
        ' text as it stood before this key, not the text with it.
        funciones.SoloUnPunto(Trim((txtCantidad.Text)), e, True)
    End Sub

    Private Sub txtCantidadRevisada_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCantidadRevisada.KeyPress
        funciones.TAB(e)
        funciones.SoloNumeros(e)
        funciones.SoloUnPunto(Trim((txtCantidadRevisada.Text)), e, True)
    End Sub

    Private Sub txtNombreArticulo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNombreArticulo.KeyPress
        funciones.TAB(e)
    End Sub

    Private Sub txtArticuloRevisado_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtArticuloRevisado.KeyPress
        funciones.TAB(e)
    End Sub

    Private Sub btnBusquedaArticulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBusquedaArticulo.Click

        ' Set before InventarioArticuloMerma builds its query, the same as in
        ' txtNombreArticulo_TextChanged; btnBuscar_Click uses InventarioArticulo and does not set
        ' it.
        inventario.iID_SUCURSAL = IDSucursal
        'find article
        ClassBusquedas.MuestraMovimientoInventario(inventario.InventarioArticuloMerma(False, " AND i.status = 1 "), Me.lblIDArticulo, Me.txtNombreArticulo, 0, 1, Me, 5, 1)

        ' The search writes the chosen ID into lblIDArticulo, so an empty label leaves the unit,
        ' the maximum and the focus unchanged.
        If lblIDArticulo.Text.Length > 0 Then
            Mostrarunidad()
            sbObtenerMaximo()
            txtCantidad.Focus()
        End If

    End Sub


    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click

        'find article
        ClassBusquedas.MuestraMovimientoInventario(inventario.InventarioArticulo(False, " AND i.status = 1 "), Me.lblIDArticuloRevisado, Me.txtArticuloRevisado, 0, 1, Me, 5, 1)

        ' The same test on the second label: an empty lblIDArticuloRevisado means the search
        ' produced no article, and focus stays where it was.
        If lblIDArticuloRevisado.Text.Length > 0 Then
            txtCantidadRevisada.Focus()
        End If

    End Sub

    ''' <summary>
    ''' A double-click takes the same confirmed-removal path as the Delete key in
    ''' DataGridMovimientoInventario_KeyDown.
    ''' </summary>
    Private Sub DataGridMovimientoInventario_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridMovimientoInventario.DoubleClick
        EliminarGrid()
    End Sub

    Private Sub FormMermaSucursal_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Permissions are applied first, and then both grids and the fields are reset before any
        ' data is loaded into them.
        perfil.PermisosVentana(Me)
        limpiarGrid()
        limpiar()
        ' The combo holds only the active types flagged merma=1 and is then disabled, so the user
        ' cannot pick another movement type.
        cnx.LlenarCombo("select * from tipomovimientoinventario where status=1 and merma=1", Me.ComboTipoMovimientoInventario, "tipo", "id_tipomovimientoinventario")
        ComboTipoMovimientoInventario.Enabled = False
        MostrarFolio()
        ' MostrarMerma reads dtpFecha, so this call shows the lines for whatever date the picker
        ' holds at this moment.
        MostrarMerma()
        txtNombreArticulo.Focus()
    End Sub

    Private Sub MostrarFolio()
        ' The folio comes from cnx.ultimo_id for the inventariomovimiento table and is locked, so
        ' the user cannot edit it.
        txtID.Text = cnx.ultimo_id("inventariomovimiento", "lannenex")
        txtID.Enabled = False
        txtNombreArticulo.Focus()
    End Sub
    Private Sub txtNombreArticulo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombreArticulo.TextChanged
        Try
            With mClassArticulo
                ' Each keystroke re-runs the query. Backslashes are doubled and single quotes
                ' doubled so the typed text stays inside the quoted literal, e.g. a'b becomes
                ' '%a''b%'.
                If txtNombreArticulo.Text.Length > 0 Then
                    inventario.iID_SUCURSAL = IDSucursal
                    .LlenarGrid(inventario.InventarioArticuloMerma(False, " and nombre like '%" & txtNombreArticulo.Text.Replace("\", "\\").Replace("'", "''") & "%' AND i.status = 1 "))
                    .m_DataGridView.AutoSizeColumnsMode = Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
                    .showList()
                Else
                    ' Clearing the box also clears the chosen ID, so the Length > 0 checks
                    ' elsewhere treat it as no article selected.
                    lblIDArticulo.Text = ""
                End If
            End With

        Catch ex As MySqlException
            cnx.Log(ex.Message, Name, "txtCodigo_TextChanged")
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "txtCodigo_TextChanged")
        End Try
    End Sub

    Private Sub txtArticuloRevisado_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtArticuloRevisado.TextChanged
        Try
            With mClassArticuloRevisado
                If txtArticuloRevisado.Text.Length > 0 Then
                    ' Unlike the first search, this one uses InventarioArticulo and does not set
                    ' inventario.iID_SUCURSAL before the call.
                    .LlenarGrid(inventario.InventarioArticulo(False, " and nombre like '%" & txtArticuloRevisado.Text.Replace("\", "\\").Replace("'", "''") & "%' AND i.status = 1 "))
                    .m_DataGridView.AutoSizeColumnsMode = Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
                    .showList()
                Else
                    ' An empty search box clears the chosen reviewed article in the same way.
                    lblIDArticuloRevisado.Text = ""
                End If
            End With

        Catch ex As MySqlException
            cnx.Log(ex.Message, Name, "txtArticuloRevisado_TextChanged")
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "txtArticuloRevisado_TextChanged")
        End Try
    End Sub


    ''' <summary>
    ''' Typing while the result grid has focus edits txtNombreArticulo, and each edit raises its
    ''' TextChanged, which refines the list again. Letters and digits are appended, and Backspace
    ''' drops the last character, e.g. tom becomes to.
    ''' </summary>
    Private Sub DataGridBusquedaCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataGridBusquedaCodigo.KeyPress
        Try
            If Char.IsLetter(e.KeyChar) = True Or Char.IsNumber(e.KeyChar) Then
                txtNombreArticulo.Text = txtNombreArticulo.Text & e.KeyChar
            ElseIf e.KeyChar = Convert.ToChar(Keys.Back) Then
                ' On an empty box, Mid would get a length of -1, which raises an exception, so
                ' Backspace does nothing there.
                If txtNombreArticulo.Text.Length > 0 Then
                    txtNombreArticulo.Text = Mid(txtNombreArticulo.Text, 1, Len(txtNombreArticulo.Text) - 1)
                End If
            ElseIf e.KeyChar = Convert.ToChar(Keys.Space) Then
                txtNombreArticulo.Text = txtNombreArticulo.Text & " "
            Else
                ' Any other key leaves the search text as it is.
                Return
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "DataGridBusquedaCodigo_KeyPress")
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors DataGridBusquedaCodigo_KeyPress, but feeds txtArticuloRevisado and so refreshes the
    ''' reviewed-article search.
    ''' </summary>
    Private Sub DataGridBusquedaCodigoDetalle_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataGridBusquedaCodigoDetalle.KeyPress
        Try
            If Char.IsLetter(e.KeyChar) = True Or Char.IsNumber(e.KeyChar) Then
                txtArticuloRevisado.Text = txtArticuloRevisado.Text & e.KeyChar
            ElseIf e.KeyChar = Convert.ToChar(Keys.Back) Then
                If txtArticuloRevisado.Text.Length > 0 Then
                    txtArticuloRevisado.Text = Mid(txtArticuloRevisado.Text, 1, Len(txtArticuloRevisado.Text) - 1)
                End If
            ElseIf e.KeyChar = Convert.ToChar(Keys.Space) Then
                txtArticuloRevisado.Text = txtArticuloRevisado.Text & " "
            Else
                Return
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "DataGridBusquedaCodigo_KeyPress")
        End Try

    End Sub


    Private Sub btnAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregar.Click
        AgregarArticulos()
    End Sub
    Private Sub btnAgregarArticuloRevisado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregarArticuloRevisado.Click
        AgregarArticulosDetalles()
    End Sub

    Private Sub EliminarGrid()
        Try
            ' MostrarMovimientoInventario shows TSCancelar once it loads a stored movement, so
            ' rows read from the database cannot be removed here. Only unsaved entries can be
            ' removed.
            If TSCancelar.Visible = False Then
                If funciones.MensajeRespuesta("¿DESEA ELIMINAR ESTE ARTICULO DE LA MERMA?") = MsgBoxResult.Ok Then
                    ' The row leaves the grid only, with no database change. If there is no
                    ' current row, the exception is caught and logged below.
                    DataGridMovimientoInventario.Rows.RemoveAt(DataGridMovimientoInventario.CurrentRow.Index)
                    txtNombreArticulo.Focus()
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "Eliminar")
        End Try
    End Sub

    Private Sub DataGridMovimientoInventario_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridMovimientoInventario.KeyDown
        Try
            ' Delete takes the same confirmation path as a double-click.
            If e.KeyCode = Keys.Delete Then
                EliminarGrid()
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "DataGridCompra_KeyDown")
        End Try
    End Sub

    Private Sub MostrarMovimientoInventario()
        Try
            Dim row As MySqlDataReader
            ' The grid is emptied first so that a repeated load does not duplicate rows. The
            ' values are added in the order id, name, quantity, unit to match the grid's columns.
            DataGridMovimientoInventario.Rows.Clear()
            ' The rows are filtered by the folio in txtID and by the branch in lblIDSucursal, not
            ' by IDSucursal.
            row = cnx.consulta(" select i.id_articulo,a.nombre, i.cantidad,u.unidad from inventariomovimientodetalle i " & _
                      "  inner join articulo a on (i.id_articulo = a.id_articulo)  inner join unidad u on (a.id_unidad= u.id_unidad) " & _
                      " where i.id_inventariomovimiento = " + txtID.Text + " and id_sucursal= " & lblIDSucursal.Text & ";")

            While row.Read
                DataGridMovimientoInventario.Rows.Add(row.GetValue(0), row.GetValue(1), row.GetValue(2), row.GetValue(3))
            End While

            ' The reader is closed before cnx.Desconecta releases the connection.
            row.Close()
            cnx.Desconecta()
            ' Any loaded row switches the form to viewing a stored movement: adding is disabled,
            ' save is hidden and cancel is shown, which also blocks EliminarGrid.
            If DataGridMovimientoInventario.RowCount > 0 Then
                btnAgregar.Enabled = False
                txtID.Enabled = False
                TSCancelar.Visible = True
                TSGuardar.Visible = False

            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Name, "MostrarMovimientoInventario")
        End Try
    End Sub

    Private Sub MostrarMerma()
        Dim ds As DataSetMermaDia
        ds = New DataSetMermaDia
        ' The cheaper lookup runs first and returns whether an active merma movement exists for
        ' this branch and day. The heavier query runs only when that lookup succeeds.
        If cnx.devolverRegistro(Me.Name, "select im.id_inventariomovimiento " & _
                                " from inventariomovimiento im  " & _
                                " where im.ID_TIPOMOVIMIENTOINVENTARIO = (select ID_TIPOMOVIMIENTOINVENTARIO from" & _
                                " tipomovimientoinventario where merma=1 and status=1 limit 1) " & _
                                " and im.id_sucursal=" & IDSucursal & " and date(im.fechaalta)='" & funciones.ConvertirFechaaMysql(dtpFecha.Value.ToShortDateString()) & "' and im.status=1 " & _
                                " order by im.fechaalta desc limit 1; ") Then


            ' One batch that drops the temporary table, rebuilds it from the day's active
            ' movements and their details with status > 0, selects it joined to active articles,
            ' and drops it again. The lines starting with # are MySQL comments, so the article
            ' name comes only from the final join. DataGridMermaDia_KeyDown reads the
            ' id_inventariodetalle and FOLIO columns from this result.
            DataGridMermaDia.DataSource = cnx.DataTable("DROP TEMPORARY TABLE IF EXISTS `TABLAMERMA`;" & vbNewLine & vbNewLine & _
                                        "CREATE TEMPORARY TABLE TABLAMERMA AS (" & vbNewLine & _
                                         " Select " & vbNewLine & _
                                         "    imd.ID_INVENTARIOMOVIMIENTODETALLE AS id_inventariodetalle," & vbNewLine & _
                                         "    im.fechaalta AS FECHA," & vbNewLine & _
                                         "    IM.ID_INVENTARIOMOVIMIENTO AS FOLIO," & vbNewLine & _
                                         "    imd.ID_ARTICULO," & vbNewLine & _
                                         "    #a.nombre AS ARTICULO," & vbNewLine & _
                                         "    imd.CANTIDAD AS CANTIDADMERMA" & vbNewLine & _
                                         "FROM" & vbNewLine & _
                                         "    inventariomovimiento im" & vbNewLine & _
                                         "        INNER JOIN" & vbNewLine & _
                                         "    inventariomovimientodetalle imd ON (im.ID_INVENTARIOMOVIMIENTO = imd.id_inventariomovimiento" & vbNewLine & _
                                         "        AND im.id_sucursal = imd.ID_SUCURSAL)" & vbNewLine & _
                                         "        #INNER JOIN" & vbNewLine & _
                                         "    #articulo a ON (a.id_articulo = imd.ID_ARTICULO AND a.status = 1)" & vbNewLine & _
                                         "WHERE" & vbNewLine & _
                                         "    im.ID_TIPOMOVIMIENTOINVENTARIO = (SELECT" & vbNewLine & _
                                         "            ID_TIPOMOVIMIENTOINVENTARIO" & vbNewLine & _
                                         "        FROM" & vbNewLine & _
                                         "            tipomovimientoinventario" & vbNewLine & _
                                         "        WHERE" & vbNewLine & _
                                         "            merma = 1 AND status = 1)" & vbNewLine & _
                                         "        AND im.id_sucursal = " & IDSucursal & vbNewLine & _
                                         "        AND imd.STATUS > 0" & vbNewLine & _
                                         "        AND DATE(im.fechaalta) = '" & funciones.ConvertirFechaaMysql(dtpFecha.Value.ToShortDateString()) & "'" & vbNewLine & _
                                         "        AND im.status = 1" & vbNewLine & _
                                         "ORDER BY imd.fechaalta DESC);" & vbNewLine & vbNewLine & _
                                         "SELECT m.id_inventariodetalle, m.FECHA, m.FOLIO, a.nombre AS ARTICULO, m.CANTIDADMERMA" & vbNewLine & _
                                         "FROM TABLAMERMA m" & vbNewLine & _
                                         "INNER JOIN articulo a ON (a.id_articulo = m.ID_ARTICULO)" & vbNewLine & _
                                         "WHERE a.status = 1;" & vbNewLine & _
                                         "DROP TEMPORARY TABLE IF EXISTS `TABLAMERMA`;")


            ' Row colours are applied after binding, so they cover the rows just loaded.
            funciones.AlternarColoresGrid(DataGridMermaDia)

        Else
            ' With no movement found, the grid is cleared so that rows from the previously shown
            ' date do not remain.
            funciones.limpiarGrid(DataGridMermaDia)

        End If


    End Sub

    Private Sub ComboSucursal_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs)
        MostrarMerma()
    End Sub

    Private Sub FormMermaSucursal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                ' Escape goes through the exit button's own click handler.
                TSSalir.PerformClick()
            Case Keys.F1
                ' F1 saves only when the save button could be clicked. After
                ' MostrarMovimientoInventario hides TSGuardar, F1 does nothing.
                If TSGuardar.Enabled And TSGuardar.Visible Then
                    TSGuardar.PerformClick()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Delete on a stored line: after confirmation, the detail line is marked status 0, and the
    ''' header movement is marked too when it is the last row shown. The detail row is then read
    ''' back and its quantity added to existencia.
    ''' </summary>
    Private Sub DataGridMermaDia_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridMermaDia.KeyDown
        Dim IDInventarioDetalle As Integer
        Dim sql As String = ""
        Dim row As MySqlDataReader = Nothing
        Dim query As String
        Try
            If e.KeyCode = Keys.Delete Then

                If funciones.MensajeRespuesta("¿DESEA ELIMINAR ESTE ARTICULO DE LA MERMA CON FOLIO " & Me.DataGridMermaDia.CurrentRow.Cells("Folio").Value & "?") = MsgBoxResult.Ok Then
                    ' RowCount counts every line shown for the day, across folios. With more than
                    ' one row, only the detail is deactivated. With a single row left, its header
                    ' movement is also set to status 0.
                    If DataGridMermaDia.RowCount > 1 Then
                        query = "UPDATE inventariomovimientodetalle SET Status = 0 WHERE id_inventariomovimientodetalle = " & Me.DataGridMermaDia.CurrentRow.Cells("id_inventariodetalle").Value
                        ' The ID and the query are taken from CurrentRow before RemoveAt, because
                        ' after the removal CurrentRow points to a different row.
                        IDInventarioDetalle = CInt(Me.DataGridMermaDia.CurrentRow.Cells("id_inventariodetalle").Value)
                        DataGridMermaDia.Rows.RemoveAt(DataGridMermaDia.CurrentRow.Index)
                        cnx.manipuladorDatos(query, False)
                    Else
                        query = "UPDATE inventariomovimientodetalle SET Status = 0 WHERE id_inventariomovimientodetalle = " & Me.DataGridMermaDia.CurrentRow.Cells("id_inventariodetalle").Value
                        IDInventarioDetalle = CInt(Me.DataGridMermaDia.CurrentRow.Cells("id_inventariodetalle").Value)
                        cnx.manipuladorDatos(query, False)
                        ' This query is built from the row before it is removed on the next line,
                        ' for the same reason.
                        query = "UPDATE inventariomovimiento SET status = 0 WHERE id_inventariomovimiento = " & Me.DataGridMermaDia.CurrentRow.Cells("Folio").Value
                        DataGridMermaDia.Rows.RemoveAt(DataGridMermaDia.CurrentRow.Index)
                        cnx.manipuladorDatos(query, False)
                    End If
                Else
                    ' Cancelling skips both the status updates and the stock restoration.
                    Exit Sub
                End If
                ' The detail is read back by its ID after being set to status 0. The query does
                ' not filter on status, so the row is still found.
                row = cnx.consulta("select * from inventariomovimientodetalle WHERE id_inventariomovimientodetalle = " & IDInventarioDetalle)

                If row.HasRows Then
                    While row.Read
                        ' Adds column 7 of the detail row back to existencia for the article in
                        ' column 4 in this branch. One UPDATE is built per row read, and the ID
                        ' filter yields at most one row.
                        sql = sql & "UPDATE inventario SET existencia = existencia + " & row.GetValue(7) & ",actualizacion = '" & funciones.ConvertirFechaaMysql(Date.Now.ToString) & "' WHERE id_articulo = " & row.GetValue(4) & " AND id_sucursal = " & IDSucursal & ";"
                    End While
                    ' The reader and the connection are released before manipuladorDatos runs the
                    ' accumulated UPDATE.
                    row.Close()
                    cnx.Desconecta()
                    cnx.manipuladorDatos(sql, False)
                End If

            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Name, "DataGridMermaDia_KeyDown")
        End Try
    End Sub


    ''' <summary>
    ''' Prints the day's merma ticket. Both branches run the same query, filtered by IDSucursal and
    ''' date(now()), which is the server's current day and not dtpFecha. The grid's row count only
    ''' decides whether anything is printed.
    ''' </summary>
    Public Sub imprimirTicketMerma()
        Dim ds As Data.DataSet = New Data.DataSet
        Dim rpt As MermaSucursal_Ticket = New MermaSucursal_Ticket
        Dim rptTermica As MermaSucursal_TicketTermica = New MermaSucursal_TicketTermica
        Try
            ' The value TERMICA selects the thermal layout. Any other value uses the standard
            ' ticket.
            If tipoImpresora = "TERMICA" Then
                If DataGridMermaDia.Rows.Count > 0 Then
                    ' The result is filled into Datatable1, the table name that the report is
                    ' bound to through SetDataSource.
                    cnx.DataAdapter(" select a.clave as clave,imd.ID_INVENTARIOMOVIMIENTODETALLE as id_inventariodetalle,im.fechaalta as FECHA,IM.ID_INVENTARIOMOVIMIENTO AS FOLIO, a.nombre AS ARTICULO ,imd.CANTIDAD as CANTIDADMERMA  from inventariomovimiento im   inner join inventariomovimientodetalle imd on (im.ID_INVENTARIOMOVIMIENTO = imd.id_inventariomovimiento and im.id_sucursal = imd.ID_SUCURSAL)  inner join articulo a on (a.id_articulo = imd.ID_ARTICULO)   where im.ID_TIPOMOVIMIENTOINVENTARIO = (select ID_TIPOMOVIMIENTOINVENTARIO from tipomovimientoinventario where merma=1 and status=1)  and im.id_sucursal=" & IDSucursal & " and imd.STATUS > 0 and date(im.fechaalta)=date(now()) and im.status=1  order by imd.fechaalta desc; ").Fill(ds, "Datatable1")

                    FormReporte.CrystalReportViewer1.ReportSource = rptTermica
                    rptTermica.SetDataSource(ds)
                    rptTermica.SetParameterValue("sucursal", nSucursalCompleto)
                    rptTermica.SetParameterValue("usuario", nombre_usuario)
                    rptTermica.SetParameterValue("Folio", txtID.Text.Trim())

                    ' One copy, not collated, with page numbers 0 and 0, which in Crystal Reports
                    ' prints every page directly to the printer.
                    rptTermica.PrintToPrinter(1, False, 0, 0)
                Else
                    ShowMessage.ShowMsg("No hay información para imprimir del dia " & fechaHora)
                End If
            Else
                If DataGridMermaDia.Rows.Count > 0 Then
                    cnx.DataAdapter(" select a.clave as clave,imd.ID_INVENTARIOMOVIMIENTODETALLE as id_inventariodetalle,im.fechaalta as FECHA,IM.ID_INVENTARIOMOVIMIENTO AS FOLIO, a.nombre AS ARTICULO ,imd.CANTIDAD as CANTIDADMERMA  from inventariomovimiento im   inner join inventariomovimientodetalle imd on (im.ID_INVENTARIOMOVIMIENTO = imd.id_inventariomovimiento and im.id_sucursal = imd.ID_SUCURSAL)  inner join articulo a on (a.id_articulo = imd.ID_ARTICULO)   where im.ID_TIPOMOVIMIENTOINVENTARIO = (select ID_TIPOMOVIMIENTOINVENTARIO from tipomovimientoinventario where merma=1 and status=1)  and im.id_sucursal=" & IDSucursal & " and imd.STATUS > 0 and date(im.fechaalta)=date(now()) and im.status=1  order by imd.fechaalta desc; ").Fill(ds, "Datatable1")

                    FormReporte.CrystalReportViewer1.ReportSource = rpt
                    rpt.SetDataSource(ds)
                    rpt.SetParameterValue("sucursal", nSucursalCompleto)
                    rpt.SetParameterValue("usuario", nombre_usuario)
                    rpt.SetParameterValue("Folio", txtID.Text.Trim())

                    rpt.PrintToPrinter(1, False, 0, 0)
                Else
                    ShowMessage.ShowMsg("No hay información para imprimir del dia " & fechaHora)
                End If
            End If


        Catch ex As Exception
            cnx.Log(ex.Message, Name, "ImprimirTicketMerma")
        End Try
    End Sub

    Private Sub ToolStripImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripImprimir.Click
        imprimirTicketMerma()
    End Sub

    Private Sub dtpFecha_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFecha.ValueChanged
        ' The merma grid is reloaded for the new date, and the withdrawal details are cleared so
        ' they do not carry over to another day.
        MostrarMerma()
        grdMermaDetalles.Rows.Clear()
    End Sub

    Private Sub chkFecha_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFecha.CheckedChanged
        If chkFecha.Checked = True Then
            dtpFecha.Enabled = True
        Else
            ' Unchecking locks the picker and resets it to now. That raises ValueChanged when the
            ' value differs, which reloads today's grid.
            dtpFecha.Enabled = False
            dtpFecha.Value = Date.Now
        End If
    End Sub

    Private Sub TSRetiroMerma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSRetiroMerma.Click
        RetiroMerma()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' The order is confirmation, then Autorizar with MERMARETIRADA, then GuardarMermaDetalle.
        ' The panel is hidden and grdMermaDetalles cleared only when the save returns True, so a
        ' failed save keeps the entries.
        If funciones.MensajeRespuesta("REVISE QUE LOS DATOS SEAN CORRECTOS." + vbNewLine + "¿DESEA RETIRAR LA MERMA DE LA SUCURSAL?") = MsgBoxResult.Ok Then
            If Autorizar("MERMARETIRADA") Then
                If GuardarMermaDetalle() Then
                    ShowMessage.ShowMsg("Se ha registrado la información satisfactoriamente.", ShowMsgImage.Info, "MI EMPRESA")
                    PanelDetalles.Visible = False
                    grdMermaDetalles.Rows.Clear()
                End If
            End If
        End If

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Closing the panel keeps the rows in grdMermaDetalles, unlike a successful
        ' btnAceptar_Click.
        PanelDetalles.Visible = False
    End Sub

End Class
