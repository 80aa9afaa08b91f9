' Shows the current branch's sales from today that are active and not yet assembled, refreshes
' them on a timer, and opens a detail form for the selected sale inside panelBolsa. listaPedidos
' queries the database through cnx and appends rows to listaPaquetes. On one path it first narrows
' the sales by the production state of their articles. Form load, Timer1_Tick and F5 all call it.
' The grid key and click handlers either open a FormArmadoPedidoDetalles or pass keys to the one
' already shown, and leaving the form goes through the formulario field, which FormClosing reads
' to pick the next form.
Imports MySql.Data.MySqlClient
Public Class FormArmadoPedido
    '==========================================================================
    'Instanciamos la clase de conexiones a la base de datos
    Dim cnx As New ClassConexion
    'Instanciamos la clases de funciones
    Dim funciones As New ClassFunciones
    ''' <summary>
    ''' Name of the form that FormClosing shows after this one closes; Salidas and Regresos set it,
    ''' and the empty default shows nothing. The key handlers declare a local variable with the same
    ''' name, which hides this field inside them.
    ''' </summary>
    Public formulario As String = ""


    ''' <summary>
    ''' The grid is filled once on load; Shown and VisibleChanged then start the timer that keeps
    ''' refreshing it.
    ''' </summary>
    Private Sub FormArmadoPedido_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '==========================================================================
        listaPedidos()
    End Sub
    '==========================================================================
    'FUNCION LLENA DATATGRID() DE LA TABLA DE PAQUETES y Mostrador disponibles en el piso
    '==========================================================================
    Public Sub listaPedidos()
        Try
            ' The timer is paused while the queries run so a tick cannot start a second refresh
            ' midway. It is started again at the end and in the Catch, so a failed refresh does
            ' not stop later ones.
            Timer1.Stop()
            ' This result picks between the two paths below: True filters sales by article
            ' production state before listing them, False lists every matching sale.
            Dim ejecutoFoto As Boolean = funciones.verificarUsaPantalla()
            ' The grid is filled only when today's active, unassembled sales of this branch exist;
            ' otherwise both grids are emptied further down.
            If cnx.devolverRegistro(Me.Name, "select id_venta from venta where date(fechaalta)=curdate() " & _
                              " and status=1 and armado=0 " & _
                              "and id_sucursal='" & IDSucursal & "';") Then

                Dim entro As Boolean = False
                Dim objResult As MySqlDataReader = Nothing
                Dim tempo As String = ""

                Dim whereAgregado As String = ""
                ' Comma-separated ids of the sales that pass the production check, later used as
                ' an IN list.
                Dim productosTempLista As String = ""

                ' Verdict for one sale, built by the inner loop: True means the sale may be
                ' listed.
                Dim hayTCreados As Boolean = False
                Dim tempoList As DataTable

                If ejecutoFoto Then
                    ' Returns one row per sale-detail line: the sale id, the branch, the text
                    ' 'article-productionflag', and 1 when the article has an active
                    ' tiempoproduccion entry, else 0. A sale with several lines appears several
                    ' times.
                    tempoList = cnx.DataTable("SELECT v.id_venta, v.id_sucursal, concat(vd.id_articulo, '-', vd.produccion), if(tp.status = 1, 1, 0) as produccion From venta v inner join ventadetalle vd on (v.id_venta = vd.id_venta and v.id_sucursal = vd.id_ventasucursal) inner Join tipoventa tv ON (tv.id_tipoventa = v.id_tipoventa) inner Join tiempo t ON (t.id_venta = v.id_venta AND T.ID_VENTASUCURSAL = T.ID_VENTASUCURSAL) Left Join cliente c ON (c.id_cliente = v.id_cliente and c.id_sucursal = v.id_clientesucursal) Left Join cliente_app c2 ON (c2.id_clienteremoto = v.id_clienteremoto and c2.id_sucursal  = v.id_clientesucursal) Left Join telefono te ON (te.id_telefono = c.id_telefono and te.id_sucursal = c.id_telefonosucursal) Left Join telefono_app te2 ON (te2.id_telefonoremoto = c2.id_telefonoremoto and te2.id_sucursal = c2.id_telefonosucursal) Left Join colonia co ON (co.id_colonia = c.id_colonia and co.ID_SUCURSal = c.ID_COLONIASUCURSAL) Left Join tiempoproduccion tp ON (vd.id_articulo = tp.id_articulo and tp.status = 1) where v.status = 1 and v.id_sucursal = '" & IDSucursal & "' and (v.id_tipoventa = 2 or (v.id_tipoventa = 3 and v.id_tipopagoventa in (1 , 2))) and date(v.fechaalta) = curdate() and v.armado = 0 order by v.id_venta asc;")

                    If tempoList.Rows.Count > 0 Then

                        ' For each line, every line of the same sale is checked. A line blocks the
                        ' sale when its article has an active production entry but its own
                        ' production flag is 0, and any other line lets it through. Example: sale
                        ' 10 with lines '5-1' (entry 1) and '7-0' (entry 0) passes; adding '8-0'
                        ' (entry 1) stops the scan and drops the sale.
                        For Each dr As DataRow In tempoList.Rows
                            tempo = dr(0)
                            For Each dr2 As DataRow In tempoList.Rows
                                ' Column 2 holds 'article-flag', so index 1 after splitting on '-'
                                ' is the line's production flag; the comparison with 1 converts
                                ' the text.
                                Dim variableTemp() = dr2(2).ToString.Split("-")
                                If tempo = dr2(0) And variableTemp(1) = 1 And dr2(3) = 1 Then
                                    hayTCreados = True
                                ElseIf tempo = dr2(0) And dr2(3) = 0 Then
                                    hayTCreados = True
                                ElseIf tempo = dr2(0) And variableTemp(1) = 0 And dr2(3) = 1 Then
                                    hayTCreados = False
                                    ' Exit For stops later lines of the same sale from setting the
                                    ' verdict back to True.
                                    Exit For
                                End If
                            Next
                            If hayTCreados Then
                                ' A passing sale id is appended once per detail line, so the list
                                ' can repeat ids; repeats inside an IN list do not change the
                                ' result.
                                productosTempLista = productosTempLista + (dr(0) & ",")
                            End If
                            ' Reset so the verdict for one sale does not carry into the next outer
                            ' row.
                            hayTCreados = False
                        Next
                    End If
                    ' When no sale passes, no query runs and the grid keeps the rows it already
                    ' had.
                    If Not productosTempLista = "" Then
                        ' The trailing comma is removed so the IN list is valid SQL; for example,
                        ' '10,10,12,' becomes '10,10,12'.
                        productosTempLista = productosTempLista.TrimEnd(",")
                        whereAgregado = " and v.id_venta in (" & productosTempLista & ")"
                        ' Same sale query as the unfiltered path, narrowed to the ids that passed.
                        ' Its five columns are the sale id, a 'FOLIO: id - type' label, the sale
                        ' remark, a client description and the sale type, and mostrarDetalles
                        ' reads them back by these positions. The client description is the sale
                        ' alias when no local or app client is linked, phone, extension, name and
                        ' address for a local client, and otherwise the app phone, name and sale
                        ' address.
                        objResult = cnx.consulta("SELECT v.id_venta,concat('FOLIO: ', v.id_venta, ' - ', tv.tipo),v.observacion,IF(v.ID_CLIENTE is null and v.id_clienteremoto is null,v.alias_cliente,if(v.id_cliente is not null,concat(te.telefono,' ',if(c.extension = '', '',concat('Ext. ', c.extension, ' ')),c.nombre,' ',c.apellido,concat(' DOMICILIO: ',c.calle,' ',c.numero,' ',upper(co.nombre), ' ',if(c.detalles = '' or c.detalles is null,'',c.detalles))),concat(te2.telefono,' ',c2.nombre,' ',v.direccion,' '))),tv.tipo From venta v inner Join tipoventa tv ON (tv.id_tipoventa = v.id_tipoventa) inner Join tiempo t ON (t.id_venta = v.id_venta AND T.ID_VENTASUCURSAL = T.ID_VENTASUCURSAL) Left Join cliente c ON (c.id_cliente = v.id_cliente and c.id_sucursal = v.id_clientesucursal) Left Join cliente_app c2 ON (c2.id_clienteremoto = v.id_clienteremoto and c2.id_sucursal = v.id_clientesucursal) Left Join telefono te ON (te.id_telefono = c.id_telefono and te.id_sucursal = c.id_telefonosucursal) Left Join telefono_app te2 ON (te2.id_telefonoremoto = c2.id_telefonoremoto and te2.id_sucursal = c2.id_telefonosucursal) Left Join colonia co ON (co.id_colonia = c.id_colonia and co.ID_SUCURSal = c.ID_COLONIASUCURSAL) where v.status = 1 and v.id_sucursal = '" & IDSucursal & "' and (v.id_tipoventa = 2 or (v.id_tipoventa = 3 and v.id_tipopagoventa in (1,2))) and date(v.fechaalta) = curdate() and v.armado = 0 " & whereAgregado & " order by id_venta asc;")
                        If Not objResult Is Nothing Then
                            If objResult.HasRows Then
                                While objResult.Read


                                    ' Rows are only ever appended. A sale already in the grid,
                                    ' matched on cell 0, is skipped, and rows for sales no longer
                                    ' returned stay until the grid is cleared.
                                    entro = False
                                    If listaPaquetes.RowCount > 0 Then
                                        For Each rowL As DataGridViewRow In listaPaquetes.Rows
                                            If rowL.Cells(0).Value = objResult.GetValue(0) Then
                                                entro = True
                                            End If
                                        Next
                                        If entro = False Then
                                            listaPaquetes.Rows.Add(objResult.GetValue(0), objResult.GetValue(1), objResult.GetValue(2), objResult.GetValue(3), objResult.GetValue(4))
                                        End If
                                    Else
                                        listaPaquetes.Rows.Add(objResult.GetValue(0), objResult.GetValue(1), objResult.GetValue(2), objResult.GetValue(3), objResult.GetValue(4))
                                    End If
                                End While
                                entro = False
                                objResult.Close()
                            Else
                                ' An empty result clears the grid; inside this method, this is the
                                ' only way rows leave it.
                                listaPaquetes.Rows.Clear()
                            End If
                        End If

                    End If

                Else

                    ' Without the production filter every matching sale is listed, with the same
                    ' five columns and the same append-only merge into the grid.
                    objResult = cnx.consulta("SELECT v.id_venta,concat('FOLIO: ', v.id_venta, ' - ', tv.tipo),v.observacion,IF(v.ID_CLIENTE is null and v.id_clienteremoto is null,v.alias_cliente,if(v.id_cliente is not null,concat(te.telefono,' ',if(c.extension = '', '',concat('Ext. ', c.extension, ' ')),c.nombre,' ',c.apellido,concat(' DOMICILIO: ',c.calle,' ',c.numero,' ',upper(co.nombre), ' ',if(c.detalles = '' or c.detalles is null,'',c.detalles))),concat(te2.telefono,' ',c2.nombre,' ',v.direccion,' '))),tv.tipo From venta v inner Join tipoventa tv ON (tv.id_tipoventa = v.id_tipoventa) inner Join tiempo t ON (t.id_venta = v.id_venta AND T.ID_VENTASUCURSAL = T.ID_VENTASUCURSAL) Left Join cliente c ON (c.id_cliente = v.id_cliente and c.id_sucursal = v.id_clientesucursal) Left Join cliente_app c2 ON (c2.id_clienteremoto = v.id_clienteremoto and c2.id_sucursal = v.id_clientesucursal) Left Join telefono te ON (te.id_telefono = c.id_telefono and te.id_sucursal = c.id_telefonosucursal) Left Join telefono_app te2 ON (te2.id_telefonoremoto = c2.id_telefonoremoto and te2.id_sucursal = c2.id_telefonosucursal) Left Join colonia co ON (co.id_colonia = c.id_colonia and co.ID_SUCURSal = c.ID_COLONIASUCURSAL) where v.status = 1 and v.id_sucursal = '" & IDSucursal & "' and (v.id_tipoventa = 2 or (v.id_tipoventa = 3 and v.id_tipopagoventa in (1,2))) and date(v.fechaalta) = curdate() and v.armado = 0 order by id_venta asc;")

                    If Not objResult Is Nothing Then
                        If objResult.HasRows Then
                            While objResult.Read

                                entro = False
                                If listaPaquetes.RowCount > 0 Then
                                    For Each rowL As DataGridViewRow In listaPaquetes.Rows
                                        If rowL.Cells(0).Value = objResult.GetValue(0) Then
                                            entro = True
                                        End If
                                    Next
                                    If entro = False Then
                                        listaPaquetes.Rows.Add(objResult.GetValue(0), objResult.GetValue(1), objResult.GetValue(2), objResult.GetValue(3), objResult.GetValue(4))
                                    End If
                                Else
                                    listaPaquetes.Rows.Add(objResult.GetValue(0), objResult.GetValue(1), objResult.GetValue(2), objResult.GetValue(3), objResult.GetValue(4))
                                End If
                            End While
                            entro = False
                            objResult.Close()
                        Else
                            listaPaquetes.Rows.Clear()
                        End If
                    End If
                End If

                ' Releases the connection used by the queries above once either path has finished
                ' with it.
                cnx.Desconecta()
                With listaPaquetes
                    .RowsDefaultCellStyle.BackColor = Color.LightBlue
                End With
            Else
                ' No pending sales today: both grids are emptied, including
                ' listaPaquetesMostrador, which this method does not otherwise fill.
                listaPaquetes.Rows.Clear()
                listaPaquetesMostrador.Rows.Clear()
            End If
            Timer1.Start()
        Catch ex As Exception
            ' Errors are logged with the form and method name instead of being shown, and the
            ' timer is restarted so polling continues.
            cnx.Log(ex.Message, Me.Name, "listaPedidos")
            Timer1.Start()
        End Try
    End Sub


    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        '==========================================================================
        'METODO PARA LLENAR EL DATAGRID DE PAQUETES LISTOS EN LA BARRA
        '==========================================================================
        Try
            ' Refreshes only while the form is visible; VisibleChanged also stops the timer
            ' whenever the form is hidden.
            If Me.Visible Then
                listaPedidos()

            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "Timer1_Tick")
        End Try
    End Sub

    ''' <summary>
    ''' Stops the timer before closing so no refresh runs on a closing form; FormClosing then shows
    ''' FormTiempos because of the value set here.
    ''' </summary>
    Sub Salidas()
        '==========================================================================
        'METODO PARA LLAMAR AL FORMULARIO DE SALIDAS
        '==========================================================================
        Timer1.Stop()
        formulario = "FormTiempos"
        Me.Close()
    End Sub

    ''' <summary>
    ''' Takes the same closing route as Salidas, but FormClosing reloads FormTiempoRegreso with
    ''' llenaRegresos before showing it.
    ''' </summary>
    Sub Regresos()
        '==========================================================================
        'METODO PARA LLAMAR AL FORMULARIO QUE LLENA EL DATAGRID DE SEGUIMIENTO
        '==========================================================================
        Timer1.Stop()
        formulario = "FormTiempoRegreso"
        Me.Close()
    End Sub


    ''' <summary>
    ''' When a detail form is already in panelBolsa, keys typed in the grid go to that form's
    ''' KeyDown handler and the form gets focus. Otherwise Enter opens the detail of the current
    ''' row.
    ''' </summary>
    Private Sub listaPaquetes_KeyDown(sender As Object, e As KeyEventArgs) Handles listaPaquetes.KeyDown
        '==========================================================================
        'DAMOS USO A LAS TECLAS. PARA CARGAR EL DETALLE DEL ID EN LA TAREA
        '==========================================================================
        Dim formulario As Form = My.Forms.FormArmadoPedidoDetalles
        Dim esta As Boolean = False
        Try
            ' A child counts as the detail form when its Name matches the name of the
            ' FormArmadoPedidoDetalles default instance; the matching child then replaces that
            ' instance in the local variable.
            For Each form2 As Form In panelBolsa.Controls.OfType(Of Form)()
                If formulario.Name.Equals(form2.Name) Then
                    esta = True
                    formulario = form2
                    form2.Focus()
                End If
            Next

            If Not esta Then

                If e.KeyCode = Keys.Enter Then
                    mostrarDetalles()
                    ' Suppressing the key keeps Enter from also moving the grid selection to the
                    ' next row after the detail opens.
                    e.SuppressKeyPress = True
                End If

            Else
                ' The same key event is handed to the child, so its shortcuts work while focus is
                ' still on this grid.
                CType(formulario, FormArmadoPedidoDetalles).FormArmadoPedidoDetalles_KeyDown(sender, e)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "listaPaquetes_KeyDown")
        End Try
    End Sub

    ''' <summary>
    ''' Builds a detail form from the grid's current row. Cell 4 (sale type) and cell 0 (sale id)
    ''' make the title, cell 0 goes to lbIdVenta, and cell 3 (client) plus cell 2 (remark) fill
    ''' txtObservacion. Example: a row with id 12 and type T gives the title 'VENTA T CON FOLIO :
    ''' 12'.
    ''' </summary>
    Public Sub mostrarDetalles()
        '==========================================================================
        'METODO PARA LLAMAR AL FORMULARIO DE PAQUETES PARA EL RIDER
        '==========================================================================
        Try
            ' An empty grid opens nothing, and CurrentRow is read only when rows exist.
            If listaPaquetes.RowCount > 0 Then
                'Instanciamos el formulario items del formulario armado de pedido
                Dim FormInventario As FormArmadoPedidoDetalles = New FormArmadoPedidoDetalles
                ' Only one detail form is kept in panelBolsa; any earlier one is removed and disposed
                ' first, which also stops its clock timer.
                funciones.LiberarControles(panelBolsa)
                FormInventario.MdiParent = Me
                ' The detail form sits at a fixed 15-pixel offset inside panelBolsa.
                FormInventario.Top = 15
                FormInventario.Left = 15
                FormInventario.GroupBox1.Text = ("VENTA " & listaPaquetes.Rows(listaPaquetes.CurrentRow.Index).Cells(4).Value.ToString) & " CON FOLIO : " & listaPaquetes.Rows(listaPaquetes.CurrentRow.Index).Cells(0).Value
                FormInventario.lbIdVenta.Text = listaPaquetes.Rows(listaPaquetes.CurrentRow.Index).Cells(0).Value
                FormInventario.txtObservacion.Text = "CLIENTE: " & listaPaquetes.Rows(listaPaquetes.CurrentRow.Index).Cells(3).Value.ToString
                ' The remark section, set off by a blank line, is added only when the remark is
                ' not blank after trimming.
                If Not Trim(listaPaquetes.Rows(listaPaquetes.CurrentRow.Index).Cells(2).Value.ToString) = "" Then
                    FormInventario.txtObservacion.Text = FormInventario.txtObservacion.Text + vbCrLf + vbCrLf + "DETALLE DE LA VENTA: " & listaPaquetes.Rows(listaPaquetes.CurrentRow.Index).Cells(2).Value.ToString
                End If

                ' The child's timer is started here, before the form is added to the panel and
                ' shown.
                FormInventario.Timer1.Start()
                panelBolsa.Controls.Add(FormInventario)
                FormInventario.Show()
                FormInventario.BringToFront()
                FormInventario.Focus()
                ' colorearGrid runs last, after Show, so it works on a form that is already
                ' displayed.
                FormInventario.colorearGrid()
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "mostrarDetalles()")
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of mostrarDetalles that reads the current row of listaPaquetesMostrador instead;
    ''' setting Timer1.Enabled to True has the same effect as Start.
    ''' </summary>
    Public Sub mostrarDetallesMostrador()
        '==========================================================================
        'METODO PARA LLAMAR AL FORMULARIO SI ES MOSTRADOR
        '==========================================================================
        Try
            If listaPaquetesMostrador.RowCount > 0 Then
                'Instanciamos el formulario items del formulario armado de pedido
                Dim FormInventario As FormArmadoPedidoDetalles = New FormArmadoPedidoDetalles
                ' As in mostrarDetalles, any earlier detail form is removed from panelBolsa first
                ' so that only one is kept.
                funciones.LiberarControles(panelBolsa)
                FormInventario.MdiParent = Me
                FormInventario.Top = 15
                FormInventario.Left = 15
                FormInventario.GroupBox1.Text = ("VENTA " & listaPaquetesMostrador.Rows(listaPaquetesMostrador.CurrentRow.Index).Cells(4).Value.ToString) & " CON FOLIO : " & listaPaquetesMostrador.Rows(listaPaquetesMostrador.CurrentRow.Index).Cells(0).Value
                FormInventario.lbIdVenta.Text = listaPaquetesMostrador.Rows(listaPaquetesMostrador.CurrentRow.Index).Cells(0).Value
                FormInventario.txtObservacion.Text = "CLIENTE: " & listaPaquetesMostrador.Rows(listaPaquetesMostrador.CurrentRow.Index).Cells(3).Value.ToString
                If Not Trim(listaPaquetesMostrador.Rows(listaPaquetesMostrador.CurrentRow.Index).Cells(2).Value.ToString) = "" Then
                    FormInventario.txtObservacion.Text = FormInventario.txtObservacion.Text + vbCrLf + vbCrLf + "DETALLE DE LA VENTA: " & listaPaquetesMostrador.Rows(listaPaquetesMostrador.CurrentRow.Index).Cells(2).Value.ToString
                End If

                FormInventario.Timer1.Enabled = True
                panelBolsa.Controls.Add(FormInventario)
                FormInventario.Show()
                FormInventario.BringToFront()
                FormInventario.Focus()
                FormInventario.colorearGrid()
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "mostrarDetallesMostrador()")
        End Try
    End Sub


    ''' <summary>
    ''' The shortcuts below apply only while no detail form sits in panelBolsa: Escape closes this
    ''' form, S and R leave for FormTiempos or FormTiempoRegreso, and F5 rebuilds the list.
    ''' </summary>
    Private Sub FormArmadoPedido_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        '==========================================================================
        'COMO ES UN FORMULARIO PADRE LE DAMOS USO A LAS SIGUIENTES TECLAS Y EVALUAMOS SI NO HAY UN HIJO CARGADO
        '==========================================================================
        Dim formulario As Form = My.Forms.FormArmadoPedidoDetalles
        Dim esta As Boolean = False
        Try
            For Each form2 As Form In panelBolsa.Controls.OfType(Of Form)()
                If formulario.Name.Equals(form2.Name) Then
                    esta = True
                End If
            Next

            If Not esta Then

                If e.KeyCode = Keys.Enter Then

                ElseIf e.KeyCode = Keys.Escape Then
                    listaPaquetes.Focus()
                    ' The timer is disabled before closing so no refresh runs during the close.
                    ' The formulario field keeps its current value, so FormClosing shows only a
                    ' form chosen earlier.
                    Timer1.Enabled = False
                    Me.Close()
                ElseIf e.KeyCode = Keys.S Then
                    ' FormTiempos is prepared before leaving: its timer is enabled, gridSalidas is
                    ' emptied and its Shown handler is called directly to reload it. Salidas then
                    ' closes this form, and FormClosing shows FormTiempos.
                    FormTiempos.Timer1.Enabled = True
                    FormTiempos.gridSalidas.Rows.Clear()
                    FormTiempos.FormTiempos_Shown(sender, e)
                    Me.Salidas()
                ElseIf e.KeyCode = Keys.R Then
                    Me.Regresos()
                ElseIf e.KeyCode = Keys.F5 Then
                    ' The grids are cleared first because listaPedidos only appends sale ids that
                    ' are missing; clearing forces a full rebuild, and LiberarControles then
                    ' removes the open detail form.
                    listaPaquetes.Rows.Clear()
                    listaPaquetesMostrador.Rows.Clear()
                    listaPedidos()
                    funciones.LiberarControles(panelBolsa)
                End If

            End If
            ' This F5 check runs whether or not a detail form is present in panelBolsa.
            If e.KeyCode = Keys.F5 Then
                listaPaquetes.Rows.Clear()
                listaPaquetesMostrador.Rows.Clear()
                listaPedidos()
                funciones.LiberarControles(panelBolsa)
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "FormArmadoPedido_KeyDown()")
        End Try
    End Sub

    ''' <summary>
    ''' Any cell click opens the detail of the row that is now current, replacing a detail form that
    ''' is already open.
    ''' </summary>
    Private Sub listaPaquetes_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles listaPaquetes.CellClick
        '==========================================================================
        'DAMOS USO A LA FUNCIONALIDAD DEL CLICK PARA CARGAR LA INFORMACION DE LA TAREA EN EL FORMULARIO
        '==========================================================================
        Try

            mostrarDetalles()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "listaPaquetes_CellDoubleClick()")
        End Try
    End Sub

    ''' <summary>
    ''' Click counterpart of listaPaquetes_CellClick for listaPaquetesMostrador.
    ''' </summary>
    Private Sub listaPaquetesMostrador_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles listaPaquetesMostrador.CellClick
        '==========================================================================
        'DAMOS USO A LA FUNCIONALIDAD DEL CLICK PARA CARGAR LA INFORMACION DEL HIJO EN EL FORMULARIO
        '==========================================================================
        Try
            mostrarDetallesMostrador()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "listaPaquetesMostrador_CellClick()")
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same routing as listaPaquetes_KeyDown for listaPaquetesMostrador: an open detail
    ''' form receives the key, and otherwise Enter opens the counter detail.
    ''' </summary>
    Private Sub listaPaquetesMostrador_KeyDown(sender As Object, e As KeyEventArgs) Handles listaPaquetesMostrador.KeyDown
        Dim formulario As Form = My.Forms.FormArmadoPedidoDetalles
        Dim esta As Boolean = False
        Try
            For Each form2 As Form In panelBolsa.Controls.OfType(Of Form)()
                If formulario.Name.Equals(form2.Name) Then
                    esta = True
                    formulario = form2
                    form2.Focus()
                End If
            Next

            If Not esta Then

                If e.KeyCode = Keys.Enter Then
                    mostrarDetallesMostrador()
                    e.SuppressKeyPress = True
                End If

            Else
                CType(formulario, FormArmadoPedidoDetalles).FormArmadoPedidoDetalles_KeyDown(sender, e)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "listaPaquetesMostrador_KeyDown")
        End Try
    End Sub


    ''' <summary>
    ''' Focus goes to listaPaquetes so that Enter and the arrow keys act on the grid straight away.
    ''' </summary>
    Private Sub FormArmadoPedido_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Timer1.Start()
        listaPaquetes.Focus()
    End Sub


    ''' <summary>
    ''' Ties polling to visibility: hiding the form stops refreshes, and showing it again resumes
    ''' them.
    ''' </summary>
    Private Sub FormArmadoPedido_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then
            Timer1.Stop()
        Else
            Timer1.Start()
        End If
    End Sub

    ''' <summary>
    ''' Runs on every close, and the formulario field decides what follows. FormTiempos is shown, or
    ''' FormTiempoRegreso is reloaded with llenaRegresos and shown; any other value, such as the
    ''' empty default, shows nothing.
    ''' </summary>
    Private Sub FormArmadoPedido_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Timer1.Stop()
        Select Case formulario
            Case "FormTiempos"
                FormTiempos.Show()
            Case "FormTiempoRegreso"
                FormTiempoRegreso.llenaRegresos()
                FormTiempoRegreso.Show()
        End Select
    End Sub

End Class
